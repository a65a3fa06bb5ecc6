Imports System.Reflection
Imports System.Threading
Imports SLM5

''' <summary>
''' Runs each test the way the program runs: on an STA thread of its own, with a fresh user data
''' folder and default settings, and with a timer that answers the modal dialogs it opens.
''' </summary>
Public Module TestHost

    Private ReadOnly SettingsHome As String = MakeSettingsHome()

    ' Settings and the per-user folders go to a temporary home, never the real one.
    Private Function MakeSettingsHome() As String
        Dim strHome As String = Path.Combine(Path.GetTempPath(), "slm5-tests-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(strHome)
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", strHome)
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", strHome)
        Return strHome
    End Function

    Public Sub OnUiThread(ByVal body As Action)
        Dim exFailure As Exception = Nothing
        Dim thread As New Thread(Sub()
                                     Try
                                         body()
                                     Catch ex As Exception
                                         exFailure = ex
                                     End Try
                                 End Sub)
        thread.SetApartmentState(ApartmentState.STA)
        thread.Start()
        thread.Join()
        If exFailure IsNot Nothing Then Throw New Exception(exFailure.ToString(), exFailure)
    End Sub

    ' A new, empty user data folder holding the shipped data file, and the default settings.
    Public Function NewUserData(Optional ByVal booCopyDataFile As Boolean = True) As String
        Dim strDir As String = Path.Combine(SettingsHome, Guid.NewGuid().ToString("N"))
        gstrExecPath = AppDomain.CurrentDomain.BaseDirectory
        gstrUserDataFolder = strDir
        gstrAppDataFilePath = Path.Combine(strDir, "slm.xml")
        gstrCategoryImagesFolder = Path.Combine(strDir, "Categories")
        If booCopyDataFile Then
            Directory.CreateDirectory(strDir)
            File.Copy(Path.Combine(gstrExecPath, "slm.xml"), gstrAppDataFilePath)
        End If
        dSet = New DataSet
        gbooRunningAsTrial = True
        SLM5.My.MySettings.Default.Reset()
        gbooShowWarningMessages = True
        Return strDir
    End Function

    ' Starts the main window as the program does, continuing the trial at the splash screen.
    Public Function StartMainForm(ParamArray answers() As Action(Of Form)) As MainForm
        Dim frm As New MainForm
        Dim allAnswers As New List(Of Action(Of Form)) From {Sub(f) ClickButton(f, "Continue Trial")}
        allAnswers.AddRange(answers)
        Using New DialogAnswers(allAnswers.ToArray())
            frm.Show()
            Application.DoEvents()
        End Using
        Return frm
    End Function

    Public Function CallPrivate(ByVal target As Object, ByVal strName As String, ParamArray args() As Object) As Object
        Dim method As MethodInfo = target.GetType().GetMethod(strName, BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic)
        Try
            Return method.Invoke(target, args)
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Function

    Public Function GetPrivate(ByVal target As Object, ByVal strName As String) As Object
        Return target.GetType().GetField(strName, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(target)
    End Function

    Public Sub Click(ByVal target As Object, ByVal strHandler As String)
        CallPrivate(target, strHandler, target, EventArgs.Empty)
    End Sub

    ' Every control of a form, nested ones included.
    Public Function AllControls(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    Public Sub ClickButton(ByVal frm As Form, ByVal strText As String)
        Dim button As Button = AllControls(frm).OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = strText)
        button.PerformClick()
    End Sub

    ' The text a message box shows, or a form's title.
    Public Function MessageText(ByVal frm As Form) As String
        Dim field As FieldInfo = frm.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
        Return If(field Is Nothing, frm.Text, CStr(field.GetValue(frm)))
    End Function

    ''' <summary>
    ''' While in use, answers each modal dialog that opens, in order, with the next action, and
    ''' keeps the text of every dialog it answered.
    ''' </summary>
    Public Class DialogAnswers
        Implements IDisposable

        Private ReadOnly answers As Queue(Of Action(Of Form))
        Private ReadOnly answered As New HashSet(Of Form)
        Private WithEvents timerAnswer As New System.Windows.Forms.Timer With {.Interval = 50}
        Public ReadOnly Seen As New List(Of String)

        Public Sub New(ParamArray answersInOrder() As Action(Of Form))
            answers = New Queue(Of Action(Of Form))(answersInOrder)
            timerAnswer.Start()
        End Sub

        Private Sub timerAnswer_Tick(sender As Object, e As EventArgs) Handles timerAnswer.Tick
            Dim dialog As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Visible AndAlso f.Modal AndAlso Not answered.Contains(f))
            If dialog Is Nothing Then Return
            answered.Add(dialog)
            Seen.Add(MessageText(dialog))
            If answers.Count = 0 Then Throw New InvalidOperationException("Unexpected dialog: " & MessageText(dialog))
            answers.Dequeue()(dialog)
        End Sub

        Public ReadOnly Property AllAnswered As Boolean
            Get
                Return answers.Count = 0
            End Get
        End Property

        Public Sub Dispose() Implements IDisposable.Dispose
            timerAnswer.Dispose()
        End Sub
    End Class

End Module
