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
        Environment.SetEnvironmentVariable("HOME", strHome)
        Return strHome
    End Function

    Private intAnswering As Integer
    Private lstUnexpected As New List(Of String)

    ' Closes any dialog that no test answers, so that a test fails instead of waiting for ever.
    Private Sub CloseUnexpectedDialogs(sender As Object, e As EventArgs)
        If intAnswering > 0 Then Return
        For Each dialog As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Visible AndAlso f.Modal).ToList()
            lstUnexpected.Add(MessageText(dialog))
            dialog.Close()
        Next
    End Sub

    Public Sub OnUiThread(ByVal body As Action)
        Dim exFailure As Exception = Nothing
        lstUnexpected.Clear()
        Dim thread As New Thread(Sub()
                                     Using timerWatch As New System.Windows.Forms.Timer With {.Interval = 2000}
                                         AddHandler timerWatch.Tick, AddressOf CloseUnexpectedDialogs
                                         timerWatch.Start()
                                         Try
                                             body()
                                         Catch ex As Exception
                                             exFailure = ex
                                         End Try
                                     End Using
                                 End Sub)
        thread.SetApartmentState(ApartmentState.STA)
        thread.Start()
        thread.Join()
        If exFailure IsNot Nothing Then Throw New Exception(exFailure.ToString() & vbCrLf & String.Join(vbCrLf, lstUnexpected), exFailure)
        If lstUnexpected.Count > 0 Then Throw New Exception("Unexpected dialog: " & String.Join(" / ", lstUnexpected))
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
        ResetSettings()
        gbooShowWarningMessages = True
        Return strDir
    End Function

    ' Every setting back to its default value.
    Private Sub ResetSettings()
        Dim settings As SLM5.My.MySettings = SLM5.My.MySettings.Default
        For Each prop As Configuration.SettingsProperty In settings.Properties
            Dim strDefault As String = CStr(prop.DefaultValue)
            If prop.PropertyType Is GetType(String) Then
                settings(prop.Name) = If(strDefault, "")
            ElseIf String.IsNullOrEmpty(strDefault) Then
                settings(prop.Name) = Activator.CreateInstance(prop.PropertyType)
            Else
                settings(prop.Name) = ComponentModel.TypeDescriptor.GetConverter(prop.PropertyType).ConvertFromInvariantString(strDefault)
            End If
        Next
    End Sub

    ' Starts the main window as the program does, continuing the trial at the splash screen.
    Public Function StartMainForm(ParamArray answers() As Action(Of Form)) As MainForm
        Dim frm As MainForm = SLM5.My.MyProject.Forms.MainForm
        Dim allAnswers As New List(Of Action(Of Form)) From {Sub(f) ClickButton(f, "Continue Trial")}
        allAnswers.AddRange(answers)
        Using New DialogAnswers(allAnswers.ToArray())
            frm.Show()
            For i As Integer = 1 To 10
                Application.DoEvents()
            Next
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

    ' Picks the first list or recipe in the Select a Saved List / Recipe dialog.
    Public ReadOnly PickFirstSaved As Action(Of Form) =
        Sub(f)
            DirectCast(f, SelectSavedListRecipe).lstSavedLists.SelectedIndex = 0
            DirectCast(f, SelectSavedListRecipe).cmdOK.PerformClick()
        End Sub

    ' Names the list in the Save List dialog and saves it.
    Public Function SaveListAs(ByVal strName As String) As Action(Of Form)
        Return Sub(f)
                   DirectCast(f, SaveListForm).txtListName.Text = strName
                   DirectCast(f, SaveListForm).butOK.PerformClick()
               End Sub
    End Function

    ' Types the comment in the Comment dialog and confirms it.
    Public Function CommentAs(ByVal strComment As String) As Action(Of Form)
        Return Sub(f)
                   DirectCast(f, CommentForm).txtComment.Text = strComment
                   DirectCast(f, CommentForm).butOK.PerformClick()
               End Sub
    End Function

    ' Types the extra items and adds them to the current store too.
    Public Function ExtraItemsToStore(ByVal strItems As String) As Action(Of Form)
        Return Sub(f)
                   DirectCast(f, ExtraItemsForm).txtExtraItems.Text = strItems
                   DirectCast(f, ExtraItemsForm).chkAddToStore.Checked = True
                   DirectCast(f, ExtraItemsForm).butOK.PerformClick()
               End Sub
    End Function

    ' Answers a message box with OK, then goes on in the dialog that is still open beneath it.
    Public Function OkThen(Of T As Form)(ByVal nextStep As Action(Of T)) As Action(Of Form)
        Return Sub(f)
                   Dim dialog As T = Application.OpenForms.OfType(Of T)().First()
                   ClickButton(f, "OK")
                   ' The next step waits until the message box is gone and the dialog usable again.
                   Dim timerNext As New System.Windows.Forms.Timer With {.Interval = 50}
                   AddHandler timerNext.Tick, Sub()
                                                  If f.Visible OrElse Not dialog.Enabled Then Return
                                                  timerNext.Dispose()
                                                  nextStep(dialog)
                                              End Sub
                   timerNext.Start()
               End Sub
    End Function

    ' The text a message box shows, or a form's title.
    Public Function MessageText(ByVal frm As Form) As String
        Dim field As FieldInfo = frm.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
        If field IsNot Nothing Then Return CStr(field.GetValue(frm))
        ' The confirmation (FlashMessage) shows its text in a label.
        Dim label As Control = AllControls(frm).FirstOrDefault(Function(c) c.Name = "lblMsg")
        Return If(label Is Nothing, frm.Text, label.Text)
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
            intAnswering += 1
            timerAnswer.Start()
        End Sub

        Private Sub timerAnswer_Tick(sender As Object, e As EventArgs) Handles timerAnswer.Tick
            Dim dialog As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Visible AndAlso f.Modal AndAlso Not answered.Contains(f))
            If dialog Is Nothing Then Return
            answered.Add(dialog)
            ' A default form instance is shown again after it closes.
            AddHandler dialog.FormClosed, Sub() answered.Remove(dialog)
            AddHandler dialog.VisibleChanged, Sub() If Not dialog.Visible Then answered.Remove(dialog)
            Seen.Add(MessageText(dialog))
            If answers.Count = 0 Then Throw New InvalidOperationException("Unexpected dialog: " & MessageText(dialog))
            ' Answered after the tick, so that a dialog the answer opens can be answered too.
            Dim answer As Action(Of Form) = answers.Dequeue()
            dialog.BeginInvoke(New Action(Sub()
                                              Try
                                                  answer(dialog)
                                              Catch ex As Exception
                                                  lstUnexpected.Add("answer failed: " & ex.ToString())
                                                  dialog.Close()
                                              End Try
                                          End Sub))
        End Sub

        Public ReadOnly Property AllAnswered As Boolean
            Get
                Return answers.Count = 0
            End Get
        End Property

        Public Sub Dispose() Implements IDisposable.Dispose
            timerAnswer.Dispose()
            intAnswering -= 1
        End Sub
    End Class

End Module
