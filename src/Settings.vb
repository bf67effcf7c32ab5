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
End Class
