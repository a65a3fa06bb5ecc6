' Keeps a store's aisle and category editors in step with the in-memory tables behind them. Aisle
' names live in lstAisles and are mirrored by position in comboAfter (shifted one place, with
' "(start of store)" standing before the first aisle), comboBefore and comboAisle. Category names
' live in lstCategories and are mirrored by name in chklistCategories and comboCategory, and
' lstMasterList shows both names for each item. An edit changes the visible list first, then its
' mirrors, then rows in editDefinedAisles, editDefinedCategories, editCategoryStoreMappings or
' editMasterListItems, and rewrites Sequence from list order. The fields booSuspendAisleClick,
' booCurrentlyUpdatingAisleCombos, booSuspendItemCheck and booSuspendCategoryClick are raised
' around programmatic changes so that handlers testing them ignore the events those changes raise.
Option Strict On

Partial Public Class EditStoreForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the display order of lstAisles back to editDefinedAisles as Sequence 1, 2, 3…; for
    ''' example, with aisles showing as Produce, Deli, Bakery, Produce's row gets 1 and Bakery's
    ''' gets 3. The AisleID is read from sub-item 1, and every listed aisle must have a matching
    ''' row, because the (0) index on an empty Select result throws.
    ''' </summary>
    Public Sub RegenerateAisleSequences()

        Dim strAisleID As String
        Dim intSequence As Integer = 1
        If lstAisles.Items.Count > 0 Then
            For Each li As ListViewItem In lstAisles.Items
                strAisleID = li.SubItems(1).Text
                ' The ID text is placed unquoted in the filter, and the first matching row is the
                ' one changed.
                editDefinedAisles.Select("AisleID=" & strAisleID)(0)("Sequence") = intSequence
                intSequence += 1
            Next
        End If

    End Sub
    Private Sub butAisleUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butAisleUpdate.Click

        UpdateAisle()

    End Sub
    ''' <summary>
    ''' Needs exactly one selected aisle, since SelectedItems(0) is read directly. The rename goes
    ''' to the list, the three combos, lstMasterList and the data row. A move happens only when the
    ''' After choice differs from the aisle that now precedes this one.
    ''' </summary>
    Public Sub UpdateAisle()
        ' Process the user's clicking on the button to revise the name of an aisle. We must find & modify the corresponding
        ' item in the aisles list as well as in the two After combos.

        Dim strTrimmedAisleName As String, strOldAisleName As String
        Dim intIndex As Integer, intDesiredIndex As Integer
        Dim TargetLogItem As ListViewItem
        Dim strAfterAisleInList As String, strPreviousAisleName As String

        strTrimmedAisleName = Trim(txtAisle.Text)
        With lstAisles
            ' Changing the two After combos will trigger their Changed events, which will disable the button immediately.
            intIndex = .SelectedItems(0).Index ' the clicked item in the list. Keep it selected
            strOldAisleName = .Items(intIndex).SubItems(0).Text
            .Items(intIndex).SubItems(0).Text = strTrimmedAisleName
            ' comboAfter is offset by one from the list, so aisle i is at comboAfter position i +
            ' 1, while comboBefore and comboAisle use position i.
            comboAfter.Items(intIndex + 1) = strTrimmedAisleName
            comboBefore.Items(intIndex) = strTrimmedAisleName
            comboAisle.Items(intIndex) = strTrimmedAisleName
            ' Read after the renames above, so the comparison below uses the current names on both
            ' sides.
            strAfterAisleInList = comboAfter.SelectedItem.ToString
            If intIndex > 0 Then
                strPreviousAisleName = .Items(intIndex - 1).SubItems(0).Text
            Else
                strPreviousAisleName = "(start of store)"
            End If

            ' Example: the list is A, B, C and C (index 2) is selected, so the previous aisle is
            ' B. Choosing "A" as After gives a desired index of 0 + 1 = 1, and C moves between A
            ' and B.
            If strAfterAisleInList <> strPreviousAisleName Then ' the selected AFTER aisle is different than the original, so we must move this aisle up or down in the list
                If strAfterAisleInList = "(start of store)" Then
                    intDesiredIndex = 0
                Else
                    ' The desired slot is just below the chosen After aisle, found by its text
                    ' with no sub-item or prefix matching.
                    intDesiredIndex = lstAisles.FindItemWithText(strAfterAisleInList, False, 0, False).Index + 1
                End If
                ' The item is cloned before Remove, because the clone is what gets reinserted. It
                ' is selected afterwards so the user keeps the same aisle in view.
                TargetLogItem = CType(lstAisles.Items(intIndex).Clone(), ListViewItem) ' make a copy of the ListViewItem object
                booSuspendAisleClick = True
                lstAisles.Items(intIndex).Remove()
                ' Removing an item that sits above the target shifts the target up by one.
                ' Example: A, B, C, D with A moved after C gives desired 3. After the removal the
                ' list is B, C, D, so the insert goes at 2, giving B, C, A, D.
                If intIndex < intDesiredIndex Then intDesiredIndex -= 1
                .Items.Insert(intDesiredIndex, TargetLogItem)
                booSuspendAisleClick = False
                ' With this flag up, the two combo handlers skip their mirroring, and
                ' EnableAisleReplaceButton just disables the button while entries are removed and
                ' inserted.
                booCurrentlyUpdatingAisleCombos = True
                comboAfter.Items.RemoveAt(intIndex + 1)
                comboAfter.Items.Insert(intDesiredIndex + 1, strTrimmedAisleName)
                comboBefore.Items.RemoveAt(intIndex)
                comboBefore.Items.Insert(intDesiredIndex, strTrimmedAisleName)
                comboAisle.Items.RemoveAt(intIndex)
                comboAisle.Items.Insert(intDesiredIndex, strTrimmedAisleName)
                booCurrentlyUpdatingAisleCombos = False
                TargetLogItem.Selected = True
                TargetLogItem.EnsureVisible()
                ' The new positions are written to the Sequence column only after the list has its
                ' final order.
                RegenerateAisleSequences()
            End If
        End With ' lstAisles

        ' Sub-item 1 of lstMasterList holds the aisle name. Every item showing the old name is
        ' relabelled, using an exact text match.
        With lstMasterList
            If .Items.Count > 0 Then
                For intLoopIndex = 0 To .Items.Count - 1
                    If .Items(intLoopIndex).SubItems(1).Text = strOldAisleName Then .Items(intLoopIndex).SubItems(1).Text = strTrimmedAisleName
                Next
            End If
        End With ' lstMasterList
        ' The data row is found by its old name and the current store ID. The name is escaped and
        ' put in apostrophes so a quote inside it cannot break the filter expression.
        editDefinedAisles.Select("AisleName=" & InApostrophes(EscapeApostrophes(strOldAisleName)) _
        & " AND StoreID=" & gintCurrentStoreID)(0)("AisleName") = strTrimmedAisleName
        ' A rename can add or remove a purely numeric name, so the highest numbered aisle and its
        ' text box are recomputed.
        UpdateLastNumberedAisle()
        butAisleUpdate.Enabled = False
        butAisleAdd.Enabled = False
        lstAisles.Focus() ' preemptive strike against the Windows 2000 bug that causes a spurious AfterLabelEdit event when a txtbox loses focus
        ' Cleared so that a later EnableAisleReplaceButton does not jump the selection back to an
        ' aisle highlighted during typing.
        PreviouslySelectedAisle = -1
        FlagChangesMade()

    End Sub
    ''' <summary>
    ''' As the user types an aisle name, Update is offered only with one aisle selected, and Add
    ''' only when no listed aisle has this name. A name that already exists is highlighted in the
    ''' list instead. HighlightAisleInList remembers the prior selection so it can be restored
    ''' later.
    ''' </summary>
    Private Sub txtAisle_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAisle.TextChanged

        Dim strTrimmedAisleName As String, logLoop As ListViewItem
        strTrimmedAisleName = Trim(txtAisle.Text)
        If strTrimmedAisleName <> "" Then
            If lstAisles.SelectedItems.Count = 1 Then
                EnableAisleReplaceButton()
            Else
                butAisleUpdate.Enabled = False
            End If
            ' The search runs only on a non-empty list; an empty list counts as no match, so Add
            ' is enabled.
            If lstAisles.Items.Count > 0 Then
                logLoop = lstAisles.FindItemWithText(strTrimmedAisleName, False, 0, False)
            Else
                logLoop = Nothing
            End If
            If logLoop Is Nothing Then
                butAisleAdd.Enabled = True
                ' Making Add the form's AcceptButton lets Enter add a new name. Clearing it on
                ' empty text stops Enter from acting.
                AcceptButton = butAisleAdd
            Else
                butAisleAdd.Enabled = False
                booSuspendAisleClick = True
                HighlightAisleInList(logLoop.Index)
                booSuspendAisleClick = False
            End If
        Else
            butAisleUpdate.Enabled = False
            butAisleAdd.Enabled = False
            AcceptButton = Nothing
        End If

    End Sub
    ''' <summary>
    ''' Saves the current single selection index in PreviouslySelectedAisle (-1 when there is none
    ''' or several) before selecting ThisIndex. EnableAisleReplaceButton uses the saved index to put
    ''' the original selection back.
    ''' </summary>
    Private Sub HighlightAisleInList(ByVal ThisIndex As Integer)

        If lstAisles.SelectedItems.Count = 1 Then
            PreviouslySelectedAisle = lstAisles.SelectedIndices(0)
        Else
            PreviouslySelectedAisle = -1
        End If
        lstAisles.Items(ThisIndex).Selected = True
        lstAisles.Items(ThisIndex).EnsureVisible() ' scroll list if necessary

    End Sub
    ''' <summary>
    ''' Keeps comboBefore on the same index as comboAfter. Choosing After index k (after aisle k -
    ''' 1) means Before aisle k. The flag stops comboBefore's handler from echoing the change back.
    ''' </summary>
    Private Sub comboAfter_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles comboAfter.SelectedIndexChanged

        If Not booCurrentlyUpdatingAisleCombos Then
            booCurrentlyUpdatingAisleCombos = True
            If lstAisles.Items.Count = 1 Then
                comboBefore.SelectedIndex = 1
            Else
                comboBefore.SelectedIndex = comboAfter.SelectedIndex
            End If
            booCurrentlyUpdatingAisleCombos = False
            EnableAisleReplaceButton()
        End If

    End Sub
    ''' <summary>
    ''' The mirror of comboAfter's handler: it copies the index across under the same flag, then
    ''' re-checks the Update button.
    ''' </summary>
    Private Sub comboBefore_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles comboBefore.SelectedIndexChanged

        Dim strTemp As String
        If Not booCurrentlyUpdatingAisleCombos Then
            booCurrentlyUpdatingAisleCombos = True
            comboAfter.SelectedIndex = comboBefore.SelectedIndex
            booCurrentlyUpdatingAisleCombos = False
            EnableAisleReplaceButton()
            Try
                strTemp = lstAisles.SelectedItems(0).SubItems.Item(0).Text
                If strTemp <> comboBefore.SelectedItem.ToString Then
                End If
            Catch ex As Exception   ' on activation, there is no SelectedItem
            End Try
        End If

    End Sub
    ''' <summary>
    ''' Enables Update only with one aisle selected and an After choice made. The name or the After
    ''' choice must differ from the originals, strSelectedAislesAfterAisle holding the original
    ''' After aisle. The selected aisle may not itself be chosen as After or Before, since it cannot
    ''' be placed relative to itself.
    ''' </summary>
    Public Sub EnableAisleReplaceButton()

        Dim strSelectedAisle As String
        If Not (booCurrentlyUpdatingAisleCombos) And (lstAisles.SelectedItems.Count = 1) And (comboAfter.SelectedIndex <> -1) Then

            strSelectedAisle = lstAisles.SelectedItems(0).SubItems(0).Text
            If (Trim(txtAisle.Text) = strSelectedAisle) And (strSelectedAislesAfterAisle = comboAfter.SelectedItem.ToString) Then ' these are the original value, so there's no change here
                butAisleUpdate.Enabled = False
            Else ' at last, a viable change
                If strSelectedAisle <> comboAfter.SelectedItem.ToString And strSelectedAisle <> comboBefore.SelectedItem.ToString Then
                    butAisleUpdate.Enabled = True
                    ' When typing had moved the highlight to another aisle, the saved selection is
                    ' restored under booSuspendAisleClick so the edit stays aimed at the aisle
                    ' being changed.
                    If PreviouslySelectedAisle <> -1 Then
                        booSuspendAisleClick = True
                        HighlightAisleInList(PreviouslySelectedAisle)
                        booSuspendAisleClick = False
                        PreviouslySelectedAisle = -1
                    End If
                End If
            End If
        Else
            butAisleUpdate.Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Drops any key that is not a digit or backspace and beeps. The Set button still checks the
    ''' text with StringIsAnInteger and the 0–999 range.
    ''' </summary>
    Private Sub txtLastNumberedAisle_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLastNumberedAisle.KeyPress

        If ("0123456789" & vbBack).IndexOf(e.KeyChar) <> -1 Then
            ' Numeric digits permitted, along with backspace.
        Else
            e.Handled = True
            Beep()
        End If

    End Sub
    ''' <summary>
    ''' Sets the highest numbered aisle. Raising the number appends the missing numeric aisles, and
    ''' lowering it deletes the numbered aisles above the new value after the user confirms. An
    ''' equal value changes nothing.
    ''' </summary>
    Private Sub butSetLastNumberedAisle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butSetLastNumberedAisle.Click

        Dim intNewHighest As Integer, intLoopVar As Integer
        Dim intHowManyAislesToRemove As Integer, logFound As ListViewItem
        Dim strConfirmationMsg As String
        txtLastNumberedAisle.Text = Trim$(txtLastNumberedAisle.Text)

        If StringIsAnInteger(txtLastNumberedAisle.Text) Then
            intNewHighest = CInt(txtLastNumberedAisle.Text)
            ' Values outside 0–999 are refused with the same message as non-integer text.
            If intNewHighest < 0 Or intNewHighest > 999 Then
                ShowAlert(DIALOG_INVALID_LNA & 999 & ".", DIALOG_INVALID_LNA_TITLE)
                Exit Sub
            End If
        Else
            ShowAlert(DIALOG_INVALID_LNA & 999 & ".", DIALOG_INVALID_LNA_TITLE)
            Exit Sub
        End If
        If intNewHighest > intHighestAisleNumber Then ' adding aisles
            SetMouseCursor(Me, enumMouseCursor.Hourglass)
            For intLoopVar = intHighestAisleNumber + 1 To intNewHighest
                ' Each new aisle is placed after the one numbered just below it. Example: highest
                ' 3, new 5 adds "4" after "3", then "5" after "4".
                AddAisleToList(CStr(intLoopVar), CStr(intLoopVar - 1)) ' add each in turn
            Next
            intHighestAisleNumber = intNewHighest
            SetMouseCursor(Me, enumMouseCursor.Arrow)
        ElseIf intNewHighest < intHighestAisleNumber Then
            ' Example: going from 10 to 7 removes 3 aisles and uses the plural message; going from
            ' 8 to 7 uses the singular one.
            intHowManyAislesToRemove = intHighestAisleNumber - intNewHighest
            If intHowManyAislesToRemove = 1 Then
                strConfirmationMsg = DIALOG_CONFIRM_REMOVE_AISLES1a & intNewHighest & DIALOG_CONFIRM_REMOVE_AISLES2A
            Else
                strConfirmationMsg = DIALOG_CONFIRM_REMOVE_AISLES1 & intNewHighest & DIALOG_CONFIRM_REMOVE_AISLES2 _
                & intHowManyAislesToRemove & DIALOG_CONFIRM_REMOVE_AISLES3
            End If
            If UserAnsweredAlertYes(strConfirmationMsg, DIALOG_CONFIRM_REMOVE_AISLES_TITLE) Then
                SetMouseCursor(Me, enumMouseCursor.Hourglass)
                For intLoopVar = intNewHighest + 1 To intHighestAisleNumber
                    If lstAisles.Items.Count > 0 Then
                        ' Aisles are looked up by their number as text. A number with no aisle of
                        ' that name, such as one that was renamed, is skipped.
                        logFound = lstAisles.FindItemWithText(CStr(intLoopVar), False, 0, False)
                    Else
                        logFound = Nothing
                    End If
                    If Not IsNothing(logFound) Then
                        booSuspendAisleClick = True
                        ' RemoveAisle takes the list index and the AisleID read from sub-item 1.
                        RemoveAisle(logFound.Index, CInt(logFound.SubItems(1).Text))
                        booSuspendAisleClick = False
                    End If
                Next
                SetMouseCursor(Me, enumMouseCursor.Arrow)
                intHighestAisleNumber = intNewHighest
                FlagChangesMade()
                ' After the deletions, the aisle named with the new highest number is selected, if
                ' one exists.
                If lstAisles.Items.Count > 0 Then
                    logFound = lstAisles.FindItemWithText(CStr(intNewHighest), False, 0, False)
                Else
                    logFound = Nothing
                End If
                If Not IsNothing(logFound) Then
                    HighlightAisleInList(logFound.Index)
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Recomputes intHighestAisleNumber as the largest aisle name that is a whole integer and shows
    ''' it in the text box. Example: names "1", "2", "Deli", "12" give 12, and a list with no
    ''' numeric names gives 0.
    ''' </summary>
    Public Sub UpdateLastNumberedAisle()

        Dim intLoopVar As Integer, aisleLoop As String
        intHighestAisleNumber = 0
        If lstAisles.Items.Count > 0 Then
            For intLoopVar = 0 To lstAisles.Items.Count - 1
                aisleLoop = lstAisles.Items(intLoopVar).SubItems(0).Text
                If StringIsAnInteger(aisleLoop) Then
                    If CInt(aisleLoop) > intHighestAisleNumber Then
                        intHighestAisleNumber = CInt(aisleLoop)
                    End If
                End If
            Next
        End If
        txtLastNumberedAisle.Text = CStr(intHighestAisleNumber)

    End Sub

    Private Sub lstCategories_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstCategories.DoubleClick

        SetFocusToTextBox(txtCategoryName)

    End Sub
    ''' <summary>
    ''' Programmatic highlights set booSuspendCategoryClick, so they do not reload the text box the
    ''' user is typing in. A real click loads the category and drops any saved selection.
    ''' </summary>
    Private Sub lstCategories_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstCategories.SelectedIndexChanged

        If Not booSuspendCategoryClick Then
            DisplaySelectedCategory()
            PreviouslySelectedCategory = -1
        End If

    End Sub
    ''' <summary>
    ''' Loads the selected category into the editor. Sub-item 0 is the name, 1 the image file name
    ''' and 2 the CategoryID. The move buttons are enabled by position, and the Update button is
    ''' re-checked at the end.
    ''' </summary>
    Private Sub DisplaySelectedCategory()

        Dim intIndex As Integer, strImageFilename As String

        With lstCategories
            If .SelectedItems.Count = 1 Then
                intIndex = .SelectedItems(0).Index
                strImageFilename = .Items(intIndex).SubItems(1).Text
                ' A freshly displayed category has no pending image change, and keeps its own image
                ' name even when the file cannot be shown.
                booImageChanged = False
                strSelectedCategoryImageFilespec = strImageFilename
                ' Setting the text raises TextChanged, which calls EnableCategoryReplaceButton.
                ' booImageChanged is already False by then, so an unchanged name leaves Update
                ' disabled.
                txtCategoryName.Text = .Items(intIndex).SubItems(0).Text
                butCategoryAppearance.Text = DoubleAmpersands(txtCategoryName.Text)
                ' The image shown before is released, so that its file is no longer held open.
                If butCategoryAppearance.Image IsNot Nothing Then butCategoryAppearance.Image.Dispose()
                If strImageFilename <> "" Then
                    Try
                        ' The file name is resolved against gstrCategoryImagesFolder. A file that
                        ' cannot be loaded leaves the button blank and disables image removal.
                        butCategoryAppearance.Image = Image.FromFile(System.IO.Path.Combine(gstrCategoryImagesFolder, strImageFilename))
                        butCategoryRemoveImage.Enabled = True
                    Catch
                        butCategoryAppearance.Image = Nothing
                        butCategoryRemoveImage.Enabled = False
                    End Try
                Else
                    butCategoryAppearance.Image = Nothing
                    butCategoryRemoveImage.Enabled = False
                End If
                ' Example: with three categories, index 0 can only move down and index 2 can only
                ' move up. These buttons are what keep MoveCategoryInList within range.
                If intIndex > 0 Then
                    butCategoryMoveUp.Enabled = True
                Else
                    butCategoryMoveUp.Enabled = False
                End If
                If intIndex < .Items.Count - 1 Then
                    butCategoryMoveDown.Enabled = True
                Else
                    butCategoryMoveDown.Enabled = False
                End If
                butCategoryRemove.Enabled = True
            Else ' none is selected
                butCategoryRemove.Enabled = False
                butCategoryMoveUp.Enabled = False
                butCategoryMoveDown.Enabled = False
            End If
        End With ' lstCategories

        EnableCategoryReplaceButton()

    End Sub
    Private Sub butCategoryMoveUp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butCategoryMoveUp.Click

        MoveCategoryInList(STR_UP)

    End Sub
    Private Sub butCategoryMoveDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butCategoryMoveDown.Click

        MoveCategoryInList(STR_DOWN)

    End Sub
    ''' <summary>
    ''' Swaps the selected category with its neighbour above or below in lstCategories,
    ''' chklistCategories and comboCategory, then rewrites Sequence. Moving down works because after
    ''' removing index i, inserting at i + 1 lands after the old neighbour: A, B, C with A moved
    ''' down becomes B, A, C.
    ''' </summary>
    Private Sub MoveCategoryInList(ByVal strDirection As String)

        Dim intIndex As Integer, TargetLogItem As ListViewItem, strCategoryName As String, booUp As Boolean
        Dim strCategoryAssignItems As String, enumAssign As CheckState
        intIndex = lstCategories.SelectedItems(0).Index
        strCategoryName = lstCategories.Items(intIndex).SubItems(0).Text
        booUp = (strDirection = STR_UP)
        TargetLogItem = CType(lstCategories.Items.Item(intIndex).Clone(), ListViewItem) ' make a copy of the ListViewItem object
        lstCategories.Items.Item(intIndex).Remove()
        If booUp Then
            lstCategories.Items.Insert(intIndex - 1, TargetLogItem)
        Else
            lstCategories.Items.Insert(intIndex + 1, TargetLogItem)
        End If
        TargetLogItem.Selected = True
        TargetLogItem.EnsureVisible()

        ' The checklist entry is found by exact name, not by list index.
        intIndex = chklistCategories.FindStringExact(strCategoryName)
        ' The entry must exist in the checklist, because index -1 from a failed search is used
        ' directly.
        strCategoryAssignItems = CStr(chklistCategories.Items(intIndex))
        enumAssign = chklistCategories.GetItemCheckState(intIndex)
        booSuspendItemCheck = True
        If booUp Then
            ' Moving up, inserting the copy at intIndex - 1 pushes the original to intIndex + 1,
            ' which is the entry removed next. The check state was read before either step, and
            ' is set on the copy after the removal (Mono clears the tick of an equal entry then).
            chklistCategories.Items.Insert(intIndex - 1, strCategoryAssignItems)
            ' Example moving up: X at 3 and P at 2. Inserting the copy at 2 gives copy, P, X at 2,
            ' 3, 4. Removing 4 leaves copy at 2 and P at 3, which is intIndex.
            chklistCategories.Items.RemoveAt(intIndex + 1)
            chklistCategories.SetItemCheckState(intIndex - 1, enumAssign)
        Else
            ' Example moving down: X at 3 and N at 4. Inserting at 5 gives X, N, copy at 3, 4, 5.
            ' Removing 3 leaves N at 3 (intIndex) and the copy at 4.
            chklistCategories.Items.Insert(intIndex + 2, strCategoryAssignItems)
            chklistCategories.Items.RemoveAt(intIndex)
            chklistCategories.SetItemCheckState(intIndex + 1, enumAssign)
        End If
        booSuspendItemCheck = False

        ' comboCategory holds only this store's categories: the entry changes places with the
        ' neighbour it passed in the checklist (now at intIndex), when both are in the combo.
        Dim intComboIndex As Integer = comboCategory.FindStringExact(strCategoryName)
        Dim intNeighbourIndex As Integer = comboCategory.FindStringExact(CStr(chklistCategories.Items(intIndex)))
        ' Example: combo A, B, C with B moved down past C. B is at 1 and C at 2; removing B gives
        ' A, C, and inserting at 2 gives A, C, B. The same steps moving up past A give B, A, C.
        ' Nothing moves when either one is absent from the combo.
        If intComboIndex <> -1 And intNeighbourIndex <> -1 Then
            comboCategory.Items.RemoveAt(intComboIndex)
            comboCategory.Items.Insert(intNeighbourIndex, strCategoryAssignItems)
        End If

        RegenerateCategorySequences()
        FlagChangesMade()

    End Sub

    ''' <summary>
    ''' Does the same job as RegenerateAisleSequences for categories, reading CategoryID from
    ''' sub-item 2 and numbering rows from 1 in list order. Every listed category needs a matching
    ''' row.
    ''' </summary>
    Public Sub RegenerateCategorySequences()

        Dim strCategoryID As String
        Dim intSequence As Integer = 1
        If lstCategories.Items.Count > 0 Then
            For Each li As ListViewItem In lstCategories.Items
                strCategoryID = li.SubItems(2).Text
                editDefinedCategories.Select("CategoryID=" & strCategoryID)(0)("Sequence") = intSequence
                intSequence += 1
            Next
        End If

    End Sub

    Private Sub butCategoryClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butCategoryClear.Click

        ' Clearing the selection raises SelectedIndexChanged, whose handler disables Remove and
        ' the move buttons, before the editor fields are emptied.
        lstCategories.SelectedIndices.Clear()
        ClearCategory()

    End Sub
    ''' <summary>
    ''' Emptying the name box raises TextChanged, which also disables Add and Update and clears
    ''' AcceptButton. The pending image name is dropped so the next new category starts without one.
    ''' </summary>
    Private Sub ClearCategory()

        butCategoryAdd.Enabled = False
        butCategoryUpdate.Enabled = False
        butCategoryAppearance.Text = ""
        butCategoryAppearance.Image = Nothing
        strSelectedCategoryImageFilespec = ""
        txtCategoryName.Text = ""
        SetFocusToTextBox(txtCategoryName)

    End Sub
    Private Sub butCategoryAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butCategoryAdd.Click

        AddCategory()

    End Sub
    Private Sub Category_Add_Via_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCategoryName.KeyPress

        ' Enter (character 13) adds only while Add is enabled. Marking the key handled keeps it
        ' from being processed further by the text box.
        If e.KeyChar = ChrW(13) Then
            If butCategoryAdd.Enabled Then
                AddCategory()
                e.Handled = True
            End If
        End If

    End Sub
    ''' <summary>
    ''' Adds a new category unless lstCategories already shows the name. The new row takes an ID one
    ''' above GetHighColVal's result and Sequence intHighestCategorySequence. It is mapped to the
    ''' current store, and to every other row in editStoreInfo if the user agrees. It then appears,
    ''' ticked, in the list, checklist and combo.
    ''' </summary>
    Private Sub AddCategory()

        Dim blnAddToAllStores As Boolean = False, strTrimmedCategoryName As String, logCheck As ListViewItem
        Dim newCategoryRow As DataRow, newMappingRow As DataRow, intNewCategoryID As Integer
        strTrimmedCategoryName = Trim(txtCategoryName.Text)
        If lstCategories.Items.Count > 0 Then
            logCheck = lstCategories.FindItemWithText(strTrimmedCategoryName, False, 0, False)
        Else
            logCheck = Nothing
        End If
        If logCheck Is Nothing Then
            If UserAnsweredQuestionYes(DIALOG_ADD_CATEGORY_TO_ALL_STORES, DIALOG_ADD_CATEGORY_TITLE) Then
                blnAddToAllStores = True
            End If
            ' Example: if GetHighColVal returns 17 for CategoryID, the new category gets 18.
            intNewCategoryID = GetHighColVal(editDefinedCategories, "CategoryID") + 1
            Try
                ' add the new category to editDefinedCategories, update the highest value as needed
                newCategoryRow = editDefinedCategories.NewRow
                newCategoryRow("CategoryID") = intNewCategoryID
                newCategoryRow("CategoryName") = strTrimmedCategoryName
                newCategoryRow("Image") = strSelectedCategoryImageFilespec
                newCategoryRow("Sequence") = intHighestCategorySequence
                editDefinedCategories.Rows.Add(newCategoryRow)
                intHighestCategorySequence += 1

                ' add the mapping from this store to the new category
                newMappingRow = editCategoryStoreMappings.NewRow
                newMappingRow("CategoryID") = intNewCategoryID
                newMappingRow("StoreID") = gintCurrentStoreID
                editCategoryStoreMappings.Rows.Add(newMappingRow)

                ' optionally, add the mapping from all other stores to the new category
                If blnAddToAllStores Then
                    ' Every store row except the current one gets its own mapping to the new ID.
                    Dim allOtherStoresRowset() As DataRow = editStoreInfo.Select("StoreID<>" & gintCurrentStoreID)
                    If allOtherStoresRowset.Count > 0 Then
                        For Each dr As DataRow In allOtherStoresRowset
                            newMappingRow = editCategoryStoreMappings.NewRow
                            newMappingRow("CategoryID") = intNewCategoryID
                            newMappingRow("StoreID") = dr("StoreID")
                            editCategoryStoreMappings.Rows.Add(newMappingRow)
                        Next
                    End If
                End If

                ' add the category to the listview control, the Assign-To check-list, and the Category combo used for filtering Master List
                With lstCategories
                    Dim logItem As ListViewItem = .Items.Add(strTrimmedCategoryName)
                    logItem.SubItems.Add(strSelectedCategoryImageFilespec)
                    logItem.SubItems.Add(CStr(intNewCategoryID))
                    ' The new item is last in the list, so it is the one selected.
                    .Items(.Items.Count - 1).Selected = True
                End With
                chklistCategories.Items.Add(strTrimmedCategoryName, True)
                comboCategory.Items.Add(strTrimmedCategoryName)
            Catch ex As Exception
                ' On any failure, the error is shown, booStoreFileModified is set False and the
                ' editor is left as it was.
                ShowUnexpectedError(ERROR_UNABLE_TO_ADD_CATEGORY, ex)
                booStoreFileModified = False
                Exit Sub
            End Try
            strSelectedCategoryImageFilespec = ""
            FlagChangesMade()
            ClearCategory()
            SetFocusToTextBox(txtCategoryName)
        Else
            ShowUnexpectedError("Unable to add category. It already exists in this store.")
        End If

    End Sub
    Private Sub butCategoryUpdate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butCategoryUpdate.Click

        UpdateCategory()

    End Sub
    ''' <summary>
    ''' Needs one selected category. The name and image go to the list, the name to the checklist
    ''' and to comboCategory (both found by the old name), and to lstMasterList rows showing the old
    ''' name. Both go to the editDefinedCategories row found by the unchanged CategoryID.
    ''' </summary>
    Private Sub UpdateCategory()

        Dim strTrimmedCategoryName As String, strOldCategoryName As String
        Dim intCheckItem As Integer, strCategoryID As String
        Dim drsCategory() As DataRow
        strTrimmedCategoryName = Trim(txtCategoryName.Text)
        ' Writing the trimmed text back raises TextChanged. The buttons are set explicitly at the
        ' end, so that pass has no lasting effect.
        txtCategoryName.Text = strTrimmedCategoryName
        With lstCategories
            strOldCategoryName = .Items(.SelectedItems(0).Index).SubItems(0).Text
            .Items(.SelectedItems(0).Index).SubItems(0).Text = strTrimmedCategoryName
            .Items(.SelectedItems(0).Index).SubItems(1).Text = strSelectedCategoryImageFilespec
            strCategoryID = .Items(.SelectedItems(0).Index).SubItems(2).Text
        End With ' lstCategories
        intCheckItem = chklistCategories.FindStringExact(strOldCategoryName)
        ' Mono clears the tick of an entry that is replaced, so the state is put back.
        Dim enumAssign As CheckState = chklistCategories.GetItemCheckState(intCheckItem)
        booSuspendItemCheck = True
        chklistCategories.Items.Item(intCheckItem) = strTrimmedCategoryName
        chklistCategories.SetItemCheckState(intCheckItem, enumAssign)
        booSuspendItemCheck = False
        ' comboCategory holds only this store's categories, so its entry is found by name too.
        intCheckItem = comboCategory.FindStringExact(strOldCategoryName)
        If intCheckItem <> -1 Then comboCategory.Items.Item(intCheckItem) = strTrimmedCategoryName
        With lstMasterList ' replace the old category with the new
            If .Items.Count > 0 Then
                For intLoopIndex = 0 To .Items.Count - 1
                    ' Sub-item 2 of lstMasterList holds the category name; sub-item 5 holds its
                    ' ID.
                    If .Items(intLoopIndex).SubItems(2).Text = strOldCategoryName Then _
                    .Items(intLoopIndex).SubItems(2).Text = strTrimmedCategoryName
                Next
            End If
        End With ' lstMasterList
        ' The row is matched by ID because its name has just changed. With no match, only an error
        ' is shown; the on-screen changes above stay.
        drsCategory = editDefinedCategories.Select("CategoryID=" & strCategoryID)
        If drsCategory.Count > 0 Then
            drsCategory(0)("CategoryName") = strTrimmedCategoryName
            drsCategory(0)("Image") = strSelectedCategoryImageFilespec
        Else
            ShowUnexpectedError(ERROR_UNABLE_TO_UPDATE_CATEGORY)
        End If
        butCategoryUpdate.Enabled = False
        butCategoryAdd.Enabled = False
        FlagChangesMade()
        ' The saved image now counts as original, so the Update button stays off until something
        ' changes again.
        booImageChanged = False
        lstCategories.Focus() ' preemptive strike against the Windows 2000 bug that causes a spurious AfterLabelEdit event when a txtbox loses focus

    End Sub
    ''' <summary>
    ''' Removes the selected category everywhere: the list, checklist and combo. Master-list items
    ''' using it get "(none)" and ID 0, and its mappings for all stores and its defined row are
    ''' deleted. Confirmation is asked only when more than one item in any store uses the category,
    ''' so zero or one item removes it at once.
    ''' </summary>
    Private Sub butCategoryRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butCategoryRemove.Click

        Dim intIndex As Integer, strCategoryName As String, intCategoryID As Integer, intNumberOfItems As Integer
        Dim intNewlySelectedCategory As Integer, drsMap() As DataRow, drsItem() As DataRow
        With lstCategories
            intIndex = .SelectedItems(0).Index
            strCategoryName = .Items(intIndex).SubItems(0).Text
            intCategoryID = CInt(.Items(intIndex).SubItems(2).Text)
            intNumberOfItems = NumberOfItemsUsing(QUERY_ITEMS_IN_CATEGORY_ALLSTORES, intCategoryID)
            If intNumberOfItems <= 1 OrElse UserAnsweredAlertYes(intNumberOfItems & DIALOG_CONFIRM_REMOVE_CATEGORY1 _
            & strCategoryName & DIALOG_CONFIRM_REMOVE_CATEGORY2, DIALOG_CONFIRM_REMOVE_CATEGORY_TITLE) Then
                .Items.RemoveAt(intIndex)
                ' From here intIndex is the position in chklistCategories. It is reused to
                ' reselect in lstCategories, which keeps the same order.
                intIndex = chklistCategories.FindStringExact(strCategoryName)
                chklistCategories.Items.RemoveAt(intIndex)
                ' Example: categories A, B, C. Removing C (position 2) leaves a count of 2, so
                ' index 1, B, is selected. Removing B instead selects index 1, which is now C. An
                ' emptied list clears the editor.
                intNewlySelectedCategory = .Items.Count
                If intIndex < intNewlySelectedCategory Then
                    .Items(intIndex).Selected = True
                ElseIf intNewlySelectedCategory > 0 Then
                    .Items(intNewlySelectedCategory - 1).Selected = True
                Else
                    ClearCategory()
                End If
                ' comboCategory holds only this store's categories, so its entry is found by name.
                intIndex = comboCategory.FindStringExact(strCategoryName)
                If intIndex <> -1 Then comboCategory.Items.RemoveAt(intIndex)

                ' Now remove its mentions elsewhere.

                ' remove the category from all Master List entries
                With lstMasterList
                    If .Items.Count > 0 Then
                        For intLoopIndex = 0 To .Items.Count - 1
                            ' Master-list items are matched by the ID in sub-item 5, not by name.
                            ' They are reset to show "(none)" with ID 0.
                            If CInt(.Items(intLoopIndex).SubItems(5).Text) = intCategoryID Then ' category ID
                                .Items(intLoopIndex).SubItems(2).Text = "(none)"
                                .Items(intLoopIndex).SubItems(5).Text = CStr(0)
                            End If
                        Next
                    End If
                End With ' lstMasterList
                ' Items using the category are kept with CategoryID 0, rather than deleted.
                drsItem = editMasterListItems.Select("CategoryID=" & intCategoryID)
                If drsItem.Length > 0 Then
                    For Each drItem As DataRow In drsItem
                        drItem("CategoryID") = 0
                    Next
                End If

                ' Select returns an array, so removing those rows from the table does not disturb
                ' the loop over it.
                drsMap = editCategoryStoreMappings.Select("CategoryID=" & intCategoryID)
                If drsMap.Length > 0 Then
                    For Each drMap As DataRow In drsMap
                        editCategoryStoreMappings.Rows.Remove(drMap)
                    Next
                End If

                ' remove the category from editDefinedCategories, FINALLY!
                editDefinedCategories.Rows.Remove(editDefinedCategories.Select("CategoryID=" & intCategoryID)(0))

                RegenerateCategorySequences()
                FlagChangesMade()
            End If
        End With ' lstCategories

    End Sub

    ''' <summary>
    ''' Re-checks Add and Update on every keystroke, and the appearance button's caption follows the
    ''' trimmed name. With a category selected, both buttons are enabled only for a name not already
    ''' listed, and that duplicate check decides Update's final state. With nothing selected, Add is
    ''' enabled outright, and AddCategory rejects a duplicate itself.
    ''' </summary>
    Private Sub txtCategoryName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCategoryName.TextChanged

        Dim strTrimmedCategoryName As String, logLoop As ListViewItem
        strTrimmedCategoryName = Trim(txtCategoryName.Text)
        butCategoryAppearance.Text = DoubleAmpersands(strTrimmedCategoryName)
        If strTrimmedCategoryName <> "" Then
            If lstCategories.SelectedItems.Count = 1 Then
                EnableCategoryReplaceButton()
            Else
                butCategoryUpdate.Enabled = False
            End If
            If lstCategories.SelectedItems.Count > 0 Then
                logLoop = lstCategories.FindItemWithText(strTrimmedCategoryName, False, 0, False)
                If logLoop Is Nothing Then
                    butCategoryAdd.Enabled = True
                    butCategoryUpdate.Enabled = True
                    AcceptButton = butCategoryAdd
                Else
                    butCategoryAdd.Enabled = False
                    butCategoryUpdate.Enabled = False
                End If
            Else ' none is selected
                butCategoryAdd.Enabled = True
                AcceptButton = butCategoryAdd
            End If
        Else
            butCategoryUpdate.Enabled = False
            butCategoryAdd.Enabled = False
            AcceptButton = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Saves the current single selection index (-1 otherwise), then selects ThisIndex.
    ''' booSuspendCategoryClick is raised so DisplaySelectedCategory does not run and overwrite the
    ''' name being typed.
    ''' </summary>
    Private Sub HighlightCategoryInList(ByVal ThisIndex As Integer)

        If lstCategories.SelectedItems.Count = 1 Then
            PreviouslySelectedCategory = lstCategories.SelectedIndices(0)
        Else
            PreviouslySelectedCategory = -1
        End If
        booSuspendCategoryClick = True
        lstCategories.Items(ThisIndex).Selected = True
        booSuspendCategoryClick = False

    End Sub
    ''' <summary>
    ''' Enables Update for one selected category only when the typed name differs from its listed
    ''' name or booImageChanged is set.
    ''' </summary>
    Public Sub EnableCategoryReplaceButton()

        If lstCategories.SelectedItems.Count = 1 Then
            Dim ThisItem As ListViewItem = lstCategories.SelectedItems(0)
            If (Trim(txtCategoryName.Text) = ThisItem.SubItems(0).Text) And Not booImageChanged Then ' these are the original values, so there's no change here
                butCategoryUpdate.Enabled = False
            Else ' at last, a viable change
                butCategoryUpdate.Enabled = True
                If PreviouslySelectedCategory <> -1 Then
                    ' The reset after the call makes the restore happen once, since
                    ' HighlightCategoryInList itself overwrites PreviouslySelectedCategory.
                    HighlightCategoryInList(PreviouslySelectedCategory)
                    PreviouslySelectedCategory = -1
                End If
            End If
        Else ' no single selection
            butCategoryUpdate.Enabled = False
        End If

    End Sub

    Private Sub chklistCategories_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chklistCategories.SelectedIndexChanged

        ' Any highlight is removed as soon as it appears, so only the tick marks show the
        ' category's state.
        chklistCategories.SelectedItems.Clear()

    End Sub

End Class
