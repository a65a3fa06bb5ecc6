Option Explicit On

Imports System.ComponentModel
Imports System.Drawing.Printing       'Required to access .NET printer functionality
Imports System.IO
Imports System.Net.Mail
Imports System.Text
Imports System.Windows.Forms

''' <summary>
''' Dialog that outputs the current store's list by printing, email, clipboard or file. The selected
''' tab picks the method, and every tab except Clipboard has a setup panel that expands the form.
''' Choices are written to My.Settings and restored on the next load.
''' </summary>
Public Class PrintForm
    ''' <summary>
    ''' Replaced from MainForm.ListToPrint every time output is prepared, so a value assigned before
    ''' the form is shown is overwritten.
    ''' </summary>
    Public ListToPrint As DataTable

    'Mailing
    Public booShoppingListDelivered As Boolean = False

    'Printing
    Private ThisPD As New Drawing.Printing.PrintDocument
    Private BaseFont As Font
    Private TitleFont As Font
    Private HeadingFont As Font
    Private ListFont As Font
    Private BoldFont As Font
    Private MTB As Single       'Margin Top to Bottom (distance from top) in pixels
    Private MLR As Single       'Margin Left to Right (distance from left) in pixels
    ''' <summary>
    ''' PH and PW are the margin-bounds height and width, taken from the first page of a job.
    ''' </summary>
    Private PH As Single
    Private PW As Single
    Private TLH As Single       'Title Line Height (title and date)
    Private LH As Single        'Line Height
    Private CS As Single        'Column Spacing (width of padding between columns, in pixels)
    Private ColGutter As Single 'Additional padding between columns
    Private LAW As Single       'Longest aisle name width
    Private LIW As Single       'Longest item name width
    Private SLW As Single       'Single list width (width of one column, including aisle width, item width and padding in between)
    Private StartPoint As Point
    ''' <summary>
    ''' True from the first page's layout until PrintJobHouseCleaning. While it is True,
    ''' pd_PrintPage reuses the fonts, sizes and counts computed on the first page.
    ''' </summary>
    Private booNowPrinting As Boolean = False
    ''' <summary>
    ''' Index in DefaultView of the last row drawn on the previous page; the next page starts one
    ''' row after it.
    ''' </summary>
    Private intLastPageLastItemPrinted As Integer
    Private intNumItems As Integer
    Private booPrintAisleSeparators As Boolean
    ''' <summary>
    ''' 1 = one column, 2 = two at most, 3 = as many as fit. The initial 0 also falls through to the
    ''' fit-to-page branch.
    ''' </summary>
    Private intUserSelectedNumColumnsToPrint As Integer

    'dialog mode
    Private Const TAB_PRINT As Integer = 0
    ''' <summary>
    ''' Tab indexes 0-3 must follow the page order of tabOutputMethod: Print, Email, Clipboard,
    ''' File.
    ''' </summary>
    Private Const TAB_EMAIL As Integer = 1
    Private Const TAB_CLIPBOARD As Integer = 2
    Private Const TAB_FILE As Integer = 3
    ''' <summary>
    ''' DMODE values are a separate numbering passed to DeliverShoppingList. Only the email value
    ''' (1) coincides with its TAB constant.
    ''' </summary>
    Private Const DMODE_CLIPBOARD As Integer = 0
    Private Const DMODE_EMAIL As Integer = 1
    Private Const DMODE_FILE As Integer = 2
    Private Const DFORMAT_TEXT As Integer = 0
    Private Const DFORMAT_HTML As Integer = 1

    'Emailing
    Private booEmailOK As Boolean = False
    ''' <summary>
    ''' Each flag is set by its text box's TextChanged handler. Sending is enabled only while all
    ''' four are True.
    ''' </summary>
    Private booGmailAddressOK As Boolean = False
    Private booGmailPasswordOK As Boolean = False
    Private booGmailNameOK As Boolean = False

    'Form dimensions & layout
    Private Const FORM_INITIAL_HEIGHT As Integer = 234
    Private Const TABS_INITIAL_HEIGHT As Integer = 170
    Private Const FORM_EXPANDED_HEIGHT As Integer = 486
    Private Const TABS_EXPANDED_HEIGHT As Integer = 420
    ''' <summary>
    ''' The captions also hold the toggle state, because the Setup click handlers compare Text with
    ''' the CLOSED value. These constants and the designer text must stay identical.
    ''' </summary>
    Private Const CONST_BUTPRINTSETUP_CLOSED As String = "Print &Setup >>"
    Private Const CONST_BUTPRINTSETUP_OPEN As String = "Print &Setup <<"
    Private Const CONST_BUTEMAILSETUP_CLOSED As String = "Email &Setup >>"
    Private Const CONST_BUTEMAILSETUP_OPEN As String = "Email &Setup <<"
    Private Const CONST_BUTFILESETUP_CLOSED As String = "File &Setup >>"
    Private Const CONST_BUTFILESETUP_OPEN As String = "File &Setup <<"
    ''' <summary>
    ''' These strings are both combo items and saved setting values. Any selection other than
    ''' Portrait is treated as landscape.
    ''' </summary>
    Private Const CONST_ORIENTATION_PORTRAIT As String = "Portrait"
    Private Const CONST_ORIENTATION_LANDSCAPE As String = "Landscape"

    'Status labels
    Private Const STR_SAVED As String = "(saved)"
    Private Const PRINT_READY As String = "Ready to print list to:"
    Private Const PRINT_NOT_READY As String = "No printer selected."
    Private Const EMAIL_READY As String = "Ready to email list to:"
    Private Const EMAIL_NOT_READY As String = "Complete the fields below."
    Private Const FILE_READY As String = "Ready to save list to:"
    Private Const FILE_NOT_READY As String = "Enter a valid folder."

    'Error messages
    Private Const NO_PRINTER_AVAILABLE As String = "(no printers found)"

    'Print
    Private Const LIST_PRINTED As String = "Your shopping list has been sent to the printer."
    Private Const LIST_PRINT_SETUP_ERROR As String = "Whoops, a problem occurred while preparing to print the shopping list."
    Private Const LIST_PRINT_ERROR As String = "Whoops, a problem occurred while trying to print the shopping list."
    Private Const LIST_PRINT_PREVIEW_ERROR As String = "Whoops, unable to show a print preview."

    ''' <summary>
    ''' {0} receives the exception passed to ShowUnexpectedError.
    ''' </summary>
    Private Const PRINTER_LIST_ERROR As String = "Whoops, a problem occurred while trying to detect your systems's available printers. ({0})"
    Private Const FONT_LIST_ERROR As String = "Whoops, a problem occurred while trying to detect your systems's available fonts. ({0})"

    'Delivery
    Private Const LIST_DELIVERY_SETUP_ERROR As String = "Whoops, a problem occurred while preparing the shopping list for delivery."

    'Email
    Private Const EMAIL_SUBJECT As String = "{0} - Shopping List ({1} items)"
    Private Const LIST_SENT As String = "Your shopping list has been sent to "
    ''' <summary>
    ''' {0} receives the exception message. A Yes answer opens the email help page.
    ''' </summary>
    Private Const LIST_EMAIL_ERROR As String = "Whoops, a problem occurred while trying to email the shopping list. ({0}) " & vbNewLine & vbNewLine & "Would you like to see instructions for setting up SLM to send shopping lists by email?"
    Private Const LIST_EMAIL_ERROR_TITLE As String = "Unable to Send Email"
    Private Const GMAIL_PW_LIMIT_100 As String = "Gmail password must be 100 characters or less."
    Private Const REENTER_GMAIL_PASSWORD As String = "Re-enter your Gmail password and try again."

    'File
    Private Const LIST_SAVED1 As String = "Your shopping list has been saved to: "
    Private Const LIST_SAVED2 As String = "Open file location now?"
    Private Const LIST_SAVE_ERROR As String = "Whoops, a problem occurred while trying to save the shopping list file."

    'Clipboard
    Private Const LIST_COPIED As String = "Your shopping list has been copied to the Windows Clipboard. You may now paste it into any other application."
    Private Const LIST_COPY_ERROR As String = "Whoops, a problem occurred while trying to copy the shopping list to the Windows Clipboard."

    Private Const PRINT_PREVIEW_DIALOG_TITLE As String = "Print Preview - Shopping List Manager"

    Private Const TITLE_SHOPPING_LIST As String = " - Shopping List"
    ''' <summary>
    ''' {0} item count, {1} date, {2} current page, {3} physical page total.
    ''' </summary>
    Private Const PAGE_HEADER As String = "{0} items | {1} | Page {2} of {3}"
    Private Const FILE_HEADER As String = "{0} items | {1}"

    Private Const CANNOT_PRINT_LIST As String = "Shopping List Manager is unable to print the shopping list using the selected paper size, orientation and font size (possibly due to one or more very long aisle names, item names or item comments). Adjust the print settings and try again."
    ''' <summary>
    ''' _2 goes on printed pages and _2A into text, HTML and clipboard output. _6A is the HTML form
    ''' of _6.
    ''' </summary>
    Private Const TRIAL_MSG_1 As String = "You are using a free trial version of Shopping List Manager,"
    Private Const TRIAL_MSG_2 As String = "which only prints lists of up to 10 items. This, of course, is"
    Private Const TRIAL_MSG_2A As String = "which only outputs lists of up to 10 items. This, of course, is"
    Private Const TRIAL_MSG_3 As String = "not very useful, but the idea is that you have the chance to"
    Private Const TRIAL_MSG_4 As String = "fully understand what SLM can do for you before deciding"
    Private Const TRIAL_MSG_5 As String = "to purchase it. To register the app, and remove this limitation,"
    Private Const TRIAL_MSG_6 As String = "visit https://www.grocery-planner.example. Thank you!"
    Private Const TRIAL_MSG_6A As String = "visit <a href='https://www.grocery-planner.example/purchase.php'>https://www.grocery-planner.example</a>. Thank you!"

    'Margin dimensions (as a fraction of the printable area)
    Const MarginsNarrowTopBottom As Double = 0.00909     '(0.25 cm as % of total length [page height or width at 300 dpi])
    ''' <summary>
    ''' SetUpPrintJob multiplies PrintableArea height by the TopBottom value and width by the
    ''' LeftRight value. For example, a height of 1000 gives Narrow 9, Medium 45 and Wide 91.
    ''' </summary>
    Const MarginsNarrowLeftRight As Double = 0.01176     '(0.30 cm as % of total length [page width or height at 300 dpi])
    Const MarginsMediumTopBottom As Double = 0.04545     '(1.25 cm as % of total length [page height or width at 300 dpi])
    Const MarginsMediumLeftRight As Double = 0.05882     '(1.50 cm as % of total length [page width or height at 300 dpi])
    Const MarginsWideTopBottom As Double = 0.09091       '(2.50 cm as % of total length [page height or width at 300 dpi])
    Const MarginsWideLeftRight As Double = 0.11768       '(3.00 cm as % of total length [page width or height at 300 dpi])

    ''' <summary>
    ''' Restores the saved choices into the controls. Assigning text to the text boxes fires their
    ''' TextChanged handlers, which set the ready flags that Shown later reads through
    ''' SetCorrectWindowAppearance.
    ''' </summary>
    Private Sub PrintForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Center the form
        Dim w As Integer
        Dim h As Integer

        ' Example: MainForm at Left 100 and 1000 wide, with this form 400 wide, gives 100 + (1000
        ' - 400) / 2 = 400.
        w = CInt(MainForm.Left + ((MainForm.Width - Me.Width) / 2))
        h = CInt(MainForm.Top + ((MainForm.Height - Me.Height) / 2))
        Me.Location = New Point(w, h)

        'MARGINS COMBO
        comboMargins.Items.Add("Narrow")
        comboMargins.Items.Add("Medium")
        comboMargins.Items.Add("Wide")
        SetComboValue(comboMargins, My.Settings.Last_Print_Margins, "Medium")

        'ORIENTATION COMBO
        comboOrientation.Items.Add(CONST_ORIENTATION_PORTRAIT)
        comboOrientation.Items.Add(CONST_ORIENTATION_LANDSCAPE)
        SetComboValue(comboOrientation, My.Settings.Last_Page_Orientation, CONST_ORIENTATION_PORTRAIT)

        'COLUMNS COMBO
        comboColumns.Items.Add("One only")
        comboColumns.Items.Add("Two maximum")
        comboColumns.Items.Add("Fit to page")
        SetComboValue(comboColumns, My.Settings.Columns_To_Print, "Fit to page")

        'BOOL FLAGS
        booPrintAisleSeparators = My.Settings.Include_Aisle_Separator_Lines

        'PRINTER COMBO
        Dim strLastUsedPrinter As String
        Dim intNumPrintersAvailable As Integer
        Dim x As Integer
        Try
            ' Registered once per form instance. A second AddHandler would run pd_PrintPage twice
            ' for every page.
            AddHandler ThisPD.PrintPage, AddressOf Me.pd_PrintPage
            strLastUsedPrinter = My.Settings.Last_Used_Printer
            intNumPrintersAvailable = PrinterSettings.InstalledPrinters.Count
            comboInstalledPrinters.Items.Clear()
            If intNumPrintersAvailable > 0 Then
                For x = 0 To intNumPrintersAvailable - 1
                    comboInstalledPrinters.Items.Add(PrinterSettings.InstalledPrinters.Item(x))
                Next
                ' Falls back to the printer that a new PrintDocument starts with.
                SetComboValue(comboInstalledPrinters, strLastUsedPrinter, ThisPD.PrinterSettings.PrinterName)
                ' An unmatched saved name leaves SelectedItem as Nothing, and in VB Nothing = ""
                ' is True, so the first printer is selected instead.
                If Me.comboInstalledPrinters.SelectedItem = "" Then
                    Me.comboInstalledPrinters.SelectedIndex = 0
                End If
            Else
                'No printer(s)
                comboInstalledPrinters.Items.Add(NO_PRINTER_AVAILABLE)
                comboInstalledPrinters.SelectedItem = NO_PRINTER_AVAILABLE
            End If
        Catch ex As Exception
            ShowUnexpectedError(PRINTER_LIST_ERROR, ex)
            comboInstalledPrinters.Items.Clear()
            comboInstalledPrinters.Items.Add(NO_PRINTER_AVAILABLE)
            comboInstalledPrinters.SelectedItem = NO_PRINTER_AVAILABLE
        End Try

        'GET LIST OF INSTALLED FONTS (not all of these will work - no way to detect which ones would be OK)
        Try
            Dim InstalledFonts As New System.Drawing.Text.InstalledFontCollection()
            For Each ThisFont As FontFamily In InstalledFonts.Families
                comboFonts.Items.Add(ThisFont.Name)
            Next
            SetComboValue(comboFonts, My.Settings.Last_Print_Font, "Arial")
            ' Same Nothing = "" test as for printers: a saved font that is no longer installed
            ' falls back to the first family.
            If Me.comboFonts.SelectedItem = "" Then Me.comboFonts.SelectedIndex = 0
            SetComboValue(comboFontSize, My.Settings.Last_Print_Font_Size, "12")
        Catch ex As Exception
            ShowUnexpectedError(PRINTER_LIST_ERROR, ex)
        End Try

        'EMAIL
        txtRecipientEmail.Text = My.Settings.Last_Delivery_Email
        lblEmailAddress.Text = txtRecipientEmail.Text
        If My.Settings.HTML_Email = False Then
            rbFormatText.Checked = True
        Else
            rbEmailFormatHTML.Checked = True
        End If

        'GMAIL PROPS
        txtGmailAddress.Text = My.Settings.Mail_From_Address
        txtGmailName.Text = My.Settings.Mail_From_Name
        ' Only a placeholder is shown, never the stored password. butSendEmail_Click treats the
        ' placeholder text as "keep the stored value".
        If My.Settings.Mail_Account_Password <> "" Then
            txtGmailPassword.Text = STR_SAVED
        Else
            txtGmailPassword.Text = ""
        End If

        'FILE
        txtSaveFolder.Text = My.Settings.Last_List_Save_Folder
        lblSaveFolder.Text = txtSaveFolder.Text
        If My.Settings.HTML_File = False Then
            rbFileFormatText.Checked = True
        Else
            rbFileFormatHTML.Checked = True
        End If
        ' Computed after the format radio is set so that the extension matches.
        lblSaveFileFullPath.Text = GetFullFileSavePath()

        ' Set up the form based on last-used method for delivering shopping lists
        Dim strDefaultDeliveryMethod As String

        ' Start collapsed. SetCorrectWindowAppearance, run from Shown, expands the panel again if
        ' the chosen tab is not ready.
        ShowFormCollapsed()
        strDefaultDeliveryMethod = My.Settings.Default_List_Delivery_Method
        ' "Last Used" falls back to the last stored method, and to Print when none was stored. An
        ' unknown value leaves the designer's tab 0 selected.
        If strDefaultDeliveryMethod = "Last Used" Then
            strDefaultDeliveryMethod = My.Settings.Last_List_Delivery_Method
            If strDefaultDeliveryMethod = "" Then
                strDefaultDeliveryMethod = "Print"
            End If
        End If
        ' Selecting index 0 while it is already 0 raises no SelectedIndexChanged, so Shown calls
        ' SetCorrectWindowAppearance itself.
        Select Case strDefaultDeliveryMethod
            Case "Print"
                Me.tabOutputMethod.SelectedIndex = TAB_PRINT
            Case "Send via Email"
                Me.tabOutputMethod.SelectedIndex = TAB_EMAIL
            Case "Copy to Clipboard"
                Me.tabOutputMethod.SelectedIndex = TAB_CLIPBOARD
            ' "Save Text File" is stored for both text and HTML file saves.
            Case "Save Text File"
                Me.tabOutputMethod.SelectedIndex = TAB_FILE
        End Select
    End Sub

