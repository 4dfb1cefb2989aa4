''' <summary>
''' Drives the Set Up This Drive path from Open all-games.ini. SetUpCard picks the sd/ folder in
''' Select Drive and presses Create, and each test answers the dialogs that follow through Ui's
''' queue. The first test checks that setup writes an empty game list and mount_sd.ini and opens
''' them, and that a game can then be added. The second checks that a drive with an existing list is
''' refused and its list left unchanged.
''' </summary>
Public Class SetUpDriveTests

    ''' <summary>
    ''' The returned answer runs on the open Select Drive dialog. Once Create has been handled,
    ''' afterwards can act on the same dialog; Nothing skips that step.
    ''' </summary>
    Shared Function SetUpCard(afterwards As Action(Of frmDriveSelect)) As Action(Of frmDriveSelect)
        Return Sub(dialog)
                   PickCard(dialog)
                   dialog.btnCreate.PerformClick()
                   afterwards?.Invoke(dialog)
               End Sub
    End Function

    <Fact>
    Sub SetUpThisDriveCreatesAnEmptyGameListThatGamesCanBeAddedTo()
        Ui.Run(
            Sub()
                ' Without sd/rom, setup has to create the folder itself.
                Directory.Delete("sd/rom")
                Dim main As frmMain = Forms.frmMain
                main.Show()
                ' Queued in the order the dialogs open: Select Drive, then Set Up New Drive, then
                ' the confirmation answered with its Yes button.
                Answers(SetUpCard(Nothing),
                        New Action(Of frmSetupNewDrive)(
                            Sub(setUp)
                                Assert.Contains("sd/", setUp.lblInfo.Text)
                                setUp.btnSetUp.PerformClick()
                            End Sub),
                        "Yes")
                main.btnOpenIni.PerformClick()

                Assert.Equal("", IO.File.ReadAllText("sd/rom/all-games.ini"))
                Assert.True(IO.File.Exists("sd/mount_sd.ini"))
                Assert.Equal("Using 'all-games.ini' from sd/", main.tsslDrive.Text)
                Assert.Equal("0 games", main.tsslGameCount.Text)
                Assert.Empty(Application.OpenForms.OfType(Of frmDriveSelect)())

                Answers(AddEditGameTests.AddGame(AddEditGameTests.NewRom("Alpha.bin", 1000), Nothing))
                main.btnAddGame.PerformClick()
                Assert.Equal({"Alpha"}, Tiles(main))
                Assert.Equal("[Alpha]", IO.File.ReadAllLines("sd/rom/all-games.ini")(1))
            End Sub)
    End Sub

    <Fact>
    Sub SetUpThisDriveRefusesADriveThatHasAGameList()
        Ui.Run(
            Sub()
                WriteCard("Alpha Game")
                Dim before = IO.File.ReadAllText("sd/rom/all-games.ini")
                Dim main As frmMain = Forms.frmMain
                main.Show()
                ' Select Drive stays open after the error, so Cancel closes it; OK dismisses the
                ' error message.
                Answers(SetUpCard(Sub(dialog) dialog.btnCancel.PerformClick()), "OK")
                main.btnOpenIni.PerformClick()

                ' Seen(0) is Select Drive, so the error is the second dialog recorded.
                Assert.Equal("Error: An 'all-games.ini' already exists on the selected disk. Please choose another drive.", Seen(1))
                Assert.Equal(before, IO.File.ReadAllText("sd/rom/all-games.ini"))
                Assert.Equal("Ready", main.tsslDrive.Text)
            End Sub)
    End Sub

End Class
