' Collects extra item text; OK is enabled only while the box holds non-blank text, and the help
' button opens the web help topic.
Imports System.ComponentModel
Public Class ExtraItemsForm

    Private Sub butOK_Click(sender As Object, e As EventArgs) Handles butOK.Click
        ' Whitespace-only text turns the close into Cancel; otherwise the dialog result already
        ' set stays.
        If Trim(txtExtraItems.Text) = "" Then
            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        End If
        Me.Close()
    End Sub

    Private Sub ExtraItemsForm_HelpButtonClicked(sender As Object, e As CancelEventArgs) Handles Me.HelpButtonClicked

        ShowWebHelp(Me, "AddExtraItems")
        ' Cancelling stops the form from entering the built-in help mode.
        e.Cancel = True

    End Sub

    Private Sub txtExtraItems_TextChanged(sender As Object, e As EventArgs) Handles txtExtraItems.TextChanged
        If Len(Trim(txtExtraItems.Text)) > 0 Then
            butOK.Enabled = True
        Else
            butOK.Enabled = False
        End If
    End Sub
End Class
