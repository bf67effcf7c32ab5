' Draws an about screen and turns taps on it into actions. The paint handler stretches AboutP or
' AboutL, chosen by display rotation, over the whole screen and centres a version line on it. The
' click handler tests the tap position against fixed rectangles scaled by Scala, then opens a
' donation page, opens a web page or closes the form. Both handlers choose the portrait or
' landscape layout the same way, so the rectangles and drawing offsets must be kept in step.
Imports Microsoft.WindowsCE.Forms

Imports Microsoft.WindowsMobile.Forms

Imports Microsoft.WindowsMobile.Status
Imports Microsoft.WindowsMobile.PocketOutlook
Imports Microsoft.WindowsMobile.PocketOutlook.MessageInterception

Imports Microsoft.WindowsMobile.Telephony

Public Class About

    Private Sub About_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Click
        Try
            ' The top-right area, 80 by 60 units times Scala, is tested first in every rotation,
            ' so it takes priority over the link areas.
            Dim r As New Rectangle(Screen.PrimaryScreen.Bounds.Width - 80 * Scala, 0, 80 * Scala, 60 * Scala)
            Dim ruser As New Rectangle(11 * Scala, 126 * Scala, 215 * Scala, 20 * Scala)
            Dim ruserL As New Rectangle(46 * Scala, 103 * Scala, 215 * Scala, 20 * Scala)

            If (r.Contains(Control.MousePosition)) Then
                System.Diagnostics.Process.Start("https://www.paypal.com/cgi-bin/webscr?cmd=_donations&business=donations%40mail%2eexample&item_name=drateTix&no_shipping=1&tax=0&currency_code=EUR&lc=IT&bn=PP%2dDonationsBF&charset=UTF%2d8", "")
            Else
                ' Any rotation value other than 0, 90, 180 or 270 matches no case and falls
                ' through to closing the form.
                Select Case (SystemState.DisplayRotation)
                    Case 0, 180
                        If (ruser.Contains(Control.MousePosition)) Then
                            System.Diagnostics.Process.Start("http://blog.example", "")
                            Exit Sub
                        End If
                    Case 90, 270
                        If (ruserL.Contains(Control.MousePosition)) Then
                            System.Diagnostics.Process.Start("http://blog.example", "")
                            Exit Sub
                        End If
                End Select

                Me.Close()
            End If
        Catch ex As Exception
            ' Errors are logged only when Config.Debug is set; otherwise they are silently
            ' ignored.
            If (Config.Debug) Then WriteLog("About_Click Error: " & ex.Message)
        End Try
    End Sub

    Private Sub About_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Try
            Dim g As Graphics = e.Graphics
            Dim max_width As Integer = Screen.PrimaryScreen.Bounds.Width
            Dim max_height As Integer = Screen.PrimaryScreen.Bounds.Height

            Dim r As New Rectangle(0, 0, max_width, max_height)
            Dim y As Integer = 0
            Select Case (SystemState.DisplayRotation)
                Case 0, 180
                    ' The source rectangle is the whole image and the target is the whole screen,
                    ' so the image is stretched to fit whatever the aspect ratio.
                    g.DrawImage(AboutP, r, New Rectangle(0, 0, AboutP.Width, AboutP.Height), GraphicsUnit.Pixel)
                    y = 65 * Scala
                Case 90, 270
                    g.DrawImage(AboutL, r, New Rectangle(0, 0, AboutL.Width, AboutL.Height), GraphicsUnit.Pixel)
                    y = 55 * Scala
            End Select

            Dim fo As New Font("Tahoma", 12, FontStyle.Bold)
            Dim sz As Drawing.SizeF = g.MeasureString("Version " & VersionProgram, fo)
            Dim GrayBrush As New SolidBrush(Color.Gray), WhiteBrush As New SolidBrush(Color.White)
            ' With a 240-pixel screen and a 100-pixel string, x is 120 - 50 = 70. The white copy
            ' is drawn one pixel lower, so a gray edge shows above it.
            g.DrawString("Version " & VersionProgram, fo, GrayBrush, max_width / 2 - sz.Width / 2, y)
            g.DrawString("Version " & VersionProgram, fo, WhiteBrush, max_width / 2 - sz.Width / 2, y + 1)
            GrayBrush.Dispose() : WhiteBrush.Dispose() : fo.Dispose()

            g.Dispose()
        Catch ex As Exception
            If (Config.Debug) Then WriteLog("About_Paint Error: " & ex.Message)
        End Try
    End Sub
End Class
