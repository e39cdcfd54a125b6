' Scans either one folder or a chosen list of paths for files, filters them by extension, and
' loads the matches into the main form's results list. StartScan or StartScanOfPaths stores the
' request in shared fields and starts a short delay worker, and when that worker completes this
' form is opened modally. The form's Shown handler then runs the scan worker, which collects files
' into a shared list through ScanFolder and ScanPaths. When the scan worker completes, the UI
' thread turns each match into a list item, resets the shared request state, shows any collected
' errors and closes the form. One flag stops the scan phase and another stops the list-building
' phase.
Imports System.IO

Public Class frmScanning

    ' For scanning folders...
    Friend Shared _isCancelling As Boolean = False
    ''' <summary>
    ''' Read only when _rootPath is empty, and set back to Nothing after each list build.
    ''' </summary>
    Friend Shared _selectedPaths() As String
    Friend Shared _matchedFiles As List(Of String)
    ''' <summary>
    ''' A non-empty value selects folder mode in bwAddPaths_DoWork, otherwise _selectedPaths is
    ''' scanned. It is cleared after every run, and StartScanOfPaths relies on that because it never
    ''' clears it itself.
    ''' </summary>
    Friend Shared _rootPath As String = ""
    Friend Shared _searchPattern As String = "*.*"
    Friend Shared _searchOption As SearchOption = SearchOption.AllDirectories
    ''' <summary>
    ''' Collects errors from both the scan and the list build. If it is non-empty at the end, its
    ''' text is appended to frmErrors, which is then shown.
    ''' </summary>
    Friend Shared _errorLog As String = String.Empty
    ''' <summary>
    ''' ScanFolder and ScanPaths check this before each folder and file and abandon the scan phase
    ''' when it is set.
    ''' </summary>
    Friend Shared _stopRequested As Boolean = False
    ''' <summary>
    ''' Set when Cancel is clicked after the scan worker has finished, and checked once per item
    ''' while the list is built.
    ''' </summary>
    Friend Shared _cancelPending As Boolean = False

    ''' <summary>
    ''' The scan does not start here: bwShowDialog's completion opens this form, and the form's
    ''' Shown handler starts bwAddPaths.
    ''' </summary>
    Friend Sub StartScan(ByVal folder As String, ByVal pattern As String, ByVal scanOption As SearchOption)

        Try
            My.Forms.frmMain.Cursor = Cursors.WaitCursor
            _stopRequested = False


            _rootPath = folder
            _searchPattern = pattern
            _searchOption = scanOption
            Me.bwShowDialog.RunWorkerAsync()


        Catch ex As Exception
            MsgBox("Scanning folders: " & ex.Message, MsgBoxStyle.Critical)

            Exit Sub
        End Try

    End Sub

    Friend Sub StartScanOfPaths(ByVal paths() As String)

        Try
            My.Forms.frmMain.Cursor = Cursors.WaitCursor
            _stopRequested = False

            _selectedPaths = paths
            Me.bwShowDialog.RunWorkerAsync()


        Catch ex As Exception
            MsgBox("Scanning folders: " & ex.Message, MsgBoxStyle.Critical)

            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Returns how many files were added under folder. The function name holds the running total,
    ''' so a stop request or an exception returns the count gathered so far. Each subfolder is its
    ''' own recursive call with its own Try, so a failing subfolder loses only its own branch and
    ''' logs an error.
    ''' </summary>
    Private Shared Function ScanFolder(ByRef folder As String, ByVal pattern As String, ByVal scanOption As SearchOption) As Integer

        Try
            Application.DoEvents()

            If _stopRequested Then Return ScanFolder

            If scanOption = SearchOption.AllDirectories Then
                Dim subfolders() As String
                subfolders = System.IO.Directory.GetDirectories(folder, "*.*", SearchOption.TopDirectoryOnly)
                For Each subfolder As String In subfolders
                    ScanFolder += ScanFolder(subfolder, pattern, scanOption)
                Next

            End If

            ' Files directly in this folder go through ScanPaths, so the extension filters apply
            ' to them.
            ScanFolder += ScanPaths(System.IO.Directory.GetFiles(folder, pattern, SearchOption.TopDirectoryOnly))


        Catch ex As Exception
            _errorLog = _errorLog & vbNewLine & "Error searching folder " & ex.Message & vbNewLine
            Return ScanFolder
        End Try

    End Function

    ''' <summary>
    ''' An entry that is a directory is scanned recursively with "*.*", so the caller's pattern does
    ''' not apply to it. Other entries go through the filters and are counted when added.
    ''' </summary>
    Private Shared Function ScanPaths(ByVal paths() As String) As Integer

        Try
            Application.DoEvents()

            If _stopRequested Then Exit Function

            Dim ignoreFilter As Boolean = modApp.Settings.IgnoreFilter
            Dim allowFilter As Boolean = modApp.Settings.AllowFilter
            Dim skippedCount As Integer = 0


            Dim skip As Boolean

            Dim index As Integer
            Dim filePath As String


            For Each filePath In paths

                Application.DoEvents()

                ' Leaving here also skips adding skippedCount to modApp.SkippedFileCount.
                If _stopRequested Then Exit Function

                If Directory.Exists(filePath) Then
                    ScanPaths += ScanFolder(filePath, "*.*", SearchOption.AllDirectories)
                    GoTo NextPath
                End If

                If Not _isCancelling Then

                    ' The ignore filter takes precedence, and the allow filter is consulted only
                    ' when the ignore filter is off.
                    If ignoreFilter Then

                        skip = False
                        ' The path is lowercased before matching, so list entries only match if
                        ' they are lowercase. Every skipped file is counted once in skippedCount.
                        For index = 0 To modApp.IgnoredExtensions.Count - 1

                            ' The entry is an extension, so the path must end with "." and the entry.
                            If filePath.ToLower.EndsWith("." & modApp.IgnoredExtensions.Item(index)) Then
                                skip = True
                            End If

                        Next

                        If skip Then
                            skippedCount += 1
                            GoTo NextPath
                        End If

                    Else

                        If allowFilter Then
                            ' A file starts out skipped and is kept if any allowed extension
                            ' matches. For example, with AllowedExtensions {"txt"}, "D:\Notes.TXT"
                            ' lowercases to end in ".txt" and is kept, while "D:\a.doc" stays
                            ' skipped and adds one to skippedCount.
                            skip = True

                            For index = 0 To modApp.AllowedExtensions.Count - 1

                                ' The entry is an extension, so the path must end with "." and the entry.
                                If filePath.ToLower.EndsWith("." & modApp.AllowedExtensions.Item(index)) Then
                                    skip = False
                                End If

                            Next

                            If skip Then
                                skippedCount += 1
                                GoTo NextPath
                            End If
                        End If
                    End If
                End If

                ' All ignore and allow conditions were false, so we can add the file.
                _matchedFiles.Add(filePath)
                ScanPaths += 1

