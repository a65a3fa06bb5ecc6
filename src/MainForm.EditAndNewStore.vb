Option Explicit On

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    Private Sub GoEditStore()
        '*** Load the edit store form and apply its changes.

        Dim dr As DataRow
        Dim strThisAisleName As String   'Will need later
        Dim intAisle As Integer
        Dim strWhichVersion As String = ""

        Const ERROR_UNABLE_TO_EDIT_STORE_DATA_AFTER_MIGRATION = "Do you want to try revert to an earlier version " & _
            "of your data file (and abandon the current one)?" & vbCrLf & vbCrLf & "(Tip: If you answer Yes, the current " & _
            "app data file will not be recoverable. If you think you may be able to solve the problem yourself, click No now.)"

        ' The busy cursor set here is reset on both exits: in the Catch before Exit Sub, and after
        ' the Try before the dialog opens.
        SetMouseCursor(Me, enumMouseCursor.Hourglass)

        Try

            '---block to load listview lstMasterList of items for this store
            ' Needs aisle and category values into those columns for selected store and item
            ' and we temporarily keep the current AisleID with each item in a new item column for later use.

            strWhichVersion = "Items"

            'Need to reset columns if datasource has changed:
            With EditStoreForm.lstMasterList
                ' The columns are created only when the list has none, so a later call keeps the
                ' existing columns and only clears the rows.
                If .Columns.Count = 0 Then
                    .Columns.Add("Item")
                    .Columns(0).Width = 160
                    .Columns.Add("Aisle")
                    .Columns(1).Width = 100
                    .Columns.Add("Category")
                    .Columns(2).Width = 100
                Else
                    .Items.Clear()
                End If
            End With  'EditStoreForm.lstMasterList

            'Now we can also process other controls in the EditStore form:
            With EditStoreForm
                .comboAisle.Items.Clear()
                .comboAfter.Items.Clear()
                .comboBefore.Items.Clear()
                .comboCategory.Items.Clear()
            End With

            Dim ItemRows = From ItemAisleMapping In ItemAisleMappings _
                           Join MasterListItem In MasterListItems _
                           On ItemAisleMapping.Field(Of Integer)("ItemID") Equals MasterListItem.Field(Of Integer)("ItemID") _
                           Where ItemAisleMapping.Field(Of Integer)("StoreID") = gintCurrentStoreID _
                           Select New With {.ThisItemID = ItemAisleMapping.Field(Of Integer)("ItemID"),
                                            .ThisItemName = MasterListItem.Field(Of String)("ItemName"),
                                            .ThisCategoryID = MasterListItem.Field(Of Integer)("CategoryID"),
                                            .ThisAisleID = ItemAisleMapping.Field(Of Integer)("AisleID")}

            Dim intStoreUnknownAisleID As Integer

            intStoreUnknownAisleID = GetStoreUnknownAisleID()

            If ItemRows.Count > 0 Then
                For Each element In ItemRows
                    ' Each row holds six values: three visible ones (item, aisle and category
                    ' names), then item ID, aisle ID and category ID at positions 3 to 5, which
                    ' have no columns.
                    Dim lviCurrentItem As ListViewItem = EditStoreForm.lstMasterList.Items.Add(element.ThisItemName)
                    ' To get aisle name, we must look up by store ID and aisle ID:
                    dr = DefinedAisles.Rows.Find(element.ThisAisleID)
                    ' If an item's aisle ID has no row in DefinedAisles, it is shown as "?Unknown"
                    ' and the store's unknown-aisle ID is stored instead of the missing one.
                    If IsNothing(dr) Then
                        strThisAisleName = "?Unknown"
                        intAisle = intStoreUnknownAisleID
                    Else
                        strThisAisleName = CStr(dr("AisleName"))
                        intAisle = element.ThisAisleID
                    End If
                    lviCurrentItem.SubItems.Add(strThisAisleName)
                    ' Easy to do Category name:
                    dr = DefinedCategories.Rows.Find(element.ThisCategoryID)
                    strThisAisleName = CStr(dr("CategoryName"))
                    lviCurrentItem.SubItems.Add(strThisAisleName)
                    ' These hidden values are IDs written as text, in the fixed order item, aisle,
                    ' category.
                    lviCurrentItem.SubItems.Add(CStr(element.ThisItemID))
                    lviCurrentItem.SubItems.Add(CStr(intAisle))
                    lviCurrentItem.SubItems.Add(CStr(element.ThisCategoryID))
                Next element
            End If

            'Next we need to build aisles list.

            strWhichVersion = "Aisles"

            'Need to reset columns if datasource has changed:
            With EditStoreForm.lstAisles
                If .Columns.Count = 0 Then
                    .Columns.Add("AisleName")
                    ' The name column takes 86% of the client width, for example 258 of 300
                    ' pixels. The zero-width second column keeps the AisleID in the row but
                    ' hidden.
                    .Columns(0).Width = CInt(.ClientSize.Width * 0.86)
                    .Columns.Add("AisleID")
                    .Columns(1).Width = 0
                Else
                    .Items.Clear()
                End If
            End With  'EditStoreForm.lstAisles

            ' Add a fixed value for start of store in after aisle list
            EditStoreForm.comboAfter.Items.Add("(start of store)")

            ' The "?Unknown" aisle is left out here, so it sits after all the ordered aisles in
            ' comboAisle and never appears in lstAisles, comboAfter or comboBefore.
            Dim AisleRows = From DefinedAisles In DefinedAisles _
                            Where DefinedAisles.Field(Of Integer)("StoreID") = gintCurrentStoreID And DefinedAisles.Field(Of String)("AisleName") <> "?Unknown" _
                            Order By DefinedAisles("Sequence") _
                            Select New With {.ThisAisleName = DefinedAisles.Field(Of String)("AisleName"),
                                             .ThisAisleID = DefinedAisles.Field(Of Integer)("AisleID")}

            Dim intHighestAisleNumber As Integer = 0

            ' Then set up the combo boxes
            If AisleRows.Count > 0 Then
                For Each AisleRow In AisleRows
                    ' comboAfter already starts with "(start of store)", and comboBefore gets
                    ' "(end of store)" after this loop. So the same aisle has an index one higher
                    ' in comboAfter than in comboAisle and comboBefore.
                    EditStoreForm.comboAisle.Items.Add(AisleRow.ThisAisleName)
                    EditStoreForm.comboAfter.Items.Add(AisleRow.ThisAisleName)
                    EditStoreForm.comboBefore.Items.Add(AisleRow.ThisAisleName)
                    ' May as well set up list view at the same time
                    EditStoreForm.lstAisles.Items.Add(AisleRow.ThisAisleName).SubItems.Add(CStr(AisleRow.ThisAisleID))
                    ' AndAlso keeps CInt from running on names that are not numbers. For the
                    ' aisles "3", "12" and "Bakery", the result is 12. With no numbered aisle, it
                    ' stays 0.
                    If StringIsAnInteger(AisleRow.ThisAisleName) AndAlso CInt(AisleRow.ThisAisleName) > intHighestAisleNumber Then
                        intHighestAisleNumber = CInt(AisleRow.ThisAisleName)
                    End If
                Next AisleRow
            End If

            EditStoreForm.txtLastNumberedAisle.Text = CStr(intHighestAisleNumber)
            EditStoreForm.intHighestAisleNumber = intHighestAisleNumber

            'Add extra values at end of aisles:
            ' For aisle combo box:
            EditStoreForm.comboAisle.Items.Add("?Unknown")
            ' For "before" combo box:
            EditStoreForm.comboBefore.Items.Add("(end of store)")

            '---block to load listview lstCategories of categories for this store
            'We need to display entries for the current store based
            ' on category-store mappings and mark those checked in the list view.

            strWhichVersion = "Categories"

            'Need to reset columns if datasource has changed:
            With EditStoreForm.lstCategories
                If .Columns.Count = 0 Then
                    .Columns.Add("CateogryName")
                    .Columns(0).Width = CInt(.ClientSize.Width * 0.86)
                    .Columns.Add("Image")
                    .Columns(1).Width = 0
                    .Columns.Add("CategoryID")
                    .Columns(2).Width = 0
                Else
                    .Items.Clear()
                End If
            End With  'EditStoreForm.lstCategories

            EditStoreForm.chklistCategories.Items.Clear()

            ' This query reads every category, not only the current store's. The store's own
            ' categories are marked through CategoryStoreMappings below.
            Dim CatRows = From DefinedCategories In DefinedCategories _
                          Order By DefinedCategories("Sequence") _
                          Select New With {.ThisCategoryName = DefinedCategories.Field(Of String)("CategoryName"),
                                           .ThisImagePath = DefinedCategories.Field(Of String)("Image"),
                                           .ThisCategoryID = DefinedCategories.Field(Of Integer)("CategoryID"),
                                           .ThisCategorySequence = DefinedCategories.Field(Of Integer)("Sequence")}

            ' The flag stays True only while the checklist is filled with code-driven checks, and
            ' is set back to False after the loop.
            EditStoreForm.booSuspendItemCheck = True
            EditStoreForm.intHighestCategorySequence = 0
            If CatRows.Count > 0 Then
                For Each element In CatRows
                    ' CategoryID 0 is never listed here. comboCategory instead gets "(none)" added
                    ' at the end.
                    If element.ThisCategoryID = 0 Then
                        Continue For
                    End If
                    Dim lviCurrentCat As ListViewItem = EditStoreForm.lstCategories.Items.Add(element.ThisCategoryName)
                    lviCurrentCat.SubItems.Add(element.ThisImagePath)
                    lviCurrentCat.SubItems.Add(CStr(element.ThisCategoryID))
                    'Find highest sequence in use:
                    If element.ThisCategorySequence > EditStoreForm.intHighestCategorySequence Then
                        EditStoreForm.intHighestCategorySequence = element.ThisCategorySequence
                    End If
                    EditStoreForm.chklistCategories.Items.Add(element.ThisCategoryName)
                    ' See if this one is currently in use (and select if necessary).
                    If CategoryStoreMappings.Select("CategoryID=" & InApostrophes(CStr(element.ThisCategoryID)) & _
                        " And StoreID=" & InApostrophes(CStr(gintCurrentStoreID))).Length > 0 Then
                        ' Items.Count - 1 is the index of the item just added to the checklist.
                        EditStoreForm.chklistCategories.SetItemChecked(EditStoreForm.chklistCategories.Items.Count - 1, True)
                        ' comboCategory offers only the categories mapped to the current store, in
                        ' Sequence order.
                        EditStoreForm.comboCategory.Items.Add(element.ThisCategoryName)
                    End If
                Next element
            End If
            EditStoreForm.booSuspendItemCheck = False

            ' We want to add this back in after setting CheckBoxItems:
            EditStoreForm.comboCategory.Items.Add("(none)")

        Catch ex As Exception
            SetMouseCursor(Me, enumMouseCursor.Arrow)
            ' strWhichVersion names the stage that failed (Items, Aisles or Categories). Exit Sub
            ' means the editor is never shown with partly loaded lists.
            AttemptToLoadAnotherDataFile(ERROR_UNABLE_TO_EDIT_STORE_DATA1 & strWhichVersion & ": " & _
                ex.Message & vbCrLf & vbCrLf & ERROR_UNABLE_TO_EDIT_STORE_DATA_AFTER_MIGRATION, ERROR_UNABLE_TO_EDIT_STORE_DATA_TITLE)
            Exit Sub
        End Try

        SetMouseCursor(Me, enumMouseCursor.Arrow)

        ' Only a Yes result applies the edits to the shopping list and the main display. Any other
        ' result skips both.
        If (EditStoreForm.ShowDialog() = Windows.Forms.DialogResult.Yes) Then
            'Update changes to main file and display in store
            UpdateItemNamesInShoppingListAfterEditStore()
            PopulateWindowDisplay()
        End If

        EditStoreForm.Dispose()
    End Sub

    Private Sub UpdateItemNamesInShoppingListAfterEditStore()
        ' Need to update item names in shopping list, if changed in EditStore form
        Dim intIndex As Integer
        Dim intItemID As Integer
        Dim strName As String
        Dim siiCheck As ShoppingListItem

        Dim intShoppingListCount As Integer = lstShoppingList.Items.Count
        If intShoppingListCount > 0 Then
            With lstShoppingList
                ' Work from a copy of the items, as updated items are moved to the end of the list:
                Dim objListItems(intShoppingListCount - 1) As Object
                ' Removing an item and adding it again moves it to the end of the live list.
                ' Looping over this copy visits each original item exactly once, and the updated
                ' items end up last in their original relative order.
                .Items.CopyTo(objListItems, 0)
                For intIndex = 0 To (intShoppingListCount - 1)
                    intItemID = CInt(objListItems(intIndex).ItemID)
                    ' Only process as needed:
                    If ItemAisleMappings.Select("ItemID=" & CStr(intItemID) & " AND StoreID=" & CStr(gintCurrentStoreID)).Count > 0 Then
                        strName = TableLookUp(MasterListItems, "ItemID", CStr(intItemID), "ItemName")
                        siiCheck = New ShoppingListItem(strName, intItemID, CStr(objListItems(intIndex).ItemComment))
                        .Items.Remove(objListItems(intIndex))
                        .Items.Add(siiCheck)
                        ' The list is marked changed for every item that is rebuilt, even when its
                        ' name did not change.
                        booShoppingListChanged = True
                    End If
                Next intIndex
            End With ' lstShoppingList

            lstShoppingList.Refresh()
        End If
    End Sub

    Private Sub NewStoreMenuItem_Click(sender As Object, e As EventArgs) Handles butAddStore.Click, NewStoreMenuItem.Click
        Dim intStoreID As Integer
        Dim intNewAisleID As Integer
        Dim intNewItemID As Integer
        Dim intNewIDForUnknownAisle As Integer
        Dim intThisItemID As Integer
        Dim intSequence As Integer
        Dim strThisItemID As String
        Dim strThisCategoryID As String
        Dim SaveException As Exception = Nothing
        'light row variables to improve readability
        Dim drSourceItem As DataRow = Nothing
        Dim drNewRow As DataRow

        ' AisleLookup maps each old AisleID, as text, to the new AisleID. For example, old aisle
        ' 12 copied as new aisle 58 gives the key "12" and the value 58.
        Dim AisleLookup As New Collection
        Dim booDuplicateAnotherStore As Boolean = False
        Dim booUseDefaultItems As Boolean = False

        'dataset holder to use if error occur with db updates
        Dim dSetHold As DataSet = dSet.Copy

        ' Create store button clicked.
        ' One possibility is just to create a store with the name given and
        ' nothing else. This does require a little adjustment here in case a general re-ordering
        ' has been done, need to put unknown aisle last in that case.

        With NewStoreForm
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Try
                    SetMouseCursor(Me, enumMouseCursor.Hourglass)
                    ' Each new ID is one above the highest in use. For example, if the highest
                    ' AisleID is 57, the first new aisle gets 58, and each counter goes up by one
                    ' for every row added.
                    intStoreID = GetHighColVal(StoreInfo, "StoreID") + 1
                    intNewAisleID = GetHighColVal(DefinedAisles, "AisleID") + 1
                    intNewItemID = GetHighColVal(MasterListItems, "ItemID") + 1

                    ' The store row is filled in now but added to StoreInfo only after its aisles
                    ' and mappings exist.
                    drNewRow = StoreInfo.NewRow

                    ' New store row, added to the table once its aisles and mappings are set up:
                    drNewRow("StoreID") = intStoreID  ' New store's ID
                    drNewRow("StoreName") = Trim(.strNewStoreName)
                    drNewRow("City") = Trim(.strNewStoreCity)
                    drNewRow("State") = Trim(.strNewStoreState)
                    drNewRow("Zip") = Trim(.strNewStoreZip)
                    drNewRow("LastModified") = Now()

                    If .rbDuplicate.Checked Then
                        ' Duplicating a store always copies its item and category mappings. Its
                        ' aisles are copied only when rbIncludeAisles is checked.
                        booDuplicateAnotherStore = .rbIncludeAisles.Checked

                        ' The current store's row supplies DefaultSavedList and PrintNote. If that
                        ' row is missing, the exception goes to the Catch that restores the data.
                        Dim ExistingStoreRows() As DataRow = StoreInfo.Select("StoreID=" & CStr(gintCurrentStoreID))
                        drNewRow("DefaultSavedList") = ExistingStoreRows(0)("DefaultSavedList")
                        drNewRow("PrintNote") = ExistingStoreRows(0)("PrintNote")

                        ' If duplicating aisles used in the current store, add them:
                        Dim AisleSelectCommand() As DataRow
                        If booDuplicateAnotherStore Then
                            'Loop through the table defined-aisles table for existing aisles, get new AisleID.
                            AisleSelectCommand = DefinedAisles.Select("StoreID=" & CStr(gintCurrentStoreID))
                            If AisleSelectCommand.Count > 0 Then
                                ' The next variable is just for readability in the For Each line:
                                Dim dsoCurrentStore As DataRow
                                For Each dsoCurrentStore In AisleSelectCommand
                                    Dim drNewAisle As DataRow
                                    drNewAisle = DefinedAisles.NewRow
                                    ' ItemArray copies every column, including AisleName and
                                    ' Sequence. Only StoreID and AisleID are replaced.
                                    drNewAisle.ItemArray = dsoCurrentStore.ItemArray
                                    drNewAisle("StoreID") = intStoreID
                                    drNewAisle("AisleID") = intNewAisleID
                                    ' This keeps the new ID of the copied unknown aisle, which the
                                    ' mappings below use as their fallback.
                                    If drNewAisle("AisleName") = "?Unknown" Then
                                        intNewIDForUnknownAisle = intNewAisleID
                                    End If
                                    DefinedAisles.Rows.Add(drNewAisle)
                                    AisleLookup.Add(intNewAisleID, dsoCurrentStore("AisleID").ToString(), Nothing, Nothing)
                                    intNewAisleID += 1
                                Next dsoCurrentStore
                            End If
                        Else
                            ' Default to "Uknown" as only aisle in this new store:
                            Dim drNewAisle As DataRow = DefinedAisles.NewRow
                            intNewIDForUnknownAisle = intNewAisleID
                            drNewAisle("AisleID") = intNewIDForUnknownAisle
                            drNewAisle("AisleName") = "?Unknown"
                            ' Integer.MaxValue as the Sequence keeps the unknown aisle after every
                            ' other aisle when aisles are ordered by Sequence.
                            drNewAisle("Sequence") = Integer.MaxValue
                            drNewAisle("StoreID") = intStoreID
                            DefinedAisles.Rows.Add(drNewAisle)
                            intNewAisleID += 1
                        End If

                        ' Create new item-aisle mappings row for each existing row in table:
                        ' Code is similar to above, but for a different table.
                        AisleSelectCommand = ItemAisleMappings.Select("StoreID=" & CStr(gintCurrentStoreID))
                        If AisleSelectCommand.Count > 0 Then
                            'Loop through the table of items-aisles now.
                            ' The next variable is just for readability in the For Each line:
                            Dim dsoCurrentStore As DataRow
                            For Each dsoCurrentStore In AisleSelectCommand
                                Dim drNewStoreItemAisle As DataRow
                                drNewStoreItemAisle = ItemAisleMappings.NewRow
                                drNewStoreItemAisle("ItemID") = dsoCurrentStore("ItemID")
                                drNewStoreItemAisle("StoreID") = intStoreID
                                If booDuplicateAnotherStore Then
                                    Try
                                        ' An old AisleID that is not in AisleLookup makes the
                                        ' Collection throw. The Catch then places the item in the
                                        ' unknown aisle.
                                        drNewStoreItemAisle("AisleID") = AisleLookup(dsoCurrentStore("AisleID").ToString())
                                    Catch ExceptionDetail As Exception
                                        ' Aisle not found in the lookup, so use the unknown aisle.
                                        drNewStoreItemAisle("AisleID") = intNewIDForUnknownAisle
                                    End Try
                                Else
                                    ' When aisles are not copied, every copied item goes to the
                                    ' new store's single unknown aisle.
                                    drNewStoreItemAisle("AisleID") = intNewIDForUnknownAisle
                                End If
                                ItemAisleMappings.Rows.Add(drNewStoreItemAisle)
                            Next dsoCurrentStore
                        End If

                        ' Create new category-store mappings row for each existing row in table. Drop the rowID.
                        AisleSelectCommand = CategoryStoreMappings.Select("StoreID=" & CStr(gintCurrentStoreID))
                        If AisleSelectCommand.Count > 0 Then
                            ' The next variable is just for readability in the For Each line:
                            Dim dsoCurrentStore As DataRow
                            For Each dsoCurrentStore In AisleSelectCommand
                                Dim drNewCatStore As DataRow
                                drNewCatStore = CategoryStoreMappings.NewRow
                                ' Only CategoryID and StoreID are set, so any other column takes
                                ' the table's default.
                                drNewCatStore("CategoryID") = dsoCurrentStore("CategoryID")
                                drNewCatStore("StoreID") = intStoreID
                                CategoryStoreMappings.Rows.Add(drNewCatStore)
                            Next dsoCurrentStore
                        End If

                    Else
                        drNewRow("DefaultSavedList") = ""
                        drNewRow("PrintNote") = ""
                        ' Default to having numbered aisles in this store plus an "Unknown" aisle:
                        Dim drNewAisle As DataRow = DefinedAisles.NewRow
                        ' The unknown aisle takes the first new ID, before the numbered aisles.
                        ' For example, with a highest AisleID of 57, the unknown aisle is 58, and
                        ' aisles "1" to "20" become IDs 59 to 78 with Sequence 1 to 20.
                        intNewIDForUnknownAisle = intNewAisleID
                        ' First add unknown to trap items if items are already in store:
                        drNewAisle("AisleID") = intNewIDForUnknownAisle
                        drNewAisle("AisleName") = "?Unknown"
                        drNewAisle("Sequence") = Integer.MaxValue
                        drNewAisle("StoreID") = intStoreID
                        DefinedAisles.Rows.Add(drNewAisle)
                        intNewAisleID += 1

                        ' Next add aisles for each value in the sequence:
                        For intSequence = 1 To 20
                            drNewAisle = DefinedAisles.NewRow
                            drNewAisle("AisleID") = intNewAisleID
                            drNewAisle("AisleName") = CStr(intSequence)
                            drNewAisle("Sequence") = intSequence
                            drNewAisle("StoreID") = intStoreID
                            DefinedAisles.Rows.Add(drNewAisle)
                            intNewAisleID += 1
                        Next intSequence

                        ' Create new category-store mappings row for each existing category in table:
                        ' Get all rows first.
                        Dim dsCatQuery() As DataRow = DefinedCategories.Select
                        ' Every category row is mapped to the new store, with no filter.
                        If dsCatQuery.Count > 0 Then
                            Dim drCurrentCategory As DataRow
                            For Each drCurrentCategory In dsCatQuery
                                Dim drNewCatStore As DataRow
                                drNewCatStore = CategoryStoreMappings.NewRow
                                drNewCatStore("StoreID") = intStoreID
                                drNewCatStore("CategoryID") = drCurrentCategory("CategoryID")
                                CategoryStoreMappings.Rows.Add(drNewCatStore)
                            Next drCurrentCategory
                        End If

                        If .rbDefaultItems.Checked Then
                            ' Create new items in master list for item's not already there, new store-item mappings row for each
                            ' item in master list. First populate defaults.

                            Dim strItemList(183) As String
                            ' Both arrays have 184 slots, numbered 0 to 183. The loop below reads
                            ' slots 1 to 183 only, so slot 0 is never used.
                            Dim strItemCategories(183) As String

                            LoadItemAndCategoriesArrays(strItemList, strItemCategories)

                            For intThisItemID = 1 To 183
                                'Already have the itemID from the load of the lists.
                                ' What we want is to set up a row in item_list, if it is not already there.

                                'See if this category is in the category table (if not, will be item 0 for default category (or none)).
                                ' Otherwise, will be same ID as in item list.
                                strThisCategoryID = TableLookUp(DefinedCategories, "CategoryName", strItemCategories(intThisItemID), "CategoryID")
                                ' A category name that is not found gives an empty string, which
                                ' becomes CategoryID 0.
                                If strThisCategoryID = "" Then
                                    strThisCategoryID = "0"
                                End If
                                'OK, we should actually be ready to define a new row in master list, also (temporarily)
                                'in store-item mappings. In any case, we set strThisItemID so we can add with the right ID.

                                strThisItemID = TableLookUp(MasterListItems, "ItemName", strItemList(intThisItemID), "ItemID")
                                'First see if we should be adding to the master list
                                If strThisItemID = "" Then
                                    ' A default item whose name is already in MasterListItems
                                    ' keeps its existing ID. Only new names take the next ItemID.
                                    strThisItemID = CStr(intNewItemID)
                                    intNewItemID += 1
                                    ' Add a new row in the master list.
                                    drSourceItem = MasterListItems.NewRow
                                    drSourceItem("ItemID") = CInt(strThisItemID)
                                    drSourceItem("ItemName") = strItemList(intThisItemID)
                                    drSourceItem("CategoryID") = CInt(strThisCategoryID)
                                    MasterListItems.Rows.Add(drSourceItem)
                                End If
                                'We either have a new item in item_list or the item already exists:
                                ' So insert into new array of store numbers and the unknown aisle ID we created.

                                'Fortunately, the new unknown aisle ID is sure not to be in the table anything yet.
                                drSourceItem = ItemAisleMappings.NewRow
                                ' Every default item, whether new or already there, is mapped to
                                ' the new store's unknown aisle.
                                drSourceItem("ItemID") = CInt(strThisItemID)
                                drSourceItem("StoreID") = intStoreID
                                drSourceItem("AisleID") = intNewIDForUnknownAisle
                                ItemAisleMappings.Rows.Add(drSourceItem)
                            Next intThisItemID
                        Else
                            ' This flag is set only for a blank store without default items, and
                            ' it makes the store editor open after the display is refreshed.
                            booUseDefaultItems = True
                        End If
                    End If

                    ' The store row is added last, after all the rows that point to its StoreID.
                    StoreInfo.Rows.Add(drNewRow)

                    ' Avoid code later on by checking for abort state of data file here:
                    If AbortAfterUnsuccessfulDataFileBackup(Me) Then
                        ' Reset all current data changes if file backup fails, into the tables the
                        ' program works on, and stay with the current store:
                        dSet.Clear()
                        dSet.Merge(dSetHold)
                        intStoreID = gintCurrentStoreID
                        booUseDefaultItems = False
                    Else
                        ' If the save fails, the error is shown, but the changes made in memory
                        ' are kept.
                        If Not SaveDataFileSuccessful(dSet, SaveException) Then
                            SetMouseCursor(Me, enumMouseCursor.Arrow)
                            ShowUnexpectedError("Whoops, a problem occurred trying to save changes to disk.", SaveException)
                        Else
                            SetMouseCursor(Me, enumMouseCursor.Arrow)
                        End If
                    End If
                Catch ExceptionDetail As Exception
                    'clear all changes for store if exception occurs and update failed, then copy back holding dataset
                    dSet.Clear()
                    dSet.Merge(dSetHold)
                    intStoreID = gintCurrentStoreID
                    booUseDefaultItems = False

                    SetMouseCursor(Me, enumMouseCursor.Arrow)
                    ShowUnexpectedError(CREATE_NEW_STORE_FAILED, ExceptionDetail)
                End Try
                gintNumberOfStores = StoreInfo.Select().Length

                ' Set the current store to this one. After a failure above, it is the store that
                ' was current before.
                ' Set intStoreID in StoreInfo and set settings.
                gintCurrentStoreID = intStoreID
                ' The new store is saved as LastUsedStore so that it is selected again the next
                ' time the app starts.
                My.Settings.LastUsedStore = gintCurrentStoreID
                My.Settings.Save()

                SetCurrentStoreAttributes()

                ' Display data
                PopulateWindowDisplay()

                ' A store created without items or a copy of another store goes into edit mode:
                If booUseDefaultItems Then
                    ' Focus goes back to the main master list after the store editor closes.
                    GoEditStore()
                    lstMasterList.Focus()
                End If
            End If
            ' The dialog is disposed whether it returned OK or not.
            .Dispose()
        End With ' Dialog: NewStoreForm
    End Sub

End Class
