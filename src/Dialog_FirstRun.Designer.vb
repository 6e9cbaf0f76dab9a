<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dialog_FirstRun
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントののクリーンアップを実行する。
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.FirstOKButton = New System.Windows.Forms.Button()
        Me.LabelFirst = New System.Windows.Forms.Label()
        Me.FBD_FirstRun = New System.Windows.Forms.FolderBrowserDialog()
        Me.FirstFSButtom = New System.Windows.Forms.Button()
        Me.TextBox_FirstRun = New System.Windows.Forms.TextBox()
        Me.ErrorProTeeSrv = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.ErrorProTeeSrv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FirstOKButton
        '
        Me.FirstOKButton.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.FirstOKButton.Location = New System.Drawing.Point(102, 68)
        Me.FirstOKButton.Name = "FirstOKButton"
        Me.FirstOKButton.Size = New System.Drawing.Size(67, 21)
        Me.FirstOKButton.TabIndex = 0
        Me.FirstOKButton.Text = "OK"
        '
        'LabelFirst
        '
        Me.LabelFirst.AutoSize = True
        Me.LabelFirst.Location = New System.Drawing.Point(38, 13)
        Me.LabelFirst.Name = "LabelFirst"
        Me.LabelFirst.Size = New System.Drawing.Size(194, 12)
        Me.LabelFirst.TabIndex = 1
        Me.LabelFirst.Text = "Teeworldsのフォルダを指定してください。"
        '
        'FBD_FirstRun
        '
        Me.FBD_FirstRun.Description = "Teeworldsのフォルダを指定してください。"
        Me.FBD_FirstRun.ShowNewFolderButton = False
        '
        'FirstFSButtom
        '
        Me.FirstFSButtom.Location = New System.Drawing.Point(211, 36)
        Me.FirstFSButtom.Name = "FirstFSButtom"
        Me.FirstFSButtom.Size = New System.Drawing.Size(48, 23)
        Me.FirstFSButtom.TabIndex = 2
        Me.FirstFSButtom.Text = "参照"
        Me.FirstFSButtom.UseVisualStyleBackColor = True
        '
        'TextBox_FirstRun
        '
        Me.TextBox_FirstRun.Location = New System.Drawing.Point(26, 38)
        Me.TextBox_FirstRun.Name = "TextBox_FirstRun"
        Me.TextBox_FirstRun.Size = New System.Drawing.Size(179, 19)
        Me.TextBox_FirstRun.TabIndex = 3
        '
        'ErrorProTeeSrv
        '
        Me.ErrorProTeeSrv.ContainerControl = Me
        '
        'Dialog_FirstRun
        '
        Me.AcceptButton = Me.FirstOKButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(271, 101)
        Me.Controls.Add(Me.TextBox_FirstRun)
        Me.Controls.Add(Me.FirstFSButtom)
        Me.Controls.Add(Me.LabelFirst)
        Me.Controls.Add(Me.FirstOKButton)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Dialog_FirstRun"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "初期設定"
        Me.TopMost = True
        CType(Me.ErrorProTeeSrv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents FirstOKButton As System.Windows.Forms.Button
    Friend WithEvents LabelFirst As System.Windows.Forms.Label
    Friend WithEvents FBD_FirstRun As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents FirstFSButtom As System.Windows.Forms.Button
    Friend WithEvents TextBox_FirstRun As System.Windows.Forms.TextBox
    Friend WithEvents ErrorProTeeSrv As System.Windows.Forms.ErrorProvider

End Class
