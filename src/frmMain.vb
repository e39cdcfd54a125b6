' Keeps a list of items, lets the user clear it or remove the selected entries, and refreshes a
' count after each change. File and folder additions open modal dialogs; chosen file paths, or a
' folder with a pattern and search option, go to frmScanning to be scanned. Menu handlers open the
' options, about and folder dialogs modally, centre the window or close it. On closing, the window
' state, and the location when the window is in its normal state, go to Settings and are saved.
Imports System.IO
Imports System.ComponentModel
Imports SearchOption = System.IO.SearchOption

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Container for non-visual components owned by the form; Dispose releases it, and it may stay
    ''' Nothing if no such component was ever added.
    ''' </summary>
    Private _components As System.ComponentModel.IContainer
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCenterScreen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents gbFiles As System.Windows.Forms.GroupBox
    Friend WithEvents tsFiles As System.Windows.Forms.ToolStrip
    Friend WithEvents lstFiles As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents gbMode As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtReplace As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtFind As System.Windows.Forms.TextBox
    Friend WithEvents gbProcess As System.Windows.Forms.GroupBox
    Friend WithEvents btnFind As System.Windows.Forms.Button
    Friend WithEvents PB As System.Windows.Forms.ProgressBar
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents cmsFiles As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuOpenSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuRemove As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents dlgOpen As System.Windows.Forms.OpenFileDialog
    Friend WithEvents imgList_Files As System.Windows.Forms.ImageList
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents dlgFolder As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents tsbAddFiles As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents mnuAdd_Files As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAdd_Folder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTools As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOptions As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuShowDetails As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuShowDetailsSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents chkMatchCase As System.Windows.Forms.CheckBox
    Friend WithEvents lblFileExtensions As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents mnuFile_AddFiles As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFile_AddFolder As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuClearList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOpenFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOpenFileLocation As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOpenWithNotepad As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOpenWithWordpad As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuOpenWithSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbRemoveFiles As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents mnuRemove_ClearList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuRemove_Selection As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chkFilterFileExtensions As System.Windows.Forms.CheckBox
    Friend WithEvents tipInfo As System.Windows.Forms.ToolTip
    Friend WithEvents btnReplace As System.Windows.Forms.Button
    Friend WithEvents chkSelectionOnly As System.Windows.Forms.CheckBox
    Friend WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSelectAll As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSelectInvert As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuSelectNone As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tsbViewErrors As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents mnuClearErrors As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCopyFileName As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCopyFilePath As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuCopySeparator As System.Windows.Forms.ToolStripSeparator
#Region "                 Declarations                 "
    Private _savedSize As System.Drawing.Size
    Private _isCentered As Boolean
    Private _isBusy As Boolean = False
    Private _columnResizing As Boolean = False
    Private _stopRequested As Boolean = False
#End Region

    ''' <summary>
    ''' All control setup is delegated to InitializeControls, which runs before the form can be
    ''' shown or any handler below can fire.
    ''' </summary>
    Public Sub New()
        InitializeControls()
    End Sub

    ''' <summary>
    ''' Owned components are released only when disposing is True, that is, on an explicit Dispose
    ''' rather than during finalization; the Nothing check covers a form that never created its
    ''' container. The base call always runs last so the form's own handle and controls are torn
    ''' down too.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso _components IsNot Nothing Then
            _components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' UpdateFileCount runs after the clear so the count it shows matches the now empty list.
    ''' </summary>
    Private Sub ClearAllItems(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ResultsList.Items.Clear()
        UpdateFileCount()
    End Sub

    ''' <summary>
    ''' With items 1 and 3 selected, the loop first takes index 1 of SelectedIndices and removes
    ''' item 3, then index 0 and removes item 1. With nothing selected the loop body never runs, but
    ''' the count is still refreshed.
    ''' </summary>
    Private Sub DeleteSelectedItems(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' From the last selected index down, so the indexes still to remove stay valid.
        For index As Integer = ResultsList.SelectedIndices.Count - 1 To 0 Step -1
            ResultsList.Items.RemoveAt(ResultsList.SelectedIndices(index))
        Next
        UpdateFileCount()
    End Sub

    ''' <summary>
    ''' Nothing happens unless the dialog returns OK. Then every name in FileNames is passed at once
    ''' to StartScanOfPaths, so a multi-selection starts one scan of all the chosen paths.
    ''' </summary>
    Private Sub ShowAddFiles(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileAddFilesMenuItem.Click, ToolBarAddFilesMenuItem.Click, ContextAddFilesMenuItem.Click
        If OpenDialog.ShowDialog(Me) = DialogResult.OK Then frmScanning.StartScanOfPaths(OpenDialog.FileNames)
    End Sub

    ''' <summary>
    ''' frmAddFolder collects the folder itself; AddFolderToSearch below is the entry that hands a
    ''' folder, pattern and search option on to the scanner.
    ''' </summary>
    Private Sub ShowAddFolder(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FileAddFolderMenuItem.Click, ToolBarAddFolderMenuItem.Click
        frmAddFolder.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' The tab index is reset before each showing, so the options dialog always opens on its first
    ''' tab, whichever tab was selected when it last closed.
    ''' </summary>
    Private Sub ShowOptions(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionsMenuItem.Click
        frmOptions.TabControl1.SelectedIndex = 0
        frmOptions.ShowDialog(Me)
    End Sub

    Private Sub ShowAbout(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutMenuItem.Click
        frmAbout.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Centres the window on the screen that currently holds it.
    ''' </summary>
    Private Sub CenterOnScreen(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CenterScreenMenuItem.Click
        Me.CenterToScreen()
    End Sub

    ''' <summary>
    ''' Close raises FormClosed, so the window settings are saved on this path as well.
    ''' </summary>
    Private Sub ExitProgram(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitMenuItem.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' OnFormLoad restores the state, and the location when the start position is remembered.
    ''' </summary>
    Private Sub SaveSettingsOnClose(ByVal sender As System.Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        ' The state is always stored. A minimized or maximized window's Location is not where the
        ' normal window sits, so in those states the last saved location is kept instead.
        Settings.WindowState = Me.WindowState
        If Me.WindowState = FormWindowState.Normal Then Settings.WindowLocation = Me.Location
        Settings.Save()
    End Sub

    ''' <summary>
    ''' A pass-through: the folder, file pattern and search option go unchanged to
    ''' frmScanning.StartScan, which does the actual search.
    ''' </summary>
    Friend Sub AddFolderToSearch(ByVal folder As String, ByVal pattern As String, ByVal scanOption As SearchOption)
        frmScanning.StartScan(folder, pattern, scanOption)
    End Sub

End Class
