Partial Class EditStoreForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EditStoreForm))
        Me.butCancel = New System.Windows.Forms.Button
        Me.butOK = New System.Windows.Forms.Button
        Me.TabControlEditStore = New System.Windows.Forms.TabControl
        Me.tabItems = New System.Windows.Forms.TabPage
        Me.butAddExistingItems = New System.Windows.Forms.Button
        Me.GroupBoxItemDetails = New System.Windows.Forms.GroupBox
        Me.butItemClear = New System.Windows.Forms.Button
        Me.butItemAdd = New System.Windows.Forms.Button
        Me.butItemUpdate = New System.Windows.Forms.Button
        Me.comboCategory = New System.Windows.Forms.ComboBox
        Me.comboAisle = New System.Windows.Forms.ComboBox
        Me.txtItem = New System.Windows.Forms.TextBox
        Me.lblCategory = New System.Windows.Forms.Label
        Me.lblAisle = New System.Windows.Forms.Label
        Me.lblItem = New System.Windows.Forms.Label
        Me.GroupBoxMasterList = New System.Windows.Forms.GroupBox
        Me.lstMasterList = New System.Windows.Forms.ListView
        Me.butItemRemove = New System.Windows.Forms.Button
        Me.tabAisles = New System.Windows.Forms.TabPage
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.comboAfter = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.butAisleClear = New System.Windows.Forms.Button
        Me.butAisleAdd = New System.Windows.Forms.Button
        Me.butAisleUpdate = New System.Windows.Forms.Button
        Me.comboBefore = New System.Windows.Forms.ComboBox
        Me.txtAisle = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.lstAisles = New System.Windows.Forms.ListView
        Me.butAisleDown = New System.Windows.Forms.Button
        Me.butAisleRemove = New System.Windows.Forms.Button
        Me.butAisleUp = New System.Windows.Forms.Button
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.butSetLastNumberedAisle = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtLastNumberedAisle = New System.Windows.Forms.TextBox
        Me.tabCategories = New System.Windows.Forms.TabPage
        Me.GroupBoxCategoriesThisStore = New System.Windows.Forms.GroupBox
        Me.chklistCategories = New System.Windows.Forms.CheckedListBox
        Me.GroupBoxCategoryDetails = New System.Windows.Forms.GroupBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.butCategoryRemoveImage = New System.Windows.Forms.Button
        Me.butCategorySelectImage = New System.Windows.Forms.Button
        Me.butCategoryAppearance = New System.Windows.Forms.Button
        Me.butCategoryClear = New System.Windows.Forms.Button
        Me.butCategoryAdd = New System.Windows.Forms.Button
        Me.butCategoryUpdate = New System.Windows.Forms.Button
        Me.txtCategoryName = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.GroupBoxCategories = New System.Windows.Forms.GroupBox
        Me.lstCategories = New System.Windows.Forms.ListView
        Me.butCategoryMoveDown = New System.Windows.Forms.Button
        Me.butCategoryRemove = New System.Windows.Forms.Button
        Me.butCategoryMoveUp = New System.Windows.Forms.Button
        Me.tabStore = New System.Windows.Forms.TabPage
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.comboSavedList = New System.Windows.Forms.ComboBox
        Me.txtStorePrintNote = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label19 = New System.Windows.Forms.Label
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.txtStoreCategories = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.lblLastModified = New System.Windows.Forms.Label
        Me.lblLabelItems = New System.Windows.Forms.Label
        Me.lblItems = New System.Windows.Forms.Label
        Me.lblLabelModified = New System.Windows.Forms.Label
        Me.lblAisles = New System.Windows.Forms.Label
        Me.lblLabelAisles = New System.Windows.Forms.Label
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.txtStoreZip = New System.Windows.Forms.TextBox
        Me.txtStoreState = New System.Windows.Forms.TextBox
        Me.txtStoreCity = New System.Windows.Forms.TextBox
        Me.lblZip = New System.Windows.Forms.Label
        Me.txtStoreName = New System.Windows.Forms.TextBox
        Me.lblState = New System.Windows.Forms.Label
        Me.lblCity = New System.Windows.Forms.Label
        Me.lblName = New System.Windows.Forms.Label
        Me.timerHelp = New System.Windows.Forms.Timer(Me.components)
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.statuslabelItems = New System.Windows.Forms.ToolStripStatusLabel
        Me.statuslabelAisles = New System.Windows.Forms.ToolStripStatusLabel
        Me.statuslabelListCategories = New System.Windows.Forms.ToolStripStatusLabel
        Me.statuslabelHelp = New System.Windows.Forms.ToolStripStatusLabel
        Me.butSave = New System.Windows.Forms.Button
        Me.TabControlEditStore.SuspendLayout()
        Me.tabItems.SuspendLayout()
        Me.GroupBoxItemDetails.SuspendLayout()
        Me.GroupBoxMasterList.SuspendLayout()
        Me.tabAisles.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.tabCategories.SuspendLayout()
        Me.GroupBoxCategoriesThisStore.SuspendLayout()
        Me.GroupBoxCategoryDetails.SuspendLayout()
        Me.GroupBoxCategories.SuspendLayout()
        Me.tabStore.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'butCancel
        '
        Me.butCancel.CausesValidation = False
        Me.butCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.butCancel.Location = New System.Drawing.Point(769, 94)
        Me.butCancel.Name = "butCancel"
        Me.butCancel.Size = New System.Drawing.Size(83, 23)
        Me.butCancel.TabIndex = 2
        Me.butCancel.Text = Global.SLM5.My.Resources.Language.BUTTON_CANCEL
        Me.butCancel.UseVisualStyleBackColor = True
        '
        'butOK
        '
        Me.butOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butOK.Location = New System.Drawing.Point(769, 34)
        Me.butOK.Name = "butOK"
        Me.butOK.Size = New System.Drawing.Size(83, 23)
        Me.butOK.TabIndex = 0
        Me.butOK.Text = "OK"
        Me.butOK.UseVisualStyleBackColor = True
        '
        'TabControlEditStore
        '
        Me.TabControlEditStore.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.TabControlEditStore.Controls.Add(Me.tabItems)
        Me.TabControlEditStore.Controls.Add(Me.tabAisles)
        Me.TabControlEditStore.Controls.Add(Me.tabCategories)
        Me.TabControlEditStore.Controls.Add(Me.tabStore)
        Me.TabControlEditStore.HotTrack = True
        Me.TabControlEditStore.Location = New System.Drawing.Point(12, 12)
        Me.TabControlEditStore.Name = "TabControlEditStore"
        Me.TabControlEditStore.SelectedIndex = 0
        Me.TabControlEditStore.Size = New System.Drawing.Size(736, 461)
        Me.TabControlEditStore.TabIndex = 0
        '
        'tabItems
        '
        Me.tabItems.BackColor = System.Drawing.SystemColors.Control
        Me.tabItems.Controls.Add(Me.butAddExistingItems)
        Me.tabItems.Controls.Add(Me.GroupBoxItemDetails)
        Me.tabItems.Controls.Add(Me.GroupBoxMasterList)
        Me.tabItems.Location = New System.Drawing.Point(4, 22)
        Me.tabItems.Name = "tabItems"
        Me.tabItems.Padding = New System.Windows.Forms.Padding(3)
        Me.tabItems.Size = New System.Drawing.Size(728, 435)
        Me.tabItems.TabIndex = 0
        Me.tabItems.Text = Global.SLM5.My.Resources.Language.TAB_ITEMS
        '
        'butAddExistingItems
        '
        Me.butAddExistingItems.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butAddExistingItems.Location = New System.Drawing.Point(490, 392)
        Me.butAddExistingItems.Name = "butAddExistingItems"
        Me.butAddExistingItems.Size = New System.Drawing.Size(221, 27)
        Me.butAddExistingItems.TabIndex = 2
        Me.butAddExistingItems.Text = "Add Existing Items from &Other Stores"
        Me.butAddExistingItems.UseVisualStyleBackColor = True
        '
        'GroupBoxItemDetails
        '
        Me.GroupBoxItemDetails.Controls.Add(Me.butItemClear)
        Me.GroupBoxItemDetails.Controls.Add(Me.butItemAdd)
        Me.GroupBoxItemDetails.Controls.Add(Me.butItemUpdate)
        Me.GroupBoxItemDetails.Controls.Add(Me.comboCategory)
        Me.GroupBoxItemDetails.Controls.Add(Me.comboAisle)
        Me.GroupBoxItemDetails.Controls.Add(Me.txtItem)
        Me.GroupBoxItemDetails.Controls.Add(Me.lblCategory)
        Me.GroupBoxItemDetails.Controls.Add(Me.lblAisle)
        Me.GroupBoxItemDetails.Controls.Add(Me.lblItem)
        Me.GroupBoxItemDetails.Location = New System.Drawing.Point(450, 13)
        Me.GroupBoxItemDetails.Name = "GroupBoxItemDetails"
        Me.GroupBoxItemDetails.Size = New System.Drawing.Size(261, 167)
        Me.GroupBoxItemDetails.TabIndex = 1
        Me.GroupBoxItemDetails.TabStop = False
        Me.GroupBoxItemDetails.Text = "Item Details"
        '
        'butItemClear
        '
        Me.butItemClear.Location = New System.Drawing.Point(23, 121)
        Me.butItemClear.Name = "butItemClear"
        Me.butItemClear.Size = New System.Drawing.Size(66, 27)
        Me.butItemClear.TabIndex = 11
        Me.butItemClear.Text = "Cl&ear"
        Me.butItemClear.UseVisualStyleBackColor = True
        '
        'butItemAdd
        '
        Me.butItemAdd.Location = New System.Drawing.Point(100, 121)
        Me.butItemAdd.Name = "butItemAdd"
        Me.butItemAdd.Size = New System.Drawing.Size(66, 27)
        Me.butItemAdd.TabIndex = 12
        Me.butItemAdd.Text = "A&dd"
        Me.butItemAdd.UseVisualStyleBackColor = True
        '
        'butItemUpdate
        '
        Me.butItemUpdate.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.butItemUpdate.Location = New System.Drawing.Point(177, 121)
        Me.butItemUpdate.Name = "butItemUpdate"
        Me.butItemUpdate.Size = New System.Drawing.Size(66, 27)
        Me.butItemUpdate.TabIndex = 13
        Me.butItemUpdate.Text = "&Update"
        Me.butItemUpdate.UseVisualStyleBackColor = True
        '
        'comboCategory
        '
        Me.comboCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboCategory.FormattingEnabled = True
        Me.comboCategory.Location = New System.Drawing.Point(74, 83)
        Me.comboCategory.Name = "comboCategory"
        Me.comboCategory.Size = New System.Drawing.Size(169, 21)
        Me.comboCategory.TabIndex = 10
        '
        'comboAisle
        '
        Me.comboAisle.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboAisle.FormattingEnabled = True
        Me.comboAisle.Location = New System.Drawing.Point(74, 54)
        Me.comboAisle.Name = "comboAisle"
        Me.comboAisle.Size = New System.Drawing.Size(169, 21)
        Me.comboAisle.TabIndex = 8
        '
        'txtItem
        '
        Me.txtItem.Location = New System.Drawing.Point(74, 25)
        Me.txtItem.MaxLength = 75
        Me.txtItem.Name = "txtItem"
        Me.txtItem.Size = New System.Drawing.Size(170, 20)
        Me.txtItem.TabIndex = 6
        '
        'lblCategory
        '
        Me.lblCategory.AutoSize = True
        Me.lblCategory.Location = New System.Drawing.Point(19, 86)
        Me.lblCategory.Name = "lblCategory"
        Me.lblCategory.Size = New System.Drawing.Size(52, 13)
        Me.lblCategory.TabIndex = 9
        Me.lblCategory.Text = "&Category:"
        '
        'lblAisle
        '
        Me.lblAisle.AutoSize = True
        Me.lblAisle.Location = New System.Drawing.Point(19, 57)
        Me.lblAisle.Name = "lblAisle"
        Me.lblAisle.Size = New System.Drawing.Size(32, 13)
        Me.lblAisle.TabIndex = 7
        Me.lblAisle.Text = "&Aisle:"
        '
        'lblItem
        '
        Me.lblItem.AutoSize = True
        Me.lblItem.Location = New System.Drawing.Point(19, 28)
        Me.lblItem.Name = "lblItem"
        Me.lblItem.Size = New System.Drawing.Size(30, 13)
        Me.lblItem.TabIndex = 5
        Me.lblItem.Text = "&Item:"
        '
        'GroupBoxMasterList
        '
        Me.GroupBoxMasterList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxMasterList.Controls.Add(Me.lstMasterList)
        Me.GroupBoxMasterList.Controls.Add(Me.butItemRemove)
        Me.GroupBoxMasterList.Location = New System.Drawing.Point(13, 13)
        Me.GroupBoxMasterList.Name = "GroupBoxMasterList"
        Me.GroupBoxMasterList.Size = New System.Drawing.Size(420, 406)
        Me.GroupBoxMasterList.TabIndex = 0
        Me.GroupBoxMasterList.TabStop = False
        Me.GroupBoxMasterList.Text = "All Store Ite&ms"
        '
        'lstMasterList
        '
        Me.lstMasterList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstMasterList.CausesValidation = False
        Me.lstMasterList.FullRowSelect = True
        Me.lstMasterList.HideSelection = False
        Me.lstMasterList.Location = New System.Drawing.Point(16, 25)
        Me.lstMasterList.MultiSelect = False
        Me.lstMasterList.Name = "lstMasterList"
        Me.lstMasterList.ShowGroups = False
        Me.lstMasterList.Size = New System.Drawing.Size(390, 336)
        Me.lstMasterList.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.lstMasterList.TabIndex = 2
        Me.lstMasterList.UseCompatibleStateImageBehavior = False
        Me.lstMasterList.View = System.Windows.Forms.View.Details
        '
        'butItemRemove
        '
        Me.butItemRemove.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butItemRemove.Enabled = False
        Me.butItemRemove.Location = New System.Drawing.Point(16, 369)
        Me.butItemRemove.Name = "butItemRemove"
        Me.butItemRemove.Size = New System.Drawing.Size(101, 27)
        Me.butItemRemove.TabIndex = 3
        Me.butItemRemove.Text = "&Remove Item"
        Me.butItemRemove.UseVisualStyleBackColor = True
        '
        'tabAisles
        '
        Me.tabAisles.BackColor = System.Drawing.SystemColors.Control
        Me.tabAisles.Controls.Add(Me.GroupBox6)
        Me.tabAisles.Controls.Add(Me.GroupBox5)
        Me.tabAisles.Controls.Add(Me.GroupBox4)
        Me.tabAisles.Location = New System.Drawing.Point(4, 22)
        Me.tabAisles.Name = "tabAisles"
        Me.tabAisles.Padding = New System.Windows.Forms.Padding(3)
        Me.tabAisles.Size = New System.Drawing.Size(728, 435)
        Me.tabAisles.TabIndex = 1
        Me.tabAisles.Text = Global.SLM5.My.Resources.Language.TAB_AISLES
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label11)
        Me.GroupBox6.Controls.Add(Me.comboAfter)
        Me.GroupBox6.Controls.Add(Me.Label5)
        Me.GroupBox6.Controls.Add(Me.butAisleClear)
        Me.GroupBox6.Controls.Add(Me.butAisleAdd)
        Me.GroupBox6.Controls.Add(Me.butAisleUpdate)
        Me.GroupBox6.Controls.Add(Me.comboBefore)
        Me.GroupBox6.Controls.Add(Me.txtAisle)
        Me.GroupBox6.Controls.Add(Me.Label4)
        Me.GroupBox6.Controls.Add(Me.Label6)
        Me.GroupBox6.Location = New System.Drawing.Point(319, 13)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(292, 205)
        Me.GroupBox6.TabIndex = 1
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Aisle Details"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(19, 60)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(88, 13)
        Me.Label11.TabIndex = 2
        Me.Label11.Text = "Location in store:"
        '
        'comboAfter
        '
        Me.comboAfter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboAfter.FormattingEnabled = True
        Me.comboAfter.Location = New System.Drawing.Point(73, 85)
        Me.comboAfter.Name = "comboAfter"
        Me.comboAfter.Size = New System.Drawing.Size(189, 21)
        Me.comboAfter.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(19, 88)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(49, 13)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "&Between"
        '
        'butAisleClear
        '
        Me.butAisleClear.Location = New System.Drawing.Point(42, 159)
        Me.butAisleClear.Name = "butAisleClear"
        Me.butAisleClear.Size = New System.Drawing.Size(66, 27)
        Me.butAisleClear.TabIndex = 7
        Me.butAisleClear.Text = "Cl&ear"
        Me.butAisleClear.UseVisualStyleBackColor = True
        '
        'butAisleAdd
        '
        Me.butAisleAdd.Location = New System.Drawing.Point(119, 159)
        Me.butAisleAdd.Name = "butAisleAdd"
        Me.butAisleAdd.Size = New System.Drawing.Size(66, 27)
        Me.butAisleAdd.TabIndex = 8
        Me.butAisleAdd.Text = "A&dd"
        Me.butAisleAdd.UseVisualStyleBackColor = True
        '
        'butAisleUpdate
        '
        Me.butAisleUpdate.Location = New System.Drawing.Point(196, 159)
        Me.butAisleUpdate.Name = "butAisleUpdate"
        Me.butAisleUpdate.Size = New System.Drawing.Size(66, 27)
        Me.butAisleUpdate.TabIndex = 9
        Me.butAisleUpdate.Text = "Upda&te"
        Me.butAisleUpdate.UseVisualStyleBackColor = True
        '
        'comboBefore
        '
        Me.comboBefore.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboBefore.FormattingEnabled = True
        Me.comboBefore.Location = New System.Drawing.Point(73, 113)
        Me.comboBefore.Name = "comboBefore"
        Me.comboBefore.Size = New System.Drawing.Size(189, 21)
        Me.comboBefore.TabIndex = 6
        '
        'txtAisle
        '
        Me.txtAisle.Location = New System.Drawing.Point(74, 25)
        Me.txtAisle.MaxLength = 75
        Me.txtAisle.Name = "txtAisle"
        Me.txtAisle.Size = New System.Drawing.Size(188, 20)
        Me.txtAisle.TabIndex = 1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(41, 116)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(25, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "a&nd"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(19, 28)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(38, 13)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "&Name:"
        '
        'GroupBox5
        '
        Me.GroupBox5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox5.Controls.Add(Me.lstAisles)
        Me.GroupBox5.Controls.Add(Me.butAisleDown)
        Me.GroupBox5.Controls.Add(Me.butAisleRemove)
        Me.GroupBox5.Controls.Add(Me.butAisleUp)
        Me.GroupBox5.Location = New System.Drawing.Point(13, 13)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(287, 406)
        Me.GroupBox5.TabIndex = 0
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Store &Aisles"
        '
        'lstAisles
        '
        Me.lstAisles.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lstAisles.FullRowSelect = True
        Me.lstAisles.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lstAisles.HideSelection = False
        Me.lstAisles.Location = New System.Drawing.Point(16, 25)
        Me.lstAisles.MultiSelect = False
        Me.lstAisles.Name = "lstAisles"
        Me.lstAisles.Size = New System.Drawing.Size(252, 289)
        Me.lstAisles.TabIndex = 0
        Me.lstAisles.UseCompatibleStateImageBehavior = False
        Me.lstAisles.View = System.Windows.Forms.View.Details
        '
        'butAisleDown
        '
        Me.butAisleDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butAisleDown.Enabled = False
        Me.butAisleDown.Location = New System.Drawing.Point(167, 366)
        Me.butAisleDown.Name = "butAisleDown"
        Me.butAisleDown.Size = New System.Drawing.Size(101, 27)
        Me.butAisleDown.TabIndex = 3
        Me.butAisleDown.Text = "Move Do&wn"
        Me.butAisleDown.UseVisualStyleBackColor = True
        '
        'butAisleRemove
        '
        Me.butAisleRemove.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butAisleRemove.Enabled = False
        Me.butAisleRemove.Location = New System.Drawing.Point(16, 328)
        Me.butAisleRemove.Name = "butAisleRemove"
        Me.butAisleRemove.Size = New System.Drawing.Size(101, 27)
        Me.butAisleRemove.TabIndex = 1
        Me.butAisleRemove.Text = "&Remove Aisle"
        Me.butAisleRemove.UseVisualStyleBackColor = True
        '
        'butAisleUp
        '
        Me.butAisleUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butAisleUp.Enabled = False
        Me.butAisleUp.Location = New System.Drawing.Point(167, 328)
        Me.butAisleUp.Name = "butAisleUp"
        Me.butAisleUp.Size = New System.Drawing.Size(101, 27)
        Me.butAisleUp.TabIndex = 2
        Me.butAisleUp.Text = "Move &Up"
        Me.butAisleUp.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.Label2)
        Me.GroupBox4.Controls.Add(Me.butSetLastNumberedAisle)
        Me.GroupBox4.Controls.Add(Me.Label1)
        Me.GroupBox4.Controls.Add(Me.txtLastNumberedAisle)
        Me.GroupBox4.Location = New System.Drawing.Point(319, 364)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(292, 56)
        Me.GroupBox4.TabIndex = 2
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Last Numbered Aisle"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(146, 29)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(31, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "aisle:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(92, 29)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "numbered"
        '
        'butSetLastNumberedAisle
        '
        Me.butSetLastNumberedAisle.Location = New System.Drawing.Point(221, 25)
        Me.butSetLastNumberedAisle.Name = "butSetLastNumberedAisle"
        Me.butSetLastNumberedAisle.Size = New System.Drawing.Size(53, 20)
        Me.butSetLastNumberedAisle.TabIndex = 4
        Me.butSetLastNumberedAisle.Text = "Set"
        Me.butSetLastNumberedAisle.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(79, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "This store's &last"
        '
        'txtLastNumberedAisle
        '
        Me.txtLastNumberedAisle.Location = New System.Drawing.Point(183, 26)
        Me.txtLastNumberedAisle.MaxLength = 3
        Me.txtLastNumberedAisle.Name = "txtLastNumberedAisle"
        Me.txtLastNumberedAisle.Size = New System.Drawing.Size(27, 20)
        Me.txtLastNumberedAisle.TabIndex = 3
        Me.txtLastNumberedAisle.Text = "25"
        Me.txtLastNumberedAisle.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'tabCategories
        '
        Me.tabCategories.BackColor = System.Drawing.SystemColors.Control
        Me.tabCategories.Controls.Add(Me.GroupBoxCategoriesThisStore)
        Me.tabCategories.Controls.Add(Me.GroupBoxCategoryDetails)
        Me.tabCategories.Controls.Add(Me.GroupBoxCategories)
        Me.tabCategories.Location = New System.Drawing.Point(4, 22)
        Me.tabCategories.Name = "tabCategories"
        Me.tabCategories.Size = New System.Drawing.Size(728, 435)
        Me.tabCategories.TabIndex = 2
        Me.tabCategories.Text = Global.SLM5.My.Resources.Language.TAB_CATEGORIES
        '
        'GroupBoxCategoriesThisStore
        '
        Me.GroupBoxCategoriesThisStore.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupBoxCategoriesThisStore.Controls.Add(Me.chklistCategories)
        Me.GroupBoxCategoriesThisStore.Location = New System.Drawing.Point(318, 220)
        Me.GroupBoxCategoriesThisStore.Name = "GroupBoxCategoriesThisStore"
        Me.GroupBoxCategoriesThisStore.Size = New System.Drawing.Size(394, 199)
        Me.GroupBoxCategoriesThisStore.TabIndex = 2
        Me.GroupBoxCategoriesThisStore.TabStop = False
        Me.GroupBoxCategoriesThisStore.Text = "Categories &Available for this Store"
        '
        'chklistCategories
        '
        Me.chklistCategories.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.chklistCategories.CausesValidation = False
        Me.chklistCategories.CheckOnClick = True
        Me.chklistCategories.ColumnWidth = 160
        Me.chklistCategories.FormattingEnabled = True
        Me.chklistCategories.Location = New System.Drawing.Point(19, 28)
        Me.chklistCategories.MultiColumn = True
        Me.chklistCategories.Name = "chklistCategories"
        Me.chklistCategories.Size = New System.Drawing.Size(356, 154)
        Me.chklistCategories.TabIndex = 0
        '
        'GroupBoxCategoryDetails
        '
        Me.GroupBoxCategoryDetails.Controls.Add(Me.Label7)
        Me.GroupBoxCategoryDetails.Controls.Add(Me.butCategoryRemoveImage)
        Me.GroupBoxCategoryDetails.Controls.Add(Me.butCategorySelectImage)
        Me.GroupBoxCategoryDetails.Controls.Add(Me.butCategoryAppearance)
        Me.GroupBoxCategoryDetails.Controls.Add(Me.butCategoryClear)
        Me.GroupBoxCategoryDetails.Controls.Add(Me.butCategoryAdd)
        Me.GroupBoxCategoryDetails.Controls.Add(Me.butCategoryUpdate)
        Me.GroupBoxCategoryDetails.Controls.Add(Me.txtCategoryName)
        Me.GroupBoxCategoryDetails.Controls.Add(Me.Label8)
        Me.GroupBoxCategoryDetails.Controls.Add(Me.Label9)
        Me.GroupBoxCategoryDetails.Location = New System.Drawing.Point(318, 13)
        Me.GroupBoxCategoryDetails.Name = "GroupBoxCategoryDetails"
        Me.GroupBoxCategoryDetails.Size = New System.Drawing.Size(394, 182)
        Me.GroupBoxCategoryDetails.TabIndex = 1
        Me.GroupBoxCategoryDetails.TabStop = False
        Me.GroupBoxCategoryDetails.Text = "Category Details"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(18, 74)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(67, 13)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "appearance:"
        '
        'butCategoryRemoveImage
        '
        Me.butCategoryRemoveImage.Location = New System.Drawing.Point(266, 90)
        Me.butCategoryRemoveImage.Name = "butCategoryRemoveImage"
        Me.butCategoryRemoveImage.Size = New System.Drawing.Size(110, 27)
        Me.butCategoryRemoveImage.TabIndex = 6
        Me.butCategoryRemoveImage.Text = Global.SLM5.My.Resources.Language.LABEL_CATEGORIES_REMOVE_ICON1
        Me.butCategoryRemoveImage.UseVisualStyleBackColor = True
        '
        'butCategorySelectImage
        '
        Me.butCategorySelectImage.Location = New System.Drawing.Point(266, 59)
        Me.butCategorySelectImage.Name = "butCategorySelectImage"
        Me.butCategorySelectImage.Size = New System.Drawing.Size(110, 27)
        Me.butCategorySelectImage.TabIndex = 5
        Me.butCategorySelectImage.Text = "Select &Icon"
        Me.butCategorySelectImage.UseVisualStyleBackColor = True
        '
        'butCategoryAppearance
        '
        Me.butCategoryAppearance.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.butCategoryAppearance.FlatAppearance.BorderSize = 2
        Me.butCategoryAppearance.Image = CType(resources.GetObject("butCategoryAppearance.Image"), System.Drawing.Image)
        Me.butCategoryAppearance.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.butCategoryAppearance.Location = New System.Drawing.Point(95, 58)
        Me.butCategoryAppearance.Name = "butCategoryAppearance"
        Me.butCategoryAppearance.Size = New System.Drawing.Size(160, 60)
        Me.butCategoryAppearance.TabIndex = 4
        Me.butCategoryAppearance.TabStop = False
        Me.butCategoryAppearance.Text = "1"
        Me.butCategoryAppearance.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.butCategoryAppearance.UseVisualStyleBackColor = False
        '
        'butCategoryClear
        '
        Me.butCategoryClear.Location = New System.Drawing.Point(22, 136)
        Me.butCategoryClear.Name = "butCategoryClear"
        Me.butCategoryClear.Size = New System.Drawing.Size(66, 27)
        Me.butCategoryClear.TabIndex = 7
        Me.butCategoryClear.Text = "Cl&ear"
        Me.butCategoryClear.UseVisualStyleBackColor = True
        '
        'butCategoryAdd
        '
        Me.butCategoryAdd.Location = New System.Drawing.Point(105, 136)
        Me.butCategoryAdd.Name = "butCategoryAdd"
        Me.butCategoryAdd.Size = New System.Drawing.Size(66, 27)
        Me.butCategoryAdd.TabIndex = 8
        Me.butCategoryAdd.Text = "A&dd"
        Me.butCategoryAdd.UseVisualStyleBackColor = True
        '
        'butCategoryUpdate
        '
        Me.butCategoryUpdate.Location = New System.Drawing.Point(189, 136)
        Me.butCategoryUpdate.Name = "butCategoryUpdate"
        Me.butCategoryUpdate.Size = New System.Drawing.Size(66, 27)
        Me.butCategoryUpdate.TabIndex = 9
        Me.butCategoryUpdate.Text = "Upda&te"
        Me.butCategoryUpdate.UseVisualStyleBackColor = True
        '
        'txtCategoryName
        '
        Me.txtCategoryName.Location = New System.Drawing.Point(95, 26)
        Me.txtCategoryName.MaxLength = 75
        Me.txtCategoryName.Name = "txtCategoryName"
        Me.txtCategoryName.Size = New System.Drawing.Size(160, 20)
        Me.txtCategoryName.TabIndex = 1
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(18, 60)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(38, 13)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "Button"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(18, 28)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(38, 13)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "&Name:"
        '
        'GroupBoxCategories
        '
        Me.GroupBoxCategories.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxCategories.Controls.Add(Me.lstCategories)
        Me.GroupBoxCategories.Controls.Add(Me.butCategoryMoveDown)
        Me.GroupBoxCategories.Controls.Add(Me.butCategoryRemove)
        Me.GroupBoxCategories.Controls.Add(Me.butCategoryMoveUp)
        Me.GroupBoxCategories.Location = New System.Drawing.Point(13, 13)
        Me.GroupBoxCategories.Name = "GroupBoxCategories"
        Me.GroupBoxCategories.Size = New System.Drawing.Size(287, 406)
        Me.GroupBoxCategories.TabIndex = 0
        Me.GroupBoxCategories.TabStop = False
        Me.GroupBoxCategories.Text = "&Categories (All Stores)"
        '
        'lstCategories
        '
        Me.lstCategories.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lstCategories.FullRowSelect = True
        Me.lstCategories.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.lstCategories.HideSelection = False
        Me.lstCategories.Location = New System.Drawing.Point(16, 25)
        Me.lstCategories.MultiSelect = False
        Me.lstCategories.Name = "lstCategories"
        Me.lstCategories.Size = New System.Drawing.Size(252, 289)
        Me.lstCategories.TabIndex = 0
        Me.lstCategories.UseCompatibleStateImageBehavior = False
        Me.lstCategories.View = System.Windows.Forms.View.Details
        '
        'butCategoryMoveDown
        '
        Me.butCategoryMoveDown.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butCategoryMoveDown.Enabled = False
        Me.butCategoryMoveDown.Location = New System.Drawing.Point(167, 366)
        Me.butCategoryMoveDown.Name = "butCategoryMoveDown"
        Me.butCategoryMoveDown.Size = New System.Drawing.Size(101, 27)
        Me.butCategoryMoveDown.TabIndex = 3
        Me.butCategoryMoveDown.Text = "Move Do&wn"
        Me.butCategoryMoveDown.UseVisualStyleBackColor = True
        '
        'butCategoryRemove
        '
        Me.butCategoryRemove.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.butCategoryRemove.Enabled = False
        Me.butCategoryRemove.Location = New System.Drawing.Point(16, 328)
        Me.butCategoryRemove.Name = "butCategoryRemove"
        Me.butCategoryRemove.Size = New System.Drawing.Size(101, 27)
        Me.butCategoryRemove.TabIndex = 1
        Me.butCategoryRemove.Text = "&Remove Category"
        Me.butCategoryRemove.UseVisualStyleBackColor = True
        '
        'butCategoryMoveUp
        '
        Me.butCategoryMoveUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butCategoryMoveUp.Enabled = False
        Me.butCategoryMoveUp.Location = New System.Drawing.Point(167, 328)
        Me.butCategoryMoveUp.Name = "butCategoryMoveUp"
        Me.butCategoryMoveUp.Size = New System.Drawing.Size(101, 27)
        Me.butCategoryMoveUp.TabIndex = 2
        Me.butCategoryMoveUp.Text = "Move &Up"
        Me.butCategoryMoveUp.UseVisualStyleBackColor = True
        '
        'tabStore
        '
        Me.tabStore.BackColor = System.Drawing.SystemColors.Control
        Me.tabStore.Controls.Add(Me.GroupBox1)
        Me.tabStore.Controls.Add(Me.GroupBox7)
        Me.tabStore.Controls.Add(Me.GroupBox3)
        Me.tabStore.Location = New System.Drawing.Point(4, 22)
        Me.tabStore.Name = "tabStore"
        Me.tabStore.Size = New System.Drawing.Size(728, 435)
        Me.tabStore.TabIndex = 3
        Me.tabStore.Text = Global.SLM5.My.Resources.Language.TAB_STOREINFO
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.comboSavedList)
        Me.GroupBox1.Controls.Add(Me.txtStorePrintNote)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Location = New System.Drawing.Point(299, 14)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(321, 154)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Store Options"
        '
        'comboSavedList
        '
        Me.comboSavedList.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboSavedList.FormattingEnabled = True
        Me.comboSavedList.Location = New System.Drawing.Point(37, 53)
        Me.comboSavedList.Name = "comboSavedList"
        Me.comboSavedList.Size = New System.Drawing.Size(255, 21)
        Me.comboSavedList.TabIndex = 1
        '
        'txtStorePrintNote
        '
        Me.txtStorePrintNote.Location = New System.Drawing.Point(37, 112)
        Me.txtStorePrintNote.MaxLength = 50
        Me.txtStorePrintNote.Name = "txtStorePrintNote"
        Me.txtStorePrintNote.Size = New System.Drawing.Size(255, 20)
        Me.txtStorePrintNote.TabIndex = 3
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(19, 31)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(264, 13)
        Me.Label15.TabIndex = 0
        Me.Label15.Text = "S&aved shopping list to include every time store is used:"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(19, 89)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(236, 13)
        Me.Label19.TabIndex = 2
        Me.Label19.Text = "N&ote to include at top of every final shopping list:"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.txtStoreCategories)
        Me.GroupBox7.Controls.Add(Me.Label10)
        Me.GroupBox7.Controls.Add(Me.lblLastModified)
        Me.GroupBox7.Controls.Add(Me.lblLabelItems)
        Me.GroupBox7.Controls.Add(Me.lblItems)
        Me.GroupBox7.Controls.Add(Me.lblLabelModified)
        Me.GroupBox7.Controls.Add(Me.lblAisles)
        Me.GroupBox7.Controls.Add(Me.lblLabelAisles)
        Me.GroupBox7.Location = New System.Drawing.Point(14, 183)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(261, 136)
        Me.GroupBox7.TabIndex = 1
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Store Stats"
        '
        'txtStoreCategories
        '
        Me.txtStoreCategories.Location = New System.Drawing.Point(153, 78)
        Me.txtStoreCategories.Name = "txtStoreCategories"
        Me.txtStoreCategories.Size = New System.Drawing.Size(35, 13)
        Me.txtStoreCategories.TabIndex = 5
        Me.txtStoreCategories.Text = "11"
        Me.txtStoreCategories.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(19, 78)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(60, 13)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "Categories:"
        '
        'lblLastModified
        '
        Me.lblLastModified.Location = New System.Drawing.Point(123, 102)
        Me.lblLastModified.Name = "lblLastModified"
        Me.lblLastModified.Size = New System.Drawing.Size(65, 15)
        Me.lblLastModified.TabIndex = 7
        Me.lblLastModified.Text = "1/1/2001"
        Me.lblLastModified.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLabelItems
        '
        Me.lblLabelItems.AutoSize = True
        Me.lblLabelItems.Location = New System.Drawing.Point(19, 30)
        Me.lblLabelItems.Name = "lblLabelItems"
        Me.lblLabelItems.Size = New System.Drawing.Size(35, 13)
        Me.lblLabelItems.TabIndex = 0
        Me.lblLabelItems.Text = "Items:"
        '
        'lblItems
        '
        Me.lblItems.Location = New System.Drawing.Point(151, 30)
        Me.lblItems.Name = "lblItems"
        Me.lblItems.Size = New System.Drawing.Size(36, 13)
        Me.lblItems.TabIndex = 1
        Me.lblItems.Text = "300"
        Me.lblItems.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLabelModified
        '
        Me.lblLabelModified.AutoSize = True
        Me.lblLabelModified.Location = New System.Drawing.Point(19, 102)
        Me.lblLabelModified.Name = "lblLabelModified"
        Me.lblLabelModified.Size = New System.Drawing.Size(72, 13)
        Me.lblLabelModified.TabIndex = 6
        Me.lblLabelModified.Text = "Last modified:"
        '
        'lblAisles
        '
        Me.lblAisles.Location = New System.Drawing.Point(153, 54)
        Me.lblAisles.Name = "lblAisles"
        Me.lblAisles.Size = New System.Drawing.Size(35, 13)
        Me.lblAisles.TabIndex = 3
        Me.lblAisles.Text = "30"
        Me.lblAisles.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblLabelAisles
        '
        Me.lblLabelAisles.AutoSize = True
        Me.lblLabelAisles.Location = New System.Drawing.Point(19, 54)
        Me.lblLabelAisles.Name = "lblLabelAisles"
        Me.lblLabelAisles.Size = New System.Drawing.Size(37, 13)
        Me.lblLabelAisles.TabIndex = 2
        Me.lblLabelAisles.Text = "Aisles:"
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
        Me.GroupBox3.Location = New System.Drawing.Point(14, 14)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(261, 154)
        Me.GroupBox3.TabIndex = 0
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = Global.SLM5.My.Resources.Language.DIALOG_INFO_FIELDS_TITLE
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
        Me.lblZip.AutoSize = True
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
        Me.lblState.AutoSize = True
        Me.lblState.Location = New System.Drawing.Point(19, 89)
        Me.lblState.Name = "lblState"
        Me.lblState.Size = New System.Drawing.Size(35, 13)
        Me.lblState.TabIndex = 4
        Me.lblState.Text = "&State:"
        '
        'lblCity
        '
        Me.lblCity.AutoSize = True
        Me.lblCity.Location = New System.Drawing.Point(19, 60)
        Me.lblCity.Name = "lblCity"
        Me.lblCity.Size = New System.Drawing.Size(27, 13)
        Me.lblCity.TabIndex = 2
        Me.lblCity.Text = "&City:"
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(19, 31)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(38, 13)
        Me.lblName.TabIndex = 0
        Me.lblName.Text = "&Name:"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.statuslabelItems, Me.statuslabelAisles, Me.statuslabelListCategories, Me.statuslabelHelp})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 489)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(870, 24)
        Me.StatusStrip1.TabIndex = 17
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'statuslabelItems
        '
        Me.statuslabelItems.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.statuslabelItems.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.statuslabelItems.Name = "statuslabelItems"
        Me.statuslabelItems.Size = New System.Drawing.Size(64, 19)
        Me.statuslabelItems.Text = "Items: 250"
        '
        'statuslabelAisles
        '
        Me.statuslabelAisles.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.statuslabelAisles.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.statuslabelAisles.Name = "statuslabelAisles"
        Me.statuslabelAisles.Size = New System.Drawing.Size(59, 19)
        Me.statuslabelAisles.Text = "Aisles: 25"
        '
        'statuslabelListCategories
        '
        Me.statuslabelListCategories.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.statuslabelListCategories.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.statuslabelListCategories.Name = "statuslabelListCategories"
        Me.statuslabelListCategories.Size = New System.Drawing.Size(168, 19)
        Me.statuslabelListCategories.Text = "Categories (store/total): 10/12"
        '
        'statuslabelHelp
        '
        Me.statuslabelHelp.ForeColor = System.Drawing.Color.SaddleBrown
        Me.statuslabelHelp.Name = "statuslabelHelp"
        Me.statuslabelHelp.Size = New System.Drawing.Size(0, 19)
        Me.statuslabelHelp.Visible = False
        '
        'butSave
        '
        Me.butSave.CausesValidation = False
        Me.butSave.Location = New System.Drawing.Point(769, 64)
        Me.butSave.Name = "butSave"
        Me.butSave.Size = New System.Drawing.Size(83, 23)
        Me.butSave.TabIndex = 1
        Me.butSave.Text = "&Save"
        Me.butSave.UseVisualStyleBackColor = True
        '
        'EditStoreForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.butCancel
        Me.CausesValidation = False
        Me.ClientSize = New System.Drawing.Size(870, 513)
        Me.Controls.Add(Me.butOK)
        Me.Controls.Add(Me.butSave)
        Me.Controls.Add(Me.butCancel)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.TabControlEditStore)
        Me.HelpButton = True
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(800, 450)
        Me.Name = "EditStoreForm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Edit Store"
        Me.TabControlEditStore.ResumeLayout(False)
        Me.tabItems.ResumeLayout(False)
        Me.GroupBoxItemDetails.ResumeLayout(False)
        Me.GroupBoxItemDetails.PerformLayout()
        Me.GroupBoxMasterList.ResumeLayout(False)
        Me.tabAisles.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.tabCategories.ResumeLayout(False)
        Me.GroupBoxCategoriesThisStore.ResumeLayout(False)
        Me.GroupBoxCategoryDetails.ResumeLayout(False)
        Me.GroupBoxCategoryDetails.PerformLayout()
        Me.GroupBoxCategories.ResumeLayout(False)
        Me.tabStore.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
