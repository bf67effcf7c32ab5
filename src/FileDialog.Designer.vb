<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FileDialog
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    Friend WithEvents lvFiles As System.Windows.Forms.ListView
    Friend WithEvents imgFiles As System.Windows.Forms.ImageList
    Friend WithEvents tmrSearch As System.Windows.Forms.Timer
    Friend WithEvents cmMenu As System.Windows.Forms.ContextMenu
    Friend WithEvents miApri As System.Windows.Forms.MenuItem
    Friend WithEvents txtFile As System.Windows.Forms.TextBox

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FileDialog))
        Me.lvFiles = New System.Windows.Forms.ListView
        Me.imgFiles = New System.Windows.Forms.ImageList
        Me.tmrSearch = New System.Windows.Forms.Timer
        Me.cmMenu = New System.Windows.Forms.ContextMenu
        Me.miApri = New System.Windows.Forms.MenuItem
        Me.txtFile = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'lvFiles
        '
        Me.lvFiles.Activation = System.Windows.Forms.ItemActivation.TwoClick
        Me.lvFiles.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lvFiles.ContextMenu = Me.cmMenu
        Me.lvFiles.FullRowSelect = True
        Me.lvFiles.Location = New System.Drawing.Point(3, 90)
        Me.lvFiles.Name = "lvFiles"
        Me.lvFiles.Size = New System.Drawing.Size(234, 213)
        Me.lvFiles.SmallImageList = Me.imgFiles
        Me.lvFiles.TabIndex = 0
        Me.lvFiles.View = System.Windows.Forms.View.List
        '
        'txtFile
        '
        Me.txtFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFile.Location = New System.Drawing.Point(3, 90)
        Me.txtFile.Name = "txtFile"
        Me.txtFile.Size = New System.Drawing.Size(234, 21)
        Me.txtFile.TabIndex = 1
        '
        'imgFiles
        '
        Me.imgFiles.ImageSize = New System.Drawing.Size(24, 24)
        Me.imgFiles.Images.Clear()
        Me.imgFiles.Images.Add(CType(resources.GetObject("resource"), System.Drawing.Icon))
        Me.imgFiles.Images.Add(CType(resources.GetObject("resource1"), System.Drawing.Icon))
        Me.imgFiles.Images.Add(CType(resources.GetObject("resource2"), System.Drawing.Icon))
        Me.imgFiles.Images.Add(CType(resources.GetObject("resource3"), System.Drawing.Icon))
        Me.imgFiles.Images.Add(CType(resources.GetObject("resource4"), System.Drawing.Icon))
        Me.imgFiles.Images.Add(CType(resources.GetObject("resource5"), System.Drawing.Icon))
        '
        'tmrSearch
        '
        Me.tmrSearch.Enabled = True
        Me.tmrSearch.Interval = 5000
        '
        'cmMenu
        '
        Me.cmMenu.MenuItems.Add(Me.miApri)
        '
        'miApri
        '
        Me.miApri.Text = "Apri"
        '
        'FileDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 320)
        Me.Controls.Add(Me.lvFiles)
        Me.Controls.Add(Me.txtFile)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "FileDialog"
        Me.Text = "Search File"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)

    End Sub

End Class
