' Drives the store-editing window's hover help, tab switching, saved-list choice and item adding,
' all sharing form-level fields and flags. Each control's tip text lives in its
' AccessibleDescription, and mouse events show it in the status strip until the pointer leaves or
' timerHelp hides it. Switching tabs calls SetControlFocus, which fills each tab on its first
' visit, guarded by a first-time flag, and afterwards restores the field remembered for that tab.
' AddItem checks the name against the list view, resolves the aisle and category IDs, and reuses
' or creates a master item row. It then adds an aisle mapping and a list view row, and marks the
' store as having unsaved changes.
Option Explicit On
Option Infer On

Partial Public Class EditStoreForm
    Inherits System.Windows.Forms.Form

#Region " Help Tip Methods "

#Disable Warning IDE1006 ' Naming Styles

    ''' <summary>
    ''' Each call attaches another MouseMove/MouseLeave pair to every listed control, and the tip
    ''' text is stored on the control itself rather than in a separate table.
    ''' </summary>
    Private Sub SetControlHelpTips()

        ' Main buttons, lower right
        SetHelpTipHandler(butOK, "Save all changes and return to the main window.")
        SetHelpTipHandler(butSave, "Save all changes now.")
        SetHelpTipHandler(butCancel, "Discard any changes made and return to the main window.")

        ' Items tab
        SetHelpTipHandler(butAddExistingItems, "Add items from other stores to this store.")
        SetHelpTipHandler(lstMasterList, "Click an item to edit its name, aisle and category.")
        SetHelpTipHandler(butItemRemove, "Click to remove the currently selected item from the store.")
        SetHelpTipHandler(txtItem, "Enter/edit the item's name here.")
        SetHelpTipHandler(comboAisle, "Select this item's aisle here.")
        SetHelpTipHandler(comboCategory, "Select this item's cateogry here (optional).")
        SetHelpTipHandler(butItemClear, "Clear item details in order to enter a new one.")
        SetHelpTipHandler(butItemAdd, "Add this item to the store (enabled when name is unique).")
        SetHelpTipHandler(butItemUpdate, "Replace the currently selected item with this one (enabled when details have changed).")

        ' Aisles tab
        SetHelpTipHandler(lstAisles, "Click an aisle to change its name or location.")
        SetHelpTipHandler(butAisleUp, "Move the currently selected aisle one position earlier in the store.")
        SetHelpTipHandler(butAisleDown, "Move the currently selected aisle one position later in the store.")
        SetHelpTipHandler(butAisleRemove, "Remove the currently selected aisle from the store.")
        SetHelpTipHandler(comboAfter, "Select the aisle after which this aisle is located.")
        SetHelpTipHandler(comboBefore, "Select the aisle before which this aisle is located.")
        SetHelpTipHandler(txtAisle, "Enter/edit the aisle's name here.")
        SetHelpTipHandler(butAisleClear, "Clear aisle details in order to enter a new one.")
        SetHelpTipHandler(butAisleAdd, "Add this aisle to the store (enabled when name is unique).")
        SetHelpTipHandler(butAisleUpdate, "Replace the currently selected aisle with this one (enabled when details have changed).")
        SetHelpTipHandler(txtLastNumberedAisle, "This is the highest-numbered aisle in this store.")
        SetHelpTipHandler(butSetLastNumberedAisle, "Click to change the highest-numbered aisle in this store.")

        ' Categories tab
        SetHelpTipHandler(lstCategories, "Click a category to change its name, position or icon.")
        SetHelpTipHandler(butCategoryMoveUp, "Make the currently selected category appear one position higher.")
        SetHelpTipHandler(butCategoryMoveDown, "Make the currently selected category appear one position lower.")
        SetHelpTipHandler(butCategoryRemove, "Remove the currently selected category from ALL stores.")
        SetHelpTipHandler(txtCategoryName, "Enter/edit the category's name here.")
        SetHelpTipHandler(butCategoryAppearance, "This is how this category's button will appear in the main window.")
        SetHelpTipHandler(butCategorySelectImage, "Select an icon image from your hard disk to be this category's button.")
        SetHelpTipHandler(butCategoryRemoveImage, "Remove the icon from this category's button.")
        SetHelpTipHandler(butCategoryClear, "Clear category details in order to enter a new one.")
        SetHelpTipHandler(butCategoryAdd, "Add this category to the list (must have a unique name).")
        SetHelpTipHandler(butCategoryUpdate, "Replace the currently selected category with this one.")
        SetHelpTipHandler(chklistCategories, "Check the box for every category you wish to use with the current store.")

        ' Store Info tab
        SetHelpTipHandler(txtStoreName, "Edit the current store's name here.")
        SetHelpTipHandler(txtStoreCity, "Edit the current store's city here.")
        SetHelpTipHandler(txtStoreState, "Edit the current store's state here.")
        SetHelpTipHandler(txtStoreZip, "Edit the current store's zip code here.")
        SetHelpTipHandler(lblItems, "This is the number of items defined for this store.")
        SetHelpTipHandler(lblAisles, "This is the number of aisles defined for this store.")
        SetHelpTipHandler(txtStoreCategories, "This is the number of item categories associated with this store.")
        SetHelpTipHandler(lblLastModified, "The date that this store was last edited.")
        ' These three labels reuse the descriptions assigned just above, so these lines must stay
        ' after the calls for lblItems, lblAisles and lblLastModified or they would copy empty
        ' text.
        SetHelpTipHandler(lblLabelItems, lblItems.AccessibleDescription)
        SetHelpTipHandler(lblLabelAisles, lblAisles.AccessibleDescription)
        SetHelpTipHandler(lblLabelModified, lblLastModified.AccessibleDescription)
        SetHelpTipHandler(comboSavedList, "Select a saved shopping list to always be added when selecting this store.")
        SetHelpTipHandler(txtStorePrintNote, "Edit the note that will appear above every final shopping list for this store.")

    End Sub

    ''' <summary>
    ''' AccessibleDescription serves as the tip store, so ControlShowHelpTip reads the text at
    ''' display time; changing a control's description later changes its tip without re-registering
    ''' handlers.
    ''' </summary>
    Private Sub SetHelpTipHandler(ByRef ThisControl As Control, ByVal ThisTip As String)
        ThisControl.AccessibleDescription = ThisTip
        AddHandler ThisControl.MouseMove, AddressOf ControlShowHelpTip
        AddHandler ThisControl.MouseLeave, AddressOf ControlHideHelpTip
    End Sub

    Private Sub ControlShowHelpTip(ByVal sender As Object, ByVal e As System.EventArgs)
        ' sender is typed Object, so AccessibleDescription is resolved late-bound at run time and
        ' works for whichever registered control raised the event.
        ShowHelpTip(CStr(sender.AccessibleDescription))
    End Sub

    Private Sub ControlHideHelpTip(ByVal sender As Object, ByVal e As System.EventArgs)
        HideHelpTip()
    End Sub

    ''' <summary>
    ''' Because MouseMove fires repeatedly while the pointer moves, each call resets
    ''' HelpLabelStartTime, so the tip's countdown restarts for as long as the mouse keeps moving
    ''' over the control.
    ''' </summary>
    Private Sub ShowHelpTip(ByVal strTip As String)
        statuslabelHelp.Text = strTip
        statuslabelHelp.Visible = True

        HelpLabelStartTime = Now
        timerHelp.Enabled = True
    End Sub

    ''' <summary>
    ''' The timer is disabled first so no further Tick can run after the tip is cleared.
    ''' </summary>
    Private Sub HideHelpTip()
        timerHelp.Enabled = False
        statuslabelHelp.Text = ""
        statuslabelHelp.Visible = False
    End Sub

#Enable Warning IDE1006 ' Naming Styles

    Private Sub timerHelp_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timerHelp.Tick
        ' The check only happens on ticks, so the tip disappears on the first tick after more than
        ' three whole seconds have passed since it was last shown; the exact visible time also
        ' depends on the timer interval.
        If DateDiff("s", HelpLabelStartTime, Now) > 3 Then HideHelpTip()
    End Sub

#End Region             ' Help tip methods

#Region " Tab Control Handlers "

    Private Sub TabControlEditStore_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlEditStore.SelectedIndexChanged
        SetControlFocus()
    End Sub

    ''' <summary>
    ''' Each tab case either initializes the tab on its first visit or returns focus to the field
    ''' remembered for that tab, so leaving and re-entering a tab keeps the user's place.
    ''' </summary>
    Private Sub SetControlFocus()
        Select Case TabControlEditStore.SelectedIndex

                ' Items tab
            Case enumEditStoreTabs.Items
                ' Toggling the single selected row off and back on raises SelectedIndexChanged
                ' twice, and the second time DisplaySelectedListItem refills the item fields from
                ' that row.
                If lstMasterList.SelectedItems.Count = 1 Then
                    Dim intSelectedItemIndex As Integer = lstMasterList.SelectedItems(0).Index
                    If intSelectedItemIndex >= 0 Then
                        lstMasterList.Items(intSelectedItemIndex).Selected = False
                        lstMasterList.Items(intSelectedItemIndex).Selected = True
                    End If
                    lstMasterList.Focus()
                Else
                    ' With zero or several rows selected, the remembered field gets focus; if none
                    ' is remembered, the form sets up for entering a new item.
                    If ItemsTabFieldWithFocus IsNot Nothing Then
                        ItemsTabFieldWithFocus.Focus()
                    Else
                        ' Selecting the last category entry matches how DisplaySelectedListItem
                        ' represents an empty category, so a new item starts with no category
                        ' chosen.
                        comboAisle.SelectedIndex = comboAisle.Items.Count - 1
                        comboCategory.SelectedIndex = comboCategory.Items.Count - 1
                        txtItem.Focus()
                    End If
                End If

                ' Aisles tab
            Case enumEditStoreTabs.Aisles
                With lstAisles
                    ' On the first visit the first aisle is selected; the flag is cleared even
                    ' when the list is empty, so later visits use the branch below.
                    If booFirstTimeAislesTab Then
                        If .Items.Count > 0 Then
                            .Items(0).Selected = True
                            .Focus()
                        End If
                        booFirstTimeAislesTab = False
                    Else
                        ' On later visits the first aisle is selected only when nothing is, so an
                        ' existing selection survives tab switches.
                        If .SelectedItems.Count = 0 AndAlso .Items.Count > 0 Then .Items(0).Selected = True
                        If AislesTabFieldWithFocus IsNot Nothing Then
                            AislesTabFieldWithFocus.Focus()
                        Else
                            .Focus()
                        End If
                    End If
                End With

                ' Categories tab
            Case enumEditStoreTabs.Categories
                With lstCategories
                    If booFirstTimeCategoriesTab Then
                        If .Items.Count > 0 Then
                            .Items(0).Selected = True
                            .Focus()
                        End If
                        booFirstTimeCategoriesTab = False
                    Else
                        ' As on the Aisles tab, the first category is selected only if nothing is.
                        If .SelectedItems.Count = 0 AndAlso .Items.Count > 0 Then .Items(0).Selected = True
                        If CategoriesTabFieldWithFocus IsNot Nothing Then
                            CategoriesTabFieldWithFocus.Focus()
                        Else
                            .Focus()
                        End If
                    End If

                    ' Set group box title to current store name
                    GroupBoxCategoriesThisStore.Text = "Categories in Use with this Store (" & gstrCurrentStoreName & ")"

                End With
                ' The above step could change the tab's appearance, so let it be handled appropriately
                ArrangeFormControls()

                ' Store Info tab
            Case enumEditStoreTabs.StoreInfo
                ' Counts are refreshed on every visit, unlike the text fields below, so they
                ' reflect items and aisles added on other tabs.
                lblItems.Text = lstMasterList.Items.Count.ToString
                lblAisles.Text = lstAisles.Items.Count.ToString
                ' Only checked categories count, e.g. 12 categories listed with 5 checked shows 5.
                txtStoreCategories.Text = chklistCategories.CheckedItems.Count.ToString
                lblLastModified.Text = CStr(gdateCurrentStoreLastModifiedDate)

                ' Text fields are loaded only once, so later visits keep whatever the user has
                ' typed.
                If booFirstTimeStoreInfoTab Then
                    ' The flag is raised around the loads and the saved-list fill so that handlers
                    ' testing it can skip these programmatic changes.
                    booDisableStoreInfoTextChangedEvent = True
                    txtStoreName.Text = strEditCurrentStoreName
                    txtStoreCity.Text = strEditCurrentStoreCity
                    txtStoreState.Text = strEditCurrentStoreState
                    txtStoreZip.Text = strEditCurrentStoreZip
                    txtStorePrintNote.Text = strEditCurrentStorePrintNote
                    PopulateSavedLists()
                    booDisableStoreInfoTextChangedEvent = False
                    SetFocusToTextBox(txtStoreName)
                    booFirstTimeStoreInfoTab = False
                Else
                    ' No fallback focus is set here when nothing was remembered.
                    If StoreInfoTabFieldWithFocus IsNot Nothing Then
                        StoreInfoTabFieldWithFocus.Focus()
                    End If
                End If
        End Select
    End Sub

#End Region             ' tab control handlers

#Region " Store Info Tab "

    ''' <summary>
    ''' "(none)" is always added first so index 0 is the fallback choice; only shopping-list rows
    ''' are listed, sorted by name, and each result also carries an item count from SavedListItems,
    ''' though only the name is added to the combo.
    ''' </summary>
    Private Sub PopulateSavedLists()
        comboSavedList.Items.Clear()
        comboSavedList.Items.Add("(none)")

        Dim SavedListQuery = From SavedList In SavedLists
                             Where SavedList.Field(Of Integer)("ListType") = enumListType.ShoppingList
                             Order By SavedList("ListName")
                             Let subqueryItemCount = (From SavedListItem In SavedListItems
                                                      Where SavedListItem.Field(Of Integer)("ListID") = SavedList.Field(Of Integer)("ListID")).Count()
                             Select ThisListName = SavedList.Field(Of String)("ListName"), ThisItemCount = subqueryItemCount

        If SavedListQuery.Count > 0 Then
            For Each SavedItem In SavedListQuery
                Dim listID As String = SavedItem.ThisListName
                comboSavedList.Items.Add(listID)
            Next
        End If

        ' FindStringExact matches the whole entry without regard to case and returns -1 when
        ' nothing matches, e.g. a default list name no longer present selects "(none)" at index 0.
        Dim item As Integer = comboSavedList.FindStringExact(strEditCurrentStoreDefaultSavedList)
        If item <> -1 Then
            comboSavedList.SelectedIndex = item
        Else
            comboSavedList.SelectedIndex = 0
        End If
    End Sub

