Imports System.Reflection

Public Class WelcomeAboutTests

    <Fact>
    Public Sub WelcomeFliesTheImagesIntoPlaceThenClosesItself()
        Launcher.FreshSettings()
        Using W As New Welcome, Watchdog As New Timer
            ' The watchdog closes the window after 20 s so a stuck animation cannot block
            ' ShowDialog; the check below needs the window to close itself in under 15 s.
            Watchdog.Interval = 20000
            AddHandler Watchdog.Tick, Sub() W.Close()
            Watchdog.Start()
            Dim Started As Date = Now
            W.ShowDialog()
            Assert.True((Now - Started).TotalSeconds < 15)
            Dim Icons As drateTixButton() = GetType(Welcome).GetField("arIco", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(W)
            Dim Places As Point() = GetType(Welcome).GetField("arPosIco", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(W)
            Assert.Equal(15, Icons.Length)
            ' Once closed, each of the 15 images sits exactly at its own target, and no two
            ' targets coincide.
            Assert.Equal(Places, Icons.Select(Function(I) I.GetPos).ToArray)
            Assert.Equal(15, Places.Distinct.Count)
        End Using
    End Sub

    <Fact>
    Public Sub AboutShowsTheVersionAndClosesOnATapOutsideItsLinks()
        Launcher.FreshSettings()
        Using A As New About
            A.Show()
            Application.DoEvents()
            Using Shot As New Bitmap(A.Width, A.Height)
                A.DrawToBitmap(Shot, New Rectangle(0, 0, A.Width, A.Height))
                Dim White As Integer = 0
                For X As Integer = 0 To Shot.Width - 1
                    ' More than 20 white pixels in rows 60 to 90 are taken as the drawn version
                    ' text.
                    For Y As Integer = 60 To 90
                        If Shot.GetPixel(X, Y).ToArgb = Color.White.ToArgb Then White += 1
                    Next
                Next
                Assert.True(White > 20)
            End Using
            Assert.Equal(GetType(About).Assembly.GetName.Version.ToString, Config.VersionProgram)

            ' Taps near the top right corner and at (20, 130) must leave the form open; only the
            ' tap at (120, 250) hides it.
            Launcher.TapAt(A, New Point(Screen.PrimaryScreen.Bounds.Width - 10, 10))
            Assert.True(A.Visible)
            Launcher.TapAt(A, New Point(20, 130))
            Assert.True(A.Visible)
            Launcher.TapAt(A, New Point(120, 250))
            Assert.False(A.Visible)
        End Using
    End Sub

End Class
