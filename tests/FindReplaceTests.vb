Imports File_Find_Replace.frmMain

Public Class FindReplaceTests
    Private Shared Function Counts() As String()
        Return Ui.Get(Function() Ui.Main.ResultsList.Items.Cast(Of ListViewItem)().Select(Function(item) item.Text & "=" & item.SubItems(1).Text).ToArray())
    End Function

    Private Shared Function Result(ByVal fileName As String) As FileResult
        Return CType(Ui.Row(fileName).Tag, FileResult)
    End Function

    ''' <summary>
    ''' Yes is supplied before OK because a find run first asks for confirmation and then reports
    ''' completion, in that order. A test that expects a refusal instead supplies only OK and clicks
    ''' the button itself.
    ''' </summary>
    Private Shared Sub Find(ByVal text As String)
        Ui.Answer(DialogResult.Yes)
        Ui.Answer(DialogResult.OK)
        Ui.Run(Sub()
                   Ui.Main.SearchTextBox.Text = text
                   Ui.Main.FindButton.PerformClick()
               End Sub)
    End Sub

    <Fact>
    Public Sub FindCountsTheMatchesOfEachFileAndSortsTheFoundFilesFirst()
        Dim sample As String = "hello world" & vbLf & "second hello line" & vbLf
        Dim folder As String = Ui.MakeFolder("a.txt", sample, "b.txt", "nothing here" & vbLf, "c.txt", "HELLO" & vbLf)
        Ui.StartMainWith(folder)

        Find("hello")

        ' The order a, c, b is not alphabetical. The two files with matches come before b.txt with
        ' zero, and c.txt counts 1 even though it is upper case, because match case is off when
        ' the window starts.
        Assert.Equal({"a.txt=2", "c.txt=1", "b.txt=0"}, Counts())
        Assert.Equal("Find the text in 3 file(s) of the list?", Ui.Messages(0))
        Assert.Equal("Done: 2 file(s) found.", Ui.Messages(1))
        Assert.Equal(Color.Green, Ui.Get(Function() Ui.Row("a.txt").ForeColor))
        Assert.Equal(Color.Black, Ui.Get(Function() Ui.Row("b.txt").ForeColor))
        ' Columns are one-based: "second " is seven characters, so the second hello starts at
        ' column 8. Each match adds its own line ending in vbLf, the last one included.
        Assert.Equal("Line 1, column 1" & vbLf & "Line 2, column 8" & vbLf, Result("a.txt").ResultText)
        ' A find counts matches but must leave the bytes of each file as they were.
        Assert.Equal(sample, File.ReadAllText(Path.Combine(folder, "a.txt")))
        ' Once the run ends, the button text returns from "Stop" to "Find Files", the same change
        ' the stop test waits for.
        Assert.Equal("Find Files", Ui.Get(Function() Ui.Main.FindButton.Text))
    End Sub

    <Fact>
    Public Sub MatchCaseCountsOnlyTheSameLetters()
        ' The single file holds three case variants of the word, so one setting gives 1 and the
        ' other gives 3.
        Ui.StartMainWith(Ui.MakeFolder("a.txt", "Hello hello HELLO"))

        ' With match case checked, only the lowercase word counts. The second run with it
        ' unchecked replaces the earlier count with 3 rather than adding to it.
        Ui.Run(Sub() Ui.Main.MatchCaseCheckBox.Checked = True)
        Find("hello")
        Assert.Equal({"a.txt=1"}, Counts())

        Ui.Run(Sub() Ui.Main.MatchCaseCheckBox.Checked = False)
        Find("hello")
        Assert.Equal({"a.txt=3"}, Counts())
    End Sub

    <Fact>
    Public Sub SelectionOnlyProcessesTheSelectedFilesAndNeedsOne()
        Ui.StartMainWith(Ui.MakeFolder("a.txt", "hello", "b.txt", "hello"))
        ' Only OK is supplied because the run is refused before any confirmation question is
        ' asked.
        Ui.Answer(DialogResult.OK)
        Ui.Run(Sub()
                   Ui.Main.SelectionOnlyCheckBox.Checked = True
                   Ui.Main.SearchTextBox.Text = "hello"
                   Ui.Main.FindButton.PerformClick()
               End Sub)
        Assert.Equal("Only selected files are processed, but no file is selected.", Ui.Messages(0))

        ' With b.txt selected, only that row is processed. a.txt keeps an empty count, and b.txt,
        ' as the found file, sorts ahead of it.
        Ui.Run(Sub() Ui.Row("b.txt").Selected = True)
        Find("hello")

        Assert.Equal("Find the text in 1 selected file(s)?", Ui.Messages(1))
        Assert.Equal({"b.txt=1", "a.txt="}, Counts())
    End Sub

    <Fact>
    Public Sub ReplaceAsksThenRewritesEachFileInItsOwnEncoding()
        ' a.txt uses CRLF line endings. u.txt is written with Encoding.Unicode, which puts a
        ' UTF-16 little-endian byte-order mark before the text.
        Dim folder As String = Ui.MakeFolder("a.txt", "hello world" & vbCrLf & "say hello" & vbCrLf)
        File.WriteAllText(Path.Combine(folder, "u.txt"), "hello there", System.Text.Encoding.Unicode)
        Ui.StartMainWith(folder)

        Ui.Answer(DialogResult.Yes)
        Ui.Answer(DialogResult.OK)
        Ui.Run(Sub()
                   Ui.Main.SearchTextBox.Text = "hello"
                   Ui.Main.ReplaceTextBox.Text = "bye"
                   Ui.Main.ReplaceButton.PerformClick()
               End Sub)

        Assert.Equal("Replacing changes the files and cannot be undone." & vbNewLine & "Replace the text in 2 file(s) of the list?", Ui.Messages(0))
        ' The CRLF endings survive the rewrite; only the matched text changes.
        Assert.Equal("bye world" & vbCrLf & "say bye" & vbCrLf, File.ReadAllText(Path.Combine(folder, "a.txt")))
        Dim unicode As Byte() = File.ReadAllBytes(Path.Combine(folder, "u.txt"))
        ' FF FE as the first two bytes show u.txt was written back as UTF-16 little-endian with
        ' its byte-order mark, not in the encoding of a.txt.
        Assert.Equal({CByte(&HFF), CByte(&HFE)}, unicode.Take(2).ToArray())
        Assert.Equal("bye there", System.Text.Encoding.Unicode.GetString(unicode, 2, unicode.Length - 2))
        ' "say " is four characters, so the second match sits at column 5. The positions are kept
        ' in the row's result after a replace as well as after a find.
        Assert.Equal("Line 1, column 1" & vbLf & "Line 2, column 5" & vbLf, Result("a.txt").ResultText)
        Assert.Equal("Replace", Ui.Get(Function() Ui.Main.ReplaceButton.Text))
    End Sub

    <Fact>
    Public Sub ARunIsRefusedWithoutFindTextOrFilesOrWhenReplaceEqualsFind()
        Dim folder As String = Ui.MakeFolder("a.txt", "hello")
        Ui.StartMainWith(folder)
        ' One OK per refusal message; no Yes is supplied because none of the three attempts
        ' reaches a confirmation question.
        For index As Integer = 1 To 3
            Ui.Answer(DialogResult.OK)
        Next

        Ui.Run(Sub()
                   Ui.Main.SearchTextBox.Text = "hello"
                   Ui.Main.ReplaceTextBox.Text = "hello"
                   Ui.Main.ReplaceButton.PerformClick()
                   Ui.Main.SearchTextBox.Text = String.Empty
                   Ui.Main.FindButton.PerformClick()
                   ' Clearing the items directly keeps the find text set, so the third refusal
                   ' comes from the empty list alone.
                   Ui.Main.ResultsList.Items.Clear()
                   Ui.Main.SearchTextBox.Text = "hello"
                   Ui.Main.FindButton.PerformClick()
               End Sub)

        Assert.Equal({"The find text and the replace text are the same.", "Type the text to find first.",
                      "The list holds no files. Add files or a folder first."}, Ui.Messages.ToArray())
        ' None of the refused runs changed the file.
        Assert.Equal("hello", File.ReadAllText(Path.Combine(folder, "a.txt")))
    End Sub

    <Fact>
    Public Sub LargeFilesAndRefusedEncodingsBecomeErrorsThatTheErrorsWindowShowsAndClears()
        ' big.txt is 17 bytes and ok.txt 5, either side of the limit set below. utf7.txt begins
        ' with a byte-order mark the run refuses, as the message checked below states.
        Dim folder As String = Ui.MakeFolder("big.txt", "hello hello hello", "ok.txt", "hello", "utf7.txt", "+/v8hello")
        Ui.StartMainWith(folder)
        ' The limit is set after start and is read by the next run: 17 bytes exceeds 10, while 5
        ' does not.
        Ui.Run(Sub() Global.File_Find_Replace.modApp.Settings.LargeFileSize = 10)
        ' The default errors instance is fetched first, so the same window's text can be read
        ' after the run.
        Dim errors As frmErrors = Ui.Get(Function() Global.File_Find_Replace.My.MyProject.Forms.frmErrors)
        Ui.Answer(DialogResult.Yes)
        Ui.Answer(DialogResult.OK)
        Ui.Handle(Of frmErrors)(Sub(f) f.Close())
        Ui.Run(Sub()
                   Ui.Main.SearchTextBox.Text = "hello"
                   Ui.Main.FindButton.PerformClick()
               End Sub)

        ' Only the first row is checked by position: ok.txt is the single found file, so it leads.
        ' The order of the two error rows is left open.
        Assert.Equal("ok.txt=1", Counts()(0))
        Assert.Equal({Color.Red, Color.Red}, Ui.Get(Function() {Ui.Row("big.txt").ForeColor, Ui.Row("utf7.txt").ForeColor}))
        Assert.Equal("Done: 1 file(s) found, 2 error(s)", Ui.Messages(1))
        Dim text As String = Ui.Get(Function() errors.TxtErrors.Text)
        ' The limit of 10 bytes is also shown as 0.01 KB (10 / 1024 rounded to two decimals) and
        ' 0.00 MB.
        Assert.Contains("Error in " & Path.Combine(folder, "big.txt") & ": The file is larger than the limit of 10 bytes (0.01 KB, 0.00 MB).", text)
        Assert.Contains("Error in " & Path.Combine(folder, "utf7.txt") & ": The byte-order mark names an encoding that is not supported.", text)
        Assert.True(Ui.Get(Function() Ui.Main.ViewErrorsSplitButton.Enabled))

        ' Clicking the status label and the split button both open the errors window again, so
        ' each click is paired with a handler that closes it.
        Ui.Handle(Of frmErrors)(Sub(f) f.Close())
        Ui.Run(Sub() Ui.Raise(Ui.Main.StatusLabel, "OnClick"))
        Ui.Handle(Of frmErrors)(Sub(f) f.Close())
        Ui.Run(Sub() Ui.Main.ViewErrorsSplitButton.PerformButtonClick())
        Ui.Run(Sub() Ui.Main.ClearErrorsMenuItem.PerformClick())

        ' Clearing empties the errors text and disables the view button, which stays disabled
        ' until a new error is recorded.
        Assert.Equal(String.Empty, Ui.Get(Function() errors.TxtErrors.Text))
        Assert.False(Ui.Get(Function() Ui.Main.ViewErrorsSplitButton.Enabled))
    End Sub

    <Fact>
    Public Sub DetailsShowTheHeadersOfTheScanKindThenThePositions()
        Dim folder As String = Ui.MakeFolder("a.txt", "ab" & vbLf & "cd ab" & vbLf & "cd", "b.txt", "none")
        Ui.StartMainWith(folder)
        Dim details As frmItemDetails = Ui.Get(Function() Global.File_Find_Replace.My.MyProject.Forms.frmItemDetails)

        Find("ab")
        Ui.Run(Sub()
                   Ui.Row("a.txt").Selected = True
                   ' Details for a single-line find show a one-line header, a blank line, then the
                   ' line-and-column list.
                   Ui.Raise(Ui.Main.ResultsList, "OnDoubleClick")
               End Sub)
        Assert.Equal("Line and column of each match:" & vbNewLine & vbNewLine & "Line 1, column 1" & vbLf & "Line 2, column 4" & vbLf,
                     Ui.Get(Function() details.TxtDetails.Text))

        ' A find text containing a line break switches the scan to multipleLines. Details then
        ' list byte offsets in hex and decimal under the resource headers, in the order 2, 1, 3, 4
        ' and then Find.
        Find("ab" & vbLf & "cd")
        ' The menu item acts on the row still selected from the earlier double click, a.txt.
        Ui.Run(Sub() Ui.Main.DetailsMenuItem.PerformClick())
        Assert.Equal(frmMain.ScanMode.multipleLines, Result("a.txt").Scope)
        Assert.Equal(Global.File_Find_Replace.My.Resources.bytePosHeader2 & Global.File_Find_Replace.My.Resources.bytePosHeader1 &
                     Global.File_Find_Replace.My.Resources.bytePosHeader3 & Global.File_Find_Replace.My.Resources.bytePosHeader4 &
                     Global.File_Find_Replace.My.Resources.bytePosHeaderFind & vbNewLine & "Offset 0x0 = 0" & vbLf & "Offset 0x6 = 6" & vbLf,
                     Ui.Get(Function() details.TxtDetails.Text))

        ' b.txt has no match, so showing its details is refused with a message; OK answers it.
        Ui.Answer(DialogResult.OK)
        Ui.Run(Sub()
                   Ui.Main.ResultsList.SelectedItems.Clear()
                   Ui.Row("b.txt").Selected = True
                   Ui.Main.DetailsMenuItem.PerformClick()
               End Sub)
        Assert.Equal("There are no results to show for this file.", Ui.Messages.Last())
    End Sub

    <Fact>
    Public Sub StopEndsTheRunAfterTheCurrentFile()
        ' Each file has 2000 lines of 17 characters joined by 1999 LFs, 35999 bytes in all. Ten of
        ' these keep the run going long enough for the stop click to land mid-run.
        Dim lines As String = String.Join(vbLf, Enumerable.Repeat("hello hello hello", 2000))
        Ui.StartMainWith(Ui.MakeFolder(Enumerable.Range(1, 10).SelectMany(Function(n) {"f" & n & ".txt", lines}).ToArray()))

        Ui.Answer(DialogResult.Yes)
        ' The click is posted rather than run, so the test can go on to watch the button text
        ' while the find is still under way.
        Ui.Post(Sub()
                    Ui.Main.SearchTextBox.Text = "hello"
                    Ui.Main.FindButton.PerformClick()
                End Sub)
        Ui.WaitFor(Function() Ui.Main.FindButton.Text = "Stop")
        ' Yes answers the stop question; OK answers the "Stopped" notice that follows.
        Ui.Answer(DialogResult.Yes)
        Ui.Answer(DialogResult.OK)
        Ui.Run(Sub() Ui.Main.FindButton.PerformClick())
        Ui.WaitFor(Function() Ui.Main.FindButton.Text = "Find Files")

        Assert.Equal("Stop the find after the current file?", Ui.Messages(1))
        Assert.StartsWith("Stopped: ", Ui.Messages(2))
        ' At least one row keeps an empty count, which shows the run ended before all ten files
        ' were processed.
        Assert.Contains(Counts(), Function(count) count.EndsWith("="))
    End Sub
End Class
