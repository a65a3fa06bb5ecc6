''' <summary>
''' Lets the user pick a store by highlighting the row whose fourth column matches the current store
''' ID when shown, and closing with OK on a double-click.
''' </summary>
Public Class SelectStoreForm

    Private Sub SelectStoreForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        For intLoop As Integer = 0 To lstvStores.Items.Count - 1
            ' The comparison is textual, so the store ID is converted to a string; every matching
            ' row is selected, since the loop never exits early.
            If lstvStores.Items(intLoop).SubItems(3).Text = CStr(gintCurrentStoreID) Then
                lstvStores.Items(intLoop).Selected = True
            End If
        Next
        lstvStores.Focus()
    End Sub

    Private Sub SelectStoreForm_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ShowWebHelp(Me, "Stores_SelectStore")
        ' Cancelling stops Windows Forms from entering its default context-help mode after the web
        ' help opens.
        e.Cancel = True
    End Sub

    Private Sub lstvStores_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstvStores.DoubleClick
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

End Class
