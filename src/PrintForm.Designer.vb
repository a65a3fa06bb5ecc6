<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrintForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PrintForm))
        Me.butPrintPreview = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.comboFonts = New System.Windows.Forms.ComboBox()
        Me.panelPageSetup = New System.Windows.Forms.GroupBox()
        Me.comboOrientation = New System.Windows.Forms.ComboBox()
        Me.butPrinterSettings = New System.Windows.Forms.Button()
        Me.comboMargins = New System.Windows.Forms.ComboBox()
        Me.comboInstalledPrinters = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.comboFontSize = New System.Windows.Forms.ComboBox()
        Me.comboColumns = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.butPrint = New System.Windows.Forms.Button()
        Me.butClosePrint = New System.Windows.Forms.Button()
        Me.butPrintSetup = New System.Windows.Forms.Button()
        Me.lblPrint = New System.Windows.Forms.Label()
        Me.tabOutputMethod = New System.Windows.Forms.TabControl()
        Me.tabPrint = New System.Windows.Forms.TabPage()
        Me.lblPrinter = New System.Windows.Forms.Label()
        Me.tabEmail = New System.Windows.Forms.TabPage()
        Me.panelEmailSetup = New System.Windows.Forms.GroupBox()
        Me.txtGmailName = New System.Windows.Forms.TextBox()
        Me.txtGmailPassword = New System.Windows.Forms.TextBox()
        Me.txtGmailAddress = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.rbFormatText = New System.Windows.Forms.RadioButton()
        Me.rbEmailFormatHTML = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtRecipientEmail = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.butEmailSetup = New System.Windows.Forms.Button()
        Me.lblEmailAddress = New System.Windows.Forms.Label()
        Me.lblSend = New System.Windows.Forms.Label()
        Me.butSendEmail = New System.Windows.Forms.Button()
        Me.butCloseEmail = New System.Windows.Forms.Button()
        Me.tabClipboard = New System.Windows.Forms.TabPage()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.butCopyToClipboard = New System.Windows.Forms.Button()
        Me.butCloseClipboard = New System.Windows.Forms.Button()
        Me.tabFile = New System.Windows.Forms.TabPage()
        Me.panelFileSetup = New System.Windows.Forms.GroupBox()
        Me.rbFileFormatText = New System.Windows.Forms.RadioButton()
        Me.rbFileFormatHTML = New System.Windows.Forms.RadioButton()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.butBrowse = New System.Windows.Forms.Button()
        Me.txtSaveFolder = New System.Windows.Forms.TextBox()
        Me.lblSaveFileFullPath = New System.Windows.Forms.Label()
        Me.lblSavingFileAsCaption = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.butFileSetup = New System.Windows.Forms.Button()
        Me.lblSaveFolder = New System.Windows.Forms.Label()
        Me.lblSave = New System.Windows.Forms.Label()
        Me.butSaveFile = New System.Windows.Forms.Button()
        Me.butCloseFile = New System.Windows.Forms.Button()
        Me.ImageListTabs = New System.Windows.Forms.ImageList(Me.components)
        Me.butCloseAll = New System.Windows.Forms.Button()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog()
        Me.panelPageSetup.SuspendLayout()
        Me.tabOutputMethod.SuspendLayout()
        Me.tabPrint.SuspendLayout()
        Me.tabEmail.SuspendLayout()
        Me.panelEmailSetup.SuspendLayout()
        Me.tabClipboard.SuspendLayout()
        Me.tabFile.SuspendLayout()
        Me.panelFileSetup.SuspendLayout()
        Me.SuspendLayout()
        '
        'butPrintPreview
        '
        Me.butPrintPreview.Location = New System.Drawing.Point(227, 57)
        Me.butPrintPreview.Name = "butPrintPreview"
        Me.butPrintPreview.Size = New System.Drawing.Size(129, 31)
        Me.butPrintPreview.TabIndex = 3
        Me.butPrintPreview.Text = "Print Pre&view"
        Me.butPrintPreview.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(17, 64)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(76, 16)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "&Font && size:"
        '
        'comboFonts
        '
        Me.comboFonts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboFonts.FormattingEnabled = True
        Me.comboFonts.Location = New System.Drawing.Point(116, 61)
        Me.comboFonts.Name = "comboFonts"
        Me.comboFonts.Size = New System.Drawing.Size(142, 24)
        Me.comboFonts.TabIndex = 3
        '
        'panelPageSetup
        '
        Me.panelPageSetup.Controls.Add(Me.comboOrientation)
        Me.panelPageSetup.Controls.Add(Me.butPrinterSettings)
        Me.panelPageSetup.Controls.Add(Me.comboMargins)
        Me.panelPageSetup.Controls.Add(Me.comboInstalledPrinters)
        Me.panelPageSetup.Controls.Add(Me.Label1)
        Me.panelPageSetup.Controls.Add(Me.Label3)
        Me.panelPageSetup.Controls.Add(Me.Label13)
        Me.panelPageSetup.Controls.Add(Me.comboFontSize)
        Me.panelPageSetup.Controls.Add(Me.comboColumns)
        Me.panelPageSetup.Controls.Add(Me.comboFonts)
        Me.panelPageSetup.Controls.Add(Me.Label2)
        Me.panelPageSetup.Controls.Add(Me.Label11)
        Me.panelPageSetup.Location = New System.Drawing.Point(17, 145)
        Me.panelPageSetup.Name = "panelPageSetup"
        Me.panelPageSetup.Size = New System.Drawing.Size(339, 241)
        Me.panelPageSetup.TabIndex = 1
        Me.panelPageSetup.TabStop = False
        Me.panelPageSetup.Text = "Print Setup"
        '
        'comboOrientation
        '
        Me.comboOrientation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboOrientation.FormattingEnabled = True
        Me.comboOrientation.Location = New System.Drawing.Point(141, 127)
        Me.comboOrientation.Name = "comboOrientation"
        Me.comboOrientation.Size = New System.Drawing.Size(115, 24)
        Me.comboOrientation.TabIndex = 8
        '
        'butPrinterSettings
        '
        Me.butPrinterSettings.Location = New System.Drawing.Point(141, 193)
        Me.butPrinterSettings.Name = "butPrinterSettings"
        Me.butPrinterSettings.Size = New System.Drawing.Size(175, 27)
        Me.butPrinterSettings.TabIndex = 11
        Me.butPrinterSettings.Text = "Advanced Printer S&etup..."
        Me.butPrinterSettings.UseVisualStyleBackColor = True
        '
        'comboMargins
        '
        Me.comboMargins.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboMargins.FormattingEnabled = True
        Me.comboMargins.Location = New System.Drawing.Point(141, 160)
        Me.comboMargins.Name = "comboMargins"
        Me.comboMargins.Size = New System.Drawing.Size(115, 24)
        Me.comboMargins.TabIndex = 10
        '
        'comboInstalledPrinters
        '
        Me.comboInstalledPrinters.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboInstalledPrinters.FormattingEnabled = True
        Me.comboInstalledPrinters.Location = New System.Drawing.Point(85, 28)
        Me.comboInstalledPrinters.Name = "comboInstalledPrinters"
        Me.comboInstalledPrinters.Size = New System.Drawing.Size(231, 24)
        Me.comboInstalledPrinters.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(17, 130)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(109, 16)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Page &orientation:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(17, 31)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(49, 16)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "P&rinter:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(17, 163)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(95, 16)
        Me.Label13.TabIndex = 9
        Me.Label13.Text = "Page &margins:"
        '
        'comboFontSize
        '
        Me.comboFontSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboFontSize.FormattingEnabled = True
        Me.comboFontSize.Items.AddRange(New Object() {"6", "8", "9", "10", "11", "12", "13", "14", "16", "18", "20", "26", "30", "40", "50"})
        Me.comboFontSize.Location = New System.Drawing.Point(266, 61)
        Me.comboFontSize.Name = "comboFontSize"
        Me.comboFontSize.Size = New System.Drawing.Size(50, 24)
        Me.comboFontSize.TabIndex = 4
        '
        'comboColumns
        '
        Me.comboColumns.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboColumns.FormattingEnabled = True
        Me.comboColumns.Location = New System.Drawing.Point(141, 94)
        Me.comboColumns.Name = "comboColumns"
        Me.comboColumns.Size = New System.Drawing.Size(115, 24)
        Me.comboColumns.TabIndex = 6
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(17, 97)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(105, 16)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "&Columns to print:"
        '
        'butPrint
        '
        Me.butPrint.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.butPrint.Location = New System.Drawing.Point(227, 20)
        Me.butPrint.Name = "butPrint"
        Me.butPrint.Size = New System.Drawing.Size(129, 31)
        Me.butPrint.TabIndex = 2
        Me.butPrint.Text = "&Print"
        Me.butPrint.UseVisualStyleBackColor = True
        '
        'butClosePrint
        '
        Me.butClosePrint.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.butClosePrint.Location = New System.Drawing.Point(227, 94)
        Me.butClosePrint.Name = "butClosePrint"
        Me.butClosePrint.Size = New System.Drawing.Size(129, 31)
        Me.butClosePrint.TabIndex = 4
        Me.butClosePrint.Text = "Close"
        Me.butClosePrint.UseVisualStyleBackColor = True
        '
        'butPrintSetup
        '
        Me.butPrintSetup.Location = New System.Drawing.Point(17, 94)
        Me.butPrintSetup.Name = "butPrintSetup"
        Me.butPrintSetup.Size = New System.Drawing.Size(118, 31)
        Me.butPrintSetup.TabIndex = 0
        Me.butPrintSetup.Text = "Print &Setup >>"
        Me.butPrintSetup.UseVisualStyleBackColor = True
        '
        'lblPrint
        '
        Me.lblPrint.AutoSize = True
        Me.lblPrint.Location = New System.Drawing.Point(15, 20)
        Me.lblPrint.Name = "lblPrint"
        Me.lblPrint.Size = New System.Drawing.Size(108, 16)
        Me.lblPrint.TabIndex = 0
        Me.lblPrint.Text = "Ready to print to:"
        '
        'tabOutputMethod
        '
        Me.tabOutputMethod.Controls.Add(Me.tabPrint)
        Me.tabOutputMethod.Controls.Add(Me.tabEmail)
        Me.tabOutputMethod.Controls.Add(Me.tabClipboard)
        Me.tabOutputMethod.Controls.Add(Me.tabFile)
        Me.tabOutputMethod.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tabOutputMethod.ImageList = Me.ImageListTabs
        Me.tabOutputMethod.Location = New System.Drawing.Point(12, 12)
        Me.tabOutputMethod.Name = "tabOutputMethod"
        Me.tabOutputMethod.SelectedIndex = 0
        Me.tabOutputMethod.Size = New System.Drawing.Size(389, 437)
        Me.tabOutputMethod.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.tabOutputMethod.TabIndex = 0
        '
        'tabPrint
        '
        Me.tabPrint.Controls.Add(Me.lblPrinter)
        Me.tabPrint.Controls.Add(Me.butPrint)
        Me.tabPrint.Controls.Add(Me.panelPageSetup)
        Me.tabPrint.Controls.Add(Me.lblPrint)
        Me.tabPrint.Controls.Add(Me.butPrintPreview)
        Me.tabPrint.Controls.Add(Me.butPrintSetup)
        Me.tabPrint.Controls.Add(Me.butClosePrint)
        Me.tabPrint.ImageIndex = 0
        Me.tabPrint.Location = New System.Drawing.Point(4, 25)
        Me.tabPrint.Name = "tabPrint"
        Me.tabPrint.Padding = New System.Windows.Forms.Padding(3)
        Me.tabPrint.Size = New System.Drawing.Size(381, 408)
        Me.tabPrint.TabIndex = 0
        Me.tabPrint.Text = "Print"
        Me.tabPrint.UseVisualStyleBackColor = True
        '
        'lblPrinter
        '
        Me.lblPrinter.Location = New System.Drawing.Point(15, 39)
        Me.lblPrinter.Name = "lblPrinter"
        Me.lblPrinter.Size = New System.Drawing.Size(193, 50)
        Me.lblPrinter.TabIndex = 1
        Me.lblPrinter.Text = "HP Printer"
        '
        'tabEmail
        '
        Me.tabEmail.Controls.Add(Me.panelEmailSetup)
        Me.tabEmail.Controls.Add(Me.butEmailSetup)
        Me.tabEmail.Controls.Add(Me.lblEmailAddress)
        Me.tabEmail.Controls.Add(Me.lblSend)
        Me.tabEmail.Controls.Add(Me.butSendEmail)
        Me.tabEmail.Controls.Add(Me.butCloseEmail)
        Me.tabEmail.ImageIndex = 1
        Me.tabEmail.Location = New System.Drawing.Point(4, 25)
        Me.tabEmail.Name = "tabEmail"
        Me.tabEmail.Padding = New System.Windows.Forms.Padding(3)
        Me.tabEmail.Size = New System.Drawing.Size(381, 408)
        Me.tabEmail.TabIndex = 1
        Me.tabEmail.Text = "Email"
        Me.tabEmail.UseVisualStyleBackColor = True
        '
        'panelEmailSetup
        '
        Me.panelEmailSetup.Controls.Add(Me.txtGmailName)
        Me.panelEmailSetup.Controls.Add(Me.txtGmailPassword)
        Me.panelEmailSetup.Controls.Add(Me.txtGmailAddress)
        Me.panelEmailSetup.Controls.Add(Me.Label9)
        Me.panelEmailSetup.Controls.Add(Me.Label7)
        Me.panelEmailSetup.Controls.Add(Me.Label8)
        Me.panelEmailSetup.Controls.Add(Me.rbFormatText)
        Me.panelEmailSetup.Controls.Add(Me.rbEmailFormatHTML)
        Me.panelEmailSetup.Controls.Add(Me.Label4)
        Me.panelEmailSetup.Controls.Add(Me.txtRecipientEmail)
        Me.panelEmailSetup.Controls.Add(Me.Label6)
        Me.panelEmailSetup.Location = New System.Drawing.Point(17, 145)
        Me.panelEmailSetup.Name = "panelEmailSetup"
        Me.panelEmailSetup.Size = New System.Drawing.Size(339, 228)
        Me.panelEmailSetup.TabIndex = 0
        Me.panelEmailSetup.TabStop = False
        Me.panelEmailSetup.Text = "Email Setup"
        '
        'txtGmailName
        '
        Me.txtGmailName.Location = New System.Drawing.Point(163, 192)
        Me.txtGmailName.MaxLength = 100
        Me.txtGmailName.Name = "txtGmailName"
        Me.txtGmailName.Size = New System.Drawing.Size(155, 22)
        Me.txtGmailName.TabIndex = 10
        '
        'txtGmailPassword
        '
        Me.txtGmailPassword.Location = New System.Drawing.Point(163, 162)
        Me.txtGmailPassword.MaxLength = 100
        Me.txtGmailPassword.Name = "txtGmailPassword"
        Me.txtGmailPassword.Size = New System.Drawing.Size(155, 22)
        Me.txtGmailPassword.TabIndex = 8
        Me.txtGmailPassword.UseSystemPasswordChar = True
        '
        'txtGmailAddress
        '
        Me.txtGmailAddress.Location = New System.Drawing.Point(163, 131)
        Me.txtGmailAddress.MaxLength = 100
        Me.txtGmailAddress.Name = "txtGmailAddress"
        Me.txtGmailAddress.Size = New System.Drawing.Size(155, 22)
        Me.txtGmailAddress.TabIndex = 6
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(17, 195)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(76, 16)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = "Your &name:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(17, 165)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(139, 16)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "Your Gmail &password:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(17, 134)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(130, 16)
        Me.Label8.TabIndex = 5
        Me.Label8.Text = "Your Gmail &address:"
        '
        'rbFormatText
        '
        Me.rbFormatText.AutoSize = True
        Me.rbFormatText.Location = New System.Drawing.Point(232, 92)
        Me.rbFormatText.Name = "rbFormatText"
        Me.rbFormatText.Size = New System.Drawing.Size(79, 20)
        Me.rbFormatText.TabIndex = 4
        Me.rbFormatText.Text = "Plain &text"
        Me.rbFormatText.UseVisualStyleBackColor = True
        '
        'rbEmailFormatHTML
        '
        Me.rbEmailFormatHTML.AutoSize = True
        Me.rbEmailFormatHTML.Checked = True
        Me.rbEmailFormatHTML.Location = New System.Drawing.Point(147, 92)
        Me.rbEmailFormatHTML.Name = "rbEmailFormatHTML"
        Me.rbEmailFormatHTML.Size = New System.Drawing.Size(63, 20)
        Me.rbEmailFormatHTML.TabIndex = 3
        Me.rbEmailFormatHTML.TabStop = True
        Me.rbEmailFormatHTML.Text = "&HTML"
        Me.rbEmailFormatHTML.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(17, 94)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(108, 16)
        Me.Label4.TabIndex = 2
        Me.Label4.Text = "Message format:"
        '
        'txtRecipientEmail
        '
        Me.txtRecipientEmail.Location = New System.Drawing.Point(20, 51)
        Me.txtRecipientEmail.MaxLength = 100
        Me.txtRecipientEmail.Name = "txtRecipientEmail"
        Me.txtRecipientEmail.Size = New System.Drawing.Size(298, 22)
        Me.txtRecipientEmail.TabIndex = 1
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(17, 30)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(157, 16)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "&Recipient email address:"
        '
        'butEmailSetup
        '
        Me.butEmailSetup.Location = New System.Drawing.Point(17, 94)
        Me.butEmailSetup.Name = "butEmailSetup"
        Me.butEmailSetup.Size = New System.Drawing.Size(118, 31)
        Me.butEmailSetup.TabIndex = 2
        Me.butEmailSetup.Text = "Email &Setup >>"
        Me.butEmailSetup.UseVisualStyleBackColor = True
        '
        'lblEmailAddress
        '
        Me.lblEmailAddress.Location = New System.Drawing.Point(15, 39)
        Me.lblEmailAddress.Name = "lblEmailAddress"
        Me.lblEmailAddress.Size = New System.Drawing.Size(194, 51)
        Me.lblEmailAddress.TabIndex = 1
        Me.lblEmailAddress.Text = "someone@mail.example"
        '
        'lblSend
        '
        Me.lblSend.AutoSize = True
        Me.lblSend.Location = New System.Drawing.Point(15, 20)
        Me.lblSend.Name = "lblSend"
        Me.lblSend.Size = New System.Drawing.Size(135, 16)
        Me.lblSend.TabIndex = 0
        Me.lblSend.Text = "Ready to email list to:"
        '
        'butSendEmail
        '
        Me.butSendEmail.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.butSendEmail.Location = New System.Drawing.Point(227, 20)
        Me.butSendEmail.Name = "butSendEmail"
        Me.butSendEmail.Size = New System.Drawing.Size(129, 31)
        Me.butSendEmail.TabIndex = 4
        Me.butSendEmail.Text = "&Send"
        Me.butSendEmail.UseVisualStyleBackColor = True
        '
        'butCloseEmail
        '
        Me.butCloseEmail.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.butCloseEmail.Location = New System.Drawing.Point(227, 57)
        Me.butCloseEmail.Name = "butCloseEmail"
        Me.butCloseEmail.Size = New System.Drawing.Size(129, 31)
        Me.butCloseEmail.TabIndex = 5
        Me.butCloseEmail.Text = "Close"
        Me.butCloseEmail.UseVisualStyleBackColor = True
        '
        'tabClipboard
        '
        Me.tabClipboard.Controls.Add(Me.Label12)
        Me.tabClipboard.Controls.Add(Me.Label10)
        Me.tabClipboard.Controls.Add(Me.butCopyToClipboard)
        Me.tabClipboard.Controls.Add(Me.butCloseClipboard)
        Me.tabClipboard.ImageIndex = 2
        Me.tabClipboard.Location = New System.Drawing.Point(4, 25)
        Me.tabClipboard.Name = "tabClipboard"
        Me.tabClipboard.Size = New System.Drawing.Size(381, 408)
        Me.tabClipboard.TabIndex = 2
        Me.tabClipboard.Text = "Clipboard"
        Me.tabClipboard.UseVisualStyleBackColor = True
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(15, 20)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(186, 107)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Click Copy to copy your list to the Windows Clipboard. Then, you can paste it int" & _
    "o any other application, including messaging apps (example: to send the list to " & _
    "a cellphone)."
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(15, 20)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(0, 16)
        Me.Label10.TabIndex = 59
        '
        'butCopyToClipboard
        '
        Me.butCopyToClipboard.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.butCopyToClipboard.Location = New System.Drawing.Point(227, 20)
        Me.butCopyToClipboard.Name = "butCopyToClipboard"
        Me.butCopyToClipboard.Size = New System.Drawing.Size(129, 31)
        Me.butCopyToClipboard.TabIndex = 1
        Me.butCopyToClipboard.Text = "Copy"
        Me.butCopyToClipboard.UseVisualStyleBackColor = True
        '
        'butCloseClipboard
        '
        Me.butCloseClipboard.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.butCloseClipboard.Location = New System.Drawing.Point(227, 57)
        Me.butCloseClipboard.Name = "butCloseClipboard"
        Me.butCloseClipboard.Size = New System.Drawing.Size(129, 31)
        Me.butCloseClipboard.TabIndex = 2
        Me.butCloseClipboard.Text = "Close"
        Me.butCloseClipboard.UseVisualStyleBackColor = True
        '
        'tabFile
        '
        Me.tabFile.Controls.Add(Me.panelFileSetup)
        Me.tabFile.Controls.Add(Me.butFileSetup)
        Me.tabFile.Controls.Add(Me.lblSaveFolder)
        Me.tabFile.Controls.Add(Me.lblSave)
        Me.tabFile.Controls.Add(Me.butSaveFile)
        Me.tabFile.Controls.Add(Me.butCloseFile)
        Me.tabFile.ImageIndex = 3
        Me.tabFile.Location = New System.Drawing.Point(4, 25)
        Me.tabFile.Name = "tabFile"
        Me.tabFile.Size = New System.Drawing.Size(381, 408)
        Me.tabFile.TabIndex = 3
        Me.tabFile.Text = "File"
        Me.tabFile.UseVisualStyleBackColor = True
        '
        'panelFileSetup
        '
        Me.panelFileSetup.Controls.Add(Me.rbFileFormatText)
        Me.panelFileSetup.Controls.Add(Me.rbFileFormatHTML)
        Me.panelFileSetup.Controls.Add(Me.Label5)
        Me.panelFileSetup.Controls.Add(Me.butBrowse)
        Me.panelFileSetup.Controls.Add(Me.txtSaveFolder)
        Me.panelFileSetup.Controls.Add(Me.lblSaveFileFullPath)
        Me.panelFileSetup.Controls.Add(Me.lblSavingFileAsCaption)
        Me.panelFileSetup.Controls.Add(Me.Label16)
        Me.panelFileSetup.Location = New System.Drawing.Point(17, 145)
        Me.panelFileSetup.Name = "panelFileSetup"
        Me.panelFileSetup.Size = New System.Drawing.Size(339, 227)
        Me.panelFileSetup.TabIndex = 0
        Me.panelFileSetup.TabStop = False
        Me.panelFileSetup.Text = "File Setup"
        '
        'rbFileFormatText
        '
        Me.rbFileFormatText.AutoSize = True
        Me.rbFileFormatText.Location = New System.Drawing.Point(201, 93)
        Me.rbFileFormatText.Name = "rbFileFormatText"
        Me.rbFileFormatText.Size = New System.Drawing.Size(79, 20)
        Me.rbFileFormatText.TabIndex = 7
        Me.rbFileFormatText.Text = "Plain &text"
        Me.rbFileFormatText.UseVisualStyleBackColor = True
        '
        'rbFileFormatHTML
        '
        Me.rbFileFormatHTML.AutoSize = True
        Me.rbFileFormatHTML.Checked = True
        Me.rbFileFormatHTML.Location = New System.Drawing.Point(112, 93)
        Me.rbFileFormatHTML.Name = "rbFileFormatHTML"
        Me.rbFileFormatHTML.Size = New System.Drawing.Size(63, 20)
        Me.rbFileFormatHTML.TabIndex = 6
        Me.rbFileFormatHTML.TabStop = True
        Me.rbFileFormatHTML.Text = "&HTML"
        Me.rbFileFormatHTML.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(17, 95)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(73, 16)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "File format:"
        '
        'butBrowse
        '
        Me.butBrowse.Location = New System.Drawing.Point(238, 51)
        Me.butBrowse.Name = "butBrowse"
        Me.butBrowse.Size = New System.Drawing.Size(84, 27)
        Me.butBrowse.TabIndex = 2
        Me.butBrowse.Text = "&Browse..."
        Me.butBrowse.UseVisualStyleBackColor = True
        '
        'txtSaveFolder
        '
        Me.txtSaveFolder.Location = New System.Drawing.Point(20, 53)
        Me.txtSaveFolder.MaxLength = 100
        Me.txtSaveFolder.Name = "txtSaveFolder"
        Me.txtSaveFolder.Size = New System.Drawing.Size(211, 22)
        Me.txtSaveFolder.TabIndex = 1
        '
        'lblSaveFileFullPath
        '
        Me.lblSaveFileFullPath.Location = New System.Drawing.Point(17, 152)
        Me.lblSaveFileFullPath.Name = "lblSaveFileFullPath"
        Me.lblSaveFileFullPath.Size = New System.Drawing.Size(304, 72)
        Me.lblSaveFileFullPath.TabIndex = 4
        '
        'lblSavingFileAsCaption
        '
        Me.lblSavingFileAsCaption.AutoSize = True
        Me.lblSavingFileAsCaption.Location = New System.Drawing.Point(17, 132)
        Me.lblSavingFileAsCaption.Name = "lblSavingFileAsCaption"
        Me.lblSavingFileAsCaption.Size = New System.Drawing.Size(132, 16)
        Me.lblSavingFileAsCaption.TabIndex = 3
        Me.lblSavingFileAsCaption.Text = "File will be saved as:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(17, 31)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(100, 16)
        Me.Label16.TabIndex = 0
        Me.Label16.Text = "F&older location:"
        '
        'butFileSetup
        '
        Me.butFileSetup.Location = New System.Drawing.Point(17, 94)
        Me.butFileSetup.Name = "butFileSetup"
        Me.butFileSetup.Size = New System.Drawing.Size(118, 31)
        Me.butFileSetup.TabIndex = 2
        Me.butFileSetup.Text = "&File Setup >>"
        Me.butFileSetup.UseVisualStyleBackColor = True
        '
        'lblSaveFolder
        '
        Me.lblSaveFolder.Location = New System.Drawing.Point(15, 39)
        Me.lblSaveFolder.Name = "lblSaveFolder"
        Me.lblSaveFolder.Size = New System.Drawing.Size(193, 50)
        Me.lblSaveFolder.TabIndex = 1
        Me.lblSaveFolder.Text = "c:\temp\"
        '
        'lblSave
        '
        Me.lblSave.AutoSize = True
        Me.lblSave.Location = New System.Drawing.Point(15, 20)
        Me.lblSave.Name = "lblSave"
        Me.lblSave.Size = New System.Drawing.Size(132, 16)
        Me.lblSave.TabIndex = 0
        Me.lblSave.Text = "Ready to save list to:"
        '
        'butSaveFile
        '
        Me.butSaveFile.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.butSaveFile.Location = New System.Drawing.Point(227, 20)
        Me.butSaveFile.Name = "butSaveFile"
        Me.butSaveFile.Size = New System.Drawing.Size(129, 31)
        Me.butSaveFile.TabIndex = 4
        Me.butSaveFile.Text = "&Save"
        Me.butSaveFile.UseVisualStyleBackColor = True
        '
        'butCloseFile
        '
        Me.butCloseFile.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.butCloseFile.Location = New System.Drawing.Point(227, 57)
        Me.butCloseFile.Name = "butCloseFile"
        Me.butCloseFile.Size = New System.Drawing.Size(129, 31)
        Me.butCloseFile.TabIndex = 5
        Me.butCloseFile.Text = "Close"
        Me.butCloseFile.UseVisualStyleBackColor = True
        '
        'ImageListTabs
        '
        Me.ImageListTabs.ImageStream = CType(resources.GetObject("ImageListTabs.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageListTabs.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageListTabs.Images.SetKeyName(0, "PrintTab-Print.png")
        Me.ImageListTabs.Images.SetKeyName(1, "PrintTab-Email.png")
        Me.ImageListTabs.Images.SetKeyName(2, "PrintTab-Clipboard.png")
        Me.ImageListTabs.Images.SetKeyName(3, "PrintTab-File.png")
        '
        'butCloseAll
        '
        Me.butCloseAll.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.butCloseAll.Location = New System.Drawing.Point(33, 47)
        Me.butCloseAll.Name = "butCloseAll"
        Me.butCloseAll.Size = New System.Drawing.Size(75, 23)
        Me.butCloseAll.TabIndex = 1
        Me.butCloseAll.Text = "butCloseAll"
        Me.butCloseAll.UseVisualStyleBackColor = True
        '
        'FolderBrowserDialog1
        '
        Me.FolderBrowserDialog1.Description = "Select the folder where the photos are located"
        Me.FolderBrowserDialog1.SelectedPath = "c:\temp\temp"
        Me.FolderBrowserDialog1.ShowNewFolderButton = False
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'PrintForm
        '
        Me.AcceptButton = Me.butPrintPreview
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.butCloseAll
        Me.ClientSize = New System.Drawing.Size(413, 464)
        Me.Controls.Add(Me.tabOutputMethod)
        Me.Controls.Add(Me.butCloseAll)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PrintForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Print Shopping List"
        Me.panelPageSetup.ResumeLayout(False)
        Me.panelPageSetup.PerformLayout()
        Me.tabOutputMethod.ResumeLayout(False)
        Me.tabPrint.ResumeLayout(False)
        Me.tabPrint.PerformLayout()
        Me.tabEmail.ResumeLayout(False)
        Me.tabEmail.PerformLayout()
        Me.panelEmailSetup.ResumeLayout(False)
        Me.panelEmailSetup.PerformLayout()
        Me.tabClipboard.ResumeLayout(False)
        Me.tabClipboard.PerformLayout()
        Me.tabFile.ResumeLayout(False)
        Me.tabFile.PerformLayout()
        Me.panelFileSetup.ResumeLayout(False)
        Me.panelFileSetup.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents butPrintPreview As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents comboFonts As System.Windows.Forms.ComboBox
    Friend WithEvents panelPageSetup As System.Windows.Forms.GroupBox
    Friend WithEvents comboFontSize As System.Windows.Forms.ComboBox
    Friend WithEvents butPrint As System.Windows.Forms.Button
    Friend WithEvents comboInstalledPrinters As System.Windows.Forms.ComboBox
    Friend WithEvents comboColumns As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents butClosePrint As System.Windows.Forms.Button
    Friend WithEvents butPrintSetup As System.Windows.Forms.Button
    Friend WithEvents lblPrint As System.Windows.Forms.Label
    Friend WithEvents tabOutputMethod As System.Windows.Forms.TabControl
    Friend WithEvents tabPrint As System.Windows.Forms.TabPage
    Friend WithEvents tabEmail As System.Windows.Forms.TabPage
    Friend WithEvents tabClipboard As System.Windows.Forms.TabPage
    Friend WithEvents tabFile As System.Windows.Forms.TabPage
    Friend WithEvents ImageListTabs As System.Windows.Forms.ImageList
    Friend WithEvents butCloseEmail As System.Windows.Forms.Button
    Friend WithEvents butCloseClipboard As System.Windows.Forms.Button
    Friend WithEvents butCloseFile As System.Windows.Forms.Button
    Friend WithEvents butSendEmail As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents butCopyToClipboard As System.Windows.Forms.Button
    Friend WithEvents butSaveFile As System.Windows.Forms.Button
    Friend WithEvents panelEmailSetup As System.Windows.Forms.GroupBox
    Friend WithEvents butEmailSetup As System.Windows.Forms.Button
    Friend WithEvents lblEmailAddress As System.Windows.Forms.Label
    Friend WithEvents lblSend As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblSaveFolder As System.Windows.Forms.Label
    Friend WithEvents lblSave As System.Windows.Forms.Label
    Friend WithEvents panelFileSetup As System.Windows.Forms.GroupBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents butFileSetup As System.Windows.Forms.Button
    Friend WithEvents lblSavingFileAsCaption As System.Windows.Forms.Label
    Friend WithEvents butCloseAll As System.Windows.Forms.Button
    Friend WithEvents txtRecipientEmail As System.Windows.Forms.TextBox
    Friend WithEvents txtSaveFolder As System.Windows.Forms.TextBox
    Friend WithEvents butBrowse As System.Windows.Forms.Button
    Friend WithEvents lblPrinter As System.Windows.Forms.Label
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents rbFormatText As System.Windows.Forms.RadioButton
    Friend WithEvents rbEmailFormatHTML As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents rbFileFormatText As System.Windows.Forms.RadioButton
    Friend WithEvents rbFileFormatHTML As System.Windows.Forms.RadioButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblSaveFileFullPath As System.Windows.Forms.Label
    Friend WithEvents txtGmailName As System.Windows.Forms.TextBox
    Friend WithEvents txtGmailPassword As System.Windows.Forms.TextBox
    Friend WithEvents txtGmailAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents PrintDialog1 As System.Windows.Forms.PrintDialog
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents butPrinterSettings As System.Windows.Forms.Button
    Friend WithEvents comboOrientation As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents comboMargins As System.Windows.Forms.ComboBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
End Class