NextPath:
            Next

            modApp.SkippedFileCount += skippedCount


        Catch ex As Exception
            _errorLog = _errorLog & vbNewLine & "Error adding folder to list: " & ex.Message & vbNewLine

            Exit Function

        End Try

    End Function

    Private Sub frmScanning_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

    End Sub

    Private Sub frmScanning_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown

        _stopRequested = False

        Me.lnkCancel.Visible = True
        Me.lblMsg.Text = "Scanning folders..."
        _errorLog = String.Empty

        _matchedFiles = New List(Of String)
        ' The fields are shared, so the state is reset each time the form is shown, before the
        ' scan worker starts.
        Me.bwAddPaths.RunWorkerAsync()

    End Sub

    Private Sub lnkCancel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCancel.LinkClicked

        ' When the scan worker is not busy, the list is being built on the UI thread, and its
        ' DoEvents calls let this click run.
        If Not Me.bwAddPaths.IsBusy Then
            _cancelPending = True
            Exit Sub

        End If

        _stopRequested = True

    End Sub

    Private Sub bwAddPaths_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwAddPaths.DoWork

        If _rootPath <> String.Empty Then
            ScanFolder(_rootPath, _searchPattern, _searchOption)
        Else
            ScanPaths(_selectedPaths)
        End If

    End Sub

    Private Sub bwAddPaths_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwAddPaths.RunWorkerCompleted

        ' Taken before this run's errors are appended, so the caret can be placed where they
        ' begin.
        Dim errorTextStart As Integer = My.Forms.frmErrors.TxtErrors.Text.Length
        Dim result As frmMain.FileResult
        Dim item As ListViewItem


        Try
            _cancelPending = False
            Me.lblMsg.Text = "Creating file list..."
            System.Windows.Forms.Application.DoEvents()

            My.Forms.frmMain.ResultsList.BeginUpdate()

            For Each filePath As String In _matchedFiles
                Try
                    ' Exit Sub still runs the Finally block, so cleanup, the error display and
                    ' Close also happen on cancel.
                    If _cancelPending Then Exit Sub

                    ' Large files are dropped without any entry in the error log.
                    If modApp.Settings.IgnoreLargeFiles AndAlso New System.IO.FileInfo(filePath).Length > modApp.Settings.LargeFileSize Then Continue For

                    result = New frmMain.FileResult(frmMain.SearchMode.Find, frmMain.ScanMode.None)
                    result.FilePath = filePath

                    item = New ListViewItem(Path.GetFileName(filePath))
                    item.Tag = result
                    ' The second column is left empty, and the third holds the full path.
                    item.SubItems.Add(String.Empty)
                    item.SubItems.Add(Path.GetFullPath(filePath))


                    My.Forms.frmMain.ResultsList.Items.Add(item)

                    System.Windows.Forms.Application.DoEvents()

                Catch ex As Exception
                    _errorLog = _errorLog & "Error adding file: " & filePath & ", " & ex.Message & vbNewLine
                End Try

            Next

        Catch ex As Exception
            _errorLog = _errorLog & vbNewLine & ex.Message & vbNewLine
            Exit Sub

        Finally
            _isCancelling = False
            My.Forms.frmMain.ResultsList.EndUpdate()
            My.Forms.frmMain.UpdateFileCount()
            ' After this reset, the next run scans the path list unless StartScan sets a root
            ' again.
            _rootPath = String.Empty
            _selectedPaths = Nothing
            _matchedFiles.Clear()

            If _errorLog <> String.Empty Then
                Me.lblMsg.Text = "Folder scanning reported these errors.  See below for details."
                With My.Forms.frmErrors
                    With .TxtErrors
                        .Text = .Text & _errorLog
                    End With

                    .TxtErrors.SelectionStart = errorTextStart

                    ' The error dialog is modal, so this form closes only after it is dismissed.
                    .ShowDialog(Me.Owner)
                End With

                _errorLog = String.Empty
            End If

            My.Forms.frmMain.Cursor = Cursors.Default

            Me.Close()
        End Try

    End Sub

    Private Shared Sub bwShowDialog_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles bwShowDialog.DoWork

        ' The worker only pauses. The dialog is opened from its completion handler on the UI
        ' thread after 100 ms.
        System.Threading.Thread.Sleep(100)

    End Sub

    Private Shared Sub bwShowDialog_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bwShowDialog.RunWorkerCompleted

        ' The scanning dialog is owned by frmAddFolder when that form is visible, otherwise by
        ' frmMain.
        If My.Forms.frmAddFolder.Visible Then
            My.Forms.frmScanning.ShowDialog(My.Forms.frmAddFolder)
        Else
            My.Forms.frmScanning.ShowDialog(My.Forms.frmMain)
        End If

    End Sub

End Class
