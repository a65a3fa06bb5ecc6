Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.butSelectStore = New System.Windows.Forms.Button()
        Me.panelToolbar = New System.Windows.Forms.Panel()
        Me.butHelp = New System.Windows.Forms.Button()
        Me.butPreferences = New System.Windows.Forms.Button()
        Me.butPrint = New System.Windows.Forms.Button()
        Me.butSaveRecipe = New System.Windows.Forms.Button()
        Me.butLoadRecipe = New System.Windows.Forms.Button()
        Me.butClearList = New System.Windows.Forms.Button()
        Me.butSaveList = New System.Windows.Forms.Button()
        Me.butLoadList = New System.Windows.Forms.Button()
        Me.butAddStore = New System.Windows.Forms.Button()
        Me.butEditStore = New System.Windows.Forms.Button()
        Me.panelCategories = New System.Windows.Forms.Panel()
        Me.butCategory06 = New System.Windows.Forms.Button()
        Me.butCategory16 = New System.Windows.Forms.Button()
        Me.butCategory15 = New System.Windows.Forms.Button()
        Me.butCategory14 = New System.Windows.Forms.Button()
        Me.butCategory13 = New System.Windows.Forms.Button()
        Me.butCategory12 = New System.Windows.Forms.Button()
        Me.butCategory11 = New System.Windows.Forms.Button()
        Me.butCategory10 = New System.Windows.Forms.Button()
        Me.butCategoriesAll = New System.Windows.Forms.Button()
        Me.butCategory09 = New System.Windows.Forms.Button()
        Me.butCategory08 = New System.Windows.Forms.Button()
        Me.butCategory07 = New System.Windows.Forms.Button()
        Me.butCategory05 = New System.Windows.Forms.Button()
        Me.butCategory04 = New System.Windows.Forms.Button()
        Me.butCategory03 = New System.Windows.Forms.Button()
        Me.butCategory02 = New System.Windows.Forms.Button()
        Me.butCategory01 = New System.Windows.Forms.Button()
        Me.ContextMenuShoppingList = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ContextMenuShoppingListComment = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuShoppingListRemoveItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuShoppingListSelectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblFly = New System.Windows.Forms.Label()
        Me.ContextMenuMasterList = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ContextMenuMasterListAddItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuMasterListAddItemWithCoupon = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenuMasterListAddItemWithComment = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.statuslabelStoreName = New System.Windows.Forms.ToolStripStatusLabel()
        Me.statuslabelAllStoreItems = New System.Windows.Forms.ToolStripStatusLabel()
        Me.statuslabelListItems = New System.Windows.Forms.ToolStripStatusLabel()
        Me.statuslabelHelp = New System.Windows.Forms.ToolStripStatusLabel()
        Me.timerFlash = New System.Windows.Forms.Timer(Me.components)
        Me.TopMenuStrip = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PreferencesMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StoreToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditCurrentStoreMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.SelectStoreMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewStoreMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteAStoreMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImportStoreDataMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportStoreDataMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeliverCurrentListMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ClearCurrentListMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.SaveCurrentListMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsertSavedListMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeleteSavedListMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RecipeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InsertRecipeMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveRecipeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveRecipeEntireListMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveRecipeSelectedMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeletedSavedRecipeMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpContentsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpIntroductionMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpGettingStartedMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpTipsMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnterRegistrationCodeMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpAboutMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.timerHelp = New System.Windows.Forms.Timer(Me.components)
        Me.panelMasterList = New System.Windows.Forms.Panel()
        Me.lstMasterList = New System.Windows.Forms.ListBox()
        Me.panelMasterListControls = New System.Windows.Forms.Panel()
        Me.lblQuickFind = New System.Windows.Forms.Label()
        Me.txtQuickFind = New System.Windows.Forms.TextBox()
        Me.panelQuickAmount = New System.Windows.Forms.Panel()
        Me.pictClearQuickComment = New System.Windows.Forms.PictureBox()
        Me.butNumPoint = New System.Windows.Forms.Button()
        Me.lblQuickComment = New System.Windows.Forms.Label()
        Me.comboUnit = New System.Windows.Forms.ComboBox()
        Me.butNum0 = New System.Windows.Forms.Button()
        Me.butNum9 = New System.Windows.Forms.Button()
        Me.butNum8 = New System.Windows.Forms.Button()
        Me.butNum7 = New System.Windows.Forms.Button()
        Me.butNum6 = New System.Windows.Forms.Button()
        Me.butNum5 = New System.Windows.Forms.Button()
        Me.butNum4 = New System.Windows.Forms.Button()
        Me.butNum3 = New System.Windows.Forms.Button()
        Me.butNum2 = New System.Windows.Forms.Button()
        Me.butNum1 = New System.Windows.Forms.Button()
        Me.pictClearQuickFind = New System.Windows.Forms.PictureBox()
        Me.lblQuickAmount = New System.Windows.Forms.Label()
        Me.panelJumpTo = New System.Windows.Forms.Panel()
        Me.lblJumpB = New System.Windows.Forms.Label()
        Me.lblJumpA = New System.Windows.Forms.Label()
        Me.lblJumpC = New System.Windows.Forms.Label()
        Me.lblJumpD = New System.Windows.Forms.Label()
        Me.lblJumpE = New System.Windows.Forms.Label()
        Me.lblJumpZ = New System.Windows.Forms.Label()
        Me.lblJumpF = New System.Windows.Forms.Label()
        Me.lblJumpY = New System.Windows.Forms.Label()
        Me.lblJumpG = New System.Windows.Forms.Label()
        Me.lblJumpX = New System.Windows.Forms.Label()
        Me.lblJumpH = New System.Windows.Forms.Label()
        Me.lblJumpW = New System.Windows.Forms.Label()
        Me.lblJumpI = New System.Windows.Forms.Label()
        Me.lblJumpV = New System.Windows.Forms.Label()
        Me.lblJumpJ = New System.Windows.Forms.Label()
        Me.lblJumpU = New System.Windows.Forms.Label()
        Me.lblJumpK = New System.Windows.Forms.Label()
        Me.lblJumpT = New System.Windows.Forms.Label()
        Me.lblJumpL = New System.Windows.Forms.Label()
        Me.lblJumpS = New System.Windows.Forms.Label()
        Me.lblJumpM = New System.Windows.Forms.Label()
        Me.lblJumpR = New System.Windows.Forms.Label()
        Me.lblJumpN = New System.Windows.Forms.Label()
        Me.lblJumpQ = New System.Windows.Forms.Label()
        Me.lblJumpO = New System.Windows.Forms.Label()
        Me.lblJumpP = New System.Windows.Forms.Label()
        Me.lblJumpTo = New System.Windows.Forms.Label()
        Me.panelShoppingList = New System.Windows.Forms.Panel()
        Me.panelShoppingListButtons = New System.Windows.Forms.Panel()
        Me.butRemoveItem = New System.Windows.Forms.Button()
        Me.butDone = New System.Windows.Forms.Button()
        Me.butComment = New System.Windows.Forms.Button()
        Me.lstShoppingList = New System.Windows.Forms.ListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblMasterList = New System.Windows.Forms.Label()
        Me.pictTriangle = New System.Windows.Forms.PictureBox()
        Me.panelToolbar.SuspendLayout()
        Me.panelCategories.SuspendLayout()
        Me.ContextMenuShoppingList.SuspendLayout()
        Me.ContextMenuMasterList.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.TopMenuStrip.SuspendLayout()
        Me.panelMasterList.SuspendLayout()
        Me.panelMasterListControls.SuspendLayout()
        Me.panelQuickAmount.SuspendLayout()
        CType(Me.pictClearQuickComment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pictClearQuickFind, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panelJumpTo.SuspendLayout()
        Me.panelShoppingList.SuspendLayout()
        Me.panelShoppingListButtons.SuspendLayout()
        CType(Me.pictTriangle, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'butSelectStore
        '
        Me.butSelectStore.BackColor = System.Drawing.Color.Transparent
        Me.butSelectStore.FlatAppearance.BorderSize = 0
        Me.butSelectStore.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.butSelectStore.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butSelectStore.Image = My.Resources.Resources.Toolbar_Store_Select
        Me.butSelectStore.Location = New System.Drawing.Point(5, 4)
        Me.butSelectStore.Name = "butSelectStore"
        Me.butSelectStore.Size = New System.Drawing.Size(50, 50)
        Me.butSelectStore.TabIndex = 1
        Me.butSelectStore.UseVisualStyleBackColor = False
        '
        'panelToolbar
        '
        Me.panelToolbar.AutoSize = True
        Me.panelToolbar.BackColor = System.Drawing.Color.Transparent
        Me.panelToolbar.Controls.Add(Me.butHelp)
        Me.panelToolbar.Controls.Add(Me.butPreferences)
        Me.panelToolbar.Controls.Add(Me.butPrint)
        Me.panelToolbar.Controls.Add(Me.butSaveRecipe)
        Me.panelToolbar.Controls.Add(Me.butLoadRecipe)
        Me.panelToolbar.Controls.Add(Me.butClearList)
        Me.panelToolbar.Controls.Add(Me.butSaveList)
        Me.panelToolbar.Controls.Add(Me.butLoadList)
        Me.panelToolbar.Controls.Add(Me.butAddStore)
        Me.panelToolbar.Controls.Add(Me.butEditStore)
        Me.panelToolbar.Controls.Add(Me.butSelectStore)
        Me.panelToolbar.Location = New System.Drawing.Point(10, 27)
        Me.panelToolbar.Name = "panelToolbar"
        Me.panelToolbar.Padding = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.panelToolbar.Size = New System.Drawing.Size(787, 62)
        Me.panelToolbar.TabIndex = 0
        '
        'butHelp
        '
        Me.butHelp.BackColor = System.Drawing.Color.Transparent
        Me.butHelp.FlatAppearance.BorderSize = 0
        Me.butHelp.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.butHelp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butHelp.Image = My.Resources.Resources.Toolbar_Help
        Me.butHelp.Location = New System.Drawing.Point(600, 4)
        Me.butHelp.Name = "butHelp"
        Me.butHelp.Size = New System.Drawing.Size(50, 50)
        Me.butHelp.TabIndex = 11
        Me.butHelp.UseVisualStyleBackColor = False
        '
        'butPreferences
        '
        Me.butPreferences.BackColor = System.Drawing.Color.Transparent
        Me.butPreferences.FlatAppearance.BorderSize = 0
        Me.butPreferences.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.butPreferences.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butPreferences.Image = My.Resources.Resources.Toolbar_Options
        Me.butPreferences.Location = New System.Drawing.Point(545, 4)
        Me.butPreferences.Name = "butPreferences"
        Me.butPreferences.Size = New System.Drawing.Size(50, 50)
        Me.butPreferences.TabIndex = 10
        Me.butPreferences.UseVisualStyleBackColor = False
        '
        'butPrint
        '
        Me.butPrint.BackColor = System.Drawing.Color.Transparent
        Me.butPrint.Enabled = False
        Me.butPrint.FlatAppearance.BorderSize = 0
        Me.butPrint.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.butPrint.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butPrint.Image = My.Resources.Resources.Toolbar_Print_3
        Me.butPrint.Location = New System.Drawing.Point(490, 4)
        Me.butPrint.Name = "butPrint"
        Me.butPrint.Size = New System.Drawing.Size(50, 50)
        Me.butPrint.TabIndex = 9
        Me.butPrint.UseVisualStyleBackColor = False
        '
        'butSaveRecipe
        '
        Me.butSaveRecipe.BackColor = System.Drawing.Color.Transparent
        Me.butSaveRecipe.Enabled = False
        Me.butSaveRecipe.FlatAppearance.BorderSize = 0
        Me.butSaveRecipe.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.butSaveRecipe.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butSaveRecipe.Image = My.Resources.Resources.Toolbar_Recipe_Save
        Me.butSaveRecipe.Location = New System.Drawing.Point(420, 4)
        Me.butSaveRecipe.Name = "butSaveRecipe"
        Me.butSaveRecipe.Size = New System.Drawing.Size(50, 50)
        Me.butSaveRecipe.TabIndex = 8
        Me.butSaveRecipe.UseVisualStyleBackColor = False
        '
        'butLoadRecipe
        '
        Me.butLoadRecipe.BackColor = System.Drawing.Color.Transparent
        Me.butLoadRecipe.FlatAppearance.BorderSize = 0
        Me.butLoadRecipe.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.butLoadRecipe.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butLoadRecipe.Image = My.Resources.Resources.Toolbar_Recipe_Select
        Me.butLoadRecipe.Location = New System.Drawing.Point(365, 4)
        Me.butLoadRecipe.Name = "butLoadRecipe"
        Me.butLoadRecipe.Size = New System.Drawing.Size(50, 50)
        Me.butLoadRecipe.TabIndex = 7
        Me.butLoadRecipe.UseVisualStyleBackColor = False
        '
        'butClearList
        '
        Me.butClearList.BackColor = System.Drawing.Color.Transparent
        Me.butClearList.Enabled = False
        Me.butClearList.FlatAppearance.BorderSize = 0
        Me.butClearList.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.butClearList.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butClearList.Image = My.Resources.Resources.Toolbar_List_Clear
        Me.butClearList.Location = New System.Drawing.Point(295, 4)
        Me.butClearList.Name = "butClearList"
        Me.butClearList.Size = New System.Drawing.Size(50, 50)
        Me.butClearList.TabIndex = 6
        Me.butClearList.UseVisualStyleBackColor = False
        '
        'butSaveList
        '
        Me.butSaveList.BackColor = System.Drawing.Color.Transparent
        Me.butSaveList.Enabled = False
        Me.butSaveList.FlatAppearance.BorderSize = 0
        Me.butSaveList.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.butSaveList.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butSaveList.Image = My.Resources.Resources.Toolbar_List_Save
        Me.butSaveList.Location = New System.Drawing.Point(240, 4)
        Me.butSaveList.Name = "butSaveList"
        Me.butSaveList.Size = New System.Drawing.Size(50, 50)
        Me.butSaveList.TabIndex = 5
        Me.butSaveList.UseVisualStyleBackColor = False
        '
        'butLoadList
        '
        Me.butLoadList.BackColor = System.Drawing.Color.Transparent
        Me.butLoadList.FlatAppearance.BorderSize = 0
        Me.butLoadList.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.butLoadList.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butLoadList.Image = My.Resources.Resources.Toolbar_List_Select
        Me.butLoadList.Location = New System.Drawing.Point(185, 4)
        Me.butLoadList.Name = "butLoadList"
        Me.butLoadList.Size = New System.Drawing.Size(50, 50)
        Me.butLoadList.TabIndex = 4
        Me.butLoadList.UseVisualStyleBackColor = False
        '
        'butAddStore
        '
        Me.butAddStore.BackColor = System.Drawing.Color.Transparent
        Me.butAddStore.FlatAppearance.BorderSize = 0
        Me.butAddStore.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.butAddStore.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butAddStore.Image = My.Resources.Resources.Toolbar_Store_Add
        Me.butAddStore.Location = New System.Drawing.Point(115, 4)
        Me.butAddStore.Name = "butAddStore"
        Me.butAddStore.Size = New System.Drawing.Size(50, 50)
        Me.butAddStore.TabIndex = 3
        Me.butAddStore.UseVisualStyleBackColor = False
        '
        'butEditStore
        '
        Me.butEditStore.BackColor = System.Drawing.Color.Transparent
        Me.butEditStore.FlatAppearance.BorderSize = 0
        Me.butEditStore.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.butEditStore.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butEditStore.Image = My.Resources.Resources.Toolbar_Store_Edit
        Me.butEditStore.Location = New System.Drawing.Point(60, 4)
        Me.butEditStore.Name = "butEditStore"
        Me.butEditStore.Size = New System.Drawing.Size(50, 50)
        Me.butEditStore.TabIndex = 2
        Me.butEditStore.UseVisualStyleBackColor = False
        '
        'panelCategories
        '
        Me.panelCategories.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelCategories.BackColor = System.Drawing.Color.Transparent
        Me.panelCategories.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelCategories.Controls.Add(Me.butCategory06)
        Me.panelCategories.Controls.Add(Me.butCategory16)
        Me.panelCategories.Controls.Add(Me.butCategory15)
        Me.panelCategories.Controls.Add(Me.butCategory14)
        Me.panelCategories.Controls.Add(Me.butCategory13)
        Me.panelCategories.Controls.Add(Me.butCategory12)
        Me.panelCategories.Controls.Add(Me.butCategory11)
        Me.panelCategories.Controls.Add(Me.butCategory10)
        Me.panelCategories.Controls.Add(Me.butCategoriesAll)
        Me.panelCategories.Controls.Add(Me.butCategory09)
        Me.panelCategories.Controls.Add(Me.butCategory08)
        Me.panelCategories.Controls.Add(Me.butCategory07)
        Me.panelCategories.Controls.Add(Me.butCategory05)
        Me.panelCategories.Controls.Add(Me.butCategory04)
        Me.panelCategories.Controls.Add(Me.butCategory03)
        Me.panelCategories.Controls.Add(Me.butCategory02)
        Me.panelCategories.Controls.Add(Me.butCategory01)
        Me.panelCategories.Location = New System.Drawing.Point(789, 27)
        Me.panelCategories.Name = "panelCategories"
        Me.panelCategories.Size = New System.Drawing.Size(170, 602)
        Me.panelCategories.TabIndex = 3
        '
        'butCategory06
        '
        Me.butCategory06.BackColor = System.Drawing.Color.Transparent
        Me.butCategory06.FlatAppearance.BorderSize = 0
        Me.butCategory06.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.butCategory06.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butCategory06.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butCategory06.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.butCategory06.Location = New System.Drawing.Point(0, 332)
        Me.butCategory06.Margin = New System.Windows.Forms.Padding(0)
        Me.butCategory06.Name = "butCategory06"
        Me.butCategory06.Size = New System.Drawing.Size(168, 60)
        Me.butCategory06.TabIndex = 42
        Me.butCategory06.Text = "6"
        Me.butCategory06.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.butCategory06.UseVisualStyleBackColor = False
        '
        'butCategory16
        '
        Me.butCategory16.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.butCategory16.FlatAppearance.BorderSize = 2
        Me.butCategory16.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.butCategory16.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butCategory16.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.butCategory16.Location = New System.Drawing.Point(0, 932)
        Me.butCategory16.Name = "butCategory16"
        Me.butCategory16.Size = New System.Drawing.Size(168, 60)
        Me.butCategory16.TabIndex = 52
        Me.butCategory16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.butCategory16.UseVisualStyleBackColor = False
        '
        'butCategory15
        '
        Me.butCategory15.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.butCategory15.FlatAppearance.BorderSize = 2
        Me.butCategory15.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.butCategory15.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butCategory15.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.butCategory15.Location = New System.Drawing.Point(0, 872)
        Me.butCategory15.Name = "butCategory15"
        Me.butCategory15.Size = New System.Drawing.Size(168, 60)
        Me.butCategory15.TabIndex = 51
        Me.butCategory15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.butCategory15.UseVisualStyleBackColor = False
        '
        'butCategory14
        '
        Me.butCategory14.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.butCategory14.FlatAppearance.BorderSize = 2
        Me.butCategory14.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.butCategory14.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butCategory14.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.butCategory14.Location = New System.Drawing.Point(0, 812)
        Me.butCategory14.Name = "butCategory14"
        Me.butCategory14.Size = New System.Drawing.Size(168, 60)
        Me.butCategory14.TabIndex = 50
        Me.butCategory14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.butCategory14.UseVisualStyleBackColor = False
        '
        'butCategory13
        '
        Me.butCategory13.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.butCategory13.FlatAppearance.BorderSize = 2
        Me.butCategory13.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.butCategory13.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butCategory13.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.butCategory13.Location = New System.Drawing.Point(0, 752)
        Me.butCategory13.Name = "butCategory13"
        Me.butCategory13.Size = New System.Drawing.Size(168, 60)
        Me.butCategory13.TabIndex = 49
        Me.butCategory13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.butCategory13.UseVisualStyleBackColor = False
        Me.butCategory13.Visible = False
        '
        'butCategory12
        '
        Me.butCategory12.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.butCategory12.FlatAppearance.BorderSize = 2
        Me.butCategory12.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.butCategory12.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butCategory12.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.butCategory12.Location = New System.Drawing.Point(0, 692)
        Me.butCategory12.Name = "butCategory12"
        Me.butCategory12.Size = New System.Drawing.Size(168, 60)
        Me.butCategory12.TabIndex = 48
        Me.butCategory12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.butCategory12.UseVisualStyleBackColor = False
        '
        'butCategory11
        '
        Me.butCategory11.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.butCategory11.FlatAppearance.BorderSize = 2
        Me.butCategory11.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.butCategory11.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butCategory11.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.butCategory11.Location = New System.Drawing.Point(0, 632)
        Me.butCategory11.Name = "butCategory11"
        Me.butCategory11.Size = New System.Drawing.Size(168, 60)
        Me.butCategory11.TabIndex = 47
        Me.butCategory11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.butCategory11.UseVisualStyleBackColor = False
        '
        'butCategory10
        '
        Me.butCategory10.BackColor = System.Drawing.Color.Transparent
        Me.butCategory10.FlatAppearance.BorderSize = 0
        Me.butCategory10.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.butCategory10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butCategory10.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butCategory10.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.butCategory10.Location = New System.Drawing.Point(0, 572)
        Me.butCategory10.Margin = New System.Windows.Forms.Padding(0)
        Me.butCategory10.Name = "butCategory10"
        Me.butCategory10.Size = New System.Drawing.Size(168, 60)
        Me.butCategory10.TabIndex = 46
        Me.butCategory10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.butCategory10.UseVisualStyleBackColor = False
        '
        'butCategoriesAll
        '
        Me.butCategoriesAll.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.butCategoriesAll.BackColor = System.Drawing.Color.White
        Me.butCategoriesAll.FlatAppearance.BorderSize = 0
        Me.butCategoriesAll.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.butCategoriesAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butCategoriesAll.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butCategoriesAll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.butCategoriesAll.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.butCategoriesAll.Location = New System.Drawing.Point(0, 0)
        Me.butCategoriesAll.Margin = New System.Windows.Forms.Padding(0)
        Me.butCategoriesAll.Name = "butCategoriesAll"
        Me.butCategoriesAll.Size = New System.Drawing.Size(168, 32)
        Me.butCategoriesAll.TabIndex = 36
        Me.butCategoriesAll.Text = "All Categories"
        Me.butCategoriesAll.UseVisualStyleBackColor = False
        '
        'butCategory09
        '
        Me.butCategory09.BackColor = System.Drawing.Color.Transparent
        Me.butCategory09.FlatAppearance.BorderSize = 0
        Me.butCategory09.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.butCategory09.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butCategory09.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butCategory09.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.butCategory09.Location = New System.Drawing.Point(0, 512)
        Me.butCategory09.Margin = New System.Windows.Forms.Padding(0)
        Me.butCategory09.Name = "butCategory09"
        Me.butCategory09.Size = New System.Drawing.Size(168, 60)
        Me.butCategory09.TabIndex = 45
        Me.butCategory09.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.butCategory09.UseVisualStyleBackColor = False
        '
        'butCategory08
        '
        Me.butCategory08.BackColor = System.Drawing.Color.Transparent
        Me.butCategory08.FlatAppearance.BorderSize = 0
        Me.butCategory08.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.butCategory08.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butCategory08.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butCategory08.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.butCategory08.Location = New System.Drawing.Point(0, 452)
        Me.butCategory08.Margin = New System.Windows.Forms.Padding(0)
        Me.butCategory08.Name = "butCategory08"
        Me.butCategory08.Size = New System.Drawing.Size(168, 60)
        Me.butCategory08.TabIndex = 44
        Me.butCategory08.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.butCategory08.UseVisualStyleBackColor = False
        '
        'butCategory07
        '
        Me.butCategory07.BackColor = System.Drawing.Color.Transparent
        Me.butCategory07.FlatAppearance.BorderSize = 0
        Me.butCategory07.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.butCategory07.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butCategory07.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butCategory07.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.butCategory07.Location = New System.Drawing.Point(0, 392)
        Me.butCategory07.Margin = New System.Windows.Forms.Padding(0)
        Me.butCategory07.Name = "butCategory07"
        Me.butCategory07.Size = New System.Drawing.Size(168, 60)
        Me.butCategory07.TabIndex = 43
        Me.butCategory07.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.butCategory07.UseVisualStyleBackColor = False
        '
        'butCategory05
        '
        Me.butCategory05.BackColor = System.Drawing.Color.Transparent
        Me.butCategory05.FlatAppearance.BorderSize = 0
        Me.butCategory05.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.butCategory05.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butCategory05.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butCategory05.Image = CType(resources.GetObject("butCategory05.Image"), System.Drawing.Image)
        Me.butCategory05.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.butCategory05.Location = New System.Drawing.Point(0, 272)
        Me.butCategory05.Margin = New System.Windows.Forms.Padding(0)
        Me.butCategory05.Name = "butCategory05"
        Me.butCategory05.Size = New System.Drawing.Size(168, 60)
        Me.butCategory05.TabIndex = 41
        Me.butCategory05.Text = "5"
        Me.butCategory05.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.butCategory05.UseVisualStyleBackColor = False
        '
        'butCategory04
        '
        Me.butCategory04.BackColor = System.Drawing.Color.Transparent
        Me.butCategory04.FlatAppearance.BorderSize = 0
        Me.butCategory04.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.butCategory04.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butCategory04.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butCategory04.Image = CType(resources.GetObject("butCategory04.Image"), System.Drawing.Image)
        Me.butCategory04.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.butCategory04.Location = New System.Drawing.Point(0, 212)
        Me.butCategory04.Margin = New System.Windows.Forms.Padding(0)
        Me.butCategory04.Name = "butCategory04"
        Me.butCategory04.Size = New System.Drawing.Size(168, 60)
        Me.butCategory04.TabIndex = 40
        Me.butCategory04.Text = "4"
        Me.butCategory04.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.butCategory04.UseVisualStyleBackColor = False
        '
        'butCategory03
        '
        Me.butCategory03.BackColor = System.Drawing.Color.Transparent
        Me.butCategory03.FlatAppearance.BorderSize = 0
        Me.butCategory03.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.butCategory03.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butCategory03.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butCategory03.Image = CType(resources.GetObject("butCategory03.Image"), System.Drawing.Image)
        Me.butCategory03.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.butCategory03.Location = New System.Drawing.Point(0, 152)
        Me.butCategory03.Margin = New System.Windows.Forms.Padding(0)
        Me.butCategory03.Name = "butCategory03"
        Me.butCategory03.Size = New System.Drawing.Size(168, 60)
        Me.butCategory03.TabIndex = 39
        Me.butCategory03.Text = "3"
        Me.butCategory03.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.butCategory03.UseVisualStyleBackColor = False
        '
        'butCategory02
        '
        Me.butCategory02.BackColor = System.Drawing.Color.Transparent
        Me.butCategory02.FlatAppearance.BorderSize = 0
        Me.butCategory02.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.butCategory02.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butCategory02.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butCategory02.Image = CType(resources.GetObject("butCategory02.Image"), System.Drawing.Image)
        Me.butCategory02.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.butCategory02.Location = New System.Drawing.Point(0, 92)
        Me.butCategory02.Margin = New System.Windows.Forms.Padding(0)
        Me.butCategory02.Name = "butCategory02"
        Me.butCategory02.Size = New System.Drawing.Size(168, 60)
        Me.butCategory02.TabIndex = 38
        Me.butCategory02.Text = "2"
        Me.butCategory02.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.butCategory02.UseVisualStyleBackColor = False
        '
        'butCategory01
        '
        Me.butCategory01.BackColor = System.Drawing.Color.Transparent
        Me.butCategory01.FlatAppearance.BorderSize = 0
        Me.butCategory01.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(194, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.butCategory01.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.butCategory01.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butCategory01.Image = CType(resources.GetObject("butCategory01.Image"), System.Drawing.Image)
        Me.butCategory01.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.butCategory01.Location = New System.Drawing.Point(0, 32)
        Me.butCategory01.Margin = New System.Windows.Forms.Padding(0)
        Me.butCategory01.Name = "butCategory01"
        Me.butCategory01.Size = New System.Drawing.Size(168, 60)
        Me.butCategory01.TabIndex = 37
        Me.butCategory01.Text = "1"
        Me.butCategory01.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.butCategory01.UseVisualStyleBackColor = False
        '
        'ContextMenuShoppingList
        '
        Me.ContextMenuShoppingList.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContextMenuShoppingListComment, Me.ContextMenuShoppingListRemoveItem, Me.ContextMenuShoppingListSelectAll})
        Me.ContextMenuShoppingList.Name = "ContextMenuShoppingList"
        Me.ContextMenuShoppingList.ShowImageMargin = False
        Me.ContextMenuShoppingList.Size = New System.Drawing.Size(120, 70)
        '
        'ContextMenuShoppingListComment
        '
        Me.ContextMenuShoppingListComment.Enabled = False
        Me.ContextMenuShoppingListComment.Name = "ContextMenuShoppingListComment"
        Me.ContextMenuShoppingListComment.Size = New System.Drawing.Size(119, 22)
        Me.ContextMenuShoppingListComment.Text = "Comment"
        '
        'ContextMenuShoppingListRemoveItem
        '
        Me.ContextMenuShoppingListRemoveItem.Enabled = False
        Me.ContextMenuShoppingListRemoveItem.Name = "ContextMenuShoppingListRemoveItem"
        Me.ContextMenuShoppingListRemoveItem.Size = New System.Drawing.Size(119, 22)
        Me.ContextMenuShoppingListRemoveItem.Text = REMOVE_BUTTON_TEXT_SINGULAR
        '
        'ContextMenuShoppingListSelectAll
        '
        Me.ContextMenuShoppingListSelectAll.Enabled = False
        Me.ContextMenuShoppingListSelectAll.Name = "ContextMenuShoppingListSelectAll"
        Me.ContextMenuShoppingListSelectAll.Size = New System.Drawing.Size(119, 22)
        Me.ContextMenuShoppingListSelectAll.Text = "Select All"
        '
        'lblFly
        '
        Me.lblFly.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.lblFly.Location = New System.Drawing.Point(675, 96)
        Me.lblFly.Name = "lblFly"
        Me.lblFly.Size = New System.Drawing.Size(70, 15)
        Me.lblFly.TabIndex = 42
        Me.lblFly.Visible = False
        '
        'ContextMenuMasterList
        '
        Me.ContextMenuMasterList.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContextMenuMasterListAddItem, Me.ContextMenuMasterListAddItemWithCoupon, Me.ContextMenuMasterListAddItemWithComment})
        Me.ContextMenuMasterList.Name = "ContextMenuMasterList"
        Me.ContextMenuMasterList.ShowImageMargin = False
        Me.ContextMenuMasterList.Size = New System.Drawing.Size(182, 70)
        '
        'ContextMenuMasterListAddItem
        '
        Me.ContextMenuMasterListAddItem.Name = "ContextMenuMasterListAddItem"
        Me.ContextMenuMasterListAddItem.Size = New System.Drawing.Size(181, 22)
        Me.ContextMenuMasterListAddItem.Text = "Add Item"
        '
        'ContextMenuMasterListAddItemWithCoupon
        '
        Me.ContextMenuMasterListAddItemWithCoupon.Name = "ContextMenuMasterListAddItemWithCoupon"
        Me.ContextMenuMasterListAddItemWithCoupon.Size = New System.Drawing.Size(181, 22)
        Me.ContextMenuMasterListAddItemWithCoupon.Text = "Add Item with Coupon"
        '
        'ContextMenuMasterListAddItemWithComment
        '
        Me.ContextMenuMasterListAddItemWithComment.Name = "ContextMenuMasterListAddItemWithComment"
        Me.ContextMenuMasterListAddItemWithComment.Size = New System.Drawing.Size(181, 22)
        Me.ContextMenuMasterListAddItemWithComment.Text = "Add Item with Comment"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.Color.Transparent
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.statuslabelStoreName, Me.statuslabelAllStoreItems, Me.statuslabelListItems, Me.statuslabelHelp})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 638)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(964, 24)
        Me.StatusStrip1.SizingGrip = False
        Me.StatusStrip1.TabIndex = 5
        '
        'statuslabelStoreName
        '
        Me.statuslabelStoreName.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.statuslabelStoreName.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.statuslabelStoreName.Name = "statuslabelStoreName"
        Me.statuslabelStoreName.Size = New System.Drawing.Size(145, 19)
        Me.statuslabelStoreName.Text = "Store: Pathmark Elizabeth"
        '
        'statuslabelAllStoreItems
        '
        Me.statuslabelAllStoreItems.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.statuslabelAllStoreItems.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.statuslabelAllStoreItems.Name = "statuslabelAllStoreItems"
        Me.statuslabelAllStoreItems.Size = New System.Drawing.Size(121, 19)
        Me.statuslabelAllStoreItems.Text = "Master list: 250 items"
        '
        'statuslabelListItems
        '
        Me.statuslabelListItems.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All
        Me.statuslabelListItems.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.statuslabelListItems.Name = "statuslabelListItems"
        Me.statuslabelListItems.Size = New System.Drawing.Size(119, 19)
        Me.statuslabelListItems.Text = "Current list: 20 items"
        '
        'statuslabelHelp
        '
        Me.statuslabelHelp.ForeColor = System.Drawing.Color.SaddleBrown
        Me.statuslabelHelp.Name = "statuslabelHelp"
        Me.statuslabelHelp.Size = New System.Drawing.Size(0, 19)
        Me.statuslabelHelp.Visible = False
        '
        'TopMenuStrip
        '
        Me.TopMenuStrip.AllowMerge = False
        Me.TopMenuStrip.BackColor = System.Drawing.Color.Transparent
        Me.TopMenuStrip.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.TopMenuStrip.Font = New System.Drawing.Font("Calibri", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TopMenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.StoreToolStripMenuItem, Me.ListToolStripMenuItem, Me.RecipeToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.TopMenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.TopMenuStrip.Name = "TopMenuStrip"
        Me.TopMenuStrip.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.TopMenuStrip.Size = New System.Drawing.Size(964, 24)
        Me.TopMenuStrip.TabIndex = 43
        Me.TopMenuStrip.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PreferencesMenuItem, Me.ExitMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(48, 20)
        Me.FileToolStripMenuItem.Text = "&Main"
        '
        'PreferencesMenuItem
        '
        Me.PreferencesMenuItem.Name = "PreferencesMenuItem"
        Me.PreferencesMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.PreferencesMenuItem.Text = "&Preferences"
        '
        'ExitMenuItem
        '
        Me.ExitMenuItem.Name = "ExitMenuItem"
        Me.ExitMenuItem.Size = New System.Drawing.Size(138, 22)
        Me.ExitMenuItem.Text = "E&xit"
        '
        'StoreToolStripMenuItem
        '
        Me.StoreToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.StoreToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EditCurrentStoreMenuItem, Me.ToolStripSeparator1, Me.SelectStoreMenuItem, Me.NewStoreMenuItem, Me.DeleteAStoreMenuItem, Me.ToolStripSeparator2, Me.ImportStoreDataMenuItem, Me.ExportStoreDataMenuItem})
        Me.StoreToolStripMenuItem.Name = "StoreToolStripMenuItem"
        Me.StoreToolStripMenuItem.Size = New System.Drawing.Size(47, 20)
        Me.StoreToolStripMenuItem.Text = "&Store"
        '
        'EditCurrentStoreMenuItem
        '
        Me.EditCurrentStoreMenuItem.Name = "EditCurrentStoreMenuItem"
        Me.EditCurrentStoreMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.EditCurrentStoreMenuItem.Text = "&Edit Current Store"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(173, 6)
        '
        'SelectStoreMenuItem
        '
        Me.SelectStoreMenuItem.Name = "SelectStoreMenuItem"
        Me.SelectStoreMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.SelectStoreMenuItem.Text = "&Select a Store"
        '
        'NewStoreMenuItem
        '
        Me.NewStoreMenuItem.Name = "NewStoreMenuItem"
        Me.NewStoreMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.NewStoreMenuItem.Text = "Create a &New Store"
        '
        'DeleteAStoreMenuItem
        '
        Me.DeleteAStoreMenuItem.Name = "DeleteAStoreMenuItem"
        Me.DeleteAStoreMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.DeleteAStoreMenuItem.Text = "&Delete a Store"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(173, 6)
        '
        'ImportStoreDataMenuItem
        '
        Me.ImportStoreDataMenuItem.Name = "ImportStoreDataMenuItem"
        Me.ImportStoreDataMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.ImportStoreDataMenuItem.Text = "&Import Store Data"
        '
        'ExportStoreDataMenuItem
        '
        Me.ExportStoreDataMenuItem.Name = "ExportStoreDataMenuItem"
        Me.ExportStoreDataMenuItem.Size = New System.Drawing.Size(176, 22)
        Me.ExportStoreDataMenuItem.Text = "&Export Store Data"
        '
        'ListToolStripMenuItem
        '
        Me.ListToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ListToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeliverCurrentListMenuItem, Me.ClearCurrentListMenuItem, Me.ToolStripSeparator3, Me.SaveCurrentListMenuItem, Me.InsertSavedListMenuItem, Me.DeleteSavedListMenuItem})
        Me.ListToolStripMenuItem.Name = "ListToolStripMenuItem"
        Me.ListToolStripMenuItem.Size = New System.Drawing.Size(38, 20)
        Me.ListToolStripMenuItem.Text = "&List"
        '
        'DeliverCurrentListMenuItem
        '
        Me.DeliverCurrentListMenuItem.Enabled = False
        Me.DeliverCurrentListMenuItem.Name = "DeliverCurrentListMenuItem"
        Me.DeliverCurrentListMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.DeliverCurrentListMenuItem.Text = "&Deliver Current List"
        '
        'ClearCurrentListMenuItem
        '
        Me.ClearCurrentListMenuItem.Enabled = False
        Me.ClearCurrentListMenuItem.Name = "ClearCurrentListMenuItem"
        Me.ClearCurrentListMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.ClearCurrentListMenuItem.Text = "&Clear Current List"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(176, 6)
        '
        'SaveCurrentListMenuItem
        '
        Me.SaveCurrentListMenuItem.Enabled = False
        Me.SaveCurrentListMenuItem.Name = "SaveCurrentListMenuItem"
        Me.SaveCurrentListMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.SaveCurrentListMenuItem.Text = "&Save Current List"
        '
        'InsertSavedListMenuItem
        '
        Me.InsertSavedListMenuItem.Name = "InsertSavedListMenuItem"
        Me.InsertSavedListMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.InsertSavedListMenuItem.Text = "&Insert a Saved List"
        '
        'DeleteSavedListMenuItem
        '
        Me.DeleteSavedListMenuItem.Name = "DeleteSavedListMenuItem"
        Me.DeleteSavedListMenuItem.Size = New System.Drawing.Size(179, 22)
        Me.DeleteSavedListMenuItem.Text = "D&elete a Saved List"
        '
        'RecipeToolStripMenuItem
        '
        Me.RecipeToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.RecipeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InsertRecipeMenuItem, Me.SaveRecipeToolStripMenuItem, Me.DeletedSavedRecipeMenuItem})
        Me.RecipeToolStripMenuItem.Name = "RecipeToolStripMenuItem"
        Me.RecipeToolStripMenuItem.Size = New System.Drawing.Size(55, 20)
        Me.RecipeToolStripMenuItem.Text = "&Recipe"
        '
        'InsertRecipeMenuItem
        '
        Me.InsertRecipeMenuItem.Name = "InsertRecipeMenuItem"
        Me.InsertRecipeMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.InsertRecipeMenuItem.Text = "&Insert a Saved Recipe"
        '
        'SaveRecipeToolStripMenuItem
        '
        Me.SaveRecipeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveRecipeEntireListMenuItem, Me.SaveRecipeSelectedMenuItem})
        Me.SaveRecipeToolStripMenuItem.Name = "SaveRecipeToolStripMenuItem"
        Me.SaveRecipeToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.SaveRecipeToolStripMenuItem.Text = "Sa&ve Recipe"
        '
        'SaveRecipeEntireListMenuItem
        '
        Me.SaveRecipeEntireListMenuItem.Enabled = False
        Me.SaveRecipeEntireListMenuItem.Name = "SaveRecipeEntireListMenuItem"
        Me.SaveRecipeEntireListMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.SaveRecipeEntireListMenuItem.Text = "&Entire Current Shopping List"
        '
        'SaveRecipeSelectedMenuItem
        '
        Me.SaveRecipeSelectedMenuItem.Enabled = False
        Me.SaveRecipeSelectedMenuItem.Name = "SaveRecipeSelectedMenuItem"
        Me.SaveRecipeSelectedMenuItem.Size = New System.Drawing.Size(225, 22)
        Me.SaveRecipeSelectedMenuItem.Text = "&Selected Items Only"
        '
        'DeletedSavedRecipeMenuItem
        '
        Me.DeletedSavedRecipeMenuItem.Name = "DeletedSavedRecipeMenuItem"
        Me.DeletedSavedRecipeMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.DeletedSavedRecipeMenuItem.Text = "&Delete a Saved Recipe"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HelpContentsMenuItem, Me.HelpIntroductionMenuItem, Me.HelpGettingStartedMenuItem, Me.HelpTipsMenuItem, Me.EnterRegistrationCodeMenuItem, Me.HelpAboutMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.ShowShortcutKeys = False
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'HelpContentsMenuItem
        '
        Me.HelpContentsMenuItem.Name = "HelpContentsMenuItem"
        Me.HelpContentsMenuItem.Size = New System.Drawing.Size(206, 22)
        Me.HelpContentsMenuItem.Text = "&Contents"
        '
        'HelpIntroductionMenuItem
        '
        Me.HelpIntroductionMenuItem.Name = "HelpIntroductionMenuItem"
        Me.HelpIntroductionMenuItem.Size = New System.Drawing.Size(206, 22)
        Me.HelpIntroductionMenuItem.Text = "&Introduction to SLM"
        '
        'HelpGettingStartedMenuItem
        '
        Me.HelpGettingStartedMenuItem.Name = "HelpGettingStartedMenuItem"
        Me.HelpGettingStartedMenuItem.Size = New System.Drawing.Size(206, 22)
        Me.HelpGettingStartedMenuItem.Text = "&Getting Started with SLM"
        '
        'HelpTipsMenuItem
        '
        Me.HelpTipsMenuItem.Name = "HelpTipsMenuItem"
        Me.HelpTipsMenuItem.Size = New System.Drawing.Size(206, 22)
        Me.HelpTipsMenuItem.Text = "SLM &Tips"
        '
        'EnterRegistrationCodeMenuItem
        '
        Me.EnterRegistrationCodeMenuItem.Name = "EnterRegistrationCodeMenuItem"
        Me.EnterRegistrationCodeMenuItem.Size = New System.Drawing.Size(206, 22)
        Me.EnterRegistrationCodeMenuItem.Text = "Enter Registration Code"
        '
        'HelpAboutMenuItem
        '
        Me.HelpAboutMenuItem.Name = "HelpAboutMenuItem"
        Me.HelpAboutMenuItem.Size = New System.Drawing.Size(206, 22)
        Me.HelpAboutMenuItem.Text = "&About SLM"
        '
        'timerHelp
        '
        Me.timerHelp.Interval = 1000
        '
        'panelMasterList
        '
        Me.panelMasterList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelMasterList.BackColor = System.Drawing.Color.Transparent
        Me.panelMasterList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelMasterList.Controls.Add(Me.lstMasterList)
        Me.panelMasterList.Controls.Add(Me.panelMasterListControls)
        Me.panelMasterList.Location = New System.Drawing.Point(228, 120)
        Me.panelMasterList.Name = "panelMasterList"
        Me.panelMasterList.Size = New System.Drawing.Size(555, 509)
        Me.panelMasterList.TabIndex = 44
        '
        'lstMasterList
        '
        Me.lstMasterList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstMasterList.ColumnWidth = 165
        Me.lstMasterList.ContextMenuStrip = Me.ContextMenuMasterList
        Me.lstMasterList.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstMasterList.HorizontalScrollbar = True
        Me.lstMasterList.Location = New System.Drawing.Point(0, 0)
        Me.lstMasterList.MultiColumn = True
        Me.lstMasterList.Name = "lstMasterList"
        Me.lstMasterList.Size = New System.Drawing.Size(553, 433)
        Me.lstMasterList.Sorted = True
        Me.lstMasterList.TabIndex = 39
        '
        'panelMasterListControls
        '
        Me.panelMasterListControls.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelMasterListControls.Controls.Add(Me.lblQuickFind)
        Me.panelMasterListControls.Controls.Add(Me.txtQuickFind)
        Me.panelMasterListControls.Controls.Add(Me.panelQuickAmount)
        Me.panelMasterListControls.Controls.Add(Me.pictClearQuickFind)
        Me.panelMasterListControls.Controls.Add(Me.lblQuickAmount)
        Me.panelMasterListControls.Controls.Add(Me.panelJumpTo)
        Me.panelMasterListControls.Location = New System.Drawing.Point(0, 436)
        Me.panelMasterListControls.Name = "panelMasterListControls"
        Me.panelMasterListControls.Size = New System.Drawing.Size(553, 71)
        Me.panelMasterListControls.TabIndex = 44
        '
        'lblQuickFind
        '
        Me.lblQuickFind.AutoSize = True
        Me.lblQuickFind.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQuickFind.Location = New System.Drawing.Point(5, 10)
        Me.lblQuickFind.Name = "lblQuickFind"
        Me.lblQuickFind.Size = New System.Drawing.Size(63, 14)
        Me.lblQuickFind.TabIndex = 40
        Me.lblQuickFind.Text = "&Quick find:"
        '
        'txtQuickFind
        '
        Me.txtQuickFind.Location = New System.Drawing.Point(73, 7)
        Me.txtQuickFind.MaxLength = 30
        Me.txtQuickFind.Name = "txtQuickFind"
        Me.txtQuickFind.Size = New System.Drawing.Size(85, 20)
        Me.txtQuickFind.TabIndex = 42
        '
        'panelQuickAmount
        '
        Me.panelQuickAmount.BackColor = System.Drawing.Color.Transparent
        Me.panelQuickAmount.Controls.Add(Me.pictClearQuickComment)
        Me.panelQuickAmount.Controls.Add(Me.butNumPoint)
        Me.panelQuickAmount.Controls.Add(Me.lblQuickComment)
        Me.panelQuickAmount.Controls.Add(Me.comboUnit)
        Me.panelQuickAmount.Controls.Add(Me.butNum0)
        Me.panelQuickAmount.Controls.Add(Me.butNum9)
        Me.panelQuickAmount.Controls.Add(Me.butNum8)
        Me.panelQuickAmount.Controls.Add(Me.butNum7)
        Me.panelQuickAmount.Controls.Add(Me.butNum6)
        Me.panelQuickAmount.Controls.Add(Me.butNum5)
        Me.panelQuickAmount.Controls.Add(Me.butNum4)
        Me.panelQuickAmount.Controls.Add(Me.butNum3)
        Me.panelQuickAmount.Controls.Add(Me.butNum2)
        Me.panelQuickAmount.Controls.Add(Me.butNum1)
        Me.panelQuickAmount.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.panelQuickAmount.Location = New System.Drawing.Point(73, 37)
        Me.panelQuickAmount.Name = "panelQuickAmount"
        Me.panelQuickAmount.Size = New System.Drawing.Size(481, 27)
        Me.panelQuickAmount.TabIndex = 38
        '
        'pictClearQuickComment
        '
        Me.pictClearQuickComment.BackColor = System.Drawing.Color.Transparent
        Me.pictClearQuickComment.Image = CType(resources.GetObject("pictClearQuickComment.Image"), System.Drawing.Image)
        Me.pictClearQuickComment.Location = New System.Drawing.Point(439, 8)
        Me.pictClearQuickComment.Name = "pictClearQuickComment"
        Me.pictClearQuickComment.Size = New System.Drawing.Size(13, 13)
        Me.pictClearQuickComment.TabIndex = 34
        Me.pictClearQuickComment.TabStop = False
        '
        'butNumPoint
        '
        Me.butNumPoint.Location = New System.Drawing.Point(262, 1)
        Me.butNumPoint.Name = "butNumPoint"
        Me.butNumPoint.Size = New System.Drawing.Size(25, 23)
        Me.butNumPoint.TabIndex = 29
        Me.butNumPoint.Text = "."
        Me.butNumPoint.UseVisualStyleBackColor = True
        '
        'lblQuickComment
        '
        Me.lblQuickComment.BackColor = System.Drawing.SystemColors.Control
        Me.lblQuickComment.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblQuickComment.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQuickComment.Location = New System.Drawing.Point(292, 2)
        Me.lblQuickComment.Name = "lblQuickComment"
        Me.lblQuickComment.Size = New System.Drawing.Size(41, 21)
        Me.lblQuickComment.TabIndex = 30
        Me.lblQuickComment.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'comboUnit
        '
        Me.comboUnit.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboUnit.FormattingEnabled = True
        Me.comboUnit.Location = New System.Drawing.Point(343, 2)
        Me.comboUnit.Name = "comboUnit"
        Me.comboUnit.Size = New System.Drawing.Size(88, 21)
        Me.comboUnit.TabIndex = 31
        '
        'butNum0
        '
        Me.butNum0.Location = New System.Drawing.Point(236, 1)
        Me.butNum0.Name = "butNum0"
        Me.butNum0.Size = New System.Drawing.Size(25, 23)
        Me.butNum0.TabIndex = 28
        Me.butNum0.Text = "0"
        Me.butNum0.UseVisualStyleBackColor = True
        '
        'butNum9
        '
        Me.butNum9.Location = New System.Drawing.Point(210, 1)
        Me.butNum9.Name = "butNum9"
        Me.butNum9.Size = New System.Drawing.Size(25, 23)
        Me.butNum9.TabIndex = 27
        Me.butNum9.Text = "9"
        Me.butNum9.UseVisualStyleBackColor = True
        '
        'butNum8
        '
        Me.butNum8.Location = New System.Drawing.Point(184, 1)
        Me.butNum8.Name = "butNum8"
        Me.butNum8.Size = New System.Drawing.Size(25, 23)
        Me.butNum8.TabIndex = 26
        Me.butNum8.Text = "8"
        Me.butNum8.UseVisualStyleBackColor = True
        '
        'butNum7
        '
        Me.butNum7.Location = New System.Drawing.Point(158, 1)
        Me.butNum7.Name = "butNum7"
        Me.butNum7.Size = New System.Drawing.Size(25, 23)
        Me.butNum7.TabIndex = 25
        Me.butNum7.Text = "7"
        Me.butNum7.UseVisualStyleBackColor = True
        '
        'butNum6
        '
        Me.butNum6.Location = New System.Drawing.Point(132, 1)
        Me.butNum6.Name = "butNum6"
        Me.butNum6.Size = New System.Drawing.Size(25, 23)
        Me.butNum6.TabIndex = 24
        Me.butNum6.Text = "6"
        Me.butNum6.UseVisualStyleBackColor = True
        '
        'butNum5
        '
        Me.butNum5.Location = New System.Drawing.Point(106, 1)
        Me.butNum5.Name = "butNum5"
        Me.butNum5.Size = New System.Drawing.Size(25, 23)
        Me.butNum5.TabIndex = 23
        Me.butNum5.Text = "5"
        Me.butNum5.UseVisualStyleBackColor = True
        '
        'butNum4
        '
        Me.butNum4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butNum4.Location = New System.Drawing.Point(80, 1)
        Me.butNum4.Name = "butNum4"
        Me.butNum4.Size = New System.Drawing.Size(25, 23)
        Me.butNum4.TabIndex = 22
        Me.butNum4.Text = "4"
        Me.butNum4.UseVisualStyleBackColor = True
        '
        'butNum3
        '
        Me.butNum3.Location = New System.Drawing.Point(54, 1)
        Me.butNum3.Name = "butNum3"
        Me.butNum3.Size = New System.Drawing.Size(25, 23)
        Me.butNum3.TabIndex = 21
        Me.butNum3.Text = "3"
        Me.butNum3.UseVisualStyleBackColor = True
        '
        'butNum2
        '
        Me.butNum2.Location = New System.Drawing.Point(28, 1)
        Me.butNum2.Name = "butNum2"
        Me.butNum2.Size = New System.Drawing.Size(25, 23)
        Me.butNum2.TabIndex = 20
        Me.butNum2.Text = "2"
        Me.butNum2.UseVisualStyleBackColor = True
        '
        'butNum1
        '
        Me.butNum1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butNum1.Location = New System.Drawing.Point(2, 1)
        Me.butNum1.Name = "butNum1"
        Me.butNum1.Size = New System.Drawing.Size(25, 23)
        Me.butNum1.TabIndex = 19
        Me.butNum1.Text = "1"
        Me.butNum1.UseVisualStyleBackColor = True
        '
        'pictClearQuickFind
        '
        Me.pictClearQuickFind.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.pictClearQuickFind.BackColor = System.Drawing.Color.Transparent
        Me.pictClearQuickFind.Image = CType(resources.GetObject("pictClearQuickFind.Image"), System.Drawing.Image)
        Me.pictClearQuickFind.Location = New System.Drawing.Point(163, 12)
        Me.pictClearQuickFind.Name = "pictClearQuickFind"
        Me.pictClearQuickFind.Size = New System.Drawing.Size(13, 13)
        Me.pictClearQuickFind.TabIndex = 41
        Me.pictClearQuickFind.TabStop = False
        '
        'lblQuickAmount
        '
        Me.lblQuickAmount.AutoSize = True
        Me.lblQuickAmount.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQuickAmount.Location = New System.Drawing.Point(5, 42)
        Me.lblQuickAmount.Name = "lblQuickAmount"
        Me.lblQuickAmount.Size = New System.Drawing.Size(64, 14)
        Me.lblQuickAmount.TabIndex = 37
        Me.lblQuickAmount.Text = "Quic&k Amt:"
        '
        'panelJumpTo
        '
        Me.panelJumpTo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelJumpTo.BackColor = System.Drawing.Color.Transparent
        Me.panelJumpTo.Controls.Add(Me.lblJumpB)
        Me.panelJumpTo.Controls.Add(Me.lblJumpA)
        Me.panelJumpTo.Controls.Add(Me.lblJumpC)
        Me.panelJumpTo.Controls.Add(Me.lblJumpD)
        Me.panelJumpTo.Controls.Add(Me.lblJumpE)
        Me.panelJumpTo.Controls.Add(Me.lblJumpZ)
        Me.panelJumpTo.Controls.Add(Me.lblJumpF)
        Me.panelJumpTo.Controls.Add(Me.lblJumpY)
        Me.panelJumpTo.Controls.Add(Me.lblJumpG)
        Me.panelJumpTo.Controls.Add(Me.lblJumpX)
        Me.panelJumpTo.Controls.Add(Me.lblJumpH)
        Me.panelJumpTo.Controls.Add(Me.lblJumpW)
        Me.panelJumpTo.Controls.Add(Me.lblJumpI)
        Me.panelJumpTo.Controls.Add(Me.lblJumpV)
        Me.panelJumpTo.Controls.Add(Me.lblJumpJ)
        Me.panelJumpTo.Controls.Add(Me.lblJumpU)
        Me.panelJumpTo.Controls.Add(Me.lblJumpK)
        Me.panelJumpTo.Controls.Add(Me.lblJumpT)
        Me.panelJumpTo.Controls.Add(Me.lblJumpL)
        Me.panelJumpTo.Controls.Add(Me.lblJumpS)
        Me.panelJumpTo.Controls.Add(Me.lblJumpM)
        Me.panelJumpTo.Controls.Add(Me.lblJumpR)
        Me.panelJumpTo.Controls.Add(Me.lblJumpN)
        Me.panelJumpTo.Controls.Add(Me.lblJumpQ)
        Me.panelJumpTo.Controls.Add(Me.lblJumpO)
        Me.panelJumpTo.Controls.Add(Me.lblJumpP)
        Me.panelJumpTo.Controls.Add(Me.lblJumpTo)
        Me.panelJumpTo.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.panelJumpTo.Location = New System.Drawing.Point(226, 5)
        Me.panelJumpTo.Name = "panelJumpTo"
        Me.panelJumpTo.Size = New System.Drawing.Size(318, 24)
        Me.panelJumpTo.TabIndex = 43
        '
        'lblJumpB
        '
        Me.lblJumpB.BackColor = System.Drawing.Color.Transparent
        Me.lblJumpB.Enabled = False
        Me.lblJumpB.Location = New System.Drawing.Point(59, 5)
        Me.lblJumpB.Name = "lblJumpB"
        Me.lblJumpB.Size = New System.Drawing.Size(10, 14)
        Me.lblJumpB.TabIndex = 8
        Me.lblJumpB.Text = "B"
        Me.lblJumpB.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblJumpA
        '
        Me.lblJumpA.BackColor = System.Drawing.Color.Transparent
        Me.lblJumpA.Enabled = False
        Me.lblJumpA.Location = New System.Drawing.Point(49, 5)
        Me.lblJumpA.Name = "lblJumpA"
        Me.lblJumpA.Size = New System.Drawing.Size(10, 14)
        Me.lblJumpA.TabIndex = 7
        Me.lblJumpA.Tag = "49"
        Me.lblJumpA.Text = "A"
        Me.lblJumpA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblJumpC
        '
        Me.lblJumpC.BackColor = System.Drawing.Color.Transparent
        Me.lblJumpC.Enabled = False
        Me.lblJumpC.Location = New System.Drawing.Point(69, 5)
        Me.lblJumpC.Name = "lblJumpC"
        Me.lblJumpC.Size = New System.Drawing.Size(10, 14)
        Me.lblJumpC.TabIndex = 9
        Me.lblJumpC.Text = "C"
        Me.lblJumpC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblJumpD
        '
        Me.lblJumpD.BackColor = System.Drawing.Color.Transparent
        Me.lblJumpD.Enabled = False
        Me.lblJumpD.Location = New System.Drawing.Point(79, 5)
        Me.lblJumpD.Name = "lblJumpD"
        Me.lblJumpD.Size = New System.Drawing.Size(10, 14)
        Me.lblJumpD.TabIndex = 10
        Me.lblJumpD.Text = "D"
        Me.lblJumpD.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblJumpE
        '
        Me.lblJumpE.BackColor = System.Drawing.Color.Transparent
        Me.lblJumpE.Enabled = False
        Me.lblJumpE.Location = New System.Drawing.Point(89, 5)
        Me.lblJumpE.Name = "lblJumpE"
        Me.lblJumpE.Size = New System.Drawing.Size(10, 14)
        Me.lblJumpE.TabIndex = 11
        Me.lblJumpE.Text = "E"
        Me.lblJumpE.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblJumpZ
        '
        Me.lblJumpZ.BackColor = System.Drawing.Color.Transparent
        Me.lblJumpZ.Enabled = False
        Me.lblJumpZ.Location = New System.Drawing.Point(297, 5)
        Me.lblJumpZ.Name = "lblJumpZ"
        Me.lblJumpZ.Size = New System.Drawing.Size(10, 14)
        Me.lblJumpZ.TabIndex = 32
        Me.lblJumpZ.Text = "Z"
        Me.lblJumpZ.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblJumpF
        '
        Me.lblJumpF.BackColor = System.Drawing.Color.Transparent
        Me.lblJumpF.Enabled = False
        Me.lblJumpF.Location = New System.Drawing.Point(99, 5)
        Me.lblJumpF.Name = "lblJumpF"
        Me.lblJumpF.Size = New System.Drawing.Size(10, 14)
        Me.lblJumpF.TabIndex = 12
        Me.lblJumpF.Text = "F"
        Me.lblJumpF.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblJumpY
        '
        Me.lblJumpY.BackColor = System.Drawing.Color.Transparent
        Me.lblJumpY.Enabled = False
        Me.lblJumpY.Location = New System.Drawing.Point(287, 5)
        Me.lblJumpY.Name = "lblJumpY"
        Me.lblJumpY.Size = New System.Drawing.Size(10, 14)
        Me.lblJumpY.TabIndex = 31
        Me.lblJumpY.Text = "Y"
        Me.lblJumpY.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblJumpG
        '
        Me.lblJumpG.BackColor = System.Drawing.Color.Transparent
        Me.lblJumpG.Enabled = False
        Me.lblJumpG.Location = New System.Drawing.Point(109, 5)
        Me.lblJumpG.Name = "lblJumpG"
        Me.lblJumpG.Size = New System.Drawing.Size(10, 14)
        Me.lblJumpG.TabIndex = 13
        Me.lblJumpG.Text = "G"
        Me.lblJumpG.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblJumpX
        '
        Me.lblJumpX.BackColor = System.Drawing.Color.Transparent
        Me.lblJumpX.Enabled = False
        Me.lblJumpX.Location = New System.Drawing.Point(277, 5)
        Me.lblJumpX.Name = "lblJumpX"
        Me.lblJumpX.Size = New System.Drawing.Size(10, 14)
        Me.lblJumpX.TabIndex = 30
        Me.lblJumpX.Text = "X"
        Me.lblJumpX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblJumpH
        '
        Me.lblJumpH.BackColor = System.Drawing.Color.Transparent
        Me.lblJumpH.Enabled = False
        Me.lblJumpH.Location = New System.Drawing.Point(119, 5)
        Me.lblJumpH.Name = "lblJumpH"
        Me.lblJumpH.Size = New System.Drawing.Size(10, 14)
        Me.lblJumpH.TabIndex = 14
        Me.lblJumpH.Text = "H"
        Me.lblJumpH.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblJumpW
        '
        Me.lblJumpW.BackColor = System.Drawing.Color.Transparent
        Me.lblJumpW.Enabled = False
        Me.lblJumpW.Location = New System.Drawing.Point(264, 5)
        Me.lblJumpW.Name = "lblJumpW"
        Me.lblJumpW.Size = New System.Drawing.Size(13, 14)
        Me.lblJumpW.TabIndex = 29
        Me.lblJumpW.Text = "W"
        Me.lblJumpW.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblJumpI
        '
        Me.lblJumpI.BackColor = System.Drawing.Color.Transparent
        Me.lblJumpI.Enabled = False
        Me.lblJumpI.Location = New System.Drawing.Point(130, 5)
        Me.lblJumpI.Name = "lblJumpI"
        Me.lblJumpI.Size = New System.Drawing.Size(10, 14)
        Me.lblJumpI.TabIndex = 15
        Me.lblJumpI.Text = "I"
        Me.lblJumpI.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblJumpV
        '
        Me.lblJumpV.BackColor = System.Drawing.Color.Transparent
        Me.lblJumpV.Enabled = False
        Me.lblJumpV.Location = New System.Drawing.Point(254, 5)
        Me.lblJumpV.Name = "lblJumpV"
        Me.lblJumpV.Size = New System.Drawing.Size(10, 14)
        Me.lblJumpV.TabIndex = 28
        Me.lblJumpV.Text = "V"
        Me.lblJumpV.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblJumpJ
        '
        Me.lblJumpJ.BackColor = System.Drawing.Color.Transparent
        Me.lblJumpJ.Enabled = False
        Me.lblJumpJ.Location = New System.Drawing.Point(137, 5)
        Me.lblJumpJ.Name = "lblJumpJ"
        Me.lblJumpJ.Size = New System.Drawing.Size(10, 14)
        Me.lblJumpJ.TabIndex = 16
        Me.lblJumpJ.Text = "J"
        Me.lblJumpJ.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblJumpU
        '
        Me.lblJumpU.BackColor = System.Drawing.Color.Transparent
        Me.lblJumpU.Enabled = False
        Me.lblJumpU.Location = New System.Drawing.Point(244, 5)
        Me.lblJumpU.Name = "lblJumpU"
        Me.lblJumpU.Size = New System.Drawing.Size(10, 14)
        Me.lblJumpU.TabIndex = 27
        Me.lblJumpU.Text = "U"
        Me.lblJumpU.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblJumpK
        '
        Me.lblJumpK.BackColor = System.Drawing.Color.Transparent
        Me.lblJumpK.Enabled = False
        Me.lblJumpK.Location = New System.Drawing.Point(145, 5)
        Me.lblJumpK.Name = "lblJumpK"
        Me.lblJumpK.Size = New System.Drawing.Size(10, 14)
        Me.lblJumpK.TabIndex = 17
        Me.lblJumpK.Text = "K"
        Me.lblJumpK.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblJumpT
        '
        Me.lblJumpT.BackColor = System.Drawing.Color.Transparent
        Me.lblJumpT.Enabled = False
        Me.lblJumpT.Location = New System.Drawing.Point(234, 5)
        Me.lblJumpT.Name = "lblJumpT"
        Me.lblJumpT.Size = New System.Drawing.Size(10, 14)
        Me.lblJumpT.TabIndex = 26
        Me.lblJumpT.Text = "T"
        Me.lblJumpT.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblJumpL
        '
        Me.lblJumpL.BackColor = System.Drawing.Color.Transparent
        Me.lblJumpL.Enabled = False
        Me.lblJumpL.Location = New System.Drawing.Point(155, 5)
        Me.lblJumpL.Name = "lblJumpL"
        Me.lblJumpL.Size = New System.Drawing.Size(10, 14)
        Me.lblJumpL.TabIndex = 18
        Me.lblJumpL.Text = "L"
        Me.lblJumpL.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblJumpS
        '
        Me.lblJumpS.BackColor = System.Drawing.Color.Transparent
        Me.lblJumpS.Enabled = False
        Me.lblJumpS.Location = New System.Drawing.Point(224, 5)
        Me.lblJumpS.Name = "lblJumpS"
        Me.lblJumpS.Size = New System.Drawing.Size(10, 14)
        Me.lblJumpS.TabIndex = 25
        Me.lblJumpS.Text = "S"
        Me.lblJumpS.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblJumpM
        '
        Me.lblJumpM.BackColor = System.Drawing.Color.Transparent
        Me.lblJumpM.Enabled = False
        Me.lblJumpM.Location = New System.Drawing.Point(163, 5)
        Me.lblJumpM.Name = "lblJumpM"
        Me.lblJumpM.Size = New System.Drawing.Size(12, 14)
        Me.lblJumpM.TabIndex = 19
        Me.lblJumpM.Text = "M"
        Me.lblJumpM.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblJumpR
        '
        Me.lblJumpR.BackColor = System.Drawing.Color.Transparent
        Me.lblJumpR.Enabled = False
        Me.lblJumpR.Location = New System.Drawing.Point(214, 5)
        Me.lblJumpR.Name = "lblJumpR"
        Me.lblJumpR.Size = New System.Drawing.Size(10, 14)
        Me.lblJumpR.TabIndex = 24
        Me.lblJumpR.Text = "R"
        Me.lblJumpR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblJumpN
        '
        Me.lblJumpN.BackColor = System.Drawing.Color.Transparent
        Me.lblJumpN.Enabled = False
        Me.lblJumpN.Location = New System.Drawing.Point(174, 5)
        Me.lblJumpN.Name = "lblJumpN"
        Me.lblJumpN.Size = New System.Drawing.Size(10, 14)
        Me.lblJumpN.TabIndex = 20
        Me.lblJumpN.Text = "N"
        Me.lblJumpN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblJumpQ
        '
        Me.lblJumpQ.BackColor = System.Drawing.Color.Transparent
        Me.lblJumpQ.Enabled = False
        Me.lblJumpQ.Location = New System.Drawing.Point(204, 5)
        Me.lblJumpQ.Name = "lblJumpQ"
        Me.lblJumpQ.Size = New System.Drawing.Size(10, 14)
        Me.lblJumpQ.TabIndex = 23
        Me.lblJumpQ.Text = "Q"
        Me.lblJumpQ.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblJumpO
        '
        Me.lblJumpO.BackColor = System.Drawing.Color.Transparent
        Me.lblJumpO.Enabled = False
        Me.lblJumpO.Location = New System.Drawing.Point(184, 5)
        Me.lblJumpO.Name = "lblJumpO"
        Me.lblJumpO.Size = New System.Drawing.Size(10, 14)
        Me.lblJumpO.TabIndex = 21
        Me.lblJumpO.Text = "O"
        Me.lblJumpO.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblJumpP
        '
        Me.lblJumpP.BackColor = System.Drawing.Color.Transparent
        Me.lblJumpP.Enabled = False
        Me.lblJumpP.Location = New System.Drawing.Point(194, 5)
        Me.lblJumpP.Name = "lblJumpP"
        Me.lblJumpP.Size = New System.Drawing.Size(10, 14)
        Me.lblJumpP.TabIndex = 22
        Me.lblJumpP.Text = "P"
        Me.lblJumpP.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblJumpTo
        '
        Me.lblJumpTo.AutoSize = True
        Me.lblJumpTo.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblJumpTo.Location = New System.Drawing.Point(-4, 6)
        Me.lblJumpTo.Name = "lblJumpTo"
        Me.lblJumpTo.Size = New System.Drawing.Size(52, 14)
        Me.lblJumpTo.TabIndex = 35
        Me.lblJumpTo.Text = "Jump to:"
        Me.lblJumpTo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'panelShoppingList
        '
        Me.panelShoppingList.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.panelShoppingList.BackColor = System.Drawing.Color.Transparent
        Me.panelShoppingList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panelShoppingList.Controls.Add(Me.panelShoppingListButtons)
        Me.panelShoppingList.Controls.Add(Me.lstShoppingList)
        Me.panelShoppingList.Location = New System.Drawing.Point(10, 120)
        Me.panelShoppingList.MinimumSize = New System.Drawing.Size(210, 2)
        Me.panelShoppingList.Name = "panelShoppingList"
        Me.panelShoppingList.Size = New System.Drawing.Size(210, 509)
        Me.panelShoppingList.TabIndex = 44
        '
        'panelShoppingListButtons
        '
        Me.panelShoppingListButtons.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.panelShoppingListButtons.Controls.Add(Me.butRemoveItem)
        Me.panelShoppingListButtons.Controls.Add(Me.butDone)
        Me.panelShoppingListButtons.Controls.Add(Me.butComment)
        Me.panelShoppingListButtons.Location = New System.Drawing.Point(0, 436)
        Me.panelShoppingListButtons.Name = "panelShoppingListButtons"
        Me.panelShoppingListButtons.Size = New System.Drawing.Size(208, 71)
        Me.panelShoppingListButtons.TabIndex = 46
        '
        'butRemoveItem
        '
        Me.butRemoveItem.AccessibleDescription = ""
        Me.butRemoveItem.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.butRemoveItem.Enabled = False
        Me.butRemoveItem.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butRemoveItem.Location = New System.Drawing.Point(104, 4)
        Me.butRemoveItem.Name = "butRemoveItem"
        Me.butRemoveItem.Size = New System.Drawing.Size(95, 26)
        Me.butRemoveItem.TabIndex = 19
        Me.butRemoveItem.Text = "Remo&ve Item"
        Me.butRemoveItem.UseVisualStyleBackColor = True
        '
        'butDone
        '
        Me.butDone.AccessibleDescription = "Click to print your shopping list when complete."
        Me.butDone.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.butDone.Enabled = False
        Me.butDone.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butDone.Location = New System.Drawing.Point(6, 36)
        Me.butDone.Margin = New System.Windows.Forms.Padding(3, 3, 10, 3)
        Me.butDone.Name = "butDone"
        Me.butDone.Size = New System.Drawing.Size(194, 26)
        Me.butDone.TabIndex = 20
        Me.butDone.Text = "&DONE"
        Me.butDone.UseVisualStyleBackColor = True
        '
        'butComment
        '
        Me.butComment.AccessibleDescription = ""
        Me.butComment.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.butComment.Enabled = False
        Me.butComment.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.butComment.Location = New System.Drawing.Point(6, 4)
        Me.butComment.Name = "butComment"
        Me.butComment.Size = New System.Drawing.Size(95, 26)
        Me.butComment.TabIndex = 18
        Me.butComment.Text = "&Comment"
        Me.butComment.UseVisualStyleBackColor = True
        '
        'lstShoppingList
        '
        Me.lstShoppingList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lstShoppingList.ContextMenuStrip = Me.ContextMenuShoppingList
        Me.lstShoppingList.Location = New System.Drawing.Point(0, 0)
        Me.lstShoppingList.Name = "lstShoppingList"
        Me.lstShoppingList.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstShoppingList.Size = New System.Drawing.Size(208, 433)
        Me.lstShoppingList.Sorted = True
        Me.lstShoppingList.TabIndex = 17
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Calibri", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(10, 98)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(81, 17)
        Me.Label1.TabIndex = 45
        Me.Label1.Text = "Sh&opping List"
        '
        'lblMasterList
        '
        Me.lblMasterList.AutoSize = True
        Me.lblMasterList.BackColor = System.Drawing.Color.Transparent
        Me.lblMasterList.Font = New System.Drawing.Font("Calibri", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMasterList.Location = New System.Drawing.Point(225, 98)
        Me.lblMasterList.Name = "lblMasterList"
        Me.lblMasterList.Size = New System.Drawing.Size(90, 17)
        Me.lblMasterList.TabIndex = 46
        Me.lblMasterList.Text = "&All Store Items"
        '
        'pictTriangle
        '
        Me.pictTriangle.BackColor = System.Drawing.Color.Transparent
        Me.pictTriangle.ErrorImage = CType(resources.GetObject("pictTriangle.ErrorImage"), System.Drawing.Image)
        Me.pictTriangle.Image = CType(resources.GetObject("pictTriangle.Image"), System.Drawing.Image)
        Me.pictTriangle.Location = New System.Drawing.Point(785, 263)
        Me.pictTriangle.Name = "pictTriangle"
        Me.pictTriangle.Size = New System.Drawing.Size(8, 60)
        Me.pictTriangle.TabIndex = 47
        Me.pictTriangle.TabStop = False
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.BackgroundImage = My.Resources.Resources.background_orig
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(964, 662)
        Me.Controls.Add(Me.panelMasterList)
        Me.Controls.Add(Me.pictTriangle)
        Me.Controls.Add(Me.lblMasterList)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.panelShoppingList)
        Me.Controls.Add(Me.lblFly)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.TopMenuStrip)
        Me.Controls.Add(Me.panelCategories)
        Me.Controls.Add(Me.panelToolbar)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.TopMenuStrip
        Me.MinimumSize = New System.Drawing.Size(800, 450)
        Me.Name = "MainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Shopping List Manager"
        Me.panelToolbar.ResumeLayout(False)
        Me.panelCategories.ResumeLayout(False)
        Me.ContextMenuShoppingList.ResumeLayout(False)
        Me.ContextMenuMasterList.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.TopMenuStrip.ResumeLayout(False)
        Me.TopMenuStrip.PerformLayout()
        Me.panelMasterList.ResumeLayout(False)
        Me.panelMasterListControls.ResumeLayout(False)
        Me.panelMasterListControls.PerformLayout()
        Me.panelQuickAmount.ResumeLayout(False)
        CType(Me.pictClearQuickComment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pictClearQuickFind, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panelJumpTo.ResumeLayout(False)
        Me.panelJumpTo.PerformLayout()
        Me.panelShoppingList.ResumeLayout(False)
        Me.panelShoppingListButtons.ResumeLayout(False)
        CType(Me.pictTriangle, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
