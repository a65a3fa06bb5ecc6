Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports System.Management

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region "Quick Filter"

    Private Sub txtQuickFind_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles txtQuickFind.KeyDown

        ' Arrow keys browse matches only while something is typed. Each move copies the entry into
        ' the box, cut to MaxLength.
        If Len(txtQuickFind.Text) > 0 Then
            Select Case e.KeyCode
                Case Keys.Up
                    If lstMasterList.SelectedIndex > 0 Then
                        lstMasterList.SelectedIndex -= 1
                        If Len(lstMasterList.SelectedItem.ToString) > txtQuickFind.MaxLength Then
                            ' Setting Text re-runs the prefix search in TextChanged, so the
                            ' selection ends on the first entry whose start matches the copied
                            ' text.
                            txtQuickFind.Text = Strings.Left(lstMasterList.SelectedItem.ToString, txtQuickFind.MaxLength)
                        Else
                            txtQuickFind.Text = lstMasterList.SelectedItem.ToString
                        End If
                    End If
                Case Keys.Down
                    ' Moving down needs an existing selection and stops at the last entry.
                    If lstMasterList.SelectedIndex > -1 And lstMasterList.SelectedIndex < lstMasterList.Items.Count - 1 Then
                        lstMasterList.SelectedIndex += 1
                        If Len(lstMasterList.SelectedItem.ToString) > txtQuickFind.MaxLength Then
                            txtQuickFind.Text = Strings.Left(lstMasterList.SelectedItem.ToString, txtQuickFind.MaxLength)
                        Else
                            txtQuickFind.Text = lstMasterList.SelectedItem.ToString
                        End If
                    End If
            End Select
        End If

    End Sub

    Private Sub txtQuickFind_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtQuickFind.KeyPress

        Select Case e.KeyChar
            ' In a TextBox, Ctrl+Enter arrives here as a line feed character, not as Return. It
            ' adds the item and then opens the comment dialog.
            Case ChrW(Keys.LineFeed)
                If lstMasterList.SelectedIndex > -1 Then
                    AddSelectedMasterListItemToShoppingList(ADD_MODE_COMMENT)
                    txtQuickFind.Text = ""
                    ' Handled suppresses the key, so no character is inserted.
                    e.Handled = True
                End If
            Case ChrW(Keys.Escape)
                txtQuickFind.Text = ""
                e.Handled = True
            Case ChrW(Keys.Return)
                If lstMasterList.SelectedIndex > -1 Then
                    ' Only Shift on its own matches. Shift combined with another modifier falls
                    ' through to a plain add.
                    If Control.ModifierKeys = Keys.Shift Then
                        AddSelectedMasterListItemToShoppingList(ADD_MODE_COUPON)
                    Else
                        AddSelectedMasterListItemToShoppingList()
                    End If
                    txtQuickFind.Text = ""
                    e.Handled = True
                End If
        End Select

    End Sub

    Private Sub txtQuickFind_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles txtQuickFind.TextChanged
        Dim strTypedSoFar As String
        Dim i As Integer
        Dim j As Integer

        strTypedSoFar = UCase(txtQuickFind.Text)
        If Len(strTypedSoFar) > 0 Then
            pictClearQuickFind.Visible = True
            Try
                ' Any failure looking up the first typed letter is treated as "no entry starts
                ' with this letter".
                j = FirstLetterPositions(Strings.Left(strTypedSoFar, 1))
            Catch ex As Exception
                j = -1
            End Try
            If j = -1 Then      'An initial char has been typed in that cannot have entries starting with it
                Beep()
                ' Clearing the text raises TextChanged with an empty string, which hides the clear
                ' icon and removes the selection.
                txtQuickFind.Text = ""
            Else
                ' The scan relies on entries that share an initial letter sitting together from
                ' index j onward. It stops at the first entry whose initial differs, or at the
                ' last entry.
                For i = j To lstMasterList.Items.Count - 1
                    If UCase(Strings.Left(lstMasterList.Items(i).ToString, Len(strTypedSoFar))) = strTypedSoFar Then
                        lstMasterList.SelectedIndex = i
                        Exit For
                        'Is the first char in current entry in the list different from the first char typed in? 
                        'Or have we come to the end of the list without finding a match, thus should be at the end of the list now?
                    ElseIf UCase(Strings.Left(lstMasterList.Items(i).ToString, 1)) <> Strings.Left(strTypedSoFar, 1) Or i = lstMasterList.Items.Count - 1 Then
                        Beep()
                        ' Dropping the last typed character raises TextChanged again, and the
                        ' shorter prefix is searched afresh. For example, if "MIL" matched but
                        ' "MILX" does not, the text falls back to "MIL" and its match is
                        ' reselected. Left on the box's own text keeps the user's letter case.
                        txtQuickFind.Text = Strings.Left(txtQuickFind.Text, Len(strTypedSoFar) - 1)
                        ' Assigning Text moves the caret to the start. A SelectionStart past the
                        ' text length puts it back at the end so typing can continue.
                        txtQuickFind.SelectionStart = txtQuickFind.MaxLength + 1
                        Exit For
                    End If
                Next i
            End If
        Else
            pictClearQuickFind.Visible = False
            lstMasterList.SelectedIndex = -1
        End If

    End Sub

    Private Sub pictClearQuickFind_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pictClearQuickFind.Click
        txtQuickFind.Text = ""
        lstMasterList.SelectedIndex = -1
    End Sub

    Private Sub pictClearQuickFind_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles pictClearQuickFind.MouseEnter
        pictClearQuickFind.Image = My.Resources.ico_x_over
    End Sub

    Private Sub pictClearQuickFind_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles pictClearQuickFind.MouseLeave
        pictClearQuickFind.Image = My.Resources.ico_x
    End Sub

