''' <summary>
''' Drives the add and edit game dialogs from frmMain and checks what lands on the card. Each test
''' runs in Ui.Run: WriteCard lays out an "sd/" card, OpenCard loads it, and Answers queues a script
''' for the next dialog or the reply to the next message box. A click or a handler called through
''' Handle then sets things off, and results are read back from sd/rom, the all-games.ini lines,
''' Tiles(main), the status strip and Settings, with each message box in Seen as caption, ": " and
''' text.
''' </summary>
Public Class AddEditGameTests

    ''' <summary>
    ''' Keys of a new section in written order: 14 keys plus a header and one empty line per section
    ''' give 32 lines for two games.
    ''' </summary>
    ReadOnly keyNames As String() = {"File", "Platform", "Sort", "Year", "Genre", "Description", "Dpad", "Start", "A", "B", "C", "X", "Y", "Z"}

    ''' <summary>
    ''' The bytes come from a Random seeded with size, so one size always gives the same content and
    ''' the two sizes used together give different files; the full path lets drops receive an
    ''' absolute path.
    ''' </summary>
    Shared Function NewRom(name As String, size As Integer) As String
        Dim rom = Path.GetFullPath(Path.Combine("roms", name))
        Directory.CreateDirectory("roms")
        Dim bytes(size - 1) As Byte
        Call New Random(size).NextBytes(bytes)
        IO.File.WriteAllBytes(rom, bytes)
        Return rom
    End Function

    ''' <summary>
    ''' Art is dropped only when given, so with Nothing the dialog picks its own cover.
    ''' </summary>
    Shared Function AddGame(rom As String, art As String) As Action(Of frmAddGame)
        Return Sub(dialog)
                   Drop(dialog, "txtFileName_DragDrop", rom)
                   If art IsNot Nothing Then Drop(dialog, "pbArtwork_DragDrop", art)
                   dialog.btnAddGame.PerformClick()
               End Sub
    End Function

    ''' <summary>
    ''' Using releases the file; the centre of 183 by 255 is pixel (91, 127), as \ is integer
    ''' division.
    ''' </summary>
    Shared Sub AssertArt(file As String, size As Size, fill As Color)
        Using art = New Bitmap(file)
            Assert.Equal(size, art.Size)
            Assert.Equal(fill.ToArgb(), art.GetPixel(size.Width \ 2, size.Height \ 2).ToArgb())
        End Using
    End Sub

    <Fact>
    Sub AddGameCopiesTheRomSavesTwoArtSizesAndAppendsTheSection()
        Ui.Run(
            Sub()
                Settings.frmMain_tsmiCleanGameName = True
                WriteCard()
                ' With clean names on, "Sonic The Hedgehog (USA) [!].bin" is copied as
                ' SonicTheHedgehogUSA.bin and listed as "Sonic The Hedgehog", and "Streets of
                ' Rage.md" becomes StreetsofRage.md.
                Dim sonic = NewRom("Sonic The Hedgehog (USA) [!].bin", 1048577)
                Dim rage = NewRom("Streets of Rage.md", 1000)
                SaveImage("cover.png", Color.Red)
                Dim main = OpenCard()
                Answers(AddGame(sonic, Path.GetFullPath("cover.png")))
                main.btnAddGame.PerformClick()
                Answers(AddGame(rage, Nothing))
                main.btnAddGame.PerformClick()

                Assert.Equal(IO.File.ReadAllBytes(sonic), IO.File.ReadAllBytes("sd/rom/SonicTheHedgehogUSA.bin"))
                Assert.Equal(IO.File.ReadAllBytes(rage), IO.File.ReadAllBytes("sd/rom/StreetsofRage.md"))
                ' Each game gets the ROM name plus .png at 183 by 255 and plus .s.png at 122 by
                ' 170.
                AssertArt("sd/rom/SonicTheHedgehogUSA.bin.png", New Size(183, 255), Color.Red)
                AssertArt("sd/rom/SonicTheHedgehogUSA.bin.s.png", New Size(122, 170), Color.Red)
                ' No art was dropped, yet a grey cover is written; the next test deletes
                ' md_art_placeholder.png and gets a warning instead.
                AssertArt("sd/rom/StreetsofRage.md.s.png", New Size(122, 170), Color.FromArgb(200, 200, 200))
                Dim ini = IO.File.ReadAllLines("sd/rom/all-games.ini")
                ' Each added section is written with one empty line above its header, and File is
                ' "/rom/" plus the copied name.
                Assert.Equal({"", "[Sonic The Hedgehog]", "File=/rom/SonicTheHedgehogUSA.bin", "Platform=Genesis", "Sort=Sonic The Hedgehog", "Year=1991"}, ini.Take(6))
                Assert.Equal(keyNames, ini.Skip(2).Take(14).Select(Function(line) line.Split("="c)(0)))
                Assert.Equal({"", "[Streets of Rage]", "File=/rom/StreetsofRage.md"}, ini.Skip(16).Take(3))
                Assert.Equal(32, ini.Length)
                Assert.Equal({"Sonic The Hedgehog", "Streets of Rage"}, Tiles(main))
                Assert.Equal("Streets of Rage added to SD card", main.tsslStatus.Text)
                Assert.Equal("2 games", main.tsslGameCount.Text)
                ' The last folders used are kept with a trailing backslash: roms for the ROM, the
                ' working directory, where cover.png was saved, for the art.
                Assert.Equal(Path.GetFullPath("roms") & "\", Settings.frmAddGame_LastRomPath)
                Assert.Equal(Environment.CurrentDirectory & "\", Settings.frmAddGame_LastBoxArtPath)
            End Sub)
    End Sub

    <Fact>
    Sub AddGameWithNoArtAndNoPlaceholderWarnsThenAddsItWithTheNoArtCover()
        Ui.Run(
            Sub()
                ' Without md_art_placeholder.png, adding with no art shows one error box, answered
                ' by the queued "OK", and the game is still added with 183 by 255 art.
                IO.File.Delete(Path.Combine(Application.StartupPath, "md_art_placeholder.png"))
                WriteCard()
                Dim rage = NewRom("Streets of Rage.md", 1000)
                Dim main = OpenCard()
                Answers(AddGame(rage, Nothing), "OK")
                main.btnAddGame.PerformClick()

                Assert.Equal({"Error: There is no box art image available or there is a problem with your image. Please select an image and try again."}, Seen.Skip(2))
                Assert.Equal({"", "[Streets of Rage]", "File=/rom/StreetsofRage.md"}, IO.File.ReadAllLines("sd/rom/all-games.ini").Take(3))
                Using art = New Bitmap("sd/rom/StreetsofRage.md.png")
                    Assert.Equal(New Size(183, 255), art.Size)
                End Using
                Assert.Equal({"Streets of Rage"}, Tiles(main))
            End Sub)
    End Sub

    <Fact>
    Sub AddGameNamesFromTheRomWithOrWithoutCleanGameNames()
        Ui.Run(
            Sub()
                WriteCard()
                Dim rom = NewRom("Sonic The Hedgehog (USA) [!].bin", 10)
                Dim main = OpenCard()
                Answers(New Action(Of frmAddGame)(
                    Sub(dialog)
                        ' The setting is read at each drop: on, the drop onto the Browse button
                        ' gives cleaned names; off, name and sort keep the ROM's base name with
                        ' its tags.
                        Settings.frmMain_tsmiCleanGameName = True
                        Drop(dialog, "btnBrowseGame_DragDrop", rom)
                        Assert.Equal({"SonicTheHedgehogUSA.bin", "Sonic The Hedgehog", "Sonic The Hedgehog"}, {dialog.txtFileName.Text, dialog.txtGameName.Text, dialog.txtSort.Text})
                        dialog.txtGameName.Text = ""
                        Settings.frmMain_tsmiCleanGameName = False
                        Drop(dialog, "txtFileName_DragDrop", rom)
                        Assert.Equal({"Sonic The Hedgehog (USA) [!]", "Sonic The Hedgehog (USA) [!]"}, {dialog.txtGameName.Text, dialog.txtSort.Text})
                        ' Cancelling copies nothing, so no ROM reaches sd/rom.
                        dialog.btnCancel.PerformClick()
                    End Sub))
                main.btnAddGame.PerformClick()
                Assert.False(IO.File.Exists("sd/rom/SonicTheHedgehogUSA.bin"))
            End Sub)
    End Sub

    <Fact>
    Sub AddGameRefusesEmptyFieldsAndRepeatedNamesOrRoms()
        Ui.Run(
            Sub()
                WriteCard("Alpha Game")
                Dim before = IO.File.ReadAllText("sd/rom/all-games.ini")
                Dim rom = NewRom("Alpha Game.bin", 10)
                Dim main = OpenCard()
                Answers(New Action(Of frmAddGame)(
                    Sub(dialog)
                        ' Sets one field, queues "OK", clicks Add and restores the field, so each
                        ' try fails on that field alone.
                        Dim tryAdd = Sub(field As Control, value As String)
                                         Dim kept = field.Text
                                         field.Text = value
                                         Answers("OK")
                                         dialog.btnAddGame.PerformClick()
                                         field.Text = kept
                                     End Sub
                        Drop(dialog, "txtFileName_DragDrop", rom)
                        tryAdd(dialog.txtGameName, "")
                        tryAdd(dialog.cbPlatform, "")
                        tryAdd(dialog.txtSort, "")
                        tryAdd(dialog.txtFileName, "")
                        ' After the drop the file name is AlphaGame.bin and the name Alpha Game.
                        ' With file name NewGame.bin, Alpha Game is already a section; with name
                        ' New Game, the file name is back to AlphaGame.bin, which WriteCard put in
                        ' sd/rom.
                        tryAdd(dialog.txtFileName, "NewGame.bin")
                        tryAdd(dialog.txtGameName, "New Game")
                        dialog.btnCancel.PerformClick()
                    End Sub))
                main.btnAddGame.PerformClick()

                ' Captions are cut off, and the order follows the checks: name, platform, sort,
                ' ROM, repeated name, repeated ROM.
                Assert.Equal({"You have not filled in the name of the game.", "You have not filled in the platform.",
                              "You have not filled in the sort field. Double-click this field to use the game name as the sort.",
                              "You have not selected a ROM file to copy.",
                              "This game name already exists in your 'all-games.ini'. Please choose another name.",
                              "A ROM with the same name already exists on this device. Please choose another name."},
                             Seen.Skip(2).Select(Function(text) text.Substring(text.IndexOf(": ") + 2)))
                ' The list is unchanged byte for byte and the ROM keeps WriteCard's text, so no
                ' refused add wrote anything.
                Assert.Equal(before, IO.File.ReadAllText("sd/rom/all-games.ini"))
                Assert.Equal("Alpha Game", IO.File.ReadAllText("sd/rom/AlphaGame.bin"))
                Assert.Equal({"Alpha Game"}, Tiles(main))
            End Sub)
    End Sub

    <Fact>
    Sub EditGameRenamesItUpdatesItsFieldsAndReplacesItsArt()
        Ui.Run(
            Sub()
                WriteCard("Alpha Game", "Beta Game")
                SaveImage("cover.png", Color.Red)
                Dim main = OpenCard()
                main.ListView1.Items("Alpha Game").Selected = True
                Answers(New Action(Of frmEditGame)(
                    Sub(dialog)
                        Assert.Equal({"Alpha Game", "Genesis", "Alpha Game"}, {dialog.txtGameName.Text, dialog.cbPlatform.Text, dialog.txtSort.Text})
                        dialog.txtGameName.Text = "Alpha Game Deluxe (USA)"
                        ' btnCleanGameName strips "(USA)", so the section becomes Alpha Game
                        ' Deluxe.
                        dialog.btnCleanGameName.PerformClick()
                        dialog.txtYear.Text = "1994"
                        Drop(dialog, "pbArtwork_DragDrop", Path.GetFullPath("cover.png"))
                        dialog.btnUpdate.PerformClick()
                    End Sub))
                Handle(main, "ListView1_KeyDown", Nothing, New KeyEventArgs(Keys.Enter))

                Dim ini = IO.File.ReadAllLines("sd/rom/all-games.ini")
                ' The renamed section keeps its place and its File and Sort values: the ROM is not
                ' renamed and Sort stays Alpha Game.
                Assert.Equal({"[Alpha Game Deluxe]", "File=/rom/AlphaGame.bin", "Platform=Genesis", "Sort=Alpha Game"}, ini.Take(4))
                Assert.Contains("Year=1994", ini)
                Assert.Contains("[Beta Game]", ini)
                AssertArt("sd/rom/AlphaGame.bin.png", New Size(183, 255), Color.Red)
                AssertArt("sd/rom/AlphaGame.bin.s.png", New Size(122, 170), Color.Red)
                Assert.Equal({"Alpha Game Deluxe", "Beta Game"}, Tiles(main))
                Assert.Equal("Alpha Game Deluxe updated successfully", main.tsslStatus.Text)
            End Sub)
    End Sub

    <Fact>
    Sub EditGameAddsTheKeysASectionLacksAndKeepsArtThatWasNotChanged()
        Ui.Run(
            Sub()
                WriteCard("Alpha Game")
                Dim main = OpenCard()
                main.ListView1.Items("Alpha Game").Selected = True
                Answers(New Action(Of frmEditGame)(
                    Sub(dialog)
                        dialog.txtDpad.Text = "Run"
                        dialog.btnUpdate.PerformClick()
                    End Sub))
                Handle(main, "ListView1_MouseDoubleClick", Nothing, New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))

                ' Skip(1) drops the header and empty lines are removed; names are compared sorted,
                ' since the order of the added keys is not fixed.
                Dim section = IO.File.ReadAllLines("sd/rom/all-games.ini").Skip(1).Where(Function(line) line <> "").ToArray()
                Assert.Equal(keyNames.OrderBy(Function(k) k), section.Select(Function(line) line.Split("="c)(0)).OrderBy(Function(k) k))
                Assert.Contains("Dpad=Run", section)
                Assert.Contains("Platform=Genesis", section)
                ' Still WriteCard's 60 by 84 blue picture: an update without new art leaves the
                ' .png alone.
                AssertArt("sd/rom/AlphaGame.bin.png", New Size(60, 84), Color.Blue)
                Assert.Equal({"Alpha Game"}, Tiles(main))
            End Sub)
    End Sub

    <Fact>
    Sub EditGameOpensAGameWithoutArtButNotASectionItCannotRead()
        Ui.Run(
            Sub()
                WriteCard("Alpha Game", "Beta Game")
                IO.File.Delete("sd/rom/AlphaGame.bin.png")
                ' The appended lines land in the last section, Beta Game, repeating its Sort and
                ' Year; opening it shows one error box and the file stays the same.
                IO.File.AppendAllText("sd/rom/all-games.ini", "Sort=Beta" & vbNewLine & "Year=1992" & vbNewLine)
                Dim before = IO.File.ReadAllText("sd/rom/all-games.ini")
                Dim main = OpenCard()
                main.ListView1.Items("Beta Game").Selected = True
                Answers("OK")
                Handle(main, "ListView1_KeyDown", Nothing, New KeyEventArgs(Keys.Enter))
                Assert.Equal(before, IO.File.ReadAllText("sd/rom/all-games.ini"))
                Assert.StartsWith("The following error occurred: ", Seen(1).Substring(Seen(1).IndexOf(": ") + 2))
                Assert.Equal(2, Seen.Count)

                main.ListView1.Items("Alpha Game").Selected = True
                Answers(New Action(Of frmEditGame)(
                    Sub(dialog)
                        Assert.Equal("Editing game: Alpha Game", dialog.Text)
                        ' Alpha Game's large art is gone, yet the editor shows a picture and still
                        ' saves the rename.
                        Assert.NotNull(dialog.pbArtwork.Image)
                        dialog.txtGameName.Text = "Alpha Game Deluxe"
                        dialog.btnUpdate.PerformClick()
                    End Sub))
                Handle(main, "ListView1_KeyDown", Nothing, New KeyEventArgs(Keys.Enter))
                Assert.Contains("[Alpha Game Deluxe]", IO.File.ReadAllLines("sd/rom/all-games.ini"))
                Assert.Equal({"Alpha Game Deluxe", "Beta Game"}, Tiles(main))
            End Sub)
    End Sub

End Class
