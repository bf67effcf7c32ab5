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
    Friend WithEvents chkFadeOut As System.Windows.Forms.CheckBox
    Friend WithEvents chkFadeIn As System.Windows.Forms.CheckBox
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
    ''' Despite the txt prefix, this is a NumericUpDown. Its Value is a Decimal, so it needs an
    ''' explicit conversion wherever an Integer count is stored or compared.
    ''' </summary>
    Friend WithEvents txtNPages As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtIcosPage As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmbPage As System.Windows.Forms.ComboBox
    Friend WithEvents btnIcosColor As System.Windows.Forms.Button
    Friend WithEvents pcbIcosColor As System.Windows.Forms.PictureBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtDimAltIco As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtDimLargIco As System.Windows.Forms.NumericUpDown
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
End Class