#End Region

#Region "Item Quantity/Comment"

    Private Sub butNumX_Click(ByVal sender As Object, ByVal e As EventArgs) Handles butNum0.Click, butNum1.Click, _
    butNum2.Click, butNum3.Click, butNum4.Click, butNum5.Click, butNum6.Click, butNum7.Click, butNum8.Click, butNum9.Click, _
    butNumPoint.Click
        Dim strChar As String = sender.Text
        ' Each digit button's caption is the character appended to the quantity.
        If strChar = "." Then
            'Make sure the requested char is not already present
            If InStr(lblQuickComment.Text, ".") > 0 Then
                Beep()
                Exit Sub
            End If
        ElseIf strChar = "0" Then
            'Make sure this isn't the first char as that would look strange
            If Len(lblQuickComment.Text) = 0 Then
                Beep()
                Exit Sub
            End If
        End If
        'Make sure we're not already at 5 digits as there are limits to what can be displayed on the screen
        If Len(lblQuickComment.Text) < MAX_QUICK_COMMENT_LENGTH Then
            lblQuickComment.Text &= strChar
            pictClearQuickComment.Visible = True
            ' The up-arrow cursor shows that a quantity is waiting. ClearQuickComment restores the
            ' default cursor.
            lstMasterList.Cursor = Cursors.UpArrow
            lstShoppingList.Cursor = Cursors.UpArrow
        Else
            Beep()
        End If
    End Sub

    Private Sub pictClearQuickComment_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pictClearQuickComment.Click
        ClearQuickComment()
    End Sub

    Private Sub ClearQuickComment()
        lblQuickComment.Text = ""
        pictClearQuickComment.Visible = False
        lstMasterList.Focus()
        lstMasterList.Cursor = Cursors.Default
        lstShoppingList.Cursor = Cursors.Default
    End Sub

    Private Sub pictClearQuickComment_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles pictClearQuickComment.MouseEnter
        pictClearQuickComment.Image = My.Resources.ico_x_over
    End Sub

    Private Sub pictClearQuickComment_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles pictClearQuickComment.MouseLeave
        pictClearQuickComment.Image = My.Resources.ico_x
    End Sub

#End Region

