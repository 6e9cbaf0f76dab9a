<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Tabs = New System.Windows.Forms.TabControl()
        Me.TabMain = New System.Windows.Forms.TabPage()
        Me.Label_sv_max_clients = New System.Windows.Forms.Label()
        Me.NUD_sv_max_clients = New System.Windows.Forms.NumericUpDown()
        Me.CheckBox_sv_register = New System.Windows.Forms.CheckBox()
        Me.Label_rcon_password = New System.Windows.Forms.Label()
        Me.TextBox_rcon_password = New System.Windows.Forms.TextBox()
        Me.Label_password = New System.Windows.Forms.Label()
        Me.TextBox_password = New System.Windows.Forms.TextBox()
        Me.TextBox_sv_port = New System.Windows.Forms.TextBox()
        Me.Label_sv_port = New System.Windows.Forms.Label()
        Me.TextBox_sv_name = New System.Windows.Forms.TextBox()
        Me.Label_sv_name = New System.Windows.Forms.Label()
        Me.TabGame = New System.Windows.Forms.TabPage()
        Me.TextBoxTeeFolder = New System.Windows.Forms.TextBox()
        Me.Panel_sv_gametype = New System.Windows.Forms.Panel()
        Me.RadioButton_CTF = New System.Windows.Forms.RadioButton()
        Me.RadioButton_TDM = New System.Windows.Forms.RadioButton()
        Me.RadioButton_DM = New System.Windows.Forms.RadioButton()
        Me.Label_sv_gametype = New System.Windows.Forms.Label()
        Me.Label_sv_timelimit = New System.Windows.Forms.Label()
        Me.NUD_sv_timelimit = New System.Windows.Forms.NumericUpDown()
        Me.NUD_sv_scorelimit = New System.Windows.Forms.NumericUpDown()
        Me.Label_sv_scorelimit = New System.Windows.Forms.Label()
        Me.TabMap = New System.Windows.Forms.TabPage()
        Me.ButtonAdditems = New System.Windows.Forms.Button()
        Me.ComboBox_sv_map = New System.Windows.Forms.ComboBox()
        Me.ButtonMapdel = New System.Windows.Forms.Button()
        Me.ComboBoxMapselect = New System.Windows.Forms.ComboBox()
        Me.ButtonMapadd = New System.Windows.Forms.Button()
        Me.ListBox_sv_maprotation = New System.Windows.Forms.ListBox()
        Me.Label_sv_rounds_per_map = New System.Windows.Forms.Label()
        Me.NUD_sv_rounds_per_map = New System.Windows.Forms.NumericUpDown()
        Me.CheckBox_roundsmap = New System.Windows.Forms.CheckBox()
        Me.Label_sv_map = New System.Windows.Forms.Label()
        Me.Button_save = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Tabs.SuspendLayout()
        Me.TabMain.SuspendLayout()
        CType(Me.NUD_sv_max_clients, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabGame.SuspendLayout()
        Me.Panel_sv_gametype.SuspendLayout()
        CType(Me.NUD_sv_timelimit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NUD_sv_scorelimit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabMap.SuspendLayout()
        CType(Me.NUD_sv_rounds_per_map, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Tabs
        '
        Me.Tabs.Controls.Add(Me.TabMain)
        Me.Tabs.Controls.Add(Me.TabGame)
        Me.Tabs.Controls.Add(Me.TabMap)
        Me.Tabs.Location = New System.Drawing.Point(5, 12)
        Me.Tabs.Name = "Tabs"
        Me.Tabs.SelectedIndex = 0
        Me.Tabs.Size = New System.Drawing.Size(292, 246)
        Me.Tabs.TabIndex = 0
        '
        'TabMain
        '
        Me.TabMain.Controls.Add(Me.Label_sv_max_clients)
        Me.TabMain.Controls.Add(Me.NUD_sv_max_clients)
        Me.TabMain.Controls.Add(Me.CheckBox_sv_register)
        Me.TabMain.Controls.Add(Me.Label_rcon_password)
        Me.TabMain.Controls.Add(Me.TextBox_rcon_password)
        Me.TabMain.Controls.Add(Me.Label_password)
        Me.TabMain.Controls.Add(Me.TextBox_password)
        Me.TabMain.Controls.Add(Me.TextBox_sv_port)
        Me.TabMain.Controls.Add(Me.Label_sv_port)
        Me.TabMain.Controls.Add(Me.TextBox_sv_name)
        Me.TabMain.Controls.Add(Me.Label_sv_name)
        Me.TabMain.Location = New System.Drawing.Point(4, 21)
        Me.TabMain.Name = "TabMain"
        Me.TabMain.Padding = New System.Windows.Forms.Padding(3)
        Me.TabMain.Size = New System.Drawing.Size(284, 221)
        Me.TabMain.TabIndex = 0
        Me.TabMain.Text = "基本設定"
        Me.TabMain.UseVisualStyleBackColor = True
        '
        'Label_sv_max_clients
        '
        Me.Label_sv_max_clients.AutoSize = True
        Me.Label_sv_max_clients.Location = New System.Drawing.Point(8, 116)
        Me.Label_sv_max_clients.Name = "Label_sv_max_clients"
        Me.Label_sv_max_clients.Size = New System.Drawing.Size(53, 12)
        Me.Label_sv_max_clients.TabIndex = 10
        Me.Label_sv_max_clients.Text = "最大人数"
        '
        'NUD_sv_max_clients
        '
        Me.NUD_sv_max_clients.Location = New System.Drawing.Point(85, 114)
        Me.NUD_sv_max_clients.Maximum = New Decimal(New Integer() {16, 0, 0, 0})
        Me.NUD_sv_max_clients.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_sv_max_clients.Name = "NUD_sv_max_clients"
        Me.NUD_sv_max_clients.Size = New System.Drawing.Size(43, 19)
        Me.NUD_sv_max_clients.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.NUD_sv_max_clients, "サーバーに入れる人数です。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(1～16人)")
        Me.NUD_sv_max_clients.Value = New Decimal(New Integer() {16, 0, 0, 0})
        '
        'CheckBox_sv_register
        '
        Me.CheckBox_sv_register.AutoSize = True
        Me.CheckBox_sv_register.Checked = True
        Me.CheckBox_sv_register.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_sv_register.Location = New System.Drawing.Point(155, 197)
        Me.CheckBox_sv_register.Name = "CheckBox_sv_register"
        Me.CheckBox_sv_register.Size = New System.Drawing.Size(121, 16)
        Me.CheckBox_sv_register.TabIndex = 8
        Me.CheckBox_sv_register.Text = "サーバー一覧に表示"
        Me.ToolTip1.SetToolTip(Me.CheckBox_sv_register, "チェックを入れるとサーバー一覧に表示されます。")
        Me.CheckBox_sv_register.UseVisualStyleBackColor = True
        '
        'Label_rcon_password
        '
        Me.Label_rcon_password.AutoSize = True
        Me.Label_rcon_password.Location = New System.Drawing.Point(8, 92)
        Me.Label_rcon_password.Name = "Label_rcon_password"
        Me.Label_rcon_password.Size = New System.Drawing.Size(60, 12)
        Me.Label_rcon_password.TabIndex = 7
        Me.Label_rcon_password.Text = "管理用パス"
        '
        'TextBox_rcon_password
        '
        Me.TextBox_rcon_password.Location = New System.Drawing.Point(85, 89)
        Me.TextBox_rcon_password.Name = "TextBox_rcon_password"
        Me.TextBox_rcon_password.Size = New System.Drawing.Size(100, 19)
        Me.TextBox_rcon_password.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.TextBox_rcon_password, "ゲーム中F2で開くリモートコンソールを使うためのパスワードです。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(空欄にするとリモートコンソールは" & _
                "使えません)")
        '
        'Label_password
        '
        Me.Label_password.AutoSize = True
        Me.Label_password.Location = New System.Drawing.Point(8, 67)
        Me.Label_password.Name = "Label_password"
        Me.Label_password.Size = New System.Drawing.Size(52, 12)
        Me.Label_password.TabIndex = 5
        Me.Label_password.Text = "パスワード"
        '
        'TextBox_password
        '
        Me.TextBox_password.Location = New System.Drawing.Point(85, 64)
        Me.TextBox_password.Name = "TextBox_password"
        Me.TextBox_password.Size = New System.Drawing.Size(100, 19)
        Me.TextBox_password.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.TextBox_password, "サーバーに接続するためのパスワードです。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(空欄でパスワードをかけない)")
        '
        'TextBox_sv_port
        '
        Me.TextBox_sv_port.Location = New System.Drawing.Point(85, 39)
        Me.TextBox_sv_port.Name = "TextBox_sv_port"
        Me.TextBox_sv_port.Size = New System.Drawing.Size(100, 19)
        Me.TextBox_sv_port.TabIndex = 3
        Me.TextBox_sv_port.Text = "8303"
        '
        'Label_sv_port
        '
        Me.Label_sv_port.AutoSize = True
        Me.Label_sv_port.Location = New System.Drawing.Point(8, 42)
        Me.Label_sv_port.Name = "Label_sv_port"
        Me.Label_sv_port.Size = New System.Drawing.Size(57, 12)
        Me.Label_sv_port.TabIndex = 2
        Me.Label_sv_port.Text = "ポート番号"
        '
        'TextBox_sv_name
        '
        Me.TextBox_sv_name.Location = New System.Drawing.Point(85, 14)
        Me.TextBox_sv_name.Name = "TextBox_sv_name"
        Me.TextBox_sv_name.Size = New System.Drawing.Size(191, 19)
        Me.TextBox_sv_name.TabIndex = 1
        Me.TextBox_sv_name.Text = "unnamed server"
        Me.ToolTip1.SetToolTip(Me.TextBox_sv_name, "サーバー一覧に表示される名前です。")
        '
        'Label_sv_name
        '
        Me.Label_sv_name.AutoSize = True
        Me.Label_sv_name.Location = New System.Drawing.Point(8, 17)
        Me.Label_sv_name.Name = "Label_sv_name"
        Me.Label_sv_name.Size = New System.Drawing.Size(57, 12)
        Me.Label_sv_name.TabIndex = 0
        Me.Label_sv_name.Text = "サーバー名"
        '
        'TabGame
        '
        Me.TabGame.Controls.Add(Me.TextBoxTeeFolder)
        Me.TabGame.Controls.Add(Me.Panel_sv_gametype)
        Me.TabGame.Controls.Add(Me.Label_sv_gametype)
        Me.TabGame.Controls.Add(Me.Label_sv_timelimit)
        Me.TabGame.Controls.Add(Me.NUD_sv_timelimit)
        Me.TabGame.Controls.Add(Me.NUD_sv_scorelimit)
        Me.TabGame.Controls.Add(Me.Label_sv_scorelimit)
        Me.TabGame.Location = New System.Drawing.Point(4, 21)
        Me.TabGame.Name = "TabGame"
        Me.TabGame.Padding = New System.Windows.Forms.Padding(3)
        Me.TabGame.Size = New System.Drawing.Size(284, 221)
        Me.TabGame.TabIndex = 1
        Me.TabGame.Text = "ゲーム設定"
        Me.TabGame.UseVisualStyleBackColor = True
        '
        'TextBoxTeeFolder
        '
        Me.TextBoxTeeFolder.Location = New System.Drawing.Point(266, 196)
        Me.TextBoxTeeFolder.Name = "TextBoxTeeFolder"
        Me.TextBoxTeeFolder.Size = New System.Drawing.Size(10, 19)
        Me.TextBoxTeeFolder.TabIndex = 12
        Me.TextBoxTeeFolder.Visible = False
        '
        'Panel_sv_gametype
        '
        Me.Panel_sv_gametype.Controls.Add(Me.RadioButton_CTF)
        Me.Panel_sv_gametype.Controls.Add(Me.RadioButton_TDM)
        Me.Panel_sv_gametype.Controls.Add(Me.RadioButton_DM)
        Me.Panel_sv_gametype.Location = New System.Drawing.Point(85, 6)
        Me.Panel_sv_gametype.Name = "Panel_sv_gametype"
        Me.Panel_sv_gametype.Size = New System.Drawing.Size(191, 26)
        Me.Panel_sv_gametype.TabIndex = 11
        '
        'RadioButton_CTF
        '
        Me.RadioButton_CTF.AutoSize = True
        Me.RadioButton_CTF.Location = New System.Drawing.Point(102, 8)
        Me.RadioButton_CTF.Name = "RadioButton_CTF"
        Me.RadioButton_CTF.Size = New System.Drawing.Size(45, 16)
        Me.RadioButton_CTF.TabIndex = 2
        Me.RadioButton_CTF.Text = "CTF"
        Me.RadioButton_CTF.UseVisualStyleBackColor = True
        '
        'RadioButton_TDM
        '
        Me.RadioButton_TDM.AutoSize = True
        Me.RadioButton_TDM.Location = New System.Drawing.Point(49, 8)
        Me.RadioButton_TDM.Name = "RadioButton_TDM"
        Me.RadioButton_TDM.Size = New System.Drawing.Size(47, 16)
        Me.RadioButton_TDM.TabIndex = 1
        Me.RadioButton_TDM.Text = "TDM"
        Me.RadioButton_TDM.UseVisualStyleBackColor = True
        '
        'RadioButton_DM
        '
        Me.RadioButton_DM.AutoSize = True
        Me.RadioButton_DM.Checked = True
        Me.RadioButton_DM.Location = New System.Drawing.Point(3, 8)
        Me.RadioButton_DM.Name = "RadioButton_DM"
        Me.RadioButton_DM.Size = New System.Drawing.Size(40, 16)
        Me.RadioButton_DM.TabIndex = 0
        Me.RadioButton_DM.TabStop = True
        Me.RadioButton_DM.Text = "DM"
        Me.RadioButton_DM.UseVisualStyleBackColor = True
        '
        'Label_sv_gametype
        '
        Me.Label_sv_gametype.AutoSize = True
        Me.Label_sv_gametype.Location = New System.Drawing.Point(8, 16)
        Me.Label_sv_gametype.Name = "Label_sv_gametype"
        Me.Label_sv_gametype.Size = New System.Drawing.Size(61, 12)
        Me.Label_sv_gametype.TabIndex = 10
        Me.Label_sv_gametype.Text = "ゲームタイプ"
        '
        'Label_sv_timelimit
        '
        Me.Label_sv_timelimit.AutoSize = True
        Me.Label_sv_timelimit.Location = New System.Drawing.Point(8, 63)
        Me.Label_sv_timelimit.Name = "Label_sv_timelimit"
        Me.Label_sv_timelimit.Size = New System.Drawing.Size(77, 12)
        Me.Label_sv_timelimit.TabIndex = 6
        Me.Label_sv_timelimit.Text = "制限時間（分）"
        '
        'NUD_sv_timelimit
        '
        Me.NUD_sv_timelimit.Location = New System.Drawing.Point(85, 61)
        Me.NUD_sv_timelimit.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NUD_sv_timelimit.Name = "NUD_sv_timelimit"
        Me.NUD_sv_timelimit.Size = New System.Drawing.Size(54, 19)
        Me.NUD_sv_timelimit.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.NUD_sv_timelimit, "時間切れ時点で最もスコアが高いプレイヤーやチームの勝利です。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(0で無制限)")
        '
        'NUD_sv_scorelimit
        '
        Me.NUD_sv_scorelimit.Location = New System.Drawing.Point(85, 36)
        Me.NUD_sv_scorelimit.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUD_sv_scorelimit.Name = "NUD_sv_scorelimit"
        Me.NUD_sv_scorelimit.Size = New System.Drawing.Size(54, 19)
        Me.NUD_sv_scorelimit.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.NUD_sv_scorelimit, "このスコアに達したプレイヤーやチームの勝利です。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(0で無制限)")
        Me.NUD_sv_scorelimit.Value = New Decimal(New Integer() {20, 0, 0, 0})
        '
        'Label_sv_scorelimit
        '
        Me.Label_sv_scorelimit.AutoSize = True
        Me.Label_sv_scorelimit.Location = New System.Drawing.Point(8, 38)
        Me.Label_sv_scorelimit.Name = "Label_sv_scorelimit"
        Me.Label_sv_scorelimit.Size = New System.Drawing.Size(55, 12)
        Me.Label_sv_scorelimit.TabIndex = 3
        Me.Label_sv_scorelimit.Text = "スコア上限"
        '
        'TabMap
        '
        Me.TabMap.Controls.Add(Me.ButtonAdditems)
        Me.TabMap.Controls.Add(Me.ComboBox_sv_map)
        Me.TabMap.Controls.Add(Me.ButtonMapdel)
        Me.TabMap.Controls.Add(Me.ComboBoxMapselect)
        Me.TabMap.Controls.Add(Me.ButtonMapadd)
        Me.TabMap.Controls.Add(Me.ListBox_sv_maprotation)
        Me.TabMap.Controls.Add(Me.Label_sv_rounds_per_map)
        Me.TabMap.Controls.Add(Me.NUD_sv_rounds_per_map)
        Me.TabMap.Controls.Add(Me.CheckBox_roundsmap)
        Me.TabMap.Controls.Add(Me.Label_sv_map)
        Me.TabMap.Location = New System.Drawing.Point(4, 21)
        Me.TabMap.Name = "TabMap"
        Me.TabMap.Padding = New System.Windows.Forms.Padding(3)
        Me.TabMap.Size = New System.Drawing.Size(284, 221)
        Me.TabMap.TabIndex = 2
        Me.TabMap.Text = "マップ設定"
        Me.TabMap.UseVisualStyleBackColor = True
        '
        'ButtonAdditems
        '
        Me.ButtonAdditems.Location = New System.Drawing.Point(234, 12)
        Me.ButtonAdditems.Name = "ButtonAdditems"
        Me.ButtonAdditems.Size = New System.Drawing.Size(42, 23)
        Me.ButtonAdditems.TabIndex = 10
        Me.ButtonAdditems.Text = "更新"
        Me.ButtonAdditems.UseVisualStyleBackColor = True
        '
        'ComboBox_sv_map
        '
        Me.ComboBox_sv_map.FormattingEnabled = True
        Me.ComboBox_sv_map.Location = New System.Drawing.Point(96, 14)
        Me.ComboBox_sv_map.Name = "ComboBox_sv_map"
        Me.ComboBox_sv_map.Size = New System.Drawing.Size(132, 20)
        Me.ComboBox_sv_map.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.ComboBox_sv_map, "サーバーを起動した時、最初に使うマップです。")
        '
        'ButtonMapdel
        '
        Me.ButtonMapdel.Enabled = False
        Me.ButtonMapdel.Location = New System.Drawing.Point(236, 190)
        Me.ButtonMapdel.Name = "ButtonMapdel"
        Me.ButtonMapdel.Size = New System.Drawing.Size(40, 23)
        Me.ButtonMapdel.TabIndex = 8
        Me.ButtonMapdel.Text = "削除"
        Me.ButtonMapdel.UseVisualStyleBackColor = True
        '
        'ComboBoxMapselect
        '
        Me.ComboBoxMapselect.Enabled = False
        Me.ComboBoxMapselect.FormattingEnabled = True
        Me.ComboBoxMapselect.Location = New System.Drawing.Point(10, 192)
        Me.ComboBoxMapselect.Name = "ComboBoxMapselect"
        Me.ComboBoxMapselect.Size = New System.Drawing.Size(174, 20)
        Me.ComboBoxMapselect.TabIndex = 7
        '
        'ButtonMapadd
        '
        Me.ButtonMapadd.Enabled = False
        Me.ButtonMapadd.Location = New System.Drawing.Point(190, 190)
        Me.ButtonMapadd.Name = "ButtonMapadd"
        Me.ButtonMapadd.Size = New System.Drawing.Size(40, 23)
        Me.ButtonMapadd.TabIndex = 6
        Me.ButtonMapadd.Text = "追加"
        Me.ButtonMapadd.UseVisualStyleBackColor = True
        '
        'ListBox_sv_maprotation
        '
        Me.ListBox_sv_maprotation.Enabled = False
        Me.ListBox_sv_maprotation.FormattingEnabled = True
        Me.ListBox_sv_maprotation.ItemHeight = 12
        Me.ListBox_sv_maprotation.Location = New System.Drawing.Point(8, 68)
        Me.ListBox_sv_maprotation.Name = "ListBox_sv_maprotation"
        Me.ListBox_sv_maprotation.Size = New System.Drawing.Size(268, 112)
        Me.ListBox_sv_maprotation.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.ListBox_sv_maprotation, "マップを切り替える順番です。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ドラッグで並べ替えができます。")
        '
        'Label_sv_rounds_per_map
        '
        Me.Label_sv_rounds_per_map.AutoSize = True
        Me.Label_sv_rounds_per_map.Location = New System.Drawing.Point(213, 45)
        Me.Label_sv_rounds_per_map.Name = "Label_sv_rounds_per_map"
        Me.Label_sv_rounds_per_map.Size = New System.Drawing.Size(52, 12)
        Me.Label_sv_rounds_per_map.TabIndex = 4
        Me.Label_sv_rounds_per_map.Text = "ラウンド毎"
        '
        'NUD_sv_rounds_per_map
        '
        Me.NUD_sv_rounds_per_map.Enabled = False
        Me.NUD_sv_rounds_per_map.Location = New System.Drawing.Point(165, 43)
        Me.NUD_sv_rounds_per_map.Maximum = New Decimal(New Integer() {99, 0, 0, 0})
        Me.NUD_sv_rounds_per_map.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NUD_sv_rounds_per_map.Name = "NUD_sv_rounds_per_map"
        Me.NUD_sv_rounds_per_map.Size = New System.Drawing.Size(42, 19)
        Me.NUD_sv_rounds_per_map.TabIndex = 3
        Me.NUD_sv_rounds_per_map.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'CheckBox_roundsmap
        '
        Me.CheckBox_roundsmap.AutoSize = True
        Me.CheckBox_roundsmap.Location = New System.Drawing.Point(8, 44)
        Me.CheckBox_roundsmap.Name = "CheckBox_roundsmap"
        Me.CheckBox_roundsmap.Size = New System.Drawing.Size(151, 16)
        Me.CheckBox_roundsmap.TabIndex = 2
        Me.CheckBox_roundsmap.Text = "ラウンドごとにマップ切り替え"
        Me.CheckBox_roundsmap.UseVisualStyleBackColor = True
        '
        'Label_sv_map
        '
        Me.Label_sv_map.AutoSize = True
        Me.Label_sv_map.Location = New System.Drawing.Point(8, 17)
        Me.Label_sv_map.Name = "Label_sv_map"
        Me.Label_sv_map.Size = New System.Drawing.Size(82, 12)
        Me.Label_sv_map.TabIndex = 1
        Me.Label_sv_map.Text = "最初に使うマップ"
        '
        'Button_save
        '
        Me.Button_save.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Button_save.Image = CType(resources.GetObject("Button_save.Image"), System.Drawing.Image)
        Me.Button_save.ImageAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Button_save.Location = New System.Drawing.Point(5, 264)
        Me.Button_save.Name = "Button_save"
        Me.Button_save.Size = New System.Drawing.Size(292, 36)
        Me.Button_save.TabIndex = 3
        Me.Button_save.Text = "サーバー起動"
        Me.Button_save.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(302, 308)
        Me.Controls.Add(Me.Button_save)
        Me.Controls.Add(Me.Tabs)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(310, 335)
        Me.MinimumSize = New System.Drawing.Size(310, 335)
        Me.Name = "Form1"
        Me.Text = "Teeworlds Server Launcher"
        Me.Tabs.ResumeLayout(False)
        Me.TabMain.ResumeLayout(False)
        Me.TabMain.PerformLayout()
        CType(Me.NUD_sv_max_clients, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabGame.ResumeLayout(False)
        Me.TabGame.PerformLayout()
        Me.Panel_sv_gametype.ResumeLayout(False)
        Me.Panel_sv_gametype.PerformLayout()
        CType(Me.NUD_sv_timelimit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUD_sv_scorelimit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabMap.ResumeLayout(False)
        Me.TabMap.PerformLayout()
        CType(Me.NUD_sv_rounds_per_map, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Tabs As System.Windows.Forms.TabControl
    Friend WithEvents TabMain As System.Windows.Forms.TabPage
    Friend WithEvents TabGame As System.Windows.Forms.TabPage
    Friend WithEvents Label_sv_name As System.Windows.Forms.Label
    Friend WithEvents TextBox_sv_name As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_sv_port As System.Windows.Forms.TextBox
    Friend WithEvents Label_sv_port As System.Windows.Forms.Label
    Friend WithEvents Label_password As System.Windows.Forms.Label
    Friend WithEvents TextBox_password As System.Windows.Forms.TextBox
    Friend WithEvents Label_rcon_password As System.Windows.Forms.Label
    Friend WithEvents TextBox_rcon_password As System.Windows.Forms.TextBox
    Friend WithEvents TabMap As System.Windows.Forms.TabPage
    Friend WithEvents CheckBox_sv_register As System.Windows.Forms.CheckBox
    Friend WithEvents Label_sv_max_clients As System.Windows.Forms.Label
    Friend WithEvents NUD_sv_max_clients As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_sv_timelimit As System.Windows.Forms.Label
    Friend WithEvents NUD_sv_timelimit As System.Windows.Forms.NumericUpDown
    Friend WithEvents NUD_sv_scorelimit As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_sv_scorelimit As System.Windows.Forms.Label
    Friend WithEvents Label_sv_gametype As System.Windows.Forms.Label
    Friend WithEvents Panel_sv_gametype As System.Windows.Forms.Panel
    Friend WithEvents RadioButton_DM As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_CTF As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_TDM As System.Windows.Forms.RadioButton
    Friend WithEvents Label_sv_rounds_per_map As System.Windows.Forms.Label
    Friend WithEvents NUD_sv_rounds_per_map As System.Windows.Forms.NumericUpDown
    Friend WithEvents CheckBox_roundsmap As System.Windows.Forms.CheckBox
    Friend WithEvents Label_sv_map As System.Windows.Forms.Label
    Friend WithEvents ComboBoxMapselect As System.Windows.Forms.ComboBox
    Friend WithEvents ButtonMapadd As System.Windows.Forms.Button
    Friend WithEvents ListBox_sv_maprotation As System.Windows.Forms.ListBox
    Friend WithEvents ButtonMapdel As System.Windows.Forms.Button
    Friend WithEvents Button_save As System.Windows.Forms.Button
    Friend WithEvents ComboBox_sv_map As System.Windows.Forms.ComboBox
    Friend WithEvents ButtonAdditems As System.Windows.Forms.Button
    Friend WithEvents TextBoxTeeFolder As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

End Class
