Imports System.ComponentModel

''' <summary>
''' Dialog for picking a saved list or recipe. The caller calls PopulateSavedListsOrRecipesList
''' before showing it, then reads intSelectedListID after an OK result. Entries are sorted by
''' ListName.
''' </summary>
Public Class SelectSavedListRecipe

    'Stores the identifier for the selection.
    Public intSelectedListID As Integer

    'Stores the type of item being selected.
    'This will let us know if we need to show a list icon,
    'or a recipe icon.
    Private intCurrentListType As Integer = -1

    'Stores whether or not to process logic when radio button has been clicked
    Private booProcessRBClick As Boolean = False

    'Stores the help target within the Help file
    Public strHelpTarget As String = ""

    'When the OK button is clicked, close the form with an OK result
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles cmdOK.Click

        'Close the form with our appropriate close proc
        CloseOnOK()

    End Sub

    'Close the form in response to the OK button being clicked
    Private Sub CloseOnOK()
        'Get the selected item ID
        intSelectedListID = lstSavedLists.SelectedItem.ListID

        'Set the dialog result to OK
        DialogResult = DialogResult.OK

        'Close the form
        Close()
    End Sub

    'When the Cancel button is clicked, set the dialog
    'result to cancel, and close the form
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles cmdCancel.Click

        ' -1 tells the caller nothing was chosen. The designer gives this button
        ' DialogResult.Cancel, so the form's result is Cancel. Escape also lands here, because
        ' this button is the form's CancelButton.
        intSelectedListID = -1

        'Close the form
        Me.Close()

    End Sub

    'This public sub is to be called prior to showing this dialog
    'The purpose of this sub is to populate the saved list in the listbox
    Public Sub PopulateSavedListsOrRecipesList(Optional ByVal intListType As Integer = enumListType.ShoppingList, _
                                      Optional ByVal booAllStores As Boolean = True)
        'Save the list type so we can display the correct picture in concordance
        'with the selected item in the list
        Static intCurrentListType As Integer = -1
        ' This Static local hides the class field and keeps the type from the first call for the
        ' life of this form. The radio handlers omit the type, so they pass the default 1, but the
        ' refreshed list still shows the type first given. Both queries use inner joins, so a list
        ' whose StoreID has no StoreInfo row is never shown. Field(Of Date) throws on a null
        ' LastUsed or LastModified.
        If intCurrentListType = -1 Then intCurrentListType = intListType

        'Clear the previously loaded items
        lstSavedLists.Items.Clear()

        'Used for returning data to complete query
        Dim mySavedList As SavedList

        'If the user wants to see all stores
        If booAllStores = True Then

            'Get the saved lists of this type, with their store
            'and item count
            Dim myListInfo = From SavedList In SavedLists _
                             Join ThisStoreInfo In StoreInfo _
                               On SavedList.Field(Of Integer)("StoreID") Equals _
                                  ThisStoreInfo.Field(Of Integer)("StoreID") _
                             Where SavedList.Field(Of Integer)("ListType") = intCurrentListType _
                             Order By SavedList("ListName") _
                             Let subqueryItemCount = (From ListItems In SavedListItems _
                                  Where ListItems.Field(Of Integer)("ListID") = SavedList.Field(Of Integer)("ListID")).Count _
                             Select ThisListID = SavedList.Field(Of Integer)("ListID"), _
                                    ThisListName = SavedList.Field(Of String)("ListName"), _
                                    ThisItemCount = subqueryItemCount, _
                                    ThisLastUsed = SavedList.Field(Of Date)("LastUsed"), _
                                    ThisLastModified = SavedList.Field(Of Date)("LastModified"), _
                                    ThisStoreName = ThisStoreInfo.Field(Of String)("StoreName")

            'If there are any items in it, add them to the list.
            If myListInfo.Count > 0 Then

                'Loop through all items
                For Each ListItem In myListInfo

                    'Create a new User Defined Type for this item, and 
                    'set its properties.
                    mySavedList = New SavedList(ListItem.ThisListName, ListItem.ThisStoreName, ListItem.ThisItemCount, _
                                                ListItem.ThisLastUsed, ListItem.ThisLastModified, ListItem.ThisListID)

                    'Add it to the listbox.
                    lstSavedLists.Items.Add(mySavedList)

                Next
            End If

            '
            ' Select all stores option
            '
            booProcessRBClick = False
            ' Setting Checked raises CheckedChanged, whose handler calls this method again.
            ' Clearing the flag first stops that re-entry. The flag is set back to True
            ' afterwards, so later user clicks do refresh.
            rbAllStores.Checked = True
            booProcessRBClick = True

        Else

            'Get the saved lists of this type for the current store only.
            Dim myListInfo = From SavedList In SavedLists _
                             Join ThisStoreInfo In StoreInfo _
                               On SavedList.Field(Of Integer)("StoreID") Equals _
                                  ThisStoreInfo.Field(Of Integer)("StoreID") _
                      Select SavedList, ThisStoreInfo, subqueryItemCount _
                         = (From ListItems In SavedListItems _
                              Where ListItems.Field(Of Integer)("ListID") = SavedList.Field(Of Integer)("ListID")).Count _
                          Where SavedList.Field(Of Integer)("StoreID") = PublicModule.gintCurrentStoreID _
                          And SavedList.Field(Of Integer)("ListType") = intCurrentListType _
                     Order By SavedList("ListName") _
                       Select ThisListID = SavedList.Field(Of Integer)("ListID"), _
                              ThisListName = SavedList.Field(Of String)("ListName"), _
                              ThisItemCount = subqueryItemCount, _
                              ThisLastUsed = SavedList.Field(Of Date)("LastUsed"), _
                              ThisLastModified = SavedList.Field(Of Date)("LastModified"), _
                              ThisStoreName = ThisStoreInfo.Field(Of String)("StoreName")

            'If there are any items in it, add them to the list.
            If myListInfo.Count > 0 Then

                'Loop through all items
                For Each ListItem In myListInfo

                    'Create a new User Defined Type for this item, and 
                    'set its properties.
                    mySavedList = New SavedList(ListItem.ThisListName, ListItem.ThisStoreName, ListItem.ThisItemCount, _
                                                ListItem.ThisLastUsed, ListItem.ThisLastModified, ListItem.ThisListID)

                    'Add it to the listbox.
                    lstSavedLists.Items.Add(mySavedList)

                Next
            End If

            '
            ' Show current store only option
            '
            booProcessRBClick = False
            ' As above, the flag stays off while the button is set in code, so the handlers do not
            ' refresh the list again.
            rbCurrentStoreOnly.Checked = True
            booProcessRBClick = True

        End If

        'Select the first item in the list
        SelectFirstItem()

        'Refresh the OK button status
        SetOKButtonStatus()

        'Save the setting
        My.Settings.Lists_From_All_Stores = booAllStores
    End Sub

    'When the dialog is shown, select the first item
    Private Sub SelectSavedListRecipe_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles Me.Shown

        'Select the first item in the list
        SelectFirstItem()

        'Refresh the OK button status
        SetOKButtonStatus()

        'Enable dialog processing when events fire
        booProcessRBClick = True

    End Sub

    'If there are any items in the list, select the first one
    Private Sub SelectFirstItem()
        ' On an empty list nothing is selected, so OK stays disabled.
        If lstSavedLists.Items.Count > 0 Then
            ' Selecting here raises SelectedIndexChanged, which fills the details and enables OK.
            lstSavedLists.SetSelected(0, True)
            ' Focus lets the arrow keys move the selection straight away.
            lstSavedLists.Focus()
        End If

    End Sub

    'User defined type to store information about the list
    Private Class SavedList
        Public ListName As String
        Public ListStore As String
        Public ListCount As Integer
        Public LastUsed As Date
        Public LastModified As Date
        Public ListID As Integer

        ''' <summary>
        ''' The argument order matches the calls in both queries: name, store, item count, last
        ''' used, last modified, ID.
        ''' </summary>
        Public Sub New(ByVal ThisListName As String, _
                       ByVal ThisListStore As String, _
                       ByVal ThisItemCount As Integer, _
                       ByVal ThisLastUsed As Date, _
                       ByVal ThisLastModified As Date, _
                       ByVal ThisThisID As Integer)
            'The New sub is triggered when you create a new instance of this user defined type.

            'Set the properties of this User-Defined-Type; respectively in order:
            '   List Name
            '   List Store
            '   Items in this list
            '   Date List Last Used
            '   Date List Last Modified
            '   List ID

            ListName = ThisListName
            ListStore = ThisListStore
            ListCount = ThisItemCount
            LastUsed = ThisLastUsed
            LastModified = ThisLastModified
            ListID = ThisThisID

        End Sub

        ''' <summary>
        ''' The listbox shows each entry by its ToString, so this sets the visible text.
        ''' </summary>
        Public Overrides Function ToString() As String
            'This function indicates what to output when this object is converted to a string.

            'Specifically, this ToString, when applied to this object, will return the ListName property; 
            'This is what will be displayed in the list
            Return ListName
        End Function

    End Class

    'When the selected index changes in the listbox, update the
    'item details within the item details group
    Private Sub lstSavedLists_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles lstSavedLists.SelectedIndexChanged

        ' SelectedItem is typed Object, so these members are bound late. That works only because
        ' nothing but SavedList objects is ever added to the listbox.
        With lstSavedLists
            If .SelectedIndex > -1 Then
                lblName.Text = .SelectedItem.ListName.ToString()
                lblItems.Text = .SelectedItem.ListCount.ToString()
                lblStoreName.Text = .SelectedItem.ListStore.ToString()
                lblLastUsed.Text = PublicModule.ShortDate(.SelectedItem.LastUsed)
                lblCreated.Text = PublicModule.ShortDate(.SelectedItem.LastModified)
            Else
                lblName.Text = ""
                lblItems.Text = ""
                lblStoreName.Text = ""
                lblLastUsed.Text = ""
                lblCreated.Text = ""
            End If

        End With

        'Update the OK button status
        SetOKButtonStatus()
    End Sub

    'When the list double clicks, select the current item and close
    'the dialog giving an OK result and recording the selected index
    Private Sub lstSavedLists_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) _
                Handles lstSavedLists.DoubleClick

        'Close the form with our appropriate close proc, if an item is selected
        If lstSavedLists.SelectedItem IsNot Nothing Then
            ' CloseOnOK reads SelectedItem.ListID, which would fail with no item selected.
            CloseOnOK()
        End If

    End Sub

    'If the checked state of the all stores radio button has changed,
    'update the list with either all stores or current store
    Private Sub rbAllStores_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles rbAllStores.CheckedChanged

        'If we are processing RB clicks
        If booProcessRBClick = True Then

            'Refresh the list
            PopulateSavedListsOrRecipesList(, True)

        End If

    End Sub

    'If the checked state of the CurrentStoreOnly radio button has changed,
    'update the list with either all stores or current store
    Private Sub rbCurrentStoreOnly_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles rbCurrentStoreOnly.CheckedChanged

        'If we are processing RB clicks
        If booProcessRBClick = True Then

            'Refresh the list
            PopulateSavedListsOrRecipesList(, False)

        End If

    End Sub

    'Based on item selection, enable or disable the OK
    'button
    Private Sub SetOKButtonStatus()

        'Enable or disable the OK button based
        'on select item count
        If lstSavedLists.SelectedItems.Count = 1 Then
            ' OK needs exactly one selected item, because CloseOnOK reads a single SelectedItem.
            cmdOK.Enabled = True
        Else
            cmdOK.Enabled = False
        End If

    End Sub

    'If the help button has been clicked, show the web help
    Private Sub SelectSavedListRecipe_HelpButtonClicked(ByVal sender As Object, ByVal e As CancelEventArgs) _
        Handles Me.HelpButtonClicked

        'Show the help
        PublicModule.ShowWebHelp(Me, strHelpTarget)
        e.Cancel = True

    End Sub

End Class