#Region "Categories"

    Private Sub butCategory_Click(ByVal sender As Object, ByVal e As EventArgs) Handles butCategory01.Click, butCategory02.Click, _
        butCategory03.Click, butCategory04.Click, butCategory05.Click, butCategory06.Click, butCategory07.Click, _
        butCategory08.Click, butCategory09.Click, butCategory10.Click, butCategory11.Click, butCategory12.Click, _
        butCategory13.Click, butCategory14.Click, butCategory15.Click, butCategory16.Click
        ' Clicking the already selected category does nothing, so the list is not reloaded.
        If sender IsNot LastCatButton Then
            sender.BackColor = CATEGORY_BUTTON_COLOR_SELECTED
            If LastCatButton IsNot Nothing Then
                LastCatButton.BackColor = CATEGORY_BUTTON_COLOR_NOT_SELECTED
            End If
            'Also, set the appearance of the ShowAllCategories button back to its not selected state
            butCategoriesAll.BackColor = CATEGORY_BUTTON_COLOR_NOT_SELECTED
            'Set the last clicked cat button variable to the current button
            LastCatButton = sender
            ' Look up the dictionary mapping of category buttons/category IDs
            ' with the number in the name of the category button clicked, from which can return the CategoryID
            PopulateMasterList(dictButtonCategoryMapping(Mid(sender.Name, 12, 2)))
            'Set the little triangle to replicate Amazon.com's approach to displaying the category sub menus
            pictTriangle.Top = panelCategories.Top + sender.Top + 1
            ' The triangle sits just left of the category panel, beside the clicked button.
            pictTriangle.Left = panelCategories.Left - pictTriangle.Width + 2
            pictTriangle.Visible = True
        End If
    End Sub

    Private Sub butShowAllCategories_Click(ByVal sender As Object, ByVal e As EventArgs) Handles butCategoriesAll.Click
        ' Repeated clicks on "all" are ignored once it is the selected button.
        If butCategoriesAll IsNot LastCatButton Then
            ShowAllCategories(butCategoriesAll)
            PopulateMasterList(0)
        End If
    End Sub

    Private Sub ShowAllCategories(ByRef ThisSender As Object)
        butCategoriesAll.BackColor = CATEGORY_BUTTON_COLOR_SELECTED
        If LastCatButton IsNot Nothing Then
            If ThisSender IsNot LastCatButton Then
                LastCatButton.BackColor = CATEGORY_BUTTON_COLOR_NOT_SELECTED
            End If
        End If
        LastCatButton = ThisSender
    End Sub

#End Region

