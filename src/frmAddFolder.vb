' Collects a folder, a file pattern and a subfolder flag, checks them, and passes them to the main
' form's AddFolderToSearch. The Add handler checks in order: that the folder exists, then the
' pattern's extension against the ignored or allowed list, then the pattern's syntax. Any failure
' shows a message, selects the offending text and returns with the dialog still open. On success
' it stores the choices in modApp.Settings and resets modApp.SkippedFileCount before the main form
' does the work.
Imports System.IO
Public Class frmAddFolder
#Region " Cancel Button "
    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CloseButton.Click
        Me.Close()
    End Sub
#End Region
#Region " Form Load & Show "
    Private Sub frmAddFolder_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' My.Forms creates the default frmMain instance if none exists yet, so this line always
        ' has a form to read from.
        Me.StatusLabel.Text = My.Forms.frmMain.StatusLabel.Text
    End Sub
    Private Sub frmAddFolder_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Me.FolderTextBox.Focus()
    End Sub
#End Region
#Region " Browse for an Add On Folder "
    Private Sub btnSelectFolder_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SelectFolderButton.Click
        ' The dialog starts at the typed path only when that path exists; otherwise it keeps
        ' whatever path it last held.
        If Directory.Exists(Me.FolderTextBox.Text) Then
            Me.FolderDialog.SelectedPath = Me.FolderTextBox.Text
        End If
        If Me.FolderDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            FolderTextBox.Text = Me.FolderDialog.SelectedPath
        End If
    End Sub
#End Region
#Region " OK Add Folder "
    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AddButton.Click
        If Not Directory.Exists(Me.FolderTextBox.Text) Then
            MsgBox("The folder specified does not exist - Try again", _
                                 MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, _
                                 "Check Folder")
            Me.FolderTextBox.SelectAll()
            Me.FolderTextBox.Focus()
            Exit Sub
        Else
            ' IgnoreFilter wins: AllowedExtensions is consulted only when IgnoreFilter is off, so
            ' with both settings on only the ignored list applies.
            If modApp.Settings.IgnoreFilter Then
                For Each lIgnored As String In modApp.IgnoredExtensions
                    ' Only the pattern is lowercased; list entries are compared as stored, so
                    ' "*.TMP" becomes "*.tmp" and matches an entry "tmp".
                    If Me.FilePatternTextBox.Text.ToLower.EndsWith("." + lIgnored) Then
                        MsgBox("The extension of the file pattern is in the list of ignored extensions - Try again", MsgBoxStyle.Exclamation, "Check Folder")
                        Me.FilePatternTextBox.SelectAll()
                        Me.FilePatternTextBox.Focus()
                        Exit Sub
                    End If
                Next
            Else
                If modApp.Settings.AllowFilter Then
                    ' The allowed check runs only for a pattern with a dot whose text from the
                    ' last dot has no wildcard: "*.txt" is checked, while "*.*", "data.tx*" and
                    ' "readme" pass unchecked.
                    If Me.FilePatternTextBox.Text.Contains(".") AndAlso Not Me.FilePatternTextBox.Text.Substring(Me.FilePatternTextBox.Text.LastIndexOf(".")).Contains("*") Then
                        Dim lFound As Boolean = False
                        For Each lTerm As String In modApp.AllowedExtensions
                            ' Once any term matches, lFound stays True for the rest of the loop.
                            If Me.FilePatternTextBox.Text.ToLower.EndsWith("." + lTerm) Then lFound = True
                        Next
                        If Not lFound Then
                            MsgBox("The extension of the file pattern is not in the list of allowed extensions - Try again", MsgBoxStyle.Exclamation, "Check Folder")
                            Me.FilePatternTextBox.SelectAll()
                            Me.FilePatternTextBox.Focus()
                            Exit Sub
                        End If
                    End If
                End If
            End If
        End If
        Try
            ' The returned file list is discarded; this call on the startup folder only tests
            ' whether GetFiles accepts the pattern, throwing if it does not.
            Directory.GetFiles(Application.StartupPath, Me.FilePatternTextBox.Text, SearchOption.TopDirectoryOnly)
        Catch ex As Exception
            MsgBox("Valid file pattern must be entered", _
                         MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, _
                         "Check Folder")
            Me.FilePatternTextBox.SelectAll()
            Me.FilePatternTextBox.Focus()
            Exit Sub
        End Try
        Me.Cursor = Cursors.WaitCursor
        Dim lSearchOption As SearchOption = SearchOption.TopDirectoryOnly
        If Me.IncludeSubfoldersCheckBox.Checked Then lSearchOption = SearchOption.AllDirectories
        Try
            ' Settings are written before the add, so they are kept even if AddFolderToSearch
            ' throws.
            modApp.SkippedFileCount = 0
            modApp.Settings.AddFolderLocation = Me.FolderTextBox.Text
            modApp.Settings.AddFolderFilePattern = Me.FilePatternTextBox.Text
            modApp.Settings.AddFolderSubFolders = Me.IncludeSubfoldersCheckBox.Checked
            My.Forms.frmMain.AddFolderToSearch(Me.FolderTextBox.Text, Me.FilePatternTextBox.Text, lSearchOption)
        Catch ex As Exception
            MsgBox("Read file Error - " + ex.Message + "", MsgBoxStyle.Critical)
        End Try
        ' The cursor is reset after the Try, so the wait cursor clears whether or not the add
        ' succeeded.
        Me.Cursor = Cursors.Default
    End Sub
#End Region
End Class
