Imports MadMilkman.Ini

''' <summary>
''' Sets up the drive chosen in frmDriveSelect: a rom folder with an empty all-games.ini, so that
''' games can be added right away.
''' </summary>
Public Class frmSetupNewDrive

    ''' <summary>
    ''' Shows which drive prefix the set-up will use before anything on the disk is touched.
    ''' </summary>
    Private Sub frmSetupNewDrive_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblInfo.Text = "Drive " & selectedDriveLetter & " will be set up for the Game Manager." & vbNewLine & vbNewLine &
                       "A 'rom' folder and an empty game list (rom/all-games.ini) will be created there."
    End Sub

    ''' <summary>
    ''' Builds the list under the drive prefix, then sets frmMain up as for an opened list with no
    ''' games. Only UnauthorizedAccessException is caught, so other IO errors leave the handler with
    ''' frmMain untouched.
    ''' </summary>
    Private Sub btnSetUp_Click(sender As Object, e As EventArgs) Handles btnSetUp.Click
        Try
            ' selectedDriveLetter is joined directly to "rom/", so it must end in a separator;
            ' "E:\" gives "E:\rom/".
            allGamesIniPath = selectedDriveLetter & "rom/"
            IO.Directory.CreateDirectory(allGamesIniPath)
            iniAllGamesFile = allGamesIniPath & "all-games.ini"
            ' An IniFile with no sections writes nothing, so Save leaves a zero-length file and
            ' empties any all-games.ini already there.
            Dim newIni As New IniFile(New IniOptions())
            newIni.Save(iniAllGamesFile)
        Catch ex As UnauthorizedAccessException
            MessageBox.Show("Could not create the file on the selected disk." & vbNewLine & vbNewLine & "If this is your System drive (C) then Windows is probably preventing the app from creating the file.",
                            "Permission problem", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End Try

        frmMain.ListView1.LargeImageList = imgs
        frmMain.tsslDrive.Text = "Using 'all-games.ini' from " & selectedDriveLetter
        frmMain.tsslGameCount.Text = "0 games"
        frmMain.btnAddGame.Enabled = True
        frmMain.btnDelete.Enabled = True
        frmMain.btnDownload.Enabled = True

        ' Reached only after the list was saved, because a permission failure exits above.
        frmDriveSelect.CreateSDMountIni(selectedDriveLetter)

        Me.Close()
        Me.Dispose()
        frmDriveSelect.Close()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
        Me.Dispose()
    End Sub

End Class
