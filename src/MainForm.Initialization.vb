Imports System.IO

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    Private booSkipSelectedItemUpdateCode As Boolean = False

    Private FirstLetterPositions As New Collection

    'Mapping used to look up what category a users clicks on a particular category display button
    Private dictButtonCategoryMapping As New Dictionary(Of Integer, Integer)

    Private ExtraItems As New DataTable

    Public ListToPrint As New DataTable

    Private CATEGORY_BUTTON_COLOR_SELECTED As System.Drawing.Color = System.Drawing.Color.White
    Private CATEGORY_BUTTON_COLOR_NOT_SELECTED As System.Drawing.Color = System.Drawing.Color.Transparent


#Region "Initialization and Wind-Down Code"

#Region "Form Load Support"

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub


    ''' <summary>
    ''' Order matters. The folder must exist before the data file or images go into it. A backup is
    ''' offered before the shipped file is copied, so the user's own data is preferred to the
    ''' default.
    ''' </summary>
    Private Sub FirstRunInitialize()
        'Initial setup code when app is run for first time (and each time after)

        ''Ensure that the app's User Data Folder has been created
        Dim fileWithFullPath As String
        If IO.Directory.Exists(gstrUserDataFolder) = False Then
            Try
                My.Computer.FileSystem.CreateDirectory(gstrUserDataFolder)
            Catch ex As Exception
                ShowUnexpectedError(String.Format(ERROR_APP_USER_PERMISSIONS_FOLDER, gstrUserDataFolder), ex)
            End Try
        End If

        'Ensure there is an app Data file - if none, see if there is a backup and offer to use it
        If IO.File.Exists(gstrAppDataFilePath) = False Then
            Dim fileTypeExtension As String = "?"
            ' The ? wildcard stands for one character position, so names such as slm-backup1.xml
            ' are found. Here it only matters whether any exist; the Select a Backup dialog does
            ' the choosing.
            Dim searchWildcard As String = String.Format("slm-backup{0}.xml", fileTypeExtension)
            Dim userDataDir As New IO.DirectoryInfo(gstrUserDataFolder)
            Dim backupList = From fi In userDataDir.GetFiles(searchWildcard, IO.SearchOption.TopDirectoryOnly) Order By fi.LastWriteTime Descending
            If backupList.Count > 0 Then
                Try
                    ' This title is not DIALOG_DATAFILE_PROBLEM, so if the user declines or the
                    ' restore fails the call returns and the shipped file is copied below.
                    AttemptToLoadAnotherDataFile(String.Format(DIALOG_NO_DATAFILE_REVERT_TO_BACKUP, gstrAppDataFilePath, vbCrLf & vbCrLf), DIALOG_DATAFILE_NOT_FOUND)
                Catch ex As Exception
                    ShowUnexpectedError(String.Format(ERROR_APP_USER_PERMISSIONS_FILE, gstrUserDataFolder), ex)
                End Try
            End If
        End If

        'Ensure there is an app Data file - if none, copy from installation folder
        If IO.File.Exists(gstrAppDataFilePath) = False Then
            Try
                ' No overwrite is asked for. The copy runs only when the check above found no data
                ' file.
                My.Computer.FileSystem.CopyFile(IO.Path.Combine(gstrExecPath, "slm.xml"), IO.Path.Combine(gstrUserDataFolder, "slm.xml"))
            Catch ex As Exception
                ShowUnexpectedError(String.Format(ERROR_APP_USER_PERMISSIONS_FILE, gstrUserDataFolder), ex)
            End Try
        End If

        'Ensure there is a folder for Category Images - if none, copy from installation folder
        If IO.Directory.Exists(gstrCategoryImagesFolder) = False Then
            Try
                My.Computer.FileSystem.CreateDirectory(gstrCategoryImagesFolder)
                Try
                    For Each destFilename In My.Computer.FileSystem.GetFiles(gstrExecPath, FileIO.SearchOption.SearchTopLevelOnly, "*.png")
                        fileWithFullPath = IO.Path.Combine(gstrCategoryImagesFolder, My.Computer.FileSystem.GetName(destFilename))
                        My.Computer.FileSystem.CopyFile(destFilename, fileWithFullPath)
                    Next
                Catch ex As Exception
                    ShowUnexpectedError(String.Format(ERROR_APP_USER_PERMISSIONS_CATEGORY_IMAGES_COPY, gstrExecPath, gstrCategoryImagesFolder), ex)
                End Try
            Catch ex As Exception
                ShowUnexpectedError(String.Format(ERROR_APP_USER_PERMISSIONS_FOLDER, gstrCategoryImagesFolder), ex)
            End Try

        End If
    End Sub


    Public Sub LoadXMLFile()
        'Load the Data XML-- done AFTER picture setup in case program file is corrupted
        Try
            'This routine throws an exception when a problem is encountered. The Catch
            'provides the user a formal opportunity to not have to abandon their existing 
            'data set if possible (e.g. allows them to revert to a previous backup)

            dSet.ReadXml(gstrAppDataFilePath, XmlReadMode.ReadSchema)

            ' Tables are looked up by name. A table missing from the file gives Nothing, and its
            ' first use below (Rows, Select or Columns) throws inside this Try. ItemAisleMappings,
            ' CategoryStoreMappings and SavedListItems are not used in this method, so their
            ' absence does not fail here.
            StoreInfo = dSet.Tables("Store")
            MasterListItems = dSet.Tables("MasterListItem")
            ItemAisleMappings = dSet.Tables("ItemAisleMapping")
            DefinedAisles = dSet.Tables("DefinedAisle")
            DefinedCategories = dSet.Tables("DefinedCategory")
            CategoryStoreMappings = dSet.Tables("CategoryStoreMapping")
            SavedLists = dSet.Tables("SavedList")
            SavedListItems = dSet.Tables("SavedListItem")

            gintNumberOfStores = StoreInfo.Rows.Count
            ' Zero stores is treated as a damaged file: the user is offered a backup or the
            ' default file, and the app then restarts or ends.
            If gintNumberOfStores = 0 Then
                AttemptToLoadAnotherDataFile(DIALOG_NO_STORE_DATA_FOUND, DIALOG_DATAFILE_PROBLEM)
            End If

            gintCurrentStoreID = My.Settings.LastUsedStore

            'ensure the store ID we're going to use is valid, else default to something safe
            'e.g. if user messes with user settings file to set an invalid store
            If StoreInfo.Select("StoreID=" & gintCurrentStoreID).Count = 0 Then
                ' StoreInfo has at least one row here, because the zero-store case above never
                ' returns from AttemptToLoadAnotherDataFile.
                gintCurrentStoreID = StoreInfo(0).Item("StoreID")
                My.Settings.LastUsedStore = gintCurrentStoreID
                My.Settings.Save()
            End If

            SetCurrentStoreAttributes()

            'Configure primary keys
            ' Setting PrimaryKey checks the rows already loaded, so duplicate or null IDs in the
            ' file throw here and reach the Catch, which offers a backup. It also lets Rows.Find
            ' work on these tables.
            MasterListItems.PrimaryKey = {MasterListItems.Columns("ItemID")}
            DefinedAisles.PrimaryKey = {DefinedAisles.Columns("AisleID")}
            DefinedCategories.PrimaryKey = {DefinedCategories.Columns("CategoryID")}
            SavedLists.PrimaryKey = {SavedLists.Columns("ListID")}

        Catch ex As Exception
            ' Reached for an unreadable file, a missing table, a bad key or a missing store
            ' column. With this title any outcome other than a restart ends the app.
            AttemptToLoadAnotherDataFile(String.Format(DIALOG_LOAD_ERROR_REVERT_TO_BACKUP, gstrAppDataFilePath, ex.Message, vbCrLf & vbCrLf), DIALOG_DATAFILE_PROBLEM)
        End Try
    End Sub


    ''' <summary>
    ''' Expects gintCurrentStoreID to match a row, else matchedItems(0) throws. A missing column
    ''' throws too. When called from LoadXMLFile, either error lands in its Catch.
    ''' </summary>
    Private Sub SetCurrentStoreAttributes()

        Dim matchedItems() As DataRow

        matchedItems = StoreInfo.Select("StoreID=" & gintCurrentStoreID)

        gstrCurrentStoreName = matchedItems(0).Item("StoreName")
        gstrCurrentStoreCity = matchedItems(0).Item("City")
        gstrCurrentStoreState = matchedItems(0).Item("State")
        gstrCurrentStoreZip = matchedItems(0).Item("Zip")
        gstrCurrentStoreDefaultSavedList = matchedItems(0).Item("DefaultSavedList")
        gstrCurrentStorePrintNote = matchedItems(0).Item("PrintNote")
        gdateCurrentStoreLastModifiedDate = matchedItems(0).Item("LastModified")

    End Sub


    ''' <summary>
    ''' The title doubles as a mode flag. With DIALOG_DATAFILE_PROBLEM this call never returns:
    ''' every branch either restarts the app or ends it. With any other title, such as
    ''' DIALOG_DATAFILE_NOT_FOUND, declining or a failed restore returns to the caller.
    ''' </summary>
    Private Sub AttemptToLoadAnotherDataFile(ByVal strMsg As String, ByVal strTitle As String)
        If UserAnsweredCriticalAlertYes(strMsg, strTitle) Then

            'User wants to revert to a back version of the data file
            If RevertToPreviousDataFileVersion() Then
                ' End stops this process at once, so nothing after the restart runs against the
                ' data already loaded from the replaced file.
                Application.Restart()
                End
            Else
                'strTitle is only as an argument to indicate whether this method is called from startup (where a problem must terminate the app) 
                'or not (where terminating the app is not necessary, altho the data reset change may be).
                If UserAnsweredCriticalAlertYes(String.Format(DIALOG_INIT_DATASET_FILE_LOAD, gstrAppDataFilePath, strMsg, vbCrLf & vbCrLf), DIALOG_DATAFILE_PROBLEM) Then
                    'User wants us to restore the original default data file
                    If Not RestoreDefaultDataFile() AndAlso strTitle = DIALOG_DATAFILE_PROBLEM Then
                        'if this method is called from app startup, we need to quit as we can't run (ergo the AndAlso strTitle check).
                        End
                    End If
                Else
                    'if this method is called from app startup, we need to quit as we can't run (ergo the IF strTitle check).
                    If strTitle = DIALOG_DATAFILE_PROBLEM Then
                        End
                    End If
                End If
            End If
        Else
            'if this method is called from app startup, we need to quit as we can't run (ergo the IF strTitle check).
            If strTitle = DIALOG_DATAFILE_PROBLEM Then
                End
            End If
        End If
    End Sub


    ''' <summary>
    ''' Overwrites the working data file with slm-default.xml, not the slm.xml copied on first run.
    ''' On success the app restarts, so this only ever returns False, after a failed copy.
    ''' </summary>
    Private Function RestoreDefaultDataFile() As Boolean

        Try
            My.Computer.FileSystem.CopyFile(IO.Path.Combine(gstrExecPath, "slm-default.xml"), gstrAppDataFilePath, True)

            'Restart since a problem has been found
            Application.Restart()
            End

        Catch ex As Exception
            ShowUnexpectedError(DIALOG_CANT_RESTORE_ORIGINAL_DATA_FILE, ex)
            'We get here is attempting to switch to a backup has failed.
        End Try

        'If we get here it's because an unspecific error has occurred or the user wanted to cancel at the Select 
        'a Backup Dialog.
        Return False
    End Function


    ''' <summary>
    ''' Returns True only when a backup was picked and copied over the data file. A cancel or any
    ''' copy error gives False with no message of its own.
    ''' </summary>
    Private Function RevertToPreviousDataFileVersion() As Boolean
        Dim backupSelected As String

        'Frist, get the user to specify the file they want to revert to with our custom Select a Backup dialog
        SelectBackupFile.ShowDialog()

        'Then, if they selected a backup with OK (due to the previous call) then update the data file to 
        backupSelected = SelectBackupFile.strSelectedBackupFileName

        ' An empty name means the dialog was cancelled. Otherwise it is a file name inside the
        ' user data folder.
        If backupSelected <> "" Then
            'User did NOT cancel the Select a Backup dialog
            'replace or working Data file with this one. (Note: we are assuming it exists because the list
            'shown was based on it being there... Likely a good assumption, but we do lack code to cater for the
            'situation where it may have been purged between the time the list was filtered and the user selected it.
            'But, that is unlikely code, so we skip it!

            Try
                'Replace current Data file with the backup
                My.Computer.FileSystem.CopyFile(IO.Path.Combine(gstrUserDataFolder, backupSelected), gstrAppDataFilePath, True)

                RevertToPreviousDataFileVersion = True

            Catch ex As Exception
                RevertToPreviousDataFileVersion = False
            End Try
        Else
            'If we get here it's because an unspecific error has occurred or the user wanted to cancel at the Select 
            'a Backup Dialog.
            RevertToPreviousDataFileVersion = False
        End If

        'Done with form, so can dispose of it
        SelectBackupFile.Dispose()

    End Function

