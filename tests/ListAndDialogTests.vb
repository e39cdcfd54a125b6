Imports File_Find_Replace

Public Class ListAndDialogTests
    ''' <summary>
    ''' Names are sorted so the assertions do not depend on the list's own order, which a find
    ''' changes.
    ''' </summary>
    Private Shared Function Names() As String()
        Return Ui.Get(Function() Ui.Main.ResultsList.Items.Cast(Of ListViewItem)().Select(Function(item) item.Text).OrderBy(Function(name) name).ToArray())
    End Function

    Private Shared Function Selected() As String()
        Return Ui.Get(Function() Ui.Main.ResultsList.SelectedItems.Cast(Of ListViewItem)().Select(Function(item) item.Text).OrderBy(Function(name) name).ToArray())
    End Function

    ''' <summary>A folder with a.txt, b.exe, sub/c.txt and sub/d.mp3.</summary>
    Private Shared Function MixedFolder() As String
        ' With the default ignore list (dll, exe and mp3, as restoring defaults shows), only the
        ' two .txt files of this tree can reach the list.
        Dim folder As String = Ui.MakeFolder("a.txt", "a", "b.exe", "b")
        Directory.CreateDirectory(Path.Combine(folder, "sub"))
        File.WriteAllText(Path.Combine(folder, "sub", "c.txt"), "c")
        File.WriteAllText(Path.Combine(folder, "sub", "d.mp3"), "d")
        Return folder
    End Function

    ''' <summary>
    ''' The add folder window is filled, added and closed inside one handler. The menu click then
    ''' opens it, and expectedCount is the list size the test waits for afterwards.
    ''' </summary>
    Private Shared Sub AddFolder(ByVal folder As String, ByVal pattern As String, ByVal subfolders As Boolean, ByVal expectedCount As Integer)
        Ui.Handle(Of frmAddFolder)(Sub(f)
                                       f.FolderTextBox.Text = folder
                                       f.FilePatternTextBox.Text = pattern
                                       f.IncludeSubfoldersCheckBox.Checked = subfolders
                                       f.AddButton.PerformClick()
                                       f.CloseButton.PerformClick()
                                   End Sub)
        Ui.Run(Sub() Ui.Main.FileAddFolderMenuItem.PerformClick())
        Ui.WaitForFiles(expectedCount)
    End Sub

    <Fact>
    Public Sub CommandLineFilesAndFoldersAreScannedIntoTheList()
        Dim folder As String = MixedFolder()
        Dim lone As String = Path.Combine(Ui.MakeFolder("e.txt", "e"), "e.txt")
        ' The folder is scanned with its subfolders, so sub/c.txt appears. The lone file is added
        ' directly, and the missing path adds nothing, giving three names.
        Ui.StartMain(False, folder, lone, Path.Combine(folder, "missing.txt"))
        Ui.WaitForFiles(3)

        Assert.Equal({"a.txt", "c.txt", "e.txt"}, Names())
    End Sub

    <Fact>
    Public Sub AddFolderScansWithThePatternAndSubfoldersAndStoresTheChoice()
        Dim folder As String = MixedFolder()
        Ui.StartMain(False)

        ' "*.txt" without subfolders yields only a.txt. Folder, pattern and the subfolder flag are
        ' then kept in Settings as entered, the flag as False.
        AddFolder(folder, "*.txt", False, 1)
        Assert.Equal({"a.txt"}, Names())
        Assert.Equal({folder, "*.txt", "False"}, Ui.Get(Function() {Settings.AddFolderLocation, Settings.AddFolderFilePattern, Settings.AddFolderSubFolders.ToString()}))

        Ui.Run(Sub() Ui.Main.ClearListMenuItem.PerformClick())
        ' The list is cleared first, so the count of 2 comes from this add alone. a.txt and
        ' sub/c.txt pass, while b.exe and d.mp3 fall to the ignore list.
        AddFolder(folder, "*.*", True, 2)
        Assert.Equal({"a.txt", "c.txt"}, Names())
    End Sub

    <Fact>
    Public Sub TheAllowListAddsOnlyItsExtensions()
        Ui.StartMain(False)
        ' The ignore filter is turned off and the allow filter on. AllowedExtensions is rebuilt
        ' from the colon-separated items, which include vb but not txt, so only x.vb passes.
        Ui.Run(Sub()
                   Settings.IgnoreFilter = False
                   Settings.AllowFilter = True
                   AllowedExtensions = XmlSettings.SplitToList(Settings.AllowFilterItems)
               End Sub)

        AddFolder(Ui.MakeFolder("x.vb", "x", "y.txt", "y"), "*.*", False, 1)

        Assert.Equal({"x.vb"}, Names())
    End Sub

    <Fact>
    Public Sub AddFolderRefusesAMissingFolderAnIgnoredOrNotAllowedExtensionAndABadPattern()
        Dim folder As String = Ui.MakeFolder("a.txt", "a")
        Ui.StartMain(False)
        ' The first three attempts are refused in turn: a folder that does not exist, a pattern
        ' whose extension exe is ignored, and "/", which is not a valid pattern.
        Dim tries As String()() = {New String() {Path.Combine(folder, "missing"), "*.*"}, New String() {folder, "*.exe"}, New String() {folder, "/"}}
        Ui.Handle(Of frmAddFolder)(Sub(f)
                                       For Each attempt As String() In tries
                                           f.FolderTextBox.Text = attempt(0)
                                           f.FilePatternTextBox.Text = attempt(1)
                                           f.AddButton.PerformClick()
                                       Next
                                       ' The filter settings change while the window is still
                                       ' open, and the next Add click refuses *.txt. The allow
                                       ' list is therefore read at click time.
                                       Settings.IgnoreFilter = False
                                       Settings.AllowFilter = True
                                       f.FilePatternTextBox.Text = "*.txt"
                                       f.AddButton.PerformClick()
                                       f.Close()
                                   End Sub)
        ' The loop runs from 0 to tries.Length, four times: one OK for each of the three refused
        ' attempts plus one for the allow-list refusal.
        For index As Integer = 0 To tries.Length
            Ui.Answer(DialogResult.OK)
        Next
        Ui.Run(Sub() Ui.Main.ToolBarAddFolderMenuItem.PerformClick())

        Assert.Equal({"The folder specified does not exist - Try again",
                      "The extension of the file pattern is in the list of ignored extensions - Try again",
                      "Valid file pattern must be entered",
                      "The extension of the file pattern is not in the list of allowed extensions - Try again"}, Ui.Messages.ToArray())
        ' No attempt added anything, so the list stays empty.
        Assert.Empty(Names())
    End Sub

    <Fact>
    Public Sub AddFilesScansTheChosenFiles()
        Dim folder As String = Ui.MakeFolder("a.txt", "a", "b.exe", "b")
        Ui.StartMain(False)
        ' The open-file window is handled as a plain Form. Its controls are collected recursively
        ' to reach the editable DropDown combo and the Open button, whose text may carry an & for
        ' its access key.
        Ui.Handle(Of Form)(Sub(f)
                               Dim controls As New List(Of Control)
                               Dim collect As Action(Of Control) = Sub(parent)
                                                                       For Each child As Control In parent.Controls
                                                                           controls.Add(child)
                                                                           collect(child)
                                                                       Next
                                                                   End Sub
                               collect(f)
                               ' Both paths are typed quoted and space-separated in one entry.
                               ' b.exe is then dropped by the ignore list, leaving a.txt.
                               controls.OfType(Of ComboBox)().First(Function(box) box.DropDownStyle = ComboBoxStyle.DropDown).Text = """" & Path.Combine(folder, "a.txt") & """ """ & Path.Combine(folder, "b.exe") & """"
                               controls.OfType(Of Button)().First(Function(button) button.Text.Replace("&", "") = "Open").PerformClick()
                           End Sub)
        ' Mono's dialog opens where it last was, kept in ~/.mono/mwf_config; once that folder is gone
        ' it opens on a Desktop that may not exist and refuses the typed paths, so it starts here.
        Ui.Run(Sub()
                   Ui.Main.OpenDialog.InitialDirectory = folder
                   Ui.Main.ContextAddFilesMenuItem.PerformClick()
               End Sub)
        Ui.WaitForFiles(1)

        Assert.Equal({"a.txt"}, Names())
    End Sub

    <Fact>
    Public Sub DroppedFoldersAreScannedIntoTheList()
        Dim folder As String = MixedFolder()
        Ui.StartMain(False)
        ' The same DragEventArgs goes through DragEnter and then DragDrop, so the effect chosen on
        ' enter can be read back after the drop.
        Dim data As New DataObject(DataFormats.FileDrop, New String() {folder})
        Dim effect As DragDropEffects = Ui.Get(Function()
                                                   Dim drag As New DragEventArgs(data, 0, 0, 0, DragDropEffects.All, DragDropEffects.None)
                                                   Ui.Raise(Ui.Main.ResultsList, "OnDragEnter", drag)
                                                   Ui.Raise(Ui.Main.ResultsList, "OnDragDrop", drag)
                                                   Return drag.Effect
                                               End Function)
        Ui.WaitForFiles(2)

        ' DragEnter marks a file drop as a copy. The folder is then scanned with subfolders, so
        ' c.txt from sub is included.
        Assert.Equal(DragDropEffects.Copy, effect)
        Assert.Equal({"a.txt", "c.txt"}, Names())
    End Sub

    <Fact>
    Public Sub SelectAllInvertRemoveAndClearKeepTheCount()
        Ui.StartMainWith(Ui.MakeFolder("a.txt", "a", "b.txt", "b", "c.txt", "c"))

        Ui.Run(Sub() Ui.Main.ContextSelectAllMenuItem.PerformClick())
        Assert.Equal({"a.txt", "b.txt", "c.txt"}, Selected())
        Ui.Run(Sub()
                   Ui.Row("a.txt").Selected = False
                   ' After select all, a.txt is deselected and the selection inverted, which
                   ' leaves only a.txt selected.
                   Ui.Main.ContextInvertSelectionMenuItem.PerformClick()
               End Sub)
        Assert.Equal({"a.txt"}, Selected())

        Ui.Run(Sub() Ui.Main.ContextRemoveSelectedMenuItem.PerformClick())
        Assert.Equal({"b.txt", "c.txt"}, Names())
        ' The files group caption shows the number of rows, updated on remove and again on clear.
        Assert.Equal("2", Ui.Get(Function() Ui.Main.FilesGroup.Text))

        Ui.Run(Sub() Ui.Main.ClearListMenuItem.PerformClick())
        Assert.Empty(Names())
        Assert.Equal("0", Ui.Get(Function() Ui.Main.FilesGroup.Text))
    End Sub

    <Fact>
    Public Sub CopyPutsTheNamePathOrFolderOnTheClipboard()
        Dim folder As String = Ui.MakeFolder("a.txt", "a")
        Ui.StartMainWith(folder)
        ' Each clipboard read follows its menu click on the form's thread, so every entry holds
        ' what that item placed there: the name, the full path, then the folder.
        Dim copied As String() = Ui.Get(Function()
                                            Ui.Row("a.txt").Selected = True
                                            Dim texts As New List(Of String)
                                            For Each item As ToolStripMenuItem In {Ui.Main.CopyFileNameMenuItem, Ui.Main.CopyFilePathMenuItem, Ui.Main.CopyFolderPathMenuItem}
                                                item.PerformClick()
                                                texts.Add(Clipboard.GetText())
                                            Next
                                            Return texts.ToArray()
                                        End Function)

        Assert.Equal({"a.txt", Path.Combine(folder, "a.txt"), folder}, copied)
    End Sub

    <Fact>
    Public Sub DoubleClickRunsTheActionChosenInOptions()
        Dim folder As String = Ui.MakeFolder("a.txt", "a")
        ' The path of the log file comes from NOTEPAD_LOG. Any old copy is deleted so only this
        ' double click's output is read, and the test waits for a trailing LF before reading it.
        Dim log As String = Environment.GetEnvironmentVariable("NOTEPAD_LOG")
        If File.Exists(log) Then File.Delete(log)
        Ui.StartMainWith(folder)
        Ui.Handle(Of frmOptions)(Sub(f)
                                     ' SelectedIndex is set from the FileListAction value, so the
                                     ' combo's item order has to match the enum's order.
                                     f.cmbDefaultClickAction.SelectedIndex = XmlSettings.FileListAction.OpenWithNotepad
                                     f.btnOK.PerformClick()
                                 End Sub)
        Ui.Run(Sub()
                   Ui.Main.OptionsMenuItem.PerformClick()
                   Ui.Row("a.txt").Selected = True
                   Ui.Raise(Ui.Main.ResultsList, "OnDoubleClick")
               End Sub)
        Ui.WaitFor(Function() File.Exists(log) AndAlso File.ReadAllText(log).EndsWith(vbLf))
        Assert.Equal(Path.Combine(folder, "a.txt"), File.ReadAllText(log).Trim())

        Dim shown As String = Environment.GetEnvironmentVariable("EXPLORER_LOG")
        If File.Exists(shown) Then File.Delete(shown)
        Ui.Run(Sub()
                   ' The setting is changed directly, without the options window. The second
                   ' double click acts on a.txt, still selected, and passes "/select," followed by
                   ' its full path.
                   Settings.DefaultClickAction = XmlSettings.FileListAction.OpenFileLocation
                   Ui.Raise(Ui.Main.ResultsList, "OnDoubleClick")
               End Sub)
        Ui.WaitFor(Function() File.Exists(shown) AndAlso File.ReadAllText(shown).EndsWith(vbLf))
        Assert.Equal("/select," & Path.Combine(folder, "a.txt"), File.ReadAllText(shown).Trim())
    End Sub

    <Fact>
    Public Sub OptionsApplySavesBothListsAndTheMainWindowReadsThemBack()
        Ui.StartMain(False)
        Ui.Handle(Of frmOptions)(Sub(f)
                                     ' Tab 1 holds the ignore list and tab 2 the allow list.
                                     ' "*.BAK" is stored as "bak", and ".md" as "md", after the
                                     ' wildcard and dot are removed and the letters lowered.
                                     f.TabControl1.SelectedIndex = 1
                                     For Each typed As String In {"*.BAK", "exe"}
                                         f.txtIgnoreFileExtension.Text = typed
                                         f.btnAddFileExtensionToIgnore.PerformClick()
                                     Next
                                     f.TabControl1.SelectedIndex = 2
                                     f.txtAllowFileExtension.Text = ".md"
                                     f.btnAddFileExtensionToAllow.PerformClick()
                                     f.btnOK.PerformClick()
                                 End Sub)
        Ui.Answer(DialogResult.OK)
        ' The filter link label shows how many extensions are ignored: four after "bak" was added
        ' to the three defaults.
        Ui.Run(Sub() Ui.Main.FilterLinkLabel.PerformClick())

        Assert.Equal({"The file extension 'exe' is already in the list."}, Ui.Messages.ToArray())
        ' Both lists are saved sorted and joined with colons. Before md was added, the allow list
        ' held cs, vb and xml.
        Assert.Equal({"bak:dll:exe:mp3", "cs:md:vb:xml"}, Ui.Get(Function() {Settings.IgnoreFilterItems, Settings.AllowFilterItems}))
        Assert.Equal({"bak", "dll", "exe", "mp3"}, Ui.Get(Function() IgnoredExtensions.ToArray()))
        Assert.Equal("4", Ui.Get(Function() Ui.Main.FilterLinkLabel.Text))
        ' Pressing OK also writes the allow items into the settings file on disk.
        Assert.Contains("<AllowFilterItems>cs:md:vb:xml</AllowFilterItems>", File.ReadAllText(Ui.SettingsFile))
    End Sub

    <Fact>
    Public Sub OptionsKeepOneFilterAtATimeAndRestoreATabsDefaults()
        Ui.StartMain(False)
        Dim states As New List(Of String)
        Ui.Handle(Of frmOptions)(Sub(f)
                                     ' Checking the allow box clears the ignore box, so only one
                                     ' filter is on at a time.
                                     f.chkAllowFileExtensions.Checked = True
                                     states.Add(f.chkIgnoreFileExtensions.Checked.ToString())
                                     f.lstIgnoreFileExtensions.Items.Clear()
                                     f.TabControl1.SelectedIndex = 1
                                     ' Restoring the defaults on the ignore tab refills the
                                     ' emptied list with dll, exe and mp3, and leaves the allow
                                     ' box unchecked.
                                     f.btnRestoreDefaults.PerformClick()
                                     states.Add(String.Join(":", f.lstIgnoreFileExtensions.Items.Cast(Of ListViewItem)().Select(Function(item) item.Text)))
                                     states.Add(f.chkAllowFileExtensions.Checked.ToString())
                                     f.Close()
                                 End Sub)
        ' Yes is supplied for the question asked when the window closes after these edits.
        Ui.Answer(DialogResult.Yes)
        Ui.Run(Sub() Ui.Main.OptionsMenuItem.PerformClick())

        Assert.Equal({"False", "dll:exe:mp3", "False"}, states.ToArray())
    End Sub

    <Fact>
    Public Sub SettingsAreSavedOnCloseAndRestoredByTheNextStart()
        Ui.StartMain(False)
        Ui.Run(Sub()
                   ' RememberPosition makes the window location part of what Exit saves. Starting
                   ' again with True reads those saved settings back.
                   Settings.StartPosition = XmlSettings.WindowStartPosition.RememberPosition
                   Ui.Main.Location = New Point(40, 30)
                   Ui.Main.MatchCaseCheckBox.Checked = True
                   Ui.Main.PostFilterCheckBox.Checked = True
                   Ui.Main.ExitMenuItem.PerformClick()
               End Sub)

        Ui.StartMain(True)

        ' Match case and post filter come back checked; selection only was never set and comes
        ' back unchecked.
        Assert.Equal({"True", "True", "False"}, Ui.Get(Function() {Ui.Main.MatchCaseCheckBox.Checked.ToString(), Ui.Main.PostFilterCheckBox.Checked.ToString(), Ui.Main.SelectionOnlyCheckBox.Checked.ToString()}))
        Assert.Equal(New Point(40, 30), Ui.Get(Function() Ui.Main.Location))
        Ui.Run(Sub() Ui.Main.CenterScreenMenuItem.PerformClick())
        ' Centering places the window on the primary working area using integer division, for
        ' example (1024 - 800) \ 2 = 112 across.
        Assert.Equal(New Point((Screen.PrimaryScreen.WorkingArea.Width - Ui.Get(Function() Ui.Main.Width)) \ 2, (Screen.PrimaryScreen.WorkingArea.Height - Ui.Get(Function() Ui.Main.Height)) \ 2),
                     Ui.Get(Function() Ui.Main.Location))
    End Sub

    <Fact>
    Public Sub AboutShowsProductAndVersion()
        Ui.StartMain(False)
        Dim shown As String() = Nothing
        Ui.Handle(Of frmAbout)(Sub(f)
                                   shown = {f.lblProductName.Text, f.lblVersion.Text}
                                   f.Close()
                               End Sub)
        Ui.Run(Sub() Ui.Main.AboutMenuItem.PerformClick())

        ' My.Application.Info describes the running program, which is the test host here.
        Assert.Equal({Application.ProductName, "Version " & Reflection.Assembly.GetEntryAssembly().GetName().Version.ToString()}, shown)
        ' The product name and version are read from the program's own assembly attributes
        ' instead.
        Dim program As Reflection.Assembly = GetType(frmAbout).Assembly
        Assert.Equal("File Finder and Replacer", CType(program.GetCustomAttributes(GetType(Reflection.AssemblyProductAttribute), False)(0), Reflection.AssemblyProductAttribute).Product)
        Assert.Equal("1.2.0.0", program.GetName().Version.ToString())
    End Sub

    <Fact>
    Public Sub CheckNowRunsTheUpdateCheckAndGivesTheLinkBack()
        Ui.StartMain(False)
        Dim link As Label = Nothing
        ' The first handler clicks the update label and keeps a reference to it. The second
        ' handler closes the window, so the label's state can still be checked afterwards.
        Ui.Handle(Of frmOptions)(Sub(f)
                                     link = f.lblCheckUpdate
                                     Ui.Raise(f.lblCheckUpdate, "OnClick")
                                 End Sub)
        Ui.Answer(DialogResult.OK)
        Ui.Handle(Of frmOptions)(Sub(f) f.Close())
        Ui.Run(Sub() Ui.Main.OptionsMenuItem.PerformClick())

        ' The only message shown is empty text, and afterwards the label is enabled again.
        Assert.Equal({String.Empty}, Ui.Messages.ToArray())
        Assert.True(Ui.Get(Function() link.Enabled))
    End Sub
End Class
