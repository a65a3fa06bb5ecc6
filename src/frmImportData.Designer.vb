<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportData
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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.cmdLoadCSVItems = New System.Windows.Forms.Button()
        Me.lblItemsOK = New System.Windows.Forms.Label()
        Me.txtItemsFile = New System.Windows.Forms.TextBox()
        Me.lblImport = New System.Windows.Forms.Label()
        Me.butBrowseItems = New System.Windows.Forms.Button()
        Me.datagridItems = New System.Windows.Forms.DataGridView()
        Me.LinkLabelHelp = New System.Windows.Forms.LinkLabel()
        CType(Me.datagridItems, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(323, 36)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "You can add items to the current store by selecting a comma-delimited CSV file th" & _
            "at contains item information." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(482, 48)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(83, 23)
        Me.cmdCancel.TabIndex = 8
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'cmdOK
        '
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOK.Enabled = False
        Me.cmdOK.Location = New System.Drawing.Point(482, 18)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(83, 23)
        Me.cmdOK.TabIndex = 7
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'cmdLoadCSVItems
        '
        Me.cmdLoadCSVItems.Location = New System.Drawing.Point(15, 150)
        Me.cmdLoadCSVItems.Name = "cmdLoadCSVItems"
        Me.cmdLoadCSVItems.Size = New System.Drawing.Size(112, 23)
        Me.cmdLoadCSVItems.TabIndex = 4
        Me.cmdLoadCSVItems.Text = "&Import Items"
        Me.cmdLoadCSVItems.UseVisualStyleBackColor = True
        '
        'lblItemsOK
        '
        Me.lblItemsOK.AutoSize = True
        Me.lblItemsOK.Location = New System.Drawing.Point(12, 188)
        Me.lblItemsOK.Name = "lblItemsOK"
        Me.lblItemsOK.Size = New System.Drawing.Size(349, 13)
        Me.lblItemsOK.TabIndex = 5
        Me.lblItemsOK.Text = "The &following items will be added to the current store when you click OK:"
        Me.lblItemsOK.Visible = False
        '
        'txtItemsFile
        '
        Me.txtItemsFile.Location = New System.Drawing.Point(15, 115)
        Me.txtItemsFile.MaxLength = 250
        Me.txtItemsFile.Name = "txtItemsFile"
        Me.txtItemsFile.Size = New System.Drawing.Size(289, 20)
        Me.txtItemsFile.TabIndex = 2
        '
        'lblImport
        '
        Me.lblImport.AutoSize = True
        Me.lblImport.Location = New System.Drawing.Point(12, 99)
        Me.lblImport.Name = "lblImport"
        Me.lblImport.Size = New System.Drawing.Size(75, 13)
        Me.lblImport.TabIndex = 1
        Me.lblImport.Text = "Items CSV &file:"
        '
        'butBrowseItems
        '
        Me.butBrowseItems.Location = New System.Drawing.Point(310, 114)
        Me.butBrowseItems.Name = "butBrowseItems"
        Me.butBrowseItems.Size = New System.Drawing.Size(78, 23)
        Me.butBrowseItems.TabIndex = 3
        Me.butBrowseItems.Text = "&Browse..."
        Me.butBrowseItems.UseVisualStyleBackColor = True
        '
        'datagridItems
        '
        Me.datagridItems.AllowUserToAddRows = False
        Me.datagridItems.AllowUserToDeleteRows = False
        Me.datagridItems.AllowUserToOrderColumns = True
        Me.datagridItems.AllowUserToResizeRows = False
        Me.datagridItems.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.datagridItems.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.datagridItems.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.datagridItems.DefaultCellStyle = DataGridViewCellStyle1
        Me.datagridItems.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically
        Me.datagridItems.Location = New System.Drawing.Point(15, 215)
        Me.datagridItems.MultiSelect = False
        Me.datagridItems.Name = "datagridItems"
        Me.datagridItems.RowHeadersVisible = False
        Me.datagridItems.Size = New System.Drawing.Size(550, 239)
        Me.datagridItems.TabIndex = 6
        Me.datagridItems.Visible = False
        '
        'LinkLabelHelp
        '
        Me.LinkLabelHelp.AutoSize = True
        Me.LinkLabelHelp.Location = New System.Drawing.Point(12, 50)
        Me.LinkLabelHelp.Name = "LinkLabelHelp"
        Me.LinkLabelHelp.Size = New System.Drawing.Size(104, 13)
        Me.LinkLabelHelp.TabIndex = 9
        Me.LinkLabelHelp.TabStop = True
        Me.LinkLabelHelp.Text = "Click for instructions."
        '
        'frmImportData
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(590, 470)
        Me.Controls.Add(Me.LinkLabelHelp)
        Me.Controls.Add(Me.cmdLoadCSVItems)
        Me.Controls.Add(Me.lblItemsOK)
        Me.Controls.Add(Me.txtItemsFile)
        Me.Controls.Add(Me.lblImport)
        Me.Controls.Add(Me.butBrowseItems)
        Me.Controls.Add(Me.datagridItems)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmImportData"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Import Store Data"
        CType(Me.datagridItems, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents cmdLoadCSVItems As System.Windows.Forms.Button
    Friend WithEvents lblItemsOK As System.Windows.Forms.Label
    Friend WithEvents txtItemsFile As System.Windows.Forms.TextBox
    Friend WithEvents lblImport As System.Windows.Forms.Label
    Friend WithEvents butBrowseItems As System.Windows.Forms.Button
    Friend WithEvents datagridItems As System.Windows.Forms.DataGridView
    Friend WithEvents LinkLabelHelp As System.Windows.Forms.LinkLabel
End Class
