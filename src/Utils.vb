' Holds the shared helpers of a Windows CE program that shows icons on pages and a bottom bar:
' native drawing through coredll, icon extraction, volume and sound, settings, language texts and
' file dialogs. Settings are strings under one HKEY_LOCAL_MACHINE key, with Pages and BottomBar
' subkeys for icon data. SaveSettings writes them there or to a 'Name=Value|Folder' text file,
' which LoadSettings(FileName) replays into the registry. LoadSettings() then fills Config,
' including NPages and NIcosPage, and LoadAllPages builds Config.ColPages and Config.BottomColIcos
' from those keys. Most methods catch and log their own errors, so failures show up as default,
' empty or partial results.
Imports Microsoft.Win32
Imports System.IO
Imports System.Runtime.InteropServices

''' <summary>
''' Being a Module, its members are shared and called unqualified from anywhere in the program; it
''' holds no fields of its own, and every setting, image and text it reads or fills lives in Config.
''' </summary>
Module Utils
#Region "API"
''' <summary>
''' Windows CE exports its GDI calls from coredll.dll, so the declarations bind there; BitBlt copies
''' a rectangle of pixels between two device contexts and returns False on failure, a result
''' GetScreenshot does not check.
''' </summary>
Public Declare Function BitBlt Lib "coredll.dll" _
    (ByVal hdc As IntPtr, ByVal nXDest As Integer, ByVal nYDest As Integer, _
    ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal hdcSrc As IntPtr, _
    ByVal nXSrc As Integer, ByVal nYSrc As Integer, ByVal dwRop As Integer) As Boolean
    ''' <summary>
    ''' Raster operation for BitBlt that makes destination pixels a plain copy of the source pixels,
    ''' with no mixing.
    ''' </summary>
    Public Const SRCCOPY As Integer = &HCC0020

    ''' <summary>
    ''' Fills the two arrays with icon handles taken from a file, starting at nIconIndex and taking
    ''' up to nIcons; every non-zero handle returned belongs to the caller and has to be released
    ''' with DestroyIcon, which ExtractIconFromExe does in its Finally block.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("coredll.dll")> _
    Private Function ExtractIconEx(ByVal szFileName As String, ByVal nIconIndex As Integer, ByVal phiconLarge() As IntPtr, ByVal phiconSmall() As IntPtr, ByVal nIcons As UInteger) As Integer
    End Function
    ''' <summary>
    ''' Frees a handle obtained from ExtractIconEx; nothing may use the handle afterwards, which is
    ''' why ExtractIconFromExe clones the Icon before reaching its Finally.
    ''' </summary>
    <System.Runtime.InteropServices.DllImport("coredll.dll", SetLastError:=True)> _
    Private Function DestroyIcon(ByVal hIcon As IntPtr) As Integer
    End Function

    'API Trasparenza
    <System.Runtime.InteropServices.DllImport("coredll.dll")> _
    Function AlphaBlend(ByVal hdcDest As IntPtr, ByVal xDest As Int32, _
        ByVal yDest As Int32, ByVal cxDest As Int32, ByVal cyDest As Int32, _
        ByVal hdcSrc As IntPtr, ByVal xSrc As Int32, ByVal ySrc As Int32, _
        ByVal cxSrc As Int32, ByVal cySrc As Int32, _
        ByVal blendFunction As BlendFunction) As Int32
    End Function

    ''' <summary>
    ''' These byte enums name the values allowed in the BlendFunction fields: AC_SRC_OVER is the
    ''' only blend operation AlphaBlend defines and the flags byte has to be zero.
    ''' </summary>
    Public Enum BlendOperation As Byte
        AC_SRC_OVER = &H0
    End Enum
    Public Enum BlendFlags As Byte
        Zero = &H0
    End Enum
    ''' <summary>
    ''' Constant alpha applied to every source pixel: 0 leaves the destination unchanged, 255 uses
    ''' the source at full strength, and values between mix in proportion, which is why DrawAlpha
    ''' can pass any value it has clamped to 0..255.
    ''' </summary>
    Public Enum SourceConstantAlpha As Byte
        Transparent = &H0
        'BlendFactor ranges between 1 and 255. 
        Opaque = &HFF
    End Enum
    Public Enum AlphaFormat As Byte
        'Premultiplied transparency is different to normal transparency. 
        'With normal transparency you can have an RGB value of 0,255,0 with 
        'an alpha value of 128. However, with premultiplied transparency the 
        'RGB values have been combined with the alpha channel so to produce 
        '50% transparency you get an RGB of 0,128,0.
        'However, when you load an image from a file in GDI+ it is loaded 
        'as normal transparency.
        'AC_SRC_ALPHA: When you set this value, the source bitmap must have 32bpp format
        'with alpha channel (255 for fully opaque and 0 for fully transparent).
        AC_SRC_ALPHA = &H1
    End Enum
    ''' <summary>
    ''' Sequential layout keeps the four bytes in the native order (operation, flags, constant
    ''' alpha, alpha format), so AlphaBlend receives the structure by value as one 32-bit block;
    ''' reordering the fields would change what the native call reads.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)> _
    Public Structure BlendFunction
        Public BlendOp As Byte
        Public BlendFlags As Byte
        Public SourceConstantAlpha As Byte
        Public AlphaFormat As Byte
    End Structure
