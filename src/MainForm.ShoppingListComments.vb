' Drives the shopping list on the main form: Ctrl+wheel font zoom for both lists, right-click
' selection, a quick comment applied by clicking a row, removing and clearing items, and a dialog
' that edits the comment of one or several selected items. Items are never changed in place; each
' edit builds a new ShoppingListItem and puts it into the list, and booShoppingListChanged records
' that the list has edits. Batch changes set booSkipSelectedItemUpdateCode and wrap the work in
' BeginUpdate/EndUpdate, so SelectedIndexChanged does not run EnableOrDisableShoppingListFunctions
' for every item. Several of these batch paths call it once afterwards. timerFlash blinks one
' master list row by toggling its selection over seven ticks.
Imports SLM5.PublicModule

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region "SHOPPING LIST - COMMENTS (PART 1)"
    ''' <summary>
    ''' Both lists share this handler and zoom together, but the size is always read from the master
    ''' list. With Ctrl held, the new size is the current size plus Delta times the scroll-line
    ''' setting divided by 360, rounded to Integer. For example, Delta 120 and 3 lines give
    ''' 120*3/360 = 1, so 10 pt becomes 11 pt. Sizes outside 6 to 24 are ignored, so neither list
    ''' changes and nothing is saved.
    ''' </summary>
    Private Sub lstMasterList_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstMasterList.MouseWheel, lstShoppingList.MouseWheel
        Dim intPrevFontSize As Single = lstMasterList.Font.Size
        If My.Computer.Keyboard.CtrlKeyDown Then
            Dim intNewFontSize As Integer = lstMasterList.Font.Size + (e.Delta * SystemInformation.MouseWheelScrollLines / 360)
            If intNewFontSize >= 6 And intNewFontSize <= 24 Then
                SetControlFontSize(lstMasterList, intNewFontSize)
                SetControlFontSize(lstShoppingList, intNewFontSize)
                My.Settings.Main_Window_Lists_FontSize = intNewFontSize
                My.Settings.Save()
                lstMasterList.Height = lstShoppingList.Height
                ' A factor of -1 scales the current column width by the size ratio, so a width of
                ' 100 going from 10 to 11 pt becomes 110. Any other factor makes the width the
                ' font size times that factor.
                If intMasterListColumnWidthFactor = -1 Then
                    lstMasterList.ColumnWidth = lstMasterList.ColumnWidth * (intNewFontSize / intPrevFontSize)
                Else
                    lstMasterList.ColumnWidth = intNewFontSize * intMasterListColumnWidthFactor
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' A pending quick comment (non-empty lblQuickComment) is applied to the row that was clicked
    ''' and is now selected.
    ''' </summary>
    Private Sub lstShoppingList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstShoppingList.Click
        If Len(lblQuickComment.Text) > 0 Then
            AddCommentToShoppingListItem()
        End If
    End Sub

    ''' <summary>
    ''' A right-click inside an existing multi-selection keeps it, so context menu commands act on
    ''' all selected rows. A right-click elsewhere makes the clicked row the only selection. Below
    ''' the last row IndexFromPoint gives -1, which clears the selection.
    ''' </summary>
    Private Sub lstShoppingList_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lstShoppingList.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            Dim i As Integer = sender.IndexFromPoint(e.X, e.Y)
            If lstShoppingList.SelectedItems.Count >= 1 Then
                If Not lstShoppingList.SelectedIndices.Contains(i) Then
                    lstShoppingList.ClearSelected()
                    lstShoppingList.SelectedIndex = i
                End If
            Else
                lstShoppingList.SelectedIndex = i
            End If
        End If
    End Sub

    Private Sub lstShoppingList_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstShoppingList.DoubleClick
        If lstShoppingList.SelectedItems.Count >= 1 Then
            ShowCommentDialog()
        End If
    End Sub

    ''' <summary>
    ''' Builds the text from lblQuickComment and adds the unit unless comboUnit is empty or shows
    ''' STR_UNITS. The text is appended to any existing comment with ", ", so existing "2 lb" plus
    ''' "3" and "cans" gives "2 lb, 3 cans". Only SelectedIndex, the first selected row, is changed,
    ''' and it stays at the same position. With nothing selected it beeps and throws away the
    ''' pending quick comment.
    ''' </summary>
    Private Sub AddCommentToShoppingListItem()
        Dim strNewComment As String
        Dim strComment As String
        Dim intItemID As Integer
        Dim strExistingComment As String
        Dim strItemComment As String
        Dim objItem As ShoppingListItem
        Dim i As Integer = lstShoppingList.SelectedIndex
        If i > -1 Then
            If comboUnit.Text <> "" Then
                If comboUnit.Text = STR_UNITS Then
                    strNewComment = lblQuickComment.Text
                Else
                    strNewComment = lblQuickComment.Text & " " & comboUnit.Text
                End If
            Else
                strNewComment = lblQuickComment.Text
            End If
            ' Clearing here means the next click on the list does not apply the same quick comment
            ' a second time.
            ClearQuickComment()
            strComment = lstShoppingList.SelectedItem.ItemName
            intItemID = lstShoppingList.SelectedItem.ItemID
            strExistingComment = lstShoppingList.SelectedItem.ItemComment
            If strExistingComment <> "" Then
                strItemComment = strExistingComment & ", " & strNewComment
            Else
                strItemComment = strNewComment
            End If
            objItem = New ShoppingListItem(strComment, intItemID, strItemComment)
            ' Putting a new object through Items(i) makes the list box redraw that row with the
            ' new comment.
            lstShoppingList.Items(i) = objItem
            booShoppingListChanged = True
        Else
            Beep()
            If Len(lblQuickComment.Text) > 0 Then
                ClearQuickComment()
            End If
        End If
    End Sub

#End Region

    ''' <summary>
    ''' The Static counter keeps its value between ticks. Ticks 0, 2 and 4 clear the selection, and
    ''' ticks 1, 3 and 5 select intFlashIndex. Tick 6 clears it, sets the counter to -1 and stops
    ''' the timer, so the increment below brings the counter back to 0 for the next run.
    ''' </summary>
    Private Sub timerFlash_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timerFlash.Tick
        Static intFlashStep As Integer
        Select Case intFlashStep
            Case 0, 2, 4
                lstMasterList.SelectedIndex = -1
            Case 1, 3, 5
                lstMasterList.SelectedIndex = intFlashIndex
            Case 6
                lstMasterList.SelectedIndex = -1
                intFlashStep = -1
                timerFlash.Enabled = False
        End Select
        intFlashStep = intFlashStep + 1
    End Sub

    Private Sub lstShoppingList_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles lstShoppingList.SelectedIndexChanged
        'This is here so that this event can be turned off when not needed, i.e. when lots of items are being added as a batch to the shopping list,
        'which is much quicker if done as shapshot, i.e. BeginUpdate()
        If Not booSkipSelectedItemUpdateCode Then EnableOrDisableShoppingListFunctions()
    End Sub

