Partial Public Class Settings
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents lets methods in this class bind to these controls with a Handles clause.
    ''' Assigning a different control to a field moves those handlers onto the new control. Renaming
    ''' or retyping a field breaks every Handles clause that names it.
    ''' </summary>
    Friend WithEvents chkFitScreenP As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnBackColor As System.Windows.Forms.Button
    Friend WithEvents pcbBackColor As System.Windows.Forms.PictureBox
    Friend WithEvents txtWallL As System.Windows.Forms.TextBox
    Friend WithEvents txtWallP As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chkMoveRandom As System.Windows.Forms.CheckBox
    Friend WithEvents chkFadeSlides As System.Windows.Forms.CheckBox
    Friend WithEvents chkFadeInOut As System.Windows.Forms.CheckBox
    Friend WithEvents chkViewWelcome As System.Windows.Forms.CheckBox
    Friend WithEvents btnTopTextCol As System.Windows.Forms.Button
    Friend WithEvents pcbTopTextCol As System.Windows.Forms.PictureBox
    Friend WithEvents btnTopBarCol As System.Windows.Forms.Button
    Friend WithEvents pcbTopBarCol As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' TrackBar.Value is an Integer kept within Minimum to Maximum, so any stored value must fall
    ''' in that range before it is assigned back.
    ''' </summary>
    Friend WithEvents tbBottomBarTransp As System.Windows.Forms.TrackBar
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents tbTopBarTransp As System.Windows.Forms.TrackBar
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    ''' <summary>
    ''' A NumericUpDown's Value is a Decimal, so it needs an explicit conversion wherever an Integer
    ''' count is stored or compared.
    ''' </summary>
    Friend WithEvents nudNPages As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents nudIcosPage As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmbPage As System.Windows.Forms.ComboBox
    Friend WithEvents btnIcosColor As System.Windows.Forms.Button
    Friend WithEvents pcbIcosColor As System.Windows.Forms.PictureBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents nudDimAltIco As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents nudDimLargIco As System.Windows.Forms.NumericUpDown
    Friend WithEvents pnlBackColor As System.Windows.Forms.Panel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cmbAnimation As System.Windows.Forms.ComboBox
    Friend WithEvents pnlBackground As System.Windows.Forms.Panel
    ''' <summary>
    ''' These browse and delete fields are PictureBox controls, not Buttons, so only members that
    ''' PictureBox exposes are available on them.
    ''' </summary>
    Friend WithEvents btnBrowseP As System.Windows.Forms.PictureBox
    Friend WithEvents btnDelL As System.Windows.Forms.PictureBox
    Friend WithEvents btnDelP As System.Windows.Forms.PictureBox
    Friend WithEvents btnBrowseL As System.Windows.Forms.PictureBox
    Friend WithEvents pnlBackAll As System.Windows.Forms.Panel
    Friend WithEvents lblBackground As System.Windows.Forms.Label
    Friend WithEvents lblBars As System.Windows.Forms.Label
    Friend WithEvents pnlTopBarOut As System.Windows.Forms.Panel
    Friend WithEvents lblIcons As System.Windows.Forms.Label
    Friend WithEvents pnlShadowOut As System.Windows.Forms.Panel
    Friend WithEvents pcbIcosShadowColor As System.Windows.Forms.PictureBox
    Friend WithEvents btnShadow As System.Windows.Forms.Button
    Friend WithEvents lblVarOptions As System.Windows.Forms.Label
    Friend WithEvents pnlIconTextOut As System.Windows.Forms.Panel
    Friend WithEvents pnlTopTextOut As System.Windows.Forms.Panel
    Friend WithEvents chkShowIcoNames As System.Windows.Forms.CheckBox
    Friend WithEvents btnDelSound As System.Windows.Forms.PictureBox
    Friend WithEvents btnBrowseSound As System.Windows.Forms.PictureBox
    Friend WithEvents txtStartSound As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkFitScreenL As System.Windows.Forms.CheckBox
    Friend WithEvents chkWinStartup As System.Windows.Forms.CheckBox
    Friend WithEvents tbVelSlide As System.Windows.Forms.TrackBar
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents chkVisNDay As System.Windows.Forms.CheckBox
    Friend WithEvents chkVisDay As System.Windows.Forms.CheckBox
    Friend WithEvents chkGestMinimize As System.Windows.Forms.CheckBox
    Friend WithEvents chkRequestExit As System.Windows.Forms.CheckBox
    Friend WithEvents chkIconPushed As System.Windows.Forms.CheckBox
    Friend WithEvents chkGestSettings As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents btnBackground As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox33 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox8 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox7 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents pnlNotifications As System.Windows.Forms.Panel
    Friend WithEvents btnNotifications As System.Windows.Forms.PictureBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents nudDaysCalend As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkCalend As System.Windows.Forms.CheckBox
    Friend WithEvents chkTasks As System.Windows.Forms.CheckBox
    Friend WithEvents chkVoiceMail As System.Windows.Forms.CheckBox
    Friend WithEvents chkEmail As System.Windows.Forms.CheckBox
    Friend WithEvents chkMMS As System.Windows.Forms.CheckBox
    Friend WithEvents chkSMS As System.Windows.Forms.CheckBox
    Friend WithEvents chkCalls As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBox71 As System.Windows.Forms.PictureBox
    Friend WithEvents lblNotifications As System.Windows.Forms.Label
    Friend WithEvents PictureBox63 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox64 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox65 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox66 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox67 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox68 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox69 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox70 As System.Windows.Forms.PictureBox
    Friend WithEvents pnlVarOptions As System.Windows.Forms.Panel
    Friend WithEvents btnVarOptions As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox62 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox52 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox53 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox54 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox55 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox56 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox57 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox58 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox59 As System.Windows.Forms.PictureBox
    Friend WithEvents pnlGestures As System.Windows.Forms.Panel
    Friend WithEvents btnGestures As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox61 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox44 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox45 As System.Windows.Forms.PictureBox
    Friend WithEvents lblGestures As System.Windows.Forms.Label
    Friend WithEvents PictureBox46 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox47 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox48 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox49 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox50 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox51 As System.Windows.Forms.PictureBox
    Friend WithEvents pnlPages As System.Windows.Forms.Panel
    Friend WithEvents btnPages As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox60 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox36 As System.Windows.Forms.PictureBox
    Friend WithEvents lblPages As System.Windows.Forms.Label
    Friend WithEvents PictureBox37 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox38 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox39 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox40 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox41 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox42 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox43 As System.Windows.Forms.PictureBox
    Friend WithEvents pnlIcons As System.Windows.Forms.Panel
    Friend WithEvents btnIcons As System.Windows.Forms.PictureBox
    Friend WithEvents nudNumIcoBottom As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents nudNumIcoL As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents nudNumIcoP As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents PictureBox35 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox25 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox26 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox27 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox28 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox29 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox30 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox31 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox32 As System.Windows.Forms.PictureBox
    Friend WithEvents pnlBars As System.Windows.Forms.Panel
    Friend WithEvents chkTopBarSettings As System.Windows.Forms.CheckBox
    Friend WithEvents btnBars As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox34 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox12 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox13 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox14 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox15 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox16 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox22 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox23 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox24 As System.Windows.Forms.PictureBox

    ''' <summary>
    ''' InitializeComponent creates the controls and assigns them to the WithEvents fields, which is
    ''' when the Handles clauses below get attached. Setting a Minimum there can already raise
    ''' nudNPages.ValueChanged, which is why txtNPages_ValueChanged checks IsHandleCreated.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The settings program, started by the launcher's Open settings.
    ''' </summary>
    Public Shared Sub Main()
        ' Graphics.FromHwnd(IntPtr.Zero) measures the screen. DpiX \ 96 is integer division, so 96
        ' DPI gives 1, 144 DPI also gives 1, and 192 DPI gives 2. Math.Max keeps the scale at 1 or
        ' more, and CByte needs the result to be 255 or less.
        Using GR As Graphics = Graphics.FromHwnd(IntPtr.Zero)
            Config.Scala = CByte(Math.Max(1, GR.DpiX \ 96))
        End Using
        ' TopFont is set here, before the form exists, like everything else up to Application.Run.
        Config.TopFont = New Font("Tahoma", 8, FontStyle.Bold)
        ' LoadLanguage, LoadSettings, LoadAllPages and SetAndDrawTopIcons all run before the form
        ' is created. That way Config already holds the strings and values that Settings_Load
        ' copies into the controls.
        LoadLanguage()
        LoadSettings("")
        LoadAllPages()
        Phone.SetAndDrawTopIcons(Nothing)
        ' Application.Run blocks until the Settings form closes. Saving therefore happens inside
        ' Settings_Closing, not after this line.
        Application.Run(New Settings)
    End Sub

    ''' <summary>
    ''' Load fills every caption and every control from Config. The whole method is one Try block,
    ''' so the first exception skips every assignment after it. That exception is only logged, and
    ''' only when Config.Debug is set.
    ''' </summary>
    Private Sub Settings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Me.Text = Config.Title_Settings
            ' The keys are the controls themselves, so the same control listed twice would make
            ' the collection initializer throw. No caption or value would then be set at all.
            ' Adding a translated control means adding one pair here.
            Dim Labels As New Dictionary(Of Control, String) From {
                {lblBackground, Config.Label_lblBackground}, {Label4, Config.Label_lblPortrait}, {chkFitScreenP, Config.Label_chkFitScreenP},
                {Label3, Config.Label_lblLandscape}, {chkFitScreenL, Config.Label_chkFitScreenL}, {btnBackColor, Config.Label_btnBackColor},
                {lblBars, Config.Label_lblBars}, {btnTopBarCol, Config.Label_btnTopBarCol}, {btnTopTextCol, Config.Label_btnTopTextCol},
                {Label5, Config.Label_lblTopTransp}, {Label6, Config.Label_lblBottomTransp}, {chkTopBarSettings, Config.Label_chkTopBarSettings},
                {lblIcons, Config.Label_lblIcons}, {Label9, Config.Label_lblWidth}, {Label11, Config.Label_lblHeight},
                {chkShowIcoNames, Config.Label_chkShowIcoNames}, {btnIcosColor, Config.Label_btnIcosColor}, {btnShadow, Config.Label_btnShadow},
                {chkIconPushed, Config.Label_chkIconPushed}, {chkVisDay, Config.Label_chkVisDay}, {chkVisNDay, Config.Label_chkVisNDay},
                {Label20, Config.Label_lblIconsRowP}, {Label21, Config.Label_lblIconsRowL}, {Label22, Config.Label_lblNIconsBottom},
                {lblPages, Config.Label_lblPages}, {Label7, Config.Label_lblTotlaNPages}, {Label8, Config.Label_lblSelectPage},
                {Label10, Config.Label_lblIconsXPage}, {lblGestures, Config.Label_lblGestures}, {chkGestMinimize, Config.Label_chkGestMinimize},
                {chkGestSettings, Config.Label_chkGestSettings}, {lblNotifications, Config.Label_lblNotifications}, {chkCalls, Config.Label_chkCalls},
                {chkSMS, Config.Label_chkSMS}, {chkMMS, Config.Label_chkMMS}, {chkEmail, Config.Label_chkEmail},
                {chkVoiceMail, Config.Label_chkVoiceMail}, {chkTasks, Config.Label_chkTasks}, {chkCalend, Config.Label_chkCalend},
                {Label19, Config.Label_lblDaysCalendar}, {lblVarOptions, Config.Label_lblVarOptions}, {chkWinStartup, Config.Label_chkWinStartup},
                {Label1, Config.Label_lblStartSound}, {chkViewWelcome, Config.Label_chkViewWelcome}, {chkRequestExit, Config.Label_chkRequestExit},
                {chkFadeInOut, Config.Label_chkFadeInOut}, {Label12, Config.Label_lblAnimation}, {chkFadeSlides, Config.Label_chkFadeSlides},
                {Label15, Config.Label_lblSpeedSlide}}
            ' The loop variable is named Label but holds a key/value pair, and only the key's Text
            ' is written.
            For Each Label As KeyValuePair(Of Control, String) In Labels
                Label.Key.Text = Label.Value
            Next

            ' The three browse boxes and the three delete boxes take their images from
            ' Config.Browse and Config.Delete.
            btnBrowseP.Image = Config.Browse
            btnBrowseL.Image = Config.Browse
            btnBrowseSound.Image = Config.Browse
            btnDelP.Image = Config.Delete
            btnDelL.Image = Config.Delete
            btnDelSound.Image = Config.Delete

            ' Each assignment below must stay within the receiving control's range. A
            ' NumericUpDown or TrackBar value outside Minimum..Maximum throws, which ends the Load
            ' Try block early.
            txtWallP.Text = Config.PathWallP
            txtWallL.Text = Config.PathWallL
            chkFitScreenP.Checked = Config.WallFitP
            chkFitScreenL.Checked = Config.WallFitL
            pcbBackColor.BackColor = Config.BackCol
            pcbTopBarCol.BackColor = Config.ColorTopBar
            pcbTopTextCol.BackColor = Config.ColorTextTop
            pcbIcosColor.BackColor = Config.ColorNameIcos
            pcbIcosShadowColor.BackColor = Config.ShadowNameIcos
            tbTopBarTransp.Value = Config.TopBarTransp
            tbBottomBarTransp.Value = Config.BottomBarTransp
            chkTopBarSettings.Checked = Config.TopBarSettings
            ' Config.DimLargIco widens implicitly to the Decimal Value. A stored size outside the
            ' control's range throws here, and every later control keeps its designer default.
            nudDimLargIco.Value = Config.DimLargIco
            nudDimAltIco.Value = Config.DimAltIco
            chkShowIcoNames.Checked = Config.ShowNameIcos
            chkIconPushed.Checked = Config.PushIcons
            chkVisDay.Checked = Config.VisDay
            chkVisNDay.Checked = Config.VisNDay
            nudNumIcoP.Value = Config.NumIcoP
            nudNumIcoL.Value = Config.NumIcoL
            ' The box shows one more than the stored number. A stored NumIcoBottom of 3 appears as
            ' 4, and Settings_Closing subtracts the 1 again.
            nudNumIcoBottom.Value = Config.NumIcoBottom + 1
            ' If the stored page count differs from the current Value, this assignment already
            ' raises ValueChanged. The handle exists by Load, so that handler does its work.
            nudNPages.Value = Config.NPages
            txtNPages_ValueChanged(sender, e)
            chkGestMinimize.Checked = Config.GestMinimize
            chkGestSettings.Checked = Config.GestSettings
            chkCalls.Checked = Config.ViewNumCalls
            chkSMS.Checked = Config.ViewNumSMS
            chkMMS.Checked = Config.ViewNumMMS
            chkEmail.Checked = Config.ViewNumEmail
            chkVoiceMail.Checked = Config.ViewNumVoiceMail
            chkTasks.Checked = Config.ViewNumTasks
            chkCalend.Checked = Config.ViewNumCalend
            nudDaysCalend.Value = Config.CalendarDays
            chkWinStartup.Checked = Config.WinStartup
            txtStartSound.Text = Config.StartSound
            chkViewWelcome.Checked = Config.ViewWelcome
            chkRequestExit.Checked = Config.RequestExit
            chkFadeInOut.Checked = Config.FadeInOut
            chkFadeSlides.Checked = Config.FadeSlides
            ' The animation choice is stored and restored as the combo box's Text, not as an
            ' index. A stored string that matches no item is still shown as typed text.
            cmbAnimation.Text = Config.Animation
            tbVelSlide.Value = Config.VelSlide
        Catch ex As Exception
            ' Errors are swallowed silently when Config.Debug is False.
            If Config.Debug Then WriteLog("Settings Load Error: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves all five color buttons. Each button's chosen color lives only in the
    ''' BackColor of its matching picture box until Settings_Closing copies it into Config.
    ''' </summary>
    Private Sub btnColor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBackColor.Click, btnTopBarCol.Click, btnTopTextCol.Click, btnIcosColor.Click, btnShadow.Click
        Try
            ' pcbBackColor is the default, so btnBackColor, the only button not tested below,
            ' edits it.
            Dim pcb As PictureBox = pcbBackColor
            If sender Is btnTopBarCol Then pcb = pcbTopBarCol
            If sender Is btnTopTextCol Then pcb = pcbTopTextCol
            If sender Is btnIcosColor Then pcb = pcbIcosColor
            If sender Is btnShadow Then pcb = pcbIcosShadowColor
            ' Using disposes the picker form once Col has been read back.
            Using Picker As New GetColor
                ' The R, G and B components are bytes 0..255, and they preset the picker's sliders
                ' to the current color.
                Picker.tbR.Value = pcb.BackColor.R
                Picker.tbG.Value = pcb.BackColor.G
                Picker.tbB.Value = pcb.BackColor.B
                Picker.Col = pcb.BackColor
                ' The return value of ShowDialog is not examined. Whatever Col holds when the
                ' dialog closes becomes the picture box color.
                Picker.ShowDialog()
                pcb.BackColor = Picker.Col
            End Using
        Catch ex As Exception
            If Config.Debug Then WriteLog("Settings btnColor_Click Error: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves three browse boxes. The sender picks the filter, the two titles, the
    ''' current path and the output folder that are handed to OpenFile.
    ''' </summary>
    Private Sub btnBrowse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBrowseP.Click, btnBrowseL.Click, btnBrowseSound.Click
        Try
            If sender Is btnBrowseP Then
                ' The portrait and landscape branches differ only in the title and in which text
                ' box's current path is passed.
                OpenFile(Me, "*.jpg|*.gif|*.png|*.jpeg|*.bmp", Config.Title_SearchImage, Config.Title_ForPort, txtWallP.Text, Config.PathOutImm)
            ElseIf sender Is btnBrowseL Then
                OpenFile(Me, "*.jpg|*.gif|*.png|*.jpeg|*.bmp", Config.Title_SearchImage, Config.Title_ForLand, txtWallL.Text, Config.PathOutImm)
            Else
                ' The Else branch can only be btnBrowseSound, the one remaining control in the
                ' Handles list. It asks for .wav files and uses Config.PathOutWav.
                OpenFile(Me, "*.wav", Config.Title_SearchSound, Config.Title_ForStartUp, txtStartSound.Text, Config.PathOutWav)
            End If
        Catch ex As Exception
            If Config.Debug Then WriteLog("Settings btnBrowse_Click Error: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Clearing a path leaves an empty string. Settings_Closing skips the existence check for empty
    ''' paths and stores them as empty.
    ''' </summary>
    Private Sub btnDel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelP.Click, btnDelL.Click, btnDelSound.Click
        If sender Is btnDelP Then txtWallP.Text = String.Empty
        If sender Is btnDelL Then txtWallL.Text = String.Empty
        If sender Is btnDelSound Then txtStartSound.Text = String.Empty
    End Sub

    ''' <summary>
    ''' NIcosPage follows the number of pages (a new page gets the default 11, that is 12 icons), and
    ''' cmbPage lists the page numbers. InitializeComponent's Minimum moves Value before the form
    ''' has loaded; that change leaves the loaded counts alone.
    ''' </summary>
    Private Sub txtNPages_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudNPages.ValueChanged
        ' Before the handle exists, this handler does nothing, so InitializeComponent's Value
        ' changes never resize NIcosPage. Settings_Load calls the method again once the handle is
        ' there.
        If Not IsHandleCreated Then Exit Sub
        ' CInt converts the Decimal page count. With 5 pages, NIcosPage is sized to indices 0..4.
        Dim Pages As Integer = CInt(nudNPages.Value)
        ' Before marks where new pages begin. Only indices from Before upward get the default, so
        ' counts already set for existing pages survive.
        Dim Before As Integer = Config.NIcosPage.Length
        ' ReDim Preserve keeps the leading counts. Growing from 3 to 5 pages keeps indices 0..2
        ' and adds 3 and 4. Shrinking from 5 to 2 drops the counts of pages 3..5, and the loop
        ' below then runs zero times because 5 To 1 is empty.
        ReDim Preserve Config.NIcosPage(Pages - 1)
        For num As Integer = Before To Pages - 1
            ' New pages get 11, which nudIcosPage shows as 12.
            Config.NIcosPage(num) = 11
        Next
        ' The list is rebuilt from scratch, so index i always stands for page i+1 and for
        ' NIcosPage(i).
        cmbPage.Items.Clear()
        For num As Integer = 1 To Pages
            cmbPage.Items.Add(num.ToString)
        Next
        ' Selecting page 1 raises SelectedIndexChanged, which loads that page's count into
        ' nudIcosPage.
        cmbPage.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' The combo index doubles as the NIcosPage index. A negative index means no page is selected.
    ''' </summary>
    Private Sub cmbPage_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPage.SelectedIndexChanged
        ' The box shows the stored count plus one, so a stored 11 appears as 12. This assignment
        ' raises txtIcosPage_ValueChanged, which writes the same 11 straight back.
        If cmbPage.SelectedIndex >= 0 Then nudIcosPage.Value = Config.NIcosPage(cmbPage.SelectedIndex) + 1
        ' Disabling the box while nothing is selected keeps edits from arriving when there is no
        ' page index to store them under.
        nudIcosPage.Enabled = cmbPage.SelectedIndex >= 0
    End Sub

    ''' <summary>
    ''' Each edit changes Config.NIcosPage in memory at once, not at save time. A count changed here
    ''' stays in Config even if the save is later declined.
    ''' </summary>
    Private Sub txtIcosPage_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudIcosPage.ValueChanged
        ' The stored value is one less than shown. Entering 12 stores 11.
        If cmbPage.SelectedIndex >= 0 Then Config.NIcosPage(cmbPage.SelectedIndex) = CInt(nudIcosPage.Value) - 1
    End Sub

    ''' <summary>
    ''' After the confirmation, the files are checked, the controls copied into Config and saved, and
    ''' SettingsSaved tells the launcher to reload.
    ''' </summary>
    Private Sub Settings_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Try
            ' Answering No leaves e.Cancel False, so the form closes without copying or saving.
            ' NIcosPage edits already made remain only in memory.
            If MessageBox.Show(Config.Message_ConfirmSave, Config.Message_RequestConfirm, MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = System.Windows.Forms.DialogResult.No Then Exit Sub

            ' Each inner array pairs a path with the message to show if that file is missing. The
            ' order here is the order in which problems are reported.
            Dim Checks As String()() = {New String() {txtWallP.Text, Config.Message_PortWall}, New String() {txtWallL.Text, Config.Message_LandWall}, New String() {txtStartSound.Text, Config.Message_StartSound}}
            For Each Check As String() In Checks
                ' Empty paths are allowed. A non-empty path must name an existing file.
                If Check(0) <> String.Empty AndAlso Not IO.File.Exists(Check(0)) Then
                    MessageBox.Show(Check(0) & " - " & Check(1), Config.Message_Error, MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
                    ' At the first missing file the close is cancelled and nothing is copied into
                    ' Config, so the user stays on the form to correct the path. Later entries are
                    ' not checked until the next attempt.
                    e.Cancel = True
                    Exit Sub
                End If
            Next

            ' From here every control is copied back into Config in memory. Nothing is persisted
            ' until SaveSettings runs.
            Config.PathWallP = txtWallP.Text
            Config.PathWallL = txtWallL.Text
            Config.WallFitP = chkFitScreenP.Checked
            Config.WallFitL = chkFitScreenL.Checked
            Config.BackCol = pcbBackColor.BackColor
            Config.ColorTopBar = pcbTopBarCol.BackColor
            Config.ColorTextTop = pcbTopTextCol.BackColor
            Config.ColorNameIcos = pcbIcosColor.BackColor
            Config.ShadowNameIcos = pcbIcosShadowColor.BackColor
            Config.TopBarTransp = tbTopBarTransp.Value
            Config.BottomBarTransp = tbBottomBarTransp.Value
            Config.TopBarSettings = chkTopBarSettings.Checked
            ' CInt turns the Decimal value into an Integer, rounding to the nearest integer if the
            ' box allows decimals.
            Config.DimLargIco = CInt(nudDimLargIco.Value)
            Config.DimAltIco = CInt(nudDimAltIco.Value)
            Config.ShowNameIcos = chkShowIcoNames.Checked
            Config.PushIcons = chkIconPushed.Checked
            Config.VisDay = chkVisDay.Checked
            Config.VisNDay = chkVisNDay.Checked
            Config.NumIcoP = CInt(nudNumIcoP.Value)
            Config.NumIcoL = CInt(nudNumIcoL.Value)
            ' This reverses the +1 from Settings_Load. A box showing 4 stores 3.
            Config.NumIcoBottom = CInt(nudNumIcoBottom.Value) - 1
            ' NPages is stored here, while NIcosPage was already resized and edited by the page
            ' handlers.
            Config.NPages = CInt(nudNPages.Value)
            Config.GestMinimize = chkGestMinimize.Checked
            Config.GestSettings = chkGestSettings.Checked
            Config.ViewNumCalls = chkCalls.Checked
            Config.ViewNumSMS = chkSMS.Checked
            Config.ViewNumMMS = chkMMS.Checked
            Config.ViewNumEmail = chkEmail.Checked
            Config.ViewNumVoiceMail = chkVoiceMail.Checked
            Config.ViewNumTasks = chkTasks.Checked
            Config.ViewNumCalend = chkCalend.Checked
            Config.CalendarDays = CInt(nudDaysCalend.Value)
            Config.WinStartup = chkWinStartup.Checked
            Config.StartSound = txtStartSound.Text
            Config.ViewWelcome = chkViewWelcome.Checked
            Config.RequestExit = chkRequestExit.Checked
            Config.FadeInOut = chkFadeInOut.Checked
            Config.FadeSlides = chkFadeSlides.Checked
            ' Whatever text the combo box shows is stored, including text that is not one of its
            ' items.
            Config.Animation = cmbAnimation.Text
            Config.VelSlide = tbVelSlide.Value

            ' LoadAllPages runs after Config holds the new values and before SaveSettings writes
            ' them.
            LoadAllPages()
            SaveSettings("")
            ' The flag is written as the string "True", not a Boolean, and only when the checks
            ' and the save above completed without an exception.
            SetMyReg("SettingsSaved", "True")
        Catch ex As Exception
            ' If any step throws after the confirmation, e.Cancel is not set and the form still
            ' closes. Settings not yet saved are then lost, and the error is logged only when
            ' Config.Debug is set.
            If Config.Debug Then WriteLog("Settings Closing Error: " & ex.Message)
        End Try
    End Sub
End Class
