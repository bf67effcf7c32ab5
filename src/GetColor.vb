' A Windows Mobile form lets the user pick a color with three track bars, one each for red, green
' and blue, and previews the result in a picture box. Col is read when the form loads and holds
' the result after it closes: the picked color on Ok, or the loaded color on Cancel. Each paint
' rebuilds the shared Config.BmpSettings2 bitmap at the current screen size and then copies it to
' the screen. Registry and system-state watchers repaint the form when phone status changes.
' Before closing, the form stores a screenshot in BmpSettings2 and disposes every watcher.
Imports Microsoft.WindowsMobile.Status

Public Class GetColor

    ''' <summary>
    ''' Col is both input and output: Load saves it in OldCol for Cancel, and every track bar change
    ''' replaces it.
    ''' </summary>
    Public Col As Color
    Private OldCol As Color
    Private btnOk As New drateTixButton("Ok", Me, New Point(5, 27), Config.Ok)
    ''' <summary>
    ''' The Cancel button is right-aligned with a 5-pixel margin. With a 240-wide screen and a
    ''' 60-wide image, x = 240 - 60 - 5 = 175. StatRot_Changed recomputes this after rotation.
    ''' </summary>
    Private btnCancel As _
        New drateTixButton("Cancel", Me, New Point(Screen.PrimaryScreen.Bounds.Width - Config.Cancel.Width - 5, 27), Config.Cancel)

