<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SaveListForm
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
        Me.butOK = New System.Windows.Forms.Button()
        Me.butCancel = New System.Windows.Forms.Button()
        Me.txtIntro = New System.Windows.Forms.Label()
        Me.txtListName = New System.Windows.Forms.TextBox()
        Me.lblImport = New System.Windows.Forms.Label()
        Me.chkWithComments = New System.Windows.Forms.CheckBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'butOK
        '
        Me.butOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butOK.Enabled = False
        Me.butOK.Location = New System.Drawing.Point(375, 21)
        Me.butOK.Name = "butOK"
        Me.butOK.Size = New System.Drawing.Size(83, 23)
        Me.butOK.TabIndex = 3
        Me.butOK.Text = "OK"
        Me.butOK.UseVisualStyleBackColor = True
        '
        'butCancel
        '
        Me.butCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.butCancel.Location = New System.Drawing.Point(375, 51)
        Me.butCancel.Name = "butCancel"
        Me.butCancel.Size = New System.Drawing.Size(83, 23)
        Me.butCancel.TabIndex = 4
        Me.butCancel.Text = "Cancel"
        Me.butCancel.UseVisualStyleBackColor = True
        '
        'txtIntro
        '
        Me.txtIntro.Location = New System.Drawing.Point(46, 22)
        Me.txtIntro.Name = "txtIntro"
        Me.txtIntro.Size = New System.Drawing.Size(286, 33)
        Me.txtIntro.TabIndex = 5
        Me.txtIntro.Text = "The single item in the current shopping list will be saved as a list that you can " & _
            "use at a later time."
        '
        'txtListName
        '
        Me.txtListName.Location = New System.Drawing.Point(83, 69)
        Me.txtListName.MaxLength = 100
        Me.txtListName.Name = "txtListName"
        Me.txtListName.Size = New System.Drawing.Size(198, 20)
        Me.txtListName.TabIndex = 1
        '
        'lblImport
        '
        Me.lblImport.AutoSize = True
        Me.lblImport.Location = New System.Drawing.Point(12, 72)
        Me.lblImport.Name = "lblImport"
        Me.lblImport.Size = New System.Drawing.Size(55, 13)
        Me.lblImport.TabIndex = 0
        Me.lblImport.Text = "List &name:"
        '
        'chkWithComments
        '
        Me.chkWithComments.AutoSize = True
        Me.chkWithComments.Location = New System.Drawing.Point(83, 105)
        Me.chkWithComments.Name = "chkWithComments"
        Me.chkWithComments.Size = New System.Drawing.Size(209, 17)
        Me.chkWithComments.TabIndex = 2
        Me.chkWithComments.Text = "&Save comments along with item names"
        Me.chkWithComments.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.List
        Me.PictureBox1.Location = New System.Drawing.Point(16, 25)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(22, 19)
        Me.PictureBox1.TabIndex = 6
        Me.PictureBox1.TabStop = False
        '
        'SaveListForm
        '
        Me.AcceptButton = Me.butOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.butCancel
        Me.ClientSize = New System.Drawing.Size(481, 148)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.chkWithComments)
        Me.Controls.Add(Me.txtListName)
        Me.Controls.Add(Me.lblImport)
        Me.Controls.Add(Me.txtIntro)
        Me.Controls.Add(Me.butOK)
        Me.Controls.Add(Me.butCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SaveListForm"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Save Shopping List"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents butOK As System.Windows.Forms.Button
    Friend WithEvents butCancel As System.Windows.Forms.Button
    Friend WithEvents txtIntro As System.Windows.Forms.Label
    Friend WithEvents txtListName As System.Windows.Forms.TextBox
    Friend WithEvents lblImport As System.Windows.Forms.Label
    Friend WithEvents chkWithComments As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
End Class
