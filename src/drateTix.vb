Imports System.IO
Imports Microsoft.WindowsMobile
Imports Microsoft.WindowsMobile.Status
Imports Microsoft.WindowsMobile.PocketOutlook
Imports Microsoft.VisualBasic.ApplicationServices
Imports System.Globalization
Imports Microsoft.WindowsMobile.Telephony

Public Class drateTix

    ''' <summary>
    ''' ViewPage is 1-based, so every lookup uses ViewPage - 1 in Config.ColPages, Config.NIcosPage
    ''' and WallIcons. It differs from Config.NewPage only while a page change is pending.
    ''' drateTix_Load copies NewPage into it when the change is complete.
    ''' </summary>
    Private ViewPage As Integer 'Numero della pagina corrente
    ''' <summary>
    ''' While LoadPage is True, clicks, keys, gestures, icon editing and the per-second status
    ''' refresh are all skipped. OnPaint draws the pre-rendered page bitmaps instead of the live
    ''' buttons during that time. Every animation branch of OnPaint sets it, as do ExitIcos, the
    ''' rotation handling and drateTix_Load. Only OnPaint clears it, once WallIconsX has reached
    ''' WallIconsNextX.
    ''' </summary>
    Private LoadPage As Boolean 'Vero mentre carica i nuovi elementi
    ''' <summary>
    ''' Start makes drateTix_Load repeat its one-time steps: language, settings, pages, menu
    ''' captions and the remembered rotation. It is True after the first timer creation, a theme
    ''' load and a reset to defaults. drateTix_Load clears it at the end of those steps.
    ''' </summary>
    Private Start As Boolean 'Vero se si è appena avviati
    ''' <summary>
    ''' Welcome is consumed by the first OnPaint, which shows the welcome dialog at most once per
    ''' start before any fade-in frame is drawn.
    ''' </summary>
    Private Welcome As Boolean 'Vero se si sta guardando il Boot Image
    Private FirstBMP As Boolean 'Vero se è il primo BMP caricato

    ''' <summary>
    ''' These hold the dock spacing for both orientations. DistLargIco is the gap between dock icons
    ''' and MargLat is half that gap, used as the left margin. P uses the short screen side as width
    ''' and L uses the long side.
    ''' </summary>
    Private DistLargIcoP, DistLargIcoL, MargLatP, MargLatL As Integer
    ''' <summary>
    ''' Icon positions are kept for both orientations, so the timer can move existing buttons on
    ''' rotation without rebuilding them. Each array has NIcos + 1 entries, and index B matches
    ''' entry B of the page lists in Config.ColPages.
    ''' </summary>
    Private IcosPosP(), IcosPosL() As Point
    ''' <summary>
    ''' MyImms holds the buttons of the page on screen, in the same order as the Names, Icos,
    ''' TypeIco and Coms lists of Config.ColPages(ViewPage - 1). Handlers rely on that shared index
    ''' to find an icon's command and type.
    ''' </summary>
    Private MyImms As List(Of drateTixButton)
    Private BottomPosP(), BottomPosL() As Point
    ''' <summary>
    ''' MyBottomImms is Nothing when Config.NumIcoBottom is negative, so every user checks for
    ''' Nothing before indexing it. Its order follows the lists of Config.BottomColIcos(0).
    ''' </summary>
    Private MyBottomImms As List(Of drateTixButton)
    ''' <summary>
    ''' These are the alpha values for the fades. OpenTransp counts up from 0 and CloseTransp counts
    ''' down, both in steps of 20. OpenTransp at 255 or more means the fade-in is over. CloseTransp
    ''' below 255 means a fade-out is running; miExit_Click starts one by setting 254.
    ''' </summary>
    Private OpenTransp, CloseTransp As Integer '% di trasperanza apertura o chiusura

    ''' <summary>
    ''' SetBallons refreshes these counts on timer ticks when no animation runs. Disabled counts
    ''' stay 0 because they are reset first, and NumMess is the sum of the four message counts.
    ''' </summary>
    Private NumCalls, NumMess, NumSMS, NumMMS, NumEmail, NumVoiceMail As Integer 'Numero chiamate o messaggi o emails
    Private NumTasks, NumCalend As Integer  'Numero appuntamenti o ordini pendenti

    ''' <summary>
    ''' MouseMoveDone is reset by every MouseDown. It is set when a gesture fires or the right
    ''' button is pressed, so the Click that follows the same press is ignored and at most one
    ''' gesture acts per press.
    ''' </summary>
    Private MouseMoveDone As Boolean
    Private MouseStart As Point
    ''' <summary>
    ''' AreaMoves is the band between the top bar and the dock bar, or the screen bottom without a
    ''' dock. Only horizontal drags inside it change pages.
    ''' </summary>
    Private AreaMoves As Rectangle
    ''' <summary>
    ''' Minimize selects the slide-down branch of OnPaint, and MinY is the current downward offset
    ''' of that slide. MinY returns to 0 when the slide ends, while Minimize stays True until the
    ''' form is activated again.
    ''' </summary>
    Private Minimize As Boolean, MinY As Integer

    ''' <summary>
    ''' These flags select the slide-in and slide-out of Config.BmpSettings in OnPaint. OpenSetX
    ''' runs from the screen width down to 0, and CloseSetX runs from 0 up to the screen width. Each
    ''' flag and position is reset when its run finishes, so the next run starts from the edge
    ''' again.
    ''' </summary>
    Public OpenSettings, CloseSettings As Boolean
    Public OpenSetX, CloseSetX As Integer

    ''' <summary>
    ''' These drive the zoom animation used when a program starts. OpenComRect grows from the centre
    ''' to full screen, and CloseComRect shrinks from full screen to nothing. StartProgram hands the
    ''' same black bitmap from the open phase to the close phase.
    ''' </summary>
    Private OpenCom As Boolean, OpenComRect As Rectangle, OpenComBmp As Bitmap
    Private CloseCom As Boolean, CloseComRect As Rectangle, CloseComBmp As Bitmap

    ''' <summary>
    ''' IcoSel and BotIcoSel are the keyboard selection in the page or the dock, with -1 meaning
    ''' none; the key handling keeps at most one of them at 0 or above. IcoClick makes the Click
    ''' handler act on that selection instead of a hit test. MenuBottomIco and MenuNumIco record
    ''' which icon the context menu was opened on.
    ''' </summary>
    Private IcoSel, BotIcoSel As Integer, IcoClick, MenuBottomIco As Boolean, MenuNumIco As Integer
    ''' <summary>
    ''' This is the copy buffer: miCopy_Click fills it and miPaste_Click consumes it. A non-empty
    ''' MenuCopyNameIco is what marks a pending copy, and the bitmaps are the same objects that the
    ''' page lists hold.
    ''' </summary>
    Private MenuCopyNameIco, MenuCopyPathIco, MenuCopyPathIcoPush, MenuCopyPathComIco, MenuCopyTypeIco As String
    Private MenuCopyIco, MenuCopyIcoPush As Bitmap

    ''' <summary>
    ''' This records a pending swap as the source's name, index, dock flag and 0-based page. Copy
    ''' and swap never coexist, because each menu handler clears the other's fields.
    ''' </summary>
    Private MenuSwapNameIco As String, MenuSwapBottomIco As Boolean, MenuSwapNumIco, MenuSwapPage As Integer

    ''' <summary>
    ''' tmrStat stays Nothing until the first load, and drateTix_Load uses that to tell a first
    ''' start from a rebuild.
    ''' </summary>
    Private WithEvents tmrStat As Timer

    Private PrevRotation As Integer

    ''' <summary>
    ''' CalApp is created on the first calendar query and then reused. UpdateCalApp counts timer
    ''' ticks down from 60 between queries.
    ''' </summary>
    Private CalApp As OutlookSession
    Private UpdateCalApp As Integer

    ''' <summary>
    ''' WallIcons holds one rendered bitmap per page at index page - 1, rebuilt by DrawWallIcons.
    ''' OnPaint slides these bitmaps during page changes: WallIconsX is the current x of the shown
    ''' page, and WallIconsNextX is where that slide must end.
    ''' </summary>
    Private WallIcons As List(Of Bitmap)
    Private WallIconsX, WallIconsNextX As Integer
    ''' <summary>
    ''' WallBackImage is True only when the wallpaper file of the current orientation exists. In
    ''' that case page bitmaps are built on magenta and drawn with magenta keyed out, so the
    ''' wallpaper shows between icons.
    ''' </summary>
    Private WallBackImage As Boolean

    ''' <summary>
    ''' SettingsOpened blocks clicks, gestures and a second launch of the settings program until the
    ''' form is activated again.
    ''' </summary>
    Private SettingsOpened As Boolean

    Public Shared Sub Main()
        Application.Run(My.Forms.drateTix)
    End Sub

    ''' <summary>
    ''' Sets up the home screen: at the start (and when a caller sets Start) it loads the language,
    ''' the settings and the pages, then on every call it builds the buttons of the page to show
    ''' and of the dock.
    ''' </summary>
    Private Sub drateTix_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any failure in the rebuild is only logged in debug mode. The form then keeps whatever
        ' fields were already set before the exception.
        Try
            Dim DW As Integer = Screen.PrimaryScreen.Bounds.Width
            Dim DH As Integer = Screen.PrimaryScreen.Bounds.Height

            ' This block runs once, because tmrStat exists after it. Fade-in begins at alpha 0,
            ' and CloseTransp at 255 means no fade-out is pending.
            If tmrStat Is Nothing Then 'Appena avviato
                Start = True
                Welcome = True
                OpenTransp = 0
                CloseTransp = 255
                Using GR As Graphics = CreateGraphics()
                    ' Scala is the whole multiple of 96 DPI, never below 1: 96 DPI gives 1, 131
                    ' gives 1, and 192 gives 2. Pixel distances such as gesture zones and slide
                    ' steps are multiplied by it.
                    Config.Scala = CByte(Math.Max(1, GR.DpiX \ 96))
                End Using
                Config.TopFont = New Font("Tahoma", 8, FontStyle.Bold)
                Config.IcoFont = New Font("Tahoma", 7, FontStyle.Regular)
                Config.AlertFont = New Font("Tahoma", 7, FontStyle.Bold)
                WallIcons = New List(Of Bitmap)
                ' The first page starts one screen width to the right with target 0, so it slides
                ' in at start.
                WallIconsX = DW
                WallIconsNextX = 0
                Using GR As Graphics = CreateGraphics()
                    ' This captures what is on screen before the form draws anything. The fade-in
                    ' is blended over it, and so is the final fade-out.
                    Config.WindowsBack = GetScreenshot(GR, Screen.PrimaryScreen.Bounds)
                End Using
                tmrStat = New Timer
                tmrStat.Interval = 1000
                tmrStat.Enabled = True
            End If

            ' Besides the first start, theme loading and the default reset also set Start, so
            ' their reload runs through this block.
            If Start Then
                LoadLanguage()
                LoadSettings("")
                LoadAllPages()
                miNewIcon.Text = Config.Menu_AddNewIcon
                miOpenSettings.Text = Config.Menu_OpenSettings
                miStatus.Text = Config.Menu_PhoneStatus
                miSystemInfo.Text = Config.Menu_SystemInfo
                miThemes.Text = Config.Menu_Themes
                miThemeLoad.Text = Config.Menu_Load
                miThemeSave.Text = Config.Menu_Save
                miDefaultSettings.Text = Config.Menu_DefaultSettings
                miWelcome.Text = Config.Menu_Welcome
                miDonation.Text = Config.Menu_Donation
                miWebsite.Text = Config.Menu_Website
                miAbout.Text = Config.Menu_About
                miMinimize.Text = Config.Menu_Minimize
                miExit.Text = Config.Menu_Exit
                ' The current rotation is remembered so the next timer tick does not treat it as a
                ' rotation change and rebuild again.
                PrevRotation = SystemState.DisplayRotation
                Start = False
            End If

            Using GR As Graphics = CreateGraphics()
                ' The height of "Ag" covers both ascenders and descenders. It serves as the label
                ' line height in the row spacing here and in DrawWallIcons, so it must be measured
                ' before the positions below.
                Config.IconTextSize = GR.MeasureString("Ag", Config.IcoFont)
            End Using
            Phone.SetAndDrawTopIcons(Me)
            SetBackGround()

            ' From here on every call rebuilds the shown page: ViewPage takes the requested page,
            ' and any keyboard selection is dropped because button indexes may differ.
            ViewPage = Config.NewPage
            IcoSel = -1
            BotIcoSel = -1

            'Posizioni delle icone, in verticale e in orizzontale
            Dim PosIcoY As Integer = CInt(Phone.TopTextSize.Height + 13 * Config.Scala)
            ' Both widths are taken regardless of the current rotation, so positions for portrait
            ' and landscape are both ready for later rotation.
            Dim WidthP As Integer = Math.Min(DW, DH), WidthL As Integer = Math.Max(DW, DH)
            ' NIcos is the index of the last icon, not a count. That is why arrays are dimensioned
            ' to NIcos and loops run 0 To NIcos.
            Dim NIcos As Integer = Config.ColPages(ViewPage - 1).NIcos
            ReDim IcosPosP(NIcos), IcosPosL(NIcos)
            ' The leftover width is shared as one gap per column, with half a gap at each edge.
            ' For example, 240 pixels, 4 columns and 48-pixel icons give (240 - 192) / 4 = 12, so
            ' columns start at 6, 66, 126 and 186.
            Dim DistP As Integer = CInt((WidthP - (Config.NumIcoP * Config.DimLargIco)) / Config.NumIcoP)
            Dim DistL As Integer = CInt((WidthL - (Config.NumIcoL * Config.DimLargIco)) / Config.NumIcoL)
            Dim YP As Integer = PosIcoY, YL As Integer = PosIcoY
            For B As Integer = 0 To NIcos
                IcosPosP(B) = New Point(CInt(DistP / 2) + (B Mod Config.NumIcoP) * (Config.DimLargIco + DistP), YP)
                IcosPosL(B) = New Point(CInt(DistL / 2) + (B Mod Config.NumIcoL) * (Config.DimLargIco + DistL), YL)
                ' A new row starts after every NumIcoP or NumIcoL icons. Portrait rows are icon
                ' height plus label height plus 10; landscape rows use 6, so more rows fit on the
                ' shorter screen.
                If (B + 1) Mod Config.NumIcoP = 0 Then YP = CInt(YP + (Config.DimAltIco + Config.IconTextSize.Height + 10))
                If (B + 1) Mod Config.NumIcoL = 0 Then YL = CInt(YL + (Config.DimAltIco + Config.IconTextSize.Height + 6))
            Next

            ' Only rotations 90 and 270 count as landscape. The buttons are placed for the current
            ' orientation now, and the timer moves them when the rotation changes.
            Dim Landscape As Boolean = (SystemState.DisplayRotation = 90 Or SystemState.DisplayRotation = 270)
            MyImms = New List(Of drateTixButton)
            With Config.ColPages(ViewPage - 1)
                For B As Integer = 0 To NIcos
                    MyImms.Add(NewIcon(.Names(B), .Icos(B), .IcosPush(B), IIf(Landscape, IcosPosL(B), IcosPosP(B))))
                Next
            End With

            Dim BottomY As Integer = DH
            ' NumIcoBottom is the last dock index, so a negative value means there is no dock and
            ' the swipe area reaches the screen bottom.
            If Config.NumIcoBottom >= 0 Then
                Dim NBottom As Integer = Config.NumIcoBottom + 1
                Dim BotOffset As Integer = CInt(Config.DimAltIco + Config.IconTextSize.Height + 5 * Config.Scala)
                ' The dock divides the width the same way as the grid: 240 pixels with 4 icons of
                ' 48 give a gap of (240 - 192) \ 4 = 12 and a margin of 6. With 5 icons the gap
                ' and margin are 0.
                DistLargIcoP = (WidthP - NBottom * Config.DimLargIco) \ NBottom
                DistLargIcoL = (WidthL - NBottom * Config.DimLargIco) \ NBottom
                MargLatP = DistLargIcoP \ 2
                MargLatL = DistLargIcoL \ 2
                ReDim BottomPosP(NBottom - 1), BottomPosL(NBottom - 1)
                MyBottomImms = New List(Of drateTixButton)
                ' The dock always uses the first entry of Config.BottomColIcos, whatever page is
                ' shown.
                With Config.BottomColIcos(0)
                    For B As Integer = 0 To NBottom - 1
                        ' The dock y is the screen height in each orientation minus icon height,
                        ' label height and 5 * Scala. In portrait that height is the long side,
                        ' and in landscape the short side.
                        BottomPosP(B) = New Point(MargLatP + B * (Config.DimLargIco + DistLargIcoP), WidthL - BotOffset)
                        BottomPosL(B) = New Point(MargLatL + B * (Config.DimLargIco + DistLargIcoL), WidthP - BotOffset)
                        MyBottomImms.Add(NewIcon(.Names(B), .Icos(B), .IcosPush(B), IIf(Landscape, BottomPosL(B), BottomPosP(B))))
                    Next
                End With
                BottomY = DH - Config.BottomBar.Height
            Else
                MyBottomImms = Nothing
            End If
            ' AreaMoves runs from the icon grid top to the dock bar top, so drags over the top bar
            ' or the dock are not page swipes.
            AreaMoves = New Rectangle(0, PosIcoY, DW, BottomY - PosIcoY)

            ' Page bitmaps are rebuilt for the new content and rotation. With LoadPage set,
            ' OnPaint first finishes any slide recorded in WallIconsX and WallIconsNextX and then
            ' switches to the live buttons.
            DrawWallIcons(SystemState.DisplayRotation)
            LoadPage = True
            Invalidate()
        Catch ex As Exception
            If Config.Debug Then WriteLog("drateTix Load Error: " + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The button gets the normal and pushed images and the configured icon size, and is marked
    ''' transparent. Positions are later changed only through SetPos.
    ''' </summary>
    Private Function NewIcon(ByVal Name As String, ByVal Ico As Bitmap, ByVal IcoPush As Bitmap, ByVal Pos As Point) As drateTixButton
        NewIcon = New drateTixButton(Name, Me, Pos, Ico)
        NewIcon.ImageDown = IcoPush
        NewIcon.Width = Config.DimLargIco
        NewIcon.Height = Config.DimAltIco
        NewIcon.Transparent = True
    End Function

    ''' <summary>
    ''' Config.Back gets the wallpaper of the current rotation, or the back colour, and
    ''' Config.drateTixMain a new bitmap the size of the screen.
    ''' </summary>
    Private Sub SetBackGround()
        Try
            Dim DW As Integer = Screen.PrimaryScreen.Bounds.Width
            Dim DH As Integer = Screen.PrimaryScreen.Bounds.Height
            ' Portrait wallpaper and fit settings are the default, replaced by the landscape ones
            ' at rotation 90 or 270.
            Dim PathWall As String = Config.PathWallP, WallFit As Boolean = Config.WallFitP
            If SystemState.DisplayRotation = 90 Or SystemState.DisplayRotation = 270 Then
                PathWall = Config.PathWallL
                WallFit = Config.WallFitL
            End If

            ' The old bitmaps are disposed before being replaced, because this runs on every load
            ' and every rotation.
            If Config.Back IsNot Nothing Then Config.Back.Dispose()
            Config.Back = New Bitmap(DW, DH)
            ' An empty path or a missing file leaves the plain background colour; WallBackImage
            ' records the choice for DrawWallIcons and OnPaint.
            WallBackImage = PathWall <> String.Empty AndAlso File.Exists(PathWall)
            Using GR As Graphics = Graphics.FromImage(Config.Back)
                GR.Clear(Config.BackCol)
                If WallBackImage Then
                    Using Wall As New Bitmap(PathWall)
                        ' A fitted wallpaper is stretched to the screen. Otherwise it is drawn at
                        ' natural size from the top-left corner, cropped or with the colour around
                        ' it.
                        If WallFit Then
                            GR.DrawImage(Wall, 0, 0, DW, DH)
                        Else
                            GR.DrawImage(Wall, 0, 0, Wall.Width, Wall.Height)
                        End If
                    End Using
                End If
            End Using

            If Config.drateTixMain IsNot Nothing Then Config.drateTixMain.Dispose()
            ' drateTixMain is the off-screen frame OnPaint composes. It is recreated at the
            ' current screen size so it matches after a rotation, and the animations read it as
            ' their picture of the home screen.
            Config.drateTixMain = New Bitmap(DW, DH)
        Catch ex As Exception
            If Config.Debug Then WriteLog("drateTix SetBackGround Error: " + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Dials the number in FileName for a contact; otherwise starts a web address, a control panel
    ''' or an existing file (also under \Windows\) with its arguments, zooming it open when asked.
    ''' </summary>
    Private Sub StartProgram(ByVal FileName As String, ByVal Args As String, ByVal Animation As Boolean, ByVal Contact As Boolean)
        Try
            ' For a contact, FileName holds the number to dial. Nothing else runs, so neither path
            ' lookup nor animation applies.
            If Contact Then
                Dim Tel As New Microsoft.WindowsMobile.Telephony.Phone
                Tel.Talk(FileName)
                Exit Sub
            End If

            ' Web addresses, "ctlpnl" and existing paths are used as given; anything else is
            ' retried under \windows\. For example, "calc.exe" becomes "\windows\calc.exe" when
            ' that file exists. If neither exists, the thrown FileNotFoundException ends in the
            ' message box below.
            If Not (FileName.StartsWith("http://") Or FileName.StartsWith("https://") Or FileName.StartsWith("ctlpnl") Or File.Exists(FileName)) Then
                If Not File.Exists("\windows\" & FileName) Then Throw New FileNotFoundException(FileName)
                FileName = "\windows\" & FileName
            End If
            ' Separators are normalised only for real files, never for web addresses or "ctlpnl".
            If File.Exists(FileName) Then FileName = FileName.Replace("\"c, Path.DirectorySeparatorChar)

            ' The zoom runs only when both the caller and the configured animation ask for it.
            ' Redraw paints synchronously, so the whole open zoom finishes before the program is
            ' started.
            If Animation And Config.Animation = "Slide" Then
                Dim DW As Integer = Screen.PrimaryScreen.Bounds.Width
                Dim DH As Integer = Screen.PrimaryScreen.Bounds.Height
                OpenComBmp = New Bitmap(DW, DH)
                Using GR As Graphics = Graphics.FromImage(OpenComBmp)
                    GR.Clear(Color.Black)
                End Using
                ' The rectangle starts empty at the screen centre and grows by a seventh of the
                ' screen per frame. With 240 pixels width grows by 34: it is 238 after seven
                ' frames and 272 after eight, when the zoom stops.
                OpenComRect = New Rectangle(DW \ 2, DH \ 2, 0, 0)
                OpenCom = True
                Redraw(ClientRectangle)
                ' OpenCom must be cleared once the zoom is over, or every later paint would replay
                ' it. CloseCom is armed with the same black bitmap, so a later paint shrinks it
                ' away and reveals the home screen again.
                OpenCom = False
                CloseComBmp = OpenComBmp
                CloseComRect = New Rectangle(0, 0, DW, DH)
                CloseCom = True
            End If

            ' For "ctlpnl" the arguments name the control panel applet, for example
            ' "cplmain.cpl,16".
            Process.Start(FileName, Args)
        Catch ex As Exception
            ' Start failures are shown to the user with the name that failed, unlike most errors
            ' in this form, which are only logged.
            MessageBox.Show(FileName & " - " & Config.Message_StartProgramError, Config.Message_Error, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
            If Config.Debug Then WriteLog("drateTix StartProgram Error: " + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Back in front: the settings program or the minimized state is over.
    ''' </summary>
    Private Sub drateTix_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' Clearing these flags is what lets taps, gestures and a new settings launch work again,
        ' and it ends the minimized state tested by the timer.
        SettingsOpened = False
        Minimize = False
    End Sub

    Private Sub drateTix_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseDown
        ' The press point is the origin for all gesture distances measured in MouseMove, and for
        ' the edge zones of the settings and minimize gestures.
        MouseStart = New Point(e.X, e.Y)
        'Il tasto destro apre il menu contestuale, non e' un tocco
        MouseMoveDone = (e.Button = MouseButtons.Right)
    End Sub

    Private Sub SetBallons()
        Try
            ' All counts are zeroed first, so disabled counts stay 0 and NumMess only sums enabled
            ' ones. NumCalend is not reset here because it keeps its value between the spaced
            ' calendar queries.
            NumCalls = 0
            NumSMS = 0
            NumMMS = 0
            NumEmail = 0
            NumVoiceMail = 0
            NumMess = 0
            NumTasks = 0

            If Config.ViewNumCalls Then NumCalls = SystemState.PhoneMissedCalls 'Aggiorna le Chiamate perse
            If Config.ViewNumSMS Then NumSMS = SystemState.MessagingSmsUnread
            If Config.ViewNumMMS Then NumMMS = SystemState.MessagingMmsUnread
            If Config.ViewNumEmail Then NumEmail = SystemState.MessagingTotalEmailUnread
            If Config.ViewNumVoiceMail Then NumVoiceMail = SystemState.MessagingVoiceMailTotalUnread
            NumMess = NumSMS + NumMMS + NumEmail + NumVoiceMail

            If Config.ViewNumTasks Then NumTasks = SystemState.TasksActive
            If Config.ViewNumCalend Then
                ' The calendar is queried when the counter is 0 or below, which includes the first
                ' tick, and then skipped for the next 60 ticks. At one tick per second, that is a
                ' query about once a minute.
                If UpdateCalApp <= 0 Then
                    ' NumCalend is zeroed before the query, so a failing query leaves 0 shown. It
                    ' also leaves UpdateCalApp at 0, so the query is retried on the next tick.
                    NumCalend = 0
                    If CalApp Is Nothing Then CalApp = New OutlookSession
                    ' The filter counts appointments that start now or later and end within
                    ' CalendarDays days. For example, at 10:00 AM with 3 days, an appointment from
                    ' tomorrow 9 to 10 AM counts. Dates use the invariant US form so the filter
                    ' does not depend on the device culture.
                    NumCalend = CalApp.Appointments.Items.Restrict("[START] >= """ & Now.ToString("MM/dd/yyyy hh:mm tt", Globalization.CultureInfo.InvariantCulture) & _
                        """ AND [END] <= """ & Now.AddDays(Config.CalendarDays).ToString("MM/dd/yyyy hh:mm tt", Globalization.CultureInfo.InvariantCulture) & """").Count
                    UpdateCalApp = 60
                Else
                    UpdateCalApp -= 1
                End If
            Else
                NumCalend = 0
            End If

        Catch ex As Exception
            If Config.Debug Then WriteLog("drateTix SetBallons Error: " + ex.Message)
        End Try
    End Sub

    Private Sub tmrStat_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrStat.Tick
        Try
            ' The registry is refreshed before the "SettingsSaved" flag is read.
            RefreshRegistry()
            ' The active application string is split at the escape character, and its second field
            ' is compared in lower case. Without a second field the index throws, and the catch
            ' below only logs it.
            If SystemState.ActiveApplication.Split(Chr(27))(1).ToLower = "dratetix" Then
                ' The flag is set back to "False" before reloading, so one save triggers exactly
                ' one reload. The reload then returns to page 1, sliding in from the right.
                If GetMyReg("SettingsSaved", "") = "True" Then
                    SetMyReg("SettingsSaved", "False", "")
                    System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                    Cursor.Show()
                    Config.UpdateiFonz = True
                    LoadSettings("")
                    LoadAllPages()
                    Config.NewPage = 1
                    WallIconsX = Screen.PrimaryScreen.Bounds.Width
                    WallIconsNextX = 0
                    System.Windows.Forms.Cursor.Current = Cursors.Default
                    Cursor.Hide()
                    ' drateTix_Load is called directly to rebuild the buttons. Start is still
                    ' False, so it skips reloading language and menus; settings and pages were
                    ' reloaded just above.
                    drateTix_Load(New Object, New System.EventArgs)
                Else
                    ' The top bar and badges are refreshed only when no animation is running, so a
                    ' refresh never lands in the middle of animation frames.
                    If Not LoadPage Then
                        Phone.SetAndDrawTopIcons(Me) 'Set and draw Top bar Icons
                        SetBallons()
                    End If
                End If
            Else 'Se viene attivata un'altra applicazione si minimizza
                ' When the desktop or the start screen comes to the front, Minimize is set once
                ' and the form is shown so the slide-down can be painted. The Minimize check
                ' prevents repeating this on every tick until Activated clears it.
                If (SystemState.ActiveApplication.Split(Chr(27))(1).ToLower = "desktop" Or _
                    SystemState.ActiveApplication.Split(Chr(27))(1).ToLower = "start") And _
                    Minimize = False Then
                    Minimize = True
                    Me.Show()
                End If
            End If

            ' On a rotation change, the background and frame are rebuilt and the settings slide
            ' positions are reset to their starting edges. Existing buttons are moved to the
            ' stored positions of the new orientation, and the page bitmaps are rebuilt. During
            ' Start the page slides in again from the right; otherwise X and target are both 0, so
            ' the next paint just ends LoadPage.
            If PrevRotation <> SystemState.DisplayRotation Then
                LoadPage = True
                SetBackGround()
                OpenSetX = Screen.PrimaryScreen.Bounds.Width
                CloseSetX = 0
                If Start Then
                    WallIconsX = Screen.PrimaryScreen.Bounds.Width
                    WallIconsNextX = 0
                Else
                    WallIconsX = 0
                    WallIconsNextX = 0
                End If
                Select Case SystemState.DisplayRotation
                    Case 0, 180
                        If MyImms IsNot Nothing Then
                            ' The counter is a Byte, which is enough while there are fewer than
                            ' 256 buttons.
                            For b As Byte = 0 To MyImms.Count - 1
                                MyImms(b).SetPos(IcosPosP(b))
                            Next
                        End If
                        If MyBottomImms IsNot Nothing Then
                            For b As Byte = 0 To MyBottomImms.Count - 1
                                MyBottomImms(b).SetPos(BottomPosP(b))
                            Next
                        End If
                    Case 90, 270
                        If MyImms IsNot Nothing Then
                            For b As Byte = 0 To MyImms.Count - 1
                                MyImms(b).SetPos(IcosPosL(b))
                            Next
                        End If
                        If MyBottomImms IsNot Nothing Then
                            For b As Byte = 0 To MyBottomImms.Count - 1
                                MyBottomImms(b).SetPos(BottomPosL(b))
                            Next
                        End If
                End Select

                DrawWallIcons(SystemState.DisplayRotation)

                PrevRotation = SystemState.DisplayRotation
            End If

            ' Invalidating every second keeps the clock, status icons and badges current on
            ' screen.
            Invalidate()
        Catch ex As Exception
            If Config.Debug Then WriteLog("drateTix Timer Stat Error: " + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' OnPaint tests its modes in a fixed order: welcome, fade-in, fade-out, minimize, settings
    ''' slide in and out, zoom open and close, then the normal frame. Each animated mode draws one
    ''' frame and calls OnPaint again with the same arguments until it ends. A whole animation
    ''' therefore runs inside one paint call, and Redraw can use it synchronously.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        Dim DW As Integer = Screen.PrimaryScreen.Bounds.Width
        Dim DH As Integer = Screen.PrimaryScreen.Bounds.Height
        Try
            ' Welcome is cleared first so the dialog shows only once. The screenshot is retaken
            ' just before the dialog, and Invalidate then requests the first real frame.
            If Welcome Then
                Welcome = False
                If Config.ViewWelcome Then
                    If Config.WindowsBack IsNot Nothing Then
                        Config.WindowsBack.Dispose()
                    End If
                    Using GR As Graphics = CreateGraphics()
                        Config.WindowsBack = GetScreenshot(GR, ClientRectangle)
                    End Using
                    FirstBMP = False
                    Using W As New Welcome
                        W.ShowDialog()
                    End Using
                End If
                ' The start sound plays only when a path is configured and the file exists.
                If Config.StartSound <> String.Empty And File.Exists(Config.StartSound) Then SoundPlay(Config.StartSound)

                Invalidate()
                Return
            End If

            ' Fade-in blends the home background over black when the welcome dialog was shown, or
            ' over the startup screenshot otherwise. Alpha runs 0, 20 … 240 and then reaches 260,
            ' which ends the fade after 13 frames. Without FadeInOut it jumps straight to 255.
            If OpenTransp >= 0 And OpenTransp < 255 Then
                LoadPage = True
                If Config.FadeInOut Then
                    Using BMP As New Bitmap(DW, DH)
                        Using GR As Graphics = Graphics.FromImage(BMP)
                            If Config.ViewWelcome Then
                                GR.Clear(Color.Black)
                            Else
                                GR.DrawImage(Config.WindowsBack, 0, 0)
                            End If
                            DrawAlpha(GR, Config.Back, OpenTransp, 0, 0)
                            e.Graphics.DrawImage(BMP, 0, 0)
                        End Using
                    End Using
                    OpenTransp += 20
                Else
                    OpenTransp = 255
                End If

                ' The recursive call sees the new alpha; once it reaches 255 the call falls
                ' through to the later modes and draws the home screen.
                OnPaint(e)
                Return
            ElseIf CloseTransp < 255 Then
                LoadPage = True
                If Config.FadeInOut Then
                    Using BMP As New Bitmap(DW, DH)
                        Using GR As Graphics = Graphics.FromImage(BMP)
                            GR.DrawImage(Config.WindowsBack, 0, 0)
                            DrawAlpha(GR, Config.drateTixMain, CloseTransp, 0, 0)
                            e.Graphics.DrawImage(BMP, 0, 0)
                        End Using
                    End Using
                Else
                    Close()
                    Return
                End If

                If CloseTransp > 0 Then
                    CloseTransp -= 20
                Else
                    Close()
                    Return
                End If

                OnPaint(e)
                Return
            ElseIf Minimize Then
                LoadPage = True

                ' Each frame the home frame moves 15 * Scala lower over the screenshot, fading
                ' with the distance. With a height of 320 and MinY at 160, alpha is (100 - 50) *
                ' 255 \ 100 = 127. The frame copy is cut to the rows still on screen.
                MinY += 15 * Config.Scala
                Using BMP1 As New Bitmap(DW, DH)
                    Using GR1 As Graphics = Graphics.FromImage(BMP1)
                        GR1.DrawImage(Config.WindowsBack, 0, 0)
                        If MinY < DH Then
                            If Config.FadeSlides Then
                                Using BMP As New Bitmap(DW, DH - MinY)
                                    Using GR As Graphics = Graphics.FromImage(BMP)
                                        GR.DrawImage(Config.drateTixMain, 0, 0)
                                    End Using
                                    DrawAlpha(GR1, BMP, CInt((100 - (MinY * 100 / DH)) * 255 \ 100), 0, MinY)
                                End Using
                            Else
                                GR1.DrawImage(Config.drateTixMain, 0, MinY)
                            End If
                        End If
                        e.Graphics.DrawImage(BMP1, 0, 0)
                    End Using
                End Using

                ' Recursion continues until the frame has left the screen. MinY is then reset for
                ' the next minimize, while Minimize itself stays set until Activated.
                If MinY < DH Then
                    OnPaint(e)
                Else
                    MinY = 0
                End If

                Return
            ElseIf OpenSettings Then
                LoadPage = True

                ' The settings picture slides in from the right by 15 * Scala per frame, clamped
                ' at 0, growing more opaque as it nears the left edge. At a width of 240 and x of
                ' 120, alpha is (100 - 50) * 255 \ 100 = 127.
                OpenSetX -= 15 * Config.Scala
                If OpenSetX < 0 Then OpenSetX = 0

                Using BMP As New Bitmap(DW, DH)
                    Using GR As Graphics = Graphics.FromImage(BMP)
                        GR.DrawImage(Config.drateTixMain, 0, 0)
                        If Config.FadeSlides Then
                            DrawAlpha(GR, Config.BmpSettings, CInt((100 - (OpenSetX * 100 / DW)) * 255 \ 100), OpenSetX, 0)
                        Else
                            GR.DrawImage(Config.BmpSettings, OpenSetX, 0)
                        End If
                        e.Graphics.DrawImage(BMP, 0, 0)
                    End Using
                End Using

                If OpenSetX > 0 Then
                    OnPaint(e)
                Else
                    OpenSettings = False
                    ' The start position is restored so the next slide-in begins at the right edge
                    ' again.
                    OpenSetX = Screen.PrimaryScreen.Bounds.Width
                End If

                Return
            ElseIf CloseSettings Then
                LoadPage = True

                ' The slide-out mirrors the slide-in. The x position grows to the screen width and
                ' alpha falls to 0 there; the position then returns to 0 for the next run.
                CloseSetX += 15 * Config.Scala
                If CloseSetX > DW Then CloseSetX = DW

                Using BMP As New Bitmap(DW, DH)
                    Using GR As Graphics = Graphics.FromImage(BMP)
                        GR.DrawImage(Config.drateTixMain, 0, 0)
                        If Config.FadeSlides Then
                            DrawAlpha(GR, Config.BmpSettings, CInt((100 - (CloseSetX * 100 / DW)) * 255 \ 100), CloseSetX, 0)
                        Else
                            GR.DrawImage(Config.BmpSettings, CloseSetX, 0)
                        End If
                        e.Graphics.DrawImage(BMP, 0, 0)
                    End Using
                End Using

                If CloseSetX < DW Then
                    OnPaint(e)
                Else
                    CloseSettings = False
                    CloseSetX = 0
                End If

                Return
            ElseIf OpenCom Then
                LoadPage = True

                ' The zoom rectangle grows by a seventh of each screen dimension per frame and is
                ' kept centred. With FadeSlides the bitmap is first scaled into a bitmap of that
                ' size and blended with alpha proportional to the covered width: half the width
                ' gives 127.
                OpenComRect.Width += DW \ 7
                OpenComRect.Height += DH \ 7
                OpenComRect.X = (DW - OpenComRect.Width) \ 2
                OpenComRect.Y = (DH - OpenComRect.Height) \ 2

                Using BMP As New Bitmap(DW, DH)
                    Using GR As Graphics = Graphics.FromImage(BMP)
                        GR.DrawImage(Config.drateTixMain, 0, 0)
                        If Config.FadeSlides Then
                            Using BMP1 As New Bitmap(OpenComRect.Width, OpenComRect.Height)
                                Using GR1 As Graphics = Graphics.FromImage(BMP1)
                                    GR1.DrawImage(OpenComBmp, New Rectangle(0, 0, OpenComRect.Width, OpenComRect.Height), _
                                        New Rectangle(0, 0, OpenComBmp.Width, OpenComBmp.Height), GraphicsUnit.Pixel)
                                End Using
                                DrawAlpha(GR, BMP1, CInt((OpenComRect.Width * 100 / DW) * 255 \ 100), OpenComRect.X, OpenComRect.Y)
                            End Using
                        Else
                            GR.DrawImage(OpenComBmp, OpenComRect, New Rectangle(0, 0, OpenComBmp.Width, OpenComBmp.Height), GraphicsUnit.Pixel)
                        End If
                        e.Graphics.DrawImage(BMP, 0, 0)
                    End Using
                End Using

                ' Recursion stops once both dimensions cover the screen. OpenCom itself is cleared
                ' by StartProgram after Redraw returns.
                If OpenComRect.Width < DW Or OpenComRect.Height < DH Then
                    OnPaint(e)
                    Return
                Else
                    Return
                End If
            ElseIf CloseCom Then
                LoadPage = True

                ' The close zoom shrinks by the same steps. When a dimension reaches 0 or below,
                ' the flag is cleared and nothing more is drawn for this mode.
                CloseComRect.Width -= DW \ 7
                CloseComRect.Height -= DH \ 7
                CloseComRect.X = (DW - CloseComRect.Width) \ 2
                CloseComRect.Y = (DH - CloseComRect.Height) \ 2

                If CloseComRect.Width > 0 And CloseComRect.Height > 0 Then
                    Using BMP As New Bitmap(DW, DH)
                        Using GR As Graphics = Graphics.FromImage(BMP)
                            GR.DrawImage(Config.drateTixMain, 0, 0)
                            If Config.FadeSlides Then
                                Using BMP1 As New Bitmap(CloseComRect.Width, CloseComRect.Height)
                                    Using GR1 As Graphics = Graphics.FromImage(BMP1)
                                        GR1.DrawImage(CloseComBmp, New Rectangle(0, 0, CloseComRect.Width, CloseComRect.Height), _
                                            New Rectangle(0, 0, CloseComBmp.Width, CloseComBmp.Height), GraphicsUnit.Pixel)
                                    End Using
                                    DrawAlpha(GR, BMP1, CInt((CloseComRect.Width * 100 / DW) * 255 \ 100), CloseComRect.X, CloseComRect.Y)
                                End Using
                            Else
                                GR.DrawImage(CloseComBmp, CloseComRect, New Rectangle(0, 0, CloseComBmp.Width, CloseComBmp.Height), GraphicsUnit.Pixel)
                            End If
                            e.Graphics.DrawImage(BMP, 0, 0)
                        End Using
                    End Using
                Else
                    CloseCom = False
                End If

                ' The recursion after clearing CloseCom falls through to the normal drawing, so
                ' the last frame of the zoom is the home screen itself.
                OnPaint(e)
                Return
            End If

            ' During a page change, each paint moves the page bitmaps one step. When they have
            ' arrived, LoadPage is cleared and both positions are reset, so this same paint
            ' already draws the live buttons.
            If LoadPage Then
                If WallIconsX <> WallIconsNextX Then
                    MoveWallIcons(WallIconsNextX)
                Else
                    LoadPage = False
                    WallIconsX = 0
                    WallIconsNextX = 0
                End If
            End If

            ' The normal frame is composed off-screen and copied once to the screen, which avoids
            ' flicker. The minimize, settings and zoom modes reuse this bitmap as their picture of
            ' the home screen.
            Using GR As Graphics = Graphics.FromImage(Config.drateTixMain)
                With GR
                    Dim NameBrush As New SolidBrush(Config.ColorNameIcos)
                    Dim ShadowNameBrush As New SolidBrush(Config.ShadowNameIcos)

                    Dim PosPush As New Rectangle

                    .Clear(Config.BackCol)
                    .DrawImage(Config.Back, 0, 0)

                    If Config.TopBarSettings Then
                        .DrawImage(Phone.TopBarBMPSet, 0, 0)
                    Else
                        .DrawImage(Phone.TopBarBMP, 0, 0)
                    End If

                    'Draw the Wall Icons
                    Dim B As Byte = 0
                    ' While loading, the current page bitmap is drawn at WallIconsX and the
                    ' incoming one a screen width beside it. Going from page 2 to 3 of 3 on a
                    ' 240-pixel screen, the target is -240 and the incoming page is drawn at
                    ' WallIconsX + 240, reaching 0 when the slide ends. The wrap cases follow the
                    ' same rule as ExitIcos, so the incoming page always appears on the opposite
                    ' side of the motion.
                    If LoadPage Then
                        Dim PosIcoY As Integer = CInt(Phone.TopTextSize.Height + 13 * Config.Scala)
                        Dim PosIcoNextX As Integer = 0

                        If ViewPage < Config.NewPage Then
                            If ViewPage = 1 And Config.NewPage = Config.NPages Then
                                PosIcoNextX = WallIconsX - DW
                            Else
                                PosIcoNextX = WallIconsX + DW
                            End If
                        ElseIf ViewPage > Config.NewPage Then
                            If ViewPage = Config.NPages And Config.NewPage = 1 Then
                                PosIcoNextX = WallIconsX + DW
                            Else
                                PosIcoNextX = WallIconsX - DW
                            End If
                        End If

                        ' With a wallpaper, the page bitmaps were built on magenta, and the colour
                        ' key removes it so the wallpaper shows between icons. Without one, they
                        ' are drawn opaque on the background colour they were built with.
                        If WallBackImage Then
                            Using MyTransparentAttributes As New Imaging.ImageAttributes
                                MyTransparentAttributes.SetColorKey(Color.Magenta, Color.Magenta)

                                .DrawImage(WallIcons(ViewPage - 1), New Rectangle(WallIconsX, PosIcoY, _
                                    WallIcons(ViewPage - 1).Width, WallIcons(ViewPage - 1).Height), _
                                    0, 0, WallIcons(ViewPage - 1).Width, WallIcons(ViewPage - 1).Height, _
                                    GraphicsUnit.Pixel, MyTransparentAttributes)

                                If ViewPage <> Config.NewPage Then
                                    .DrawImage(WallIcons(Config.NewPage - 1), New Rectangle(PosIcoNextX, PosIcoY, _
                                        WallIcons(Config.NewPage - 1).Width, WallIcons(Config.NewPage - 1).Height), _
                                        0, 0, WallIcons(Config.NewPage - 1).Width, WallIcons(Config.NewPage - 1).Height, _
                                        GraphicsUnit.Pixel, MyTransparentAttributes)
                                End If
                            End Using
                        Else
                            .DrawImage(WallIcons(ViewPage - 1), WallIconsX, PosIcoY)

                            If ViewPage <> Config.NewPage Then .DrawImage(WallIcons(Config.NewPage - 1), PosIcoNextX, PosIcoY)
                        End If
                    Else
                        ' Live drawing: the selected icon gets a white box 2 pixels larger on each
                        ' side at alpha 100, and the icon is painted over it. The label is then
                        ' drawn with a shadow one pixel to the right and below.
                        For Each MyImm In MyImms
                            If Not IcoSel < 0 AndAlso IcoSel = B Then
                                PosPush = New Rectangle(MyImm.X - 2, MyImm.Y - 2, MyImm.Width + 4, MyImm.Height + 4)
                                Using Bmp As New Bitmap(PosPush.Width, PosPush.Height)
                                    Using G As Graphics = Graphics.FromImage(Bmp)
                                        G.Clear(Color.White)
                                    End Using
                                    DrawAlpha(GR, Bmp, 100, PosPush.X, PosPush.Y)
                                End Using
                            End If

                            MyImm.Paint(GR)

                            If Config.ShowNameIcos Then
                                ' Labels are centred under the icon: x = icon x - (text width -
                                ' icon width) / 2. An icon 48 wide at x 10 with a 60-pixel label
                                ' starts the text at 4.
                                Dim NameW As SizeF = GR.MeasureString(MyImms(B).Name, Config.IcoFont)
                                GR.DrawString(MyImm.Name, Config.IcoFont, ShadowNameBrush, _
                                    MyImm.X - (NameW.Width - MyImm.Width) / 2 + 1, MyImm.Y + Config.DimAltIco + 2)
                                GR.DrawString(MyImm.Name, Config.IcoFont, NameBrush, _
                                    MyImm.X - (NameW.Width - MyImm.Width) / 2, MyImm.Y + Config.DimAltIco + 1)
                            End If
                            B += 1
                        Next

                        ' Badges are drawn in a second pass, after every icon and label, so no
                        ' neighbouring label covers a badge.
                        B = 0
                        For Each MyImm In MyImms
                            Call DrawNotifications(GR, MyImm, Config.ColPages(ViewPage - 1).TypeIco(B))
                            B += 1
                        Next
                    End If

                    'Draw the Page Icons
                    If Config.NPages > 1 Then
                        Dim PosPal As Point

                        If Config.NumIcoBottom >= 0 Then
                            If Config.BottomBarTransp = 0 Then
                                PosPal = New Point(CInt((DW - Config.NPages * (Config.PalOn.Width + 2)) / 2), _
                                MyBottomImms(0).Y - (10 * Config.Scala))
                            Else
                                PosPal = New Point(CInt((DW - Config.NPages * (Config.PalOn.Width + 2)) / 2), _
                                    IIf((MyBottomImms(0).Y > (DH - Config.BottomBar.Height)), DH - Config.BottomBar.Height, MyBottomImms(0).Y) - (10 * Config.Scala))
                            End If
                        Else
                            PosPal = New Point(CInt((DW - Config.NPages * (Config.PalOn.Width + 2)) / 2), _
                                DH - (10 * Config.Scala))
                        End If
                        Using MyTransparentAttributes As New Imaging.ImageAttributes
                            ' The top-left pixel of the active dot image is the transparent colour
                            ' for both dot images.
                            MyTransparentAttributes.SetColorKey(Config.PalOn.GetPixel(0, 0), Config.PalOn.GetPixel(0, 0))

                            For B = 1 To Config.NPages
                                If ViewPage = B Then
                                    .DrawImage(Config.PalOn, New Rectangle(PosPal.X, PosPal.Y, Config.PalOn.Width, _
                                        Config.PalOn.Height), 0, 0, Config.PalOn.Width, Config.PalOn.Height, _
                                        GraphicsUnit.Pixel, MyTransparentAttributes)
                                    PosPal.X += Config.PalOn.Width + 2
                                Else
                                    .DrawImage(Config.PalOff, New Rectangle(PosPal.X, PosPal.Y, Config.PalOff.Width, _
                                        Config.PalOff.Height), 0, 0, Config.PalOff.Width, Config.PalOff.Height, _
                                        GraphicsUnit.Pixel, MyTransparentAttributes)
                                    PosPal.X += Config.PalOff.Width + 2
                                End If
                            Next
                        End Using
                    End If

                    'DrawBottomIcons
                    Dim PosBmpBotom As Point
                    Dim BottomBarArea As Rectangle
                    B = 0
                    If Config.NumIcoBottom >= 0 Then
                        BottomBarArea = New Rectangle(0, 0, Config.BottomBar.Width, Config.BottomBar.Height)
                        PosBmpBotom = New Point(0, DH - Config.BottomBar.Height)
                        ' The dock bar is drawn with its configured transparency before the dock
                        ' icons, so the icons lie on top of it.
                        DrawBmp(GR, Config.BottomBar, Config.BottomBarTransp, BottomBarArea, PosBmpBotom)
                    End If

                    If Not MyBottomImms Is Nothing Then
                        For Each BMyImm In MyBottomImms
                            If Not BotIcoSel < 0 AndAlso BotIcoSel = B Then
                                PosPush = New Rectangle(BMyImm.X - 2, BMyImm.Y - 2, BMyImm.Width + 4, BMyImm.Height + 4)
                                Using Bmp As New Bitmap(PosPush.Width, PosPush.Height)
                                    Using G As Graphics = Graphics.FromImage(Bmp)
                                        G.Clear(Color.White)
                                    End Using
                                    DrawAlpha(GR, Bmp, 100, PosPush.X, PosPush.Y)
                                End Using
                            End If

                            BMyImm.Paint(GR)

                            If Config.ShowNameIcos Then
                                Dim NameW As SizeF = GR.MeasureString(BMyImm.Name, Config.IcoFont)
                                ' Dock labels sit below the icon, 4 and 3 pixels down for shadow
                                ' and text at Scala 1, and 2 and 1 pixels at higher scales.
                                .DrawString(BMyImm.Name, Config.IcoFont, ShadowNameBrush, _
                                    BMyImm.X - (NameW.Width - BMyImm.Width) / 2 + 1, BMyImm.Y + BMyImm.Height + IIf(Config.Scala > 1, 2, 4))
                                .DrawString(BMyImm.Name, Config.IcoFont, NameBrush, _
                                    BMyImm.X - (NameW.Width - BMyImm.Width) / 2, BMyImm.Y + BMyImm.Height + IIf(Config.Scala > 1, 1, 3))
                            End If
                            B += 1
                        Next

                        B = 0
                        For Each BMyImm In MyBottomImms
                            Call DrawNotifications(GR, BMyImm, Config.BottomColIcos(0).TypeIco(B))
                            B += 1
                        Next
                    End If

                    e.Graphics.DrawImage(Config.drateTixMain, 0, 0)
                    NameBrush.Dispose() : ShadowNameBrush.Dispose()
                End With
            End Using

        Catch ex As Exception
            ' Paint errors are shown in a message box as well as logged, unlike the other
            ' handlers, which only log.
            MessageBox.Show(ex.Message, "drateTix OnPaint Error", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            If Config.Debug Then WriteLog("drateTix OnPaint Error: " + ex.Message)
        End Try

        ' After painting a page change: with Slide, drateTix_Load builds the new page's buttons
        ' once the bitmaps reach their target; without Slide this happens immediately.
        ' drateTix_Load sets LoadPage again, and the next paint finds the positions equal and
        ' switches to live drawing.
        If LoadPage Then
            If ViewPage <> Config.NewPage Then
                If Config.Animation = "Slide" Then
                    If WallIconsX = WallIconsNextX Then
                        drateTix_Load(New Object, e)
                        Return
                    End If
                Else
                    drateTix_Load(New Object, e)
                    Return
                End If
            End If
            ' While the slide has not reached its target, painting recurses to draw the next step.
            If WallIconsX <> WallIconsNextX Then OnPaint(e)
        End If
    End Sub

    ''' <summary>
    ''' Background painting is suppressed because OnPaint covers the whole window, so erasing first
    ''' would only cause flicker.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
        'Remove Background
    End Sub

    Private Sub drateTix_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        Try
            If Config.Debug Then WriteLog("Clean Memory")
            ' A full collection with finalizers is forced after closing, releasing the many
            ' bitmaps the form created.
            GC.Collect()
            GC.WaitForPendingFinalizers()
            GC.GetTotalMemory(True)
            If Config.Debug Then WriteLog("Close drateTix")
        Catch ex As Exception
            If Config.Debug Then WriteLog("drateTix Closed Error: " + ex.Message)
        End Try
    End Sub

    Private Sub drateTix_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Click
        Try
            ' A tap is ignored after a gesture or right-button press, during any animation, and
            ' while the settings program is open.
            If MouseMoveDone Or LoadPage Or SettingsOpened Then Exit Sub

            ' Top bar hot spots are tested only for real taps, not for Enter on a selection, and
            ' the first match wins. The arguments after "cplmain.cpl" pick the control panel
            ' applet opened.
            If Not IcoClick Then
                If Phone.LineaBmp.HitTest(MousePosition.X, MousePosition.Y) Or Phone.OperatorRect.Contains(MousePosition) Then
                    StartProgram("ctlpnl", "cplmain.cpl,20,2", False, False)
                    Exit Sub
                End If
            End If

            If Not IcoClick Then
                If Phone.AlarmBmp.HitTest(MousePosition.X, MousePosition.Y) Or Phone.OraRect.Contains(MousePosition) Then
                    StartProgram("ctlpnl", "cplmain.cpl,16", False, False)
                    Exit Sub
                End If
            End If

            If Not IcoClick Then
                If Phone.BT.HitTest(MousePosition.X, MousePosition.Y) Or Phone.WF.HitTest(MousePosition.X, MousePosition.Y) Or _
                Phone.Desktop.HitTest(MousePosition.X, MousePosition.Y) Then
                    StartProgram("ctlpnl", "cplmain.cpl,26", False, False)
                    Exit Sub
                End If
            End If

            If Not IcoClick Then
                If Phone.Altoparlante.HitTest(MousePosition.X, MousePosition.Y) Then
                    ' Volume control opens only if the helper program exists; the tap is consumed
                    ' either way.
                    If File.Exists(Config.DirProgram + "\utils\volume.exe") Then
                        StartProgram(Config.DirProgram + "\utils\volume.exe", "", False, False)
                    End If
                    Exit Sub
                End If
            End If

            If Not IcoClick Then
                If Phone.Batteria.HitTest(MousePosition.X, MousePosition.Y) Then
                    ' A tap on the battery area goes through the normal exit path, including the
                    ' optional confirmation and the fade-out.
                    miExit_Click(sender, e)
                    Exit Sub
                End If
            End If

            'DrawBottomIcons
            If MyBottomImms IsNot Nothing Then
                ' The dock is checked before the page icons. For Enter only the selected index is
                ' used; for a tap, each button is hit-tested at the pointer position.
                For BMyImm As Byte = 0 To MyBottomImms.Count - 1
                    If IcoClick Then
                        If BotIcoSel <> BMyImm Then
                            Continue For
                        Else
                            ClickIcon(MyBottomImms(BMyImm), Config.BottomColIcos(0).TypeIco(BMyImm), Config.BottomColIcos(0).Coms(BMyImm))
                            ' IcoClick is cleared once the selected icon has been started, so the
                            ' next tap goes back to hit testing.
                            IcoClick = False
                            Exit Sub
                        End If
                    Else
                        If MyBottomImms(BMyImm).HitTest(MousePosition.X, MousePosition.Y) Then
                            ClickIcon(MyBottomImms(BMyImm), Config.BottomColIcos(0).TypeIco(BMyImm), Config.BottomColIcos(0).Coms(BMyImm))
                            Exit Sub
                        End If
                    End If
                Next
            End If

            For B As Byte = 0 To MyImms.Count - 1
                If IcoClick Then
                    If IcoSel <> B Then
                        Continue For
                    Else
                        ClickIcon(MyImms(B), Config.ColPages(ViewPage - 1).TypeIco(B), Config.ColPages(ViewPage - 1).Coms(B))
                        IcoClick = False
                        Exit Sub
                    End If
                Else
                    If MyImms(B).HitTest(MousePosition.X, MousePosition.Y) Then
                        ClickIcon(MyImms(B), Config.ColPages(ViewPage - 1).TypeIco(B), Config.ColPages(ViewPage - 1).Coms(B))
                        Exit Sub
                    End If
                End If
            Next
        Catch ex As Exception
            If Config.Debug Then WriteLog("drateTix Click Error: " + ex.Message)
        End Try
    End Sub

    Private Sub drateTix_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Try
            If Config.Debug Then WriteLog("drateTix_KeyDown: Key=" + e.KeyData.ToString + "(" & e.KeyValue & ")")

            ' No key acts while an animation or page change is running.
            If LoadPage Then Exit Sub

            ' F1 and Left go to the previous page, and F2 and Right to the next, both wrapping
            ' around.
            If e.KeyCode = Keys.F1 Then
                PrevPage()
                Exit Sub
            End If

            If e.KeyCode = Keys.F2 Then
                NextPage()
                Exit Sub
            End If

            If e.KeyCode = Keys.Left Then
                PrevPage()
                Exit Sub
            End If

            If e.KeyCode = Keys.Right Then
                NextPage()
                Exit Sub
            End If

            ' Down walks the page icons, then the dock, then back to the first page icon. With 3
            ' page icons and 2 dock icons the order is page 0, 1, 2, dock 0, dock 1, page 0. With
            ' no selection, Down starts at page icon 0.
            If e.KeyCode = Keys.Down Then
                If IcoSel >= 0 Then
                    If IcoSel + 1 > MyImms.Count - 1 Then
                        If MyBottomImms IsNot Nothing Then
                            BotIcoSel = 0
                            IcoSel = -1
                        Else
                            IcoSel = 0
                        End If
                    Else
                        IcoSel += 1
                    End If
                ElseIf BotIcoSel >= 0 Then
                    If BotIcoSel + 1 > MyBottomImms.Count - 1 Then
                        BotIcoSel = -1
                        IcoSel = 0
                    Else
                        BotIcoSel += 1
                    End If
                Else
                    IcoSel = 0
                End If

                Invalidate()
                Exit Sub
            End If

            ' Up walks the other way. From the first page icon it goes to the last dock icon, or
            ' to the last page icon without a dock. From the first dock icon it goes to the last
            ' page icon. With no selection, Up also starts at page icon 0.
            If e.KeyCode = Keys.Up Then
                If IcoSel >= 0 Then
                    If IcoSel - 1 < 0 Then
                        IcoSel = -1
                        If MyBottomImms IsNot Nothing Then
                            BotIcoSel = MyBottomImms.Count - 1
                            IcoSel = -1
                        Else
                            IcoSel = MyImms.Count - 1
                        End If
                    Else
                        IcoSel -= 1
                    End If
                ElseIf BotIcoSel >= 0 Then
                    If BotIcoSel - 1 < 0 Then
                        BotIcoSel = -1
                        IcoSel = MyImms.Count - 1
                    Else
                        BotIcoSel -= 1
                    End If
                Else
                    IcoSel = 0
                End If

                Invalidate()
                Exit Sub
            End If

            ' Enter with a selection sets IcoClick and calls the Click handler directly, clearing
            ' MouseMoveDone so the earlier press state cannot block it. Enter without a selection
            ' goes to the first page.
            If e.KeyCode = Keys.Enter Then
                If IcoSel > -1 Or BotIcoSel > -1 Then
                    IcoClick = True
                    MouseMoveDone = False
                    drateTix_Click(sender, e)
                Else
                    HomePage()
                End If
                Exit Sub
            End If
        Catch ex As Exception
            If Config.Debug Then WriteLog("drateTix KeyDown Error: " + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Each call moves the page bitmaps one step toward PosX, fast when far away and slow near the
    ''' end, never past the target. With VelSlide 10, a 240-pixel slide takes steps of 40, 30, 30,
    ''' 30, 30, 20, 20, 10, 10, 6, 6, 6 and a final 2.
    ''' </summary>
    Private Sub MoveWallIcons(ByVal PosX As Integer)
        Try
            If Config.Animation = "Slide" Then
                'Apertura Wall Icons
                Dim DifPosX As Integer
                Dim SensoX As Integer
                Dim NewVel As Integer

                DifPosX = Math.Abs(WallIconsX - PosX)

                If WallIconsX > PosX Then
                    SensoX = -1
                ElseIf WallIconsX < PosX Then
                    SensoX = 1
                Else
                    SensoX = 0
                End If

                If SensoX <> 0 Then
                    Select Case DifPosX
                        Case Is > 1000
                            NewVel = 8 * Config.VelSlide
                        Case Is > 800
                            NewVel = 7 * Config.VelSlide
                        Case Is > 600
                            NewVel = 6 * Config.VelSlide
                        Case Is > 400
                            NewVel = 5 * Config.VelSlide
                        Case Is > 200
                            NewVel = 4 * Config.VelSlide
                        Case Is > 100
                            NewVel = 3 * Config.VelSlide
                        Case Is > 50
                            NewVel = 2 * Config.VelSlide
                        Case Is > 25
                            NewVel = 1 * Config.VelSlide
                        Case Else
                            NewVel = Config.VelSlide \ 2 + 1
                    End Select

                    ' The step is capped at the remaining distance, so WallIconsX lands exactly on
                    ' PosX and the equality tests in OnPaint end the slide.
                    If NewVel >= DifPosX Then
                        NewVel = DifPosX
                    End If
                    WallIconsX += SensoX * NewVel
                    Exit Sub
                End If
            Else
                ' Without the Slide animation the bitmaps jump straight to the target, so OnPaint
                ' switches pages on the next paint.
                WallIconsX = PosX
            End If
        Catch ex As Exception
            If Config.Debug Then WriteLog("drateTix MoveWallIcons Error: " + ex.Message)
        End Try
    End Sub

    Private Sub miMinimize_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miMinimize.Click
        Try
            ' Minimizing needs the helper program. The slide-down is painted synchronously before
            ' the helper starts, and LoadPage blocks input meanwhile.
            If File.Exists(Config.DirProgram + "\utils\minimize.exe") Then
                LoadPage = True
                Minimize = True
                If Config.Animation = "Slide" Then Redraw(ClientRectangle)
                StartProgram(Config.DirProgram + "\utils\minimize.exe", "", False, False)
            End If
        Catch ex As Exception
            If Config.Debug Then WriteLog("drateTix miMinimize_Click Error: " + ex.Message)
        End Try
    End Sub

    Private Sub miExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miExit.Click
        Try
            If Config.RequestExit Then
                If MessageBox.Show(Config.Message_CloseiFonz, Config.Message_RequestConfirm, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.No Then Exit Sub
            End If

            ' Setting CloseTransp below 255 selects the fade-out in OnPaint, which closes the form
            ' when it ends.
            LoadPage = True
            CloseTransp = 254
            Invalidate()
        Catch ex As Exception
            If Config.Debug Then WriteLog("drateTix miExit_Click Error: " + ex.Message)
        End Try
    End Sub

    Private Sub cmMenu_Popup(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmMenu.Popup
        Try
            ' The menu is rebuilt on every popup according to what lies under the pointer: a page
            ' icon, a dock icon, the battery area, or empty space. The icon found is stored in
            ' MenuNumIco and MenuBottomIco for the item handlers.
            cmMenu.MenuItems.Clear()

            MenuBottomIco = False
            MenuNumIco = -1

            For B As Byte = 0 To MyImms.Count - 1
                If MyImms(B).HitTest(System.Windows.Forms.Control.MousePosition.X, System.Windows.Forms.Control.MousePosition.Y) Then
                    MenuNumIco = B
                    MenuBottomIco = False
                    miIconTitle.Text = MyImms(B).Name
                    miEdit.Text = Config.Menu_Edit
                    miCopy.Text = Config.Menu_Copy
                    miSwap.Text = Config.Menu_Swap
                    ' The paste item shows the pending copy's name, or otherwise the pending
                    ' swap's; it is added only when one of them is pending.
                    If MenuCopyNameIco <> String.Empty Then
                        miPaste.Text = Config.Menu_Paste + " """ + MenuCopyNameIco + """"
                    ElseIf MenuSwapNameIco <> String.Empty Then
                        miPaste.Text = Config.Menu_SwapHere + " """ + MenuSwapNameIco + """"
                    End If
                    miReset.Text = Config.Menu_Reset
                    miDelete.Text = Config.Menu_Delete
                    cmMenu.MenuItems.Add(miIconTitle)
                    cmMenu.MenuItems.Add(miSep4)
                    cmMenu.MenuItems.Add(miEdit)
                    cmMenu.MenuItems.Add(miCopy)
                    cmMenu.MenuItems.Add(miSwap)
                    If MenuCopyNameIco <> String.Empty Or MenuSwapNameIco <> String.Empty Then
                        cmMenu.MenuItems.Add(miPaste)
                    End If
                    cmMenu.MenuItems.Add(miReset)
                    ' Delete is offered only for the last icon of a page that has more than one,
                    ' so icons are removed from the end and a page never becomes empty.
                    If B = MyImms.Count - 1 And MyImms.Count - 1 > 0 Then
                        cmMenu.MenuItems.Add(miDelete)
                    End If
                    Exit Sub
                End If
            Next

            'DrawBottomIcons
            If MyBottomImms IsNot Nothing Then
                For B1 As Byte = 0 To MyBottomImms.Count - 1
                    If MyBottomImms(B1).HitTest(System.Windows.Forms.Control.MousePosition.X, System.Windows.Forms.Control.MousePosition.Y) Then
                        MenuNumIco = B1
                        MenuBottomIco = True
                        miIconTitle.Text = MyBottomImms(B1).Name
                        miEdit.Text = Config.Menu_Edit
                        miCopy.Text = Config.Menu_Copy
                        miSwap.Text = Config.Menu_Swap
                        If MenuCopyNameIco <> String.Empty Then
                            miPaste.Text = Config.Menu_Paste + " """ + MenuCopyNameIco + """"
                        ElseIf MenuSwapNameIco <> String.Empty Then
                            miPaste.Text = Config.Menu_SwapHere + " """ + MenuSwapNameIco + """"
                        End If
                        miReset.Text = Config.Menu_Reset
                        cmMenu.MenuItems.Add(miIconTitle)
                        cmMenu.MenuItems.Add(miSep4)
                        cmMenu.MenuItems.Add(miEdit)
                        cmMenu.MenuItems.Add(miCopy)
                        cmMenu.MenuItems.Add(miSwap)
                        If MenuCopyNameIco <> String.Empty Or MenuSwapNameIco <> String.Empty Then
                            cmMenu.MenuItems.Add(miPaste)
                        End If
                        cmMenu.MenuItems.Add(miReset)
                        Exit Sub
                    End If
                Next
            End If

            ' Over the battery area the full menu is built, with live battery, signal, operator,
            ' ringer, connection and alarm values in the captions.
            If Phone.Batteria.HitTest(System.Windows.Forms.Control.MousePosition.X, System.Windows.Forms.Control.MousePosition.Y) Then
                miBattery.Text = Config.Menu_Battery + ": " + SystemState.PowerBatteryStrength.ToString
                miLine.Text = Config.Menu_LineStrenght + ": " + SystemState.PhoneSignalStrength.ToString
                miOperator.Text = Config.Menu_Operator + ": " + Phone.GetLineaTxt.Text
                miSpeaker.Text = Config.Menu_Speaker + ": " + Phone.GetRingTxt
                miConn.Text = Config.Menu_Connections + ": " + SystemState.ConnectionsCount.ToString
                miWiFi.Text = Config.Menu_WiFi + ": " & IIf(Phone.WFActive, "On", "Off")
                miBT.Text = Config.Menu_Bluetooth + ": " & IIf(Phone.BTActive, "On", "Off")
                miAlarm.Text = Config.Menu_Alarm + ": " & IIf(Phone.AlarmActive, "On", "Off")
                ' NIcosPage holds the last index, so + 1 is the icon count: with MaxIcos 16, a
                ' page of 15 icons still offers a new one.
                If Config.NIcosPage(ViewPage - 1) + 1 < Config.MaxIcos Then cmMenu.MenuItems.Add(miNewIcon)
                cmMenu.MenuItems.Add(miOpenSettings)
                cmMenu.MenuItems.Add(miSep1)
                cmMenu.MenuItems.Add(miStatus)
                cmMenu.MenuItems.Add(miSystemInfo)
                cmMenu.MenuItems.Add(miThemes)
                cmMenu.MenuItems.Add(miWelcome)
                cmMenu.MenuItems.Add(miSep2)
                cmMenu.MenuItems.Add(miDonation)
                cmMenu.MenuItems.Add(miWebsite)
                cmMenu.MenuItems.Add(miAbout)
                cmMenu.MenuItems.Add(miMinimize)
                cmMenu.MenuItems.Add(miExit)
            ElseIf Config.NIcosPage(ViewPage - 1) + 1 < Config.MaxIcos Then
                cmMenu.MenuItems.Add(miNewIcon)
                cmMenu.MenuItems.Add(miOpenSettings)
            Else
                ' On a full page, a tap-and-hold away from icons and battery opens the settings
                ' program directly instead of a menu.
                miOpenSettings_Click(sender, e)
            End If
        Catch ex As Exception
            If Config.Debug Then WriteLog("drateTix cmMenu_Popup Error: " + ex.Message)
        End Try
    End Sub

    Private Sub miAbout_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miAbout.Click
        Try
            Using A As New About()
                A.ShowDialog()
            End Using
        Catch ex As Exception
            If Config.Debug Then WriteLog("drateTix miAbout_Click Error: " + ex.Message)
        End Try
    End Sub

    Private Sub miThemeSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miThemeSave.Click
        Try

            Dim NomeTema As String = SaveFile(Me, "*.drateTix", Config.Title_SaveTheme, "")

            If NomeTema <> String.Empty Then
                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                Cursor.Show()

                ' The extension is added unless the chosen name already ends in it, in any letter
                ' case.
                If Not NomeTema.ToLower.EndsWith(".dratetix") Then NomeTema += ".drateTix"
                SaveSettings(NomeTema)

                System.Windows.Forms.Cursor.Current = Cursors.Default
                Cursor.Hide()

                MessageBox.Show(Config.Message_SavedTheme + ": " + NomeTema, Config.Title_SaveTheme, MessageBoxButtons.OK, MessageBoxIcon.None, MessageBoxDefaultButton.Button1)
            End If

        Catch ex As Exception
            If Config.Debug Then WriteLog("drateTix miThemeSave_Click Error: " + ex.Message)
        End Try
    End Sub

    Private Sub miThemeLoad_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miThemeLoad.Click
        Try
            Dim PathTema As String = String.Empty, CartellaTema As String = String.Empty
            OpenFile(Me, "*.drateTix", Config.Title_LoadTheme, "", PathTema, CartellaTema)

            If PathTema <> String.Empty Then
                If MessageBox.Show(Config.Message_LoadTheme, Config.Title_LoadTheme, MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                    MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.No Then Exit Sub

                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                Cursor.Show()

                ' Setting Start makes drateTix_Load repeat its startup steps. Page 1 then slides
                ' in from the right, as at program start.
                LoadSettings(PathTema)
                Start = True
                Config.NewPage = 1
                WallIconsX = Screen.PrimaryScreen.Bounds.Width
                WallIconsNextX = 0
                drateTix_Load(sender, e)

                System.Windows.Forms.Cursor.Current = Cursors.Default
                Cursor.Hide()
            End If
        Catch ex As Exception
            If Config.Debug Then WriteLog("drateTix miThemeLoad_Click Error: " + ex.Message)
        End Try
    End Sub

    Private Sub miDonation_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miDonation.Click
        Try
            ' The donation page opens through StartProgram with the zoom animation, like an icon
            ' start.
            StartProgram("https://www.paypal.com/cgi-bin/webscr?cmd=_donations&business=donations%40maker%2eexample&item_name=drateTix&no_shipping=1&tax=0&currency_code=EUR&lc=IT&bn=PP%2dDonationsBF&charset=UTF%2d8", "", True, False)
        Catch ex As Exception
            If Config.Debug Then WriteLog("drateTix miDonation_Click Error: " + ex.Message)
        End Try
    End Sub

    Private Sub miWebsite_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miWebsite.Click
        Try
            StartProgram("http://maker-blog.example", "", True, False)
        Catch ex As Exception
            If Config.Debug Then WriteLog("drateTix miWebsite_Click Error: " + ex.Message)
        End Try
    End Sub

    Private Sub miSystemInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miSystemInfo.Click
        Try
            If File.Exists(Config.DirProgram + "\utils\systeminfo.exe") Then StartProgram(Config.DirProgram + "\utils\systeminfo.exe", "", False, False)
        Catch ex As Exception
            If Config.Debug Then WriteLog("drateTix miSystemInfo_Click Error: " + ex.Message)
        End Try
    End Sub

    Private Sub miWelcome_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miWelcome.Click
        Try
            Using W As New Welcome
                W.ShowDialog()
            End Using
        Catch ex As Exception
            If Config.Debug Then WriteLog("drateTix miWelcome_Click Error: " + ex.Message)
        End Try
    End Sub

    Private Sub miDefaultSettings_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles miDefaultSettings.Click
        Try
            If MessageBox.Show(Config.Message_ResetTheme, Config.Message_RequestConfirm, MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.No Then Exit Sub
            ' Stored settings are deleted, and the startup steps then run again with page 1 shown.
            DelMyReg()
            Start = True
            Config.NewPage = 1
            drateTix_Load(sender, e)
        Catch ex As Exception
            If Config.Debug Then WriteLog("drateTix miDefaultSettings_Click Error: " + ex.Message)
        End Try
    End Sub

    Private Sub Line_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miLine.Click, miOperator.Click
        StartProgram("ctlpnl", "cplmain.cpl,20,2", False, False)
    End Sub

    Private Sub miAlarm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miAlarm.Click
        StartProgram("ctlpnl", "cplmain.cpl,16", False, False)
    End Sub

    Private Sub Conn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miConn.Click, miWiFi.Click, miBT.Click
        StartProgram("ctlpnl", "cplmain.cpl,26", False, False)
    End Sub

    Private Sub miSpeaker_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miSpeaker.Click
        If File.Exists(Config.DirProgram + "\utils\volume.exe") Then
            StartProgram(Config.DirProgram + "\utils\volume.exe", "", False, False)
        End If
    End Sub

    Private Sub miBattery_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miBattery.Click
        StartProgram("ctlpnl", "cplmain.cpl,3", False, False)
    End Sub

    Private Sub miOpenSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miOpenSettings.Click
        ' The external settings program is started only once until Activated clears
        ' SettingsOpened.
        If Not SettingsOpened Then

            StartProgram(Config.DirProgram + "\drateTix Settings.exe", "", False, False)

            SettingsOpened = True
        End If
    End Sub

    Private Sub miNewIcon_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miNewIcon.Click
        Try
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            Cursor.Show()

            ' The last index of the current page grows by one, and the pages are rebuilt and
            ' saved. drateTix_Load then recreates positions and buttons for the longer page.
            Config.NIcosPage(ViewPage - 1) += 1 'Add New Icon
            LoadAllPages()
            SaveSettings("")
            Config.UpdateiFonz = True

            drateTix_Load(sender, e)

            System.Windows.Forms.Cursor.Current = Cursors.Default
            Cursor.Hide()
        Catch ex As Exception
            If Config.Debug Then WriteLog("drateTix miNewIcon_Click Error: " + ex.Message)
        End Try
    End Sub

    Private Sub miEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miEdit.Click
        Try
            Dim IcoName, IcoIcon, IcoIconPush, IcoType As String, IcoCom As String = String.Empty, IcoArg As String = String.Empty
            Dim PagCopy As drateTixPage
            If MenuBottomIco Then
                PagCopy = Config.BottomColIcos(0)
            Else
                PagCopy = Config.ColPages(ViewPage - 1)
            End If

            IcoName = PagCopy.Names(MenuNumIco)
            IcoIcon = PagCopy.PathIcos(MenuNumIco)
            IcoIconPush = PagCopy.PathIcosPush(MenuNumIco)
            IcoType = PagCopy.TypeIco(MenuNumIco)
            ' Commands are stored as "command|arguments"; without a "|", the whole string is the
            ' command and the arguments stay empty.
            If PagCopy.Coms(MenuNumIco).Split("|").Length > 1 Then
                IcoCom = PagCopy.Coms(MenuNumIco).Split("|")(0)
                IcoArg = PagCopy.Coms(MenuNumIco).Split("|")(1)
            Else
                IcoCom = PagCopy.Coms(MenuNumIco)
            End If

            ' MenuNumIco is passed to a Byte parameter, and the dialog's results are applied to
            ' that index.
            SlideSettingsSave(IcoName, IcoIcon, IcoIconPush, IcoType, IcoCom, IcoArg, MenuBottomIco, MenuNumIco)
        Catch ex As Exception
            If Config.Debug Then WriteLog("drateTix miEdit_Click Error: " + ex.Message)
        End Try
    End Sub

    Private Sub miCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miCopy.Click
        Dim PagCopy As drateTixPage
        If MenuBottomIco Then
            PagCopy = Config.BottomColIcos(0)
        Else
            PagCopy = Config.ColPages(ViewPage - 1)
        End If

        ' Copy keeps the paths, command and type, plus the same bitmap objects the page holds. It
        ' also cancels any pending swap.
        MenuCopyNameIco = PagCopy.Names(MenuNumIco)
        MenuCopyPathIco = PagCopy.PathIcos(MenuNumIco)
        MenuCopyPathIcoPush = PagCopy.PathIcosPush(MenuNumIco)
        MenuCopyIco = PagCopy.Icos(MenuNumIco)
        MenuCopyIcoPush = PagCopy.IcosPush(MenuNumIco)
        MenuCopyPathComIco = PagCopy.Coms(MenuNumIco)
        MenuCopyTypeIco = PagCopy.TypeIco(MenuNumIco)

        MenuSwapNameIco = String.Empty
        MenuSwapBottomIco = False
        MenuSwapNumIco = -1
        MenuSwapPage = -1
    End Sub

    Private Sub miSwap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miSwap.Click

        If MenuBottomIco Then
            ' Swap records the source icon by name, index, dock flag and 0-based page. Paste later
            ' checks that the same name is still at that place, and copy data is cleared so only
            ' the swap remains pending.
            MenuSwapNameIco = MyBottomImms(MenuNumIco).Name
        Else
            MenuSwapNameIco = MyImms(MenuNumIco).Name
        End If

        MenuSwapBottomIco = MenuBottomIco
        MenuSwapNumIco = MenuNumIco
        MenuSwapPage = ViewPage - 1

        MenuCopyNameIco = String.Empty
        MenuCopyPathIco = String.Empty
        MenuCopyPathIcoPush = String.Empty
        MenuCopyIco = Nothing
        MenuCopyIcoPush = Nothing
        MenuCopyPathComIco = String.Empty
        MenuCopyTypeIco = String.Empty
    End Sub

    Private Sub miPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miPaste.Click
        Try
            ' A pending copy overwrites all seven fields of the target icon and refreshes its
            ' button, after confirmation. Copy takes precedence when both fields are set.
            If MenuCopyNameIco <> String.Empty Then

                If MessageBox.Show(Config.Message_PasteHere + " """ + MenuCopyNameIco + """?", Config.Message_RequestConfirm, _
                             MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.No Then Exit Sub

                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                Cursor.Show()

                If MenuBottomIco Then
                    With Config.BottomColIcos(0)

                        .Names(MenuNumIco) = MenuCopyNameIco
                        .PathIcos(MenuNumIco) = MenuCopyPathIco
                        .Icos(MenuNumIco) = MenuCopyIco
                        .PathIcosPush(MenuNumIco) = MenuCopyPathIcoPush
                        .IcosPush(MenuNumIco) = MenuCopyIcoPush
                        .Coms(MenuNumIco) = MenuCopyPathComIco
                        .TypeIco(MenuNumIco) = MenuCopyTypeIco

                        MyBottomImms(MenuNumIco).Name = .Names(MenuNumIco)
                        MyBottomImms(MenuNumIco).Image = .Icos(MenuNumIco)
                        MyBottomImms(MenuNumIco).ImageDown = .IcosPush(MenuNumIco)
                        MyBottomImms(MenuNumIco).Width = Config.DimLargIco
                        MyBottomImms(MenuNumIco).Height = Config.DimAltIco
                    End With
                Else
                    With Config.ColPages(ViewPage - 1)

                        .Names(MenuNumIco) = MenuCopyNameIco
                        .PathIcos(MenuNumIco) = MenuCopyPathIco
                        .Icos(MenuNumIco) = MenuCopyIco
                        .PathIcosPush(MenuNumIco) = MenuCopyPathIcoPush
                        .IcosPush(MenuNumIco) = MenuCopyIcoPush
                        .Coms(MenuNumIco) = MenuCopyPathComIco
                        .TypeIco(MenuNumIco) = MenuCopyTypeIco

                        MyImms(MenuNumIco).Name = .Names(MenuNumIco)
                        MyImms(MenuNumIco).Image = .Icos(MenuNumIco)
                        MyImms(MenuNumIco).ImageDown = .IcosPush(MenuNumIco)
                        MyImms(MenuNumIco).Width = Config.DimLargIco
                        MyImms(MenuNumIco).Height = Config.DimAltIco
                    End With
                End If
                ' Changes are saved and the page bitmaps rebuilt, so the next slide shows the
                ' pasted icon.
                SaveSettings("")

                DrawWallIcons(SystemState.DisplayRotation)
                Invalidate()

                System.Windows.Forms.Cursor.Current = Cursors.Default
                Cursor.Hide()

            ElseIf MenuSwapNameIco <> String.Empty Then

                Dim Name As String = String.Empty, PathIcon As String = String.Empty, PathIconPush As String = String.Empty
                Dim Icon As Bitmap = Nothing, IconPush As Bitmap = Nothing, PathCom As String = String.Empty, TypeIcon As String = String.Empty
                If MenuSwapBottomIco Then
                    ' The source index must still exist in the dock. If it does not, nothing
                    ' happens and no message is shown.
                    If MyBottomImms.Count - 1 >= MenuSwapNumIco Then
                        If MyBottomImms(MenuSwapNumIco).Name = MenuSwapNameIco Then

                            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                            Cursor.Show()

                            ' The source fields are saved in locals first, because the source
                            ' entry is overwritten before the target receives them.
                            Name = Config.BottomColIcos(0).Names(MenuSwapNumIco)
                            PathIcon = Config.BottomColIcos(0).PathIcos(MenuSwapNumIco)
                            Icon = Config.BottomColIcos(0).Icos(MenuSwapNumIco)
                            PathIconPush = Config.BottomColIcos(0).PathIcosPush(MenuSwapNumIco)
                            IconPush = Config.BottomColIcos(0).IcosPush(MenuSwapNumIco)
                            PathCom = Config.BottomColIcos(0).Coms(MenuSwapNumIco)
                            TypeIcon = Config.BottomColIcos(0).TypeIco(MenuSwapNumIco)
                            If MenuBottomIco Then
                                With Config.BottomColIcos(0)

                                    .Names(MenuSwapNumIco) = .Names(MenuNumIco)
                                    .PathIcos(MenuSwapNumIco) = .PathIcos(MenuNumIco)
                                    .Icos(MenuSwapNumIco) = .Icos(MenuNumIco)
                                    .PathIcosPush(MenuSwapNumIco) = .PathIcosPush(MenuNumIco)
                                    .IcosPush(MenuSwapNumIco) = .IcosPush(MenuNumIco)
                                    .Coms(MenuSwapNumIco) = .Coms(MenuNumIco)
                                    .TypeIco(MenuSwapNumIco) = .TypeIco(MenuNumIco)

                                    .Names(MenuNumIco) = Name
                                    .PathIcos(MenuNumIco) = PathIcon
                                    .Icos(MenuNumIco) = Icon
                                    .PathIcosPush(MenuNumIco) = PathIconPush
                                    .IcosPush(MenuNumIco) = IconPush
                                    .Coms(MenuNumIco) = PathCom
                                    .TypeIco(MenuNumIco) = TypeIcon

                                    MyBottomImms(MenuSwapNumIco).Name = .Names(MenuSwapNumIco)
                                    MyBottomImms(MenuSwapNumIco).Image = .Icos(MenuSwapNumIco)
                                    MyBottomImms(MenuSwapNumIco).ImageDown = .IcosPush(MenuSwapNumIco)
                                    MyBottomImms(MenuSwapNumIco).Width = Config.DimLargIco
                                    MyBottomImms(MenuSwapNumIco).Height = Config.DimAltIco

                                    MyBottomImms(MenuNumIco).Name = .Names(MenuNumIco)
                                    MyBottomImms(MenuNumIco).Image = .Icos(MenuNumIco)
                                    MyBottomImms(MenuNumIco).ImageDown = .IcosPush(MenuNumIco)
                                    MyBottomImms(MenuNumIco).Width = Config.DimLargIco
                                    MyBottomImms(MenuNumIco).Height = Config.DimAltIco
                                End With
                            Else
                                ' The source is in the dock and the target is on the current page:
                                ' the dock entry takes the page icon's fields and the page icon
                                ' takes the saved dock fields.
                                With Config.ColPages(ViewPage - 1)
                                    Config.BottomColIcos(0).Names(MenuSwapNumIco) = .Names(MenuNumIco)
                                    Config.BottomColIcos(0).PathIcos(MenuSwapNumIco) = .PathIcos(MenuNumIco)
                                    Config.BottomColIcos(0).Icos(MenuSwapNumIco) = .Icos(MenuNumIco)
                                    Config.BottomColIcos(0).PathIcosPush(MenuSwapNumIco) = .PathIcosPush(MenuNumIco)
                                    Config.BottomColIcos(0).IcosPush(MenuSwapNumIco) = .IcosPush(MenuNumIco)
                                    Config.BottomColIcos(0).Coms(MenuSwapNumIco) = .Coms(MenuNumIco)
                                    Config.BottomColIcos(0).TypeIco(MenuSwapNumIco) = .TypeIco(MenuNumIco)

                                    .Names(MenuNumIco) = Name
                                    .PathIcos(MenuNumIco) = PathIcon
                                    .Icos(MenuNumIco) = Icon
                                    .PathIcosPush(MenuNumIco) = PathIconPush
                                    .IcosPush(MenuNumIco) = IconPush
                                    .Coms(MenuNumIco) = PathCom
                                    .TypeIco(MenuNumIco) = TypeIcon

                                    MyImms(MenuNumIco).Name = .Names(MenuNumIco)
                                    MyImms(MenuNumIco).Image = .Icos(MenuNumIco)
                                    MyImms(MenuNumIco).ImageDown = .IcosPush(MenuNumIco)
                                    MyImms(MenuNumIco).Width = Config.DimLargIco
                                    MyImms(MenuNumIco).Height = Config.DimAltIco

                                    MyBottomImms(MenuSwapNumIco).Name = Config.BottomColIcos(0).Names(MenuSwapNumIco)
                                    MyBottomImms(MenuSwapNumIco).Image = Config.BottomColIcos(0).Icos(MenuSwapNumIco)
                                    MyBottomImms(MenuSwapNumIco).ImageDown = Config.BottomColIcos(0).IcosPush(MenuSwapNumIco)
                                    MyBottomImms(MenuSwapNumIco).Width = Config.DimLargIco
                                    MyBottomImms(MenuSwapNumIco).Height = Config.DimAltIco
                                End With
                            End If
                            SaveSettings("")

                            DrawWallIcons(SystemState.DisplayRotation)
                            Invalidate()

                            System.Windows.Forms.Cursor.Current = Cursors.Default
                            Cursor.Hide()
                        Else
                            MessageBox.Show(Config.Message_PasteHereError, Config.Message_Error, MessageBoxButtons.OK, _
                                MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                        End If
                    End If
                Else
                    ' The source page must still have an icon at that index. NIcos is the last
                    ' index, hence the comparison with >=.
                    If Config.ColPages(MenuSwapPage).NIcos >= MenuSwapNumIco Then
                        ' The page lists are taken by reference, so writing through these locals
                        ' changes the source page's settings directly.
                        Dim Names As List(Of String) = Config.ColPages(MenuSwapPage).Names
                        If Names(MenuSwapNumIco) = MenuSwapNameIco Then

                            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                            Cursor.Show()

                            Dim PathIcons As List(Of String) = Config.ColPages(MenuSwapPage).PathIcos
                            Dim Icons As List(Of Bitmap) = Config.ColPages(MenuSwapPage).Icos
                            Dim PathIconsPush As List(Of String) = Config.ColPages(MenuSwapPage).PathIcosPush
                            Dim IconsPush As List(Of Bitmap) = Config.ColPages(MenuSwapPage).IcosPush
                            Dim PathComIcos As List(Of String) = Config.ColPages(MenuSwapPage).Coms
                            Dim TypeIcons As List(Of String) = Config.ColPages(MenuSwapPage).TypeIco
                            Name = Names(MenuSwapNumIco)
                            PathIcon = PathIcons(MenuSwapNumIco)
                            Icon = Icons(MenuSwapNumIco)
                            PathIconPush = PathIconsPush(MenuSwapNumIco)
                            IconPush = IconsPush(MenuSwapNumIco)
                            PathCom = PathComIcos(MenuSwapNumIco)
                            TypeIcon = TypeIcons(MenuSwapNumIco)
                            If MenuBottomIco Then
                                With Config.BottomColIcos(0)

                                    Names(MenuSwapNumIco) = .Names(MenuNumIco)
                                    PathIcons(MenuSwapNumIco) = .PathIcos(MenuNumIco)
                                    Icons(MenuSwapNumIco) = .Icos(MenuNumIco)
                                    PathIconsPush(MenuSwapNumIco) = .PathIcosPush(MenuNumIco)
                                    IconsPush(MenuSwapNumIco) = .IcosPush(MenuNumIco)
                                    PathComIcos(MenuSwapNumIco) = .Coms(MenuNumIco)
                                    TypeIcons(MenuSwapNumIco) = .TypeIco(MenuNumIco)

                                    .Names(MenuNumIco) = Name
                                    .PathIcos(MenuNumIco) = PathIcon
                                    .Icos(MenuNumIco) = Icon
                                    .PathIcosPush(MenuNumIco) = PathIconPush
                                    .IcosPush(MenuNumIco) = IconPush
                                    .Coms(MenuNumIco) = PathCom
                                    .TypeIco(MenuNumIco) = TypeIcon

                                    ' Buttons are refreshed only for the page on screen; other
                                    ' pages change only in settings and in the rebuilt page
                                    ' bitmaps.
                                    If MenuSwapPage = ViewPage - 1 Then
                                        MyImms(MenuSwapNumIco).Name = Names(MenuSwapNumIco)
                                        MyImms(MenuSwapNumIco).Image = Icons(MenuSwapNumIco)
                                        MyImms(MenuSwapNumIco).ImageDown = IconsPush(MenuSwapNumIco)
                                        MyImms(MenuSwapNumIco).Width = Config.DimLargIco
                                        MyImms(MenuSwapNumIco).Height = Config.DimAltIco
                                    End If

                                    MyBottomImms(MenuNumIco).Name = .Names(MenuNumIco)
                                    MyBottomImms(MenuNumIco).Image = .Icos(MenuNumIco)
                                    MyBottomImms(MenuNumIco).ImageDown = .IcosPush(MenuNumIco)
                                    MyBottomImms(MenuNumIco).Width = Config.DimLargIco
                                    MyBottomImms(MenuNumIco).Height = Config.DimAltIco
                                End With
                            Else
                                ' Both icons are on the current page, so the swap happens within
                                ' one page and both buttons are refreshed.
                                If MenuSwapPage = ViewPage - 1 Then
                                    With Config.ColPages(ViewPage - 1)
                                        .Names(MenuSwapNumIco) = .Names(MenuNumIco)
                                        .PathIcos(MenuSwapNumIco) = .PathIcos(MenuNumIco)
                                        .Icos(MenuSwapNumIco) = .Icos(MenuNumIco)
                                        .PathIcosPush(MenuSwapNumIco) = .PathIcosPush(MenuNumIco)
                                        .IcosPush(MenuSwapNumIco) = .IcosPush(MenuNumIco)
                                        .Coms(MenuSwapNumIco) = .Coms(MenuNumIco)
                                        .TypeIco(MenuSwapNumIco) = .TypeIco(MenuNumIco)

                                        .Names(MenuNumIco) = Name
                                        .PathIcos(MenuNumIco) = PathIcon
                                        .Icos(MenuNumIco) = Icon
                                        .PathIcosPush(MenuNumIco) = PathIconPush
                                        .IcosPush(MenuNumIco) = IconPush
                                        .Coms(MenuNumIco) = PathCom
                                        .TypeIco(MenuNumIco) = TypeIcon

                                        MyImms(MenuSwapNumIco).Name = .Names(MenuSwapNumIco)
                                        MyImms(MenuSwapNumIco).Image = .Icos(MenuSwapNumIco)
                                        MyImms(MenuSwapNumIco).ImageDown = .IcosPush(MenuSwapNumIco)
                                        MyImms(MenuSwapNumIco).Width = Config.DimLargIco
                                        MyImms(MenuSwapNumIco).Height = Config.DimAltIco

                                        MyImms(MenuNumIco).Name = .Names(MenuNumIco)
                                        MyImms(MenuNumIco).Image = .Icos(MenuNumIco)
                                        MyImms(MenuNumIco).ImageDown = .IcosPush(MenuNumIco)
                                        MyImms(MenuNumIco).Width = Config.DimLargIco
                                        MyImms(MenuNumIco).Height = Config.DimAltIco
                                    End With
                                Else
                                    ' The source lies on another page, so only the current page's
                                    ' button is refreshed here.
                                    With Config.ColPages(ViewPage - 1)
                                        Names(MenuSwapNumIco) = .Names(MenuNumIco)
                                        PathIcons(MenuSwapNumIco) = .PathIcos(MenuNumIco)
                                        Icons(MenuSwapNumIco) = .Icos(MenuNumIco)
                                        PathIconsPush(MenuSwapNumIco) = .PathIcosPush(MenuNumIco)
                                        IconsPush(MenuSwapNumIco) = .IcosPush(MenuNumIco)
                                        PathComIcos(MenuSwapNumIco) = .Coms(MenuNumIco)
                                        TypeIcons(MenuSwapNumIco) = .TypeIco(MenuNumIco)

                                        .Names(MenuNumIco) = Name
                                        .PathIcos(MenuNumIco) = PathIcon
                                        .Icos(MenuNumIco) = Icon
                                        .PathIcosPush(MenuNumIco) = PathIconPush
                                        .IcosPush(MenuNumIco) = IconPush
                                        .Coms(MenuNumIco) = PathCom
                                        .TypeIco(MenuNumIco) = TypeIcon

                                        MyImms(MenuNumIco).Name = .Names(MenuNumIco)
                                        MyImms(MenuNumIco).Image = .Icos(MenuNumIco)
                                        MyImms(MenuNumIco).ImageDown = .IcosPush(MenuNumIco)
                                        MyImms(MenuNumIco).Width = Config.DimLargIco
                                        MyImms(MenuNumIco).Height = Config.DimAltIco
                                    End With
                                End If
                            End If
                            SaveSettings("")

                            DrawWallIcons(SystemState.DisplayRotation)
                            Invalidate()

                            System.Windows.Forms.Cursor.Current = Cursors.Default
                            Cursor.Hide()
                        Else
                            MessageBox.Show(Config.Message_PasteHereError, Config.Message_Error, MessageBoxButtons.OK, _
                                MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                        End If
                    End If
                End If
            End If

            ' Both buffers are cleared after any paste attempt, successful or not, so each copy or
            ' swap is used at most once.
            MenuCopyNameIco = String.Empty
            MenuCopyPathIco = String.Empty
            MenuCopyPathIcoPush = String.Empty
            MenuCopyIco = Nothing
            MenuCopyIcoPush = Nothing
            MenuCopyPathComIco = String.Empty
            MenuCopyTypeIco = String.Empty

            MenuSwapNameIco = String.Empty
            MenuSwapBottomIco = False
            MenuSwapNumIco = -1
            MenuSwapPage = -1

        Catch ex As Exception
            If Config.Debug Then WriteLog("drateTix miPaste_Click Error: " + ex.Message)
        End Try
    End Sub

    Private Sub miReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miReset.Click
        Try

            If MenuBottomIco Then
                If MessageBox.Show(Config.Message_ResetIcon + " """ + MyBottomImms(MenuNumIco).Name + """?", Config.Message_RequestConfirm, _
                             MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.No Then Exit Sub

                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                Cursor.Show()

                With Config.BottomColIcos(0)
                    ' Dock icons return to their built-in defaults. The pushed image is a 70% zoom
                    ' of the icon when pushed images are enabled, and none otherwise.
                    .Names(MenuNumIco) = Config.BottomNamesDef(MenuNumIco)
                    .PathIcos(MenuNumIco) = String.Empty
                    .Icos(MenuNumIco) = Config.BottomIcosDef(MenuNumIco)
                    .PathIcosPush(MenuNumIco) = String.Empty
                    .IcosPush(MenuNumIco) = IIf(Config.PushIcons, ZoomBMP(.Icos(MenuNumIco), 70, Config.DimLargIco, Config.DimAltIco, False), Nothing)
                    .Coms(MenuNumIco) = Config.BottomComsDef(MenuNumIco)
                    .TypeIco(MenuNumIco) = Config.BottomTypesDef(MenuNumIco)

                    MyBottomImms(MenuNumIco).Name = .Names(MenuNumIco)
                    MyBottomImms(MenuNumIco).Image = .Icos(MenuNumIco)
                    MyBottomImms(MenuNumIco).ImageDown = .IcosPush(MenuNumIco)
                    MyBottomImms(MenuNumIco).Width = Config.DimLargIco
                    MyBottomImms(MenuNumIco).Height = Config.DimAltIco
                End With
            Else
                If MessageBox.Show(Config.Message_ResetIcon + " """ + MyImms(MenuNumIco).Name + """?", Config.Message_RequestConfirm, _
                   MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.No Then Exit Sub

                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                Cursor.Show()

                With Config.ColPages(ViewPage - 1)

                    ' On page 1 the built-in defaults come back. On other pages the icon becomes
                    ' the "Add" placeholder, with an empty command and type "Normal".
                    .Names(MenuNumIco) = IIf(ViewPage = 1, Config.NamesDef(MenuNumIco), "Add")
                    .PathIcos(MenuNumIco) = String.Empty
                    .Icos(MenuNumIco) = IIf(ViewPage = 1, Config.IcosDef(MenuNumIco), Config.IcoAdd)
                    .PathIcosPush(MenuNumIco) = String.Empty
                    .IcosPush(MenuNumIco) = IIf(Config.PushIcons, ZoomBMP(.Icos(MenuNumIco), 70, Config.DimLargIco, Config.DimAltIco, False), Nothing)
                    .Coms(MenuNumIco) = IIf(ViewPage = 1, Config.ComsDef(MenuNumIco), String.Empty)
                    .TypeIco(MenuNumIco) = IIf(ViewPage = 1, Config.TypesDef(MenuNumIco), "Normal")

                    MyImms(MenuNumIco).Name = .Names(MenuNumIco)
                    MyImms(MenuNumIco).Image = .Icos(MenuNumIco)
                    MyImms(MenuNumIco).ImageDown = .IcosPush(MenuNumIco)
                    MyImms(MenuNumIco).Width = Config.DimLargIco
                    MyImms(MenuNumIco).Height = Config.DimAltIco
                End With
            End If
            SaveSettings("")

            DrawWallIcons(SystemState.DisplayRotation)
            Invalidate()

            System.Windows.Forms.Cursor.Current = Cursors.Default
            Cursor.Hide()

        Catch ex As Exception
            If Config.Debug Then WriteLog("drateTix miReset_Click Error: " + ex.Message)
        End Try
    End Sub

    Private Sub miDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miDelete.Click
        Try
            If MessageBox.Show(Config.Message_DeleteIcon + " """ + MyImms(MenuNumIco).Name + """?", Config.Message_RequestConfirm, _
                   MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.Yes Then

                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                Cursor.Show()

                ' The fields of the deleted icon are cleared and saved first. Delete is only
                ' offered for the last icon, so the entry dropped by the count decrement below is
                ' the one emptied here.
                With Config.ColPages(ViewPage - 1)
                    .Names(MenuNumIco) = String.Empty
                    .PathIcos(MenuNumIco) = String.Empty
                    .Icos(MenuNumIco) = Nothing
                    .PathIcosPush(MenuNumIco) = String.Empty
                    .IcosPush(MenuNumIco) = Nothing
                    .Coms(MenuNumIco) = String.Empty
                    .TypeIco(MenuNumIco) = String.Empty
                End With
                SaveSettings("")

                ' Lowering the last index removes the icon from the page. The pages are then
                ' reloaded and saved again, and the form is rebuilt around the shorter page.
                Config.NIcosPage(ViewPage - 1) -= 1 'Del Icon
                LoadAllPages()
                SaveSettings("")
                Config.UpdateiFonz = True

                drateTix_Load(sender, e)

                System.Windows.Forms.Cursor.Current = Cursors.Default
                Cursor.Hide()
            End If
        Catch ex As Exception
            If Config.Debug Then WriteLog("drateTix miDelete_Click Error: " + ex.Message)
        End Try
    End Sub

    Private Sub drateTix_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        Try
            'Come col pennino, solo un movimento con il tasto premuto e' un gesto
            If MouseMoveDone Or LoadPage Or SettingsOpened Or e.Button = MouseButtons.None Then Exit Sub

            ' A drag starting within 20 * Scala pixels of the right edge and moving left by more
            ' than 50 pixels opens the settings program.
            If Config.GestSettings Then
                If MouseStart.X >= Screen.PrimaryScreen.Bounds.Width - (20 * Config.Scala) And MouseStart.X <= Screen.PrimaryScreen.Bounds.Width Then

                    Dim MouseMoveX As Integer = e.X - MouseStart.X
                    If Config.Debug Then WriteLog("drateTix_MouseMove: ShiftX=" & MouseMoveX)

                    If MouseMoveX < -50 Then
                        MouseMoveDone = True
                        miOpenSettings_Click(sender, e)
                        Exit Sub
                    End If
                End If
            End If

            ' A drag starting within 20 * Scala pixels of the top and moving down by more than 50
            ' pixels minimizes the form.
            If Config.GestMinimize Then
                If MouseStart.Y >= 0 And MouseStart.Y <= (20 * Config.Scala) Then

                    Dim MouseMoveY As Integer = e.Y - MouseStart.Y
                    If Config.Debug Then WriteLog("drateTix_MouseMove: ShiftY=" & MouseMoveY)

                    If MouseMoveY > 50 Then
                        MouseMoveDone = True
                        miMinimize_Click(sender, e)
                        Exit Sub
                    End If
                End If
            End If

            ' Page swipes need several pages, and the current point must lie in AreaMoves. A move
            ' right of more than 50 pixels goes to the previous page, wrapping to the last, and a
            ' move left of more than 50 goes to the next, wrapping to the first. MouseMoveDone
            ' makes each press swipe only once.
            If Config.NPages = 1 Then Exit Sub
            If AreaMoves.Contains(e.X, e.Y) Then

                Dim MouseMoveX As Integer = CInt(e.X - MouseStart.X)
                If Config.Debug Then WriteLog("drateTix_MouseMove: ShiftX=" & MouseMoveX)

                Select Case MouseMoveX
                    Case Is > 50 'Previous
                        MouseMoveDone = True

                        If ViewPage > 1 Then
                            Config.NewPage = ViewPage - 1
                        Else
                            Config.NewPage = Config.NPages
                        End If

                        ExitIcos()
                        Exit Sub
                    Case Is < -50 'Next
                        MouseMoveDone = True

                        If ViewPage < Config.NPages Then
                            Config.NewPage = ViewPage + 1
                        Else
                            Config.NewPage = 1
                        End If

                        ExitIcos()
                        Exit Sub
                End Select
            End If
        Catch ex As Exception
            If Config.Debug Then WriteLog("drateTix MouseMove Error: " + ex.Message)
        End Try
    End Sub

    Private Sub HomePage()
        Try
            ' Nothing happens when page 1 is already shown, since ExitIcos needs different pages
            ' to pick a slide direction.
            If ViewPage <> 1 Then
                Config.NewPage = 1
                ExitIcos()
            End If
        Catch ex As Exception
            If Config.Debug Then WriteLog("drateTix HomePage Error: " + ex.Message)
        End Try
    End Sub

    Private Sub PrevPage()
        Try
            ' Both directions wrap around, and a single page ignores the request.
            If Config.NPages > 1 Then

                If ViewPage > 1 Then
                    Config.NewPage = ViewPage - 1
                Else
                    Config.NewPage = Config.NPages
                End If

                ExitIcos()
            End If
        Catch ex As Exception
            If Config.Debug Then WriteLog("drateTix PrevPage Error: " + ex.Message)
        End Try
    End Sub

    Private Sub NextPage()
        Try

            If Config.NPages > 1 Then

                If ViewPage < Config.NPages Then
                    Config.NewPage = ViewPage + 1
                Else
                    Config.NewPage = 1
                End If

                ExitIcos()

            End If
        Catch ex As Exception
            If Config.Debug Then WriteLog("drateTix NextPage Error: " + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The type string is matched exactly, and a positive count draws a badge at the icon's
    ''' top-right corner. The "Calendar" type also draws the date on the icon on every frame, using
    ''' the pushed layout while pressed.
    ''' </summary>
    Private Sub DrawNotifications(ByVal g As Graphics, ByVal MyImm As drateTixButton, ByVal TypeIco As String)
        Try
            Select Case TypeIco
                Case "Phone"
                    If NumCalls > 0 Then
                        DrawCircleText(g, NumCalls, New Point(MyImm.X + MyImm.Width - 3, MyImm.Y + 2), Config.AlertFont, Config.AlertBrush)
                    End If
                Case "All Messages"
                    If NumMess > 0 Then
                        DrawCircleText(g, NumMess, New Point(MyImm.X + MyImm.Width - 3, MyImm.Y + 2), Config.AlertFont, Config.AlertBrush)
                    End If
                Case "SMS"
                    If NumSMS > 0 Then
                        DrawCircleText(g, NumSMS, New Point(MyImm.X + MyImm.Width - 3, MyImm.Y + 2), Config.AlertFont, Config.AlertBrush)
                    End If
                Case "MMS"
                    If NumMMS > 0 Then
                        DrawCircleText(g, NumMMS, New Point(MyImm.X + MyImm.Width - 3, MyImm.Y + 2), Config.AlertFont, Config.AlertBrush)
                    End If
                Case "Email"
                    If NumEmail > 0 Then
                        DrawCircleText(g, NumEmail, New Point(MyImm.X + MyImm.Width - 3, MyImm.Y + 2), Config.AlertFont, Config.AlertBrush)
                    End If
                Case "Voice Mail"
                    If NumVoiceMail > 0 Then
                        DrawCircleText(g, NumVoiceMail, New Point(MyImm.X + MyImm.Width - 3, MyImm.Y + 2), Config.AlertFont, Config.AlertBrush)
                    End If
                Case "Calendar"
                    DrawCalendar(g, MyImm.Pushed, New Point(MyImm.X, MyImm.Y), New Size(MyImm.Width, MyImm.Height))
                    If NumCalend > 0 Then
                        DrawCircleText(g, NumCalend, New Point(MyImm.X + MyImm.Width - 3, MyImm.Y + 2), Config.AlertFont, Config.AlertBrush)
                    End If
                Case "Tasks"
                    If NumTasks > 0 Then
                        DrawCircleText(g, NumTasks, New Point(MyImm.X + MyImm.Width - 3, MyImm.Y + 2), Config.AlertFont, Config.AlertBrush)
                    End If
            End Select
        Catch ex As Exception
            If Config.Debug Then WriteLog("drateTix DrawNotifications Error: " + ex.Message)
        End Try
    End Sub

    Private Sub ClickIcon(ByVal MyImm As drateTixButton, ByVal TypeIcos As String, ByVal ComIcos As String)
        Try
            ' The pushed look is painted synchronously through Redraw, because starting a program
            ' below can block. The button is released and repainted afterwards.
            MyImm.Pushed = True
            Redraw(MyImm.ClientArea)

            Select Case TypeIcos
                Case "Phone"
                    ' With missed calls waiting, a phone icon opens the missed-calls helper
                    ' instead of its own command.
                    If NumCalls > 0 Then
                        StartProgram(Config.DirProgram + "\utils\missedcalls.exe", "", True, False)
                    Else
                        If ComIcos <> String.Empty Then
                            ' Commands are stored as "command|arguments" and split here. An empty
                            ' command starts nothing.
                            If ComIcos.Split("|").Length > 1 Then
                                StartProgram(ComIcos.Split("|")(0), ComIcos.Split("|")(1), True, False)
                            Else
                                StartProgram(ComIcos, "", True, False)
                            End If
                        End If
                    End If
                ' Only this type starts its program without the zoom animation.
                Case "Normal (No open animation)"
                    If ComIcos <> String.Empty Then
                        If ComIcos.Split("|").Length > 1 Then
                            StartProgram(ComIcos.Split("|")(0), ComIcos.Split("|")(1), False, False)
                        Else
                            StartProgram(ComIcos, "", False, False)
                        End If
                    End If
                Case "Contact"
                    If ComIcos <> String.Empty Then
                        StartProgram(ComIcos, "", True, True)
                    End If
                ' Navigation types change the page instead of starting a program.
                Case "Home Page"
                    HomePage()
                Case "Prev Page"
                    PrevPage()
                Case "Next Page"
                    NextPage()
                Case Else
                    If ComIcos <> String.Empty Then
                        If ComIcos.Split("|").Length > 1 Then
                            StartProgram(ComIcos.Split("|")(0), ComIcos.Split("|")(1), True, False)
                        Else
                            StartProgram(ComIcos, "", True, False)
                        End If
                    End If
            End Select

            MyImm.Pushed = False
            Invalidate(MyImm.ClientArea)
        Catch ex As Exception
            If Config.Debug Then WriteLog("drateTix ClickIcon Error: " + ex.Message)
        End Try
    End Sub

    Private Sub SlideSettingsSave(Optional ByVal IcoName As String = "", Optional ByVal IcoIcon As String = "", _
            Optional ByVal IcoIconPush As String = "", Optional ByVal IcoType As String = "", Optional ByVal IcoCom As String = "", _
            Optional ByVal IcoArg As String = "", Optional ByVal BottomIco As Boolean = False, Optional ByVal NumIco As Byte = 0)
        Try
            ' Icon editing is refused during animations and page changes.
            If LoadPage Then Exit Sub

            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            Cursor.Show()

            Using IcoSet As New IcoSetting
                ' With Slide, OpenSettings is set before painting, so this form's OnPaint runs the
                ' slide-in before the dialog is shown.
                If Config.Animation = "Slide" Then
                    OpenSettings = True
                    IcoSet.Redraw(IcoSet.ClientRectangle)
                    Redraw(ClientRectangle)
                End If
                IcoSet.IcoName = IcoName
                IcoSet.IcoIcon = IcoIcon
                IcoSet.IcoIconPush = IcoIconPush
                IcoSet.IcoType = IcoType
                IcoSet.IcoCom = IcoCom
                IcoSet.IcoArg = IcoArg

                System.Windows.Forms.Cursor.Current = Cursors.Default
                Cursor.Hide()

                IcoSet.ShowDialog()

                ' The dialog's values are read back after it closes. They are applied only if
                ' Config.UpdateiFonz is set when the dialog returns.
                IcoName = IcoSet.IcoName
                IcoIcon = IcoSet.IcoIcon
                IcoIconPush = IcoSet.IcoIconPush
                IcoType = IcoSet.IcoType
                IcoCom = IcoSet.IcoCom
                IcoArg = IcoSet.IcoArg
            End Using
            If Config.Animation = "Slide" Then
                CloseSettings = True
                Redraw(ClientRectangle)
            End If

            If Config.UpdateiFonz Then

                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                Cursor.Show()

                ' An empty name falls back to a default: the dock default, the page 1 default, or
                ' "Add" on other pages.
                If IcoName <> String.Empty Then

                    If BottomIco Then
                        Config.BottomColIcos(0).Names(NumIco) = IcoName
                    Else
                        Config.ColPages(ViewPage - 1).Names(NumIco) = IcoName
                    End If
                Else
                    If BottomIco Then
                        Config.BottomColIcos(0).Names(NumIco) = Config.BottomNamesDef(NumIco)
                    Else
                        If ViewPage > 1 Then
                            Config.ColPages(ViewPage - 1).Names(NumIco) = "Add"
                        Else
                            Config.ColPages(ViewPage - 1).Names(NumIco) = Config.NamesDef(NumIco)
                        End If
                    End If
                End If

                If BottomIco Then
                    ' Command and arguments are joined with "|" only when arguments exist. For
                    ' example "\prog.exe" and "-x" become "\prog.exe|-x", which miEdit_Click and
                    ' ClickIcon split again.
                    Config.BottomColIcos(0).Coms(NumIco) = IcoCom & IIf(IcoArg <> String.Empty, "|" + IcoArg, String.Empty)
                Else
                    Config.ColPages(ViewPage - 1).Coms(NumIco) = IcoCom & IIf(IcoArg <> String.Empty, "|" + IcoArg, String.Empty)
                End If

                If BottomIco Then
                    Config.BottomColIcos(0).TypeIco(NumIco) = IcoType
                Else
                    Config.ColPages(ViewPage - 1).TypeIco(NumIco) = IcoType
                End If

                ' With no icon file, the path is cleared and a built-in picture chosen by type.
                ' Otherwise the file is loaded, and contact pictures are zoomed to the icon size.
                If Not File.Exists(IcoIcon) Then 'File dell'icona inesistente
                    If BottomIco Then
                        Config.BottomColIcos(0).PathIcos(NumIco) = String.Empty
                        Select Case IcoType
                            Case "Contact"
                                Config.BottomColIcos(0).Icos(NumIco) = Config.IcoContact
                            Case "Home Page"
                                Config.BottomColIcos(0).Icos(NumIco) = Config.IcoHome
                            Case "Prev Page"
                                Config.BottomColIcos(0).Icos(NumIco) = Config.IcoPrev
                            Case "Next Page"
                                Config.BottomColIcos(0).Icos(NumIco) = Config.IcoNext
                            Case Else
                                Config.BottomColIcos(0).Icos(NumIco) = Config.BottomIcosDef(NumIco)
                        End Select
                    Else
                        Config.ColPages(ViewPage - 1).PathIcos(NumIco) = String.Empty
                        Select Case IcoType
                            Case "Contact"
                                Config.ColPages(ViewPage - 1).Icos(NumIco) = Config.IcoContact
                            Case "Home Page"
                                Config.ColPages(ViewPage - 1).Icos(NumIco) = Config.IcoHome
                            Case "Prev Page"
                                Config.ColPages(ViewPage - 1).Icos(NumIco) = Config.IcoPrev
                            Case "Next Page"
                                Config.ColPages(ViewPage - 1).Icos(NumIco) = Config.IcoNext
                            Case Else
                                If ViewPage > 1 Then
                                    Config.ColPages(ViewPage - 1).Icos(NumIco) = Config.IcoAdd
                                Else
                                    Config.ColPages(ViewPage - 1).Icos(NumIco) = Config.IcosDef(NumIco)
                                End If
                        End Select
                    End If
                Else
                    If BottomIco Then
                        Config.BottomColIcos(0).PathIcos(NumIco) = IcoIcon
                        If Config.BottomColIcos(0).TypeIco(NumIco) = "Contact" Then
                            Config.BottomColIcos(0).Icos(NumIco) = ZoomBMP(New Bitmap(IcoIcon), 100, Config.DimLargIco, Config.DimAltIco, True)
                        Else
                            Config.BottomColIcos(0).Icos(NumIco) = New Bitmap(IcoIcon)
                        End If
                    Else
                        Config.ColPages(ViewPage - 1).PathIcos(NumIco) = IcoIcon
                        If Config.ColPages(ViewPage - 1).TypeIco(NumIco) = "Contact" Then
                            Config.ColPages(ViewPage - 1).Icos(NumIco) = ZoomBMP(New Bitmap(IcoIcon), 100, Config.DimLargIco, Config.DimAltIco, True)
                        Else
                            Config.ColPages(ViewPage - 1).Icos(NumIco) = New Bitmap(IcoIcon)
                        End If
                    End If
                End If

                ' The pushed path and image are reset first, then rebuilt below. A missing pushed
                ' file gives a 70% zoom of the normal icon when pushed images are on. An existing
                ' file is loaded, zoomed for contacts, and skipped when pushed images are off.
                If BottomIco Then
                    Config.BottomColIcos(0).PathIcosPush(NumIco) = IcoIconPush
                    Config.BottomColIcos(0).IcosPush(NumIco) = Nothing
                Else
                    Config.ColPages(ViewPage - 1).PathIcosPush(NumIco) = IcoIconPush
                    Config.ColPages(ViewPage - 1).IcosPush(NumIco) = Nothing
                End If

                If Not File.Exists(IcoIconPush) Then 'File dell'icona inesistente
                    If BottomIco Then
                        Config.BottomColIcos(0).PathIcosPush(NumIco) = String.Empty
                        If Config.PushIcons Then
                            Config.BottomColIcos(0).IcosPush(NumIco) = ZoomBMP(Config.BottomColIcos(0).Icos(NumIco), 70, Config.DimLargIco, Config.DimAltIco, IIf(IcoType = "Contact", True, False))
                        Else
                            Config.BottomColIcos(0).IcosPush(NumIco) = Nothing
                        End If
                    Else
                        Config.ColPages(ViewPage - 1).PathIcosPush(NumIco) = String.Empty
                        If Config.PushIcons Then
                            Config.ColPages(ViewPage - 1).IcosPush(NumIco) = ZoomBMP(Config.ColPages(ViewPage - 1).Icos(NumIco), 70, Config.DimLargIco, Config.DimAltIco, IIf(IcoType = "Contact", True, False))
                        Else
                            Config.ColPages(ViewPage - 1).IcosPush(NumIco) = Nothing
                        End If
                    End If
                Else
                    If BottomIco Then
                        Config.BottomColIcos(0).PathIcosPush(NumIco) = IcoIconPush
                        If Config.PushIcons Then
                            If Config.BottomColIcos(0).TypeIco(NumIco) = "Contact" Then
                                Config.BottomColIcos(0).IcosPush(NumIco) = ZoomBMP(New Bitmap(IcoIconPush), 100, Config.DimLargIco, Config.DimAltIco, True)
                            Else
                                Config.BottomColIcos(0).IcosPush(NumIco) = New Bitmap(IcoIconPush)
                            End If
                        Else
                            Config.BottomColIcos(0).IcosPush(NumIco) = Nothing
                        End If
                    Else
                        Config.ColPages(ViewPage - 1).PathIcosPush(NumIco) = IcoIconPush
                        If Config.PushIcons Then
                            If Config.ColPages(ViewPage - 1).TypeIco(NumIco) = "Contact" Then
                                Config.ColPages(ViewPage - 1).IcosPush(NumIco) = ZoomBMP(New Bitmap(IcoIconPush), 100, Config.DimLargIco, Config.DimAltIco, True)
                            Else
                                Config.ColPages(ViewPage - 1).IcosPush(NumIco) = New Bitmap(IcoIconPush)
                            End If
                        Else
                            Config.ColPages(ViewPage - 1).IcosPush(NumIco) = Nothing
                        End If
                    End If
                End If


                ' Settings are saved before the visible button and the page bitmaps are updated
                ' from them.
                SaveSettings("")

                If BottomIco Then
                    With Config.BottomColIcos(0)
                        MyBottomImms(NumIco).Name = .Names(NumIco)
                        MyBottomImms(NumIco).Image = .Icos(NumIco)
                        MyBottomImms(NumIco).ImageDown = .IcosPush(NumIco)
                        MyBottomImms(NumIco).Width = Config.DimLargIco
                        MyBottomImms(NumIco).Height = Config.DimAltIco
                    End With
                Else
                    With Config.ColPages(ViewPage - 1)
                        MyImms(NumIco).Name = .Names(NumIco)
                        MyImms(NumIco).Image = .Icos(NumIco)
                        MyImms(NumIco).ImageDown = .IcosPush(NumIco)
                        MyImms(NumIco).Width = Config.DimLargIco
                        MyImms(NumIco).Height = Config.DimAltIco
                    End With
                End If

                DrawWallIcons(SystemState.DisplayRotation)

                ' Clearing UpdateiFonz keeps a later dialog closed without changes from reapplying
                ' these values.
                Config.UpdateiFonz = False

                System.Windows.Forms.Cursor.Current = Cursors.Default
                Cursor.Hide()
            End If
        Catch ex As Exception
            If Config.Debug Then WriteLog("drateTix SlideSettingsSave Error: " + ex.Message)
        End Try
    End Sub

    Public Sub Redraw(ByVal Area As Rectangle)
        Try
            ' OnPaint runs synchronously on a fresh Graphics, so any animation selected by the
            ' flags finishes before Redraw returns. Callers rely on this before starting a program
            ' or showing a dialog.
            Using g As Graphics = Me.CreateGraphics
                OnPaint(New PaintEventArgs(g, Area))
            End Using
        Catch ex As Exception
            If Config.Debug Then WriteLog("drateTix Redraw Error: " + ex.Message)
        End Try
    End Sub


    Private Sub DrawCalendar(ByVal g As Graphics, ByVal Pushed As Boolean, ByVal MyImmPos As Point, ByVal MyImmSize As Size)
        Try
            ' Font sizes scale with icon height relative to 42 pixels and are divided by Scala. At
            ' Scala 1 with 42-pixel icons, the day number is 20 points, or 12 when pushed.
            If Config.VisNDay Or Config.VisDay Then
                Dim NameCal As String
                Dim NDayFont, NameCalFont As Font
                Dim NDayFontYPos, NameCalYPos, NDayFontXPos, NameCalXPos As Single
                If Pushed Then
                    NDayFont = New Font("Tahoma", CSng((12 / Config.Scala) * (Config.DimAltIco / 42)), FontStyle.Bold)
                    NameCalFont = New Font("Tahoma", CSng((5 / Config.Scala) * (Config.DimAltIco / 42)), FontStyle.Bold)
                    NDayFontYPos = CSng((4 * Config.DimAltIco) / 42)
                    NDayFontXPos = CSng((1 * Config.DimLargIco) / 42)
                    NameCalYPos = CSng((9 * Config.DimAltIco) / 42)
                    NameCalXPos = CSng((1 * Config.DimLargIco) / 42)
                Else
                    NDayFont = New Font("Tahoma", CSng((20 / Config.Scala) * (Config.DimAltIco / 42)), FontStyle.Bold)
                    NameCalFont = New Font("Tahoma", CSng((6.5 / Config.Scala) * (Config.DimAltIco / 42)), FontStyle.Bold)
                    NDayFontYPos = CSng((5 * Config.DimAltIco) / 42)
                    NDayFontXPos = CSng((1 * Config.DimLargIco) / 42)
                    NameCalYPos = CSng((2 * Config.DimAltIco) / 42)
                    NameCalXPos = CSng((1 * Config.DimLargIco) / 42)
                End If
                ' The weekday name is drawn in white near the top of the icon and the day number
                ' in black near the middle. Both are centred horizontally and nudged by offsets
                ' scaled from a 42-pixel icon.
                If Config.VisDay Then
                    NameCal = GetCalName()
                    Dim NameCalSize As SizeF = g.MeasureString(NameCal, NameCalFont)
                    Using WhiteBrush As New SolidBrush(Color.White)
                        g.DrawString(NameCal, NameCalFont, WhiteBrush, MyImmPos.X + (((MyImmSize.Width / 2) - NameCalSize.Width / 2)) + NameCalXPos, MyImmPos.Y + NameCalYPos)
                    End Using
                End If
                If Config.VisNDay Then
                    Dim NDaySize As SizeF = g.MeasureString(Now.Day.ToString.ToLower, NDayFont)
                    Using BlackBrush As New SolidBrush(Color.Black)
                        g.DrawString(Now.Day.ToString.ToLower, NDayFont, BlackBrush, (MyImmPos.X + (((MyImmSize.Width / 2) - NDaySize.Width / 2)) + (NDayFontXPos)), MyImmPos.Y + ((MyImmSize.Height / 2) - NDaySize.Height / 2) + NDayFontYPos)
                    End Using
                End If
                NDayFont.Dispose() : NameCalFont.Dispose()
            End If
        Catch ex As Exception
            If Config.Debug Then WriteLog("drateTix DrawCalendar Error: " + ex.Message)
        End Try
    End Sub

    Private Function GetCalName() As String
        ' The localized weekday name comes from Config; the empty default is kept only if no case
        ' matches.
        GetCalName = String.Empty
        Select Case Now.DayOfWeek
            Case DayOfWeek.Sunday
                GetCalName = Config.Cal_Sun
            Case DayOfWeek.Monday
                GetCalName = Config.Cal_Mon
            Case DayOfWeek.Tuesday
                GetCalName = Config.Cal_Tue
            Case DayOfWeek.Wednesday
                GetCalName = Config.Cal_Wed
            Case DayOfWeek.Thursday
                GetCalName = Config.Cal_Thu
            Case DayOfWeek.Friday
                GetCalName = Config.Cal_Fri
            Case DayOfWeek.Saturday
                GetCalName = Config.Cal_Sat
        End Select
    End Function

    Private Sub ExitIcos()
        Try
            ' The target sends the current page bitmap one screen width left or right. A move to a
            ' higher page slides left and a move to a lower page slides right, except that last to
            ' first counts as forward and first to last as backward. With 3 pages, going from page
            ' 3 to page 1 slides left.
            If ViewPage > Config.NewPage Then
                If ViewPage = Config.NPages And Config.NewPage = 1 Then
                    WallIconsNextX = -Screen.PrimaryScreen.Bounds.Width
                Else
                    WallIconsNextX = Screen.PrimaryScreen.Bounds.Width
                End If
            Else
                If ViewPage = 1 And Config.NewPage = Config.NPages Then
                    WallIconsNextX = Screen.PrimaryScreen.Bounds.Width
                Else
                    WallIconsNextX = -Screen.PrimaryScreen.Bounds.Width
                End If
            End If

            ' LoadPage starts the slide in OnPaint, which blocks input until the new page is
            ' built.
            LoadPage = True
            Invalidate()
        Catch ex As Exception
            If Config.Debug Then WriteLog("drateTix ExitIcos Error: " + ex.Message)
        End Try
    End Sub

    Private Sub DrawWallIcons(ByVal Rotation As Integer)
        Dim StepXIcos As Integer, HeightIcos As Integer, PosXIcos As Integer
        Dim NameBrush As SolidBrush, ShadowNameBrush As SolidBrush
        Dim HorizontalDistance As Integer, WallWidth As Integer, MarginXIcos As Integer
        Dim PosYIcos As Integer

        ' The wall width is the short screen side for rotations 0 and 180 and the long side for 90
        ' and 270, whatever Bounds reports now.
        Select Case Rotation
            Case 0, 180
                If Screen.PrimaryScreen.Bounds.Width > Screen.PrimaryScreen.Bounds.Height Then
                    WallWidth = Screen.PrimaryScreen.Bounds.Height
                Else
                    WallWidth = Screen.PrimaryScreen.Bounds.Width
                End If
            Case 90, 270
                If Screen.PrimaryScreen.Bounds.Width > Screen.PrimaryScreen.Bounds.Height Then
                    WallWidth = Screen.PrimaryScreen.Bounds.Width
                Else
                    WallWidth = Screen.PrimaryScreen.Bounds.Height
                End If
        End Select

        Select Case Rotation
            Case 0, 180
                ' The spacing matches drateTix_Load, so the bitmap lines up exactly with the live
                ' buttons that replace it.
                HorizontalDistance = CInt((WallWidth - (Config.NumIcoP * Config.DimLargIco)) / Config.NumIcoP)
            Case 90, 270
                HorizontalDistance = CInt((WallWidth - (Config.NumIcoL * Config.DimLargIco)) / Config.NumIcoL)
        End Select
        StepXIcos = Config.DimLargIco + HorizontalDistance
        MarginXIcos = CInt(HorizontalDistance / 2)

        ' The previous page bitmaps are disposed and the list emptied, so rebuilding does not pile
        ' up bitmaps.
        For Each B In WallIcons
            B.Dispose()
            B = Nothing
        Next
        WallIcons.Clear()

        NameBrush = New SolidBrush(Config.ColorNameIcos)
        ShadowNameBrush = New SolidBrush(Config.ShadowNameIcos)
        For B As Byte = 0 To Config.NPages - 1
            Select Case Rotation
                Case 0, 180
                    ' The bitmap height is rows times row height, with rows rounded up. For
                    ' example, 10 icons at 4 per row give 3 rows. Rows are counted with + 10 in
                    ' both orientations, so landscape rows, which step by + 6, leave spare room at
                    ' the bottom.
                    If (Config.ColPages(B).NIcos + 1) Mod Config.NumIcoP = 0 Then
                        HeightIcos = CInt((Config.DimAltIco + Config.IconTextSize.Height + 10) * ((Config.ColPages(B).NIcos + 1) \ Config.NumIcoP))
                    Else
                        HeightIcos = CInt((Config.DimAltIco + Config.IconTextSize.Height + 10) * ((Config.ColPages(B).NIcos + 1) \ Config.NumIcoP + 1))
                    End If
                Case 90, 270
                    If (Config.ColPages(B).NIcos + 1) Mod Config.NumIcoL = 0 Then
                        HeightIcos = CInt((Config.DimAltIco + Config.IconTextSize.Height + 10) * ((Config.ColPages(B).NIcos + 1) \ Config.NumIcoL))
                    Else
                        HeightIcos = CInt((Config.DimAltIco + Config.IconTextSize.Height + 10) * ((Config.ColPages(B).NIcos + 1) \ Config.NumIcoL + 1))
                    End If
            End Select

            Using BMP As New Bitmap(WallWidth, HeightIcos)
                Using GR As Graphics = Graphics.FromImage(BMP)
                    If WallBackImage Then
                        ' Magenta is the key colour OnPaint removes when a wallpaper is in use.
                        ' Otherwise the background colour is filled in and drawn opaque.
                        GR.Clear(Color.Magenta)
                    Else
                        GR.Clear(Config.BackCol)
                    End If
                    PosXIcos = MarginXIcos
                    PosYIcos = 0
                    For A As Byte = 0 To Config.ColPages(B).NIcos

                        Using IconeTras As New Imaging.ImageAttributes
                            Dim IcoBmp As Bitmap = Config.ColPages(B).Icos(A)
                            ' Each icon's top-left pixel is treated as its transparent colour.
                            IconeTras.SetColorKey(IcoBmp.GetPixel(0, 0), IcoBmp.GetPixel(0, 0))
                            GR.DrawImage(Config.ColPages(B).Icos(A), New Rectangle(PosXIcos, PosYIcos, _
                                Config.DimLargIco, Config.DimAltIco), 0, 0, _
                                IcoBmp.Width, IcoBmp.Height, GraphicsUnit.Pixel, IconeTras)

                            If Config.ColPages(B).TypeIco(A) = "Calendar" Then
                                ' The calendar date is drawn into the bitmap in its unpushed
                                ' layout, so sliding pages show it too.
                                DrawCalendar(GR, False, New Point(PosXIcos, PosYIcos), New Size(Config.DimLargIco, Config.DimAltIco))
                            End If

                            If Config.ShowNameIcos Then
                                Dim NameW As SizeF = GR.MeasureString(Config.ColPages(B).Names(A), Config.IcoFont)
                                GR.DrawString(Config.ColPages(B).Names(A), Config.IcoFont, ShadowNameBrush, PosXIcos - ((NameW.Width - Config.DimLargIco) / 2) + 1, _
                                    PosYIcos + Config.DimAltIco + 2)
                                GR.DrawString(Config.ColPages(B).Names(A), Config.IcoFont, NameBrush, PosXIcos - ((NameW.Width - Config.DimLargIco) / 2), _
                            PosYIcos + Config.DimAltIco + 1)
                            End If
                            IcoBmp = Nothing
                        End Using

                        ' The grid advances the same way as in drateTix_Load, including the
                        ' tighter landscape rows.
                        Select Case Rotation
                            Case 0, 180
                                If (A + 1) Mod Config.NumIcoP = 0 Then
                                    PosYIcos = CInt(PosYIcos + (Config.DimAltIco + Config.IconTextSize.Height + 10))
                                    PosXIcos = MarginXIcos
                                Else
                                    PosXIcos += StepXIcos
                                End If
                            Case 90, 270
                                If (A + 1) Mod Config.NumIcoL = 0 Then
                                    PosYIcos = CInt(PosYIcos + (Config.DimAltIco + Config.IconTextSize.Height + 6))
                                    PosXIcos = MarginXIcos
                                Else
                                    PosXIcos += StepXIcos
                                End If
                        End Select
                    Next
                End Using
                ' A clone is stored because the Using block disposes BMP when it ends.
                WallIcons.Add(BMP.Clone)
            End Using
        Next
        NameBrush.Dispose() : ShadowNameBrush.Dispose()
    End Sub
End Class
