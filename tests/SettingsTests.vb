Public Class SettingsTests

    Private Function Open() As Settings
        Dim S As New Settings
        S.Show()
        Application.DoEvents()
        Return S
    End Function

    <Fact>
    Public Sub OpensWithTheRegistryValuesAndTheLanguageTexts()
        Launcher.FreshSettings()
        SetMyReg("BackCol", Color.FromArgb(255, 1, 2, 3).ToArgb.ToString)
        SetMyReg("NumIcoBottom", "2")
        SetMyReg("NPages", "3")
        SetMyReg("NIcosPage2", "5")
        SetMyReg("Animation", "Nothing")
        LoadSettings("")
        Config.Label_lblPages = "Pagine"
        Using S As Settings = Open()
            Assert.Equal(Color.FromArgb(255, 1, 2, 3).ToArgb, S.pcbBackColor.BackColor.ToArgb)
            Assert.Equal(3D, S.nudNumIcoBottom.Value)
            Assert.Equal(3D, S.txtNPages.Value)
            Assert.Equal("Nothing", S.cmbAnimation.Text)
            Assert.Equal(12D, S.txtIcosPage.Value)
            Assert.Equal("Pagine", S.lblPages.Text)
            Assert.Equal(Config.Title_Settings, S.Text)
        End Using
        Config.Label_lblPages = "Pages"
    End Sub

    <Fact>
    Public Sub PageControlsFollowTheNumberOfPagesAndTheChosenPage()
        Launcher.FreshSettings()
        Using S As Settings = Open()
            S.txtNPages.Value = 3
            Assert.Equal({11, 11, 11}, Config.NIcosPage)
            Assert.Equal(3, S.cmbPage.Items.Count)
            S.cmbPage.SelectedIndex = 1
            S.txtIcosPage.Value = 7
            Assert.Equal(6, Config.NIcosPage(1))
            S.cmbPage.SelectedIndex = 0
            Assert.Equal(12D, S.txtIcosPage.Value)
            S.cmbPage.SelectedIndex = 1
            Assert.Equal(7D, S.txtIcosPage.Value)
            S.txtNPages.Value = 2
            Assert.Equal({11, 6}, Config.NIcosPage)
        End Using
    End Sub

    <Fact>
    Public Sub ClosingWithYesSavesAndTellsTheLauncher()
        Launcher.FreshSettings()
        Dim S As Settings = Open()
        S.nudNumIcoP.Value = 3
        S.txtNPages.Value = 2
        S.cmbPage.SelectedIndex = 1
        S.txtIcosPage.Value = 5
        S.pcbBackColor.BackColor = Color.FromArgb(255, 9, 8, 7)
        Dim Messages As List(Of String) = Launcher.Answering(DialogResult.Yes, Sub() S.Close())
        Assert.Equal({Config.Message_ConfirmSave}, Messages)
        Assert.True(S.IsDisposed)
        Assert.Equal("True", GetMyReg("SettingsSaved"))
        Assert.Equal("3", GetMyReg("NumIcoP"))
        Assert.Equal("2", GetMyReg("NPages"))
        Assert.Equal("4", GetMyReg("NIcosPage2"))
        Assert.Equal("Add", GetMyReg("NameIco4P2", "Pages"))
        Assert.Equal(Color.FromArgb(255, 9, 8, 7).ToArgb.ToString, GetMyReg("BackCol"))
    End Sub

    <Fact>
    Public Sub MissingFilesKeepTheSettingsOpenAndNoLeavesTheRegistry()
        Launcher.FreshSettings()
        Dim S As Settings = Open()
        S.txtWallL.Text = "/no/such/wall.png"
        Dim Messages As List(Of String) = Launcher.Answering(DialogResult.Yes, Sub() S.Close())
        Assert.Equal({Config.Message_ConfirmSave, "/no/such/wall.png - " & Config.Message_LandWall}, Messages)
        Assert.False(S.IsDisposed)
        Assert.Equal("", GetMyReg("SettingsSaved"))

        S.txtWallL.Text = ""
        S.txtStartSound.Text = "/no/such/start.wav"
        Messages = Launcher.Answering(DialogResult.Yes, Sub() S.Close())
        Assert.Equal("/no/such/start.wav - " & Config.Message_StartSound, Messages(1))

        S.nudNumIcoP.Value = 2
        Launcher.Answering(DialogResult.No, Sub() S.Close())
        Assert.True(S.IsDisposed)
        Assert.Equal("", GetMyReg("SettingsSaved"))
        Assert.Equal("", GetMyReg("NumIcoP"))
    End Sub

End Class
