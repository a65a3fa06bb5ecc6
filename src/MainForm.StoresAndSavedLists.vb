Imports System.IO
Imports SLM5.PublicModule
Imports System.Linq

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    '== SELECT STORE


    Private Sub butSelectStore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSelectStore.Click, SelectStoreMenuItem.Click
        'select store

        'three steps - 
        '1) get store info for all stores
        '2) have user select a store
        '3) check for new current store and, if selected, update the window display and save the selected store in settings

        Dim drStores() As DataRow

        'if only one store, then exit
        drStores = StoreInfo.Select()
        ' With exactly one store there is nothing to switch to.
        If drStores.Count = 1 Then
            ShowMessageBox(DIALOG_CANT_SELECT_STORE, DIALOG_SELECT_STORE_TITLE)
            Exit Sub
        End If

        ' Switching stores with items on the shopping list asks first, but only when warnings are
        ' turned on.
        If lstShoppingList.Items.Count > 0 And gbooShowWarningMessages = True Then
            If UserAnsweredQuestionYes(DIALOG_SELECT_STORE_WARN_SHOPPING_LIST, DIALOG_SELECT_STORE_TITLE) = False Then Exit Sub
        End If

        Dim drLookup() As DataRow
        Dim intStoreID As Integer

        '30jan15 - make sure the listview is set up properly in case the Delete Store form made changes
        With SelectStoreForm.lstvStores
            ' Columns are added only on first use. Later calls keep them and clear only the old
            ' rows, so the hidden StoreID stays at subitem 3.
            If .Columns.Count = 0 Then
                .Columns.Add("Store")
                .Columns(0).Width = 280
                .Columns.Add("Items")
                .Columns(1).Width = 50
                .Columns(1).TextAlign = HorizontalAlignment.Center
                .Columns.Add("Last Modified")
                .Columns(2).Width = 130
            Else
                .Items.Clear()
            End If
        End With

        For Each DR As DataRow In drStores
            'for each store row, find out if there are any ItemAisleMapping recs for it (meaning it has items assigned to it)
            '  then add the store info to the listview
            Dim lviThisStore As New ListViewItem
            With lviThisStore
                .SubItems(0).Text = StoreNameWithCityAndState(DR!StoreName, DR!City, DR!State)
                drLookup = ItemAisleMappings.Select("StoreID=" & DR!StoreID)
                .SubItems.Add(drLookup.Count)
                .SubItems.Add(ShortDate(DR!LastModified.Date))
                '28jan15: add the StoreID in a hidden column so we don't need to do another lookup to get it
                .SubItems.Add(DR!StoreID)
                SelectStoreForm.lstvStores.Items.Add(lviThisStore)
            End With
        Next

        '30jan15
        If SelectStoreForm.ShowDialog <> DialogResult.Cancel Then
            ' The fourth subitem has no column header, so it is not displayed; it carries the
            ' StoreID added while filling the list.
            intStoreID = CInt(SelectStoreForm.lstvStores.SelectedItems(0).SubItems(3).Text)
            ' If the current store is chosen again, nothing is reloaded and the settings are not
            ' rewritten.
            If intStoreID <> gintCurrentStoreID Then
                gintCurrentStoreID = intStoreID

                'new current store - update the window display
                SetCurrentStoreAttributes()
                PopulateWindowDisplay()

                ' This runs after the display is rebuilt for the new store, and it adds nothing if
                ' the shopping list still has items.
                LoadStoreDefaultSavedList()

                'save the last used store in settings
                My.Settings.LastUsedStore = gintCurrentStoreID
                My.Settings.Save()
            End If
        End If
        SelectStoreForm.Dispose()

        lstMasterList.Focus()
    End Sub

    ''' <summary>
    ''' Inserts the store's default saved list only when the shopping list is empty, so items
    ''' already on it are never added to.
    ''' </summary>
    Private Sub LoadStoreDefaultSavedList()
        'NOTE!  if the shopping list has records (either inserted into it, or from the previously 
        '  selected store), then don't insert the default list - in v1, it was inserted anyway
        If lstShoppingList.Items.Count = 0 Then
            ' An empty result means no saved list has the store's default list name, so nothing is
            ' inserted and CInt is never given an empty string.
            Dim strListID As String = TableLookUp(SavedLists, "ListName", gstrCurrentStoreDefaultSavedList, "ListID")
            If strListID <> "" Then InsertListOrRecipeItemsToShoppingList(CInt(strListID))
            lstShoppingList.ClearSelected()
        End If
    End Sub

    Private Sub DeleteAStoreMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteAStoreMenuItem.Click
        'delete a store

        '1) get store info for all stores but the current one
        '2) have user select which store to delete
        '3) delete any matching rows in the StoreInfo, CategoryStoreMappings, and ItemAisleMappings tables
        '3a) if a deleted row in the ItemAisleMappings table was an item in no other store, then remove it from the master list

        '30jan15 - don't allow the user to delete the current store!  this could happen when the app first runs
        Dim drStores() As DataRow = StoreInfo.Select("StoreID<>" & gintCurrentStoreID)
        ' The current store is never offered for deletion, so at least one other store must exist.
        If drStores.Count = 0 Then
            ShowMessageBox(DIALOG_NO_STORE_TO_DELETE, DIALOG_DELETE_STORE_TITLE)
            Exit Sub
        End If

        Dim drLookup() As DataRow
        Dim intStoreID As Integer

        '30jan15 - make sure the listview is set up properly in case the Delete Store form made changes
        With DeleteStoreForm.lstvStores
            ' Same layout as the select-store list, so the StoreID stays at subitem 3.
            If .Columns.Count = 0 Then
                .Columns.Add("Store")
                .Columns(0).Width = 280
                .Columns.Add("Items")
                .Columns(1).Width = 50
                .Columns(1).TextAlign = HorizontalAlignment.Center
                .Columns.Add("Last Modified")
                .Columns(2).Width = 130
            Else
                .Items.Clear()
            End If
        End With

        For Each DR As DataRow In drStores
            'for each store row, find out if there are any ItemAisleMapping recs for it (meaning it has items assigned to it)
            '  then add the store info to the listview
            Dim lviThisStore As New ListViewItem
            With lviThisStore
                .SubItems(0).Text = StoreNameWithCityAndState(DR!StoreName, DR!City, DR!State)
                drLookup = ItemAisleMappings.Select("StoreID=" & DR!StoreID)
                .SubItems.Add(drLookup.Count)
                .SubItems.Add(ShortDate(DR!LastModified.Date))
                '28jan15: add the StoreID in a hidden column so we don't need to do another lookup to get it
                .SubItems.Add(DR!StoreID)
                DeleteStoreForm.lstvStores.Items.Add(lviThisStore)
            End With
        Next

        If DeleteStoreForm.ShowDialog <> DialogResult.Cancel Then
            With DeleteStoreForm.lstvStores.SelectedItems(0)
                ' The fourth subitem is the hidden StoreID column filled in the loop above.
                intStoreID = CInt(.SubItems(3).Text)
                If UserAnsweredAlertYes(String.Format(DIALOG_CONFIRM_DELETE_STORE, .SubItems(0).Text), DIALOG_DELETE_STORE_TITLE) = True Then
                    DeleteStore(intStoreID)
                    DeleteStoreForm.Dispose()
                End If
            End With
        End If
    End Sub
    ''' <summary>
    ''' Removes every row for the store from StoreInfo, DefinedAisles, CategoryStoreMappings and
    ''' ItemAisleMappings. Master list items that no other store still uses are removed too, and the
    ''' result is saved to disk.
    ''' </summary>
    Private Sub DeleteStore(ByVal intThisStoreID As Integer)

        SetMouseCursor(Me, enumMouseCursor.Hourglass)

        'this is done by:
        '1) deleting ItemAisleMappings for this store
        '2) deleting CategoryStoreMappings for this store
        '3) deleting DefinedAisles for this store
        '4) deleting the row in StoreInfo
        'and finally, if an item that exists in ItemAisleMappings does not exist in any other store, then remove the
        'MasterListItems row
        'at least that's what I'm doing

        Dim dsetCopy As DataSet = dSet.Copy
        Dim intDeletedItemID As Integer
        Dim drLookup() As DataRow
        Dim drThisRow As DataRow

        Try
            '27Nov14
            DeleteAllThisStoreRows(StoreInfo, intThisStoreID)
            ' Select leaves out the rows just marked deleted.
            gintNumberOfStores = StoreInfo.Select().Length
            DeleteAllThisStoreRows(DefinedAisles, intThisStoreID)
            DeleteAllThisStoreRows(CategoryStoreMappings, intThisStoreID)

            'delete rows in item-aisle mapping
            drLookup = ItemAisleMappings.Select("StoreID=" & intThisStoreID)
            If drLookup.Length > 0 Then
                For Each drThisRow In drLookup
                    intDeletedItemID = CInt(drThisRow!ItemID)
                    ' Read ItemID before Delete, because once a row is marked deleted its current
                    ' values can no longer be read.
                    drThisRow.Delete()
                    RemoveItemIfNoLongerUsedInAnyStore(intDeletedItemID, intThisStoreID)
                Next
            End If

            ' If the backup step aborts, the snapshot's rows go back into dSet and nothing is saved.
            ' A failed save only reports the error, and the deletions stay in memory.
            If AbortAfterUnsuccessfulDataFileBackup(Me) = True Then
                dSet.Clear()
                dSet.Merge(dsetCopy)
                dsetCopy = Nothing
            Else
                Dim OurError As Exception = Nothing
                If SaveDataFileSuccessful(dSet, OurError) = False Then
                    SetMouseCursor(Me, enumMouseCursor.Arrow)
                    ShowUnexpectedError("Whoops, a problem occurred trying to save changes to disk.", OurError)
                Else
                    SetMouseCursor(Me, enumMouseCursor.Arrow)
                End If
            End If

        Catch ex As Exception
            dSet.Clear()
            dSet.Merge(dsetCopy)
            dsetCopy = Nothing
            SetMouseCursor(Me, enumMouseCursor.Arrow)
            ShowUnexpectedError(DELETE_STORE_FAILED, ex)
        End Try
    End Sub
    ''' <summary>
    ''' Select returns an array, not a live view, so marking rows deleted while looping over it does
    ''' not skip or repeat rows. No matching rows means nothing changes.
    ''' </summary>
    Private Sub DeleteAllThisStoreRows(ByVal ThisDataTable As DataTable, ByVal intStoreID As Integer)
        Dim drLookup() As DataRow = ThisDataTable.Select("StoreID=" & intStoreID)
        If drLookup.Length > 0 Then
            For Each drThisRow As DataRow In drLookup
                drThisRow.Delete()
            Next
        End If
    End Sub
    ''' <summary>
    ''' Removes the master list row for an item once no store other than intThisStoreID still maps
    ''' it.
    ''' </summary>
    Private Sub RemoveItemIfNoLongerUsedInAnyStore(ByVal intItemID As Object, ByVal intThisStoreID As Object)
        'if an item was deleted from a store and no longer exists in another store, then remove it from the MasterListItems table
        If ItemAisleMappings.Select("ItemID=" & intItemID & " AND StoreID<>" & intThisStoreID).Count = 0 Then
            'the item row has no other store with this item assigned to it, so remove the row (only should end up being one!)
            Dim drLookup() As DataRow = MasterListItems.Select("ItemID=" & intItemID)
            If drLookup.Count > 0 Then
                For Each drThisRow As DataRow In drLookup
                    drThisRow.Delete()
                Next
            End If
        End If
    End Sub


    '== EXPORT STORE DATA


    Private Sub ExportStoreDataMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportStoreDataMenuItem.Click
        'export all item data to an Excel-importable file

        SetMouseCursor(Me, enumMouseCursor.Hourglass)
        Try
            ' The query runs again each time it is enumerated, once for Count and once for the
            ' loop. It is an inner join, so a mapping whose ItemID has no MasterListItems row is
            ' left out of the export. Rows are sorted by item name.
            Dim ExportData = From ItemAisleMapping In ItemAisleMappings _
                            Join MasterListItem In MasterListItems _
                            On ItemAisleMapping.Field(Of Integer)("ItemID") Equals MasterListItem.Field(Of Integer)("ItemID") _
                            Where ItemAisleMapping.Field(Of Integer)("StoreID") = gintCurrentStoreID _
                            Order By MasterListItem("ItemName") _
                            Select ThisItemID = ItemAisleMapping.Field(Of Integer)("ItemID"), _
                            ThisItemName = MasterListItem.Field(Of String)("ItemName"), _
                            ThisCategoryID = MasterListItem.Field(Of Integer)("CategoryID"), _
                            ThisAisleID = ItemAisleMapping.Field(Of Integer)("AisleID")

            Dim strExportFilename, strThisAisleName, strThisCategoryName As String
            ' With no items mapped to the current store, no file is created and an alert is shown
            ' instead.
            If ExportData.Count > 0 Then
                ' Try Documents first, then the Desktop. If neither folder exists, nothing is
                ' written.
                strExportFilename = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
                If My.Computer.FileSystem.DirectoryExists(strExportFilename) = False Then
                    strExportFilename = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
                    If My.Computer.FileSystem.DirectoryExists(strExportFilename) = False Then
                        SetMouseCursor(Me, enumMouseCursor.Arrow)
                        ShowAlert(ALERT_NO_VALID_FOLDER, ALERT_CANT_EXPORT_TITLE)
                        Exit Sub
                    End If
                End If
                strExportFilename = Path.Combine(strExportFilename, ReplaceInvalidFilenameCharsWithDashes(gstrCurrentStoreName & ".csv"))

                ' With append set to False, an existing file for the same store name is
                ' overwritten.
                ' Using closes the file also when a lookup below throws.
                Using writerExport As IO.StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(strExportFilename, False)
                    With writerExport
                        .WriteLine("ItemName,AisleName,CategoryName")
                        For Each drThisItem In ExportData
                            ' Rows.Find looks up by primary key. If an aisle or category ID is not
                            ' found, reading Item throws, and the Catch below reports the export
                            ' error.
                            strThisAisleName = CStr(DefinedAisles.Rows.Find(drThisItem.ThisAisleID).Item("AisleName"))
                            strThisCategoryName = CStr(DefinedCategories.Rows.Find(drThisItem.ThisCategoryID).Item("CategoryName"))

                            .WriteLine(EncloseInQuotesIfContainsComma(drThisItem.ThisItemName) & _
                                       "," & _
                                       EncloseInQuotesIfContainsComma(strThisAisleName) & _
                                       "," & _
                                       EncloseInQuotesIfContainsComma(strThisCategoryName))
                        Next
                        .Close()
                    End With
                End Using
                SetMouseCursor(Me, enumMouseCursor.Arrow)

                If UserAnsweredQuestionYes(String.Format(STORE_EXPORTED1, gstrCurrentStoreName, strExportFilename) & vbCrLf & vbCrLf & _
                                                                   "Open file location now?", STORE_EXPORTED_TITLE) = True Then
                    ' The /select switch opens the folder with the exported file highlighted.
                    System.Diagnostics.Process.Start("explorer.exe", "/select," & strExportFilename)
                End If

            Else
                SetMouseCursor(Me, enumMouseCursor.Arrow)
                ShowAlert(ALERT_NO_STORE_DATA, ALERT_CANT_EXPORT_TITLE)
            End If
        Catch ex As Exception
            SetMouseCursor(Me, enumMouseCursor.Arrow)
            ShowUnexpectedError(ALERT_EXPORT_ERROR, ex)
        End Try
    End Sub


    '== IMPORT STORE DATA


    Private Sub ImportStoreDataMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportStoreDataMenuItem.Click
        ' The main window is rebuilt only when the import dialog returns OK.
        If frmImportData.ShowDialog() = DialogResult.OK Then PopulateWindowDisplay()
        frmImportData.Dispose()
    End Sub


    '== INSERT SAVED LIST, INSERT RECIPE


    Private Sub InsertSavedListMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertSavedListMenuItem.Click, butLoadList.Click
        'insert a saved list
        GoSelectOrDeleteListOrRecipe(enumListType.ShoppingList, True)
    End Sub

    Private Sub InsertRecipeMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InsertRecipeMenuItem.Click, butLoadRecipe.Click
        'insert recipe
        GoSelectOrDeleteListOrRecipe(enumListType.Recipe, True)
    End Sub

    ''' <summary>
    ''' intListType ShoppingList means saved lists and any other value means recipes. booSelecting True inserts
    ''' the chosen entry, and False deletes it.
    ''' </summary>
    Private Sub GoSelectOrDeleteListOrRecipe(ByVal intListType As Integer, ByVal booSelecting As Boolean)
        'put insert or delete selector in a method because the code is the same for both

        '23may14 this routine gets called after the user presses Delete key in the Master List or Shoppling List
        ' list, so we don't need to worry about selecting a deleted item

        SetMouseCursor(Me, enumMouseCursor.Hourglass)

        Dim thisDeleteOrSelectForm As SelectSavedListRecipe = SelectSavedListRecipe

        thisDeleteOrSelectForm.PopulateSavedListsOrRecipesList(intListType, My.Settings.Lists_From_All_Stores)

        'populate the form listview, based on the type of list being processed
        If thisDeleteOrSelectForm.lstSavedLists.Items.Count = 0 And My.Settings.Lists_From_All_Stores = False Then
            'if there are no lists defined for this store, and we are only looking at lists for the current store,
            '  then automatically toggle the radiobuttons to let the user put the focus on lists from all stores
            thisDeleteOrSelectForm.PopulateSavedListsOrRecipesList(intListType, True)
            If thisDeleteOrSelectForm.lstSavedLists.Items.Count = 0 Then
                My.Settings.Lists_From_All_Stores = False
            End If
        End If

        If thisDeleteOrSelectForm.lstSavedLists.Items.Count > 0 Then
            If booSelecting = True Then
                If intListType = enumListType.ShoppingList Then
                    'assign form text for lists
                    thisDeleteOrSelectForm.Text = SELECT_SAVED_LIST_1
                    thisDeleteOrSelectForm.lblTopText.Text = SELECT_SAVED_LIST_2
                    thisDeleteOrSelectForm.groupShow.Text = "Show lists saved from:"
                    thisDeleteOrSelectForm.groupDetails.Text = SAVED_LIST_DETAILS
                    thisDeleteOrSelectForm.pictList.Visible = True
                    thisDeleteOrSelectForm.pictRecipe.Visible = False
                    thisDeleteOrSelectForm.strHelpTarget = "SavedLists_SelectList"
                Else
                    'assign form text for recipes
                    thisDeleteOrSelectForm.Text = SELECT_SAVED_RECIPE_1
                    thisDeleteOrSelectForm.lblTopText.Text = SELECT_SAVED_RECIPE_2
                    thisDeleteOrSelectForm.groupShow.Text = "Show recipes saved from:"
                    thisDeleteOrSelectForm.groupDetails.Text = SAVED_RECIPE_DETAILS
                    thisDeleteOrSelectForm.pictList.Visible = False
                    thisDeleteOrSelectForm.pictRecipe.Visible = True
                    thisDeleteOrSelectForm.strHelpTarget = "SavedLists_SelectRecipe"
                End If
            Else
                If intListType = enumListType.ShoppingList Then
                    'assign form text for lists
                    thisDeleteOrSelectForm.Text = DELETE_SAVED_LIST_1
                    thisDeleteOrSelectForm.lblTopText.Text = DELETE_SAVED_LIST_2
                    thisDeleteOrSelectForm.groupShow.Text = "Show lists saved from:"
                    thisDeleteOrSelectForm.groupDetails.Text = SAVED_LIST_DETAILS
                    thisDeleteOrSelectForm.pictList.Visible = True
                    thisDeleteOrSelectForm.pictRecipe.Visible = False
                    thisDeleteOrSelectForm.strHelpTarget = "SavedLists_DeleteList"
                Else
                    'assign form text for recipes
                    thisDeleteOrSelectForm.Text = DELETE_SAVED_RECIPE_1
                    thisDeleteOrSelectForm.lblTopText.Text = DELETE_SAVED_RECIPE_2
                    thisDeleteOrSelectForm.groupShow.Text = "Show recipes saved from:"
                    thisDeleteOrSelectForm.groupDetails.Text = SAVED_RECIPE_DETAILS
                    thisDeleteOrSelectForm.pictList.Visible = False
                    thisDeleteOrSelectForm.pictRecipe.Visible = True
                    thisDeleteOrSelectForm.strHelpTarget = "SavedLists_DeleteRecipe"
                End If
            End If
            SetMouseCursor(Me, enumMouseCursor.Arrow)

            If thisDeleteOrSelectForm.ShowDialog <> DialogResult.Cancel Then
                ' A ListID of -1 means no list was chosen, so nothing is inserted, deleted or
                ' saved.
                If thisDeleteOrSelectForm.intSelectedListID = -1 Then
                    'this can't really happen unless the saved list was deleted from another program!
                Else
                    If booSelecting = True Then
                        InsertListOrRecipeItemsToShoppingList(thisDeleteOrSelectForm.intSelectedListID)
                        ' The data file is saved after an insert; a delete backs up and saves it
                        ' itself.
                        SetMouseCursor(Me, enumMouseCursor.Hourglass)

                        Dim OurError As Exception = Nothing
                        If SaveDataFileSuccessful(dSet, OurError) = False Then
                            SetMouseCursor(Me, enumMouseCursor.Arrow)
                            ShowUnexpectedError("Whoops, a problem occurred trying to save changes to disk.", OurError)
                        Else
                            SetMouseCursor(Me, enumMouseCursor.Arrow)
                        End If
                    Else
                        DeleteListOrRecipe(thisDeleteOrSelectForm.intSelectedListID, intListType)
                        SetMouseCursor(Me, enumMouseCursor.Arrow)
                    End If
                End If
            Else
                'do nothing - user canceled the Delete/Select form
            End If
        Else
            SetMouseCursor(Me, enumMouseCursor.Arrow)
            If intListType = enumListType.ShoppingList Then
                ShowAlert(ALERT_NO_SAVED_LISTS_AVAILABLE, "Shopping List Manager")
            Else
                ShowAlert(ALERT_NO_RECIPES_AVAILABLE, "Shopping List Manager")
            End If
        End If

        thisDeleteOrSelectForm.Dispose()
        thisDeleteOrSelectForm = Nothing
    End Sub

    Private Sub InsertListOrRecipeItemsToShoppingList(ByVal intListID As Integer)
        Dim intThisItemID As Integer
        Dim strThisItemName, strThisItemComment As String
        Dim siThisShoppingListItem As ShoppingListItem
        Dim drLists As DataRow()
        ' Inserting a saved list or recipe should not by itself mark the shopping list as changed.
        ' The flag is set per item while inserting and then restored to this value, so false
        ' before stays false after.
        Dim booGoBackToPreviousShoppingListChangedSetting As Boolean = booShoppingListChanged

        'if the user already had items on the shopping list, then make sure they stay in checked status 
        '  after inserting more items
        booSkipSelectedItemUpdateCode = True

        With lstShoppingList
            .BeginUpdate()

            'insert items in the current list
            '1) capture each item ID and (possibly) comment in the list
            '2) for the instance of the listbox item, get the item name, then do a lookup against the master list for the item ID/comment
            '3) insert the item object in the Shopping List listbox

            'de-select shopping list area
            .ClearSelected()

            'insert the items to the Shopping List listbox and select them for speedier item lookup
            drLists = SavedListItems.Select("ListID=" & intListID)
            If drLists.Count > 0 Then
                For Each DR In drLists
                    intThisItemID = CInt(DR!ItemID)
                    strThisItemName = TableLookUp(MasterListItems, "ItemID", intThisItemID, "ItemName")
                    strThisItemComment = DR!Comment
                    siThisShoppingListItem = New ShoppingListItem(strThisItemName, intThisItemID, strThisItemComment)
                    .Items.Add(siThisShoppingListItem)
                    ' Each inserted item is selected so the new items stand out. IndexOf finds
                    ' this exact object, not an equal one.
                    .SetSelected(.Items.IndexOf(siThisShoppingListItem), True)
                    booShoppingListChanged = True
                Next

                EnableOrDisableShoppingListFunctions()

                booShoppingListChanged = booGoBackToPreviousShoppingListChangedSetting
                UpdateStatusBarListItems()

                'update the date and time the list was last used
                SavedLists.Select("ListID=" & intListID)(0)!LastUsed = Now
            End If
            ' Also for a list with no items left, so that the list redraws and selects again.
            booSkipSelectedItemUpdateCode = False
            .EndUpdate()
        End With
    End Sub

    Private Sub DeleteListOrRecipe(ByVal intListID As Integer, ByVal intListType As Integer)

        'prompt the user to confirm the delete if required

        Dim strDeleteMessage As String
        Dim booProceedWithDelete As Boolean
        ' The confirmation is asked only when warnings are on. With warnings off,
        ' booProceedWithDelete stays False, but the Or test below still lets the delete go ahead.
        If gbooShowWarningMessages = True Then
            Dim strListName As String = TableLookUp(SavedLists, "ListID", intListID, "ListName")
            If intListType = enumListType.ShoppingList Then
                strDeleteMessage = String.Format(DIALOG_CONFIRM_DELETE_LIST, strListName)
            Else
                strDeleteMessage = String.Format(DIALOG_CONFIRM_DELETE_RECIPE, strListName)
            End If
            SetMouseCursor(Me, enumMouseCursor.Arrow)
            booProceedWithDelete = UserAnsweredAlertYes(strDeleteMessage, "Shopping List Manager")
        End If

        SetMouseCursor(Me, enumMouseCursor.Hourglass)

        'this all needs to be in a Try block in the event there's an error during the delete that we want to trap for
        If gbooShowWarningMessages = False Or booProceedWithDelete = True Then
            'copy the datasets in case there's a problem deleting the item
            Dim dtabCopySavedListsBeforeUserAction As DataTable = SavedLists.Copy
            Dim dtabCopySavedListsItemsBeforeUserAction As DataTable = SavedListItems.Copy

            Try
                Dim drLookup As DataRow()

                ' The list row is removed first, then every item row with the same ListID. A
                ' ListID with no rows changes nothing.
                drLookup = SavedLists.Select("ListID=" & intListID)
                If drLookup.Count > 0 Then
                    For Each drThisRow In drLookup
                        drThisRow.Delete()
                    Next
                End If

                drLookup = SavedListItems.Select("ListID=" & intListID)
                If drLookup.Count > 0 Then
                    For Each drThisRow In drLookup
                        drThisRow.Delete()
                    Next
                End If

                SetMouseCursor(Me, enumMouseCursor.Arrow)

                If AbortAfterUnsuccessfulDataFileBackup(Me) = True Then
                    SavedLists.Clear()
                    SavedLists.Merge(dtabCopySavedListsBeforeUserAction)
                    SavedListItems.Clear()
                    SavedListItems.Merge(dtabCopySavedListsItemsBeforeUserAction)
                    Exit Sub
                Else
                    Dim OurError As Exception = Nothing
                    If SaveDataFileSuccessful(dSet, OurError) = False Then
                        ShowUnexpectedError("Whoops, a problem occurred trying to save changes to disk.", OurError)
                        SavedLists.Clear()
                        SavedLists.Merge(dtabCopySavedListsBeforeUserAction)
                        SavedListItems.Clear()
                        SavedListItems.Merge(dtabCopySavedListsItemsBeforeUserAction)
                        Exit Sub
                    End If
                End If

            Catch ex As Exception
                If intListType = enumListType.ShoppingList Then
                    ShowUnexpectedError(ERROR_UNABLE_TO_DELETE_LIST, ex)
                Else
                    ShowUnexpectedError(ERROR_UNABLE_TO_DELETE_RECIPE, ex)
                End If
                SavedLists.Clear()
                SavedLists.Merge(dtabCopySavedListsBeforeUserAction)
                SavedListItems.Clear()
                SavedListItems.Merge(dtabCopySavedListsItemsBeforeUserAction)
            End Try
        End If
    End Sub

End Class
