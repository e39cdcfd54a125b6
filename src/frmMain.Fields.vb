' Keeps the form's controls, menus, dialogs and image list as Friend WithEvents fields, so methods
' in the class can bind their events with Handles clauses, and assigning a new instance to a field
' moves those handlers onto it.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Fields"
    ''' <summary>
    ''' Every field below stays Nothing until an instance is assigned to it, so reading any of them
    ''' before the form builds its controls throws a NullReferenceException.
    ''' </summary>
    Friend WithEvents _menuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents _filesGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _filesToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents _filesListView As System.Windows.Forms.ListView
    Friend WithEvents _modeGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _findTextBox As System.Windows.Forms.TextBox
    Friend WithEvents _processGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents _progressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents _filesContextMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents _openSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _removeMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents _openFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents _filesImageList As System.Windows.Forms.ImageList
    Friend WithEvents _extensionsLabel As System.Windows.Forms.Label
    Friend WithEvents _folderBrowserDialog As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents _separator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents _secondColumnHeader As System.Windows.Forms.ColumnHeader
#End Region

End Class
