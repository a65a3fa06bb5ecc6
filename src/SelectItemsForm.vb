''' <summary>
''' Keeps a count label and the OK button in step with how many list items are checked, offers
''' check-all and uncheck-all buttons, shows web help, and stops rows from staying selected; bulk
''' loops set the flag so per-item events skip recounting, then recount once.
''' </summary>
Public Class SelectItemsForm

    Private booChecking As Boolean = False

    Private Sub lstItemsList_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles lstvItemsList.ItemChecked
        ' Each Checked change in a bulk loop raises this event, so recounting is skipped while the
        ' flag is set.
        If Not booChecking Then
            UpdateSelectedCount()
        End If
    End Sub

    ' Select all items in list
    Private Sub butSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSelectAll.Click
        Dim x As Integer
        ' With 200 items, this gives one recount instead of 200.
        booChecking = True
        For x = 0 To lstvItemsList.Items.Count - 1
            lstvItemsList.Items(x).Checked = True
        Next
        UpdateSelectedCount()
        ' Cleared only after the recount, so later single clicks update the count again.
        booChecking = False
    End Sub

    ' Deselect all items in list
    Private Sub butSelectNone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSelectNone.Click
        Dim x As Integer
        booChecking = True
        For x = 0 To lstvItemsList.Items.Count - 1
            lstvItemsList.Items(x).Checked = False
        Next
        UpdateSelectedCount()
        booChecking = False
    End Sub

    ' Keep the checked item count accurate
    Private Sub UpdateSelectedCount()
        Dim intTemp As Integer = lstvItemsList.CheckedItems.Count
        lblSelectedCount.Text = CStr(intTemp)
        ' Zero checked items leaves OK disabled.
        If intTemp > 0 Then
            butOK.Enabled = True
        Else
            butOK.Enabled = False
        End If
    End Sub

    ' Display help when help button is clicked
    Private Sub SelectItemsForm_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ShowWebHelp(Me, "SelectItemsToAdd")
        ' Cancelling stops the form's default help handling after the page is shown.
        e.Cancel = True
    End Sub

    Private Sub lstvItemsList_ItemSelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles lstvItemsList.ItemSelectionChanged
        Try
            ' Any newly selected row is deselected at once; with nothing selected, index 0 throws
            ' and the empty Catch ignores it.
            lstvItemsList.Items(lstvItemsList.SelectedIndices(0)).Selected = False
        Catch ex As Exception
            ' Do nothing
        End Try
    End Sub
End Class
