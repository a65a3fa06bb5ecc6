Partial Class MainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents butSelectStore As System.Windows.Forms.Button
    Friend WithEvents butHelp As System.Windows.Forms.Button
    Friend WithEvents butPreferences As System.Windows.Forms.Button
    Friend WithEvents butPrint As System.Windows.Forms.Button
    Friend WithEvents butSaveRecipe As System.Windows.Forms.Button
    Friend WithEvents butLoadRecipe As System.Windows.Forms.Button
    Friend WithEvents butClearList As System.Windows.Forms.Button
    Friend WithEvents butSaveList As System.Windows.Forms.Button
    Friend WithEvents butLoadList As System.Windows.Forms.Button
    Friend WithEvents butAddStore As System.Windows.Forms.Button
    Friend WithEvents butEditStore As System.Windows.Forms.Button
    Friend WithEvents butCategory09 As System.Windows.Forms.Button
    Friend WithEvents butCategory08 As System.Windows.Forms.Button
    Friend WithEvents butCategory07 As System.Windows.Forms.Button
    Friend WithEvents butCategory06 As System.Windows.Forms.Button
    Friend WithEvents butCategory05 As System.Windows.Forms.Button
    Friend WithEvents butCategory04 As System.Windows.Forms.Button
    Friend WithEvents butCategory03 As System.Windows.Forms.Button
    Friend WithEvents butCategory02 As System.Windows.Forms.Button
    Friend WithEvents butCategory01 As System.Windows.Forms.Button
    Friend WithEvents butCategoriesAll As System.Windows.Forms.Button

    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents statuslabelStoreName As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents statuslabelAllStoreItems As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents statuslabelListItems As System.Windows.Forms.ToolStripStatusLabel

    Friend WithEvents lblFly As System.Windows.Forms.Label
    Friend WithEvents timerFlash As System.Windows.Forms.Timer
    Friend WithEvents TopMenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PreferencesMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StoreToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewStoreMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectStoreMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditCurrentStoreMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteAStoreMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeliverCurrentListMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveCurrentListMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClearCurrentListMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InsertSavedListMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeleteSavedListMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RecipeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveRecipeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveRecipeEntireListMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveRecipeSelectedMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InsertRecipeMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
