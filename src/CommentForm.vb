''' <summary>
''' Dialog for entering a comment: activation focuses the text box, which then selects all of its
''' text, and OK stays enabled only while the text is non-empty.
''' </summary>
Public Class CommentForm
    Private Sub CommentForm_Activated(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles Me.Activated

        txtComment.Focus()

    End Sub

    Private Sub CommentForm_HelpButtonClicked(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked

        ShowWebHelp(Me, "MainWindow_Comments")
        ' Cancelling stops the form from switching to the question-mark help cursor once web help
        ' has opened.
        e.Cancel = True

    End Sub

    Private Sub txtComment_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtComment.GotFocus

        txtComment.SelectAll()

    End Sub

    Private Sub txtComment_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtComment.TextChanged

        If txtComment.Text = "" Then
            butOK.Enabled = False
        Else
            butOK.Enabled = True
        End If

    End Sub

End Class
