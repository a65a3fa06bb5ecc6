' Applies an edit of the selected master-list item to the form's in-memory tables: the items
' table, the saved-list items and the item-aisle mappings. DoItemUpdate reads the selected row's
' stored IDs, checks the chosen aisle and category, and picks one of five update scenarios (A to
' E). The choice depends on whether the item is renamed, whether the new name is already a
' master-list item, whether other stores map the item, and the user's answers to the prompts. Some
' inconsistent-data failures set the ByRef flag booMustQuitOnError. The remaining handlers keep
' the Add and Update buttons and the form's accept button in step with the item text box.
Imports SLM5.PublicModule

Partial Public Class EditStoreForm
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Needs exactly one selected row in lstMasterList, whose subitems hold name (0), aisle (1),
    ''' category (2), item ID (3), aisle ID (4) and category ID (5); the ID columns are turned into
    ''' Int32 by implicit conversion. Early exits and some count mismatches return without setting
    ''' booMustQuitOnError, and any rows already edited before such an exit stay edited.
    ''' </summary>
    Private Sub DoItemUpdate(ByRef booMustQuitOnError As Boolean)

        Dim dataQueryResults() As DataRow = Nothing

        Dim strItemName As String
        Dim strCurrentName As String
        Dim strItemAisle As String
        Dim strCurrentCategory As String
        Dim strItemCategory As String
        Dim strWarningPrompt As String
        Dim strUpdateItemScenario As String
        Dim strExistingCategoryName As String = ""

        Dim intItemIndex As Int32
        Dim intItemID As Int32
        Dim intOldItemID As Int32
        Dim intCategoryID As Int32
        Dim intExistingCategoryID As Int32
        Dim intOldCategoryID As Int32
        Dim intNewItemAisleID As Int32
        Dim intCurrentItemAisleID As Int32
        Dim intQtyStoresThatContainItem As Int32

        Dim booCategoryIdWasChanged As Boolean = False
        Dim booCategoryIDChangeDueToNewNameExistsInTargetList As Boolean = False
        Dim booFoundExistingSavedListItems As Boolean = False

        strItemName = Trim(Me.txtItem.Text)

        intItemIndex = Me.lstMasterList.SelectedItems(0).Index
        intItemID = Me.lstMasterList.Items(intItemIndex).SubItems(3).Text
        ' intItemID may later be switched to an existing item's ID (A/B) or to a new ID (C), so
        ' the original ID is kept here for finding the rows that still reference it.
        intOldItemID = intItemID

        strCurrentName = Me.lstMasterList.Items(intItemIndex).SubItems(0).Text
        strItemAisle = Me.comboAisle.SelectedItem
        strCurrentCategory = Me.lstMasterList.Items(intItemIndex).SubItems(2).Text
        strItemCategory = Me.comboCategory.SelectedItem
        intCurrentItemAisleID = Me.lstMasterList.Items(intItemIndex).SubItems(4).Text
        intOldCategoryID = Me.lstMasterList.Items(intItemIndex).SubItems(5).Text

        intNewItemAisleID = GetStoreAisleID(editDefinedAisles, strItemAisle)

        ' GetStoreAisleID yielding 0 is treated as "aisle not found", and nothing has been changed
        ' yet at this point.
        If intNewItemAisleID = 0 Then
            ShowUnexpectedError("Unable to add/update item - unrecognized aisle entered. (" & strItemAisle & ")")
            Exit Sub
        End If

        Dim foundListItem As ListViewItem
        Dim rowsItemInOtherStores() As DataRow
        Dim rowsExistingItemsWithNewName() As DataRow
        Dim row As DataRow

        Try
            ' TableLookUp is expected to throw for an unknown category name, which is reported
            ' here before any table is touched.
            intCategoryID = TableLookUp(Me.editDefinedCategories, "CategoryName", strItemCategory, "CategoryID")
        Catch ex As Exception
            ShowUnexpectedError("Unable to add/update item - unrecognized category selected. (" & strItemCategory & ")", ex)
            Exit Sub
        End Try

        If intCategoryID <> intOldCategoryID Then
            booCategoryIdWasChanged = True
        End If

        'The user may rename the item and change its category at the same time, so first find
        'all aisle mappings for this item in other stores:

        rowsItemInOtherStores = Me.editItemAisleMappings.Select("ItemID=" & intOldItemID & " AND StoreID<>" & gintCurrentStoreID)
        ' Counts mappings outside the current store only; e.g. an item mapped in stores 1, 2 and 3
        ' while editing store 2 gives 2, which the prompts later show as 2 or as 2 + 1 = 3 stores
        ' in total.
        intQtyStoresThatContainItem = rowsItemInOtherStores.Count

        'Is the item being renamed?

        If strItemName <> Me.lstMasterList.SelectedItems(0).SubItems(0).Text Then

            'Yes, the item is being renamed. Does the new name entered exist in this store?

            If Me.lstMasterList.Items.Count > 0 Then
                ' The list is checked for items first, so FindItemWithText is never called with
                ' start index 0 on an empty list.
                foundListItem = Me.lstMasterList.FindItemWithText(strItemName, False, 0, False)
            Else
                foundListItem = Nothing
            End If

            ' The found row counts as a clash only if its text equals the new name exactly, using
            ' VB's default string comparison.
            If foundListItem IsNot Nothing AndAlso _
                strItemName = foundListItem.SubItems(0).Text Then
                ShowAlert("Unable to update item. It already exists in this store.", "Shopping List Manager")
                Exit Sub
            End If

            'The new item name does not exist within the current store... So then, does it exist in the master list?

            rowsExistingItemsWithNewName = Me.editMasterListItems.Select("ItemName=" & InApostrophes(EscapeApostrophes(strItemName)))

            ' The new name already belongs to another master-list item, so the edited entry is
            ' merged into that item: intItemID now points at it, and its category may be
            ' overwritten after confirmation.
            If rowsExistingItemsWithNewName.Count > 0 Then
                'Item already exists in the master list.

                Dim intExistingItemID As Int32 = rowsExistingItemsWithNewName(0)("ItemID")
                intExistingCategoryID = rowsExistingItemsWithNewName(0)("CategoryID")
                intItemID = intExistingItemID

                If intCategoryID <> intExistingCategoryID Then
                    strExistingCategoryName = TableLookUp(Me.editDefinedCategories, "CategoryID", intExistingCategoryID, "CategoryName")

                    strWarningPrompt = String.Format(DIALOG_CONFIRM_UPDATE_ITEM_NEW_NAME_EXISTS_IN_ANOTHER_STORE, _
                                    strCurrentName, strItemName, strExistingCategoryName, strItemCategory)
                    If UserAnsweredQuestionYes(strWarningPrompt, DIALOG_CONFIRM_UPDATE_ITEM_TITLE) = False Then
                        SetFocusToTextBox(Me.txtItem)
                        Exit Sub
                    End If
                    ' Read in case A/B to write the newly chosen category onto the existing item's
                    ' row.
                    booCategoryIDChangeDueToNewNameExistsInTargetList = True
                End If

                ' B merges the item in every store, and A merges it only in this store. With no
                ' other stores the two are the same, so A is used.
                If intQtyStoresThatContainItem > 0 Then
                    'Item also exists in other stores. Ask user whether to rename it in all stores or not.

                    If intQtyStoresThatContainItem > 1 Then
                        ' The plural prompt shows how many other stores there are, while the
                        ' single prompt looks up and names the one other store.
                        strWarningPrompt = String.Format(DIALOG_RENAME_ITEM_PLURAL, strCurrentName, CStr(intQtyStoresThatContainItem), strItemName)
                    Else
                        strWarningPrompt = String.Format(DIALOG_RENAME_ITEM_SINGLE, _
                                                            strCurrentName, TableLookUp(editStoreInfo, "StoreID", rowsItemInOtherStores(0)("StoreID"), "StoreName"), strItemName, vbCrLf & vbCrLf)
                    End If

                    If UserAnsweredQuestionYes(strWarningPrompt, DIALOG_RENAME_ITEM_TITLE) Then
                        strUpdateItemScenario = "B"
                    Else
                        strUpdateItemScenario = "A"
                    End If

                Else
                    strUpdateItemScenario = "A"
                End If

            ElseIf intQtyStoresThatContainItem > 0 Then
                'Item also exists in other stores. Ask user whether to rename it in all stores or not.

                If intQtyStoresThatContainItem > 1 Then
                    strWarningPrompt = String.Format(DIALOG_RENAME_ITEM_PLURAL, strCurrentName, CStr(intQtyStoresThatContainItem), strItemName)
                Else
                    strWarningPrompt = String.Format(DIALOG_RENAME_ITEM_SINGLE, _
                                                        strCurrentName, TableLookUp(editStoreInfo, "StoreID", rowsItemInOtherStores(0)("StoreID"), "StoreName"), strItemName, vbCrLf & vbCrLf)
                End If

                ' The new name is not in the master list. Yes renames the shared item row for all
                ' stores (E), and No splits off a new item for this store only (C).
                If UserAnsweredQuestionYes(strWarningPrompt, DIALOG_RENAME_ITEM_TITLE) Then
                    If booCategoryIdWasChanged Then
                        'Renaming across all stores while also changing the category, so confirm the category change too.
                        strWarningPrompt = String.Format(DIALOG_CONFIRM_UPDATE_ITEM_CHANGING_CATEGORY_DURING_RENAME, strCurrentCategory, strItemCategory, CStr(intQtyStoresThatContainItem + 1))
                        If UserAnsweredQuestionYes(strWarningPrompt, DIALOG_CONFIRM_UPDATE_ITEM_TITLE) Then
                            strUpdateItemScenario = "E"
                        Else
                            SetFocusToTextBox(Me.txtItem)
                            Exit Sub
                        End If
                    Else
                        strUpdateItemScenario = "E"
                    End If
                Else
                    strUpdateItemScenario = "C"
                End If

            Else
                ' No other store maps the item, so renaming the shared row in place (E) affects
                ' only this store.
                strUpdateItemScenario = "E"
            End If

        Else
            'No, the item name is not being changed. If the category is being changed, and the item exists in other stores, confirm updating across all stores.

            strUpdateItemScenario = "D"

            ' Same shared-row reasoning as for a rename: a category change on an item mapped
            ' elsewhere is confirmed for all stores, while a category change on a single-store
            ' item needs no prompt.
            If booCategoryIdWasChanged And intQtyStoresThatContainItem > 0 Then
                strWarningPrompt = String.Format(DIALOG_CONFIRM_UPDATE_ITEM_CHANGING_CATEGORY, strCurrentName, strCurrentCategory, strItemCategory, CStr(intQtyStoresThatContainItem + 1))
                If UserAnsweredQuestionYes(strWarningPrompt, DIALOG_CONFIRM_UPDATE_ITEM_TITLE) = False Then
                    SetFocusToTextBox(Me.txtItem)
                    Exit Sub
                End If
            End If
        End If

        Select Case strUpdateItemScenario
            Case "A", "B"
                'A = Item is renamed to a name that already exists in the master list, in this store only.
                'B = As A, but across all stores; the old master list entry is then removed.

                If booCategoryIDChangeDueToNewNameExistsInTargetList Then
                    'Answered yes to changing the category of the existing item with the new name, so update it in the Items table:
                    dataQueryResults = Me.editMasterListItems.Select("ItemID=" & intItemID)

                    ' Exactly one items row must carry the existing ID; zero or duplicate rows
                    ' abort before any saved-list or mapping row is changed.
                    If dataQueryResults.Count = 1 Then
                        dataQueryResults(0)("CategoryID") = intCategoryID
                    Else
                        ShowUnexpectedError("Unable to update item. (ID#" & intOldItemID & ") Its index appears " & _
                                            dataQueryResults.Count & ERROR_UNABLE_TO_UPDATE_ITEM2)
                        Exit Sub
                    End If

                End If

                ' A moves only this store's saved-list entries, through the helper that fills
                ' dataQueryResults, while B moves every saved-list entry of the old ID.
                If strUpdateItemScenario = "A" Then
                    booFoundExistingSavedListItems = GetRowsContainingSavedListItemsForThisItemInCurrentStore( _
                                                          intOldItemID, dataQueryResults)
                Else
                    dataQueryResults = Me.editSavedListItems.Select("ItemID=" & intOldItemID)
                    booFoundExistingSavedListItems = dataQueryResults.Count > 0
                End If

                'Now, update all references to this item in the Saved Lists table with the new ID:
                If booFoundExistingSavedListItems Then
                    For Each row In dataQueryResults
                        row("ItemID") = intItemID
                    Next
                End If

                'Now, update the item-aisle mappings:

                If strUpdateItemScenario = "A" Then
                    ' In A, the old ID must have exactly one mapping in this store, which is moved
                    ' to the existing item with the chosen aisle. The rename check already ruled
                    ' out the existing item being in this store's list.
                    dataQueryResults = Me.editItemAisleMappings.Select("ItemID=" & intOldItemID & " AND StoreID=" & gintCurrentStoreID)

                    If dataQueryResults.Count = 1 Then
                        dataQueryResults(0)("ItemID") = intItemID
                        dataQueryResults(0)("AisleID") = intNewItemAisleID
                    Else
                        ShowUnexpectedError("Unable to update item. (ID#" & intOldItemID & ") Its index does not appear in the Item-Aisles Mapping database. NOTE: Due this error, all changes made in the Edit Store window thus far will be discarded, to avoid further corrupting your Shopping List Manager database.")
                        booMustQuitOnError = True
                        Exit Sub
                    End If
                Else
                    ' In B, every mapping of the old ID is moved to the existing item, and only
                    ' the current store's mapping gets the new aisle.
                    dataQueryResults = Me.editItemAisleMappings.Select("ItemID=" & intOldItemID)

                    If dataQueryResults.Count > 0 Then
                        For Each row In dataQueryResults
                            row("ItemID") = intItemID
                            If row("StoreID") = gintCurrentStoreID Then
                                row("AisleID") = intNewItemAisleID
                            End If
                        Next
                        ' A store that mapped both the old and the existing item now has two rows
                        ' for intItemID, so the extras are removed.
                        RemoveDuplicateItemAisleMappings(intItemID)
                    Else
                        ShowUnexpectedError("Unable to update item. (ID#" & intOldItemID & ") Its index does not appear in the Item-Aisles Mapping database. NOTE: Due this error, all changes made in the Edit Store window thus far will be discarded, to avoid further corrupting your Shopping List Manager database.")
                        booMustQuitOnError = True
                        Exit Sub
                    End If
                End If

                ' After B nothing points at the old ID any more, so its items row is deleted. In A
                ' that row is kept because other stores still map it.
                If strUpdateItemScenario = "B" Then
                    dataQueryResults = Me.editMasterListItems.Select("ItemID=" & intOldItemID)

                    If dataQueryResults.Count = 1 Then
                        dataQueryResults(0).Delete()
                    Else
                        ShowUnexpectedError("Unable to update item. (ID#" & intOldItemID & ") Its index appears " & dataQueryResults.Count & " times in the Items database. NOTE: Due this error, all changes made in the Edit Store window thus far will be discarded, to avoid further corrupting your Shopping List Manager database.")
                        booMustQuitOnError = True
                        Exit Sub
                    End If
                End If

            Case "C"
                'C = Item is renamed in this store only, so a new item is added to the master list for this store.

                intItemID = Me.intNextAvailableItemID
                Me.intNextAvailableItemID += 1

                Dim newItemRow As DataRow = Me.editMasterListItems.NewRow()
                newItemRow("ItemID") = intItemID
                newItemRow("ItemName") = strItemName
                newItemRow("CategoryID") = intCategoryID
                Me.editMasterListItems.Rows.Add(newItemRow)

                ' Only this store's saved-list entries and aisle mapping move to the new item; the
                ' old item stays unchanged for the other stores.
                booFoundExistingSavedListItems = GetRowsContainingSavedListItemsForThisItemInCurrentStore(intOldItemID, dataQueryResults)

                If booFoundExistingSavedListItems Then
                    For Each row In dataQueryResults
                        row("ItemID") = intItemID
                    Next
                End If

                dataQueryResults = Me.editItemAisleMappings.Select("ItemID=" & intOldItemID & " AND StoreID=" & gintCurrentStoreID)

                If dataQueryResults.Count = 1 Then
                    dataQueryResults(0)("ItemID") = intItemID
                    dataQueryResults(0)("AisleID") = intNewItemAisleID
                Else
                    ShowUnexpectedError("Unable to update item. (ID#" & intOldItemID & ") Its index appears " & dataQueryResults.Count & " times in the Aisles Mapping database. NOTE: Due this error, all changes made in the Edit Store window thus far will be discarded, to avoid further corrupting your Shopping List Manager database.")
                    booMustQuitOnError = True
                    Exit Sub
                End If

            Case "D", "E"
                'D = Item name is not being changed, but possibly its category and/or its aisle mapping.
                'E = Item name is being changed across all stores (the new name does not exist in the master list), possibly also its category and/or aisle mapping.

                If strUpdateItemScenario = "E" Or booCategoryIdWasChanged Then
                    ' In D and E, intItemID is still the original ID, so the shared row is edited
                    ' in place: its name in E, and its category whenever it changed.
                    dataQueryResults = Me.editMasterListItems.Select("ItemID=" & intItemID)

                    If dataQueryResults.Count = 1 Then
                        If strUpdateItemScenario = "E" Then
                            dataQueryResults(0)("ItemName") = strItemName
                        End If
                        If booCategoryIdWasChanged Then
                            dataQueryResults(0)("CategoryID") = intCategoryID
                        End If
                    Else
                        ShowUnexpectedError("Unable to update item. (ID#" & intItemID & ") Its index appears " & dataQueryResults.Count & ERROR_UNABLE_TO_UPDATE_ITEM2)
                        Exit Sub
                    End If
                End If

                ' The mapping is touched only when the aisle actually differs from the one stored
                ' in the list row.
                If intCurrentItemAisleID <> intNewItemAisleID Then
                    dataQueryResults = Me.editItemAisleMappings.Select("ItemID=" & intItemID & " AND StoreID=" & gintCurrentStoreID)
                    If dataQueryResults.Count = 1 Then
                        dataQueryResults(0)("AisleID") = intNewItemAisleID
                    Else
                        ShowUnexpectedError("Unable to update item. (ID#" & intItemID & ") Its index appears " & dataQueryResults.Count & " times in the Aisles Mapping database. NOTE: Due this error, all changes made in the Edit Store window thus far will be discarded, to avoid further corrupting your Shopping List Manager database.")
                        booMustQuitOnError = True
                        Exit Sub
                    End If
                End If
        End Select

        ' Writes the new values, including the hidden ID columns, back into the list row, so a
        ' later update of this row reads the new item ID, aisle ID and category ID.
        With Me.lstMasterList
            .Items(intItemIndex).SubItems(0).Text = strItemName
            .Items(intItemIndex).SubItems(1).Text = strItemAisle
            .Items(intItemIndex).SubItems(2).Text = strItemCategory
            .Items(intItemIndex).SubItems(3).Text = intItemID
            .Items(intItemIndex).SubItems(4).Text = intNewItemAisleID
            .Items(intItemIndex).SubItems(5).Text = intCategoryID
        End With
        ' Both buttons stay off until txtItem_TextChanged enables them again.
        Me.butItemUpdate.Enabled = False
        Me.butItemAdd.Enabled = False
        Me.lstMasterList.Focus()

        Me.PreviouslySelectedItem = intItemIndex

        FlagChangesMade()
    End Sub

    ''' <summary>
    ''' For each store, keeps the first mapping that Select returns for the item and deletes the
    ''' rest, leaving at most one mapping per store and item. E.g. three rows for store 2 give Count
    ''' 3, so indexes 1 and 2 are deleted.
    ''' </summary>
    Private Sub RemoveDuplicateItemAisleMappings(ByVal intItemID As Int32)
        Dim intCount As Int32
        Dim rowsItemAisleMap() As DataRow

        ' storeRow is typed Object, so storeRow("StoreID") is resolved by late binding on the
        ' DataRow.
        For Each storeRow As Object In Me.editStoreInfo.Rows
            rowsItemAisleMap = Me.editItemAisleMappings.Select("StoreID=" & storeRow("StoreID") & " AND " & "ItemID" & "=" & CStr(intItemID))
            If rowsItemAisleMap.Count > 1 Then
                For intCount = 1 To rowsItemAisleMap.Count - 1
                    rowsItemAisleMap(intCount).Delete()
                Next
            End If
        Next
    End Sub

#Region "Buttons and Form Control Events"

    Private Sub butItemClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butItemClear.Click
        ClearItem()
    End Sub

    Private Sub ClearItem()
        Me.txtItem.Text = ""
        ' Resets both combo boxes to their last entries.
        Me.comboAisle.SelectedIndex = Me.comboAisle.Items.Count - 1
        Me.comboCategory.SelectedIndex = Me.comboCategory.Items.Count - 1
        Me.lstMasterList.SelectedIndices.Clear()
        Me.butItemUpdate.Enabled = False
        Me.butItemAdd.Enabled = False
        Me.txtItem.Text = ""
        SetFocusToTextBox(Me.txtItem)
    End Sub

    Private Sub lstMasterList_txtItem_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtItem.GotFocus, lstMasterList.GotFocus
        ' Records which of the text box and the list last had focus, since one handler serves
        ' both.
        Me.ItemsTabFieldWithFocus = sender
    End Sub

    Private Sub Item_Add_Via_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles comboCategory.KeyPress, txtItem.KeyPress, comboAisle.KeyPress
        ' Enter adds the item only while Add is enabled; marking the key handled stops the control
        ' from processing it further.
        If e.KeyChar = ChrW(Keys.Return) Then
            If Me.butItemAdd.Enabled Then
                AddItem()
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub txtItem_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtItem.TextChanged
        Dim strNewItemName As String

        strNewItemName = Trim(Me.txtItem.Text)

        ' Update is enabled only through EnableReplaceButton with exactly one row selected. Add is
        ' enabled unless the trimmed text equals an existing row's name exactly.
        If strNewItemName <> "" Then
            If Me.lstMasterList.SelectedItems.Count = 1 Then
                EnableReplaceButton()
            Else
                Me.butItemUpdate.Enabled = False
            End If
            Dim listItem As ListViewItem
            If Me.lstMasterList.Items.Count > 0 Then
                listItem = Me.lstMasterList.FindItemWithText(strNewItemName, False, 0, False)
            Else
                listItem = Nothing
            End If
            If listItem Is Nothing Then
                Me.butItemAdd.Enabled = True
                ' Making Add the accept button lets Enter anywhere on the form add the typed item.
                Me.AcceptButton = Me.butItemAdd
            ElseIf strNewItemName = listItem.SubItems(0).Text Then
                'Item is currently in list.
                Me.butItemAdd.Enabled = False
                ' An exact match disables Add and highlights the existing row instead; the accept
                ' button is left as it was.
                HighlightItemInList(listItem.Index)
            Else
                Me.butItemAdd.Enabled = True
                Me.AcceptButton = Me.butItemAdd
            End If
        Else
            Me.butItemUpdate.Enabled = False
            Me.butItemAdd.Enabled = False
            ' Empty or blank text disables both buttons and removes the accept button, so Enter
            ' does nothing.
            Me.AcceptButton = Nothing
        End If
    End Sub

#End Region

End Class
