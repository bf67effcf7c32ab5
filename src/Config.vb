' Holds the launcher's process-wide shared state as public module fields: folder paths and the
' version worked out from the running assembly, theme and behaviour settings, default icon
' layouts, preloaded button and icon bitmaps, and the interface text. Field initializers run in
' declaration order the first time the module is touched. So DirProgram must come before DirGfx,
' DirGfx before every bitmap loaded from it, and each Ico field before the arrays that list it.
' The settings fields without initializers keep the language defaults (False, 0, Nothing, an empty
' Color) until other code assigns them.
Imports System.Reflection, System.Drawing, System.IO


''' <summary>
''' Every bitmap created with New Bitmap below is loaded during module initialization, so a single
''' missing or unreadable file in the gfx folder makes the constructor throw. The module then fails
''' to initialize, and every later access to any Config member raises a TypeInitializationException,
''' not just access to that image.
''' </summary>
Module Config
    ''' <summary>
    ''' Location is the full path of the running executable and GetDirectoryName strips the file
    ''' name, so "\Program Files\drateTix\drateTix.exe" yields "\Program Files\drateTix"; every
    ''' other path here is built from this value.
    ''' </summary>
    Public DirProgram As String = Path.GetDirectoryName([Assembly].GetExecutingAssembly().Location) 'path of the programm
    Public DirGfx As String = Path.Combine(DirProgram, "gfx") 'gfx folder
    ''' <summary>
    ''' Built by string concatenation with an explicit backslash rather than Path.Combine, so the
    ''' example folder above gives "\Program Files\drateTix\lang.txt".
    ''' </summary>
    Public LangFile As String = DirProgram & "\lang.txt" 'languages txt file
    Public VersionProgram As String = [Assembly].GetExecutingAssembly().GetName().Version.ToString() 'Programm version
    Public NewPage As Integer = 1 'store the number of the first new page (default 1)
    ''' <summary>
    ''' Created empty at initialization, so callers can Add to it without a null check; each element
    ''' is one drateTixPage.
    ''' </summary>
    Public ColPages As New List(Of drateTixPage)
    ''' <summary>
    ''' Same element type as ColPages but kept as a separate list for the bottom bar entries.
    ''' </summary>
    Public BottomColIcos As New List(Of drateTixPage)


    ''' <summary>
    ''' A constant, so it is compiled into any code that uses it; changing it requires rebuilding
    ''' that code, not just this module.
    ''' </summary>
    Public Const PayPalLink As String = "https://www.paypal.com/cgi-bin/webscr?cmd=_donations&business=donations%40mobile-launcher%2eexample&item_name=drateTix&no_shipping=1&tax=0&currency_code=EUR&lc=IT&bn=PP%2dDonationsBF&charset=UTF%2d8" 'for recive donations :-)

    Public Const MyWebsite As String = "http://www.mobile-launcher.example"

#Region "Global configuration variables"

#Region "To change manually in config.vb"
    ''' <summary>
    ''' "\" is the device root, so until these are changed, anything copied to these destinations
    ''' lands in the root folder.
    ''' </summary>
    Public PathOutImm As String = "\" 'path where copy after run (suggest drateTix projects folder)
    Public PathOutExe As String = "\" 'path where copy after program quit
    Public PathOutWav As String = "\" 'path of start sound file (after drateTix exit must be copy in this path to play because at next start) 'pass by reference
    Public UpdateiFonz As Boolean = False 'no in use, currently stable
    ''' <summary>
    ''' Declared as Byte, so it can hold only 0 to 255, and it is 0 until assigned; any scaling that
    ''' multiplies by it gives zero sizes until it is set.
    ''' </summary>
    Public Scala As Byte 'pixels to change from config (use only if changed display DPI, for WM is 1)
    ''' <summary>
    ''' This Boolean is named Debug, so inside this module and its callers the bare name Debug means
    ''' this field rather than the System.Diagnostics Debug class.
    ''' </summary>
    Public Debug As Boolean 'save debug info in file if config changed
#End Region

