' Plays a full-screen intro animation and then closes the form. On load it creates fifteen image
' buttons off the screen corners, each with a grid target, and starts a 50 ms timer whose ticks
' trigger repaints. Each paint builds a screen-sized frame on black. While buttons are moving it
' steps them toward their targets. Once all arrive it fades in two bitmaps, pauses, then fades out
' a snapshot of the last frame until the timer closes the form.
Partial Public Class Welcome
    Private arIco(14) As drateTixButton
    ''' <summary>
    ''' Grid target for the button at the same index in arIco, filled in Welcome_Load.
    ''' </summary>
    Private arPosIco(14) As Point
    Private WImm() As Bitmap = New Bitmap() {My.Resources.W01, My.Resources.W02, My.Resources.W03, My.Resources.W04, My.Resources.W05, My.Resources.W06, My.Resources.W07, My.Resources.W08, My.Resources.W09, My.Resources.W10, My.Resources.W11, My.Resources.W12, My.Resources.W13, My.Resources.W14, My.Resources.W15}
    Private By As Bitmap
    Private WiFonz As Bitmap
    ''' <summary>
    ''' inTit marks the fade-in phase and outTit the fade-out phase. Both false means the buttons
    ''' are still moving.
    ''' </summary>
    Private inTit As Boolean = False
    Private outTit As Boolean = False
    ''' <summary>
    ''' Alpha levels from 0 to 255. The first two rise from zero, while TranspOut falls from full.
    ''' </summary>
    Private TranspTit As Integer = 0
    Private TranspBy As Integer = 0
    Private TranspOut As Integer = 255
    Private bmpOut As Bitmap

    Public Sub New()
        InitializeComponent()
        ' Welcome_Load has no Handles clause, so it runs only through this handler.
        AddHandler Me.Load, AddressOf Welcome_Load
    End Sub

#Region "Timer"
    Private WithEvents tmrPaint As Windows.Forms.Timer 'used for animations
#End Region

