Imports System.Reflection

Public Class IconEditTests

    ''' <summary>
    ''' Sets the private MenuNumIco and MenuBottomIco fields that the menu handlers act on, as the
    ''' icon index and whether it is in the dock. It then calls the named handler and lets the
    ''' launcher settle.
    ''' </summary>
    Private Sub Menu(ByVal L As TestLauncher, ByVal Handler As String, ByVal NumIco As Integer, Optional ByVal Bottom As Boolean = False)
        GetType(drateTix).GetField("MenuNumIco", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(L, NumIco)
        GetType(drateTix).GetField("MenuBottomIco", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(L, Bottom)
        L.Invoke(Handler, L, EventArgs.Empty)
        L.Settle()
    End Sub

    Private Function Image() As String
        ' Writes a 10 by 10 PNG under a random temporary name. The function's name is its return
        ' variable, so the path is returned.
        Image = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName() & ".png")
        Using B As New Bitmap(10, 10)
            B.Save(Image, Imaging.ImageFormat.Png)
        End Using
    End Function

    <Fact>
    Public Sub EditSavesTheDialogsValuesOnTheIcon()
        Dim Picture As String = Image()
        Dim Asked As New List(Of String)
        Using L As TestLauncher = Launcher.Start()
            ' The first lambda is given each form opened while the second runs, so only the
            ' IcoSetting form is filled in here.
            Launcher.WithDialogs(Sub(F)
                                     Dim S As IcoSetting = TryCast(F, IcoSetting)
                                     If S Is Nothing Then Exit Sub
                                     Assert.Equal("Calendar", S.txtName.Text)
                                     S.txtName.Text = "Mine"
                                     S.txtIcon.Text = Picture
                                     S.txtCom.Text = Picture
                                     ' Browsing for the program opens further dialogs: a
                                     ' FileDialog is cancelled and any other is answered No. The
                                     ' list this inner call returns must stay empty.
                                     Asked = Launcher.WithDialogs(Sub(D)
                                                                      If TypeOf D Is FileDialog Then Launcher.Tap(D, "btnCancel") Else D.DialogResult = DialogResult.No
                                                                  End Sub, Sub() S.GetType.GetMethod("btnBrowseCom_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(S, {S, EventArgs.Empty}))
                                     ' Index 1 is stored in the registry as "Normal (No open
                                     ' animation)", as checked below.
                                     S.cmbIcoType.SelectedIndex = 1
                                     Launcher.Tap(S, "btnSave")
                                 End Sub, Sub() Menu(L, "miEdit_Click", 1))
            Assert.Empty(Asked)
            ' Registry names join the field, "Ico", the icon index, "P" and the page number, so
            ' icon 1 on page 1 gives PathComIco1P1 under "Pages".
            Assert.Equal(Picture, GetMyReg("PathComIco1P1", "Pages"))
            Assert.Equal("Mine", L.Icons(1).Name)
            ' ColPages is indexed from 0, so entry 0 is page 1.
            Assert.Equal(Picture, Config.ColPages(0).PathIcos(1))
            ' A width of 10 shows the icon image was loaded from the new picture.
            Assert.Equal(10, L.Icons(1).Image.Width)
            Assert.Equal("Mine", GetMyReg("NameIco1P1", "Pages"))
            Assert.Equal("Normal (No open animation)", GetMyReg("TypeIco1P1", "Pages"))
        End Using
    End Sub

    <Fact>
    Public Sub IconSettingsStayOpenOnMissingFilesAndCancelKeepsTheIcon()
        Dim Messages As New List(Of String)
        Using L As TestLauncher = Launcher.Start()
            Launcher.WithDialogs(Sub(F)
                                     Dim S As IcoSetting = TryCast(F, IcoSetting)
                                     If S Is Nothing Then Exit Sub
                                     S.txtName.Text = "Other"
                                     ' Each missing file is reported as the path, " - " and a
                                     ' message, and Save keeps the settings open. Fields are
                                     ' cleared one at a time, so the icon, push icon and program
                                     ' checks are each reached in that order.
                                     S.txtIcon.Text = "/no/such/icon.png"
                                     Messages.AddRange(Launcher.Answering(DialogResult.OK, Sub() Launcher.Tap(S, "btnSave")))
                                     Assert.True(S.Visible)
                                     S.txtIcon.Text = ""
                                     S.txtIconPush.Text = "/no/such/push.png"
                                     Messages.AddRange(Launcher.Answering(DialogResult.OK, Sub() Launcher.Tap(S, "btnSave")))
                                     S.txtIconPush.Text = ""
                                     S.txtCom.Text = "/no/such/program"
                                     Messages.AddRange(Launcher.Answering(DialogResult.OK, Sub() Launcher.Tap(S, "btnSave")))
                                     Assert.True(S.Visible)
                                     ' Cancel leaves icon 0 as "New SMS", and its registry name
                                     ' stays empty, so nothing was written.
                                     Launcher.Tap(S, "btnCancel")
                                 End Sub, Sub() Menu(L, "miEdit_Click", 0))
            Assert.Equal({"/no/such/icon.png - " & Config.Message_IconFile, "/no/such/push.png - " & Config.Message_IconPushFile,
                          "/no/such/program - " & Config.Message_LoadFile}, Messages)
            Assert.Equal("New SMS", L.Icons(0).Name)
            Assert.Equal("", GetMyReg("NameIco0P1", "Pages"))
        End Using
    End Sub

    <Fact>
    Public Sub CopyPasteSwapResetDeleteAndAdd()
        Using L As TestLauncher = Launcher.Start("NPages", "2")
            ' Copying Calendar from icon 1 and pasting it on icon 3 after a Yes copies its type
            ' too, so TypeIco3P1 becomes "Calendar".
            Menu(L, "miCopy_Click", 1)
            Launcher.Answering(DialogResult.Yes, Sub() Menu(L, "miPaste_Click", 3))
            Assert.Equal("Calendar", L.Icons(3).Name)
            Assert.Equal("Calendar", GetMyReg("TypeIco3P1", "Pages"))

            ' Swap marks page icon 0, "New SMS". Pasting on dock slot 1 exchanges the two, so the
            ' page gets "Messages" and the dock gets "New SMS".
            Menu(L, "miSwap_Click", 0)
            Launcher.Answering(DialogResult.Yes, Sub() Menu(L, "miPaste_Click", 1, True))
            Assert.Equal("Messages", L.Icons(0).Name)
            Assert.Equal("New SMS", L.DockIcons(1).Name)
            Assert.Equal("New SMS", GetMyReg("NameIco1", "BottomBar"))
            Assert.Equal("All Messages", GetMyReg("TypeIco0P1", "Pages"))

            ' Swap works across pages: icon 2 of page 1 is marked, and pasting on icon 0 of page 2
            ' moves "Images" there and "Add" to page 1's slot 2.
            Menu(L, "miSwap_Click", 2)
            L.Press(Keys.Right)
            Launcher.Answering(DialogResult.Yes, Sub() Menu(L, "miPaste_Click", 0))
            Assert.Equal("Images", L.Icons(0).Name)
            Assert.Equal("Add", Config.ColPages(0).Names(2))

            L.Press(Keys.Left)
            ' Reset restores the default name for slot 3, both on screen and in the registry.
            Launcher.Answering(DialogResult.Yes, Sub() Menu(L, "miReset_Click", 3))
            Assert.Equal(Config.NamesDef(3), L.Icons(3).Name)
            Assert.Equal(Config.NamesDef(3), GetMyReg("NameIco3P1", "Pages"))

            ' Deleting icon 11 leaves 11 icons, and NIcosPage1 becomes "10", the highest index
            ' rather than the count.
            Launcher.Answering(DialogResult.Yes, Sub() Menu(L, "miDelete_Click", 11))
            Assert.Equal(11, L.Icons.Count)
            Assert.Equal("10", GetMyReg("NIcosPage1"))

            ' Index -1 adds a new icon, giving 12 and storing "11", which keeps the highest-index
            ' rule.
            Menu(L, "miNewIcon_Click", -1)
            Assert.Equal(12, L.Icons.Count)
            Assert.Equal("11", GetMyReg("NIcosPage1"))
        End Using
    End Sub

End Class
