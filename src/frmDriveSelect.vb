' Lets the user pick a drive, then either loads that drive's game list or starts setting up a new
' drive. On Select, each section of the drive's rom/all-games.ini becomes one item in the main
' form's list, with a box-art image stored at the same index in the shared image list. The
' selected drive root, the ini paths, the image list and its running index are kept in shared
' variables. After a successful load, CreateSDMountIni offers to add the SD loader file and to
' remove a pending firmware update file.
Imports System.IO
Imports MadMilkman.Ini

Public Class frmDriveSelect
    Sub CreateSDMountIni(sdLocation As String)
        ' The check uses the shared selectedDriveLetter, not sdLocation, so callers must set it
        ' first. The Windows System folder with "/" appended gives the system root, such as "C:\",
        ' so no loader file is offered on the system drive.
        If Not selectedDriveLetter = IO.Path.GetPathRoot(Environment.GetFolderPath(Environment.SpecialFolder.System) & "/") Then
            If Not IO.File.Exists(sdLocation & "mount_sd.ini") Then
                If MessageBox.Show("The file required for your Flashback HD to load ROMs from the SD card does not exist." & vbNewLine & vbNewLine &
                                   "Would you like this app to create this for you now?", "mount_sd.ini does not exist",
                                   MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    Dim sdini As New IniFile
                    ' Writes one section, SD_Loader, holding the single key FlashbackHD=2018.
                    sdini.Sections.Add("SD_Loader").Keys.Add("FlashbackHD", "2018")
                    sdini.Save(sdLocation & "mount_sd.ini")
                    frmMain.tsslStatus.Text = "SD card loader file created successfully"
                End If
            End If
        End If

        If File.Exists(sdLocation & "sega_update.img") Then
            If MessageBox.Show("A firmware update file exists on your SD card. This will cause your Flashback HD" &
                               " to prompt for update when you start. " & vbNewLine & vbNewLine &
                               "If you don't need this update anymore we can remove this for you." &
                               vbNewLine & vbNewLine &
                               "Would you like this app to remove this for you now?", "Firmware update file found",
                               MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                My.Computer.FileSystem.DeleteFile(sdLocation & "sega_update.img")
                frmMain.tsslStatus.Text = "Firmware update file removed successfully"
            End If
        End If

    End Sub


    Private Sub frmDriveSelect_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        lstDrives.Items.Clear()

        Dim volName As String = Nothing
        ' Drives that are not ready, such as empty card readers, are still listed, with a blank
        ' volume label.
        For Each d As DriveInfo In DriveInfo.GetDrives
            If d.IsReady Then
                volName = d.VolumeLabel
            Else
                volName = ""
            End If
            ' DriveInfo.ToString returns the root, so an item reads like "E:\ SDCARD" and its
            ' first three characters give the root "E:\".
            lstDrives.Items.Add(d.ToString & " " & volName)
        Next

        ' Selects the first entry so that Select and Create always have an item to read.
        lstDrives.SelectedIndex = 0

    End Sub

    Private Sub btnSelect_Click(sender As Object, e As EventArgs) Handles btnSelect.Click
        Dim iniFileOptions As New IniOptions

        Dim iniAllGames As New IniFile(iniFileOptions)

        Dim selectedDrive As String = lstDrives.SelectedItem.ToString()

        ' For the item "E:\ SDCARD" this checks "E:\rom/all-games.ini".
        If File.Exists(selectedDrive.Substring(0, 3) & "rom/all-games.ini") Then
            Try
                frmMain.ListView1.Items.Clear()
                imgs.Images.Clear()
                ' Resets the counter so image indices start at 0 and match the freshly cleared
                ' image list.
                imgIndexSection = 0
                duplicatesFound = False

                selectedDriveLetter = selectedDrive.Substring(0, 3)
                allGamesIniPath = selectedDriveLetter & "rom/"
                iniAllGamesFile = allGamesIniPath & "all-games.ini"

                imgs.ImageSize = New Size(183, 255)
                Dim totalMem = My.Computer.Info.TotalPhysicalMemory
                ' Bytes are turned into gigabytes. 4294967296 bytes gives 4, which is more than 2,
                ' so 24-bit colour is used. Exactly 2 GB gives 2, which is not more than 2, so
                ' 8-bit is used.
                If (totalMem / 1024) / 1024 / 1024 > 2 Then
                    imgs.ColorDepth = ColorDepth.Depth24Bit
                Else
                    imgs.ColorDepth = ColorDepth.Depth8Bit
                End If

                iniAllGames.Load(iniAllGamesFile)

                frmMain.ListView1.LargeImageList = imgs

                For Each section In iniAllGames.Sections

                    ' The section's File value is appended to the drive root plus ".png". A
                    ' section with no matching image gets the built-in no-box-art picture, so each
                    ' section still adds exactly one image.
                    If IO.File.Exists(selectedDriveLetter & section.Keys.Item("File").Value & ".png") Then
                        imgs.Images.Add(SafeImageFromFile(selectedDriveLetter & section.Keys.Item("File").Value & ".png"))
                    Else
                        imgs.Images.Add(Base64ToImage(noBoxArtImage))
                    End If

                    ' Items are keyed by section name. A repeated name is still added, but with
                    ' its text shown as ##name## and the warning flag set.
                    If frmMain.ListView1.Items.ContainsKey(section.Name) Then
                        duplicatesFound = True
                        frmMain.ListView1.Items.Add(section.Name, "##" & section.Name & "##", imgIndexSection)
                    Else
                        frmMain.ListView1.Items.Add(section.Name, section.Name, imgIndexSection)
                    End If
                    ' Moves on in step with the image just added, so each item points at its own
                    ' picture.
                    imgIndexSection += 1
                Next
                frmMain.tsslStatus.Text = ""
                frmMain.tsslDrive.Text = "Using 'all-games.ini' from " & selectedDriveLetter
                frmMain.tsslGameCount.Text = frmMain.ListView1.Items.Count & " games"

                frmMain.btnAddGame.Enabled = True
                frmMain.btnDelete.Enabled = True
                frmMain.btnDownload.Enabled = True
                frmMain.btnExport2017.Enabled = True

                ' This runs inside the Try. A permission error while saving mount_sd.ini is
                ' reported by the UnauthorizedAccessException handler below.
                CreateSDMountIni(selectedDriveLetter)

                If duplicatesFound Then
                    frmMain.tsslStatus.Text = "WARNING: Duplicate game names found!"
                End If
            Catch ex As UnauthorizedAccessException
                MessageBox.Show("Could not create the file on the selected disk." & vbNewLine & vbNewLine & "If this is your System drive (C) then Windows is probably preventing the app from creating the file.",
                                "Permission problem", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Catch ex2 As Exception
                MessageBox.Show("An unknown error occured: " & ex2.ToString, "Error", MessageBoxButtons.OK)
            Finally
                ' The form closes after any load attempt, whether it succeeded or failed. A
                ' missing all-games.ini leaves it open so another drive can be chosen.
                ' Closed before it is disposed, so that Mono enables the window below the dialog again.
                Me.Close()
                Me.Dispose()
            End Try
        Else
            MessageBox.Show("Cannot find a valid 'all-games.ini' on the selected disk.", "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

    End Sub

    Private Sub lstDrives_DoubleClick(sender As Object, e As EventArgs) Handles lstDrives.DoubleClick
        ' A double-click runs the same path as the Select button.
        btnSelect.PerformClick()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Closed before it is disposed, so that Mono enables the window below the dialog again.
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub btnCreate_Click(sender As Object, e As EventArgs) Handles btnCreate.Click
        Dim selectedDrive As String = lstDrives.SelectedItem.ToString()

        ' Create is refused when the drive already has a game list, which is the opposite of
        ' Select.
        If File.Exists(selectedDrive.Substring(0, 3) & "rom/all-games.ini") Then
            MessageBox.Show("An 'all-games.ini' already exists on the selected disk. Please choose another drive.",
                            "Error", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Else
            selectedDriveLetter = selectedDrive.Substring(0, 3)

            ' Clears the main list and images before the setup dialog opens. duplicatesFound is
            ' not reset here.
            frmMain.ListView1.Items.Clear()
            imgs.Images.Clear()
            imgIndexSection = 0

            frmMain.tsslGameCount.Text = "0 games"
            frmMain.tsslDrive.Text = ""

            ' Shown modally, so this handler waits until the setup dialog closes.
            frmSetupNewDrive.ShowDialog()
        End If
    End Sub

End Class