#End Region


    Private Sub Preferences_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butPreferences.Click, PreferencesMenuItem.Click
        ShowPreferencesDialog()
    End Sub


    ''' <summary>
    ''' Nothing is reapplied on Cancel. The booNeedTo... flags must be read before the Dispose at
    ''' the end, after which the form and its flags are gone.
    ''' </summary>
    Public Sub ShowPreferencesDialog()
        Dim fontSize As Integer = 0

        ''Setup form, present it, and the reset some settings (even if the user press Cancel) in case they changed the main UI
        'Process new settings
        If PreferencesForm.ShowDialog() = Windows.Forms.DialogResult.OK Then

            'Redisplay Master List with new font size and/or column width if changed
            If PreferencesForm.booNeedToRedrawMainListsDisplay Then
                fontSize = My.Settings.Main_Window_Lists_FontSize
                SetControlFontSize(lstMasterList, fontSize)
                SetControlFontSize(lstShoppingList, fontSize)
                intMasterListColumnWidthFactor = My.Settings.Master_List_Column_Width_Factor
                ' -1 means fit the width automatically. Otherwise the width is font size times
                ' factor, e.g. font 10 and factor 12 give a ColumnWidth of 120.
                If intMasterListColumnWidthFactor = -1 Then
                    AutoSetMainListColumnWidth()
                Else
                    lstMasterList.ColumnWidth = fontSize * intMasterListColumnWidthFactor
                End If
            End If

            'Adjust for view change
            If PreferencesForm.booNeedToRedrawCategoriesDisplay Then
                booShowCategories = My.Settings.Show_Categories
                If booShowCategories Then
                    PopulateWindowDisplay()
                Else
                    PopulateMasterList(0)
                End If
                ArrangeFormControlsAfterResize()
            End If

            'Set Quick Commentary combo box's List Choices  
            If PreferencesForm.booNeedToRefreshQuickCommentUnitsList Then
                RefreshQuickCommentUnitsList()
            End If

            'use is set in prefs so now usable here and throughout the app
            booShowHoverHelp = My.Settings.ShowHoverHelp
        End If

        'Done with form, so can dispose of it
        PreferencesForm.Dispose()
    End Sub

    Private Sub RefreshQuickCommentUnitsList()

        'Set Quick Commentary combo box's List Choices  
        comboUnit.Items.Clear()
        ' "(units)" is always item 0 and is selected at the end. Blank unit settings are skipped,
        ' so list positions do not follow slot numbers. With Unit0 blank and Unit1 "kg", "kg" sits
        ' at index 1.
        comboUnit.Items.Add(STR_UNITS)
        If My.Settings.Unit0 <> "" Then
            comboUnit.Items.Add(My.Settings.Unit0)
        End If
        If My.Settings.Unit1 <> "" Then
            comboUnit.Items.Add(My.Settings.Unit1)
        End If
        If My.Settings.Unit2 <> "" Then
            comboUnit.Items.Add(My.Settings.Unit2)
        End If
        If My.Settings.Unit3 <> "" Then
            comboUnit.Items.Add(My.Settings.Unit3)
        End If
        If My.Settings.Unit4 <> "" Then
            comboUnit.Items.Add(My.Settings.Unit4)
        End If
        If My.Settings.Unit5 <> "" Then
            comboUnit.Items.Add(My.Settings.Unit5)
        End If
        If My.Settings.Unit6 <> "" Then
            comboUnit.Items.Add(My.Settings.Unit6)
        End If
        If My.Settings.Unit7 <> "" Then
            comboUnit.Items.Add(My.Settings.Unit7)
        End If
        If My.Settings.Unit8 <> "" Then
            comboUnit.Items.Add(My.Settings.Unit8)
        End If
        If My.Settings.Unit9 <> "" Then
            comboUnit.Items.Add(My.Settings.Unit9)
        End If
        comboUnit.SelectedIndex = 0
    End Sub

