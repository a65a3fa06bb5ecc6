Imports SLM5

''' <summary>
''' Each test runs its body through OnUiThread on an STA thread and starts from NewUserData's fresh
''' folder and default settings. It drives the main window's handlers by reflection while
''' DialogAnswers answers each modal dialog in the order they open.
''' </summary>
Public Class PreferencesAndLicenceTests

    <Fact>
    Public Sub PreferencesOKAppliesAndKeepsTheChangesAndCancelDoesNot()
        OnUiThread(
            Sub()
                NewUserData()
                Dim frm As MainForm = StartMainForm()
                ' The answer runs inside the Preferences dialog once the DialogAnswers timer finds
                ' it, and changes three preferences before pressing OK. The assertions after the
                ' Using block then check what OK applied to the main window and what it saved to
                ' the settings.
                Using New DialogAnswers(Sub(f)
                                            Dim dlg As PreferencesForm = DirectCast(f, PreferencesForm)
                                            dlg.lstTextSize.SelectedItem = dlg.lstTextSize.Items.Cast(Of Object)().First(Function(i) i.ToString() = "16")
                                            ' The units text mixes padding, a blank line and CRLF
                                            ' breaks. The assertions below expect "  jars  "
                                            ' trimmed to "jars" and the blank line dropped, which
                                            ' leaves three units.
                                            dlg.txtUnits.Text = "grams" & vbCrLf & "  jars  " & vbCrLf & vbCrLf & "tins"
                                            dlg.chkShowCategories.Checked = False
                                            dlg.butOK.PerformClick()
                                        End Sub)
                    Click(frm, "Preferences_Click")
                End Using
                Assert.Equal(16, CInt(frm.lstMasterList.Font.Size))
                ' The combo lists "(units)" first and then the entered units in order, four items
                ' in all.
                Assert.Equal({"(units)", "grams", "jars", "tins"}, frm.comboUnit.Items.Cast(Of Object)().Select(Function(i) i.ToString()))
                Assert.False(frm.panelCategories.Visible)
                Assert.Equal(16, SLM5.My.MySettings.Default.Main_Window_Lists_FontSize)
                ' Unit0 and Unit1 hold the entered units by position after trimming: "grams" and
                ' then "jars".
                Assert.Equal("jars", SLM5.My.MySettings.Default.Unit1)

                ' The second dialog replaces the units with a single entry but presses Cancel, so
                ' neither the combo nor the saved settings may change.
                Using New DialogAnswers(Sub(f)
                                            Dim dlg As PreferencesForm = DirectCast(f, PreferencesForm)
                                            dlg.txtUnits.Text = "boxes"
                                            dlg.butCancel.PerformClick()
                                        End Sub)
                    Click(frm, "Preferences_Click")
                End Using
                ' Still "(units)" plus the three units from the first dialog.
                Assert.Equal(4, frm.comboUnit.Items.Count)
                Assert.Equal("grams", SLM5.My.MySettings.Default.Unit0)
                frm.Dispose()
            End Sub)
    End Sub

    <Fact>
    Public Sub HelpBuildsTheTopicsAddressAndAFailedLaunchIsOnlyReported()
        OnUiThread(
            Sub()
                NewUserData()
                Dim frm As MainForm = StartMainForm()
                ' One answer for each help action; both press OK on the launch-failure message.
                ' Seen keeps the texts in opening order, so Seen(0) belongs to the Tips item and
                ' Seen(1) to the Help button.
                Dim dialogs As New DialogAnswers(Sub(f) ClickButton(f, "OK"), Sub(f) ClickButton(f, "OK"))
                Using dialogs
                    Click(frm, "HelpTipsMenuItem_Click")
                    Click(frm, "butHelp_Click")
                End Using
                ' This machine has no browser, so the launch fails and is reported with the address.
                Assert.Contains("https://www.vendor-site.example/help/Tips.htm", dialogs.Seen(0))
                ' The Help button's address is checked only by its folder prefix.
                Assert.Contains("https://www.vendor-site.example/help/", dialogs.Seen(1))
                ' The main window is still shown after both failures.
                Assert.True(frm.Visible)
                frm.Dispose()
            End Sub)
    End Sub

    <Fact>
    Public Sub AboutShowsTheTrialAndRegistrationRefusesACodeForAnotherPC()
        OnUiThread(
            Sub()
                NewUserData()
                Dim frm As MainForm = StartMainForm()
                ' Read inside the answer, while the About dialog is still open.
                Dim booPurchaseOffered As Boolean
                Using New DialogAnswers(Sub(f)
                                            booPurchaseOffered = DirectCast(f, AboutForm).butPurchaseSLM.Visible
                                            DirectCast(f, AboutForm).butContinueTrial.PerformClick()
                                        End Sub)
                    Click(frm, "HelpAboutMenuItem_Click")
                End Using
                Assert.True(booPurchaseOffered)

                Dim strInstallCode As String = ""
                ' Starts True so that the later Assert.False can only pass if the answer really
                ' read the button's state.
                Dim booValidateAt19 As Boolean = True
                Dim booValidateAt20 As Boolean
                Dim dialogs As New DialogAnswers(
                    Sub(f)
                        Dim dlg As RegisterForm = DirectCast(f, RegisterForm)
                        strInstallCode = dlg.txtInstallationCode.Text
                        ' Nineteen and then twenty characters: Validate must be disabled at 19 and
                        ' enabled at 20.
                        dlg.txtRegCode.Text = "ABCDEFGHIJKLMNOPQRS"
                        booValidateAt19 = dlg.butValidate.Enabled
                        dlg.txtRegCode.Text = "ABCDEFGHIJKLMNOPQRST"
                        booValidateAt20 = dlg.butValidate.Enabled
                        ' Validate shows its message modally, so this call returns only after the
                        ' second answer has pressed No on it. Cancel then closes the Register
                        ' dialog, and Seen(1) holds the message text.
                        dlg.butValidate.PerformClick()
                        dlg.butCancel.PerformClick()
                    End Sub,
                    Sub(f) ClickButton(f, "No"))
                Using dialogs
                    Click(frm, "EnterRegistrationCodeMenuItem_Click")
                End Using
                ' The installation code shown in the dialog is the 15-character code that
                ' Protect.ThisPCsInstallCode gives for this machine.
                Assert.Equal(15, strInstallCode.Length)
                Assert.Equal(strInstallCode, Protect.ThisPCsInstallCode())
                Assert.False(booValidateAt19)
                Assert.True(booValidateAt20)
                Assert.StartsWith("The Registration Code you entered is not valid.", dialogs.Seen(1))
                ' The refused code is not stored, and the program stays in trial mode.
                Assert.Equal("", SLM5.My.MySettings.Default.RegCode)
                Assert.True(gbooRunningAsTrial)
                frm.Dispose()
            End Sub)
    End Sub

End Class