#Region "REMOVE/CLEAR/SORT SHOPPING LIST"

    Private Sub butRemoveItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butRemoveItem.Click
        DoRemoveItem()
    End Sub

    ''' <summary>
    ''' With one item selected, it removes that item and keeps a selection at the same position. For
    ''' example, removing index 4 of 5 leaves 4 items, so c &gt; i fails and index 3, the new last
    ''' item, is selected. Removing the only item selects nothing. With several items selected, it
    ''' asks for confirmation first when warnings are on.
    ''' </summary>
    Private Sub DoRemoveItem()
        Dim intSelectedCount As Integer = lstShoppingList.SelectedItems.Count
        If intSelectedCount <> 0 Then
            If intSelectedCount = 1 Then
                Dim i As Integer = lstShoppingList.SelectedIndex
                If i > -1 Then
                    lstShoppingList.Items.RemoveAt(i)
                    booShoppingListChanged = True
                    Dim c As Integer = lstShoppingList.Items.Count
                    If c > i Then
                        lstShoppingList.SelectedIndex = i
                    ElseIf c > 1 Then
                        lstShoppingList.SelectedIndex = lstShoppingList.Items.Count - 1
                    ElseIf c = 1 Then
                        lstShoppingList.SelectedIndex = 0
                    End If
                    UpdateStatusBarListItems()
                End If
            Else
                Dim booRemove As Boolean
                If gbooShowWarningMessages Then
                    booRemove = UserAnsweredAlertYes(DIALOG_CONFIRM_REMOVE_ITEMS, DIALOG_CONFIRM_REMOVE_ITEMS_TITLE)
                End If
                ' When warnings are off, booRemove stays False, but Not gbooShowWarningMessages
                ' still lets the removal go ahead.
                If Not gbooShowWarningMessages Or (gbooShowWarningMessages And booRemove) Then
                    booSkipSelectedItemUpdateCode = True
                    lstShoppingList.BeginUpdate()
                    ' The selected positions are read first, because removing an item can clear the
                    ' selection; removing from the last one keeps the others' positions valid.
                    For Each i As Integer In lstShoppingList.SelectedIndices.Cast(Of Integer)().OrderByDescending(Function(n) n).ToList()
                        lstShoppingList.Items.RemoveAt(i)
                        booShoppingListChanged = True
                    Next
                    booSkipSelectedItemUpdateCode = False
                    lstShoppingList.EndUpdate()
                End If
            End If
            ' This is the single refresh after the batch, while the skip flag is already cleared.
            EnableOrDisableShoppingListFunctions()
            UpdateStatusBarListItems()
            ' A list emptied by removal counts as having no edits, the same as after Clear.
            If lstShoppingList.Items.Count = 0 Then
                booShoppingListChanged = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' The button and the menu item share this handler. An empty list only beeps, and a confirmed
    ''' clear also resets the changed flag.
    ''' </summary>
    Private Sub butClearList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butClearList.Click, ClearCurrentListMenuItem.Click
        If lstShoppingList.Items.Count > 0 Then
            Dim booClear As Boolean
            If gbooShowWarningMessages Then
                booClear = UserAnsweredQuestionYes(DIALOG_CONFIRM_CLEAR_SHOPPING_LIST, DIALOG_CONFIRM_CLEAR_SHOPPING_LIST_TITLE)
            End If
            If Not gbooShowWarningMessages Or (gbooShowWarningMessages And booClear) Then
                lstShoppingList.Items.Clear()
                booShoppingListChanged = False
                EnableOrDisableShoppingListFunctions()
                UpdateStatusBarListItems()
            End If
        Else
            Beep()
        End If
    End Sub

