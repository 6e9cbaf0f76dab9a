' Lets the user pick the game folder. The browse button fills the text box through a folder
' picker, and the OK handler accepts the folder only if teeworlds_srv.exe is in it. On success it
' writes the folder into the owning Form1 and refills both of Form1's map lists from data\maps.
' The owner must be a Form1.
Imports System.IO

Public Class Dialog_FirstRun
    Dim TeeFolder As String
    Dim maplist As String


    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FirstOKButton.Click
        If System.IO.File.Exists(TextBox_FirstRun.Text & "\teeworlds_srv.exe") Then
            TeeFolder = TextBox_FirstRun.Text
            'Form1のTextBoxTeeFolderにTeeFolderを書き込む
            Dim form1Instance As Form1 = CType(Owner, Form1)
            form1Instance.TextBoxTeeFolder.Text = TeeFolder
            ' Both lists are cleared first, so pressing OK again refills them rather than adding
            ' duplicates.
            form1Instance.ComboBox_sv_map.Items.Clear()
            form1Instance.ComboBoxMapselect.Items.Clear()
            ' Only top-level .map files are listed, and a folder without data\maps holds none. If
            ' no maps are found, the dialog stays open.
            If My.Computer.FileSystem.DirectoryExists(TeeFolder & "\data\maps\") Then
                For Each foundFile As String In My.Computer.FileSystem.GetFiles _
(TeeFolder & "\data\maps\", FileIO.SearchOption.SearchTopLevelOnly, "*.map")
                    ' Entries are bare map names; for example, "dm1.map" is listed as "dm1".
                    form1Instance.ComboBox_sv_map.Items.Add(Path.GetFileNameWithoutExtension(foundFile))
                    form1Instance.ComboBoxMapselect.Items.Add(Path.GetFileNameWithoutExtension(foundFile))
                    Me.DialogResult = DialogResult.OK
                    Me.Close()
                Next
            End If
        Else
            MsgBox("teeworlds_srv.exeが見つかりません。", , "エラー")
        End If
    End Sub

    Private Sub FirstFSButtom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FirstFSButtom.Click
        If FBD_FirstRun.ShowDialog() = DialogResult.OK Then
            ' Only a confirmed pick replaces the text box; cancelling keeps any typed path.
            TextBox_FirstRun.Text = FBD_FirstRun.SelectedPath
        End If
    End Sub
End Class
