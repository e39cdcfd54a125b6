Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents AddDropDownButton As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolBarAddFilesMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolBarAddFolderMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextAddFilesMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FirstSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MatchCaseCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents ReplaceLabel As System.Windows.Forms.Label
    Friend WithEvents FolderColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents FileAddFolderMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileAddFilesMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SecondSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ContextEditorMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextSelectAllMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextInvertSelectionMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextRemoveSelectedMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClearListMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ThirdSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ViewDropDownButton As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolBarEditorMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DetailsMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PostFilterCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents HelpToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents FindButton As System.Windows.Forms.Button
End Class
