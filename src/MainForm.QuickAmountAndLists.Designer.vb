Partial Class MainForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblJumpW As System.Windows.Forms.Label
    Friend WithEvents lblJumpI As System.Windows.Forms.Label
    Friend WithEvents lblJumpV As System.Windows.Forms.Label
    Friend WithEvents lblJumpJ As System.Windows.Forms.Label
    Friend WithEvents lblJumpU As System.Windows.Forms.Label
    Friend WithEvents lblJumpK As System.Windows.Forms.Label
    Friend WithEvents lblJumpT As System.Windows.Forms.Label
    Friend WithEvents lblJumpL As System.Windows.Forms.Label
    Friend WithEvents lblJumpS As System.Windows.Forms.Label
    Friend WithEvents lblJumpM As System.Windows.Forms.Label
    Friend WithEvents lblJumpR As System.Windows.Forms.Label
    Friend WithEvents lblJumpN As System.Windows.Forms.Label
    Friend WithEvents lblJumpQ As System.Windows.Forms.Label
    Friend WithEvents lblJumpO As System.Windows.Forms.Label
    Friend WithEvents lblJumpP As System.Windows.Forms.Label
    Friend WithEvents lblQuickAmount As System.Windows.Forms.Label
    Friend WithEvents panelQuickAmount As System.Windows.Forms.Panel
    Friend WithEvents pictClearQuickComment As System.Windows.Forms.PictureBox
    Friend WithEvents butNumPoint As System.Windows.Forms.Button
    Friend WithEvents lblQuickComment As System.Windows.Forms.Label
    Friend WithEvents comboUnit As System.Windows.Forms.ComboBox
    Friend WithEvents butNum0 As System.Windows.Forms.Button
    Friend WithEvents butNum9 As System.Windows.Forms.Button
    Friend WithEvents butNum8 As System.Windows.Forms.Button
    Friend WithEvents butNum7 As System.Windows.Forms.Button
    Friend WithEvents butNum6 As System.Windows.Forms.Button
    Friend WithEvents butNum5 As System.Windows.Forms.Button
    Friend WithEvents butNum4 As System.Windows.Forms.Button
    Friend WithEvents butNum3 As System.Windows.Forms.Button
    Friend WithEvents butNum2 As System.Windows.Forms.Button
    Friend WithEvents butNum1 As System.Windows.Forms.Button
    Friend WithEvents lblQuickFind As System.Windows.Forms.Label
    Friend WithEvents lstMasterList As System.Windows.Forms.ListBox
    Friend WithEvents panelShoppingList As System.Windows.Forms.Panel
    Friend WithEvents butDone As System.Windows.Forms.Button
    Friend WithEvents butRemoveItem As System.Windows.Forms.Button
    Friend WithEvents butComment As System.Windows.Forms.Button
    Friend WithEvents lstShoppingList As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblMasterList As System.Windows.Forms.Label
End Class
