''' <summary>
''' Asks the new map's name and the folder of its texture images. OK writes them into map.
''' </summary>
Public Class Dialog_First

    Private Sub Dialog_First_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox2.Text = My.Settings.DefaultPass
    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' An empty name or a missing folder keeps the dialog open.
        If TextBox1.Text = "" Then
            MsgBox("ダンジョン名を入力してください。")
            Exit Sub
        End If
        If Not System.IO.Directory.Exists(TextBox2.Text) Then
            MsgBox("テクスチャ画像のフォルダが見つかりません。")
            Exit Sub
        End If
        map.DungeonName = TextBox1.Text
        map.MainFolder = TextBox2.Text
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        FolderBrowserDialog1.SelectedPath = TextBox2.Text
        If FolderBrowserDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            TextBox2.Text = FolderBrowserDialog1.SelectedPath
        End If
    End Sub
End Class