#Region " SETUP PANELS "

    ''' <summary>
    ''' Expands the form and shows the panel for the given tab. TAB_CLIPBOARD has no panel and only
    ''' reaches the visibility check.
    ''' </summary>
    Private Sub ShowSettingsPane(ByVal intTab As Integer)
        'Open the settings pane related to the specified tab
        Select Case intTab
            Case TAB_PRINT
                Me.butPrintSetup.Text = CONST_BUTPRINTSETUP_OPEN
                Me.panelPageSetup.Show()
                ' The print panel is 241 high against 228 and 227 for the others, and these
                ' literals are 12 more than the expanded constants.
                Me.Height = 498 ' FORM_EXPANDED_HEIGHT  (was having trouble sharing consts with Designer)
                Me.tabOutputMethod.Height = 432 'TABS_EXPANDED_HEIGHT
            Case TAB_EMAIL
                Me.butEmailSetup.Text = CONST_BUTEMAILSETUP_OPEN
                Me.panelEmailSetup.Show()
                Me.txtRecipientEmail.Focus()
                Me.Height = FORM_EXPANDED_HEIGHT
                Me.tabOutputMethod.Height = TABS_EXPANDED_HEIGHT
            Case TAB_FILE
                Me.butFileSetup.Text = CONST_BUTFILESETUP_OPEN
                Me.panelFileSetup.Show()
                Me.txtSaveFolder.Focus()
                Me.Height = FORM_EXPANDED_HEIGHT
                Me.tabOutputMethod.Height = TABS_EXPANDED_HEIGHT
        End Select
        EnsureWholeWindowIsVisible()
    End Sub

    Private Sub butPrintSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butPrintSetup.Click
        ' The caption is the toggle state; see the CONST_BUT... constants.
        If Me.butPrintSetup.Text = CONST_BUTPRINTSETUP_CLOSED Then
            ShowSettingsPane(TAB_PRINT)
        Else
            Me.butPrintSetup.Text = CONST_BUTPRINTSETUP_CLOSED
            Me.panelPageSetup.Hide()
            Me.Height = FORM_INITIAL_HEIGHT
            Me.tabOutputMethod.Height = TABS_INITIAL_HEIGHT
            ' Collapsing restores Enter to the tab's action button.
            Me.AcceptButton = Me.butPrint
            Me.butPrint.Focus()
        End If
    End Sub

    Private Sub butEmailSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butEmailSetup.Click
        If Me.butEmailSetup.Text = CONST_BUTEMAILSETUP_CLOSED Then
            ShowSettingsPane(TAB_EMAIL)
        Else
            Me.butEmailSetup.Text = CONST_BUTEMAILSETUP_CLOSED
            Me.panelEmailSetup.Hide()
            Me.Height = FORM_INITIAL_HEIGHT
            Me.tabOutputMethod.Height = TABS_INITIAL_HEIGHT
            Me.AcceptButton = Me.butSendEmail
            Me.butSendEmail.Focus()
        End If
    End Sub

    Private Sub butFileSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butFileSetup.Click
        If Me.butFileSetup.Text = CONST_BUTFILESETUP_CLOSED Then
            ShowSettingsPane(TAB_FILE)
        Else
            Me.butFileSetup.Text = CONST_BUTFILESETUP_CLOSED
            Me.panelFileSetup.Hide()
            Me.Height = FORM_INITIAL_HEIGHT
            Me.tabOutputMethod.Height = TABS_INITIAL_HEIGHT
            Me.AcceptButton = Me.butSaveFile
            Me.butSaveFile.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Checks the primary screen only. Example: Top 600, Height 486 and working height 1040 give
    ''' 1086 &gt; 1040, so Top becomes 1040 - 486 - 5 = 549.
    ''' </summary>
    Private Sub EnsureWholeWindowIsVisible()
        If Me.Top + Me.Height > Screen.PrimaryScreen.WorkingArea.Height Then
            Me.Location = New Point(Me.Left, Screen.PrimaryScreen.WorkingArea.Height - Me.Height - 5)
        End If
    End Sub