#Region "Status"
    Private WithEvents StatWF As New RegistryState("HKEY_LOCAL_MACHINE\System\State\Hardware", "WiFi")
    Private WithEvents StatBT As New RegistryState("HKEY_LOCAL_MACHINE\System\State\Hardware", "Bluetooth")
    Private WithEvents StatRing As New RegistryState("HKEY_CURRENT_USER\ControlPanel\Notifications\ShellOverrides", "Mode")
    Private WithEvents StatAlarm As New RegistryState("HKEY_CURRENT_USER\System\State\Shell\Alarms", "Next")

    Private WithEvents StatConn As New SystemState(SystemProperty.ConnectionsCount)
    Private WithEvents StatTime As New SystemState(SystemProperty.DevicePaused)
    Private WithEvents StatRot As New SystemState(SystemProperty.DisplayRotation)
    Private WithEvents StatLine As New SystemState(SystemProperty.PhoneIncomingCallerNumber)
    Private WithEvents StatOper As New SystemState(SystemProperty.PhoneOperator)
    Private WithEvents StatStrBat As New SystemState(SystemProperty.PowerBatteryStrength)
    Private WithEvents StatBatStat As New SystemState(SystemProperty.PowerBatteryState)

    ''' <summary>
    ''' StatRot is absent from this list because its own handler also has to move Cancel.
    ''' </summary>
    Private Sub Status_Changed(ByVal sender As Object, ByVal args As Microsoft.WindowsMobile.Status.ChangeEventArgs) _
        Handles StatWF.Changed, StatBT.Changed, StatRing.Changed, StatAlarm.Changed, _
                StatConn.Changed, StatTime.Changed, StatLine.Changed, StatOper.Changed, _
                StatStrBat.Changed, StatBatStat.Changed

        Try
            Phone.SetAndDrawTopIcons(Me)
            Me.Invalidate()

        Catch ex As Exception
            If Config.Debug Then Utils.WriteLog("Get Color Status_Changed Error: " & ex.Message)
        End Try
    End Sub

    Private Sub StatRot_Changed(ByVal sender As Object, ByVal args As Microsoft.WindowsMobile.Status.ChangeEventArgs) Handles StatRot.Changed
        Try
            Phone.SetAndDrawTopIcons(Me)

            ' The inner Try lets Invalidate still run if repositioning Cancel fails.
            Try
                btnCancel.SetPos(New Point(Screen.PrimaryScreen.Bounds.Width - Config.Cancel.Width - 5, 27))
            Catch ex As Exception
                If Config.Debug Then Utils.WriteLog("Get Color StatRot_Changed btnCancel.SetPos Error: " & ex.Message)
            End Try

            Me.Invalidate()

        Catch ex As Exception
            If Config.Debug Then Utils.WriteLog("Get Color StatRot_Changed Error: " & ex.Message)
        End Try
    End Sub

    Private Sub DisposeStatus()
        ' The watchers are disposed in one Try, so an exception skips the ones after it.
        Try
            StatWF.Dispose()
            StatBT.Dispose()
            StatRing.Dispose()
            StatAlarm.Dispose()

            StatConn.Dispose()
            StatTime.Dispose()
            StatRot.Dispose()

            StatLine.Dispose()
            StatOper.Dispose()
            StatStrBat.Dispose()
            StatBatStat.Dispose()

        Catch ex As Exception
            If Config.Debug Then Utils.WriteLog("Get Color DisposeStatus Error: " & ex.Message)
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Left empty so the background is never erased. OnPaint covers the whole client area with the
    ''' bitmap, which avoids flicker.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)

        Try

            Dim PrimaryNewWidth As Integer = Screen.PrimaryScreen.Bounds.Width
            Dim PrimaryNewHeight As Integer = Screen.PrimaryScreen.Bounds.Height

            ' The bitmap is rebuilt at the current screen size on every paint, so rotation is
            ' picked up. The old one is disposed first.
            If Config.BmpSettings2 IsNot Nothing Then Config.BmpSettings2.Dispose()
            Config.BmpSettings2 = New Bitmap(PrimaryNewWidth, PrimaryNewHeight)
            Using g As Graphics = Graphics.FromImage(Config.BmpSettings2)

                g.Clear(Color.FromArgb(197, 204, 212))
                g.FillRectangle(Config.BackSet, 0, 0, PrimaryNewWidth, Config.BackSet.Image.Height)

                ' The font size is divided by Config.Scala so the title keeps a consistent look
                ' across screen scales.
                Dim DrawingFont As Font = New Font("Arial", CSng(12 / Config.Scala), FontStyle.Bold)
                Dim SizeFont As SizeF = g.MeasureString("Pick a color", DrawingFont)
                ' Centers the title in the gap between Ok's right edge and Cancel's left edge.
                ' With Ok at 5 and 60 wide, the edge is 65. With Cancel at 175, the gap is 110,
                ' half of it is 55, and a 40-wide text gives 55 - 20 + 65 = 100.
                Dim PosX As Integer = ((btnCancel.X - (btnOk.X + btnOk.Width)) / 2) - (SizeFont.Width / 2) + (btnOk.X + btnOk.Width)
                Dim BlackBrush As New SolidBrush(Color.Black), WhiteBrush As New SolidBrush(Color.White)
                g.DrawString("Pick a color", DrawingFont, BlackBrush, PosX, (50 - SizeFont.Height))
                ' The white copy is drawn one pixel below the black one, leaving a dark edge above
                ' the text.
                g.DrawString("Pick a color", DrawingFont, WhiteBrush, PosX, (51 - SizeFont.Height))
                BlackBrush.Dispose() : WhiteBrush.Dispose() : DrawingFont.Dispose()

                btnOk.Paint(g)
                btnCancel.Paint(g)

                ' The top bar is drawn last so it overlays everything else.
                g.DrawImage(Phone.TopBarBMP, 0, 0)

            End Using

            e.Graphics.DrawImage(Config.BmpSettings2, 0, 0)

        Catch ex As Exception
            If Config.Debug Then Utils.WriteLog("Get Color OnPaint Error: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Even a small Area repaints through OnPaint, which rebuilds the whole bitmap. Area only
    ''' becomes the event's clip rectangle.
    ''' </summary>
    Public Overloads Sub Redraw(ByVal Area As System.Drawing.Rectangle)
        'Update part of Screen
        Try
            Using g As Graphics = Me.CreateGraphics()
                Me.OnPaint(New System.Windows.Forms.PaintEventArgs(g, Area))
            End Using
        Catch ex As Exception
            If Config.Debug Then Utils.WriteLog("Get Color Redraw Error: " & ex.Message)
        End Try
    End Sub

    Private Sub tb_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tbR.ValueChanged, tbG.ValueChanged, tbB.ValueChanged
        Try
            NewColor()
        Catch ex As Exception
            If Config.Debug Then Utils.WriteLog("Get Color tb_ValueChanged Error: " & ex.Message)
        End Try
    End Sub

    Private Sub NewColor()
        Try
            ' If FromArgb throws for a component outside 0 to 255, Col and the preview keep their
            ' previous values.
            Me.Col = Color.FromArgb(Me.tbR.Value, Me.tbG.Value, Me.tbB.Value)
            Me.pcbColor.BackColor = Me.Col
        Catch ex As Exception
            If Config.Debug Then Utils.WriteLog("Get Color NewColor Error: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Uses Control.MousePosition rather than event arguments. Ok is tested first and each branch
    ''' exits, so at most one button acts per click.
    ''' </summary>
    Private Sub GetColor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Click

        Try

            If btnOk.HitTest(Control.MousePosition.X, Control.MousePosition.Y) Then
                ' Drawing the pushed state and then the released state synchronously shows a
                ' visible press before the form closes.
                btnOk.Pushed = True
                Me.Redraw(btnOk.ClientArea)
                btnOk.Pushed = False
                Me.Redraw(btnOk.ClientArea)

                Using g As Graphics = Me.CreateGraphics()
                    ' The old bitmap is disposed before it is replaced by a screenshot of the
                    ' form's final look.
                    Config.BmpSettings2.Dispose()
                    Config.BmpSettings2 = Utils.GetScreenshot(g, Me.ClientRectangle)
                End Using
                ' The watchers are released before Close so no status event repaints a closing
                ' form.
                DisposeStatus()
                Me.Close()
                Exit Sub
            End If

            If btnCancel.HitTest(Control.MousePosition.X, Control.MousePosition.Y) Then
                btnCancel.Pushed = True
                Me.Redraw(btnCancel.ClientArea)
                btnCancel.Pushed = False
                Me.Redraw(btnCancel.ClientArea)

                ' Cancel restores the color saved at load, undoing any track bar changes.
                Col = OldCol
                Using g As Graphics = Me.CreateGraphics()
                    Config.BmpSettings2.Dispose()
                    Config.BmpSettings2 = Utils.GetScreenshot(g, Me.ClientRectangle)
                End Using
                DisposeStatus()
                Me.Close()
                Exit Sub
            End If

        Catch ex As Exception
            If Config.Debug Then Utils.WriteLog("Get Color GetColor_Click Error: " & ex.Message)
        End Try


    End Sub

    Private Sub GetColor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            ' Places the color panel just below the header image drawn by OnPaint.
            Me.pnlColor.Top = Config.BackSet.Image.Height + 3
            OldCol = Me.Col
            Me.pcbColor.BackColor = Me.Col
            btnOk.ImageDown = Config.Ok_Push
            btnCancel.ImageDown = Config.Cancel_Push
            Me.pnlColor.Focus()

        Catch ex As Exception
            If Config.Debug Then Utils.WriteLog("Get Color GetColor_Load Error: " & ex.Message)
        End Try


    End Sub

End Class
