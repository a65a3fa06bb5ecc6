' Saves edits to the current store's details back into the edit dataset and the data file,
' refreshes status-bar counts, closes the form, counts rows for saved-list and aisle queries, and
' lays out the controls whenever the form is shown or resized. The Save and OK buttons both go
' through SaveChanges. It validates, backs up the data file, writes the fields into the store row
' and the global current-store variables, persists dsetEdit, then calls ResetFlagsAndButtons.
' Shown and Resize both call ArrangeFormControls. Its width assignments depend on each other, so
' their order matters.
Imports System.IO


Partial Public Class EditStoreForm
   Inherits System.Windows.Forms.Form

   ''' <summary>
   ''' Items and aisles always show plain counts. The categories label shows a plain total when
   ''' every category is checked, otherwise "checked/total": with 5 of 8 checked it reads
   ''' LABEL_CATEGORIES_STORE_TOTAL followed by "5/8".
   ''' </summary>
   Private Sub UpdateStatusBarCounts()
      statuslabelItems.Text = LABEL_ITEMS & lstMasterList.Items.Count.ToString
      statuslabelAisles.Text = LABEL_AISLES & lstAisles.Items.Count
      ' The categories label is left unchanged while boochklistCategoriesClickEvent is True.
      If Not boochklistCategoriesClickEvent Then
         If chklistCategories.CheckedItems.Count = lstCategories.Items.Count Then
            statuslabelListCategories.Text = LABEL_CATEGORIES & lstCategories.Items.Count.ToString
         Else
            statuslabelListCategories.Text = LABEL_CATEGORIES_STORE_TOTAL & chklistCategories.CheckedItems.Count.ToString & "/" & lstCategories.Items.Count.ToString
         End If
      End If
   End Sub

   ''' <summary>
   ''' OK and Save stay disabled after this until other code re-enables them, so the form behaves as
   ''' if nothing is pending.
   ''' </summary>
   Public Sub ResetFlagsAndButtons()
      booUnsavedChanges = False
      butOK.Enabled = False
      butSave.Enabled = False
   End Sub

   Private Sub butCancel_Click(sender As System.Object, e As System.EventArgs) Handles butCancel.Click
      Me.Close()
   End Sub

   ''' <summary>
   ''' A form-level KeyDown only sees keys pressed in focused child controls when the form's
   ''' KeyPreview is True.
   ''' </summary>
   Private Sub EditStoreForm_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
      If e.KeyCode = Keys.Escape Then
         Me.Close()
      End If
   End Sub

#Region "Edit Store Info Tab"

   Private Sub butSave_Click(sender As System.Object, e As System.EventArgs) Handles butSave.Click
      ' The label is refreshed only on success, using the timestamp that SaveChanges just stored.
      If SaveChanges() Then lblLastModified.Text = gdateCurrentStoreLastModifiedDate
   End Sub

   Private Sub butOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butOK.Click
      ' The form stays open when validation or the save fails, so the edits are not lost.
      If SaveChanges() Then Me.Close()
   End Sub

   ''' <summary>
   ''' Returns True only when the dataset row has been updated and the file written; every False
   ''' path leaves the cursor as an arrow.
   ''' </summary>
   Private Function SaveChanges() As Boolean
      ' Bug fix SLM309
      If strEditCurrentStoreName = "" Or strEditCurrentStoreCity = "" Then
         ' Name and city are both required; returning here means nothing is backed up or written.
         ShowAlert(DIALOG_INFO_FIELDS, DIALOG_INFO_FIELDS_TITLE)
         Return False
      End If

      SetMouseCursor(Me, enumMouseCursor.Hourglass)
      ' back up the data file just in case
      Try
         ' The backup overwrites any existing file of the chosen name in the user data folder;
         ' NextBackupFileName decides that name from "slm.xml".
         My.Computer.FileSystem.CopyFile(gstrAppDataFilePath, Path.Combine(gstrUserDataFolder, NextBackupFileName("slm.xml")), True)
      Catch ex As Exception
         SetMouseCursor(Me, enumMouseCursor.Arrow)
         ' The cursor is restored before the dialog; answering No abandons the save with the
         ' dataset and globals untouched.
         If Not UserAnsweredYesAfterError("Whoops, a problem occurred trying to back up your data before saving your latest changes to disk.",
                                          "Proceed with saving changes anyway?",
                                          ex, "Shopping List Manager") Then Return False
      End Try

      ' Set again because the Catch path may have switched back to the arrow.
      SetMouseCursor(Me, enumMouseCursor.Hourglass)
      ' First update dataset with new info
      Dim ThisStoreRow() As DataRow

      ' Expects at least one row for gintCurrentStoreID; only the first match is updated.
      ThisStoreRow = editStoreInfo.Select("StoreID=" & gintCurrentStoreID)
      ' Each field goes both into the row and into its global. Globals change here, before the
      ' file is written, so they hold the new values even if the save below fails.
      ThisStoreRow(0)("StoreName") = strEditCurrentStoreName
      gstrCurrentStoreName = strEditCurrentStoreName

      ThisStoreRow(0)("City") = strEditCurrentStoreCity
      gstrCurrentStoreCity = strEditCurrentStoreCity

      ThisStoreRow(0)("State") = strEditCurrentStoreState
      gstrCurrentStoreState = strEditCurrentStoreState

      ThisStoreRow(0)("Zip") = strEditCurrentStoreZip
      gstrCurrentStoreZip = strEditCurrentStoreZip

      ThisStoreRow(0)("DefaultSavedList") = strEditCurrentStoreDefaultSavedList
      gstrCurrentStoreDefaultSavedList = strEditCurrentStoreDefaultSavedList

      ThisStoreRow(0)("PrintNote") = strEditCurrentStorePrintNote
      gstrCurrentStorePrintNote = strEditCurrentStorePrintNote

      ' One Now value feeds both the row and the global, so the label set in butSave_Click matches
      ' what was stored.
      gdateCurrentStoreLastModifiedDate = Now
      ThisStoreRow(0)("LastModified") = gdateCurrentStoreLastModifiedDate


      ' Then save.
      ' Passing dset in ByRef for error handler to write out updated dset
      Dim pExceptionMessage As Exception
      ' dsetEdit is written as a whole; on failure pExceptionMessage carries the exception shown
      ' to the user.
      If Not SaveDataFileSuccessful(dsetEdit, pExceptionMessage) Then
         SetMouseCursor(Me, enumMouseCursor.Arrow)
         ShowUnexpectedError("Whoops, a problem occurred trying to save changes to disk.", pExceptionMessage)
         Return False
      End If
      ' ResetFlagsAndButtons also clears booUnsavedChanges; Cancel is relabelled because saved
      ' changes can no longer be cancelled.
      booUnsavedChanges = False
      booStoreFileModified = True
      butCancel.Text = BUTTON_CLOSE
      SetMouseCursor(Me, enumMouseCursor.Arrow)
      ResetFlagsAndButtons()
      Return True
   End Function

#End Region

   ''' <summary>
   ''' Returns False and leaves TheRequestedRows untouched when no list in the current store holds
   ''' the item. Otherwise it builds a DataTable filter such as "ItemID=7 AND (ListID=3 OR
   ''' ListID=5)" and returns the matching editSavedListItems rows.
   ''' </summary>
   Private Function GetRowsContainingSavedListItemsForThisItemInCurrentStore(ByVal intItemID As Integer,
                                                             ByRef TheRequestedRows() As DataRow) As Boolean

      ' Given ItemID, return DataRows from editSavedListItems for lists in the current store
      ' containing this item, and return boolean result if number of rows > 0

      '1 Get rows in SavedLists for the current store

      Dim listRowsEnumerablethisStore = From editSavedListItems In editSavedListItems
                         Join editSavedLists In editSavedLists
                         On editSavedListItems.Field(Of Integer)("ListID") Equals editSavedLists.Field(Of Integer)("ListID")
                         Where editSavedLists.Field(Of Integer)("StoreID") = gintCurrentStoreID And editSavedListItems.Field(Of Integer)("ItemID") = intItemID

      ' Not made distinct: a list holding the item twice yields its ListID twice, giving a
      ' repeated OR term that does not change the filter result.
      Dim intListIDs = From listRows In listRowsEnumerablethisStore
                Select New With {Key .ThisListID = listRows.editSavedLists.Field(Of Integer)("ListID")}

      ' Count enumerates the join once and the For Each below enumerates it again.
      If intListIDs.Count > 0 Then   ' there IS at least one list in current store

         '2 Build query string of listIDs to use for retrieving matching rows from SavedListItems 
         Dim strSelect As String = ""
         For Each InListID In intListIDs
            ' Each term ends with " OR ", so the trailing four characters are cut off afterwards.
            strSelect = strSelect & "ListID=" & InListID.ThisListID & " OR "
         Next

         ' Trim off last " OR "
         strSelect = Microsoft.VisualBasic.Left(strSelect, Len(strSelect) - 4)

         '3. Get rows from SavedListItems matching this ItemID and these ListIDs
         TheRequestedRows = editSavedListItems.Select("ItemID=" & intItemID & " AND " & "(" & strSelect & ")")

         Return True
      Else
         Return False
      End If

   End Function

   ''' <summary>
   ''' Picks a query by ThisQueryType, either a named constant or the literals 2, 4 and 6. Each case
   ''' counts projected joined rows without Distinct, so the result counts matching rows rather than
   ''' unique lists or items. A type matching no case returns 0, the Integer default.
   ''' </summary>
   Private Function NumberOfItemsUsing(ByVal ThisQueryType As Integer, ByVal ThisID As Integer) As Integer
      Select Case ThisQueryType
         Case QUERY_SAVEDLISTS_WITH_ITEM_THISSTORE ' Return count of saved lists in this store holding this item
            Dim distinctCategoryItemsListsJoined = From editSavedLists In editSavedLists
                          Join editSavedListItems In editSavedListItems
                          On editSavedLists.Field(Of Integer)("ListID") Equals editSavedListItems.Field(Of Integer)("ListID")
                          Where editSavedLists.Field(Of Integer)("StoreID") = gintCurrentStoreID And editSavedListItems.Field(Of Integer)("ItemID") = ThisID And editSavedLists.Field(Of Integer)("ListType") = enumListType.ShoppingList

            Return distinctCategoryItemsListsJoined.Select(Function(e) New With {Key .ThisListID = e.editSavedLists.Field(Of Integer)("ListID")}) _
                                      .Count

         ' Matches on the CategoryID column of editSavedLists and does not restrict by store.
         Case 2 ' Return count of stores (as store and list IDs) with SL items in this category in any list
            Dim distinctCategoryStoresListsJoined = From editSavedLists In editSavedLists
                          Join editSavedListItems In editSavedListItems
                          On editSavedLists.Field(Of Integer)("ListID") Equals editSavedListItems.Field(Of Integer)("ListID")
                          Where editSavedLists.Field(Of Integer)("CategoryID") = ThisID

            Return distinctCategoryStoresListsJoined.Select(Function(e) New With {Key .ThisListID = e.editSavedLists.Field(Of Integer)("ListID"), .ThisStoreID = e.editSavedLists.Field(Of Integer)("StoreID")}) _
                                      .Count

         Case QUERY_RECIPES_WITH_ITEM_THISSTORE ' Return count of recipes in this store holding this item

            Dim distinctStoreItemsListsJoined = From editSavedLists In editSavedLists
                         Join editSavedListItems In editSavedListItems
                         On editSavedLists.Field(Of Integer)("ListID") Equals editSavedListItems.Field(Of Integer)("ListID")
                         Where editSavedLists.Field(Of Integer)("StoreID") = gintCurrentStoreID And editSavedListItems.Field(Of Integer)("ItemID") = ThisID And editSavedLists.Field(Of Integer)("ListType") = enumListType.Recipe

            Return distinctStoreItemsListsJoined.Select(Function(e) New With {Key .ThisListID = e.editSavedLists.Field(Of Integer)("ListID")}) _
                                      .Count

         ' Here ThisID is a store ID, not the current store; every saved-list item row in that
         ' store's lists is counted.
         Case 4 ' Return count of SL list items in this store 
            Dim distinctStoreItemsListsJoined = From editSavedLists In editSavedLists
                         Join editSavedListItems In editSavedListItems
                         On editSavedLists.Field(Of Integer)("ListID") Equals editSavedListItems.Field(Of Integer)("ListID")
                         Where editSavedLists.Field(Of Integer)("StoreID") = ThisID

            Return distinctStoreItemsListsJoined.Select(Function(e) New With {Key .ThisListID = e.editSavedLists.Field(Of Integer)("ListID")}) _
                                                .Count

         ' Filters only by AisleID, so mappings are counted whatever store owns the aisle.
         Case QUERY_ITEMS_IN_AISLE_THISSTORE ' Return count of items mapped to this aisle
            Dim dsetItemsThisAisle = From ItemAisleMapping In editItemAisleMappings _
                                 Where ItemAisleMapping.Field(Of Integer)("AisleID") = ThisID

            Return dsetItemsThisAisle.Select(Function(ItemAisleMapping) New With {Key .ThisItemID = ItemAisleMapping.Field(Of Integer)("ItemID")}) _
                                      .Count

         ' Unlike the previous case, only mappings whose ItemID also exists in editMasterListItems
         ' are counted.
         Case 6 ' Return count of master list items mapped to this aisle
            Dim itemListAisle = From MasterListItem In editMasterListItems
                                Join ItemAisleMapping In editItemAisleMappings
                                On MasterListItem.Field(Of Integer)("ItemID") Equals ItemAisleMapping.Field(Of Integer)("ItemID")
                                Where ItemAisleMapping.Field(Of Integer)("AisleID") = ThisID

            Return itemListAisle.Select(Function(e) New With {Key .ThisItemID = e.MasterListItem.Field(Of Integer)("ItemID")}) _
                                      .Count

         Case QUERY_ITEMS_IN_CATEGORY_ALLSTORES  ' Return count of items in a category in the master list
            Dim dsetItemsThisAisle = From MasterListItem In editMasterListItems
                                     Where MasterListItem.Field(Of Integer)("CategoryID") = ThisID

            Return dsetItemsThisAisle.Select(Function(MasterListItem) New With {Key .ThisItemID = MasterListItem.Field(Of Integer)("ItemID")}) _
                                      .Count

      End Select
   End Function

   ''' <summary>
   ''' Layout runs first so the Items tab is sized before it is selected and focused.
   ''' </summary>
   Private Sub EditStoreForm_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
      ArrangeFormControls()
      butCancel.Text = BUTTON_CANCEL
      TabControlEditStore.SelectedIndex = enumEditStoreTabs.Items
      SetControlFocus()
   End Sub

   Private Sub EditStoreForm_Resize(sender As Object, e As System.EventArgs) Handles MyBase.Resize
      ArrangeFormControls()
   End Sub

   Private Sub ArrangeFormControls()
      ' Horizontal margin between the form width and the tab control width.
      Dim intDifTabWidthFormWidth As Integer = 150 ' set this based on design layout of ctrls on Edit Store Tab
      butSave.Left = butOK.Left
      butCancel.Left = butOK.Left

      TabControlEditStore.Width = Me.Width - intDifTabWidthFormWidth

      ' NEED MIN WIDTH OF GROUP BOXES SO NOT TOO TIGHT WHEN FORM IS DEFAULT SIZE ON SLM4X
      ' BUT WANT TO GROW TABCONTROL WIDTH WHEN MAXIMIZE
      '***** CONTROL MASTER LIST TO ROUGHLY 57% OF FORM WIDTH

      Const intMaxMasterListGBoxOffset As Integer = 595
      ' The two branches meet at 1200: 1050 * 0.57692 rounds to 606, and 1201 - 595 is also 606.
      ' Smaller forms scale, e.g. 1000 gives 850 * 0.57692 ≈ 490.
      If Me.Width <= 1200 Then
         GroupBoxMasterList.Width = TabControlEditStore.Width * 0.57692
      Else
         GroupBoxMasterList.Width = Me.Width - intMaxMasterListGBoxOffset
      End If

      With lstMasterList
         ' The three columns take 43% + 25.64% + 25.64%, about 94% of the list width. The column
         ' count is checked first because indexing Columns(2) fails while fewer than three exist.
         .Width = GroupBoxMasterList.Width - 30
         ' Bug fix SLM211. Must check number of columns in list view exists before using
         If .Columns.Count >= 3 Then
            .Columns(0).Width = .Width * 0.43
            .Columns(1).Width = .Width * 0.2564
            .Columns(2).Width = .Width * 0.2564
         End If
      End With

      ' Item details sits 17 pixels right of the master list and takes the remaining tab width
      ' less 55.
      GroupBoxItemDetails.Left = GroupBoxMasterList.Left + GroupBoxMasterList.Width + 17
      GroupBoxItemDetails.Width = TabControlEditStore.Width - GroupBoxMasterList.Width - 55

      txtItem.Width = GroupBoxItemDetails.Width - 91
      comboAisle.Width = txtItem.Width
      comboCategory.Width = txtItem.Width

      ' Buttons are spaced 77 pixels apart on wider forms and 69 at 840 or below.
      If Me.Width > 840 Then
         butItemAdd.Left = butItemUpdate.Left - 77
         butItemClear.Left = butItemAdd.Left - 77
      Else
         butItemAdd.Left = butItemUpdate.Left - 69
         butItemClear.Left = butItemAdd.Left - 69
      End If

      '*****GROW CATEGORIES PANEL (RIGHT CTRLS FOR ALTERNATE LABEL NAMES OF "SELECT ICON" ON SMALLER WIDTHS)
      If Me.Width >= 880 Then
         ' This value reaches GroupBoxCategoryDetails at the next assignment.
         ' GroupBoxCategoriesThisStore is then resized from the tab width, so the label tiers
         ' below depend only on the details width.
         GroupBoxCategoriesThisStore.Width = 394
      Else
         GroupBoxCategoriesThisStore.Width = Me.Width - 486
      End If

      GroupBoxCategoryDetails.Width = GroupBoxCategoriesThisStore.Width


      GroupBoxCategoriesThisStore.Width = TabControlEditStore.Width - 342
      ' Example: a form 850 wide gives 850 - 486 = 364, the second tier, with the select button
      ' 364 - 278 = 86 wide.
      If GroupBoxCategoryDetails.Width >= 388 Then
         butCategorySelectImage.Text = LABEL_CATEGORIES_SELECT_ICON1
         butCategoryRemoveImage.Text = LABEL_CATEGORIES_REMOVE_ICON1
         butCategorySelectImage.Width = 110
      ElseIf GroupBoxCategoryDetails.Width >= 360 Then
         butCategorySelectImage.Text = LABEL_CATEGORIES_SELECT_ICON1
         butCategoryRemoveImage.Text = LABEL_CATEGORIES_REMOVE_ICON1
         butCategorySelectImage.Width = GroupBoxCategoryDetails.Width - 278
      ElseIf GroupBoxCategoryDetails.Width >= 336 Then
         butCategorySelectImage.Text = LABEL_CATEGORIES_SELECT_ICON2
         butCategoryRemoveImage.Text = LABEL_CATEGORIES_REMOVE_ICON2
         butCategorySelectImage.Width = GroupBoxCategoryDetails.Width - 278
      Else
         butCategorySelectImage.Text = LABEL_CATEGORIES_SELECT_ICON3
         butCategoryRemoveImage.Text = LABEL_CATEGORIES_REMOVE_ICON3
         butCategorySelectImage.Width = 40
      End If
      butCategoryRemoveImage.Width = butCategorySelectImage.Width

      ' Below 536 the group shrinks with the form, e.g. height 500 gives 163; otherwise it stays
      ' at 199.
      If Me.Height < 536 Then
         GroupBoxCategoriesThisStore.Height = Me.Height - 337
      Else
         GroupBoxCategoriesThisStore.Height = 199
      End If
      ' Keeps the group's bottom edge aligned with the bottom of GroupBoxCategories as its height
      ' changes.
      GroupBoxCategoriesThisStore.Top = GroupBoxCategories.Top + GroupBoxCategories.Height - GroupBoxCategoriesThisStore.Height

   End Sub

End Class
