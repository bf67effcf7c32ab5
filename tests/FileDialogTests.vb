''' <summary>
''' Drives a shown FileDialog against a fresh temporary folder that holds a "sub" folder with one
''' png and one txt file, plus an old.drateTix file at the top. Choices go through the private
''' lvFiles_ItemActivate, called by reflection after the focused item is set. The Ok button is
''' tapped through Launcher, whose Answering call gives the reply to any message box and returns the
''' texts shown. Visible turning false is how the tests see that the dialog closed.
''' </summary>
Public Class FileDialogTests

    Private Function Folder() As String
        ' The function's own name is its return variable, so the random folder's path is what the
        ' caller receives.
        Folder = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(Path.Combine(Folder, "sub"))
        File.WriteAllText(Path.Combine(Folder, "sub", "x.png"), "")
        File.WriteAllText(Path.Combine(Folder, "sub", "y.txt"), "")
        File.WriteAllText(Path.Combine(Folder, "old.drateTix"), "")
    End Function

    Private Function Names(ByVal D As FileDialog) As String()
        Return D.lvFiles.Items.Cast(Of ListViewItem).Select(Function(I) I.Text).ToArray
    End Function

    Private Sub Activate(ByVal D As FileDialog, ByVal Name As String)
        ' First throws when no entry has that text, so a missing name fails the test here.
        D.lvFiles.FocusedItem = D.lvFiles.Items.Cast(Of ListViewItem).First(Function(I) I.Text = Name)
        D.GetType.GetMethod("lvFiles_ItemActivate", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(D, {D, EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub OpenModeWalksFoldersAndChoosesAFile()
        Launcher.FreshSettings()
        Dim Dir As String = Folder()
        Using D As New FileDialog
            D.Exts = "*.png|*.bmp"
            D.PathOut = Dir & Path.DirectorySeparatorChar
            D.Show()
            Assert.False(D.txtFile.Visible)
            ' Only "sub" is listed because old.drateTix matches neither pattern, and ".." appears
            ' because the path is not the bare separator.
            Assert.Equal({"..", "sub"}, Names(D))
            Activate(D, "sub")
            Assert.Equal({"..", "x.png"}, Names(D))
            Activate(D, "..")
            Assert.Equal(Dir & Path.DirectorySeparatorChar, D.PathOut)
            Activate(D, "sub")
            Activate(D, "x.png")
            ' The chosen path is the current PathOut plus the entry's text.
            Assert.Equal(Path.Combine(Dir, "sub", "x.png"), D.Filename)
            Assert.False(D.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub SaveModeAsksBeforeOverwriting()
        Launcher.FreshSettings()
        Dim Dir As String = Folder()
        Using D As New FileDialog
            D.Save = True
            D.Exts = "*.drateTix"
            D.PathOut = Dir & Path.DirectorySeparatorChar
            D.Show()
            Assert.True(D.txtFile.Visible)
            Activate(D, "old.drateTix")
            ' In save mode a tapped file only fills the name box, and the dialog stays open.
            Assert.Equal("old.drateTix", D.txtFile.Text)
            Dim Messages As List(Of String) = Launcher.Answering(DialogResult.No, Sub() Launcher.Tap(D, "btnOk"))
            Assert.Equal({Config.Message_OverwriteFile}, Messages)
            Assert.True(D.Visible)
            ' ".drateTix" is appended from the first pattern of Exts, so "old" still collides with
            ' the existing file and the question comes back.
            D.txtFile.Text = "old"
            Messages = Launcher.Answering(DialogResult.No, Sub() Launcher.Tap(D, "btnOk"))
            Assert.Equal({Config.Message_OverwriteFile}, Messages)
            D.txtFile.Text = "new"
            Messages = Launcher.Answering(DialogResult.No, Sub() Launcher.Tap(D, "btnOk"))
            ' No new.drateTix exists, so nothing is asked, and the dialog closes with the full
            ' path.
            Assert.Empty(Messages)
            Assert.Equal(Path.Combine(Dir, "new.drateTix"), D.Filename)
            Assert.False(D.Visible)
        End Using
    End Sub

End Class
