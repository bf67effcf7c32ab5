' A full-screen settings form for one launcher icon: its name, normal and pushed image paths,
' command, argument and type. The caller fills the public Ico* fields, Load copies them into the
' edit controls, and Save validates the paths, copies them back and sets UpdateiFonz. Save and
' Cancel are drawn by OnPaint into the shared BmpSettings rather than being real controls, so the
' form's Click handler hit-tests them. OnPaint either plays a slide animation, driven by the
' OpenSettings or CloseSettings flag, or rebuilds BmpSettings from scratch. A 500 ms timer
' refreshes the top icons, repositions Cancel after a rotation and invalidates the form.
Imports Microsoft.WindowsMobile.PocketOutlook
Imports Microsoft.WindowsMobile.Forms
Imports Microsoft.WindowsMobile.Status

Public Class IcoSetting

    Inherits Form

    ''' <summary>
    ''' Painted buttons, not child controls; each is created with its normal image and gets its
    ''' pushed image in Load.
    ''' </summary>
    Private btnSave, btnCancel As drateTixButton
    ''' <summary>
    ''' Public input and output of the dialog: read into the text boxes on Load and overwritten only
    ''' when Save passes validation; Cancel leaves them as they were.
    ''' </summary>
    Public IcoName, IcoIcon, IcoIconPush, IcoCom, IcoArg, IcoType As String
    ''' <summary>
    ''' While True, OnPaint plays the opening slide instead of drawing the form; OnPaint resets it
    ''' to False once the slide finishes.
    ''' </summary>
    Public OpenSettings As Boolean = False
    Public CloseSettings As Boolean = False
    ''' <summary>
    ''' Starts at the screen height so the opening slide begins with BmpSettings2 entirely below the
    ''' visible area, and is reset to the height after each slide.
    ''' </summary>
    Public OpenSetY As Integer = Screen.PrimaryScreen.Bounds.Height
    ''' <summary>
    ''' Starts at 0 (BmpSettings2 covering the screen) and grows toward the height during the
    ''' closing slide.
    ''' </summary>
    Public CloseSetY As Integer = 0

    Public Sub New()
        MyBase.New()
        ' Both buttons are built before InitializeComponent, so they already exist when Load
        ' assigns their pushed images.
        btnSave = New drateTixButton("Save", Me, New Point(5 * Scala, 27 * Scala), Save)
        ' Right-aligned with a 5*Scala margin: with width 240, a Cancel image 60 wide and Scala 1,
        ' X = 240 - 60 - 5 = 175.
        btnCancel = New drateTixButton("Cancel", Me, New Point(Screen.PrimaryScreen.Bounds.Width - Cancel.Width - (5 * Scala), 27 * Scala), Cancel)
        InitializeComponent()
    End Sub

    Private WithEvents tmrStat As New Timer

    Private PrevRotation As Integer = -1

    ''' <summary>
    ''' Left empty so the background is not erased before OnPaint, which always covers the whole
    ''' screen with a full-size bitmap; this avoids a flash between frames.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
        'do nothing
    End Sub

    ''' <summary>
    ''' The animation branches draw every frame inside this one call by calling OnPaint again, so
    ''' the whole slide runs before the method returns and no other message is handled in between.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Try


            Dim width, height As Integer

            width = Screen.PrimaryScreen.Bounds.Width
            height = Screen.PrimaryScreen.Bounds.Height

            If OpenSettings = True Then
                ' Each pass moves 15*Scala pixels; with height 320 and Scala 1 the offset goes
                ' 305, 290 … 5, then -10 is clamped to 0, giving 22 frames.
                OpenSetY -= 15 * Scala
                If OpenSetY < 0 Then OpenSetY = 0
                ' Each frame is composed off-screen, static BmpSettings underneath and
                ' BmpSettings2 at the current offset, then copied in one DrawImage to limit
                ' flicker.
                Using myBitmap As New Bitmap(width, height), g As Graphics = Drawing.Graphics.FromImage(myBitmap)
                    g.DrawImage(BmpSettings, 0, 0)
                    g.DrawImage(BmpSettings2, 0, OpenSetY)
                    e.Graphics.DrawImage(myBitmap, 0, 0) 'Draw door image

                End Using

                If OpenSetY > 0 Then
                    OnPaint(e) 'Call again message handler in order to animate the doors
                Else
                    OpenSettings = False
                    ' Reset to the height so the next opening slide starts from the bottom again.
                    OpenSetY = height
                End If
                Exit Sub
            End If

            If CloseSettings = True Then
                CloseSetY += 15 * Scala
                ' Clamped so the last frame leaves BmpSettings2 just below the screen and the loop
                ' test below ends the recursion.
                If CloseSetY > height Then CloseSetY = height
                Using myBitmap As New Bitmap(width, height), g As Graphics = Drawing.Graphics.FromImage(myBitmap)
                    g.DrawImage(BmpSettings, 0, 0)
                    g.DrawImage(BmpSettings2, 0, CloseSetY)
                    e.Graphics.DrawImage(myBitmap, 0, 0) 'Draw door image
                End Using

                If CloseSetY < height Then
                    OnPaint(e) 'Call again message handler in order to animate the doors
                Else
                    CloseSettings = False
                    ' Reset to 0 so the next closing slide starts fully covering the screen.
                    CloseSetY = 0
                End If
                Exit Sub
            End If
            ' The normal path rebuilds BmpSettings on every paint, disposing the previous bitmap
            ' first, so it always holds the current look of the form for later slides and
            ' screenshots.
            If Not BmpSettings Is Nothing Then BmpSettings.Dispose()

            BmpSettings = New Bitmap(width, height)
            Using g As Graphics = Drawing.Graphics.FromImage(BmpSettings)
                g.Clear(Color.FromArgb(197, 204, 212))

                ' Header strip: the width of the screen and the height of the BackSet image; Load
                ' uses the same height to place pnlIco below it.
                g.FillRectangle(BackSet, 0, 0, width, BackSet.Image.Height)

                Dim titleFill As Brush = New SolidBrush(Color.White)
                Dim titleFont As New Font("Tahoma", 12, FontStyle.Bold)
                Dim titleShadow As Brush = New SolidBrush(Color.Black)
                Dim titleSize As SizeF = g.MeasureString(Title_IconSettings, titleFont)
                ' Centres the title in the gap between Save's right edge and Cancel's left edge:
                ' Save at 5, width 60 (edge 65), Cancel at 175 and a title 80 wide give 110/2 - 40
                ' + 65 = 80, so the title spans 80 to 160 around centre 120. The Double result is
                ' rounded when stored in the Integer.
                Dim x As Integer = ((btnCancel.X - (btnSave.X + btnSave.Width)) / 2) - titleSize.Width / 2 + btnSave.X + btnSave.Width

                ' Black copy first and white copy one Scala unit lower, so the black shows as a
                ' shadow edge above the white text.
                g.DrawString(Title_IconSettings, titleFont, titleShadow, x, 50 * Scala - titleSize.Height)
                g.DrawString(Title_IconSettings, titleFont, titleFill, x, 51 * Scala - titleSize.Height)
                titleFill.Dispose() : titleFont.Dispose() : titleShadow.Dispose()

                btnSave.Paint(g)
                btnCancel.Paint(g)

                ' The top bar is drawn last so it stays above the header and buttons.
                g.DrawImage(Phone.TopBarBMPSet, 0, 0)

            End Using
            e.Graphics.DrawImage(BmpSettings, 0, 0) 'Draw over the saving on memory, in case animation needs to be stopped

        Catch ex As Exception
            ' Any paint error is swallowed and logged only in debug mode, leaving the screen as it
            ' was.
            If Debug = True Then WriteLog("Ico Setting OnPaint Error: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Paints at once through CreateGraphics instead of waiting for a queued paint message, so a
    ''' pushed state is visible before the next statement runs. Area only becomes the clip
    ''' rectangle; OnPaint still draws the whole image.
    ''' </summary>
    Public Sub Redraw(ByVal Area As Rectangle)
        Try
            Using g As Graphics = Me.CreateGraphics
                Me.OnPaint(New PaintEventArgs(g, Area))
            End Using
        Catch ex As Exception
            If Debug = True Then WriteLog("Ico Setting Redraw Error: " & ex.Message)
        End Try
    End Sub

    Private Sub IcoSetting_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Click
        Try
            ' Uses the cursor position at the moment the handler runs rather than event arguments.
            ' A click outside both buttons does nothing.
            If btnSave.HitTest(Control.MousePosition.X, Control.MousePosition.Y) = True Then
                ' Pushed, redraw, unpushed, redraw: a short press flash before the slower
                ' validation and close.
                btnSave.Pushed = True
                Redraw(btnSave.ClientArea)
                btnSave.Pushed = False
                Redraw(btnSave.ClientArea)

                ' An empty icon path is accepted; a non-empty one must name an existing file,
                ' otherwise a message is shown and the form stays open with nothing saved.
                If txtIcon.Text <> String.Empty AndAlso IO.File.Exists(txtIcon.Text) = False Then
                    MessageBox.Show(txtIcon.Text & " - " & Message_IconFile, Message_Error, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
                    Exit Sub
                End If

                If txtIconPush.Text <> String.Empty AndAlso IO.File.Exists(txtIconPush.Text) = False Then
                    MessageBox.Show(txtIconPush.Text & " - " & Message_IconPushFile, Message_Error, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
                    Exit Sub
                End If

                If txtCom.Text <> String.Empty AndAlso IO.File.Exists(txtCom.Text) = False And txtCom.Text.StartsWith("ctlpnl") = False And txtCom.Text.StartsWith("http://") = False And IO.File.Exists("\windows\" & txtCom.Text) = False And Not cmbIcoType.SelectedItem.ToString = "Contact" Then
                    MessageBox.Show(txtCom.Text & " - " & Message_LoadFile, Message_Error, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
                    Exit Sub

                End If
                IcoName = txtName.Text
                IcoIcon = txtIcon.Text
                IcoIconPush = txtIconPush.Text

                IcoCom = txtCom.Text
                IcoArg = txtArg.Text
                IcoType = cmbIcoType.Text
                ' Global flag set on Save and cleared on Cancel, so after Close it shows whether
                ' the fields were accepted.
                UpdateiFonz = True

                If Not BmpSettings Is Nothing Then BmpSettings.Dispose()
                Using g As Graphics = CreateGraphics()
                    ' Captures the form as it now looks into BmpSettings, disposing the old bitmap
                    ' first.
                    BmpSettings = GetScreenshot(g, ClientRectangle)
                End Using

                ' The timer is stopped and disposed before Close so no later tick calls
                ' SetAndDrawTopIcons or Invalidate on the closed form.
                tmrStat.Enabled = False
                tmrStat.Dispose()
                Me.Close()
                Exit Sub
            ElseIf btnCancel.HitTest(Control.MousePosition.X, Control.MousePosition.Y) = True Then
                btnCancel.Pushed = True
                Redraw(btnCancel.ClientArea)
                btnCancel.Pushed = False
                Redraw(btnCancel.ClientArea)

                ' Cancel never touches the Ico* fields, so the caller keeps its original values.
                UpdateiFonz = False

                If Not BmpSettings Is Nothing Then BmpSettings.Dispose()
                Using g As Graphics = CreateGraphics()
                    BmpSettings = GetScreenshot(g, ClientRectangle)
                End Using

                tmrStat.Enabled = False
                tmrStat.Dispose()
                Me.Close()
                Exit Sub
            End If
        Catch ex As Exception
            If Debug = True Then WriteLog("Ico Setting IcoSetting_Click Error: " & ex.Message)
        End Try
    End Sub

    Private Sub IcoSetting_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Try
            ' Places the edit panel just below the painted header, 3*Scala lower than the BackSet
            ' image height used in OnPaint.
            pnlIco.Top = BackSet.Image.Height + (3 * Scala)

            btnSave.ImageDown = Save_Push
            btnCancel.ImageDown = Cancel_Push

            btnBrowseCom.Image = Browse
            btnBrowseIcon.Image = Browse
            btnBrowseIconPush.Image = Browse

            btnDelArgs.Image = Delete
            btnDelCom.Image = Delete
            btnDelIcon.Image = Delete
            btnDelIconPush.Image = Delete

            lblName.Text = Label_Name
            lblIcon.Text = Label_Icon
            lblIconP.Text = Label_IconP
            lblFile.Text = Label_File
            lblParam.Text = Label_Param
            lblIconType.Text = Label_IconType

            ' Copies the caller's values into the controls; a field left Nothing shows as an empty
            ' box.
            txtName.Text = IcoName
            txtIcon.Text = IcoIcon
            txtIconPush.Text = IcoIconPush
            txtCom.Text = IcoCom
            txtArg.Text = IcoArg
            cmbIcoType.Text = IcoType

            pnlIco.Focus()

            tmrStat.Interval = 500
            tmrStat.Enabled = True

            ' Calls the handler once directly so the top icons and Cancel's position are set
            ' without waiting the first 500 ms.
            tmrStat_Tick(sender, e)

        Catch ex As Exception
            If Debug = True Then WriteLog("Ico Setting IcoSetting_Load Error: " & ex.Message)
        End Try
    End Sub

    Private Sub txt_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtName.GotFocus, txtIcon.GotFocus, txtCom.GotFocus, txtArg.GotFocus, txtIconPush.GotFocus
        Try
            ' The input panel is turned on only while one of the five text boxes has focus and off
            ' again when it loses focus.
            ipTxt.Enabled = True
        Catch ex As Exception
            If Debug = True Then WriteLog("Ico Setting txt_GotFocus Error: " & ex.Message)
        End Try
    End Sub

    Private Sub txt_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtName.LostFocus, txtIcon.LostFocus, txtCom.LostFocus, txtArg.LostFocus, txtIconPush.LostFocus
        Try
            ipTxt.Enabled = False
        Catch ex As Exception
            If Debug = True Then WriteLog("Ico Setting txt_LostFocus Error: " & ex.Message)
        End Try
    End Sub

#Region "Buttons"
    Private Sub btnDelIcon_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDelIcon.Click
        Try
            txtIcon.Text = String.Empty
        Catch ex As Exception
            If Debug = True Then WriteLog("Ico Setting btnDelIcon_Click Error: " & ex.Message)
        End Try
    End Sub


    Private Sub btnDelCom_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDelCom.Click
        Try
            txtCom.Text = String.Empty
        Catch ex As Exception
            If Debug = True Then WriteLog("Ico Setting btnDelCom_Click Error: " & ex.Message)
        End Try
    End Sub

    Private Sub btnBrowseIcon_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBrowseIcon.Click
        Try
            ' The current box text goes to OpenFile as the path; the chosen image goes into
            ' txtIcon.
            OpenFile(Me, "*.jpg|*.gif|*.png|*.jpeg|*.bmp", Title_SearchIcon, Title_For & " " & txtName.Text, txtIcon.Text, PathOutImm)
        Catch ex As Exception
            If Debug = True Then WriteLog("Ico Setting btnBrowseIcon_Click Error: " & ex.Message)
        End Try
    End Sub

    Private Sub btnBrowseCom_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBrowseCom.Click
        Try
            ' For Contact the command field holds a phone number chosen from a contact; for other
            ' types it holds a file path picked with OpenFile.
            If cmbIcoType.SelectedItem.ToString = "Contact" Then
                Dim cd As ChooseContactDialog
                cd = New ChooseContactDialog
                cd.HideNew = True
                cd.Owner = Me
                cd.Title = Title_ChooseContact & ":"
                ' The dialog result is not checked; closing it without a choice leaves
                ' SelectedContact as Nothing, which skips everything below.
                cd.ShowDialog()
                Dim c As Contact = cd.SelectedContact
                If Not c Is Nothing Then
                    If Not c.Picture Is Nothing Then
                        If IO.Directory.Exists(DirProgram & "\contacts") = False Then IO.Directory.CreateDirectory(DirProgram & "\contacts")
                        ' The contact's picture is saved as <ItemId>.png under the contacts
                        ' folder, so choosing the same contact again overwrites the same file; the
                        ' pushed image is cleared to match.
                        c.Picture.Save(DirProgram & "\contacts\" & c.ItemId.ToString & ".png", System.Drawing.Imaging.ImageFormat.Png)
                        txtIcon.Text = DirProgram & "\contacts\" & c.ItemId.ToString & ".png"
                        txtIconPush.Text = String.Empty
                    Else
                        txtIcon.Text = String.Empty
                        txtIconPush.Text = String.Empty
                    End If
                    ' The name is cut to the text box's MaxLength so the FileAs value always fits.
                    If MessageBox.Show(Message_ChangeIconName, Message_RequestConfirm, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then txtName.Text = Strings.Left(c.FileAs, txtName.MaxLength)

                    ' Numbers are offered in a fixed order: mobile, home, second home, business,
                    ' second business, company, car, radio. Empty ones are skipped by AndAlso
                    ' before any prompt; the first Yes fills txtCom and stops, and if all are
                    ' declined txtCom keeps its old value.
                    If c.MobileTelephoneNumber <> String.Empty AndAlso MessageBox.Show(Message_UseMobileN & ": " & c.MobileTelephoneNumber & "?", Message_RequestConfirm, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                        txtCom.Text = c.MobileTelephoneNumber
                        Exit Sub
                    End If

                    If c.HomeTelephoneNumber <> String.Empty AndAlso MessageBox.Show(Message_UseHomeN & ": " & c.HomeTelephoneNumber & "?", Message_RequestConfirm, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                        txtCom.Text = c.HomeTelephoneNumber
                        Exit Sub
                    End If

                    If c.Home2TelephoneNumber <> String.Empty AndAlso MessageBox.Show(Message_UseSecondN & ": " & c.Home2TelephoneNumber & "?", Message_RequestConfirm, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                        txtCom.Text = c.Home2TelephoneNumber
                        Exit Sub
                    End If

                    If c.BusinessTelephoneNumber <> String.Empty AndAlso MessageBox.Show(Message_UseBusinessN & ": " & c.BusinessTelephoneNumber & "?", Message_RequestConfirm, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                        txtCom.Text = c.BusinessTelephoneNumber
                        Exit Sub
                    End If

                    If c.Business2TelephoneNumber <> String.Empty AndAlso MessageBox.Show(Message_UseSecondBusinessN & ": " & c.Business2TelephoneNumber & "?", Message_RequestConfirm, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                        txtCom.Text = c.Business2TelephoneNumber
                        Exit Sub
                    End If

                    If c.CompanyTelephoneNumber <> String.Empty AndAlso MessageBox.Show(Message_UseCompanyN & ": " & c.CompanyTelephoneNumber & "?", Message_RequestConfirm, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                        txtCom.Text = c.CompanyTelephoneNumber
                        Exit Sub
                    End If

                    If c.CarTelephoneNumber <> String.Empty AndAlso MessageBox.Show(Message_UseCarN & ": " & c.CarTelephoneNumber & "?", Message_RequestConfirm, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                        txtCom.Text = c.CarTelephoneNumber
                        Exit Sub
                    End If

                    If c.RadioTelephoneNumber <> String.Empty AndAlso MessageBox.Show(Message_UseRadioN & ": " & c.RadioTelephoneNumber & "?", Message_RequestConfirm, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                        txtCom.Text = c.RadioTelephoneNumber
                        Exit Sub
                    End If
                    Exit Sub
                End If
            Else
                ' Kept so the code can tell afterwards whether OpenFile changed txtCom.Text; the
                ' follow-up questions appear only on a new choice.
                Dim cmd As String = txtCom.Text

                OpenFile(Me, "*.*", Title_SearchFile, Title_For & " " & txtName.Text, txtCom.Text, PathOutExe)
                If txtCom.Text <> cmd Then
                    If MessageBox.Show(Message_ChangeIconFileName, Message_RequestConfirm, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                        txtName.Text = System.IO.Path.GetFileNameWithoutExtension(txtCom.Text)
                    End If
                    If MessageBox.Show(Message_ChangeIconImage, Message_RequestConfirm, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Yes Then
                        If IO.Directory.Exists(DirProgram & "\iconsexe") = False Then IO.Directory.CreateDirectory(DirProgram & "\iconsexe")
                        ' File name plus the full path length: "\Windows\calc.exe" (17 characters)
                        ' gives "calc17.png", so programs with the same name but paths of
                        ' different lengths get separate icon files.
                        Dim nomef As String = System.IO.Path.GetFileNameWithoutExtension(txtCom.Text) & txtCom.Text.Length
                        Dim ico As Bitmap = IconToBMP(txtCom.Text, True, True, DimLargIco, DimAltIco, IcoAdd, True)
                        txtIcon.Text = IO.Path.Combine(DirProgram, "iconsexe", nomef & ".png")
                        ico.Save(txtIcon.Text, System.Drawing.Imaging.ImageFormat.Png)
                        ' The pushed image is cleared because it belonged to the earlier icon.
                        txtIconPush.Text = String.Empty
                    End If
                End If
            End If
        Catch ex As Exception
            If Debug = True Then WriteLog("Ico Setting btnBrowseCom_Click Error: " & ex.Message)
        End Try
    End Sub

    Private Sub btnDelIconPush_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDelIconPush.Click
        Try
            txtIconPush.Text = String.Empty
        Catch ex As Exception
            If Debug = True Then WriteLog("Ico Setting btnDelIconPush_Click Error: " & ex.Message)
        End Try
    End Sub

    Private Sub btnBrowseIconPush_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBrowseIconPush.Click
        Try
            OpenFile(Me, "*.jpg|*.gif|*.png|*.jpeg|*.bmp", Title_SearchIcon, Title_For & " " & txtName.Text, txtIconPush.Text, PathOutImm)
        Catch ex As Exception
            If Debug = True Then WriteLog("Ico Setting btnBrowseIconPush_Click Error: " & ex.Message)
        End Try
    End Sub

    Private Sub btnDelArgs_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDelArgs.Click
        Try
            txtArg.Text = String.Empty
        Catch ex As Exception
            If Debug = True Then WriteLog("Ico Setting btnDelArgs_Click Error: " & ex.Message)
        End Try
    End Sub

#End Region

    Private Sub cmbIcoType_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles cmbIcoType.GotFocus
        Try
            ' A combo box selection needs no keyboard, so the input panel is turned off here as
            ' well.
            ipTxt.Enabled = False
        Catch ex As Exception
            If Debug = True Then WriteLog("Ico Setting cmbIcoType_GotFocus Error: " & ex.Message)
        End Try
    End Sub

    Private Sub cmbIcoType_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbIcoType.SelectedIndexChanged
        Try
            Select Case cmbIcoType.SelectedItem.ToString
                Case "Contact"
                    ' For Contact the command field is relabelled for a phone number and the
                    ' argument is cleared and locked, since a number takes no parameters.
                    lblFile.Text = Label_TelN
                    lblFile.Enabled = True
                    txtCom.Enabled = True
                    btnBrowseCom.Enabled = True
                    btnDelCom.Enabled = True
                    lblParam.Enabled = False
                    txtArg.Text = String.Empty
                    txtArg.Enabled = False
                    btnDelArgs.Enabled = False

                ' Page navigation types use neither command nor argument, so both are cleared and
                ' locked; Save then skips the command check because txtCom is empty.
                Case "Home Page", "Prev Page", "Next Page"
                    lblFile.Text = Label_File
                    lblFile.Enabled = False
                    txtCom.Text = String.Empty
                    txtCom.Enabled = False
                    btnBrowseCom.Enabled = False
                    btnDelCom.Enabled = False
                    lblParam.Enabled = False
                    txtArg.Text = String.Empty
                    txtArg.Enabled = False
                    btnDelArgs.Enabled = False

                ' Every other type unlocks the command and argument fields but does not bring back
                ' text that an earlier Contact or page choice cleared.
                Case Else
                    lblFile.Text = Label_File
                    lblFile.Enabled = True
                    txtCom.Enabled = True
                    btnBrowseCom.Enabled = True
                    btnDelCom.Enabled = True
                    lblParam.Enabled = True
                    txtArg.Enabled = True
                    btnDelArgs.Enabled = True

            End Select

        Catch ex As Exception
            If Debug = True Then WriteLog("Ico Setting cmbIcoType_SelectedIndexChanged Error: " & ex.Message)
        End Try

    End Sub

    Private Sub tmrStat_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrStat.Tick
        ' Runs on each tick, every 500 ms, and also once from Load.
        SetAndDrawTopIcons(Me)
        ' The start value of -1 makes the first tick place Cancel.
        If PrevRotation <> SystemState.DisplayRotation Then
            ' Same position as in the constructor, recalculated only when the rotation changes,
            ' because the screen width used for right alignment changes with it.
            btnCancel.SetPos(New Point(Screen.PrimaryScreen.Bounds.Width - Cancel.Width - (5 * Scala), 27 * Scala))

            PrevRotation = SystemState.DisplayRotation
        End If
        ' Queues a full repaint each tick, which rebuilds BmpSettings through the normal OnPaint
        ' path unless a slide flag is set.
        Me.Invalidate()
    End Sub
End Class