#Region "Customizable theme variables"
    Public PathWallP As String 'wallpaper portrait
    Public PathWallL As String 'wallaper landscape
    Public WallFitP As Boolean 'fit the screen
    Public WallFitL As Boolean 'fit the screen

    ''' <summary>
    ''' Color fields start as Color.Empty, which is not the same as a real colour such as black,
    ''' until a theme or the settings assign them.
    ''' </summary>
    Public BackCol As Color 'back color
    Public ColorNameIcos As Color 'name icons colors
    Public ShadowNameIcos As Color 'name icons shadow
    Public ColorTopBar As Color
    Public ColorTextTop As Color
    Public TopBarTransp As Integer ' trasp. Value
    Public BottomBarTransp As Integer

    Public FadeInOut As Boolean
    Public FadeSlides As Boolean
    Public NPages As Integer 'n° of pages totali
    ''' <summary>
    ''' Stays Nothing until it is dimensioned; indexing it before then throws a
    ''' NullReferenceException. When dimensioned with upper bound NPages - 1 it holds exactly NPages
    ''' entries, e.g. 3 pages gives indexes 0, 1 and 2.
    ''' </summary>
    Public NIcosPage() As Integer 'array for n° icons for page (0 based, so size = NPages - 1)
    Public ViewWelcome As Boolean '1 view welcome ani, 0 no view
    Public Animation As String
    Public ShowNameIcos As Boolean 'show name icon
    Public StartSound As String 'suono partenza

#Region "Default       20-24-22"
    ''' <summary>
    ''' Both icon dimensions default to 0 until configured.
    ''' </summary>
    Public DimAltIco As Integer
    Public DimLargIco As Integer
#End Region

#Region "50-54-52"
    Public WinStartup As Boolean
    Public VelSlide As Integer 'velocity slide animation
    Public VisDay As Boolean
    Public VisNDay As Boolean
    Public GestMinimize As Boolean
    Public GestSettings As Boolean 'Open settings with move
    Public RequestExit As Boolean

    Public PushIcons As Boolean 'enable push icons
    Public ViewNumCalls As Boolean
    Public ViewNumSMS As Boolean
    Public ViewNumMMS As Boolean
    Public ViewNumEmail As Boolean
    Public ViewNumVoiceMail As Boolean
    Public ViewNumTasks As Boolean
    Public ViewNumCalend As Boolean
    ''' <summary>
    ''' Integer count of days ahead; 0 until set.
    ''' </summary>
    Public CalendarDays As Integer 'days for next appointments view
#End Region
#End Region

#Region "Obsoletes - Variable for change"
    Public NumIcoP As Integer 'n° icone in orizzontale portrait (default 4)
    Public NumIcoL As Integer 'n° icone in orizzontale landscape (default 4)

    Public NumIcoBottom As Integer 'per il numero di icone in basso

    Public TopBarSettings As Boolean '0 = gradient color, 1 = same as settings color
    ''' <summary>
    ''' Font fields are Nothing until created; drawing text with them before that throws.
    ''' </summary>
    Public TopFont As Font
    Public IcoFont As Font
    Public IconTextSize As SizeF

    Public AlertFont As Font 'font for alert number
    ''' <summary>
    ''' Created at initialization, unlike the Font fields above, so it is usable straight away.
    ''' </summary>
    Public AlertBrush As New SolidBrush(Color.White) 'brush color for alert number

    ''' <summary>
    ''' Equals the length of each default page array below (12 named entries plus 18 "Add" entries =
    ''' 30); changing one without the others leaves the counts out of step.
    ''' </summary>
    Public MaxIcos As Integer = 30 'n° max iconas for page (30 default)
    ''' <summary>
    ''' Equals the six entries in each Bottom...Def array.
    ''' </summary>
    Public MaxBottomIcos As Integer = 6
