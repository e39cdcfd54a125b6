' Runs the find or replace job over the files in ResultsList and reports the outcome. RunOperation
' checks the inputs and asks for confirmation, then walks the list items. For each one it reads
' the FileResult from the Tag, picks an encoding with DetectEncoding, records match positions in
' ResultText and, for Replace, writes the changed text back. ResetResults clears the previous
' run's marks first. Error lines collect in frmErrors.TxtErrors, which the status label, the
' errors split button and the clear menu item show or empty. _stopRequested, polled through
' Application.DoEvents, ends a run early, and _isBusy is True while a run is in progress.
Imports System.Text ' 1.2.0 Changes
Imports System.Text.Encoding ' 1.2.0 Changes
Imports System.Runtime.InteropServices
Imports System.IO.Path

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "RunOperation texts"
    ' Messages before a run.
    Private Const NoFindTextMessage As String = "Type the text to find first."
    Private Const NoFilesMessage As String = "The list holds no files. Add files or a folder first."
    Private Const NoSelectionMessage As String = "Only selected files are processed, but no file is selected."
    Private Const SameTextsMessage As String = "The find text and the replace text are the same."
    ' The replace question is ReplaceWarning & ReplaceQuestion & count & SelectedFilesEnd or
    ' AllFilesEnd; the find question FindQuestion & count & SelectedFilesEnd or AllFilesEnd.
    Private Const ReplaceWarning As String = "Replacing changes the files and cannot be undone."
    Private Const ReplaceQuestion As String = vbNewLine & "Replace the text in "
    Private Const SelectedFilesEnd As String = " selected file(s)?"
    Private Const AllFilesEnd As String = " file(s) of the list?"
    Private Const ReplaceTitle As String = "Replace"
    Private Const FindQuestion As String = "Find the text in "
    ' Button captions; FindCaption is also the find question's title.
    Private Const ReplaceCaption As String = "Replace"
    Private Const FindCaption As String = "Find Files"
    Private Const StopCaption As String = "Stop"
    ' Large-file error: LargeFileError & bytes & BytesText & KB & KilobytesText & MB &
    ' MegabytesText.
    Private Const LargeFileError As String = "The file is larger than the limit of "
    Private Const IntegerFormat As String = "#,##0"
    Private Const BytesText As String = " bytes ("
    Private Const DecimalFormat As String = "#,##0.00"
    Private Const KilobytesText As String = " KB, "
    Private Const MegabytesText As String = " MB)."
    ' Status texts during a run.
    Private Const ProcessingStatus As String = "Processing "
    Private Const SkippingStatus As String = "Skipping the files that are not selected..."
    ''' <summary>
    ''' Written into column 1 for a file that was read but holds no match, so it shows 0 while
    ''' unprocessed files keep the empty text left by ResetResults.
    ''' </summary>
    Private Const NoMatchCount As String = "0"
    Private Const ResettingStatus As String = "Resetting the results..."
    ' Error lines: ErrorPrefix & path & ErrorSeparator & message.
    Private Const ErrorPrefix As String = "Error in "
    Private Const ErrorSeparator As String = ": "
    Private Const RefusedEncodingError As String = "The byte-order mark names an encoding that is not supported."
    ' Summary: StoppedSummary or DoneSummary & count & FoundSummary or ReplacedSummary, then
    ' ErrorCountPrefix & errors & ErrorCountSuffix.
    Private Const StoppedSummary As String = "Stopped: "
    Private Const DoneSummary As String = "Done: "
    Private Const FoundSummary As String = " file(s) found"
    Private Const ReplacedSummary As String = " file(s) replaced"
    Private Const ErrorCountPrefix As String = ", "
    Private Const ErrorCountSuffix As String = " error(s)"
    Private Const ErrorsTitle As String = "Errors"
    Private Const FinishedTitle As String = " finished"
    ' Result lines: OffsetPrefix & hex & OffsetSeparator & decimal for an offset, LinePrefix & line &
    ' ColumnPrefix & column for a line.
    Private Const OffsetPrefix As String = "Offset 0x"
    Private Const OffsetSeparator As String = " = "
    Private Const LinePrefix As String = "Line "
    Private Const ColumnPrefix As String = ", column "
    ' Byte-order marks as BitConverter text.
    Private Const Utf8Mark As String = "EF-BB-BF"
    ''' <summary>
    ''' Its first two bytes equal Utf16Mark, which is why DetectEncoding tests this mark before
    ''' Utf16Mark.
    ''' </summary>
    Private Const Utf32Mark As String = "FF-FE-00-00"
    Private Const Utf32BigEndianMark As String = "00-00-FE-FF"
    Private Const Utf16BigEndianMark As String = "FE-FF"
    Private Const Utf16Mark As String = "FF-FE"
    ' Refused marks: UTF-7, UTF-1, UTF-EBCDIC, SCSU and BOCU-1.
    Private Const Utf7Mark As String = "2B-2F-76"
    Private Const Utf1Mark As String = "F7-64-4C"
    Private Const UtfEbcdicMark As String = "DD-73-66-73"
    Private Const ScsuMark As String = "0E-FE-FF"
    Private Const Bocu1Mark As String = "FB-EE-28"
