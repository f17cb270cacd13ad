''' <summary>
''' The MDI parent window that owns the edited map held in the map field and coordinates the tool
''' child windows around it. CreateOrOpen replaces any current map with a new MapClass, fills it
''' through a creation dialog or by loading a file, and on success parents, shows and places the
''' five child windows and starts their initialisation. On failure it hides them and releases the
''' map. The save handlers write the map to its folder and name with a .ddm extension and then save
''' set data through Form_Set. Closing stores the window bounds and offers to save any open map.
''' </summary>
Public Class MdiForm
    Public Sub CreateOrOpen(ByVal create As Boolean)
        ' Replacing a map needs confirmation, and cancelling here leaves the current map and its
        ' windows untouched.
        If map IsNot Nothing Then
            Dim res As MsgBoxResult = MsgBox("現在のマップを破棄して新規作成してもよろしいですか？" & vbCrLf & "セーブしていないデータは破棄されます。", MsgBoxStyle.OkCancel)
            If res = MsgBoxResult.Cancel Then
                Exit Sub
            End If
            map.Dispose()
            map = Nothing
        End If

        ' The old map is already disposed, so if the dialog below is cancelled or loading fails,
        ' no map stays open at all.
        map = New MapClass
        Dim ok As Boolean = False
        If create = True Then
            ok = Dialog_First.ShowDialog() = Windows.Forms.DialogResult.OK
        Else
            If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' A file that can't be read is reported and handled like a cancelled dialog.
                Try
                    map.Load(OpenFileDialog1.FileName)
                    ok = True
                Catch ex As Exception
                    MsgBox(ex.Message, MsgBoxStyle.Critical)
                End Try
            End If
        End If

        ' The child windows are attached to this form as MDI children before being shown, so they
        ' stay inside its client area.
        If ok = True Then
            保存ToolStripMenuItem.Enabled = True
            名前を付けて保存ToolStripMenuItem.Enabled = True
            ウィンドウToolStripMenuItem.Visible = True
            Form_CommandSelect.MdiParent = Me
            Form_CommandSelect.Show()
            ' A saved width of zero means these bounds were never stored, so the window keeps its
            ' default placement; the same test is repeated for each child.
            If My.Settings.Window_RECT_COMMAND.Width <> 0 Then
                Form_CommandSelect.Location = My.Settings.Window_RECT_COMMAND.Location
                Form_CommandSelect.Size = My.Settings.Window_RECT_COMMAND.Size
            End If
            Form_Texture.MdiParent = Me
            Form_Texture.Show()
            If My.Settings.Window_RECT_TEXTURE.Width <> 0 Then
                Form_Texture.Location = My.Settings.Window_RECT_TEXTURE.Location
                Form_Texture.Size = My.Settings.Window_RECT_TEXTURE.Size
            End If
            Form_Expand.MdiParent = Me
            Form_Expand.Show()
            If My.Settings.Window_RECT_EXPAND.Width <> 0 Then
                Form_Expand.Location = My.Settings.Window_RECT_EXPAND.Location
                Form_Expand.Size = My.Settings.Window_RECT_EXPAND.Size
            End If
            Form_Set.MdiParent = Me
            Form_Set.Show()
            If My.Settings.Window_RECT_SET.Width <> 0 Then
                Form_Set.Location = My.Settings.Window_RECT_SET.Location
                Form_Set.Size = My.Settings.Window_RECT_SET.Size
            End If
            Form_MainMap.MdiParent = Me
            Form_MainMap.Show()
            If My.Settings.Window_RECT_MAIN.Width <> 0 Then
                Form_MainMap.Location = My.Settings.Window_RECT_MAIN.Location
                Form_MainMap.Size = My.Settings.Window_RECT_MAIN.Size
            End If
            ' These calls run only after every child is shown and the map has been created or
            ' loaded, so each form works with the current map.
            Form_CommandSelect.ListView1.Items(0).Selected = True
            Form_Texture.ListMaked()
            Form_MainMap.InitLoad()
            Form_Set.LoadXML()
        Else

            ' Hiding the children and disabling the save items stops a save from running against
            ' the map that is released next.
            Form_CommandSelect.Hide()
            Form_Texture.Hide()
            Form_Expand.Hide()
            Form_Set.Hide()
            Form_MainMap.Hide()

            保存ToolStripMenuItem.Enabled = False
            名前を付けて保存ToolStripMenuItem.Enabled = False
            ウィンドウToolStripMenuItem.Visible = False

            map.Dispose()
            ' Setting map to Nothing is what the closing and folder handlers test to decide
            ' whether a map is open.
            map = Nothing
            Exit Sub
        End If
    End Sub

    Private Sub 新規作成ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 新規作成ToolStripMenuItem.Click
        CreateOrOpen(True)
    End Sub

    Public Sub test()


        Dim compseting As String = "public class MainClass {" & vbCrLf &
                                   "const int Floor = 0,XP = 1,XM = 2,ZP = 3,ZM = 4,Ceil = 5;" & vbCrLf &
                                   "public static void EVal(ref int z,int x,int y) {" & vbCrLf &
                                   "//return Ceil+System.Math.Sin(0.5);" & vbCrLf &
                                   "//return (1d+6d)*5d/(7d-4d);" & vbCrLf &
                                   "}" &
                                   "}"

        'コード
        Dim src As String = compseting

        'C#のコードをコンパイルする
        'コンパイラオブジェクトを作成
        Dim provider = New Microsoft.CSharp.CSharpCodeProvider()
        Dim compiler As CodeDom.Compiler.ICodeCompiler = provider.CreateCompiler()

        'コンパイラの引数を指定する
        Dim cp As New CodeDom.Compiler.CompilerParameters()
        'メモリに生成する
        cp.GenerateInMemory = True

        ' GenerateInMemory makes the compiled assembly available through CompiledAssembly without
        ' the caller choosing a file.
        Dim cr As CodeDom.Compiler.CompilerResults = _
            compiler.CompileAssemblyFromSource(cp, src)

        Dim asm As Reflection.Assembly = cr.CompiledAssembly

        Dim t As Type = asm.GetType("MainClass")
        Dim value As Double
        Dim v As Object() = {26, 27, 28}
        ' The target is Nothing because EVal is static, and the three boxed integers bind in order
        ' to z, x and y.
        value = t.InvokeMember("EVal", Reflection.BindingFlags.InvokeMethod, Nothing, Nothing, v)
        Console.WriteLine(value)

    End Sub

    Private Sub マップ情報ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles マップ情報ToolStripMenuItem.Click
        Form_MainMap.Show()
        Form_MainMap.Activate()
    End Sub

    Private Sub ツールボックスToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ツールボックスToolStripMenuItem.Click
        Form_CommandSelect.Show()
        Form_CommandSelect.Activate()
    End Sub

    Private Sub テクスチャセレクターToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles テクスチャセレクターToolStripMenuItem.Click
        Form_Texture.Show()
        Form_Texture.Activate()
    End Sub

    Private Sub 展開図ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 展開図ToolStripMenuItem.Click
        Form_Expand.Show()
        Form_Expand.Activate()
    End Sub

    Private Sub 終了ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 終了ToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub セット管理ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles セット管理ToolStripMenuItem.Click
        Form_Set.Show()
        Form_Set.Activate()
    End Sub

    Private Sub ファイルを開くToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ファイルを開くToolStripMenuItem.Click
        CreateOrOpen(False)
    End Sub

    Private Sub 保存ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 保存ToolStripMenuItem.Click
        ' The path is built from the map's own fields, so for folder Maps and name castle it
        ' writes Maps\castle.ddm.
        map.SaveAs(map.MainFolder & "\" & map.DungeonName & ".ddm")
        Form_Set.SaveXML()
    End Sub

    Private Sub 名前を付けて保存ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 名前を付けて保存ToolStripMenuItem.Click
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' The dungeon name becomes the chosen file name without its last extension, so
            ' castle.v2.ddm gives castle.v2.
            Dim inf As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(SaveFileDialog1.FileName)
            map.DungeonName = inf.Name
            ' A name without a dot is kept whole.
            If map.DungeonName.LastIndexOf(".") <> -1 Then
                map.DungeonName = map.DungeonName.Substring(0, map.DungeonName.LastIndexOf("."))
            End If
            ' Storing the directory makes a later plain Save write back to the file chosen here.
            map.MainFolder = inf.DirectoryName
            map.SaveAs(SaveFileDialog1.FileName)
            Form_Set.SaveXML()
        End If
    End Sub

    Private Sub MdiForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Both file dialogs start in the default folder from settings.
        OpenFileDialog1.InitialDirectory = My.Settings.DefaultPass
        SaveFileDialog1.InitialDirectory = My.Settings.DefaultPass
        If My.Settings.Window_MAIN.Width <> 0 Then
            Me.Size = My.Settings.Window_MAIN.Size
            Me.Location = My.Settings.Window_MAIN.Location
        End If
    End Sub

    Private Sub MdiForm_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The bounds are stored before the prompt, so they are kept even when the user then
        ' cancels the close.
        My.Settings.Window_MAIN = New Rectangle(Me.Location, Me.Size)
        If map IsNot Nothing Then
            ' DefaultButton3 makes Cancel the default, so pressing Enter keeps the application
            ' open.
            Dim ms As MsgBoxResult = MsgBox("終了する前に現在編集中のMAPを保存しますか？", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Information Or MsgBoxStyle.DefaultButton3)
            Select Case ms
                Case MsgBoxResult.Cancel
                    e.Cancel = True
                Case MsgBoxResult.Yes
                    map.SaveAs(map.MainFolder & "\" & map.DungeonName & ".ddm")
                    Form_Set.SaveXML()
                ' No closes without saving anything.
                Case MsgBoxResult.No
            End Select
        End If
    End Sub

    Private Sub フォルダを開くToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles フォルダを開くToolStripMenuItem.Click
        ' Without an open map, the default folder from settings is opened instead of the map's
        ' folder.
        If map Is Nothing Then OpenInDesktop(My.Settings.DefaultPass) : Exit Sub
        OpenInDesktop(map.MainFolder)
    End Sub
End Class
