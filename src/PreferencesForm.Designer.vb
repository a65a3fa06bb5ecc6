<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PreferencesForm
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
        Me.butOK = New System.Windows.Forms.Button
        Me.butCancel = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.chkShowHoverHelp = New System.Windows.Forms.CheckBox
        Me.chkShowCategories = New System.Windows.Forms.CheckBox
        Me.lstColumnWidth = New System.Windows.Forms.ComboBox
        Me.lstTextSize = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.lstAddExtraItems = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.chkReverseOrder = New System.Windows.Forms.CheckBox
        Me.chkPrintSeparatorLines = New System.Windows.Forms.CheckBox
        Me.lstDefaultDelivery = New System.Windows.Forms.ComboBox
        Me.lblDefaultDelivery = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtUnits = New System.Windows.Forms.TextBox
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.rbWarningOff = New System.Windows.Forms.RadioButton
        Me.rbWarningOn = New System.Windows.Forms.RadioButton
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'butOK
        '
        Me.butOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.butOK.Enabled = False
        Me.butOK.Location = New System.Drawing.Point(520, 21)
        Me.butOK.Name = "butOK"
        Me.butOK.Size = New System.Drawing.Size(83, 23)
        Me.butOK.TabIndex = 4
        Me.butOK.Text = "OK"
        Me.butOK.UseVisualStyleBackColor = True
        '
        'butCancel
        '
        Me.butCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.butCancel.Location = New System.Drawing.Point(520, 51)
        Me.butCancel.Name = "butCancel"
        Me.butCancel.Size = New System.Drawing.Size(83, 23)
        Me.butCancel.TabIndex = 5
        Me.butCancel.Text = "Cancel"
        Me.butCancel.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.chkShowHoverHelp)
        Me.GroupBox1.Controls.Add(Me.chkShowCategories)
        Me.GroupBox1.Controls.Add(Me.lstColumnWidth)
        Me.GroupBox1.Controls.Add(Me.lstTextSize)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(13, 14)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(298, 159)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Main Window Display"
        '
        'chkShowHoverHelp
        '
        Me.chkShowHoverHelp.AutoSize = True
        Me.chkShowHoverHelp.Location = New System.Drawing.Point(22, 128)
        Me.chkShowHoverHelp.Name = "chkShowHoverHelp"
        Me.chkShowHoverHelp.Size = New System.Drawing.Size(125, 17)
        Me.chkShowHoverHelp.TabIndex = 5
        Me.chkShowHoverHelp.Text = "Show &hover help tips"
        Me.chkShowHoverHelp.UseVisualStyleBackColor = True
        '
        'chkShowCategories
        '
        Me.chkShowCategories.AutoSize = True
        Me.chkShowCategories.Location = New System.Drawing.Point(22, 97)
        Me.chkShowCategories.Name = "chkShowCategories"
        Me.chkShowCategories.Size = New System.Drawing.Size(105, 17)
        Me.chkShowCategories.TabIndex = 4
        Me.chkShowCategories.Text = "&Show categories"
        Me.chkShowCategories.UseVisualStyleBackColor = True
        '
        'lstColumnWidth
        '
        Me.lstColumnWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstColumnWidth.FormattingEnabled = True
        Me.lstColumnWidth.Location = New System.Drawing.Point(166, 61)
        Me.lstColumnWidth.Name = "lstColumnWidth"
        Me.lstColumnWidth.Size = New System.Drawing.Size(107, 21)
        Me.lstColumnWidth.TabIndex = 3
        '
        'lstTextSize
        '
        Me.lstTextSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstTextSize.FormattingEnabled = True
        Me.lstTextSize.Location = New System.Drawing.Point(166, 28)
        Me.lstTextSize.Name = "lstTextSize"
        Me.lstTextSize.Size = New System.Drawing.Size(107, 21)
        Me.lstTextSize.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(18, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(113, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "&Main list column width:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(83, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "&Text size in lists:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lstAddExtraItems)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.chkReverseOrder)
        Me.GroupBox2.Controls.Add(Me.chkPrintSeparatorLines)
        Me.GroupBox2.Controls.Add(Me.lstDefaultDelivery)
        Me.GroupBox2.Controls.Add(Me.lblDefaultDelivery)
        Me.GroupBox2.Location = New System.Drawing.Point(13, 184)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(298, 160)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Completed Shopping Lists"
        '
        'lstAddExtraItems
        '
        Me.lstAddExtraItems.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstAddExtraItems.FormattingEnabled = True
        Me.lstAddExtraItems.Location = New System.Drawing.Point(152, 27)
        Me.lstAddExtraItems.Name = "lstAddExtraItems"
        Me.lstAddExtraItems.Size = New System.Drawing.Size(121, 21)
        Me.lstAddExtraItems.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(18, 31)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(82, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "&Add extra items:"
        '
        'chkReverseOrder
        '
        Me.chkReverseOrder.AutoSize = True
        Me.chkReverseOrder.Location = New System.Drawing.Point(22, 128)
        Me.chkReverseOrder.Name = "chkReverseOrder"
        Me.chkReverseOrder.Size = New System.Drawing.Size(117, 17)
        Me.chkReverseOrder.TabIndex = 5
        Me.chkReverseOrder.Text = "&Reverse aisle order"
        Me.chkReverseOrder.UseVisualStyleBackColor = True
        '
        'chkPrintSeparatorLines
        '
        Me.chkPrintSeparatorLines.AutoSize = True
        Me.chkPrintSeparatorLines.Checked = True
        Me.chkPrintSeparatorLines.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkPrintSeparatorLines.Location = New System.Drawing.Point(22, 97)
        Me.chkPrintSeparatorLines.Name = "chkPrintSeparatorLines"
        Me.chkPrintSeparatorLines.Size = New System.Drawing.Size(156, 17)
        Me.chkPrintSeparatorLines.TabIndex = 4
        Me.chkPrintSeparatorLines.Text = "&Include aisle separator lines"
        Me.chkPrintSeparatorLines.UseVisualStyleBackColor = True
        '
        'lstDefaultDelivery
        '
        Me.lstDefaultDelivery.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.lstDefaultDelivery.FormattingEnabled = True
        Me.lstDefaultDelivery.Location = New System.Drawing.Point(152, 60)
        Me.lstDefaultDelivery.Name = "lstDefaultDelivery"
        Me.lstDefaultDelivery.Size = New System.Drawing.Size(121, 21)
        Me.lstDefaultDelivery.TabIndex = 3
        '
        'lblDefaultDelivery
        '
        Me.lblDefaultDelivery.AutoSize = True
        Me.lblDefaultDelivery.Location = New System.Drawing.Point(18, 64)
        Me.lblDefaultDelivery.Name = "lblDefaultDelivery"
        Me.lblDefaultDelivery.Size = New System.Drawing.Size(121, 13)
        Me.lblDefaultDelivery.TabIndex = 2
        Me.lblDefaultDelivery.Text = "&Default delivery method:"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label4)
        Me.GroupBox3.Controls.Add(Me.txtUnits)
        Me.GroupBox3.Location = New System.Drawing.Point(328, 93)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(162, 251)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Quick Comment Units"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(18, 27)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(121, 53)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "&Customize up to 10 Quick-Comment units (one per line):"
        '
        'txtUnits
        '
        Me.txtUnits.AcceptsReturn = True
        Me.txtUnits.Location = New System.Drawing.Point(29, 89)
        Me.txtUnits.MaxLength = 200
        Me.txtUnits.Multiline = True
        Me.txtUnits.Name = "txtUnits"
        Me.txtUnits.Size = New System.Drawing.Size(103, 136)
        Me.txtUnits.TabIndex = 3
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.rbWarningOff)
        Me.GroupBox4.Controls.Add(Me.rbWarningOn)
        Me.GroupBox4.Location = New System.Drawing.Point(328, 14)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(162, 60)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Warning Messages"
        '
        'rbWarningOff
        '
        Me.rbWarningOff.AutoSize = True
        Me.rbWarningOff.Location = New System.Drawing.Point(79, 29)
        Me.rbWarningOff.Name = "rbWarningOff"
        Me.rbWarningOff.Size = New System.Drawing.Size(39, 17)
        Me.rbWarningOff.TabIndex = 1
        Me.rbWarningOff.TabStop = True
        Me.rbWarningOff.Text = "O&ff"
        Me.rbWarningOff.UseVisualStyleBackColor = True
        '
        'rbWarningOn
        '
        Me.rbWarningOn.AutoSize = True
        Me.rbWarningOn.Location = New System.Drawing.Point(22, 29)
        Me.rbWarningOn.Name = "rbWarningOn"
        Me.rbWarningOn.Size = New System.Drawing.Size(39, 17)
        Me.rbWarningOn.TabIndex = 0
        Me.rbWarningOn.TabStop = True
        Me.rbWarningOn.Text = "&On"
        Me.rbWarningOn.UseVisualStyleBackColor = True
        '
        'PreferencesForm
        '
        Me.AcceptButton = Me.butOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.butCancel
        Me.ClientSize = New System.Drawing.Size(626, 356)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.butOK)
        Me.Controls.Add(Me.butCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PreferencesForm"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Preferences"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents butOK As System.Windows.Forms.Button
    Friend WithEvents butCancel As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lstColumnWidth As System.Windows.Forms.ComboBox
    Friend WithEvents lstTextSize As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lstDefaultDelivery As System.Windows.Forms.ComboBox
    Friend WithEvents lblDefaultDelivery As System.Windows.Forms.Label
    Friend WithEvents chkReverseOrder As System.Windows.Forms.CheckBox
    Friend WithEvents chkPrintSeparatorLines As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowCategories As System.Windows.Forms.CheckBox
    Friend WithEvents lstAddExtraItems As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtUnits As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents rbWarningOff As System.Windows.Forms.RadioButton
    Friend WithEvents rbWarningOn As System.Windows.Forms.RadioButton
    Friend WithEvents chkShowHoverHelp As System.Windows.Forms.CheckBox
End Class
