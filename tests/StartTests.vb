Public Class StartTests
    <Fact>
    Public Sub StartShowsTheMainWindowAndCreatesItsSettingsFile()
        Ui.StartMain(False)

        Assert.True(Ui.Get(Function() Ui.Main.Visible))
        Assert.StartsWith("/tmp/file-find-replace-tests/config/", Ui.Get(Function() Global.File_Find_Replace.modApp.Settings.GetFilePath()))
        Assert.True(File.Exists(Ui.SettingsFile))
    End Sub
End Class
