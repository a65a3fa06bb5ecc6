' Builds the main window's store-dependent display and drives the A to Z jump strip over the
' master item list. PopulateWindowDisplay fills the title and status bar, then calls
' PopulateMasterList for the whole store. When the Show_Categories setting is on, it also fills
' the category buttons in order and records in dictButtonCategoryMapping which category each
' button number stands for. PopulateMasterList reloads lstMasterList from the item-to-aisle and
' master item tables, enables the jump letters that start an item, and rebuilds
' FirstLetterPositions, which lblJump_Click reads to scroll the list. The jump labels share one
' enlarged-letter state, CurrentJumpLetter, which the mouse handlers set and ResetJumpLetter
' clears.
Imports System.IO
Imports System.Windows.Forms

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Reads the current-store globals, so they must already name the store to show. Each run
    ''' rebuilds the master list and the category strip from scratch.
    ''' </summary>
    Private Sub PopulateWindowDisplay()


        Me.Text = gstrCurrentStoreName & " - Shopping List Manager"
        statuslabelStoreName.Text = StoreNameWithCityAndState(gstrCurrentStoreName, gstrCurrentStoreCity, gstrCurrentStoreState)

        ' The count is the number of item-to-aisle mapping rows whose StoreID is the current
        ' store, so an item counts once for each mapping row it has in this store.
        statuslabelAllStoreItems.Text = ALL_ITEMS_LIST_LABEL & (From row In ItemAisleMappings Where row.Field(Of Integer)("StoreID") = gintCurrentStoreID Select row).Count & LABEL_ITEM

        ' A count of 0 or 2 gets the trailing s, and only exactly 1 stays singular.
        If (From row In ItemAisleMappings Where row.Field(Of Integer)("StoreID") = gintCurrentStoreID Select row).Count <> 1 Then
            statuslabelAllStoreItems.Text &= "s"
        End If

        ' The status text and master list are refreshed before the category strip.
        ' PopulateMasterList gets no category, so the list starts with every item for the store.
        UpdateStatusBarListItems()

        PopulateMasterList()

        ' categories
        booShowCategories = My.Settings.Show_Categories
        ' The panel and all sixteen buttons are hidden first, so a button left from a store with
        ' more categories does not stay visible. Only the buttons filled below are shown again.
        If booShowCategories Then
            panelCategories.Visible = False
            butCategory01.Visible = False
            butCategory02.Visible = False
            butCategory03.Visible = False
            butCategory04.Visible = False
            butCategory05.Visible = False
            butCategory06.Visible = False
            butCategory07.Visible = False
            butCategory08.Visible = False
            butCategory09.Visible = False
            butCategory10.Visible = False
            butCategory11.Visible = False
            butCategory12.Visible = False
            butCategory13.Visible = False
            butCategory14.Visible = False
            butCategory15.Visible = False
            butCategory16.Visible = False
            Try
                ' Clearing here makes the mapping hold only the buttons of this build, and any
                ' error from Clear is ignored.
                dictButtonCategoryMapping.Clear()
            Catch
            End Try

            ' create list of categories
            Dim query = From CategoryStoreMapping In CategoryStoreMappings
                Join DefinedCategory In DefinedCategories _
                        On CategoryStoreMapping.Field(Of Integer)("CategoryID") Equals _
                        DefinedCategory.Field(Of Integer)("CategoryID") _
                    Let subqueryItemCount = (From ItemAisleMapping In ItemAisleMappings
                                            Join MasterListItem In MasterListItems On ItemAisleMapping.Field(Of Integer)("ItemID") Equals MasterListItem.Field(Of Integer)("ItemID")
                                            Where MasterListItem.Field(Of Integer)("CategoryID") = DefinedCategory.Field(Of Integer)("CategoryID") And ItemAisleMapping.Field(Of Integer)("StoreID") = gintCurrentStoreID).Count _
                    Where CategoryStoreMapping.Field(Of Integer)("StoreID") = gintCurrentStoreID And (DefinedCategory.Field(Of Integer)("CategoryID") <> 0) And (subqueryItemCount > 0) _
                    Order By DefinedCategory("Sequence") _
                    Select New With {Key .ThisCategoryID = DefinedCategory.Field(Of Integer)("CategoryID"),
                    Key .ThisCategoryName = DefinedCategory.Field(Of String)("CategoryName"),
                    Key .ThisImagePath = DefinedCategory.Field(Of String)("Image")}

            ' The query above keeps a category only when it is mapped to the current store, its
            ' CategoryID is not 0, and at least one of its items is mapped to the store, in
            ' Sequence order. i is the next button number to fill and advances only when a button
            ' is actually filled.
            Dim i As Integer = 1
            Dim intCount As Integer
            If query.Count > 0 Then
                Dim strStartingCategories As String = ""
                For Each CategoryStoreMapping In query
                    ' Only the sixteen buttons are ever filled. Later categories in sequence order
                    ' get no button.
                    If i <= NUM_CATEGORY_BUTTONS Then
                        ' D2 pads the number to two digits: i = 3 gives butCategory03, and i = 12
                        ' gives butCategory12.
                        Dim strButtonName = "butCategory" & i.ToString("D2")
                        ' A category is skipped when its whole name already occurs in the tab-separated
                        ' string of names placed so far, so a category repeated by the join gets only
                        ' one button.
                        If InStr(strStartingCategories & vbTab, vbTab & CategoryStoreMapping.ThisCategoryName & vbTab) = 0 Then
                            Dim arrFormControls() As Control
                            arrFormControls = Me.Controls.Find(strButtonName, True)
                            If arrFormControls.Length > 0 Then
                                If TypeOf arrFormControls(0) Is Button Then

                                    Dim ThisCategoryButton As Button
                                    ThisCategoryButton = CType(arrFormControls(0), Button)
                                    ThisCategoryButton.Text = DoubleAmpersands(CategoryStoreMapping.ThisCategoryName)
                                    ThisCategoryButton.TextImageRelation = TextImageRelation.Overlay
                                    ' Image holds a file name relative to
                                    ' gstrCategoryImagesFolder. A missing or unreadable file
                                    ' leaves the button with text only instead of stopping the
                                    ' build.
                                    Dim strImagePath As String = Path.Combine(gstrCategoryImagesFolder, CategoryStoreMapping.ThisImagePath)
                                    ' The image of an earlier build is released before it is replaced.
                                    If ThisCategoryButton.Image IsNot Nothing Then ThisCategoryButton.Image.Dispose()
                                    If File.Exists(strImagePath) Then
                                        Try
                                            ThisCategoryButton.Image = Image.FromFile(strImagePath)
                                        Catch
                                            ThisCategoryButton.Image = Nothing
                                        End Try
                                    Else
                                        ThisCategoryButton.Image = Nothing
                                    End If
                                    ThisCategoryButton.Visible = True
                                    ThisCategoryButton.FlatStyle = FlatStyle.Flat
                                    ThisCategoryButton.FlatAppearance.BorderSize = 0
                                    ThisCategoryButton.BackColor = Color.Transparent
                                    ' The key is the button number and the value the CategoryID,
                                    ' so code holding a button number can reach its category.
                                    ' Because i only advances here, the keys run 1, 2, 3 up to the
                                    ' number of buttons filled, with no gaps.
                                    dictButtonCategoryMapping.Add(i, CategoryStoreMapping.ThisCategoryID)
                                    i += 1
                                    ' After placing Dairy and Bakery, the string is vbTab Dairy
                                    ' vbTab Bakery. The InStr check appends a closing tab, so
                                    ' Dairy is found whole, while a shorter name such as Dai is
                                    ' not matched inside it.
                                    strStartingCategories &= vbTab & CategoryStoreMapping.ThisCategoryName
                                End If
                            End If
                        End If
                    End If
                Next
            End If

            pictTriangle.Visible = False
            panelCategories.Visible = True
            ShowAllCategories(butCategoriesAll)
            ' i has already moved past the last filled button, so i - 1 is the count shown. It is
            ' 0 when the query returned nothing, and 5 after butCategory01 to butCategory05 were
            ' filled.
            HighestShownCategory = i - 1
        Else
            pictTriangle.Visible = False
            panelCategories.Visible = False
        End If


        ' PopulateMasterList empties the quick-find box, so its clear icon is hidden, along with
        ' the quick-comment one.
        pictClearQuickFind.Visible = False
        pictClearQuickComment.Visible = False


    End Sub

    ''' <summary>
    ''' intCategory 0 means every item mapped to the current store, and any other value keeps only
    ''' items whose master CategoryID equals it. Items are added in the order the join yields them,
    ''' each as a ListItem carrying the name and ItemID.
    ''' </summary>
    Private Sub PopulateMasterList(Optional ByVal intCategory As Integer = 0)

        Dim intCount As Integer
        Dim strFirstChar As String
        Dim strPrevChar As String

        ' master list
        Dim intMaxStringWidth As Integer = 0

        Dim tempMenuFont As Drawing.Font = lstMasterList.Font

        SetMouseCursor(Me, enumMouseCursor.Hourglass)

        ' The triangle is hidden only for the unfiltered list. For a category, it keeps whatever
        ' state the caller left.
        If intCategory = 0 Then
            pictTriangle.Visible = False
        End If

        lstMasterList.Items.Clear()

        If intCategory = 0 Then
            Dim query = From ItemAisleMapping In ItemAisleMappings _
                                    Join MasterListItem In MasterListItems _
                                    On ItemAisleMapping.Field(Of Integer)("ItemID") Equals MasterListItem.Field(Of Integer)("ItemID") _
                                    Where ItemAisleMapping.Field(Of Integer)("StoreID") = gintCurrentStoreID _
                                    Select New With {Key .ThisItemID = ItemAisleMapping.Field(Of Integer)("ItemID"),
                                        Key .ThisItemName = MasterListItem.Field(Of String)("ItemName")}

            If query.Count > 0 Then
                For Each Item In query
                    lstMasterList.Items.Add(New ListItem(Item.ThisItemName, Item.ThisItemID))
                    ' Widths are measured only when intMasterListColumnWidthFactor is -1, and any
                    ' other value leaves ColumnWidth untouched. The column then becomes the pixel
                    ' width of the widest name in the list's font.
                    If intMasterListColumnWidthFactor = -1 Then
                        Dim intStringWidth As Integer = TextRenderer.MeasureText(Item.ThisItemName, tempMenuFont).Width
                        If intStringWidth > intMaxStringWidth Then
                            intMaxStringWidth = intStringWidth
                        End If
                    End If
                Next

                If intMasterListColumnWidthFactor = -1 Then
                    lstMasterList.ColumnWidth = intMaxStringWidth
                End If
            End If

        Else

            Dim query = From ItemAisleMapping In ItemAisleMappings _
                Join MasterListItem In MasterListItems _
                    On ItemAisleMapping.Field(Of Integer)("ItemID") Equals MasterListItem.Field(Of Integer)("ItemID") _
                Where ItemAisleMapping.Field(Of Integer)("StoreID") = gintCurrentStoreID _
                          And (intCategory = 0 OrElse MasterListItem.Field(Of Integer)("CategoryID") = intCategory) _
                Select New With {Key .ThisItemID = ItemAisleMapping.Field(Of Integer)("ItemID"),
                    Key .ThisItemName = MasterListItem.Field(Of String)("ItemName"),
                    Key .ThisCategoryID = MasterListItem.Field(Of Integer)("CategoryID")}

            If query.Count > 0 Then
                For Each Item In query
                    lstMasterList.Items.Add(New ListItem(Item.ThisItemName, Item.ThisItemID))
                    If intMasterListColumnWidthFactor = -1 Then
                        Dim intStringWidth As Integer = TextRenderer.MeasureText(Item.ThisItemName, tempMenuFont).Width
                        If intStringWidth > intMaxStringWidth Then
                            intMaxStringWidth = intStringWidth
                        End If
                    End If
                Next

                If intMasterListColumnWidthFactor = -1 Then
                    lstMasterList.ColumnWidth = intMaxStringWidth
                End If
            End If

        End If

        strPrevChar = ""

        ' FirstLetterPositions is rebuilt from empty, and every jump label starts disabled, so
        ' letters from the previous list do not stay active.
        FirstLetterPositions.Clear()

        lblJumpA.Enabled = False
        lblJumpB.Enabled = False
        lblJumpC.Enabled = False
        lblJumpD.Enabled = False
        lblJumpE.Enabled = False
        lblJumpF.Enabled = False
        lblJumpG.Enabled = False
        lblJumpH.Enabled = False
        lblJumpI.Enabled = False
        lblJumpJ.Enabled = False
        lblJumpK.Enabled = False
        lblJumpL.Enabled = False
        lblJumpM.Enabled = False
        lblJumpN.Enabled = False
        lblJumpO.Enabled = False
        lblJumpP.Enabled = False
        lblJumpQ.Enabled = False
        lblJumpR.Enabled = False
        lblJumpS.Enabled = False
        lblJumpT.Enabled = False
        lblJumpU.Enabled = False
        lblJumpV.Enabled = False
        lblJumpW.Enabled = False
        lblJumpX.Enabled = False
        lblJumpY.Enabled = False
        lblJumpZ.Enabled = False

        If lstMasterList.Items.Count > 0 Then
            For intCount = 0 To lstMasterList.Items.Count - 1
                ' build full first char list
                strFirstChar = UCase(Strings.Left(lstMasterList.Items(intCount).ToString, 1))

                Dim arrFormControls() As Control
                arrFormControls = Me.Controls.Find("lblJump" & strFirstChar, True)

                ' A first character with no matching lblJump label, such as a digit, is skipped
                ' but still becomes strPrevChar. A letter is recorded where a run of it starts:
                ' Apples, Avocado, Bread give A at 0 and B at 2.
                If arrFormControls.Length > 0 Then
                    If intCount = 0 Then
                        FirstLetterPositions.Add(intCount, strFirstChar)
                        arrFormControls(0).Enabled = True
                    ElseIf strFirstChar <> strPrevChar Then
                        FirstLetterPositions.Add(intCount, strFirstChar)
                        arrFormControls(0).Enabled = True
                    End If
                End If

                strPrevChar = strFirstChar

            Next
        End If

        ' Every letter A to Z not recorded above gets -1. Any lookup by letter then finds an
        ' entry, and lblJump_Click tests for -1 instead of a missing letter.
        For intCount = Asc("A") To Asc("Z")
            If FirstLetterPositions.Contains(Chr(intCount)) = False Then
                FirstLetterPositions.Add(-1, Chr(intCount))
            End If
        Next

        txtQuickFind.Text = ""

        SetMouseCursor(Me, enumMouseCursor.Arrow)
    End Sub

    ''' <summary>
    ''' Measures every item now in the list, whatever intMasterListColumnWidthFactor holds, and sets
    ''' the column to the widest one.
    ''' </summary>
    Private Sub AutoSetMainListColumnWidth()
        Dim intCount As Integer
        ' master list
        Dim intMaxStringWidth As Integer = 0
        Dim intStringWidth As Integer

        Dim tempMenuFont As Drawing.Font = lstMasterList.Font

        If lstMasterList.Items.Count() > 0 Then
            SetMouseCursor(Me, enumMouseCursor.Hourglass)

            For intCount = 0 To lstMasterList.Items.Count - 1
                intStringWidth = TextRenderer.MeasureText(lstMasterList.Items(intCount).ToString, tempMenuFont).Width
                If intStringWidth > intMaxStringWidth Then
                    intMaxStringWidth = intStringWidth
                End If
            Next
            lstMasterList.ColumnWidth = intMaxStringWidth
            SetMouseCursor(Me, enumMouseCursor.Arrow)
        Else
            ' With nothing to measure, the width falls back to 21 times the font size. An 8.25
            ' point font gives CInt(173.25) = 173 pixels.
            lstMasterList.ColumnWidth = CInt(lstMasterList.Font.Size * 21)
        End If

    End Sub

    Private Sub UpdateStatusBarListItems()
        ' Uses the same plural rule as the store count: only exactly one item stays singular.
        statuslabelListItems.Text = SHOPPING_LIST_LABEL & lstShoppingList.Items.Count & LABEL_ITEM
        If lstShoppingList.Items.Count <> 1 Then
            statuslabelListItems.Text &= "s"
        End If
    End Sub

    ''' <summary>
    ''' Whole-list actions follow whether the list has items, and selection actions follow whether
    ''' anything is selected. Call it after any change to the list's items or selection, so the
    ''' buttons, menu items and context menu stay in step.
    ''' </summary>
    Private Sub EnableOrDisableShoppingListFunctions()
        Dim booListHasItems As Boolean = lstShoppingList.Items.Count > 0
        Dim booHasSelectedItem As Boolean = lstShoppingList.SelectedItems.Count > 0

        butPrint.Enabled = booListHasItems
        butSaveList.Enabled = booListHasItems
        butSaveRecipe.Enabled = booListHasItems
        butClearList.Enabled = booListHasItems

        DeliverCurrentListMenuItem.Enabled = booListHasItems
        ClearCurrentListMenuItem.Enabled = booListHasItems
        SaveCurrentListMenuItem.Enabled = booListHasItems
        SaveRecipeEntireListMenuItem.Enabled = booListHasItems
        SaveRecipeSelectedMenuItem.Enabled = booHasSelectedItem

        ContextMenuShoppingListComment.Enabled = booHasSelectedItem
        ContextMenuShoppingListRemoveItem.Enabled = booHasSelectedItem
        ContextMenuShoppingListSelectAll.Enabled = booListHasItems

        butComment.Enabled = booHasSelectedItem
        butRemoveItem.Enabled = booHasSelectedItem
        butDone.Enabled = booListHasItems

        ' The remove caption switches to DIALOG_CONFIRM_REMOVE_ITEMS_TITLE for two or more
        ' selected items, and back to the singular text for zero or one.
        If lstShoppingList.SelectedItems.Count > 1 Then
            butRemoveItem.Text = DIALOG_CONFIRM_REMOVE_ITEMS_TITLE
            ContextMenuShoppingListRemoveItem.Text = DIALOG_CONFIRM_REMOVE_ITEMS_TITLE
        Else
            butRemoveItem.Text = REMOVE_BUTTON_TEXT_SINGULAR
            ContextMenuShoppingListRemoveItem.Text = REMOVE_BUTTON_TEXT_SINGULAR

        End If
    End Sub

    ' JUMP TO

    Private Sub lblJump_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblJumpB.Click, lblJumpA.Click, lblJumpC.Click, lblJumpD.Click, lblJumpE.Click, lblJumpZ.Click, lblJumpF.Click, lblJumpY.Click, lblJumpG.Click, lblJumpX.Click, lblJumpH.Click, lblJumpW.Click, lblJumpI.Click, lblJumpV.Click, lblJumpJ.Click, lblJumpU.Click, lblJumpK.Click, lblJumpT.Click, lblJumpL.Click, lblJumpS.Click, lblJumpM.Click, lblJumpR.Click, lblJumpN.Click, lblJumpQ.Click, lblJumpO.Click, lblJumpP.Click
        ' The letter is the last character of the clicked label's name, so lblJumpM looks up M.
        ' PopulateMasterList gives every letter an entry, with -1 for a letter that starts no
        ' item.
        intFlashIndex = FirstLetterPositions(Strings.Right(sender.name, 1))
        If intFlashIndex = -1 Then
            Beep()
        Else
            ' Setting TopIndex scrolls the letter's first item to the top before it is selected.
            ' intFlashIndex keeps that index after this handler returns, and timerFlash is then
            ' enabled.
            lstMasterList.TopIndex = intFlashIndex
            lstMasterList.SelectedIndex = intFlashIndex
            timerFlash.Enabled = True
        End If
        txtQuickFind.Text = ""
    End Sub

    Private Sub lblJump_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblJumpB.MouseEnter, lblJumpA.MouseEnter, lblJumpC.MouseEnter, lblJumpD.MouseEnter, lblJumpE.MouseEnter, lblJumpZ.MouseEnter, lblJumpF.MouseEnter, lblJumpY.MouseEnter, lblJumpG.MouseEnter, lblJumpX.MouseEnter, lblJumpH.MouseEnter, lblJumpW.MouseEnter, lblJumpI.MouseEnter, lblJumpV.MouseEnter, lblJumpJ.MouseEnter, lblJumpU.MouseEnter, lblJumpK.MouseEnter, lblJumpT.MouseEnter, lblJumpL.MouseEnter, lblJumpS.MouseEnter, lblJumpM.MouseEnter, lblJumpR.MouseEnter, lblJumpN.MouseEnter, lblJumpQ.MouseEnter, lblJumpO.MouseEnter, lblJumpP.MouseEnter
        ' Mono recreates the label's window when its border changes, raising MouseLeave and
        ' MouseEnter with the pointer still on it: the letter already enlarged is left as it is.
        If sender Is CurrentJumpLetter Then Exit Sub
        ' The letter enlarged before is shrunk back first, so at most one label is enlarged at a
        ' time.
        ResetJumpLetter(CurrentJumpLetter)
        CurrentJumpLetter = CType(sender, System.Windows.Forms.Label)
        With CurrentJumpLetter
            ' Enlarging moves the label 5 pixels left and up to the top edge, and makes it 10
            ' wider and 24 high. ResetJumpLetter undoes exactly these offsets, so both must change
            ' together, or labels drift a little on every hover.
            .Font = New System.Drawing.Font(.Font.FontFamily.ToString(), 12.0!)
            .Location = New System.Drawing.Point(.Location.X - 5, 0)
            .Size = New System.Drawing.Size(.Size.Width + 10, 24)
            .ForeColor = SystemColors.HotTrack
            .BorderStyle = BorderStyle.FixedSingle
            .BringToFront()
            .Cursor = Cursors.Hand

        End With
    End Sub

    Private Sub lblJump_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblJumpB.MouseLeave, lblJumpA.MouseLeave, lblJumpC.MouseLeave, lblJumpD.MouseLeave, lblJumpE.MouseLeave, lblJumpZ.MouseLeave, lblJumpF.MouseLeave, lblJumpY.MouseLeave, lblJumpG.MouseLeave, lblJumpX.MouseLeave, lblJumpH.MouseLeave, lblJumpW.MouseLeave, lblJumpI.MouseLeave, lblJumpV.MouseLeave, lblJumpJ.MouseLeave, lblJumpU.MouseLeave, lblJumpK.MouseLeave, lblJumpT.MouseLeave, lblJumpL.MouseLeave, lblJumpS.MouseLeave, lblJumpM.MouseLeave, lblJumpR.MouseLeave, lblJumpN.MouseLeave, lblJumpQ.MouseLeave, lblJumpO.MouseLeave, lblJumpP.MouseLeave
        ' A leave raised while the pointer is still inside the label is ignored. This pairs with
        ' the check at the top of lblJump_MouseEnter.
        If sender.ClientRectangle.Contains(sender.PointToClient(Cursor.Position)) Then Exit Sub
        ResetJumpLetter(CurrentJumpLetter)
    End Sub

    ''' <summary>
    ''' Entering the surrounding panel shrinks any enlarged letter. This also covers a leave that
    ''' was ignored while the pointer was still on the label.
    ''' </summary>
    Private Sub panelJumpTo_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles panelJumpTo.MouseEnter
        ResetJumpLetter(CurrentJumpLetter)
    End Sub

    Private Sub panelMasterListControls_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles panelMasterListControls.MouseEnter
        ResetJumpLetter(CurrentJumpLetter)
    End Sub

    ''' <summary>
    ''' ByRef lets the call clear the caller's variable: passing CurrentJumpLetter sets it to
    ''' Nothing. A second reset then does nothing, instead of shifting the label another 5 right and
    ''' narrowing it again. A label of Nothing is ignored.
    ''' </summary>
    Private Sub ResetJumpLetter(ByRef ThisJumpLabel As System.Windows.Forms.Label)
        If Not IsNothing(ThisJumpLabel) Then
            With ThisJumpLabel
                ' 8.25 point, y = 5 and height 14 are the resting values. The x and width changes
                ' reverse the 5 and 10 applied when enlarging.
                .Font = New System.Drawing.Font(.Font.FontFamily.ToString(), 8.25!)
                .Location = New System.Drawing.Point(.Location.X + 5, 5)
                .Size = New System.Drawing.Size(.Size.Width - 10, 14)
                .ForeColor = SystemColors.ControlText
                .BorderStyle = BorderStyle.None
                .Cursor = Cursors.Default
            End With
            ThisJumpLabel = Nothing
        End If
    End Sub

End Class