#End Region             ' store info tab

#Region " Items Tab "

    ''' <summary>
    ''' Called after every successful edit so OK and Save become available and Cancel takes the
    ''' BUTTON_CANCEL caption.
    ''' </summary>
    Private Sub FlagChangesMade()
        booUnsavedChanges = True
        butOK.Enabled = True
        butSave.Enabled = True
        butCancel.Text = BUTTON_CANCEL

        ' Update status bar counts accordingly
        UpdateStatusBarCounts()
    End Sub

    ''' <summary>
    ''' A new column always starts ascending; clicking the same column again flips the direction,
    ''' e.g. two clicks on column 1 give ascending, then descending.
    ''' </summary>
    Private Sub lstMasterList_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lstMasterList.ColumnClick

        ' NOTE! Every time this clicks, it re-sorts all items, even if they're already sorted!

        Call SetMouseCursor(Me, enumMouseCursor.Hourglass)

        ' Set the sorting column
        If e.Column <> intSortColumn Then
            ' Set the column number that is to be sorted; default to ascending
            intSortColumn = e.Column
            ' sender is Object, so Sorting and Sort are resolved late-bound on the ListView at run
            ' time.
            sender.Sorting = SortOrder.Ascending
        Else
            ' Determine what the last sort order was and change the
            ' sort order accordingly
            If sender.Sorting = SortOrder.Ascending Then
                sender.Sorting = SortOrder.Descending
            Else
                sender.Sorting = SortOrder.Ascending
            End If
        End If

        ' Call the sort method to manually sort
        sender.Sort()

        ' Set the ListViewItem comparer with the previous settings
        sender.ListViewItemSorter = New ListViewItemComparer(e.Column, CInt(sender.Sorting))

        ' Assigning a new comparer makes the ListView sort again with it, so the final order
        ' follows column e.Column in the direction held in Sorting, passed as its integer value.
        Call SetMouseCursor(Me, enumMouseCursor.Arrow)
    End Sub

    ''' <summary>
    ''' AddItem sets booSuspendItemClick while it selects a newly added row, so that selection does
    ''' not refill the item fields it has just cleared.
    ''' </summary>
    Private Sub lstMasterList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstMasterList.SelectedIndexChanged

        ' Don't allow proceed when processing single or double click
        If booSuspendItemClick Then Exit Sub

        ' If there's been no undue activity, proceed with the click
        Call DisplaySelectedListItem()
        PreviouslySelectedItem = -1

    End Sub

    ''' <summary>
    ''' Subitem positions follow the layout built in AddItem: 0 is the name, 1 the aisle and 2 the
    ''' category. With zero or several rows selected, only the Remove button changes and the fields
    ''' keep their current text.
    ''' </summary>
    Private Sub DisplaySelectedListItem()

        Dim intSelectedItemIndex As Integer
        With lstMasterList
            If .SelectedItems.Count <> 1 Then

                ' Disable buttons
                butItemRemove.Enabled = False

            Else
                intSelectedItemIndex = .SelectedItems(0).Index

                txtItem.Text = .Items(intSelectedItemIndex).Text
                comboAisle.Text = .Items(intSelectedItemIndex).SubItems(1).Text
                ' An empty category cell maps to the combo's last entry, the same position
                ' SetControlFocus uses for a new item.
                If .Items(intSelectedItemIndex).SubItems(2).Text = "" Then
                    ' Select "none" when text is empty
                    comboCategory.SelectedIndex = comboCategory.Items.Count - 1
                Else
                    comboCategory.Text = .Items(intSelectedItemIndex).SubItems(2).Text
                End If

                ' Enable buttons
                butItemRemove.Enabled = True

            End If
        End With

    End Sub

    Private Sub lstMasterList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstMasterList.DoubleClick
        ' give focus to the first item field
        Call SetFocusToTextBox(txtItem)
    End Sub

    ''' <summary>
    ''' Aisle and category changes share this handler because either can make the current details
    ''' differ from the selected row.
    ''' </summary>
    Private Sub comboAisle_comboCategory_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles comboCategory.SelectedIndexChanged, comboAisle.SelectedIndexChanged

        ' Enable the Replace button if appropriate
        EnableReplaceButton()
    End Sub

    Private Sub butItemAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butItemAdd.Click
        AddItem()
    End Sub

    ''' <summary>
    ''' The name is checked against the list view first, then the aisle and category must resolve to
    ''' IDs before any table is touched, so a rejected entry leaves all data unchanged.
    ''' </summary>
    Private Sub AddItem()

        ' Note: Storing into MasterListItems updates itemcategorymappings automatically based on categoryid!

        Dim thisItem As String = Trim(txtItem.Text)

        ' Closest existing listview item
        Dim foundListViewItem As ListViewItem = If(lstMasterList.Items.Count > 0,
                                                   lstMasterList.FindItemWithText(thisItem, False, 0, False), Nothing)

        ' With prefix search off the match is on the whole name, ignoring case. The Count guard
        ' keeps start index 0 valid. An exact match is refused, while a case-only difference such
        ' as "milk" against "Milk" asks the user first.
        If foundListViewItem IsNot Nothing Then
            If thisItem = foundListViewItem.SubItems(0).Text Then
                ShowUnexpectedError("Whoops, a problem occurred while trying to add the item. It already exists in this store.")
                Exit Sub
            Else
                If Not UserAnsweredQuestionYes(String.Format(DIALOG_CONFIRM_ADD_ITEM_CAPITALIZATION,
                                                             thisItem, foundListViewItem.SubItems(0).Text), DIALOG_CONFIRM_ADD_ITEM_TITLE) Then
                    Exit Sub
                End If
            End If
        End If

        Dim newItemID As Integer
        Dim existingItemID As Integer
        Dim existingItemCategoryID As Integer

        ' An aisle ID of 0 means the selected aisle name was not found in editDefinedAisles.
        Dim intAisleID As Integer = GetStoreAisleID(editDefinedAisles, CStr(comboAisle.SelectedItem))
        If intAisleID = 0 Then
            ShowAlert("Unable to add/update item - unrecognized aisle entered. (" & comboAisle.SelectedItem & ")", "Shopping List Manager")
            Exit Sub
        End If

        Dim intCategoryID As Integer
        ' Any exception from the lookup or the integer conversion is treated as an unrecognized
        ' category.
        Try
            intCategoryID = CInt(TableLookUp(editDefinedCategories, "CategoryName", CStr(comboCategory.SelectedItem), "CategoryID"))
        Catch ex As Exception
            ShowAlert(ERROR_UNRECOGNIZED_CATEGORY, "Shopping List Manager")
            Exit Sub
        End Try

        Dim listCategoryName As String

        ' Apostrophes are doubled before quoting so names like O'Brien's form a valid Select
        ' filter: 'O''Brien''s'.
        Dim strSelectionFilter As String = "ItemName=" & InApostrophes((EscapeApostrophes(thisItem)))
        Dim drwFind() As DataRow = editMasterListItems.Select(strSelectionFilter)

        ' A matching master row means the item already exists in the shared item table, so its ID
        ' is reused. A different category needs confirmation because it changes the item's
        ' category.
        If drwFind.Count > 0 Then

            existingItemID = CInt(drwFind(0).Item("ItemID"))
            existingItemCategoryID = CInt(drwFind(0).Item("CategoryID"))

            newItemID = existingItemID
            If intCategoryID <> existingItemCategoryID Then
                listCategoryName = TableLookUp(editDefinedCategories, "CategoryID", CStr(existingItemCategoryID), "CategoryName")
                If Not UserAnsweredQuestionYes(String.Format(DIALOG_CONFIRM_ADD_ITEM, thisItem, listCategoryName, comboCategory.SelectedItem),
                                               DIALOG_CONFIRM_ADD_ITEM_TITLE) Then
                    SetFocusToTextBox(txtItem)
                    Exit Sub
                End If
            End If
        Else
            ' Only brand-new items consume an ID, and the counter advances at once so the next add
            ' gets a fresh one.
            newItemID = intNextAvailableItemID
            intNextAvailableItemID += 1
        End If     ' drwFind.count > 0 - need to add new item

        Try
            ' existingItemID stays 0 unless a master row was found, so this branch is taken for
            ' reused items.
            If newItemID = existingItemID Then
                ' Replacing existing item
                If intCategoryID <> existingItemCategoryID Then

                    ' The row is looked up again by ID and must be unique; any other count stops
                    ' the add before the mapping or list view row is created.
                    drwFind = editMasterListItems.Select("ItemID=" & CStr(existingItemID))
                    If drwFind.Count = 1 Then
                        ' Update the category ID for this item
                        drwFind(0).Item("CategoryID") = intCategoryID
                    Else
                        ShowUnexpectedError("Whoops, a problem occurred while trying to add the item. (ID#" & CStr(existingItemID) & ") Its index appears " & CStr(drwFind.Count) & ERROR_UNABLE_TO_UPDATE_ITEM2)
                        Exit Sub
                    End If
                End If
            Else
                ' Add to datatable
                Dim drwNew As DataRow = editMasterListItems.NewRow
                drwNew.Item("ItemID") = newItemID
                drwNew.Item("ItemName") = thisItem
                drwNew.Item("CategoryID") = intCategoryID
                editMasterListItems.Rows.Add(drwNew)
            End If     ' newitemid = existingitemid

            ' Add item's aisle to itemaislemappings datatable
            Dim drwNewAisle As DataRow = editItemAisleMappings.NewRow
            ' A mapping row is added for both reused and new items, tying the item to this store's
            ' aisle.
            drwNewAisle("ItemID") = newItemID
            drwNewAisle("StoreID") = gintCurrentStoreID
            drwNewAisle("AisleID") = intAisleID
            editItemAisleMappings.Rows.Add(drwNewAisle)

            ' Add to listview
            Dim lviNewItem = New ListViewItem
            lviNewItem.SubItems(0).Text = thisItem
            lviNewItem.SubItems.Add(comboAisle.SelectedItem)
            lviNewItem.SubItems.Add(comboCategory.SelectedItem)
            lviNewItem.SubItems.Add(CStr(newItemID))
            lviNewItem.SubItems.Add(CStr(intAisleID))
            lviNewItem.SubItems.Add(CStr(intCategoryID))
            lstMasterList.Items.Add(lviNewItem)

            ' Fields are cleared only after the data tables and list view are updated.
            FlagChangesMade()

            ' Clear textboxes after add
            ClearItem()

            ' Suppress the listview's click event while selecting the new item
            booSuspendItemClick = True
            ' Selection is suspended so SelectedIndexChanged does not copy the new row back into
            ' the fields just cleared.
            lviNewItem.Selected = True
            lviNewItem.EnsureVisible()
            booSuspendItemClick = False

        Catch ex As Exception
            ' Rows already added to the tables before an exception remain there; the error is only
            ' reported.
            ShowUnexpectedError(ERROR_UNABLE_TO_ADD_ITEM, ex)
        End Try

    End Sub

    ''' <summary>
    ''' booStoreFileModified is cleared only if DoItemUpdate leaves the passed flag True, which
    ''' requires it to receive the flag by reference.
    ''' </summary>
    Private Sub butItemUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butItemUpdate.Click
        Dim booReplacingExistingItem As Boolean = False

        Call DoItemUpdate(booReplacingExistingItem)

        If booReplacingExistingItem Then
            booStoreFileModified = False
        End If

    End Sub

#End Region             ' items tab

End Class       ' EditStoreForm Class
