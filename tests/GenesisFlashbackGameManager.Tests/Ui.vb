<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Test helper. Run works a test's steps on one STA thread, the program's UI thread for every
''' test, with the working directory in a new temp folder that holds a card stand-in "sd/"
''' (the Select Drive item "sd/ CARD"). The modal dialogs that open there are answered in order
''' from a WinForms Timer: a String presses the button with that text, an Action(Of Form) works the
''' dialog. Seen keeps each dialog's caption and message; a dialog with no answer left is closed.
''' The files that the program reads beside itself are put in the test host's folder meanwhile.
''' </summary>
Friend Module Ui
    Public ReadOnly Seen As New List(Of String)
    Private ReadOnly pending As New Queue(Of Object)
    Private ReadOnly answered As New List(Of Form)
    Private failure As Exception
    Private ReadOnly work As New Concurrent.BlockingCollection(Of Action)
    Private uiThread As Threading.Thread

    ''' <summary>
    ''' The program's My.Settings.
    ''' </summary>
    ReadOnly Property Settings As Global.GenesisFlashbackGameManager.My.MySettings
        Get
            Return Global.GenesisFlashbackGameManager.My.MySettings.Default
        End Get
    End Property

    ''' <summary>
    ''' The program's default form instances on the UI thread.
    ''' </summary>
    ReadOnly Property Forms As Object
        Get
            Return Global.GenesisFlashbackGameManager.My.MyProject.Forms
        End Get
    End Property

    Sub Run(steps As Action)
        Seen.Clear()
        pending.Clear()
        answered.Clear()
        Environment.CurrentDirectory = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        Directory.CreateDirectory("sd/rom")
        failure = Nothing
        Dim besideProgram = {"help.txt", "md_art_placeholder.png"}.Select(Function(name) Path.Combine(Application.StartupPath, name)).Where(Function(file) Not IO.File.Exists(file)).ToList()
        besideProgram.ForEach(Sub(file) IO.File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, Path.GetFileName(file)), file))
        If uiThread Is Nothing Then
            uiThread = New Threading.Thread(
                Sub()
                    Dim timer As New Timer With {.Interval = 100}
                    AddHandler timer.Tick, AddressOf AnswerDialog
                    timer.Start()
                    For Each item In work.GetConsumingEnumerable()
                        item()
                    Next
                End Sub) With {.IsBackground = True}
            uiThread.SetApartmentState(Threading.ApartmentState.STA)
            uiThread.Start()
        End If
        Dim done As New Threading.ManualResetEventSlim()
        work.Add(
            Sub()
                Try
                    steps()
                Catch ex As Exception
                    If failure Is Nothing Then failure = ex
                Finally
                    For Each field In Forms.GetType().GetFields()
                        TryCast(field.GetValue(Forms), Form)?.Dispose()
                    Next
                    done.Set()
                End Try
            End Sub)
        Dim ended = done.Wait(30000)
        besideProgram.ForEach(AddressOf IO.File.Delete)
        Assert.True(ended, "The test's steps did not end: " & String.Join(" | ", Seen))
        If failure IsNot Nothing Then Throw New Exception(failure.ToString() & vbNewLine & "Dialogs: " & String.Join(" | ", Seen), failure)
        Assert.Empty(pending)
    End Sub

    Sub Answers(ParamArray given() As Object)
        For Each answer In given
            pending.Enqueue(answer)
        Next
    End Sub

    Private Sub AnswerDialog(sender As Object, e As EventArgs)
        Dim dialog = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal AndAlso f.Visible AndAlso Not answered.Contains(f))
        If dialog Is Nothing Then Exit Sub
        answered.Add(dialog)
        Dim message = dialog.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        Seen.Add(dialog.Text & ": " & If(message Is Nothing, "", message.GetValue(dialog)))
        If pending.Count = 0 Then
            dialog.Close()
            Exit Sub
        End If
        ' Posted, not run here, so that a dialog that the answer opens is answered by a later tick.
        Dim given = pending.Dequeue()
        If TypeOf given Is String Then
            dialog.BeginInvoke(New Action(Sub() dialog.Controls.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = given).PerformClick()))
        Else
            dialog.BeginInvoke(New Action(
                Sub()
                    Try
                        DirectCast(given, [Delegate]).DynamicInvoke(dialog)
                    Catch ex As Exception
                        If failure Is Nothing Then failure = ex.GetBaseException()
                        dialog.Close()
                    End Try
                End Sub))
        End If
    End Sub

    ''' <summary>
    ''' Calls an object's own method, such as a form's event handler, by name.
    ''' </summary>
    Sub Handle(target As Object, method As String, ParamArray args() As Object)
        target.GetType().GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).Invoke(target, args)
    End Sub

    ''' <summary>
    ''' Drops a file on a form's control through the form's DragDrop handler.
    ''' </summary>
    Sub Drop(form As Object, handler As String, file As String)
        Handle(form, handler, Nothing, New DragEventArgs(New DataObject(DataFormats.FileDrop, {file}), 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
    End Sub

    ''' <summary>
    ''' Writes a game list to the card stand-in, with a ROM and box art for each game, and the
    ''' mount_sd.ini that keeps its offer away.
    ''' </summary>
    Sub WriteCard(ParamArray games() As String)
        Dim ini As New Text.StringBuilder()
        For Each game In games
            Dim file = "/rom/" & game.Replace(" ", "") & ".bin"
            ini.AppendLine("[" & game & "]").AppendLine("File=" & file).AppendLine("Platform=Genesis").AppendLine("Sort=" & game).AppendLine()
            IO.File.WriteAllText("sd/" & file, game)
            SaveImage("sd/" & file & ".png", Color.Blue)
            SaveImage("sd/" & file & ".s.png", Color.Blue)
        Next
        IO.File.WriteAllText("sd/rom/all-games.ini", ini.ToString())
        IO.File.WriteAllText("sd/mount_sd.ini", "[SD_Loader]" & vbNewLine & "FlashbackHD=2018")
    End Sub

    Sub SaveImage(file As String, fill As Color)
        Using picture As New Bitmap(60, 84), g = Graphics.FromImage(picture)
            g.Clear(fill)
            picture.Save(file, Imaging.ImageFormat.Png)
        End Using
    End Sub

    ''' <summary>
    ''' Shows the main window and opens the card stand-in's game list through "Open all-games.ini"
    ''' and "Use This Drive", as a user does, then answers the dialogs that follow.
    ''' </summary>
    Function OpenCard(ParamArray thenAnswers() As Object) As frmMain
        Dim main As frmMain = Forms.frmMain
        main.Show()
        Answers(New Action(Of frmDriveSelect)(AddressOf UseCard))
        Answers(thenAnswers)
        main.btnOpenIni.PerformClick()
        Return main
    End Function

    Sub UseCard(dialog As frmDriveSelect)
        PickCard(dialog)
        dialog.btnSelect.PerformClick()
    End Sub

    ''' <summary>
    ''' Chooses the card stand-in in Select Drive's list.
    ''' </summary>
    Sub PickCard(dialog As frmDriveSelect)
        dialog.lstDrives.Items.Add("sd/ CARD")
        dialog.lstDrives.SelectedIndex = dialog.lstDrives.Items.Count - 1
    End Sub

    ''' <summary>
    ''' Puts an xdg-open first on the PATH that writes what it is handed to the file it returns.
    ''' </summary>
    Function FakeOpener() As String
        Dim bin = Directory.CreateDirectory("bin").FullName
        Dim log = Path.Combine(bin, "opened.txt")
        IO.File.WriteAllText(Path.Combine(bin, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$@"" >> '" & log & "'" & vbLf)
        Process.Start("chmod", "+x '" & Path.Combine(bin, "xdg-open") & "'").WaitForExit()
        Environment.SetEnvironmentVariable("PATH", bin & ":" & Environment.GetEnvironmentVariable("PATH"))
        Return log
    End Function

    ''' <summary>
    ''' Waits up to five seconds for a condition, letting the UI thread's messages run.
    ''' </summary>
    Function WaitFor(condition As Func(Of Boolean)) As Boolean
        Dim watch = Stopwatch.StartNew()
        Do Until condition() OrElse watch.ElapsedMilliseconds > 5000
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
        Return condition()
    End Function

    Function Tiles(main As frmMain) As String()
        Return main.ListView1.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray()
    End Function
End Module
