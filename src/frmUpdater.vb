''' <summary>
''' Checks one or more web locations for a newer release of the running application and, if one is
''' found, shows itself as a modal dialog and downloads the new file. CheckUpdates starts
''' UpdateWorker, whose DoWork fills the shared download fields from the first location whose title
''' matches. RunWorkerCompleted then calls ShowDialog, and the Load handler copies those shared
''' fields into the labels. If the user picks a save path, RunWorkerCompleted downloads the file and
''' checks its length against the advertised size. The resize handlers keep the window centred and
''' on screen, and collapse the details area when the window is short.
''' </summary>
Public Class frmUpdater

#Region "   Variables"

#Region "       Form Specific"
    ''' <summary>
    ''' Locations are tried in this order, and a path derived from the application title is appended
    ''' to each; the first location that answers with a matching title wins.
    ''' </summary>
    Private Shared UpdateUrls As String() = {ResourceStrings.GetString(-1204396331), ResourceStrings.GetString(-1204396282)}
    Public Shared strContactEmail As String = String.Empty
#End Region

#Region "       Download Specific"
    ''' <summary>
    ''' Compared with the downloaded file's length; it stays 0 when the size entry cannot be parsed,
    ''' so any non-empty download then counts as a mismatch.
    ''' </summary>
    Private Shared FileSize As UInteger = 0
    Private Shared RemoteTitle As String
    Private Shared DownloadUrl As String
    Private Shared NewVersion As String
    Private Shared SaveFileName As String
    Private Shared ReleaseNotes As String
    Private Shared IsUpToDate As Boolean
    ''' <summary>
    ''' Set by CheckUpdates; when the check finds no update, messages are shown only if the user
    ''' asked for the check.
    ''' </summary>
    Private Shared UserAction As Boolean
#End Region

#Region "       Resize Variables"
    Private ResizeStartSize As Size
    Private WasCentered As Boolean
#End Region

#End Region

#Region "   Methods"

#Region "       Subs"

#Region "           Form"
#Region "               ClassName"
#Region "                   Constructor"
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
#End Region
#End Region

    ''' <summary>
    ''' Disables the options form's check label while the worker runs, and RunWorkerCompleted
    ''' re-enables it. A second request while busy is ignored, and only a user-requested one says
    ''' so.
    ''' </summary>
    Public Sub CheckUpdates(Optional ByVal bUserAction As Boolean = False)
        UserAction = bUserAction
        If Not UpdateWorker.IsBusy Then
            With My.Forms.frmOptions.lblCheckUpdate
                .Enabled = False
                .Text = ResourceStrings.GetString(-1204396183)
            End With
            UpdateWorker.RunWorkerAsync()
        Else
            If bUserAction Then MsgBox(ResourceStrings.GetString(-1204396165), MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub frmUpdater_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ThisVersionLabel.Text = My.Application.Info.Version.ToString(4)
        NewVersionLabel.Text = NewVersion
        InfoTextBox.Text = ReleaseNotes
    End Sub

    Private Sub frmUpdater_ResizeBegin(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeBegin
        ResizeStartSize = Me.Size
        WasCentered = False
        ' Counts as centred within ±50 px horizontally and −23/+33 px vertically of the centred
        ' position; e.g. a 400 px wide form on a 1920 px working area is centred for Left from 710
        ' to 810.
        If Me.Left >= (My.Computer.Screen.WorkingArea.Width - Me.Width) * 0.5 - 50 And Me.Left <= (My.Computer.Screen.WorkingArea.Width - Me.Width) * 0.5 + 50 And Me.Top >= (My.Computer.Screen.WorkingArea.Height - Me.Height) * 0.5 - 23 And Me.Top <= (My.Computer.Screen.WorkingArea.Height - Me.Height) * 0.5 + 33 Then WasCentered = True
    End Sub
    Private Sub frmUpdater_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        ' ResizeBegin/ResizeEnd also fire for a plain move, so the form is re-centred only when
        ' its size actually changed.
        If ResizeStartSize <> Me.Size Then
            If WasCentered Then CenterToScreen()
        End If
        '--- Need to force the window to stay within the screen's working area...
        KeepOnScreen()
    End Sub

    ''' <summary>
    ''' Right and bottom edges are corrected before left and top, so a form larger than the working
    ''' area ends up aligned to its left and top edges.
    ''' </summary>
    Private Sub KeepOnScreen()
        If Me.Left + Me.Width > My.Computer.Screen.WorkingArea.Right Then
            Me.Left = My.Computer.Screen.WorkingArea.Right - Me.Width
        End If
        If Me.Top + Me.Height > My.Computer.Screen.WorkingArea.Bottom Then
            Me.Top = My.Computer.Screen.WorkingArea.Bottom - Me.Height
        End If
        If Me.Left < My.Computer.Screen.WorkingArea.Left Then
            Me.Left = My.Computer.Screen.WorkingArea.Left
        End If
        If Me.Top < My.Computer.Screen.WorkingArea.Top Then
            Me.Top = My.Computer.Screen.WorkingArea.Top
        End If
    End Sub

    Private Sub frmUpdater_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Checking Visible as well as the 147 px threshold means controls are toggled only when
        ' the height crosses it, not on every resize event.
        If Me.Height < 147 And DetailsGroup.Visible Then
            DetailsGroup.Visible = False
            LineLabel.Visible = True
        ElseIf Me.Height >= 147 And Not DetailsGroup.Visible Then
            DetailsGroup.Visible = True
            LineLabel.Visible = False
        End If
    End Sub

#End Region

#Region "           Controls"
    ''' <summary>
    ''' Setting DialogResult to OK closes the modal dialog, and the ShowDialog call in
    ''' RunWorkerCompleted then starts the download.
    ''' </summary>
    Private Sub DownloadButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles DownloadButton.Click
        Try
            SaveDialog.Title = ResourceStrings.GetString(-1204396114) & My.Application.Info.Title & ResourceStrings.GetString(-1204396098) & NewVersion
            SaveDialog.InitialDirectory = Application.StartupPath
            SaveDialog.FileName = Application.ProductName & ResourceStrings.GetString(-1204396153)
            SaveDialog.Filter = ResourceStrings.GetString(-1204396150)
            If SaveDialog.ShowDialog() = DialogResult.OK Then
                SaveFileName = SaveDialog.FileName
                Me.DialogResult = DialogResult.OK
            End If
        Catch ex As Exception
            MsgBox(ResourceStrings.GetString(-1204396049) & ex.Message, MsgBoxStyle.Critical)
        End Try
    End Sub

    Private Sub CancelButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CancelButton.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Cancelling keeps the save dialog open, so a read-only existing file, or an error while
    ''' checking it, makes the user pick another path.
    ''' </summary>
    Private Sub SaveDialog_FileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles SaveDialog.FileOk
        Try
            If IO.File.Exists(SaveDialog.FileName) Then
                If New IO.FileInfo(SaveDialog.FileName).IsReadOnly Then
                    MsgBox(ResourceStrings.GetString(-1204399590), MsgBoxStyle.Exclamation, ResourceStrings.GetString(-1204399548))
                    e.Cancel = True
                End If
            End If
        Catch ex As Exception
            MsgBox(ResourceStrings.GetString(-1204399532) & ex.Message, MsgBoxStyle.Critical, ResourceStrings.GetString(-1204399548))
            e.Cancel = True
        End Try
    End Sub

    Private Sub InfoTextBox_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles InfoTextBox.Resize
    End Sub

    Private Sub InfoTextBox_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles InfoTextBox.TextChanged
    End Sub
#End Region

#Region "           Background Worker"
    Private Sub UpdateWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles UpdateWorker.DoWork
        Dim strUrl As String
        Dim responseStream As IO.Stream
        Dim reader As IO.StreamReader
        Dim request As Net.WebRequest
        Dim response As Net.WebResponse
        Dim lines As String()
        Dim i As Integer

        ' A positive argument delays the check by that many milliseconds.
        If e.Argument > 0 Then Threading.Thread.Sleep(e.Argument)

        For Each strUrl In UpdateUrls
            Try
                strUrl &= My.Application.Info.Title.Replace(ResourceStrings.GetString(-1204396095), ResourceStrings.GetString(-1204396087)) & ResourceStrings.GetString(-1204396079)
                request = Net.WebRequest.Create(strUrl)
                response = request.GetResponse()
                responseStream = response.GetResponseStream()
                reader = New IO.StreamReader(responseStream)
                ' A missing line reads as empty, so the streams below are still closed.
                RemoteTitle = If(reader.ReadLine(), String.Empty).Trim()
                DownloadUrl = If(reader.ReadLine(), String.Empty).Trim()
                NewVersion = If(reader.ReadLine(), String.Empty).Trim()
                ReleaseNotes = String.Empty
                Try
                    ' StringSplitOptions.None keeps blank lines, so line indexes match the text
                    ' exactly.
                    lines = reader.ReadToEnd().Split(New String() {ResourceStrings.GetString(-1204393409), ResourceStrings.GetString(-1204392511), ResourceStrings.GetString(-1204392503)}, StringSplitOptions.None)
                    For i = 0 To lines.Length - 1
                        ' Static keeps the variable across calls, so it is reset at the top of
                        ' each pass.
                        Static bStepped As Boolean = False
                        bStepped = False
                        ' Section headers are matched in lower case; other lines fall through and
                        ' are skipped.
                        Select Case lines(i).ToLower()
                            Case ResourceStrings.GetString(-1204397020)
                                i += 1
                                If i >= lines.Length Then Exit For
                                ' Reads entries until a line starts with the first marker or ends
                                ' with the second.
                                Do While Not lines(i).StartsWith(ResourceStrings.GetString(-1204397040)) And Not lines(i).EndsWith(ResourceStrings.GetString(-1204397032))
                                    If lines(i).ToLower().StartsWith(ResourceStrings.GetString(-1204397015)) Then
                                        Try
                                            ' A malformed value leaves FileSize at 0 rather than
                                            ' aborting the parse.
                                            FileSize = CUInt(lines(i).Replace(ResourceStrings.GetString(-1204397015), String.Empty))
                                        Catch ex As Exception
                                            FileSize = 0
                                        End Try
                                    ElseIf lines(i).ToLower().StartsWith(ResourceStrings.GetString(-1204396998)) Then
                                        strContactEmail = lines(i).Replace(ResourceStrings.GetString(-1204396998), String.Empty)
                                    End If
                                    i += 1
                                    If Not bStepped Then bStepped = True
                                    If i >= lines.Length Then Exit Do
                                Loop
                                ' Steps back one line so the For loop's Next lands on the line
                                ' that ended the section and examines it as a possible header. For
                                ' example, with a header at 3, entries at 4–5 and the ending line
                                ' at 6, i ends at 6, becomes 5, and Next gives 6.
                                If bStepped Then i -= 1
                            Case ResourceStrings.GetString(-1204396960)
                                i += 1
                                If i >= lines.Length Then Exit For
                                Do While Not lines(i).StartsWith(ResourceStrings.GetString(-1204397040)) And Not lines(i).EndsWith(ResourceStrings.GetString(-1204397032))
                                    If lines(i).StartsWith(ResourceStrings.GetString(-1204396936)) Then
                                        Try
                                            ' Note collection stops at the first version line that
                                            ' is not newer than the running one, and that line is
                                            ' not added. An unparsable version is ignored and the
                                            ' line is kept as an ordinary note.
                                            If New Version(lines(i).Replace(ResourceStrings.GetString(-1204396936), String.Empty)) <= My.Application.Info.Version Then
                                                ' Clearing the flag skips the step back, so the For
                                                ' loop moves past this version line instead of
                                                ' re-reading it.
                                                bStepped = False
                                                Exit Do
                                            End If
                                        Catch ex As Exception
                                        End Try
                                    End If
                                    ReleaseNotes &= lines(i) & ResourceStrings.GetString(-1204393409)
                                    i += 1
                                    If Not bStepped Then bStepped = True
                                    If i >= lines.Length Then Exit Do
                                Loop
                                If bStepped Then i -= 1
                        End Select
                    Next
                Catch ex As Exception
                    ' A parse error is reported, but the header values already read are still used
                    ' below.
                    MsgBox(ResourceStrings.GetString(-1204396992) & ex.Message, MsgBoxStyle.Critical, ResourceStrings.GetString(-1204396888))
                Finally
                    ' Each Close has its own Try so one failure does not skip the others.
                    Try
                        reader.Close()
                    Catch
                    End Try
                    Try
                        responseStream.Close()
                    Catch
                    End Try
                    Try
                        response.Close()
                    Catch
                    End Try
                End Try

                ' A reply for a different title sends the loop on to the next location.
                If My.Application.Info.Title <> RemoteTitle Then Continue For
                ' An unparsable version throws into the outer Catch, which also moves to the next
                ' location.
                If New Version(NewVersion) <= My.Application.Info.Version Then
                    IsUpToDate = True
                    Exit For
                End If
                ' Result is set only here; otherwise it stays Nothing, which CBool turns into
                ' False on completion.
                e.Result = True
                Exit For
            Catch ex As Exception
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Runs on the UI thread, so the form can be shown modally from here.
    ''' </summary>
    Private Sub UpdateWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles UpdateWorker.RunWorkerCompleted
        If CBool(e.Result) Then
            Beep()
            ' With no release notes the window is made fixed-size at its minimum size; if that
            ' height is below 147 px, the Resize handler hides the details group.
            If ReleaseNotes = String.Empty Then
                Me.FormBorderStyle = FormBorderStyle.FixedSingle
                Me.Size = Me.MinimumSize
            End If
            If Me.ShowDialog() = DialogResult.OK Then
                Try
                    ' Arguments: no credentials, the platform progress UI is shown, a 30000 ms
                    ' timeout applies, and an existing file is overwritten.
                    My.Computer.Network.DownloadFile(DownloadUrl, SaveDialog.FileName, String.Empty, String.Empty, True, 30000, True)
                    Try
                        ' A length that differs from the advertised size, including when the size
                        ' failed to parse, makes the file be deleted.
                        If New IO.FileInfo(SaveDialog.FileName).Length <> FileSize Then
                            MsgBox(ResourceStrings.GetString(-1204396924), MsgBoxStyle.Exclamation)
                            Try
                                If IO.File.Exists(SaveDialog.FileName) Then IO.File.Delete(SaveDialog.FileName)
                            Catch ex As Exception
                                MsgBox(ResourceStrings.GetString(-1204396754) & ex.Message, MsgBoxStyle.Critical)
                            End Try
                        Else
                            MsgBox(RemoteTitle & ResourceStrings.GetString(-1204396098) & NewVersion & ResourceStrings.GetString(-1204396779) & SaveFileName, MsgBoxStyle.Information)
                        End If
                    Catch ex As Exception
                        MsgBox(ResourceStrings.GetString(-1204396677) & ex.Message, MsgBoxStyle.Critical)
                    End Try
                Catch ex As Exception
                    ' One particular exception message gets its own handling: the partly written
                    ' file is removed and a different notice is shown.
                    If ex.Message = ResourceStrings.GetString(-1204396637) Then
                        Try
                            IO.File.Delete(SaveFileName)
                        Catch
                        End Try
                        MsgBox(ResourceStrings.GetString(-1204396659), MsgBoxStyle.Exclamation, ResourceStrings.GetString(-1204396569))
                    Else
                        MsgBox(ResourceStrings.GetString(-1204396556) & ex.Message, MsgBoxStyle.Critical, ResourceStrings.GetString(-1204396569))
                    End If
                End Try
            End If
        ElseIf UserAction Then
            If IsUpToDate Then
                ' Reached only when a matching reply carried a version not newer than the running
                ' one; other failures fall to the generic message.
                MsgBox(ResourceStrings.GetString(-1204396587) & Application.ProductName & ResourceStrings.GetString(-1204399572), MsgBoxStyle.Information)
            Else
                MsgBox(ResourceStrings.GetString(-1204399553), MsgBoxStyle.Information)
            End If
        End If
        ' Runs whatever the outcome, undoing the disabling done in CheckUpdates.
        With My.Forms.frmOptions.lblCheckUpdate
            .Text = ResourceStrings.GetString(-1204395865)
            .Enabled = True
        End With
    End Sub
#End Region

#End Region

#End Region

End Class
