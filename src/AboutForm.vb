''' <summary>
''' Shows the About window and, on its first showing, decides whether the program runs as a trial or
''' as registered. On the first Shown event, the stored registration code is unscrambled and checked
''' against hardware IDs. The result sets the shared gbooRunningAsTrial flag. A registered run then
''' shows a thank-you splash that any key, click or timer tick dismisses through HideMe. Later
''' showings center the form on the saved main window and show either the purchase buttons or the
''' data file location. The form is hidden rather than closed, so booFirstTimeLoad and strProdVer
''' keep their values between showings.
''' </summary>
Public Class AboutForm
    Implements System.Windows.Forms.IMessageFilter

    Const CLOSE_APP As String = "Close App"
    Const THANK_YOU_FOR_PURCHAING_SLM As String = "Thank you for registering SLM!"
    Const TRIAL_VERSION As String = "Running as Trial Version"
    Const SLM_WEBSITE_URL As String = "www.vendor-site.example"
    Const CLICK_TO_PURCHASE As String = "Click here to purchase SLM"
    Const VERSION As String = " Version "

    ''' <summary>
    ''' Product version with its last dot-separated part removed, set in AboutForm_Load before Shown
    ''' reads it for the title.
    ''' </summary>
    Private strProdVer As String

    ''' <summary>
    ''' Stays True until HideMe first runs, so only the first showing takes the registration-check
    ''' path in Shown.
    ''' </summary>
    Private booFirstTimeLoad As Boolean = True

    Private Sub AboutForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        lblClickAnywhere.Visible = False
        lblTitle.Text = "Shopping List Manager Version " & strProdVer

        If booFirstTimeLoad Then

            SetMouseCursor(Me, 1)
            ' Three or more matching hardware IDs count as registered. Fewer switch to trial and
            ' clear the saved code, so later runs start with an empty code.
            If NumberOfMatchingHardwareIDs(UnscramblePassword(My.Settings.RegCode)) >= 3 Then
                gbooRunningAsTrial = False
            Else
                gbooRunningAsTrial = True
                My.Settings.RegCode = ""
                My.Settings.Save()
            End If
            SetMouseCursor(Me, 0)

            lblCheckingRegStatus.Visible = False
            If gbooRunningAsTrial Then
                lblRegStatus.Text = TRIAL_VERSION
                lblRegStatus.Location = New Point(15, 68)
                butPurchaseSLM.Visible = True
                butEnterRegCode.Visible = True
                butContinueTrial.Visible = True
                butPurchaseSLM.Focus()

            Else
                lblRegStatus.Text = THANK_YOU_FOR_PURCHAING_SLM
                lblRegStatus.Font = New Font(lblRegStatus.Font, FontStyle.Regular)
                lblRegStatus.ForeColor = SystemColors.ControlText
                lblRegStatus.Location = lblCheckingRegStatus.Location
                lblRegStatus.Visible = True
                lblClickAnywhere.Visible = True
                ' Registers this form as an application-wide message filter, so a key or click
                ' anywhere dismisses the splash. HideMe removes the filter again.
                Application.AddMessageFilter(Me)
                ' The timer dismisses the splash if no input arrives first.
                TimerAbout.Enabled = True
            End If
            lblRegStatus.Visible = True

        Else
            CenterToParent()
            Try
                ' A zero height means no main window size was saved, so the form stays centered on
                ' its parent. Any error while reading the settings is ignored, with the same
                ' result.
                If My.Settings.MainWindowSize.Height > 0 Then
                    Dim intMainLeft As Integer = My.Settings.MainWindowLocation.X
                    Dim intMainTop As Integer = My.Settings.MainWindowLocation.Y
                    Dim intMainWidth As Integer = My.Settings.MainWindowSize.Width
                    Dim intMainHeight As Integer = My.Settings.MainWindowSize.Height
                    ' Example: a main window at (100, 50) sized 800 by 600, with this form 400 by
                    ' 300, places this form at (300, 200).
                    Me.Location = New Point(intMainLeft + CInt((intMainWidth - Me.Width) / 2), intMainTop + CInt((intMainHeight - Me.Height) / 2))
                End If
            Catch ex As Exception

            End Try
            picIcon.Location = New Point(294, 71)
            If gbooRunningAsTrial Then
                lblRegStatus.Text = TRIAL_VERSION
                butPurchaseSLM.Visible = True
                butEnterRegCode.Visible = True
                butContinueTrial.Visible = True
                butOK.Visible = False
                butPurchaseSLM.Focus()

            Else
                LinkLabelDatafileLocation.Text = gstrAppDataFilePath
                LinkLabelDatafileLocation.Visible = True
                lblDataFileCaption.Visible = True
                lblRegStatus.Visible = False
                butPurchaseSLM.Visible = False
                butEnterRegCode.Visible = False
                butContinueTrial.Visible = False
                butOK.Visible = True
                butOK.Focus()
            End If

        End If

    End Sub

    Private Sub LinkLabelWeb_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs)
        System.Diagnostics.Process.Start("http://www.vendor-site.example")
        butOK.Focus()
    End Sub

    Private Sub LinkLabelEmail_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabelEmail.LinkClicked
        System.Diagnostics.Process.Start("mailto:support@vendor-site.example")
        butOK.Focus()
    End Sub

    Private Sub lblDatafileLocation_Click(sender As Object, e As EventArgs) Handles LinkLabelDatafileLocation.Click
        ' Opens the folder that contains the data file shown in the link.
        System.Diagnostics.Process.Start(ParentFolder(LinkLabelDatafileLocation.Text))
        butOK.Focus()
    End Sub

    Private Sub TimerAbout_Tick(sender As Object, e As EventArgs) Handles TimerAbout.Tick
        HideMe()
    End Sub

    ''' <summary>
    ''' Returning True swallows the message, so the key or click that dismisses the splash never
    ''' reaches other controls. Returning False passes every other message on unchanged.
    ''' </summary>
    Public Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
        Const WM_KEYDOWN As Integer = &H100
        Const WM_CHAR As Integer = &H102

        Select Case m.Msg
            Case WM_KEYDOWN
                HideMe()
                Return True
            Case WM_CHAR
                HideMe()
                Return True
            Case 294
                HideMe()
                Return True

                ' Trap the mouse button messages.

            Case 513 To 521, 523 To 525
                HideMe()
                Return True
            Case Else
                Return False
        End Select

    End Function

    Private Sub HideMe()
        TimerAbout.Enabled = False
        ' The filter is added only on the registered first-load path, so it is removed at most
        ' once. Clearing the flag here sends later showings down the normal About path.
        If booFirstTimeLoad Then
            booFirstTimeLoad = False
            Application.RemoveMessageFilter(Me)
        End If
        Me.Hide()
    End Sub

    Private Sub butPurchaseSLM_Click(sender As Object, e As EventArgs) Handles butPurchaseSLM.Click
        System.Diagnostics.Process.Start("https://www.vendor-site.example/purchase.php")
    End Sub

    Private Sub butEnterRegCode_Click(sender As Object, e As EventArgs) Handles butEnterRegCode.Click
        ' Hides this form before RegisterForm opens modally, so the two windows are never shown
        ' together.
        HideMe()
        RegisterForm.ShowDialog()
    End Sub

    Private Sub butContinueTrial_Click(sender As Object, e As EventArgs) Handles butContinueTrial.Click
        HideMe()
    End Sub

    Private Sub LabelCopyright_DoubleClick(sender As Object, e As EventArgs) Handles LabelCopyright.DoubleClick
        System.Diagnostics.Process.Start(ParentFolder(gstrAppDataFilePath))
    End Sub

    Private Sub AboutForm_Load(sender As Object, e As EventArgs) Handles Me.Load

        strProdVer = System.Windows.Forms.Application.ProductVersion
        Dim intPeriod As Integer = InStrRev(strProdVer, ".")
        strProdVer = Microsoft.VisualBasic.Left(strProdVer, intPeriod - 1)

    End Sub
End Class
