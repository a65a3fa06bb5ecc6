Imports SLM5

Public Class EditStoreTests

    ''' <summary>
    ''' Clears the selection first so only the named row ends up selected; First throws when no row
    ''' has exactly that text, so a missing or renamed entry fails the test here rather than at a
    ''' later assert.
    ''' </summary>
    Private Shared Sub SelectRow(ByVal lst As ListView, ByVal strText As String)
        lst.SelectedItems.Clear()
        lst.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = strText).Selected = True
    End Sub

    ' Opens Edit Store, runs the edits, then OK; the message boxes on the way get the answers.
    Private Shared Function EditStore(ByVal frm As MainForm, ByVal edits As Action(Of EditStoreForm), ParamArray answers() As Action(Of Form)) As DialogAnswers
        ' The edit action goes first, so the Edit Store dialog is the first form answered and its
        ' entry is Seen(0); the message boxes raised while editing or on OK follow from Seen(1)
        ' on, in the order the answers are given.
        Dim all As New List(Of Action(Of Form)) From {Sub(f)
                                                          edits(DirectCast(f, EditStoreForm))
                                                      End Sub}
        all.AddRange(answers)
        Dim dialogs As New DialogAnswers(all.ToArray())
        ' All of the editing, OK and any confirmations happen inside this one click; the answers
        ' object is disposed afterwards but still returned so the caller can read what each dialog
        ' showed.
        Using dialogs
            Click(frm, "butEditStore_Click")
        End Using
        Return dialogs
    End Function

    <Fact>
    Public Sub ItemsTabAddsUpdatesAndRemovesItems()
        OnUiThread(
            Sub()
                NewUserData()
                Dim frm As MainForm = StartMainForm()
                ' Milk and eggs are put on a list that is then saved, so removing one of them from
                ' the store has to warn about the saved list.
                MainWindowTests.AddItems(frm, "milk", "eggs")
                Using New DialogAnswers(SaveListAs("Weekly"))
                    Click(frm, "SaveCurrentListMenuItem_Click")
                End Using
                Dim dialogs As DialogAnswers = EditStore(frm,
                    Sub(dlg)
                        dlg.txtItem.Text = "kumquats"
                        dlg.comboAisle.SelectedItem = "1"
                        dlg.comboCategory.SelectedItem = "Fresh Produce"
                        Click(dlg, "butItemAdd_Click")
                        ' Selecting eggs loads it into the edit boxes; the new name and aisle then
                        ' replace that item rather than adding another.
                        SelectRow(dlg.lstMasterList, "eggs")
                        dlg.txtItem.Text = "free range eggs"
                        dlg.comboAisle.SelectedItem = "4"
                        Click(dlg, "butItemUpdate_Click")
                        SelectRow(dlg.lstMasterList, "milk")
                        Click(dlg, "butItemRemove_Click")
                        dlg.butOK.PerformClick()
                    End Sub,
                    Sub(f) ClickButton(f, "Yes"))
                ' Seen(1) is the first message box, since Seen(0) belongs to the Edit Store
                ' dialog.
                Assert.StartsWith("The selected item ('milk') is included in a list saved while using this store.", dialogs.Seen(1))
                Dim names As List(Of String) = frm.lstMasterList.Items.Cast(Of Object)().Select(Function(i) i.ToString()).ToList()
                Assert.Contains("kumquats", names)
                Assert.Contains("free range eggs", names)
                Assert.DoesNotContain("milk", names)
                ' The entry already on the shopping list follows the rename instead of keeping the
                ' old name.
                Assert.Equal("free range eggs", frm.lstShoppingList.Items.Cast(Of Object)().First(Function(i) CStr(i.ItemName).Contains("eggs")).ItemName)
                ' The saved list held milk and eggs; removing milk from the store drops its saved
                ' row too, leaving 1.
                Assert.Equal(1, SavedListItems.Rows.Count)
                ' OK writes the data file, so the changes must show in the XML as well as in
                ' memory.
                Dim strSaved As String = File.ReadAllText(gstrAppDataFilePath)
                Assert.Contains("<ItemName>kumquats</ItemName>", strSaved)
                Assert.DoesNotContain("<ItemName>milk</ItemName>", strSaved)
                frm.Dispose()
            End Sub)
    End Sub

    <Fact>
    Public Sub AislesCategoriesAndStoreInfoAreSavedByOKAndDroppedByCancel()
        OnUiThread(
            Sub()
                NewUserData()
                Dim frm As MainForm = StartMainForm()
                Dim dialogs As DialogAnswers = EditStore(frm,
                    Sub(dlg)
                        ' Tab 1 holds the aisle controls, tab 2 the categories and tab 3 the store
                        ' details set further down.
                        dlg.TabControlEditStore.SelectedIndex = 1
                        dlg.txtAisle.Text = "Garden centre"
                        dlg.comboAfter.SelectedItem = "12"
                        ' Enter in the aisle name adds it; a second Enter, in the emptied box, adds nothing.
                        CallPrivate(dlg, "Aisle_Add_Via_KeyPress", dlg.txtAisle, New KeyPressEventArgs(ChrW(13)))
                        CallPrivate(dlg, "Aisle_Add_Via_KeyPress", dlg.txtAisle, New KeyPressEventArgs(ChrW(13)))
                        ' Moving 2 up swaps it with 1, so the first three aisles become 2, 1, 3.
                        SelectRow(dlg.lstAisles, "2")
                        Click(dlg, "butAisleUp_Click")
                        dlg.txtLastNumberedAisle.Text = "14"
                        ' Setting 14 as the last numbered aisle adds 13 and 14; the assert below
                        ' expects both before Garden centre, which was placed after 12.
                        Click(dlg, "butSetLastNumberedAisle_Click")
                        dlg.TabControlEditStore.SelectedIndex = 2
                        dlg.txtCategoryName.Text = "Spices"
                        Click(dlg, "butCategoryAdd_Click")
                        SelectRow(dlg.lstCategories, "Deli")
                        Click(dlg, "butCategoryRemove_Click")
                        ' Renaming a category without an image, after looking at one with an image, keeps it without.
                        SelectRow(dlg.lstCategories, "Fish")
                        Click(dlg, "butCategoryRemoveImage_Click")
                        ' Dairy has an image, so passing through it checks that its image is not
                        ' carried into the Fish update.
                        SelectRow(dlg.lstCategories, "Dairy")
                        SelectRow(dlg.lstCategories, "Fish")
                        dlg.txtCategoryName.Text = "Fish & Chips"
                        Click(dlg, "butCategoryUpdate_Click")
                        dlg.TabControlEditStore.SelectedIndex = 3
                        dlg.txtStorePrintNote.Text = "Closed Sundays"
                        dlg.txtStoreCity.Text = "Capital City"
                        dlg.butOK.PerformClick()
                    End Sub,
                    Sub(f) ClickButton(f, "Yes"),
                    Sub(f) ClickButton(f, "Yes"))
                Assert.StartsWith("Do you want add this category to all stores?", dialogs.Seen(1))
                Dim aisles As List(Of String) = DefinedAisles.Select("StoreID=1", "Sequence").Select(Function(r) CStr(r("AisleName"))).ToList()
                Assert.Equal({"2", "1", "3"}, aisles.Take(3))
                ' Index 11 is 12 because aisles 1 to 12 fill indexes 0 to 11 with only 1 and 2
                ' swapped; 13, 14 and Garden centre follow, and ?Unknown stays last.
                Assert.Equal({"12", "13", "14", "Garden centre", "?Unknown"}, aisles.Skip(11))
                Assert.Equal("", TableLookUp(DefinedCategories, "CategoryName", "Fish & Chips", "Image"))
                Assert.NotEqual("", TableLookUp(DefinedCategories, "CategoryName", "Spices", "CategoryID"))
                ' An empty lookup result means no category of that name is left.
                Assert.Equal("", TableLookUp(DefinedCategories, "CategoryName", "Deli", "CategoryID"))
                Assert.Equal("Closed Sundays", gstrCurrentStorePrintNote)
                Assert.Contains("Capital City", frm.statuslabelStoreName.Text)
                Assert.Contains("<PrintNote>Closed Sundays</PrintNote>", File.ReadAllText(gstrAppDataFilePath))

                ' Cancel after an edit asks first, then drops the edit.
                Dim booNameMarked As Boolean
                Dim cancelled As DialogAnswers = EditStore(frm,
                    Sub(dlg)
                        dlg.txtStorePrintNote.Text = "Never saved"
                        ' A name left empty is marked when the box is left.
                        dlg.txtStoreName.Text = " "
                        ' OnLostFocus is called on the box itself to run its leave handling
                        ' without moving focus.
                        CallPrivate(dlg.txtStoreName, "OnLostFocus", EventArgs.Empty)
                        booNameMarked = dlg.txtStoreName.BackColor <> SystemColors.Window
                        dlg.butCancel.PerformClick()
                    End Sub,
                    Sub(f) ClickButton(f, "Yes"))
                Assert.StartsWith("You have made changes that have not yet been saved", cancelled.Seen(1))
                Assert.True(booNameMarked)
                ' The note typed before Cancel was never applied; the value from the earlier OK
                ' remains.
                Assert.Equal("Closed Sundays", gstrCurrentStorePrintNote)
                frm.Dispose()
            End Sub)
    End Sub

    Private Shared Function Entries(ByVal items As IEnumerable) As List(Of String)
        Return items.Cast(Of Object)().Select(Function(i) i.ToString()).ToList()
    End Function

    <Fact>
    Public Sub CategoryEditsKeepTheItemsTabListToThisStoresCategories()
        OnUiThread(
            Sub()
                NewUserData()
                Dim frm As MainForm = StartMainForm()
                Dim combo As New List(Of String)
                Dim expected As New List(Of String)
                EditStore(frm,
                    Sub(dlg)
                        dlg.TabControlEditStore.SelectedIndex = 2
                        ' Unticking Snack Foods takes it out of this store's categories, so it
                        ' must not reach the items tab combo.
                        dlg.chklistCategories.SetItemChecked(dlg.chklistCategories.FindStringExact("Snack Foods"), False)
                        SelectRow(dlg.lstCategories, "Dairy")
                        ' The renamed category stays selected, so the move up below moves Milk &
                        ' Cheese.
                        dlg.txtCategoryName.Text = "Milk & Cheese"
                        Click(dlg, "butCategoryUpdate_Click")
                        ' Up past the unticked Snack Foods, then Deli down past Health & Beauty.
                        Click(dlg, "butCategoryMoveUp_Click")
                        SelectRow(dlg.lstCategories, "Deli")
                        Click(dlg, "butCategoryMoveDown_Click")
                        SelectRow(dlg.lstCategories, "Fish")
                        Click(dlg, "butCategoryRemove_Click")
                        ' Both lists are read while the dialog is still open, before OK closes it.
                        combo = Entries(dlg.comboCategory.Items)
                        expected = Entries(dlg.chklistCategories.CheckedItems)
                        dlg.butOK.PerformClick()
                    End Sub,
                    Sub(f) ClickButton(f, "Yes"),
                    Sub(f) ClickButton(f, "Yes"))
                ' The combo holds the ticked categories in the same order, with (none) at the end.
                expected.Add("(none)")
                Assert.Equal(expected, combo)
                ' Positions 6 to 12 show the moves: Milk & Cheese above where the unticked Snack
                ' Foods would be, and Deli below Health & Beauty.
                Assert.Equal({"Home & Garden", "Milk & Cheese", "Breakfast Foods", "Merchandise", "Health & Beauty", "Deli", "Electrical"}, combo.Skip(6).Take(7))
                frm.Dispose()
            End Sub)
    End Sub

    <Fact>
    Public Sub AddExistingItemsFromAnotherStore()
        OnUiThread(
            Sub()
                NewUserData()
                Dim frm As MainForm = StartMainForm()
                ' The button shows as soon as a second store exists, and hides again after a delete.
                StoreTests.CreateStore(frm, "Second Shop", "Shelbyville", Function(d) d.rbEmptyStore, Sub(f) f.Close())
                Dim booButtonShown As Boolean
                Dim strTitle As String = ""
                Dim dialogs As DialogAnswers = EditStore(frm,
                    Sub(dlg)
                        booButtonShown = dlg.butAddExistingItems.Visible
                        ' This opens the item picker answered by the second action; the result box
                        ' after it gets the third.
                        Click(dlg, "butAddExistingItems_Click")
                        dlg.butOK.PerformClick()
                    End Sub,
                    Sub(f)
                        ' Select All then OK copies every item of the other store.
                        DirectCast(f, SelectItemsForm).butSelectAll.PerformClick()
                        DirectCast(f, SelectItemsForm).butOK.PerformClick()
                    End Sub,
                    Sub(f)
                        strTitle = f.Text
                        ClickButton(f, "OK")
                    End Sub)
                Assert.True(booButtonShown)
                ' Seen(0) is Edit Store, Seen(1) the picker and Seen(2) the result box; 183 is
                ' every item of the shipped store.
                Assert.StartsWith("Successfully added 183 items", dialogs.Seen(2))
                Assert.Equal("Items Added", strTitle)
                ' Each copied item lands in the unknown aisle of store 2.
                Assert.Equal(183, ItemAisleMappings.Select("StoreID=2 AND AisleID=" & GetStoreUnknownAisleID()).Length)
                Assert.Equal(183, frm.lstMasterList.Items.Count)
                ' With one store left the button must be hidden; Cancel closes with no changes, so
                ' no answers are given.
                StoreTests.DeleteFirstListedStore(frm)
                EditStore(frm, Sub(dlg)
                                   booButtonShown = dlg.butAddExistingItems.Visible
                                   dlg.butCancel.PerformClick()
                               End Sub)
                Assert.False(booButtonShown)
                frm.Dispose()
            End Sub)
    End Sub

End Class
