Partial Public Class EditStoreForm
    Inherits System.Windows.Forms.Form

#Region "Master List Events and Methods"

    Private Sub butAddExistingItems_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butAddExistingItems.Click

        Dim strItemName As String
        Dim strCategory As String
        Dim strStoreName As String
        Dim intItemID As Integer
        Dim intCategoryID As Integer
        Dim listAddItemForm As ListView
        Dim itemsFoundListViewItem As ListViewItem
        Dim intUnknownAisleID As Integer

        SetMouseCursor(Me, enumMouseCursor.Hourglass)

        ' One row per mapping in another store, so an item stocked in several other stores appears
        ' once per store. The query is deferred and runs again for Count and for the For Each
        ' below.
        Dim items = From ItemAisleMapping In ItemAisleMappings
                   Join MasterListItem In MasterListItems On ItemAisleMapping.Field(Of Int32)("ItemID") Equals MasterListItem.Field(Of Int32)("ItemID")
                   Join DefinedCategory In DefinedCategories On MasterListItem.Field(Of Int32)("CategoryID") Equals DefinedCategory.Field(Of Int32)("CategoryID")
                   Where ItemAisleMapping.Field(Of Int32)("StoreID") <> gintCurrentStoreID
        Select New With {.ThisStoreID = ItemAisleMapping.Field(Of Int32)("StoreID"),
                     .ThisItemID = ItemAisleMapping.Field(Of Int32)("ItemID"),
                     .ThisItemName = MasterListItem.Field(Of String)("ItemName"),
                     .ThisAisleID = ItemAisleMapping.Field(Of Int32)("AisleID"),
                     .ThisCategoryID = MasterListItem.Field(Of Int32)("CategoryID"),
                      .ThisCategoryName = DefinedCategory.Field(Of String)("CategoryName")}

        If items.Count = 0 Then
            SetMouseCursor(Me, enumMouseCursor.Arrow)
            ShowMessageBox(DIALOG_NO_OTHER_ITEMS, DIALOG_OTHER_ITEMS_TITLE)
            Exit Sub
        End If

        ' The Select Items list is set up once. Columns are added only on first use and later
        ' calls just clear the old rows.
        With SelectItemsForm.lstvItemsList
            If .Columns.Count = 0 Then
                .Columns.Add("Item")
                .Columns(0).Width = 160
                .Columns.Add("Category")
                .Columns(1).Width = 120
                .Columns.Add("Store")
                .Columns(2).Width = 120
            Else
                .Items.Clear()
            End If
        End With

        ' Only the first three columns are shown. Subitems 3, 4 and 5 carry ItemID, CategoryID and
        ' AisleID, and subitems 3 and 4 are read back by index after the dialog closes.
        For Each item In items
            ' If the item is currently not in the list, add it
            ' (i.e. the item may already be contained in the
            ' existing store by virtue of being in some other
            ' store.  This may not even be visible in the listview
            ' if the item has diverged into a different category
            ' from the one used in this store, for example.)

            If editItemAisleMappings.Select("ItemID=" & item.ThisItemID &
                                        " AND StoreID=" & gintCurrentStoreID).Count = 0 Then
                ' does this item exist in the list already?  If a previous store
                ' had a diverged item, it may exist in the list
                Try

                    ' Looks up an exact name match in the Item column only. Any exception, such as
                    ' the one raised while the list is still empty, is treated as no match.
                    itemsFoundListViewItem = SelectItemsForm.lstvItemsList.FindItemWithText(item.ThisItemName, False, 0, False)

                Catch ex As Exception
                    itemsFoundListViewItem = Nothing
                End Try

                If itemsFoundListViewItem Is Nothing Then

                    Dim ItemAisleMapping As New ListViewItem

                    ItemAisleMapping.SubItems(0).Text = item.ThisItemName
                    ItemAisleMapping.SubItems.Add(item.ThisCategoryName)
                    ItemAisleMapping.SubItems.Add(TableLookUp(editStoreInfo, "StoreID", item.ThisStoreID, "StoreName"))
                    ItemAisleMapping.SubItems.Add(item.ThisItemID)
                    ItemAisleMapping.SubItems.Add(item.ThisCategoryID)
                    ItemAisleMapping.SubItems.Add(item.ThisAisleID)

                    SelectItemsForm.lstvItemsList.Items.Add(ItemAisleMapping)
                Else
                    ' Matching is by name, so the row keeps the IDs from the first store seen. A
                    ' later store only changes the Store column.
                    itemsFoundListViewItem.SubItems(2).Text = "(multiple)"
                End If

            End If

        Next

        ' The query can return rows yet leave this list empty when every item is already mapped to
        ' the current store.
        If SelectItemsForm.lstvItemsList.Items.Count = 0 Then
            SetMouseCursor(Me, enumMouseCursor.Arrow)
            ShowMessageBox(DIALOG_NO_OTHER_ITEMS, DIALOG_OTHER_ITEMS_TITLE)
            Exit Sub
        End If

        ' Show the Select Items form to the user
        SetMouseCursor(Me, enumMouseCursor.Arrow)

        ' Obtain the ID of the '(unknown aisle number)'
        intUnknownAisleID = GetStoreUnknownAisleID()

        ' Any result other than Cancel counts as confirmation.
        If SelectItemsForm.ShowDialog <> Windows.Forms.DialogResult.Cancel Then

            listAddItemForm = SelectItemsForm.lstvItemsList
            ' Add all checked items into the Items List and the database
            With listAddItemForm

                Dim intCheckedCount As Integer = .CheckedItems.Count
                If intCheckedCount > 0 Then

                    For i = 0 To intCheckedCount - 1

                        strItemName = .CheckedItems(i).SubItems(0).Text
                        ' strStoreName fills the Aisle column of the master list. "?Unknown" is
                        ' the same text RemoveAisle writes for items moved to the unknown aisle.
                        strStoreName = "?Unknown"
                        strCategory = .CheckedItems(i).SubItems(1).Text
                        intItemID = CType(.CheckedItems(i).SubItems(3).Text, Integer)
                        intCategoryID = CType(.CheckedItems(i).SubItems(4).Text, Integer)

                        ' New mappings always go to the store's unknown aisle; the source store's
                        ' AisleID is not used.
                        Dim NewMapRow As DataRow = editItemAisleMappings.NewRow
                        NewMapRow.Item("ItemID") = intItemID
                        NewMapRow.Item("StoreID") = gintCurrentStoreID
                        NewMapRow.Item("AisleID") = intUnknownAisleID
                        editItemAisleMappings.Rows.Add(NewMapRow)

                        Dim MasterListItem As New ListViewItem
                        MasterListItem.SubItems(0).Text = strItemName
                        MasterListItem.SubItems.Add(strStoreName)
                        MasterListItem.SubItems.Add(strCategory)

                        ' Master List item subitems are: Item, Aisle, Category, ItemID, AisleID, CategoryID
                        ' Add final hidden column values: ItemID, AisleID and CategoryID
                        MasterListItem.SubItems.Add(intItemID)
                        ' Hidden subitem order is ItemID (3), AisleID (4), CategoryID (5).
                        ' butItemRemove_Click reads index 3 and RemoveAisle reads index 4.
                        MasterListItem.SubItems.Add(intUnknownAisleID)
                        MasterListItem.SubItems.Add(intCategoryID)

                        ' If the add fails, the loop stops and no success message is shown.
                        ' Mapping rows already added for this and earlier items remain in
                        ' editItemAisleMappings.
                        Try
                            lstMasterList.Items.Add(MasterListItem)
                            FlagChangesMade()
                            ClearItem()
                        Catch ex As Exception
                            ShowUnexpectedError(ERROR_UNABLE_TO_ADD_ITEM, ex)
                            Return
                        End Try
                    Next

                    If intCheckedCount = 1 Then
                        ShowMessageBox(DIALOG_SUCCESSFULLY_ADDED_ITEMS1 & intCheckedCount & DIALOG_SUCCESSFULLY_ADDED_ITEMS2_SINGULAR,
                                   DIALOG_SUCCESSFULLY_ADDED_ITEMS_TITLE_SINGULAR)
                    Else
                        ShowMessageBox(DIALOG_SUCCESSFULLY_ADDED_ITEMS1 & intCheckedCount & DIALOG_SUCCESSFULLY_ADDED_ITEMS2_PLURAL,
                                   DIALOG_SUCCESSFULLY_ADDED_ITEMS_TITLE_PLURAL)
                    End If

                End If

            End With

        End If

    End Sub

    ''' <summary>
    ''' Records the single selected index before selecting ThisIndex, so EnableReplaceButton can
    ''' return to it once. booSuspendItemClick is True only while the selection changes here.
    ''' </summary>
    Private Sub HighlightItemInList(ByVal ThisIndex As Integer)

        If lstMasterList.SelectedItems.Count = 1 Then
            PreviouslySelectedItem = lstMasterList.SelectedIndices(0)
        Else
            PreviouslySelectedItem = -1
        End If
        booSuspendItemClick = True
        lstMasterList.Items(ThisIndex).Selected = True
        booSuspendItemClick = False

    End Sub

    ''' <summary>
    ''' The update button stays off only when the trimmed name, aisle and category all match the
    ''' selected row. A "(none)" category counts as equal to an empty category column.
    ''' </summary>
    Public Sub EnableReplaceButton()

        ' Disable replace button if nothing changed, enable it if something was changed
        If lstMasterList.SelectedItems.Count = 1 Then

            Dim lvSelectedItem As ListViewItem = lstMasterList.SelectedItems(0)
            If Trim(txtItem.Text) = lvSelectedItem.SubItems(0).Text And
               comboAisle.Text = lvSelectedItem.SubItems(1).Text Then
                If (comboCategory.Text = "(none)" And lvSelectedItem.SubItems(2).Text = "") Or (comboCategory.Text = lvSelectedItem.SubItems(2).Text) Then
                    butItemUpdate.Enabled = False
                Else
                    butItemUpdate.Enabled = True
                End If
            Else
                butItemUpdate.Enabled = True
                ' PreviouslySelectedItem is reset to -1 so the earlier row is re-highlighted only
                ' once.
                If PreviouslySelectedItem <> -1 Then
                    HighlightItemInList(PreviouslySelectedItem)
                    PreviouslySelectedItem = -1
                End If
            End If
        Else
            butItemUpdate.Enabled = False
        End If

    End Sub

    Private Sub butItemRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butItemRemove.Click

        Dim strMsg As String = ""
        Dim strMsgPart1 As String = ""
        Dim strMsgPart2 As String = ""

        ' Uses the first selected row only; SelectedItems(0) throws if nothing is selected.
        Dim intIndex As Integer = lstMasterList.SelectedItems(0).Index
        Dim strName As String = lstMasterList.Items(intIndex).SubItems(0).Text
        Dim intItemID As Integer = CType(lstMasterList.Items(intIndex).SubItems(3).Text, Integer)

        Dim intNumberOfListsUsingItem As Integer
        Dim intNumberOfRecipesUsingItem As Integer

        ' Count the number of lists using this item
        intNumberOfListsUsingItem = NumberOfItemsUsing(QUERY_SAVEDLISTS_WITH_ITEM_THISSTORE, intItemID)
        intNumberOfRecipesUsingItem = NumberOfItemsUsing(QUERY_RECIPES_WITH_ITEM_THISSTORE, intItemID)

        If intNumberOfListsUsingItem <> 0 Then
            If intNumberOfListsUsingItem = 1 Then
                strMsgPart1 = String.Format(DIALOG_CONFIRM_REMOVE_ITEM_ONELIST_THISSTORE, strName)
            Else
                strMsgPart1 = String.Format(DIALOG_CONFIRM_REMOVE_ITEM_MULTIPLELISTS_THISSTORE, strName,
                    intNumberOfListsUsingItem)
            End If
        End If
        If intNumberOfRecipesUsingItem <> 0 Then
            If intNumberOfRecipesUsingItem = 1 Then
                strMsgPart2 = String.Format(DIALOG_CONFIRM_REMOVE_ITEM_ONERECIPE_THISSTORE, strName)
            Else
                strMsgPart2 = String.Format(DIALOG_CONFIRM_REMOVE_ITEM_MULTIPLERECIPES_THISSTORE, strName,
                    intNumberOfRecipesUsingItem)
            End If
        End If

        ' The user is asked only when the item is in use. An unused item is removed without a
        ' prompt.
        If strMsgPart1 & strMsgPart2 <> "" Then
            If strMsgPart1 <> "" Then
                strMsg = strMsgPart1 & vbCrLf & vbCrLf
                If strMsgPart2 <> "" Then
                    strMsg = strMsg & strMsgPart2 & vbCrLf & vbCrLf
                End If
            ElseIf strMsgPart2 <> "" Then
                strMsg = strMsgPart2 & vbCrLf & vbCrLf
            End If
            strMsg = strMsg & DIALOG_CONFIRM_REMOVE_ITEM_ENDING
            If Not UserAnsweredAlertYes(strMsg, DIALOG_CONFIRM_REMOVE_ITEM_TITLE) Then
                lstMasterList.Focus()
                Exit Sub
            End If
        End If

        ' Remove Item data
        ' Dump item/store association for this store
        Dim DataRows() As DataRow = editItemAisleMappings.Select("ItemID=" & intItemID & " And StoreID=" & gintCurrentStoreID)
        ' Delete marks rows as deleted, and Select skips deleted rows by default. The next Select
        ' therefore sees only other stores' mappings.
        If DataRows.Count > 0 Then
            For Each mapRow In DataRows
                mapRow.Delete()
            Next

        End If

        ' The item also leaves the lists and recipes saved in this store, as the warning says
        Dim SavedListItemRows() As DataRow = Nothing
        If GetRowsContainingSavedListItemsForThisItemInCurrentStore(intItemID, SavedListItemRows) Then
            For Each listItemRow In SavedListItemRows
                listItemRow.Delete()
            Next
        End If

        ' If item is in no other store, remove it from the master list
        DataRows = editItemAisleMappings.Select("ItemID=" & intItemID)
        ' The master item row goes only when no store maps the item any more.
        If DataRows.Count = 0 Then
            Dim MasterListItems() As DataRow = editMasterListItems.Select("ItemID=" & intItemID)
            If MasterListItems.Count > 0 Then
                For Each itemRow In MasterListItems
                    itemRow.Delete()
                Next
            End If
        End If

        ' Remove from listview
        lstMasterList.Items.RemoveAt(intIndex)
        ' Keeps a selection after removal. Example: with 5 rows, removing index 4 leaves 4, so
        ' index 3 is selected; an emptied list clears the editor.
        Dim intItemCount As Integer = lstMasterList.Items.Count
        If intIndex < intItemCount Then
            lstMasterList.Items(intIndex).Selected = True
        ElseIf intItemCount > 0 Then
            lstMasterList.Items(intItemCount - 1).Selected = True
        Else
            ClearItem()
        End If

        FlagChangesMade()

    End Sub