#End Region

#Region "SHOPPING LIST - COMMENTS (PART 2)"

    Private Sub RemoveItemMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextMenuShoppingListRemoveItem.Click
        DoRemoveItem()
    End Sub

    ''' <summary>
    ''' With no selection ShowCommentDialog does nothing, so the button needs no check of its own.
    ''' </summary>
    Private Sub butComment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextMenuShoppingListComment.Click, butComment.Click
        ShowCommentDialog()
    End Sub

    ''' <summary>
    ''' Prepares CommentForm before showing it. For one item, the dialog is filled with its comment,
    ''' shows the item name in the title, and offers removal only if a comment exists. For several
    ''' items, each comment is compared with the first; if all match, that shared comment is shown.
    ''' A Cancel result changes nothing. A No result makes the new comment empty, and a Yes result
    ''' adds STR_COUPON unless the text already contains it.
    ''' </summary>
    Private Sub ShowCommentDialog()
        Dim strComment As String = ""
        Dim strNewComment As String = ""
        Dim strSelectedCommentInitial As String = ""
        ' Kept here, since a hidden form's label reports Visible = False after ShowDialog returns.
        Dim booWarningShown As Boolean = False
        With CommentForm
            .lblWarning.Visible = False
            .butRemove.Text = REMOVE_COMMENT
            .butRemove.Visible = False
            Dim intSelectedCount As Integer = lstShoppingList.SelectedItems.Count
            If intSelectedCount > 0 Then
                Dim i As Integer
                Dim intIndex As Integer
                ' The selected indices are copied first because SelectedIndices changes as items
                ' are removed and re-added below. The items are kept too: the list is sorted, so an
                ' edited item can move past another selected one and shift its index.
                Dim intSelectedIndex(intSelectedCount - 1) As Integer
                Dim objSelectedItems(intSelectedCount - 1) As Object
                For i = 0 To intSelectedCount - 1
                    intSelectedIndex(i) = lstShoppingList.SelectedIndices(i)
                    objSelectedItems(i) = lstShoppingList.SelectedItems(i)
                Next
                If intSelectedCount = 1 Then
                    strComment = lstShoppingList.Items.Item(intSelectedIndex(0)).ItemComment
                    If strComment <> "" Then
                        .butRemove.Visible = True
                    End If
                    .Text = STR_COMMENT_FOR_SINGLE & lstShoppingList.Items.Item(intSelectedIndex(0)).ItemName
                Else
                    .Text = String.Format(STR_COMMENT_FOR_MULTIPLE, intSelectedCount)
                    strSelectedCommentInitial = lstShoppingList.Items.Item(intSelectedIndex(0)).ItemComment
                    ' The loop starts at the second item because the first one's comment is the
                    ' reference value.
                    For i = 1 To intSelectedCount - 1
                        intIndex = intSelectedIndex(i)
                        strComment = lstShoppingList.Items.Item(intIndex).ItemComment
                        If strComment <> "" Then
                            .butRemove.Text = REMOVE_ALL_COMMENTS
                            .butRemove.Visible = True
                        End If
                        ' At the first comment that differs from the first item's, the field is
                        ' left blank and the warning is shown. The loop stops there, since one
                        ' mismatch is enough to decide what the dialog shows.
                        If strComment <> strSelectedCommentInitial Then
                            strComment = ""
                            .lblWarning.Visible = True
                            booWarningShown = True
                            .butRemove.Text = REMOVE_ALL_COMMENTS
                            .butRemove.Visible = True
                            Exit For
                        End If
                    Next
                End If
                .txtComment.Text = strComment
                Dim objResult As DialogResult = .ShowDialog()
                If objResult <> Windows.Forms.DialogResult.Cancel Then
                    strNewComment = Trim(.txtComment.Text)
                    If objResult = Windows.Forms.DialogResult.No Then
                        strNewComment = ""
                    End If
                    If intSelectedCount <> 0 Then
                        If intSelectedCount = 1 Then
                            intIndex = intSelectedIndex(0)
                            If objResult = Windows.Forms.DialogResult.Yes Then
                                ' A Yes result on one item: "2 lb" becomes "2 lb, " followed by
                                ' STR_COUPON, and an empty comment becomes STR_COUPON alone.
                                If InStr(strNewComment, STR_COUPON) = 0 Then
                                    If strNewComment = "" Then
                                        strNewComment = STR_COUPON
                                    Else
                                        strNewComment = strNewComment & ", " & STR_COUPON
                                    End If
                                End If
                            End If
                            Dim objItem As New ShoppingListItem(lstShoppingList.Items.Item(intIndex).ItemName, lstShoppingList.Items.Item(intIndex).ItemID, strNewComment)
                            ' Removing and re-adding puts the edited item in its sorted place;
                            ' SetSelected then reselects it at its new position.
                            lstShoppingList.Items.RemoveAt(intIndex)
                            lstShoppingList.Items.Add(objItem)
                            lstShoppingList.SetSelected(lstShoppingList.Items.IndexOf(objItem), True)
                            booShoppingListChanged = True
                        Else
                            lstShoppingList.BeginUpdate()
                            booSkipSelectedItemUpdateCode = True
                            ' This prepares one comment with the coupon added, which every item
                            ' receives when the comments differed.
                            If objResult = Windows.Forms.DialogResult.Yes Then
                                If strNewComment <> "" Then
                                    If InStr(strNewComment, STR_COUPON) = 0 Then
                                        strNewComment = strNewComment & ", " & STR_COUPON
                                    End If
                                Else
                                    strNewComment = STR_COUPON
                                End If
                            End If
                            For i = 0 To intSelectedCount - 1
                                ' Each item's position is looked up again from the saved object,
                                ' because the earlier pass removed and re-sorted items. A saved
                                ' item is only removed during its own pass, so IndexOf still finds
                                ' it in the list.
                                intIndex = lstShoppingList.Items.IndexOf(objSelectedItems(i))
                                ' When the comments all matched and the result is Yes, the new
                                ' comment is built from each item's stored comment: STR_COUPON
                                ' alone if the comment is empty, or the comment plus ", " and
                                ' STR_COUPON if it lacks the coupon. Otherwise strNewComment keeps
                                ' the value it already had.
                                If Not booWarningShown And objResult = Windows.Forms.DialogResult.Yes Then
                                    strComment = lstShoppingList.Items.Item(intIndex).ItemComment
                                    If strComment = "" Then
                                        strNewComment = STR_COUPON
                                    Else
                                        If InStr(strComment, STR_COUPON) = 0 Then
                                            strNewComment = strComment & ", " & STR_COUPON
                                        End If
                                    End If
                                End If
                                Dim objItem As New ShoppingListItem(lstShoppingList.Items.Item(intIndex).ItemName, lstShoppingList.Items.Item(intIndex).ItemID, strNewComment)
                                lstShoppingList.Items.RemoveAt(intIndex)
                                lstShoppingList.Items.Add(objItem)
                                lstShoppingList.SetSelected(lstShoppingList.Items.IndexOf(objItem), True)
                                booShoppingListChanged = True
                            Next
                            booSkipSelectedItemUpdateCode = False
                            lstShoppingList.EndUpdate()
                        End If
                    End If
                End If

            End If
        End With
    End Sub