#End Region
#End Region

    ''' <summary>
    ''' Ico00 to Ico11 are loaded from "0.png" to "11.png" in the gfx folder and fill positions 0 to
    ''' 11 of IcosDef in that same order.
    ''' </summary>
    Public Ico00 As New Bitmap(Path.Combine(DirGfx, "0.png"))
    Public Ico01 As New Bitmap(Path.Combine(DirGfx, "1.png"))
    Public Ico02 As New Bitmap(Path.Combine(DirGfx, "2.png"))
    Public Ico03 As New Bitmap(Path.Combine(DirGfx, "3.png"))
    Public Ico04 As New Bitmap(Path.Combine(DirGfx, "4.png"))
    Public Ico05 As New Bitmap(Path.Combine(DirGfx, "5.png"))
    Public Ico06 As New Bitmap(Path.Combine(DirGfx, "6.png"))
    Public Ico07 As New Bitmap(Path.Combine(DirGfx, "7.png"))
    Public Ico08 As New Bitmap(Path.Combine(DirGfx, "8.png"))
    Public Ico09 As New Bitmap(Path.Combine(DirGfx, "9.png"))
    Public Ico10 As New Bitmap(Path.Combine(DirGfx, "10.png"))
    Public Ico11 As New Bitmap(Path.Combine(DirGfx, "11.png"))
    ''' <summary>
    ''' One shared Bitmap instance fills every "Add" slot in IcosDef and BottomIcosDef, so disposing
    ''' or drawing onto it through one slot affects all of them.
    ''' </summary>
    Public IcoAdd As New Bitmap(Path.Combine(DirGfx, "Add.png"))
    Public IcoPhone As Bitmap = New Bitmap(Path.Combine(DirGfx, "Phone.png"))
    Public IcoMail As Bitmap = New Bitmap(Path.Combine(DirGfx, "Mail.png"))
    Public IcoInternet As Bitmap = New Bitmap(Path.Combine(DirGfx, "Internet.png"))
    Public IcoMusic As Bitmap = New Bitmap(Path.Combine(DirGfx, "Music.png"))
    Public IcoContact As Bitmap = New Bitmap(Path.Combine(DirGfx, "Contact.png"))
    Public IcoHome As Bitmap = New Bitmap(Path.Combine(DirGfx, "Home.png"))
    Public IcoPrev As Bitmap = New Bitmap(Path.Combine(DirGfx, "Prev.png"))
    Public IcoNext As Bitmap = New Bitmap(Path.Combine(DirGfx, "Next.png"))

    ''' <summary>
    ''' Must stay below the Ico fields it lists: field initializers run top to bottom, so placing it
    ''' earlier would fill the array with Nothing. Index i here matches index i of ComsDef, NamesDef
    ''' and TypesDef.
    ''' </summary>
    Public IcosDef As Bitmap() = {Ico00, Ico01, Ico02, Ico03, Ico04, Ico05, Ico06, Ico07, Ico08, Ico09, Ico10, Ico11, _
                                    IcoAdd, IcoAdd, IcoAdd, IcoAdd, IcoAdd, IcoAdd, IcoAdd, IcoAdd, IcoAdd, _
                                    IcoAdd, IcoAdd, IcoAdd, IcoAdd, IcoAdd, IcoAdd, IcoAdd, IcoAdd, IcoAdd} 'default setup 3x3
    ''' <summary>
    ''' The first entry joins an executable path and its arguments with a pipe; Chr(34) is a double
    ''' quote, so the part after the pipe reads: -service "SMS" -to "" -body "". An empty string
    ''' marks a slot with no command, which lines up with "Add" in NamesDef. The Settings entry is
    ''' the only one built from DirProgram.
    ''' </summary>
    Public ComsDef As String() = {"\Windows\tmail.exe" + "|-service " + Chr(34) + "SMS" + Chr(34) + " -to " + Chr(34) + Chr(34) + " -body " + Chr(34) + Chr(34), "calendar.exe", "\Windows\pimg.exe", "\Windows\Camera.exe", "\Windows\wmplayer.exe", "", "", "", "\Windows\clock.exe", "\Windows\MobileCalculator.exe", "\Windows\Notes.exe", DirProgram + "\utils\settings.exe", _
                                    "", "", "", "", "", "", "", "", "", _
                                    "", "", "", "", "", "", "", "", ""}
    ''' <summary>
    ''' Parallel to ComsDef by index: e.g. index 8 pairs "Clock" with "\Windows\clock.exe", while
    ''' indexes 5 to 7 carry names but empty commands.
    ''' </summary>
    Public NamesDef As String() = {"New SMS", "Calendar", "Images", "Camera", "Videos", "Finance", "Navigator", "Weather", "Clock", "Calculator", "Notes", "Settings", _
                                    "Add", "Add", "Add", "Add", "Add", "Add", "Add", "Add", "Add", _
                                    "Add", "Add", "Add", "Add", "Add", "Add", "Add", "Add", "Add"}
    ''' <summary>
    ''' Only index 1 ("Calendar") differs from "Normal", matching the calendar.exe entry at index 1
    ''' of ComsDef.
    ''' </summary>
    Public TypesDef As String() = {"Normal", "Calendar", "Normal", "Normal", "Normal", "Normal", "Normal", "Normal", "Normal", "Normal", _
                                    "Normal", "Normal", "Normal", "Normal", "Normal", "Normal", "Normal", "Normal", "Normal", "Normal", _
                                    "Normal", "Normal", "Normal", "Normal", "Normal", "Normal", "Normal", "Normal", "Normal", "Normal"}

    ''' <summary>
    ''' Bottom bar defaults follow the same rule of matching indexes across the four Bottom...Def
    ''' arrays: e.g. index 0 is Phone.png, "\Windows\cprog.exe", "Phone" and type "Phone".
    ''' </summary>
    Public BottomIcosDef As Bitmap() = {IcoPhone, IcoMail, IcoInternet, IcoMusic, IcoAdd, IcoAdd}
    Public BottomComsDef As String() = {"\Windows\cprog.exe", "\Windows\tmail.exe", "\Windows\iexplore.exe", "\Windows\wmplayer.exe", "", ""}
    Public BottomNamesDef As String() = {"Phone", "Messages", "Internet", "Music", "Add", "Add"}
    ''' <summary>
    ''' Only the first two entries use special types ("Phone", "All Messages"); the rest are
    ''' "Normal".
    ''' </summary>
    Public BottomTypesDef As String() = {"Phone", "All Messages", "Normal", "Normal", "Normal", "Normal"}


    ''' <summary>
    ''' Loaded from the embedded resources rather than the gfx folder, so these two do not depend on
    ''' files beside the executable.
    ''' </summary>
    Public AboutP As Bitmap = My.Resources.AboutP 'bitmap for about image in drateTixMainP
    Public AboutL As Bitmap = My.Resources.AboutL 'bitmap for about image in drateTixMainL

    ''' <summary>
    ''' These four bitmaps are Nothing until assigned.
    ''' </summary>
    Public WindowsBack As Bitmap
    Public drateTixMain As Bitmap
    Public BmpSettings As Bitmap
    Public BmpSettings2 As Bitmap


    Public Back As Bitmap
    ''' <summary>
    ''' Each button has a normal and a "_Push" bitmap pair.
    ''' </summary>
    Public Ok As New Bitmap(Path.Combine(DirGfx, "ok.bmp"))
    Public Ok_Push As New Bitmap(Path.Combine(DirGfx, "ok_push.bmp"))
    Public Save As New Bitmap(Path.Combine(DirGfx, "save.bmp"))
    Public Save_Push As New Bitmap(Path.Combine(DirGfx, "save_push.bmp"))
    Public Cancel As New Bitmap(Path.Combine(DirGfx, "cancel.bmp"))
    Public Cancel_Push As New Bitmap(Path.Combine(DirGfx, "cancel_push.bmp"))

    ''' <summary>
    ''' The TextureBrush wraps a bitmap that is not kept in any other field, so the brush is the
    ''' only reference to that image.
    ''' </summary>
    Public BackSet As New TextureBrush(New Bitmap(Path.Combine(DirGfx, "BackSettings.bmp")))
    Public BottomBar As New Bitmap(Path.Combine(DirGfx, "Dashboard.bmp"))
    Public PalOn As New Bitmap(Path.Combine(DirGfx, "pal_on.bmp"))
    Public PalOff As New Bitmap(Path.Combine(DirGfx, "pal_off.bmp"))
    Public Browse As New Bitmap(Path.Combine(DirGfx, "browse.bmp"))
    Public Delete As New Bitmap(Path.Combine(DirGfx, "delete.bmp"))


#Region "Language variables"
    ''' <summary>
    ''' All interface text below starts as English. Being public fields rather than constants, each
    ''' can be reassigned at run time, and code that reads them afterwards shows the new text.
    ''' </summary>
    Public Menu_AddNewIcon As String = "Add new icon"
    Public Menu_OpenSettings As String = "Open settings"
    Public Menu_PhoneStatus As String = "Phone status"
    Public Menu_LineStrenght As String = "Line strenght"
    Public Menu_Operator As String = "Operator"
    Public Menu_Alarm As String = "Alarm"
    Public Menu_Connections As String = "Connections"
    Public Menu_WiFi As String = "WiFi"
    Public Menu_Bluetooth As String = "Bluetooth"
    Public Menu_Speaker As String = "Speaker"
    Public Menu_Battery As String = "Battery"
    Public Menu_SystemInfo As String = "System info"
    Public Menu_Themes As String = "Themes"
    Public Menu_Load As String = "Load"
    Public Menu_Save As String = "Save"
    Public Menu_DefaultSettings As String = "Default settings"
    Public Menu_Welcome As String = "View welcome animation"
    Public Menu_Donation As String = "Make a donation"
    Public Menu_Website As String = "Go to my website"
    Public Menu_About As String = "About"
    Public Menu_Minimize As String = "Minimize"
    Public Menu_Exit As String = "Exit"

    Public Menu_Edit As String = "Edit"
    Public Menu_Copy As String = "Copy"
    Public Menu_Paste As String = "Paste here"
    Public Menu_Swap As String = "Swap"
    Public Menu_SwapHere As String = "Swap here"
    Public Menu_Reset As String = "Reset"
    Public Menu_Delete As String = "Delete"


    ''' <summary>
    ''' Message and title strings are read by value when a dialog is shown, so reassigning one
    ''' affects only dialogs shown afterwards.
    ''' </summary>
    Public Message_RequestConfirm As String = "Request confirm"
    Public Message_Error As String = "Error"
    Public Message_CloseiFonz As String = "Close drateTix?"

    '*************ThemeSave
    Public Title_SaveTheme As String = "Theme Save"
    Public Message_SavedTheme As String = "Theme saved succesfully"
    '*************ThemeLoad
    Public Title_LoadTheme As String = "Theme Load"
    Public Message_LoadTheme As String = "Are you sure to load these new theme settings?"

    Public Message_ResetTheme As String = "Are you sure to reset the default settings?"
    ''' <summary>
    ''' This string and the confirm, reset and delete prompts next to it have no question mark or
    ''' icon name at the end.
    ''' </summary>
    Public Message_PasteHere As String = "Are you sure you want to paste here"
    Public Message_PasteHereError As String = "You can't swap because the original icon changed!"
    Public Message_ResetIcon As String = "Are you sure you want to reset to default"
    Public Message_DeleteIcon As String = "Are you sure you want to delete"

    Public Message_StartProgramError As String = "File not exist! Check icon settings!"
    Public Message_OverwriteFile As String = "The selected file already exist! You want overwrite it?"

    Public Title_SearchFile As String = "Search a file"

#Region "Backgrounds"
    '*************Background
    Public Color_Red As String = "Red"
    Public Color_Green As String = "Green"
    Public Color_Blue As String = "Blue"
    Public Title_PickColor As String = "Pick a color"
    ''' <summary>
    ''' Background-related texts: colour channel labels, the colour picker title and a missing-file
    ''' message.
    ''' </summary>
    Public Message_FileNotFound As String = "File not found or missed!"
#End Region

#Region "Add Icons"
    'Load Icon form
    Public Title_IconSettings As String = "Icon Settings"

    ''' <summary>
    ''' Error texts for the icon settings form, one for each image file an icon can use.
    ''' </summary>
    Public Message_IconFile As String = "The icon file not exist! Check icon image file!"
    Public Message_IconPushFile As String = "The icon push file not exist! Check icon push image file!"
    '*************Load
    Public Message_LoadFile As String = "The file to load not exist! Check the file!"

    Public Title_SearchIcon As String = "Search icon"
    Public Title_For As String = "for"


    Public Title_ChooseContact As String = "Choose a contact"
    Public Message_ChangeIconName As String = "Change the icon name with the selected contact name?"
    ''' <summary>
    ''' One option label for each kind of telephone number a contact can provide.
    ''' </summary>
    Public Message_UseMobileN As String = "Use Mobile Telephone Number"
    Public Message_UseHomeN As String = "Use Home Telephone Number"
    Public Message_UseSecondN As String = "Use Second Home Telephone Number"
    Public Message_UseBusinessN As String = "Use Business Telephone Number"
    Public Message_UseSecondBusinessN As String = "Use Second Business Telephone Number"
    Public Message_UseCompanyN As String = "Use Company Telephone Number"
    Public Message_UseCarN As String = "Use Car Telephone Number"
    Public Message_UseRadioN As String = "Use Radio Telephone Number"


    Public Message_ChangeIconFileName As String = "Change the icon name with the selected file name?"
    Public Message_ChangeIconImage As String = "Change the icon image with the icon file?"

    Public Label_Name As String = "Name"
    Public Label_Icon As String = "Icon"
    Public Label_IconP As String = "Icon push"
    Public Label_File As String = "File"
    Public Label_TelN As String = "Tel. N°"
    Public Label_Param As String = "Parameters"
    Public Label_IconType As String = "Icon type"
#End Region

#Region "Settings"
    ''' <summary>
    ''' Validation messages for the settings form, one for each file the settings point to.
    ''' </summary>
    Public Message_PortWall As String = "The portrait wallpaper file not exist! Check image file!"
    Public Message_LandWall As String = "The landscape wallpaper file not exist! Check image file!"
    Public Message_StartSound As String = "The start sound file not exist! Check image file!"
    Public Message_ConfirmSave As String = "Are you sure you want to save these settings?"

    Public Title_SearchImage As String = "Search image"
    Public Title_ForPort As String = "for Portrait"
    Public Title_ForLand As String = "for Landscape"
    Public Title_SearchSound As String = "Search sound"
    Public Title_ForStartUp As String = "for Startup"

    Public Title_Settings As String = "Settings"

    ''' <summary>
    ''' Each Label_ name is its control's name with Label_ in front, e.g. Label_chkFitScreenP goes
    ''' with a control named chkFitScreenP.
    ''' </summary>
    Public Label_lblBackground As String = "Background"
    Public Label_lblPortrait As String = "Portrait"
    Public Label_chkFitScreenP As String = "Fit screen Portrait"
    Public Label_lblLandscape As String = "Landscape"
    Public Label_chkFitScreenL As String = "Fit screen Landscape"
    Public Label_btnBackColor As String = "Backcolor"
    Public Label_lblBars As String = "Top and Bottom bar"
    Public Label_btnTopBarCol As String = "Top bar"
    Public Label_btnTopTextCol As String = "Top text"
    Public Label_lblTopTransp As String = "Top bar transp."
    Public Label_lblBottomTransp As String = "Bottom bar transp."
    Public Label_chkTopBarSettings As String = "Top bar same as settings"
    Public Label_lblIcons As String = "Icons"
    Public Label_lblWidth As String = "Width"
    Public Label_lblHeight As String = "Height"
    Public Label_chkShowIcoNames As String = "Show icons name"
    Public Label_btnIcosColor As String = "Text"
    Public Label_btnShadow As String = "Shadow"
    Public Label_chkIconPushed As String = "Show icons pushed"
    Public Label_chkVisDay As String = "Show calendar day name"
    Public Label_chkVisNDay As String = "Show calendar day N°"
    ''' <summary>
    ''' Label texts for the icon layout and page count options.
    ''' </summary>
    Public Label_lblIconsRowP As String = "Icons for row in Portrait"
    Public Label_lblIconsRowL As String = "Icons for row in Landscape"
    Public Label_lblNIconsBottom As String = "N° Icons in Bottom bar"
    Public Label_lblPages As String = "Pages"
    Public Label_lblTotlaNPages As String = "Total Number of pages"
    Public Label_lblSelectPage As String = "Select page"
    Public Label_lblIconsXPage As String = "N° icons x page selected"
    Public Label_lblGestures As String = "Moves Gestures"
    Public Label_chkGestMinimize As String = "Activate Minimize (Up -> Down)"
    Public Label_chkGestSettings As String = "Open Settings (Right -> Left)"
    Public Label_lblNotifications As String = "Notifications"
    Public Label_chkCalls As String = "Lost calls"
    Public Label_chkSMS As String = "SMS"
    Public Label_chkMMS As String = "MMS"
    Public Label_chkEmail As String = "E-mail"
    Public Label_chkVoiceMail As String = "Voice mail"
    Public Label_chkTasks As String = "Tasks"
    Public Label_chkCalend As String = "Appointments from calendar"
    Public Label_lblDaysCalendar As String = "Days for appointments"
    Public Label_lblVarOptions As String = "Various Options"
    Public Label_chkWinStartup As String = "Start with Windows"
    Public Label_lblStartSound As String = "Start sound"
    Public Label_chkViewWelcome As String = "Welcome animation on start"
    Public Label_chkRequestExit As String = "Request confirm on exit"
    Public Label_chkFadeInOut As String = "Fade In and Out"
    Public Label_lblAnimation As String = "Animation"
    Public Label_chkFadeSlides As String = "Fade slides"
    Public Label_lblSpeedSlide As String = "Speed slide"
#End Region

#Region "Calendar views"
    ''' <summary>
    ''' Declared Sunday first through Saturday, the same order as the .NET DayOfWeek values 0 to 6.
    ''' </summary>
    Public Cal_Sun As String = "SUN"
    Public Cal_Mon As String = "MON"
    Public Cal_Tue As String = "TUE"
    Public Cal_Wed As String = "WED"
    Public Cal_Thu As String = "THU"
    Public Cal_Fri As String = "FRI"
    Public Cal_Sat As String = "SAT"


#End Region
#End Region
End Module
