<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEditGame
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditGame))
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtZ = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtY = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtX = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtC = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtB = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtA = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtStart = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtDpad = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnBrowseArtwork = New System.Windows.Forms.Button()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtYear = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cbGenre = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtSort = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtGameName = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnUpdate = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.ofdBrowseBoxArt = New System.Windows.Forms.OpenFileDialog()
        Me.btnCleanGameName = New System.Windows.Forms.Button()
        Me.cbPlatform = New System.Windows.Forms.ComboBox()
        Me.btnGoogleImg = New System.Windows.Forms.Button()
        Me.pbArtwork = New System.Windows.Forms.PictureBox()
        Me.GroupBox1.SuspendLayout()
        CType(Me.pbArtwork, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(237, 59)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(72, 20)
        Me.Label17.TabIndex = 66
        Me.Label17.Text = "Platform:"
        '
        'txtZ
        '
        Me.txtZ.Location = New System.Drawing.Point(820, 107)
        Me.txtZ.Name = "txtZ"
        Me.txtZ.Size = New System.Drawing.Size(100, 26)
        Me.txtZ.TabIndex = 55
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(791, 110)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(23, 20)
        Me.Label15.TabIndex = 65
        Me.Label15.Text = "Z:"
        '
        'txtY
        '
        Me.txtY.Location = New System.Drawing.Point(669, 107)
        Me.txtY.Name = "txtY"
        Me.txtY.Size = New System.Drawing.Size(100, 26)
        Me.txtY.TabIndex = 54
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(639, 110)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(24, 20)
        Me.Label14.TabIndex = 64
        Me.Label14.Text = "Y:"
        '
        'txtX
        '
        Me.txtX.Location = New System.Drawing.Point(515, 107)
        Me.txtX.Name = "txtX"
        Me.txtX.Size = New System.Drawing.Size(100, 26)
        Me.txtX.TabIndex = 53
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(485, 110)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(24, 20)
        Me.Label13.TabIndex = 63
        Me.Label13.Text = "X:"
        '
        'txtC
        '
        Me.txtC.Location = New System.Drawing.Point(341, 107)
        Me.txtC.Name = "txtC"
        Me.txtC.Size = New System.Drawing.Size(100, 26)
        Me.txtC.TabIndex = 52
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(311, 110)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(24, 20)
        Me.Label12.TabIndex = 62
        Me.Label12.Text = "C:"
        '
        'txtB
        '
        Me.txtB.Location = New System.Drawing.Point(189, 107)
        Me.txtB.Name = "txtB"
        Me.txtB.Size = New System.Drawing.Size(100, 26)
        Me.txtB.TabIndex = 50
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(159, 110)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(24, 20)
        Me.Label11.TabIndex = 61
        Me.Label11.Text = "B:"
        '
        'txtA
        '
        Me.txtA.Location = New System.Drawing.Point(44, 107)
        Me.txtA.Name = "txtA"
        Me.txtA.Size = New System.Drawing.Size(100, 26)
        Me.txtA.TabIndex = 49
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(14, 110)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(24, 20)
        Me.Label10.TabIndex = 60
        Me.Label10.Text = "A:"
        '
        'txtStart
        '
        Me.txtStart.Location = New System.Drawing.Point(758, 56)
        Me.txtStart.Name = "txtStart"
        Me.txtStart.Size = New System.Drawing.Size(162, 26)
        Me.txtStart.TabIndex = 47
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(704, 59)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(48, 20)
        Me.Label8.TabIndex = 58
        Me.Label8.Text = "Start:"
        '
        'txtDpad
        '
        Me.txtDpad.Location = New System.Drawing.Point(538, 56)
        Me.txtDpad.Name = "txtDpad"
        Me.txtDpad.Size = New System.Drawing.Size(155, 26)
        Me.txtDpad.TabIndex = 46
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(480, 59)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(52, 20)
        Me.Label7.TabIndex = 55
        Me.Label7.Text = "Dpad:"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btnGoogleImg)
        Me.GroupBox1.Controls.Add(Me.btnBrowseArtwork)
        Me.GroupBox1.Controls.Add(Me.pbArtwork)
        Me.GroupBox1.Location = New System.Drawing.Point(694, 173)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(226, 296)
        Me.GroupBox1.TabIndex = 54
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Box Art"
        '
        'btnBrowseArtwork
        '
        Me.btnBrowseArtwork.Location = New System.Drawing.Point(37, 255)
        Me.btnBrowseArtwork.Name = "btnBrowseArtwork"
        Me.btnBrowseArtwork.Size = New System.Drawing.Size(114, 33)
        Me.btnBrowseArtwork.TabIndex = 62
        Me.btnBrowseArtwork.Text = "Browse..."
        Me.btnBrowseArtwork.UseVisualStyleBackColor = True
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(16, 173)
        Me.txtDescription.Multiline = True
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtDescription.Size = New System.Drawing.Size(657, 296)
        Me.txtDescription.TabIndex = 56
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 150)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(93, 20)
        Me.Label6.TabIndex = 51
        Me.Label6.Text = "Description:"
        '
        'txtYear
        '
        Me.txtYear.Location = New System.Drawing.Point(838, 6)
        Me.txtYear.Name = "txtYear"
        Me.txtYear.Size = New System.Drawing.Size(82, 26)
        Me.txtYear.TabIndex = 41
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(785, 9)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(47, 20)
        Me.Label5.TabIndex = 48
        Me.Label5.Text = "Year:"
        '
        'cbGenre
        '
        Me.cbGenre.FormattingEnabled = True
        Me.cbGenre.Items.AddRange(New Object() {"genre", "sonic", "bonus", "mk", "action", "rpg", "beat-em up"})
        Me.cbGenre.Location = New System.Drawing.Point(78, 56)
        Me.cbGenre.Name = "cbGenre"
        Me.cbGenre.Size = New System.Drawing.Size(153, 28)
        Me.cbGenre.TabIndex = 43
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(14, 59)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(58, 20)
        Me.Label4.TabIndex = 44
        Me.Label4.Text = "Genre:"
        '
        'txtSort
        '
        Me.txtSort.Location = New System.Drawing.Point(529, 6)
        Me.txtSort.Name = "txtSort"
        Me.txtSort.Size = New System.Drawing.Size(240, 26)
        Me.txtSort.TabIndex = 40
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(480, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 20)
        Me.Label3.TabIndex = 42
        Me.Label3.Text = "Sort:"
        '
        'txtGameName
        '
        Me.txtGameName.Location = New System.Drawing.Point(121, 6)
        Me.txtGameName.Name = "txtGameName"
        Me.txtGameName.Size = New System.Drawing.Size(288, 26)
        Me.txtGameName.TabIndex = 39
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(103, 20)
        Me.Label1.TabIndex = 38
        Me.Label1.Text = "Game Name:"
        '
        'btnUpdate
        '
        Me.btnUpdate.Location = New System.Drawing.Point(767, 475)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(156, 72)
        Me.btnUpdate.TabIndex = 66
        Me.btnUpdate.Text = "Update Game"
        Me.btnUpdate.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(16, 475)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(135, 72)
        Me.btnCancel.TabIndex = 67
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'ofdBrowseBoxArt
        '
        Me.ofdBrowseBoxArt.FileName = "OpenFileDialog1"
        '
        'btnCleanGameName
        '
        Me.btnCleanGameName.Location = New System.Drawing.Point(415, 6)
        Me.btnCleanGameName.Name = "btnCleanGameName"
        Me.btnCleanGameName.Size = New System.Drawing.Size(25, 26)
        Me.btnCleanGameName.TabIndex = 68
        Me.btnCleanGameName.Text = "<"
        Me.btnCleanGameName.UseVisualStyleBackColor = True
        '
        'cbPlatform
        '
        Me.cbPlatform.FormattingEnabled = True
        Me.cbPlatform.Items.AddRange(New Object() {"Genesis", "Mega Drive", "Master System", "SEGA CD", "Mega CD", "SEGA 32X", "Game Gear", "SG-1000"})
        Me.cbPlatform.Location = New System.Drawing.Point(315, 56)
        Me.cbPlatform.Name = "cbPlatform"
        Me.cbPlatform.Size = New System.Drawing.Size(126, 28)
        Me.cbPlatform.TabIndex = 69
        '
        'btnGoogleImg
        '
        Me.btnGoogleImg.BackgroundImage = CType(resources.GetObject("btnGoogleImg.BackgroundImage"), System.Drawing.Image)
        Me.btnGoogleImg.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnGoogleImg.Location = New System.Drawing.Point(157, 255)
        Me.btnGoogleImg.Name = "btnGoogleImg"
        Me.btnGoogleImg.Size = New System.Drawing.Size(38, 33)
        Me.btnGoogleImg.TabIndex = 63
        Me.btnGoogleImg.UseVisualStyleBackColor = True
        '
        'pbArtwork
        '
        Me.pbArtwork.Location = New System.Drawing.Point(37, 25)
        Me.pbArtwork.Name = "pbArtwork"
        Me.pbArtwork.Size = New System.Drawing.Size(158, 215)
        Me.pbArtwork.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pbArtwork.TabIndex = 14
        Me.pbArtwork.TabStop = False
        '
        'frmEditGame
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(935, 559)
        Me.Controls.Add(Me.cbPlatform)
        Me.Controls.Add(Me.btnCleanGameName)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnUpdate)
        Me.Controls.Add(Me.Label17)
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
        Me.Controls.Add(Me.txtGameName)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmEditGame"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Edit Game"
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.pbArtwork, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtZ As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtY As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtX As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtC As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtB As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtA As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtStart As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtDpad As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnBrowseArtwork As System.Windows.Forms.Button
    Friend WithEvents pbArtwork As System.Windows.Forms.PictureBox
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtYear As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cbGenre As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtSort As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtGameName As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnUpdate As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents ofdBrowseBoxArt As System.Windows.Forms.OpenFileDialog
    Friend WithEvents btnCleanGameName As System.Windows.Forms.Button
    Friend WithEvents btnGoogleImg As System.Windows.Forms.Button
    Friend WithEvents cbPlatform As System.Windows.Forms.ComboBox
End Class
