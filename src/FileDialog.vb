' Lets the user browse folders and either pick a file to open or type a name to save. The choice
' is returned in Filename, which is left empty on cancel. The caller sets PathOut, Exts, the
' titles and Save before showing the form, and Load then lists PathOut with ListDirectory. Tapping
' a list item moves PathOut up or down one folder and relists it. The Ok and Cancel buttons are
' drawn in OnPaint and hit-tested in the Click handler, while a timer that runs only while the
' form has focus refreshes the top bar.
Imports System.IO

Public Class FileDialog

    ''' <summary>
    ''' PathOut always ends with this system's separator; the folder navigation and the path
    ''' building for files rely on that.
    ''' </summary>
    Public PathOut As String = Path.DirectorySeparatorChar
    ''' <summary>
    ''' The result the caller reads: a full path built from PathOut, or empty after Cancel.
    ''' </summary>
    Public Filename As String
    ''' <summary>
    ''' Pipe-separated search patterns such as "*.txt|*.log", each passed to GetFiles; in save mode
    ''' the extension of the first one is added to a typed name, and an empty value lists every
    ''' file.
    ''' </summary>
    Public Exts As String
    Public Title1 As String = Config.Title_SearchFile
    Public Title2 As String
    ''' <summary>
    ''' True selects save mode: the name box is shown, a tapped file only fills that box, and Ok
    ''' builds Filename from it.
    ''' </summary>
    Public Save As Boolean

    Public btnOk As New drateTixButton("Ok", Me, New Point(5, 27), Config.Ok)
    Public btnCancel As New drateTixButton("Cancel", Me, New Point(Me.Width - Config.Cancel.Width - 5, 27), Config.Cancel)

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Left empty so the background is not erased first, since OnPaint covers the whole form with
    ''' its bitmap.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        Using bmp As New Bitmap(Me.Width, Me.Height)
            Using g As Graphics = Graphics.FromImage(bmp)

                g.FillRectangle(Config.BackSet, 0, 0, Me.Width, Me.Height)

                Dim titleFont As New Font("Tahoma", 12, FontStyle.Bold)
                Dim titleSize As SizeF = g.MeasureString(Title1, titleFont)
                ' Centres the title in the gap between Ok's right edge and Cancel's left edge:
                ' half the gap, minus half the text width, plus Ok's right edge. With Ok ending at
                ' 60, Cancel starting at 180 and a 40-pixel title, posx = 60 - 20 + 60 = 100.
                Dim posx As Integer = CInt((btnCancel.X - (btnOk.X + btnOk.Width)) / 2 - titleSize.Width / 2 + (btnOk.X + btnOk.Width))

                ' With a second title the two lines end at 40 and 60 pixels, while a single title
                ' ends at 51. Each line is drawn black and then white one pixel lower to give a
                ' shadow.
                If Title2 <> String.Empty Then
                    'String Shadow
                    g.DrawString(Title1, titleFont, New SolidBrush(Color.Black), posx, 39 - titleSize.Height)

                    'String
                    g.DrawString(Title1, titleFont, New SolidBrush(Color.White), posx, 40 - titleSize.Height)

                    'fileTypes
                    Dim title2Size As SizeF = g.MeasureString(Title2, titleFont)
                    Dim posx2 As Integer = CInt((btnCancel.X - (btnOk.X + btnOk.Width)) / 2 - title2Size.Width / 2 + (btnOk.X + btnOk.Width))
                    'String Shadow
                    g.DrawString(Title2, titleFont, New SolidBrush(Color.Black), posx2, 59 - title2Size.Height)

                    'String
                    g.DrawString(Title2, titleFont, New SolidBrush(Color.White), posx2, 60 - title2Size.Height)
                    'fine filetypes
                Else
                    'String Shadow
                    g.DrawString(Title1, titleFont, New SolidBrush(Color.Black), posx, 50 - titleSize.Height)

                    'String
                    g.DrawString(Title1, titleFont, New SolidBrush(Color.White), posx, 51 - titleSize.Height)
                End If

                btnOk.Paint(g)
                btnCancel.Paint(g)

                g.DrawImage(Phone.TopBarBMPSet, 0, 0)

                'stampa del percorso
                Dim fo As New Font("Tahoma", 9, FontStyle.Bold)
                Dim pathText As String
                ' Only the last 30 characters are shown, so a 42-character path appears as "..."
                ' followed by its final 30.
                If PathOut.Length > 30 Then
                    pathText = "..." + PathOut.Substring(PathOut.Length - 30)
                Else
                    pathText = PathOut
                End If
                'String Shadow
                g.DrawString(pathText, fo, New SolidBrush(Color.White), 3, 71)

                'Path
                g.DrawString(pathText, fo, New SolidBrush(Color.MidnightBlue), 3, 70)
                'stampa del percorso - fine

            End Using

            ' The frame is kept for the slides that open and close the picker.
            Config.BmpSettings2 = CType(bmp.Clone(), Bitmap)
            e.Graphics.DrawImage(bmp, 0, 0)

        End Using
    End Sub

    ''' <summary>
    ''' Paints at once through a Graphics from CreateGraphics instead of waiting for a paint
    ''' message.
    ''' </summary>
    Public Sub Redraw(ByVal Area As Rectangle)
        Using g As Graphics = Me.CreateGraphics
            Me.OnPaint(New PaintEventArgs(g, Area))
        End Using
    End Sub

    Private Sub tmrSearch_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrSearch.Tick
        'aggiorna la schermata
        Phone.SetAndDrawTopIcons(Me)

        ' Only the top bar strip is invalidated, so each tick repaints just that part of the
        ' frame.
        Me.Invalidate(New Rectangle(0, 0, Me.Width, Phone.TopBarBMPSet.Height))
    End Sub

    Private Sub FileDialog_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Click
        If btnOk.HitTest(MousePosition.X, MousePosition.Y) Then
            ' In save mode, Ok takes the typed name, with the extension of Exts added when it lacks
            ' it, in the current folder, asking before it overwrites.
            If Save Then
                If txtFile.Text = String.Empty Then Exit Sub
                ' Takes the first pattern's extension, so "*.txt|*.log" gives ".txt". A typed
                ' "notes" becomes "notes.txt", while "NOTES.TXT" is kept as typed because the test
                ' ignores case.
                Dim Ext As String = Path.GetExtension(Exts.Split("|"c)(0))
                If Not txtFile.Text.ToLower.EndsWith(Ext.ToLower) Then txtFile.Text += Ext
                ' The question defaults to No, and answering No leaves the dialog open without
                ' setting Filename.
                If File.Exists(PathOut + txtFile.Text) AndAlso MessageBox.Show(Config.Message_OverwriteFile, Config.Message_RequestConfirm, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = DialogResult.No Then Exit Sub
                Filename = PathOut + txtFile.Text
            End If
            ' In open mode Filename is still empty here, so Ok acts like activating the focused
            ' item: it enters a folder or picks the file.
            If Filename = String.Empty Then
                If lvFiles.FocusedItem IsNot Nothing Then
                    lvFiles_ItemActivate(sender, e)
                End If
            Else
                tmrSearch.Enabled = False
                Me.Close()
                Exit Sub
            End If
        End If

        If btnCancel.HitTest(MousePosition.X, MousePosition.Y) Then
            ' An empty Filename is how the caller tells a cancel from a choice.
            Filename = String.Empty
            tmrSearch.Enabled = False
            Me.Close()
            Exit Sub
        End If
    End Sub

    Private Sub FileDialog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        btnOk.ImageDown = Config.Ok_Push
        btnCancel.ImageDown = Config.Cancel_Push

        ' The text box for a new name is there only in save mode.
        txtFile.Visible = Save
        If Save Then
            lvFiles.Top = txtFile.Bottom + 3
            lvFiles.Height -= txtFile.Height + 3
        End If

        ' Turns backslashes into this system's separator so the path matches the separator used
        ' when navigating.
        PathOut = PathOut.Replace("\"c, Path.DirectorySeparatorChar)
        lvFiles.Focus()
        ListDirectory(PathOut, lvFiles)
    End Sub

    Private Sub FileDialog_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Cancel sits against the right edge, so it is moved whenever the width changes, and the
        ' tick call then repaints the top bar.
        btnCancel.SetPos(New Point(Me.Width - Config.Cancel.Width - 5, 27))
        tmrSearch_Tick(sender, e)
    End Sub

    Private Sub FileDialog_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.LostFocus
        tmrSearch.Enabled = False
    End Sub

    Private Sub FileDialog_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.GotFocus
        tmrSearch.Enabled = True
    End Sub

    Private Sub ListDirectory(ByVal Perc As String, ByVal lv As ListView)
        Cursor.Current = Cursors.WaitCursor
        lv.Items.Clear()

        ' Both lists are keyed by full path, so a file matched by two patterns in Exts is listed once.
        Dim slDirs As New SortedList()
        Dim slFiles As New SortedList()

        ' Create a DirectoryInfo object .
        Dim di As New DirectoryInfo(Perc)


        For Each driDir As DirectoryInfo In di.GetDirectories()
            slDirs.Add(driDir.FullName, driDir.Name)
        Next

        If Exts <> String.Empty Then
            For Each f As String In Exts.Split(New Char() {"|"c})
                For Each driFile As FileInfo In di.GetFiles(f)
                    ' Assigning through the indexer instead of Add means a second match of the
                    ' same file replaces the entry rather than throwing.
                    slFiles(driFile.FullName) = driFile.Name
                Next
            Next
        Else
            For Each driFile As FileInfo In di.GetFiles()
                slFiles.Add(driFile.FullName, driFile.Name)
            Next
        End If


        'popolamento listview cartelle
        If Perc <> Path.DirectorySeparatorChar Then
            ' The ".." entry is left out only at the root, where PathOut is the bare separator.
            ' ItemActivate uses its ImageIndex 0, and the folders' 1, to tell navigation from
            ' files.
            Dim lvi As New ListViewItem("..")
            lvi.ImageIndex = 0
            lv.Items.Add(lvi)
        End If
        For Each elm As String In slDirs.Values
            Dim lvi As New ListViewItem(elm)
            lvi.ImageIndex = 1
            lv.Items.Add(lvi)
        Next

        'popolamento listview files
        For Each elm As String In slFiles.Values
            Dim lvi As New ListViewItem(elm)
            ' The suffix test runs on a lowercased copy while the item keeps the case as shown, so
            ' "Song.MP3" gets icon 4.
            elm = elm.ToLower
            If elm.EndsWith("exe") Or elm.EndsWith("lnk") Or elm.EndsWith("com") Or elm.EndsWith("bat") Then
                lvi.ImageIndex = 2
            ElseIf elm.EndsWith("jpg") Or elm.EndsWith("bmp") Or elm.EndsWith("jpeg") Or elm.EndsWith("png") Or elm.EndsWith("gif") Or elm.EndsWith("tif") Then
                lvi.ImageIndex = 3
            ElseIf elm.EndsWith("mp3") Or elm.EndsWith("wav") Or elm.EndsWith("mid") Then
                lvi.ImageIndex = 4
            Else
                lvi.ImageIndex = 5
            End If
            lv.Items.Add(lvi)
        Next

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub lvFiles_ItemActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvFiles.ItemActivate
        If lvFiles.FocusedItem Is Nothing Then
            Exit Sub
        End If

        ' The kind of item is read back from ImageIndex: 0 is "..", 1 is a folder, and 2 to 5 are
        ' files.
        If lvFiles.FocusedItem.ImageIndex = 0 Then
            'indietro
            PathOut = PathOut.Substring(0, PathOut.Length - 1)
            ' After the trailing separator is dropped, everything after the last remaining one is
            ' cut, so "\a\b\" becomes "\a\b" and then "\a\".
            PathOut = PathOut.Substring(0, PathOut.LastIndexOf(Path.DirectorySeparatorChar) + 1)
            ListDirectory(PathOut, lvFiles)
            ' Clearing Filename keeps Ok in open mode acting on the focused item instead of
            ' closing.
            Filename = String.Empty
            Me.Invalidate(New Rectangle(3, 70, Me.Width, 20))
        ElseIf lvFiles.FocusedItem.ImageIndex = 1 Then
            'avanti
            PathOut = PathOut + lvFiles.FocusedItem.Text + Path.DirectorySeparatorChar
            ListDirectory(PathOut, lvFiles)
            Filename = String.Empty
            Me.Invalidate(New Rectangle(3, 70, Me.Width, 20))
        ElseIf Save Then
            ' In save mode a tapped file gives its name, to be overwritten with Ok.
            txtFile.Text = lvFiles.FocusedItem.Text
        Else
            Filename = PathOut + lvFiles.FocusedItem.Text
            tmrSearch.Enabled = False
            Me.Close()
            Exit Sub
        End If
    End Sub

    Private Sub miApri_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miApri.Click
        If lvFiles.FocusedItem Is Nothing Then
            Exit Sub
        End If
        ' Folders and ".." are navigated as on a tap. Any other entry is started with
        ' Process.Start, and a failure is shown as a message.
        If lvFiles.FocusedItem.ImageIndex = 0 Or lvFiles.FocusedItem.ImageIndex = 1 Then
            lvFiles_ItemActivate(sender, e)
        Else
            Try
                Process.Start(PathOut + lvFiles.FocusedItem.Text, "")
            Catch ex As Exception
                MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
            End Try
        End If
    End Sub

End Class