#End Region


#Region "Help Menu Code"
    Private Sub ExitMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ExitMenuItem.Click
        Me.Close()
    End Sub

    Private Sub HelpContentsMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HelpContentsMenuItem.Click
        ShowWebHelp(Me, "")
    End Sub


    Private Sub HelpIntroductionMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HelpIntroductionMenuItem.Click
        ShowWebHelp(Me, "Introduction")
    End Sub


    Private Sub HelpGettingStartedMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HelpGettingStartedMenuItem.Click
        ShowWebHelp(Me, "GettingStarted")
    End Sub


    Private Sub HelpTipsMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HelpTipsMenuItem.Click
        ShowWebHelp(Me, "Tips")
    End Sub


    Private Sub butHelp_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles butHelp.Click
        ShowWebHelp(Me, "")
    End Sub


    Private Sub HelpAboutMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpAboutMenuItem.Click
        AboutForm.ShowDialog()
    End Sub


    Private Sub EnterRegistrationCodeMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnterRegistrationCodeMenuItem.Click
        'Only show registration form if running as trail. (When registered the menu item is disabled, but we check)
        If gbooRunningAsTrial Then
            RegisterForm.ShowDialog(Me)
        Else
            ShowMessageBox("This installation of SLM is already registered.", "Shopping List Manager")
        End If
    End Sub

#End Region

End Class
