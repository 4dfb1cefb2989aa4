Imports System.IO
Imports System.Text.RegularExpressions
Imports MadMilkman.Ini


''' <summary>
''' Dialog that copies one ROM to the SD card, saves two PNG box-art sizes beside it, adds a section
''' to the INI game list and adds the game to frmMain's list.
''' </summary>
Public Class frmAddGame

    'CONVERT images to PNG format for the box arts
    Public Sub ConvertImage(Filename As String, DesiredFormat As Drawing.Imaging.ImageFormat, NewFilename As String)
        Using Img As Image = Image.FromFile(Filename)
            Img.Save(selectedDriveLetter & NewFilename, DesiredFormat)
        End Using
    End Sub

    'ADD GAME to the SD card
    Public Sub addGameToSD(ByVal originalLoc As String, ByVal newLoc As String)

        'Create an streams
        ' FileMode.Create truncates an existing file, so the caller checks for a ROM of the same
        ' name before calling this.
        Using original As System.IO.FileStream = New System.IO.FileStream(originalLoc, IO.FileMode.Open),
            produced As System.IO.FileStream = New System.IO.FileStream(newLoc, IO.FileMode.Create)

            ' A zero-length source never enters the loop, so there is no division by length and an
            ' empty file is created.
            Dim length As Long = original.Length
            ' VB array bounds are inclusive, so this holds 1,048,577 bytes; each read asks for at most
            ' 1,048,576.
            Dim buffer As Byte() = New Byte(1048576) {}
            While original.Position < length
                Dim done As Integer = original.Read(buffer, 0, 1048576)
                produced.Write(buffer, 0, done)
                ' Percentage copied, for the bar's 0 to 100 range. For a 2,500,000-byte ROM, after the
                ' first chunk this is 1,048,576 / 2,500,000 * 100, which rounds to 42.
                ProgressBar1.Value = CInt(original.Position / length * 100)
                ' The copy runs on the UI thread; DoEvents repaints the bar and also lets other clicks
                ' on the form run before the copy ends.
                Application.DoEvents()
            End While
        End Using
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Closed before it is disposed, so that Mono enables the window below the dialog again.
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub frmAddGame_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Check for placeholder image 
        If File.Exists(Application.StartupPath & "\md_art_placeholder.png") Then
            pbArtwork.Image = SafeImageFromFile(Application.StartupPath & "\md_art_placeholder.png")
            ' Setting FileName to the placeholder makes the box-art check in btnAddGame_Click pass
            ' and keeps the placeholder's folder out of the saved settings.
            ofdBrowseArtwork.FileName = Application.StartupPath & "\md_art_placeholder.png"
        Else
            ' With no placeholder file, ofdBrowseArtwork.FileName stays empty and adding a game
            ' shows the no-box-art warning.
            pbArtwork.Image = Base64ToImage(noBoxArtImage)
        End If

        pbArtwork.SizeMode = PictureBoxSizeMode.StretchImage

        'Enable drag and drop files
        pbArtwork.AllowDrop = True
        txtFileName.AllowDrop = True
        btnBrowseGame.AllowDrop = True

        'Change default lcoation for the folder picker (inside ROM folder on SD card)
        fbdSaveFolder.RootFolder = Environment.SpecialFolder.MyComputer
        fbdSaveFolder.SelectedPath = selectedDriveLetter & "rom"
    End Sub

    Private Sub pbArtwork_DragEnter(sender As Object, e As DragEventArgs) Handles pbArtwork.DragEnter
        Dim okay As Boolean
        ' Only the last dropped file, the one that DragDrop loads, is checked, and Select Case
        ' compares case-sensitively, so ".PNG" shows no drop effect.
        If e.Data.GetDataPresent(DataFormats.FileDrop, False) Then
            Dim strFiles() As String = e.Data.GetData(DataFormats.FileDrop)
            Dim fi As New IO.FileInfo(strFiles(strFiles.Length - 1))
            Select Case fi.Extension
                Case ".gif", ".bmp", ".jpg", ".jpeg", ".png"
                    okay = True
            End Select
        End If

        If okay Then
            ' Without a Copy effect, Windows does not raise DragDrop on this control.
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    Private Sub pbArtwork_DragDrop(sender As Object, e As DragEventArgs) Handles pbArtwork.DragDrop
        'Obtain files from drop event
        Dim strFiles() As String = e.Data.GetData(DataFormats.FileDrop)
        Dim selectedFile As String = Nothing

        'Loop through strFiles, keeping the last item
        For Each selectedFile In strFiles
        Next

        browseArtwork(selectedFile)
        ' btnAddGame_Click reads the box art from this path, so a drop must set it as the browse
        ' dialog does.
        ofdBrowseArtwork.FileName = selectedFile
    End Sub

    Private Sub btnAddGame_Click(sender As Object, e As EventArgs) Handles btnAddGame.Click

        'First perform checks is all necessary attributes are in place
        If txtGameName.Text = "" Then
            MessageBox.Show("You have not filled in the name of the game.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If cbPlatform.Text = "" Then
            MessageBox.Show("You have not filled in the platform.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If txtSort.Text = "" Then
            MessageBox.Show("You have not filled in the sort field. Double-click this field to use the game name as the sort.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If txtFileName.Text = "" Then
            MessageBox.Show("You have not selected a ROM file to copy.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        'Just warn the user that there is no image but allow to add the game anyway
        If ofdBrowseArtwork.FileName.Length < 3 Then
            MessageBox.Show("There is no box art image available or there is a problem with your image. Please select an image and try again.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' With no file to read, the game is added with the art the form shows.
            If remoteGoogleImage Is Nothing Then remoteGoogleImage = pbArtwork.Image
        End If

        'Declare the index of the new section
        Dim newSectionIndex As Integer

        Try

            'Status 
            lblStatus.Text = "Copying..."

            'Check duplicate game name before proceeding
            If CheckForDuplicateGameName(iniAllGamesFile, txtGameName.Text) Then
                MessageBox.Show("This game name already exists in your 'all-games.ini'. Please choose another name.")
                Exit Sub
            End If

            'Check duplicate file name before proceeding
            If File.Exists(selectedDriveLetter & txtSaveLoc.Text & txtFileName.Text) Then
                MessageBox.Show("A ROM with the same name already exists on this device. Please choose another name.")
                Exit Sub
            End If

            'Call function for copy the game to the device
            addGameToSD(ofdBrowseGame.FileName, selectedDriveLetter & txtSaveLoc.Text & txtFileName.Text)

            'Create image variables
            Dim img As Image
            Dim img2 As Image

            'If remoteGoogleImage has an image, use its object instead of File stream otherwise, use File Stream
            If Not remoteGoogleImage Is Nothing Then
                ' 183x255 and 122x170 share the same ratio (about 0.718); the small size is two
                ' thirds of the medium.
                img2 = ResizeImage(remoteGoogleImage, New Size(183, 255), False)
                Dim resizedImg As Image = ResizeImage(remoteGoogleImage, New Size(122, 170), False)

                'SAVE MEDIUM ARTWORK (used for in-app)
                img2.Save(selectedDriveLetter & txtSaveLoc.Text & txtFileName.Text & ".png", System.Drawing.Imaging.ImageFormat.Png)

                'SAVE SMALL ARTWORK (used for when list sizes smaller)
                resizedImg.Save(selectedDriveLetter & txtSaveLoc.Text & txtFileName.Text & ".s.png", System.Drawing.Imaging.ImageFormat.Png)
            Else
                'Instantiate file stream to read image for both small and large artwork
                Using fs As FileStream = New FileStream(ofdBrowseArtwork.FileName, FileMode.Open, FileAccess.Read)
                    ' An Image from FromStream needs its stream open while in use, so both resized
                    ' copies are made and saved before fs is closed.
                    Dim boxArtImg As Image = Image.FromStream(fs)

                    img = ResizeImage(boxArtImg, New Size(183, 255), False)
                    Dim resizedImg As Image = ResizeImage(boxArtImg, New Size(122, 170), False)

                    'SAVE MEDIUM ARTWORK (used for in-app)
                    img.Save(selectedDriveLetter & txtSaveLoc.Text & txtFileName.Text & ".png", System.Drawing.Imaging.ImageFormat.Png)

                    'SAVE SMALL ARTWORK (used for when list sizes smaller)
                    resizedImg.Save(selectedDriveLetter & txtSaveLoc.Text & txtFileName.Text & ".s.png", System.Drawing.Imaging.ImageFormat.Png)
                End Using
            End If


            'Write changes to INI file
            Dim options = New IniOptions()
            Dim iniFile = New IniFile(options)
            ' The whole file is loaded, the section appended, and the whole file saved again.
            iniFile.Load(iniAllGamesFile)

            'WRITE to the file, giving a section name then you can use IniKey to specify the key NAME, then a & VALUE 
            iniFile.Sections.Add(New IniSection(iniFile, txtGameName.Text, New IniKey() {
            New IniKey(iniFile, "File", txtSaveLoc.Text & txtFileName.Text),
            New IniKey(iniFile, "Platform", cbPlatform.Text),
            New IniKey(iniFile, "Sort", txtSort.Text),
            New IniKey(iniFile, "Year", txtYear.Text),
            New IniKey(iniFile, "Genre", cbGenre.Text),
            New IniKey(iniFile, "Description", txtDescription.Text),
            New IniKey(iniFile, "Dpad", txtDpad.Text),
            New IniKey(iniFile, "Start", txtStart.Text),
            New IniKey(iniFile, "A", txtA.Text),
            New IniKey(iniFile, "B", txtB.Text),
            New IniKey(iniFile, "C", txtC.Text),
            New IniKey(iniFile, "X", txtX.Text),
            New IniKey(iniFile, "Y", txtY.Text),
            New IniKey(iniFile, "Z", txtZ.Text)}))

            'ADD some formatting, namely an empty line above the newly added Inikey
            newSectionIndex = frmMain.ListView1.Items.Count
            iniFile.Sections.Item(newSectionIndex).TrailingComment.EmptyLinesBefore = 1

            ' The INI file is saved before the list is updated, so an error below leaves the game
            ' recorded on the card.
            iniFile.Save(iniAllGamesFile)

            'ADD TO GUI
            imgs.ImageSize = New Size(183, 255)

            ''ADD image to the listview
            If Not remoteGoogleImage Is Nothing Then
                imgs.Images.Add(remoteGoogleImage)
            Else
                imgs.Images.Add(SafeImageFromFile(ofdBrowseArtwork.FileName))
            End If

            'Add game name to the list view
            frmMain.ListView1.Items.Add(txtGameName.Text, imgs.Images.Count - 1)
            ' Sorting moves the new item, so it is found by name afterwards rather than by
            ' position.
            frmMain.ListView1.Sort()

            'Highlight the newly added game to the list view
            For Each item As ListViewItem In frmMain.ListView1.Items
                If item.Text = txtGameName.Text Then
                    'make the newly added item in the listview visible
                    item.EnsureVisible()
                End If
            Next

            'UPDATE status bar
            frmMain.tsslStatus.Text = txtGameName.Text & " added to SD card"
            frmMain.tsslGameCount.Text = frmMain.ListView1.Items.Count & " games"

            ' Save the loction of the last folder accessed
            My.Settings.frmAddGame_LastRomPath = Path.GetDirectoryName(ofdBrowseGame.FileName) & "\"

            'Save the loction of the last folder accessed if a file was chosen and it isn't the placeholder 
            If ofdBrowseArtwork.FileName <> "" AndAlso Path.GetFileNameWithoutExtension(ofdBrowseArtwork.FileName) <> "md_art_placeholder" Then
                My.Settings.frmAddGame_LastBoxArtPath = Path.GetDirectoryName(ofdBrowseArtwork.FileName) & "\"
            End If

            'Exit
            ' Closed before it is disposed, so that Mono enables the window below the dialog again.
            Me.Close()
            Me.Dispose()

        Catch ex As Exception
            lblStatus.Text = "Error!"
            MessageBox.Show("The following error occurred: " & ex.ToString)

        Finally
            'Dispose of mouse wait cursor
            Me.UseWaitCursor = False

            ' Runs on every exit, including the early duplicate returns, so a searched image is
            ' never reused for the next game.
            remoteGoogleImage = Nothing

        End Try

    End Sub

    Private Sub btnBrowseGame_Click(sender As Object, e As EventArgs) Handles btnBrowseGame.Click
        Try
            'wait cursor
            Me.UseWaitCursor = True

            'Set extensions to filter on
            ofdBrowseGame.Filter = "Supported ROMs|*.bin;*.md;*.sms;*.gg;*.32x;*.chd;*.zip|MD/Genesis ROMs|*.bin;*.md|Master System ROMs|*.sms|Game Gear ROMs|*.gg|Sega 32X ROMs|*.32x|SEGA CD CHDs|*.chd|Zip Archives|*.zip"

            'Restore path of last file accessed
            If Directory.Exists(My.Settings.frmAddGame_LastRomPath) Then

                'Set this property to true to restore the directory to its original working directory before closing
                ofdBrowseGame.RestoreDirectory = True

                'Set the initial directory to the last accessed path from settings
                ofdBrowseGame.InitialDirectory = Path.GetDirectoryName(My.Settings.frmAddGame_LastRomPath)
            End If

            'Show the filter dialog
            If ofdBrowseGame.ShowDialog = Windows.Forms.DialogResult.OK Then
                'Pass file into the browseGame SUB
                browseGame(ofdBrowseGame.FileName)
            End If

        Catch ex As Exception
            MessageBox.Show("The following error occurred: " & ex.ToString)
            Exit Sub

        Finally
            'Dispose of mouse wait cursor
            Me.UseWaitCursor = False

        End Try
    End Sub

    'Browse for the GAME function
    Sub browseGame(ByVal gameFileName As String)
        'Hack to strip bad characters from names
        'Removes all characters other than alphanumeric and "-/."
        'In brackets, the ^ denotes negation and the a-zA-Z0-9-/. part denotes the character classes to avoid replacing 
        Dim rx As String = "[^A-Za-z0-9\-/.]"

        ' Replace invalid characters with empty strings.
        Dim fileNameSafe As String = Regex.Replace(Path.GetFileName(gameFileName), rx, "")

        'Assign directory path to file name in UI to be displayed for reference purposes
        txtFileName.Text = fileNameSafe

        'Get full path of selected file in browse dialog to display on the tooltip to reference
        ToolTip2.SetToolTip(txtFileName, "Original ROM location: " & gameFileName)

        'Only update the game name if the user hadn't filled something in manually
        '...and if it's true push the game name into the clean game name - otherwise
        If txtGameName.Text = "" Then
            If My.Settings.frmMain_tsmiCleanGameName Then
                ' Strips bracketed and parenthesized tags with an optional leading space; "Sonic
                ' The Hedgehog (USA) [!]" becomes "Sonic The Hedgehog".
                txtGameName.Text = Regex.Replace(Path.GetFileNameWithoutExtension(gameFileName), " ?\(.*?\)| ?\[.*?\]", String.Empty)
                txtSort.Text = Regex.Replace(Path.GetFileNameWithoutExtension(gameFileName), " ?\(.*?\)| ?\[.*?\]", String.Empty)
            Else
                txtGameName.Text = Path.GetFileNameWithoutExtension(gameFileName)
                txtSort.Text = Path.GetFileNameWithoutExtension(gameFileName)
            End If
        End If
    End Sub

    Sub browseArtwork(ByVal artworkFileName As String)

        pbArtwork.Image = SafeImageFromFile(artworkFileName)

        pbArtwork.SizeMode = PictureBoxSizeMode.StretchImage

        ' The chosen file replaces an image from an earlier image search.
        remoteGoogleImage = Nothing

    End Sub

    Private Sub btnBrowseArtwork_Click(sender As Object, e As EventArgs) Handles btnBrowseArtwork.Click
        Try
            'wait cursor
            Me.UseWaitCursor = True


            'Set extensions to filter on
            ofdBrowseArtwork.Filter = "Supported Images|*.jpg;*.jpeg;*.png;*.bmp;*.gif|JPEG|*.jpg;*.jpeg|PNG|*.png|BMP|*.bmp|GIF|*.gif"

            'Restore path of last file accessed
            If Directory.Exists(My.Settings.frmAddGame_LastBoxArtPath) Then

                'Set this property to true to restore the directory to its original working directory before closing
                ofdBrowseArtwork.RestoreDirectory = True

                'Set the initial directory to the last accessed path from settings
                ofdBrowseArtwork.InitialDirectory = Path.GetDirectoryName(My.Settings.frmAddGame_LastBoxArtPath)
            End If

            'Show the filter dialog
            If ofdBrowseArtwork.ShowDialog = Windows.Forms.DialogResult.OK Then
                'Pass file into the browseArtwork SUB
                browseArtwork(ofdBrowseArtwork.FileName)
            End If

        Catch ex As Exception
            MessageBox.Show("The following error occurred: " & ex.ToString)
            Exit Sub

        Finally
            'Dispose of mouse wait cursor
            Me.UseWaitCursor = False

        End Try
    End Sub

    ''' <summary>
    ''' This is the shortcut the empty-sort error message tells the user about.
    ''' </summary>
    Private Sub txtSort_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles txtSort.MouseDoubleClick
        txtSort.Text = txtGameName.Text
    End Sub

    Private Sub txtFileName_DragEnter(sender As Object, e As DragEventArgs) Handles txtFileName.DragEnter
        Dim okay As Boolean
        If e.Data.GetDataPresent(DataFormats.FileDrop, False) Then
            Dim strFiles() As String = e.Data.GetData(DataFormats.FileDrop)
            Dim fi As New IO.FileInfo(strFiles(strFiles.Length - 1))
            Select Case fi.Extension
                ' Same extensions as the browse filter; the comparison is case-sensitive.
                Case ".bin", ".md", ".sms", ".gg", ".32x", ".chd", ".zip"
                    okay = True
            End Select
        End If

        If okay Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    Private Sub btnBrowseGame_DragEnter(sender As Object, e As DragEventArgs) Handles btnBrowseGame.DragEnter
        Dim okay As Boolean
        If e.Data.GetDataPresent(DataFormats.FileDrop, False) Then
            Dim strFiles() As String = e.Data.GetData(DataFormats.FileDrop)
            Dim fi As New IO.FileInfo(strFiles(strFiles.Length - 1))
            Select Case fi.Extension
                Case ".bin", ".md", ".sms", ".gg", ".32x", ".chd", ".zip"
                    okay = True
            End Select
        End If

        If okay Then
            e.Effect = DragDropEffects.Copy
        End If
    End Sub
    Private Sub txtFileName_DragDrop(sender As Object, e As DragEventArgs) Handles txtFileName.DragDrop
        Try
            'Obtain files from drop event
            Dim strFiles() As String = e.Data.GetData(DataFormats.FileDrop)
            Dim selectedFile As String = Nothing

            'Loop through strFiles, keeping the last item
            For Each selectedFile In strFiles
            Next

            browseGame(selectedFile)
            ' ofdBrowseGame.FileName is the source path used for copying, for the settings and for
            ' the image search, so a drop must set it.
            ofdBrowseGame.FileName = selectedFile

        Catch ex As Exception
            MessageBox.Show("The following error occurred: " & ex.ToString)

        End Try

    End Sub

    Private Sub btnBrowseGame_DragDrop(sender As Object, e As DragEventArgs) Handles btnBrowseGame.DragDrop
        Try
            'Obtain files from drop event
            Dim strFiles() As String = e.Data.GetData(DataFormats.FileDrop)
            Dim selectedFile As String = Nothing

            'Loop through strFiles, keeping the last item
            For Each selectedFile In strFiles
            Next

            browseGame(selectedFile)
            ofdBrowseGame.FileName = selectedFile

        Catch ex As Exception
            MessageBox.Show("The following error occurred: " & ex.ToString)

        End Try
    End Sub

    Private Sub btnChangeSvLc_Click(sender As Object, e As EventArgs) Handles btnChangeSvLc.Click

        'Set the selected path to the ROM folder on the device
        fbdSaveFolder.SelectedPath = selectedDriveLetter & "rom"

        If fbdSaveFolder.ShowDialog() = DialogResult.OK Then
            'Check if "rom" folder has been selected by checking the string 'substring' which is a subset of the path
            If fbdSaveFolder.SelectedPath.Length < 6 OrElse Not fbdSaveFolder.SelectedPath.Substring(0, 6) = selectedDriveLetter & "rom" Then
                MsgBox("ROM folder not selected in path")
            Else
                'Extract the string portion of the path and trim away the first 2 characters - selectedDriveLetter comes with "/"
                txtSaveLoc.Text = fbdSaveFolder.SelectedPath.Substring(2).Replace("\", "/") & "/"
            End If

        End If
    End Sub

    Private Sub frmAddGame_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        'Dispose cleanly of form
        Me.Dispose()
    End Sub

    Private Sub btnGoogleImg_Click(sender As Object, e As EventArgs) Handles btnGoogleImg.Click

        'Ensure that game is selected before attempting to conduct a search, otherwise present error message
        If txtGameName.Text = "" Then
            MsgBox("Please select a game before using image search!", MsgBoxStyle.Exclamation)
        Else
            'Update Google Image Form with game name variable to be used in its URL 
            frmGoogleImg.gameNameGoog = txtGameName.Text

            'Get file extension of selected game file and update platform name string for Google Image search query based on platform 
            Dim currentSelectedFileExt As String = Path.GetExtension(ofdBrowseGame.FileName)

            'Populate the platform name
            Select Case currentSelectedFileExt
                ' Both values go into the image search for ROMs with these extensions.
                Case ".bin", ".md"
                    frmGoogleImg.platformNameGoog = "(Mega Drive|Genesis)"
                Case ".sms"
                    frmGoogleImg.platformNameGoog = "Master System"
                Case ".32x"
                    frmGoogleImg.platformNameGoog = "SEGA 32X"
                Case ".chd"
                    frmGoogleImg.platformNameGoog = "(SEGA CD|Mega CD)"
                Case ".gg"
                    frmGoogleImg.platformNameGoog = "Game Gear"
                Case Else
                    ' Any other extension, including ".zip" or no selected file, falls back to the
                    ' platform chosen in the form.
                    frmGoogleImg.platformNameGoog = cbPlatform.Text
            End Select

            'Show Google Image Form
            frmGoogleImg.Show(Me)

        End If

    End Sub
End Class
