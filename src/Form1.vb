' Edits a Teeworlds server's settings in a form, keeps them in config.ini beside the program, and
' starts the server. Load reads each key into the controls with the kernel32 profile functions,
' and Closing writes the same keys back, so both must use the same section and key names.
' gametype, the rotation list and the two selection fields are shared state that the event
' handlers fill and that is read when settings are saved. The folder in TextBoxTeeFolder must hold
' teeworlds_srv.exe; Load, the refresh button and the start button all check for it and fall back
' to Dialog_FirstRun. Starting writes autoexec.cfg in the program folder, then launches the
' server.
Imports System.Text 'for StringBuilder
Imports System.Runtime.InteropServices 'DLLのインポートに必要
Imports System.IO
Public Class Form1

    '下⇓追加+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

    Dim myLeft As Integer      '座標
    Dim myTop As Integer       '座標
    Dim myWidth As Integer     '座標
    Dim myHeight As Integer    '座標
    Dim myTxt As String        '座標と基本情報を記録するテキスト
    Dim iniFileName As String  'INI関連
    ''' <summary>
    ''' Keeps its initial True when config.ini is missing, so Load shows Dialog_FirstRun. Load then
    ''' clears it and Closing saves it, so the dialog appears only once.
    ''' </summary>
    Dim FirstRun As Boolean = True '初回起動確認
    ''' <summary>
    ''' Holds "dm", "tdm" or "ctf" as set by the radio button handlers, and is written both to the
    ''' ini and to autoexec.cfg.
    ''' </summary>
    Dim gametype As String 'ゲームタイプ記録用
    Dim CheckedRegister As Boolean 'checkedRegister記録用
    Dim CheckedRoundsPM As Boolean 'checkedRoundsPM記録用
    Dim maplist As String 'maplist記録用
    Dim maprotation As String 'maprotation記録用
    ''' <summary>
    ''' Index of the rotation row under the mouse at MouseDown. MouseUp moves that row and
    ''' ButtonMapdel removes it.
    ''' </summary>
    Dim maprotationSelectNo As Integer  'maprotationの選択を記録用
    ''' <summary>
    ''' Set on entering the rotation list and cleared after one deletion, so each further delete
    ''' needs the list to be entered again.
    ''' </summary>
    Dim maprotationFocus As Boolean = False  'maprotationにフォーカスしてるか記録用
    Dim TeeFolder As String 'Teeworldsフォルダを記録

    ' iniファイル読み込み用DLL API 定義
    Public Declare Auto Function GetPrivateProfileString Lib "KERNEL32.DLL" (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As System.Text.StringBuilder, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    ' iniファイル書き込み用DLL API 定義
    Public Declare Function WritePrivateProfileString Lib "KERNEL32.DLL" (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
    ' iniファイル数値読み込み用DLL API 定義
    Public Declare Auto Function GetPrivateProfileInt Lib "KERNEL32.DLL" (ByVal lpAppName As String, ByVal lpKeyName As String, ByVal nDefault As Integer, ByVal lpFileName As String) As Integer

    'フォームを閉じるときの処理
    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        Dim ret As Integer
        Dim map As String
        Dim maps As String = ""

        If CheckBox_roundsmap.Checked Then 'checkedにチェックが入ってたら
            For Each map In Me.ListBox_sv_maprotation.Items 'ListBox_sv_maprotationのデータをmaplistに
                ' Every map is followed by one space, e.g. "dm1 dm2 ". Load splits on spaces and
                ' skips the empty names, so map names must not contain spaces.
                maps = maps & map & " "
            Next map
        End If
        ' Every value is stored as text: checkboxes as "True"/"False" and NumericUpDown values as
        ' their numbers, which Load converts back under the same keys.
        ret = WritePrivateProfileString("Program", "TeeFolder", TextBoxTeeFolder.Text, iniFileName)
        ret = WritePrivateProfileString("Program", "First", FirstRun.ToString, iniFileName)
        'Main
        ret = WritePrivateProfileString("srvCfgMain", "sv_name", TextBox_sv_name.Text, iniFileName)
        ret = WritePrivateProfileString("srvCfgMain", "sv_port", TextBox_sv_port.Text, iniFileName)
        ret = WritePrivateProfileString("srvCfgMain", "password", TextBox_password.Text, iniFileName)
        ret = WritePrivateProfileString("srvCfgMain", "rcon_password", TextBox_rcon_password.Text, iniFileName)
        ret = WritePrivateProfileString("srvCfgMain", "sv_max_clients", NUD_sv_max_clients.Value, iniFileName)
        ret = WritePrivateProfileString("srvCfgMain", "sv_register", CheckBox_sv_register.Checked, iniFileName)
        'Game
        ret = WritePrivateProfileString("srvCfgGame", "sv_gametype", gametype, iniFileName)
        ret = WritePrivateProfileString("srvCfgGame", "sv_scorelimit", NUD_sv_scorelimit.Value, iniFileName)
        ret = WritePrivateProfileString("srvCfgGame", "sv_timelimit", NUD_sv_timelimit.Value, iniFileName)
        'Map
        ret = WritePrivateProfileString("srvCfgMap", "sv_map", ComboBox_sv_map.Text, iniFileName)
        ret = WritePrivateProfileString("srvCfgMap", "roundspermap", CheckBox_roundsmap.Checked, iniFileName)
        ret = WritePrivateProfileString("srvCfgMap", "sv_rounds_per_map", NUD_sv_rounds_per_map.Value, iniFileName)
        ' When rotation is off, maps stays empty and an empty sv_maprotation is stored. Load
        ' ignores it because it reads the rotation only when roundspermap is True.
        ret = WritePrivateProfileString("srvCfgMap", "sv_maprotation", maps, iniFileName)

    End Sub

    'フォームを開くときの処理
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '＜INI準備＞
        Dim ret As Integer                  'iniファイル操作用
        iniFileName = "config.ini"          'INIファイル名設定
        ' StartupPath is the folder of the running exe; a path without a trailing "\" gets one
        ' before "config.ini" is appended.
        Dim filePath As String = Application.StartupPath
        Dim map As String

        '末尾に\がない場合は付け足す
        If filePath.EndsWith("\") = False Then
            filePath = filePath & "\"
        End If

        '結合
        iniFileName = filePath & iniFileName

        'チェック
        If System.IO.File.Exists(iniFileName) Then

            'データ読み込み準備
            Dim sb As New System.Text.StringBuilder 'iniファイル操作用
            ' The capacity is passed as nSize, so a longer value is cut to 255 characters plus the
            ' terminator. The rotation is read with a larger one.
            sb.Capacity = 256                       'iniファイル操作用

            '数値データの読み込み
            NUD_sv_max_clients.Value = GetPrivateProfileInt("srvCfgMain", "sv_max_clients", 0, iniFileName)
            NUD_sv_scorelimit.Value = GetPrivateProfileInt("srvCfgGame", "sv_scorelimit", 0, iniFileName)
            NUD_sv_timelimit.Value = GetPrivateProfileInt("srvCfgGame", "sv_timelimit", 0, iniFileName)
            NUD_sv_rounds_per_map.Value = GetPrivateProfileInt("srvCfgMap", "sv_rounds_per_map", 0, iniFileName)

            '現在の値をテキストボックスへ
            ret = GetPrivateProfileString("Program", "TeeFolder", "", sb, sb.Capacity, iniFileName)
            TextBoxTeeFolder.Text = sb.ToString

            ret = GetPrivateProfileString("Program", "First", "", sb, sb.Capacity, iniFileName)
            ' The text "True" or "False" written by Closing is converted to Boolean here.
            ' sv_register and roundspermap are read back the same way.
            FirstRun = sb.ToString

            'Main
            ret = GetPrivateProfileString("srvCfgMain", "sv_name", "", sb, sb.Capacity, iniFileName)
            TextBox_sv_name.Text = sb.ToString
            ret = GetPrivateProfileString("srvCfgMain", "sv_port", "", sb, sb.Capacity, iniFileName)
            TextBox_sv_port.Text = sb.ToString
            ret = GetPrivateProfileString("srvCfgMain", "password", "", sb, sb.Capacity, iniFileName)
            TextBox_password.Text = sb.ToString
            ret = GetPrivateProfileString("srvCfgMain", "rcon_password", "", sb, sb.Capacity, iniFileName)
            TextBox_rcon_password.Text = sb.ToString
            ret = GetPrivateProfileString("srvCfgMain", "sv_register", "", sb, sb.Capacity, iniFileName)
            CheckedRegister = sb.ToString
            CheckBox_sv_register.Checked = CheckedRegister
            'Game
            ret = GetPrivateProfileString("srvCfgGame", "sv_gametype", "", sb, sb.Capacity, iniFileName)
            gametype = sb.ToString
            ' Any other stored value, including an empty one, selects DM. Each radio button's
            ' CheckedChanged handler then stores its own code in gametype.
            If gametype = "ctf" Then
                RadioButton_CTF.Checked = True
            ElseIf gametype = "tdm" Then
                RadioButton_TDM.Checked = True
            Else
                RadioButton_DM.Checked = True
            End If
            'Map
            ret = GetPrivateProfileString("srvCfgMap", "sv_map", "", sb, sb.Capacity, iniFileName)
            ComboBox_sv_map.Text = sb.ToString
            ret = GetPrivateProfileString("srvCfgMap", "roundspermap", "", sb, sb.Capacity, iniFileName)
            CheckedRoundsPM = sb.ToString
            ' A change here raises CheckBox_roundsmap_CheckedChanged, which enables or disables
            ' the rotation controls to match.
            CheckBox_roundsmap.Checked = CheckedRoundsPM
            If CheckBox_roundsmap.Checked = True Then
                sb.Capacity = 32767 ' a rotation of many maps is longer than 255 characters
                ret = GetPrivateProfileString("srvCfgMap", "sv_maprotation", "", sb, sb.Capacity, iniFileName)
                For Each map In sb.ToString.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
                    Me.ListBox_sv_maprotation.Items.Add(map)
                Next
            End If

        End If

        ' When config.ini was missing, no key was read and FirstRun is still True, so the first
        ' start always shows the dialog.
        If FirstRun = True Then
            'iniが存在してない時 or 初回起動時
            Dim frm As New Dialog_FirstRun

            ' 所有者を設定 
            frm.Owner = Me

            ' ダイアログ表示 
            frm.ShowDialog()

            ' Cleared so that Closing stores "False" and the next Load takes the map-listing
            ' branch.
            FirstRun = False

        Else
            'マップの一覧

            '存在を確認
            If System.IO.File.Exists(TextBoxTeeFolder.Text & "\teeworlds_srv.exe") Then
                ' Both combo boxes are refilled from the same files. Each top-level "*.map" in
                ' data\maps is listed by its name without the extension, e.g. "dm1.map" gives
                ' "dm1".
                ComboBox_sv_map.Items.Clear()
                ComboBoxMapselect.Items.Clear()
                ' If data\maps is missing, both lists stay empty after the clear.
                If My.Computer.FileSystem.DirectoryExists(TextBoxTeeFolder.Text & "\data\maps\") Then
                    For Each foundFile As String In My.Computer.FileSystem.GetFiles(
                        TextBoxTeeFolder.Text & "\data\maps\", Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly, "*.map")
                        ComboBox_sv_map.Items.Add(System.IO.Path.GetFileNameWithoutExtension(foundFile))
                        ComboBoxMapselect.Items.Add(System.IO.Path.GetFileNameWithoutExtension(foundFile))
                    Next
                End If
            Else
                ' Without the server exe, Dialog_FirstRun is shown modally with this form as
                ' owner, and Load continues after it closes.
                MsgBox("teeworlds_srv.exeが見つかりません。", MsgBoxStyle.OkOnly, "エラー")

                Dim frm As New Dialog_FirstRun

                ' 所有者を設定 
                frm.Owner = Me

                ' ダイアログ表示 
                frm.ShowDialog()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the two map lists the same way Load does, reading the folder from TextBoxTeeFolder
    ''' on each click, so a changed folder takes effect here.
    ''' </summary>
    Private Sub ButtonAdditems_Click(sender As Object, e As EventArgs) Handles ButtonAdditems.Click
        'マップの一覧

        '存在を確認
        If System.IO.File.Exists(TextBoxTeeFolder.Text & "\teeworlds_srv.exe") Then
            ComboBox_sv_map.Items.Clear()
            ComboBoxMapselect.Items.Clear()
            If My.Computer.FileSystem.DirectoryExists(TextBoxTeeFolder.Text & "\data\maps\") Then
                For Each foundFile As String In My.Computer.FileSystem.GetFiles(
                    TextBoxTeeFolder.Text & "\data\maps\", Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly, "*.map")
                    ComboBox_sv_map.Items.Add(System.IO.Path.GetFileNameWithoutExtension(foundFile))
                    ComboBoxMapselect.Items.Add(System.IO.Path.GetFileNameWithoutExtension(foundFile))
                Next
            End If
        Else
            MsgBox("teeworlds_srv.exeが見つかりません。", MsgBoxStyle.OkOnly, "エラー")

            Dim frm As New Dialog_FirstRun

            ' 所有者を設定 
            frm.Owner = Me

            ' ダイアログ表示 
            frm.ShowDialog()
        End If
    End Sub

    '上⇑追加++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++

    '設定保存
    Private Sub RadioButton_DM_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_DM.CheckedChanged
        ' Only the button that becomes checked writes gametype. The button being unchecked also
        ' raises CheckedChanged but is ignored.
        If RadioButton_DM.Checked = True Then
            gametype = "dm"
        End If
    End Sub
    Private Sub RadioButton_TDM_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_TDM.CheckedChanged
        If RadioButton_TDM.Checked = True Then
            gametype = "tdm"
        End If
    End Sub
    Private Sub RadioButton_CTF_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_CTF.CheckedChanged
        If RadioButton_CTF.Checked = True Then
            gametype = "ctf"
        End If
    End Sub

    'CheckBox_roundsmapにチェックが入ったら
    Private Sub CheckBox_roundsmap_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_roundsmap.CheckedChanged
        ' The five rotation controls are switched together, so the rotation can be edited only
        ' while rounds-per-map is on.
        If CheckBox_roundsmap.Checked = True Then
            NUD_sv_rounds_per_map.Enabled = True
            ListBox_sv_maprotation.Enabled = True
            ComboBoxMapselect.Enabled = True
            ButtonMapadd.Enabled = True
            ButtonMapdel.Enabled = True
        Else
            NUD_sv_rounds_per_map.Enabled = False
            ListBox_sv_maprotation.Enabled = False
            ComboBoxMapselect.Enabled = False
            ButtonMapadd.Enabled = False
            ButtonMapdel.Enabled = False
        End If
    End Sub

    Private Sub ButtonMapadd_Click(sender As Object, e As EventArgs) Handles ButtonMapadd.Click
        ' Adds whatever text the combo box shows, including typed or empty text, with no check for
        ' duplicates.
        ListBox_sv_maprotation.Items.Add(ComboBoxMapselect.Text)
    End Sub

    Private Sub ButtonMapdel_Click(sender As Object, e As EventArgs) Handles ButtonMapdel.Click
        ' For example, with three rows index 2 removes the last row, while index 3 or -1 removes
        ' nothing.
        If maprotationFocus = True AndAlso maprotationSelectNo >= 0 AndAlso maprotationSelectNo < ListBox_sv_maprotation.Items.Count Then
            ListBox_sv_maprotation.Items.RemoveAt(maprotationSelectNo)
            maprotationFocus = False
        End If
    End Sub


    Private Sub ListBox_sv_maprotation_Enter(sender As Object, e As EventArgs) Handles ListBox_sv_maprotation.Enter
        maprotationFocus = True
    End Sub

    ''' <summary>
    ''' Records the selected index when the button goes down. MouseUp compares it with the index at
    ''' release to detect a drag.
    ''' </summary>
    Private Sub ListBox_sv_maprotation_MouseDown(sender As Object, e As EventArgs) Handles ListBox_sv_maprotation.MouseDown
        Dim lb As ListBox = DirectCast(sender, ListBox)
        maprotationSelectNo = lb.SelectedIndex

    End Sub
    Private Sub ListBox_sv_maprotation_MouseUp(sender As Object, e As EventArgs) Handles ListBox_sv_maprotation.MouseUp
        Dim lb As ListBox = DirectCast(sender, ListBox)
        Dim selectedIndex_new As Integer = lb.SelectedIndex
        Dim selectedItem_old
        ' For example, pressing on row 0 of "a b c" and releasing on row 2 removes "a" and inserts
        ' it at 2, giving "b c a".
        If selectedIndex_new <> maprotationSelectNo Then
            '削除と挿入を行って移動
            '削除された要素を取得
            selectedItem_old = lb.Items(maprotationSelectNo)
            lb.Items.RemoveAt(maprotationSelectNo)
            lb.Items.Insert(selectedIndex_new, selectedItem_old)
            '移動先の要素を選択状態にする
            lb.SelectedIndex = selectedIndex_new
            ' 削除 removes the moved row from its new place.
            maprotationSelectNo = selectedIndex_new
        End If
    End Sub

    '起動
    Private Sub Button_save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_save.Click
        ' The server exe must exist in the chosen folder. Otherwise nothing is written and the
        ' dialog is shown instead.
        If System.IO.File.Exists(TextBoxTeeFolder.Text & "\teeworlds_srv.exe") Then
            Dim exeFilePath As String = Application.StartupPath
            Dim map As String
            'autoexec.cfgを保存
            Using sw As System.IO.StreamWriter = New System.IO.StreamWriter _
                (exeFilePath & "\autoexec.cfg", False, System.Text.Encoding.Default)
                ' autoexec.cfg in the program folder is overwritten on each start (append is
                ' False) and uses the system ANSI code page. Only sv_name is quoted; the other
                ' text values are written as typed.
                sw.WriteLine("sv_name """ & TextBox_sv_name.Text & """")
                sw.WriteLine("sv_port " & TextBox_sv_port.Text)
                sw.WriteLine("password " & TextBox_password.Text)
                sw.WriteLine("sv_rcon_password " & TextBox_rcon_password.Text)
                sw.WriteLine("sv_max_clients " & NUD_sv_max_clients.Value)
                ' Concatenating CheckState gives its number, 1 when checked and 0 when unchecked.
                sw.WriteLine("sv_register " & CheckBox_sv_register.CheckState)
                sw.WriteLine()
                sw.WriteLine("sv_gametype " & gametype)
                sw.WriteLine("sv_scorelimit " & NUD_sv_scorelimit.Value)
                sw.WriteLine("sv_timelimit " & NUD_sv_timelimit.Value)
                sw.WriteLine()
                sw.WriteLine("sv_map " & ComboBox_sv_map.Text)
                If CheckBox_roundsmap.Checked = True Then 'checkedにチェックが入ってたら
                    ' Produces one line such as sv_maprotation "dm1 dm2 ", with a space after
                    ' every map. The rotation and rounds lines are written only while
                    ' rounds-per-map is on.
                    sw.Write("sv_maprotation """)
                    For Each map In Me.ListBox_sv_maprotation.Items 'ListBox_sv_maprotationのデータをmaplistに
                        sw.Write(map & " ")
                    Next map
                    sw.WriteLine("""")
                    sw.WriteLine("sv_rounds_per_map " & NUD_sv_rounds_per_map.Value)
                End If
            End Using

            ' Runs after the Using block has closed the writer, so autoexec.cfg is complete on
            ' disk before the server starts.
            Process.Start(TextBoxTeeFolder.Text & "\teeworlds_srv.exe")
        Else
            MsgBox("teeworlds_srv.exeが見つかりません。", MsgBoxStyle.OkOnly, "エラー")

            Dim frm As New Dialog_FirstRun

            ' 所有者を設定 
            frm.Owner = Me

            ' ダイアログ表示 
            frm.ShowDialog()
        End If
    End Sub

End Class
