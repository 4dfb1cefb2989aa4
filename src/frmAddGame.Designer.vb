<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddGame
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAddGame))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtGameName = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtFileName = New System.Windows.Forms.TextBox()
        Me.btnBrowseGame = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtSort = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cbGenre = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtYear = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnBrowseArtwork = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtDpad = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtStart = New System.Windows.Forms.TextBox()
        Me.fbdSaveFolder = New System.Windows.Forms.FolderBrowserDialog()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtSaveLoc = New System.Windows.Forms.TextBox()
        Me.btnChangeSvLc = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtA = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtB = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtC = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtX = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtY = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtZ = New System.Windows.Forms.TextBox()
        Me.btnAddGame = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.ofdBrowseGame = New System.Windows.Forms.OpenFileDialog()
        Me.ofdBrowseArtwork = New System.Windows.Forms.OpenFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cbPlatform = New System.Windows.Forms.ComboBox()
        Me.btnGoogleImg = New System.Windows.Forms.Button()
        Me.pbArtwork = New System.Windows.Forms.PictureBox()
        Me.GroupBox1.SuspendLayout()
        CType(Me.pbArtwork, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 79)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(103, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Game Name:"
        '
        'txtGameName
        '
        Me.txtGameName.Location = New System.Drawing.Point(121, 76)
        Me.txtGameName.Name = "txtGameName"
        Me.txtGameName.Size = New System.Drawing.Size(320, 26)
        Me.txtGameName.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(14, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 20)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "File:"
        '
        'txtFileName
        '
        Me.txtFileName.Location = New System.Drawing.Point(58, 20)
        Me.txtFileName.Name = "txtFileName"
        Me.txtFileName.Size = New System.Drawing.Size(254, 26)
        Me.txtFileName.TabIndex = 4
        '
        'btnBrowseGame
        '
        Me.btnBrowseGame.Location = New System.Drawing.Point(318, 12)
        Me.btnBrowseGame.Name = "btnBrowseGame"
        Me.btnBrowseGame.Size = New System.Drawing.Size(123, 43)
        Me.btnBrowseGame.TabIndex = 4
        Me.btnBrowseGame.Text = "Browse..."
        Me.btnBrowseGame.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(480, 79)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 20)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Sort:"
        '
        'txtSort
        '
        Me.txtSort.Location = New System.Drawing.Point(529, 76)
        Me.txtSort.Name = "txtSort"
        Me.txtSort.Size = New System.Drawing.Size(240, 26)
        Me.txtSort.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(14, 129)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(58, 20)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Genre:"
        '
        'cbGenre
        '
        Me.cbGenre.FormattingEnabled = True
        Me.cbGenre.Items.AddRange(New Object() {"Sega", "sonic", "bonus", "mk", "action", "rpg", "beat-em up", "racing", "platformer", "sports", "puzzle"})
        Me.cbGenre.Location = New System.Drawing.Point(78, 126)
        Me.cbGenre.Name = "cbGenre"
        Me.cbGenre.Size = New System.Drawing.Size(153, 28)
        Me.cbGenre.TabIndex = 6
        Me.cbGenre.Text = "Sega"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(785, 79)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(47, 20)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Year:"
        '
        'txtYear
        '
        Me.txtYear.Location = New System.Drawing.Point(838, 76)
        Me.txtYear.Name = "txtYear"
        Me.txtYear.Size = New System.Drawing.Size(82, 26)
        Me.txtYear.TabIndex = 3
        Me.txtYear.Text = "1991"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 220)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(93, 20)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "Description:"
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(16, 243)
        Me.txtDescription.Multiline = True
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDescription.Size = New System.Drawing.Size(657, 296)
        Me.txtDescription.TabIndex = 16
        Me.txtDescription.Text = "Some description here"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnGoogleImg)
        Me.GroupBox1.Controls.Add(Me.btnBrowseArtwork)
        Me.GroupBox1.Controls.Add(Me.pbArtwork)
        Me.GroupBox1.Location = New System.Drawing.Point(694, 243)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(226, 296)
        Me.GroupBox1.TabIndex = 13
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Box Art"
        '
        'btnBrowseArtwork
        '
        Me.btnBrowseArtwork.Location = New System.Drawing.Point(37, 255)
        Me.btnBrowseArtwork.Name = "btnBrowseArtwork"
        Me.btnBrowseArtwork.Size = New System.Drawing.Size(110, 33)
        Me.btnBrowseArtwork.TabIndex = 14
        Me.btnBrowseArtwork.Text = "Browse..."
        Me.btnBrowseArtwork.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(480, 129)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(52, 20)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Dpad:"
        '
        'txtDpad
        '
        Me.txtDpad.Location = New System.Drawing.Point(543, 126)
        Me.txtDpad.Name = "txtDpad"
        Me.txtDpad.Size = New System.Drawing.Size(150, 26)
        Me.txtDpad.TabIndex = 8
        Me.txtDpad.Text = "Movement"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(704, 129)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(48, 20)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "Start:"
        '
        'txtStart
        '
        Me.txtStart.Location = New System.Drawing.Point(758, 126)
        Me.txtStart.Name = "txtStart"
        Me.txtStart.Size = New System.Drawing.Size(162, 26)
        Me.txtStart.TabIndex = 9
        Me.txtStart.Text = "Start, Pause"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(480, 23)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(114, 20)
        Me.Label9.TabIndex = 18
        Me.Label9.Text = "Save Location:"
        '
        'txtSaveLoc
        '
        Me.txtSaveLoc.Location = New System.Drawing.Point(600, 20)
        Me.txtSaveLoc.Name = "txtSaveLoc"
        Me.txtSaveLoc.Size = New System.Drawing.Size(196, 26)
        Me.txtSaveLoc.TabIndex = 5
        Me.txtSaveLoc.Text = "/rom/"
        '
        'btnChangeSvLc
        '
        Me.btnChangeSvLc.Location = New System.Drawing.Point(802, 12)
        Me.btnChangeSvLc.Name = "btnChangeSvLc"
        Me.btnChangeSvLc.Size = New System.Drawing.Size(118, 43)
        Me.btnChangeSvLc.TabIndex = 20
        Me.btnChangeSvLc.Text = "Change..."
        Me.btnChangeSvLc.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(14, 180)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(24, 20)
        Me.Label10.TabIndex = 21
        Me.Label10.Text = "A:"
        '
        'txtA
        '
        Me.txtA.Location = New System.Drawing.Point(44, 177)
        Me.txtA.Name = "txtA"
        Me.txtA.Size = New System.Drawing.Size(100, 26)
        Me.txtA.TabIndex = 10
        Me.txtA.Text = "A"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(159, 180)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(24, 20)
        Me.Label11.TabIndex = 23
        Me.Label11.Text = "B:"
        '
        'txtB
        '
        Me.txtB.Location = New System.Drawing.Point(189, 177)
        Me.txtB.Name = "txtB"
        Me.txtB.Size = New System.Drawing.Size(100, 26)
        Me.txtB.TabIndex = 11
        Me.txtB.Text = "B"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(311, 180)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(24, 20)
        Me.Label12.TabIndex = 25
        Me.Label12.Text = "C:"
        '
        'txtC
        '
        Me.txtC.Location = New System.Drawing.Point(341, 177)
        Me.txtC.Name = "txtC"
        Me.txtC.Size = New System.Drawing.Size(100, 26)
        Me.txtC.TabIndex = 12
        Me.txtC.Text = "C"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(485, 180)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(24, 20)
        Me.Label13.TabIndex = 27
        Me.Label13.Text = "X:"
        '
        'txtX
        '
        Me.txtX.Location = New System.Drawing.Point(515, 177)
        Me.txtX.Name = "txtX"
        Me.txtX.Size = New System.Drawing.Size(100, 26)
        Me.txtX.TabIndex = 13
        Me.txtX.Text = "No Function"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(639, 180)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(24, 20)
        Me.Label14.TabIndex = 29
        Me.Label14.Text = "Y:"
        '
        'txtY
        '
        Me.txtY.Location = New System.Drawing.Point(669, 177)
        Me.txtY.Name = "txtY"
        Me.txtY.Size = New System.Drawing.Size(100, 26)
        Me.txtY.TabIndex = 14
        Me.txtY.Text = "No Function"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(791, 180)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(23, 20)
        Me.Label15.TabIndex = 31
        Me.Label15.Text = "Z:"
        '
        'txtZ
        '
        Me.txtZ.Location = New System.Drawing.Point(820, 177)
        Me.txtZ.Name = "txtZ"
        Me.txtZ.Size = New System.Drawing.Size(100, 26)
        Me.txtZ.TabIndex = 15
        Me.txtZ.Text = "No Function"
        '
        'btnAddGame
        '
        Me.btnAddGame.Location = New System.Drawing.Point(725, 559)
        Me.btnAddGame.Name = "btnAddGame"
        Me.btnAddGame.Size = New System.Drawing.Size(195, 73)
        Me.btnAddGame.TabIndex = 17
        Me.btnAddGame.Text = "Add Game to SD Card"
        Me.btnAddGame.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(558, 559)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(146, 73)
        Me.btnCancel.TabIndex = 18
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(18, 601)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(510, 31)
        Me.ProgressBar1.TabIndex = 35
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Location = New System.Drawing.Point(14, 578)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(55, 20)
        Me.lblStatus.TabIndex = 36
        Me.lblStatus.Text = "Ready"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(237, 129)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(72, 20)
        Me.Label17.TabIndex = 37
        Me.Label17.Text = "Platform:"
        '
        'cbPlatform
        '
        Me.cbPlatform.FormattingEnabled = True
        Me.cbPlatform.Items.AddRange(New Object() {"Genesis", "Mega Drive", "Master System", "SEGA CD", "Mega CD", "SEGA 32X", "Game Gear", "SG-1000"})
        Me.cbPlatform.Location = New System.Drawing.Point(318, 126)
        Me.cbPlatform.Name = "cbPlatform"
        Me.cbPlatform.Size = New System.Drawing.Size(125, 28)
        Me.cbPlatform.TabIndex = 38
        Me.cbPlatform.Text = "Genesis"
        '
        'btnGoogleImg
        '
        Me.btnGoogleImg.BackgroundImage = CType(resources.GetObject("btnGoogleImg.BackgroundImage"), System.Drawing.Image)
        Me.btnGoogleImg.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnGoogleImg.Location = New System.Drawing.Point(153, 255)
        Me.btnGoogleImg.Name = "btnGoogleImg"
        Me.btnGoogleImg.Size = New System.Drawing.Size(42, 33)
        Me.btnGoogleImg.TabIndex = 15
        Me.btnGoogleImg.UseVisualStyleBackColor = True
        '
        'pbArtwork
        '
        Me.pbArtwork.Location = New System.Drawing.Point(37, 25)
        Me.pbArtwork.Name = "pbArtwork"
        Me.pbArtwork.Size = New System.Drawing.Size(158, 215)
        Me.pbArtwork.TabIndex = 14
        Me.pbArtwork.TabStop = False
        '
        'frmAddGame
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(932, 644)
        Me.Controls.Add(Me.cbPlatform)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnAddGame)
        Me.Controls.Add(Me.txtZ)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.txtY)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.txtX)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.txtC)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txtB)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtA)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.btnChangeSvLc)
        Me.Controls.Add(Me.txtSaveLoc)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtStart)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtDpad)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.txtDescription)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtYear)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cbGenre)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtSort)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnBrowseGame)
        Me.Controls.Add(Me.txtFileName)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtGameName)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAddGame"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Add game..."
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.pbArtwork, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtGameName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtFileName As System.Windows.Forms.TextBox
    Friend WithEvents btnBrowseGame As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtSort As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cbGenre As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtYear As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnBrowseArtwork As System.Windows.Forms.Button
    Friend WithEvents pbArtwork As System.Windows.Forms.PictureBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtDpad As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtStart As System.Windows.Forms.TextBox
    Friend WithEvents fbdSaveFolder As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtSaveLoc As System.Windows.Forms.TextBox
    Friend WithEvents btnChangeSvLc As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtA As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtB As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtC As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtX As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtY As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtZ As System.Windows.Forms.TextBox
    Friend WithEvents btnAddGame As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents ofdBrowseGame As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ofdBrowseArtwork As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolTip2 As System.Windows.Forms.ToolTip
    Friend WithEvents cbPlatform As System.Windows.Forms.ComboBox
    Friend WithEvents btnGoogleImg As System.Windows.Forms.Button
End Class
