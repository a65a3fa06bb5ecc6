Imports SLM5

Public Class StoreTests

    ' Fills the New Store dialog the way a user does: each box is left before OK is clicked.
    Private Shared Sub FillNewStore(ByVal f As Form, ByVal strName As String, ByVal strCity As String, ByVal rbOption As RadioButton)
        ' Setting Text from code moves no focus, so the city box's LostFocus handler is called by
        ' reflection to run what the dialog does when a box is left.
        Dim dlg As NewStoreForm = DirectCast(f, NewStoreForm)
        dlg.txtStoreName.Text = strName
        dlg.txtStoreCity.Text = strCity
        CallPrivate(dlg, "TextBoxes_LostFocus", dlg.txtStoreCity, EventArgs.Empty)
        ' Nothing leaves the store-contents option as the dialog already has it.
        If rbOption IsNot Nothing Then rbOption.Checked = True
        dlg.butOK.PerformClick()
    End Sub

    ' Creates a store through the main window's New Store job.
    Friend Shared Sub CreateStore(ByVal frm As MainForm, ByVal strName As String, ByVal strCity As String, ByVal chooseOption As Func(Of NewStoreForm, RadioButton), ParamArray more() As Action(Of Form))
        ' The fill answer goes first because the New Store dialog is the first to open. The extra
        ' answers then handle, in order, any dialogs that follow.
        Dim answers As New List(Of Action(Of Form)) From {Sub(f) FillNewStore(f, strName, strCity, chooseOption(DirectCast(f, NewStoreForm)))}
        answers.AddRange(more)
        Using New DialogAnswers(answers.ToArray())
            Click(frm, "NewStoreMenuItem_Click")
        End Using
    End Sub

    ' Deletes the first store the Delete a Store dialog lists (never the current one), answering Yes.
    Friend Shared Function DeleteFirstListedStore(ByVal frm As MainForm) As DialogAnswers
        ' The first answer selects row 0 and presses Delete, and the confirmation that follows is
        ' answered Yes. The DialogAnswers is returned so callers can read the confirmation text in
        ' Seen(1).
        Dim deleting As New DialogAnswers(
            Sub(f)
                DirectCast(f, DeleteStoreForm).lstvStores.Items(0).Selected = True
                DirectCast(f, DeleteStoreForm).butDelete.PerformClick()
            End Sub,
            Sub(f) ClickButton(f, "Yes"))
        Using deleting
            Click(frm, "DeleteAStoreMenuItem_Click")
        End Using
        Return deleting
    End Function

    ''' <summary>
    ''' Aisle names of one store in Sequence order, so two stores' layouts compare as lists.
    ''' </summary>
    Private Shared Function AislesOf(ByVal intStoreID As Integer) As List(Of String)
        Return DefinedAisles.Select("StoreID=" & intStoreID, "Sequence").Select(Function(r) CStr(r("AisleName"))).ToList()
    End Function

    <Fact>
    Public Sub CreateStoreChecksTheFieldsAndBuildsTheStore()
        OnUiThread(
            Sub()
                NewUserData()
                Dim frm As MainForm = StartMainForm()
                Dim booNameMarked As Boolean
                ' Each answer provokes the next message. An empty name gives the empty-field
                ' message, which OkThen answers before refilling with the existing store's name.
                ' That gives the duplicate-name message, which is answered before entering a new
                ' name. Seen(1) and Seen(2) hold those two messages.
                Dim answers As New DialogAnswers(
                    Sub(f) FillNewStore(f, "", "Shelbyville", Nothing),
                    OkThen(Of NewStoreForm)(Sub(dlg)
                                                ' The name box counts as marked when its background
                                                ' is no longer the system window colour.
                                                booNameMarked = dlg.txtStoreName.BackColor <> SystemColors.Window
                                                FillNewStore(dlg, "Corner Market", "Shelbyville", Nothing)
                                            End Sub),
                    OkThen(Of NewStoreForm)(Sub(dlg)
                                                ' Enter presses OK while the name box still has the focus.
                                                dlg.txtStoreName.Text = "Second Shop "
                                                ' The trailing space typed in the name does not
                                                ' appear in the window title asserted below.
                                                dlg.rbIncludeAisles.Checked = True
                                                dlg.butOK.PerformClick()
                                            End Sub))
                Using answers
                    Click(frm, "NewStoreMenuItem_Click")
                End Using
                Assert.StartsWith("The Store Name and City fields must both be filled in", answers.Seen(1))
                Assert.StartsWith("An existing store already has the Store Name", answers.Seen(2))
                Assert.True(booNameMarked)
                ' The copy keeps the aisles and items, and becomes the current store.
                Assert.Equal("Second Shop - Shopping List Manager", frm.Text)
                ' The new store takes ID 2 after the shipped store 1, becomes current and is saved
                ' as LastUsedStore.
                Assert.Equal(2, gintCurrentStoreID)
                Assert.Equal(2, SLM5.My.MySettings.Default.LastUsedStore)
                Assert.Equal(AislesOf(1), AislesOf(2))
                ' One mapping for each of the 183 master items, copied from store 1.
                Assert.Equal(183, ItemAisleMappings.Select("StoreID=2").Length)
                ' Without its aisles, every item goes to the one aisle "?Unknown".
                CreateStore(frm, "Third Shop", "Ogdenville", Function(d) d.rbDontIncludeAisles)
                Assert.Equal({"?Unknown"}, AislesOf(3))
                Assert.Equal(183, ItemAisleMappings.Select("StoreID=3 AND AisleID=" & GetStoreUnknownAisleID()).Length)
                ' With the default items, the store gets aisles "1" to "20" in sequence and
                ' "?Unknown" last.
                CreateStore(frm, "Fourth Shop", "Ogdenville", Function(d) d.rbDefaultItems)
                Assert.Equal("?Unknown", AislesOf(4).Last())
                Assert.Equal(Enumerable.Range(1, 20).Select(Function(n) CStr(n)), AislesOf(4).Take(20))
                Assert.Equal(183, frm.lstMasterList.Items.Count)
                ' Reading the file confirms the new store was written to disk, not only added to
                ' the tables.
                Assert.Contains("<StoreName>Fourth Shop</StoreName>", File.ReadAllText(gstrAppDataFilePath))
                frm.Dispose()
            End Sub)
    End Sub

    <Fact>
    Public Sub SelectAnotherStoreWarnsAboutTheListAndKeepsTheChoice()
        OnUiThread(
            Sub()
                NewUserData()
                Dim frm As MainForm = StartMainForm()
                ' With a single store, Select Store shows only a message, answered OK.
                Dim answers As New DialogAnswers(Sub(f) ClickButton(f, "OK"))
                Using answers
                    Click(frm, "butSelectStore_Click")
                End Using
                Assert.StartsWith("You are currently using the only defined store", answers.Seen(0))
                ' An item on the shopping list makes the next store change warn first.
                MainWindowTests.AddItems(frm, "milk")
                ' The extra answer closes whichever dialog opens after the store is created.
                CreateStore(frm, "Second Shop", "Shelbyville", Function(d) d.rbEmptyStore, Sub(f) f.Close())
                ' Yes answers the shopping-list warning first; only after it does the Select Store
                ' dialog open.
                Dim selecting As New DialogAnswers(
                    Sub(f) ClickButton(f, "Yes"),
                    Sub(f)
                        Dim dlg As SelectStoreForm = DirectCast(f, SelectStoreForm)
                        ' The store is picked by the start of its row text, which begins with the
                        ' store name.
                        dlg.lstvStores.Items.Cast(Of ListViewItem)().First(Function(i) i.Text.StartsWith("Corner Market")).Selected = True
                        dlg.butOK.PerformClick()
                    End Sub)
                Using selecting
                    Click(frm, "butSelectStore_Click")
                End Using
                Assert.StartsWith("You are currently working on a shopping list.", selecting.Seen(0))
                Assert.Equal("Corner Market - Shopping List Manager", frm.Text)
                Assert.Equal(183, frm.lstMasterList.Items.Count)
                Assert.Equal(1, SLM5.My.MySettings.Default.LastUsedStore)
                ' The shopping list keeps its one item across the switch.
                Assert.Equal(1, frm.lstShoppingList.Items.Count)
                frm.Dispose()
            End Sub)
    End Sub

    <Fact>
    Public Sub DeleteAStoreRemovesItsRows()
        OnUiThread(
            Sub()
                NewUserData()
                Dim frm As MainForm = StartMainForm()
                Dim only As New DialogAnswers(Sub(f) ClickButton(f, "OK"))
                Using only
                    Click(frm, "DeleteAStoreMenuItem_Click")
                End Using
                Assert.StartsWith("You are currently using the only defined store - there are no other stores to delete.", only.Seen(0))
                CreateStore(frm, "Second Shop", "Shelbyville", Function(d) d.rbIncludeAisles)
                ' Second Shop is current after its creation, so the first listed store is Corner
                ' Market, store 1. Seen(1) is the Yes/No confirmation naming it with its city.
                Dim deleting As DialogAnswers = DeleteFirstListedStore(frm)
                Assert.StartsWith("You are about to delete ""Corner Market (Springfield)""", deleting.Seen(1))
                Dim strSaved As String = File.ReadAllText(gstrAppDataFilePath)
                ' No trace of the deleted store's name is left in the saved file.
                Assert.DoesNotContain("Corner Market", strSaved)
                ' Each per-store table loses every row of store 1. The master items are shared
                ' between stores and keep all 183.
                For Each table As DataTable In {StoreInfo, DefinedAisles, ItemAisleMappings, CategoryStoreMappings}
                    Assert.Empty(table.Select("StoreID=1"))
                Next
                Assert.Equal(183, MasterListItems.Rows.Count)
                frm.Dispose()
            End Sub)
    End Sub

    <Fact>
    Public Sub ExportThenImportTheItemsIntoAnotherStore()
        OnUiThread(
            Sub()
                NewUserData()
                Dim frm As MainForm = StartMainForm()
                ' Export asks a Yes/No question whose text, Seen(0), contains the CSV path.
                Dim exported As New DialogAnswers(Sub(f) ClickButton(f, "Yes"))
                Using exported
                    Click(frm, "ExportStoreDataMenuItem_Click")
                End Using
                ' The file is named after the current store and written to My Documents.
                Dim strCsv As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "Corner Market.csv")
                Assert.Contains(strCsv, exported.Seen(0))
                Dim lines() As String = File.ReadAllLines(strCsv)
                Assert.Equal("ItemName,AisleName,CategoryName", lines(0))
                Assert.Contains("""cheese, cottage"",4,Dairy", lines)
                ' 184 lines: the header plus one line for each of the 183 items. A name containing
                ' a comma is quoted, as in "cheese, cottage".
                Assert.Equal(184, lines.Length)

                CreateStore(frm, "Second Shop", "Shelbyville", Function(d) d.rbEmptyStore, Sub(f) f.Close())
                ' The new store has the aisles 1-20 but not the categories' items; the import maps them.
                Using New DialogAnswers(Sub(f)
                                            Dim dlg As frmImportData = DirectCast(f, frmImportData)
                                            dlg.txtItemsFile.Text = strCsv
                                            ' Load reads the CSV into the dialog; OK then imports
                                            ' what was loaded.
                                            Click(dlg, "cmdLoadCSVItems_Click")
                                            dlg.cmdOK.PerformClick()
                                        End Sub)
                    Click(frm, "ImportStoreDataMenuItem_Click")
                End Using
                ' The header line comes in as an item too, as the import reads every line.
                Assert.Equal(184, frm.lstMasterList.Items.Count)
                ' The item's single mapping in store 2 must point to an aisle named "4" that
                ' belongs to store 2, as its CSV line says.
                Dim intCheese As Integer = CInt(TableLookUp(MasterListItems, "ItemName", "cheese, cottage", "ItemID"))
                Dim mapping As DataRow = ItemAisleMappings.Select("StoreID=2 AND ItemID=" & intCheese).Single()
                Assert.Equal("4", TableLookUp(DefinedAisles, "AisleID", mapping("AisleID"), "AisleName"))
                Assert.Equal(2, CInt(TableLookUp(DefinedAisles, "AisleID", mapping("AisleID"), "StoreID")))
                ' 367 = 183 mappings of store 1 + 184 of store 2, the header line included.
                Assert.Equal(367, ItemAisleMappings.Rows.Count)

                ' A file that does not exist is reported.
                Dim missing As New DialogAnswers(Sub(f)
                                                     ' Loading a missing file opens a message box, which
                                                     ' the second answer presses OK on. The import dialog
                                                     ' is then closed without importing, and Seen(1)
                                                     ' holds the message.
                                                     DirectCast(f, frmImportData).txtItemsFile.Text = strCsv & ".gone"
                                                     Click(f, "cmdLoadCSVItems_Click")
                                                     f.Close()
                                                 End Sub,
                                                 Sub(f) ClickButton(f, "OK"))
                Using missing
                    Click(frm, "ImportStoreDataMenuItem_Click")
                End Using
                Assert.Equal("The specified CSV file does not exist.", missing.Seen(1))

                ' When the data file cannot be written, Cancel leaves the store as it was.
                CreateStore(frm, "Third Shop", "Ogdenville", Function(d) d.rbEmptyStore, Sub(f) f.Close())
                ' Mapping count before the import that cannot be saved.
                Dim intMappings As Integer = ItemAisleMappings.Rows.Count
                Dim strDataFile As String = gstrAppDataFilePath
                ' The folder "gone" is not created, so writing the data file fails.
                gstrAppDataFilePath = Path.Combine(gstrUserDataFolder, "gone", "slm.xml")
                ' After OK the second answer says Yes to a question and the third presses OK on
                ' the save-error message, which is Seen(2). Cancel is pressed only once OK has
                ' returned.
                Dim failing As New DialogAnswers(Sub(f)
                                                     Dim dlg As frmImportData = DirectCast(f, frmImportData)
                                                     dlg.txtItemsFile.Text = strCsv
                                                     Click(dlg, "cmdLoadCSVItems_Click")
                                                     dlg.cmdOK.PerformClick()
                                                     dlg.cmdCancel.PerformClick()
                                                 End Sub,
                                                 Sub(f) ClickButton(f, "Yes"),
                                                 Sub(f) ClickButton(f, "OK"))
                Using failing
                    Click(frm, "ImportStoreDataMenuItem_Click")
                End Using
                ' Restored before any assertion can throw.
                gstrAppDataFilePath = strDataFile
                Assert.StartsWith("Whoops, a problem occurred trying to save changes to disk.", failing.Seen(2))
                ' The count is unchanged and dSet still holds the very same ItemAisleMapping
                ' table. Cancel thus left the store's mappings as they were before the failed
                ' import.
                Assert.Equal(intMappings, ItemAisleMappings.Rows.Count)
                Assert.Same(ItemAisleMappings, dSet.Tables("ItemAisleMapping"))
                frm.Dispose()
            End Sub)
    End Sub

End Class
