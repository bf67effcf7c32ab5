<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class IcoSetting
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(IcoSetting))
        Me.lblIconType = New System.Windows.Forms.Label
        Me.cmbIcoType = New System.Windows.Forms.ComboBox
        Me.btnDelIconPush = New System.Windows.Forms.PictureBox
        Me.btnBrowseIconPush = New System.Windows.Forms.PictureBox
        Me.txtIconPush = New System.Windows.Forms.TextBox
        Me.lblIconP = New System.Windows.Forms.Label
        Me.txtArg = New System.Windows.Forms.TextBox
        Me.lblParam = New System.Windows.Forms.Label
        Me.btnDelCom = New System.Windows.Forms.PictureBox
        Me.btnBrowseCom = New System.Windows.Forms.PictureBox
        Me.txtCom = New System.Windows.Forms.TextBox
        Me.lblFile = New System.Windows.Forms.Label
        Me.btnBrowseIcon = New System.Windows.Forms.PictureBox
        Me.txtIcon = New System.Windows.Forms.TextBox
        Me.lblIcon = New System.Windows.Forms.Label
        Me.txtName = New System.Windows.Forms.TextBox
        Me.lblName = New System.Windows.Forms.Label
        Me.ipTxt = New Microsoft.WindowsCE.Forms.InputPanel(Me.components)
        Me.pnlIco = New System.Windows.Forms.Panel
        Me.btnDelArgs = New System.Windows.Forms.PictureBox
        Me.PictureBox9 = New System.Windows.Forms.PictureBox
        Me.PictureBox10 = New System.Windows.Forms.PictureBox
        Me.PictureBox11 = New System.Windows.Forms.PictureBox
        Me.PictureBox17 = New System.Windows.Forms.PictureBox
        Me.PictureBox18 = New System.Windows.Forms.PictureBox
        Me.PictureBox19 = New System.Windows.Forms.PictureBox
        Me.PictureBox20 = New System.Windows.Forms.PictureBox
        Me.PictureBox21 = New System.Windows.Forms.PictureBox
        Me.btnDelIcon = New System.Windows.Forms.PictureBox
        Me.pnlIco.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblIconType
        '
        Me.lblIconType.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lblIconType.Location = New System.Drawing.Point(3, 122)
        Me.lblIconType.Name = "lblIconType"
        Me.lblIconType.Size = New System.Drawing.Size(74, 20)
        Me.lblIconType.Text = "Icon type"
        '
        'cmbIcoType
        '
        Me.cmbIcoType.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmbIcoType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIcoType.ForeColor = System.Drawing.Color.MidnightBlue
        Me.cmbIcoType.Items.Add("Normal")
        Me.cmbIcoType.Items.Add("Normal (No open animation)")
        Me.cmbIcoType.Items.Add("Phone")
        Me.cmbIcoType.Items.Add("All Messages")
        Me.cmbIcoType.Items.Add("SMS")
        Me.cmbIcoType.Items.Add("MMS")
        Me.cmbIcoType.Items.Add("Email")
        Me.cmbIcoType.Items.Add("Voice Mail")
        Me.cmbIcoType.Items.Add("Calendar")
        Me.cmbIcoType.Items.Add("Tasks")
        Me.cmbIcoType.Items.Add("Contact")
        Me.cmbIcoType.Items.Add("Home Page")
        Me.cmbIcoType.Items.Add("Prev Page")
        Me.cmbIcoType.Items.Add("Next Page")
        Me.cmbIcoType.Location = New System.Drawing.Point(77, 120)
        Me.cmbIcoType.Name = "cmbIcoType"
        Me.cmbIcoType.Size = New System.Drawing.Size(152, 22)
        Me.cmbIcoType.TabIndex = 34
        '
        'btnDelIconPush
        '
        Me.btnDelIconPush.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelIconPush.Location = New System.Drawing.Point(191, 54)
        Me.btnDelIconPush.Name = "btnDelIconPush"
        Me.btnDelIconPush.Size = New System.Drawing.Size(15, 15)
        Me.btnDelIconPush.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'btnBrowseIconPush
        '
        Me.btnBrowseIconPush.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBrowseIconPush.Location = New System.Drawing.Point(214, 54)
        Me.btnBrowseIconPush.Name = "btnBrowseIconPush"
        Me.btnBrowseIconPush.Size = New System.Drawing.Size(12, 15)
        Me.btnBrowseIconPush.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'txtIconPush
        '
        Me.txtIconPush.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtIconPush.ForeColor = System.Drawing.Color.MidnightBlue
        Me.txtIconPush.Location = New System.Drawing.Point(77, 51)
        Me.txtIconPush.Name = "txtIconPush"
        Me.txtIconPush.Size = New System.Drawing.Size(109, 21)
        Me.txtIconPush.TabIndex = 30
        '
        'lblIconP
        '
        Me.lblIconP.BackColor = System.Drawing.Color.White
        Me.lblIconP.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lblIconP.ForeColor = System.Drawing.Color.Black
        Me.lblIconP.Location = New System.Drawing.Point(3, 52)
        Me.lblIconP.Name = "lblIconP"
        Me.lblIconP.Size = New System.Drawing.Size(74, 20)
        Me.lblIconP.Text = "Icon push"
        '
        'txtArg
        '
        Me.txtArg.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtArg.ForeColor = System.Drawing.Color.MidnightBlue
        Me.txtArg.Location = New System.Drawing.Point(77, 97)
        Me.txtArg.MaxLength = 255
        Me.txtArg.Name = "txtArg"
        Me.txtArg.Size = New System.Drawing.Size(131, 21)
        Me.txtArg.TabIndex = 18
        '
        'lblParam
        '
        Me.lblParam.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lblParam.Location = New System.Drawing.Point(3, 98)
        Me.lblParam.Name = "lblParam"
        Me.lblParam.Size = New System.Drawing.Size(74, 20)
        Me.lblParam.Text = "Parameters"
        '
        'btnDelCom
        '
        Me.btnDelCom.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelCom.Location = New System.Drawing.Point(191, 77)
        Me.btnDelCom.Name = "btnDelCom"
        Me.btnDelCom.Size = New System.Drawing.Size(15, 15)
        Me.btnDelCom.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'btnBrowseCom
        '
        Me.btnBrowseCom.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBrowseCom.Location = New System.Drawing.Point(214, 77)
        Me.btnBrowseCom.Name = "btnBrowseCom"
        Me.btnBrowseCom.Size = New System.Drawing.Size(12, 15)
        Me.btnBrowseCom.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'txtCom
        '
        Me.txtCom.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtCom.ForeColor = System.Drawing.Color.MidnightBlue
        Me.txtCom.Location = New System.Drawing.Point(77, 74)
        Me.txtCom.Name = "txtCom"
        Me.txtCom.Size = New System.Drawing.Size(109, 21)
        Me.txtCom.TabIndex = 13
        '
        'lblFile
        '
        Me.lblFile.BackColor = System.Drawing.Color.White
        Me.lblFile.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lblFile.ForeColor = System.Drawing.Color.Black
        Me.lblFile.Location = New System.Drawing.Point(3, 75)
        Me.lblFile.Name = "lblFile"
        Me.lblFile.Size = New System.Drawing.Size(74, 20)
        Me.lblFile.Text = "File"
        '
        'btnBrowseIcon
        '
        Me.btnBrowseIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBrowseIcon.Location = New System.Drawing.Point(214, 31)
        Me.btnBrowseIcon.Name = "btnBrowseIcon"
        Me.btnBrowseIcon.Size = New System.Drawing.Size(12, 15)
        Me.btnBrowseIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'txtIcon
        '
        Me.txtIcon.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtIcon.ForeColor = System.Drawing.Color.MidnightBlue
        Me.txtIcon.Location = New System.Drawing.Point(77, 28)
        Me.txtIcon.Name = "txtIcon"
        Me.txtIcon.Size = New System.Drawing.Size(109, 21)
        Me.txtIcon.TabIndex = 6
        '
        'lblIcon
        '
        Me.lblIcon.BackColor = System.Drawing.Color.White
        Me.lblIcon.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lblIcon.ForeColor = System.Drawing.Color.Black
        Me.lblIcon.Location = New System.Drawing.Point(3, 29)
        Me.lblIcon.Name = "lblIcon"
        Me.lblIcon.Size = New System.Drawing.Size(74, 20)
        Me.lblIcon.Text = "Icon"
        '
        'txtName
        '
        Me.txtName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtName.ForeColor = System.Drawing.Color.MidnightBlue
        Me.txtName.Location = New System.Drawing.Point(77, 5)
        Me.txtName.MaxLength = 15
        Me.txtName.Name = "txtName"
        Me.txtName.Size = New System.Drawing.Size(152, 21)
        Me.txtName.TabIndex = 1
        '
        'lblName
        '
        Me.lblName.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.lblName.Location = New System.Drawing.Point(3, 6)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(74, 20)
        Me.lblName.Text = "Name"
        '
        'pnlIco
        '
        Me.pnlIco.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlIco.Controls.Add(Me.btnDelArgs)
        Me.pnlIco.Controls.Add(Me.lblName)
        Me.pnlIco.Controls.Add(Me.txtName)
        Me.pnlIco.Controls.Add(Me.lblIconType)
        Me.pnlIco.Controls.Add(Me.PictureBox9)
        Me.pnlIco.Controls.Add(Me.cmbIcoType)
        Me.pnlIco.Controls.Add(Me.PictureBox10)
        Me.pnlIco.Controls.Add(Me.btnDelIconPush)
        Me.pnlIco.Controls.Add(Me.PictureBox11)
        Me.pnlIco.Controls.Add(Me.btnBrowseIconPush)
        Me.pnlIco.Controls.Add(Me.PictureBox17)
        Me.pnlIco.Controls.Add(Me.txtIconPush)
        Me.pnlIco.Controls.Add(Me.PictureBox18)
        Me.pnlIco.Controls.Add(Me.lblIconP)
        Me.pnlIco.Controls.Add(Me.PictureBox19)
        Me.pnlIco.Controls.Add(Me.txtArg)
        Me.pnlIco.Controls.Add(Me.PictureBox20)
        Me.pnlIco.Controls.Add(Me.lblParam)
        Me.pnlIco.Controls.Add(Me.PictureBox21)
        Me.pnlIco.Controls.Add(Me.btnDelCom)
        Me.pnlIco.Controls.Add(Me.btnBrowseCom)
        Me.pnlIco.Controls.Add(Me.txtCom)
        Me.pnlIco.Controls.Add(Me.lblIcon)
        Me.pnlIco.Controls.Add(Me.lblFile)
        Me.pnlIco.Controls.Add(Me.txtIcon)
        Me.pnlIco.Controls.Add(Me.btnDelIcon)
        Me.pnlIco.Controls.Add(Me.btnBrowseIcon)
        Me.pnlIco.Location = New System.Drawing.Point(3, 67)
        Me.pnlIco.Name = "pnlIco"
        Me.pnlIco.Size = New System.Drawing.Size(234, 149)
        '
        'btnDelArgs
        '
        Me.btnDelArgs.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelArgs.Location = New System.Drawing.Point(212, 100)
        Me.btnDelArgs.Name = "btnDelArgs"
        Me.btnDelArgs.Size = New System.Drawing.Size(15, 15)
        Me.btnDelArgs.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox9
        '
        Me.PictureBox9.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox9.Image = CType(resources.GetObject("PictureBox9.Image"), System.Drawing.Image)
        Me.PictureBox9.Location = New System.Drawing.Point(233, 10)
        Me.PictureBox9.Name = "PictureBox9"
        Me.PictureBox9.Size = New System.Drawing.Size(1, 129)
        Me.PictureBox9.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox10
        '
        Me.PictureBox10.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox10.Image = CType(resources.GetObject("PictureBox10.Image"), System.Drawing.Image)
        Me.PictureBox10.Location = New System.Drawing.Point(0, 10)
        Me.PictureBox10.Name = "PictureBox10"
        Me.PictureBox10.Size = New System.Drawing.Size(1, 129)
        Me.PictureBox10.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox11
        '
        Me.PictureBox11.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox11.Image = CType(resources.GetObject("PictureBox11.Image"), System.Drawing.Image)
        Me.PictureBox11.Location = New System.Drawing.Point(10, 148)
        Me.PictureBox11.Name = "PictureBox11"
        Me.PictureBox11.Size = New System.Drawing.Size(214, 1)
        Me.PictureBox11.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox17
        '
        Me.PictureBox17.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox17.Image = CType(resources.GetObject("PictureBox17.Image"), System.Drawing.Image)
        Me.PictureBox17.Location = New System.Drawing.Point(10, 0)
        Me.PictureBox17.Name = "PictureBox17"
        Me.PictureBox17.Size = New System.Drawing.Size(214, 1)
        Me.PictureBox17.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox18
        '
        Me.PictureBox18.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox18.Image = CType(resources.GetObject("PictureBox18.Image"), System.Drawing.Image)
        Me.PictureBox18.Location = New System.Drawing.Point(224, 139)
        Me.PictureBox18.Name = "PictureBox18"
        Me.PictureBox18.Size = New System.Drawing.Size(10, 10)
        Me.PictureBox18.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox19
        '
        Me.PictureBox19.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.PictureBox19.Image = CType(resources.GetObject("PictureBox19.Image"), System.Drawing.Image)
        Me.PictureBox19.Location = New System.Drawing.Point(0, 139)
        Me.PictureBox19.Name = "PictureBox19"
        Me.PictureBox19.Size = New System.Drawing.Size(10, 10)
        Me.PictureBox19.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox20
        '
        Me.PictureBox20.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox20.Image = CType(resources.GetObject("PictureBox20.Image"), System.Drawing.Image)
        Me.PictureBox20.Location = New System.Drawing.Point(224, 0)
        Me.PictureBox20.Name = "PictureBox20"
        Me.PictureBox20.Size = New System.Drawing.Size(10, 10)
        Me.PictureBox20.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'PictureBox21
        '
        Me.PictureBox21.Image = CType(resources.GetObject("PictureBox21.Image"), System.Drawing.Image)
        Me.PictureBox21.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox21.Name = "PictureBox21"
        Me.PictureBox21.Size = New System.Drawing.Size(10, 10)
        Me.PictureBox21.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'btnDelIcon
        '
        Me.btnDelIcon.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelIcon.Location = New System.Drawing.Point(191, 31)
        Me.btnDelIcon.Name = "btnDelIcon"
        Me.btnDelIcon.Size = New System.Drawing.Size(15, 15)
        Me.btnDelIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'IcoSetting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(197, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(212, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(240, 320)
        Me.Controls.Add(Me.pnlIco)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "IcoSetting"
        Me.Text = "drateTix Icon Settings"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.pnlIco.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents ipTxt As Microsoft.WindowsCE.Forms.InputPanel
    Friend WithEvents btnBrowseIcon As System.Windows.Forms.PictureBox
    Friend WithEvents txtIcon As System.Windows.Forms.TextBox
    Friend WithEvents lblIcon As System.Windows.Forms.Label
    Friend WithEvents txtArg As System.Windows.Forms.TextBox
    Friend WithEvents lblParam As System.Windows.Forms.Label
    Friend WithEvents btnDelCom As System.Windows.Forms.PictureBox
    Friend WithEvents btnBrowseCom As System.Windows.Forms.PictureBox
    Friend WithEvents txtCom As System.Windows.Forms.TextBox
    Friend WithEvents lblFile As System.Windows.Forms.Label
    Friend WithEvents btnDelIconPush As System.Windows.Forms.PictureBox
    Friend WithEvents btnBrowseIconPush As System.Windows.Forms.PictureBox
    Friend WithEvents txtIconPush As System.Windows.Forms.TextBox
    Friend WithEvents lblIconP As System.Windows.Forms.Label
    Friend WithEvents lblIconType As System.Windows.Forms.Label
    Friend WithEvents cmbIcoType As System.Windows.Forms.ComboBox
    Friend WithEvents PictureBox9 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox10 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox11 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox17 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox18 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox19 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox20 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox21 As System.Windows.Forms.PictureBox
    Friend WithEvents pnlIco As System.Windows.Forms.Panel
    Friend WithEvents btnDelArgs As System.Windows.Forms.PictureBox
    Friend WithEvents btnDelIcon As System.Windows.Forms.PictureBox
End Class
