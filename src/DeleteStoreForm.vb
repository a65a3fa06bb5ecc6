' Store-picking dialog: when shown, it preselects and focuses the first list entry, and a
' double-click accepts the current selection by closing the dialog with OK.
Imports System.ComponentModel

Public Class DeleteStoreForm
    Private Sub DeleteStoreForm_HelpButtonClicked(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked

        ShowWebHelp(Me, "Stores_DeleteStore")
        e.Cancel = True

    End Sub

    Private Sub DeleteStoreForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        ' Assumes the list holds at least one store; an empty list would throw here.
        lstvStores.Items(0).Selected = True
        lstvStores.Focus()

    End Sub

    Private Sub lstvStores_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstvStores.DoubleClick

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

End Class