#End Region

#Region "Aisles Panel Events and Methods"

    Private Sub lstAisles_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstAisles.SelectedIndexChanged
        ' booSuspendAisleClick lets code insert aisles without redisplaying the editor mid-change.
        If Not booSuspendAisleClick Then
            DisplaySelectedAisle()
            PreviouslySelectedAisle = -1
        End If
    End Sub

    Private Sub txtAisle_txtLastNumberedAisle_lstAisles_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLastNumberedAisle.GotFocus, txtAisle.GotFocus, lstAisles.GotFocus
        AislesTabFieldWithFocus = sender
    End Sub

    Private Sub lstAisles_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstAisles.DoubleClick
        ' Set focus on name field for rapid editing
        SetFocusToTextBox(txtAisle)
    End Sub

    Private Sub DisplaySelectedAisle()

        Dim intIndex As Integer

        ' booCurrentlyUpdatingAisleCombos is True while the combos are set from code. It is
        ' lowered before EnableAisleReplaceButton runs.
        booCurrentlyUpdatingAisleCombos = True

        With lstAisles
            If .SelectedItems.Count = 1 Then ' Only display if one item is selected
                ' this will display the selected aisle.
                ' update the editing boxes with the selected aisle info:
                intIndex = .SelectedItems(0).Index
                txtAisle.Text = .Items(intIndex).SubItems(0).Text

                ' determine which items the "shuffle up/down" buttons should be active, 
                ' and display the appropriate value in the after/before comboboxes
                If intIndex > 0 Then
                    ' after box displays the aisle before the selected one
                    comboAfter.SelectedItem = .Items(intIndex - 1).SubItems(0).Text
                    butAisleUp.Enabled = True
                Else
                    ' the selected aisle is the first aisle in this store:
                    comboAfter.SelectedItem = "(start of store)"
                    ' Do not allow this aisle to be moved up:
                    butAisleUp.Enabled = False
                End If

                ' Record the currently selected "after" aisle
                strSelectedAislesAfterAisle = comboAfter.SelectedItem.ToString

                ' before box displays end of store or the next aisle in store
                If intIndex < lstAisles.Items.Count - 1 Then
                    comboBefore.SelectedItem = .Items(intIndex + 1).SubItems(0).Text
                    butAisleDown.Enabled = True
                Else
                    comboBefore.SelectedItem = "(end of store)"
                    butAisleDown.Enabled = False
                End If

                butAisleRemove.Enabled = True

            Else
                ' not exactly one aisle is selected.  disable the buttons
                butAisleRemove.Enabled = False
                butAisleUp.Enabled = False
                butAisleDown.Enabled = False
            End If
        End With

        booCurrentlyUpdatingAisleCombos = False

        EnableAisleReplaceButton()

    End Sub

    Private Sub butAisleRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butAisleRemove.Click
        Dim intNumberOfItemsUsingAisle As Integer
        Dim intIndex As Integer
        Dim intAisleID As Integer
        Dim strAisleName As String

        intIndex = lstAisles.SelectedItems(0).Index
        strAisleName = lstAisles.Items(intIndex).SubItems(0).Text
        ' Aisle listview subitem 1 holds the AisleID.
        intAisleID = CType(lstAisles.Items(intIndex).SubItems(1).Text, Integer)

        ' Count the number of items using this aisle
        intNumberOfItemsUsingAisle = NumberOfItemsUsing(QUERY_ITEMS_IN_AISLE_THISSTORE, intAisleID)

        ' Only a count above one prompts. With zero or one item the aisle is removed straight
        ' away.
        If intNumberOfItemsUsingAisle > 1 Then
            ' see if the aisle name is an integer
            Dim intAisleNumber As Integer
            ' Get the int value (the function actually returns it as a byref param)
            If Not Integer.TryParse(strAisleName, intAisleNumber) Then
                ' it's not an integer - put single quotes around it
                strAisleName = "'" & strAisleName & "'"
            End If

            ' Example: aisle 12 is shown as 12, and Dairy as 'Dairy'.
            If Not UserAnsweredAlertYes(intNumberOfItemsUsingAisle & DIALOG_CONFIRM_REMOVE_AISLE1 & strAisleName & DIALOG_CONFIRM_REMOVE_AISLE2,
                                         DIALOG_CONFIRM_REMOVE_AISLE_TITLE) Then
                lstAisles.Focus()
                Exit Sub
            End If
        End If

        ' Ensure that no items are assigned to this (aisle number, store number) pair
        RemoveAisle(intIndex, intAisleID)

        FlagChangesMade()

    End Sub

    ''' <summary>
    ''' The combos must list aisles in the same order as lstAisles. comboAfter has "(start of
    ''' store)" first, so its matching index is one higher.
    ''' </summary>
    Private Sub RemoveAisle(ByVal intIndex As Integer, ByVal intAisleID As Integer)
        ' Remove from listview
        lstAisles.Items.RemoveAt(intIndex)
        Dim intItemCount As Integer = lstAisles.Items.Count
        If intIndex < intItemCount Then
            lstAisles.Items(intIndex).Selected = True
        ElseIf intItemCount > 0 Then
            lstAisles.Items(intItemCount - 1).Selected = True
        Else
            ClearAisle()
        End If

        'Update dropdown list for store aisle combo on items and aisles panels
        UpdateLastNumberedAisle()

        booCurrentlyUpdatingAisleCombos = True

        ' Note intIndex+1 for AFTER list - first item is '(start of store)'
        comboAfter.Items.RemoveAt(intIndex + 1)
        comboBefore.Items.RemoveAt(intIndex)
        comboAisle.Items.RemoveAt(intIndex)

        ' Removing the selected entry leaves no selection, so the first entry is chosen.
        If comboAfter.SelectedItem = Nothing Then
            comboAfter.SelectedIndex = 0
        End If

        If comboBefore.SelectedItem = Nothing Then
            comboBefore.SelectedIndex = 0
        End If

        booCurrentlyUpdatingAisleCombos = False

        'Items currently using the aisle would be assigned to Unknown aisle for this store.

        ' Obtain the ID of the '(unknown aisle number)'
        Dim intUnknownAisleID As Integer = GetStoreUnknownAisleID()

        ' Mappings for the removed aisle move to the store's unknown aisle instead of being
        ' deleted, so the items stay in the store.
        Dim DataRows() As DataRow = editItemAisleMappings.Select("AisleID=" & intAisleID)

        If DataRows.Count > 0 Then
            For Each mapRow In DataRows
                mapRow.Item("AisleID") = intUnknownAisleID
            Next
        End If


        ' Remove from AislesInStore List.  
        'There should only be one per store, so we find the first one.
        editDefinedAisles.Rows.Remove(editDefinedAisles.Select("AisleID=" & intAisleID)(0))

        'We also change the AisleID to hidden column in MasterListItems listview.
        With lstMasterList
            ' intColCount is the number of rows. Subitem 4 is the AisleID and subitem 1 the aisle
            ' text.
            Dim intColCount As Integer = .Items.Count
            If intColCount > 0 Then
                For i = 0 To intColCount - 1
                    If CType(.Items(i).SubItems(4).Text, Integer) = intAisleID Then
                        .Items(i).SubItems(1).Text = "?Unknown"
                        .Items(i).SubItems(4).Text = intUnknownAisleID
                    End If
                Next
            End If
        End With

        ' change the sequence of the subsequent aisles.
        RegenerateAisleSequences()

    End Sub

    Private Sub butAisleUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butAisleUp.Click
        MoveAisleInList(STR_UP)
    End Sub

    Private Sub butAisleDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butAisleDown.Click
        MoveAisleInList(STR_DOWN)
    End Sub

    ''' <summary>
    ''' Expects one selected aisle that is not at the edge it moves toward. DisplaySelectedAisle
    ''' disables Up on the first aisle and Down on the last.
    ''' </summary>
    Private Sub MoveAisleInList(ByVal strDirection As String)

        Dim intIndex As Integer = lstAisles.SelectedItems(0).Index
        Dim booUp As Boolean = (strDirection = STR_UP)
        Dim lviTempItem As ListViewItem
        ' A clone is inserted because the original item is removed from the list first.
        lviTempItem = lstAisles.Items(intIndex).Clone

        ' Remove selected item
        lstAisles.Items(intIndex).Remove()

        If booUp Then
            lstAisles.Items.Insert(intIndex - 1, lviTempItem)
        Else
            lstAisles.Items.Insert(intIndex + 1, lviTempItem)
        End If

        lviTempItem.Selected = True
        lviTempItem.EnsureVisible()

        RegenerateAisleSequences()

        Dim aisleName As String = lviTempItem.SubItems(0).Text

        ' Re-assemble the "after" combo list
        booCurrentlyUpdatingAisleCombos = True

        ' Example: moving index 2 up puts the aisle at 1. comboAfter loses entry 3 and gains it at
        ' 2; comboBefore and comboAisle lose entry 2 and gain it at 1.
        comboAfter.Items.RemoveAt(intIndex + 1)
        comboBefore.Items.RemoveAt(intIndex)
        comboAisle.Items.RemoveAt(intIndex)

        If booUp Then
            comboAfter.Items.Insert(intIndex, aisleName)
            comboBefore.Items.Insert(intIndex - 1, aisleName)
            comboAisle.Items.Insert(intIndex - 1, aisleName)
        Else
            ' Moving down, the new listview index is intIndex + 1, so comboAfter's offset position
            ' is intIndex + 2.
            comboAfter.Items.Insert(intIndex + 2, aisleName)
            comboBefore.Items.Insert(intIndex + 1, aisleName)
            comboAisle.Items.Insert(intIndex + 1, aisleName)
        End If

        booCurrentlyUpdatingAisleCombos = False

        FlagChangesMade()

    End Sub

    Private Sub butAisleClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butAisleClear.Click
        lstAisles.SelectedIndices.Clear()
        ClearAisle()
    End Sub

    Private Sub ClearAisle()
        butAisleAdd.Enabled = False
        butAisleUpdate.Enabled = False
        txtAisle.Text = ""
        SetFocusToTextBox(txtAisle)
    End Sub

    Private Sub butAisleAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butAisleAdd.Click
        AddAisle()
    End Sub

    Private Sub Aisle_Add_Via_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles comboAfter.KeyPress, comboBefore.KeyPress, txtAisle.KeyPress
        If e.KeyChar = Chr(13) Then
            If butAisleAdd.Enabled = True Then
                AddAisle()
                ' trap the keystroke
                e.Handled = True
            End If
        End If
        ' After an add, the first keystroke advances comboAfter by one onto the aisle just added,
        ' so the next aisle follows it. Once comboAfter is already on its last entry the change
        ' throws and is ignored.
        If booFirstNewCharacterInAisleBox = True Then
            booFirstNewCharacterInAisleBox = False
            ' Ignore any failures
            Try
                comboAfter.SelectedIndex = comboAfter.SelectedIndex + 1
            Catch ex As Exception
            End Try
        End If
    End Sub

    Private Sub AddAisle()
        Dim strAisleName As String
        Dim strAfterAisle As String
        Dim intAisleName As Integer

        'Set variables for item tab fields used for new item being added.
        strAisleName = Trim(txtAisle.Text)
        If StringIsAnInteger(strAisleName) Then
            intAisleName = CType(strAisleName, Integer)
            ' Integer aisle names must fall between 0 and 999. Other names have no range check.
            If intAisleName < 0 Or intAisleName > 999 Then
                ShowAlert(DIALOG_INVALID_INT_AISLE_NUM & 999 & ".",
                          DIALOG_INVALID_INT_AISLE_NUM_TITLE)
                Exit Sub
            End If
        End If

        ' Any failure here, such as comboAfter having no selection, only beeps.
        Try
            strAfterAisle = comboAfter.SelectedItem.ToString
            AddAisleToList(strAisleName, strAfterAisle)
        Catch ex As Exception
            Beep()
        End Try

    End Sub

    Private Sub AddAisleToList(ByVal strName As String, ByVal strAfterAisle As String)
        Dim intIndex As Integer
        Dim ExistingAisleListViewItem As ListViewItem
        Dim AisleListViewItem As New ListViewItem
        Dim newAisleID As Integer

        ' FindItemWithText is skipped on an empty list, where a start index of 0 is out of range.
        If lstAisles.Items.Count > 0 Then
            ExistingAisleListViewItem = lstAisles.FindItemWithText(strName, False, 0, False)
        Else
            ExistingAisleListViewItem = Nothing
        End If

        ' If an existing item was returned, then this aisle is already in the list
        If Not ExistingAisleListViewItem Is Nothing Then
            ' A name already in lstAisles is rejected and nothing changes.
            ShowUnexpectedError("Whoops, a problem occurred while trying to add the aisle. It already exists in this store.")
            Exit Sub
        End If

        Try
            ' "(start of store)" is not a listview row, so the lookup fails and the aisle goes to
            ' index 0. Example: after the aisle at index 3, the new aisle goes in at 4.
            intIndex = lstAisles.FindItemWithText(strAfterAisle, False, 0, False).Index + 1
        Catch ex As Exception
            intIndex = 0
        End Try


        ' The new ID is one above GetHighColVal over the AisleID column.
        newAisleID = GetHighColVal(editDefinedAisles, "AisleID") + 1


        ' Add new aisle to lists
        With AisleListViewItem

            .SubItems(0).Text = strName
            .SubItems.Add(CType(newAisleID, String))

            Try

                Dim NewAisleRow As DataRow = editDefinedAisles.NewRow
                NewAisleRow.Item("StoreID") = gintCurrentStoreID
                NewAisleRow.Item("AisleName") = strName
                NewAisleRow.Item("AisleID") = newAisleID
                ' Sequence starts at 0; RegenerateAisleSequences runs after the listview insert.
                NewAisleRow.Item("Sequence") = 0
                editDefinedAisles.Rows.Add(NewAisleRow)

                ' add item to list
                booSuspendAisleClick = True
                lstAisles.Items.Insert(intIndex, AisleListViewItem)
                booSuspendAisleClick = False

                ' change the sequence of the subsequent aisles.
                RegenerateAisleSequences()

                ' Update dropdown list for store aisle combo on items and aisles panels
                comboAisle.Items.Insert(intIndex, strName)

                booCurrentlyUpdatingAisleCombos = True

                ' Note intIndex+1 for AFTER list - first item is '(start of store)'
                comboAfter.Items.Insert(intIndex + 1, strName)
                comboBefore.Items.Insert(intIndex, strName)

                booCurrentlyUpdatingAisleCombos = False

                ' make the newly added item active in both listview and textboxes
                lstAisles.Items(intIndex).Selected = True
                ' intHighestAisleNumber and txtLastNumberedAisle are only raised here, never
                ' lowered.
                If StringIsAnInteger(strName) Then
                    If CType(strName, Integer) > intHighestAisleNumber Then
                        intHighestAisleNumber = CType(strName, Integer)
                        txtLastNumberedAisle.Text = strName
                    End If
                End If
                .Selected = True
                .EnsureVisible()

                butAisleUpdate.Enabled = False
                butAisleAdd.Enabled = False
                PreviouslySelectedAisle = -1

                'Set flag that non-save changes have been made
                FlagChangesMade()

                ClearAisle()

                ' The flag is cleared by the next keystroke in the aisle fields.
                booFirstNewCharacterInAisleBox = True

            Catch ex As Exception
                ShowUnexpectedError(ERROR_UNABLE_TO_ADD_AISLE, ex)
                Exit Sub
            End Try

        End With

    End Sub

#End Region


End Class
