Imports System.Drawing.Printing
Imports System.IO
Imports System.Xml.Serialization
Imports System.ComponentModel
Imports System.Net.Mail

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each call adds the MouseMove and MouseLeave handlers again, so this must run once per form.
    ''' Calling it twice would attach every handler twice.
    ''' </summary>
    Private Sub SetControlHelpTips()

        ' ---------------- Main Window - Menu Stuff ----------------
        Call SetHelpTipHandlerMenuItem(PreferencesMenuItem, "Set your app preferences.")
        Call SetHelpTipHandlerMenuItem(ExitMenuItem, "Close this app.")

        Call SetHelpTipHandlerMenuItem(SelectStoreMenuItem, "Select a different store to work with.")
        Call SetHelpTipHandlerMenuItem(EditCurrentStoreMenuItem, "Edit the current store's items, aisles, categories, etc.")
        Call SetHelpTipHandlerMenuItem(NewStoreMenuItem, "Create a new store to use.")
        Call SetHelpTipHandlerMenuItem(DeleteAStoreMenuItem, "Permanently delete an entire store.")
        Call SetHelpTipHandlerMenuItem(ImportStoreDataMenuItem, "Add items to the current store from an external file.")
        Call SetHelpTipHandlerMenuItem(ExportStoreDataMenuItem, "Export the All Store Items List to a text file.")

        Call SetHelpTipHandlerMenuItem(DeliverCurrentListMenuItem, "Deliver your completed shopping list (print, email, etc.).")
        Call SetHelpTipHandlerMenuItem(ClearCurrentListMenuItem, "Erase the current shopping list and start again.")
        Call SetHelpTipHandlerMenuItem(InsertSavedListMenuItem, "Insert a saved list's items into the current shopping list.")
        Call SetHelpTipHandlerMenuItem(SaveCurrentListMenuItem, "Save the current shopping list for later use.")
        Call SetHelpTipHandlerMenuItem(DeleteSavedListMenuItem, "Delete a saved shopping list.")
        Call SetHelpTipHandlerMenuItem(InsertRecipeMenuItem, "Insert a saved recipe's ingredients into the current shopping list.")
        Call SetHelpTipHandlerMenuItem(SaveRecipeEntireListMenuItem, "Save the entire current shopping list as a new recipe's ingredients.")
        Call SetHelpTipHandlerMenuItem(SaveRecipeSelectedMenuItem, "Save the current shopping list's selected items as a new recipe's ingredients.")
        Call SetHelpTipHandlerMenuItem(DeletedSavedRecipeMenuItem, "Delete a saved recipe.")

        Call SetHelpTipHandlerMenuItem(HelpContentsMenuItem, "Open the Help table of contents for this app.")
        Call SetHelpTipHandlerMenuItem(HelpIntroductionMenuItem, "Read an introduction to this app.")
        Call SetHelpTipHandlerMenuItem(HelpGettingStartedMenuItem, "Read a 'Getting Started' guide for using this app.")
        Call SetHelpTipHandlerMenuItem(HelpTipsMenuItem, "Get some useful tips for working with this app.")
        Call SetHelpTipHandlerMenuItem(HelpAboutMenuItem, "Display this app's author and version.")

        ' ---------------- Main Window - All Other Controls ----------------
        Call SetHelpTipHandler(butSelectStore, "Select a different store to work with.")
        Call SetHelpTipHandler(butEditStore, "Edit the current store's items, aisles, categories, etc.")
        Call SetHelpTipHandler(butAddStore, "Create a new store to use.")

        Call SetHelpTipHandler(butLoadList, "Add a saved list's items to your current shopping list.")
        Call SetHelpTipHandler(butSaveList, "Save the current shopping list's items for later use.")
        Call SetHelpTipHandler(butClearList, "Clear your current shopping list.")
        Call SetHelpTipHandler(butLoadRecipe, "Add a saved recipe's items to your current shopping list.")
        Call SetHelpTipHandler(butSaveRecipe, "Save the current shopping list's items as a recipe for later use.")
        Call SetHelpTipHandler(butPrint, "Deliver your completed shopping list (print, email, etc.).")

        Call SetHelpTipHandler(butPreferences, "Set app options and preferences.")
        Call SetHelpTipHandler(butHelp, "Open this app's online help.")

        Call SetHelpTipHandler(lstShoppingList, "This is your current shopping list.")
        Call SetHelpTipHandler(butComment, "Add/edit/remove comments for the selected item(s).")
        Call SetHelpTipHandler(butRemoveItem, "Remove the selected item(s) from your shopping list.")
        Call SetHelpTipHandler(butDone, "Deliver your completed shopping list (print, email, etc.).")

        Call SetHelpTipHandler(lstMasterList, "Click an item to add it to your shopping list. Shift+click=Add with Coupon. Ctrl+click or double-click=Add with comment.")
        Call SetHelpTipHandler(butNum0, "Add a 0 to the current Quick Comment.")
        Call SetHelpTipHandler(butNum1, "Add a 1 to the current Quick Comment.")
        Call SetHelpTipHandler(butNum2, "Add a 2 to the current Quick Comment.")
        Call SetHelpTipHandler(butNum3, "Add a 3 to the current Quick Comment.")
        Call SetHelpTipHandler(butNum4, "Add a 4 to the current Quick Comment.")
        Call SetHelpTipHandler(butNum5, "Add a 5 to the current Quick Comment.")
        Call SetHelpTipHandler(butNum6, "Add a 6 to the current Quick Comment.")
        Call SetHelpTipHandler(butNum7, "Add a 7 to the current Quick Comment.")
        Call SetHelpTipHandler(butNum8, "Add a 8 to the current Quick Comment.")
        Call SetHelpTipHandler(butNum9, "Add a 9 to the current Quick Comment.")
        Call SetHelpTipHandler(butNumPoint, "Add a . to the current Quick Comment.")
        Call SetHelpTipHandler(lblQuickComment, "The Quick Comment shown here will be added to the next item you click.")
        Call SetHelpTipHandler(comboUnit, "Select a Quick Comment quantity here.")
        Call SetHelpTipHandler(pictClearQuickComment, "Clear the current Quick Comment.")
        Call SetHelpTipHandler(txtQuickFind, "Start typing an item's name here to jump to that item.")
        Call SetHelpTipHandler(pictClearQuickFind, "Clear the current Quick Find entry.")
        Call SetHelpTipHandler(lblJumpA, "Jump to the first item beginning with A.")
        Call SetHelpTipHandler(lblJumpB, "Jump to the first item beginning with B.")
        Call SetHelpTipHandler(lblJumpC, "Jump to the first item beginning with C.")
        Call SetHelpTipHandler(lblJumpD, "Jump to the first item beginning with D.")
        Call SetHelpTipHandler(lblJumpE, "Jump to the first item beginning with E.")
        Call SetHelpTipHandler(lblJumpF, "Jump to the first item beginning with F.")
        Call SetHelpTipHandler(lblJumpG, "Jump to the first item beginning with G.")
        Call SetHelpTipHandler(lblJumpH, "Jump to the first item beginning with H.")
        Call SetHelpTipHandler(lblJumpI, "Jump to the first item beginning with I.")
        Call SetHelpTipHandler(lblJumpJ, "Jump to the first item beginning with J.")
        Call SetHelpTipHandler(lblJumpK, "Jump to the first item beginning with K.")
        Call SetHelpTipHandler(lblJumpL, "Jump to the first item beginning with L.")
        Call SetHelpTipHandler(lblJumpM, "Jump to the first item beginning with M.")
        Call SetHelpTipHandler(lblJumpN, "Jump to the first item beginning with N.")
        Call SetHelpTipHandler(lblJumpO, "Jump to the first item beginning with O.")
        Call SetHelpTipHandler(lblJumpP, "Jump to the first item beginning with P.")
        Call SetHelpTipHandler(lblJumpQ, "Jump to the first item beginning with Q.")
        Call SetHelpTipHandler(lblJumpR, "Jump to the first item beginning with R.")
        Call SetHelpTipHandler(lblJumpS, "Jump to the first item beginning with S.")
        Call SetHelpTipHandler(lblJumpT, "Jump to the first item beginning with T.")
        Call SetHelpTipHandler(lblJumpU, "Jump to the first item beginning with U.")
        Call SetHelpTipHandler(lblJumpV, "Jump to the first item beginning with V.")
        Call SetHelpTipHandler(lblJumpW, "Jump to the first item beginning with W.")
        Call SetHelpTipHandler(lblJumpX, "Jump to the first item beginning with X.")
        Call SetHelpTipHandler(lblJumpY, "Jump to the first item beginning with Y.")
        Call SetHelpTipHandler(lblJumpZ, "Jump to the first item beginning with Z.")

        Call SetHelpTipHandler(butCategoriesAll, "Show all items in this store.")
        Call SetHelpTipHandler(butCategory01, "Show only items within this category.")
        Call SetHelpTipHandler(butCategory02, "Show only items within this category.")
        Call SetHelpTipHandler(butCategory03, "Show only items within this category.")
        Call SetHelpTipHandler(butCategory04, "Show only items within this category.")
        Call SetHelpTipHandler(butCategory05, "Show only items within this category.")
        Call SetHelpTipHandler(butCategory06, "Show only items within this category.")
        Call SetHelpTipHandler(butCategory07, "Show only items within this category.")
        Call SetHelpTipHandler(butCategory08, "Show only items within this category.")
        Call SetHelpTipHandler(butCategory09, "Show only items within this category.")
        Call SetHelpTipHandler(butCategory10, "Show only items within this category.")
        Call SetHelpTipHandler(butCategory11, "Show only items within this category.")
        Call SetHelpTipHandler(butCategory12, "Show only items within this category.")
        Call SetHelpTipHandler(butCategory13, "Show only items within this category.")
        Call SetHelpTipHandler(butCategory14, "Show only items within this category.")
        Call SetHelpTipHandler(butCategory15, "Show only items within this category.")
        Call SetHelpTipHandler(butCategory16, "Show only items within this category.")

    End Sub
    ''' <summary>
    ''' Because the tip is kept in AccessibleDescription, anything that reads that property gets the
    ''' tip text as the control's description.
    ''' </summary>
    Private Sub SetHelpTipHandler(ByRef ThisControl As Control, ByVal ThisTip As String)
        ' This sub is used ONLY to give any control the ability to show a help tip when the
        ' mouse pointer is hovering over the control. Once the mouse pointer moves off the
        ' control, the tip is hidden.

        ' first, store the Help Tip string for this control in the control's "AccessibleDescription"
        ' property (which is only used for Windows accessibility purposes; this app takes advantage
        ' of the unused property so it has a place to automatically store the tip.)
        ThisControl.AccessibleDescription = ThisTip

        ' second, add this control to the form's control/event handlers using the ControlShowHelpTip
        ' event handler (which displays the tip when the pointer is above the control) and the
        ' ControlHideHelpTip event handler (which hides the tip when the pointer leaves the control.)
        AddHandler ThisControl.MouseMove, AddressOf ControlShowHelpTip
        AddHandler ThisControl.MouseLeave, AddressOf ControlHideHelpTip
    End Sub
    ''' <summary>
    ''' ToolStripMenuItem does not derive from Control, so menu items cannot go through
    ''' SetHelpTipHandler and need this separate sub.
    ''' </summary>
    Private Sub SetHelpTipHandlerMenuItem(ByRef ThisMenuItem As ToolStripMenuItem, ByVal ThisTip As String)
        ' This sub is used ONLY to give any menu item the ability to show a help tip when the
        ' mouse pointer is hovering over the menu item. Once the mouse pointer moves off the
        ' menu item, the tip is hidden.

        ' first, store the Help Tip string for this control in the control's "AccessibleDescription"
        ' property (which is only used for Windows accessibility purposes; this app takes advantage
        ' of the unused property so it has a place to automatically store the tip.)
        ThisMenuItem.AccessibleDescription = ThisTip

        ' second, add this menu item to the form's control/event handlers using the ControlShowHelpTip
        ' event handler (which displays the tip when the pointer is above the control) and the
        ' ControlHideHelpTip event handler (which hides the tip when the pointer leaves the control.)
        AddHandler ThisMenuItem.MouseMove, AddressOf ControlShowHelpTip
        AddHandler ThisMenuItem.MouseLeave, AddressOf ControlHideHelpTip
    End Sub
    ''' <summary>
    ''' sender is late bound, so one handler serves both Control and ToolStripMenuItem. Each has an
    ''' AccessibleDescription property, but they share no base type that declares it.
    ''' </summary>
    Private Sub ControlShowHelpTip(sender As Object, e As EventArgs)

        ' immediately exit if "show hover help" is off
        If booShowHoverHelp = False Then Exit Sub

        ' show the tip associated with this control
        ShowHelpTip(sender.AccessibleDescription)

    End Sub
    ''' <summary>
    ''' With hover help off, leaving the control does not hide a visible tip; the timer hides it
    ''' instead.
    ''' </summary>
    Private Sub ControlHideHelpTip(sender As Object, e As EventArgs)

        ' immediately exit if "show hover help" is off
        If booShowHoverHelp = False Then Exit Sub

        ' hide the tip associated with this control
        HideHelpTip()

    End Sub
    ''' <summary>
    ''' MouseMove calls this on every pointer move, so the start time keeps resetting. The tip only
    ''' times out once the pointer has stopped moving for over 3 seconds.
    ''' </summary>
    Private Sub ShowHelpTip(strTip As String)

        ' first, set the Label text to contain this string.
        statuslabelHelp.Text = strTip

        ' make the Label visible
        statuslabelHelp.Visible = True

        ' get current datetime
        HelpLabelStartTime = Now

        ' start the timer
        timerHelp.Enabled = True

    End Sub
    ''' <summary>
    ''' Stopping the timer here and starting it in ShowHelpTip means it runs only while a tip is
    ''' showing.
    ''' </summary>
    Private Sub HideHelpTip()
        ' stop the timer
        timerHelp.Enabled = False

        ' clear the Label text so it will always be zero-length when invisible
        statuslabelHelp.Text = ""

        ' hide the Label
        statuslabelHelp.Visible = False

    End Sub
    ''' <summary>
    ''' The tick does not check booShowHoverHelp, so a tip already showing still times out after
    ''' hover help is turned off.
    ''' </summary>
    Private Sub timerHelp_Tick(sender As System.Object, e As System.EventArgs) Handles timerHelp.Tick

        ' first see if help tip has been visible for more than 3 seconds.
        If DateDiff(DateInterval.Second, HelpLabelStartTime, Now) > 3 Then

            ' if status label has been visible for more than 3 seconds, hide the tip
            HideHelpTip()

        End If

    End Sub
    Private Sub MainForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' --- first, show the splash/about form ---
        ' (This form serves as a splash screen, but it also holds the current version number.
        '  It is shown modally so the user pays attention to it.)
        AboutForm.ShowDialog(Me)

        ' Quietly handle any "first run" initialization if this is a new install or an upgrade
        FirstRunInitialize()

        ' Read the .XML data file
        LoadXMLFile()

        ' restore the saved window location and size
        If Not My.Settings.MainWindowLocation.X <= 0 And Not My.Settings.MainWindowLocation.Y <= 0 Then
            ' Manual, so that the designer's CenterScreen is not applied after Load (as Mono does).
            Me.StartPosition = FormStartPosition.Manual
            Me.Location = My.Settings.MainWindowLocation
        End If
        ' A saved height of zero or less keeps the designer size.
        If My.Settings.MainWindowSize.Height > 0 Then
            Me.Size = My.Settings.MainWindowSize
        End If

        ' set user-selected fonts for lists
        SetControlFontSize(lstMasterList, My.Settings.Main_Window_Lists_FontSize)
        SetControlFontSize(lstShoppingList, My.Settings.Main_Window_Lists_FontSize)

        ' set master list's column width if necessary
        intMasterListColumnWidthFactor = My.Settings.Master_List_Column_Width_Factor
        ' -1 leaves the designer column width. Otherwise the width scales with the list font, so a
        ' 9-point font and a factor of 20 give 180. This is why the fonts are set first.
        If intMasterListColumnWidthFactor <> -1 Then
            lstMasterList.ColumnWidth = CInt(lstMasterList.Font.Size() * intMasterListColumnWidthFactor)
        End If

        ' fill master list with all items if there's a current store
        ' this sub will also refresh the shopping list with whatever was in it, if anything
        PopulateWindowDisplay()

        ' fill the combo box with preset measurement units
        RefreshQuickCommentUnitsList()

        ' load the current store's default saved list into the shopping list
        LoadStoreDefaultSavedList()

        ' sync vars with their counterparts in My.Settings
        gbooShowWarningMessages = My.Settings.ShowWarningMessages
        booShowHoverHelp = My.Settings.ShowHoverHelp

        ' load currently used control tips data
        SetControlHelpTips()

        ' custom renderer meant to change menu highlight color
        Me.TopMenuStrip.Renderer = New MyRenderer

        ' hide triangle pointer used to point at Category toolbar when it is shown/hidden
        pictTriangle.Visible = False

    End Sub
    ''' <summary>
    ''' ResizeEnd is not raised for the first display, so the initial layout is done here once the
    ''' controls have their loaded sizes.
    ''' </summary>
    Private Sub MainForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        ' set/arrange everything properly using current-sized controls
        Call ArrangeFormControlsAfterResize()

        ' set focus directly on Master List
        lstMasterList.Focus()

    End Sub
    Private Sub MainForm_FormClosing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.FormClosing

        ' first, see if app was closed with unsaved data or not
        If booShoppingListChanged = True And gbooShowWarningMessages = True Then
            ' Closing goes ahead unless the user does not answer yes. With warning messages off,
            ' no question is asked.
            If UserAnsweredAlertYes(ALERT_CURRENT_LIST_NOT_SAVED_OR_DELIVERED, "Shopping List Manager") = False Then
                ' cancel form closing, get back to app
                e.Cancel = True
            End If
        End If

        ' save window location/size if not maximized or minimized
        If Me.WindowState = FormWindowState.Normal Then
            ' store current location and size to My.Settings
            My.Settings.MainWindowLocation = Me.Location
            My.Settings.MainWindowSize = Me.Size
        End If

        ' save whatever's in My.Settings
        My.Settings.Save()

    End Sub
    ''' <summary>
    ''' Maximizing does not raise this event, so these panels stay visible in that case.
    ''' </summary>
    Private Sub MainForm_ResizeBegin(sender As Object, e As System.EventArgs) Handles Me.ResizeBegin

        ' remove the background image while resizing so the window redraws faster
        Me.BackgroundImage = Nothing

        ' hide the controls under the master list
        panelMasterListControls.Visible = False

        ' hide shopping list buttons until sizing is over
        panelShoppingListButtons.Visible = False

    End Sub
    ''' <summary>
    ''' Windows Forms also raises ResizeBegin and ResizeEnd when the window is only moved. Dragging
    ''' the title bar therefore also drops the background image and reruns the layout.
    ''' </summary>
    Private Sub MainForm_ResizeEnd(sender As Object, e As System.EventArgs) Handles Me.ResizeEnd

        ' arrange all controls now that sizing is over
        Call ArrangeFormControlsAfterResize()

        ' restore the background image
        Me.BackgroundImage = My.Resources.background_orig

    End Sub
    ''' <summary>
    ''' Maximizing and restoring do not raise ResizeBegin or ResizeEnd, so the full layout is run
    ''' here while maximized. The flag set below makes the first Resize after leaving the maximized
    ''' state run it once more.
    ''' </summary>
    Private Sub MainForm_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        Static booWasMaximized As Boolean

        Call ArrangeFormControlsDuringResize()

        If Me.WindowState = FormWindowState.Maximized Then
            Call ArrangeFormControlsAfterResize()
            booWasMaximized = True
        Else
            If booWasMaximized = True Then
                booWasMaximized = False
                Call ArrangeFormControlsAfterResize()
            End If
        End If

    End Sub
    Private Sub ArrangeFormControlsDuringResize()
        ' sets only subset of controls controls that must be done DURING resize to keep up

        ' expand toolbar to edge of main window
        panelToolbar.Width = Me.Width - 207

        ' show/hide Help button depending on form width
        If Me.Width < 845 Then
            butHelp.Visible = False
        Else
            butHelp.Visible = True
        End If

        ' only if showing category layout, resize/set the list and category panels too
        If booShowCategories = True Then

            ' set Category Selection Toolbar position/visibility
            pictTriangle.Left = panelCategories.Left - pictTriangle.Width + 1

            ' number of cat buttons that will fit on screen in resized category panel at mod 60
            ' size which is necessary to work with
            Dim intNumButsThatWillFit As Integer = (panelCategories.Height - 65) \ 60

            ' set cat buttons 06 and above visible properties according to screen size
            If intNumButsThatWillFit >= 6 And HighestShownCategory >= 6 Then
                butCategory06.Visible = True
            Else
                butCategory06.Visible = False
            End If
            If intNumButsThatWillFit >= 7 And HighestShownCategory >= 7 Then
                butCategory07.Visible = True
            Else
                butCategory07.Visible = False
            End If
            If intNumButsThatWillFit >= 8 And HighestShownCategory >= 8 Then
                butCategory08.Visible = True
            Else
                butCategory08.Visible = False
            End If
            If intNumButsThatWillFit >= 9 And HighestShownCategory >= 9 Then
                butCategory09.Visible = True
            Else
                butCategory09.Visible = False
            End If
            If intNumButsThatWillFit >= 10 And HighestShownCategory >= 10 Then
                butCategory10.Visible = True
            Else
                butCategory10.Visible = False
            End If
            If intNumButsThatWillFit >= 11 And HighestShownCategory >= 11 Then
                butCategory11.Visible = True
            Else
                butCategory11.Visible = False
            End If
            If intNumButsThatWillFit >= 12 And HighestShownCategory >= 12 Then
                butCategory12.Visible = True
            Else
                butCategory12.Visible = False
            End If
            If intNumButsThatWillFit >= 13 And HighestShownCategory >= 13 Then
                butCategory13.Visible = True
            Else
                butCategory13.Visible = False
            End If
            If intNumButsThatWillFit >= 14 And HighestShownCategory >= 14 Then
                butCategory14.Visible = True
            Else
                butCategory14.Visible = False
            End If
            If intNumButsThatWillFit >= 15 And HighestShownCategory >= 15 Then
                butCategory15.Visible = True
            Else
                butCategory15.Visible = False
            End If
            If intNumButsThatWillFit >= 16 And HighestShownCategory >= 16 Then
                butCategory16.Visible = True
            Else
                butCategory16.Visible = False
            End If

        End If

    End Sub
    Private Sub ArrangeFormControlsAfterResize()
        ' sets all controls after resize is complete

        ' make these visible again after resizing
        panelMasterListControls.Visible = True
        ' These panels are hidden in MainForm_ResizeBegin, and this is the place that shows them
        ' again.
        panelShoppingListButtons.Visible = True

        If Me.Width >= 960 Then
            ' shopping list panel takes a share of the window width
            panelShoppingList.Width = Me.Width * 0.21
        Else
            panelShoppingList.Width = 210
        End If

        ' This line and the master list widths below all read panelShoppingList.Width, so it must
        ' be set first. The master list starts 6 pixels to the right of the shopping list.
        panelMasterList.Left = panelShoppingList.Width + panelShoppingList.Left + 6
        lblMasterList.Left = panelMasterList.Left - 3

        If booShowCategories = True Then
            ' resize - Category panel sizing is done assuming Category panel already resized correctly
            panelCategories.Visible = True
            ' panelCategories.Width is only read here, not set. The rest of the sum matches the
            ' branch without categories.
            panelMasterList.Width = Me.Width - panelShoppingList.Width - panelCategories.Width - 44
        Else
            panelCategories.Visible = False

            ' hide the triangle used to point at/show Category toolbar incase it was visible
            pictTriangle.Visible = False

            ' A 1200-pixel window gives 1200 - 252 - 44 = 904 for the master list.
            panelMasterList.Width = Me.Width - panelShoppingList.Width - 44
        End If

        ' master list follows the shopping list's height
        lstMasterList.Height = lstShoppingList.Height

        ' set the Quick Amount label according to the available width
        If Me.Width > 995 Then
            ' pretty much the whole row is open
            lblQuickAmount.Text = STR_QUICK_AMOUNT
            lblQuickAmount.Visible = True
            ' The label text is set first because its Width is read to place the Quick Amount
            ' panel 7 pixels to its right.
            panelQuickAmount.Left = lblQuickAmount.Left + lblQuickAmount.Width + 7
        ElseIf Me.Width > 959 Then
            lblQuickAmount.Text = STR_QUICK_AMT
            lblQuickAmount.Visible = True
            panelQuickAmount.Left = lblQuickAmount.Left + lblQuickAmount.Width + 7
        Else
            ' With the label hidden, the panel moves to the left edge at 7 pixels.
            lblQuickAmount.Visible = False
            panelQuickAmount.Left = 7
        End If

        ' adjust text based on form size; the font replaced is released after
        Dim fontOld As Font = lblQuickComment.Font
        If Me.Width > 1030 Then
            lblQuickComment.Width = 60
            comboUnit.Width = 120
            lblQuickComment.Font = New Font(lblQuickComment.Font.Name, 8.25, lblQuickComment.Font.Style)
        ElseIf Me.Width > 1003 Then
            lblQuickComment.Width = 51
            lblQuickComment.Font = New Font(lblQuickComment.Font.Name, 8.25, lblQuickComment.Font.Style)
            comboUnit.Width = 90
        ElseIf Me.Width > 890 Then
            lblQuickComment.Width = 41
            lblQuickComment.Font = New Font(lblQuickComment.Font.Name, 8.25, lblQuickComment.Font.Style)
            comboUnit.Width = 96
        Else
            lblQuickComment.Width = 20
            ' The font drops to 5 points to suit the 20-pixel label width.
            lblQuickComment.Font = New Font(lblQuickComment.Font.Name, 5, lblQuickComment.Font.Style)
            ' Below 891 pixels the unit box shrinks one pixel for each pixel of window width. A
            ' width of 890 gives 110, and 850 gives 70.
            comboUnit.Width = Me.Width - 780
        End If
        fontOld.Dispose()
        ' The unit box, the clear picture and the panel width form a chain, each placed from the
        ' one before. The widths set above must therefore come first.
        comboUnit.Left = lblQuickComment.Left + lblQuickComment.Width + 7

        pictClearQuickComment.Left = comboUnit.Left + comboUnit.Width + 7
        ' The panel extends 100 pixels past the clear picture's left edge.
        panelQuickAmount.Width = pictClearQuickComment.Left + 100

        If Me.Width < 830 Then
            txtQuickFind.Width = 60
        Else
            txtQuickFind.Width = 85
        End If
        ' The Quick Find label hides and shows together with the Quick Amount label, so both are
        ' hidden below 960 pixels.
        lblQuickFind.Visible = lblQuickAmount.Visible
        ' The Quick Find box sits 2 pixels right of the Quick Amount panel's left edge. It follows
        ' that panel when the Quick Amount label is hidden.
        txtQuickFind.Left = panelQuickAmount.Left + 2
        pictClearQuickFind.Left = txtQuickFind.Left + txtQuickFind.Width + 7

        If Me.Width < 890 Then
            lblJumpTo.Visible = False
        Else
            lblJumpTo.Visible = True
        End If

    End Sub

End Class
