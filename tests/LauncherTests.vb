<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The launcher's jobs, through Form1 and Dialog_FirstRun as the program joins them. The
''' program keeps config.ini and autoexec.cfg beside itself, so each test begins without them.
''' </summary>
Public Class LauncherTests
    Implements IDisposable

    ''' <summary>
    ''' Deleted before and after every test, so each test opens Form1 as on a first start unless it
    ''' saves settings itself by closing a form.
    ''' </summary>
    Private ReadOnly configIni As String = Path.Combine(Application.StartupPath, "config.ini")
    ''' <summary>
    ''' Deleted before each press of サーバー起動, so StartServer waits for the log of the new start and
    ''' never reads one from an earlier run.
    ''' </summary>
    Private Shared ReadOnly serverLog As String = Path.Combine(Application.StartupPath, "server.log")
    ''' <summary>
    ''' Four levels up from the test binaries; the tests find teeworlds_srv.exe here and, in
    ''' data\maps, the maps ctf1, dm1 and dm2.
    ''' </summary>
    Private Shared ReadOnly gameFolder As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "stubs", "game"))
    ''' <summary>
    ''' What Answers records for the error box: its title エラー, a space, then the box's text.
    ''' </summary>
    Private Const notFound As String = "エラー teeworlds_srv.exeが見つかりません。"

    ''' <summary>
    ''' xUnit builds a new instance for each test and disposes it after, so a config.ini is cleared
    ''' on both sides of every test.
    ''' </summary>
    Public Sub New()
        Dispose()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' File.Delete does nothing when the file is already gone, so the first call on a clean
        ' folder does not throw.
        File.Delete(configIni)
    End Sub

    ''' <summary>Opens Form1 on a first start, whose dialog is given this folder and OK.</summary>
    Private Shared Function FirstStart(answers As Answers, folder As String) As Form1
        ' Registered before Form1 exists, because the dialog opens while the form is shown and
        ' Show returns only once it has closed.
        answers.Answer("初期設定",
            Sub(shown)
                Dim dialog = DirectCast(shown, Dialog_FirstRun)
                dialog.TextBox_FirstRun.Text = folder
                dialog.FirstOKButton.PerformClick()
            End Sub)
        Dim form As New Form1()
        form.Show()
        Return form
    End Function

    ''' <summary>Both map lists, each in name order.</summary>
    Private Shared Function Maps(form As Form1) As String
        ' Each list is sorted, so the result does not depend on file order: three maps give
        ' "ctf1,dm1,dm2 / ctf1,dm1,dm2", and two empty lists give " / ".
        Return String.Join(" / ", {form.ComboBox_sv_map, form.ComboBoxMapselect}.Select(
            Function(list) String.Join(",", list.Items.Cast(Of String).OrderBy(Function(name) name))))
    End Function

    <Fact>
    Public Sub StartOpensTheMainFormWithTheFirstRunDialogOverIt()
        ' Read inside the reply, because the form is closed once Run returns.
        Dim tabs As String = Nothing, button As String = Nothing, image As Drawing.Size, icon As Drawing.Size
        Using answers As New Answers()
            ' The dialog is just closed; the main window is answered only after that, because
            ' Answers skips it while the modal dialog leaves it disabled. It has no owner and no
            ' message text, so its Seen entry ends with a bare space.
            answers.Answer("初期設定").Answer("Teeworlds Server Launcher",
                Sub(main)
                    Dim form1 = DirectCast(main, Form1)
                    tabs = String.Join(",", form1.Tabs.TabPages.Cast(Of TabPage).Select(Function(page) page.Text))
                    button = form1.Button_save.Text
                    image = form1.Button_save.Image.Size
                    icon = form1.Icon.Size
                    form1.Close()
                End Sub)
            ' Starts the program as its own Main would; Run returns when the main form closes.
            Call New Global.WindowsApplication1.My.MyApplication().Run(New String() {})
            Assert.Equal({"初期設定 Form1", "Teeworlds Server Launcher "}, answers.Seen.ToArray())
        End Using
        Assert.Equal("基本設定,ゲーム設定,マップ設定", tabs)
        Assert.Equal("サーバー起動", button)
        Assert.Equal(New Drawing.Size(16, 16), image)
        Assert.Equal(New Drawing.Size(16, 16), icon)
    End Sub

    ''' <summary>Sets every field of the three tabs, per-round switching on with a rotation.</summary>
    Private Shared Sub FillSettings(form As Form1)
        form.TextBox_sv_name.Text = "テスト server"
        form.TextBox_sv_port.Text = "8305"
        form.TextBox_password.Text = "pass"
        form.TextBox_rcon_password.Text = "rcon"
        form.NUD_sv_max_clients.Value = 8
        form.CheckBox_sv_register.Checked = False
        form.RadioButton_CTF.Checked = True
        form.NUD_sv_scorelimit.Value = 500
        form.NUD_sv_timelimit.Value = 15
        form.ComboBox_sv_map.Text = "dm2"
        form.CheckBox_roundsmap.Checked = True
        form.NUD_sv_rounds_per_map.Value = 2
        form.ListBox_sv_maprotation.Items.AddRange({"dm1", "ctf1"})
    End Sub

    <Fact>
    Public Sub SettingsAreKeptBetweenRuns()
        Using answers As New Answers()
            ' The first start gets no folder, so its dialog is closed and any error box dismissed.
            answers.Answer("初期設定").Answer("エラー")
            Dim first As New Form1()
            first.Show()
            FillSettings(first)
            ' Closing writes the settings to config.ini, which the second form reads.
            first.Close()
            ' Cleared, so that only the second start's windows are compared.
            answers.Seen.Clear()

            Dim second As New Form1()
            second.Show()
            ' First=False was kept: the saved folder is checked instead of asking for it.
            Assert.Equal({notFound, "初期設定 Form1"}, answers.Seen.ToArray())
            Assert.Equal("テスト server", second.TextBox_sv_name.Text)
            Assert.Equal("8305", second.TextBox_sv_port.Text)
            Assert.Equal("pass", second.TextBox_password.Text)
            Assert.Equal("rcon", second.TextBox_rcon_password.Text)
            Assert.Equal(8D, second.NUD_sv_max_clients.Value)
            Assert.False(second.CheckBox_sv_register.Checked)
            Assert.True(second.RadioButton_CTF.Checked)
            Assert.Equal(500D, second.NUD_sv_scorelimit.Value)
            Assert.Equal(15D, second.NUD_sv_timelimit.Value)
            Assert.Equal("dm2", second.ComboBox_sv_map.Text)
            Assert.True(second.CheckBox_roundsmap.Checked)
            Assert.Equal(2D, second.NUD_sv_rounds_per_map.Value)
            Assert.Equal({"dm1", "ctf1"}, second.ListBox_sv_maprotation.Items.Cast(Of String).ToArray())
            second.Close()
        End Using
    End Sub

    <Fact>
    Public Sub AnEmptyRotationComesBackEmpty()
        Using answers As New Answers()
            answers.Answer("初期設定").Answer("エラー")
            Dim first As New Form1()
            first.Show()
            first.CheckBox_roundsmap.Checked = True
            first.Close()
            Dim second As New Form1()
            second.Show()
            Assert.True(second.CheckBox_roundsmap.Checked)
            ' An empty rotation saved with switching on must load as a list with no items.
            Assert.Empty(second.ListBox_sv_maprotation.Items)
            second.Close()
        End Using
    End Sub

    <Fact>
    Public Sub FirstRunSetupFillsTheMapListsFromTheChosenFolderOnly()
        ' After each OK press, the dialog's visibility and its owner's two lists; for instance
        ' True with two empty lists reads "True  / ".
        Dim outcomes As New List(Of String), result As DialogResult
        ' The server alone, without data\maps.
        Dim serverOnly = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "launcher-tests-server")).FullName
        ' Overwritten, so a copy left by an earlier run does not fail the test.
        File.Copy(Path.Combine(gameFolder, "teeworlds_srv.exe"), Path.Combine(serverOnly, "teeworlds_srv.exe"), True)
        Using answers As New Answers()
            answers.Answer("エラー").Answer("Browse For Folder",
                Sub(browser) browser.Controls.OfType(Of Button).First(Function(button) button.Text = "OK").PerformClick())
            answers.Answer("初期設定",
                Sub(shown)
                    Dim dialog = DirectCast(shown, Dialog_FirstRun)
                    ' The data folder, an empty path, and the server without maps. The Seen
                    ' assertion shows two error boxes over these three presses, and after every
                    ' one the dialog stays open with both lists empty.
                    For Each folder In {Path.Combine(gameFolder, "data"), "", serverOnly}
                        dialog.TextBox_FirstRun.Text = folder
                        dialog.FirstOKButton.PerformClick()
                        outcomes.Add(dialog.Visible & " " & Maps(DirectCast(dialog.Owner, Form1)))
                    Next
                    ' Set before the browse button, so the folder browser, answered with its OK
                    ' button, returns the stub game folder.
                    dialog.FBD_FirstRun.SelectedPath = gameFolder
                    dialog.FirstFSButtom.PerformClick()
                    dialog.FirstOKButton.PerformClick()
                    ' Read here, while the closed dialog is still at hand.
                    result = dialog.DialogResult
                End Sub)
            Dim form As New Form1()
            form.Show()
            Assert.Equal({"初期設定 Form1", notFound, notFound, "Browse For Folder "}, answers.Seen.ToArray())
            Assert.Equal({"True  / ", "True  / ", "True  / "}, outcomes.ToArray())
            Assert.Equal(DialogResult.OK, result)
            ' Only the folder finally accepted fills the lists; the rejected ones left nothing
            ' behind.
            Assert.Equal("ctf1,dm1,dm2 / ctf1,dm1,dm2", Maps(form))
            form.Close()
        End Using
        Directory.Delete(serverOnly, True)
    End Sub

    <Fact>
    Public Sub MapListsAreFilledAtAStartAndOnUpdate()
        Dim folder = Path.Combine(Path.GetTempPath(), "launcher-tests-game")
        ' A temporary copy, so maps can be added and removed without touching the stub folder.
        FileIO.FileSystem.CopyDirectory(gameFolder, folder, True)
        Try
            Using answers As New Answers()
                ' The first start saves this folder, so the second start below checks it and opens
                ' no windows.
                FirstStart(answers, folder).Close()
                answers.Seen.Clear()
                Dim form As New Form1()
                form.Show()
                Assert.Empty(answers.Seen.ToArray())
                Assert.Equal("ctf1,dm1,dm2 / ctf1,dm1,dm2", Maps(form))
                ' An empty file is enough; the lists follow the .map file names.
                File.WriteAllText(Path.Combine(folder, "data", "maps", "ctf2.map"), "")
                ' PerformClick acts only on a button that can be selected, so its tab is shown
                ' first.
                form.Tabs.SelectedTab = form.TabMap
                form.ButtonAdditems.PerformClick()
                Assert.Equal("ctf1,ctf2,dm1,dm2 / ctf1,ctf2,dm1,dm2", Maps(form))
                ' A folder that holds the server without data\maps lists no maps.
                Directory.Delete(Path.Combine(folder, "data", "maps"), True)
                form.ButtonAdditems.PerformClick()
                Assert.Equal(" / ", Maps(form))
                form.Close()
                Dim listed As String = Nothing
                answers.Answer("Teeworlds Server Launcher",
                    Sub(main)
                        listed = Maps(DirectCast(main, Form1))
                        main.Close()
                    End Sub)
                ' A full start after the maps were removed must still list nothing.
                Call New Global.WindowsApplication1.My.MyApplication().Run(New String() {})
                Assert.Equal(" / ", listed)
            End Using
        Finally
            Directory.Delete(folder, True)
        End Try
    End Sub

    ''' <summary>Raises the list's own mouse event in the middle of a row.</summary>
    Private Shared Sub Mouse(list As ListBox, handler As String, row As Integer)
        ' x is 5 pixels in, and y is the middle of the row; with an ItemHeight of 13, row 1 gives
        ' 13 + 6 = 19.
        Dim e As New MouseEventArgs(MouseButtons.Left, 1, 5, row * list.ItemHeight + list.ItemHeight \ 2, 0)
        ' These handlers are protected on Control; Invoke dispatches to the ListBox's own override
        ' and raises its events.
        GetType(Control).GetMethod(handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(list, {e})
    End Sub

    <Fact>
    Public Sub RotationIsEditedWhilePerRoundSwitchingIsOn()
        Using answers As New Answers()
            Dim form = FirstStart(answers, gameFolder)
            form.Tabs.SelectedTab = form.TabMap
            Dim rotationControls As Control() = {form.NUD_sv_rounds_per_map, form.ListBox_sv_maprotation, form.ComboBoxMapselect, form.ButtonMapadd, form.ButtonMapdel}
            form.CheckBox_roundsmap.Checked = True
            Assert.All(rotationControls, Sub(control) Assert.True(control.Enabled))
            Dim list = form.ListBox_sv_maprotation
            ' ctf1 goes in twice, giving dm1, ctf1, dm2, ctf1.
            For Each map In {"dm1", "ctf1", "dm2", "ctf1"}
                form.ComboBoxMapselect.SelectedItem = map
                form.ButtonMapadd.PerformClick()
            Next
            ' A press gives the list the focus, then selects the row.
            list.Focus()
            ' A press and release on row 1 select the first ctf1, and 削除 removes only that row.
            Mouse(list, "OnMouseDown", 1)
            Mouse(list, "OnMouseUp", 1)
            form.ButtonMapdel.PerformClick()
            Assert.Equal({"dm1", "dm2", "ctf1"}, list.Items.Cast(Of String).ToArray())
            ' The press on 削除 took the focus; the next one on the list gives it back.
            form.ButtonMapdel.Focus()
            list.Focus()
            ' Dragging from row 0 to row 1 moves dm1 below dm2.
            Mouse(list, "OnMouseDown", 0)
            Mouse(list, "OnMouseMove", 1)
            Mouse(list, "OnMouseUp", 1)
            Assert.Equal({"dm2", "dm1", "ctf1"}, list.Items.Cast(Of String).ToArray())
            ' The selection followed dm1 to its new row, so dm1 is the one deleted.
            form.ButtonMapdel.PerformClick()
            Assert.Equal({"dm2", "ctf1"}, list.Items.Cast(Of String).ToArray())
            form.CheckBox_roundsmap.Checked = False
            Assert.All(rotationControls, Sub(control) Assert.False(control.Enabled))
            form.Close()
        End Using
    End Sub

    ''' <summary>Presses サーバー起動 and returns the log of the server it starts.</summary>
    Private Shared Function StartServer(form As Form1) As String()
        File.Delete(serverLog)
        form.Button_save.PerformClick()
        Dim waited = Stopwatch.StartNew()
        ' Polls every 50 ms until the log exists and has content, for at most 20 s; if it never
        ' appears, ReadAllLines throws.
        While Not (File.Exists(serverLog) AndAlso New FileInfo(serverLog).Length > 0) AndAlso waited.Elapsed.TotalSeconds < 20
            Threading.Thread.Sleep(50)
        End While
        Return File.ReadAllLines(serverLog)
    End Function

    <Fact>
    Public Sub StartWritesAutoexecAndStartsTheServer()
        Dim autoexec = Path.Combine(Application.StartupPath, "autoexec.cfg")
        ' Restored in Finally, since the test changes the process's working folder.
        Dim workingFolder = Environment.CurrentDirectory
        Using answers As New Answers()
            Dim form = FirstStart(answers, gameFolder)
            ' Started, as the README starts it, from the program's folder.
            Environment.CurrentDirectory = Application.StartupPath
            Try
                FillSettings(form)
                form.RadioButton_TDM.Checked = True
                ' Blank strings stand for autoexec's blank lines; the log leaves them out, hence
                ' the filter. Index 7 is the game type line.
                Dim settings = {"sv_name ""テスト server""", "sv_port 8305", "password pass", "sv_rcon_password rcon",
                    "sv_max_clients 8", "sv_register 0", "", "sv_gametype tdm", "sv_scorelimit 500", "sv_timelimit 15", "", "sv_map dm2"}
                ' Each map is followed by a space, so the quoted list ends in one.
                Dim rotation = {"sv_maprotation ""dm1 ctf1 """, "sv_rounds_per_map 2"}
                Dim report = "server started with the settings of autoexec.cfg:"
                Assert.Equal({report}.Concat(settings.Concat(rotation).Where(Function(line) line <> "")).ToArray(), StartServer(form))
                Assert.Equal(settings.Concat(rotation).ToArray(), File.ReadAllLines(autoexec))

                ' With switching off, both rotation lines are left out of autoexec.
                form.CheckBox_roundsmap.Checked = False
                form.RadioButton_DM.Checked = True
                settings(7) = "sv_gametype dm"
                Assert.Equal({report}.Concat(settings.Where(Function(line) line <> "")).ToArray(), StartServer(form))
                Assert.Equal(settings, File.ReadAllLines(autoexec))

                answers.Answer("エラー").Seen.Clear()
                ' The data folder lacks the server. The not-found box is then followed by the
                ' first-run dialog, which is still handed the stub folder by FirstStart's answer.
                form.TextBoxTeeFolder.Text = Path.Combine(gameFolder, "data")
                form.Button_save.PerformClick()
                Assert.Equal({notFound, "初期設定 Form1"}, answers.Seen.ToArray())
                form.Close()
            Finally
                Environment.CurrentDirectory = workingFolder
                File.Delete(autoexec)
                File.Delete(serverLog)
            End Try
        End Using
    End Sub
End Class
