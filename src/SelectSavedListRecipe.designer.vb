<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SelectSavedListRecipe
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
        Me.lstSavedLists = New System.Windows.Forms.ListBox()
        Me.cmdOK = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.lblTopText = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.groupDetails = New System.Windows.Forms.GroupBox()
        Me.lblName = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblItems = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lblCreated = New System.Windows.Forms.Label()
        Me.lblLastUsed = New System.Windows.Forms.Label()
        Me.lblStoreName = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.groupShow = New System.Windows.Forms.GroupBox()
        Me.rbCurrentStoreOnly = New System.Windows.Forms.RadioButton()
        Me.rbAllStores = New System.Windows.Forms.RadioButton()
        Me.pictRecipe = New System.Windows.Forms.PictureBox()
        Me.pictList = New System.Windows.Forms.PictureBox()
        Me.groupDetails.SuspendLayout()
        Me.groupShow.SuspendLayout()
        CType(Me.pictRecipe, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lstSavedLists
        '
        Me.lstSavedLists.FormattingEnabled = True
        Me.lstSavedLists.Location = New System.Drawing.Point(16, 68)
        Me.lstSavedLists.Name = "lstSavedLists"
        Me.lstSavedLists.Size = New System.Drawing.Size(220, 160)
        Me.lstSavedLists.TabIndex = 0
        '
        'cmdOK
        '
        Me.cmdOK.Enabled = False
        Me.cmdOK.Location = New System.Drawing.Point(318, 18)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(83, 23)
        Me.cmdOK.TabIndex = 1
        Me.cmdOK.Text = "OK"
        Me.cmdOK.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(318, 48)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(83, 23)
        Me.cmdCancel.TabIndex = 2
        Me.cmdCancel.Text = "Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        '
        'lblTopText
        '
        Me.lblTopText.Location = New System.Drawing.Point(46, 22)
        Me.lblTopText.Name = "lblTopText"
        Me.lblTopText.Size = New System.Drawing.Size(190, 33)
        Me.lblTopText.TabIndex = 3
        Me.lblTopText.Text = "Select a saved list to add into your current shopping list."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(252, 177)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(0, 13)
        Me.Label2.TabIndex = 5
        '
        'groupDetails
        '
        Me.groupDetails.Controls.Add(Me.lblName)
        Me.groupDetails.Controls.Add(Me.Label6)
        Me.groupDetails.Controls.Add(Me.lblItems)
        Me.groupDetails.Controls.Add(Me.Label10)
        Me.groupDetails.Controls.Add(Me.lblCreated)
        Me.groupDetails.Controls.Add(Me.lblLastUsed)
        Me.groupDetails.Controls.Add(Me.lblStoreName)
        Me.groupDetails.Controls.Add(Me.Label5)
        Me.groupDetails.Controls.Add(Me.Label4)
        Me.groupDetails.Controls.Add(Me.Label3)
        Me.groupDetails.Location = New System.Drawing.Point(16, 245)
        Me.groupDetails.Name = "groupDetails"
        Me.groupDetails.Size = New System.Drawing.Size(385, 157)
        Me.groupDetails.TabIndex = 6
        Me.groupDetails.TabStop = False
        Me.groupDetails.Text = "List Details"
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(118, 28)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(51, 13)
        Me.lblName.TabIndex = 7
        Me.lblName.Text = "ListName"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(20, 28)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(38, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Name:"
        '
        'lblItems
        '
        Me.lblItems.AutoSize = True
        Me.lblItems.Location = New System.Drawing.Point(118, 52)
        Me.lblItems.Name = "lblItems"
        Me.lblItems.Size = New System.Drawing.Size(13, 13)
        Me.lblItems.TabIndex = 5
        Me.lblItems.Text = "5"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(20, 52)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(86, 13)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "Number of items:"
        '
        'lblCreated
        '
        Me.lblCreated.AutoSize = True
        Me.lblCreated.Location = New System.Drawing.Point(118, 124)
        Me.lblCreated.Name = "lblCreated"
        Me.lblCreated.Size = New System.Drawing.Size(12, 13)
        Me.lblCreated.TabIndex = 1
        Me.lblCreated.Text = "\"
        '
        'lblLastUsed
        '
        Me.lblLastUsed.AutoSize = True
        Me.lblLastUsed.Location = New System.Drawing.Point(118, 100)
        Me.lblLastUsed.Name = "lblLastUsed"
        Me.lblLastUsed.Size = New System.Drawing.Size(30, 13)
        Me.lblLastUsed.TabIndex = 2
        Me.lblLastUsed.Text = "Date"
        '
        'lblStoreName
        '
        Me.lblStoreName.AutoSize = True
        Me.lblStoreName.Location = New System.Drawing.Point(118, 76)
        Me.lblStoreName.Name = "lblStoreName"
        Me.lblStoreName.Size = New System.Drawing.Size(60, 13)
        Me.lblStoreName.TabIndex = 3
        Me.lblStoreName.Text = "StoreName"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(20, 124)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(47, 13)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Created:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(20, 100)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 13)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Last used:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(20, 76)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 13)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Saved from store:"
        '
        'groupShow
        '
        Me.groupShow.Controls.Add(Me.rbCurrentStoreOnly)
        Me.groupShow.Controls.Add(Me.rbAllStores)
        Me.groupShow.Location = New System.Drawing.Point(258, 157)
        Me.groupShow.Name = "groupShow"
        Me.groupShow.Size = New System.Drawing.Size(143, 72)
        Me.groupShow.TabIndex = 7
        Me.groupShow.TabStop = False
        Me.groupShow.Text = "Show lists saved with:"
        '
        'rbCurrentStoreOnly
        '
        Me.rbCurrentStoreOnly.AutoSize = True
        Me.rbCurrentStoreOnly.Location = New System.Drawing.Point(20, 44)
        Me.rbCurrentStoreOnly.Name = "rbCurrentStoreOnly"
        Me.rbCurrentStoreOnly.Size = New System.Drawing.Size(107, 17)
        Me.rbCurrentStoreOnly.TabIndex = 5
        Me.rbCurrentStoreOnly.Text = "Current store only"
        Me.rbCurrentStoreOnly.UseVisualStyleBackColor = True
        '
        'rbAllStores
        '
        Me.rbAllStores.AutoSize = True
        Me.rbAllStores.Checked = True
        Me.rbAllStores.Location = New System.Drawing.Point(20, 22)
        Me.rbAllStores.Name = "rbAllStores"
        Me.rbAllStores.Size = New System.Drawing.Size(67, 17)
        Me.rbAllStores.TabIndex = 6
        Me.rbAllStores.TabStop = True
        Me.rbAllStores.Text = "All stores"
        Me.rbAllStores.UseVisualStyleBackColor = True
        '
        'pictRecipe
        '
        Me.pictRecipe.Image = My.Resources.Resources.Recipe
        Me.pictRecipe.Location = New System.Drawing.Point(16, 25)
        Me.pictRecipe.Name = "pictRecipe"
        Me.pictRecipe.Size = New System.Drawing.Size(22, 19)
        Me.pictRecipe.TabIndex = 10
        Me.pictRecipe.TabStop = False
        Me.pictRecipe.Visible = False
        '
        'pictList
        '
        Me.pictList.Image = My.Resources.Resources.List
        Me.pictList.Location = New System.Drawing.Point(16, 25)
        Me.pictList.Name = "pictList"
        Me.pictList.Size = New System.Drawing.Size(22, 19)
        Me.pictList.TabIndex = 11
        Me.pictList.TabStop = False
        Me.pictList.Visible = False
        '
        'SelectSavedListRecipe
        '
        Me.AcceptButton = Me.cmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(420, 422)
        Me.Controls.Add(Me.pictList)
        Me.Controls.Add(Me.pictRecipe)
        Me.Controls.Add(Me.groupShow)
        Me.Controls.Add(Me.groupDetails)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblTopText)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdOK)
        Me.Controls.Add(Me.lstSavedLists)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SelectSavedListRecipe"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Select Saved List"
        Me.groupDetails.ResumeLayout(False)
        Me.groupDetails.PerformLayout()
        Me.groupShow.ResumeLayout(False)
        Me.groupShow.PerformLayout()
        CType(Me.pictRecipe, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lstSavedLists As System.Windows.Forms.ListBox
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents lblTopText As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents groupDetails As System.Windows.Forms.GroupBox
    Friend WithEvents lblCreated As System.Windows.Forms.Label
    Friend WithEvents lblLastUsed As System.Windows.Forms.Label
    Friend WithEvents lblStoreName As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblItems As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents groupShow As System.Windows.Forms.GroupBox
    Friend WithEvents rbCurrentStoreOnly As System.Windows.Forms.RadioButton
    Friend WithEvents rbAllStores As System.Windows.Forms.RadioButton
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents pictRecipe As System.Windows.Forms.PictureBox
    Friend WithEvents pictList As System.Windows.Forms.PictureBox
End Class
