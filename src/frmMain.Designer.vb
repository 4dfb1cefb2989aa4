<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.tsslDrive = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslSpace1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslGameCount = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslSpace2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.tsslStatus = New System.Windows.Forms.ToolStripStatusLabel()
        Me.sfdExport2017 = New System.Windows.Forms.SaveFileDialog()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.OpeniniInNotepadToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmiCheckIni = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiCleanGameName = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiCheckUpdates = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tsmiHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnExport2017 = New System.Windows.Forms.Button()
        Me.btnDownload = New System.Windows.Forms.Button()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnAbout = New System.Windows.Forms.Button()
        Me.btnAddGame = New System.Windows.Forms.Button()
        Me.btnOpenIni = New System.Windows.Forms.Button()
        Me.StatusStrip1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListView1
        '
        Me.ListView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ListView1.BackgroundImageTiled = True
        Me.ListView1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ListView1.ForeColor = System.Drawing.Color.Orange
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(12, 91)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(1125, 524)
        Me.ListView1.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListView1.TabIndex = 0
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Tile
        '
        'StatusStrip1
        '
        Me.StatusStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsslDrive, Me.tsslSpace1, Me.tsslGameCount, Me.tsslSpace2, Me.tsslStatus})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 619)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1149, 30)
        Me.StatusStrip1.TabIndex = 3
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'tsslDrive
        '
        Me.tsslDrive.DoubleClickEnabled = True
        Me.tsslDrive.Name = "tsslDrive"
        Me.tsslDrive.Size = New System.Drawing.Size(60, 25)
        Me.tsslDrive.Text = "Ready"
        '
        'tsslSpace1
        '
        Me.tsslSpace1.Name = "tsslSpace1"
        Me.tsslSpace1.Size = New System.Drawing.Size(27, 25)
        Me.tsslSpace1.Text = "   "
        '
        'tsslGameCount
        '
        Me.tsslGameCount.Name = "tsslGameCount"
        Me.tsslGameCount.Size = New System.Drawing.Size(80, 25)
        Me.tsslGameCount.Text = "0 games"
        '
        'tsslSpace2
        '
        Me.tsslSpace2.Name = "tsslSpace2"
        Me.tsslSpace2.Size = New System.Drawing.Size(27, 25)
        Me.tsslSpace2.Text = "   "
        '
        'tsslStatus
        '
        Me.tsslStatus.Name = "tsslStatus"
        Me.tsslStatus.Size = New System.Drawing.Size(27, 25)
        Me.tsslStatus.Text = "   "
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpeniniInNotepadToolStripMenuItem, Me.tsmiCheckIni, Me.ToolStripSeparator3, Me.tsmiCleanGameName, Me.ToolStripSeparator1, Me.tsmiCheckUpdates, Me.ToolStripSeparator2, Me.tsmiHelp})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.ShowCheckMargin = True
        Me.ContextMenuStrip1.ShowImageMargin = False
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(280, 172)
        '
        'OpeniniInNotepadToolStripMenuItem
        '
        Me.OpeniniInNotepadToolStripMenuItem.Name = "OpeniniInNotepadToolStripMenuItem"
        Me.OpeniniInNotepadToolStripMenuItem.Size = New System.Drawing.Size(279, 30)
        Me.OpeniniInNotepadToolStripMenuItem.Text = "Open .ini in Notepad..."
        '
        'tsmiCheckIni
        '
        Me.tsmiCheckIni.Name = "tsmiCheckIni"
        Me.tsmiCheckIni.Size = New System.Drawing.Size(279, 30)
        Me.tsmiCheckIni.Text = "Check .ini for problems..."
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(276, 6)
        '
        'tsmiCleanGameName
        '
        Me.tsmiCleanGameName.Name = "tsmiCleanGameName"
        Me.tsmiCleanGameName.Size = New System.Drawing.Size(279, 30)
        Me.tsmiCleanGameName.Text = "Clean Game Names"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(276, 6)
        '
        'tsmiCheckUpdates
        '
        Me.tsmiCheckUpdates.Name = "tsmiCheckUpdates"
        Me.tsmiCheckUpdates.Size = New System.Drawing.Size(279, 30)
        Me.tsmiCheckUpdates.Text = "Check For Updates..."
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(276, 6)
        '
        'tsmiHelp
        '
        Me.tsmiHelp.Name = "tsmiHelp"
        Me.tsmiHelp.Size = New System.Drawing.Size(279, 30)
        Me.tsmiHelp.Text = "Help/About"
        '
        'btnExport2017
        '
        Me.btnExport2017.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnExport2017.BackgroundImage = CType(resources.GetObject("btnExport2017.BackgroundImage"), System.Drawing.Image)
        Me.btnExport2017.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnExport2017.Enabled = False
        Me.btnExport2017.Location = New System.Drawing.Point(715, 12)
        Me.btnExport2017.Name = "btnExport2017"
        Me.btnExport2017.Size = New System.Drawing.Size(129, 73)
        Me.btnExport2017.TabIndex = 7
        Me.btnExport2017.Text = "Export to Flashback 2017 ini..."
        Me.btnExport2017.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnExport2017.UseVisualStyleBackColor = True
        Me.btnExport2017.Visible = False
        '
        'btnDownload
        '
        Me.btnDownload.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDownload.BackgroundImage = CType(resources.GetObject("btnDownload.BackgroundImage"), System.Drawing.Image)
        Me.btnDownload.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDownload.Enabled = False
        Me.btnDownload.Location = New System.Drawing.Point(850, 12)
        Me.btnDownload.Name = "btnDownload"
        Me.btnDownload.Size = New System.Drawing.Size(206, 73)
        Me.btnDownload.TabIndex = 6
        Me.btnDownload.Text = "Download Custom Firmware to SDcard"
        Me.btnDownload.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDownload.UseVisualStyleBackColor = True
        '
        'btnDelete
        '
        Me.btnDelete.BackgroundImage = CType(resources.GetObject("btnDelete.BackgroundImage"), System.Drawing.Image)
        Me.btnDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDelete.Enabled = False
        Me.btnDelete.Location = New System.Drawing.Point(400, 12)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(176, 73)
        Me.btnDelete.TabIndex = 5
        Me.btnDelete.Text = "Delete Game   "
        Me.btnDelete.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnDelete.UseVisualStyleBackColor = True
        '
        'btnAbout
        '
        Me.btnAbout.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnAbout.BackgroundImage = CType(resources.GetObject("btnAbout.BackgroundImage"), System.Drawing.Image)
        Me.btnAbout.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnAbout.Location = New System.Drawing.Point(1062, 12)
        Me.btnAbout.Name = "btnAbout"
        Me.btnAbout.Size = New System.Drawing.Size(75, 73)
        Me.btnAbout.TabIndex = 4
        Me.btnAbout.UseVisualStyleBackColor = True
        '
        'btnAddGame
        '
        Me.btnAddGame.BackgroundImage = CType(resources.GetObject("btnAddGame.BackgroundImage"), System.Drawing.Image)
        Me.btnAddGame.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnAddGame.Enabled = False
        Me.btnAddGame.Location = New System.Drawing.Point(227, 12)
        Me.btnAddGame.Name = "btnAddGame"
        Me.btnAddGame.Size = New System.Drawing.Size(167, 73)
        Me.btnAddGame.TabIndex = 2
        Me.btnAddGame.Text = "Add Game...  "
        Me.btnAddGame.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnAddGame.UseVisualStyleBackColor = True
        '
        'btnOpenIni
        '
        Me.btnOpenIni.BackgroundImage = CType(resources.GetObject("btnOpenIni.BackgroundImage"), System.Drawing.Image)
        Me.btnOpenIni.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOpenIni.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnOpenIni.Location = New System.Drawing.Point(12, 12)
        Me.btnOpenIni.Name = "btnOpenIni"
        Me.btnOpenIni.Size = New System.Drawing.Size(209, 73)
        Me.btnOpenIni.TabIndex = 1
        Me.btnOpenIni.Text = "Open all-games.ini"
        Me.btnOpenIni.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btnOpenIni.UseVisualStyleBackColor = True
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1149, 649)
        Me.Controls.Add(Me.btnExport2017)
        Me.Controls.Add(Me.btnDownload)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnAbout)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.btnAddGame)
        Me.Controls.Add(Me.btnOpenIni)
        Me.Controls.Add(Me.ListView1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(1024, 700)
        Me.Name = "frmMain"
        Me.Text = "Genesis Flashback HD (2018) Game Manager"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents btnOpenIni As System.Windows.Forms.Button
    Friend WithEvents btnAddGame As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents btnAbout As System.Windows.Forms.Button
    Friend WithEvents tsslDrive As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslSpace1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslGameCount As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents btnDelete As System.Windows.Forms.Button
    Friend WithEvents btnDownload As System.Windows.Forms.Button
    Friend WithEvents tsslSpace2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents tsslStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents btnExport2017 As System.Windows.Forms.Button
    Friend WithEvents sfdExport2017 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents tsmiHelp As ToolStripMenuItem
    Friend WithEvents tsmiCheckIni As ToolStripMenuItem
    Friend WithEvents tsmiCleanGameName As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents tsmiCheckUpdates As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents OpeniniInNotepadToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
End Class