#Region "Form"
    ''' <summary>
    ''' In fade-out each tick lowers TranspOut by 20: from 255 it reaches 15 after twelve ticks and
    ''' -5 after thirteen, and the tick after that disposes the timer and closes the form.
    ''' </summary>
    Private Sub tmrPaint_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrPaint.Tick
        If outTit Then
            If TranspOut <= 0 Then
                tmrPaint.Enabled = False
                tmrPaint.Dispose()
                Close()
                Exit Sub
            Else
                TranspOut -= 20
            End If
        End If
        Invalidate()
    End Sub

    ''' <summary>
    ''' Left empty so the background is not erased first, because a successful OnPaint covers the
    ''' form with a full black buffer.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Try
            Dim inPlace As Boolean = False
            Dim ScreenWidth As Integer = Screen.PrimaryScreen.Bounds.Width
            Dim ScreenHeight As Integer = Screen.PrimaryScreen.Bounds.Height
            ' During fade-out only the stored snapshot is drawn, so the buttons stay frozen.
            If outTit Then
                Using bff As Bitmap = New Bitmap(ScreenWidth, ScreenHeight)
                    Using bfg As Graphics = Graphics.FromImage(bff)
                        bfg.Clear(Color.Black)
                        Utils.DrawAlpha(bfg, bmpOut, TranspOut, 0, 0)
                        e.Graphics.DrawImage(bff, 0, 0)
                    End Using
                End Using
                Exit Sub
            End If
            Using bf As Bitmap = New Bitmap(ScreenWidth, ScreenHeight)
                Using bg As Graphics = Graphics.FromImage(bf)
                    bg.Clear(Color.Black)
                    'draw button
                    For intI As Byte = 0 To arIco.Length - 1
                        ' Drawn from last index to first, so lower-index buttons end up on top
                        ' where they overlap.
                        arIco(arIco.Length - 1 - intI).Paint(bg)
                    Next

                    If inTit Then
                        ' Title alpha needs 26 frames (0 to 260) and the other needs 43 (258), so
                        ' the slower one decides when the phase ends.
                        If TranspTit < 255 Then TranspTit += 10
                        If TranspBy < 255 Then TranspBy += 6

                        If TranspTit >= 255 And TranspBy >= 255 Then
                            ' Blocks the UI thread for 1.5 seconds. This frame still draws both
                            ' bitmaps and is the one captured below.
                            System.Threading.Thread.Sleep(1500)
                            inTit = False
                            outTit = True
                        End If

                        Utils.DrawAlpha(bg, WiFonz, TranspTit, CInt(ScreenWidth / 2 - WiFonz.Width / 2), 10 * Config.Scala)
                        Utils.DrawAlpha(bg, By, TranspBy, CInt(ScreenWidth / 2 - By.Width / 2), 90 * Config.Scala)
                    Else
                        inPlace = MoveMyImages(arIco, arPosIco)
                    End If
                    e.Graphics.DrawImage(bf, 0, 0)
                    ' Snapshot that the fade-out redraws with falling alpha.
                    If outTit Then bmpOut = CType(bf.Clone, Bitmap)
                End Using
            End Using
            ' Set after the buffers are released. From the next frame the fade-in runs and
            ' MoveMyImages is no longer called.
            If inPlace Then inTit = True
        Catch ex As Exception
            If Config.Debug Then Utils.WriteLog("Welcome OnPaint Error: " + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Steps each axis independently and returns True only if every button that moved landed on its
    ''' target. Buttons already there are skipped. On an exception it ends without Return and yields
    ''' False.
    ''' </summary>
    Private Function MoveMyImages(ByVal MyImm() As drateTixButton, ByVal Pos() As Point) As Boolean
        Try
            Dim inFin As Boolean = True

            For index As Byte = 0 To MyImm.Length - 1
                Dim IX As Integer = MyImm(index).X
                Dim IY As Integer = MyImm(index).Y
                Dim segno_x As Integer
                Dim segno_y As Integer
                Dim diff_x As Integer = Math.Abs(IX - Pos(index).X)
                Dim diff_y As Integer = Math.Abs(IY - Pos(index).Y)
                If IX > Pos(index).X Then
                    segno_x = -1
                ElseIf IX < Pos(index).X Then
                    segno_x = 1
                Else
                    segno_x = 0
                End If
                If IY > Pos(index).Y Then
                    segno_y = -1
                ElseIf IY < Pos(index).Y Then
                    segno_y = 1
                Else
                    segno_y = 0
                End If
                If Not segno_x = 0 Or Not segno_y = 0 Then
                    Dim sp_x As Integer
                    ' Above 15 the step is 25, cut to 15 when 25 would reach or pass the target
                    ' (distance 100 gives 25, 20 gives 15). Distances 11–15 give 10, 6–10 give 5,
                    ' and 5 or less give 1.
                    Select Case diff_x
                        Case Is > 15
                            sp_x = 25
                            If sp_x >= diff_x Then sp_x = 15
                        Case Is > 10
                            sp_x = 10
                        Case Is > 5
                            sp_x = 5
                        Case Else
                            sp_x = 1
                    End Select
                    ' Only steps above 1 are scaled, so the final one-pixel steps stay unscaled.
                    If sp_x > 1 Then sp_x *= Config.Scala

                    Dim sp_y As Integer
                    Select Case diff_y
                        Case Is > 15
                            sp_y = 25
                            If sp_y >= diff_y Then sp_y = 15
                        Case Is > 10
                            sp_y = 10
                        Case Is > 5
                            sp_y = 5
                        Case Else
                            sp_y = 1
                    End Select
                    If sp_y > 1 Then sp_y *= Config.Scala

                    Dim NewP As Point = New Point(IX + segno_x * sp_x, IY + segno_y * sp_y)
                    MyImm(index).SetPos(NewP)

                    If Not Pos(index) = NewP Then
                        inFin = False
                    End If
                End If
            Next
            Return inFin
        Catch ex As Exception
            If Config.Debug Then Utils.WriteLog("Welcome MoveMyImages Error: " + ex.Message)
        End Try
    End Function

    ''' <summary>
    ''' The fifteen images start from the four corners and fly to a grid of five columns below the
    ''' title and the credit.
    ''' </summary>
    Private Sub Welcome_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim ScreenWidth As Integer = Screen.PrimaryScreen.Bounds.Width
        Dim ScreenHeight As Integer = Screen.PrimaryScreen.Bounds.Height
        By = My.Resources.WBy
        WiFonz = My.Resources.WiFonz
        Dim ColWidth As Integer = ScreenWidth \ 5
        For intI As Integer = 0 To arIco.Length - 1
            ' Column is intI Mod 5 and row is intI \ 5. For example, on a 1920-wide screen
            ' ColWidth is 384, so image 7 goes to x 768 plus half the spare width, and y 120·Scala
            ' plus one image height and 4·Scala.
            arPosIco(intI) = New Point((intI Mod 5) * ColWidth + (ColWidth - WImm(intI).Width) \ 2, _
                120 * Config.Scala + (intI \ 5) * (WImm(intI).Height + 4 * Config.Scala))
            ' Even indexes start left of the screen and odd ones right. (intI \ 2) Mod 2 picks top
            ' or bottom, so indexes 0–3 start top-left, top-right, bottom-left, bottom-right, and
            ' the pattern repeats.
            Dim StartPos As New Point(IIf(intI Mod 2 = 0, -WImm(intI).Width, ScreenWidth), IIf((intI \ 2) Mod 2 = 0, -WImm(intI).Height, ScreenHeight))
            arIco(intI) = New drateTixButton("W" & (intI + 1), Me, StartPos, WImm(intI))
        Next
        tmrPaint = New Windows.Forms.Timer
        tmrPaint.Interval = 50
        tmrPaint.Enabled = True
    End Sub
#End Region
End Class
