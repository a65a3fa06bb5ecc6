Imports SLM5

Public Class DeliveryTests

    ''' <summary>
    ''' Twelve names in alphabetical order: the tenth is "onions" and the eleventh is "rice". The
    ''' trial-mode assertions below use these two to check the ten-item cut.
    ''' </summary>
    Private Shared ReadOnly TwelveItems() As String = {"apples", "bananas", "bread", "butter", "cereal", "coffee", "eggs", "flour, white", "milk", "onions", "rice", "tea"}

    ' Starts with a list of twelve items, one with a comment, and delivery without the extra-items question.
    Private Shared Function StartWithList() As MainForm
        NewUserData()
        Dim frm As MainForm = StartMainForm()
        ' Clicked before the items are added; the later assertions expect "apples [3]" in the
        ' output.
        frm.butNum3.PerformClick()
        MainWindowTests.AddItems(frm, TwelveItems)
        ' Set after the list is built. With "No", the extra-items question is not asked, so in
        ' Deliver the first window is the PrintForm; tests that want the question override this
        ' after calling StartWithList.
        SLM5.My.MySettings.Default.Add_Extra_Items = "No"
        Return frm
    End Function

    ' Opens the delivery window, runs the steps in it, then closes it.
    Private Shared Function Deliver(ByVal frm As MainForm, ByVal steps As Action(Of PrintForm), ParamArray answers() As Action(Of Form)) As DialogAnswers
        ' The first action casts its window to PrintForm, so that form is expected to open first;
        ' the action runs the test's steps and closes it. The answers passed in then handle the
        ' windows that open after it, in order.
        Dim all As New List(Of Action(Of Form)) From {Sub(f)
                                                          steps(DirectCast(f, PrintForm))
                                                          f.Close()
                                                      End Sub}
        all.AddRange(answers)
        Dim dialogs As New DialogAnswers(all.ToArray())
        ' Using disposes the DialogAnswers once the click returns; the object is still returned so
        ' callers can read Seen.
        Using dialogs
            Click(frm, "butPrintList_Click")
        End Using
        Return dialogs
    End Function

    <Fact>
    Public Sub ExtraItemsJoinTheStoreAndTheCopiedList()
        OnUiThread(
            Sub()
                Dim frm As MainForm = StartWithList()
                ' Overrides the "No" set by StartWithList, so the first dialog is the extra-items
                ' question, answered Yes; Seen(0) then holds its text.
                SLM5.My.MySettings.Default.Add_Extra_Items = "Always Ask"
                Dim strCopied As String = ""
                Dim dialogs As New DialogAnswers(
                    Sub(f) ClickButton(f, "Yes"),
                    ExtraItemsToStore("birthday candles" & vbCrLf & "sparklers"),
                    Sub(f)
                        Click(f, "butCopyClipboard_Click")
                        strCopied = Clipboard.GetText()
                        f.Close()
                    End Sub,
                    Sub(f) f.Close())
                Using dialogs
                    Click(frm, "butPrintList_Click")
                End Using
                Assert.StartsWith("Do you want to add any extra items", dialogs.Seen(0))
                Assert.Contains("birthday candles", frm.lstMasterList.Items.Cast(Of Object)().Select(Function(i) i.ToString()))
                ' Reading the data file checks that the extra items were written to disk, not only
                ' added to the in-memory list.
                Assert.Contains("<ItemName>sparklers</ItemName>", File.ReadAllText(gstrAppDataFilePath))
                ' Trial mode: the first ten items of the list, and the trial notice.
                Assert.Contains("Corner Market - Shopping List", strCopied)
                Assert.Contains("apples [3]", strCopied)
                ' Only ten of the twelve items are delivered in trial mode: "onions", the tenth,
                ' appears, and "rice", the eleventh, does not.
                Assert.Contains("10 items |", strCopied)
                Assert.Contains("    onions", strCopied)
                Assert.DoesNotContain("    rice", strCopied)
                Assert.Contains("free trial version", strCopied)
                frm.Dispose()
            End Sub)
    End Sub

    <Fact>
    Public Sub AnExtraItemTakesItsAisleInThisStore()
        OnUiThread(
            Sub()
                NewUserData()
                Dim frm As MainForm = StartMainForm()
                ' The copy maps every item in both stores; "yogurt" is in aisle 4 of each.
                StoreTests.CreateStore(frm, "Second Shop", "Shelbyville", Function(d) d.rbIncludeAisles)
                MainWindowTests.AddItems(frm, "tea")
                SLM5.My.MySettings.Default.Add_Extra_Items = "Yes"
                Dim strCopied As String = ""
                Using New DialogAnswers(ExtraItemsToStore("yogurt"),
                                        Sub(f)
                                            Click(f, "butCopyClipboard_Click")
                                            strCopied = Clipboard.GetText()
                                            f.Close()
                                        End Sub,
                                        Sub(f) f.Close())
                    Click(frm, "butPrintList_Click")
                End Using
                ' The new item's ID, read back as text and converted. Exactly one mapping row for
                ' it must exist in store 2, the shop created above.
                Dim intYoghurt As Integer = CInt(TableLookUp(MasterListItems, "ItemName", "yogurt", "ItemID"))
                Assert.Single(ItemAisleMappings.Select("StoreID=2 AND ItemID=" & intYoghurt))
                ' The item appears under its aisle heading "4:" on its own line, indented four
                ' spaces.
                Assert.Contains("4:" & vbNewLine & "    yogurt", strCopied)
                frm.Dispose()
            End Sub)
    End Sub

    <Fact>
    Public Sub PrintToThePdfPrinterAndPreview()
        OnUiThread(
            Sub()
                Dim frm As MainForm = StartWithList()
                Dim strPdfFolder As String = "/root/PDF"
                ' Files already in the folder are recorded, so only a file created by this print
                ' counts.
                Dim before As New HashSet(Of String)(If(Directory.Exists(strPdfFolder), Directory.GetFiles(strPdfFolder), {}))
                Dim booPrinterListed As Boolean
                Dim dialogs As DialogAnswers = Deliver(frm,
                    Sub(dlg)
                        booPrinterListed = dlg.comboInstalledPrinters.Items.Contains("PDF")
                        dlg.comboInstalledPrinters.SelectedItem = "PDF"
                        Click(dlg, "butPrintPreview_Click")
                        Click(dlg, "butPrint_Click")
                    End Sub,
                    Sub(f) f.Close(),
                    Sub(f) f.Close())
                Assert.True(booPrinterListed)
                ' Seen(2) is the third window: first the PrintForm, then the preview closed by the
                ' second action, then this confirmation closed by the third.
                Assert.Equal("Your shopping list has been sent to the printer.", dialogs.Seen(2))
                Assert.Equal("PDF", SLM5.My.MySettings.Default.Last_Used_Printer)
                Dim strPdf As String = Nothing
                ' Polls up to 300 times with 100 ms pauses, about 30 seconds, until a new file
                ' with a nonzero length appears.
                For i As Integer = 1 To 300
                    strPdf = If(Directory.Exists(strPdfFolder), Directory.GetFiles(strPdfFolder).FirstOrDefault(Function(p) Not before.Contains(p)), Nothing)
                    If strPdf IsNot Nothing AndAlso New FileInfo(strPdf).Length > 0 Then Exit For
                    Threading.Thread.Sleep(100)
                Next
                Assert.NotNull(strPdf)
                ' A nonzero length does not show that the file is complete, so a further half
                ' second passes before it is read.
                Threading.Thread.Sleep(500)
                ' pdftotext with "-" as its output writes the text to standard output, which is
                ' read here; the path is quoted for names with spaces.
                Dim pdftotext As Process = Process.Start(New ProcessStartInfo("pdftotext", """" & strPdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                Dim strText As String = pdftotext.StandardOutput.ReadToEnd()
                Assert.Contains("Corner Market - Shopping List", strText)
                Assert.Contains("apples [3]", strText)
                Assert.Contains("free trial version", strText)
                frm.Dispose()
            End Sub)
    End Sub

    <Fact>
    Public Sub SaveTheListToATextFile()
        OnUiThread(
            Sub()
                Dim frm As MainForm = StartWithList()
                Dim strFolder As String = Path.Combine(gstrUserDataFolder, "lists")
                Directory.CreateDirectory(strFolder)
                Dim dialogs As DialogAnswers = Deliver(frm,
                    Sub(dlg)
                        dlg.txtSaveFolder.Text = strFolder
                        dlg.rbFileFormatText.Checked = True
                        Click(dlg, "butSaveFile_Click")
                    End Sub,
                    Sub(f) ClickButton(f, "Yes"))
                ' The saved file name is the store name, a dash, and today's date as day,
                ' abbreviated month and four-digit year.
                Dim strFile As String = Path.Combine(strFolder, "Corner Market - " & Date.Now.ToString("d MMM yyyy") & ".txt")
                Assert.StartsWith("Your shopping list has been saved to:", dialogs.Seen(1))
                Assert.Contains("    apples [3]", File.ReadAllText(strFile))
                Assert.Equal(strFolder, SLM5.My.MySettings.Default.Last_List_Save_Folder)
                Assert.Equal("Save Text File", SLM5.My.MySettings.Default.Last_List_Delivery_Method)
                frm.Dispose()
            End Sub)
    End Sub

    <Fact>
    Public Sub EmailTheListThroughTheMailServer()
        OnUiThread(
            Sub()
                Dim frm As MainForm = StartWithList()
                ' Port and folder match the command-line arguments the stub mail server must be
                ' started with, so that this test can find the message.
                SLM5.My.MySettings.Default.Mail_Server_Address = "localhost"
                SLM5.My.MySettings.Default.Mail_Server_Port = 2525
                Dim strMail As String = "/tmp/slm5-mail"
                Dim before As New HashSet(Of String)(If(Directory.Exists(strMail), Directory.GetFiles(strMail), {}))
                Dim booSendWithBadAddress As Boolean = True
                Dim booPasswordHidden As Boolean
                Dim dialogs As DialogAnswers = Deliver(frm,
                    Sub(dlg)
                        dlg.tabOutputMethod.SelectedIndex = 1
                        dlg.txtGmailAddress.Text = "me@mail.example"
                        dlg.txtGmailPassword.Text = "app password"
                        ' A PasswordChar of ChrW(0) means no masking character, so either setting
                        ' counts as hidden.
                        booPasswordHidden = dlg.txtGmailPassword.UseSystemPasswordChar OrElse dlg.txtGmailPassword.PasswordChar <> ChrW(0)
                        dlg.txtGmailName.Text = "Pat"
                        dlg.txtRecipientEmail.Text = "not an address"
                        ' Read while the recipient text is not a valid address; the test expects
                        ' the send button to be disabled at that moment.
                        booSendWithBadAddress = dlg.butSendEmail.Enabled
                        dlg.txtRecipientEmail.Text = "shopper@mail.example"
                        Click(dlg, "butSendEmail_Click")
                    End Sub,
                    Sub(f) f.Close())
                Assert.False(booSendWithBadAddress)
                Assert.True(booPasswordHidden)
                Assert.Equal("Your shopping list has been sent to shopper@mail.example", dialogs.Seen(1))
                ' Single requires exactly one new .eml file, so a second message from this send
                ' would fail the test.
                Dim strEml As String = Directory.GetFiles(strMail).Single(Function(p) Not before.Contains(p))
                Dim strMessage As String = File.ReadAllText(strEml)
                Assert.Contains("Subject: Corner Market - Shopping List (10 items)", strMessage)
                Assert.Contains("<title>Corner Market - Shopping List-" & ShortDate(Today) & " | 10 Items</title>", strMessage)
                ' The stub server writes the RCPT argument after the colon verbatim, so the
                ' address keeps the angle brackets the client sent.
                Assert.Contains("X-Envelope-To: <shopper@mail.example>", strMessage)
                Assert.Equal("shopper@mail.example", SLM5.My.MySettings.Default.Last_Delivery_Email)
                ' The stored password must differ from what was typed but unscramble back to it,
                ' since ScramblePassword and UnscramblePassword round-trip.
                Assert.NotEqual("app password", SLM5.My.MySettings.Default.Mail_Account_Password)
                Assert.Equal("app password", UnscramblePassword(SLM5.My.MySettings.Default.Mail_Account_Password))
                frm.Dispose()
            End Sub)
    End Sub

End Class
