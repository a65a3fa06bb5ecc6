Option Explicit On
Option Strict On

Imports System.ComponentModel

Public Class SaveRecipeForm

    ''' <summary>
    ''' Placeholders: {0} is the item count, {1} is " selected" or empty, {2} is "s" or empty. For
    ''' example, 3 selected items read "The 3 selected items in the current shopping list...", and 1
    ''' item from the whole list reads "The 1 item in...".
    ''' </summary>
    Private Const FORM_TEXT As String = "The {0}{1} item{2} in the current shopping list will be saved as a recipe that you can add to any shopping list at a later time."
    Private Const LIST_NAME_ALREADY_IN_USE As String = "This name is already in use. Enter a name not already used for a saved list or saved recipe."
    Private Const SELECTED_TEXT As String = " selected"

    Private Sub SaveRecipeForm_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        '
        ' Set parameters for recipe text
        '
        Dim strItemsToUse As String = CStr(MainForm.pintRecipeItemsToSave)
        Dim strSelectedTextToUse As String = _
            If(MainForm.pbooSelectedItemsOnly, SELECTED_TEXT, "")
        ' Only counts above 1 take the plural "s".
        Dim strItemMultiplicity As String = _
            If(MainForm.pintRecipeItemsToSave > 1, "s", "")
        '
        ' Write intro text
        '
        txtIntro.Text = String.Format(FORM_TEXT, _
                                          strItemsToUse, _
                                          strSelectedTextToUse, _
                                          strItemMultiplicity)
    End Sub

    Private Sub txtRecipeName_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtRecipeName.TextChanged
        '
        ' If at least one non-space character entered for recipe name,
        '   enable OK button; otherwise, disable it
        '
        If Len(Trim(txtRecipeName.Text)) > 0 Then
            butOK.Enabled = True
        Else
            butOK.Enabled = False
        End If
    End Sub

    Private Sub butOK_Click(sender As System.Object, e As System.EventArgs) Handles butOK.Click

        '
        ' Check if list name already exists in Saved Lists
        '
        If TableLookUp(SavedLists, "ListName", Trim(txtRecipeName.Text), "ListID") = "" Then

            ' Set before closing so the caller's ShowDialog returns OK. Cancel gets its result
            ' from the designer setting on butCancel.
            DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()

        Else
            '
            ' List name already exists, so show alert and keep form open
            '
            ShowAlert(LIST_NAME_ALREADY_IN_USE, "Shopping List Manager")
        End If
    End Sub

    Private Sub SaveRecipeForm_HelpButtonClicked(sender As Object, e As CancelEventArgs) Handles Me.HelpButtonClicked
        ShowWebHelp(Me, "SavedLists_SaveRecipe")
        e.Cancel = True
    End Sub

End Class
