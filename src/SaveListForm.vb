Imports System.ComponentModel

Public Class SaveListForm

    Private Const FORMTEXT As String = "The {0} items in the current shopping list will be saved as a list that you can reuse at a later time." ' don't localize
    Private Const LIST_NAME_ALREADY_IN_USE As String = "This name is already in use. Enter a name not already used for a saved list or saved recipe."

    Private Sub SaveListForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' REQUIRES: nothing
        ' EFFECTS : initializes form

        ' pintListItemsToSave is set in PrepareToOpenSave() before this form is opened
        Dim lintNumItems As Integer = MainForm.pintListItemsToSave

        ' With 3 items the intro reads "The 3 items in the current shopping list...".
        If lintNumItems > 1 Then
            ' Don't display this text for 1 item. The user doesn't need to be told that 
            ' there is 1 item in the list, cuz if they didn't know this they would've 
            ' seen the prompt if they had pressed Ctrl+L to open the Save List dialog.
            txtIntro.Text = String.Format(FORMTEXT, CStr(lintNumItems))
        End If

        ' Without comments the box is unchecked and locked, so comments can't be requested for a
        ' list that has none.
        chkWithComments.Checked = MainForm.pbooListItemsHaveComments
        chkWithComments.Enabled = MainForm.pbooListItemsHaveComments

    End Sub

    Private Sub txtListName_TextChanged(sender As Object, e As EventArgs) Handles txtListName.TextChanged
        ' REQUIRES: nothing
        ' EFFECTS : enables or disables the OK button as text is entered into the Save To
        '            list name

        If Len(Trim(txtListName.Text)) > 0 Then
            butOK.Enabled = True
        Else
            butOK.Enabled = False
        End If

    End Sub

    Private Sub butOK_Click(sender As Object, e As EventArgs) Handles butOK.Click
        ' REQUIRES: nothing
        ' EFFECTS : hides form and returns dialog OK result. If list name is already used 
        '           an alert is displayed and the form remains visible, to allow the user
        '           to enter a different list name

        If TableLookUp(SavedLists, "ListName", Trim(txtListName.Text), "ListID") = "" Then
            ' Set before closing so the caller's ShowDialog returns OK.
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            ' The dialog stays open with focus back on the name for another try.
            ShowAlert(LIST_NAME_ALREADY_IN_USE, "Shopping List Manager")
            Me.txtListName.Focus()
        End If

    End Sub

    Private Sub SaveListForm_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        Call ShowWebHelp(Me, "SavedLists_SaveList")
        e.Cancel = True
    End Sub

End Class