#End Region

    ''' <summary>
    ''' Selecting row by row with the skip flag set avoids one SelectedIndexChanged refresh per row.
    ''' The single call afterwards updates the buttons for the full selection.
    ''' </summary>
    Private Sub ContextMenuShoppingListSelectAll_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenuShoppingListSelectAll.Click
        If lstShoppingList.Items.Count > 0 Then
            booSkipSelectedItemUpdateCode = True
            lstShoppingList.BeginUpdate()
            For i As Integer = 0 To lstShoppingList.Items.Count - 1
                lstShoppingList.SetSelected(i, True)
            Next
            booSkipSelectedItemUpdateCode = False
            lstShoppingList.EndUpdate()
            EnableOrDisableShoppingListFunctions()
        End If
    End Sub

    ''' <summary>
    ''' These three master list menu commands differ only in the add mode they pass.
    ''' </summary>
    Private Sub ContextMenuMasterListAddItem_Click(sender As System.Object, e As System.EventArgs) Handles ContextMenuMasterListAddItem.Click
        AddSelectedMasterListItemToShoppingList(ADD_MODE_REGULAR)
    End Sub

    Private Sub ContextMenuMasterListAddItemWithCoupon_Click(sender As System.Object, e As System.EventArgs) Handles ContextMenuMasterListAddItemWithCoupon.Click
        AddSelectedMasterListItemToShoppingList(ADD_MODE_COUPON)
    End Sub

    Private Sub ContextMenuMasterListAddItemWithComment_Click(sender As System.Object, e As System.EventArgs) Handles ContextMenuMasterListAddItemWithComment.Click
        AddSelectedMasterListItemToShoppingList(ADD_MODE_COMMENT)
    End Sub

    Private Sub EditCurrentStoreMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles EditCurrentStoreMenuItem.Click
        GoEditStore()
    End Sub

    ''' <summary>
    ''' After editing the store from the button, focus goes back to the master list. The menu path
    ''' does not do this.
    ''' </summary>
    Private Sub butEditStore_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butEditStore.Click
        GoEditStore()
        lstMasterList.Focus()
    End Sub

End Class
