<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class RegisterForm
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
        Me.butValidate = New System.Windows.Forms.Button()
        Me.butCancel = New System.Windows.Forms.Button()
        Me.lblTopText = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtInstallationCode = New System.Windows.Forms.TextBox()
        Me.txtRegCode = New System.Windows.Forms.TextBox()
        Me.LinkLabelPurchase = New System.Windows.Forms.LinkLabel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.butCopyToClipboard = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'butValidate
        '
        Me.butValidate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butValidate.Enabled = False
        Me.butValidate.Location = New System.Drawing.Point(375, 21)
        Me.butValidate.Name = "butValidate"
        Me.butValidate.Size = New System.Drawing.Size(83, 23)
        Me.butValidate.TabIndex = 9
        Me.butValidate.Text = "&Validate"
        Me.butValidate.UseVisualStyleBackColor = True
        '
        'butCancel
        '
        Me.butCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.butCancel.Location = New System.Drawing.Point(375, 51)
        Me.butCancel.Name = "butCancel"
        Me.butCancel.Size = New System.Drawing.Size(83, 23)
        Me.butCancel.TabIndex = 10
        Me.butCancel.Text = "Cancel"
        Me.butCancel.UseVisualStyleBackColor = True
        '
        'lblTopText
        '
        Me.lblTopText.Location = New System.Drawing.Point(23, 18)
        Me.lblTopText.Name = "lblTopText"
        Me.lblTopText.Size = New System.Drawing.Size(313, 36)
        Me.lblTopText.TabIndex = 0
        Me.lblTopText.Text = "Copy && paste the 20-character Registration Code you received after purchasing SL" & _
            "M here and click Validate." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(23, 105)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(101, 19)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "&Registration Code:"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(23, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(101, 19)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "&Installation Code:"
        '
        'txtInstallationCode
        '
        Me.txtInstallationCode.Location = New System.Drawing.Point(130, 69)
        Me.txtInstallationCode.Name = "txtInstallationCode"
        Me.txtInstallationCode.ReadOnly = True
        Me.txtInstallationCode.Size = New System.Drawing.Size(149, 20)
        Me.txtInstallationCode.TabIndex = 2
        '
        'txtRegCode
        '
        Me.txtRegCode.Location = New System.Drawing.Point(130, 102)
        Me.txtRegCode.MaxLength = 20
        Me.txtRegCode.Name = "txtRegCode"
        Me.txtRegCode.Size = New System.Drawing.Size(206, 20)
        Me.txtRegCode.TabIndex = 5
        '
        'LinkLabelPurchase
        '
        Me.LinkLabelPurchase.AutoSize = True
        Me.LinkLabelPurchase.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabelPurchase.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkLabelPurchase.Location = New System.Drawing.Point(159, 149)
        Me.LinkLabelPurchase.Name = "LinkLabelPurchase"
        Me.LinkLabelPurchase.Size = New System.Drawing.Size(164, 13)
        Me.LinkLabelPurchase.TabIndex = 7
        Me.LinkLabelPurchase.TabStop = True
        Me.LinkLabelPurchase.Text = "Click here to purchase SLM now."
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(23, 149)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(175, 19)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Need a Registration Code?"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(23, 176)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(329, 19)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Have a question? Email us at support@vendor.example"
        '
        'butCopyToClipboard
        '
        Me.butCopyToClipboard.Location = New System.Drawing.Point(285, 67)
        Me.butCopyToClipboard.Name = "butCopyToClipboard"
        Me.butCopyToClipboard.Size = New System.Drawing.Size(51, 24)
        Me.butCopyToClipboard.TabIndex = 3
        Me.butCopyToClipboard.Text = "&Copy"
        Me.butCopyToClipboard.UseVisualStyleBackColor = True
        '
        'RegisterForm
        '
        Me.AcceptButton = Me.butValidate
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.butCancel
        Me.CausesValidation = False
        Me.ClientSize = New System.Drawing.Size(481, 210)
        Me.Controls.Add(Me.butCopyToClipboard)
        Me.Controls.Add(Me.LinkLabelPurchase)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtRegCode)
        Me.Controls.Add(Me.txtInstallationCode)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblTopText)
        Me.Controls.Add(Me.butValidate)
        Me.Controls.Add(Me.butCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "RegisterForm"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Enter Registration Code"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents butValidate As System.Windows.Forms.Button
    Friend WithEvents butCancel As System.Windows.Forms.Button
    Friend WithEvents lblTopText As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtInstallationCode As System.Windows.Forms.TextBox
    Friend WithEvents txtRegCode As System.Windows.Forms.TextBox
    Friend WithEvents LinkLabelPurchase As System.Windows.Forms.LinkLabel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents butCopyToClipboard As System.Windows.Forms.Button
End Class