#End Region
#Region "Stucture"
    'API Capture screen
    Public Function GetScreenshot(ByVal gx As Graphics, ByVal rect As Rectangle) As Bitmap
        ' The bitmap is created outside the Try, so an empty or invalid rect throws to the caller,
        ' while any later failure is only logged and returns this bitmap still blank at the
        ' requested size.
        Dim bmp As Bitmap = New Bitmap(rect.Width, rect.Height)
        Try
            Dim gx2 As Graphics = Graphics.FromImage(bmp)
            ' Both device contexts are taken before the copy and handed back in the Finally, even
            ' if BitBlt raises, because neither Graphics may be drawn on or disposed while its hdc
            ' is held.
            Dim hdcDest As IntPtr = gx2.GetHdc(), hdcSrc As IntPtr = gx.GetHdc()
            Try
                ' Copies from rect.Left/rect.Top of the source to 0,0 of the new bitmap; e.g. rect
                ' (10, 20, 100, 50) yields a 100x50 bitmap holding source pixels x 10..109 and y
                ' 20..69.
                BitBlt(hdcDest, 0, 0, rect.Width, rect.Height, hdcSrc, rect.Left, rect.Top, SRCCOPY)
            Finally
                gx2.ReleaseHdc(hdcDest)
                gx.ReleaseHdc(hdcSrc)
            End Try
            gx2.Dispose()
        Catch ex As Exception
            If Config.Debug Then WriteLog("Utils GetScreenshot Error: " & ex.Message)
        End Try
        Return bmp
    End Function

    'Extract Icon from Exe
    Public Function ExtractIconFromExe(ByVal file As String, ByVal large As Boolean) As Icon
        ' Stays Nothing unless an icon is actually extracted, so every failure path below
        ' (unreadable shortcut, file without icons, native error) returns Nothing to the caller.
        Dim m_Icon As Icon = Nothing
        Dim phiconLarge() As IntPtr
        Dim phiconSmall() As IntPtr
        Dim nIcons As Integer

        Try
            nIcons = 0
            ' One-element arrays because only icon index 0 is ever requested; zeroing them first
            ' lets the Finally tell which slots ExtractIconEx really filled.
            ReDim phiconLarge(0)
            ReDim phiconSmall(0)
            phiconLarge(0) = IntPtr.Zero
            phiconSmall(0) = IntPtr.Zero
            ' Shortcut files are read as text and the first line containing '.exe' and a backslash
            ' supplies the target. E.g. the line '23#\Windows\calc.exe' gives p = 3 and e = 20, so
            ' file becomes '\Windows\calc.exe'; text before the first backslash and after '.exe'
            ' is dropped. Both tests are case-sensitive, so '.LNK' and '.EXE' are not recognized.
            If file.EndsWith(".lnk") Then
                Dim sr As StreamReader = New StreamReader(file)
                Dim s As String = sr.ReadLine()
                Dim p As Integer = -1
                Dim e As Integer = -1
                While Not s Is Nothing
                    ' A line that has '.exe' but no backslash is passed over and the search
                    ' continues with the next line.
                    If s.IndexOf(".exe") >= 0 Then
                        p = s.IndexOf("\")
                        e = s.IndexOf(".exe") + 4
                        If p >= 0 Then
                            file = s.Substring(p, e - p)
                            Exit While
                        End If
                    End If
                    s = sr.ReadLine
                End While
                ' If no line matched, file still names the .lnk itself and ExtractIconEx is asked
                ' for that file's icon.
                sr.Close()
                sr = Nothing
            End If

            Try
                ' ExtractIconEx puts large icons in its first array and small ones in its second;
                ' swapping the arrays for the small case makes the wanted size always land in
                ' phiconLarge(0), the only slot read below.
                If large Then
                    nIcons = ExtractIconEx(file, 0, phiconLarge, phiconSmall, 1)
                Else
                    nIcons = ExtractIconEx(file, 0, phiconSmall, phiconLarge, 1)
                End If
                If nIcons > 0 AndAlso phiconLarge(0) <> IntPtr.Zero Then
                    ' The clone is taken here, before the Finally destroys the native handle that
                    ' FromHandle wraps, and it is the clone that is returned.
                    m_Icon = CType(Icon.FromHandle(phiconLarge(0)).Clone(), Icon)
                End If
            Catch ex As Exception
                If Config.Debug Then WriteLog("Utils ExtractIconFromExe_ExtractedIcon Error: " & ex.Message)
                ' The rethrow is caught by the outer handler, which logs again and returns
                ' Nothing, so callers never see this exception; with Config.Debug on, one failure
                ' writes two log lines.
                Throw New ApplicationException("Could not extract icon", ex)
            Finally
                ' destroy icons
                For Each h As IntPtr In phiconLarge
                    ' Both arrays are released whichever size was requested, since ExtractIconEx
                    ' may also have filled the slot for the other size.
                    If h <> IntPtr.Zero Then
                        DestroyIcon(h)
                    End If
                Next
                For Each h As IntPtr In phiconSmall
                    If h <> IntPtr.Zero Then
                        DestroyIcon(h)
                    End If
                Next
            End Try

        Catch ex As Exception
            If Config.Debug Then WriteLog("Utils ExtractIconFromExe Error: " & ex.Message)
        End Try
        Return m_Icon
    End Function

    'API Disegna Immagine con Trasparenza
    Public Sub DrawAlpha(ByVal gx As Graphics, ByVal image As Bitmap, ByVal transp As Integer, ByVal x As Integer, ByVal y As Integer)
        Try
            ' Clamping keeps the later CType to Byte from overflowing: 300 becomes 255, and -5
            ' becomes 0, which then draws nothing at all.
            If transp < 0 Then transp = 0
            If transp > 255 Then transp = 255
            If transp > 0 Then
                ' The source device context comes from a Graphics over the image itself, so
                ' AlphaBlend reads the bitmap's pixels directly; Using disposes that Graphics only
                ' after both contexts have been released.
                Using gMask As Graphics = Graphics.FromImage(image)
                    Dim hdcScreen As IntPtr = gx.GetHdc()
                    Dim hdcMask As IntPtr = gMask.GetHdc()
                    Dim bf As New BlendFunction

                    'NOTIONE: creare le Enumerazioni per le costanti "bf".
                    'In questo modo non è necessario ricordare tutti i valori validi ad ogni utilizzo.
                    bf.BlendOp = BlendOperation.AC_SRC_OVER
                    bf.BlendFlags = BlendFlags.Zero
                    bf.SourceConstantAlpha = CType(transp, Byte) '/*cheats for fading*/ 
                    ' AlphaFormat 0 rather than AC_SRC_ALPHA ignores any per-pixel alpha, so the
                    ' whole image is blended with the single constant value; transp 128 mixes
                    ' roughly half image and half background.
                    bf.AlphaFormat = 0

                    Try
                        ' Source and destination rectangles have the same size, so the image is
                        ' drawn unscaled with its top-left at x,y; while the hdcs are held, gx and
                        ' gMask must not be used for GDI+ drawing.
                        AlphaBlend(hdcScreen, x, y, image.Width, image.Height, hdcMask, 0, 0, image.Width, image.Height, bf)
                    Finally
                        gx.ReleaseHdc(hdcScreen)
                        gMask.ReleaseHdc(hdcMask)
                    End Try
                End Using
            End If
        Catch ex As Exception
            If Config.Debug Then WriteLog("Utils DrawAlpha Error: " & ex.Message)
        End Try
    End Sub

    'Control WaveOut
    Public Enum Volumes As Integer
        ''' <summary>
        ''' Each level repeats one byte across all four bytes, so in the waveOutGetVolume layout
        ''' (low word left channel, high word right channel) both channels get the same level; from
        ''' &amp;H99999999 on the top bit is set, so those read as negative Integers, as the side
        ''' comments show.
        ''' </summary>
        OFF = &H0&        '0
        LOW = &H33333333  'min 858993459
        NORMAL = &H66666666 '1717986918
        MEDIUM = &H99999999 '-1717986919
        HIGH = &HCCCCCCCC   '-858993460
        VERY_HIGH = -1    'max
    End Enum
    ''' <summary>
    ''' Device IntPtr.Zero addresses the default wave output; both calls return an error code, which
    ''' GetVolume does not look at.
    ''' </summary>
    Public Declare Function waveOutSetVolume Lib "CoreDll.dll" (ByVal device As IntPtr, ByVal volume As Integer) As Integer
    Public Declare Function waveOutGetVolume Lib "CoreDll.dll" (ByVal device As IntPtr, ByRef volume As Integer) As Integer
    ''' <summary>
    ''' Maps the current volume back to a Volumes name by exact match only: a level set elsewhere
    ''' such as &amp;H40004000, unequal left and right levels, or a failed read that leaves lVol at
    ''' 0 all report 'OFF'.
    ''' </summary>
    Public Function GetVolume() As String
        Dim Vol As String = "OFF"
        Try
            Dim lVol As Integer = 0
            waveOutGetVolume(IntPtr.Zero, lVol)
            Select Case lVol
                Case Volumes.OFF
                    Vol = "OFF"
                Case Volumes.LOW
                    Vol = "LOW"
                Case Volumes.NORMAL
                    Vol = "NORMAL"
                Case Volumes.MEDIUM
                    Vol = "MEDIUM"
                Case Volumes.HIGH
                    Vol = "HIGH"
                Case Volumes.VERY_HIGH
                    Vol = "VERY_HIGH"
                Case Else
                    Vol = "OFF"
            End Select
        Catch ex As Exception
            If Config.Debug Then WriteLog("Utils GetVolume Error: " & ex.Message)
        End Try
        Return Vol
    End Function

    'Sound functions
    Private Enum Flags As Integer
        ''' <summary>
        ''' Bit flags for PlaySound combined with Or; SoundPlay uses SND_ASYNC Or SND_FILENAME =
        ''' &amp;H20001, meaning return at once and treat the string as a file path.
        ''' </summary>
        SND_SYNC = &H0
        SND_ASYNC = &H1
        SND_NODEFAULT = &H2
        SND_MEMORY = &H4
        SND_LOOP = &H8
        SND_NOSTOP = &H10
        SND_NOWAIT = &H2000
        SND_ALIAS = &H10000
        SND_ALIAS_ID = &H110000
        SND_FILENAME = &H20000
        SND_RESOURCE = &H40004
    End Enum
    ''' <summary>
    ''' Aliased because the native export is named PlaySound; its result is ignored, so a missing or
    ''' unplayable file fails without any message.
    ''' </summary>
    Public Declare Function WCE_PlaySound Lib "CoreDll.dll" Alias "PlaySound" (ByVal szSound As String, ByVal hMod As IntPtr, ByVal flags As Integer) As Integer

    Public Sub SoundPlay(ByVal Filename As String)
        Try
            ' Without SND_NOSTOP, a new call interrupts a sound still playing from an earlier call
            ' instead of waiting for it.
            WCE_PlaySound(Filename, IntPtr.Zero, Flags.SND_ASYNC Or Flags.SND_FILENAME)
        Catch ex As Exception
            If Config.Debug Then WriteLog("Utils SoundPlay Error: " & ex.Message)
        End Try
    End Sub
#End Region
#Region "Subs"
    'Carica le configurazioni
    Public Sub LoadSettings(Optional ByVal FileName As String = "")
        Dim sLine As String
        Dim sNameVal As String
        Dim sPth As String
        Dim sName As String
        Dim sValue As String
        Dim sTmp As String
        Try
            If Config.Debug Then WriteLog("LoadSettings")

            ' With a file name the configuration is imported into the registry only: DelMyReg
            ' first removes the whole program key with its Pages and BottomBar subkeys, so nothing
            ' from the previous setup survives, then each line is written with SetMyReg. Config is
            ' not touched in this branch; it is filled when LoadSettings is called again without
            ' an argument.
            If FileName <> String.Empty Then
                '#####File Cfg#####
                Call DelMyReg()
                Using sr As System.IO.StreamReader = New System.IO.StreamReader(FileName)

                sLine = sr.ReadLine()
                While Not sLine Is Nothing
                    sPth = String.Empty
                    sNameVal = String.Empty

                    ' Lines have the shape SaveSettings writes. 'DimAltIco=48|' splits into 2
                    ' parts with an empty folder, meaning the root key;
                    ' 'PathIco0=\a.png|BottomBar' gives folder 'BottomBar'; a value holding one
                    ' '|', as in 'Name=a|b|Pages', gives 3 parts and the first two are joined
                    ' back. A line without '|' throws at index 1 and ends the import.
                    If sLine.Split("|"c).Length = 3 Then   'Con Folder
                        sPth = sLine.Split("|"c)(2)
                        sNameVal = sLine.Split("|"c)(0) & "|" & sLine.Split("|"c)(1)
                    Else                                   'Senza Folder
                        sPth = sLine.Split("|"c)(1)
                        sNameVal = sLine.Split("|"c)(0)
                    End If
                    ' The key is the text before the first "=". The value is all the text after it.
                    ' A line with no "=" throws here, which ends the import at that line.
                    sName = sNameVal.Split("="c)(0)
                    ' E.g. 'Animation=Slide' gives sName 'Animation', 9 characters, so the value
                    ' starts at index 10 and is 'Slide'; in 'X=a=b' the value is 'a=b'.
                    sValue = sNameVal.Substring(sName.Length + 1)
                    If sPth <> String.Empty Then
                        SetMyReg(sName, sValue, sPth)
                    Else
                        SetMyReg(sName, sValue, "")
                    End If

                    sLine = sr.ReadLine
                End While
                End Using
            Else
                ' Registry branch: an empty string means the value is missing and the Else default
                ' is used. A present but non-numeric value makes Integer.Parse throw, which stops
                ' loading at that key; settings after it keep whatever Config held before, and the
                ' Catch shows a message box.
                sTmp = GetMyReg("DimAltIco")
                If sTmp <> String.Empty Then
                    Config.DimAltIco = Integer.Parse(sTmp)
                Else
                    ' The default icon size scales with Config.Scala; with Scala 2 it is 96.
                    Config.DimAltIco = 48 * Config.Scala
                End If
                sTmp = String.Empty
                sTmp = GetMyReg("DimLargIco")
                If sTmp <> String.Empty Then
                    Config.DimLargIco = Integer.Parse(sTmp)
                Else
                    Config.DimLargIco = 48 * Config.Scala
                End If
                sTmp = String.Empty

                Config.PathWallP = GetMyReg("PathWallP")
                ' A stored wallpaper path is kept only while the file exists; otherwise it is
                ' blanked, so a deleted file reads the same as no wallpaper at all.
                If Config.PathWallP <> String.Empty Then
                    If Not System.IO.File.Exists(Config.PathWallP) Then
                        Config.PathWallP = String.Empty
                    End If
                Else
                    Config.PathWallP = String.Empty
                End If
                Config.PathWallL = GetMyReg("PathWallL")
                If Config.PathWallL <> String.Empty Then
                    If Not System.IO.File.Exists(Config.PathWallL) Then
                        Config.PathWallL = String.Empty
                    End If
                Else
                    Config.PathWallL = String.Empty
                End If

                ' Only the exact text 'True' turns these flags on, so a missing value gives False;
                ' the flags further down are tested against 'False' instead and therefore default
                ' to True when missing.
                Config.WallFitP = IIf(GetMyReg("WallFitP") = "True", True, False)
                Config.WallFitL = IIf(GetMyReg("WallFitL") = "True", True, False)

                ' Colors are stored as the signed 32-bit integer from ToArgb, e.g. opaque black is
                ' -16777216, and FromArgb(Integer) restores the same color including its alpha.
                sTmp = GetMyReg("BackCol")
                If sTmp <> String.Empty Then
                    Config.BackCol = Color.FromArgb(Integer.Parse(sTmp))
                Else
                    Config.BackCol = Color.Black
                End If
                sTmp = String.Empty
                sTmp = GetMyReg("ColorNameIcos")
                If sTmp <> String.Empty Then
                    Config.ColorNameIcos = Color.FromArgb(Integer.Parse(sTmp))
                Else
                    Config.ColorNameIcos = Color.White
                End If
                sTmp = String.Empty
                sTmp = GetMyReg("ShadowNameIcos")
                If sTmp <> String.Empty Then
                    Config.ShadowNameIcos = Color.FromArgb(Integer.Parse(sTmp))
                Else
                    Config.ShadowNameIcos = Color.Black
                End If
                sTmp = String.Empty
                sTmp = GetMyReg("ColorTopBar")
                If sTmp <> String.Empty Then
                    Config.ColorTopBar = Color.FromArgb(Integer.Parse(sTmp))
                Else
                    Config.ColorTopBar = Color.Black
                End If
                sTmp = String.Empty
                sTmp = GetMyReg("ColorTextTop")
                If sTmp <> String.Empty Then
                    Config.ColorTextTop = Color.FromArgb(Integer.Parse(sTmp))
                Else
                    Config.ColorTextTop = Color.Silver
                End If
                sTmp = String.Empty
                sTmp = GetMyReg("TopBarTransp")
                If sTmp <> String.Empty Then
                    Config.TopBarTransp = Integer.Parse(sTmp)
                Else
                    Config.TopBarTransp = 100
                End If
                sTmp = String.Empty
                sTmp = GetMyReg("BottomBarTransp")
                If sTmp <> String.Empty Then
                    Config.BottomBarTransp = Integer.Parse(sTmp)
                Else
                    Config.BottomBarTransp = 200
                End If
                sTmp = String.Empty

                Config.FadeInOut = IIf(GetMyReg("FadeInOut") = "True", True, False)
                Config.FadeSlides = IIf(GetMyReg("FadeSlides") = "True", True, False)
                Config.ViewWelcome = IIf(GetMyReg("ViewWelcome") = "False", False, True)

                sTmp = GetMyReg("Animation")
                If sTmp <> String.Empty Then
                    Config.Animation = sTmp
                Else
                    Config.Animation = "Slide"
                End If
                sTmp = String.Empty

                Config.ShowNameIcos = IIf(GetMyReg("ShowNameIcos") = "False", False, True)
                ' Same existence check as the wallpapers: a start sound whose file was removed
                ' becomes an empty path.
                Config.StartSound = GetMyReg("StartSound")
                If Config.StartSound <> String.Empty Then
                    If Not System.IO.File.Exists(Config.StartSound) Then
                        Config.StartSound = String.Empty
                    End If
                Else
                    Config.StartSound = String.Empty
                End If

                Config.WinStartup = IIf(GetMyReg("WinStartup") = "False", False, True)

                sTmp = GetMyReg("VelSlide")
                If sTmp <> String.Empty Then
                    Config.VelSlide = Integer.Parse(sTmp)
                Else
                    Config.VelSlide = 10
                End If
                sTmp = String.Empty

                Config.VisDay = IIf(GetMyReg("VisDay") = "False", False, True)
                Config.VisNDay = IIf(GetMyReg("VisNDay") = "False", False, True)

                Config.GestMinimize = IIf(GetMyReg("GestMinimize") = "False", False, True)
                Config.GestSettings = IIf(GetMyReg("GestSettings") = "False", False, True)

                Config.RequestExit = IIf(GetMyReg("RequestExit") = "False", False, True)
                Config.PushIcons = IIf(GetMyReg("PushIcons") = "False", False, True)

                Config.ViewNumCalls = IIf(GetMyReg("ViewNumCalls") = "False", False, True)
                Config.ViewNumSMS = IIf(GetMyReg("ViewNumSMS") = "False", False, True)
                Config.ViewNumMMS = IIf(GetMyReg("ViewNumMMS") = "False", False, True)
                Config.ViewNumEmail = IIf(GetMyReg("ViewNumEmail") = "False", False, True)
                Config.ViewNumVoiceMail = IIf(GetMyReg("ViewNumVoiceMail") = "False", False, True)
                Config.ViewNumTasks = IIf(GetMyReg("ViewNumTasks") = "False", False, True)
                Config.ViewNumCalend = IIf(GetMyReg("ViewNumCalend") = "False", False, True)

                sTmp = GetMyReg("CalendarDays")
                If sTmp <> String.Empty Then
                    Config.CalendarDays = Integer.Parse(sTmp)
                Else
                    Config.CalendarDays = 1
                End If
                sTmp = String.Empty

                sTmp = GetMyReg("NumIcoP")
                If sTmp <> String.Empty Then
                    Config.NumIcoP = Integer.Parse(sTmp)
                Else
                    Config.NumIcoP = 4
                End If
                sTmp = String.Empty
                sTmp = GetMyReg("NumIcoL")
                If sTmp <> String.Empty Then
                    Config.NumIcoL = Integer.Parse(sTmp)
                Else
                    Config.NumIcoL = 6
                End If
                sTmp = String.Empty
                sTmp = GetMyReg("NumIcoBottom")
                If sTmp <> String.Empty Then
                    Config.NumIcoBottom = Integer.Parse(sTmp)
                Else
                    Config.NumIcoBottom = 3
                End If
                sTmp = String.Empty
                Config.TopBarSettings = IIf(GetMyReg("TopBarSettings") = "True", True, False)

                ' NPages has to be read before the per-page counts because it sizes their array;
                ' LoadAllPages later builds one page for each of these entries.
                sTmp = GetMyReg("NPages")
                If sTmp <> String.Empty Then
                    Config.NPages = Integer.Parse(sTmp)
                Else
                    Config.NPages = 1
                End If
                sTmp = String.Empty

                ' ReDim discards the old counts. Keys are 1-based while the array is 0-based, so
                ' with NPages 3 the values NIcosPage1..NIcosPage3 fill indexes 0..2; NPages 0
                ' yields an empty array and the loop does not run.
                ReDim Config.NIcosPage(Config.NPages - 1)
                For num As Integer = 1 To Config.NPages
                    sTmp = GetMyReg("NIcosPage" & num)
                    If sTmp <> String.Empty Then
                        Config.NIcosPage(num - 1) = Integer.Parse(sTmp)
                    Else
                        Config.NIcosPage(num - 1) = 11
                    End If
                    sTmp = String.Empty
                Next
            End If
        Catch ex As Exception
            ' Unlike most helpers here, a load failure is shown to the user as well as logged.
            MessageBox.Show(ex.Message, "Utils LoadSettings Error", MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
            If Config.Debug Then WriteLog("Utils LoadSettings Error: " & ex.Message)
        End Try
    End Sub

    Public Sub SaveSettings(Optional ByVal FileName As String = "")
        Dim sr As System.IO.StreamWriter
        Try
            If Config.Debug Then WriteLog("SaveSettings")

            ' With a file name, writes the 'Name=Value|Folder' text that LoadSettings(FileName)
            ' reads back; otherwise writes the same values straight into the registry. Both
            ' branches write the same keys in the same order, so a key added to one belongs in the
            ' other as well.
            If FileName <> String.Empty Then

                sr = New StreamWriter(FileName)

                ' The trailing '|' with nothing after it marks a root-key value, giving
                ' LoadSettings two split parts and an empty folder. The & operator turns numbers
                ' and Booleans into text, so Booleans appear as 'True' or 'False', the exact
                ' strings LoadSettings compares against.
                sr.WriteLine("DimAltIco" & "=" & Config.DimAltIco & "|")
                sr.WriteLine("DimLargIco" & "=" & Config.DimLargIco & "|")

                sr.WriteLine("PathWallP" & "=" & Config.PathWallP & "|")
                sr.WriteLine("PathWallL" & "=" & Config.PathWallL & "|")

                sr.WriteLine("WallFitP" & "=" & Config.WallFitP & "|")
                sr.WriteLine("WallFitL" & "=" & Config.WallFitL & "|")

                ' ToArgb writes each color as a signed integer, the form that
                ' Color.FromArgb(Integer.Parse(...)) reads back.
                sr.WriteLine("BackCol" & "=" & Config.BackCol.ToArgb & "|")
                sr.WriteLine("ColorNameIcos" & "=" & Config.ColorNameIcos.ToArgb & "|")
                sr.WriteLine("ShadowNameIcos" & "=" & Config.ShadowNameIcos.ToArgb & "|")
                sr.WriteLine("ColorTopBar" & "=" & Config.ColorTopBar.ToArgb & "|")
                sr.WriteLine("ColorTextTop" & "=" & Config.ColorTextTop.ToArgb & "|")

                sr.WriteLine("TopBarTransp" & "=" & Config.TopBarTransp & "|")
                sr.WriteLine("BottomBarTransp" & "=" & Config.BottomBarTransp & "|")


                sr.WriteLine("FadeInOut" & "=" & Config.FadeInOut & "|")
                sr.WriteLine("FadeSlides" & "=" & Config.FadeSlides & "|")
                sr.WriteLine("ViewWelcome" & "=" & Config.ViewWelcome & "|")

                sr.WriteLine("Animation" & "=" & Config.Animation & "|")
                sr.WriteLine("ShowNameIcos" & "=" & Config.ShowNameIcos & "|")

                sr.WriteLine("StartSound" & "=" & Config.StartSound & "|")
                sr.WriteLine("WinStartup" & "=" & Config.WinStartup & "|")

                sr.WriteLine("VelSlide" & "=" & Config.VelSlide & "|")

                sr.WriteLine("VisDay" & "=" & Config.VisDay & "|")
                sr.WriteLine("VisNDay" & "=" & Config.VisNDay & "|")

                sr.WriteLine("GestMinimize" & "=" & Config.GestMinimize & "|")
                sr.WriteLine("GestSettings" & "=" & Config.GestSettings & "|")

                sr.WriteLine("RequestExit" & "=" & Config.RequestExit & "|")
                sr.WriteLine("PushIcons" & "=" & Config.PushIcons & "|")

                sr.WriteLine("ViewNumCalls" & "=" & Config.ViewNumCalls & "|")
                sr.WriteLine("ViewNumSMS" & "=" & Config.ViewNumSMS & "|")
                sr.WriteLine("ViewNumMMS" & "=" & Config.ViewNumMMS & "|")
                sr.WriteLine("ViewNumEmail" & "=" & Config.ViewNumEmail & "|")
                sr.WriteLine("ViewNumVoiceMail" & "=" & Config.ViewNumVoiceMail & "|")
                sr.WriteLine("ViewNumTasks" & "=" & Config.ViewNumTasks & "|")
                sr.WriteLine("ViewNumCalend" & "=" & Config.ViewNumCalend & "|")
                sr.WriteLine("CalendarDays" & "=" & Config.CalendarDays & "|")

                sr.WriteLine("NumIcoP" & "=" & Config.NumIcoP & "|")
                sr.WriteLine("NumIcoL" & "=" & Config.NumIcoL & "|")
                sr.WriteLine("NumIcoBottom" & "=" & Config.NumIcoBottom & "|")
                sr.WriteLine("TopBarSettings" & "=" & Config.TopBarSettings & "|")

                ' The loop is inclusive: NumIcoBottom 3 writes indexes 0..3, four icons, the same
                ' range LoadAllPages reads back. CByte throws for counts above 255, which ends the
                ' whole save in the outer Catch. Only the first entry of BottomColIcos is written.
                If Not Config.BottomColIcos Is Nothing And Config.NumIcoBottom >= 0 Then
                    For i As Byte = 0 To CByte(Config.NumIcoBottom)
                        ' Keys carry the icon index, e.g. PathIco2 in the BottomBar folder; the
                        ' five lists are read at the same index, so each must hold at least
                        ' NumIcoBottom + 1 entries.
                        sr.WriteLine("PathIco" & i & "=" & Config.BottomColIcos(0).PathIcos(i) & "|" & "BottomBar")
                        sr.WriteLine("PathIcoPush" & i & "=" & Config.BottomColIcos(0).PathIcosPush(i) & "|" & "BottomBar")
                        sr.WriteLine("NameIco" & i & "=" & Config.BottomColIcos(0).Names(i) & "|" & "BottomBar")
                        sr.WriteLine("PathComIco" & i & "=" & Config.BottomColIcos(0).Coms(i) & "|" & "BottomBar")
                        sr.WriteLine("TypeIco" & i & "=" & Config.BottomColIcos(0).TypeIco(i) & "|" & "BottomBar")
                    Next
                End If

                'Salvo Pagine
                sr.WriteLine("NPages" & "=" & Config.NPages & "|")

                ' Page numbers in keys are 1-based while ColPages and NIcosPage are 0-based, so
                ' icon 3 of the second page is written as 'PathIco3P2=...|Pages' from ColPages(1).
                For num As Byte = 1 To CByte(Config.NPages)
                    sr.WriteLine("NIcosPage" & num & "=" & Config.NIcosPage(num - 1) & "|")
                    ' A failure inside one page, such as lists shorter than its NIcosPage count,
                    ' skips the rest of that page only: its NIcosPage line is already written and
                    ' the following pages are still saved.
                    Try    'Nel caso di cancellazione pagina
                        For i As Byte = 0 To CByte(Config.NIcosPage(num - 1))
                            sr.WriteLine("PathIco" & i & "P" & num & "=" & Config.ColPages(num - 1).PathIcos(i) & "|" & "Pages")
                            sr.WriteLine("PathIcoPush" & i & "P" & num & "=" & Config.ColPages(num - 1).PathIcosPush(i) & "|" & "Pages")
                            sr.WriteLine("NameIco" & i & "P" & num & "=" & Config.ColPages(num - 1).Names(i) & "|" & "Pages")
                            sr.WriteLine("PathComIco" & i & "P" & num & "=" & Config.ColPages(num - 1).Coms(i) & "|" & "Pages")
                            sr.WriteLine("TypeIco" & i & "P" & num & "=" & Config.ColPages(num - 1).TypeIco(i) & "|" & "Pages")
                        Next
                    Catch ex As Exception
                    End Try
                Next

                ' Flush and Close run only on success; on an exception the Catch closes the
                ' writer, and the file keeps the lines written up to that point.
                sr.Flush()
                sr.Close()
                sr = Nothing
            Else
                ' Registry branch: SetMyReg takes a String, so numbers, Booleans and ARGB integers
                ' are stored as text that LoadSettings parses back. Values are only overwritten
                ' here, never removed, so entries for icons or pages beyond the new counts stay in
                ' the registry; the loaders read only up to the current counts.
                SetMyReg("DimAltIco", Config.DimAltIco)
                SetMyReg("DimLargIco", Config.DimLargIco)

                SetMyReg("PathWallP", Config.PathWallP)
                SetMyReg("PathWallL", Config.PathWallL)

                SetMyReg("WallFitP", Config.WallFitP)
                SetMyReg("WallFitL", Config.WallFitL)

                SetMyReg("BackCol", Config.BackCol.ToArgb)
                SetMyReg("ColorNameIcos", Config.ColorNameIcos.ToArgb)
                SetMyReg("ShadowNameIcos", Config.ShadowNameIcos.ToArgb)
                SetMyReg("ColorTopBar", Config.ColorTopBar.ToArgb)
                SetMyReg("ColorTextTop", Config.ColorTextTop.ToArgb)

                SetMyReg("TopBarTransp", Config.TopBarTransp)
                SetMyReg("BottomBarTransp", Config.BottomBarTransp)

                SetMyReg("FadeInOut", Config.FadeInOut)
                SetMyReg("FadeSlides", Config.FadeSlides)
                SetMyReg("ViewWelcome", Config.ViewWelcome)

                SetMyReg("Animation", Config.Animation)
                SetMyReg("ShowNameIcos", Config.ShowNameIcos)
                SetMyReg("StartSound", Config.StartSound)
                SetMyReg("WinStartup", Config.WinStartup)

                SetMyReg("VelSlide", Config.VelSlide)

                SetMyReg("VisDay", Config.VisDay)
                SetMyReg("VisNDay", Config.VisNDay)

                SetMyReg("GestMinimize", Config.GestMinimize)
                SetMyReg("GestSettings", Config.GestSettings)

                SetMyReg("RequestExit", Config.RequestExit)
                SetMyReg("PushIcons", Config.PushIcons)

                SetMyReg("ViewNumCalls", Config.ViewNumCalls)
                SetMyReg("ViewNumSMS", Config.ViewNumSMS)
                SetMyReg("ViewNumMMS", Config.ViewNumMMS)
                SetMyReg("ViewNumEmail", Config.ViewNumEmail)
                SetMyReg("ViewNumVoiceMail", Config.ViewNumVoiceMail)
                SetMyReg("ViewNumTasks", Config.ViewNumTasks)
                SetMyReg("ViewNumCalend", Config.ViewNumCalend)
                SetMyReg("CalendarDays", Config.CalendarDays)

                SetMyReg("NumIcoP", Config.NumIcoP)
                SetMyReg("NumIcoL", Config.NumIcoL)
                SetMyReg("NumIcoBottom", Config.NumIcoBottom)
                SetMyReg("TopBarSettings", Config.TopBarSettings)

                If Not Config.BottomColIcos Is Nothing And Config.NumIcoBottom >= 0 Then
                    For i As Byte = 0 To CByte(Config.NumIcoBottom)
                        SetMyReg("PathIco" & i, Config.BottomColIcos(0).PathIcos(i), "BottomBar")
                        SetMyReg("PathIcoPush" & i, Config.BottomColIcos(0).PathIcosPush(i), "BottomBar")
                        SetMyReg("NameIco" & i, Config.BottomColIcos(0).Names(i), "BottomBar")
                        SetMyReg("PathComIco" & i, Config.BottomColIcos(0).Coms(i), "BottomBar")
                        SetMyReg("TypeIco" & i, Config.BottomColIcos(0).TypeIco(i), "BottomBar")
                    Next
                End If

                'Salvo Pagine
                SetMyReg("NPages", Config.NPages)

                ' Same layout as the file branch: NIcosPage{n} goes in the root key and the icon
                ' values go in the Pages folder with a 'P{n}' suffix.
                For num As Byte = 1 To CByte(Config.NPages)
                    SetMyReg("NIcosPage" & num, Config.NIcosPage(num - 1))
                    Try    'Nel caso di cancellazione pagina
                        For i As Byte = 0 To CByte(Config.NIcosPage(num - 1))
                            SetMyReg("PathIco" & i & "P" & num, Config.ColPages(num - 1).PathIcos(i), "Pages")
                            SetMyReg("PathIcoPush" & i & "P" & num, Config.ColPages(num - 1).PathIcosPush(i), "Pages")
                            SetMyReg("NameIco" & i & "P" & num, Config.ColPages(num - 1).Names(i), "Pages")
                            SetMyReg("PathComIco" & i & "P" & num, Config.ColPages(num - 1).Coms(i), "Pages")
                            SetMyReg("TypeIco" & i & "P" & num, Config.ColPages(num - 1).TypeIco(i), "Pages")
                        Next
                    Catch ex As Exception
                    End Try
                Next
            End If
        Catch ex As Exception
            ' sr is assigned only in the file branch, so after a registry-branch failure it is
            ' still Nothing here.
            If sr IsNot Nothing Then sr.Close()
            MessageBox.Show(ex.Message, "Utils SaveSettings Error", MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
            If Config.Debug Then WriteLog("Utils SaveSettings Error: " & ex.Message)
        End Try
    End Sub

    'Carica la traduzione scelta in participal
    Public Sub LoadLanguage()
        Dim line As String
        Dim ar() As String
        Try
            ' Without a language file nothing changes and Config keeps the texts it already holds.
            If System.IO.File.Exists(Config.LangFile) Then
                Using sr As New StreamReader(Config.LangFile)
                    line = sr.ReadLine
                    While line IsNot Nothing
                        If line <> String.Empty And (Not line.StartsWith("/") Or Not line.StartsWith("'") Or Not line.StartsWith("#")) Then
                            ' Each line is 'Key = Text' and both sides are trimmed; only the part
                            ' between the first and second '=' is used, so 'Title_For = for = x'
                            ' sets 'for'. Keys that match no Case are skipped, so the file may
                            ' list texts in any order and leave some out.
                            ar = line.Split("="c)
                            ' A known key on a line without '=' makes ar(1) throw, which ends
                            ' loading at that line; texts read before it stay applied.
                            Select Case ar(0).Trim
                                Case "Menu_AddNewIcon"
                                    Config.Menu_AddNewIcon = ar(1).Trim
                                Case "Menu_OpenSettings"
                                    Config.Menu_OpenSettings = ar(1).Trim
                                Case "Menu_PhoneStatus"
                                    Config.Menu_PhoneStatus = ar(1).Trim
                                Case "Menu_LineStrenght"
                                    Config.Menu_LineStrenght = ar(1).Trim
                                Case "Menu_Operator"
                                    Config.Menu_Operator = ar(1).Trim
                                Case "Menu_Alarm"
                                    Config.Menu_Alarm = ar(1).Trim
                                Case "Menu_Connections"
                                    Config.Menu_Connections = ar(1).Trim
                                Case "Menu_WiFi"
                                    Config.Menu_WiFi = ar(1).Trim
                                Case "Menu_Bluetooth"
                                    Config.Menu_Bluetooth = ar(1).Trim
                                Case "Menu_Speaker"
                                    Config.Menu_Speaker = ar(1).Trim
                                Case "Menu_Battery"
                                    Config.Menu_Battery = ar(1).Trim
                                Case "Menu_SystemInfo"
                                    Config.Menu_SystemInfo = ar(1).Trim
                                Case "Menu_Themes"
                                    Config.Menu_Themes = ar(1).Trim
                                Case "Menu_Load"
                                    Config.Menu_Load = ar(1).Trim
                                Case "Menu_Save"
                                    Config.Menu_Save = ar(1).Trim
                                Case "Menu_DefaultSettings"
                                    Config.Menu_DefaultSettings = ar(1).Trim
                                Case "Menu_Welcome"
                                    Config.Menu_Welcome = ar(1).Trim
                                Case "Menu_Donation"
                                    Config.Menu_Donation = ar(1).Trim
                                Case "Menu_Website"
                                    Config.Menu_Website = ar(1).Trim
                                Case "Menu_About"
                                    Config.Menu_About = ar(1).Trim
                                Case "Menu_Minimize"
                                    Config.Menu_Minimize = ar(1).Trim
                                Case "Menu_Exit"
                                    Config.Menu_Exit = ar(1).Trim

                                Case "Menu_Edit"
                                    Config.Menu_Edit = ar(1).Trim
                                Case "Menu_Copy"
                                    Config.Menu_Copy = ar(1).Trim
                                Case "Menu_Paste"
                                    Config.Menu_Paste = ar(1).Trim
                                Case "Menu_Swap"
                                    Config.Menu_Swap = ar(1).Trim
                                Case "Menu_SwapHere"
                                    Config.Menu_SwapHere = ar(1).Trim
                                Case "Menu_Reset"
                                    Config.Menu_Reset = ar(1).Trim
                                Case "Menu_Delete"
                                    Config.Menu_Delete = ar(1).Trim


                                Case "Message_RequestConfirm"
                                    Config.Message_RequestConfirm = ar(1).Trim
                                Case "Message_Error"
                                    Config.Message_Error = ar(1).Trim
                                Case "Message_CloseiFonz"
                                    Config.Message_CloseiFonz = ar(1).Trim
                                Case "Title_SaveTheme"
                                    Config.Title_SaveTheme = ar(1).Trim
                                Case "Message_SavedTheme"
                                    Config.Message_SavedTheme = ar(1).Trim
                                Case "Title_LoadTheme"
                                    Config.Title_LoadTheme = ar(1).Trim
                                Case "Message_LoadTheme"
                                    Config.Message_LoadTheme = ar(1).Trim
                                Case "Message_ResetTheme"
                                    Config.Message_ResetTheme = ar(1).Trim
                                Case "Message_PasteHere"
                                    Config.Message_PasteHere = ar(1).Trim
                                Case "Message_PasteHereError"
                                    Config.Message_PasteHereError = ar(1).Trim
                                Case "Message_ResetIcon"
                                    Config.Message_ResetIcon = ar(1).Trim
                                Case "Message_DeleteIcon"
                                    Config.Message_DeleteIcon = ar(1).Trim
                                Case "Message_StartProgramError"
                                    Config.Message_StartProgramError = ar(1).Trim
                                Case "Message_OverwriteFile"
                                    Config.Message_OverwriteFile = ar(1).Trim
                                Case "Title_SearchFile"
                                    Config.Title_SearchFile = ar(1).Trim

                                Case "Color_Red"
                                    Config.Color_Red = ar(1).Trim
                                Case "Color_Green"
                                    Config.Color_Green = ar(1).Trim
                                Case "Color_Blue"
                                    Config.Color_Blue = ar(1).Trim
                                Case "Title_PickColor"
                                    Config.Title_PickColor = ar(1).Trim
                                Case "Message_FileNotFound"
                                    Config.Message_FileNotFound = ar(1).Trim

                                Case "Title_IconSettings"
                                    Config.Title_IconSettings = ar(1).Trim
                                Case "Message_IconFile"
                                    Config.Message_IconFile = ar(1).Trim
                                Case "Message_IconPushFile"
                                    Config.Message_IconPushFile = ar(1).Trim
                                Case "Message_LoadFile"
                                    Config.Message_LoadFile = ar(1).Trim

                                Case "Title_SearchIcon"
                                    Config.Title_SearchIcon = ar(1).Trim
                                Case "Title_For"
                                    Config.Title_For = ar(1).Trim
                                Case "Title_ChooseContact"
                                    Config.Title_ChooseContact = ar(1).Trim
                                Case "Message_ChangeIconName"
                                    Config.Message_ChangeIconName = ar(1).Trim
                                Case "Message_UseMobileN"
                                    Config.Message_UseMobileN = ar(1).Trim
                                Case "Message_UseHomeN"
                                    Config.Message_UseHomeN = ar(1).Trim
                                Case "Message_UseSecondN"
                                    Config.Message_UseSecondN = ar(1).Trim
                                Case "Message_UseBusinessN"
                                    Config.Message_UseBusinessN = ar(1).Trim
                                Case "Message_UseSecondBusinessN"
                                    Config.Message_UseSecondBusinessN = ar(1).Trim
                                Case "Message_UseCompanyN"
                                    Config.Message_UseCompanyN = ar(1).Trim
                                Case "Message_UseCarN"
                                    Config.Message_UseCarN = ar(1).Trim
                                Case "Message_UseRadioN"
                                    Config.Message_UseRadioN = ar(1).Trim
                                Case "Message_ChangeIconFileName"
                                    Config.Message_ChangeIconFileName = ar(1).Trim
                                Case "Message_ChangeIconImage"
                                    Config.Message_ChangeIconImage = ar(1).Trim

                                Case "Label_Name"
                                    Config.Label_Name = ar(1).Trim
                                Case "Label_Icon"
                                    Config.Label_Icon = ar(1).Trim
                                Case "Label_IconP"
                                    Config.Label_IconP = ar(1).Trim
                                Case "Label_File"
                                    Config.Label_File = ar(1).Trim
                                Case "Label_TelN"
                                    Config.Label_TelN = ar(1).Trim
                                Case "Label_Param"
                                    Config.Label_Param = ar(1).Trim
                                Case "Label_IconType"
                                    Config.Label_IconType = ar(1).Trim

                                Case "Message_PortWall"
                                    Config.Message_PortWall = ar(1).Trim
                                Case "Message_LandWall"
                                    Config.Message_LandWall = ar(1).Trim
                                Case "Message_StartSound"
                                    Config.Message_StartSound = ar(1).Trim
                                Case "Message_ConfirmSave"
                                    Config.Message_ConfirmSave = ar(1).Trim

                                Case "Title_SearchImage"
                                    Config.Title_SearchImage = ar(1).Trim
                                Case "Title_ForPort"
                                    Config.Title_ForPort = ar(1).Trim
                                Case "Title_ForLand"
                                    Config.Title_ForLand = ar(1).Trim
                                Case "Title_SearchSound"
                                    Config.Title_SearchSound = ar(1).Trim
                                Case "Title_ForStartUp"
                                    Config.Title_ForStartUp = ar(1).Trim

                                Case "Title_Settings"
                                    Config.Title_Settings = ar(1).Trim
                                Case "Label_lblBackground"
                                    Config.Label_lblBackground = ar(1).Trim
                                Case "Label_lblPortrait"
                                    Config.Label_lblPortrait = ar(1).Trim
                                Case "Label_chkFitScreenP"
                                    Config.Label_chkFitScreenP = ar(1).Trim
                                Case "Label_lblLandscape"
                                    Config.Label_lblLandscape = ar(1).Trim
                                Case "Label_chkFitScreenL"
                                    Config.Label_chkFitScreenL = ar(1).Trim
                                Case "Label_btnBackColor"
                                    Config.Label_btnBackColor = ar(1).Trim

                                Case "Label_lblBars"
                                    Config.Label_lblBars = ar(1).Trim
                                Case "Label_btnTopBarCol"
                                    Config.Label_btnTopBarCol = ar(1).Trim
                                Case "Label_btnTopTextCol"
                                    Config.Label_btnTopTextCol = ar(1).Trim
                                Case "Label_lblTopTransp"
                                    Config.Label_lblTopTransp = ar(1).Trim
                                Case "Label_lblBottomTransp"
                                    Config.Label_lblBottomTransp = ar(1).Trim
                                Case "Label_chkTopBarSettings"
                                    Config.Label_chkTopBarSettings = ar(1).Trim

                                Case "Label_lblIcons"
                                    Config.Label_lblIcons = ar(1).Trim
                                Case "Label_lblWidth"
                                    Config.Label_lblWidth = ar(1).Trim
                                Case "Label_lblHeight"
                                    Config.Label_lblHeight = ar(1).Trim
                                Case "Label_chkShowIcoNames"
                                    Config.Label_chkShowIcoNames = ar(1).Trim
                                Case "Label_btnIcosColor"
                                    Config.Label_btnIcosColor = ar(1).Trim
                                Case "Label_btnShadow"
                                    Config.Label_btnShadow = ar(1).Trim
                                Case "Label_chkIconPushed"
                                    Config.Label_chkIconPushed = ar(1).Trim
                                Case "Label_chkVisDay"
                                    Config.Label_chkVisDay = ar(1).Trim
                                Case "Label_chkVisNDay"
                                    Config.Label_chkVisNDay = ar(1).Trim

                                Case "Label_lblIconsRowP"
                                    Config.Label_lblIconsRowP = ar(1).Trim
                                Case "Label_lblIconsRowL"
                                    Config.Label_lblIconsRowL = ar(1).Trim
                                Case "Label_lblNIconsBottom"
                                    Config.Label_lblNIconsBottom = ar(1).Trim
                                Case "Label_lblPages"
                                    Config.Label_lblPages = ar(1).Trim
                                Case "Label_lblTotlaNPages"
                                    Config.Label_lblTotlaNPages = ar(1).Trim
                                Case "Label_lblSelectPage"
                                    Config.Label_lblSelectPage = ar(1).Trim
                                Case "Label_lblIconsXPage"
                                    Config.Label_lblIconsXPage = ar(1).Trim

                                Case "Label_lblGestures"
                                    Config.Label_lblGestures = ar(1).Trim
                                Case "Label_chkGestMinimize"
                                    Config.Label_chkGestMinimize = ar(1).Trim
                                Case "Label_chkGestSettings"
                                    Config.Label_chkGestSettings = ar(1).Trim

                                Case "Label_lblNotifications"
                                    Config.Label_lblNotifications = ar(1).Trim
                                Case "Label_chkCalls"
                                    Config.Label_chkCalls = ar(1).Trim
                                Case "Label_chkSMS"
                                    Config.Label_chkSMS = ar(1).Trim
                                Case "Label_chkMMS"
                                    Config.Label_chkMMS = ar(1).Trim
                                Case "Label_chkEmail"
                                    Config.Label_chkEmail = ar(1).Trim
                                Case "Label_chkVoiceMail"
                                    Config.Label_chkVoiceMail = ar(1).Trim
                                Case "Label_chkTasks"
                                    Config.Label_chkTasks = ar(1).Trim
                                Case "Label_chkCalend"
                                    Config.Label_chkCalend = ar(1).Trim
                                Case "Label_lblDaysCalendar"
                                    Config.Label_lblDaysCalendar = ar(1).Trim

                                Case "Label_lblVarOptions"
                                    Config.Label_lblVarOptions = ar(1).Trim
                                Case "Label_chkWinStartup"
                                    Config.Label_chkWinStartup = ar(1).Trim
                                Case "Label_lblStartSound"
                                    Config.Label_lblStartSound = ar(1).Trim
                                Case "Label_chkViewWelcome"
                                    Config.Label_chkViewWelcome = ar(1).Trim
                                Case "Label_chkRequestExit"
                                    Config.Label_chkRequestExit = ar(1).Trim
                                Case "Label_chkFadeInOut"
                                    Config.Label_chkFadeInOut = ar(1).Trim
                                Case "Label_lblAnimation"
                                    Config.Label_lblAnimation = ar(1).Trim
                                Case "Label_chkFadeSlides"
                                    Config.Label_chkFadeSlides = ar(1).Trim
                                Case "Label_lblSpeedSlide"
                                    Config.Label_lblSpeedSlide = ar(1).Trim

                                Case "Cal_Sun"
                                    Config.Cal_Sun = ar(1).Trim
                                Case "Cal_Mon"
                                    Config.Cal_Mon = ar(1).Trim
                                Case "Cal_Tue"
                                    Config.Cal_Tue = ar(1).Trim
                                Case "Cal_Wed"
                                    Config.Cal_Wed = ar(1).Trim
                                Case "Cal_Thu"
                                    Config.Cal_Thu = ar(1).Trim
                                Case "Cal_Fri"
                                    Config.Cal_Fri = ar(1).Trim
                                Case "Cal_Sat"
                                    Config.Cal_Sat = ar(1).Trim
                            End Select
                        End If
                        line = sr.ReadLine

                    End While
                End Using
            End If
        Catch ex As Exception
            If Config.Debug Then WriteLog("Utils LoadLanguage Error: " & ex.Message)
        End Try
    End Sub

    'Gestisce il Registro per salvataggio delle configurazioni
    Public Function GetMyReg(ByVal NameVal As String, Optional ByVal Folder As String = "") As String
        Dim sVal As String = String.Empty
        Try
            ' All values live under one program key in HKEY_LOCAL_MACHINE\Software, and a
            ' non-empty Folder selects a subkey of it such as 'Pages' or 'BottomBar'. A missing
            ' value yields the '' default, and callers compare with String.Empty to pick their own
            ' defaults.
            If Folder <> String.Empty Then
                sVal = CStr(Registry.GetValue("HKEY_LOCAL_MACHINE\Software\DorriBex\drateTix\" & Folder, NameVal, ""))
            Else
                sVal = CStr(Registry.GetValue("HKEY_LOCAL_MACHINE\Software\DorriBex\drateTix", NameVal, ""))
            End If
        Catch ex As Exception
            ' Errors such as denied access are only logged and give an empty result, which callers
            ' treat like a missing value.
            If Config.Debug Then WriteLog("Utils GetMyReg Error: " & ex.Message)
        End Try
        Return sVal
    End Function

    Public Sub SetMyReg(ByVal NameVal As String, ByVal Val As String, Optional ByVal Folder As String = "")
        Try
            ' Registry.SetValue rejects a Nothing value, so Nothing is stored as an empty string,
            ' which LoadSettings and LoadAllPages then treat as a missing value.
            If Val Is Nothing Then Val = String.Empty
            If Folder <> String.Empty Then
                ' SetValue creates the key or subkey when needed, and because Val is a String it
                ' is stored as a string value, the form GetMyReg reads back with CStr.
                Registry.SetValue("HKEY_LOCAL_MACHINE\Software\DorriBex\drateTix\" & Folder, NameVal, Val)
            Else
                Registry.SetValue("HKEY_LOCAL_MACHINE\Software\DorriBex\drateTix", NameVal, Val)
            End If

        Catch ex As Exception
            If Config.Debug Then WriteLog("Utils SetMyReg Error: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Mono keeps every registry key it has read in memory and never sees what another program
    ''' writes there afterwards: this saves this program's own changes and drops those copies, so
    ''' the next read comes from the registry's files. Where there is no such cache it does nothing.
    ''' </summary>
    Public Sub RefreshRegistry()
        Try
            Dim Handler As Type = GetType(Registry).Assembly.GetType("Microsoft.Win32.KeyHandler")
            If Handler Is Nothing Then Exit Sub
            Dim Flags As Reflection.BindingFlags = Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic
            ' key_to_handler and dir_to_handler are private static tables reached through
            ' reflection; if either field is absent, GetField returns Nothing and the resulting
            ' exception is logged instead of raised.
            Dim Keys As Hashtable = CType(Handler.GetField("key_to_handler", Flags).GetValue(Nothing), Hashtable)
            Dim Dirs As Hashtable = CType(Handler.GetField("dir_to_handler", Flags).GetValue(Nothing), Hashtable)
            SyncLock Handler
                ' Every cached entry is flushed before either table is cleared, so writes still
                ' held in memory reach the registry files; clearing first would drop them.
                For Each Key As Object In Dirs.Values
                    Handler.GetMethod("Flush").Invoke(Key, Nothing)
                Next
                Keys.Clear()
                Dirs.Clear()
            End SyncLock
        Catch ex As Exception
            If Config.Debug Then WriteLog("Utils RefreshRegistry Error: " & ex.Message)
        End Try
    End Sub

    Public Sub DelMyReg()
        Try
            ' Removes the whole program key together with its Pages and BottomBar subkeys. When
            ' the key does not exist, DeleteSubKeyTree throws and the error is only logged, so a
            ' first run with no key simply continues.
            Registry.LocalMachine.DeleteSubKeyTree("Software\DorriBex\drateTix")
        Catch ex As Exception
            If Config.Debug Then WriteLog("Utils DelMyReg Error: " & ex.Message)
        End Try
    End Sub

    'Carica tutte le pagine memorizzate in precedenza
    Public Sub LoadAllPages()
        Dim ColIcos As drateTixPage
        Dim NumIco As Integer
        Dim strName, strCom, strFile, strFileP, strType As String
        Dim iNumPag As Byte
        Dim IcoBottom As drateTixPage
        Dim strNameBottom, strFileBottom, strFilePBottom As String
        Dim numBottom As Byte
        Dim strTypBottom, strComBottom As String
        Try
            If Config.Debug Then WriteLog("LoadAllPages")

            ' ColPages is emptied first and refilled in page order, so ColPages(n - 1) is page n.
            ' NPages, NIcosPage and the icon sizes must already be set, normally by
            ' LoadSettings(), because Contact and pressed images are scaled to DimLargIco x
            ' DimAltIco.
            Config.ColPages.Clear()
            'Carica le pagine
            For NumPage As Integer = 0 To Config.NPages - 1
                ' The page object receives its icon count, and the icon loop below runs
                ' inclusively from 0 to NIcos, the same inclusive bound SaveSettings writes.
                ColIcos = New drateTixPage(Config.NIcosPage(NumPage))
                iNumPag = CByte(NumPage + 1)
                With ColIcos
                    'Carica le icone
                    For NumIco = 0 To ColIcos.NIcos
                        strName = GetMyReg("NameIco" & NumIco & "P" & iNumPag, "Pages")
                        If strName <> String.Empty Then
                            .Names.Add(strName)
                        Else
                            ' For missing values page 1 falls back to the built-in default arrays
                            ' at the same index and later pages to an empty 'Add' slot, so those
                            ' arrays need at least NIcosPage(0) + 1 entries or page 1 throws into
                            ' the Catch.
                            If iNumPag > 1 Then .Names.Add("Add") Else .Names.Add(Config.NamesDef(NumIco))
                        End If

                        strType = GetMyReg("TypeIco" & NumIco & "P" & iNumPag, "Pages")
                        If strType <> String.Empty Then
                            .TypeIco.Add(strType)
                        Else
                            If iNumPag > 1 Then .TypeIco.Add("Normal") Else .TypeIco.Add(Config.TypesDef(NumIco))
                        End If

                        ' Navigation icons carry no command: any stored PathComIco value for them
                        ' is ignored and an empty string is added instead.
                        Select Case .TypeIco(NumIco)
                            Case "Home Page", "Prev Page", "Next Page"
                                .Coms.Add(String.Empty)
                            Case Else
                                strCom = GetMyReg("PathComIco" & NumIco & "P" & iNumPag, "Pages")
                                If strCom <> String.Empty Then
                                    .Coms.Add(strCom)
                                Else
                                    If iNumPag > 1 Then .Coms.Add(String.Empty) Else .Coms.Add(Config.ComsDef(NumIco))

                                End If
                        End Select

                        strFile = GetMyReg("PathIco" & NumIco & "P" & iNumPag, "Pages")
                        ' File.Exists is False for an empty or missing path, so an absent registry
                        ' value and a deleted image file both lead to the built-in image for the
                        ' icon type; PathIcos then records an empty string, so the next save no
                        ' longer holds the lost path.
                        If Not System.IO.File.Exists(strFile) Then
                            .PathIcos.Add(String.Empty)
                            Select Case .TypeIco(NumIco)
                                Case "Contact"
                                    .Icos.Add(Config.IcoContact)
                                Case "Home Page"
                                    .Icos.Add(Config.IcoHome)
                                Case "Prev Page"
                                    .Icos.Add(Config.IcoPrev)
                                Case "Next Page"
                                    .Icos.Add(Config.IcoNext)
                                Case Else
                                    If iNumPag > 1 Then .Icos.Add(Config.IcoAdd) Else .Icos.Add(Config.IcosDef(NumIco))
                            End Select
                        Else
                            .PathIcos.Add(strFile)
                            If .TypeIco(NumIco) = "Contact" Then
                                ' Contact pictures are fitted to the icon size at 100% with a
                                ' magenta key background and corners, while other image files are
                                ' used at their own size.
                                .Icos.Add(ZoomBMP(New Bitmap(strFile), 100, Config.DimLargIco, Config.DimAltIco, True))
                            Else
                                .Icos.Add(New Bitmap(strFile))
                            End If
                        End If
                        strFileP = GetMyReg("PathIcoPush" & NumIco & "P" & iNumPag, "Pages")
                        If Not System.IO.File.Exists(strFileP) Then
                            .PathIcosPush.Add(String.Empty)
                            ' Without a pressed-state file, and with PushIcons on, the pressed
                            ' image is the normal icon shrunk to 70% and centered: 48x48 icons
                            ' give a 34x34 image (48 * 70 / 100 = 33.6, rounded) placed 7 pixels
                            ' in from each edge. With PushIcons off the slot holds Nothing but is
                            ' still added, keeping the lists parallel.
                            If Config.PushIcons Then .IcosPush.Add(ZoomBMP(.Icos(NumIco), 70, Config.DimLargIco, Config.DimAltIco, False)) Else .IcosPush.Add(Nothing)
                        Else
                            .PathIcosPush.Add(strFileP)
                            If Config.PushIcons Then
                                If .TypeIco(NumIco) = "Contact" Then
                                    .IcosPush.Add(ZoomBMP(New Bitmap(strFileP), 100, Config.DimLargIco, Config.DimAltIco, True))
                                Else
                                    .IcosPush.Add(New Bitmap(strFileP))
                                End If
                            Else
                                .IcosPush.Add(Nothing)
                            End If
                        End If

                    Next
                End With
                Config.ColPages.Add(ColIcos)
            Next
            ' A negative NumIcoBottom means no bottom bar: nothing is built and BottomColIcos is
            ' left as it was.
            If Config.NumIcoBottom >= 0 Then
                ' The bottom bar follows the same per-icon steps as a page, but every missing
                ' value falls back to the Bottom*Def arrays; there is no 'Add' slot here.
                IcoBottom = New drateTixPage(Config.NumIcoBottom)
                With IcoBottom
                    'Carica le icone
                    For numBottom = 0 To CByte(Config.NumIcoBottom)
                        strNameBottom = GetMyReg("NameIco" & numBottom, "BottomBar")
                        If strNameBottom <> String.Empty Then
                            .Names.Add(strNameBottom)
                        Else
                            .Names.Add(Config.BottomNamesDef(numBottom))
                        End If

                        strTypBottom = GetMyReg("TypeIco" & numBottom, "BottomBar")
                        If strTypBottom <> String.Empty Then
                            .TypeIco.Add(strTypBottom)
                        Else
                            .TypeIco.Add(Config.BottomTypesDef(numBottom))
                        End If

                        Select Case .TypeIco(numBottom)
                            Case "Home Page", "Prev Page", "Next Page"
                                .Coms.Add(String.Empty)
                            Case Else
                                strComBottom = GetMyReg("PathComIco" & numBottom, "BottomBar")
                                If strComBottom <> String.Empty Then
                                    .Coms.Add(strComBottom)
                                Else
                                    .Coms.Add(Config.BottomComsDef(numBottom))
                                End If
                        End Select

                        strFileBottom = GetMyReg("PathIco" & numBottom, "BottomBar")
                        If Not System.IO.File.Exists(strFileBottom) Then
                            .PathIcos.Add(String.Empty)
                            Select Case .TypeIco(numBottom)
                                Case "Contact"
                                    .Icos.Add(Config.IcoContact)
                                Case "Home Page"
                                    .Icos.Add(Config.IcoHome)
                                Case "Prev Page"
                                    .Icos.Add(Config.IcoPrev)
                                Case "Next Page"
                                    .Icos.Add(Config.IcoNext)
                                Case Else
                                    .Icos.Add(Config.BottomIcosDef(numBottom))
                            End Select
                        Else
                            .PathIcos.Add(strFileBottom)
                            If .TypeIco(numBottom) = "Contact" Then
                                .Icos.Add(ZoomBMP(New Bitmap(strFileBottom), 100, Config.DimLargIco, Config.DimAltIco, True))
                            Else
                                .Icos.Add(New Bitmap(strFileBottom))
                            End If
                        End If
                        strFilePBottom = GetMyReg("PathIcoPush" & numBottom, "BottomBar")
                        If Not System.IO.File.Exists(strFilePBottom) Then
                            .PathIcosPush.Add(String.Empty)
                            If Config.PushIcons Then .IcosPush.Add(ZoomBMP(.Icos(numBottom), 70, Config.DimLargIco, Config.DimAltIco, False)) Else .IcosPush.Add(Nothing)
                        Else
                            .PathIcosPush.Add(strFilePBottom)
                            If Config.PushIcons Then
                                If .TypeIco(numBottom) = "Contact" Then
                                    .IcosPush.Add(ZoomBMP(New Bitmap(strFilePBottom), 100, Config.DimLargIco, Config.DimAltIco, True))
                                Else
                                    .IcosPush.Add(New Bitmap(strFilePBottom))
                                End If
                            Else
                                .IcosPush.Add(Nothing)
                            End If

                        End If
                    Next
                End With
                ' BottomColIcos is replaced only after the whole bar has loaded, so a failure
                ' keeps the previous bar; ColPages, in contrast, was cleared at the start and may
                ' be left partly filled.
                Config.BottomColIcos.Clear()
                Config.BottomColIcos.Add(IcoBottom)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Utils LoadAllPages Error", MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
            If Config.Debug Then WriteLog("Utils LoadAllPages Error: " & ex.Message)
        End Try
    End Sub

    'Apertura Finestra di Ricerca File
    Public Sub OpenFile(ByVal frmOrig As Form, ByVal FilterExts As String, _
                        ByVal Title1 As String, ByVal Title2 As String, _
                        ByRef PathPrec As String, ByRef PathDefault As String)
        Dim f As drateTix
        Dim isett As IcoSetting
        Try
            ' The wait cursor covers the dialog set-up; each branch of the Select below resets it
            ' to Default and hides it before any dialog opens.
            Cursor.Current = Cursors.WaitCursor : Cursor.Show()
            Using fopen As FileDialog = New FileDialog()
                fopen.Save = False
                fopen.Exts = FilterExts
                fopen.Title1 = Title1
                ' 'Add' is the name LoadAllPages gives an empty slot, so it is not shown as a
                ' subtitle.
                If Title2 <> String.Empty And Title2 <> "Add" Then fopen.Title2 = Title2
                ' The start folder is the previous file's directory with its trailing separator:
                ' '\My Documents\a.png' gives '\My Documents\'. An empty result, the bare root
                ' separator, or a folder that no longer exists falls back to PathDefault, and then
                ' to the root '\'.
                If PathPrec <> String.Empty Then fopen.PathOut = PathPrec.Substring(0, PathPrec.LastIndexOf(IO.Path.DirectorySeparatorChar) + 1)
                If fopen.PathOut = String.Empty Or fopen.PathOut = IO.Path.DirectorySeparatorChar Or Not System.IO.Directory.Exists(fopen.PathOut) Then
                    If PathDefault <> String.Empty Then
                        fopen.PathOut = PathDefault
                    Else
                        fopen.PathOut = "\"
                    End If
                End If
                ' The caller is told apart by form name, not by type. For the first Case, TryCast
                ' yields Nothing when the form is not of that type; the slide animation is then
                ' skipped but the dialog still opens. Any name not listed gets no dialog, so
                ' PathPrec and PathDefault stay unchanged.
                Select Case frmOrig.Name
                    Case "drateTix", "Settings"
                        f = TryCast(frmOrig, drateTix)
                        ' Slide animation: the form is flagged as opening, the dialog is drawn
                        ' once before being shown, and Config.BmpSettings is disposed and replaced
                        ' by BmpSettings2 before the form redraws with it.
                        If Config.Animation = "Slide" AndAlso f IsNot Nothing Then
                            f.OpenSettings = True
                            fopen.Redraw(fopen.ClientRectangle)
                            If Not Config.BmpSettings Is Nothing Then
                                Config.BmpSettings.Dispose()
                            End If
                            Config.BmpSettings = Config.BmpSettings2
                            f.Redraw(f.ClientRectangle)
                        End If

                        Cursor.Current = Cursors.Default : Cursor.Hide()
                        fopen.ShowDialog()

                        ' PathPrec and PathDefault are ByRef outputs, changed only when a file was
                        ' picked and still exists; on cancel both keep their values, and for a
                        ' missing file the user sees Message_FileNotFound.
                        If fopen.Filename <> String.Empty Then
                            If System.IO.File.Exists(fopen.Filename) Then
                                PathPrec = fopen.Filename
                                PathDefault = fopen.PathOut
                            Else
                                MessageBox.Show(Config.Message_FileNotFound, Config.Message_Error, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
                            End If
                        End If

                        ' The closing half of the animation runs once the modal dialog has
                        ' returned, whatever the user chose.
                        If Config.Animation = "Slide" AndAlso f IsNot Nothing Then
                            If Not Config.BmpSettings Is Nothing Then
                                Config.BmpSettings.Dispose()
                            End If
                            Config.BmpSettings = Config.BmpSettings2
                            f.CloseSettings = True
                            f.Redraw(f.ClientRectangle)
                        End If
                    Case "IcoSetting"
                        isett = CType(frmOrig, IcoSetting)
                        If Config.Animation = "Slide" Then
                            isett.OpenSettings = True
                            If Not Config.BmpSettings Is Nothing Then
                                Config.BmpSettings.Dispose()
                            End If
                            ' For the icon settings form, BmpSettings is a fresh capture of its
                            ' client area taken while pnlIco is still visible; the panel is then
                            ' hidden for the time the dialog is open and shown again after it
                            ' closes.
                            Using gs As Graphics = isett.CreateGraphics
                                Config.BmpSettings = GetScreenshot(gs, isett.ClientRectangle)
                            End Using
                            isett.pnlIco.Visible = False
                            fopen.Redraw(fopen.ClientRectangle)
                            isett.Redraw(isett.ClientRectangle)
                        End If

                        Cursor.Current = Cursors.Default : Cursor.Hide()
                        fopen.ShowDialog()

                        If fopen.Filename <> String.Empty Then
                            If System.IO.File.Exists(fopen.Filename) Then
                                PathPrec = fopen.Filename
                                PathDefault = fopen.PathOut
                            Else
                                MessageBox.Show(Config.Message_FileNotFound, Config.Message_Error, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
                            End If
                        End If

                        If Config.Animation = "Slide" Then
                            isett.CloseSettings = True
                            isett.Redraw(isett.ClientRectangle)
                            isett.pnlIco.Visible = True
                        End If
                    Case Else
                        Cursor.Current = Cursors.Default : Cursor.Hide()
                End Select

            End Using
        Catch ex As Exception
            If Config.Debug Then WriteLog("Utils OpenFile Error: " & ex.Message)
        End Try
    End Sub

    'Apertura Finestra di Salvataggio File
    Public Function SaveFile(ByVal frmOrig As Form, ByVal FilterExts As String, _
                             ByVal Title1 As String, ByVal Title2 As String) As String
        Dim ret As String = String.Empty
        Dim f As drateTix
        Try
            Cursor.Current = Cursors.WaitCursor : Cursor.Show()
            Using fsave As FileDialog = New FileDialog()
                fsave.Save = True
                fsave.Exts = FilterExts
                ' Title1 is always set; the subtitle below, unlike OpenFile's, gets a 'for '
                ' prefix, and empty or 'Add' titles are left out.
                fsave.Title1 = Title1
                'Selezionato Tipo File Custom
                If Title2 <> String.Empty And Title2 <> "Add" Then fsave.Title2 = "for " & Title2

                ' Only the form name in the first Case gets a dialog; any other caller gets an
                ' empty result without one. CType throws if a form with that name is of another
                ' type, which is logged and also returns an empty string.
                Select Case frmOrig.Name
                    Case "drateTix"
                        f = CType(frmOrig, drateTix)
                        If Config.Animation = "Slide" Then
                            f.OpenSettings = True
                            fsave.Redraw(fsave.ClientRectangle)
                            If Not Config.BmpSettings Is Nothing Then
                                Config.BmpSettings.Dispose()
                            End If
                            Config.BmpSettings = Config.BmpSettings2
                            f.Redraw(f.ClientRectangle)
                        End If

                        Cursor.Current = Cursors.Default : Cursor.Hide()
                        fsave.ShowDialog()

                        ' The chosen name is returned without an existence check, since the file
                        ' is to be created; after cancelling, ret stays empty.
                        If fsave.Filename <> String.Empty Then ret = fsave.Filename


                        If Config.Animation = "Slide" Then
                            If Not Config.BmpSettings Is Nothing Then
                                Config.BmpSettings.Dispose()
                            End If
                            Config.BmpSettings = Config.BmpSettings2
                            f.CloseSettings = True
                            f.Redraw(f.ClientRectangle)
                        End If
                    Case Else
                        Cursor.Current = Cursors.Default : Cursor.Hide()

                End Select

            End Using
        Catch ex As Exception
            If Config.Debug Then WriteLog("Utils SaveFile Error: " & ex.Message)
        End Try
        Return ret
    End Function

    'Disegna Bmp con Trasparenza 
    Public Sub DrawBmp(ByVal g As Graphics, ByVal BmpOrig As Bitmap, ByVal Transparency As Integer, ByVal Area As Rectangle, ByVal Pos As Point)
        Try
            ' Transparency 0 or less draws nothing, 255 and above draws the copy directly without
            ' AlphaBlend, and 1..254 goes through DrawAlpha.
            If Transparency > 0 Then
                Using bmpArea As Bitmap = New Bitmap(Area.Width, Area.Height)
                    Using grArea As Graphics = Graphics.FromImage(bmpArea)
                        ' Area is copied 1:1 out of BmpOrig into a bitmap of its own size because
                        ' DrawAlpha blends a whole image starting at 0,0; e.g. Area (0, 300, 240,
                        ' 20) copies that 240x20 strip and draws it with its top-left at Pos.
                        grArea.DrawImage(BmpOrig, New Rectangle(0, 0, Area.Width, Area.Height), Area, GraphicsUnit.Pixel)
                    End Using
                    If Transparency < 255 Then
                        DrawAlpha(g, bmpArea, Transparency, Pos.X, Pos.Y)
                    Else
                        g.DrawImage(bmpArea, Pos.X, Pos.Y)
                    End If
                End Using
            End If
        Catch ex As Exception
            If Config.Debug Then WriteLog("Utils DrawBmp Error: " & ex.Message)
        End Try
    End Sub

    'Disegna Cerchio con testo intra
    Public Sub DrawCircleText(ByVal g As Graphics, ByVal txt As String, ByVal pos As Point, ByVal txtFont As Font, ByVal txtBrush As Brush)
        Try
            ' Draws a rounded badge centered on pos: a pill whose height follows the text height
            ' and whose length follows the text width, built in three layers (black shadow 2
            ' pixels down and right, white rim, red fill), then the text with its own shadow.
            Dim txtSize As SizeF = g.MeasureString(txt, txtFont)
            ' The white rim is 6 pixels taller than the text and the red fill 2 pixels taller, so
            ' a 2-pixel white ring shows around the red.
            Dim circlew As Integer = CInt(txtSize.Height + 6)
            Dim circleh As Integer = CInt(txtSize.Height + 2)
            Dim pfc As Point = New Point(pos.X - (circlew \ 2), pos.Y - (circlew \ 2))
            Dim pfc2 As Point = New Point(pos.X - (circleh \ 2), pos.Y - (circleh \ 2))
            Dim rfc As Rectangle = New Rectangle(pfc.X, pfc.Y, circlew, circlew)
            Dim rfc2 As Rectangle = New Rectangle(pfc2.X, pfc2.Y, circleh, circleh)
            Dim rftxt As Rectangle
            ' The straight middle is the text width minus 8. Narrow text under 8 pixels, such as
            ' one digit, gives it zero width, so both end circles sit on pos.X and the badge is
            ' round. Text measuring 20x14 gives a 20-pixel rim circle, a 16-pixel red circle and a
            ' middle 12 wide from pos.X - 6, with circles centered at pos.X - 6 and pos.X + 6.
            If txtSize.Width - 8 < 0 Then
                rftxt = New Rectangle(pos.X, pos.Y, 0, CInt(txtSize.Height))
            Else
                rftxt = New Rectangle(CInt(pos.X - (txtSize.Width - 8) \ 2), CInt(pos.Y - CInt(txtSize.Height) \ 2), CInt(txtSize.Width - 8), CInt(txtSize.Height))
            End If
            Dim rtxt As Rectangle = New Rectangle(CInt(pos.X - CInt(txtSize.Width) \ 2), CInt(pos.Y - CInt(txtSize.Height) \ 2), CInt(txtSize.Width), CInt(txtSize.Height))

            ' Each end circle starts half its width before an end of rftxt, so the circles are
            ' centered on the two ends of the middle; the shadow repeats the white shapes shifted
            ' by 2 pixels.
            g.FillEllipse(New SolidBrush(Color.Black), rftxt.X - (rfc.Width \ 2) + 2, rfc.Y + 2, CInt(rfc.Width), CInt(rfc.Height))
            g.FillEllipse(New SolidBrush(Color.Black), rftxt.X + rftxt.Width - (rfc.Width \ 2) + 2, rfc.Y + 2, CInt(rfc.Width), CInt(rfc.Height))
            g.FillRectangle(New SolidBrush(Color.Black), rftxt.X + 2, rfc.Y + 2, rftxt.Width, rfc.Height + 1)
            g.FillEllipse(New SolidBrush(Color.White), rftxt.X - (rfc.Width \ 2), rfc.Y, CInt(rfc.Width), CInt(rfc.Height))
            g.FillEllipse(New SolidBrush(Color.White), rftxt.X + rftxt.Width - (rfc.Width \ 2), rfc.Y, CInt(rfc.Width), CInt(rfc.Height))
            g.FillRectangle(New SolidBrush(Color.White), rftxt.X, rfc.Y, rftxt.Width, rfc.Height + 1)

            ' The red shapes use rfc2, 4 pixels smaller than the rim, and are centered on the same
            ' points.
            g.FillEllipse(New SolidBrush(Color.Red), rftxt.X - (rfc2.Width \ 2), rfc2.Y, CInt(rfc2.Width), CInt(rfc2.Height))
            g.FillEllipse(New SolidBrush(Color.Red), rftxt.X + rftxt.Width - (rfc2.Width \ 2), rfc2.Y, CInt(rfc2.Width), CInt(rfc2.Height))
            g.FillRectangle(New SolidBrush(Color.Red), rftxt.X, rfc2.Y, rftxt.Width, rfc2.Height + 1)

            Using sformat As StringFormat = New StringFormat
                sformat.Alignment = StringAlignment.Center : sformat.LineAlignment = StringAlignment.Center
                ' The text is drawn twice into the same centered box: first in black offset by 2
                ' pixels as a shadow, then with the caller's brush on top.
                g.DrawString(txt, txtFont, New SolidBrush(Color.Black), New RectangleF(rtxt.X + 2, rtxt.Y + 2, rtxt.Width, rtxt.Height), sformat)
                g.DrawString(txt, txtFont, txtBrush, rtxt, sformat)
            End Using
        Catch ex As Exception
            If Config.Debug Then WriteLog("Utils DrawCircleText Error: " & ex.Message)
        End Try
    End Sub

    'Converte Icone in Bmp ridimensionato e keycolor
    Public Function IconToBMP(ByVal IconFile As String, ByVal Large As Boolean, ByVal Fit As Boolean, _
                              ByVal Wdt As Integer, ByVal Hgt As Integer, _
                              ByVal IconDefault As Bitmap, Optional ByVal Transparent As Boolean = True) As Bitmap
        Try
            ' ExtractIconFromExe returns Nothing rather than throwing when no icon can be had;
            ' that case returns IconDefault itself, while any error further down returns Nothing.
            Dim i As Icon = ExtractIconFromExe(IconFile, Large)
            If Not i Is Nothing Then
                Dim bmNew As Bitmap = New Bitmap(Wdt, Hgt)
                Using bmp As Bitmap = New Bitmap(i.Width, i.Height)
                    Using gx As Graphics = Graphics.FromImage(bmp)
                        ' The icon is first rendered at its own size so its top-left pixel can be
                        ' read as the background color.
                        gx.DrawIcon(i, 0, 0)
                    End Using
                    Using gx As Graphics = Graphics.FromImage(bmNew)
                        If Transparent Then
                            ' With Transparent the new bitmap is filled with that corner color,
                            ' which later drawing can key out as transparent; otherwise the
                            ' background is white.
                            gx.Clear(bmp.GetPixel(0, 0))
                        Else
                            gx.Clear(Color.White)
                        End If
                        Dim ia As System.Drawing.Imaging.ImageAttributes = New System.Drawing.Imaging.ImageAttributes
                        ' SetColorKey with the same low and high color skips exactly that color
                        ' while drawing, so the icon's own background does not paint over the
                        ' fill.
                        ia.SetColorKey(bmp.GetPixel(0, 0), bmp.GetPixel(0, 0))
                        If Fit Then
                            gx.DrawImage(bmp, New Rectangle(0, 0, bmNew.Width, bmNew.Height), 0, 0, bmp.Width, bmp.Height, GraphicsUnit.Pixel, ia)
                        Else
                            ' Without Fit the icon keeps its size and is centered: a 32x32 icon in
                            ' 48x48 lands at 8,8, and an icon larger than the target gets a
                            ' negative offset and is cropped on both sides.
                            gx.DrawImage(bmp, New Rectangle(CInt((bmNew.Width - bmp.Width) / 2), CInt((bmNew.Height - bmp.Height) / 2), bmp.Width, bmp.Height), 0, 0, bmp.Width, bmp.Height, GraphicsUnit.Pixel, ia)
                        End If
                    End Using
                End Using
                ' Only the extracted icon is disposed here; the returned bitmap belongs to the
                ' caller.
                i.Dispose()
                Return bmNew
            Else
                Return IconDefault
            End If
        Catch ex As Exception
            If Config.Debug Then WriteLog("Utils IconToBMP Error: " & ex.Message)
        End Try
        Return Nothing
    End Function

    'Zoom Bmp con resize a keycolor
    Public Function ZoomBMP(ByVal bmp As Bitmap, ByVal zoom As Integer, ByVal width As Integer, ByVal height As Integer, ByVal Transparent As Boolean) As Bitmap
        ' The canvas is created outside the Try, so an invalid width or height throws to the
        ' caller, while a failure during drawing returns the canvas as far as it got.
        Dim bmNew As Bitmap = New Bitmap(width, height)
        Dim bmSze As Size
        Dim bmRct As Rectangle
        Try
            Using gx As Graphics = Graphics.FromImage(bmNew)
                'Riempimento KeyColor e Dimensionamento Rect della Bmp
                bmSze = New Size(CInt(width * zoom / 100), CInt(height * zoom / 100))
                If Transparent Then
                    ' Transparent mode fills the canvas with magenta as the key color and insets
                    ' the image by 1 pixel on each side, then paints the corners magenta too so
                    ' they round off; 100% on 48x48 draws the image at 1,1 with size 46x46.
                    gx.Clear(Color.Magenta)
                    bmRct = New Rectangle(CInt(((width / 2) - (bmSze.Width / 2)) + 1), CInt(((height / 2) - (bmSze.Height / 2)) + 1), bmSze.Width - 2, bmSze.Height - 2)
                Else
                    ' Otherwise the canvas takes the source's top-left pixel as its background, so
                    ' the margin around a shrunk image matches the image's own edge color.
                    gx.Clear(bmp.GetPixel(0, 0))
                    bmRct = New Rectangle(CInt((width / 2) - (bmSze.Width / 2)), CInt((height / 2) - (bmSze.Height / 2)), bmSze.Width, bmSze.Height)
                End If

                gx.DrawImage(bmp, bmRct, New Rectangle(0, 0, bmp.Width, bmp.Height), GraphicsUnit.Pixel)
                If Transparent Then
                    ' Corner strokes are positioned from bmSze rather than from bmRct; at zoom 100
                    ' this places them on the four corners of the canvas.
                    gx.DrawLine(New Pen(Color.Magenta, 2), 1, 1, 2, 2)
                    gx.DrawLine(New Pen(Color.Magenta, 2), bmSze.Width, 1, bmSze.Width - 3, 2)
                    gx.DrawLine(New Pen(Color.Magenta, 2), 1, bmSze.Height, 2, bmSze.Height - 3)
                    gx.DrawLine(New Pen(Color.Magenta, 2), bmSze.Width, bmSze.Height, bmSze.Width - 3, bmSze.Height - 3)
                End If
            End Using
        Catch ex As Exception
            If Config.Debug Then WriteLog("Utils ZoomBmp Error: " & ex.Message)
        End Try
        Return bmNew
    End Function
#Region "Log"
    'Scrittura log delle azioni di drateTix
    Public Sub WriteLog(ByVal TxtMsg As String)
        ' Every error is swallowed, including a missing folder or a locked file, because the Catch
        ' blocks throughout this module call WriteLog and must not raise again.
        Try
            ' Opens LogFile.txt in Config.DirProgram in append mode and closes it on every call,
            ' so each line is on disk before the call returns; only the time of day is written,
            ' not the date.
            Dim sw As System.IO.StreamWriter = New System.IO.StreamWriter(Config.DirProgram & "\LogFile.txt", True)
            sw.WriteLine(DateTime.Now.ToLongTimeString & " - " & TxtMsg)
            sw.Flush()
            sw.Close()
            sw = Nothing
        Catch ex As Exception
        End Try
    End Sub
#End Region
#End Region

End Module
