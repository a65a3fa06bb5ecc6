<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SelectItemsForm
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
        Me.lstvItemsList = New System.Windows.Forms.ListView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.butOK = New System.Windows.Forms.Button()
        Me.butCancel = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblSelectedCount = New System.Windows.Forms.Label()
        Me.butSelectAll = New System.Windows.Forms.Button()
        Me.butSelectNone = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lstvItemsList
        '
        Me.lstvItemsList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstvItemsList.CheckBoxes = True
        Me.lstvItemsList.HideSelection = False
        Me.lstvItemsList.LabelWrap = False
        Me.lstvItemsList.Location = New System.Drawing.Point(11, 59)
        Me.lstvItemsList.Name = "lstvItemsList"
        Me.lstvItemsList.Size = New System.Drawing.Size(492, 232)
        Me.lstvItemsList.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lstvItemsList.TabIndex = 2
        Me.lstvItemsList.UseCompatibleStateImageBehavior = False
        Me.lstvItemsList.View = System.Windows.Forms.View.Details
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(311, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "&Select existing items from other stores to add to the current store."
        '
        'butOK
        '
        Me.butOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.butOK.Enabled = False
        Me.butOK.Location = New System.Drawing.Point(523, 13)
        Me.butOK.Name = "butOK"
        Me.butOK.Size = New System.Drawing.Size(83, 23)
        Me.butOK.TabIndex = 5
        Me.butOK.Text = "OK"
        Me.butOK.UseVisualStyleBackColor = True
        '
        'butCancel
        '
        Me.butCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.butCancel.Location = New System.Drawing.Point(523, 43)
        Me.butCancel.Name = "butCancel"
        Me.butCancel.Size = New System.Drawing.Size(83, 23)
        Me.butCancel.TabIndex = 6
        Me.butCancel.Text = "Cancel"
        Me.butCancel.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 307)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(78, 13)
        Me.Label2.TabIndex = 60
        Me.Label2.Text = "Items selected:"
        '
        'lblSelectedCount
        '
        Me.lblSelectedCount.AutoSize = True
        Me.lblSelectedCount.Location = New System.Drawing.Point(88, 307)
        Me.lblSelectedCount.Name = "lblSelectedCount"
        Me.lblSelectedCount.Size = New System.Drawing.Size(13, 13)
        Me.lblSelectedCount.TabIndex = 61
        Me.lblSelectedCount.Text = "0"
        '
        'butSelectAll
        '
        Me.butSelectAll.Location = New System.Drawing.Point(332, 302)
        Me.butSelectAll.Name = "butSelectAll"
        Me.butSelectAll.Size = New System.Drawing.Size(78, 20)
        Me.butSelectAll.TabIndex = 3
        Me.butSelectAll.Text = "Select &All"
        Me.butSelectAll.UseVisualStyleBackColor = True
        '
        'butSelectNone
        '
        Me.butSelectNone.Location = New System.Drawing.Point(425, 302)
        Me.butSelectNone.Name = "butSelectNone"
        Me.butSelectNone.Size = New System.Drawing.Size(78, 20)
        Me.butSelectNone.TabIndex = 4
        Me.butSelectNone.Text = "Select &None"
        Me.butSelectNone.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(11, 34)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(318, 13)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "All items will be added to the current store with aisle of ?Unknown."
        '
        'SelectItemsForm
        '
        Me.AcceptButton = Me.butOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.butCancel
        Me.ClientSize = New System.Drawing.Size(623, 335)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.butSelectNone)
        Me.Controls.Add(Me.butSelectAll)
        Me.Controls.Add(Me.lblSelectedCount)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.butOK)
        Me.Controls.Add(Me.butCancel)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lstvItemsList)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.HelpButton = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "SelectItemsForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Select Items to Add"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lstvItemsList As System.Windows.Forms.ListView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents butOK As System.Windows.Forms.Button
    Friend WithEvents butCancel As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblSelectedCount As System.Windows.Forms.Label
    Friend WithEvents butSelectAll As System.Windows.Forms.Button
    Friend WithEvents butSelectNone As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
