Public Class StartTests
    <Fact>
    Public Sub StartShowsTheMainWindowAndCreatesItsSettingsFile()
        Ui.StartMain(False)

        Assert.True(Ui.Get(Function() Ui.Main.Visible))
        Assert.True(File.Exists(Ui.SettingsFile))
    End Sub
End Class