#End Region

#Region " PRINT SHOPPING LIST "

    ''' <summary>
    ''' Print raises PrintPage for every page before it returns, so PrintJobHouseCleaning afterwards
    ''' resets the layout for the next job.
    ''' </summary>
    Private Sub butPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butPrint.Click
        SetMouseCursor(Me, enumMouseCursor.Hourglass)
        SetUpPrintJob()

        ' Set the output on the printer
        Try
            ThisPD.Print()
            SetMouseCursor(Me, enumMouseCursor.Arrow)
            ShowFlashMessage(LIST_PRINTED, "Shopping List Manager")
            booShoppingListDelivered = True
        Catch ex As Exception
            SetMouseCursor(Me, enumMouseCursor.Arrow)
            ShowUnexpectedError(LIST_PRINT_ERROR, ex)
        End Try

        'Reset properties
        PrintJobHouseCleaning()
    End Sub

    ''' <summary>
    ''' The preview raises the same PrintPage events, so it goes through the same setup and reset as
    ''' butPrint_Click.
    ''' </summary>
    Private Sub butPrintPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butPrintPreview.Click
        Dim PrintPreviewDialog1 As New PrintPreviewDialog
        Dim ppdlg As Form

        SetMouseCursor(Me, enumMouseCursor.Hourglass)
        SetUpPrintJob()

        ' Set normal view for the current window; the preview's own print controller is undone
        ' afterwards, so a later Print goes to the printer.
        Dim OriginalPrintController As Drawing.Printing.PrintController = ThisPD.PrintController
        PrintPreviewDialog1.Document = ThisPD
        ppdlg = PrintPreviewDialog1
        With ppdlg
            .WindowState = FormWindowState.Normal
            .StartPosition = FormStartPosition.CenterScreen
            ' Half the working width by 90% of its height; a 1920 x 1040 working area gives 960 x
            ' 936.
            .ClientSize = New Size(CInt(Screen.PrimaryScreen.WorkingArea.Width / 2), CInt(Screen.PrimaryScreen.WorkingArea.Height * 0.9))
            .Text = PRINT_PREVIEW_DIALOG_TITLE
            .Icon = Me.Icon
            Try
                .ShowDialog()
                SetMouseCursor(Me, enumMouseCursor.Arrow)
            Catch ex As Exception
                SetMouseCursor(Me, enumMouseCursor.Arrow)
                ShowUnexpectedError(LIST_PRINT_PREVIEW_ERROR, ex)
            End Try
        End With

        ThisPD.PrintController = OriginalPrintController
        PrintPreviewDialog1.Dispose()
        'Reset properties
        PrintJobHouseCleaning()
    End Sub

    ''' <summary>
    ''' Fetches the list, sets its sort order, and cuts it to ten rows for trial copies.
    ''' </summary>
    Private Sub PrepareShoppingListDataTable()
        'Point to the data to print
        ListToPrint = MainForm.ListToPrint
        If My.Settings.Reverse_List_Order = True Then
            ' Pages and text output read DefaultView in this order. The width measuring reads Rows
            ' in table order, which does not matter for a maximum.
            ListToPrint.DefaultView.Sort = "Sequence DESC, Item ASC"
        Else
            ListToPrint.DefaultView.Sort = "Sequence ASC, Item ASC"
        End If

        'If trial only 10 rows
        If gbooRunningAsTrial = True And ListToPrint.Rows.Count > 10 Then
            Dim i As Integer
            ' Runs backwards so that removing a row does not shift the indexes still to be
            ' visited.
            For i = ListToPrint.Rows.Count - 1 To 10 Step -1
                ListToPrint.Rows.Remove(ListToPrint.Rows(i))
            Next
        End If
    End Sub

    ''' <summary>
    ''' Copies the dialog choices into ThisPD and My.Settings before Print or Preview. Errors are
    ''' reported here, and the caller still goes on to print.
    ''' </summary>
    Private Sub SetUpPrintJob()
        'Prepare data table
        PrepareShoppingListDataTable()

        'Set global var
        intNumItems = ListToPrint.Rows.Count

        'Determine how many columns the user wants
        Dim varNumColumnsToPrint As Object = comboColumns.SelectedItem
        ' An unmatched item leaves intUserSelectedNumColumnsToPrint at its previous value.
        Select Case varNumColumnsToPrint
            Case "One only"
                intUserSelectedNumColumnsToPrint = 1
            Case "Two maximum"
                intUserSelectedNumColumnsToPrint = 2
            Case "Fit to page"
                intUserSelectedNumColumnsToPrint = 3
        End Select
        My.Settings.Columns_To_Print = CStr(comboColumns.SelectedItem)

        ' Set print params
        Try
            If comboInstalledPrinters.SelectedIndex <> -1 Then
                ThisPD.PrinterSettings.PrinterName = comboInstalledPrinters.Text
                My.Settings.Last_Used_Printer = comboInstalledPrinters.Text
            End If
            Select Case comboOrientation.SelectedItem
                Case CONST_ORIENTATION_PORTRAIT
                    ThisPD.DefaultPageSettings.Landscape = False
                Case Else
                    ThisPD.DefaultPageSettings.Landscape = True
            End Select
            My.Settings.Last_Page_Orientation = CStr(comboOrientation.SelectedItem)
            Dim tm As Integer    'Top & Bottom margins
            Dim lrm As Integer   'Left & right margins

            ' Margins scale with the printable area rather than being fixed sizes. Example: a
            ' printable area 1000 high by 800 wide on Medium gives tm = 45 and lrm = 47.
            Select Case comboMargins.SelectedItem
                Case "Narrow"
                    ' Margins (top, bottom, left, right) as % of total page (to support config at 300 dpi or 75 dpi)
                    tm = CInt(ThisPD.DefaultPageSettings.PrintableArea.Height * MarginsNarrowTopBottom)   '(0.25 cm as % of total length [page height or width at 300 dpi])
                    lrm = CInt(ThisPD.DefaultPageSettings.PrintableArea.Width * MarginsNarrowLeftRight)   '(0.30 cm as % of total length [page width or height at 300 dpi])
                Case "Wide"
                    ' Margins (top, bottom, left, right) as % of total page (based on setup at 300 dpi)
                    tm = CInt(ThisPD.DefaultPageSettings.PrintableArea.Height * MarginsWideTopBottom)    '(2.50 cm as % of total length [page height or width at 300 dpi])
                    lrm = CInt(ThisPD.DefaultPageSettings.PrintableArea.Width * MarginsWideLeftRight)    '(3.00 cm as % of total length [page width or height at 300 dpi])
                Case Else
                    ' Medium: margins (top, bottom, left, right) as % of total page
                    tm = CInt(ThisPD.DefaultPageSettings.PrintableArea.Height * MarginsMediumTopBottom)  '(1.25 cm as % of total length [page height or width at 300 dpi])
                    lrm = CInt(ThisPD.DefaultPageSettings.PrintableArea.Width * MarginsMediumLeftRight)  '(1.50 cm as % of total length [page width or height at 300 dpi])
            End Select
            My.Settings.Last_Print_Margins = CStr(comboMargins.SelectedItem)
            If comboOrientation.SelectedItem = CONST_ORIENTATION_PORTRAIT Then
                ThisPD.DefaultPageSettings.Margins = New Printing.Margins(lrm, lrm, tm, tm) 'Left, right, top, bottom
            Else
                ThisPD.DefaultPageSettings.Margins = New Printing.Margins(lrm, lrm, tm, tm) 'Left, right, top, bottom
            End If
            My.Settings.Last_Page_Orientation = CStr(comboOrientation.SelectedItem)
            My.Settings.Last_Print_Font = CStr(comboFonts.SelectedItem)
            My.Settings.Last_Print_Font_Size = comboFontSize.Text
            ' Saved here so the choices survive even if printing fails.
            My.Settings.Save()
        Catch ex As Exception
            ShowUnexpectedError(LIST_PRINT_SETUP_ERROR, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Must run after every Print or Preview. Otherwise the next job skips the first-page block and
    ''' reuses the old fonts, layout and page counts.
    ''' </summary>
    Private Sub PrintJobHouseCleaning()
        booNowPrinting = False
    End Sub

    ''' <summary>
    ''' Runs once per page. The first call of a job computes fonts, column widths and page counts;
    ''' every call draws the title, the heading and one page of rows.
    ''' </summary>
    Private Sub pd_PrintPage(ByVal sender As Object, ByVal ev As System.Drawing.Printing.PrintPageEventArgs)
        'PRINT EVENT - runs once per page
        '------------------------------------------------
        'NOTE: This routine and the parent routine have been optimized
        'for best results at 300 DPI. For other resolutions, side effects
        'may occur when calculating column widths relative to margin width,
        'page width, etc.
        '------------------------------------------------

        'Print job counters (kept from page to page)
        Static intItemCounter As Integer
        ' Static locals survive across pages and across jobs. TotalPageCount counts single-column
        ' pages; PrintedPageCount counts physical pages once ListColCount columns share a page.
        Static TotalPageCount As Integer
        Static PageColCount As Integer
        Static ListColCount As Integer
        Static intNumLinesPerColumn As Integer
        Static CounterCurrentRow As Integer
        Static CounterCurrentColumn As Integer
        Static PrintedPageCount As Integer
        Static CounterPage As Integer
        Static intItemStart As Integer
        Static intItemEnd As Integer

        'Page vars
        Dim LeftStart As Single
        Dim TopStart As Single
        Dim sngPageCalc As Single
        Dim strPrintLine As String
        Dim strLastAisle As String = "" 'Initial loop value
        Dim booEndOfList As Boolean         'Stores boolean value for wether we printed the last item yet (used in multi-page situations)

        'Get user selected font/font size
        Dim FontSize As Single = CSng(Me.comboFontSize.Text)                'Base font size
        Dim FontName As String = CStr(Me.comboFonts.SelectedItem)           'Base font name
        Dim TitleSize As Single                                             'Title font size (a bit larger than base)

        'Remember print user selecction
        My.Settings.Last_List_Delivery_Method = "Print"

        Try
            'FIRST TIME ONLY ------------------------------------

repeat:                                         'Embedded repeat [since font size may change]
            If booNowPrinting = False Then      'Not already printing (when this switch goes true, font size changes stop [const till this print job is over])

                'Set title font size 20% larger than base font size
                TitleSize = CSng(FontSize * 1.2)

                'Set fonts, releasing those of the last job or try
                For Each fontOld As Font In {Me.ListFont, Me.HeadingFont, Me.TitleFont, Me.BoldFont}
                    If fontOld IsNot Nothing Then fontOld.Dispose()
                Next
                Me.ListFont = New Font(FontName, FontSize, FontStyle.Regular)
                ' Fonts are kept in fields because later pages skip this block and draw with them,
                ' including a size lowered by the retry.
                Me.HeadingFont = New Font(FontName, FontSize, FontStyle.Bold)
                Me.TitleFont = New Font(FontName, TitleSize, FontStyle.Bold)
                Me.BoldFont = New Font(FontName, FontSize, FontStyle.Bold)

                'Get individual line heights & column widths
                TLH = Me.TitleFont.GetHeight(ev.Graphics)
                ' Measured on the printer's Graphics so that it matches the units of MarginBounds
                ' and of the drawing calls.
                LH = Me.ListFont.GetHeight(ev.Graphics)       'Line Height: ev.PageSettings.PrintableArea.Height / Lines
                CS = LH         'Column Spacing: ev.PageSettings.PrintableArea.Width / Columns
                ' The gap between columns is three line heights; the aisle/item gap inside a
                ' column (CS) is one.
                ColGutter = LH * 3      'Widen gutter between columns slightly (otherwise the date in the footer overwrites the left-most column)

                'Longest item names widths (in pixels at current printer resolution & font size)
                LAW = GetLongestAisleNameAndItemNameWidthsForPrint(ev, LIW)
                ' Example: LAW 150, CS 20 and LIW 300 give SLW = 470.
                SLW = LAW + CS + LIW                                              'Single list width (width of one column, including aisle width, item width and padding in between)

                'Print area total
                MLR = ev.MarginBounds.Left
                MTB = ev.MarginBounds.Top
                PH = ev.MarginBounds.Height
                PW = ev.MarginBounds.Width

                'Lines (rows) per column on a single page (subtracting 4 lines for header content)
                intNumLinesPerColumn = CInt(Fix((PH - TLH - (LH * 4)) / LH))

                'How many pages will we need to print everything (based on only the available vertical space on each page at print resolution)
                sngPageCalc = CSng(intNumItems / intNumLinesPerColumn)
                ' Lines per column above: PH 900, TLH 24 and LH 20 give Fix(796 / 20) = 39. This
                ' is a ceiling division: 100 items / 39 = 2.56, so 3 single-column pages.
                If sngPageCalc = Math.Truncate(sngPageCalc) Then
                    TotalPageCount = CInt(sngPageCalc)
                Else
                    TotalPageCount = CInt(Math.Truncate(sngPageCalc) + 1)
                End If

                'How many columns will print on a page?
                PageColCount = 0
                ' Whole column-plus-gutter widths that fit in PW.
                Dim intLastVLine As Integer = CInt(Fix(PW / (SLW + ColGutter)))

                ' The last column needs no trailing gutter, so one more may fit. Example: PW 750,
                ' SLW 200, gutter 60 gives Fix(750 / 260) = 2, and 3 × 260 - 60 = 720 <= 750, so 3
                ' columns.
                If (intLastVLine + 1) * (SLW + ColGutter) - ColGutter <= PW Then
                    PageColCount = intLastVLine + 1                'Number of whole vertical lines that can be drawn on page
                ElseIf (intLastVLine * (SLW + ColGutter) - ColGutter) <= PW Then
                    PageColCount = intLastVLine
                Else
                    PageColCount = intLastVLine - 1
                End If

                If PageColCount > 0 Then    'PrinterColCount could be zero with extremely wide margins set and extremely large font
                    ' Column Layout choices:
                    '   - Two maximum OR
                    '   - One column only (always provided page width supports it) OR
                    '   - As many columns as the page width can hold (1, 2, 3, etc.)
                    If intUserSelectedNumColumnsToPrint = 1 Then
                        ListColCount = 1
                        PrintedPageCount = TotalPageCount
                    ElseIf intUserSelectedNumColumnsToPrint = 2 Then
                        If PageColCount >= 2 Then               'Provided two columns fit on the page
                            ListColCount = 2
                            ' Ceiling of single-column pages / 2. Example: 3 gives 1.5, so 2
                            ' physical pages.
                            sngPageCalc = CSng(TotalPageCount / 2)
                            If sngPageCalc = Math.Truncate(sngPageCalc) Then
                                PrintedPageCount = CInt(sngPageCalc)
                            Else
                                PrintedPageCount = CInt(Math.Truncate(sngPageCalc) + 1)
                            End If
                        Else
                            ListColCount = 1
                            PrintedPageCount = TotalPageCount
                        End If
                    Else
                        ListColCount = PageColCount
                        ' Example: 3 single-column pages at 3 columns per page gives 1 physical
                        ' page.
                        sngPageCalc = CSng(TotalPageCount / ListColCount)
                        If sngPageCalc = Math.Truncate(sngPageCalc) Then
                            PrintedPageCount = CInt(sngPageCalc)
                        Else
                            PrintedPageCount = CInt(Math.Truncate(sngPageCalc) + 1)
                        End If
                    End If

                    'Table running count start points (for the top row/item in the table)
                    CounterPage = 1
                    intItemCounter = 0
                    ' Set only once a layout fits. Otherwise the block runs again with the smaller
                    ' font after the retry below.
                    booNowPrinting = True
                End If
            End If

            ' Shrinks the font 1 point at a time until at least one column fits, stopping below 2
            ' points. Example: 12 points may retry 11, 10 and so on.
            If PageColCount < 1 Then
                FontSize = FontSize - 1
                If FontSize >= 2 Then
                    GoTo repeat
                Else
                    ' HasMorePages keeps its default of False, so the job ends with this page
                    ' holding no list.
                    ShowAlert(CANNOT_PRINT_LIST, "Shopping List Manager")
                End If
            Else

                'NEW PAGE ------------------------------------

                'Reset start points (for each new page)
                CounterCurrentRow = 0
                ' Row and column counters restart on each physical page.
                CounterCurrentColumn = 0
                LeftStart = MLR                     'Pointer to the left edge of page
                TopStart = MTB                      'Pointer to the top edge of page

                'PRINT TITLES: Print Store Name - Shopping List
                strPrintLine = gstrCurrentStoreName & TITLE_SHOPPING_LIST
                ev.Graphics.DrawString(strPrintLine, Me.TitleFont, Brushes.Black, LeftStart, TopStart, New StringFormat)
                TopStart += TLH     'Increment start point by the title line's height

                'PRINT HEADING: Total Items | Date | Page X of Y
                strPrintLine = String.Format(PAGE_HEADER, CStr(intNumItems), ShortDate(Today), CStr(CounterPage), CStr(PrintedPageCount))
                ev.Graphics.DrawString(strPrintLine, Me.HeadingFont, Brushes.Black, LeftStart, TopStart, New StringFormat)
                TopStart += LH      'Increment start point by the heading line's height

                ' The note appears on page 1 only and takes two lines: a blank line and the note
                ' itself.
                If (gstrCurrentStorePrintNote <> "" And CounterPage = 1) Then  'Provided a note exists, print it with bold font
                    TopStart += LH                                                  'Add a space
                    ev.Graphics.DrawString("Note: " & gstrCurrentStorePrintNote, Me.BoldFont, Brushes.Black, LeftStart, TopStart, New StringFormat)
                    TopStart += LH                                                  'Print the line
                End If

                'PRINT COLUMN HEADINGS: Aisle / Item
                '------------------------------------------------------
                TopStart += LH                                                          'Print a blank line still under the heading

                strPrintLine = "Aisle"
                ev.Graphics.DrawString(strPrintLine, Me.HeadingFont, Brushes.Black, LeftStart, TopStart, New StringFormat)               'Print Aisle column heading
                strPrintLine = "Item"
                ev.Graphics.DrawString(strPrintLine, Me.HeadingFont, Brushes.Black, LeftStart + LAW + CS, TopStart, New StringFormat)    'Print Item column heading
                TopStart += LH                                                          'Increment start point by the column headings' line's height

                'ITEM LIST (REST OF PAGE)
                '------------------------------------------------------------------------------------------

                'Set loop start/end (highest and lowest line/item number to print on this page)
                Select Case CounterPage
                    ' Example with 100 items, 39 lines and 1 column (3 pages): page 1 draws 0-38,
                    ' page 2 draws 39-77, page 3 draws 78-99.
                    Case 1          'First page of multi-page list
                        intItemStart = 0
                        If intNumItems <= (intNumLinesPerColumn * ListColCount) Then 'User selection vs. no. items to print
                            intItemEnd = intNumItems - 1
                            booEndOfList = True                         'Entire list is short enough to fit on one page
                        Else
                            intItemEnd = (intNumLinesPerColumn * ListColCount) - 1
                            booEndOfList = False
                        End If
                    ' Every page between the first and the last is completely full.
                    Case Is < PrintedPageCount    'Not first page, but not last either
                        intItemStart = intLastPageLastItemPrinted + 1
                        intItemEnd = intLastPageLastItemPrinted + (intNumLinesPerColumn * ListColCount)
                        booEndOfList = False        'Mark as not endlist
                    Case Else       'Last page of multi-page list
                        intItemStart = intLastPageLastItemPrinted + 1
                        intItemEnd = intNumItems - 1
                        booEndOfList = True         'Mark as endlist
                End Select

                ' intItemCounter is reassigned by this loop, so its earlier value does not matter.
                For intItemCounter = intItemStart To intItemEnd
                    ' Indexed through DefaultView so that the sort set in
                    ' PrepareShoppingListDataTable applies.
                    Dim drv As DataRowView = ListToPrint.DefaultView.Item(intItemCounter)

                    'AISLE NAME CELL
                    strPrintLine = CStr(drv(1))
                    ' A separator is drawn above the first row of each column, and above every row
                    ' whose aisle differs from the row before.
                    If booPrintAisleSeparators Then
                        If CounterCurrentRow > 0 Then
                            If strPrintLine <> strLastAisle Then
                                ev.Graphics.DrawLine(Pens.Black, LeftStart, TopStart, LeftStart + SLW, TopStart)   'New aisle starts in this column, so draw aisle separator line
                            End If
                        Else
                            ev.Graphics.DrawLine(Pens.Black, LeftStart, TopStart, LeftStart + SLW, TopStart)       'First item in the column, so always draw the aisle separator line
                        End If
                    End If

                    ' The aisle name is repeated at the top of every column so that each column
                    ' can be read alone.
                    If CounterCurrentRow = 0 Then                                                                               '1st item in the column
                        ev.Graphics.DrawString(strPrintLine, Me.ListFont, Brushes.Black, LeftStart, TopStart, New StringFormat)                 'Print Aisle column content of first row in the column
                    Else                                                                                                        'Print Aisle column content of continuing rows (where current aisle cell is different from the previous one)
                        If strPrintLine <> strLastAisle Then                                                        'Print aisle name only when starting a new aisle (otherwise it looks weird to have it repeat)
                            ev.Graphics.DrawString(strPrintLine, Me.ListFont, Brushes.Black, LeftStart, TopStart, New StringFormat) 'Print Aisle column content
                        End If
                    End If
                    strLastAisle = strPrintLine                 'Assign aisle to lastaisle for next run

                    '------------------------------------------------------------------------------------------------------

                    'ITEM NAME CELL
                    strPrintLine = CStr(drv(0))
                    ev.Graphics.DrawString(strPrintLine, Me.ListFont, Brushes.Black, LeftStart + LAW + CS, TopStart, New StringFormat)    'Print Item column content (row-by-row)
                    TopStart += LH

                    CounterCurrentRow += 1                                      'Augment Y (row) counter by one

                    ' One-column layouts never wrap, because intItemEnd already keeps the page to
                    ' one column.
                    If ListColCount > 1 Then        'Multiple columns on the page
                        If CounterCurrentRow = intNumLinesPerColumn Then        'Reached the limit of lines (items) per column
                            ' Without this test a column with headings and no rows would be
                            ' started after the page's last item.
                            If intItemCounter <> intItemEnd Then                'Provided there's even more items to print after this

                                'Increment start point to the next column
                                CounterCurrentColumn += 1                   'Augment X (column) counter by one
                                CounterCurrentRow = 0                       'Reset Y (row) counter
                                ' Example: MLR 50, SLW 470 and gutter 60 put column 2 (counter 1)
                                ' at 50 + 530 = 580.
                                LeftStart = MLR + (CounterCurrentColumn * (SLW + ColGutter))   'Increment start point by the column's width
                                ' Y goes back to below the title, the heading line and one blank
                                ' line, where the column headings are drawn.
                                TopStart = MTB + TLH + LH + LH              'Reset Y pointer to top of item list (first column under the headings)

                                'Column headings
                                strPrintLine = "Aisle"
                                ev.Graphics.DrawString(strPrintLine, Me.HeadingFont, Brushes.Black, LeftStart, TopStart, New StringFormat)               'Print Aisle column heading
                                strPrintLine = "Item"
                                ev.Graphics.DrawString(strPrintLine, Me.HeadingFont, Brushes.Black, LeftStart + LAW + CS, TopStart, New StringFormat)    'Print Item column heading
                                TopStart += LH
                            End If
                        End If
                    End If
                Next

                'Next page?
                If booEndOfList = True Then
                    ' Ends the job. The static counters are reset by the first-page block of the
                    ' next job.
                    ev.HasMorePages = False
                    CounterPage = 1         'Reset page counter for the next print job
                Else
                    ev.HasMorePages = True
                    CounterPage += 1
                    ' Carried into the next call, where it fixes intItemStart.
                    intLastPageLastItemPrinted = intItemEnd
                End If
            End If

            ' The box starts one line below the last drawn row, 5 units up and left of where the
            ' text begins.
            Dim TrialMsgRectX As Single = MLR - 5
            Dim TrialMsgRectY As Single = TopStart + LH - 5

            'Trial message
            If gbooRunningAsTrial = True Then
                ' Leaves 1.75 blank lines above the message.
                TopStart += LH + (0.75 * LH)    'Leave a blank line above the msg
                ev.Graphics.DrawString(TRIAL_MSG_1, Me.ListFont, Brushes.Black, MLR + 18, TopStart, New StringFormat)
                TopStart += LH
                ev.Graphics.DrawString(TRIAL_MSG_2, Me.ListFont, Brushes.Black, MLR + 18, TopStart, New StringFormat)
                TopStart += LH
                ev.Graphics.DrawString(TRIAL_MSG_3, Me.ListFont, Brushes.Black, MLR + 18, TopStart, New StringFormat)
                TopStart += LH
                ev.Graphics.DrawString(TRIAL_MSG_4, Me.ListFont, Brushes.Black, MLR + 18, TopStart, New StringFormat)
                TopStart += LH
                ev.Graphics.DrawString(TRIAL_MSG_5, Me.ListFont, Brushes.Black, MLR + 18, TopStart, New StringFormat)
                TopStart += LH
                ev.Graphics.DrawString(TRIAL_MSG_6, Me.ListFont, Brushes.Black, MLR + 18, TopStart, New StringFormat)

                'Draw rectangle around msg
                Dim s As SizeF = ev.Graphics.MeasureString(TRIAL_MSG_5, ListFont)
                ' Width comes from TRIAL_MSG_5; height reaches two lines past the last message
                ' line.
                ev.Graphics.DrawRectangle(New Pen(Color.Black, 1), TrialMsgRectX, TrialMsgRectY, MLR + s.Width - 10, TopStart - TrialMsgRectY + (LH * 2))
            End If
        Catch ex As Exception
            ShowUnexpectedError(LIST_PRINT_ERROR, ex)
        End Try
    End Sub

    ''' <summary>
    ''' ev is late-bound and must expose a Graphics member. ListFont must be set before the call.
    ''' The longest item width is returned through LIW and the longest aisle width as the result.
    ''' </summary>
    Public Function GetLongestAisleNameAndItemNameWidthsForPrint(ByVal ev As Object, ByRef LIW As Object) As Single
        'Captures width of longest aisle name and longest item in pixels, so there's enough space for all.
        'Replace both aisle name and item name widths with the longest ones respectively, so columns fit everywhere.
        Dim intCt As Integer
        Dim dr As DataRow
        Dim s As SizeF
        Dim sngLIW As Single = 0
        Dim sngLAW As Single

        Try
            ' Aisle width starts at the "Aisle" heading width. Item width starts at 0, so the
            ' "Item" heading is not measured.
            sngLAW = ev.graphics.MeasureString("Aisle", ListFont).Width
            For intCt = 0 To ListToPrint.Rows.Count - 1
                dr = ListToPrint.Rows(intCt)
                s = ev.graphics.MeasureString(dr(0), ListFont)
                If (s.Width > sngLIW) Then
                    sngLIW = s.Width
                End If
                s = ev.graphics.MeasureString(dr(1), ListFont)
                If (s.Width > sngLAW) Then
                    sngLAW = s.Width
                End If
            Next
        Catch ex As Exception
            ShowUnexpectedError(LIST_PRINT_SETUP_ERROR, ex)
        End Try

        ' On an error the widths measured so far are returned.
        LIW = sngLIW
        Return sngLAW
    End Function

#End Region

#Region " DELIVER SHOPPING LIST "

    ''' <summary>
    ''' Builds the plain-text and HTML versions of the list, then sends one of them to the
    ''' clipboard, a file or email, depending on intDeliveryMode.
    ''' </summary>
    Private Sub DeliverShoppingList(ByVal intDeliveryMode As Integer)
        Dim intCt As Integer
        Dim intLAC As Integer       'Longest aisle char
        Dim intLN As Integer        'Longest item char
        Dim strAisleName As String
        Dim strItemName As String
        Dim strLastAisle As String = ""
        Dim strLS As String         'Separator line
        Dim strPlainTextList As String   'Store text output to plain text
        Dim strHTML As String

        'CURSOR
        SetMouseCursor(Me, enumMouseCursor.Hourglass)

        Try

            'Prepare data table
            PrepareShoppingListDataTable()

            'Set global var
            intNumItems = ListToPrint.Rows.Count

            ' -----------------------------------------------------------
            ' -- get the widths of the names and the current font

            intLAC = GetLongestAisleNameAndItemNameCharacterWidths(intLN)   'Calls function and returns widths for aisle names and item names
            Dim ListWidthInPoints As Single = CSng(comboFontSize.Text)      'Font size
            Dim ListFontFamily As String = CStr(comboFonts.SelectedItem)    'Font name
            Me.ListFont = New Font(ListFontFamily, ListWidthInPoints, FontStyle.Regular)

            'Separator line
            If intLAC + 7 > intLN + 4 Then
                strLS = New String("-"c, intLAC + 7)
            Else
                strLS = New String("-"c, intLN + 4)
            End If

            ' -----------------------------------------------------------
            ' Series of flat lists or groups each under their own headings, depending on print options (data is already sorted correct at this point)

            'TITLE and HEADING
            strPlainTextList = gstrCurrentStoreName & TITLE_SHOPPING_LIST & ControlChars.NewLine
            strPlainTextList &= String.Format(FILE_HEADER, CStr(intNumItems), ShortDate(Today)) & ControlChars.NewLine
            If (gstrCurrentStorePrintNote <> "") Then   'Provided a note exists, print it
                strPlainTextList &= ControlChars.NewLine & "Note: " & gstrCurrentStorePrintNote & ControlChars.NewLine
            End If
            strPlainTextList &= ControlChars.NewLine

            'Starting HTML for HTML files, emails and the clipboard
            ' Names and the note are HTML-encoded, so that a character such as & or < shows as typed.
            strHTML = "<html>" & ControlChars.NewLine & "<head>" & ControlChars.NewLine & "<title>"
            strHTML &= Net.WebUtility.HtmlEncode(gstrCurrentStoreName) & TITLE_SHOPPING_LIST & "-" & ShortDate(Today) & " | " & CStr(intNumItems) & " " & "Items" & "</title>" & vbNewLine
            ' The topborder class is put on cells that start a new group when separators are on.
            strHTML &= "<style>.topborder {border-top: thin solid;}</style>" & vbNewLine
            strHTML &= "</head>" & ControlChars.NewLine
            strHTML &= "<body style=""font-family: Arial, Helvetica, sans-serif; font-size: 12pt;"">" & ControlChars.NewLine

            'HTML version
            strHTML &= "<span style=""font-size:150%;font-weight:bold;"">" & Net.WebUtility.HtmlEncode(gstrCurrentStoreName) & " - Shopping List</span><br/>" & ControlChars.NewLine
            strHTML &= "<span style=""font-size:120%;"">" & String.Format(FILE_HEADER, CStr(intNumItems), ShortDate(Today)) & "</span><br/><br/>" & ControlChars.NewLine
            If (gstrCurrentStorePrintNote <> "") Then   'Provided a note exists, print it
                strHTML &= "<span style=""font-size:120%;font-weight:bold;"">Note: " & Net.WebUtility.HtmlEncode(gstrCurrentStorePrintNote) & "</span><br/><br/>" & ControlChars.NewLine
            End If
            strHTML &= "<table style=""font-family: Arial, Helvetica, sans-serif; font-size: 12pt;"">" & ControlChars.NewLine
            strHTML &= "<tr><td><strong>Aisle</strong></td><td><strong>Item</strong></td></tr>" & ControlChars.NewLine

            'ITEMS
            For intCt = 0 To intNumItems - 1
                ' Column 1 is the group key written once as a heading; column 0 is indented 4
                ' spaces below it.
                Dim drv As DataRowView = ListToPrint.DefaultView.Item(intCt)
                strAisleName = CStr(drv(0))
                strItemName = CStr(drv(1))

                'Aisle border above
                Dim strAisleHTMLOpenTD As String
                ' When separators are on, plain text gets a dash line and the HTML row gets
                ' top-border cells wherever the key changes.
                If booPrintAisleSeparators = True And strItemName <> strLastAisle Then      '(draw a line in between items where aisle changes)
                    strPlainTextList &= strLS & ControlChars.NewLine
                    strAisleHTMLOpenTD = "<td class=""topborder"">"
                Else
                    strAisleHTMLOpenTD = "<td>"
                End If

                If strItemName = strLastAisle Then      'Print just the next item in the same aisle
                    strPlainTextList &= PublicModule.StringRepeat(" ", 4) & strAisleName & ControlChars.NewLine
                    strHTML &= "<tr><td>&nbsp;</td>" & strAisleHTMLOpenTD & Net.WebUtility.HtmlEncode(strAisleName) & "</td></tr>" & ControlChars.NewLine
                Else
                    ' With separators off, a blank line separates the groups instead.
                    If booPrintAisleSeparators = False Then
                        strPlainTextList &= ControlChars.NewLine                'Print a regular blank line if we did not print a line earlier to start a new aisle
                    End If
                    strPlainTextList &= strItemName & ":" & ControlChars.NewLine     'Print name of aisle once
                    strPlainTextList &= PublicModule.StringRepeat(" ", 4) & strAisleName & ControlChars.NewLine
                    strHTML &= "<tr>" & strAisleHTMLOpenTD & Net.WebUtility.HtmlEncode(strItemName) & PublicModule.StringRepeat("&nbsp;", 2) & "</td>" & strAisleHTMLOpenTD & Net.WebUtility.HtmlEncode(strAisleName) & PublicModule.StringRepeat("&nbsp;", 2) & "</td></tr>" & ControlChars.NewLine
                End If
                strLastAisle = strItemName              '(sorted by aisle and item, so this line must be BELOW the other one)
            Next

            'Trial notice
            If gbooRunningAsTrial = True Then
                strPlainTextList &= vbNewLine & TRIAL_MSG_1 & vbNewLine & TRIAL_MSG_2A & vbNewLine & TRIAL_MSG_3 & vbNewLine & TRIAL_MSG_4 & vbNewLine & TRIAL_MSG_5 & vbNewLine & TRIAL_MSG_6 & vbNewLine
                ' Closes the item table and opens a second one for the notice. The closing
                ' </table> below then closes that one.
                strHTML &= "</table><br/><br/><table style='font-family: Arial, Helvetica, sans-serif; font-size: 12pt;'><tr><td>" & TRIAL_MSG_1 & " " & TRIAL_MSG_2A & " " & TRIAL_MSG_3 & " " & TRIAL_MSG_4 & " " & TRIAL_MSG_5 & " " & TRIAL_MSG_6A & "</td></tr>" & ControlChars.NewLine
            End If

            'HTML ending
            strHTML &= "</table>" & ControlChars.NewLine & "</body>" & ControlChars.NewLine & "</html>" & ControlChars.NewLine

        Catch ex As Exception
            SetMouseCursor(Me, enumMouseCursor.Arrow)
            ShowUnexpectedError(LIST_DELIVERY_SETUP_ERROR, ex)
            ' Nothing half built is delivered.
            Exit Sub
        End Try

        ' Do the output - to clipboard, to file, or to e-mail depending on user's requested delivery mode method

        Select Case intDeliveryMode
            ' The clipboard gets both formats, so each target application picks the one it
            ' accepts.
            Case DMODE_CLIPBOARD
                Try
                    'Copy into clipboard in both formats (TEXT and HTML)
                    ' -----------------------------------------------------------
                    Dim enc As Encoding = Encoding.UTF8
                    ' Windows CF_HTML header. The offsets are byte positions counted from the
                    ' start of the header.
                    Dim HTML_Template As String = "Version:0.9" & vbCrLf & "StartHTML:{0:000000}" & vbCrLf & "EndHTML:{1:000000}" & vbCrLf & "StartFragment:{0:000000}" & vbCrLf & "EndFragment:{1:000000}" & vbCrLf & "{2}"
                    Dim HTML_Utf8Len As Integer = enc.GetByteCount(strHTML)                                       'byte count of the HTML content
                    ' Zero-padding to six digits keeps the header the same length whatever the
                    ' offsets, as long as they stay below 1,000,000. With zeros the header is 89
                    ' bytes.
                    Dim HTML_TWS As String = String.Format(HTML_Template, 0, 0, String.Empty)                     'header with placeholder offsets (same length as the final one)
                    Dim HTML_Len_TWS As Integer = enc.GetByteCount(HTML_TWS)                                      'header length
                    ' Example: 1000 bytes of HTML give StartHTML 89 and EndHTML 89 + 1000 - 1 =
                    ' 1088.
                    Dim HTML As String = String.Format(HTML_Template, HTML_Len_TWS, HTML_Len_TWS + HTML_Utf8Len - 1, strHTML) 'final string

                    Dim ThisData As New DataObject
                    ThisData.SetData(DataFormats.Text, strPlainTextList)
                    ' Passed as UTF-8 bytes so that the byte offsets above match. Counting string
                    ' length would give wrong offsets for characters that take more than one byte,
                    ' such as "é" (2 bytes).
                    ThisData.SetData(DataFormats.Html, New MemoryStream(enc.GetBytes(HTML)))                          'HTML version too
                    ' True keeps the data on the clipboard after this application exits.
                    Clipboard.SetDataObject(ThisData, True)

                    ' -----------------------------------------------------------
                    SetMouseCursor(Me, enumMouseCursor.Arrow)
                    ShowFlashMessage(LIST_COPIED, "Shopping List Manager")
                    booShoppingListDelivered = True
                Catch ex2 As Exception
                    SetMouseCursor(Me, enumMouseCursor.Arrow)
                    ShowUnexpectedError(LIST_COPY_ERROR, ex2)
                End Try

            Case DMODE_FILE
                'FILE SAVE
                Try
                    Dim strFullFilePath As String
                    strFullFilePath = GetFullFileSavePath()
                    If My.Settings.HTML_File = True Then
                        ' The file is overwritten, never appended to, so saving the same store
                        ' twice on one day replaces the first file.
                        My.Computer.FileSystem.WriteAllText(strFullFilePath, strHTML, False)    'HTML version
                    Else
                        My.Computer.FileSystem.WriteAllText(strFullFilePath, strPlainTextList, False)   'Text version
                    End If
                    My.Settings.Last_List_Save_Folder = txtSaveFolder.Text
                    booShoppingListDelivered = True

                    SetMouseCursor(Me, enumMouseCursor.Arrow)
                    If UserAnsweredQuestionYes(LIST_SAVED1 & vbNewLine & strFullFilePath & vbNewLine & vbNewLine & LIST_SAVED2, "Shopping List Manager") = True Then
                        ' /select opens the folder with the saved file highlighted.
                        Process.Start("explorer.exe", "/select,""" & strFullFilePath & """")
                    End If
                Catch ex3 As Exception
                    SetMouseCursor(Me, enumMouseCursor.Arrow)
                    ShowUnexpectedError(LIST_SAVE_ERROR, ex3)
                End Try

            Case DMODE_EMAIL
                Dim MailServerAddress As String = My.Settings.Mail_Server_Address
                Dim MailServerPort As Integer = My.Settings.Mail_Server_Port
                Dim MailFromAddress As String = My.Settings.Mail_From_Address
                Dim MailFromName As String = My.Settings.Mail_From_Name
                Dim MailAccountPassword As String = UnscramblePassword(My.Settings.Mail_Account_Password)

                'Bail out if there's no password to read (this could happen if the settings file was cleaned out
                'and the send button is used without re-entering the password in Settings).
                If MailAccountPassword = "" Then
                    txtGmailPassword.Text = ""
                    SetMouseCursor(Me, enumMouseCursor.Arrow)
                    ShowAlert(REENTER_GMAIL_PASSWORD, "Shopping List Manager")
                    SetDisplayMode(TAB_EMAIL, False)
                    ShowSettingsPane(TAB_EMAIL)
                    txtGmailPassword.Focus()
                    Exit Sub
                End If

                'EMAIL
                Try
                    ' -----------------------------------------------------------
                    ' -- Create smtp client object
                    Dim smtp_client As SmtpClient
                    smtp_client = New SmtpClient(MailServerAddress, MailServerPort)

                    ' -- Set credentials for accessing smtp
                    smtp_client.Credentials = New Net.NetworkCredential(MailFromAddress, MailAccountPassword)
                    smtp_client.EnableSsl = True        'At time of writing Gmail requires SSL to be true.
                    smtp_client.Host = MailServerAddress

                    ' -------------------------------------------------------------
                    'Create message object for email message
                    Dim MyMailMessage As New MailMessage()

                    'Create message with list content
                    MyMailMessage = New MailMessage()
                    ' Adding an address that is not valid throws, which lands in the Catch below.
                    MyMailMessage.To.Add(txtRecipientEmail.Text)                'Send to user's given email address
                    MyMailMessage.Subject = String.Format(EMAIL_SUBJECT, gstrCurrentStoreName, CStr(intNumItems))

                    If My.Settings.HTML_Email = True Then
                        MyMailMessage.IsBodyHtml = True
                        MyMailMessage.Body = strHTML                            'Message (HTML version)
                    Else
                        MyMailMessage.IsBodyHtml = False
                        MyMailMessage.Body = strPlainTextList                   'Message (plain text version)
                    End If

                    ' An invalid sender address also throws here and is caught below.
                    Dim MyMailAddress As New MailAddress(MailFromAddress, MailFromName)
                    MyMailMessage.From = MyMailAddress

                    ' -- SEND MESSAGE
                    smtp_client.Send(MyMailMessage)
                    ' The recipient is stored only after the message has been sent.
                    My.Settings.Last_Delivery_Email = txtRecipientEmail.Text    'Save email address entered for next time

                    booShoppingListDelivered = True
                    SetMouseCursor(Me, enumMouseCursor.Arrow)
                    ShowFlashMessage(LIST_SENT & txtRecipientEmail.Text, "Shopping List Manager")
                Catch ex4 As Exception
                    SetMouseCursor(Me, enumMouseCursor.Arrow)
                    If UserAnsweredAlertYes(String.Format(LIST_EMAIL_ERROR, ex4.Message), LIST_EMAIL_ERROR_TITLE) Then
                        ShowWebHelp(Me, "DeliverList_Email")
                    End If
                End Try
        End Select
        ' Writes the settings changed above in every mode.
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Result is the longest length in column 1 (starting from 5); LIW gets the longest in column 0
    ''' (starting from 4). These starting values are the lengths of "Aisle" and "Item".
    ''' </summary>
    Public Function GetLongestAisleNameAndItemNameCharacterWidths(ByRef LIW As Integer) As Integer
        'Captures length of longest aisle name and longest item in characters, so there's enough space for all.
        'Replace both aisle name and item name widths with the longest ones respectively, so columns fit everywhere.
        Dim intCt As Integer
        Dim intLLA As Integer
        Dim intLLI As Integer
        Dim intLen As Integer
        Dim dr As DataRow

        'Width of column names (initial values)
        intLLA = 4      '4 characters
        intLLI = 5      '5 characters

        ' Test each aisle name and item name for width (measured in characters)

        Try
            For intCt = 0 To ListToPrint.Rows.Count - 1
                dr = ListToPrint.Rows(intCt)
                intLen = Len(dr(0))
                If (intLen > intLLA) Then intLLA = intLen
                intLen = Len(dr(1))
                If (intLen > intLLI) Then intLLI = intLen
            Next
        Catch ex As Exception
            ShowUnexpectedError(LIST_DELIVERY_SETUP_ERROR, ex)
        End Try

        'Assign output
        LIW = intLLA
        Return intLLI
    End Function

#End Region

    ''' <summary>
    ''' Shared by every Close button and by butCloseAll, which is the form's CancelButton, so Esc
    ''' also comes here.
    ''' </summary>
    Private Sub butClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butClosePrint.Click, butCloseEmail.Click, butCloseClipboard.Click, butCloseFile.Click, butCloseAll.Click
        My.Settings.Save()  'Save in case the crash - last printer, last page orientation...
        Me.Close()
    End Sub

    Private Sub tabOutputMethod_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tabOutputMethod.SelectedIndexChanged
        SetCorrectWindowAppearance()
    End Sub

    ''' <summary>
    ''' Sets the title and Enter button for the selected tab, and opens its setup panel when the tab
    ''' is not ready.
    ''' </summary>
    Public Sub SetCorrectWindowAppearance()
        'Checks for mode. Sets text and button to their proper defaults, as well as which ones are accessible.
        Select Case Me.tabOutputMethod.SelectedIndex
            Case TAB_PRINT
                Me.Text = "Print Shopping List"
                Me.AcceptButton = Me.butPrint
                If IsReadyToGo(TAB_PRINT) = True Then
                    SetDisplayMode(TAB_PRINT, True)
                    ShowFormCollapsed()
                    Me.butPrint.Focus()
                Else
                    SetDisplayMode(TAB_PRINT, False)
                    ShowSettingsPane(TAB_PRINT)
                End If
            Case TAB_EMAIL
                Me.Text = "Send Shopping List by Email"
                Me.AcceptButton = Me.butSendEmail
                If IsReadyToGo(TAB_EMAIL) = True Then
                    SetDisplayMode(TAB_EMAIL, True)
                    ShowFormCollapsed()
                    Me.butSendEmail.Focus()
                Else
                    SetDisplayMode(TAB_EMAIL, False)
                    ShowSettingsPane(TAB_EMAIL)
                End If
            Case TAB_CLIPBOARD
                Me.Text = "Copy Shopping List to Clipboard"
                Me.AcceptButton = Me.butCopyToClipboard
                ShowFormCollapsed()
                Me.butCopyToClipboard.Focus()
            Case TAB_FILE
                Me.Text = "Save Shopping List to File"
                Me.AcceptButton = Me.butSaveFile
                If IsReadyToGo(TAB_FILE) = True Then
                    ' No SetDisplayMode call here, because txtSaveFolder_TextChanged keeps the
                    ' file tab's labels current.
                    ShowFormCollapsed()
                    Me.butSaveFile.Focus()
                Else
                    SetDisplayMode(TAB_FILE, False)
                    ShowSettingsPane(TAB_FILE)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Print needs a real printer entry, Email needs all four field flags, File needs an existing
    ''' folder. Other values return False.
    ''' </summary>
    Private Function IsReadyToGo(ByVal intMode As Object) As Boolean
        Dim IsOK As Boolean = False
        Select Case intMode
            Case TAB_PRINT
                ' Nothing = "" is True in VB, so having no selection also counts as not ready.
                If Me.comboInstalledPrinters.SelectedItem <> "" And Me.comboInstalledPrinters.SelectedItem <> NO_PRINTER_AVAILABLE Then
                    IsOK = True
                End If
            Case TAB_EMAIL
                If booEmailOK = True And booGmailAddressOK = True And booGmailPasswordOK = True And booGmailNameOK = True Then
                    IsOK = True
                End If
            Case TAB_FILE
                If System.IO.Directory.Exists(Me.txtSaveFolder.Text) Then
                    IsOK = True
                End If
        End Select
        IsReadyToGo = IsOK
    End Function

#Region " DISPLAY MODE "

    ''' <summary>
    ''' Resets every toggle caption as well, so no tab is left showing "&lt;&lt;" after the form
    ''' collapses.
    ''' </summary>
    Private Sub ShowFormCollapsed()
        'Ensure proper defaults
        Me.butPrintSetup.Text = CONST_BUTPRINTSETUP_CLOSED
        Me.butEmailSetup.Text = CONST_BUTEMAILSETUP_CLOSED
        Me.butFileSetup.Text = CONST_BUTFILESETUP_CLOSED
        Me.Height = FORM_INITIAL_HEIGHT
        Me.tabOutputMethod.Height = TABS_INITIAL_HEIGHT
        Me.panelPageSetup.Hide()
        Me.panelEmailSetup.Hide()
        Me.panelFileSetup.Hide()
    End Sub

    ''' <summary>
    ''' The Clipboard branch is empty because that tab is always ready.
    ''' </summary>
    Private Sub SetDisplayMode(ByVal intTab As Integer, ByVal booOK As Boolean)
        'Display is either "Ok" to send/save the shopping list, or "Not OK" until user completes remaining fields - if any.
        If intTab = TAB_PRINT Then      'PRINT
            If booOK = True Then
                Me.butPrint.Enabled = True
                Me.lblPrint.Text = PRINT_READY
                ' Shows the selected printer name next to "Ready to print list to:".
                Me.lblPrinter.Text = CStr(Me.comboInstalledPrinters.SelectedItem)
                Me.lblPrinter.Visible = True
                Me.butPrintPreview.Enabled = True
                Me.AcceptButton = Me.butPrint
                Me.butPrint.Focus()
            Else
                Me.lblPrint.Text = PRINT_NOT_READY
                Me.lblPrinter.Visible = False
                Me.butPrint.Enabled = False
                Me.butPrintPreview.Enabled = False
            End If
        ElseIf intTab = TAB_EMAIL Then  'EMAIL
            If booOK = True Then
                Me.butSendEmail.Enabled = True
                Me.lblSend.Text = EMAIL_READY
                Me.lblEmailAddress.Text = txtRecipientEmail.Text
                Me.lblEmailAddress.Visible = True
                Me.AcceptButton = Me.butSendEmail
            Else
                Me.butSendEmail.Enabled = False
                Me.lblSend.Text = EMAIL_NOT_READY
                Me.lblEmailAddress.Visible = False
            End If
        ElseIf intTab = TAB_CLIPBOARD Then  'CLIPBOARD
        ElseIf intTab = TAB_FILE Then  'FILE
            If booOK = True Then
                Me.butSaveFile.Enabled = True
                Me.lblSave.Text = FILE_READY
                Me.lblSavingFileAsCaption.Visible = True
                Me.lblSaveFileFullPath.Visible = True
                Me.lblSaveFileFullPath.Text = GetFullFileSavePath()
                Me.lblSaveFolder.Text = txtSaveFolder.Text
                Me.AcceptButton = Me.butSaveFile
            Else
                Me.butSaveFile.Enabled = False
                Me.lblSave.Text = FILE_NOT_READY
                Me.lblSaveFolder.Text = ""
                Me.lblSavingFileAsCaption.Visible = False
                Me.lblSaveFileFullPath.Visible = False
            End If
        End If
    End Sub

