' Builds the phone status bar from device state. The Get functions read SystemState or the
' registry and map each state to one of the bitmaps loaded below, in a normal look and a settings
' look. SetAndDrawTopIcons calls every getter in both looks, lays the paired buttons out, and
' measures and draws the operator name and clock. It then swaps freshly drawn TopBarBMP and
' TopBarBMPSet bitmaps into the shared fields. Getter failures are caught and give Nothing or
' False, so the matching icon is simply hidden.
Option Explicit On
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports Microsoft.WindowsMobile.Status
Imports Microsoft.Win32

Module Phone

    ''' <summary>
    ''' Every icon is loaded once, when the module is first used, from Config.DirGfx. A missing or
    ''' unreadable file makes module initialization itself fail, outside any of the Try blocks
    ''' below.
    ''' </summary>
    Private Dsk As Bitmap = New Bitmap(IO.Path.Combine(Config.DirGfx, "Desktop.bmp"))
    Private WiFi As Bitmap = New Bitmap(IO.Path.Combine(Config.DirGfx, "WiFi.bmp"))
    Private Bluetooth As Bitmap = New Bitmap(IO.Path.Combine(Config.DirGfx, "Bluetooth.bmp"))
    Private Alarm As Bitmap = New Bitmap(IO.Path.Combine(Config.DirGfx, "alarm.bmp"))
    Private VolSi As Bitmap = New Bitmap(IO.Path.Combine(Config.DirGfx, "VolSi.bmp"))
    Private Vibro As Bitmap = New Bitmap(IO.Path.Combine(Config.DirGfx, "Vibro.bmp"))
    Private VolNo As Bitmap = New Bitmap(IO.Path.Combine(Config.DirGfx, "VolNo.bmp"))
    Private Bat As Bitmap = New Bitmap(IO.Path.Combine(Config.DirGfx, "bat.bmp"))
    Private BatLow_Charge As Bitmap = New Bitmap(IO.Path.Combine(Config.DirGfx, "batlow_charge.bmp"))
    Private BatLow As Bitmap = New Bitmap(IO.Path.Combine(Config.DirGfx, "batlow.bmp"))
    Private BatMed_Charge As Bitmap = New Bitmap(IO.Path.Combine(Config.DirGfx, "batmed_charge.bmp"))
    Private BatMed As Bitmap = New Bitmap(IO.Path.Combine(Config.DirGfx, "batmed.bmp"))
    Private BatHigh_Charge As Bitmap = New Bitmap(IO.Path.Combine(Config.DirGfx, "bathigh_charge.bmp"))
    Private BatHigh As Bitmap = New Bitmap(IO.Path.Combine(Config.DirGfx, "bathigh.bmp"))
    Private BatVeryHigh_Charge As Bitmap = New Bitmap(IO.Path.Combine(Config.DirGfx, "batveryhigh_charge.bmp"))
    Private BatVeryHigh As Bitmap = New Bitmap(IO.Path.Combine(Config.DirGfx, "batveryhigh.bmp"))
    Private BatVeryLow_Charge As Bitmap = New Bitmap(IO.Path.Combine(Config.DirGfx, "batverylow_charge.bmp"))
    Private BatVeryLow As Bitmap = New Bitmap(IO.Path.Combine(Config.DirGfx, "batverylow.bmp"))
    Private LineaVeryHigh As Bitmap = New Bitmap(IO.Path.Combine(Config.DirGfx, "LineaVeryHigh.bmp"))
    Private LineaHigh As Bitmap = New Bitmap(IO.Path.Combine(Config.DirGfx, "LineaHigh.bmp"))
    Private LineaMed As Bitmap = New Bitmap(IO.Path.Combine(Config.DirGfx, "LineaMed.bmp"))
    Private LineaLow As Bitmap = New Bitmap(IO.Path.Combine(Config.DirGfx, "LineaLow.bmp"))
    Private LineaVeryLow As Bitmap = New Bitmap(IO.Path.Combine(Config.DirGfx, "LineaVeryLow.bmp"))

    ''' <summary>
    ''' Settings-look counterparts of the icons above, picked when a getter is called with Settings
    ''' = True.
    ''' </summary>
    Private DskSet As Bitmap = New Bitmap(IO.Path.Combine(Config.DirGfx, "Desktop_settings.bmp"))
    Private WiFiSet As Bitmap = New Bitmap(IO.Path.Combine(Config.DirGfx, "WiFi_settings.bmp"))
    Private BluetoothSet As Bitmap = New Bitmap(IO.Path.Combine(Config.DirGfx, "Bluetooth_settings.bmp"))
    Private AlarmSet As Bitmap = New Bitmap(IO.Path.Combine(Config.DirGfx, "alarm_settings.bmp"))
    Private VolSiSet As Bitmap = New Bitmap(IO.Path.Combine(Config.DirGfx, "VolSi_settings.bmp"))
    Private VibroSet As Bitmap = New Bitmap(IO.Path.Combine(Config.DirGfx, "Vibro_settings.bmp"))
    Private VolNoSet As Bitmap = New Bitmap(IO.Path.Combine(Config.DirGfx, "VolNo_settings.bmp"))
    Private BatSet As Bitmap = New Bitmap(IO.Path.Combine(Config.DirGfx, "bat_settings.bmp"))
    Private BatLowSet_Charge As Bitmap = New Bitmap(IO.Path.Combine(Config.DirGfx, "batlow_charge_settings.bmp"))
    Private BatLowSet As Bitmap = New Bitmap(IO.Path.Combine(Config.DirGfx, "batlow_settings.bmp"))
    Private BatMedSet_Charge As Bitmap = New Bitmap(IO.Path.Combine(Config.DirGfx, "batmed_charge_settings.bmp"))
    Private BatMedSet As Bitmap = New Bitmap(IO.Path.Combine(Config.DirGfx, "batmed_settings.bmp"))
    Private BatHighSet_Charge As Bitmap = New Bitmap(IO.Path.Combine(Config.DirGfx, "bathigh_charge_settings.bmp"))
    Private BatHighSet As Bitmap = New Bitmap(IO.Path.Combine(Config.DirGfx, "bathigh_settings.bmp"))
    Private BatVeryHighSet_Charge As Bitmap = New Bitmap(IO.Path.Combine(Config.DirGfx, "batveryhigh_charge_settings.bmp"))
    Private BatVeryHighSet As Bitmap = New Bitmap(IO.Path.Combine(Config.DirGfx, "batveryhigh_settings.bmp"))
    Private BatVeryLowSet_Charge As Bitmap = New Bitmap(IO.Path.Combine(Config.DirGfx, "batverylow_charge_settings.bmp"))
    Private BatVeryLowSet As Bitmap = New Bitmap(IO.Path.Combine(Config.DirGfx, "batverylow_settings.bmp"))
    Private LineaVeryHighSet As Bitmap = New Bitmap(IO.Path.Combine(Config.DirGfx, "LineaVeryHigh_settings.bmp"))
    Private LineaHighSet As Bitmap = New Bitmap(IO.Path.Combine(Config.DirGfx, "LineaHigh_settings.bmp"))
    Private LineaMedSet As Bitmap = New Bitmap(IO.Path.Combine(Config.DirGfx, "LineaMed_settings.bmp"))
    Private LineaLowSet As Bitmap = New Bitmap(IO.Path.Combine(Config.DirGfx, "LineaLow_settings.bmp"))
    Private LineaVeryLowSet As Bitmap = New Bitmap(IO.Path.Combine(Config.DirGfx, "LineaVeryLow_settings.bmp"))
    ''' <summary>
    ''' Both bars are rebuilt and replaced by each SetAndDrawTopIcons call, which disposes the
    ''' previous bitmaps. A reference kept from before a rebuild must not be drawn afterwards.
    ''' </summary>
    Public TopBarBMP As Bitmap
    Public TopBarBMPSet As Bitmap

    ''' <summary>
    ''' Buttons come in pairs, one per look. SetAndDrawTopIcons gives both buttons of a pair the
    ''' same position, size and visibility, and each its own image.
    ''' </summary>
    Public Batteria As New drateTixButton("Batteria")
    Public BatteriaSet As New drateTixButton("BatteriaSet")
    Public LineaBmp As New drateTixButton("Linea")
    Public LineaBmpSet As New drateTixButton("LineaSet")
    Public LineaTxt As Windows.Forms.Label
    Public Altoparlante As New drateTixButton("Altoparlante")
    Public AltoparlanteSet As New drateTixButton("AltoparlanteSet")
    Public BT As New drateTixButton("BT")
    Public BTSet As New drateTixButton("BTSet")
    Public WF As New drateTixButton("WF")
    Public WFSet As New drateTixButton("WFSet")
    Public Desktop As New drateTixButton("Desktop")
    Public DesktopSet As New drateTixButton("DesktopSet")
    Public AlarmBmp As New drateTixButton("Alarm")
    Public AlarmBmpSet As New drateTixButton("AlarmSet")

    ''' <summary>
    ''' Set by SetAndDrawTopIcons. Ora is the clock text at the last rebuild, OraRect and
    ''' OperatorRect are the clock and operator areas in bar coordinates, and TopTextSize is the
    ''' measured clock text.
    ''' </summary>
    Public Ora As String
    Public OraRect As Rectangle
    Public OperatorRect As Rectangle
    Public TopTextSize As SizeF


    ''' <summary>
    ''' Returns the Dsk icon only while at least one connection is counted, otherwise Nothing, which
    ''' hides the button.
    ''' </summary>
    Public Function GetConn(ByVal Settings As Boolean) As Bitmap
        Dim conn As Bitmap = Nothing
        Try
            If ConnActive() Then
                If Settings = True Then
                    conn = DskSet
                Else
                    conn = Dsk
                End If
            End If
        Catch ex As Exception
            ' The exception is swallowed and logged only when Debug is set. conn stays Nothing, so
            ' a failure looks the same as having no connection.
            If Debug Then Utils.WriteLog("Phone GetConn Error: " & ex.Message)
        End Try
        Return conn
    End Function

    Public Function ConnActive() As Boolean
        Dim conn As Boolean = False
        Try
            ' Any positive connection count counts as connected, whatever kind the connection is.
            If SystemState.ConnectionsCount > 0 Then
                conn = True
            End If
        Catch ex As Exception
            If Debug Then Utils.WriteLog("Phone ConnActive Error: " & ex.Message)
        End Try
        Return conn
    End Function

    Public Function GetWF(ByVal Settings As Boolean) As Bitmap
        Try
            If WFActive() Then
                If Settings = True Then
                    Return WiFiSet
                Else
                    Return WiFi
                End If
            End If
        Catch ex As Exception
            If Debug Then Utils.WriteLog("Phone GetWF Error: " & ex.Message)
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' The default "1" makes a missing Wifi value read as off. Every value other than "5" and "1"
    ''' counts as on.
    ''' </summary>
    Public Function WFActive() As Boolean
        Dim WF As Boolean = False
        Try
            Dim state As String = CStr(Registry.GetValue("HKEY_LOCAL_MACHINE\" & "System\State\Hardware", "Wifi", "1"))

            If state <> "5" And state <> "1" Then WF = True
        Catch ex As Exception
            If Debug Then Utils.WriteLog("Phone WFActive Error: " & ex.Message)
        End Try
        Return WF
    End Function

    Public Function GetBT(ByVal Settings As Boolean) As Bitmap
        Try
            If BTActive() Then
                If Settings = True Then
                    Return BluetoothSet
                Else
                    Return Bluetooth
                End If
            End If
        Catch ex As Exception
            If Debug Then Utils.WriteLog("Phone GetBT Error: " & ex.Message)
        End Try
        Return Nothing
    End Function

    Public Function BTActive() As Boolean
        Dim bt As Boolean = False
        Try
            ' Bluetooth counts as on only when both values agree. The hardware state must differ
            ' from "8" and the power state from "0". The defaults make either missing value read
            ' as off.
            Dim state As String = CStr(Registry.GetValue("HKEY_LOCAL_MACHINE\" & "System\State\Hardware", "Bluetooth", "8"))
            Dim statePower As String = CStr(Registry.GetValue("HKEY_LOCAL_MACHINE\" & "System\CurrentControlSet\Control\Power\State", "Bluetooth", "0"))

            If state <> "8" And statePower <> "0" Then bt = True
        Catch ex As Exception
            If Debug Then Utils.WriteLog("Phone BTActive Error: " & ex.Message)
        End Try
        Return bt
    End Function

    Public Function GetAlarm(ByVal Settings As Boolean) As Bitmap
        Try
            If AlarmActive() Then
                If Settings = True Then
                    Return AlarmSet
                Else
                    Return Alarm
                End If
            End If
        Catch ex As Exception
            If Debug Then Utils.WriteLog("Phone GetAlarm Error: " & ex.Message)
        End Try
        Return Nothing
    End Function

    Public Function AlarmActive() As Boolean
        Dim Alarm As Boolean = False
        Try
            ' Only the presence of a Next value matters; its content is never inspected. Once it
            ' is present, the alarm icon shows.
            If Not Registry.GetValue("HKEY_CURRENT_USER\" & "System\State\Shell\Alarms", "Next", Nothing) Is Nothing Then
                Alarm = True
            Else
                Alarm = False
            End If
        Catch ex As Exception
            If Debug Then Utils.WriteLog("Phone AlarmActive Error: " & ex.Message)
        End Try
        Return Alarm
    End Function

    Public Function GetRing(ByVal Settings As Boolean) As Bitmap
        Try
            ' The ring mode picks the icon: "0" normal, "1" vibrate, "2" silent, matching the
            ' labels in GetRingTxt. Any other value matches no case and returns Nothing, hiding
            ' the button.
            Dim RingType As String = CStr(Registry.GetValue("HKEY_CURRENT_USER\ControlPanel\Notifications\ShellOverrides", "Mode", "0"))
            Select Case RingType
                Case "0"
                    If Settings = True Then
                        Return VolSiSet
                    Else
                        Return VolSi
                    End If
                Case "1"
                    If Settings = True Then
                        Return VibroSet
                    Else
                        Return Vibro
                    End If
                Case "2"
                    If Settings = True Then
                        Return VolNoSet
                    Else
                        Return VolNo
                    End If
            End Select
        Catch ex As Exception
            If Debug Then Utils.WriteLog("Phone GetRing Error: " & ex.Message)
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Uses the same registry value and cases as GetRing, so both must change together. An unknown
    ''' mode returns Nothing.
    ''' </summary>
    Public Function GetRingTxt() As String
        Try
            Dim RingType As String = CStr(Registry.GetValue("HKEY_CURRENT_USER\ControlPanel\Notifications\ShellOverrides", "Mode", "0"))
            Select Case RingType
                Case "0"
                    Return "Normal"
                Case "1"
                    Return "Vibro"
                Case "2"
                    Return "Silent"
            End Select
        Catch ex As Exception
            If Debug Then Utils.WriteLog("Phone GetRingTxt Error: " & ex.Message)
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Both branches pick the same level and charging pair. The settings branch returns at once;
    ''' the other assigns batImage and returns it after the Try. A level outside the five listed,
    ''' for example an unknown strength, falls back to the plain bat icon.
    ''' </summary>
    Public Function GetBatteria(ByVal Settings As Boolean) As Bitmap
        Dim batImage As Bitmap = Nothing
        Try
            If Settings = True Then
                Select Case SystemState.PowerBatteryStrength
                    Case Microsoft.WindowsMobile.Status.BatteryLevel.Low
                        ' The charging state is read again in each case instead of once up front.
                        ' Only BatteryState.Charging selects the _charge variant.
                        If SystemState.PowerBatteryState = BatteryState.Charging Then
                            Return BatLowSet_Charge
                        Else
                            Return BatLowSet
                        End If
                    Case Microsoft.WindowsMobile.Status.BatteryLevel.Medium
                        If SystemState.PowerBatteryState = BatteryState.Charging Then
                            Return BatMedSet_Charge
                        Else
                            Return BatMedSet
                        End If
                    Case Microsoft.WindowsMobile.Status.BatteryLevel.High
                        If SystemState.PowerBatteryState = BatteryState.Charging Then
                            Return BatHighSet_Charge
                        Else
                            Return BatHighSet
                        End If
                    Case Microsoft.WindowsMobile.Status.BatteryLevel.VeryHigh
                        If SystemState.PowerBatteryState = BatteryState.Charging Then
                            Return BatVeryHighSet_Charge
                        Else
                            Return BatVeryHighSet
                        End If
                    Case Microsoft.WindowsMobile.Status.BatteryLevel.VeryLow
                        If SystemState.PowerBatteryState = BatteryState.Charging Then
                            Return BatVeryLowSet_Charge
                        Else
                            Return BatVeryLowSet
                        End If
                    Case Else
                        Return BatSet
                End Select
            Else
                Select Case SystemState.PowerBatteryStrength
                    Case Microsoft.WindowsMobile.Status.BatteryLevel.Low
                        If SystemState.PowerBatteryState = BatteryState.Charging Then
                            batImage = BatLow_Charge
                        Else
                            batImage = BatLow
                        End If
                    Case Microsoft.WindowsMobile.Status.BatteryLevel.Medium
                        If SystemState.PowerBatteryState = BatteryState.Charging Then
                            batImage = BatMed_Charge
                        Else
                            batImage = BatMed
                        End If
                    Case Microsoft.WindowsMobile.Status.BatteryLevel.High
                        If SystemState.PowerBatteryState = BatteryState.Charging Then
                            batImage = BatHigh_Charge
                        Else
                            batImage = BatHigh
                        End If
                    Case Microsoft.WindowsMobile.Status.BatteryLevel.VeryHigh
                        If SystemState.PowerBatteryState = BatteryState.Charging Then
                            batImage = BatVeryHigh_Charge
                        Else
                            batImage = BatVeryHigh
                        End If
                    Case Microsoft.WindowsMobile.Status.BatteryLevel.VeryLow
                        If SystemState.PowerBatteryState = BatteryState.Charging Then
                            batImage = BatVeryLow_Charge
                        Else
                            batImage = BatVeryLow
                        End If
                    Case Else
                        batImage = Bat
                End Select
            End If
        Catch ex As Exception
            If Debug Then Utils.WriteLog("Phone GetBatteria Error: " & ex.Message)
        End Try
        Return batImage
    End Function

    Public Function GetBatteriaTxt() As String
        ' The first assignment sits outside the Try, so a failure reading the strength reaches the
        ' caller. The result is the enum name, for example "High", and becomes "High_charge" while
        ' charging.
        GetBatteriaTxt = SystemState.PowerBatteryStrength.ToString
        Try
            If SystemState.PowerBatteryState = BatteryState.Charging Then
                GetBatteriaTxt = SystemState.PowerBatteryStrength.ToString & "_charge"
            End If
        Catch ex As Exception
            If Debug Then Utils.WriteLog("Phone GetBatteriaTxt Error: " & ex.Message)
        End Try
    End Function

    Public Function GetLineaBmp(ByVal Settings As Boolean) As Bitmap
        Dim Linea As Bitmap = Nothing
        Try
            ' Cases are tried in order with strict greater-than, so the first match wins. For
            ' example, 95 gives VeryHigh, exactly 90 gives High, 31 gives Low and 30 gives
            ' VeryLow. A value of 0 or below matches nothing and returns Nothing, hiding the
            ' signal icon.
            Select Case SystemState.PhoneSignalStrength
                Case Is > 90
                    If Settings = True Then
                        Return LineaVeryHighSet
                    Else
                        Linea = LineaVeryHigh
                    End If
                Case Is > 70
                    If Settings = True Then
                        Return LineaHighSet
                    Else
                        Linea = LineaHigh
                    End If
                Case Is > 50
                    If Settings = True Then
                        Return LineaMedSet
                    Else
                        Linea = LineaMed
                    End If
                Case Is > 30
                    If Settings = True Then
                        Return LineaLowSet
                    Else
                        Linea = LineaLow
                    End If
                Case Is > 0
                    If Settings = True Then
                        Return LineaVeryLowSet
                    Else
                        Linea = LineaVeryLow
                    End If
            End Select
        Catch ex As Exception
            If Debug Then Utils.WriteLog("Phone GetLineaBmp Error: " & ex.Message)
        End Try
        Return Linea
    End Function

    ''' <summary>
    ''' Mirrors the thresholds of GetLineaBmp, so both need to change together. A strength of 0 or
    ''' below returns Nothing.
    ''' </summary>
    Public Function GetLineaBmpTxT() As String
        Try
            Select Case SystemState.PhoneSignalStrength
                Case Is > 90
                    Return ">90"
                Case Is > 70
                    Return ">70"
                Case Is > 50
                    Return ">50"
                Case Is > 30
                    Return ">30"
                Case Is > 0
                    Return ">0"
            End Select
        Catch ex As Exception
            If Debug Then Utils.WriteLog("Phone GetLineaBmpTxT Error: " & ex.Message)
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Returns a new Label each call, and the caller owns and must dispose it. Left uses LineaBmp's
    ''' current position, which is the one set by the previous layout.
    ''' </summary>
    Public Function GetLineaTxt() As Windows.Forms.Label
        Dim linea As New Windows.Forms.Label
        Try
            ' An empty operator name shows "NO SERVICE" at the left margin instead of after the
            ' signal icon.
            If SystemState.PhoneOperatorName <> String.Empty Then
                linea.Text = SystemState.PhoneOperatorName.ToUpper
                linea.Left = LineaBmp.GetPos.X + LineaBmp.Width + (1 * Scala)
            Else
                linea.Left = (1 * Scala)
                linea.Text = "NO SERVICE"
            End If
        Catch ex As Exception
            If Debug Then Utils.WriteLog("Phone GetLineaTxt Error: " & ex.Message)
        End Try
        Return linea
    End Function

    ''' <summary>
    ''' Builds the status bar twice, TopBarBMP in the top bar colours and TopBarBMPSet in the settings
    ''' look, and places the status buttons where both bars draw their images.
    ''' </summary>
    Public Sub SetAndDrawTopIcons(ByVal frm As Windows.Forms.Form)
        Try
            ' The bars span the full width of the primary screen.
            Dim DW As Integer = Windows.Forms.Screen.PrimaryScreen.Bounds.Width
            Dim Operatore As String
            ' Only the label's text is used; the Label is disposed right away.
            Using Linea As Windows.Forms.Label = GetLineaTxt()
                Operatore = Linea.Text
            End Using

            Dim OperatorSize As SizeF
            ' The clock text is captured only here, so the bar shows a new time only after this
            ' method runs again.
            Ora = Now.ToShortTimeString
            ' The 1x1 bitmap exists only to obtain a Graphics for measuring text before the real
            ' bar size is known.
            Using Tmp As New Bitmap(1, 1), G As Graphics = Graphics.FromImage(Tmp)
                TopTextSize = G.MeasureString(Ora, TopFont)
                OperatorSize = G.MeasureString(Operatore, TopFont)
            End Using
            ' Bar height is the clock text height plus 4*Scala. For example, a text height of 13.6
            ' with Scala 2 gives CInt(13.6) = 14, plus 8, for a bar of 22.
            Dim BarH As Integer = CInt(TopTextSize.Height) + 4 * Scala

            'Left: signal and operator; centre: clock; right, from the edge: battery, ring, connection, WiFi, Bluetooth, alarm
            Dim PosLeft As Integer = 1 * Scala
            ' Right-hand icons are packed leftward from here, so PosRight only decreases during
            ' the loop.
            Dim PosRight As Integer = DW - 1 * Scala
            ' The four arrays are parallel and index 0 is the only left-aligned slot. Every later
            ' index is placed further left than the one before, so the battery sits at the right
            ' edge. Reordering or resizing one array requires the same change in the others.
            Dim Buttons As drateTixButton() = {LineaBmp, Batteria, Altoparlante, Desktop, WF, BT, AlarmBmp}
            Dim ButtonsSet As drateTixButton() = {LineaBmpSet, BatteriaSet, AltoparlanteSet, DesktopSet, WFSet, BTSet, AlarmBmpSet}
            ' Each getter runs twice, once per look, so device state is read twice per rebuild.
            Dim Images As Bitmap() = {GetLineaBmp(False), GetBatteria(False), GetRing(False), GetConn(False), GetWF(False), GetBT(False), GetAlarm(False)}
            Dim ImagesSet As Bitmap() = {GetLineaBmp(True), GetBatteria(True), GetRing(True), GetConn(True), GetWF(True), GetBT(True), GetAlarm(True)}
            For B As Integer = 0 To Buttons.Length - 1
                Dim Pos As Point
                ' A hidden button is parked at PosLeft with y 0 and takes no space. The remaining
                ' icons close up with no gap.
                If Images(B) Is Nothing Then
                    Pos = New Point(PosLeft, 0)
                ElseIf B = 0 Then
                    ' The signal icon is centred vertically. For example, with BarH 22 and an icon
                    ' 16 high, y is (22 - 16) \ 2 = 3. PosLeft advances by the width with no gap;
                    ' the gap before the operator text is added later.
                    Pos = New Point(PosLeft, (BarH - Images(B).Height) \ 2)
                    PosLeft += Images(B).Width
                Else
                    ' PosRight moves left by the width plus one gap before placing. For example,
                    ' with DW 480 and Scala 2, PosRight starts at 478, and a battery 20 wide is
                    ' placed at 478 - 22 = 456. A ring icon 16 wide then goes to 456 - 18 = 438.
                    PosRight -= Images(B).Width + 1 * Scala
                    Pos = New Point(PosRight, (BarH - Images(B).Height) \ 2)
                End If
                ' Both buttons of a pair take position, size and visibility from the normal-look
                ' image. The settings bitmap is expected to have the same size.
                For Each Btn As drateTixButton In New drateTixButton() {Buttons(B), ButtonsSet(B)}
                    Btn.Visible = Images(B) IsNot Nothing
                    Btn.SetPos(Pos)
                    If Btn.Visible Then
                        Btn.Width = Images(B).Width
                        Btn.Height = Images(B).Height
                    End If
                Next
                ' Images are assigned after layout; each look gets its own image while sharing one
                ' position.
                Buttons(B).Image = Images(B)
                ButtonsSet(B).Image = ImagesSet(B)
            Next

            ' The operator text starts one gap after the signal icon. When the signal icon is
            ' hidden, PosLeft is still 1*Scala, so the text starts at 2*Scala.
            Dim OperatorX As Integer = PosLeft + (1 * Scala)
            OperatorRect = New Rectangle(OperatorX, 0, CInt(OperatorSize.Width), BarH)
            ' The clock is centred on the screen width. For example, with DW 480 and text 60 wide,
            ' X is (480 - 60) / 2 = 210.
            OraRect = New Rectangle(CInt((DW - TopTextSize.Width) / 2), 0, CInt(TopTextSize.Width), BarH)

            ' Drawing goes into new bitmaps, which replace the shared fields only once complete.
            ' Readers of TopBarBMP never see a half-drawn bar.
            Dim NewBar As New Bitmap(DW, BarH)
            Dim NewBarSet As New Bitmap(DW, BarH)
            ' TopBarTransp is clamped to 0..255 and used as the alpha of ColorTopBar. For example,
            ' 300 becomes 255 and -5 becomes 0. The settings bar uses BackSet and white text
            ' instead.
            Using G As Graphics = Graphics.FromImage(NewBar), GSet As Graphics = Graphics.FromImage(NewBarSet), _
                  BarBrush As New SolidBrush(Color.FromArgb(Math.Max(0, Math.Min(255, TopBarTransp)), ColorTopBar)), _
                  TextBrush As New SolidBrush(ColorTextTop), TextBrushSet As New SolidBrush(Color.White)
                G.FillRectangle(BarBrush, 0, 0, DW, BarH)
                GSet.FillRectangle(BackSet, 0, 0, DW, BarH)
                For B As Integer = 0 To Buttons.Length - 1
                    ' Icons are painted after the background fill and before the text, so the text
                    ' draws on top of them.
                    Buttons(B).Paint(G)
                    ButtonsSet(B).Paint(GSet)
                Next
                ' The clock's measured height centres both strings, including the operator name.
                Dim TextY As Single = (BarH - TopTextSize.Height) / 2
                G.DrawString(Operatore, TopFont, TextBrush, OperatorX, TextY)
                G.DrawString(Ora, TopFont, TextBrush, OraRect.X, TextY)
                GSet.DrawString(Operatore, TopFont, TextBrushSet, OperatorX, TextY)
                GSet.DrawString(Ora, TopFont, TextBrushSet, OraRect.X, TextY)
            End Using
            ' The previous bars are disposed only after the new ones are fully drawn, just before
            ' the swap.
            If TopBarBMP IsNot Nothing Then TopBarBMP.Dispose()
            If TopBarBMPSet IsNot Nothing Then TopBarBMPSet.Dispose()
            TopBarBMP = NewBar
            TopBarBMPSet = NewBarSet
        Catch ex As Exception
            If Debug Then Utils.WriteLog("Phone SetAndDrawTopIcons Error: " & ex.Message)
        End Try
    End Sub

End Module
