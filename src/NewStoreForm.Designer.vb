<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NewStoreForm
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
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtStoreZip = New System.Windows.Forms.TextBox()
        Me.txtStoreState = New System.Windows.Forms.TextBox()
        Me.txtStoreCity = New System.Windows.Forms.TextBox()
        Me.lblZip = New System.Windows.Forms.Label()
        Me.txtStoreName = New System.Windows.Forms.TextBox()
        Me.lblState = New System.Windows.Forms.Label()
        Me.lblCity = New System.Windows.Forms.Label()
        Me.lblName = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbDuplicate = New System.Windows.Forms.RadioButton()
        Me.panelDupeOptions = New System.Windows.Forms.Panel()
        Me.rbDontIncludeAisles = New System.Windows.Forms.RadioButton()
        Me.rbIncludeAisles = New System.Windows.Forms.RadioButton()
        Me.rbEmptyStore = New System.Windows.Forms.RadioButton()
        Me.rbDefaultItems = New System.Windows.Forms.RadioButton()
        Me.GroupBox3.SuspendLayout
        Me.GroupBox1.SuspendLayout
        Me.panelDupeOptions.SuspendLayout
        Me.SuspendLayout
        '
        'butOK
        '
        Me.butOK.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.butOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.butOK.Location = New System.Drawing.Point(370, 21)
        Me.butOK.Name = "butOK"
        Me.butOK.Size = New System.Drawing.Size(83, 23)
        Me.butOK.TabIndex = 2
        Me.butOK.Text = "OK"
        Me.butOK.UseVisualStyleBackColor = true
        '
        'butCancel
        '
        Me.butCancel.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right
        Me.butCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.butCancel.Location = New System.Drawing.Point(370, 51)
        Me.butCancel.Name = "butCancel"
        Me.butCancel.Size = New System.Drawing.Size(83, 23)
        Me.butCancel.TabIndex = 3
        Me.butCancel.Text = "Cancel"
        Me.butCancel.UseVisualStyleBackColor = true
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.txtStoreZip)
        Me.GroupBox3.Controls.Add(Me.txtStoreState)
        Me.GroupBox3.Controls.Add(Me.txtStoreCity)
        Me.GroupBox3.Controls.Add(Me.lblZip)
        Me.GroupBox3.Controls.Add(Me.txtStoreName)
        Me.GroupBox3.Controls.Add(Me.lblState)
        Me.GroupBox3.Controls.Add(Me.lblCity)
        Me.GroupBox3.Controls.Add(Me.lblName)
        Me.GroupBox3.Location = New System.Drawing.Point(21, 18)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(323, 154)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = false
        Me.GroupBox3.Text = "New Store Details"
        '
        'txtStoreZip
        '
        Me.txtStoreZip.Location = New System.Drawing.Point(64, 116)
        Me.txtStoreZip.MaxLength = 50
        Me.txtStoreZip.Name = "txtStoreZip"
        Me.txtStoreZip.Size = New System.Drawing.Size(180, 20)
        Me.txtStoreZip.TabIndex = 7
        '
        'txtStoreState
        '
        Me.txtStoreState.Location = New System.Drawing.Point(64, 86)
        Me.txtStoreState.MaxLength = 50
        Me.txtStoreState.Name = "txtStoreState"
        Me.txtStoreState.Size = New System.Drawing.Size(180, 20)
        Me.txtStoreState.TabIndex = 5
        '
        'txtStoreCity
        '
        Me.txtStoreCity.Location = New System.Drawing.Point(64, 57)
        Me.txtStoreCity.MaxLength = 100
        Me.txtStoreCity.Name = "txtStoreCity"
        Me.txtStoreCity.Size = New System.Drawing.Size(179, 20)
        Me.txtStoreCity.TabIndex = 3
        '
        'lblZip
        '
        Me.lblZip.AutoSize = true
        Me.lblZip.Location = New System.Drawing.Point(19, 120)
        Me.lblZip.Name = "lblZip"
        Me.lblZip.Size = New System.Drawing.Size(25, 13)
        Me.lblZip.TabIndex = 6
        Me.lblZip.Text = "&Zip:"
        '
        'txtStoreName
        '
        Me.txtStoreName.Location = New System.Drawing.Point(64, 28)
        Me.txtStoreName.MaxLength = 100
        Me.txtStoreName.Name = "txtStoreName"
        Me.txtStoreName.Size = New System.Drawing.Size(180, 20)
        Me.txtStoreName.TabIndex = 1
        '
        'lblState
        '
        Me.lblState.AutoSize = true
        Me.lblState.Location = New System.Drawing.Point(19, 89)
        Me.lblState.Name = "lblState"
        Me.lblState.Size = New System.Drawing.Size(35, 13)
        Me.lblState.TabIndex = 4
        Me.lblState.Text = "&State:"
        '
        'lblCity
        '
        Me.lblCity.AutoSize = true
        Me.lblCity.Location = New System.Drawing.Point(19, 60)
        Me.lblCity.Name = "lblCity"
        Me.lblCity.Size = New System.Drawing.Size(27, 13)
        Me.lblCity.TabIndex = 2
        Me.lblCity.Text = "&City:"
        '
        'lblName
        '
        Me.lblName.AutoSize = true
        Me.lblName.Location = New System.Drawing.Point(19, 31)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(38, 13)
        Me.lblName.TabIndex = 0
        Me.lblName.Text = "&Name:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbDuplicate)
        Me.GroupBox1.Controls.Add(Me.panelDupeOptions)
        Me.GroupBox1.Controls.Add(Me.rbEmptyStore)
        Me.GroupBox1.Controls.Add(Me.rbDefaultItems)
        Me.GroupBox1.Location = New System.Drawing.Point(21, 190)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(323, 156)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = false
        Me.GroupBox1.Text = "How do you want to create your new store?"
        '
        'rbDuplicate
        '
        Me.rbDuplicate.AutoSize = true
        Me.rbDuplicate.Checked = true
        Me.rbDuplicate.Location = New System.Drawing.Point(22, 24)
        Me.rbDuplicate.Name = "rbDuplicate"
        Me.rbDuplicate.Size = New System.Drawing.Size(262, 17)
        Me.rbDuplicate.TabIndex = 0
        Me.rbDuplicate.TabStop = true
        Me.rbDuplicate.Text = "Create &a new store by duplicating the current store"
        Me.rbDuplicate.UseVisualStyleBackColor = true
        '
        'panelDupeOptions
        '
        Me.panelDupeOptions.Controls.Add(Me.rbDontIncludeAisles)
        Me.panelDupeOptions.Controls.Add(Me.rbIncludeAisles)
        Me.panelDupeOptions.Location = New System.Drawing.Point(47, 39)
        Me.panelDupeOptions.Name = "panelDupeOptions"
        Me.panelDupeOptions.Size = New System.Drawing.Size(157, 57)
        Me.panelDupeOptions.TabIndex = 1
        '
        'rbDontIncludeAisles
        '
        Me.rbDontIncludeAisles.AutoSize = true
        Me.rbDontIncludeAisles.Location = New System.Drawing.Point(8, 28)
        Me.rbDontIncludeAisles.Name = "rbDontIncludeAisles"
        Me.rbDontIncludeAisles.Size = New System.Drawing.Size(110, 17)
        Me.rbDontIncludeAisles.TabIndex = 1
        Me.rbDontIncludeAisles.Text = "&Only include items"
        Me.rbDontIncludeAisles.UseVisualStyleBackColor = true
        '
        'rbIncludeAisles
        '
        Me.rbIncludeAisles.AutoSize = true
        Me.rbIncludeAisles.Checked = true
        Me.rbIncludeAisles.Location = New System.Drawing.Point(8, 7)
        Me.rbIncludeAisles.Name = "rbIncludeAisles"
        Me.rbIncludeAisles.Size = New System.Drawing.Size(140, 17)
        Me.rbIncludeAisles.TabIndex = 0
        Me.rbIncludeAisles.TabStop = true
        Me.rbIncludeAisles.Text = "&Include items and aisles "
        Me.rbIncludeAisles.UseVisualStyleBackColor = true
        '
        'rbEmptyStore
        '
        Me.rbEmptyStore.AutoSize = true
        Me.rbEmptyStore.Location = New System.Drawing.Point(22, 123)
        Me.rbEmptyStore.Name = "rbEmptyStore"
        Me.rbEmptyStore.Size = New System.Drawing.Size(242, 17)
        Me.rbEmptyStore.TabIndex = 3
        Me.rbEmptyStore.Text = "Create a new &empty store, containing no items"
        Me.rbEmptyStore.UseVisualStyleBackColor = true
        '
        'rbDefaultItems
        '
        Me.rbDefaultItems.AutoSize = true
        Me.rbDefaultItems.Location = New System.Drawing.Point(22, 99)
        Me.rbDefaultItems.Name = "rbDefaultItems"
        Me.rbDefaultItems.Size = New System.Drawing.Size(204, 17)
        Me.rbDefaultItems.TabIndex = 2
        Me.rbDefaultItems.Text = "Create a new store using &default items"
        Me.rbDefaultItems.UseVisualStyleBackColor = true
        '
        'NewStoreForm
        '
        Me.AcceptButton = Me.butOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.butCancel
        Me.ClientSize = New System.Drawing.Size(476, 366)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.butOK)
        Me.Controls.Add(Me.butCancel)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = true
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.Name = "NewStoreForm"
        Me.ShowInTaskbar = false
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Create a New Store"
        Me.GroupBox3.ResumeLayout(false)
        Me.GroupBox3.PerformLayout
        Me.GroupBox1.ResumeLayout(false)
        Me.GroupBox1.PerformLayout
        Me.panelDupeOptions.ResumeLayout(false)
        Me.panelDupeOptions.PerformLayout
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents butOK As System.Windows.Forms.Button
    Friend WithEvents butCancel As System.Windows.Forms.Button
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtStoreZip As System.Windows.Forms.TextBox
    Friend WithEvents txtStoreState As System.Windows.Forms.TextBox
    Friend WithEvents txtStoreCity As System.Windows.Forms.TextBox
    Friend WithEvents lblZip As System.Windows.Forms.Label
    Friend WithEvents txtStoreName As System.Windows.Forms.TextBox
    Friend WithEvents lblState As System.Windows.Forms.Label
    Friend WithEvents lblCity As System.Windows.Forms.Label
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbDuplicate As System.Windows.Forms.RadioButton
    Friend WithEvents panelDupeOptions As System.Windows.Forms.Panel
    Friend WithEvents rbDontIncludeAisles As System.Windows.Forms.RadioButton
    Friend WithEvents rbIncludeAisles As System.Windows.Forms.RadioButton
    Friend WithEvents rbEmptyStore As System.Windows.Forms.RadioButton
    Friend WithEvents rbDefaultItems As System.Windows.Forms.RadioButton
End Class
