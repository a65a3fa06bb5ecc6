Imports System.ComponentModel

Public Class RegisterForm

    Private Sub RegisterForm_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        Call ShowWebHelp(Me, "Register")
        e.Cancel = True
    End Sub

    Private Sub RegisterForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' REQUIRES: nothing
        ' EFFECTS : initializes form controls

        txtRegCode.Text = ""
        butCancel.Enabled = False
        butValidate.Enabled = False
        txtRegCode.Enabled = False

    End Sub

    Private Sub butCopyToClipboard_Click(sender As Object, e As EventArgs) Handles butCopyToClipboard.Click
        ' REQUIRES: nothing
        ' EFFECTS : copies Installation Code to system clipboard

        Dim dao As New DataObject

        dao.SetData(DataFormats.Text, txtInstallationCode.Text)
        Clipboard.SetDataObject(dao, True)

    End Sub

    Private Sub LinkLabelPurchase_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabelPurchase.LinkClicked
        ' REQUIRES: nothing
        ' EFFECTS : opens web browser and goes to SLM purchase page

        System.Diagnostics.Process.Start("https://www.vendor.example/purchase.php")

    End Sub

    Private Sub butValidate_Click(sender As Object, e As EventArgs) Handles butValidate.Click
        ' REQUIRES: nothing
        ' EFFECTS : validates registration code. If code is determined to be valid, 
        '           the registration code is stored in user settings

        SetMouseCursor(Me, enumMouseCursor.Hourglass)

        ' The code is accepted when it matches at least 3 of this PC's hardware IDs.
        If Protect.NumberOfMatchingHardwareIDs(txtRegCode.Text) >= 3 Then
            ' The stored value is the scrambled code, not the text as typed.
            My.Settings.RegCode = ScramblePassword(txtRegCode.Text)
            SetMouseCursor(Me, enumMouseCursor.Arrow)

            gbooRunningAsTrial = False

            ' Hidden rather than closed, so the same instance can be shown again.
            Me.Hide()

            Call ShowMessageBox("Thank you for your purchase. We hope you enjoy saving lots of time using Shopping List Manager!", "Shopping List Manager")
        Else
            ' Not a valid registration code
            My.Settings.RegCode = ""
            SetMouseCursor(Me, enumMouseCursor.Arrow)

            If UserAnsweredAlertYes("The Registration Code you entered is not valid. Do you want to purchase SLM now?", "Shopping List Manager") Then
                System.Diagnostics.Process.Start("https://www.vendor.example/purchase.php")
            End If
        End If

        ' This runs on both branches, so either result is persisted.
        My.Settings.Save()

    End Sub

    Private Sub RegisterForm_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' REQUIRES: nothing
        ' EFFECTS : initializes form when form is shown for the first time

        SetMouseCursor(Me, enumMouseCursor.Hourglass)

        ' Don't allow Registration Code entry while generating the instalation code.
        ' The user could get an invalid Installation Code if they enter 
        ' the Registration Code before the Installation Code is generated.
        txtRegCode.Enabled = True
        ' Briefly enabled only so it can take focus, then disabled again until the installation
        ' code exists.
        txtRegCode.Focus()
        txtRegCode.Enabled = False

        txtInstallationCode.Text = "(generating...)"

        ' If necessary, generate the installation code   
        If Len(gstrThisPCsInstallCode) <> 15 Then
            Dim lstrID1 As String = ""
            Dim lstrID2 As String = ""
            Dim lstrID3 As String = ""
            Dim lstrID4 As String = ""
            gstrThisPCsInstallCode = Protect.ThisPCsInstallCode(lstrID1, lstrID2, lstrID3, lstrID4)
        End If

        txtInstallationCode.Text = gstrThisPCsInstallCode

        ' Cancel stays disabled from Load until the installation code is displayed.
        butCancel.Enabled = True
        txtRegCode.Enabled = True
        txtRegCode.Focus()

        SetMouseCursor(Me, enumMouseCursor.Arrow)

    End Sub

    Private Sub butCancel_Click(sender As Object, e As EventArgs) Handles butCancel.Click
        ' REQUIRES: nothing
        ' EFFECTS : hides form

        Me.Hide()

    End Sub

    Private Sub txtRegCode_TextChanged(sender As Object, e As EventArgs) Handles txtRegCode.TextChanged
        ' REQUIRES: nothing
        ' EFFECTS : enables or disables validate button as text is entered in reg code

        If Len(txtRegCode.Text) = 20 Then
            butValidate.Enabled = True
        Else
            butValidate.Enabled = False
        End If

    End Sub

End Class
