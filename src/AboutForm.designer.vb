<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AboutForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AboutForm))
        Me.butOK = New System.Windows.Forms.Button()
        Me.picIcon = New System.Windows.Forms.PictureBox()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.LabelCopyright = New System.Windows.Forms.Label()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.LinkLabelEmail = New System.Windows.Forms.LinkLabel()
        Me.lblDataFileCaption = New System.Windows.Forms.Label()
        Me.TimerAbout = New System.Windows.Forms.Timer(Me.components)
        Me.LinkLabelDatafileLocation = New System.Windows.Forms.LinkLabel()
        Me.lblRegStatus = New System.Windows.Forms.Label()
        Me.butPurchaseSLM = New System.Windows.Forms.Button()
        Me.butContinueTrial = New System.Windows.Forms.Button()
        Me.lblCheckingRegStatus = New System.Windows.Forms.Label()
        Me.butEnterRegCode = New System.Windows.Forms.Button()
        Me.lblClickAnywhere = New System.Windows.Forms.Label()
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'butOK
        '
        Me.butOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.butOK.Location = New System.Drawing.Point(452, 21)
        Me.butOK.Name = "butOK"
        Me.butOK.Size = New System.Drawing.Size(83, 23)
        Me.butOK.TabIndex = 1
        Me.butOK.Text = "OK"
        Me.butOK.UseVisualStyleBackColor = True
        Me.butOK.Visible = False
        '
        'picIcon
        '
        Me.picIcon.Image = CType(resources.GetObject("picIcon.Image"), System.Drawing.Image)
        Me.picIcon.Location = New System.Drawing.Point(294, 46)
        Me.picIcon.Name = "picIcon"
        Me.picIcon.Size = New System.Drawing.Size(241, 260)
        Me.picIcon.TabIndex = 9
        Me.picIcon.TabStop = False
        '
        'lblTitle
        '
        Me.lblTitle.AutoSize = True
        Me.lblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(13, 18)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(304, 24)
        Me.lblTitle.TabIndex = 0
        Me.lblTitle.Text = "Shopping List Manager Version 5.0"
        '
        'LabelCopyright
        '
        Me.LabelCopyright.AutoSize = True
        Me.LabelCopyright.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCopyright.Location = New System.Drawing.Point(14, 305)
        Me.LabelCopyright.Name = "LabelCopyright"
        Me.LabelCopyright.Size = New System.Drawing.Size(202, 16)
        Me.LabelCopyright.TabIndex = 11
        Me.LabelCopyright.Text = "Copyright © 1994-2019, Lorlador®"
        '
        'picLogo
        '
        Me.picLogo.Image = CType(resources.GetObject("picLogo.Image"), System.Drawing.Image)
        Me.picLogo.Location = New System.Drawing.Point(16, 232)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(196, 64)
        Me.picLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picLogo.TabIndex = 12
        Me.picLogo.TabStop = False
        '
        'LinkLabelEmail
        '
        Me.LinkLabelEmail.AutoSize = True
        Me.LinkLabelEmail.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabelEmail.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkLabelEmail.Location = New System.Drawing.Point(15, 115)
        Me.LinkLabelEmail.Name = "LinkLabelEmail"
        Me.LinkLabelEmail.Size = New System.Drawing.Size(99, 18)
        Me.LinkLabelEmail.TabIndex = 15
        Me.LinkLabelEmail.TabStop = True
        Me.LinkLabelEmail.Text = "support@vendor-site.example"
        Me.LinkLabelEmail.Visible = False
        '
        'lblDataFileCaption
        '
        Me.lblDataFileCaption.AutoSize = True
        Me.lblDataFileCaption.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDataFileCaption.Location = New System.Drawing.Point(15, 145)
        Me.lblDataFileCaption.Name = "lblDataFileCaption"
        Me.lblDataFileCaption.Size = New System.Drawing.Size(68, 13)
        Me.lblDataFileCaption.TabIndex = 17
        Me.lblDataFileCaption.Text = "App Datafile:"
        Me.lblDataFileCaption.Visible = False
        '
        'TimerAbout
        '
        Me.TimerAbout.Interval = 3500
        '
        'LinkLabelDatafileLocation
        '
        Me.LinkLabelDatafileLocation.LinkBehavior = System.Windows.Forms.LinkBehavior.HoverUnderline
        Me.LinkLabelDatafileLocation.LinkColor = System.Drawing.Color.Black
        Me.LinkLabelDatafileLocation.Location = New System.Drawing.Point(15, 162)
        Me.LinkLabelDatafileLocation.Name = "LinkLabelDatafileLocation"
        Me.LinkLabelDatafileLocation.Size = New System.Drawing.Size(271, 58)
        Me.LinkLabelDatafileLocation.TabIndex = 19
        Me.LinkLabelDatafileLocation.TabStop = True
        Me.LinkLabelDatafileLocation.Text = "c:\"
        Me.LinkLabelDatafileLocation.Visible = False
        '
        'lblRegStatus
        '
        Me.lblRegStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRegStatus.ForeColor = System.Drawing.Color.Red
        Me.lblRegStatus.Location = New System.Drawing.Point(15, 68)
        Me.lblRegStatus.Name = "lblRegStatus"
        Me.lblRegStatus.Size = New System.Drawing.Size(256, 23)
        Me.lblRegStatus.TabIndex = 20
        Me.lblRegStatus.Text = "Running as Trial Version"
        Me.lblRegStatus.Visible = False
        '
        'butPurchaseSLM
        '
        Me.butPurchaseSLM.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butPurchaseSLM.Location = New System.Drawing.Point(18, 115)
        Me.butPurchaseSLM.Name = "butPurchaseSLM"
        Me.butPurchaseSLM.Size = New System.Drawing.Size(143, 23)
        Me.butPurchaseSLM.TabIndex = 2
        Me.butPurchaseSLM.Text = "Purchase SLM"
        Me.butPurchaseSLM.UseVisualStyleBackColor = True
        Me.butPurchaseSLM.Visible = False
        '
        'butContinueTrial
        '
        Me.butContinueTrial.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butContinueTrial.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.butContinueTrial.Location = New System.Drawing.Point(18, 185)
        Me.butContinueTrial.Name = "butContinueTrial"
        Me.butContinueTrial.Size = New System.Drawing.Size(143, 23)
        Me.butContinueTrial.TabIndex = 4
        Me.butContinueTrial.Text = "Continue Trial"
        Me.butContinueTrial.UseVisualStyleBackColor = True
        Me.butContinueTrial.Visible = False
        '
        'lblCheckingRegStatus
        '
        Me.lblCheckingRegStatus.AutoSize = True
        Me.lblCheckingRegStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCheckingRegStatus.Location = New System.Drawing.Point(15, 96)
        Me.lblCheckingRegStatus.Name = "lblCheckingRegStatus"
        Me.lblCheckingRegStatus.Size = New System.Drawing.Size(146, 13)
        Me.lblCheckingRegStatus.TabIndex = 23
        Me.lblCheckingRegStatus.Text = "Checking registration status..."
        '
        'butEnterRegCode
        '
        Me.butEnterRegCode.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butEnterRegCode.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.butEnterRegCode.Location = New System.Drawing.Point(18, 150)
        Me.butEnterRegCode.Name = "butEnterRegCode"
        Me.butEnterRegCode.Size = New System.Drawing.Size(143, 23)
        Me.butEnterRegCode.TabIndex = 3
        Me.butEnterRegCode.Text = "Enter Registration Code"
        Me.butEnterRegCode.UseVisualStyleBackColor = True
        Me.butEnterRegCode.Visible = False
        '
        'lblClickAnywhere
        '
        Me.lblClickAnywhere.AutoSize = True
        Me.lblClickAnywhere.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClickAnywhere.Location = New System.Drawing.Point(15, 138)
        Me.lblClickAnywhere.Name = "lblClickAnywhere"
        Me.lblClickAnywhere.Size = New System.Drawing.Size(144, 13)
        Me.lblClickAnywhere.TabIndex = 24
        Me.lblClickAnywhere.Text = "Click anywhere to continue..."
        Me.lblClickAnywhere.Visible = False
        '
        'AboutForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(558, 338)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblClickAnywhere)
        Me.Controls.Add(Me.butEnterRegCode)
        Me.Controls.Add(Me.lblCheckingRegStatus)
        Me.Controls.Add(Me.butContinueTrial)
        Me.Controls.Add(Me.butPurchaseSLM)
        Me.Controls.Add(Me.lblRegStatus)
        Me.Controls.Add(Me.LinkLabelDatafileLocation)
        Me.Controls.Add(Me.lblDataFileCaption)
        Me.Controls.Add(Me.LinkLabelEmail)
        Me.Controls.Add(Me.picLogo)
        Me.Controls.Add(Me.LabelCopyright)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.picIcon)
        Me.Controls.Add(Me.butOK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AboutForm"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        CType(Me.picIcon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents butOK As System.Windows.Forms.Button
    Friend WithEvents picIcon As System.Windows.Forms.PictureBox
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents LabelCopyright As System.Windows.Forms.Label
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents LinkLabelEmail As System.Windows.Forms.LinkLabel
    Friend WithEvents lblDataFileCaption As System.Windows.Forms.Label
    Friend WithEvents TimerAbout As System.Windows.Forms.Timer
    Friend WithEvents LinkLabelDatafileLocation As System.Windows.Forms.LinkLabel
    Friend WithEvents lblRegStatus As System.Windows.Forms.Label
    Friend WithEvents butPurchaseSLM As System.Windows.Forms.Button
    Friend WithEvents butContinueTrial As System.Windows.Forms.Button
    Friend WithEvents lblCheckingRegStatus As System.Windows.Forms.Label
    Friend WithEvents butEnterRegCode As System.Windows.Forms.Button
    Friend WithEvents lblClickAnywhere As System.Windows.Forms.Label

End Class
