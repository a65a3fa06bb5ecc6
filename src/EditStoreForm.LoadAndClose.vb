Partial Public Class EditStoreForm
    Inherits Form

    ''' <summary>
    ''' Restores the window placement, then builds a work copy of the data set so that all edits can
    ''' be thrown away on cancel.
    ''' </summary>
    Private Sub EditStoreForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' read user preference info about this form ("user" settings only get
        ' saved if app closes normally, so they won't be available if app crashed).
        If Screen.AllScreens.Count > 1 Then
            ' multiple screens - usually based on laptop/projector combo
            ' and this is of limited use if multiple monitors are being used,
            ' since monitors may be different sizes and we might be letting this window
            ' appear off the edge of the screen.  
            Me.Location = My.Settings.EditStoreWindowLocation
        ElseIf My.Settings.EditStoreWindowLocation.X > 0 And My.Settings.EditStoreWindowLocation.Y > 0 Then
            ' single monitor - only set the location if we're confident it won't be off-screen
            Me.Location = My.Settings.EditStoreWindowLocation
        End If
        ' A zero height means no size has been stored yet, so the designer size is kept.
        If My.Settings.EditStoreWindowSize.Height > 0 Then
            ' any size should be OK, since it can be moved or resized by the user
            Me.Size = My.Settings.EditStoreWindowSize
        End If
        Me.Icon = MainForm.Icon

        ' get a starting point for added MasterListItem IDs
        intNextAvailableItemID = GetHighColVal(MasterListItems, "ItemID") + 1

        ' Two separate flags are kept. booUnsavedChanges triggers the discard prompt on close, and
        ' booStoreFileModified decides whether the work copy replaces the main data.
        booUnsavedChanges = False
        booStoreFileModified = False ' we haven't modified it yet

        ' make a "work" copy of the master data set, so there's something to fall back on if edits are canceled
        dsetEdit = dSet.Copy

        ' this will allow easy access later
        editStoreInfo = dsetEdit.Tables("Store")
        editMasterListItems = dsetEdit.Tables("MasterListItem")
        ' Case-sensitive comparison makes Select and Find on this table treat item names that
        ' differ only in case as distinct.
        editMasterListItems.CaseSensitive = True
        editItemAisleMappings = dsetEdit.Tables("ItemAisleMapping")
        editDefinedAisles = dsetEdit.Tables("DefinedAisle")
        editDefinedCategories = dsetEdit.Tables("DefinedCategory")
        editCategoryStoreMappings = dsetEdit.Tables("CategoryStoreMapping")
        editSavedLists = dsetEdit.Tables("SavedList")
        editSavedListItems = dsetEdit.Tables("SavedListItem")

        ' make a copy of current store information info for tracking changes 
        ' - we already loaded Stores before we called this function, 
        '      and we don't want to change them until after the file is saved (in case user clicks cancel)
        strEditCurrentStoreName = gstrCurrentStoreName
        strEditCurrentStoreCity = gstrCurrentStoreCity
        strEditCurrentStoreState = gstrCurrentStoreState
        strEditCurrentStoreZip = gstrCurrentStoreZip
        strEditCurrentStoreDefaultSavedList = gstrCurrentStoreDefaultSavedList
        strEditCurrentStorePrintNote = gstrCurrentStorePrintNote

        ' set tab names 
        TabControlEditStore.TabPages(0).Text = TAB_ITEMS
        ' The indices assume the designer order is Items, Aisles, Categories, Store Info, and the
        ' help lookup relies on these captions.
        TabControlEditStore.TabPages(1).Text = TAB_AISLES
        TabControlEditStore.TabPages(2).Text = TAB_CATEGORIES
        TabControlEditStore.TabPages(3).Text = TAB_STOREINFO


        ' The title uses the global store name, so a rename made in this dialog is not reflected
        ' here.
        Me.Text = WINDOW_TITLE_EDIT_STORE & gstrCurrentStoreName
        UpdateStatusBarCounts()

        ' set up button properties
        butOK.Enabled = False
        ' OK and Save stay disabled until an edit is made.
        butSave.Enabled = False
        butCancel.Text = BUTTON_CANCEL

        If gintNumberOfStores > 1 Then
            ' if we have more than one store, we can get items from some other store to add to this one
            butAddExistingItems.Visible = True
        Else
            butAddExistingItems.Visible = False
        End If

        ' limit length of what the user can manually type in as input 
        ' also, normally we'd have to truncate strings when loading 
        ' from a file if the lengths are too long, but we 
        ' set the max length when storing the original value, 
        ' so we aready know it can't be too long
        txtItem.MaxLength = 50
        ' MaxLength only limits typing; text assigned from code is not truncated by it.
        txtAisle.MaxLength = 50
        txtCategoryName.MaxLength = 50
        SetControlHelpTips()
    End Sub

    ''' <summary>
    ''' Either asks before discarding edits or hands the saved edit copy back to the main form, and
    ''' signals which through DialogResult.
    ''' </summary>
    Private Sub EditStoreForm_FormClosing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.FormClosing
        ' When warning messages are turned off, unsaved changes are discarded without asking.
        If booUnsavedChanges And gbooShowWarningMessages Then
            ' has some changes been made
            ' if the answer to the question "do you really want to exit" is no, then don't exit
            If Not UserAnsweredAlertYes(DIALOG_CONFIRM_CANCEL_CHANGES, DIALOG_CONFIRM_CANCEL_CHANGES_TITLE) Then
                ' user said No or we got some kind of error, so don't exit
                e.Cancel = True
                ' Leaving here keeps the dialog open and skips setting DialogResult and saving
                ' window settings.
                Exit Sub
            End If
        End If

        timerHelp.Enabled = False ' kill the tooltip timer

        ' This flag, not booUnsavedChanges, decides whether edits reach the main form. When it is
        ' false, dSet is left untouched and the work copy is simply dropped.
        If booStoreFileModified Then
            ' reset calling form's store object store to the ones in this form, 
            ' so updates such as added items or categories will be shown on the main 
            ' form when we return from here
            dSet.Clear()
            ' Clear empties the rows of the old data set before the global reference is pointed at
            ' a fresh copy of the edit set. The table variables below must then be rebound, or
            ' they would still point at the old, now empty tables.
            dSet = dsetEdit.Copy
            StoreInfo = dSet.Tables("Store")
            MasterListItems = dSet.Tables("MasterListItem")
            ItemAisleMappings = dSet.Tables("ItemAisleMapping")
            DefinedAisles = dSet.Tables("DefinedAisle")
            DefinedCategories = dSet.Tables("DefinedCategory")
            CategoryStoreMappings = dSet.Tables("CategoryStoreMapping")
            SavedLists = dSet.Tables("SavedList")
            SavedListItems = dSet.Tables("SavedListItem")

            ' database changed, so get rid of old "edit" objects 
            ' - the new data rows have all changes and we aren't going to remember the old ones
            dsetEdit = Nothing

            ' get a starting point for added MasterListItem IDs
            intNextAvailableItemID = GetHighColVal(MasterListItems, "ItemID") + 1

            ' tell the main form to reload and refresh
            Me.DialogResult = DialogResult.Yes
        Else
            ' just cancel
            Me.DialogResult = DialogResult.No
        End If

        ' only save location and size if we aren't minimized or maximized
        If Me.WindowState = FormWindowState.Normal Then
            My.Settings.EditStoreWindowLocation = Me.Location
            My.Settings.EditStoreWindowSize = Me.Size
        End If
        ' Settings are written now rather than at normal app exit, so they survive a later crash.
        ' When the window is minimized or maximized, the previously stored location and size are
        ' written back unchanged.
        My.Settings.Save()
    End Sub

    Private Sub EditStoreForm_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ' Help is chosen by the tab's text, so it depends on the captions set in Load. A tab whose
        ' text matches none of the constants opens no help.
        Select Case TabControlEditStore.SelectedTab.Text
            Case TAB_ITEMS
                ShowWebHelp(Me, "EditStore_Items")
            Case TAB_AISLES
                ShowWebHelp(Me, "EditStore_Aisles")
            Case TAB_CATEGORIES
                ShowWebHelp(Me, "EditStore_Categories")
            Case TAB_STOREINFO
                ShowWebHelp(Me, "EditStore_Info")
        End Select
        e.Cancel = True
    End Sub

End Class
