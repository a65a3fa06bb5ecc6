' Runs the Categories and Store Info tabs of the store editing form. Checking or unchecking a
' category adds or deletes its row in editCategoryStoreMappings for gintCurrentStoreID. It also
' keeps comboCategory in category Sequence order, refreshes the status label and calls
' FlagChangesMade. The image button loops an open-file dialog until a usable PNG is chosen or the
' dialog is cancelled, copying outside files into gstrCategoryImagesFolder. Store info edits are
' copied into the strEditCurrent fields whenever they differ from the gstrCurrent values. The
' flags booSuspendItemCheck and booDisableStoreInfoTextChangedEvent let programmatic changes
' bypass these handlers.
Imports System.IO

Partial Public Class EditStoreForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Status label prefixes. The first is used when every listed category is checked for the
    ''' store; the second precedes a checked/total count.
    ''' </summary>
    Private Const LABEL_CATEGORIES As String = "Categories: "
    Private Const LABEL_CATEGORIES_STORE_TOTAL As String = "Categories (store/all): "

    ' General
    ' End General

    ' Categories Tab
    Private Const SELECT_IMAGE_FILES As String = "Select Image File for Category "
    Private Const PNG_FILE_MASK As String = "PNG files|*.png"
    Private Const DIALOG_IMAGE_PROBLEM_TITLE As String = "Unable to Use Selected Image File"
    Private Const DIALOG_WRONG_IMAGE_TYPE As String = "The selected image file must be in PNG format."
    Private Const DIALOG_WRONG_IMAGE_SIZE As String = "The selected file must contain a valid PNG image that is 50x50 pixels in size."
    Private Const DIALOG_CONFIRM_REMOVE_CATEGORY_TITLE As String = "Remove Category"
    ''' <summary>
    ''' Middle fragment of the removal warning, which is built as the item count, this text, the
    ''' category name, then DIALOG_CONFIRM_REMOVE_CATEGORY2A.
    ''' </summary>
    Private Const DIALOG_CONFIRM_REMOVE_CATEGORY1 As String = " items are currently assigned to category '"

    ' End Categories Tab

    ' Store Info Tab
    ' End Store Info Tab

    Public Class ListViewItemComparer
        Implements IComparer
        ''' <summary>
        ''' Column index to compare and the sort direction; the parameterless constructor gives
        ''' column 0, ascending.
        ''' </summary>
        Private col As Integer
        Private order As SortOrder
        Public Sub New()
            col = 0
            order = SortOrder.Ascending
        End Sub
        Public Sub New(ByVal column As Integer, ByVal order As SortOrder)
            col = column
            Me.order = order
        End Sub
        ''' <summary>
        ''' Column 1 holds aisle names, which are ordered by each aisle's Sequence value in
        ''' editDefinedAisles rather than alphabetically; every other column uses a plain string
        ''' compare of its subitem text.
        ''' </summary>
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
            Dim returnVal As Integer = -1
            ' Sort aisle names by the aisle's sort order
            If col = 1 Then
                ' Each aisle name shown must match a row in editDefinedAisles, because the code
                ' reads xRows(0) and yRows(0) without checking for an empty result.
                Dim xRows() As DataRow = editDefinedAisles.Select("AisleName=" & InApostrophes(CType(x, ListViewItem).SubItems(1).Text))
                Dim yRows() As DataRow = editDefinedAisles.Select("AisleName=" & InApostrophes(CType(y, ListViewItem).SubItems(1).Text))
                ' Zero padding makes the string compare follow numeric order: sequences 9 and 10
                ' become "00009" and "00010", which sort correctly, whereas "9" and "10" would
                ' not.
                Dim xSortSeq As String = Format(xRows(0).Item("Sequence"), "00000")
                Dim ySortSeq As String = Format(yRows(0).Item("Sequence"), "00000")
                returnVal = String.Compare(xSortSeq, ySortSeq)
            Else
                returnVal = String.Compare(CType(x, ListViewItem).SubItems(col).Text, CType(y, ListViewItem).SubItems(col).Text)
            End If
            ' Negating the result reverses the order for descending sorts.
            If order = SortOrder.Descending Then _
                returnVal *= -1
            Return returnVal
        End Function
    End Class

#Region "Categories Tab"

    ''' <summary>
    ''' ItemCheck is raised before the item's state changes, so e.NewValue holds the state about to
    ''' take effect and CheckedItems still reflects the old state.
    ''' </summary>
    Private Sub chklistCategories_ItemCheck(sender As Object, e As ItemCheckEventArgs) _
    Handles chklistCategories.ItemCheck

        ' Occurs just before an item's check state changes. If booSuspendItemCheck is false, then we assume
        ' that this changed was initiated by the user; if true, it was in response to something programmatic 
        ' (i.e. selecting an item in the categories listview')

        Dim intNewCheckedItemCount, intItemCountInCategory, intCurrentCategoryID, intCurrentCheckboxPosition As Integer
        Dim strCurrentCategoryName As String = ""

        ' Changes made by code set this flag first, so only user clicks update the mappings and
        ' the combo.
        If Not booSuspendItemCheck Then

            strCurrentCategoryName = CType(chklistCategories.Items(e.Index), String)
            ' The category's ID is found by its displayed name, and the item count is then taken
            ' for that ID.
            intCurrentCategoryID = CType(TableLookUp(editDefinedCategories, "CategoryName", strCurrentCategoryName, "CategoryID"), Integer)
            intItemCountInCategory = NumberOfItemsUsing(QUERY_ITEMS_IN_CATEGORY_ALLSTORES, intCurrentCategoryID)

            ' Unchecking a category that items use needs confirmation; if there are no such items,
            ' the mappings are removed without asking.
            If e.NewValue = CheckState.Unchecked Then
                If intItemCountInCategory > 0 Then
                    ' User is removing a category that one or more of the store's item's belong to
                    ' Warn user that this action will also unassign the category from the item(s)
                    If Not UserAnsweredAlertYes(intItemCountInCategory.ToString & DIALOG_CONFIRM_REMOVE_CATEGORY1 & _
                                                 strCurrentCategoryName & DIALOG_CONFIRM_REMOVE_CATEGORY2A, _
                                                 DIALOG_CONFIRM_REMOVE_CATEGORY_TITLE) Then
                        ' User canceled the action. Restore the checkbox and cancel this procedure
                        booSuspendItemCheck = True
                        ' Setting NewValue back to Checked keeps the item checked when the user
                        ' declines the warning.
                        e.NewValue = CheckState.Checked
                        booSuspendItemCheck = False
                        Exit Sub
                    End If
                End If
                ' All items using this category must be unassigned here in preparation
                ' for updating the StoreCategoryMapping table upon save
                Dim dtrCategoryUnassign() As DataRow
                ' Only the current store's mapping rows are removed. DataRow.Delete marks loaded
                ' rows as deleted and drops rows added since the last load, so the later save
                ' applies the removal.
                dtrCategoryUnassign = editCategoryStoreMappings.Select("CategoryID=" & intCurrentCategoryID & _
                            " AND StoreID=" & gintCurrentStoreID)
                If dtrCategoryUnassign.Count > 0 Then
                    For Each drow As DataRow In dtrCategoryUnassign
                        drow.Delete()
                    Next
                End If
                ' If the category is unchecked, or should be unchecked, remove it from the category dropdown combo
                intCurrentCheckboxPosition = comboCategory.FindStringExact(strCurrentCategoryName)
                If intCurrentCheckboxPosition <> -1 Then
                    ' If the removed category is currently selected, the selection first moves to
                    ' the combo's last entry so it never rests on a removed item.
                    If comboCategory.SelectedItem.ToString = strCurrentCategoryName Then _
                        comboCategory.SelectedIndex = comboCategory.Items.Count - 1
                    comboCategory.Items.RemoveAt(intCurrentCheckboxPosition)
                End If
            Else
                Dim dtlistCategory() As DataRow
                Dim dtr As DataRow

                ' Case: Newly selected category; none of current store's items are assigned to it
                ' The CategoryStoreMapping table may already have a row for the category, from 
                ' unsaved changes that were made by the user, but in any case, no need to add a new row     
                dtlistCategory = editCategoryStoreMappings.Select("CategoryID=" & intCurrentCategoryID & _
                                 " AND StoreID=" & gintCurrentStoreID)
                ' A mapping row is added only when none exists, so rechecking a category before
                ' saving never creates duplicates.
                If dtlistCategory.Count = 0 Then
                    dtr = editCategoryStoreMappings.NewRow
                    dtr.Item("StoreID") = gintCurrentStoreID
                    dtr.Item("CategoryID") = intCurrentCategoryID
                    editCategoryStoreMappings.Rows.Add(dtr)
                End If

                ' Add the category to the category dropdown combo in the listed order
                Dim intDropdownWriteAt As Integer
                Dim intCurrentListedPosition, intNextListedPosition As Integer
                ' The combo keeps one trailing entry, and new categories are inserted before it. A
                ' count of 1 means no categories are listed yet, so the new one goes at position
                ' 0.
                If comboCategory.Items.Count = 1 Then
                    comboCategory.Items.Insert(0, strCurrentCategoryName)
                Else
                    intCurrentListedPosition = CType(TableLookUp(editDefinedCategories, "CategoryName", strCurrentCategoryName, "Sequence"), Integer)
                    ' Defaults to just before the trailing entry. For example, with A (seq 1), C
                    ' (seq 3) and the trailing entry, checking B (seq 2) finds C's 3 > 2 at index
                    ' 1, giving A, B, C and then the trailing entry.
                    intDropdownWriteAt = comboCategory.Items.Count - 1
                    For intCurrentCheckboxPosition = 0 To comboCategory.Items.Count - 2
                        intNextListedPosition = CType(TableLookUp(editDefinedCategories, "CategoryName", comboCategory.Items(intCurrentCheckboxPosition).ToString, "Sequence"), Integer)
                        If intCurrentListedPosition < intNextListedPosition Then
                            intDropdownWriteAt = intCurrentCheckboxPosition
                            Exit For
                        End If
                    Next
                    comboCategory.Items.Insert(intDropdownWriteAt, strCurrentCategoryName)
                End If
            End If

            ' Because CheckedItems does not yet include this change, the count is adjusted by one.
            ' For example, 3 checked out of 5 and checking one gives "Categories (store/all):
            ' 4/5", while reaching 5 gives "Categories: 5".
            If e.NewValue = CheckState.Checked Then
                intNewCheckedItemCount = chklistCategories.CheckedItems.Count + 1
            Else
                intNewCheckedItemCount = chklistCategories.CheckedItems.Count - 1
            End If
            If intNewCheckedItemCount = lstCategories.Items.Count Then
                statuslabelListCategories.Text = LABEL_CATEGORIES & lstCategories.Items.Count.ToString
            Else
                statuslabelListCategories.Text = LABEL_CATEGORIES_STORE_TOTAL & intNewCheckedItemCount.ToString & "/" & lstCategories.Items.Count.ToString
            End If

            boochklistCategoriesClickEvent = True ' This tells the tab control sub to ignore the next click; used when the user initiated the action
            FlagChangesMade()
            boochklistCategoriesClickEvent = False

        End If

    End Sub

    Private Sub txtCategoryName_GotFocus(sender As Object, e As EventArgs) _
    Handles txtCategoryName.GotFocus, lstCategories.GotFocus, chklistCategories.GotFocus
        ' Records which Categories tab control last had focus, so other code in the form can refer
        ' to it.
        CategoriesTabFieldWithFocus = sender
    End Sub

    Private Sub butCategorySelectImage_Click(sender As Object, e As EventArgs) Handles butCategorySelectImage.Click

        Dim strQualifiedFilespec, strCurrentFolder, strFinalNamedAndLocatedFilespec As String
        ' Starts True so the dialog opens at least once; each failure sets it again to reopen the
        ' dialog, and Cancel leaves it False to end the loop.
        Dim booRedo As Boolean = True

        Dim SelectImage As New OpenFileDialog
        With SelectImage
            .Title = SELECT_IMAGE_FILES & txtCategoryName.Text
            .Filter = PNG_FILE_MASK
            .InitialDirectory = gstrCategoryImagesFolder
            .Multiselect = False
            .DefaultExt = "png"
            .ValidateNames = True
        End With

        Do While booRedo
            booRedo = False
            If SelectImage.ShowDialog() = DialogResult.OK Then
                strQualifiedFilespec = SelectImage.FileName
                strCurrentFolder = Path.GetDirectoryName(strQualifiedFilespec)
                ' The extension test lower-cases the last four characters, so ".PNG" is accepted
                ' as well as ".png".
                If File.Exists(strQualifiedFilespec) And LCase(Microsoft.VisualBasic.Strings.Right(strQualifiedFilespec, 4)) = ".png" Then
                    ' A file outside the images folder is copied into it under the same name,
                    ' overwriting any existing file, and the path then points to the copy.
                    If strCurrentFolder <> gstrCategoryImagesFolder Then
                        Try
                            strFinalNamedAndLocatedFilespec = Path.Combine(gstrCategoryImagesFolder, SelectImage.SafeFileName)
                            File.Copy(strQualifiedFilespec, strFinalNamedAndLocatedFilespec, True)
                            strQualifiedFilespec = strFinalNamedAndLocatedFilespec
                        Catch ex As Exception
                            ShowAlert(String.Format(DIALOG_CANT_COPY_IMAGE_FILE, gstrCategoryImagesFolder), DIALOG_IMAGE_PROBLEM_TITLE)
                            booRedo = True
                        End Try
                    End If
                Else
                    ShowAlert(DIALOG_WRONG_IMAGE_TYPE, DIALOG_IMAGE_PROBLEM_TITLE)
                    booRedo = True
                End If

                ' The size check reads the file at the final path, which is the copy when one was
                ' made.
                If Not booRedo Then
                    If CorrectIconSize(strQualifiedFilespec) Then
                        Try
                            butCategoryAppearance.Image = Image.FromFile(strQualifiedFilespec)
                            ' Only the file name is kept, so the image is expected to live in
                            ' gstrCategoryImagesFolder.
                            strSelectedCategoryImageFilespec = SelectImage.SafeFileName
                            butCategoryRemoveImage.Enabled = True
                            booImageChanged = True
                            EnableCategoryReplaceButton()
                            If Trim(txtCategoryName.Text) = "" Then _
                                txtCategoryName.Focus()
                            ' When a listed category is selected and can be updated, Enter is
                            ' routed to the Update button.
                            If butCategoryUpdate.Enabled And lstCategories.SelectedItems.Count > 0 Then
                                AcceptButton = butCategoryUpdate
                                butCategoryUpdate.Focus()
                            End If
                        Catch
                            ' image file is corrupt or otherwise non-viewable, so treat as wrong format
                            ShowAlert(DIALOG_WRONG_IMAGE_TYPE, DIALOG_IMAGE_PROBLEM_TITLE)
                            ' Clearing the preview and disabling Remove keeps the button state
                            ' consistent with having no image.
                            butCategoryAppearance.Image = Nothing
                            butCategoryRemoveImage.Enabled = False
                            booRedo = True
                        End Try
                    Else
                        ShowAlert(DIALOG_WRONG_IMAGE_SIZE, DIALOG_IMAGE_PROBLEM_TITLE)
                        booRedo = True
                        ' A wrongly sized file is deleted only when it was copied in by this
                        ' handler; files already in the images folder are left alone.
                        If strCurrentFolder <> gstrCategoryImagesFolder Then
                            Try
                                File.Delete(strQualifiedFilespec)
                            Catch ex As Exception
                            End Try
                        End If
                    End If
                End If
            End If
        Loop
        SelectImage.Dispose()

    End Sub

    ''' <summary>
    ''' Returns True for any image no larger than 50 pixels in either dimension, so 48x50 passes and
    ''' 64x64 fails. An unreadable file returns False.
    ''' </summary>
    Private Function CorrectIconSize(strFileSpec As String) As Boolean

        ' Assumes that strFileSpec has already passed the PNG test

        Dim imgTest As Image

        Try
            imgTest = Image.FromFile(strFileSpec)
            If imgTest.Width <= 50 And imgTest.Height <= 50 Then
                CorrectIconSize = True
            Else
                CorrectIconSize = False
            End If
            ' Disposing the test image releases the file that Image.FromFile keeps open.
            imgTest.Dispose()
        Catch ex As Exception
            CorrectIconSize = False
        End Try

    End Function

    ''' <summary>
    ''' Clears the stored file name and the preview, then calls UpdateCategory so the removal is
    ''' applied right away.
    ''' </summary>
    Private Sub butCategoryRemoveImage_Click(sender As Object, e As EventArgs) Handles butCategoryRemoveImage.Click
        strSelectedCategoryImageFilespec = ""
        butCategoryAppearance.Image = Nothing
        butCategoryRemoveImage.Enabled = False
        booImageChanged = True
        UpdateCategory()
    End Sub

#End Region

#Region "Store Info Tab"

    ''' <summary>
    ''' Each field is compared separately with its stored value. A differing field stores its
    ''' trimmed text and flags changes, so one event can call FlagChangesMade more than once.
    ''' </summary>
    Private Sub StoreInfoFields_TextChanged(sender As Object, e As EventArgs) Handles txtStoreName.TextChanged, txtStoreCity.TextChanged, txtStoreState.TextChanged, _
    txtStoreZip.TextChanged, txtStorePrintNote.TextChanged
        If Not booDisableStoreInfoTextChangedEvent Then
            ' The comparison uses the untrimmed text, so added spaces alone count as a change.
            If txtStoreName.Text <> gstrCurrentStoreName Then
                strEditCurrentStoreName = Trim(txtStoreName.Text)
                FlagChangesMade()
            End If
            If txtStoreCity.Text <> gstrCurrentStoreCity Then
                strEditCurrentStoreCity = Trim(txtStoreCity.Text)
                FlagChangesMade()
            End If
            If txtStoreState.Text <> gstrCurrentStoreState Then
                strEditCurrentStoreState = Trim(txtStoreState.Text)
                FlagChangesMade()
            End If
            If txtStoreZip.Text <> gstrCurrentStoreZip Then
                strEditCurrentStoreZip = Trim(txtStoreZip.Text)
                FlagChangesMade()
            End If
            If txtStorePrintNote.Text <> gstrCurrentStorePrintNote Then
                strEditCurrentStorePrintNote = Trim(txtStorePrintNote.Text)
                FlagChangesMade()
            End If
        End If

        ' Store name and city are highlighted while empty; typing any text clears the highlight,
        ' even while the change flag is suppressed. Because sender is an Object, its Name and Text
        ' are resolved at run time.
        If sender.Name = txtStoreName.Name Or sender.Name = txtStoreCity.Name Then
            If Len(sender.Text) > 0 Then
                HighlightTextBox(sender, False)
            End If
        End If

    End Sub

    Private Sub comboSavedList_SelectedIndexChanged(sender As Object, e As EventArgs) Handles comboSavedList.SelectedIndexChanged
        If Not booDisableStoreInfoTextChangedEvent Then
            ' The selected list name is recorded only when it differs from the store's current
            ' default saved list.
            If comboSavedList.SelectedItem.ToString <> gstrCurrentStoreDefaultSavedList Then
                strEditCurrentStoreDefaultSavedList = comboSavedList.SelectedItem.ToString
                FlagChangesMade()
            End If
        End If
    End Sub

    Private Sub StoreInfoFields_GotFocus(sender As Object, e As EventArgs) Handles txtStoreName.GotFocus, txtStoreCity.GotFocus, _
    txtStoreState.GotFocus, txtStoreZip.GotFocus
        StoreInfoTabFieldWithFocus = sender
    End Sub

    Private Sub TextBoxes_LostFocus(sender As TextBox, e As EventArgs) Handles txtStoreName.LostFocus, txtStoreCity.LostFocus, _
    txtStoreState.LostFocus, txtStoreZip.LostFocus

        ' Trimming rewrites Text, which raises TextChanged again, so the trimmed value is what
        ' gets stored. An empty name or city is then highlighted.
        sender.Text = Trim(sender.Text)
        If sender.Name = txtStoreName.Name Or sender.Name = txtStoreCity.Name Then
            If Len(sender.Text) = 0 Then
                HighlightTextBox(sender, True)
            Else
                HighlightTextBox(sender, False)
            End If
        End If

    End Sub

#End Region

End Class
