''' <summary>
''' Round-trips settings through a theme file. Values set in Config are saved to a file and the
''' registry is wiped; loading the file and then the registry restores them, while entries that were
''' never changed keep their defaults.
''' </summary>
Public Class ThemeTests

    <Fact>
    Public Sub ThemeFileBringsBackTheSavedSettings()
        Launcher.FreshSettings()
        Config.BackCol = Color.FromArgb(255, 10, 20, 30)
        Config.NumIcoP = 5
        Config.NPages = 2
        ReDim Preserve Config.NIcosPage(1)
        Config.NIcosPage(1) = 3
        LoadAllPages()
        Config.ColPages(1).Names(2) = "Mine"
        Dim Theme As String = Path.GetTempFileName()
        SaveSettings(Theme)

        DelMyReg()
        LoadSettings(Theme)
        LoadSettings("")
        LoadAllPages()

        Assert.Equal(Color.FromArgb(255, 10, 20, 30).ToArgb, Config.BackCol.ToArgb)
        Assert.Equal(5, Config.NumIcoP)
        Assert.Equal(2, Config.NPages)
        Assert.Equal(3, Config.NIcosPage(1))
        Assert.Equal("Mine", Config.ColPages(1).Names(2))
        Assert.Equal(Config.ComsDef(0), Config.ColPages(0).Coms(0))
    End Sub

End Class
