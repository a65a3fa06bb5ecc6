Partial Class MainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents DeletedSavedRecipeMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpContentsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpIntroductionMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpAboutMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents panelToolbar As System.Windows.Forms.Panel
    Friend WithEvents panelCategories As System.Windows.Forms.Panel
    Friend WithEvents butCategory13 As System.Windows.Forms.Button
    Friend WithEvents butCategory12 As System.Windows.Forms.Button
    Friend WithEvents butCategory11 As System.Windows.Forms.Button
    Friend WithEvents butCategory10 As System.Windows.Forms.Button
    Friend WithEvents butCategory16 As System.Windows.Forms.Button
    Friend WithEvents butCategory15 As System.Windows.Forms.Button
    Friend WithEvents butCategory14 As System.Windows.Forms.Button
    Friend WithEvents ContextMenuShoppingList As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ContextMenuShoppingListRemoveItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuShoppingListSelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuShoppingListComment As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuMasterList As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ContextMenuMasterListAddItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuMasterListAddItemWithComment As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuMasterListAddItemWithCoupon As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents statuslabelHelp As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents timerHelp As System.Windows.Forms.Timer
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents panelMasterList As System.Windows.Forms.Panel
    Friend WithEvents txtQuickFind As System.Windows.Forms.TextBox
    Friend WithEvents pictClearQuickFind As System.Windows.Forms.PictureBox
    Friend WithEvents panelJumpTo As System.Windows.Forms.Panel
    Friend WithEvents lblJumpTo As System.Windows.Forms.Label
    Friend WithEvents lblJumpB As System.Windows.Forms.Label
    Friend WithEvents lblJumpA As System.Windows.Forms.Label
    Friend WithEvents lblJumpC As System.Windows.Forms.Label
    Friend WithEvents lblJumpD As System.Windows.Forms.Label
    Friend WithEvents lblJumpE As System.Windows.Forms.Label
    Friend WithEvents lblJumpZ As System.Windows.Forms.Label
    Friend WithEvents lblJumpF As System.Windows.Forms.Label
    Friend WithEvents lblJumpY As System.Windows.Forms.Label
    Friend WithEvents lblJumpG As System.Windows.Forms.Label
    Friend WithEvents lblJumpX As System.Windows.Forms.Label
    Friend WithEvents lblJumpH As System.Windows.Forms.Label

End Class
