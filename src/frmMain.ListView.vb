' Handles the results list of the main form, where each list item carries a FileResult in its Tag
' and the handlers read FilePath, ResultText, Mode, Scope and HasError from the selected item's
' tag. Menu and context-menu handlers copy names and paths, change the selection, or clear and
' remove items. A double-click is routed by Settings.DefaultClickAction to the details, open,
' explorer or editor handler, passing on the original sender and args. Files dropped on the list
' go to frmScanning.StartScanOfPaths. The Find and Replace buttons share one handler that either
' starts an operation or, after confirmation, sets the _stopRequested field.
Imports System.IO

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "ListView control"

    Private Sub CopyFileName(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyFileNameMenuItem.Click
        ' The copy handlers act only when exactly one item is selected; with none or several
        ' selected, nothing is copied and no message appears.
        If ResultsList.SelectedItems.Count = 1 Then
            ' This copies the item's display text, not the path held in its tag.
            My.Computer.Clipboard.SetText(ResultsList.SelectedItems(0).Text)
        End If
    End Sub

    Private Sub CopyFilePath(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyFilePathMenuItem.Click
        If ResultsList.SelectedItems.Count = 1 Then
            ' The tag's FilePath is copied, the same value that is opened as a file below.
            My.Computer.Clipboard.SetText(CType(ResultsList.SelectedItems(0).Tag, FileResult).FilePath)
        End If
    End Sub

    Private Sub CopyFolderPath(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyFolderPathMenuItem.Click
        If ResultsList.SelectedItems.Count = 1 Then
            ' GetDirectoryName drops the last segment of the path, so C:\data\a.txt yields
            ' C:\data.
            My.Computer.Clipboard.SetText(Path.GetDirectoryName(CType(ResultsList.SelectedItems(0).Tag, FileResult).FilePath))
        End If
    End Sub

    Private Sub ShowItemDetails(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DetailsMenuItem.Click
        ' Only the first selected item is shown, even when several are selected.
        Dim itemTag As FileResult = CType(ResultsList.SelectedItems(0).Tag, FileResult)
        Dim frmItemDet As frmItemDetails

        ' An empty ResultText means there are no details to show, so a message box appears
        ' instead of the details window.
        If itemTag.ResultText = String.Empty Then
            MsgBox(My.Resources.noDetailsMessage, MsgBoxStyle.Information)
        Else
            Try
                Me.Cursor = Cursors.WaitCursor
                ' My.Forms gives the project's default instance, so repeated calls reuse one
                ' details window rather than opening a new one each time.
                frmItemDet = My.Forms.frmItemDetails
                ' The window title is the file name part of the item text, so C:\x\a.txt becomes
                ' a.txt, and a bare name stays unchanged.
                frmItemDet.Text = IO.Path.GetFileName(ResultsList.SelectedItems(0).Text)
                ' The text is cleared first because it is built by appending, and the reused
                ' default instance would otherwise still hold the previous item's details.
                frmItemDet.TxtDetails.Text = String.Empty
                ' Headers are added only when HasError is False. Otherwise the details text
                ' appears on its own.
                If itemTag.HasError = False Then
                    If itemTag.Scope = ScanMode.singleLine Then
                        If itemTag.Mode = SearchMode.Find Then
                            frmItemDet.TxtDetails.Text += My.Resources.lineResultsHeader
                        ElseIf itemTag.Mode = SearchMode.Replace Then
                            frmItemDet.TxtDetails.Text += My.Resources.lineResultsHeader
                        End If
                    ElseIf itemTag.Scope = ScanMode.multipleLines Then
                        'Headers
                        frmItemDet.TxtDetails.Text += My.Resources.bytePosHeader2
                        ' The header strings appear in the window in the order they are appended
                        ' here, with the mode-specific header last.
                        frmItemDet.TxtDetails.Text += My.Resources.bytePosHeader1
                        frmItemDet.TxtDetails.Text += My.Resources.bytePosHeader3
                        frmItemDet.TxtDetails.Text += My.Resources.bytePosHeader4
                        If itemTag.Mode = SearchMode.Find Then
                            frmItemDet.TxtDetails.Text += My.Resources.bytePosHeaderFind
                        ElseIf itemTag.Mode = SearchMode.Replace Then
                            frmItemDet.TxtDetails.Text += My.Resources.bytePosHeaderReplace
                        End If
                    End If
                    ' A single line break separates the headers from the result text.
                    frmItemDet.TxtDetails.Text += vbNewLine
                End If
                frmItemDet.TxtDetails.Text += itemTag.ResultText
                If frmItemDet.Visible = True Then
                    If frmItemDet.WindowState = FormWindowState.Minimized Then frmItemDet.WindowState = FormWindowState.Normal
                    frmItemDet.Activate()
                Else
                    ' Show(Me) makes the main form the owner, so the details window stays above it
                    ' and is minimized along with it.
                    frmItemDet.Show(Me)
                End If
                ' This drops only the local reference; the default instance and its window remain.
                frmItemDet = Nothing
            Catch ex As Exception
                MsgBox(My.Resources.failedToOpen & ex.Message, MsgBoxStyle.Critical)
            Finally
                ' The cursor is restored whether or not opening the window succeeds.
                Me.Cursor = Cursors.Default
            End Try
        End If
    End Sub

    Private Sub OpenSelectedFile(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' Starting a bare file path opens the file with the program associated with its type.
            Process.Start(CType(ResultsList.SelectedItems(0).Tag, FileResult).FilePath)
        Catch ex As Exception
            MsgBox(My.Resources.failedToOpenDiskError & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub LaunchEditor(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolBarEditorMenuItem.Click, ContextEditorMenuItem.Click
        Try
            ' The path is wrapped in double quotes so that a path containing spaces reaches
            ' Notepad as a single argument.
            Process.Start("Notepad.exe", """" & CType(ResultsList.SelectedItems(0).Tag, FileResult).FilePath & """")
        Catch ex As Exception
            MsgBox(My.Resources.failedToStartProgram & ex.Message)
        End Try
    End Sub

    Private Sub LaunchViewer(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            Process.Start("Notepad.exe", """" & CType(ResultsList.SelectedItems(0).Tag, FileResult).FilePath & """")
        Catch ex As Exception
            MsgBox(My.Resources.failedToStartProgram & ex.Message)
        End Try
    End Sub

    Private Sub LaunchExplorer(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Try
            ' /select, opens the file's folder with the file selected in it.
            Process.Start("explorer.exe", "/select,""" & CType(ResultsList.SelectedItems(0).Tag, FileResult).FilePath & """")
        Catch ex As Exception
            MsgBox(My.Resources.failedToStartProgram & ex.Message)
        End Try
    End Sub

    Private Sub OnResultsListDoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResultsList.DoubleClick
        ' When DefaultClickAction matches none of these cases, a double-click does nothing.
        Select Case Settings.DefaultClickAction
            Case XmlSettings.FileListAction.ShowDetails
                ShowItemDetails(sender, e)
            Case XmlSettings.FileListAction.OpenFile
                OpenSelectedFile(sender, e)
            Case XmlSettings.FileListAction.OpenFileLocation
                LaunchExplorer(sender, e)
            Case XmlSettings.FileListAction.OpenWithNotepad
                LaunchEditor(sender, e)
            Case XmlSettings.FileListAction.OpenWithWordpad
                LaunchViewer(sender, e)
        End Select
    End Sub

    Private Sub OnResultsListDragEnter(ByVal sender As System.Object, ByVal e As DragEventArgs) Handles ResultsList.DragEnter
        ' Only file drops get the Copy effect; other data leaves the effect at None, so the drop
        ' is refused and DragDrop is not raised.
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then e.Effect = DragDropEffects.Copy
    End Sub

    Private Sub OnResultsListDragDrop(ByVal sender As System.Object, ByVal e As DragEventArgs) Handles ResultsList.DragDrop
        ' FileDrop data is a string array of the full paths of the dropped files and folders.
        frmScanning.StartScanOfPaths(CType(e.Data.GetData(DataFormats.FileDrop), String()))
    End Sub

    Private Sub SelectAllFiles(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectAllMenuItem.Click, ContextSelectAllMenuItem.Click
        For Each item As ListViewItem In ResultsList.Items
            item.Selected = True
        Next
    End Sub

    Private Sub InvertSelection(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InvertSelectionMenuItem.Click, ContextInvertSelectionMenuItem.Click
        For Each item As ListViewItem In ResultsList.Items
            ' Each item's own state is flipped, so with five items and two selected, three end up
            ' selected.
            item.Selected = Not item.Selected
        Next
    End Sub

    Private Sub ClearList(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearListMenuItem.Click
        ' Clearing is delegated to ClearAllItems, with the form as sender and no event args.
        ClearAllItems(Me, Nothing)
    End Sub

    Private Sub RemoveSelected(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveSelectedMenuItem.Click, ContextRemoveSelectedMenuItem.Click
        ' Removal is delegated to DeleteSelectedItems in the same way, with the form as sender.
        DeleteSelectedItems(Me, Nothing)
    End Sub

    Private Sub OnActionButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FindButton.Click, ReplaceButton.Click
        ' The button's current caption decides the action, so the same button starts an operation
        ' or asks to stop it, depending on its text.
        Dim bt As Button = CType(sender, Button)
        Select Case bt.Text
            Case FindCaption
                RunOperation(SearchMode.Find)
            Case ReplaceCaption
                RunOperation(SearchMode.Replace)
            Case StopCaption
                ' msg stays empty when the button's Name matches neither of the listed names.
                Dim msg As String = String.Empty
                Select Case bt.Name
                    Case "btnFind"
                        msg = My.Resources.stopFindMessage
                    Case "btnReplace"
                        msg = My.Resources.stopReplaceMessage
                End Select
                ' DefaultButton2 makes No the default, so pressing Enter does not confirm the
                ' stop. Only a Yes answer disables the button and sets _stopRequested.
                If MsgBox(msg, MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.Yes Then bt.Enabled = False : _stopRequested = True
        End Select
    End Sub

#End Region

End Class
