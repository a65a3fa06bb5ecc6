''' <summary>
''' Each timer tick narrows panelStatus by one; the form closes once the width would reach zero.
''' </summary>
Public Class FlashMessage

    Private Sub FlashTimer_Tick(sender As Object, e As EventArgs) Handles FlashTimer.Tick

        Dim i As Integer
        i = panelStatus.Width
        i -= 1
        If i > 0 Then
            panelStatus.Width = i
        Else
            Me.Close()
        End If

    End Sub

End Class