#End Region

    ''' <summary>
    ''' An empty saved value selects DefaultValue. Callers test SelectedItem afterwards when the
    ''' saved value may no longer be in the list.
    ''' </summary>
    Private Sub SetComboValue(ByVal ThisListControl As ComboBox, ByVal ThisValue As String, ByVal DefaultValue As String)
        If ThisValue <> "" Then
            Try
                ThisListControl.SelectedItem = ThisValue
            Catch ex As Exception
                ThisListControl.SelectedItem = DefaultValue
            End Try
        Else
            ThisListControl.SelectedItem = DefaultValue
        End If
    End Sub

#Region " FILE "

    ''' <summary>
    ''' The name is the store name and today's date in "d MMM yyyy" form, with characters invalid in
    ''' file names replaced by dashes; the extension follows the format radio.
    ''' </summary>
    Private Function GetFullFileSavePath() As String
        'Returns full path for saving or opening the file
        Dim strFilename As String
        Dim strFilenameExtension As String = ".html"
        If Me.rbFileFormatText.Checked = True Then
            strFilenameExtension = ".txt"
        End If
        strFilename = ReplaceInvalidFilenameCharsWithDashes(gstrCurrentStoreName & " - " & Date.Now.ToString("d MMM yyyy") & strFilenameExtension)
        Return Path.Combine(txtSaveFolder.Text, strFilename)
    End Function

    Private Sub butSaveFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSaveFile.Click
        My.Settings.Last_List_Delivery_Method = "Save Text File"
        ' Stored before delivery because DeliverShoppingList reads My.Settings.HTML_File, not the
        ' radio button.
        My.Settings.HTML_File = Me.rbFileFormatHTML.Checked
        My.Settings.Save()
        DeliverShoppingList(DMODE_FILE)
    End Sub

    Private Sub txtSaveFolder_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSaveFolder.TextChanged
        If System.IO.Directory.Exists(Me.txtSaveFolder.Text) Then
            SetDisplayMode(TAB_FILE, True)
        Else
            SetDisplayMode(TAB_FILE, False)
        End If
    End Sub

    Private Sub butBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butBrowse.Click
        If Me.FolderBrowserDialog1.ShowDialog() = DialogResult.OK Then
            Me.txtSaveFolder.Text = Me.FolderBrowserDialog1.SelectedPath
        End If
    End Sub