#Region "Shopping List Output Stuff"

    Private Sub butPrintList_Click(ByVal sender As Object, ByVal e As EventArgs) Handles butPrint.Click, butDone.Click, _
        DeliverCurrentListMenuItem.Click

        Dim strAddExtraItems As String      'Indicates whether before we print the current list, we should ask the user if they'd like to add some "last minute" items to the list

        strAddExtraItems = My.Settings.Add_Extra_Items
        ' Any setting value other than "Yes" or "Always Ask" skips extra items. Delivery below
        ' happens either way.
        Select Case strAddExtraItems
            Case "Yes"
                GoGetExtraItems()
            Case "Always Ask"
                If UserAnsweredQuestionYes(DIALOG_ADD_EXTRA_ITEMS, "Shopping List Manager") Then
                    GoGetExtraItems()
                End If
        End Select
        GoDeliverList()

    End Sub

    Private Sub GoGetExtraItems()

        Dim strExtraItems As String
        Dim strSearchItemID As String
        Dim rowNew As DataRow
        Dim rowNew2 As DataRow
        Dim booUpdateMasterList As Boolean
        Dim booSaveChanges As Boolean = False
        Dim dtMLItemsTemp As DataTable
        Dim dtItemAisleMapTemp As DataTable
        Dim NewItemID As Integer
        Dim exSave As Exception = Nothing

        If ExtraItemsForm.ShowDialog <> Windows.Forms.DialogResult.Cancel Then

            SetMouseCursor(Me, enumMouseCursor.Hourglass)

            'Retrieve current content of the database prior to potential updates, just in case an error occurs that forces a rethink.
            dtMLItemsTemp = MasterListItems.Copy
            dtItemAisleMapTemp = ItemAisleMappings.Copy

            'First, grab the data from the additional items form now.
            strExtraItems = ExtraItemsForm.txtExtraItems.Text.Replace(vbCr, "")     'Get rid of the carriage returns as they skew delimiting/parsing
            booUpdateMasterList = ExtraItemsForm.chkAddToStore.Checked

            'Get rid of the extra items form from memory as there could be many extra items on it!
            ExtraItemsForm.Dispose()
            'Read over the extra items, take each line and add this to the shopping list
            Try
                Dim items = strExtraItems.Split(ChrW(10))
                'Make sure there's actual data
                If items.Count > 0 Then

                    'Check whether our target DataTable already has any columns defined
                    If ExtraItems.Columns.Count = 0 Then
                        ExtraItems.Columns.Add("Item", Type.GetType("System.String"))      '(0)
                        ExtraItems.Columns.Add("Aisle", Type.GetType("System.String"))     '(1)
                        ExtraItems.Columns.Add("Sequence", Type.GetType("System.Int32"))   '(2)
                    End If

                    For Each ThisLine As String In items
                        Dim ThisItem = Trim(ThisLine)
                        If ThisItem <> "" Then
                            rowNew = ExtraItems.NewRow()

                            rowNew("Item") = ThisItem

                            Dim linqAisleData = From ItemAisleMapping In ItemAisleMappings _
                                                Join MasterListItem In MasterListItems _
                                                    On ItemAisleMapping.Field(Of Integer)("ItemID") Equals MasterListItem.Field(Of Integer)("ItemID") _
                                                Join DefinedAisles In DefinedAisles _
                                                    On ItemAisleMapping.Field(Of Integer)("AisleID") Equals DefinedAisles.Field(Of Integer)("AisleID") _
                                                Where MasterListItem.Field(Of String)("ItemName") = ThisItem _
                                                    And ItemAisleMapping.Field(Of Integer)("StoreID") = gintCurrentStoreID _
                                                Select ThisAisleName = DefinedAisles.Field(Of String)("AisleName"), _
                                                       ThisAisleSeq = DefinedAisles.Field(Of Integer)("Sequence")

                            ' Only exactly one matching aisle row gives a real aisle. No match, or
                            ' several matches, give "?Unknown".
                            If linqAisleData.Count = 1 Then
                                rowNew("Aisle") = linqAisleData(0).ThisAisleName
                                rowNew("Sequence") = linqAisleData(0).ThisAisleSeq
                            Else
                                rowNew("Aisle") = "?Unknown"
                                ' Integer.MaxValue makes unknown-aisle items sort after every
                                ' defined aisle.
                                rowNew("Sequence") = Integer.MaxValue
                                If booUpdateMasterList Then
                                    strSearchItemID = TableLookUp(MasterListItems, "ItemName", ThisItem, "ItemID")
                                    ' An empty result means the name is not in the master list
                                    ' yet. The next ID is the highest ID plus one, so a highest
                                    ' ItemID of 57 gives 58.
                                    If strSearchItemID = "" Then
                                        'Get the last used item ID from the master list - this will create a new unique item ID for the extra item just entered
                                        NewItemID = GetHighColVal(MasterListItems, "ItemID") + 1
                                        'Update the master item list
                                        rowNew2 = MasterListItems.NewRow
                                        rowNew2("ItemName") = ThisItem
                                        rowNew2("ItemID") = NewItemID
                                        rowNew2("CategoryID") = 0
                                        MasterListItems.Rows.Add(rowNew2)
                                    Else
                                        NewItemID = CInt(strSearchItemID)
                                    End If
                                    'Update the item aisle mapping to indicate in what aisle this new item resides
                                    'Now update the ItemAisleMapping table with the ID of this new item as appropriate
                                    rowNew2 = ItemAisleMappings.NewRow
                                    rowNew2("ItemID") = NewItemID
                                    rowNew2("StoreID") = gintCurrentStoreID
                                    ' The item is placed in the current store's unknown aisle
                                    ' until a real aisle is assigned.
                                    rowNew2("AisleID") = GetStoreUnknownAisleID()
                                    ItemAisleMappings.Rows.Add(rowNew2)             'saving the changed dataset occurs below
                                    'Update my flag so that we will save the new version of the MasterListItem file
                                    'and the updated ItemAisleMapping
                                    booSaveChanges = True
                                End If
                            End If
                            ExtraItems.Rows.Add(rowNew)
                        End If
                    Next
                    ' The store date, backup and save run only when at least one new mapping was
                    ' added.
                    If booSaveChanges Then
                        UpdateCurrentStoreLastModifiedDate()
                        'Check that a backup of the current data file is successful before proceeding any further.
                        If AbortAfterUnsuccessfulDataFileBackup(Me) Then
                            'A problem occurred trying to backup the data file, revert to last known state of data from within the program only (cannot be sure of the disk).
                            ' The rows go back into the data set's own tables, which a later save writes.
                            MasterListItems.Clear()
                            MasterListItems.Merge(dtMLItemsTemp)
                            ItemAisleMappings.Clear()
                            ItemAisleMappings.Merge(dtItemAisleMapTemp)
                        Else
                            ' A failed save is only reported. The added rows stay in memory.
                            If Not SaveDataFileSuccessful(dSet, exSave) Then
                                SetMouseCursor(Me, enumMouseCursor.Arrow)
                                ShowUnexpectedError("Whoops, a problem occurred trying to save changes to disk.", exSave)
                            End If
                        End If

                        ' The display is refreshed so that newly added master items appear.
                        PopulateWindowDisplay()
                    End If
                End If
            Catch ex As Exception
                ShowUnexpectedError(DIALOG_CANT_ADD_EXTRA_ITEMS, ex)
            End Try
            SetMouseCursor(Me, enumMouseCursor.Arrow)
        End If

    End Sub

    Private Sub GoDeliverList()

        Dim i As Integer            'Generic row index
        Dim rowNew As DataRow
        Dim ItemAisle() As DataRow
        Dim rowAisle As DataRow
        Dim intAisleID As Integer
        Dim row As Object

        ' With an empty shopping list nothing is delivered, and any queued extra items wait for
        ' the next delivery.
        If lstShoppingList.Items.Count > 0 Then
            SetMouseCursor(Me, enumMouseCursor.Hourglass)
            Try
                'Check whether our target DataTable already has any columns defined
                If ListToPrint.Columns.Count = 0 Then
                    ListToPrint.Columns.Add("Item", Type.GetType("System.String"))      '(0)
                    ListToPrint.Columns.Add("Aisle", Type.GetType("System.String"))     '(1)
                    ListToPrint.Columns.Add("Sequence", Type.GetType("System.Int32"))   '(2)
                End If

                'Read over the shopping list, take each line and add this to the list to print
                For i = 0 To lstShoppingList.Items.Count - 1
                    rowNew = ListToPrint.NewRow()
                    If lstShoppingList.Items(i).ItemComment <> "" Then
                        ' A comment is appended in brackets, for example "Milk [2 kg, COUPON]".
                        rowNew("Item") = lstShoppingList.Items(i).ItemName & " [" & lstShoppingList.Items(i).ItemComment & "]"
                    Else
                        rowNew("Item") = lstShoppingList.Items(i).ItemName
                    End If
                    ' Now load the aisle name/sequence into the row which can then be used to form the list BY AISLE
                    ItemAisle = ItemAisleMappings.Select("ItemID=" & lstShoppingList.Items(i).ItemID & " AND StoreID=" & gintCurrentStoreID)
                    'Will return the aisle ID for that item
                    'Make sure the item/aisle mapping is populated
                    If ItemAisle.Count > 0 Then
                        intAisleID = ItemAisle(0).Item("AisleID")
                        ' Rows.Find needs a primary key on DefinedAisles, since it looks the row
                        ' up by AisleID.
                        rowAisle = DefinedAisles.Rows.Find(intAisleID)
                        If rowAisle Is Nothing Then
                            'This is an item for which an aisle has yet to be defined for it, hence these items go last on the printed list
                            rowNew("Aisle") = "?Unknown"
                            rowNew("Sequence") = Integer.MaxValue
                        Else
                            'Aisle ID currently mapped to this item maps to an actual entry in the defined aisles table
                            rowNew("Aisle") = rowAisle("AisleName")
                            rowNew("Sequence") = rowAisle("Sequence")
                        End If
                    Else
                        rowNew("Aisle") = "?Unknown"
                        rowNew("Sequence") = Integer.MaxValue
                    End If
                    ListToPrint.Rows.Add(rowNew)
                Next
                If ExtraItems.Rows.Count > 0 Then
                    For Each row In ExtraItems.Rows
                        ' ImportRow copies each row, because a DataRow can belong to only one
                        ' table. Extra items therefore follow the shopping-list rows.
                        ListToPrint.ImportRow(row)
                    Next
                    ' Cleared so the same extra items are not delivered again.
                    ExtraItems.Clear()
                End If
                SetMouseCursor(Me, enumMouseCursor.Arrow)
                PrintForm.ShowDialog()
                ' The flag is read before the form is disposed.
                If PrintForm.booShoppingListDelivered Then
                    'Yes, this line is redundant if the current shopping list has been printed, but this way I don't need to go looking at 
                    'the HTML script again to see where I need to look at the MessageBox to indicate whether or not the current shopping list
                    'has been completed.
                    booShoppingListChanged = False
                End If
                PrintForm.Dispose()
                ' Rows are cleared but the columns are kept for the next delivery.
                ListToPrint.Clear()
            Catch ex As Exception
                SetMouseCursor(Me, enumMouseCursor.Arrow)
                ShowUnexpectedError("Whoops, a problem occurred trying to prepare the shopping list for use (" & ex.Message & ").")
            End Try
        End If
    End Sub
