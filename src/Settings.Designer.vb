Partial Class Settings
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Settings))
        Me.cmbPage = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.nudIcosPage = New System.Windows.Forms.NumericUpDown
        Me.Label8 = New System.Windows.Forms.Label
        Me.nudNPages = New System.Windows.Forms.NumericUpDown
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.cmbAnimation = New System.Windows.Forms.ComboBox
        Me.chkViewWelcome = New System.Windows.Forms.CheckBox
        Me.chkMoveRandom = New System.Windows.Forms.CheckBox
        Me.chkFadeSlides = New System.Windows.Forms.CheckBox
        Me.chkFadeInOut = New System.Windows.Forms.CheckBox
        Me.tbBottomBarTransp = New System.Windows.Forms.TrackBar
        Me.Label6 = New System.Windows.Forms.Label
        Me.tbTopBarTransp = New System.Windows.Forms.TrackBar
        Me.Label5 = New System.Windows.Forms.Label
        Me.btnTopTextCol = New System.Windows.Forms.Button
        Me.btnTopBarCol = New System.Windows.Forms.Button
        Me.Label11 = New System.Windows.Forms.Label
        Me.nudDimAltIco = New System.Windows.Forms.NumericUpDown
        Me.Label9 = New System.Windows.Forms.Label
        Me.nudDimLargIco = New System.Windows.Forms.NumericUpDown
        Me.btnIcosColor = New System.Windows.Forms.Button
        Me.pnlBackColor = New System.Windows.Forms.Panel
        Me.pcbBackColor = New System.Windows.Forms.PictureBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtWallL = New System.Windows.Forms.TextBox
        Me.txtWallP = New System.Windows.Forms.TextBox
        Me.btnBackColor = New System.Windows.Forms.Button
        Me.chkFitScreenP = New System.Windows.Forms.CheckBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.pnlBackground = New System.Windows.Forms.Panel
        Me.btnBackground = New System.Windows.Forms.PictureBox
        Me.PictureBox33 = New System.Windows.Forms.PictureBox
        Me.PictureBox8 = New System.Windows.Forms.PictureBox
        Me.PictureBox7 = New System.Windows.Forms.PictureBox
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.chkFitScreenL = New System.Windows.Forms.CheckBox
        Me.lblBackground = New System.Windows.Forms.Label
        Me.btnDelL = New System.Windows.Forms.PictureBox
        Me.btnDelP = New System.Windows.Forms.PictureBox
        Me.btnBrowseL = New System.Windows.Forms.PictureBox
        Me.btnBrowseP = New System.Windows.Forms.PictureBox
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.pnlBackAll = New System.Windows.Forms.Panel
        Me.pnlNotifications = New System.Windows.Forms.Panel
        Me.btnNotifications = New System.Windows.Forms.PictureBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.nudDaysCalend = New System.Windows.Forms.NumericUpDown
        Me.chkCalend = New System.Windows.Forms.CheckBox
        Me.chkTasks = New System.Windows.Forms.CheckBox
        Me.chkVoiceMail = New System.Windows.Forms.CheckBox
        Me.chkEmail = New System.Windows.Forms.CheckBox
        Me.chkMMS = New System.Windows.Forms.CheckBox
        Me.chkSMS = New System.Windows.Forms.CheckBox
        Me.chkCalls = New System.Windows.Forms.CheckBox
        Me.PictureBox71 = New System.Windows.Forms.PictureBox
        Me.lblNotifications = New System.Windows.Forms.Label
        Me.PictureBox63 = New System.Windows.Forms.PictureBox
        Me.PictureBox64 = New System.Windows.Forms.PictureBox
        Me.PictureBox65 = New System.Windows.Forms.PictureBox
        Me.PictureBox66 = New System.Windows.Forms.PictureBox
        Me.PictureBox67 = New System.Windows.Forms.PictureBox
        Me.PictureBox68 = New System.Windows.Forms.PictureBox
        Me.PictureBox69 = New System.Windows.Forms.PictureBox
        Me.PictureBox70 = New System.Windows.Forms.PictureBox
        Me.pnlVarOptions = New System.Windows.Forms.Panel
        Me.btnVarOptions = New System.Windows.Forms.PictureBox
        Me.PictureBox62 = New System.Windows.Forms.PictureBox
        Me.chkRequestExit = New System.Windows.Forms.CheckBox
        Me.PictureBox52 = New System.Windows.Forms.PictureBox
        Me.tbVelSlide = New System.Windows.Forms.TrackBar
        Me.PictureBox53 = New System.Windows.Forms.PictureBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.PictureBox54 = New System.Windows.Forms.PictureBox
        Me.chkWinStartup = New System.Windows.Forms.CheckBox
        Me.PictureBox55 = New System.Windows.Forms.PictureBox
        Me.btnDelSound = New System.Windows.Forms.PictureBox
        Me.PictureBox56 = New System.Windows.Forms.PictureBox
        Me.btnBrowseSound = New System.Windows.Forms.PictureBox
        Me.PictureBox57 = New System.Windows.Forms.PictureBox
        Me.txtStartSound = New System.Windows.Forms.TextBox
        Me.PictureBox58 = New System.Windows.Forms.PictureBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.PictureBox59 = New System.Windows.Forms.PictureBox
        Me.lblVarOptions = New System.Windows.Forms.Label
        Me.pnlGestures = New System.Windows.Forms.Panel
        Me.btnGestures = New System.Windows.Forms.PictureBox
        Me.PictureBox61 = New System.Windows.Forms.PictureBox
        Me.chkGestSettings = New System.Windows.Forms.CheckBox
        Me.PictureBox44 = New System.Windows.Forms.PictureBox
        Me.chkGestMinimize = New System.Windows.Forms.CheckBox
        Me.PictureBox45 = New System.Windows.Forms.PictureBox
        Me.lblGestures = New System.Windows.Forms.Label
        Me.PictureBox46 = New System.Windows.Forms.PictureBox
        Me.PictureBox47 = New System.Windows.Forms.PictureBox
        Me.PictureBox48 = New System.Windows.Forms.PictureBox
        Me.PictureBox49 = New System.Windows.Forms.PictureBox
        Me.PictureBox50 = New System.Windows.Forms.PictureBox
        Me.PictureBox51 = New System.Windows.Forms.PictureBox
        Me.pnlPages = New System.Windows.Forms.Panel
        Me.btnPages = New System.Windows.Forms.PictureBox
        Me.PictureBox60 = New System.Windows.Forms.PictureBox
        Me.PictureBox36 = New System.Windows.Forms.PictureBox
        Me.lblPages = New System.Windows.Forms.Label
        Me.PictureBox37 = New System.Windows.Forms.PictureBox
        Me.PictureBox38 = New System.Windows.Forms.PictureBox
        Me.PictureBox39 = New System.Windows.Forms.PictureBox
        Me.PictureBox40 = New System.Windows.Forms.PictureBox
        Me.PictureBox41 = New System.Windows.Forms.PictureBox
        Me.PictureBox42 = New System.Windows.Forms.PictureBox
        Me.PictureBox43 = New System.Windows.Forms.PictureBox
        Me.pnlIcons = New System.Windows.Forms.Panel
        Me.btnIcons = New System.Windows.Forms.PictureBox
        Me.nudNumIcoBottom = New System.Windows.Forms.NumericUpDown
        Me.Label22 = New System.Windows.Forms.Label
        Me.nudNumIcoL = New System.Windows.Forms.NumericUpDown
        Me.Label21 = New System.Windows.Forms.Label
        Me.nudNumIcoP = New System.Windows.Forms.NumericUpDown
        Me.Label20 = New System.Windows.Forms.Label
        Me.PictureBox35 = New System.Windows.Forms.PictureBox
        Me.chkIconPushed = New System.Windows.Forms.CheckBox
        Me.PictureBox25 = New System.Windows.Forms.PictureBox
        Me.chkVisNDay = New System.Windows.Forms.CheckBox
        Me.PictureBox26 = New System.Windows.Forms.PictureBox
        Me.chkVisDay = New System.Windows.Forms.CheckBox
        Me.PictureBox27 = New System.Windows.Forms.PictureBox
        Me.chkShowIcoNames = New System.Windows.Forms.CheckBox
        Me.PictureBox28 = New System.Windows.Forms.PictureBox
        Me.btnShadow = New System.Windows.Forms.Button
        Me.PictureBox29 = New System.Windows.Forms.PictureBox
        Me.pnlShadowOut = New System.Windows.Forms.Panel
        Me.pcbIcosShadowColor = New System.Windows.Forms.PictureBox
        Me.PictureBox30 = New System.Windows.Forms.PictureBox
        Me.PictureBox31 = New System.Windows.Forms.PictureBox
        Me.PictureBox32 = New System.Windows.Forms.PictureBox
        Me.pnlIconTextOut = New System.Windows.Forms.Panel
        Me.pcbIcosColor = New System.Windows.Forms.PictureBox
        Me.lblIcons = New System.Windows.Forms.Label
        Me.pnlBars = New System.Windows.Forms.Panel
        Me.chkTopBarSettings = New System.Windows.Forms.CheckBox
        Me.btnBars = New System.Windows.Forms.PictureBox
        Me.PictureBox34 = New System.Windows.Forms.PictureBox
        Me.pnlTopTextOut = New System.Windows.Forms.Panel
        Me.pcbTopTextCol = New System.Windows.Forms.PictureBox
        Me.PictureBox12 = New System.Windows.Forms.PictureBox
        Me.pnlTopBarOut = New System.Windows.Forms.Panel
        Me.pcbTopBarCol = New System.Windows.Forms.PictureBox
        Me.PictureBox13 = New System.Windows.Forms.PictureBox
        Me.PictureBox14 = New System.Windows.Forms.PictureBox
        Me.lblBars = New System.Windows.Forms.Label
        Me.PictureBox15 = New System.Windows.Forms.PictureBox
        Me.PictureBox16 = New System.Windows.Forms.PictureBox
        Me.PictureBox22 = New System.Windows.Forms.PictureBox
        Me.PictureBox23 = New System.Windows.Forms.PictureBox
        Me.PictureBox24 = New System.Windows.Forms.PictureBox
        Me.pnlBackColor.SuspendLayout()
        Me.pnlBackground.SuspendLayout()
        Me.pnlBackAll.SuspendLayout()
        Me.pnlNotifications.SuspendLayout()
        Me.pnlVarOptions.SuspendLayout()
        Me.pnlGestures.SuspendLayout()
        Me.pnlPages.SuspendLayout()
        Me.pnlIcons.SuspendLayout()
        Me.pnlShadowOut.SuspendLayout()
        Me.pnlIconTextOut.SuspendLayout()
        Me.pnlBars.SuspendLayout()
        Me.pnlTopTextOut.SuspendLayout()
        Me.pnlTopBarOut.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmbPage
        '
        Me.cmbPage.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbPage.BackColor = System.Drawing.Color.White
        Me.cmbPage.ForeColor = System.Drawing.Color.MidnightBlue
        Me.cmbPage.Location = New System.Drawing.Point(167, 61)
        Me.cmbPage.Name = "cmbPage"
        Me.cmbPage.Size = New System.Drawing.Size(47, 22)
        Me.cmbPage.TabIndex = 1
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.White
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(3, 95)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(157, 19)
        Me.Label10.Text = "N° icons x page selected"
        '
        'nudIcosPage
        '
        Me.nudIcosPage.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudIcosPage.BackColor = System.Drawing.Color.White
        Me.nudIcosPage.Enabled = False
        Me.nudIcosPage.ForeColor = System.Drawing.Color.MidnightBlue
        Me.nudIcosPage.Location = New System.Drawing.Point(167, 92)
        Me.nudIcosPage.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.nudIcosPage.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudIcosPage.Name = "nudIcosPage"
        Me.nudIcosPage.Size = New System.Drawing.Size(47, 22)
        Me.nudIcosPage.TabIndex = 2
        Me.nudIcosPage.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.White
        Me.Label8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(3, 63)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(86, 20)
        Me.Label8.Text = "Select page"
        '
        'nudNPages
        '
        Me.nudNPages.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudNPages.BackColor = System.Drawing.Color.White
        Me.nudNPages.ForeColor = System.Drawing.Color.MidnightBlue
        Me.nudNPages.Location = New System.Drawing.Point(167, 28)
        Me.nudNPages.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.nudNPages.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudNPages.Name = "nudNPages"
        Me.nudNPages.Size = New System.Drawing.Size(47, 22)
        Me.nudNPages.TabIndex = 0
        Me.nudNPages.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.White
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(3, 30)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(147, 20)
        Me.Label7.Text = "Total Number of pages"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.White
        Me.Label12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(4, 206)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(68, 22)
        Me.Label12.Text = "Animation"
        '
        'cmbAnimation
        '
        Me.cmbAnimation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbAnimation.BackColor = System.Drawing.Color.White
        Me.cmbAnimation.ForeColor = System.Drawing.Color.MidnightBlue
        Me.cmbAnimation.Items.Add("Nothing")
        Me.cmbAnimation.Items.Add("Slide")
        Me.cmbAnimation.Location = New System.Drawing.Point(78, 205)
        Me.cmbAnimation.Name = "cmbAnimation"
        Me.cmbAnimation.Size = New System.Drawing.Size(137, 22)
        Me.cmbAnimation.TabIndex = 4
        '
        'chkViewWelcome
        '
        Me.chkViewWelcome.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkViewWelcome.BackColor = System.Drawing.Color.White
        Me.chkViewWelcome.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.chkViewWelcome.ForeColor = System.Drawing.Color.Black
        Me.chkViewWelcome.Location = New System.Drawing.Point(4, 75)
        Me.chkViewWelcome.Name = "chkViewWelcome"
        Me.chkViewWelcome.Size = New System.Drawing.Size(207, 20)
        Me.chkViewWelcome.TabIndex = 0
        Me.chkViewWelcome.Text = "Welcome animation on start"
        '
        'chkMoveRandom
        '
        Me.chkMoveRandom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkMoveRandom.BackColor = System.Drawing.Color.White
        Me.chkMoveRandom.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.chkMoveRandom.ForeColor = System.Drawing.Color.Black
        Me.chkMoveRandom.Location = New System.Drawing.Point(4, 179)
        Me.chkMoveRandom.Name = "chkMoveRandom"
        Me.chkMoveRandom.Size = New System.Drawing.Size(164, 20)
        Me.chkMoveRandom.TabIndex = 3
        Me.chkMoveRandom.Text = "Move icons randomly"
        '
        'chkFadeSlides
        '
        Me.chkFadeSlides.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkFadeSlides.BackColor = System.Drawing.Color.White
        Me.chkFadeSlides.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.chkFadeSlides.ForeColor = System.Drawing.Color.Black
        Me.chkFadeSlides.Location = New System.Drawing.Point(4, 153)
        Me.chkFadeSlides.Name = "chkFadeSlides"
        Me.chkFadeSlides.Size = New System.Drawing.Size(102, 20)
        Me.chkFadeSlides.TabIndex = 2
        Me.chkFadeSlides.Text = "Fade out"
        '
        'chkFadeInOut
        '
        Me.chkFadeInOut.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkFadeInOut.BackColor = System.Drawing.Color.White
        Me.chkFadeInOut.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.chkFadeInOut.ForeColor = System.Drawing.Color.Black
        Me.chkFadeInOut.Location = New System.Drawing.Point(4, 127)
        Me.chkFadeInOut.Name = "chkFadeInOut"
        Me.chkFadeInOut.Size = New System.Drawing.Size(102, 20)
        Me.chkFadeInOut.TabIndex = 1
        Me.chkFadeInOut.Text = "Fade in"
        '
        'tbBottomBarTransp
        '
        Me.tbBottomBarTransp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbBottomBarTransp.BackColor = System.Drawing.Color.White
        Me.tbBottomBarTransp.Location = New System.Drawing.Point(126, 87)
        Me.tbBottomBarTransp.Maximum = 255
        Me.tbBottomBarTransp.Name = "tbBottomBarTransp"
        Me.tbBottomBarTransp.Size = New System.Drawing.Size(89, 21)
        Me.tbBottomBarTransp.TabIndex = 3
        Me.tbBottomBarTransp.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(3, 88)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(126, 20)
        Me.Label6.Text = "Bottom bar transp."
        '
        'tbTopBarTransp
        '
        Me.tbTopBarTransp.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbTopBarTransp.BackColor = System.Drawing.Color.White
        Me.tbTopBarTransp.Location = New System.Drawing.Point(126, 62)
        Me.tbTopBarTransp.Maximum = 255
        Me.tbTopBarTransp.Name = "tbTopBarTransp"
        Me.tbTopBarTransp.Size = New System.Drawing.Size(89, 21)
        Me.tbTopBarTransp.TabIndex = 2
        Me.tbTopBarTransp.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(3, 63)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(103, 20)
        Me.Label5.Text = "Top bar transp."
        '
        'btnTopTextCol
        '
        Me.btnTopTextCol.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTopTextCol.BackColor = System.Drawing.Color.White
        Me.btnTopTextCol.ForeColor = System.Drawing.Color.Black
        Me.btnTopTextCol.Location = New System.Drawing.Point(142, 32)
        Me.btnTopTextCol.Name = "btnTopTextCol"
        Me.btnTopTextCol.Size = New System.Drawing.Size(73, 25)
        Me.btnTopTextCol.TabIndex = 1
        Me.btnTopTextCol.Text = "Top text"
        '
        'btnTopBarCol
        '
        Me.btnTopBarCol.BackColor = System.Drawing.Color.White
        Me.btnTopBarCol.ForeColor = System.Drawing.Color.Black
        Me.btnTopBarCol.Location = New System.Drawing.Point(33, 32)
        Me.btnTopBarCol.Name = "btnTopBarCol"
        Me.btnTopBarCol.Size = New System.Drawing.Size(56, 25)
        Me.btnTopBarCol.TabIndex = 0
        Me.btnTopBarCol.Text = "Top bar"
        '
        'Label11
        '
        Me.Label11.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label11.BackColor = System.Drawing.Color.White
        Me.Label11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(111, 30)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(48, 20)
        Me.Label11.Text = "Height"
        '
        'nudDimAltIco
        '
        Me.nudDimAltIco.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudDimAltIco.BackColor = System.Drawing.Color.White
        Me.nudDimAltIco.ForeColor = System.Drawing.Color.MidnightBlue
        Me.nudDimAltIco.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudDimAltIco.Location = New System.Drawing.Point(159, 28)
        Me.nudDimAltIco.Maximum = New Decimal(New Integer() {128, 0, 0, 0})
        Me.nudDimAltIco.Minimum = New Decimal(New Integer() {36, 0, 0, 0})
        Me.nudDimAltIco.Name = "nudDimAltIco"
        Me.nudDimAltIco.Size = New System.Drawing.Size(55, 22)
        Me.nudDimAltIco.TabIndex = 1
        Me.nudDimAltIco.Value = New Decimal(New Integer() {128, 0, 0, 0})
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.White
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(4, 30)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(42, 20)
        Me.Label9.Text = "Width"
        '
        'nudDimLargIco
        '
        Me.nudDimLargIco.BackColor = System.Drawing.Color.White
        Me.nudDimLargIco.ForeColor = System.Drawing.Color.MidnightBlue
        Me.nudDimLargIco.Increment = New Decimal(New Integer() {2, 0, 0, 0})
        Me.nudDimLargIco.Location = New System.Drawing.Point(47, 28)
        Me.nudDimLargIco.Maximum = New Decimal(New Integer() {128, 0, 0, 0})
        Me.nudDimLargIco.Minimum = New Decimal(New Integer() {36, 0, 0, 0})
        Me.nudDimLargIco.Name = "nudDimLargIco"
        Me.nudDimLargIco.Size = New System.Drawing.Size(55, 22)
        Me.nudDimLargIco.TabIndex = 0
        Me.nudDimLargIco.Value = New Decimal(New Integer() {128, 0, 0, 0})
        '
        'btnIcosColor
        '
        Me.btnIcosColor.BackColor = System.Drawing.Color.White
        Me.btnIcosColor.ForeColor = System.Drawing.Color.Black
        Me.btnIcosColor.Location = New System.Drawing.Point(34, 86)
        Me.btnIcosColor.Name = "btnIcosColor"
        Me.btnIcosColor.Size = New System.Drawing.Size(56, 25)
        Me.btnIcosColor.TabIndex = 2
        Me.btnIcosColor.Text = "Text"
        '
        'pnlBackColor
        '
        Me.pnlBackColor.BackColor = System.Drawing.Color.Black
        Me.pnlBackColor.Controls.Add(Me.pcbBackColor)
        Me.pnlBackColor.Location = New System.Drawing.Point(7, 127)
        Me.pnlBackColor.Name = "pnlBackColor"
        Me.pnlBackColor.Size = New System.Drawing.Size(25, 25)
        '
        'pcbBackColor
        '
        Me.pcbBackColor.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pcbBackColor.BackColor = System.Drawing.Color.White
        Me.pcbBackColor.Location = New System.Drawing.Point(1, 1)
        Me.pcbBackColor.Name = "pcbBackColor"
        Me.pcbBackColor.Size = New System.Drawing.Size(23, 23)
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.White
        Me.Label4.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(7, 29)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 20)
        Me.Label4.Text = "Portrait"
        '
        'txtWallL
        '
        Me.txtWallL.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtWallL.ForeColor = System.Drawing.Color.MidnightBlue
        Me.txtWallL.Location = New System.Drawing.Point(77, 75)
        Me.txtWallL.Name = "txtWallL"
        Me.txtWallL.Size = New System.Drawing.Size(93, 21)
        Me.txtWallL.TabIndex = 1
        '
        'txtWallP
        '
        Me.txtWallP.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtWallP.ForeColor = System.Drawing.Color.MidnightBlue
        Me.txtWallP.Location = New System.Drawing.Point(77, 28)
        Me.txtWallP.Name = "txtWallP"
        Me.txtWallP.Size = New System.Drawing.Size(93, 21)
        Me.txtWallP.TabIndex = 0
        '
        'btnBackColor
        '
        Me.btnBackColor.BackColor = System.Drawing.Color.White
        Me.btnBackColor.ForeColor = System.Drawing.Color.Black
        Me.btnBackColor.Location = New System.Drawing.Point(34, 127)
        Me.btnBackColor.Name = "btnBackColor"
        Me.btnBackColor.Size = New System.Drawing.Size(73, 25)
        Me.btnBackColor.TabIndex = 3
        Me.btnBackColor.Text = "Backcolor"
        '
        'chkFitScreenP
        '
        Me.chkFitScreenP.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkFitScreenP.BackColor = System.Drawing.Color.White
        Me.chkFitScreenP.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.chkFitScreenP.ForeColor = System.Drawing.Color.Black
        Me.chkFitScreenP.Location = New System.Drawing.Point(7, 52)
        Me.chkFitScreenP.Name = "chkFitScreenP"
        Me.chkFitScreenP.Size = New System.Drawing.Size(163, 20)
        Me.chkFitScreenP.TabIndex = 2
        Me.chkFitScreenP.Text = "Fit screen Portrait"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(7, 76)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(76, 20)
        Me.Label3.Text = "Landscape"
        '
        'pnlBackground
        '
        Me.pnlBackground.Controls.Add(Me.btnBackground)
        Me.pnlBackground.Controls.Add(Me.PictureBox33)
        Me.pnlBackground.Controls.Add(Me.PictureBox8)
        Me.pnlBackground.Controls.Add(Me.PictureBox7)
        Me.pnlBackground.Controls.Add(Me.PictureBox6)
        Me.pnlBackground.Controls.Add(Me.chkFitScreenL)
        Me.pnlBackground.Controls.Add(Me.lblBackground)
        Me.pnlBackground.Controls.Add(Me.btnDelL)
        Me.pnlBackground.Controls.Add(Me.btnDelP)
        Me.pnlBackground.Controls.Add(Me.btnBrowseL)
        Me.pnlBackground.Controls.Add(Me.btnBrowseP)
        Me.pnlBackground.Controls.Add(Me.txtWallP)
        Me.pnlBackground.Controls.Add(Me.pnlBackColor)
        Me.pnlBackground.Controls.Add(Me.Label4)
        Me.pnlBackground.Controls.Add(Me.txtWallL)
        Me.pnlBackground.Controls.Add(Me.Label3)
        Me.pnlBackground.Controls.Add(Me.btnBackColor)
        Me.pnlBackground.Controls.Add(Me.chkFitScreenP)
        Me.pnlBackground.Controls.Add(Me.PictureBox5)
        Me.pnlBackground.Controls.Add(Me.PictureBox4)
        Me.pnlBackground.Controls.Add(Me.PictureBox3)
        Me.pnlBackground.Controls.Add(Me.PictureBox2)
        Me.pnlBackground.Controls.Add(Me.PictureBox1)
        Me.pnlBackground.Location = New System.Drawing.Point(3, 3)
        Me.pnlBackground.Name = "pnlBackground"
        Me.pnlBackground.Size = New System.Drawing.Size(221, 163)
        '
        'btnBackground
        '
        Me.btnBackground.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBackground.Location = New System.Drawing.Point(197, 3)
        Me.btnBackground.Name = "btnBackground"
        Me.btnBackground.Size = New System.Drawing.Size(12, 15)
        Me.btnBackground.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox33
        '
        Me.PictureBox33.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox33.Image = CType(resources.GetObject("PictureBox33.Image"), System.Drawing.Image)
        Me.PictureBox33.Location = New System.Drawing.Point(0, 23)
        Me.PictureBox33.Name = "PictureBox33"
        Me.PictureBox33.Size = New System.Drawing.Size(221, 1)
        Me.PictureBox33.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox8
        '
        Me.PictureBox8.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox8.Image = CType(resources.GetObject("PictureBox8.Image"), System.Drawing.Image)
        Me.PictureBox8.Location = New System.Drawing.Point(220, 10)
        Me.PictureBox8.Name = "PictureBox8"
        Me.PictureBox8.Size = New System.Drawing.Size(1, 143)
        Me.PictureBox8.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox7
        '
        Me.PictureBox7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox7.Image = CType(resources.GetObject("PictureBox7.Image"), System.Drawing.Image)
        Me.PictureBox7.Location = New System.Drawing.Point(0, 10)
        Me.PictureBox7.Name = "PictureBox7"
        Me.PictureBox7.Size = New System.Drawing.Size(1, 143)
        Me.PictureBox7.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox6
        '
        Me.PictureBox6.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox6.Image = CType(resources.GetObject("PictureBox6.Image"), System.Drawing.Image)
        Me.PictureBox6.Location = New System.Drawing.Point(10, 162)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(201, 1)
        Me.PictureBox6.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'chkFitScreenL
        '
        Me.chkFitScreenL.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkFitScreenL.BackColor = System.Drawing.Color.White
        Me.chkFitScreenL.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.chkFitScreenL.ForeColor = System.Drawing.Color.Black
        Me.chkFitScreenL.Location = New System.Drawing.Point(7, 101)
        Me.chkFitScreenL.Name = "chkFitScreenL"
        Me.chkFitScreenL.Size = New System.Drawing.Size(188, 20)
        Me.chkFitScreenL.TabIndex = 8
        Me.chkFitScreenL.Text = "Fit screen Landscape"
        '
        'lblBackground
        '
        Me.lblBackground.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblBackground.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblBackground.Location = New System.Drawing.Point(16, 3)
        Me.lblBackground.Name = "lblBackground"
        Me.lblBackground.Size = New System.Drawing.Size(159, 18)
        Me.lblBackground.Text = "Background"
        '
        'btnDelL
        '
        Me.btnDelL.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelL.Location = New System.Drawing.Point(175, 79)
        Me.btnDelL.Name = "btnDelL"
        Me.btnDelL.Size = New System.Drawing.Size(15, 15)
        Me.btnDelL.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'btnDelP
        '
        Me.btnDelP.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelP.Location = New System.Drawing.Point(175, 32)
        Me.btnDelP.Name = "btnDelP"
        Me.btnDelP.Size = New System.Drawing.Size(15, 15)
        Me.btnDelP.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'btnBrowseL
        '
        Me.btnBrowseL.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBrowseL.Location = New System.Drawing.Point(197, 79)
        Me.btnBrowseL.Name = "btnBrowseL"
        Me.btnBrowseL.Size = New System.Drawing.Size(12, 15)
        Me.btnBrowseL.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'btnBrowseP
        '
        Me.btnBrowseP.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBrowseP.Location = New System.Drawing.Point(197, 32)
        Me.btnBrowseP.Name = "btnBrowseP"
        Me.btnBrowseP.Size = New System.Drawing.Size(12, 15)
        Me.btnBrowseP.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox5
        '
        Me.PictureBox5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox5.Image = CType(resources.GetObject("PictureBox5.Image"), System.Drawing.Image)
        Me.PictureBox5.Location = New System.Drawing.Point(10, 0)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(201, 1)
        Me.PictureBox5.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox4
        '
        Me.PictureBox4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox4.Image = CType(resources.GetObject("PictureBox4.Image"), System.Drawing.Image)
        Me.PictureBox4.Location = New System.Drawing.Point(211, 153)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(10, 10)
        Me.PictureBox4.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox3
        '
        Me.PictureBox3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(0, 153)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(10, 10)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(211, 0)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(10, 10)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(10, 10)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'pnlBackAll
        '
        Me.pnlBackAll.AutoScroll = True
        Me.pnlBackAll.AutoScrollMargin = New System.Drawing.Size(0, 3)
        Me.pnlBackAll.BackColor = System.Drawing.Color.FromArgb(CType(CType(197, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.pnlBackAll.Controls.Add(Me.pnlNotifications)
        Me.pnlBackAll.Controls.Add(Me.pnlVarOptions)
        Me.pnlBackAll.Controls.Add(Me.pnlGestures)
        Me.pnlBackAll.Controls.Add(Me.pnlPages)
        Me.pnlBackAll.Controls.Add(Me.pnlIcons)
        Me.pnlBackAll.Controls.Add(Me.pnlBars)
        Me.pnlBackAll.Controls.Add(Me.pnlBackground)
        Me.pnlBackAll.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBackAll.Location = New System.Drawing.Point(0, 64)
        Me.pnlBackAll.Name = "pnlBackAll"
        Me.pnlBackAll.Size = New System.Drawing.Size(240, 256)
        '
        'pnlNotifications
        '
        Me.pnlNotifications.Controls.Add(Me.btnNotifications)
        Me.pnlNotifications.Controls.Add(Me.Label19)
        Me.pnlNotifications.Controls.Add(Me.nudDaysCalend)
        Me.pnlNotifications.Controls.Add(Me.chkCalend)
        Me.pnlNotifications.Controls.Add(Me.chkTasks)
        Me.pnlNotifications.Controls.Add(Me.chkVoiceMail)
        Me.pnlNotifications.Controls.Add(Me.chkEmail)
        Me.pnlNotifications.Controls.Add(Me.chkMMS)
        Me.pnlNotifications.Controls.Add(Me.chkSMS)
        Me.pnlNotifications.Controls.Add(Me.chkCalls)
        Me.pnlNotifications.Controls.Add(Me.PictureBox71)
        Me.pnlNotifications.Controls.Add(Me.lblNotifications)
        Me.pnlNotifications.Controls.Add(Me.PictureBox63)
        Me.pnlNotifications.Controls.Add(Me.PictureBox64)
        Me.pnlNotifications.Controls.Add(Me.PictureBox65)
        Me.pnlNotifications.Controls.Add(Me.PictureBox66)
        Me.pnlNotifications.Controls.Add(Me.PictureBox67)
        Me.pnlNotifications.Controls.Add(Me.PictureBox68)
        Me.pnlNotifications.Controls.Add(Me.PictureBox69)
        Me.pnlNotifications.Controls.Add(Me.PictureBox70)
        Me.pnlNotifications.Location = New System.Drawing.Point(3, 811)
        Me.pnlNotifications.Name = "pnlNotifications"
        Me.pnlNotifications.Size = New System.Drawing.Size(221, 237)
        '
        'btnNotifications
        '
        Me.btnNotifications.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnNotifications.Location = New System.Drawing.Point(197, 3)
        Me.btnNotifications.Name = "btnNotifications"
        Me.btnNotifications.Size = New System.Drawing.Size(12, 15)
        Me.btnNotifications.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.White
        Me.Label19.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(6, 207)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(154, 19)
        Me.Label19.Text = "Days for appointments"
        '
        'nudDaysCalend
        '
        Me.nudDaysCalend.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudDaysCalend.BackColor = System.Drawing.Color.White
        Me.nudDaysCalend.ForeColor = System.Drawing.Color.MidnightBlue
        Me.nudDaysCalend.Location = New System.Drawing.Point(168, 204)
        Me.nudDaysCalend.Maximum = New Decimal(New Integer() {30, 0, 0, 0})
        Me.nudDaysCalend.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudDaysCalend.Name = "nudDaysCalend"
        Me.nudDaysCalend.Size = New System.Drawing.Size(49, 22)
        Me.nudDaysCalend.TabIndex = 37
        Me.nudDaysCalend.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'chkCalend
        '
        Me.chkCalend.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkCalend.BackColor = System.Drawing.Color.White
        Me.chkCalend.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.chkCalend.ForeColor = System.Drawing.Color.Black
        Me.chkCalend.Location = New System.Drawing.Point(3, 184)
        Me.chkCalend.Name = "chkCalend"
        Me.chkCalend.Size = New System.Drawing.Size(126, 20)
        Me.chkCalend.TabIndex = 35
        Me.chkCalend.Text = "Appointments"
        '
        'chkTasks
        '
        Me.chkTasks.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkTasks.BackColor = System.Drawing.Color.White
        Me.chkTasks.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.chkTasks.ForeColor = System.Drawing.Color.Black
        Me.chkTasks.Location = New System.Drawing.Point(3, 158)
        Me.chkTasks.Name = "chkTasks"
        Me.chkTasks.Size = New System.Drawing.Size(90, 20)
        Me.chkTasks.TabIndex = 34
        Me.chkTasks.Text = "Tasks"
        '
        'chkVoiceMail
        '
        Me.chkVoiceMail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkVoiceMail.BackColor = System.Drawing.Color.White
        Me.chkVoiceMail.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.chkVoiceMail.ForeColor = System.Drawing.Color.Black
        Me.chkVoiceMail.Location = New System.Drawing.Point(3, 132)
        Me.chkVoiceMail.Name = "chkVoiceMail"
        Me.chkVoiceMail.Size = New System.Drawing.Size(104, 20)
        Me.chkVoiceMail.TabIndex = 33
        Me.chkVoiceMail.Text = "Voice mail"
        '
        'chkEmail
        '
        Me.chkEmail.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkEmail.BackColor = System.Drawing.Color.White
        Me.chkEmail.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.chkEmail.ForeColor = System.Drawing.Color.Black
        Me.chkEmail.Location = New System.Drawing.Point(3, 108)
        Me.chkEmail.Name = "chkEmail"
        Me.chkEmail.Size = New System.Drawing.Size(80, 20)
        Me.chkEmail.TabIndex = 32
        Me.chkEmail.Text = "Email"
        '
        'chkMMS
        '
        Me.chkMMS.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkMMS.BackColor = System.Drawing.Color.White
        Me.chkMMS.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.chkMMS.ForeColor = System.Drawing.Color.Black
        Me.chkMMS.Location = New System.Drawing.Point(3, 82)
        Me.chkMMS.Name = "chkMMS"
        Me.chkMMS.Size = New System.Drawing.Size(80, 20)
        Me.chkMMS.TabIndex = 31
        Me.chkMMS.Text = "MMS"
        '
        'chkSMS
        '
        Me.chkSMS.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkSMS.BackColor = System.Drawing.Color.White
        Me.chkSMS.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.chkSMS.ForeColor = System.Drawing.Color.Black
        Me.chkSMS.Location = New System.Drawing.Point(3, 56)
        Me.chkSMS.Name = "chkSMS"
        Me.chkSMS.Size = New System.Drawing.Size(69, 20)
        Me.chkSMS.TabIndex = 30
        Me.chkSMS.Text = "SMS"
        '
        'chkCalls
        '
        Me.chkCalls.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkCalls.BackColor = System.Drawing.Color.White
        Me.chkCalls.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.chkCalls.ForeColor = System.Drawing.Color.Black
        Me.chkCalls.Location = New System.Drawing.Point(3, 30)
        Me.chkCalls.Name = "chkCalls"
        Me.chkCalls.Size = New System.Drawing.Size(104, 20)
        Me.chkCalls.TabIndex = 28
        Me.chkCalls.Text = "Lost calls"
        '
        'PictureBox71
        '
        Me.PictureBox71.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox71.Image = CType(resources.GetObject("PictureBox71.Image"), System.Drawing.Image)
        Me.PictureBox71.Location = New System.Drawing.Point(0, 23)
        Me.PictureBox71.Name = "PictureBox71"
        Me.PictureBox71.Size = New System.Drawing.Size(221, 1)
        Me.PictureBox71.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'lblNotifications
        '
        Me.lblNotifications.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNotifications.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblNotifications.Location = New System.Drawing.Point(16, 3)
        Me.lblNotifications.Name = "lblNotifications"
        Me.lblNotifications.Size = New System.Drawing.Size(159, 18)
        Me.lblNotifications.Text = "Notifications"
        '
        'PictureBox63
        '
        Me.PictureBox63.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox63.Image = CType(resources.GetObject("PictureBox63.Image"), System.Drawing.Image)
        Me.PictureBox63.Location = New System.Drawing.Point(220, 10)
        Me.PictureBox63.Name = "PictureBox63"
        Me.PictureBox63.Size = New System.Drawing.Size(1, 217)
        Me.PictureBox63.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox64
        '
        Me.PictureBox64.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox64.Image = CType(resources.GetObject("PictureBox64.Image"), System.Drawing.Image)
        Me.PictureBox64.Location = New System.Drawing.Point(0, 10)
        Me.PictureBox64.Name = "PictureBox64"
        Me.PictureBox64.Size = New System.Drawing.Size(1, 217)
        Me.PictureBox64.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox65
        '
        Me.PictureBox65.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox65.Image = CType(resources.GetObject("PictureBox65.Image"), System.Drawing.Image)
        Me.PictureBox65.Location = New System.Drawing.Point(10, 236)
        Me.PictureBox65.Name = "PictureBox65"
        Me.PictureBox65.Size = New System.Drawing.Size(201, 1)
        Me.PictureBox65.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox66
        '
        Me.PictureBox66.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox66.Image = CType(resources.GetObject("PictureBox66.Image"), System.Drawing.Image)
        Me.PictureBox66.Location = New System.Drawing.Point(10, 0)
        Me.PictureBox66.Name = "PictureBox66"
        Me.PictureBox66.Size = New System.Drawing.Size(201, 1)
        Me.PictureBox66.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox67
        '
        Me.PictureBox67.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox67.Image = CType(resources.GetObject("PictureBox67.Image"), System.Drawing.Image)
        Me.PictureBox67.Location = New System.Drawing.Point(211, 227)
        Me.PictureBox67.Name = "PictureBox67"
        Me.PictureBox67.Size = New System.Drawing.Size(10, 10)
        Me.PictureBox67.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox68
        '
        Me.PictureBox68.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox68.Image = CType(resources.GetObject("PictureBox68.Image"), System.Drawing.Image)
        Me.PictureBox68.Location = New System.Drawing.Point(0, 227)
        Me.PictureBox68.Name = "PictureBox68"
        Me.PictureBox68.Size = New System.Drawing.Size(10, 10)
        Me.PictureBox68.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox69
        '
        Me.PictureBox69.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox69.Image = CType(resources.GetObject("PictureBox69.Image"), System.Drawing.Image)
        Me.PictureBox69.Location = New System.Drawing.Point(211, 0)
        Me.PictureBox69.Name = "PictureBox69"
        Me.PictureBox69.Size = New System.Drawing.Size(10, 10)
        Me.PictureBox69.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox70
        '
        Me.PictureBox70.Image = CType(resources.GetObject("PictureBox70.Image"), System.Drawing.Image)
        Me.PictureBox70.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox70.Name = "PictureBox70"
        Me.PictureBox70.Size = New System.Drawing.Size(10, 10)
        Me.PictureBox70.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'pnlVarOptions
        '
        Me.pnlVarOptions.Controls.Add(Me.btnVarOptions)
        Me.pnlVarOptions.Controls.Add(Me.PictureBox62)
        Me.pnlVarOptions.Controls.Add(Me.chkRequestExit)
        Me.pnlVarOptions.Controls.Add(Me.PictureBox52)
        Me.pnlVarOptions.Controls.Add(Me.tbVelSlide)
        Me.pnlVarOptions.Controls.Add(Me.PictureBox53)
        Me.pnlVarOptions.Controls.Add(Me.Label15)
        Me.pnlVarOptions.Controls.Add(Me.PictureBox54)
        Me.pnlVarOptions.Controls.Add(Me.chkWinStartup)
        Me.pnlVarOptions.Controls.Add(Me.PictureBox55)
        Me.pnlVarOptions.Controls.Add(Me.btnDelSound)
        Me.pnlVarOptions.Controls.Add(Me.PictureBox56)
        Me.pnlVarOptions.Controls.Add(Me.btnBrowseSound)
        Me.pnlVarOptions.Controls.Add(Me.PictureBox57)
        Me.pnlVarOptions.Controls.Add(Me.txtStartSound)
        Me.pnlVarOptions.Controls.Add(Me.PictureBox58)
        Me.pnlVarOptions.Controls.Add(Me.Label1)
        Me.pnlVarOptions.Controls.Add(Me.PictureBox59)
        Me.pnlVarOptions.Controls.Add(Me.Label12)
        Me.pnlVarOptions.Controls.Add(Me.lblVarOptions)
        Me.pnlVarOptions.Controls.Add(Me.chkFadeSlides)
        Me.pnlVarOptions.Controls.Add(Me.cmbAnimation)
        Me.pnlVarOptions.Controls.Add(Me.chkMoveRandom)
        Me.pnlVarOptions.Controls.Add(Me.chkViewWelcome)
        Me.pnlVarOptions.Controls.Add(Me.chkFadeInOut)
        Me.pnlVarOptions.Location = New System.Drawing.Point(3, 1054)
        Me.pnlVarOptions.Name = "pnlVarOptions"
        Me.pnlVarOptions.Size = New System.Drawing.Size(221, 258)
        '
        'btnVarOptions
        '
        Me.btnVarOptions.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnVarOptions.Location = New System.Drawing.Point(197, 3)
        Me.btnVarOptions.Name = "btnVarOptions"
        Me.btnVarOptions.Size = New System.Drawing.Size(12, 15)
        Me.btnVarOptions.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox62
        '
        Me.PictureBox62.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox62.Image = CType(resources.GetObject("PictureBox62.Image"), System.Drawing.Image)
        Me.PictureBox62.Location = New System.Drawing.Point(0, 23)
        Me.PictureBox62.Name = "PictureBox62"
        Me.PictureBox62.Size = New System.Drawing.Size(221, 1)
        Me.PictureBox62.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'chkRequestExit
        '
        Me.chkRequestExit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkRequestExit.BackColor = System.Drawing.Color.White
        Me.chkRequestExit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.chkRequestExit.ForeColor = System.Drawing.Color.Black
        Me.chkRequestExit.Location = New System.Drawing.Point(4, 101)
        Me.chkRequestExit.Name = "chkRequestExit"
        Me.chkRequestExit.Size = New System.Drawing.Size(177, 20)
        Me.chkRequestExit.TabIndex = 26
        Me.chkRequestExit.Text = "Request confirm on exit"
        '
        'PictureBox52
        '
        Me.PictureBox52.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox52.Image = CType(resources.GetObject("PictureBox52.Image"), System.Drawing.Image)
        Me.PictureBox52.Location = New System.Drawing.Point(220, 10)
        Me.PictureBox52.Name = "PictureBox52"
        Me.PictureBox52.Size = New System.Drawing.Size(1, 238)
        Me.PictureBox52.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'tbVelSlide
        '
        Me.tbVelSlide.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tbVelSlide.BackColor = System.Drawing.Color.White
        Me.tbVelSlide.Location = New System.Drawing.Point(78, 233)
        Me.tbVelSlide.Maximum = 20
        Me.tbVelSlide.Minimum = 1
        Me.tbVelSlide.Name = "tbVelSlide"
        Me.tbVelSlide.Size = New System.Drawing.Size(137, 21)
        Me.tbVelSlide.TabIndex = 19
        Me.tbVelSlide.TickStyle = System.Windows.Forms.TickStyle.None
        Me.tbVelSlide.Value = 10
        '
        'PictureBox53
        '
        Me.PictureBox53.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox53.Image = CType(resources.GetObject("PictureBox53.Image"), System.Drawing.Image)
        Me.PictureBox53.Location = New System.Drawing.Point(0, 10)
        Me.PictureBox53.Name = "PictureBox53"
        Me.PictureBox53.Size = New System.Drawing.Size(1, 238)
        Me.PictureBox53.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'Label15
        '
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(5, 234)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(86, 20)
        Me.Label15.Text = "Speed slide"
        '
        'PictureBox54
        '
        Me.PictureBox54.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox54.Image = CType(resources.GetObject("PictureBox54.Image"), System.Drawing.Image)
        Me.PictureBox54.Location = New System.Drawing.Point(10, 257)
        Me.PictureBox54.Name = "PictureBox54"
        Me.PictureBox54.Size = New System.Drawing.Size(201, 1)
        Me.PictureBox54.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'chkWinStartup
        '
        Me.chkWinStartup.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkWinStartup.BackColor = System.Drawing.Color.White
        Me.chkWinStartup.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.chkWinStartup.ForeColor = System.Drawing.Color.Black
        Me.chkWinStartup.Location = New System.Drawing.Point(4, 24)
        Me.chkWinStartup.Name = "chkWinStartup"
        Me.chkWinStartup.Size = New System.Drawing.Size(157, 20)
        Me.chkWinStartup.TabIndex = 12
        Me.chkWinStartup.Text = "Start with Windows"
        '
        'PictureBox55
        '
        Me.PictureBox55.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox55.Image = CType(resources.GetObject("PictureBox55.Image"), System.Drawing.Image)
        Me.PictureBox55.Location = New System.Drawing.Point(10, 0)
        Me.PictureBox55.Name = "PictureBox55"
        Me.PictureBox55.Size = New System.Drawing.Size(201, 1)
        Me.PictureBox55.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'btnDelSound
        '
        Me.btnDelSound.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelSound.Location = New System.Drawing.Point(175, 51)
        Me.btnDelSound.Name = "btnDelSound"
        Me.btnDelSound.Size = New System.Drawing.Size(15, 15)
        Me.btnDelSound.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox56
        '
        Me.PictureBox56.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox56.Image = CType(resources.GetObject("PictureBox56.Image"), System.Drawing.Image)
        Me.PictureBox56.Location = New System.Drawing.Point(211, 248)
        Me.PictureBox56.Name = "PictureBox56"
        Me.PictureBox56.Size = New System.Drawing.Size(10, 10)
        Me.PictureBox56.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'btnBrowseSound
        '
        Me.btnBrowseSound.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBrowseSound.Location = New System.Drawing.Point(197, 51)
        Me.btnBrowseSound.Name = "btnBrowseSound"
        Me.btnBrowseSound.Size = New System.Drawing.Size(12, 15)
        Me.btnBrowseSound.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox57
        '
        Me.PictureBox57.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox57.Image = CType(resources.GetObject("PictureBox57.Image"), System.Drawing.Image)
        Me.PictureBox57.Location = New System.Drawing.Point(0, 248)
        Me.PictureBox57.Name = "PictureBox57"
        Me.PictureBox57.Size = New System.Drawing.Size(10, 10)
        Me.PictureBox57.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'txtStartSound
        '
        Me.txtStartSound.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtStartSound.ForeColor = System.Drawing.Color.MidnightBlue
        Me.txtStartSound.Location = New System.Drawing.Point(90, 48)
        Me.txtStartSound.Name = "txtStartSound"
        Me.txtStartSound.Size = New System.Drawing.Size(79, 21)
        Me.txtStartSound.TabIndex = 8
        '
        'PictureBox58
        '
        Me.PictureBox58.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox58.Image = CType(resources.GetObject("PictureBox58.Image"), System.Drawing.Image)
        Me.PictureBox58.Location = New System.Drawing.Point(211, 0)
        Me.PictureBox58.Name = "PictureBox58"
        Me.PictureBox58.Size = New System.Drawing.Size(10, 10)
        Me.PictureBox58.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.White
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(8, 50)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(83, 20)
        Me.Label1.Text = "Start sound"
        '
        'PictureBox59
        '
        Me.PictureBox59.Image = CType(resources.GetObject("PictureBox59.Image"), System.Drawing.Image)
        Me.PictureBox59.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox59.Name = "PictureBox59"
        Me.PictureBox59.Size = New System.Drawing.Size(10, 10)
        Me.PictureBox59.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'lblVarOptions
        '
        Me.lblVarOptions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblVarOptions.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblVarOptions.Location = New System.Drawing.Point(16, 3)
        Me.lblVarOptions.Name = "lblVarOptions"
        Me.lblVarOptions.Size = New System.Drawing.Size(159, 18)
        Me.lblVarOptions.Text = "Various Options"
        '
        'pnlGestures
        '
        Me.pnlGestures.Controls.Add(Me.btnGestures)
        Me.pnlGestures.Controls.Add(Me.PictureBox61)
        Me.pnlGestures.Controls.Add(Me.chkGestSettings)
        Me.pnlGestures.Controls.Add(Me.PictureBox44)
        Me.pnlGestures.Controls.Add(Me.chkGestMinimize)
        Me.pnlGestures.Controls.Add(Me.PictureBox45)
        Me.pnlGestures.Controls.Add(Me.lblGestures)
        Me.pnlGestures.Controls.Add(Me.PictureBox46)
        Me.pnlGestures.Controls.Add(Me.PictureBox47)
        Me.pnlGestures.Controls.Add(Me.PictureBox48)
        Me.pnlGestures.Controls.Add(Me.PictureBox49)
        Me.pnlGestures.Controls.Add(Me.PictureBox50)
        Me.pnlGestures.Controls.Add(Me.PictureBox51)
        Me.pnlGestures.Location = New System.Drawing.Point(3, 725)
        Me.pnlGestures.Name = "pnlGestures"
        Me.pnlGestures.Size = New System.Drawing.Size(221, 80)
        '
        'btnGestures
        '
        Me.btnGestures.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnGestures.Location = New System.Drawing.Point(197, 3)
        Me.btnGestures.Name = "btnGestures"
        Me.btnGestures.Size = New System.Drawing.Size(12, 15)
        Me.btnGestures.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox61
        '
        Me.PictureBox61.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox61.Image = CType(resources.GetObject("PictureBox61.Image"), System.Drawing.Image)
        Me.PictureBox61.Location = New System.Drawing.Point(0, 23)
        Me.PictureBox61.Name = "PictureBox61"
        Me.PictureBox61.Size = New System.Drawing.Size(221, 1)
        Me.PictureBox61.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'chkGestSettings
        '
        Me.chkGestSettings.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkGestSettings.BackColor = System.Drawing.Color.White
        Me.chkGestSettings.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.chkGestSettings.ForeColor = System.Drawing.Color.Black
        Me.chkGestSettings.Location = New System.Drawing.Point(3, 55)
        Me.chkGestSettings.Name = "chkGestSettings"
        Me.chkGestSettings.Size = New System.Drawing.Size(211, 20)
        Me.chkGestSettings.TabIndex = 28
        Me.chkGestSettings.Text = "Open Settings (Right -> Left)"
        '
        'PictureBox44
        '
        Me.PictureBox44.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox44.Image = CType(resources.GetObject("PictureBox44.Image"), System.Drawing.Image)
        Me.PictureBox44.Location = New System.Drawing.Point(220, 10)
        Me.PictureBox44.Name = "PictureBox44"
        Me.PictureBox44.Size = New System.Drawing.Size(1, 60)
        Me.PictureBox44.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'chkGestMinimize
        '
        Me.chkGestMinimize.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkGestMinimize.BackColor = System.Drawing.Color.White
        Me.chkGestMinimize.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.chkGestMinimize.ForeColor = System.Drawing.Color.Black
        Me.chkGestMinimize.Location = New System.Drawing.Point(3, 29)
        Me.chkGestMinimize.Name = "chkGestMinimize"
        Me.chkGestMinimize.Size = New System.Drawing.Size(211, 20)
        Me.chkGestMinimize.TabIndex = 27
        Me.chkGestMinimize.Text = "Activate Minimize (Up -> Down)"
        '
        'PictureBox45
        '
        Me.PictureBox45.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox45.Image = CType(resources.GetObject("PictureBox45.Image"), System.Drawing.Image)
        Me.PictureBox45.Location = New System.Drawing.Point(0, 10)
        Me.PictureBox45.Name = "PictureBox45"
        Me.PictureBox45.Size = New System.Drawing.Size(1, 60)
        Me.PictureBox45.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'lblGestures
        '
        Me.lblGestures.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblGestures.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblGestures.Location = New System.Drawing.Point(16, 3)
        Me.lblGestures.Name = "lblGestures"
        Me.lblGestures.Size = New System.Drawing.Size(159, 18)
        Me.lblGestures.Text = "Moves Gestures"
        '
        'PictureBox46
        '
        Me.PictureBox46.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox46.Image = CType(resources.GetObject("PictureBox46.Image"), System.Drawing.Image)
        Me.PictureBox46.Location = New System.Drawing.Point(10, 79)
        Me.PictureBox46.Name = "PictureBox46"
        Me.PictureBox46.Size = New System.Drawing.Size(201, 1)
        Me.PictureBox46.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox47
        '
        Me.PictureBox47.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox47.Image = CType(resources.GetObject("PictureBox47.Image"), System.Drawing.Image)
        Me.PictureBox47.Location = New System.Drawing.Point(10, 0)
        Me.PictureBox47.Name = "PictureBox47"
        Me.PictureBox47.Size = New System.Drawing.Size(201, 1)
        Me.PictureBox47.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox48
        '
        Me.PictureBox48.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox48.Image = CType(resources.GetObject("PictureBox48.Image"), System.Drawing.Image)
        Me.PictureBox48.Location = New System.Drawing.Point(211, 70)
        Me.PictureBox48.Name = "PictureBox48"
        Me.PictureBox48.Size = New System.Drawing.Size(10, 10)
        Me.PictureBox48.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox49
        '
        Me.PictureBox49.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox49.Image = CType(resources.GetObject("PictureBox49.Image"), System.Drawing.Image)
        Me.PictureBox49.Location = New System.Drawing.Point(0, 70)
        Me.PictureBox49.Name = "PictureBox49"
        Me.PictureBox49.Size = New System.Drawing.Size(10, 10)
        Me.PictureBox49.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox50
        '
        Me.PictureBox50.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox50.Image = CType(resources.GetObject("PictureBox50.Image"), System.Drawing.Image)
        Me.PictureBox50.Location = New System.Drawing.Point(211, 0)
        Me.PictureBox50.Name = "PictureBox50"
        Me.PictureBox50.Size = New System.Drawing.Size(10, 10)
        Me.PictureBox50.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox51
        '
        Me.PictureBox51.Image = CType(resources.GetObject("PictureBox51.Image"), System.Drawing.Image)
        Me.PictureBox51.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox51.Name = "PictureBox51"
        Me.PictureBox51.Size = New System.Drawing.Size(10, 10)
        Me.PictureBox51.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'pnlPages
        '
        Me.pnlPages.Controls.Add(Me.btnPages)
        Me.pnlPages.Controls.Add(Me.PictureBox60)
        Me.pnlPages.Controls.Add(Me.cmbPage)
        Me.pnlPages.Controls.Add(Me.PictureBox36)
        Me.pnlPages.Controls.Add(Me.lblPages)
        Me.pnlPages.Controls.Add(Me.Label10)
        Me.pnlPages.Controls.Add(Me.PictureBox37)
        Me.pnlPages.Controls.Add(Me.Label8)
        Me.pnlPages.Controls.Add(Me.PictureBox38)
        Me.pnlPages.Controls.Add(Me.nudIcosPage)
        Me.pnlPages.Controls.Add(Me.PictureBox39)
        Me.pnlPages.Controls.Add(Me.Label7)
        Me.pnlPages.Controls.Add(Me.PictureBox40)
        Me.pnlPages.Controls.Add(Me.nudNPages)
        Me.pnlPages.Controls.Add(Me.PictureBox41)
        Me.pnlPages.Controls.Add(Me.PictureBox42)
        Me.pnlPages.Controls.Add(Me.PictureBox43)
        Me.pnlPages.Location = New System.Drawing.Point(3, 598)
        Me.pnlPages.Name = "pnlPages"
        Me.pnlPages.Size = New System.Drawing.Size(221, 121)
        '
        'btnPages
        '
        Me.btnPages.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnPages.Location = New System.Drawing.Point(197, 3)
        Me.btnPages.Name = "btnPages"
        Me.btnPages.Size = New System.Drawing.Size(12, 15)
        Me.btnPages.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox60
        '
        Me.PictureBox60.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox60.Image = CType(resources.GetObject("PictureBox60.Image"), System.Drawing.Image)
        Me.PictureBox60.Location = New System.Drawing.Point(0, 23)
        Me.PictureBox60.Name = "PictureBox60"
        Me.PictureBox60.Size = New System.Drawing.Size(221, 1)
        Me.PictureBox60.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox36
        '
        Me.PictureBox36.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox36.Image = CType(resources.GetObject("PictureBox36.Image"), System.Drawing.Image)
        Me.PictureBox36.Location = New System.Drawing.Point(220, 10)
        Me.PictureBox36.Name = "PictureBox36"
        Me.PictureBox36.Size = New System.Drawing.Size(1, 101)
        Me.PictureBox36.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'lblPages
        '
        Me.lblPages.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblPages.Location = New System.Drawing.Point(16, 3)
        Me.lblPages.Name = "lblPages"
        Me.lblPages.Size = New System.Drawing.Size(159, 18)
        Me.lblPages.Text = "Pages"
        '
        'PictureBox37
        '
        Me.PictureBox37.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox37.Image = CType(resources.GetObject("PictureBox37.Image"), System.Drawing.Image)
        Me.PictureBox37.Location = New System.Drawing.Point(0, 10)
        Me.PictureBox37.Name = "PictureBox37"
        Me.PictureBox37.Size = New System.Drawing.Size(1, 101)
        Me.PictureBox37.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox38
        '
        Me.PictureBox38.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox38.Image = CType(resources.GetObject("PictureBox38.Image"), System.Drawing.Image)
        Me.PictureBox38.Location = New System.Drawing.Point(10, 120)
        Me.PictureBox38.Name = "PictureBox38"
        Me.PictureBox38.Size = New System.Drawing.Size(201, 1)
        Me.PictureBox38.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox39
        '
        Me.PictureBox39.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox39.Image = CType(resources.GetObject("PictureBox39.Image"), System.Drawing.Image)
        Me.PictureBox39.Location = New System.Drawing.Point(10, 0)
        Me.PictureBox39.Name = "PictureBox39"
        Me.PictureBox39.Size = New System.Drawing.Size(201, 1)
        Me.PictureBox39.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox40
        '
        Me.PictureBox40.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox40.Image = CType(resources.GetObject("PictureBox40.Image"), System.Drawing.Image)
        Me.PictureBox40.Location = New System.Drawing.Point(211, 111)
        Me.PictureBox40.Name = "PictureBox40"
        Me.PictureBox40.Size = New System.Drawing.Size(10, 10)
        Me.PictureBox40.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox41
        '
        Me.PictureBox41.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox41.Image = CType(resources.GetObject("PictureBox41.Image"), System.Drawing.Image)
        Me.PictureBox41.Location = New System.Drawing.Point(0, 111)
        Me.PictureBox41.Name = "PictureBox41"
        Me.PictureBox41.Size = New System.Drawing.Size(10, 10)
        Me.PictureBox41.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox42
        '
        Me.PictureBox42.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox42.Image = CType(resources.GetObject("PictureBox42.Image"), System.Drawing.Image)
        Me.PictureBox42.Location = New System.Drawing.Point(211, 0)
        Me.PictureBox42.Name = "PictureBox42"
        Me.PictureBox42.Size = New System.Drawing.Size(10, 10)
        Me.PictureBox42.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox43
        '
        Me.PictureBox43.Image = CType(resources.GetObject("PictureBox43.Image"), System.Drawing.Image)
        Me.PictureBox43.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox43.Name = "PictureBox43"
        Me.PictureBox43.Size = New System.Drawing.Size(10, 10)
        Me.PictureBox43.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'pnlIcons
        '
        Me.pnlIcons.Controls.Add(Me.btnIcons)
        Me.pnlIcons.Controls.Add(Me.nudNumIcoBottom)
        Me.pnlIcons.Controls.Add(Me.Label22)
        Me.pnlIcons.Controls.Add(Me.nudNumIcoL)
        Me.pnlIcons.Controls.Add(Me.Label21)
        Me.pnlIcons.Controls.Add(Me.nudNumIcoP)
        Me.pnlIcons.Controls.Add(Me.Label20)
        Me.pnlIcons.Controls.Add(Me.PictureBox35)
        Me.pnlIcons.Controls.Add(Me.chkIconPushed)
        Me.pnlIcons.Controls.Add(Me.PictureBox25)
        Me.pnlIcons.Controls.Add(Me.chkVisNDay)
        Me.pnlIcons.Controls.Add(Me.PictureBox26)
        Me.pnlIcons.Controls.Add(Me.chkVisDay)
        Me.pnlIcons.Controls.Add(Me.PictureBox27)
        Me.pnlIcons.Controls.Add(Me.chkShowIcoNames)
        Me.pnlIcons.Controls.Add(Me.PictureBox28)
        Me.pnlIcons.Controls.Add(Me.btnShadow)
        Me.pnlIcons.Controls.Add(Me.PictureBox29)
        Me.pnlIcons.Controls.Add(Me.pnlShadowOut)
        Me.pnlIcons.Controls.Add(Me.PictureBox30)
        Me.pnlIcons.Controls.Add(Me.Label11)
        Me.pnlIcons.Controls.Add(Me.PictureBox31)
        Me.pnlIcons.Controls.Add(Me.nudDimAltIco)
        Me.pnlIcons.Controls.Add(Me.PictureBox32)
        Me.pnlIcons.Controls.Add(Me.pnlIconTextOut)
        Me.pnlIcons.Controls.Add(Me.lblIcons)
        Me.pnlIcons.Controls.Add(Me.Label9)
        Me.pnlIcons.Controls.Add(Me.btnIcosColor)
        Me.pnlIcons.Controls.Add(Me.nudDimLargIco)
        Me.pnlIcons.Location = New System.Drawing.Point(3, 320)
        Me.pnlIcons.Name = "pnlIcons"
        Me.pnlIcons.Size = New System.Drawing.Size(221, 272)
        '
        'btnIcons
        '
        Me.btnIcons.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnIcons.Location = New System.Drawing.Point(197, 3)
        Me.btnIcons.Name = "btnIcons"
        Me.btnIcons.Size = New System.Drawing.Size(12, 15)
        Me.btnIcons.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'nudNumIcoBottom
        '
        Me.nudNumIcoBottom.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudNumIcoBottom.BackColor = System.Drawing.Color.White
        Me.nudNumIcoBottom.ForeColor = System.Drawing.Color.MidnightBlue
        Me.nudNumIcoBottom.Location = New System.Drawing.Point(167, 243)
        Me.nudNumIcoBottom.Maximum = New Decimal(New Integer() {6, 0, 0, 0})
        Me.nudNumIcoBottom.Name = "nudNumIcoBottom"
        Me.nudNumIcoBottom.Size = New System.Drawing.Size(46, 22)
        Me.nudNumIcoBottom.TabIndex = 56
        Me.nudNumIcoBottom.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.White
        Me.Label22.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(4, 245)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(166, 20)
        Me.Label22.Text = "N° Icons in Bottom bar"
        '
        'nudNumIcoL
        '
        Me.nudNumIcoL.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudNumIcoL.BackColor = System.Drawing.Color.White
        Me.nudNumIcoL.ForeColor = System.Drawing.Color.MidnightBlue
        Me.nudNumIcoL.Location = New System.Drawing.Point(167, 217)
        Me.nudNumIcoL.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.nudNumIcoL.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudNumIcoL.Name = "nudNumIcoL"
        Me.nudNumIcoL.Size = New System.Drawing.Size(46, 22)
        Me.nudNumIcoL.TabIndex = 53
        Me.nudNumIcoL.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.White
        Me.Label21.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(4, 219)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(166, 20)
        Me.Label21.Text = "Icons for row in Landscape"
        '
        'nudNumIcoP
        '
        Me.nudNumIcoP.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.nudNumIcoP.BackColor = System.Drawing.Color.White
        Me.nudNumIcoP.ForeColor = System.Drawing.Color.MidnightBlue
        Me.nudNumIcoP.Location = New System.Drawing.Point(167, 191)
        Me.nudNumIcoP.Maximum = New Decimal(New Integer() {20, 0, 0, 0})
        Me.nudNumIcoP.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nudNumIcoP.Name = "nudNumIcoP"
        Me.nudNumIcoP.Size = New System.Drawing.Size(46, 22)
        Me.nudNumIcoP.TabIndex = 37
        Me.nudNumIcoP.Value = New Decimal(New Integer() {4, 0, 0, 0})
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.White
        Me.Label20.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(4, 193)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(166, 20)
        Me.Label20.Text = "Icons for row in Portrait"
        '
        'PictureBox35
        '
        Me.PictureBox35.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox35.Image = CType(resources.GetObject("PictureBox35.Image"), System.Drawing.Image)
        Me.PictureBox35.Location = New System.Drawing.Point(0, 23)
        Me.PictureBox35.Name = "PictureBox35"
        Me.PictureBox35.Size = New System.Drawing.Size(221, 1)
        Me.PictureBox35.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'chkIconPushed
        '
        Me.chkIconPushed.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkIconPushed.BackColor = System.Drawing.Color.White
        Me.chkIconPushed.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.chkIconPushed.ForeColor = System.Drawing.Color.Black
        Me.chkIconPushed.Location = New System.Drawing.Point(4, 117)
        Me.chkIconPushed.Name = "chkIconPushed"
        Me.chkIconPushed.Size = New System.Drawing.Size(151, 20)
        Me.chkIconPushed.TabIndex = 22
        Me.chkIconPushed.Text = "Show icons pushed"
        '
        'PictureBox25
        '
        Me.PictureBox25.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox25.Image = CType(resources.GetObject("PictureBox25.Image"), System.Drawing.Image)
        Me.PictureBox25.Location = New System.Drawing.Point(220, 10)
        Me.PictureBox25.Name = "PictureBox25"
        Me.PictureBox25.Size = New System.Drawing.Size(1, 252)
        Me.PictureBox25.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'chkVisNDay
        '
        Me.chkVisNDay.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkVisNDay.BackColor = System.Drawing.Color.White
        Me.chkVisNDay.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.chkVisNDay.ForeColor = System.Drawing.Color.Black
        Me.chkVisNDay.Location = New System.Drawing.Point(4, 169)
        Me.chkVisNDay.Name = "chkVisNDay"
        Me.chkVisNDay.Size = New System.Drawing.Size(166, 20)
        Me.chkVisNDay.TabIndex = 16
        Me.chkVisNDay.Text = "Show calendar day N°"
        '
        'PictureBox26
        '
        Me.PictureBox26.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox26.Image = CType(resources.GetObject("PictureBox26.Image"), System.Drawing.Image)
        Me.PictureBox26.Location = New System.Drawing.Point(0, 10)
        Me.PictureBox26.Name = "PictureBox26"
        Me.PictureBox26.Size = New System.Drawing.Size(1, 252)
        Me.PictureBox26.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'chkVisDay
        '
        Me.chkVisDay.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkVisDay.BackColor = System.Drawing.Color.White
        Me.chkVisDay.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.chkVisDay.ForeColor = System.Drawing.Color.Black
        Me.chkVisDay.Location = New System.Drawing.Point(4, 143)
        Me.chkVisDay.Name = "chkVisDay"
        Me.chkVisDay.Size = New System.Drawing.Size(177, 20)
        Me.chkVisDay.TabIndex = 15
        Me.chkVisDay.Text = "Show calendar day name"
        '
        'PictureBox27
        '
        Me.PictureBox27.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox27.Image = CType(resources.GetObject("PictureBox27.Image"), System.Drawing.Image)
        Me.PictureBox27.Location = New System.Drawing.Point(10, 271)
        Me.PictureBox27.Name = "PictureBox27"
        Me.PictureBox27.Size = New System.Drawing.Size(201, 1)
        Me.PictureBox27.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'chkShowIcoNames
        '
        Me.chkShowIcoNames.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkShowIcoNames.BackColor = System.Drawing.Color.White
        Me.chkShowIcoNames.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.chkShowIcoNames.ForeColor = System.Drawing.Color.Black
        Me.chkShowIcoNames.Location = New System.Drawing.Point(4, 58)
        Me.chkShowIcoNames.Name = "chkShowIcoNames"
        Me.chkShowIcoNames.Size = New System.Drawing.Size(147, 20)
        Me.chkShowIcoNames.TabIndex = 9
        Me.chkShowIcoNames.Text = "Show icons name"
        '
        'PictureBox28
        '
        Me.PictureBox28.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox28.Image = CType(resources.GetObject("PictureBox28.Image"), System.Drawing.Image)
        Me.PictureBox28.Location = New System.Drawing.Point(10, 0)
        Me.PictureBox28.Name = "PictureBox28"
        Me.PictureBox28.Size = New System.Drawing.Size(201, 1)
        Me.PictureBox28.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'btnShadow
        '
        Me.btnShadow.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnShadow.BackColor = System.Drawing.Color.White
        Me.btnShadow.ForeColor = System.Drawing.Color.Black
        Me.btnShadow.Location = New System.Drawing.Point(154, 86)
        Me.btnShadow.Name = "btnShadow"
        Me.btnShadow.Size = New System.Drawing.Size(60, 25)
        Me.btnShadow.TabIndex = 3
        Me.btnShadow.Text = "Shadow"
        '
        'PictureBox29
        '
        Me.PictureBox29.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox29.Image = CType(resources.GetObject("PictureBox29.Image"), System.Drawing.Image)
        Me.PictureBox29.Location = New System.Drawing.Point(211, 262)
        Me.PictureBox29.Name = "PictureBox29"
        Me.PictureBox29.Size = New System.Drawing.Size(10, 10)
        Me.PictureBox29.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'pnlShadowOut
        '
        Me.pnlShadowOut.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlShadowOut.BackColor = System.Drawing.Color.Black
        Me.pnlShadowOut.Controls.Add(Me.pcbIcosShadowColor)
        Me.pnlShadowOut.Location = New System.Drawing.Point(127, 86)
        Me.pnlShadowOut.Name = "pnlShadowOut"
        Me.pnlShadowOut.Size = New System.Drawing.Size(25, 25)
        '
        'pcbIcosShadowColor
        '
        Me.pcbIcosShadowColor.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pcbIcosShadowColor.BackColor = System.Drawing.Color.White
        Me.pcbIcosShadowColor.Location = New System.Drawing.Point(1, 1)
        Me.pcbIcosShadowColor.Name = "pcbIcosShadowColor"
        Me.pcbIcosShadowColor.Size = New System.Drawing.Size(23, 23)
        '
        'PictureBox30
        '
        Me.PictureBox30.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox30.Image = CType(resources.GetObject("PictureBox30.Image"), System.Drawing.Image)
        Me.PictureBox30.Location = New System.Drawing.Point(0, 262)
        Me.PictureBox30.Name = "PictureBox30"
        Me.PictureBox30.Size = New System.Drawing.Size(10, 10)
        Me.PictureBox30.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox31
        '
        Me.PictureBox31.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox31.Image = CType(resources.GetObject("PictureBox31.Image"), System.Drawing.Image)
        Me.PictureBox31.Location = New System.Drawing.Point(211, 0)
        Me.PictureBox31.Name = "PictureBox31"
        Me.PictureBox31.Size = New System.Drawing.Size(10, 10)
        Me.PictureBox31.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox32
        '
        Me.PictureBox32.Image = CType(resources.GetObject("PictureBox32.Image"), System.Drawing.Image)
        Me.PictureBox32.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox32.Name = "PictureBox32"
        Me.PictureBox32.Size = New System.Drawing.Size(10, 10)
        Me.PictureBox32.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'pnlIconTextOut
        '
        Me.pnlIconTextOut.BackColor = System.Drawing.Color.Black
        Me.pnlIconTextOut.Controls.Add(Me.pcbIcosColor)
        Me.pnlIconTextOut.Location = New System.Drawing.Point(7, 86)
        Me.pnlIconTextOut.Name = "pnlIconTextOut"
        Me.pnlIconTextOut.Size = New System.Drawing.Size(25, 25)
        '
        'pcbIcosColor
        '
        Me.pcbIcosColor.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pcbIcosColor.BackColor = System.Drawing.Color.White
        Me.pcbIcosColor.Location = New System.Drawing.Point(1, 1)
        Me.pcbIcosColor.Name = "pcbIcosColor"
        Me.pcbIcosColor.Size = New System.Drawing.Size(23, 23)
        '
        'lblIcons
        '
        Me.lblIcons.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblIcons.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblIcons.Location = New System.Drawing.Point(16, 3)
        Me.lblIcons.Name = "lblIcons"
        Me.lblIcons.Size = New System.Drawing.Size(159, 18)
        Me.lblIcons.Text = "Icons"
        '
        'pnlBars
        '
        Me.pnlBars.Controls.Add(Me.chkTopBarSettings)
        Me.pnlBars.Controls.Add(Me.btnBars)
        Me.pnlBars.Controls.Add(Me.PictureBox34)
        Me.pnlBars.Controls.Add(Me.pnlTopTextOut)
        Me.pnlBars.Controls.Add(Me.PictureBox12)
        Me.pnlBars.Controls.Add(Me.pnlTopBarOut)
        Me.pnlBars.Controls.Add(Me.PictureBox13)
        Me.pnlBars.Controls.Add(Me.tbBottomBarTransp)
        Me.pnlBars.Controls.Add(Me.PictureBox14)
        Me.pnlBars.Controls.Add(Me.lblBars)
        Me.pnlBars.Controls.Add(Me.Label6)
        Me.pnlBars.Controls.Add(Me.PictureBox15)
        Me.pnlBars.Controls.Add(Me.btnTopTextCol)
        Me.pnlBars.Controls.Add(Me.PictureBox16)
        Me.pnlBars.Controls.Add(Me.tbTopBarTransp)
        Me.pnlBars.Controls.Add(Me.PictureBox22)
        Me.pnlBars.Controls.Add(Me.Label5)
        Me.pnlBars.Controls.Add(Me.PictureBox23)
        Me.pnlBars.Controls.Add(Me.btnTopBarCol)
        Me.pnlBars.Controls.Add(Me.PictureBox24)
        Me.pnlBars.Location = New System.Drawing.Point(3, 172)
        Me.pnlBars.Name = "pnlBars"
        Me.pnlBars.Size = New System.Drawing.Size(221, 142)
        '
        'chkTopBarSettings
        '
        Me.chkTopBarSettings.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkTopBarSettings.BackColor = System.Drawing.Color.White
        Me.chkTopBarSettings.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.chkTopBarSettings.ForeColor = System.Drawing.Color.Black
        Me.chkTopBarSettings.Location = New System.Drawing.Point(3, 110)
        Me.chkTopBarSettings.Name = "chkTopBarSettings"
        Me.chkTopBarSettings.Size = New System.Drawing.Size(192, 20)
        Me.chkTopBarSettings.TabIndex = 15
        Me.chkTopBarSettings.Text = "Top Bar same as Settings"
        '
        'btnBars
        '
        Me.btnBars.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBars.Location = New System.Drawing.Point(197, 3)
        Me.btnBars.Name = "btnBars"
        Me.btnBars.Size = New System.Drawing.Size(12, 15)
        Me.btnBars.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox34
        '
        Me.PictureBox34.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox34.Image = CType(resources.GetObject("PictureBox34.Image"), System.Drawing.Image)
        Me.PictureBox34.Location = New System.Drawing.Point(0, 23)
        Me.PictureBox34.Name = "PictureBox34"
        Me.PictureBox34.Size = New System.Drawing.Size(221, 1)
        Me.PictureBox34.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'pnlTopTextOut
        '
        Me.pnlTopTextOut.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlTopTextOut.BackColor = System.Drawing.Color.Black
        Me.pnlTopTextOut.Controls.Add(Me.pcbTopTextCol)
        Me.pnlTopTextOut.Location = New System.Drawing.Point(115, 32)
        Me.pnlTopTextOut.Name = "pnlTopTextOut"
        Me.pnlTopTextOut.Size = New System.Drawing.Size(25, 25)
        '
        'pcbTopTextCol
        '
        Me.pcbTopTextCol.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pcbTopTextCol.BackColor = System.Drawing.Color.White
        Me.pcbTopTextCol.Location = New System.Drawing.Point(1, 1)
        Me.pcbTopTextCol.Name = "pcbTopTextCol"
        Me.pcbTopTextCol.Size = New System.Drawing.Size(23, 23)
        '
        'PictureBox12
        '
        Me.PictureBox12.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox12.Image = CType(resources.GetObject("PictureBox12.Image"), System.Drawing.Image)
        Me.PictureBox12.Location = New System.Drawing.Point(220, 10)
        Me.PictureBox12.Name = "PictureBox12"
        Me.PictureBox12.Size = New System.Drawing.Size(1, 122)
        Me.PictureBox12.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'pnlTopBarOut
        '
        Me.pnlTopBarOut.BackColor = System.Drawing.Color.Black
        Me.pnlTopBarOut.Controls.Add(Me.pcbTopBarCol)
        Me.pnlTopBarOut.Location = New System.Drawing.Point(6, 32)
        Me.pnlTopBarOut.Name = "pnlTopBarOut"
        Me.pnlTopBarOut.Size = New System.Drawing.Size(25, 25)
        '
        'pcbTopBarCol
        '
        Me.pcbTopBarCol.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pcbTopBarCol.BackColor = System.Drawing.Color.White
        Me.pcbTopBarCol.Location = New System.Drawing.Point(1, 1)
        Me.pcbTopBarCol.Name = "pcbTopBarCol"
        Me.pcbTopBarCol.Size = New System.Drawing.Size(23, 23)
        '
        'PictureBox13
        '
        Me.PictureBox13.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox13.Image = CType(resources.GetObject("PictureBox13.Image"), System.Drawing.Image)
        Me.PictureBox13.Location = New System.Drawing.Point(0, 10)
        Me.PictureBox13.Name = "PictureBox13"
        Me.PictureBox13.Size = New System.Drawing.Size(1, 122)
        Me.PictureBox13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox14
        '
        Me.PictureBox14.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox14.Image = CType(resources.GetObject("PictureBox14.Image"), System.Drawing.Image)
        Me.PictureBox14.Location = New System.Drawing.Point(10, 141)
        Me.PictureBox14.Name = "PictureBox14"
        Me.PictureBox14.Size = New System.Drawing.Size(201, 1)
        Me.PictureBox14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'lblBars
        '
        Me.lblBars.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblBars.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblBars.Location = New System.Drawing.Point(16, 3)
        Me.lblBars.Name = "lblBars"
        Me.lblBars.Size = New System.Drawing.Size(159, 18)
        Me.lblBars.Text = "Top and Bottom Bar"
        '
        'PictureBox15
        '
        Me.PictureBox15.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox15.Image = CType(resources.GetObject("PictureBox15.Image"), System.Drawing.Image)
        Me.PictureBox15.Location = New System.Drawing.Point(10, 0)
        Me.PictureBox15.Name = "PictureBox15"
        Me.PictureBox15.Size = New System.Drawing.Size(201, 1)
        Me.PictureBox15.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox16
        '
        Me.PictureBox16.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox16.Image = CType(resources.GetObject("PictureBox16.Image"), System.Drawing.Image)
        Me.PictureBox16.Location = New System.Drawing.Point(211, 132)
        Me.PictureBox16.Name = "PictureBox16"
        Me.PictureBox16.Size = New System.Drawing.Size(10, 10)
        Me.PictureBox16.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox22
        '
        Me.PictureBox22.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox22.Image = CType(resources.GetObject("PictureBox22.Image"), System.Drawing.Image)
        Me.PictureBox22.Location = New System.Drawing.Point(0, 132)
        Me.PictureBox22.Name = "PictureBox22"
        Me.PictureBox22.Size = New System.Drawing.Size(10, 10)
        Me.PictureBox22.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox23
        '
        Me.PictureBox23.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox23.Image = CType(resources.GetObject("PictureBox23.Image"), System.Drawing.Image)
        Me.PictureBox23.Location = New System.Drawing.Point(211, 0)
        Me.PictureBox23.Name = "PictureBox23"
        Me.PictureBox23.Size = New System.Drawing.Size(10, 10)
        Me.PictureBox23.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox24
        '
        Me.PictureBox24.Image = CType(resources.GetObject("PictureBox24.Image"), System.Drawing.Image)
        Me.PictureBox24.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox24.Name = "PictureBox24"
        Me.PictureBox24.Size = New System.Drawing.Size(10, 10)
        Me.PictureBox24.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'Settings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(197, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(240, 320)
        Me.Controls.Add(Me.pnlBackAll)
        Me.ForeColor = System.Drawing.Color.White
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "Settings"
        Me.Text = "drateTix Settings"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnlBackColor.ResumeLayout(False)
        Me.pnlBackground.ResumeLayout(False)
        Me.pnlBackAll.ResumeLayout(False)
        Me.pnlNotifications.ResumeLayout(False)
        Me.pnlVarOptions.ResumeLayout(False)
        Me.pnlGestures.ResumeLayout(False)
        Me.pnlPages.ResumeLayout(False)
        Me.pnlIcons.ResumeLayout(False)
        Me.pnlShadowOut.ResumeLayout(False)
        Me.pnlIconTextOut.ResumeLayout(False)
        Me.pnlBars.ResumeLayout(False)
        Me.pnlTopTextOut.ResumeLayout(False)
        Me.pnlTopBarOut.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