#End Region

#Region " CLIPBOARD "

    Private Sub butCopyClipboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCopyToClipboard.Click
        My.Settings.Last_List_Delivery_Method = "Copy to Clipboard"
        DeliverShoppingList(DMODE_CLIPBOARD)
    End Sub

#End Region

#Region " EMAIL "

    Private Sub butSendEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSendEmail.Click
        My.Settings.Last_List_Delivery_Method = "Send via Email"
        ' Stored before delivery because DeliverShoppingList reads My.Settings.HTML_Email, not the
        ' radio button.
        My.Settings.HTML_Email = Me.rbEmailFormatHTML.Checked
        My.Settings.Mail_From_Address = Trim(Me.txtGmailAddress.Text)
        My.Settings.Mail_From_Name = Trim(Me.txtGmailName.Text)
        If Me.txtGmailPassword.Text <> STR_SAVED Then   'Save the user entered password if it has been re-entered (do not write over the saved value otherwise)
            If Len(Trim(Me.txtGmailPassword.Text)) <= 100 Then      'Limited to 100 characters only
                My.Settings.Mail_Account_Password = ScramblePassword(Trim(Me.txtGmailPassword.Text))
                Me.txtGmailPassword.Text = STR_SAVED
                Me.txtGmailPassword.Refresh()
            Else
                ShowAlert(GMAIL_PW_LIMIT_100, "Shopping List Manager")
                Exit Sub
            End If
        End If
        ' Saved first so the account fields persist even if sending fails.
        My.Settings.Save()
        DeliverShoppingList(DMODE_EMAIL)
    End Sub

    Private Sub comboInstalledPrinters_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles comboInstalledPrinters.SelectedIndexChanged
        ' Nothing = "" is True, so having no selection disables printing too.
        If Me.comboInstalledPrinters.SelectedItem <> "" And Me.comboInstalledPrinters.SelectedItem <> NO_PRINTER_AVAILABLE Then
            SetDisplayMode(TAB_PRINT, True)
        Else
            SetDisplayMode(TAB_PRINT, False)
        End If
    End Sub

    ''' <summary>
    ''' Runs after Load, once the ready flags set by the TextChanged handlers are in place.
    ''' </summary>
    Private Sub PrintForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        'Check mode and adjust display (Print, Email, Clipboard or Save to File)
        SetCorrectWindowAppearance()
    End Sub

    ''' <summary>
    ''' Empty and invalid addresses both clear booEmailOK and highlight the box.
    ''' </summary>
    Private Sub txtEmail_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRecipientEmail.TextChanged
        Dim strEmailAddress As String
        strEmailAddress = Trim(txtRecipientEmail.Text)
        If strEmailAddress <> "" Then
            Dim rx As New RegexUtilities()
            If rx.IsValidEmail(strEmailAddress) Then
                HighlightTextBox(txtRecipientEmail, False)
                booEmailOK = True
            Else
                HighlightTextBox(txtRecipientEmail, True)
                booEmailOK = False
            End If
        Else
            HighlightTextBox(txtRecipientEmail, True)
            booEmailOK = False
        End If
        EnableSendButtonIfAllOK()
    End Sub

    Private Sub txtGmailAddress_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGmailAddress.TextChanged
        Dim strEmailAddress As String = Trim(Me.txtGmailAddress.Text)
        If strEmailAddress <> "" Then
            Dim rx As New RegexUtilities()
            If rx.IsValidEmail(strEmailAddress) Then
                HighlightTextBox(Me.txtGmailAddress, False)
                booGmailAddressOK = True
            Else
                HighlightTextBox(Me.txtGmailAddress, True)
                booGmailAddressOK = False
            End If
        Else
            HighlightTextBox(Me.txtGmailAddress, True)
            booGmailAddressOK = False
        End If
        EnableSendButtonIfAllOK()
    End Sub

    Private Sub txtGmailPassword_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGmailPassword.TextChanged
        Dim strPW As String = Trim(Me.txtGmailPassword.Text)
        If strPW <> "" Then
            HighlightTextBox(Me.txtGmailPassword, False)
            booGmailPasswordOK = True
        Else
            HighlightTextBox(Me.txtGmailPassword, True)
            booGmailPasswordOK = False
        End If
        EnableSendButtonIfAllOK()
    End Sub

    Private Sub txtGmailName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGmailName.TextChanged
        Dim strGmailName As String = Trim(Me.txtGmailName.Text)
        If strGmailName <> "" Then
            HighlightTextBox(Me.txtGmailName, False)
            booGmailNameOK = True
        Else
            HighlightTextBox(Me.txtGmailName, True)
            booGmailNameOK = False
        End If
        EnableSendButtonIfAllOK()
    End Sub

    ''' <summary>
    ''' Recomputes Email readiness after any field changes; the same rule as IsReadyToGo(TAB_EMAIL).
    ''' </summary>
    Public Sub EnableSendButtonIfAllOK()
        'Send button enabled only if email address entered is OK, gmail address and password filled in, and gmail name field filled in
        If booEmailOK = True And booGmailAddressOK = True And booGmailPasswordOK = True And booGmailNameOK = True Then
            SetDisplayMode(TAB_EMAIL, True)
        Else
            SetDisplayMode(TAB_EMAIL, False)
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Puts the current printer and orientation into ThisPD first, so the dialog opens on them.
    ''' </summary>
    Private Sub butPrinterSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butPrinterSettings.Click
        'Set print params
        If Me.comboInstalledPrinters.SelectedIndex <> -1 Then
            Me.ThisPD.PrinterSettings.PrinterName = Me.comboInstalledPrinters.Text
        End If
        Select Case Me.comboOrientation.SelectedItem
            Case CONST_ORIENTATION_PORTRAIT
                ThisPD.DefaultPageSettings.Landscape = False
            Case Else
                ThisPD.DefaultPageSettings.Landscape = True
        End Select

        Me.PrintDialog1.PrinterSettings = Me.ThisPD.PrinterSettings
        Me.PrintDialog1.AllowSelection = False
        Me.PrintDialog1.AllowSomePages = False
        Me.PrintDialog1.ShowHelp = False

        If Me.PrintDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.ThisPD.PrinterSettings = Me.PrintDialog1.PrinterSettings
            ' After OK, the printer and orientation chosen in the dialog are copied back into the
            ' combos.
            Me.SetComboValue(Me.comboInstalledPrinters, Me.ThisPD.PrinterSettings.PrinterName, Me.ThisPD.PrinterSettings.PrinterName)
            If Me.ThisPD.DefaultPageSettings.Landscape Then
                Me.comboOrientation.SelectedItem = CONST_ORIENTATION_LANDSCAPE
            Else
                Me.comboOrientation.SelectedItem = CONST_ORIENTATION_PORTRAIT
            End If
        End If
    End Sub

    ''' <summary>
    ''' CheckedChanged fires on both check and uncheck, so this handler alone also covers switching
    ''' to HTML.
    ''' </summary>
    Private Sub rbFileFormatText_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rbFileFormatText.CheckedChanged
        Me.lblSaveFileFullPath.Text = GetFullFileSavePath()
    End Sub

    ''' <summary>
    ''' The form's title-bar Help button opens the delivery help page.
    ''' </summary>
    Private Sub PrintForm_HelpButtonClicked(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.HelpButtonClicked
        ShowWebHelp(Me, "DeliverList")
        e.Cancel = True
    End Sub

End Class
