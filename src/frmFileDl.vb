''' <summary>
''' Downloads a region's firmware image to the chosen drive as sega_update.img and shows its
''' progress. Choosing a region sets the link, and consoleVersion becomes non-zero, which lets the
''' Download button start an asynchronous download on the one shared WebClient. The button's text
''' then records whether a download is running, and the same button cancels it. Progress updates the
''' bar and labels, and reaching 100% enables Next. A cancelled or failed download has its partial
''' image removed, either at once if the client is idle or later in DownloadCompleted.
''' </summary>
Public Class frmFileDl

    ''' <summary>
    ''' Created once in Load and reused for every download. The completion handler stays attached
    ''' for the form's life, while the progress handler is attached for each download and removed
    ''' when it ends.
    ''' </summary>
    Dim wc As Net.WebClient
    ''' <summary>
    ''' 0 means no region has been picked yet, 1 is set for "Mega Drive" and 2 for any other item;
    ''' downloadLink is set together with it.
    ''' </summary>
    Dim consoleVersion As Integer = 0
    Dim downloadLink As String = Nothing

    Private Sub frmFileDl_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        wc = New Net.WebClient()
        AddHandler wc.DownloadFileCompleted, AddressOf DownloadCompleted
    End Sub

    Private Sub btnBrowse_Click(sender As Object, e As EventArgs) Handles btnBrowse.Click
        Dim fldBrowse As New FolderBrowserDialog()

        If fldBrowse.ShowDialog() = DialogResult.OK Then
            txtPath.Text = fldBrowse.SelectedPath
        End If
    End Sub

    ''' <summary>
    ''' The button's text acts as the state: "Download" starts a transfer and any other text cancels
    ''' it.
    ''' </summary>
    Private Sub btnDwn_Click(sender As Object, e As EventArgs) Handles btnDwn.Click

        If Not consoleVersion = 0 Then
            Select Case btnDwn.Text
                Case "Download"
                    AddHandler wc.DownloadProgressChanged, AddressOf ProgChanged
                    ' The destination is selectedDriveLetter joined directly to the file name, so
                    ' it must end with a separator, e.g. "E:\" gives "E:\sega_update.img".
                    wc.DownloadFileAsync(New Uri(downloadLink), selectedDriveLetter & "sega_update.img")
                    btnDwn.Text = "Cancel Download"
                    ' Disabled so that the region and link cannot change while a transfer is in
                    ' progress.
                    ComboBox1.Enabled = False
                Case Else
                    ' Cancelling finishes asynchronously, so the client may still be busy on the
                    ' next check.
                    wc.CancelAsync()
                    RemoveHandler wc.DownloadProgressChanged, AddressOf ProgChanged
                    ' A running download keeps the image open until it stops, so then
                    ' DownloadCompleted removes it.
                    If Not wc.IsBusy AndAlso System.IO.File.Exists(selectedDriveLetter & "sega_update.img") Then
                        My.Computer.FileSystem.DeleteFile(selectedDriveLetter & "sega_update.img")
                    End If
                    pbStatus.Value = 0
                    lblDownloadStatus.Text = "Download stopped"
                    lblProgPerc.Text = "0%"
                    btnDwn.Text = "Download"
                    ComboBox1.Enabled = True
            End Select
        Else
            MessageBox.Show("You have not selected a region from the list!", "No region selected", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

    End Sub

    Private Sub ProgChanged(sender As Object, e As Net.DownloadProgressChangedEventArgs)
        ' ProgressPercentage runs from 0 to 100, which fits the bar's range.
        pbStatus.Value = e.ProgressPercentage
        lblProgPerc.Text = e.ProgressPercentage.ToString & "%"
        ' / keeps fractions, e.g. 5,242,880 bytes / 1024 / 1024 shows as "5.00".
        lblDownloadStatus.Text = String.Format("{0} MB's / {1} MB's", _
                                 (e.BytesReceived / 1024 / 1024).ToString("0.00"), _
                                (e.TotalBytesToReceive / 1024 / 1024).ToString("0.00"))

        ' Next is enabled by comparing the label's text, so only a report of exactly 100 enables
        ' it.
        If lblProgPerc.Text = "100%" Then
            btnNext.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Removes the image of a download that was cancelled or failed, once the web client has closed
    ''' it, and reports a failure.
    ''' </summary>
    Private Sub DownloadCompleted(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs)
        ' Deleting here is safe because the client has released the file by the time completion is
        ' raised.
        If (e.Cancelled OrElse e.Error IsNot Nothing) AndAlso System.IO.File.Exists(selectedDriveLetter & "sega_update.img") Then
            My.Computer.FileSystem.DeleteFile(selectedDriveLetter & "sega_update.img")
        End If
        ' A cancelled completion is not reported as a failure, because the cancelling code has
        ' already reset the controls.
        If e.Error IsNot Nothing AndAlso Not e.Cancelled Then
            RemoveHandler wc.DownloadProgressChanged, AddressOf ProgChanged
            lblDownloadStatus.Text = "Download failed"
            btnDwn.Text = "Download"
            ComboBox1.Enabled = True
            MessageBox.Show("The download failed: " & e.Error.Message, "Download failed", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Sub txtUrl_TextChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub btnNext_Click(sender As Object, e As EventArgs) Handles btnNext.Click
        MessageBox.Show("Update file has been downloaded to your SD card. " + vbNewLine + vbNewLine +
                        "Next time you put the SD card in the console, you will be asked if you want to update. Select Yes and wait for the process to finsh. " +
                        "Once this is complete, you can plug the SD card back into the computer and run this app again. The app will prompt you to delete the update if you wish to do so.", "Update info", MessageBoxButtons.OK, MessageBoxIcon.Information)
        frmMain.tsslStatus.Text = "Downloaded update file to " & selectedDriveLetter & "sega_update.img"
        ' Closed before it is disposed, so that Mono enables the window below the dialog again.
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub lblProgPerc_Click(sender As Object, e As EventArgs) Handles lblProgPerc.Click

    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' Any item other than "Mega Drive" selects the US link and sets consoleVersion to 2.
        If ComboBox1.SelectedItem = "Mega Drive" Then
            downloadLink = My.Settings.FirmwareUrlEU
            consoleVersion = 1
        Else
            downloadLink = My.Settings.FirmwareUrlUS
            consoleVersion = 2
        End If

    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        ' Cancel also closes the form when no download has been started.
        wc.CancelAsync()
        RemoveHandler wc.DownloadProgressChanged, AddressOf ProgChanged
        ' Only an image downloaded here is removed; DownloadCompleted removes one still downloading.
        If btnDwn.Text <> "Download" AndAlso Not wc.IsBusy AndAlso System.IO.File.Exists(selectedDriveLetter & "sega_update.img") Then
            My.Computer.FileSystem.DeleteFile(selectedDriveLetter & "sega_update.img")
        End If
        ' Closed before it is disposed, so that Mono enables the window below the dialog again.
        Me.Close()
        Me.Dispose()
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs) Handles PictureBox1.Click
        OpenWithSystem("https://forum.example/threads/custom-firmware")
    End Sub

    ''' <summary>
    ''' Runs on every close, including the closes from Next and Cancel, so the client is disposed
    ''' here in each case.
    ''' </summary>
    Private Sub frmFileDl_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' A download still running is stopped with the window, and DownloadCompleted removes its image.
        wc.CancelAsync()
        RemoveHandler wc.DownloadProgressChanged, AddressOf ProgChanged
        wc.Dispose()
        Me.Dispose()
    End Sub
End Class
