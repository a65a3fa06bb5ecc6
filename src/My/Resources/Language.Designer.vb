Option Strict On
Option Explicit On


Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Language

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("SLM5.Language", GetType(Language).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Cancel.
        '''</summary>
        Friend ReadOnly Property BUTTON_CANCEL() As String
            Get
                Return ResourceManager.GetString("BUTTON_CANCEL", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Store Details.
        '''</summary>
        Friend ReadOnly Property DIALOG_INFO_FIELDS_TITLE() As String
            Get
                Return ResourceManager.GetString("DIALOG_INFO_FIELDS_TITLE", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Remo&amp;ve Icon.
        '''</summary>
        Friend ReadOnly Property LABEL_CATEGORIES_REMOVE_ICON1() As String
            Get
                Return ResourceManager.GetString("LABEL_CATEGORIES_REMOVE_ICON1", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Aisles.
        '''</summary>
        Friend ReadOnly Property TAB_AISLES() As String
            Get
                Return ResourceManager.GetString("TAB_AISLES", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Categories.
        '''</summary>
        Friend ReadOnly Property TAB_CATEGORIES() As String
            Get
                Return ResourceManager.GetString("TAB_CATEGORIES", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Items.
        '''</summary>
        Friend ReadOnly Property TAB_ITEMS() As String
            Get
                Return ResourceManager.GetString("TAB_ITEMS", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string similar to Store Info.
        '''</summary>
        Friend ReadOnly Property TAB_STOREINFO() As String
            Get
                Return ResourceManager.GetString("TAB_STOREINFO", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
