Imports SLM5

Public Class StartupTests

    <Fact>
    Public Sub FirstStartCopiesDataAndOpensTheStore()
        OnUiThread(
            Sub()
                ' NewUserData(False) sets the paths but creates no folder and copies no data file.
                ' The start itself must therefore create the folder, copy slm.xml and the category
                ' images.
                Dim strDir As String = NewUserData(False)
                Dim frm As MainForm = StartMainForm()
                Try
                    Assert.True(gbooRunningAsTrial)
                    Assert.True(File.Exists(Path.Combine(strDir, "slm.xml")))
                    Assert.True(File.Exists(Path.Combine(strDir, "Categories", "Dairy.png")))
                    Assert.Equal("Corner Market - Shopping List Manager", frm.Text)
                    Assert.StartsWith("Corner Market", frm.statuslabelStoreName.Text)
                    ' The counts and names come from the shipped slm.xml.
                    Assert.Equal(183, frm.lstMasterList.Items.Count)
                    Assert.Equal("Disposables", frm.butCategory01.Text)
                    Assert.True(frm.lblJumpA.Enabled)
                    Assert.False(frm.lblJumpU.Enabled)
                Finally
                    frm.Dispose()
                End Try

                ' A second start finds the data file and keeps it.
                File.AppendAllText(gstrAppDataFilePath, " ")
                Dim lngLength As Long = New FileInfo(gstrAppDataFilePath).Length
                ' A new DataSet makes the second start load from the file on disk instead of
                ' reusing the first start's tables.
                dSet = New DataSet
                frm = StartMainForm()
                frm.Dispose()
                Assert.Equal(lngLength, New FileInfo(gstrAppDataFilePath).Length)
            End Sub)
    End Sub

    <Fact>
    Public Sub SettingsKeepTheirDefaultsThroughASaveAndTheNextStart()
        OnUiThread(
            Sub()
                Dim settings As SLM5.My.MySettings = SLM5.My.MySettings.Default
                ' Saving and then deleting the per-user config file, followed by Reload, leaves
                ' only the defaults.
                settings.Save()
                File.Delete(Configuration.ConfigurationManager.OpenExeConfiguration(Configuration.ConfigurationUserLevel.PerUserRoamingAndLocal).FilePath)
                settings.Reload()
                ' One setting is changed, saved and reloaded. The others must then still read as
                ' their defaults, not as empty values.
                settings.LastUsedStore = 1
                settings.Save()
                settings.Reload()
                Assert.Equal("pounds", settings.Unit0)
                Assert.Equal(587, settings.Mail_Server_Port)
                Assert.Equal("Always Ask", settings.Add_Extra_Items)
            End Sub)
    End Sub

End Class
