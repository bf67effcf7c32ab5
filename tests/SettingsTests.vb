''' <summary>
''' Checks the settings form against the registry and the shared Config values. Each test resets the
''' registry with Launcher.FreshSettings, sets some values, opens the form with Open and then reads
''' or changes its controls directly. Dialogs the form opens modally, such as confirmations, the
''' colour picker and the file picker, are handled inside Launcher.WithDialogs or Answering, which
''' give each such window to a handler once. Closing the form is where saving happens, so the close
''' tests read the registry afterwards with GetMyReg, which returns an empty string for a value
''' never written.
''' </summary>
Public Class SettingsTests

    Private Function Open() As Settings
        Dim S As New Settings
        S.Show()
        ' DoEvents lets the form finish loading and painting before the test reads its controls.
        Application.DoEvents()
        Return S
    End Function

    <Fact>
    Public Sub OpensWithTheRegistryValuesAndTheLanguageTexts()
        Launcher.FreshSettings()
        SetMyReg("BackCol", Color.FromArgb(255, 1, 2, 3).ToArgb.ToString)
        ' Counts shown by the form are one above the stored value: NumIcoBottom 2 shows 3, and
        ' NIcosPage2 = 5 shows 6 on the second page.
        SetMyReg("NumIcoBottom", "2")
        SetMyReg("NPages", "3")
        SetMyReg("NIcosPage2", "5")
        SetMyReg("Animation", "Nothing")
        LoadSettings("")
        ' The label text is read from Config when the form opens, so it is set before Open and
        ' restored at the end for the other tests.
        Config.Label_lblPages = "Pagine"
        Using S As Settings = Open()
            Assert.Equal(Color.FromArgb(255, 1, 2, 3).ToArgb, S.pcbBackColor.BackColor.ToArgb)
            Assert.Equal(3D, S.nudNumIcoBottom.Value)
            Assert.Equal(3D, S.nudNPages.Value)
            Assert.Equal("Nothing", S.cmbAnimation.Text)
            ' The first page was not set, so it shows its default: 11 stored, 12 shown.
            Assert.Equal(12D, S.nudIcosPage.Value)
            Assert.True(S.nudIcosPage.Enabled)
            S.cmbPage.SelectedIndex = 1
            Assert.Equal(6D, S.nudIcosPage.Value)
            Assert.Equal("Pagine", S.lblPages.Text)
            Assert.Equal(Config.Title_Settings, S.Text)
        End Using
        Config.Label_lblPages = "Pages"
    End Sub

    <Fact>
    Public Sub PageControlsFollowTheNumberOfPagesAndTheChosenPage()
        Launcher.FreshSettings()
        Using S As Settings = Open()
            S.nudNPages.Value = 3
            ' Raising the page count to 3 fills the new pages with the default of 11.
            Assert.Equal({11, 11, 11}, Config.NIcosPage)
            Assert.Equal(3, S.cmbPage.Items.Count)
            S.cmbPage.SelectedIndex = 1
            ' Per-page values keep the same offset: 7 in the control is stored as 6 for page 1,
            ' and switching pages reloads the control from Config.
            S.nudIcosPage.Value = 7
            Assert.Equal(6, Config.NIcosPage(1))
            S.cmbPage.SelectedIndex = 0
            Assert.Equal(12D, S.nudIcosPage.Value)
            S.cmbPage.SelectedIndex = 1
            Assert.Equal(7D, S.nudIcosPage.Value)
            S.nudNPages.Value = 2
            ' Lowering the count to 2 drops the third page and keeps the others, giving {11, 6}.
            Assert.Equal({11, 6}, Config.NIcosPage)
        End Using
    End Sub

    <Fact>
    Public Sub ClosingWithYesSavesAndTellsTheLauncher()
        Launcher.FreshSettings()
        SetMyReg("NPages", "3")
        SetMyReg("NIcosPage1", "5")
        SetMyReg("NIcosPage2", "7")
        SetMyReg("NIcosPage3", "2")
        LoadSettings("")
        LoadAllPages()
        Dim S As Settings = Open()
        ' Worked case for saving: the control value 4 on page 1 is written as 3 to NIcosPage2,
        ' while NIcosPage1 and NIcosPage3 keep 5 and 2.
        S.nudNumIcoP.Value = 3
        S.cmbPage.SelectedIndex = 1
        S.nudIcosPage.Value = 4
        S.pcbBackColor.BackColor = Color.FromArgb(255, 9, 8, 7)
        ' Yes to the confirmation writes the values and sets SettingsSaved to True, the flag the
        ' launcher's status tick checks before reloading.
        Dim Messages As List(Of String) = Launcher.Answering(DialogResult.Yes, Sub() S.Close())
        Assert.Equal({Config.Message_ConfirmSave}, Messages)
        Assert.True(S.IsDisposed)
        Assert.Equal("True", GetMyReg("SettingsSaved"))
        Assert.Equal("3", GetMyReg("NumIcoP"))
        Assert.Equal("3", GetMyReg("NPages"))
        Assert.Equal({"5", "3", "2"}, {GetMyReg("NIcosPage1"), GetMyReg("NIcosPage2"), GetMyReg("NIcosPage3")})
        Assert.Equal("Add", GetMyReg("NameIco3P2", "Pages"))
        Assert.Equal(Color.FromArgb(255, 9, 8, 7).ToArgb.ToString, GetMyReg("BackCol"))
    End Sub

    <Fact>
    Public Sub MissingFilesKeepTheSettingsOpenAndNoLeavesTheRegistry()
        Launcher.FreshSettings()
        Dim S As Settings = Open()
        S.txtWallL.Text = "/no/such/wall.png"
        Dim Messages As List(Of String) = Launcher.Answering(DialogResult.Yes, Sub() S.Close())
        ' A missing landscape wallpaper gives a second message naming its path; the form stays
        ' open and nothing is written.
        Assert.Equal({Config.Message_ConfirmSave, "/no/such/wall.png - " & Config.Message_LandWall}, Messages)
        Assert.False(S.IsDisposed)
        Assert.Equal("", GetMyReg("SettingsSaved"))

        S.txtWallL.Text = ""
        S.txtStartSound.Text = "/no/such/start.wav"
        Messages = Launcher.Answering(DialogResult.Yes, Sub() S.Close())
        Assert.Equal("/no/such/start.wav - " & Config.Message_StartSound, Messages(1))

        S.nudNumIcoP.Value = 2
        ' Answering No closes the form without writing, so SettingsSaved and NumIcoP stay unset.
        Launcher.Answering(DialogResult.No, Sub() S.Close())
        Assert.True(S.IsDisposed)
        Assert.Equal("", GetMyReg("SettingsSaved"))
        Assert.Equal("", GetMyReg("NumIcoP"))
    End Sub

    <Fact>
    Public Sub ColourButtonsOpenThePickerAtTheCurrentColour()
        Launcher.FreshSettings()
        Phone.SetAndDrawTopIcons(Nothing)
        Using S As Settings = Open()
            Dim Sample As Color
            Dim Frame As Bitmap = Nothing
            Launcher.WithDialogs(Sub(F)
                                     Dim P As GetColor = TryCast(F, GetColor)
                                     If P Is Nothing Then Exit Sub
                                     Sample = P.pcbColor.BackColor
                                     ' Taken before Refresh, so the later Width call runs on the
                                     ' bitmap that the repaint replaced; GDI+ throws
                                     ' ArgumentException for a disposed bitmap.
                                     Frame = Config.BmpSettings2
                                     P.Refresh()
                                     Launcher.Tap(P, "btnCancel")
                                 End Sub, Sub() S.btnTopBarCol.PerformClick())
            Assert.Equal(Color.Black.ToArgb, Sample.ToArgb)
            ' A repaint frees the frame it replaces.
            Assert.Throws(Of ArgumentException)(Function() Frame.Width)
            S.pcbBackColor.BackColor = Color.FromArgb(255, 10, 20, 30)
            Launcher.WithDialogs(Sub(F)
                                     Dim P As GetColor = TryCast(F, GetColor)
                                     If P Is Nothing Then Exit Sub
                                     ' The picker's sliders start from the colour of the box whose
                                     ' button opened it.
                                     Assert.Equal({10, 20, 30}, {P.tbR.Value, P.tbG.Value, P.tbB.Value})
                                     P.tbR.Value = 200
                                     ' OK applies the slider change (R goes from 10 to 200); the
                                     ' Cancel below discards G = 0 and leaves 200, 20, 30.
                                     Launcher.Tap(P, "btnOk")
                                 End Sub, Sub() S.btnBackColor.PerformClick())
            Assert.Equal(Color.FromArgb(255, 200, 20, 30).ToArgb, S.pcbBackColor.BackColor.ToArgb)
            Launcher.WithDialogs(Sub(F)
                                     Dim P As GetColor = TryCast(F, GetColor)
                                     If P Is Nothing Then Exit Sub
                                     P.tbG.Value = 0
                                     Launcher.Tap(P, "btnCancel")
                                 End Sub, Sub() S.btnBackColor.PerformClick())
            Assert.Equal(Color.FromArgb(255, 200, 20, 30).ToArgb, S.pcbBackColor.BackColor.ToArgb)
        End Using
    End Sub

    <Fact>
    Public Sub PickersStatusBarFollowsTheDeviceState()
        Launcher.FreshSettings()
        Phone.SetAndDrawTopIcons(Nothing)
        Dim Before, After As Rectangle
        Using S As Settings = Open()
            Launcher.WithDialogs(Sub(F)
                                     Dim P As GetColor = TryCast(F, GetColor)
                                     If P Is Nothing Then Exit Sub
                                     ' While the picker is open, the device state is changed and
                                     ' the loop pumps messages for up to 60 × 50 ms = 3 s until
                                     ' the operator area changes.
                                     Before = Phone.OperatorRect
                                     Launcher.SetState("PhoneOperatorName", "A much longer operator")
                                     Dim Waited As Integer = 0
                                     While Phone.OperatorRect = Before And Waited < 60
                                         Application.DoEvents()
                                         Threading.Thread.Sleep(50)
                                         Waited += 1
                                     End While
                                     After = Phone.OperatorRect
                                     Launcher.Tap(P, "btnCancel")
                                 End Sub, Sub() S.btnTopBarCol.PerformClick())
        End Using
        ' The longer name must give a wider rectangle, so the picker's status bar followed the
        ' device state.
        Assert.True(After.Width > Before.Width)
    End Sub

    <Fact>
    Public Sub WallpaperIsPickedWithTheFilePickerAndCleared()
        Launcher.FreshSettings()
        Phone.SetAndDrawTopIcons(Nothing)
        Dim Dir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(Dir)
        Dim Wall As String = Path.Combine(Dir, "wall.png")
        File.WriteAllText(Wall, "")
        Using S As Settings = Open()
            S.txtWallP.Text = Path.Combine(Dir, "old.png")
            Launcher.WithDialogs(Sub(F)
                                     Dim D As FileDialog = TryCast(F, FileDialog)
                                     If D Is Nothing Then Exit Sub
                                     Assert.Equal(Config.Title_ForPort, D.Title2)
                                     ' Focusing wall.png and running the activate handler picks
                                     ' it, and the chosen path lands in the portrait box.
                                     D.lvFiles.FocusedItem = D.lvFiles.Items.Cast(Of ListViewItem).First(Function(I) I.Text = "wall.png")
                                     D.GetType.GetMethod("lvFiles_ItemActivate", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(D, {D, EventArgs.Empty})
                                 End Sub, Sub() S.GetType.GetMethod("btnBrowse_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(S, {S.btnBrowseP, EventArgs.Empty}))
            Assert.Equal(Wall, S.txtWallP.Text)
            S.GetType.GetMethod("btnDel_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(S, {S.btnDelP, EventArgs.Empty})
            Assert.Equal("", S.txtWallP.Text)
            Dim OpenedIn As String = Nothing
            Launcher.WithDialogs(Sub(F)
                                     Dim D As FileDialog = TryCast(F, FileDialog)
                                     If D Is Nothing Then Exit Sub
                                     OpenedIn = D.PathOut
                                     Launcher.Tap(D, "btnCancel")
                                 End Sub, Sub() S.GetType.GetMethod("btnBrowse_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(S, {S.btnBrowseL, EventArgs.Empty}))
            ' With both boxes empty, the landscape picker still opens in the folder used before,
            ' with a trailing separator; Cancel leaves the landscape box empty.
            Assert.Equal(Dir & Path.DirectorySeparatorChar, OpenedIn)
            Assert.Equal("", S.txtWallL.Text)
        End Using
    End Sub

End Class
