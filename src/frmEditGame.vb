Imports MadMilkman
Imports System.IO

Public Class frmEditGame

    'these next variables are used in other modules, so they sit outside the sub
    Public boxArtHasChanged As Boolean = False 'keeps track if boxart has changed or not
    Public currentBoxArtLarge As String = Nothing 'variable to store box art large 
    Public currentBoxArtSmall As String = Nothing 'variable for small
    Public selectedGameFile As String = Nothing 'store the path of the game's ROM
    Public selectedGameSection As Ini.IniSection = Nothing 'used to store the current game section in all-games.ini
    Public gameNameBeforeChange As String = Nothing 'used to store original name before edit
    Public iniKeyNames As New Hashtable() 'Hashtable to store all the INI key names and their values
    ''' <summary>
    ''' This is the loop variable for the required-keys check when updating.
    ''' </summary>
    Public iniKeyDict As DictionaryEntry 'used to store individual keys in the Hashtable dictionary list during enumeration

    ''' <summary>
    ''' This is used by the form load and by drag and drop. It throws if the file cannot be opened.
    ''' </summary>
    Sub browseArtwork(ByVal artworkFileName As String)
        'This function displays the selected picture image in a filestream picturebox called pbArtwork

        pbArtwork.Image = GFM.SafeImageFromFile(artworkFileName)
        pbArtwork.SizeMode = PictureBoxSizeMode.StretchImage

    End Sub

    Private Sub btnBrowseArtwork_Click(sender As Object, e As EventArgs) Handles btnBrowseArtwork.Click
        Try
            Me.UseWaitCursor = True
            ofdBrowseBoxArt.Filter = "Supported Images|*.jpg;*.jpeg;*.png;*.bmp;*.gif|JPEG|*.jpg;*.jpeg|PNG|*.png|BMP|*.bmp|GIF|*.gif"
            If ofdBrowseBoxArt.ShowDialog() = Windows.Forms.DialogResult.OK Then
                pbArtwork.Image = GFM.SafeImageFromFile(ofdBrowseBoxArt.FileName)
                pbArtwork.SizeMode = PictureBoxSizeMode.StretchImage
                boxArtHasChanged = True
                ' The chosen file replaces an image from an earlier image search.
                remoteGoogleImage = Nothing
            End If
        Catch ex As Exception
            MessageBox.Show("The following error occurred: " & ex.ToString)
        Finally
            Me.UseWaitCursor = False
        End Try
    End Sub

    Private Sub frmEditGame_Load(sender As Object, e As EventArgs) Handles Me.Load

        Dim iniOptions As New Ini.IniOptions
        Dim iniFile As New Ini.IniFile(iniOptions)
        pbArtwork.AllowDrop = True

        Try

            'load all-games
            iniFile.Load(iniAllGamesFile)

            'retrieve game section from MAIN form for later use when updating
            selectedGameSection = iniFile.Sections(frmMain.ListView1.SelectedItems(0).Text)

            'this stores the ROM path of the selected game in the main form. We do this so we can later write its box art
            'back beside it.
            selectedGameFile = selectedDriveLetter & selectedGameSection.Keys("File").Value

            'start adding INI keys to the iniKeyNames Hashtable. Done so it's easier for interating and updating
            txtGameName.Text = frmMain.ListView1.SelectedItems(0).Text

            'this loop gets each value from the INI file into the iniKeyNames Hashtable where the dictionary variable
            'is the key name and dictionary value is the value
            For Each var In selectedGameSection.Keys
                ' Hashtable.Add throws on a key name that appears twice in the section; the Catch
                ' then closes the form.
                iniKeyNames.Add(var.Name, var.Value)
            Next

            'start setting the values of the HashTable dict so we have a list of keys vs values. We'll loop through these later
            'to save the listed key back to the all-games.ini file when updating the various values.

            txtSort.Text = iniKeyNames.Item("Sort")
            txtYear.Text = iniKeyNames.Item("Year")
            cbGenre.Text = iniKeyNames.Item("Genre")
            cbPlatform.Text = iniKeyNames.Item("Platform")
            txtDpad.Text = iniKeyNames.Item("Dpad")
            txtStart.Text = iniKeyNames.Item("Start")
            txtA.Text = iniKeyNames.Item("A")
            txtB.Text = iniKeyNames.Item("B")
            txtC.Text = iniKeyNames.Item("C")
            txtX.Text = iniKeyNames.Item("X")
            txtY.Text = iniKeyNames.Item("Y")
            txtZ.Text = iniKeyNames.Item("Z")
            txtDescription.Text = iniKeyNames.Item("Description")
            ' A game without art shows the no-art cover, as in the main window's list.
            If File.Exists(selectedDriveLetter & iniKeyNames.Item("File") & ".png") Then
                browseArtwork(selectedDriveLetter & iniKeyNames.Item("File") & ".png")
            Else
                pbArtwork.Image = Base64ToImage(noBoxArtImage)
            End If
            Me.Text = "Editing game: " & frmMain.ListView1.SelectedItems(0).Text
            ' This is set last, so it is only filled when every step above succeeds.
            gameNameBeforeChange = txtGameName.Text 'store this to compare later when saving changes 

        Catch ex As Exception
            ' A section that cannot be read, such as one with a repeated key, is not edited, so
            ' that its partly filled fields are never saved over it.
            MessageBox.Show("The following error occurred: " & ex.ToString)
            Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
        End Try

    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Closed before it is disposed, so that Mono enables the window below the dialog again.
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub btnUpdate_Click(sender As Object, e As EventArgs) Handles btnUpdate.Click

        Try
            Me.UseWaitCursor = True

            'Check if game name has changed, if so write it to the all-games.ini file, else if name hasn't changed
            'just update the text.

            If txtGameName.Text <> gameNameBeforeChange Then
                ' The rename is done on the raw file text before the INI is loaded below, so that
                ' Sections(txtGameName.Text) finds the section under its new name. Only a line
                ' that starts with the bracketed old name, the section header, is renamed.
                My.Computer.FileSystem.WriteAllText(iniAllGamesFile,
                                                    System.Text.RegularExpressions.Regex.Replace(My.Computer.FileSystem.ReadAllText(iniAllGamesFile), "^\[" & System.Text.RegularExpressions.Regex.Escape(selectedGameSection.Name) & "\]", Function(header) "[" & txtGameName.Text & "]", System.Text.RegularExpressions.RegexOptions.Multiline),
                                                    False)
                frmMain.ListView1.SelectedItems(0).Text = txtGameName.Text
            End If

            'The following INI options and Files are just used to read and write values to the all-games.ini file.
            Dim iniOptions As New Ini.IniOptions
            Dim iniFile As New Ini.IniFile(iniOptions)

            'We need to create a new Hashtable dictionary here. This will hold all of our INI key names with their
            'values. This way we can easily update all the fields.

            Dim requiredKeyNames As New Hashtable()
            requiredKeyNames.Add("File", "")
            requiredKeyNames.Add("Sort", "")
            requiredKeyNames.Add("Year", "")
            requiredKeyNames.Add("Genre", "")
            requiredKeyNames.Add("Platform", "")
            requiredKeyNames.Add("Dpad", "")
            requiredKeyNames.Add("Start", "")
            requiredKeyNames.Add("A", "")
            requiredKeyNames.Add("B", "")
            requiredKeyNames.Add("C", "")
            requiredKeyNames.Add("X", "")
            requiredKeyNames.Add("Y", "")
            requiredKeyNames.Add("Z", "")
            requiredKeyNames.Add("Description", "")

            'load all-games INI
            iniFile.Load(iniAllGamesFile)

            ' This checks if any of the INI key names listed above are missing in all-games.ini. Sometimes
            ' writing in this fashion can cause issues if a ram pack drive ever gets re-written. In the event that happens
            ' this section will add back in any of the listed keys above. For example, the next version of this app may have a 
            ' new feature which it saves as a new key called 'NewKey'. The app when writing to all-games.ini will run the following 
            ' loop, noting that 'NewKey' doesn't exist in the gam's current section. The loop will then add said
            ' key back in, which will mean user's don't have to search the web for missing keys.

            For Each iniKeyDict In requiredKeyNames
                ' This checks iniKeyNames, which holds the keys read at form load, and adds each
                ' missing key as empty. Without it, the Keys(...).Value assignments below would
                ' find no key to write to. "File" is only ever added here and is never
                ' overwritten.
                If Not iniKeyNames.ContainsKey(iniKeyDict.Key) Then
                    iniFile.Sections(txtGameName.Text).Keys.Add(iniKeyDict.Key.ToString, "")
                End If
            Next

            'This section finally writes all the key and value pairs to the all-games.ini file

            iniFile.Sections(txtGameName.Text).Keys("Sort").Value = txtSort.Text.Replace(vbCr, "")
            iniFile.Sections(txtGameName.Text).Keys("Year").Value = txtYear.Text.Replace(vbCr, "")
            iniFile.Sections(txtGameName.Text).Keys("Genre").Value = cbGenre.Text.Replace(vbCr, "")
            iniFile.Sections(txtGameName.Text).Keys("Platform").Value = cbPlatform.Text.Replace(vbCr, "")
            iniFile.Sections(txtGameName.Text).Keys("Dpad").Value = txtDpad.Text.Replace(vbCr, "")
            iniFile.Sections(txtGameName.Text).Keys("Start").Value = txtStart.Text.Replace(vbCr, "")
            iniFile.Sections(txtGameName.Text).Keys("A").Value = txtA.Text.Replace(vbCr, "")
            iniFile.Sections(txtGameName.Text).Keys("B").Value = txtB.Text.Replace(vbCr, "")
            iniFile.Sections(txtGameName.Text).Keys("C").Value = txtC.Text.Replace(vbCr, "")
            iniFile.Sections(txtGameName.Text).Keys("X").Value = txtX.Text.Replace(vbCr, "")
            iniFile.Sections(txtGameName.Text).Keys("Y").Value = txtY.Text.Replace(vbCr, "")
            iniFile.Sections(txtGameName.Text).Keys("Z").Value = txtZ.Text.Replace(vbCr, "")
            iniFile.Sections(txtGameName.Text).Keys("Description").Value = txtDescription.Text.Replace(vbCr, "")

            'If boxArtHasChanged variable is true then resize the image, save image to /ramgames/boxart directories and
            'replace the ImageCollection object in the main window. This causes the boxart to display to the listview.

            If boxArtHasChanged Then
                ' selectedGameFile is the drive letter plus the "File" value. The large art is
                ' that name plus ".png", the same path the load reads; the small art is that name
                ' plus ".s.png".
                currentBoxArtLarge = (selectedGameFile & ".png").Replace(vbCr, "")
                currentBoxArtSmall = (selectedGameFile & ".s.png").Replace(vbCr, "")

                Dim newBoxArt As System.Drawing.Image = Nothing

                'If an image was downloaded via image search, use it; otherwise load the browsed file.
                If remoteGoogleImage IsNot Nothing Then
                    newBoxArt = remoteGoogleImage
                Else
                    ' FileName is set by the Browse button and by a drag and drop, so a dropped
                    ' file is saved through here as well.
                    newBoxArt = GFM.SafeImageFromFile(ofdBrowseBoxArt.FileName)
                End If

                ' Both sizes keep the same shape: 183/255 and 122/170 are each about 0.72.
                Dim imgLarge As System.Drawing.Image = GFM.ResizeImage(newBoxArt, New Size(183, 255), False)
                Dim imgSmall As System.Drawing.Image = GFM.ResizeImage(newBoxArt, New Size(122, 170), False)

                'if .png files already exist, replace them
                If File.Exists(currentBoxArtLarge) Then
                    My.Computer.FileSystem.DeleteFile(currentBoxArtLarge)
                    imgLarge.Save(currentBoxArtLarge)
                Else
                    imgLarge.Save(currentBoxArtLarge)
                End If
                If File.Exists(currentBoxArtSmall) Then
                    My.Computer.FileSystem.DeleteFile(currentBoxArtSmall)
                    imgSmall.Save(currentBoxArtSmall)
                Else
                    imgSmall.Save(currentBoxArtSmall)
                End If

                'Replace the ImageCollection object
                ' The old image is removed by key, but the new one is added without a key at the
                ' end of the list. It must be added before the list item so that Count - 1 is its
                ' index. The item is then removed and re-added, and Sort restores its place.
                imgs.Images.RemoveByKey(selectedGameFile & ".png")
                frmMain.ListView1.SelectedItems(0).Remove()
                imgs.Images.Add(imgLarge)
                frmMain.ListView1.Items.Add(txtGameName.Text, imgs.Images.Count - 1)
                frmMain.ListView1.Sort()

            Else    'Basically this will just change the game name, but not the image
                frmMain.ListView1.SelectedItems(0).Text = txtGameName.Text
                frmMain.ListView1.Sort()

            End If

            ' The section rename was already written to disk at the start of this sub. If anything
            ' fails before this Save, the file keeps the new section name with the old key values.
            iniFile.Save(iniAllGamesFile)
            frmMain.tsslStatus.Text = txtGameName.Text & " updated successfully"

            ' Closed before it is disposed, so that Mono enables the window below the dialog again.
            Me.Close()
            Me.Dispose()

        Catch ex As IO.IOException
            MessageBox.Show("An error occured writing to the 'all-games.ini' file. If the file is open in another application, please close it And try again. If this problem persists, please restart this app and try again.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Catch ex As Exception
            MessageBox.Show("The following error occurred: " & ex.ToString)
        Finally
            Me.UseWaitCursor = False
            ' This is cleared whether the save succeeds or fails, so a later edit uses the browsed
            ' file unless a new image search sets it again.
            remoteGoogleImage = Nothing
        End Try

    End Sub

    Private Sub txtSort_DoubleClick(sender As Object, e As EventArgs) Handles txtSort.DoubleClick
        'If sort textbox is double clicked,  copy the Game Name.
        txtSort.Text = txtGameName.Text
    End Sub

    Private Sub pbArtwork_DragEnter(sender As Object, e As DragEventArgs) Handles pbArtwork.DragEnter
        'Checks to see if the file dragged is an image file

        If e.Data.GetDataPresent(DataFormats.FileDrop, False) Then
            Dim fi As FileInfo
            Dim paths() As String = CType(e.Data.GetData(DataFormats.FileDrop), String())

            ' The last path is checked, as it is the one that DragDrop loads.
            fi = New FileInfo(paths(paths.Length - 1))
            Dim ext As String = fi.Extension.ToLowerInvariant()
            ' The extension is lower-cased first, so ".PNG" is accepted too.
            If ext = ".gif" Or ext = ".bmp" Or ext = ".jpg" Or ext = ".jpeg" Or
                ext = ".png" Then
                ' Allow file to be copied in.
                e.Effect = DragDropEffects.Copy
            End If
        End If
    End Sub

    Private Sub pbArtwork_DragDrop(sender As Object, e As DragEventArgs) Handles pbArtwork.DragDrop
        'Casts the dragged item in to a path then displays the artwork
        Dim paths() As String = CType(e.Data.GetData(DataFormats.FileDrop), String())
        Dim filePath As String = Nothing
        ' The loop keeps the last path, so when several files are dropped, the last one is shown
        ' and saved.
        For Each dropPath In paths
            filePath = dropPath
        Next
        browseArtwork(filePath)
        ofdBrowseBoxArt.FileName = filePath
        boxArtHasChanged = True
        ' The dropped file replaces an image from an earlier image search.
        remoteGoogleImage = Nothing
    End Sub

    Private Sub frmEditGame_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    Private Sub btnCleanGameName_Click(sender As Object, e As EventArgs) Handles btnCleanGameName.Click
        'Removes anything in square or round brackets via regular expressions
        txtGameName.Text = System.Text.RegularExpressions.Regex.Replace(txtGameName.Text, " ?\(.*?\)| ?\[.*?\]", String.Empty)
        txtSort.Text = System.Text.RegularExpressions.Regex.Replace(txtSort.Text, " ?\(.*?\)| ?\[.*?\]", String.Empty)
    End Sub

    Private Sub btnGoogleImg_Click(sender As Object, e As EventArgs) Handles btnGoogleImg.Click
        ' The image search needs a name to search for; the name and platform are handed to the
        ' shared frmGoogleImg instance.
        If txtGameName.Text = "" Then
            MsgBox("Please select a game before using image search!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        'Set global gameNameGoog variable to current game name.
        'It's a global variable and can be reused when google imaging a different game
        frmGoogleImg.gameNameGoog = txtGameName.Text
        frmGoogleImg.platformNameGoog = cbPlatform.Text
        ' The search window is shown without blocking, owned by this form.
        frmGoogleImg.Show(Me)
    End Sub

End Class