#End Region

    ''' <summary>
    ''' Runs one find or replace pass, chosen by operation, over every list item, or only the
    ''' selected ones when Settings.SelectionOnly is set. No file is touched until the checks and
    ''' the Yes answer pass. After that, ResetResults clears the old marks, the controls are locked,
    ''' and each processed file is counted as found, not found or error.
    ''' </summary>
    Private Sub RunOperation(ByVal operation As SearchMode)
        With Me
            ' Cleared first so a Stop from an earlier run does not end this one at the first poll.
            _stopRequested = False
            Dim message As String = String.Empty
            Dim result As FileResult
            Dim matchIndex, searchFrom, reportedOffset, lineCount, lineIndex, linePos, lineSearchFrom As Integer
            Dim comparison As StringComparison
            Dim compareMode As CompareMethod
            Dim content, extension As String
            Dim lines() As String
            Dim contentLength As Integer
            Dim item As ListViewItem
            Dim found As Boolean
            Dim fileEncoding As Encoding ' 1.2.0 Changes

            If frmItemDetails.Visible Then frmItemDetails.Close()
            If ResultsList.Items.Count = 0 Then
                MsgBox(NoFilesMessage, MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If Settings.SelectionOnly Then
                If ResultsList.SelectedItems.Count = 0 Then
                    MsgBox(NoSelectionMessage, MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
            End If
            ' An empty find text would make IndexOf return the start index every time, so the line
            ' loop below would never advance.
            If SearchTextBox.Text = String.Empty Then
                MsgBox(NoFindTextMessage, MsgBoxStyle.Exclamation)
                SearchTextBox.Focus()
            Else
                Select Case operation
                    Case SearchMode.Replace
                        ' Identical texts would rewrite each file unchanged; the comparison is
                        ' exact, so texts that differ only in case still pass.
                        If SearchTextBox.Text = ReplaceTextBox.Text Then
                            MsgBox(SameTextsMessage, MsgBoxStyle.Exclamation)
                            ReplaceTextBox.SelectAll()
                            ReplaceTextBox.Focus()
                            Exit Sub
                        End If
                        message = ReplaceWarning
                        If Settings.SelectionOnly Then
                            message = message & ReplaceQuestion & CStr(ResultsList.SelectedItems.Count) & SelectedFilesEnd
                        Else
                            message = message & ReplaceQuestion & CStr(ResultsList.Items.Count) & AllFilesEnd
                        End If
                        ' DefaultButton2 makes No the default answer, so pressing Enter cancels.
                        ' Example: with 5 files selected, the dialog shows the warning and then,
                        ' on a new line, Replace the text in 5 selected file(s)?
                        If MsgBox(message, MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2 Or MsgBoxStyle.Critical, ReplaceTitle) = MsgBoxResult.No Then Exit Sub
                    Case SearchMode.Find

                        If Settings.SelectionOnly Then
                            message = FindQuestion & CStr(ResultsList.SelectedItems.Count) & SelectedFilesEnd
                        Else
                            message = FindQuestion & CStr(ResultsList.Items.Count) & AllFilesEnd
                        End If
                        If MsgBox(message, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, FindCaption) = MsgBoxResult.No Then Exit Sub
                End Select

                ' The clicked button turns into Stop and stays usable, while the other action
                ' button is disabled; the existing comment below names OnActionButtonClick as what
                ' sets _stopRequested.
                If operation = SearchMode.Find Then
                    FindButton.Text = StopCaption
                    FindButton.Cursor = Cursors.Default
                    ReplaceButton.Enabled = False
                Else
                    ReplaceButton.Text = StopCaption
                    ReplaceButton.Cursor = Cursors.Default
                    FindButton.Enabled = False
                End If
                ' Lets the new caption paint before the long loop starts.
                Application.DoEvents()

                _isBusy = True 'did a replace process
                Call ResetResults() ' clear last find replace
                'end of the code to clear and reset fields for the new run
                .Cursor = Cursors.WaitCursor
                Dim errorTextStart, foundCount, notFoundCount, errorCount, totalCount, matchCount, lengthDelta As Integer
                ' The error text length before this run is kept, so the error dialog can open at
                ' the first new error.
                errorTextStart = frmErrors.TxtErrors.Text.Length
                foundCount = 0
                notFoundCount = 0
                errorCount = 0
                totalCount = ResultsList.Items.Count
                Settings.FindText = SearchTextBox.Text 'holds a copy of the original searched string
                Settings.ReplaceText = ReplaceTextBox.Text  'holds a copy of the replace string

                ' The file list group, options, match-case box and menu are locked so the settings
                ' read in the loop cannot change during a pass.
                FilesGroup.Enabled = False
                OptionsGroup.Enabled = False
                MatchCaseCheckBox.Enabled = False
                MainMenu.Enabled = False ' V1.2.0 changes

                If Settings.SelectionOnly Then
                    ' Maximum counts only the items that will be processed; with SelectionOnly,
                    ' the loop also compares against it to stop early.
                    SearchProgress.Maximum = ResultsList.SelectedItems.Count
                Else
                    SearchProgress.Maximum = ResultsList.Items.Count
                End If
                ' BeginUpdate holds repainting while item colours, images and counts change;
                ' EndUpdate after the loop releases it.
                ResultsList.BeginUpdate()
                matchCount = 0
                content = String.Empty
                lines = Nothing
                result = Nothing
                ' The length change per replacement, used to shift offsets reported in the
                ' multiple-lines branch. Example: find ab and replace xyz gives 1.
                lengthDelta = ReplaceTextBox.Text.Length - SearchTextBox.Text.Length
                ' Case-insensitive current-culture matching is the default; the check box switches
                ' both the IndexOf comparison and the VB Replace compare mode to case-sensitive.
                comparison = StringComparison.CurrentCultureIgnoreCase
                compareMode = CompareMethod.Text
                If MatchCaseCheckBox.Checked Then comparison = StringComparison.CurrentCulture : compareMode = CompareMethod.Binary  'case sensitive
                StatusLabel.Text = SkippingStatus
                Application.DoEvents()
                For Each item In ResultsList.Items

                    ' DoEvents here is what lets a Stop click be handled between files.
                    Application.DoEvents()

                    If _stopRequested Then Exit For 'cancel was clicked - _stopRequested was set to true by the Stop click in OnActionButtonClick
                    ' Unselected items are passed over without a progress step; the status text is
                    ' rewritten only when it differs, which saves a repaint per skipped item.
                    If Settings.SelectionOnly AndAlso Not item.Selected Then
                        If StatusLabel.Text <> SkippingStatus Then StatusLabel.Text = SkippingStatus : Application.DoEvents()
                    Else
                        Try
                            StatusLabel.Text = ProcessingStatus & item.Text
                            Application.DoEvents()
                            ' Each list item carries its FileResult in Tag. Mode is set before the
                            ' filter checks, so filtered files also record the current operation.
                            result = CType(item.Tag, FileResult)
                            result.Mode = operation
                            If Settings.PostFilterList Then
                                If result.FilePath.Contains(".") Then
                                    ' The extension is the lower-cased text after the last dot, so
                                    ' Report.TXT gives txt; paths with no dot bypass both filters
                                    ' and are processed.
                                    extension = result.FilePath.Substring(result.FilePath.LastIndexOf(".") + 1).ToLower
                                    If Settings.IgnoreFilter Then ' ignore whats in the list, so don't include items in the list
                                        ' The ignore filter is checked against IgnoredExtensions, while
                                        ' the allow filter is checked against AllowedExtensions.
                                        If IgnoredExtensions.Contains(extension) Then GoTo NextFile
                                    ElseIf Settings.AllowFilter Then 'allow only whats in the list, so if not on the list, skip it
                                        If Not AllowedExtensions.Contains(extension) Then GoTo NextFile
                                    End If
                                End If
                            End If
                            If Settings.IgnoreLargeFiles Then
                                ' The size check throws so the Catch below marks the file as an
                                ' error. Example: a limit of 2097152 produces 2,097,152 bytes
                                ' (2,048.00 KB, 2.00 MB), with group and decimal signs following
                                ' the current culture.
                                If New IO.FileInfo(result.FilePath).Length > Settings.LargeFileSize Then
                                    Throw New Exception(LargeFileError & Format(Settings.LargeFileSize, IntegerFormat) & BytesText & Format((Settings.LargeFileSize / 1024), DecimalFormat) & KilobytesText & Format(
                                        (Settings.LargeFileSize / 1048576), DecimalFormat) & MegabytesText)
                                End If
                            End If

                            'Added a check for system assigned encoder - if this fails, either the file or the assigned code page is invalid for that file.
                            fileEncoding = DetectEncoding(result.FilePath)
                            ' Nothing comes only from a refused mark in DetectEncoding; throwing
                            ' sends the file to the error handler with RefusedEncodingError.
                            If fileEncoding Is Nothing Then Throw New Exception(RefusedEncodingError)


                            found = False
                            result.ResultText = String.Empty
                            ' matchCount restarts per file, and ResultText is cleared so the
                            ' report holds only this run's positions.
                            matchCount = 0
                            content = My.Computer.FileSystem.ReadAllText(result.FilePath, fileEncoding)
                            contentLength = content.Length

                            ' A single IndexOf decides found or not found before any scanning.
                            ' Files without a match get 0 in column 1 and jump straight to
                            ' NextFile, so they are never rewritten.
                            If content.IndexOf(SearchTextBox.Text, 0, comparison) > -1 Then
                                found = True
                                item.ForeColor = Color.Green
                                item.ImageIndex = 0
                                foundCount += 1
                            Else
                                notFoundCount += 1
                                item.SubItems(1).Text = NoMatchCount
                                GoTo NextFile
                            End If

                            ' If either string holds a carriage return or line feed, the whole content is
                            ' scanned as one string and hex/decimal offsets are reported. Otherwise the
                            ' content is split on line feeds and line/column positions are reported.
                            If (operation = SearchMode.Find AndAlso (SearchTextBox.Text.Contains(vbCr) OrElse SearchTextBox.Text.Contains(vbLf))) OrElse
                                (operation = SearchMode.Replace AndAlso (SearchTextBox.Text.Contains(vbCr) OrElse SearchTextBox.Text.Contains(vbLf) OrElse
                                ReplaceTextBox.Text.Contains(vbCr) OrElse ReplaceTextBox.Text.Contains(vbLf))) Then
                                ' Scope records which of the two report formats ResultText holds:
                                ' offsets here, line and column pairs in the other branch.
                                result.Scope = ScanMode.multipleLines

                                matchIndex = 0
                                searchFrom = 0
                                reportedOffset = 0
                                Do
                                    Application.DoEvents()
                                    If _stopRequested Then Exit Do
                                    ' searchFrom can reach contentLength when a match ends the
                                    ' content; IndexOf from that start returns -1, and the loop
                                    ' ends.
                                    If searchFrom <= contentLength Then
                                        matchIndex = content.IndexOf(SearchTextBox.Text, searchFrom, comparison)
                                        If matchIndex = -1 Or matchIndex > contentLength - 1 Then Exit Do
                                        '3-29-2006 code to improve efficiency by jumping past string we know already exists in the file/string
                                        searchFrom = matchIndex + SearchTextBox.Text.Length
                                        matchCount += 1
                                        Select Case operation
                                            Case SearchMode.Find
                                                reportedOffset = matchIndex
                                            Case SearchMode.Replace
                                                If matchCount = 1 Then
                                                    reportedOffset = matchIndex
                                                Else
                                                    ' Replace reports offsets in the text as it will be
                                                    ' after replacement, since each earlier match shifts
                                                    ' this one by lengthDelta. Example: ab at 4 and 10
                                                    ' replaced by xyz is reported at 4 and 10 + 1 * 1 =
                                                    ' 11.
                                                    reportedOffset = matchIndex + lengthDelta * (matchCount - 1)
                                                End If
                                        End Select
                                        ' Each line gives the offset in hex and then as a grouped
                                        ' decimal; offset 26 gives Offset 0x1A = 26.
                                        result.ResultText &= OffsetPrefix & Hex(reportedOffset) & OffsetSeparator & Format(reportedOffset, IntegerFormat) & vbLf
                                    End If
                                Loop Until matchIndex = -1
                                ' In this branch the scan above only counts. The text is changed
                                ' here by one VB Replace over the whole content, starting at
                                ' position 1 with no count limit (-1).
                                If operation = SearchMode.Replace And found Then
                                    If MatchCaseCheckBox.Checked Then
                                        ' compareMode is already Binary when MatchCaseCheckBox is
                                        ' checked, so both calls compare the same way.
                                        content = Replace(content, SearchTextBox.Text, ReplaceTextBox.Text, 1, -1, CompareMethod.Binary)
                                    Else
                                        content = Replace(content, SearchTextBox.Text, ReplaceTextBox.Text, 1, -1, compareMode)
                                    End If
                                    ' Written back with the encoding DetectEncoding chose for
                                    ' reading; False overwrites the file instead of appending.
                                    My.Computer.FileSystem.WriteAllText(result.FilePath, content, False, fileEncoding)
                                End If
                            Else
                                result.Scope = ScanMode.singleLine
                                ' StringSplitOptions.None keeps empty lines, so line numbers match
                                ' the file and the Join below puts back the same separators.
                                lines = content.Split({vbLf}, StringSplitOptions.None)
                                lineCount = lines.Length
                                For lineIndex = 0 To lineCount - 1
                                    linePos = -1
                                    lineSearchFrom = 0
                                    ' Empty lines skip the loop; each line restarts its search at
                                    ' column 0.
                                    Do While lineSearchFrom < lines(lineIndex).Length
                                        Application.DoEvents()
                                        ' This leaves only the line loop; the file loop stops at
                                        ' its next check of _stopRequested.
                                        If _stopRequested Then Exit For
                                        linePos = lines(lineIndex).IndexOf(SearchTextBox.Text, lineSearchFrom, comparison)
                                        If linePos = -1 Or linePos > lines(lineIndex).Length - 1 Then Exit Do
                                        matchCount += 1
                                        Select Case operation
                                            Case SearchMode.Find

                                                ' Find resumes right after the match, so overlapping
                                                ' matches are not counted: aa in aaaa counts 2.
                                                lineSearchFrom = linePos + SearchTextBox.Text.Length         'code to jump ahead in our search results

                                            Case SearchMode.Replace

                                                ' Replace edits the line in place and resumes after
                                                ' the inserted text, so a replace text that contains
                                                ' the find text is not matched again. Example: find
                                                ' a, replace aa on line a gives aa, and the next
                                                ' search would start at 2, which ends the loop.
                                                lines(lineIndex) = lines(lineIndex).Remove(linePos, SearchTextBox.Text.Length)
                                                lines(lineIndex) = lines(lineIndex).Insert(linePos, ReplaceTextBox.Text)
                                                lineSearchFrom = linePos + ReplaceTextBox.Text.Length
                                        End Select

                                        result.ResultText &= LinePrefix & Format(lineIndex + 1, IntegerFormat) & ColumnPrefix & Format(linePos + 1, IntegerFormat) & vbLf
                                    Loop
                                Next
                                If operation = SearchMode.Replace And found Then
                                    ' Joining with vbLf restores the separators Split removed; the
                                    ' carriage returns of CRLF files stayed at the line ends, so
                                    ' the line breaks come back unchanged.
                                    content = Join(lines, vbLf)
                                    My.Computer.FileSystem.WriteAllText(result.FilePath, content, False, fileEncoding)

                                End If

                            End If
                            ' The per-file count in column 1 is also the column the sort after the
                            ' loop is given.
                            item.SubItems(1).Text = CStr(matchCount)
                            ' The line array is cleared and dropped, so the next file starts with
                            ' lines set to Nothing.
                            If Not IsNothing(lines) Then Array.Clear(lines, 0, lines.Length)
                            lines = Nothing
                        Catch ex As Exception
                            ' Any failure in filtering, sizing, decoding, reading, scanning or
                            ' writing lands here. The item turns red with image 1, and the message
                            ' is appended to frmErrors.TxtErrors, which keeps growing across runs
                            ' until ClearErrors empties it.
                            item.ForeColor = Color.Red
                            item.ImageIndex = 1
                            errorCount += 1
                            Dim errorMessage As String
                            errorMessage = ErrorPrefix & CType(item.Tag, FileResult).FilePath & ErrorSeparator & ex.Message
                            ' The inner Try keeps a failure while storing the message on the
                            ' FileResult from leaving the handler, so the error line is still
                            ' appended.
                            Try
                                result.ResultText = errorMessage
                                result.HasError = True
                            Catch
                            End Try
                            With frmErrors.TxtErrors
                                .Text = .Text & errorMessage & vbNewLine

                            End With
                        End Try
' A normal finish and each GoTo, for a filtered extension or no match, arrive here, so those files
' still advance the progress bar.
NextFile:
                        content = String.Empty
                        SearchProgress.PerformStep()
                        If Settings.SelectionOnly Then
                            ' With SelectionOnly, reaching Maximum ends the walk, and the rest of
                            ' the list is not visited.
                            If SearchProgress.Value = SearchProgress.Maximum Then Exit For
                        End If
                    End If

                Next

                ' Assigning the comparer sorts the items once, given column 1 with the match
                ' counts and SortOrder.Descending; setting it back to Nothing stops later changes
                ' from re-sorting the list.
                ResultsList.ListViewItemSorter = New ListViewItemComparer(1, SortOrder.Descending)
                ResultsList.ListViewItemSorter = Nothing
                ResultsList.EndUpdate()

                ' Scrolls the first item after the sort into view when at least one file matched.
                If foundCount > 0 Then ResultsList.EnsureVisible(0)

                _isBusy = False 'we are done replace-ing so we are changing _isBusy back to false
                FilesGroup.Enabled = True
                MatchCaseCheckBox.Enabled = True
                ' The text boxes stay read-only while the summary dialogs are shown and are
                ' released after them.
                SearchTextBox.ReadOnly = True
                ReplaceTextBox.ReadOnly = True
                MainMenu.Enabled = True

                FindButton.Text = FindCaption
                ReplaceButton.Text = ReplaceCaption

                ' _stopRequested still marks a cancelled run here.
                If _stopRequested Then StatusLabel.Text = StoppedSummary Else StatusLabel.Text = DoneSummary
                ' Example: a finished find with 3 matching files and no errors reads Done: 3
                ' file(s) found. under the title Find finished.
                If operation = SearchMode.Find Then
                    StatusLabel.Text &= foundCount & FoundSummary
                Else
                    StatusLabel.Text &= foundCount & ReplacedSummary
                End If
                If errorCount > 0 Then
                    ' The red colour and hand cursor mark the label as clickable; StatusLabelClick
                    ' opens the errors only while the cursor is Hand, and ResetResults restores
                    ' Default.
                    StatusLabel.Text &= ErrorCountPrefix & errorCount & ErrorCountSuffix
                    StatusLabel.ForeColor = Color.Red
                    StatusLabel.Cursor = Cursors.Hand
                    MsgBox(StatusLabel.Text, MsgBoxStyle.Exclamation, ErrorsTitle)
                    ' Places the caret at this run's first error line, since lines from earlier
                    ' runs stay in the text.
                    frmErrors.TxtErrors.SelectionStart = errorTextStart
                    frmErrors.ShowDialog(Me)
                Else
                    StatusLabel.Text &= "."
                    ' A run without errors drops the tooltip that UpdateStatusTooltip may have set
                    ' from an older status text.
                    HelpToolTip.SetToolTip(StatusLabel, String.Empty)
                    MsgBox(StatusLabel.Text, MsgBoxStyle.Information, operation.ToString & FinishedTitle)
                End If
                ' Options, drag-and-drop, text editing and both buttons come back only after the
                ' summary dialogs close.
                OptionsGroup.Enabled = True
                ResultsList.AllowDrop = True
                SearchTextBox.ReadOnly = False
                ReplaceTextBox.ReadOnly = False
                FindButton.Enabled = True
                ReplaceButton.Enabled = True
                GC.Collect()
                .Cursor = Cursors.Default
            End If
        End With
    End Sub

    ''' <summary>
    ''' Returns every list item and its FileResult to a blank state before a run: black text, no
    ''' image, empty count, no error, empty ResultText, Mode Find and Scope None. Items the coming
    ''' run skips keep these values, which sets them apart from processed ones.
    ''' </summary>
    Private Sub ResetResults() 'resets the form for a next find or replace job
        With Me
            .Cursor = Cursors.WaitCursor
            .SearchProgress.Value = 0
            .StatusLabel.Text = ResettingStatus
            .StatusLabel.ForeColor = Color.Black
            .StatusLabel.Cursor = Cursors.Default
            .StatusLabel.Refresh()
            Application.DoEvents()
            Dim result As FileResult
            For Each item As ListViewItem In .ResultsList.Items
                If item.ForeColor <> Color.Black Then item.ForeColor = Color.Black
                If item.ImageIndex <> -1 Then item.ImageIndex = -1
                If item.SubItems(1).Text <> String.Empty Then item.SubItems(1).Text = String.Empty
                '.1.2.0.0 changes
                result = CType(item.Tag, FileResult)
                If result.HasError Then result.HasError = False
                If result.ResultText <> String.Empty Then result.ResultText = String.Empty
                If result.Mode <> SearchMode.Find Then result.Mode = SearchMode.Find
                If result.Scope <> ScanMode.None Then result.Scope = ScanMode.None
                '.1.2.0.0 changes
            Next
            .StatusLabel.Text = String.Empty

            GC.Collect()
            .Cursor = Cursors.Default
        End With
    End Sub

    ''' <summary>
    ''' Detects the encoding of a file from its byte order mark.
    ''' </summary>
    ''' <returns>An encoding for the stream or System.Text.Encoding.Default if not BOM is found.</returns>
    ''' <remarks></remarks>
    Private Function DetectEncoding(ByVal filePath As String) As Encoding
        ' Reads at most the first four bytes, turns them into hyphenated hex text with
        ' BitConverter and tests the marks as prefixes. Files shorter than two bytes, and files
        ' whose start matches no mark, keep Encoding.Default; the five refused marks give Nothing.
        Dim stream As IO.FileStream
        stream = IO.File.OpenRead(filePath)
        Dim bom As Byte()
        bom = Nothing
        Dim detected As Encoding = Encoding.Default
        Dim buffer As Byte()

        ' The code reads only as many bytes as the file has, up to four, so a three-byte file that
        ' starts with the UTF-8 mark still matches.
        If stream.Length >= 4 Then
            buffer = New Byte(3) {}
            buffer(0) = CByte(stream.ReadByte())
            buffer(1) = CByte(stream.ReadByte())
            buffer(2) = CByte(stream.ReadByte())
            buffer(3) = CByte(stream.ReadByte())

            bom = buffer

        ElseIf stream.Length >= 3 Then

            buffer = New Byte(2) {}
            buffer(0) = CByte(stream.ReadByte())
            buffer(1) = CByte(stream.ReadByte())
            buffer(2) = CByte(stream.ReadByte())

            bom = buffer

        ElseIf stream.Length >= 2 Then

            buffer = New Byte(1) {}
            buffer(0) = CByte(stream.ReadByte())
            buffer(1) = CByte(stream.ReadByte())

            bom = buffer

        End If


        If IsNothing(bom) Then
            ' return Encoding.Default
        Else
            Dim bomText As String
            ' Example: the bytes FF FE 41 00 become FF-FE-41-00.
            bomText = BitConverter.ToString(bom, 0, bom.Length())

            ' Order matters: Utf32Mark is tested before Utf16Mark because FF-FE-00-00 also starts
            ' with FF-FE, and the first matching branch wins.
            If bomText.StartsWith(Utf8Mark) Then
                detected = System.Text.Encoding.UTF8
            ElseIf bomText.StartsWith(Utf32Mark) Then
                detected = System.Text.Encoding.UTF32
            ElseIf bomText.StartsWith(Utf32BigEndianMark) Then
                ' The arguments True, True select big-endian byte order with a byte-order mark.
                detected = New System.Text.UTF32Encoding(True, True)
            ElseIf bomText.StartsWith(Utf16BigEndianMark) Then
                detected = System.Text.Encoding.BigEndianUnicode
            ElseIf bomText.StartsWith(Utf16Mark) Then
                detected = System.Text.Encoding.Unicode
            ElseIf bomText.StartsWith(Utf7Mark) Then
                ' Returning Nothing makes RunOperation record the file as an error.
                detected = Nothing
            ElseIf bomText.StartsWith(Utf1Mark) Then
                detected = Nothing
            ElseIf bomText.StartsWith(UtfEbcdicMark) Then
                detected = Nothing
            ElseIf bomText.StartsWith(ScsuMark) Then
                detected = Nothing
            ElseIf bomText.StartsWith(Bocu1Mark) Then
                detected = Nothing
            End If
        End If

        ' The stream is closed before returning, so the ReadAllText in RunOperation opens the file
        ' again from the start.
        stream.Close()
        Return detected
    End Function

    ''' <summary>
    ''' Opens the error list only while the label shows the hand cursor, which RunOperation sets
    ''' after a run with errors.
    ''' </summary>
    Private Sub StatusLabelClick(ByVal sender As Object, ByVal e As EventArgs) Handles StatusLabel.Click
        If StatusLabel.Cursor = Cursors.Hand Then
            With frmErrors
                .ShowDialog(Me)
            End With
        End If
    End Sub

    ''' <summary>
    ''' Opens the error list at any time, whatever the last run's outcome.
    ''' </summary>
    Private Sub ShowErrors(ByVal sender As Object, ByVal e As EventArgs) Handles ViewErrorsSplitButton.ButtonClick
        frmErrors.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' Empties the error text kept across runs; the next RunOperation then takes errorTextStart as
    ''' zero.
    ''' </summary>
    Private Sub ClearErrors(ByVal sender As Object, ByVal e As EventArgs) Handles ClearErrorsMenuItem.Click
        frmErrors.TxtErrors.Text = String.Empty
    End Sub

    ''' <summary>
    ''' On each resize, the full status text becomes the label's tooltip only when the label reaches
    ''' past the right edge of ProcessGroup. Example: Left 10 and width 420 in a group 400 wide
    ''' gives 420 &gt; 390, so the tooltip is set.
    ''' </summary>
    Private Sub UpdateStatusTooltip(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize
        Dim labelWidth As Integer
        Dim groupWidth As Integer
        With Me
            labelWidth = .StatusLabel.Width
            groupWidth = .ProcessGroup.Width
            If labelWidth > groupWidth - .StatusLabel.Left Then
                HelpToolTip.SetToolTip(.StatusLabel, .StatusLabel.Text)
            Else
                HelpToolTip.SetToolTip(.StatusLabel, String.Empty)
            End If
        End With
    End Sub
End Class
