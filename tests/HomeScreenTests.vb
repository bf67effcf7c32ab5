''' <summary>
''' Checks the launcher's home screen through a TestLauncher from Launcher.Start, which can take a
''' setting name and value such as NPages. Tests press keys, swipe and tick, then compare the page,
''' the selection and the icon positions, read back by field name, with expected values. The last
''' test builds MyIcons and MyPage directly and checks that their arrays follow NIcos.
''' </summary>
Public Class HomeScreenTests

    <Fact>
    Public Sub StartShowsFirstPageWithTheDefaultIconsAndTheDock()
        Using L As TestLauncher = Launcher.Start()
            ' Pages are counted from 1.
            Assert.Equal(1, L.Field("ViewPage"))
            Assert.Equal(Config.NamesDef.Take(12), L.Icons.Select(Function(I) I.Name))
            Assert.Equal({"Phone", "Messages", "Internet", "Music"}, L.DockIcons.Select(Function(I) I.Name))
            Assert.True(L.Icons(0).HitTest(L.Icons(0).X + 1, L.Icons(0).Y + 1))
        End Using
    End Sub

    <Fact>
    Public Sub KeysAndSwipesChangePageAndEnterGoesHome()
        ' With three pages the trace is Right 1 to 2, F2 2 to 3, Right wrapping 3 to 1, Left
        ' wrapping 1 to 3, F1 back to 2, and Enter home to 1.
        Using L As TestLauncher = Launcher.Start("NPages", "3")
            L.Press(Keys.Right)
            Assert.Equal(2, L.Field("ViewPage"))
            Assert.Equal("Add", L.Icons(0).Name)
            L.Press(Keys.F2)
            Assert.Equal(3, L.Field("ViewPage"))
            L.Press(Keys.Right)
            Assert.Equal(1, L.Field("ViewPage"))
            L.Press(Keys.Left)
            Assert.Equal(3, L.Field("ViewPage"))
            L.Press(Keys.F1)
            Assert.Equal(2, L.Field("ViewPage"))
            L.Press(Keys.Enter)
            Assert.Equal(1, L.Field("ViewPage"))

            Dim Y As Integer = L.Icons(0).Y + 10
            ' A swipe from x 200 to 100 at icon height goes forward a page, and 100 to 200 goes
            ' back. The 30-pixel move from 100 to 130 leaves the page as it is.
            L.Swipe(200, 100, Y)
            Assert.Equal(2, L.Field("ViewPage"))
            L.Swipe(100, 200, Y)
            Assert.Equal(1, L.Field("ViewPage"))
            L.Swipe(100, 130, Y)
            Assert.Equal(1, L.Field("ViewPage"))
        End Using
    End Sub

    <Fact>
    Public Sub DownAndUpWalkThePageIconsThenTheDock()
        Using L As TestLauncher = Launcher.Start()
            ' The first Down selects icon 0, and eleven more reach 11, the last of twelve. One
            ' more moves into the dock, with IcoSel -1 and BotIcoSel 0, and Up returns to icon 11.
            L.Press(Keys.Down)
            Assert.Equal(0, L.Field("IcoSel"))
            For B As Integer = 1 To 11
                L.Press(Keys.Down)
            Next
            Assert.Equal(11, L.Field("IcoSel"))
            L.Press(Keys.Down)
            Assert.Equal(-1, L.Field("IcoSel"))
            Assert.Equal(0, L.Field("BotIcoSel"))
            L.Press(Keys.Up)
            Assert.Equal(11, L.Field("IcoSel"))
            Assert.Equal(-1, L.Field("BotIcoSel"))
        End Using
    End Sub

    <Fact>
    Public Sub RotationLaysTheIconsOutForLandscape()
        Using L As TestLauncher = Launcher.Start()
            Assert.True(L.Icons(4).Y > L.Icons(0).Y)
            ' After rotation to 90 and one tick, icons 0 to 5 share the first row and icon 6
            ' starts the next. Every position then equals the landscape table IcosPosL.
            Launcher.SetState("DisplayRotation", 90)
            L.Tick()
            Assert.Equal(L.Icons(0).Y, L.Icons(5).Y)
            Assert.True(L.Icons(6).Y > L.Icons(0).Y)
            Assert.Equal(CType(L.Field("IcosPosL"), Point()), L.Icons.Select(Function(I) I.GetPos).ToArray)
        End Using
    End Sub

    <Fact>
    Public Sub IconSetsSizeEveryArrayToTheirCount()
        Dim Icons As New MyIcons
        ' Setting NIcos to 14 makes every array 15 long, so an index equal to NIcos is valid. A
        ' new MyPage starts with 12 icon paths.
        Icons.NIcos = 14
        For Each A As Array In {Icons.Coms, Icons.Names, Icons.PathIcos, Icons.Icos, Icons.PathIcosPush, Icons.IcosPush, Icons.TypeIco}
            Assert.Equal(15, A.Length)
        Next
        Dim Page As New MyPage
        Assert.Equal(12, Page.PathIcos.Length)
        Page.NIcos = 14
        For Each A As Array In {Page.Coms, Page.Names, Page.PathIcos, Page.Icos}
            Assert.Equal(15, A.Length)
        Next
    End Sub

End Class
