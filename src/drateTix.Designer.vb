<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class drateTix
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Required designer variable.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Clean up any resources being used.
    ''' </summary>
    ''' <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmMenu = New System.Windows.Forms.ContextMenu()
        Me.miNewIcon = New System.Windows.Forms.MenuItem()
        Me.miOpenSettings = New System.Windows.Forms.MenuItem()
        Me.miSep1 = New System.Windows.Forms.MenuItem()
        Me.miStatus = New System.Windows.Forms.MenuItem()
        Me.miLine = New System.Windows.Forms.MenuItem()
        Me.miOperator = New System.Windows.Forms.MenuItem()
        Me.miAlarm = New System.Windows.Forms.MenuItem()
        Me.miConn = New System.Windows.Forms.MenuItem()
        Me.miWiFi = New System.Windows.Forms.MenuItem()
        Me.miBT = New System.Windows.Forms.MenuItem()
        Me.miSpeaker = New System.Windows.Forms.MenuItem()
        Me.miBattery = New System.Windows.Forms.MenuItem()
        Me.miSystemInfo = New System.Windows.Forms.MenuItem()
        Me.miThemes = New System.Windows.Forms.MenuItem()
        Me.miThemeLoad = New System.Windows.Forms.MenuItem()
        Me.miThemeSave = New System.Windows.Forms.MenuItem()
        Me.miDefaultSettings = New System.Windows.Forms.MenuItem()
        Me.miWelcome = New System.Windows.Forms.MenuItem()
        Me.miSep2 = New System.Windows.Forms.MenuItem()
        Me.miDonation = New System.Windows.Forms.MenuItem()
        Me.miWebsite = New System.Windows.Forms.MenuItem()
        Me.miAbout = New System.Windows.Forms.MenuItem()
        Me.miMinimize = New System.Windows.Forms.MenuItem()
        Me.miExit = New System.Windows.Forms.MenuItem()
        Me.miSep3 = New System.Windows.Forms.MenuItem()
        Me.miIconTitle = New System.Windows.Forms.MenuItem()
        Me.miSep4 = New System.Windows.Forms.MenuItem()
        Me.miEdit = New System.Windows.Forms.MenuItem()
        Me.miCopy = New System.Windows.Forms.MenuItem()
        Me.miSwap = New System.Windows.Forms.MenuItem()
        Me.miPaste = New System.Windows.Forms.MenuItem()
        Me.miReset = New System.Windows.Forms.MenuItem()
        Me.miDelete = New System.Windows.Forms.MenuItem()
        Me.SuspendLayout()
        '
        'cmMenu
        '
        Me.cmMenu.MenuItems.Add(Me.miNewIcon)
        Me.cmMenu.MenuItems.Add(Me.miOpenSettings)
        Me.cmMenu.MenuItems.Add(Me.miSep1)
        Me.cmMenu.MenuItems.Add(Me.miStatus)
        Me.cmMenu.MenuItems.Add(Me.miSystemInfo)
        Me.cmMenu.MenuItems.Add(Me.miThemes)
        Me.cmMenu.MenuItems.Add(Me.miWelcome)
        Me.cmMenu.MenuItems.Add(Me.miSep2)
        Me.cmMenu.MenuItems.Add(Me.miDonation)
        Me.cmMenu.MenuItems.Add(Me.miWebsite)
        Me.cmMenu.MenuItems.Add(Me.miAbout)
        Me.cmMenu.MenuItems.Add(Me.miMinimize)
        Me.cmMenu.MenuItems.Add(Me.miExit)
        Me.cmMenu.MenuItems.Add(Me.miSep3)
        Me.cmMenu.MenuItems.Add(Me.miIconTitle)
        Me.cmMenu.MenuItems.Add(Me.miSep4)
        Me.cmMenu.MenuItems.Add(Me.miEdit)
        Me.cmMenu.MenuItems.Add(Me.miCopy)
        Me.cmMenu.MenuItems.Add(Me.miSwap)
        Me.cmMenu.MenuItems.Add(Me.miPaste)
        Me.cmMenu.MenuItems.Add(Me.miReset)
        Me.cmMenu.MenuItems.Add(Me.miDelete)
        '
        'miNewIcon
        '
        Me.miNewIcon.Text = "Add new icon"
        '
        'miOpenSettings
        '
        Me.miOpenSettings.Text = "Open settings"
        '
        'miSep1
        '
        Me.miSep1.Text = "-"
        '
        'miStatus
        '
        Me.miStatus.MenuItems.Add(Me.miLine)
        Me.miStatus.MenuItems.Add(Me.miOperator)
        Me.miStatus.MenuItems.Add(Me.miAlarm)
        Me.miStatus.MenuItems.Add(Me.miConn)
        Me.miStatus.MenuItems.Add(Me.miWiFi)
        Me.miStatus.MenuItems.Add(Me.miBT)
        Me.miStatus.MenuItems.Add(Me.miSpeaker)
        Me.miStatus.MenuItems.Add(Me.miBattery)
        Me.miStatus.Text = "Phone status"
        '
        'miLine
        '
        Me.miLine.Text = "Line strength:"
        '
        'miOperator
        '
        Me.miOperator.Text = "Operator:"
        '
        'miAlarm
        '
        Me.miAlarm.Text = "Alarm:"
        '
        'miConn
        '
        Me.miConn.Text = "Connections:"
        '
        'miWiFi
        '
        Me.miWiFi.Text = "WiFi:"
        '
        'miBT
        '
        Me.miBT.Text = "Bluetooth:"
        '
        'miSpeaker
        '
        Me.miSpeaker.Text = "Speaker:"
        '
        'miBattery
        '
        Me.miBattery.Text = "Battery:"
        '
        'miSystemInfo
        '
        Me.miSystemInfo.Text = "System info"
        '
        'miThemes
        '
        Me.miThemes.MenuItems.Add(Me.miThemeLoad)
        Me.miThemes.MenuItems.Add(Me.miThemeSave)
        Me.miThemes.MenuItems.Add(Me.miDefaultSettings)
        Me.miThemes.Text = "Themes"
        '
        'miThemeLoad
        '
        Me.miThemeLoad.Text = "Load..."
        '
        'miThemeSave
        '
        Me.miThemeSave.Text = "Save..."
        '
        'miDefaultSettings
        '
        Me.miDefaultSettings.Text = "Default settings"
        '
        'miWelcome
        '
        Me.miWelcome.Text = "View welcome animation"
        '
        'miSep2
        '
        Me.miSep2.Text = "-"
        '
        'miDonation
        '
        Me.miDonation.Text = "Make a donation"
        '
        'miWebsite
        '
        Me.miWebsite.Text = "Go to my website"
        '
        'miAbout
        '
        Me.miAbout.Text = "About"
        '
        'miMinimize
        '
        Me.miMinimize.Text = "Minimize"
        '
        'miExit
        '
        Me.miExit.Text = "Exit"
        '
        'miSep3
        '
        Me.miSep3.Text = "-"
        '
        'miIconTitle
        '
        Me.miIconTitle.Enabled = False
        Me.miIconTitle.Text = "Icon Title"
        '
        'miSep4
        '
        Me.miSep4.Text = "-"
        '
        'miEdit
        '
        Me.miEdit.Text = "Edit"
        '
        'miCopy
        '
        Me.miCopy.Text = "Copy"
        '
        'miSwap
        '
        Me.miSwap.Text = "Swap"
        '
        'miPaste
        '
        Me.miPaste.Text = "Paste"
        '
        'miReset
        '
        Me.miReset.Text = "Reset"
        '
        'miDelete
        '
        Me.miDelete.Text = "Delete"
        '
        'drateTix
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(240, 320)
        Me.ContextMenu = Me.cmMenu
        Me.ForeColor = System.Drawing.Color.White
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "drateTix"
        Me.Text = "drateTix"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents miAbout As System.Windows.Forms.MenuItem
    Friend WithEvents miMinimize As System.Windows.Forms.MenuItem
    Friend WithEvents miExit As System.Windows.Forms.MenuItem
    Friend WithEvents miSep2 As System.Windows.Forms.MenuItem
    Friend WithEvents miStatus As System.Windows.Forms.MenuItem
    Friend WithEvents miBattery As System.Windows.Forms.MenuItem
    Friend WithEvents miSpeaker As System.Windows.Forms.MenuItem
    Friend WithEvents miConn As System.Windows.Forms.MenuItem
    Friend WithEvents miWiFi As System.Windows.Forms.MenuItem
    Friend WithEvents miBT As System.Windows.Forms.MenuItem
    Friend WithEvents miLine As System.Windows.Forms.MenuItem
    Friend WithEvents miOperator As System.Windows.Forms.MenuItem
    Friend WithEvents miThemes As System.Windows.Forms.MenuItem
    Friend WithEvents miThemeLoad As System.Windows.Forms.MenuItem
    Friend WithEvents miThemeSave As System.Windows.Forms.MenuItem
    Friend WithEvents miDonation As System.Windows.Forms.MenuItem
    Friend WithEvents miWebsite As System.Windows.Forms.MenuItem
    Friend WithEvents miSystemInfo As System.Windows.Forms.MenuItem
    Friend WithEvents miWelcome As System.Windows.Forms.MenuItem
    Friend WithEvents miDefaultSettings As System.Windows.Forms.MenuItem
    Friend WithEvents miAlarm As System.Windows.Forms.MenuItem
    Friend WithEvents miNewIcon As System.Windows.Forms.MenuItem
    Friend WithEvents miOpenSettings As System.Windows.Forms.MenuItem
    Friend WithEvents miSep1 As System.Windows.Forms.MenuItem
    Friend WithEvents miSep3 As System.Windows.Forms.MenuItem
    Friend WithEvents miEdit As System.Windows.Forms.MenuItem
    Friend WithEvents miCopy As System.Windows.Forms.MenuItem
    Friend WithEvents miSwap As System.Windows.Forms.MenuItem
    Friend WithEvents miPaste As System.Windows.Forms.MenuItem
    Friend WithEvents miReset As System.Windows.Forms.MenuItem
    Friend WithEvents miDelete As System.Windows.Forms.MenuItem
    Friend WithEvents miIconTitle As System.Windows.Forms.MenuItem
    Friend WithEvents miSep4 As System.Windows.Forms.MenuItem

End Class
