Imports SLM5

Public Class MainWindowTests

    ''' <summary>
    ''' FindStringExact gives -1 when no item matches, which leaves nothing selected.
    ''' </summary>
    Friend Shared Sub SelectStoreItem(ByVal frm As MainForm, ByVal strName As String)
        frm.lstMasterList.SelectedIndex = frm.lstMasterList.FindStringExact(strName)
    End Sub

    Private Shared Function ShoppingList(ByVal frm As MainForm) As List(Of String)
        ' Each entry as name|comment, so an entry without a comment ends in the bar, as in bread|;
        ' ItemName and ItemComment are reached late-bound, since the items are taken as Object.
        Return frm.lstShoppingList.Items.Cast(Of Object)().Select(Function(i) CStr(i.ItemName & "|" & i.ItemComment)).ToList()
    End Function

    ''' <summary>
    ''' Acts as a user click for each name: select the item, then run the master list click handler
    ''' that adds it.
    ''' </summary>
    Friend Shared Sub AddItems(ByVal frm As MainForm, ParamArray names() As String)
        For Each strName As String In names
            SelectStoreItem(frm, strName)
            Click(frm, "lstMasterList_Click")
        Next
    End Sub

    <Fact>
    Public Sub AddItemsWithQuickAmountUnitCouponAndQuickFind()
        OnUiThread(
            Sub()
                NewUserData()
                Dim frm As MainForm = StartMainForm()
                ' Quick amount 2 with unit "pints", then a plain click adds "milk" with that comment.
                frm.butNum2.PerformClick()
                frm.comboUnit.SelectedItem = "pints"
                AddItems(frm, "milk")
                ' The context menu adds with a coupon.
                SelectStoreItem(frm, "eggs")
                ' The coupon menu acts on the item selected in the master list.
                frm.ContextMenuMasterListAddItemWithCoupon.PerformClick()
                ' Enter in the quick find box adds the item found by typing.
                frm.txtQuickFind.Text = "brea"
                ' ChrW(Keys.Return) is character 13, Enter as KeyPress sees it.
                CallPrivate(frm, "txtQuickFind_KeyPress", frm.txtQuickFind, New KeyPressEventArgs(ChrW(Keys.Return)))
                ' Sorted so the assert does not depend on the order the list keeps.
                Assert.Equal({"bread|", "eggs|COUPON", "milk|2 pints"}, ShoppingList(frm).OrderBy(Function(s) s))
                ' Adding by Enter also empties the find box.
                Assert.Equal("", frm.txtQuickFind.Text)
                Assert.Equal("Shopping list: 3 items", frm.statuslabelListItems.Text)
                frm.Dispose()
            End Sub)
    End Sub

    ''' <summary>
    ''' Matches on item name, so every entry with that name is selected, duplicates included.
    ''' </summary>
    Private Shared Sub SelectOnly(ByVal frm As MainForm, ParamArray names() As String)
        frm.lstShoppingList.ClearSelected()
        For i As Integer = 0 To frm.lstShoppingList.Items.Count - 1
            If names.Contains(CStr(frm.lstShoppingList.Items(i).ItemName)) Then frm.lstShoppingList.SetSelected(i, True)
        Next
    End Sub

    <Fact>
    Public Sub CommentsAndCouponsOnOneOrSeveralItems()
        OnUiThread(
            Sub()
                NewUserData()
                Dim frm As MainForm = StartMainForm()
                AddItems(frm, "milk", "eggs")
                SelectOnly(frm, "milk")
                ' The first action answers the comment dialog for milk alone; the second answers
                ' it for both items, whose comments then differ.
                Using New DialogAnswers(CommentAs("large"),
                                        Sub(f)
                                            ' The comments differ, so the warning says all get the new one.
                                            DirectCast(f, CommentForm).txtComment.Text = "weekly"
                                            DirectCast(f, CommentForm).butCoupon.PerformClick()
                                        End Sub)
                    Click(frm, "butComment_Click")
                    SelectOnly(frm, "milk", "eggs")
                    Click(frm, "butComment_Click")
                End Using
                ' Both items get the same comment, with the coupon joined after a comma.
                Assert.Equal({"eggs|weekly, COUPON", "milk|weekly, COUPON"}, ShoppingList(frm).OrderBy(Function(s) s))
                SelectOnly(frm, "milk", "eggs")
                ' Remove in the comment dialog clears the comment on every selected item.
                Using New DialogAnswers(Sub(f) DirectCast(f, CommentForm).butRemove.PerformClick())
                    Click(frm, "butComment_Click")
                End Using
                Assert.Equal({"eggs|", "milk|"}, ShoppingList(frm).OrderBy(Function(s) s))
                ' An item on the list twice: each entry gets the comment, though the first one edited sorts after the other.
                AddItems(frm, "milk")
                ' Both milk entries are selected, so one dialog sets the comment on the two.
                SelectOnly(frm, "milk")
                Using New DialogAnswers(CommentAs("fresh"))
                    Click(frm, "butComment_Click")
                End Using
                Assert.Equal({"eggs|", "milk|fresh", "milk|fresh"}, ShoppingList(frm).OrderBy(Function(s) s))
                frm.Dispose()
            End Sub)
    End Sub

    <Fact>
    Public Sub RemoveSelectAllAndClearTheList()
        OnUiThread(
            Sub()
                NewUserData()
                Dim frm As MainForm = StartMainForm()
                AddItems(frm, "milk", "eggs", "bread", "tea")
                SelectOnly(frm, "eggs")
                ' Removing a single item asks nothing, so no answers are set up.
                Click(frm, "butRemoveItem_Click")
                Assert.Equal(3, frm.lstShoppingList.Items.Count)
                frm.ContextMenuShoppingListSelectAll.PerformClick()
                Assert.Equal(3, frm.lstShoppingList.SelectedItems.Count)
                ' No answers the first removal of several items, Yes the second.
                Dim answers As New DialogAnswers(Sub(f) ClickButton(f, "No"), Sub(f) ClickButton(f, "Yes"))
                Using answers
                    Click(frm, "butRemoveItem_Click")
                    ' After No all three items are still there.
                    Assert.Equal(3, frm.lstShoppingList.Items.Count)
                    SelectOnly(frm, "milk", "tea")
                    Click(frm, "butRemoveItem_Click")
                End Using
                Assert.Equal({"bread|"}, ShoppingList(frm))
                ' Seen(0) is the question shown on the declined removal.
                Assert.StartsWith("Are you sure you want to remove the selected items?", answers.Seen(0))
                Using New DialogAnswers(Sub(f) ClickButton(f, "Yes"))
                    ' Clearing the list asks first; Yes confirms it.
                    Click(frm, "butClearList_Click")
                End Using
                Assert.Equal(0, frm.lstShoppingList.Items.Count)
                frm.Dispose()
            End Sub)
    End Sub

    <Fact>
    Public Sub FindItemsByQuickFindJumpLetterAndCategory()
        OnUiThread(
            Sub()
                NewUserData()
                Dim frm As MainForm = StartMainForm()
                ' Typing selects the first item beginning with the text, whatever its case.
                frm.txtQuickFind.Text = "CHE"
                Assert.StartsWith("che", frm.lstMasterList.SelectedItem.ToString())
                CallPrivate(frm, "pictClearQuickFind_Click", frm, EventArgs.Empty)
                Assert.Equal("", frm.txtQuickFind.Text)
                CallPrivate(frm, "lblJump_Click", frm.lblJumpM, EventArgs.Empty)
                ' The jump letter marks the item at the private intFlashIndex, read here by
                ' reflection; that item must start with m.
                Assert.StartsWith("m", frm.lstMasterList.Items(frm.GetType().GetField("intFlashIndex", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(frm)).ToString())
                ' Category 9 is Dairy in the shipped data.
                CallPrivate(frm, "butCategory_Click", frm.butCategory09, EventArgs.Empty)
                Dim dairy As List(Of String) = frm.lstMasterList.Items.Cast(Of Object)().Select(Function(i) i.ToString()).ToList()
                Assert.Contains("milk", dairy)
                Assert.DoesNotContain("bread", dairy)
                ' Show all brings back the full 183 items.
                CallPrivate(frm, "butShowAllCategories_Click", frm.butCategoriesAll, EventArgs.Empty)
                Assert.Equal(183, frm.lstMasterList.Items.Count)
                ' A category whose name is part of one already placed ("Canned Foods") gets its button too.
                DefinedCategories.Select("CategoryName='Deli'")(0)("CategoryName") = "Foods"
                ' Rebuilds the main window display so the renamed category is picked up.
                CallPrivate(frm, "PopulateWindowDisplay")
                Assert.Equal("Foods", frm.butCategory12.Text)
                frm.Dispose()
            End Sub)
    End Sub

    <Fact>
    Public Sub HoveringAJumpLetterEnlargesItUntilThePointerLeaves()
        OnUiThread(
            Sub()
                NewUserData()
                Dim frm As MainForm = StartMainForm()
                ' The pointer is put on the letter so the leave handler finds it still inside.
                Cursor.Position = frm.lblJumpB.PointToScreen(New Point(3, 3))
                CallPrivate(frm, "lblJump_MouseEnter", frm.lblJumpB, EventArgs.Empty)
                ' The handle taken now shows later whether the label was recreated.
                Dim hwnd As IntPtr = frm.lblJumpB.Handle
                ' Mono raises Leave and Enter again while the pointer stays on the letter; changing
                ' the border each time made a new window, and so Leave and Enter again, for ever.
                CallPrivate(frm, "lblJump_MouseLeave", frm.lblJumpB, EventArgs.Empty)
                CallPrivate(frm, "lblJump_MouseEnter", frm.lblJumpB, EventArgs.Empty)
                ' An unchanged handle and a kept FixedSingle border mean leave and enter with the
                ' pointer inside changed nothing.
                Assert.Equal(hwnd, frm.lblJumpB.Handle)
                Assert.Equal(BorderStyle.FixedSingle, frm.lblJumpB.BorderStyle)
                ' Only once the pointer is away does leave restore the border.
                Cursor.Position = Point.Empty
                CallPrivate(frm, "lblJump_MouseLeave", frm.lblJumpB, EventArgs.Empty)
                Assert.Equal(BorderStyle.None, frm.lblJumpB.BorderStyle)
                frm.Dispose()
            End Sub)
    End Sub

    <Fact>
    Public Sub SaveInsertAndDeleteASavedList()
        OnUiThread(
            Sub()
                ' The data folder is kept to look for the backup file.
                Dim strDir As String = NewUserData()
                Dim frm As MainForm = StartMainForm()
                AddItems(frm, "milk", "eggs")
                SelectOnly(frm, "milk")
                Using New DialogAnswers(CommentAs("2 l"))
                    Click(frm, "butComment_Click")
                End Using
                ' Starts True so the assert fails unless the dialog ran and showed OK disabled
                ' while the name was empty.
                Dim booOKEnabledWhileEmpty As Boolean = True
                Dim answers As New DialogAnswers(
                    Sub(f)
                        Dim dlg As SaveListForm = DirectCast(f, SaveListForm)
                        booOKEnabledWhileEmpty = dlg.butOK.Enabled
                        dlg.txtListName.Text = "Weekly"
                        dlg.butOK.PerformClick()
                    End Sub)
                Using answers
                    Click(frm, "SaveCurrentListMenuItem_Click")
                End Using
                ' AllAnswered shows the save dialog did appear and took its answer.
                Assert.True(answers.AllAnswered)
                Assert.False(booOKEnabledWhileEmpty)
                ' The data file was backed up before it was written.
                Assert.True(File.Exists(Path.Combine(strDir, "slm-backup1.xml")))
                ' The backup holds the data as it was before Weekly was written.
                Assert.DoesNotContain("Weekly", File.ReadAllText(Path.Combine(strDir, "slm-backup1.xml")))
                Assert.Contains("<ListName>Weekly</ListName>", File.ReadAllText(gstrAppDataFilePath))

                ' A name already used is refused and the dialog stays open.
                Dim booStillOpen As Boolean
                ' OK on the duplicate name raises the message answered by the second action;
                ' visibility is read before Cancel closes the dialog.
                Dim refused As New DialogAnswers(
                    Sub(f)
                        DirectCast(f, SaveListForm).txtListName.Text = "Weekly"
                        DirectCast(f, SaveListForm).butOK.PerformClick()
                        booStillOpen = f.Visible
                        DirectCast(f, SaveListForm).butCancel.PerformClick()
                    End Sub,
                    Sub(f) ClickButton(f, "OK"))
                Using refused
                    Click(frm, "SaveCurrentListMenuItem_Click")
                End Using
                Assert.StartsWith("This name is already in use.", refused.Seen(1))
                Assert.True(booStillOpen)
                ' Only the first Weekly list exists.
                Assert.Equal(1, SavedLists.Rows.Count)
                frm.Dispose()

                ' After a restart the list is there and inserts with its comment.
                dSet = New DataSet
                frm = StartMainForm()
                Using New DialogAnswers(PickFirstSaved)
                    Click(frm, "InsertSavedListMenuItem_Click")
                End Using
                ' The comment 2 l on milk came back from the file.
                Assert.Equal({"eggs|", "milk|2 l"}, ShoppingList(frm).OrderBy(Function(s) s))

                Using New DialogAnswers(PickFirstSaved,
                                        Sub(f) ClickButton(f, "Yes"))
                    Click(frm, "DeleteSavedListMenuItem_Click")
                End Using
                Assert.Equal(0, SavedLists.Rows.Count)
                Assert.DoesNotContain("Weekly", File.ReadAllText(gstrAppDataFilePath))
                ' With no saved lists left, inserting shows a message, answered by OK.
                Using New DialogAnswers(Sub(f) ClickButton(f, "OK"))
                    Click(frm, "InsertSavedListMenuItem_Click")
                End Using
                ' A list whose items were all removed from the store inserts nothing, and the list keeps working.
                SavedLists.Rows.Add(9, "Emptied", 1, 1, Now, Now)
                Using New DialogAnswers(PickFirstSaved)
                    Click(frm, "InsertSavedListMenuItem_Click")
                End Using
                ' After an insert that added nothing, booSkipSelectedItemUpdateCode must be back
                ' to False.
                Assert.False(GetPrivate(frm, "booSkipSelectedItemUpdateCode"))
                frm.Dispose()
            End Sub)
    End Sub

    <Fact>
    Public Sub SaveInsertAndDeleteARecipeOfSelectedItems()
        OnUiThread(
            Sub()
                NewUserData()
                Dim frm As MainForm = StartMainForm()
                AddItems(frm, "flour, white", "eggs", "tea")
                ' Only two of the three items are selected, so the recipe holds just flour and
                ' eggs.
                SelectOnly(frm, "flour, white", "eggs")
                Using New DialogAnswers(Sub(f)
                                            DirectCast(f, SaveRecipeForm).txtRecipeName.Text = "Pancakes"
                                            DirectCast(f, SaveRecipeForm).butOK.PerformClick()
                                        End Sub)
                    Click(frm, "SaveRecipeSelectedMenuItem_Click")
                End Using
                Assert.Equal(2, SavedListItems.Rows.Count)
                ' The recipe row is stored in SavedLists with ListType 2.
                Assert.Equal(2, CInt(SavedLists.Rows(0)("ListType")))
                ' With warnings off, clearing asks nothing, so no answers are needed.
                gbooShowWarningMessages = False
                Click(frm, "butClearList_Click")
                Using New DialogAnswers(PickFirstSaved)
                    Click(frm, "InsertRecipeMenuItem_Click")
                End Using
                Assert.Equal({"eggs|", "flour, white|"}, ShoppingList(frm).OrderBy(Function(s) s))
                Using New DialogAnswers(PickFirstSaved,
                                        Sub(f) ClickButton(f, "Yes"))
                    Click(frm, "DeletedSavedRecipeMenuItem_Click")
                End Using
                Assert.Equal(0, SavedLists.Rows.Count)
                ' Deleting the recipe deletes its item rows too.
                Assert.Equal(0, SavedListItems.Rows.Count)
                frm.Dispose()
            End Sub)
    End Sub

    <Fact>
    Public Sub AnAbortedBackupKeepsTheDataAsItWas()
        OnUiThread(
            Sub()
                NewUserData()
                Dim frm As MainForm = StartMainForm()
                AddItems(frm, "milk", "eggs")
                Using New DialogAnswers(SaveListAs("Weekly"))
                    Click(frm, "SaveCurrentListMenuItem_Click")
                End Using
                ' The data file can no longer be backed up, and each time the user declines to save without a backup.
                File.Delete(gstrAppDataFilePath)
                ' No declines saving without a backup in each of the four steps below.
                Dim No As Action(Of Form) = Sub(f) ClickButton(f, "No")
                AddItems(frm, "tea")
                Using New DialogAnswers(SaveListAs("Second"), No)
                    Click(frm, "SaveCurrentListMenuItem_Click")
                End Using
                ' The list still counts as changed, since its save was abandoned.
                Assert.True(GetPrivate(frm, "booShoppingListChanged"))
                Using New DialogAnswers(PickFirstSaved, Sub(f) ClickButton(f, "Yes"), No)
                    Click(frm, "DeleteSavedListMenuItem_Click")
                End Using
                SLM5.My.MySettings.Default.Add_Extra_Items = "Yes"
                ' With Add_Extra_Items set to Yes, printing goes through the extra items step,
                ' answered with sparklers, before the declined save; the last form is then closed.
                Using New DialogAnswers(ExtraItemsToStore("sparklers"), No, Sub(f) f.Close())
                    Click(frm, "butPrintList_Click")
                End Using
                ' Creating a store is declined the same way.
                StoreTests.CreateStore(frm, "Second Shop", "Shelbyville", Function(d) d.rbEmptyStore, No)
                ' None of the declined writes recreated the data file.
                Assert.False(File.Exists(gstrAppDataFilePath))
                ' The second store was never made current or counted, and the title still names
                ' the first store.
                Assert.Equal(1, gintCurrentStoreID)
                Assert.Equal(1, gintNumberOfStores)
                Assert.Equal("Corner Market - Shopping List Manager", frm.Text)
                ' The tables the program works on are still those of the data set, as before.
                Assert.Equal({"Weekly"}, dSet.Tables("SavedList").Select().Select(Function(r) CStr(r("ListName"))))
                Assert.Equal(2, dSet.Tables("SavedListItem").Select().Length)
                Assert.Equal(183, dSet.Tables("MasterListItem").Select().Length)
                Assert.Equal(1, dSet.Tables("Store").Select().Length)
                Assert.Same(MasterListItems, dSet.Tables("MasterListItem"))
                Assert.Same(SavedLists, dSet.Tables("SavedList"))
                frm.Dispose()
            End Sub)
    End Sub

    <Fact>
    Public Sub StoreDefaultSavedListIsInsertedAtStart()
        OnUiThread(
            Sub()
                NewUserData()
                Dim frm As MainForm = StartMainForm()
                AddItems(frm, "milk")
                Using New DialogAnswers(SaveListAs("Basics"))
                    Click(frm, "SaveCurrentListMenuItem_Click")
                End Using
                StoreInfo.Rows(0)("DefaultSavedList") = "Basics"
                Dim ex As Exception = Nothing
                ' Saves directly so the default list is in the file before the restart.
                Assert.True(SaveDataFileSuccessful(dSet, ex))
                frm.Dispose()
                dSet = New DataSet
                frm = StartMainForm()
                ' At start the store's default saved list fills the shopping list.
                Assert.Equal({"milk|"}, ShoppingList(frm))
                frm.Dispose()
            End Sub)
    End Sub

    <Fact>
    Public Sub MissingDataFileOffersBackupsNewestFirst()
        OnUiThread(
            Sub()
                Dim strDir As String = NewUserData()
                ' Two copies of the good file; backup 1 is made a day older than backup 2.
                File.Copy(gstrAppDataFilePath, Path.Combine(strDir, "slm-backup1.xml"))
                File.Copy(gstrAppDataFilePath, Path.Combine(strDir, "slm-backup2.xml"))
                File.SetLastWriteTime(Path.Combine(strDir, "slm-backup1.xml"), Now.AddDays(-1))
                ' The data file is spoiled so only the backups hold usable data.
                File.WriteAllText(gstrAppDataFilePath, "damaged")
                ' The backup dialog lists the newest first; the chosen one replaces the data file.
                Dim frm As New MainForm
                Dim listed As New List(Of String)
                Using New DialogAnswers(Sub(f)
                                            Dim dlg As SelectBackupFile = DirectCast(f, SelectBackupFile)
                                            listed.AddRange(dlg.lstBackupFiles.Items.Cast(Of Object)().Select(Function(i) i.ToString()))
                                            ' Index 1 is the older Backup 1, since the newest is
                                            ' listed first.
                                            dlg.lstBackupFiles.SelectedIndex = 1
                                            dlg.cmdOK.PerformClick()
                                        End Sub)
                    Assert.True(CallPrivate(frm, "RevertToPreviousDataFileVersion"))
                End Using
                Assert.StartsWith("Backup 2:", listed(0))
                Assert.StartsWith("Backup 1:", listed(1))
                ' The chosen backup now replaces the data file.
                Assert.Equal(File.ReadAllText(Path.Combine(strDir, "slm-backup1.xml")), File.ReadAllText(gstrAppDataFilePath))

                ' With no data file, declining the backups leaves the shipped file copied in.
                File.Delete(gstrAppDataFilePath)
                Dim answers As New DialogAnswers(Sub(f) ClickButton(f, "No"))
                Using answers
                    ' FirstRunInitialize finds no data file and offers the backups; No declines
                    ' them.
                    CallPrivate(frm, "FirstRunInitialize")
                End Using
                Assert.StartsWith("Whoops, the app's data file", answers.Seen(0))
                Assert.True(File.Exists(gstrAppDataFilePath))

                ' With no backups left the dialog says so and returns no file.
                For Each strBackup As String In Directory.GetFiles(strDir, "slm-backup?.xml")
                    File.Delete(strBackup)
                Next
                Dim none As New DialogAnswers(Sub(f) ClickButton(f, "OK"))
                Using none
                    Assert.False(CallPrivate(frm, "RevertToPreviousDataFileVersion"))
                End Using
                ' That message is the only dialog shown.
                Assert.Equal({"No valid backup app data files available."}, none.Seen)
                frm.Dispose()
            End Sub)
    End Sub

    <Fact>
    Public Sub ClosingWarnsAboutAnUnsavedListAndKeepsTheWindowPlace()
        OnUiThread(
            Sub()
                NewUserData()
                Dim frm As MainForm = StartMainForm()
                AddItems(frm, "milk")
                ' The window place is set before closing so the saved settings can be checked
                ' afterwards.
                frm.Location = New Point(400, 300)
                frm.Size = New Size(900, 600)
                ' No to the unsaved list warning keeps the window open; Yes on the second close
                ' lets it go.
                Dim answers As New DialogAnswers(Sub(f) ClickButton(f, "No"), Sub(f) ClickButton(f, "Yes"))
                Using answers
                    frm.Close()
                    Assert.True(frm.Visible)
                    frm.Close()
                End Using
                Assert.False(frm.Visible)
                Assert.StartsWith("You haven't saved, printed or sent", answers.Seen(0))
                ' Closing stores the window size and location in the settings.
                Assert.Equal(New Size(900, 600), SLM5.My.MySettings.Default.MainWindowSize)
                Assert.Equal(New Point(400, 300), SLM5.My.MySettings.Default.MainWindowLocation)
                ' The next start opens the window where it was.
                dSet = New DataSet
                Dim frmNext As MainForm = StartMainForm()
                Assert.Equal(New Rectangle(400, 300, 900, 600), frmNext.Bounds)
                frmNext.Dispose()
            End Sub)
    End Sub

End Class