#End Region

#Region "Building the Shopping List"

    Private Sub AddSelectedMasterListItemToShoppingList(Optional ByVal AddMode As Integer = ADD_MODE_REGULAR)

        Dim strItemName As String
        Dim intItemID As Integer        'ItemID of the item to add to the shopping list
        Dim strItemComment As String    'Additional comment tagged to item on shopping list
        Dim strEntry As ShoppingListItem        'Item we will add to the Shopping list

        ' Nothing is added while timerFlash is enabled. Any pending quantity is then discarded
        ' with a beep.
        If lstMasterList.SelectedIndex > -1 And Not timerFlash.Enabled Then
            'Name of item to add to the shopping list (comes from a data field within the list box's selected item)
            strItemName = lstMasterList.SelectedItem.ItemName
            'Item ID is stored as ItemName is displayed
            intItemID = lstMasterList.SelectedItem.ItemID
            'Build the comment tagged to this item when added to the current shopping list
            strItemComment = ""
            'Is there any comment to be tagged to this item? 
            If Len(lblQuickComment.Text) > 0 Then
                'Yes, then there could be a unit comment too?
                If comboUnit.Text <> "" Then
                    ' Choosing STR_UNITS adds only the number, for example "3" rather than "3"
                    ' followed by the unit text.
                    If comboUnit.Text = STR_UNITS Then
                        strItemComment = lblQuickComment.Text
                    Else
                        strItemComment = lblQuickComment.Text & " " & comboUnit.Text
                    End If
                Else
                    strItemComment = lblQuickComment.Text
                End If
                'And is this a coupon item too?
                If AddMode = ADD_MODE_COUPON Then
                    ' For example, quantity "2", unit "kg" and Shift give "2 kg, COUPON".
                    strItemComment &= ", COUPON"
                End If
                ' A typed quantity applies to one added item only.
                ClearQuickComment()
            ElseIf AddMode = ADD_MODE_COUPON Then
                strItemComment = STR_COUPON
            End If
            strEntry = New ShoppingListItem(strItemName, intItemID, strItemComment)
            'Not necessarily convinced that the calling of ClearSelected() is making much of a difference?
            lstShoppingList.ClearSelected()
            lstShoppingList.Items.Add(strEntry)
            'Select the item just added
            lstShoppingList.SetSelected(lstShoppingList.Items.IndexOf(strEntry), True)
            booShoppingListChanged = True
            UpdateStatusBarListItems()              '<- make sure that the number of items in the shopping list is accurate - indicate in status message.
            If AddMode = ADD_MODE_COMMENT Then
                ShowCommentDialog()
            End If
            ' Deselecting stops the next click or Enter from adding the same item again.
            lstMasterList.SelectedIndex = -1
        Else
            If Len(lblQuickComment.Text) > 0 Then
                ClearQuickComment()
                Beep()
            End If
        End If

    End Sub

    Private Sub lstMasterList_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lstMasterList.Click
        Dim AddMode As Integer      'Indicates to calling procedure whether we're just adding the current item in the master list to the shopping list or tagging specific criteria to it

        AddMode = ADD_MODE_REGULAR
        ' Shift takes precedence when both Shift and Ctrl are held.
        If My.Computer.Keyboard.ShiftKeyDown Then
            AddMode = ADD_MODE_COUPON
        ElseIf My.Computer.Keyboard.CtrlKeyDown Then
            AddMode = ADD_MODE_COMMENT
        End If
        AddSelectedMasterListItemToShoppingList(AddMode)
        txtQuickFind.Text = ""
    End Sub

    Private Sub lstMasterList_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles lstMasterList.DoubleClick
        ' The Click that came before has already added the item and left it selected in the
        ' shopping list, so this opens the comment for that entry.
        If lstShoppingList.SelectedItems.Count >= 1 Then
            ShowCommentDialog()
        End If
    End Sub

    Private Sub lstMasterList_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstMasterList.MouseDown
        Dim intIndex As Integer

        ' A right-click selects the row under the pointer so the context menu acts on it. A click
        ' on empty space removes the selection, which disables that menu.
        intIndex = sender.IndexFromPoint(e.X, e.Y)
        If intIndex > -1 Then
            If e.Button = Windows.Forms.MouseButtons.Right Then
                sender.SelectedIndex = intIndex
            End If
        Else
            sender.SelectedIndex = -1
        End If
    End Sub

    Private Sub lstMasterList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstMasterList.SelectedIndexChanged
        If lstMasterList.SelectedIndex = -1 Then
            ContextMenuMasterList.Enabled = False
        Else
            ContextMenuMasterList.Enabled = True
        End If
    End Sub

    Private Sub lstMasterList_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles lstMasterList.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                AddSelectedMasterListItemToShoppingList()
            Case Keys.Escape
                lstMasterList.SelectedIndex = -1
        End Select
    End Sub

#End Region

End Class
