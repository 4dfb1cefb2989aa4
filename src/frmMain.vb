' Main window of a game manager that keeps its game list in an INI file at the path held in
' iniAllGamesFile, with each game's file and images found by joining selectedDriveLetter to
' relative paths stored in that INI. Buttons open modal dialogs for choosing a drive, adding,
' editing and downloading, while this form itself deletes games, exports a converted copy, scans
' for duplicate sections and checks for updates. Deleting changes three things that must stay in
' step: the imgs image list, ListView1 and the INI sections keyed by each item's text. Window
' bounds and the clean-name menu state are read from My.Settings on Load and written back on
' Closing.
Imports MadMilkman.Ini
Imports System.IO
Imports System.Windows.Forms
Imports System.ComponentModel
Imports System.Web
Imports System.Net

Public Class frmMain
    Private Sub btnOpenIni_Click(sender As Object, e As EventArgs) Handles btnOpenIni.Click
        frmDriveSelect.ShowDialog()

    End Sub

    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Large icons show the thumbnails kept in imgs, whose keys are used again when a game is
        ' deleted.
        Me.ListView1.View = View.LargeIcon

        Me.Text = "Genesis Flashback HD (2018) Game Manager " & appVer & " by alralix"

        'Remember form location from last time app was opened.
        Me.Location = My.Settings.frmMain_Location
        ' Size and window state are restored together with location so the form reopens in the
        ' same place and shape as when it was last closed.
        Me.Size = My.Settings.frmMain_Size
        Me.WindowState = My.Settings.frmMain_WindowState


        'load clean game name menu item checkbox state
        tsmiCleanGameName.Checked = My.Settings.frmMain_tsmiCleanGameName

    End Sub

    Private Sub tsslDrive_Click(sender As Object, e As EventArgs) Handles tsslDrive.Click

    End Sub

    Private Sub btnAddGame_Click(sender As Object, e As EventArgs) Handles btnAddGame.Click
        frmAddGame.ShowDialog()
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click

            Try

                ' The wait cursor is cleared in the Finally block, so every exit path below
                ' restores it, including the early Exit Sub statements.
                Me.UseWaitCursor = True

                If ListView1.SelectedItems.Count > 0 Then


                    Dim dr As DialogResult

                'Ask user if they are sure they want to delete the item
                dr = MessageBox.Show("Are you sure you want to delete this game from the list?", "Delete Game", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

                ' Exit Sub here still runs the outer Finally, so choosing No leaves the cursor
                ' normal and changes nothing.
                If dr = vbNo Then Exit Sub

                    If dr = vbYes Then


                        'Set up ini strings
                        Dim Options As New IniOptions()
                        ' The whole file is loaded, one section is removed, and the file is saved
                        ' again, so any edit made to the file outside this form after loading
                        ' would be overwritten by the save.
                        Dim Ini As New IniFile(Options)

                        'Load ini file
                        Ini.Load(iniAllGamesFile)

                        'Get selected listview item's ini section based on title in list
                        Dim mySect As IniSection = Ini.Sections(ListView1.SelectedItems(0).Text)

                        'Set up game image strings based on realtive values in ini key
                        Dim fileLong As String = selectedDriveLetter & mySect.Keys("File").Value
                        ' Carriage returns are stripped because a key value can keep a trailing
                        ' vbCr, which would make the path miss the real file. For example, a File
                        ' value of /rom/x.bin gives the images x.bin.png and x.bin.s.png beside
                        ' the game file.
                        Dim Img_L As String = (fileLong & ".png").Replace(vbCr, "")
                        Dim Img_S As String = (fileLong & ".s.png").Replace(vbCr, "")
                        Dim File As String = fileLong.Replace(vbCr, "")

                        'Delete images
                        Try
                        If System.IO.File.Exists(Img_L) Then My.Computer.FileSystem.DeleteFile(Img_L)
                        If System.IO.File.Exists(Img_S) Then My.Computer.FileSystem.DeleteFile(Img_S)
                            ' The list item, image and INI section are removed only when the game
                            ' file itself exists; otherwise the images may already be gone while
                            ' the entry stays in the list.
                            If System.IO.File.Exists(File) Then
                                My.Computer.FileSystem.DeleteFile(File)

                                'Remove image from item list
                                imgs.Images.RemoveByKey(fileLong & ".png")

                                'Remove item from listview control
                                ListView1.SelectedItems(0).Remove()

                                'Remove item from ini file
                                Ini.Sections.Remove(mySect)

                                'Save all-games.ini file
                                Ini.Save(iniAllGamesFile)

                                'Set statusbar success status message
                                tsslStatus.Text = "Game and files successfully removed"
                                ' The count is read after the item is removed, so it shows the new
                                ' total.
                                tsslGameCount.Text = ListView1.Items.Count & " games"
                            End If
                        Catch ex As Exception

                            ' Exit Sub skips the outer handlers but not the outer Finally, which
                            ' still clears the wait cursor.
                            MessageBox.Show("The following error occured trying to delete the files: " & ex.ToString, "Deletion error", MessageBoxButtons.OK, MessageBoxIcon.Error)

                        Exit Sub

                    End Try

                End If
            Else
                ' Reached when nothing is selected in ListView1, so no file or INI change is made.
                MessageBox.Show("Please select the game name from the list to delete this game.", "Deletion error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        Catch ex As System.NullReferenceException
            MessageBox.Show("Please select a game name from the list to delete a game.", "Deletion error", MessageBoxButtons.OK, MessageBoxIcon.Error)

        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        Finally
            Me.UseWaitCursor = False
        End Try


    End Sub



    Private Sub btnAbout_Click(sender As Object, e As EventArgs) Handles btnAbout.Click

        ' The point is in the button's own coordinates, so the menu opens just below the button's
        ' bottom-left corner.
        ContextMenuStrip1.Show(btnAbout, New Point(0, btnAbout.Height))

    End Sub

    Private Sub frmMain_Closing(sender As System.Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

        ' Bounds are stored only in Normal state, because a maximized form's Location and Size are
        ' the maximized ones and would overwrite the restore size.
        If Me.WindowState = FormWindowState.Normal Then

            'Remember form location from last time app was opened.
            My.Settings.frmMain_Location = Me.Location
            My.Settings.frmMain_Size = Me.Size

        End If

        ' A minimized window is not restored minimized, where it would seem not to open.
        If Me.WindowState <> FormWindowState.Minimized Then My.Settings.frmMain_WindowState = Me.WindowState

        'Save settings
        My.Settings.Save()

    End Sub

    Private Sub ListView1_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles ListView1.MouseDoubleClick
        frmEditGame.ShowDialog()
    End Sub

    Private Sub btnDownload_Click(sender As Object, e As EventArgs) Handles btnDownload.Click
        frmFileDl.ShowDialog()
    End Sub

    Private Sub tsslDrive_DoubleClick(sender As Object, e As EventArgs) Handles tsslDrive.DoubleClick

        ' Acts only after the status label has changed from its "Ready" text; until then the INI
        ' path is not used.
        If Not tsslDrive.Text = "Ready" Then
            If File.Exists(iniAllGamesFile) Then
                OpenWithSystem(iniAllGamesFile)
            Else
                MsgBox("Problem opening file. File is either locked or does not exist!", MsgBoxStyle.Critical)

            End If

        End If
    End Sub

    Private Sub btnExport2017_Click(sender As Object, e As EventArgs) Handles btnExport2017.Click

        Try

            sfdExport2017.Filter = "Flashback HD .ini|*.ini"

            If sfdExport2017.ShowDialog() = Windows.Forms.DialogResult.OK Then


                ' The export must be a different file from the live INI, so the paths are compared
                ' after GetFullPath normalises them.
                If System.IO.File.Exists(iniAllGamesFile) AndAlso Path.GetFullPath(sfdExport2017.FileName) <> Path.GetFullPath(iniAllGamesFile) Then
                    ' File.Copy without the overwrite flag throws when the chosen name already
                    ' exists, and the exception is reported by the Catch below.
                    System.IO.File.Copy(iniAllGamesFile, sfdExport2017.FileName)

                    ' Each rewrite reads the whole copy and writes it back, so the two
                    ' replacements are applied one after the other to the exported file only.
                    My.Computer.FileSystem.WriteAllText(sfdExport2017.FileName, My.Computer.FileSystem.ReadAllText(sfdExport2017.FileName).Replace("/rom/", "/sdcard/atgames/Md/"), False)

                    ' Each Genre line loses everything after the equals sign, so Genre=Action
                    ' becomes Genre=Sega.
                    My.Computer.FileSystem.WriteAllText(sfdExport2017.FileName, System.Text.RegularExpressions.Regex.Replace(My.Computer.FileSystem.ReadAllText(sfdExport2017.FileName), "Genre=.*", "Genre=Sega"), False)

                Else
                    If Path.GetFullPath(sfdExport2017.FileName) = Path.GetFullPath(iniAllGamesFile) Then
                        MessageBox.Show("You cannot save over your original all-games.ini file. Please choose another name or save in a different location.", "Error saving file", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Error saving the file. See below for details:" & vbCrLf & vbCrLf & ex.ToString, "Error saving file", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub tsmiHelp_Click(sender As Object, e As EventArgs) Handles tsmiHelp.Click
        HelpForm.ShowDialog()
    End Sub

    Private Sub OpeniniInNotepadToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpeniniInNotepadToolStripMenuItem.Click
        If Not tsslDrive.Text = "Ready" Then
            If File.Exists(iniAllGamesFile) Then
                OpenWithSystem(iniAllGamesFile)
            Else
                MsgBox("Problem opening file. File is either locked or does not exist!", MsgBoxStyle.Critical)
            End If
        End If
    End Sub

    Private Sub tsmiCleanGameName_Click(sender As Object, e As EventArgs) Handles tsmiCleanGameName.Click

        ' The setting and the menu check mark are always set to the same value, so toggling here
        ' and the Load restore stay in agreement.
        Select Case tsmiCleanGameName.CheckState

            Case CheckState.Checked

                My.Settings.frmMain_tsmiCleanGameName = False
                tsmiCleanGameName.Checked = False

            Case Else

                My.Settings.frmMain_tsmiCleanGameName = True
                tsmiCleanGameName.Checked = True

        End Select

    End Sub

    Private Sub tsmiCheckIni_Click(sender As Object, e As EventArgs) Handles tsmiCheckIni.Click

        Try

            Dim list = New ArrayList

            ' The file is read as plain text rather than through IniFile, so duplicate section
            ' headers are found even where the parser would merge or reject them.
            Dim fs As New StreamReader(iniAllGamesFile)
            Do While fs.Peek() > -1

                Dim result = fs.ReadLine

                ' Any line ending in "]" counts as a section header; the first repeat found is
                ' reported and the scan stops there.
                If (result.EndsWith("]")) Then
                    If list.Contains(result) Then

                        MessageBox.Show("Found possible duplicate game names in your 'all-games.ini' file: " & result & vbCrLf & vbCrLf & "Please open in a text editor and remove these sections.", "Duplicate games found", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        ' The reader is closed before leaving early because no Using block closes
                        ' it.
                        fs.Close()
                        Exit Sub
                    Else
                        list.Add(result)
                    End If
                End If

            Loop

            fs.Close()

            MessageBox.Show("No problems detected in your 'all-games.ini' file.", "No issues detected", MessageBoxButtons.OK, MessageBoxIcon.Information)


        Catch ex As Exception

            ' The exception detail is not shown; any read failure, such as a missing or locked
            ' file, gives this same message.
            MessageBox.Show("An error occurred reading the 'all-games.ini' file. Please open in a text editor and check for issues.", "Error parsing ini file", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        End Try

    End Sub

    Private Sub tsmiCheckUpdates_Click(sender As Object, e As EventArgs) Handles tsmiCheckUpdates.Click

        Me.UseWaitCursor = True
        ' DoEvents lets the wait cursor appear before the blocking download starts.
        Application.DoEvents()
        ' The update file is saved next to the executable and is deleted in Finally whether or not
        ' parsing succeeds.
        Dim upDatPath As String = Application.StartupPath & "\update.dat"

        Try

            Dim webClient As New WebClient()

            Dim downloadPage As String = Nothing

            'download updated app version info file
            webClient.DownloadFile(My.Settings.UpdateUrl, upDatPath)

            'Parse ini values in downloaded main app ini

            Dim reader As StreamReader = New StreamReader(upDatPath)
            Dim lines As List(Of String) = New List(Of String)
            While Not reader.EndOfStream
                lines.Add(reader.ReadLine)
            End While

            reader.Close()

            ' The downloaded file's first line is skipped, its second is the version number and
            ' its third is the download page. A missing line or a non-numeric version throws and
            ' is reported by the Catch.
            Dim newestVerNum As Integer = lines(1)
            downloadPage = lines(2)

            ' The integer comparison treats only a strictly higher number as an update; an equal
            ' number reports the latest version.
            If newestVerNum > appVerInt Then
                If DialogResult.Yes = MessageBox.Show("A newer version has been found. Would you like to visit the download page now?", "Update Found", MessageBoxButtons.YesNo, MessageBoxIcon.Question) Then
                    Dim downloadUri As Uri = Nothing
                    ' Only an absolute http or https address is passed to OpenWithSystem; any
                    ' other text in the file is refused with a message instead.
                    If Uri.TryCreate(downloadPage.Trim(), UriKind.Absolute, downloadUri) AndAlso
                        (downloadUri.Scheme = Uri.UriSchemeHttp OrElse downloadUri.Scheme = Uri.UriSchemeHttps) Then
                        OpenWithSystem(downloadUri.AbsoluteUri)
                    Else
                        MessageBox.Show("The download page address in the update information is not a valid web address.", "Update Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                End If
            Else
                MessageBox.Show("You are using the latest version of the Game Manager.", "No Update Required", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch ex As Exception

            MessageBox.Show(ex.Message, "Update Error", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

        Finally
            If File.Exists(upDatPath) Then File.Delete(upDatPath)
            Me.UseWaitCursor = False
        End Try

    End Sub

    Private Sub ListView1_KeyDown(sender As Object, e As KeyEventArgs) Handles ListView1.KeyDown

        Select Case e.KeyCode

            ' Enter opens the same editor as a double-click.
            Case System.Windows.Forms.Keys.Enter
                frmEditGame.ShowDialog()

            Case System.Windows.Forms.Keys.Delete
                ' PerformClick routes the Delete key through btnDelete_Click, so it gets the same
                ' confirmation and error handling as the button.
                btnDelete.PerformClick()

        End Select

    End Sub
End Class
