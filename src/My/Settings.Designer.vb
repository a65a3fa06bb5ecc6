Option Strict On
Option Explicit On


Namespace My
    
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "15.8.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)
        
#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
    Private Shared addedHandler As Boolean

    Private Shared addedHandlerLockObject As New Object

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
        If My.Application.SaveMySettingsOnExit Then
            My.Settings.Save()
        End If
    End Sub
#End If
#End Region
        
        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                
#If _MyType = "WindowsForms" Then
               If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
#End If
                Return defaultInstance
            End Get
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property LastUsedStore() As Integer
            Get
                Return CType(Me("LastUsedStore"),Integer)
            End Get
            Set
                Me("LastUsedStore") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MainWindowSize() As Global.System.Drawing.Size
            Get
                Return CType(Me("MainWindowSize"),Global.System.Drawing.Size)
            End Get
            Set
                Me("MainWindowSize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MainWindowLocation() As Global.System.Drawing.Point
            Get
                Return CType(Me("MainWindowLocation"),Global.System.Drawing.Point)
            End Get
            Set
                Me("MainWindowLocation") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property ImportItemsCSVFile() As String
            Get
                Return CType(Me("ImportItemsCSVFile"),String)
            End Get
            Set
                Me("ImportItemsCSVFile") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property EditStoreWindowLocation() As Global.System.Drawing.Point
            Get
                Return CType(Me("EditStoreWindowLocation"),Global.System.Drawing.Point)
            End Get
            Set
                Me("EditStoreWindowLocation") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property EditStoreWindowSize() As Global.System.Drawing.Size
            Get
                Return CType(Me("EditStoreWindowSize"),Global.System.Drawing.Size)
            End Get
            Set
                Me("EditStoreWindowSize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("12")>  _
        Public Property Main_Window_Lists_FontSize() As Integer
            Get
                Return CType(Me("Main_Window_Lists_FontSize"),Integer)
            End Get
            Set
                Me("Main_Window_Lists_FontSize") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("-1")>  _
        Public Property Master_List_Column_Width_Factor() As Integer
            Get
                Return CType(Me("Master_List_Column_Width_Factor"),Integer)
            End Get
            Set
                Me("Master_List_Column_Width_Factor") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Print")>  _
        Public Property Default_List_Delivery_Method() As String
            Get
                Return CType(Me("Default_List_Delivery_Method"),String)
            End Get
            Set
                Me("Default_List_Delivery_Method") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Columns_To_Print() As String
            Get
                Return CType(Me("Columns_To_Print"),String)
            End Get
            Set
                Me("Columns_To_Print") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property Include_Aisle_Separator_Lines() As Boolean
            Get
                Return CType(Me("Include_Aisle_Separator_Lines"),Boolean)
            End Get
            Set
                Me("Include_Aisle_Separator_Lines") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Reverse_List_Order() As Boolean
            Get
                Return CType(Me("Reverse_List_Order"),Boolean)
            End Get
            Set
                Me("Reverse_List_Order") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property Show_Categories() As Boolean
            Get
                Return CType(Me("Show_Categories"),Boolean)
            End Get
            Set
                Me("Show_Categories") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Last_List_Delivery_Method() As String
            Get
                Return CType(Me("Last_List_Delivery_Method"),String)
            End Get
            Set
                Me("Last_List_Delivery_Method") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Last_Delivery_Email() As String
            Get
                Return CType(Me("Last_Delivery_Email"),String)
            End Get
            Set
                Me("Last_Delivery_Email") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Last_List_Save_Folder() As String
            Get
                Return CType(Me("Last_List_Save_Folder"),String)
            End Get
            Set
                Me("Last_List_Save_Folder") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Last_Used_Printer() As String
            Get
                Return CType(Me("Last_Used_Printer"),String)
            End Get
            Set
                Me("Last_Used_Printer") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Last_Print_Font() As String
            Get
                Return CType(Me("Last_Print_Font"),String)
            End Get
            Set
                Me("Last_Print_Font") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Last_Print_Font_Size() As String
            Get
                Return CType(Me("Last_Print_Font_Size"),String)
            End Get
            Set
                Me("Last_Print_Font_Size") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Last_Print_Margins() As String
            Get
                Return CType(Me("Last_Print_Margins"),String)
            End Get
            Set
                Me("Last_Print_Margins") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Last_Page_Orientation() As String
            Get
                Return CType(Me("Last_Page_Orientation"),String)
            End Get
            Set
                Me("Last_Page_Orientation") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property HTML_Email() As Boolean
            Get
                Return CType(Me("HTML_Email"),Boolean)
            End Get
            Set
                Me("HTML_Email") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property HTML_File() As Boolean
            Get
                Return CType(Me("HTML_File"),Boolean)
            End Get
            Set
                Me("HTML_File") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("smtp.gmail.com")>  _
        Public Property Mail_Server_Address() As String
            Get
                Return CType(Me("Mail_Server_Address"),String)
            End Get
            Set
                Me("Mail_Server_Address") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Mail_From_Address() As String
            Get
                Return CType(Me("Mail_From_Address"),String)
            End Get
            Set
                Me("Mail_From_Address") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Shopping List Manager")>  _
        Public Property Mail_From_Name() As String
            Get
                Return CType(Me("Mail_From_Name"),String)
            End Get
            Set
                Me("Mail_From_Name") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Mail_Account_Password() As String
            Get
                Return CType(Me("Mail_Account_Password"),String)
            End Get
            Set
                Me("Mail_Account_Password") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("587")>  _
        Public Property Mail_Server_Port() As Integer
            Get
                Return CType(Me("Mail_Server_Port"),Integer)
            End Get
            Set
                Me("Mail_Server_Port") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Always Ask")>  _
        Public Property Add_Extra_Items() As String
            Get
                Return CType(Me("Add_Extra_Items"),String)
            End Get
            Set
                Me("Add_Extra_Items") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property Lists_From_All_Stores() As Boolean
            Get
                Return CType(Me("Lists_From_All_Stores"),Boolean)
            End Get
            Set
                Me("Lists_From_All_Stores") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("pounds")>  _
        Public Property Unit0() As String
            Get
                Return CType(Me("Unit0"),String)
            End Get
            Set
                Me("Unit0") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("pints")>  _
        Public Property Unit1() As String
            Get
                Return CType(Me("Unit1"),String)
            End Get
            Set
                Me("Unit1") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("gallons")>  _
        Public Property Unit2() As String
            Get
                Return CType(Me("Unit2"),String)
            End Get
            Set
                Me("Unit2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("bags")>  _
        Public Property Unit3() As String
            Get
                Return CType(Me("Unit3"),String)
            End Get
            Set
                Me("Unit3") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("boxes")>  _
        Public Property Unit4() As String
            Get
                Return CType(Me("Unit4"),String)
            End Get
            Set
                Me("Unit4") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("cartons")>  _
        Public Property Unit5() As String
            Get
                Return CType(Me("Unit5"),String)
            End Get
            Set
                Me("Unit5") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("cans")>  _
        Public Property Unit6() As String
            Get
                Return CType(Me("Unit6"),String)
            End Get
            Set
                Me("Unit6") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("kilos")>  _
        Public Property Unit7() As String
            Get
                Return CType(Me("Unit7"),String)
            End Get
            Set
                Me("Unit7") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("litres")>  _
        Public Property Unit8() As String
            Get
                Return CType(Me("Unit8"),String)
            End Get
            Set
                Me("Unit8") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property Unit9() As String
            Get
                Return CType(Me("Unit9"),String)
            End Get
            Set
                Me("Unit9") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ShowWarningMessages() As Boolean
            Get
                Return CType(Me("ShowWarningMessages"),Boolean)
            End Get
            Set
                Me("ShowWarningMessages") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property ShowHoverHelp() As Boolean
            Get
                Return CType(Me("ShowHoverHelp"),Boolean)
            End Get
            Set
                Me("ShowHoverHelp") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property RegCode() As String
            Get
                Return CType(Me("RegCode"),String)
            End Get
            Set
                Me("RegCode") = value
            End Set
        End Property
    End Class
End Namespace

Namespace My
    
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Module MySettingsProperty
        
        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.SLM5.My.MySettings
            Get
                Return Global.SLM5.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
