<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The launcher's jobs, through Form1 and Dialog_FirstRun as the program joins them. The
''' program keeps config.ini and autoexec.cfg beside itself, so each test begins without them.
''' </summary>
Public Class LauncherTests
    Implements IDisposable

    Private ReadOnly configIni As String = Path.Combine(Application.StartupPath, "config.ini")

    Public Sub New()
        Dispose()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        File.Delete(configIni)
    End Sub

    <Fact>
    Public Sub StartOpensTheMainFormWithTheFirstRunDialogOverIt()
        Dim tabs As String = Nothing, button As String = Nothing, image As Drawing.Size, icon As Drawing.Size
        Using answers As New Answers()
            answers.Answer("初期設定").Answer("Teeworlds Server Launcher",
                Sub(main)
                    Dim form1 = DirectCast(main, Form1)
                    tabs = String.Join(",", form1.Tabs.TabPages.Cast(Of TabPage).Select(Function(page) page.Text))
                    button = form1.Button_save.Text
                    image = form1.Button_save.Image.Size
                    icon = form1.Icon.Size
                    form1.Close()
                End Sub)
            Call New Global.WindowsApplication1.My.MyApplication().Run(New String() {})
            Assert.Equal({"初期設定 Form1", "Teeworlds Server Launcher "}, answers.Seen)
        End Using
        Assert.Equal("基本設定,ゲーム設定,マップ設定", tabs)
        Assert.Equal("サーバー起動", button)
        Assert.Equal(New Drawing.Size(16, 16), image)
        Assert.Equal(New Drawing.Size(16, 16), icon)
    End Sub

    <Fact>
    Public Sub SettingsAreKeptBetweenRuns()
        Using answers As New Answers()
            answers.Answer("初期設定").Answer("エラー")
            Dim first As New Form1()
            first.Show()
            first.TextBox_sv_name.Text = "テスト server"
            first.TextBox_sv_port.Text = "8305"
            first.TextBox_password.Text = "pass"
            first.TextBox_rcon_password.Text = "rcon"
            first.NUD_sv_max_clients.Value = 8
            first.CheckBox_sv_register.Checked = False
            first.RadioButton_CTF.Checked = True
            first.NUD_sv_scorelimit.Value = 500
            first.NUD_sv_timelimit.Value = 15
            first.ComboBox_sv_map.Text = "ctf2"
            first.CheckBox_roundsmap.Checked = True
            first.NUD_sv_rounds_per_map.Value = 3
            first.ListBox_sv_maprotation.Items.AddRange({"dm1", "ctf2", "dm2"})
            first.Close()
            answers.Seen.Clear()

            Dim second As New Form1()
            second.Show()
            ' First=False was kept: the saved folder is checked instead of asking for it.
            Assert.Equal({"エラー teeworlds_srv.exeが見つかりません。", "初期設定 Form1"}, answers.Seen)
            Assert.Equal("テスト server", second.TextBox_sv_name.Text)
            Assert.Equal("8305", second.TextBox_sv_port.Text)
            Assert.Equal("pass", second.TextBox_password.Text)
            Assert.Equal("rcon", second.TextBox_rcon_password.Text)
            Assert.Equal(8D, second.NUD_sv_max_clients.Value)
            Assert.False(second.CheckBox_sv_register.Checked)
            Assert.True(second.RadioButton_CTF.Checked)
            Assert.Equal(500D, second.NUD_sv_scorelimit.Value)
            Assert.Equal(15D, second.NUD_sv_timelimit.Value)
            Assert.Equal("ctf2", second.ComboBox_sv_map.Text)
            Assert.True(second.CheckBox_roundsmap.Checked)
            Assert.Equal(3D, second.NUD_sv_rounds_per_map.Value)
            Assert.Equal({"dm1", "ctf2", "dm2"}, second.ListBox_sv_maprotation.Items.Cast(Of String))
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
            Assert.Empty(second.ListBox_sv_maprotation.Items)
            second.Close()
        End Using
    End Sub
End Class
