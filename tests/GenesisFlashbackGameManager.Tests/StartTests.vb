''' <summary>
''' Checks the main window's startup and shutdown. The saved location, size, window state and
''' clean-name option in My.Settings are applied when the application creates its main form, and
''' closing the form writes the new bounds back.
''' </summary>
Public Class StartTests

    <Fact>
    Sub StartOpensFrmMainAtSavedBoundsAndClosingSavesThem()
        Ui.Run(
            Sub()
                Settings.frmMain_Location = New Point(40, 30)
                Settings.frmMain_Size = New Size(1100, 720)
                Settings.frmMain_WindowState = FormWindowState.Normal
                Settings.frmMain_tsmiCleanGameName = True

                Dim app = Global.GenesisFlashbackGameManager.My.MyProject.Application
                ' OnCreateMainForm and MainForm are not public, so both are reached by reflection.
                Handle(app, "OnCreateMainForm")
                Dim main As frmMain = app.GetType().GetProperty("MainForm", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(app)
                ' The created form must be the default instance that the other tests reach through
                ' Forms.frmMain.
                Assert.Same(Forms.frmMain, main)

                main.Show()
                Assert.Equal("Genesis Flashback HD (2018) Game Manager 0.3.2 by alralix", main.Text)
                Assert.Equal(New Point(40, 30), main.Location)
                Assert.Equal(New Size(1100, 720), main.Size)
                Assert.True(main.tsmiCleanGameName.Checked)
                Assert.Equal("Ready", main.tsslDrive.Text)
                Assert.Equal("0 games", main.tsslGameCount.Text)

                main.Location = New Point(60, 50)
                main.Size = New Size(1050, 710)
                ' Closing is the only step here that can write the new bounds to the settings.
                main.Close()
                Assert.Equal(New Point(60, 50), Settings.frmMain_Location)
                Assert.Equal(New Size(1050, 710), Settings.frmMain_Size)
                Assert.Equal(FormWindowState.Normal, Settings.frmMain_WindowState)
            End Sub)
    End Sub

End Class
