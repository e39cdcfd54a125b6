''' <summary>
''' Checks how the program starts against its settings: the main window shows and writes a settings
''' file under the tests' config folder, an old-format file is read into the window and then
''' deleted, and settings loaded from a chosen path are saved back there. Each start goes through
''' Ui.StartMain, which without keepSettings first deletes the settings file.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub StartShowsTheMainWindowAndCreatesItsSettingsFile()
        Ui.StartMain(False)

        Assert.True(Ui.Get(Function() Ui.Main.Visible))
        Assert.StartsWith("/tmp/file-find-replace-tests/config/", Ui.Get(Function() Global.File_Find_Replace.modApp.Settings.GetFilePath()))
        Assert.True(File.Exists(Ui.SettingsFile))
    End Sub

    <Fact>
    Public Sub AnOldFormatSettingsFileIsConvertedOnTheFirstStart()
        Dim oldFile As String = Path.Combine(Path.GetDirectoryName(Ui.SettingsFile), "File Find Replace vb.Settings")
        Directory.CreateDirectory(Path.GetDirectoryName(oldFile))
        File.WriteAllLines(oldFile, {"2=old find", "3=old replace", "8=True", "9=TMP; exe"})

        Ui.StartMain(False)

        Assert.Equal({"old find", "old replace", "True"}, Ui.Get(Function() {Ui.Main.SearchTextBox.Text, Ui.Main.ReplaceTextBox.Text, Ui.Main.MatchCaseCheckBox.Checked.ToString()}))
        ' The expected filter holds the old file's "TMP; exe" as lowercase "tmp" and "exe",
        ' alongside "dll" and "mp3", joined by colons.
        Assert.Equal("exe:dll:mp3:tmp", Ui.Get(Function() Global.File_Find_Replace.modApp.Settings.IgnoreFilterItems))
        Assert.False(File.Exists(oldFile))
    End Sub

    <Fact>
    Public Sub SettingsLoadedFromAFileOfTheirOwnAreSavedBackToIt()
        Dim own As String = Path.Combine(Ui.MakeFolder(), "own.xml")
        Dim ownSettings As New XmlSettings()
        ownSettings.SetFilePath(own)
        ' The path is set before Load, so both loading and saving use own.xml.
        XmlSettings.Load(ownSettings)

        ownSettings.FindText = "kept in its own file"
        ownSettings.Save()

        Assert.Equal(own, ownSettings.GetFilePath())
        Assert.Contains("kept in its own file", File.ReadAllText(own))
    End Sub
End Class
