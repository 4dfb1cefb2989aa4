''' <summary>
''' Checks frmMain's own actions on a card: loading the list into sorted tiles with art, marking
''' repeated names, offering mount_sd.ini and firmware removal, refusing a drive without a list,
''' deleting games, checking the list for repeats, the clean-names setting and handing files and
''' links to the system opener. Each test builds a card, queues answers, clicks, then reads files,
''' tiles, status text and Seen.
''' </summary>
Public Class MainWindowTests

    <Fact>
    Sub OpenCardShowsEachGameWithItsArtOrTheNoArtCover()
        Ui.Run(
            Sub()
                ' Written Beta first, the tiles still come out sorted; Beta's large art is
                ' deleted.
                WriteCard("Beta Game", "Alpha Game")
                IO.File.Delete("sd/rom/BetaGame.bin.png")
                Dim main = OpenCard()

                Assert.Equal({"Alpha Game", "Beta Game"}, Tiles(main))
                Assert.Equal("Using 'all-games.ini' from sd/", main.tsslDrive.Text)
                Assert.Equal("2 games", main.tsslGameCount.Text)
                Assert.True(main.btnAddGame.Enabled AndAlso main.btnDelete.Enabled AndAlso main.btnDownload.Enabled)
                ' Pixel (90, 120) of the tile's image in imgs: Alpha shows WriteCard's blue, Beta
                ' matches noBoxArtImage decoded through Base64ToImage.
                Dim art = Function(game As String) DirectCast(imgs.Images(main.ListView1.Items(game).ImageIndex), Bitmap).GetPixel(90, 120)
                Assert.Equal(Color.Blue.ToArgb(), art("Alpha Game").ToArgb())
                Assert.Equal(DirectCast(Base64ToImage(noBoxArtImage), Bitmap).GetPixel(90, 120).ToArgb(), art("Beta Game").ToArgb())
                Assert.Empty(Seen.Skip(1))
            End Sub)
    End Sub

    <Fact>
    Sub OpenCardMarksRepeatedNamesAndWarns()
        Ui.Run(
            Sub()
                WriteCard("Alpha Game", "Alpha Game")
                Dim main = OpenCard()

                ' One repeat is wrapped in "##", which sorts before letters, so it is listed
                ' first.
                Assert.Equal({"##Alpha Game##", "Alpha Game"}, Tiles(main))
                Assert.Equal("WARNING: Duplicate game names found!", main.tsslStatus.Text)
            End Sub)
    End Sub

    <Fact>
    Sub OpenCardOffersMountSdIniAndFirmwareRemoval()
        Ui.Run(
            Sub()
                WriteCard("Alpha Game")
                IO.File.Delete("sd/mount_sd.ini")
                IO.File.WriteAllText("sd/sega_update.img", "old firmware")
                ' The two "Yes" answers go in order: to the missing mount_sd.ini, then written
                ' with two lines, and to the firmware file, then deleted.
                Dim main = OpenCard("Yes", "Yes")

                Assert.Equal({"[SD_Loader]", "FlashbackHD=2018"}, IO.File.ReadAllLines("sd/mount_sd.ini"))
                Assert.False(IO.File.Exists("sd/sega_update.img"))
                Assert.Equal("Firmware update file removed successfully", main.tsslStatus.Text)
                Assert.StartsWith("mount_sd.ini does not exist", Seen(1))
                Assert.StartsWith("Firmware update file found", Seen(2))
            End Sub)
    End Sub

    <Fact>
    Sub OpenCardWithoutGameListKeepsSelectDriveOpenUntilCancel()
        Ui.Run(
            Sub()
                ' No WriteCard, so the card has no list: Select shows an error, the dialog stays
                ' open until Cancel, and the label stays "Ready".
                Dim main As frmMain = Forms.frmMain
                main.Show()
                Answers(New Action(Of frmDriveSelect)(
                    Sub(dialog)
                        PickCard(dialog)
                        Answers("OK")
                        dialog.btnSelect.PerformClick()
                        Assert.True(dialog.Visible)
                        dialog.btnCancel.PerformClick()
                    End Sub))
                main.btnOpenIni.PerformClick()

                Assert.StartsWith("Error: Cannot find a valid 'all-games.ini'", Seen(1))
                Assert.Equal("Ready", main.tsslDrive.Text)
            End Sub)
    End Sub

    <Fact>
    Sub DeleteGameRemovesItsFilesSectionAndTile()
        Ui.Run(
            Sub()
                WriteCard("Alpha Game", "Beta Game")
                Dim main = OpenCard()
                main.ListView1.Items("Alpha Game").Selected = True
                Answers("Yes")
                ' A confirmed delete removes the ROM, both art files and the section; the count
                ' reads "1 games".
                main.btnDelete.PerformClick()

                Assert.StartsWith("Delete Game: Are you sure", Seen(1))
                Assert.False(IO.File.Exists("sd/rom/AlphaGame.bin"))
                Assert.False(IO.File.Exists("sd/rom/AlphaGame.bin.png"))
                Assert.False(IO.File.Exists("sd/rom/AlphaGame.bin.s.png"))
                Assert.DoesNotContain("[Alpha Game]", IO.File.ReadAllLines("sd/rom/all-games.ini"))
                Assert.Contains("[Beta Game]", IO.File.ReadAllLines("sd/rom/all-games.ini"))
                Assert.Equal({"Beta Game"}, Tiles(main))
                Assert.Equal("Game and files successfully removed", main.tsslStatus.Text)
                Assert.Equal("1 games", main.tsslGameCount.Text)
            End Sub)
    End Sub

    <Fact>
    Sub DeleteWithNothingSelectedOrAnsweredNoChangesNothing()
        Ui.Run(
            Sub()
                WriteCard("Alpha Game")
                Dim before = IO.File.ReadAllText("sd/rom/all-games.ini")
                Dim main = OpenCard()
                Answers("OK")
                ' With nothing selected a delete gives one error box; Delete on a selected tile
                ' asks first, and "No" changes nothing.
                main.btnDelete.PerformClick()
                main.ListView1.Items("Alpha Game").Selected = True
                Answers("No")
                Handle(main, "ListView1_KeyDown", Nothing, New KeyEventArgs(Keys.Delete))

                Assert.Equal("Deletion error: Please select the game name from the list to delete this game.", Seen(1))
                Assert.StartsWith("Delete Game: Are you sure", Seen(2))
                Assert.True(IO.File.Exists("sd/rom/AlphaGame.bin"))
                Assert.Equal(before, IO.File.ReadAllText("sd/rom/all-games.ini"))
                Assert.Equal({"Alpha Game"}, Tiles(main))
            End Sub)
    End Sub

    <Fact>
    Sub CheckIniReportsNoProblemsOrTheFirstRepeatedGame()
        Ui.Run(
            Sub()
                WriteCard("Alpha Game", "Beta Game")
                Dim main = OpenCard()
                Answers("OK")
                main.tsmiCheckIni.PerformClick()
                ' Appended after opening, so the check rereads the file. It now holds Alpha, Beta,
                ' Beta, Alpha, and the report names Beta Game, the first name met twice in file
                ' order.
                IO.File.AppendAllText("sd/rom/all-games.ini", "[Beta Game]" & vbNewLine & "[Alpha Game]" & vbNewLine)
                Answers("OK")
                main.tsmiCheckIni.PerformClick()

                Assert.StartsWith("No issues detected: No problems detected", Seen(1))
                Assert.StartsWith("Duplicate games found: Found possible duplicate game names in your 'all-games.ini' file: [Beta Game]", Seen(2))
            End Sub)
    End Sub

    <Fact>
    Sub CleanGameNamesFlipsAndIsSaved()
        Ui.Run(
            Sub()
                ' Each click flips both the check mark and the saved setting.
                Settings.frmMain_tsmiCleanGameName = False
                Dim main As frmMain = Forms.frmMain
                main.Show()
                main.tsmiCleanGameName.PerformClick()
                Assert.True(main.tsmiCleanGameName.Checked)
                Assert.True(Settings.frmMain_tsmiCleanGameName)
                main.tsmiCleanGameName.PerformClick()
                Assert.False(main.tsmiCleanGameName.Checked)
                Assert.False(Settings.frmMain_tsmiCleanGameName)
            End Sub)
    End Sub

    <Fact>
    Sub OpenIniHandsTheGameListToTheSystemsEditor()
        Ui.Run(
            Sub()
                Dim opened = FakeOpener()
                WriteCard("Alpha Game")
                Dim main As frmMain = Forms.frmMain
                main.Show()
                ' Clicked once with no card open; the record later holds only the card's list
                ' path.
                main.OpeniniInNotepadToolStripMenuItem.PerformClick()
                main = OpenCard()
                main.OpeniniInNotepadToolStripMenuItem.PerformClick()
                ' Process.Start returns before the opened program writes, so the record is polled
                ' for.
                Assert.True(WaitFor(Function() IO.File.Exists(opened)))
                Assert.Equal({"sd/rom/all-games.ini"}, IO.File.ReadAllLines(opened))

                IO.File.Delete("sd/rom/all-games.ini")
                Answers("OK")
                ' With the list deleted, double-clicking the drive label shows one error box.
                Handle(main, "tsslDrive_DoubleClick", Nothing, EventArgs.Empty)
                Assert.Equal(2, Seen.Count)
                Assert.EndsWith("Problem opening file. File is either locked or does not exist!", Seen(1))
            End Sub)
    End Sub

    <Fact>
    Sub HelpShowsHelpTextVersionAndOpensTheAuthorsPage()
        Ui.Run(
            Sub()
                Dim opened = FakeOpener()
                Dim main As frmMain = Forms.frmMain
                main.Show()
                Answers(New Action(Of HelpForm)(
                    Sub(help)
                        Assert.Contains("Set Up This Drive", help.TextBox1.Text)
                        Assert.Equal("Genesis Flashback HD 2018 Game Manager 0.3.2", help.Label1.Text)
                        ' Handle calls the link handler with the first link; its target is checked
                        ' once the record appears.
                        Handle(help, "LinkLabel1_LinkClicked", Nothing, New LinkLabelLinkClickedEventArgs(help.LinkLabel1.Links(0)))
                        help.btnClose.PerformClick()
                    End Sub))
                main.tsmiHelp.PerformClick()

                Assert.True(WaitFor(Function() IO.File.Exists(opened)))
                Assert.Equal({"https://members.example/alralix/"}, IO.File.ReadAllLines(opened))
            End Sub)
    End Sub

End Class
