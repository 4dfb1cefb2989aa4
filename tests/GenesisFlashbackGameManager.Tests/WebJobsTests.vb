''' <summary>
''' Starts the stand-in web server on a free port, serving a folder of its own, and points the
''' program's web addresses at it.
''' </summary>
Public Class WebStandInServer
    Implements IDisposable

    ''' <summary>
    ''' Each fixture gets its own empty temp folder; tests write files here for the server to hand
    ''' out.
    ''' </summary>
    Public ReadOnly Site As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
    Public ReadOnly Address As String
    ReadOnly server As Process

    Sub New()
        ' Port 0 lets the system choose a free port. The listener is stopped at once so the server
        ' process can bind that port.
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        Dim port = DirectCast(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
        Address = "http://127.0.0.1:" & port & "/"
        ' Runs WebStandIn.exe under mono with the site folder and the port as arguments.
        server = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "WebStandIn.exe") & """ """ & Site & """ " & port) With {.UseShellExecute = False})
        Using client As New Net.WebClient()
            ' Polls the search address up to 100 times, 100 ms apart (about ten seconds). A
            ' WebException means the server is not answering yet; if it never answers, the loop
            ' just ends.
            For attempt = 1 To 100
                Try
                    client.DownloadString(Address & "search?q=")
                    Exit For
                Catch ex As Net.WebException
                    Threading.Thread.Sleep(100)
                End Try
            Next
        End Using
        ' Points the program's addresses at this server. The values stay in the shared My.Settings
        ' for every later test.
        Settings("UpdateUrl") = Address & "update.dat"
        Settings("FirmwareUrlEU") = Address & "sega_update_eu.img"
        Settings("FirmwareUrlUS") = Address & "sega_update_us.img"
        Settings("ImageSearchUrl") = Address & "search?q="
    End Sub

    Sub Dispose() Implements IDisposable.Dispose
        server.Kill()
    End Sub
End Class

''' <summary>
''' xUnit builds one WebStandInServer for the whole class, passes it to each test's constructor, and
''' disposes it after the last test.
''' </summary>
Public Class WebJobsTests
    Implements IClassFixture(Of WebStandInServer)

    ReadOnly web As WebStandInServer

    Sub New(web As WebStandInServer)
        Me.web = web
    End Sub

    <Fact>
    Sub CheckForUpdatesComparesTheServersVersionWithThisOne()
        Ui.Run(
            Sub()
                Dim main As frmMain = Forms.frmMain
                main.Show()
                ' Three update.dat bodies are served in turn: one with 33, one with 32, and a lone
                ' header line. The asserts below expect Update Found, No Update Required and
                ' Update Error, in that order.
                For Each update In {"GFM" & vbLf & "33" & vbLf & "http://127.0.0.1/download", "GFM" & vbLf & "32" & vbLf & "http://127.0.0.1/download", "GFM"}
                    IO.File.WriteAllText(Path.Combine(web.Site, "update.dat"), update)
                    ' No declines the offer to visit the download page. The other two dialogs show
                    ' only OK.
                    Answers(If(update.Contains("33"), "No", "OK"))
                    main.tsmiCheckUpdates.PerformClick()
                Next

                Assert.Equal("Update Found: A newer version has been found. Would you like to visit the download page now?", Seen(0))
                Assert.Equal("No Update Required: You are using the latest version of the Game Manager.", Seen(1))
                Assert.StartsWith("Update Error: ", Seen(2))
                Assert.Equal(3, Seen.Count)
            End Sub)
    End Sub

    <Fact>
    Sub DownloadCustomFirmwareSavesTheRegionsImageOnTheCard()
        Ui.Run(
            Sub()
                ' An upper bound of 300000 gives 300001 bytes. The fixed seed makes the content
                ' the same on every run.
                Dim firmware(300000) As Byte
                Call New Random(7).NextBytes(firmware)
                IO.File.WriteAllBytes(Path.Combine(web.Site, "sega_update_us.img"), firmware)
                ' This listener accepts one connection and promises 1,000,000 bytes but sends
                ' 1000. The EU download therefore stays in progress until it is cancelled.
                Dim stalling As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
                stalling.Start()
                Settings("FirmwareUrlEU") = "http://127.0.0.1:" & DirectCast(stalling.LocalEndpoint, Net.IPEndPoint).Port & "/sega_update_eu.img"
                stalling.BeginAcceptTcpClient(
                    Sub(accepted)
                        Dim reply = Text.Encoding.ASCII.GetBytes("HTTP/1.0 200 OK" & vbCrLf & "Content-Length: 1000000" & vbCrLf & vbCrLf & New String("x"c, 1000))
                        stalling.EndAcceptTcpClient(accepted).GetStream().Write(reply, 0, reply.Length)
                    End Sub, Nothing)
                WriteCard("Alpha Game")
                Dim main = OpenCard()
                Answers(New Action(Of frmFileDl)(
                    Sub(dialog)
                        ' Queued before the first Download click, which has no region chosen yet.
                        ' The resulting message is Seen(2), after Select Drive and the download
                        ' dialog.
                        Answers("OK")
                        dialog.btnDwn.PerformClick()
                        dialog.ComboBox1.SelectedItem = "Mega Drive"
                        dialog.btnDwn.PerformClick()
                        ' WaitFor pumps messages, so the download can report progress while this
                        ' answer still runs on the UI thread.
                        Assert.True(WaitFor(Function() dialog.lblDownloadStatus.Text.EndsWith(" MB's")), dialog.lblDownloadStatus.Text)
                        ' A third click while downloading cancels. The partial file is expected to
                        ' be removed and the button text reset.
                        dialog.btnDwn.PerformClick()
                        Assert.True(WaitFor(Function() Not IO.File.Exists("sd/sega_update.img")))
                        Assert.Equal("Download", dialog.btnDwn.Text)
                        stalling.Stop()
                        dialog.ComboBox1.SelectedItem = "Genesis"
                        dialog.btnDwn.PerformClick()
                        ' Waits until Next is enabled and the file on the card has the full
                        ' length. On failure the message shows the status, the percentage and
                        ' whether the file exists.
                        Assert.True(WaitFor(Function() dialog.btnNext.Enabled AndAlso New FileInfo("sd/sega_update.img").Length = firmware.Length), dialog.lblDownloadStatus.Text & dialog.lblProgPerc.Text & IO.File.Exists("sd/sega_update.img"))
                        Assert.Equal(firmware, IO.File.ReadAllBytes("sd/sega_update.img"))
                        Assert.Equal(100, dialog.pbStatus.Value)
                        dialog.btnCancel.PerformClick()
                    End Sub))
                main.btnDownload.PerformClick()

                Assert.Equal("No region selected: You have not selected a region from the list!", Seen(2))
                Assert.False(IO.File.Exists("sd/sega_update.img"))
            End Sub)
    End Sub

    <Fact>
    Sub ImageSearchFromEditGameSavesTheChosenImageAsTheGamesArt()
        Ui.Run(
            Sub()
                ' Only alpha-game.png is expected among the results, so the red file checks that a
                ' non-matching name is left out.
                SaveImage(Path.Combine(web.Site, "alpha-game.png"), Color.Green)
                SaveImage(Path.Combine(web.Site, "streets_of-rage.png"), Color.Red)
                WriteCard("Alpha Game")
                Dim main = OpenCard()
                main.ListView1.Items("Alpha Game").Selected = True
                Answers(New Action(Of frmEditGame)(
                    Sub(dialog)
                        dialog.btnGoogleImg.PerformClick()
                        Dim search As frmGoogleImg = Forms.frmGoogleImg
                        Assert.Equal({web.Address & "alpha-game.png"}, search.flpResults.Controls.Cast(Of Control)().Select(Function(tile) tile.Tag))
                        search.btnUseImage.PerformClick()
                        Assert.True(dialog.boxArtHasChanged)
                        dialog.btnUpdate.PerformClick()
                    End Sub))
                ' The Enter key handler opens Edit Game for the selected tile. It is called by
                ' reflection with no sender.
                Handle(main, "ListView1_KeyDown", Nothing, New KeyEventArgs(Keys.Enter))

                ' The art is saved at two sizes: 183x255 for the main image and 122x170 for the
                ' .s.png one.
                AddEditGameTests.AssertArt("sd/rom/AlphaGame.bin.png", New Size(183, 255), Color.Green)
                AddEditGameTests.AssertArt("sd/rom/AlphaGame.bin.s.png", New Size(122, 170), Color.Green)

                SaveImage("cover.png", Color.Red)
                main.ListView1.Items(0).Selected = True
                Answers(New Action(Of frmEditGame)(
                    Sub(dialog)
                        dialog.btnGoogleImg.PerformClick()
                        DirectCast(Forms.frmGoogleImg, frmGoogleImg).btnUseImage.PerformClick()
                        ' The image chosen from the search is followed by a dropped local file.
                        ' The red result asserted below shows that the later drop wins.
                        Drop(dialog, "pbArtwork_DragDrop", Path.GetFullPath("cover.png"))
                        dialog.btnUpdate.PerformClick()
                    End Sub))
                Handle(main, "ListView1_KeyDown", Nothing, New KeyEventArgs(Keys.Enter))
                AddEditGameTests.AssertArt("sd/rom/AlphaGame.bin.png", New Size(183, 255), Color.Red)
            End Sub)
    End Sub

    <Fact>
    Sub ImageSearchFromAddGameSaysWhenNothingIsFoundOrTheSearchFails()
        Ui.Run(
            Sub()
                ' With no games, WriteCard writes an empty list and mount_sd.ini.
                WriteCard()
                Dim main = OpenCard()
                Answers(New Action(Of frmAddGame)(
                    Sub(dialog)
                        dialog.txtGameName.Text = "Nothing Like It"
                        ' An OK is queued before each search, for the message box that follows it.
                        ' Answers added here are taken by later timer ticks.
                        Answers("OK")
                        dialog.btnGoogleImg.PerformClick()
                        DirectCast(Forms.frmGoogleImg, frmGoogleImg).btnCancel.PerformClick()
                        ' A path the server does not serve makes the search fail. The old address
                        ' is restored afterwards because the fixture is shared.
                        Settings("ImageSearchUrl") = web.Address & "missing?q="
                        Answers("OK")
                        dialog.btnGoogleImg.PerformClick()
                        DirectCast(Forms.frmGoogleImg, frmGoogleImg).btnCancel.PerformClick()
                        Settings("ImageSearchUrl") = web.Address & "search?q="
                        dialog.btnCancel.PerformClick()
                    End Sub))
                main.btnAddGame.PerformClick()

                Assert.Equal("Image search: No images were found for 'Nothing Like It'.", Seen(2))
                Assert.StartsWith("Image search: The image search failed: ", Seen(3))
                ' Cancelling both searches leaves remoteGoogleImage unset.
                Assert.Null(remoteGoogleImage)
            End Sub)
    End Sub

End Class
