''' <summary>
''' A dialog for writing a C# script that edits the map in bulk. The script needs a MainClass with
''' an EVal and an Again method; Clear provides that template, and the menu items insert ready-made
''' fragments at the cursor through Sunipet. Button1 compiles the text only to check it and enables
''' Button2 when there are no errors. Button2 compiles again and calls EVal once for every floor, x,
''' y and direction. It writes the ref results back into map.map, and repeats the whole sweep while
''' Again returns true.
''' </summary>
Public Class Dialog_Program

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' The template's Again returns false, so Button2 makes one pass. The constants Floor..Ceil are
    ''' 0..5, the same values as the direction loop in Button2. EVal takes four value parameters and
    ''' then four ref parameters, in the same order as args(0) to args(7).
    ''' </summary>
    Public Sub Clear()
        TextBox1.Text = "public class MainClass {" & vbNewLine & "public static bool Again(){return false;}" & vbNewLine & "const int Floor = 0,XP = 1,XM = 2,ZP = 3,ZM = 4,Ceil = 5;" & vbNewLine & "public static void EVal(int z,int x,int y,int way,ref int tex,ref int step,ref int eventmark,ref bool eventvisible) {" & vbNewLine & "  " & "// TODO:ここに処理を記述します" & vbNewLine & "  " & vbNewLine & "  " & "return;" & vbNewLine & "}}"
    End Sub

    Private Sub クリアToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles クリアToolStripMenuItem.Click
        Clear()
    End Sub

    Private Sub 元に戻すToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 元に戻すToolStripMenuItem.Click
        ' ClearUndo after Undo keeps a second Undo from bringing back the text that was just
        ' undone.
        If TextBox1.CanUndo = True Then TextBox1.Undo() : TextBox1.ClearUndo()
    End Sub

    Private Sub 切り取りToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 切り取りToolStripMenuItem.Click
        If TextBox1.SelectionLength > 0 Then TextBox1.Cut()
    End Sub

    Private Sub コピーToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles コピーToolStripMenuItem.Click
        If TextBox1.SelectionLength > 0 Then TextBox1.Copy()
    End Sub

    Private Sub 貼り付けToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 貼り付けToolStripMenuItem.Click
        If Clipboard.ContainsText() Then TextBox1.Paste()
    End Sub

    Private Sub Dialog_Program_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only an empty box gets the template, so text that is already there, such as a file
        ' opened earlier in this form, is kept.
        If TextBox1.Text = "" Then Clear()
    End Sub

    Private Sub 数値指定ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 数値指定ToolStripMenuItem.Click
        ' Val reads only a leading number, so empty or non-numeric input gives 0 and shows Error.
        ' For input "3", kai is 3 and Sunipet_kai(2) runs, because floors 1 to 5 match z values 0
        ' to 4.
        Dim kai As Integer = CInt(Val(InputBox("何階のときにしますか？　数字のみで１～５で指定してください。", "")))
        If kai > 0 AndAlso kai < 6 Then Sunipet_kai(kai - 1) Else MsgBox("Error")
    End Sub

    ''' <summary>
    ''' Builds an if block on z with a comment naming the floor. For z=2 it gives "if(z==2)" and a
    ''' comment for floor 3.
    ''' </summary>
    Public Sub Sunipet_kai(ByVal z As Integer)
        Dim suni As String = vbNewLine & "  if(z==" & z.ToString() & "){" & vbNewLine & "    // " & (z + 1).ToString() & "階のとき" & vbNewLine & "    // TODO:ここに処理を記述します" & vbNewLine & "  }"
        Sunipet(suni)
    End Sub

    ''' <summary>
    ''' Inserts text at the caret by going through the clipboard, because Paste replaces the
    ''' selection. Only text that was on the clipboard is saved and put back; in any other case the
    ''' clipboard ends up cleared.
    ''' </summary>
    Public Sub Sunipet(ByVal suni As String)

        Dim copyed As String = ""
        If System.Windows.Forms.Clipboard.ContainsText() Then
            copyed = Clipboard.GetText()
        End If

        Clipboard.SetText(suni)
        TextBox1.Paste()
        If copyed = "" Then Clipboard.Clear() Else Clipboard.SetText(copyed)
    End Sub

    Private Sub 現在のエディタの階層ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 現在のエディタの階層ToolStripMenuItem.Click
        ' Passes the main map's Selected_Z as z with no range check.
        Sunipet_kai(Form_MainMap.Selected_Z)
    End Sub

    ''' <summary>
    ''' This compile only reports errors; its result is not kept, and Button2 compiles on its own.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'コンパイルオブジェクトの作成 
        Dim provider As Object = New Microsoft.CSharp.CSharpCodeProvider()
        Dim icc As System.CodeDom.Compiler.ICodeCompiler = provider.CreateCompiler()

        'コンパイラオプション設定 
        Dim cp As New System.CodeDom.Compiler.CompilerParameters

        ' The assembly is built in memory, so no file is written.
        cp.GenerateInMemory = True

        'コンパイル実行 
        Dim cr As System.CodeDom.Compiler.CompilerResults
        cr = icc.CompileAssemblyFromSource(cp, TextBox1.Text)

        If cr.Errors.HasErrors Then
            Dim msg As String = "コンパイルエラー" & vbNewLine
            For Each er As System.CodeDom.Compiler.CompilerError In cr.Errors
                msg &= "Line number " & er.Line & ", Error Number: " & er.ErrorNumber & ", '" & er.ErrorText & ";" & System.Environment.NewLine & System.Environment.NewLine
            Next
            MsgBox(msg)
            Button2.Enabled = False
        Else
            Button2.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Compiles again because the text may have changed since Button1 checked it. A failed compile
    ''' disables Button2 again.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        If MsgBox("実行を行います。よろしいですか？" & vbNewLine & "ヒント：実行後は復元できません。名前を付けて保存をしておくことを推奨します。", MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then Exit Sub

        'コンパイルオブジェクトの作成 
        Dim provider As Object = New Microsoft.CSharp.CSharpCodeProvider()
        Dim icc As System.CodeDom.Compiler.ICodeCompiler = provider.CreateCompiler()

        'コンパイラオプション設定 
        Dim cp As New System.CodeDom.Compiler.CompilerParameters

        cp.GenerateInMemory = True

        'コンパイル実行 
        Dim cr As System.CodeDom.Compiler.CompilerResults
        cr = icc.CompileAssemblyFromSource(cp, TextBox1.Text)
        If cr.Errors.HasErrors Then MsgBox("コンパイルエラー") : Button2.Enabled = False : Exit Sub

        'アセンブリ作成
        Dim asm As System.Reflection.Assembly = cr.CompiledAssembly

        ' The script class must be named MainClass, with no namespace, for this lookup to find it.
        Dim t As Type = asm.GetType("MainClass")

        'はじめから読み直して、すべてのパラメータでEVal関数を呼び出して、それらしい情報があれば反映する
        ''新しい情報を返す仕組み ref

        '処理
        Dim args(0 To 7) As Object

        ' These slots match EVal's parameters: z, x, y, way, then tex, step, eventmark and
        ' eventvisible.
        args(0) = 0
        args(1) = 0
        args(2) = 0
        args(3) = 0

        args(4) = 0
        args(5) = 0
        args(6) = 0
        args(7) = 0

        Dim again As Boolean = True
        Dim retry As Integer = 0

        ' Each loop makes one full sweep of 5 floors × 30 × 30 cells × 6 directions, which is
        ' 27000 EVal calls.
        Do While again = True

            retry += 1 'リトライ回数をカウント
            '参照渡しの規定値を書き込んでとりこぼしを防ぐ
            For z As Integer = 0 To 4
                For x As Integer = 0 To 29
                    For y As Integer = 0 To 29

                        For i As Integer = 0 To 5

                            args(0) = z
                            args(1) = x
                            args(2) = y
                            args(3) = i

                            ' InvokeMember copies ref parameter results back into the args array,
                            ' which is why args(4) to args(7) are read back after the call.
                            args(4) = map.map(z, x, y).textureNum(i)
                            args(5) = map.map(z, x, y).onStep
                            args(6) = map.map(z, x, y).onEventMark
                            args(7) = map.map(z, x, y).onEventVisible

                            Try
                                ' EVal is static, so no target object is passed.
                                t.InvokeMember("EVal", System.Reflection.BindingFlags.InvokeMethod, Nothing, Nothing, args)

                            Catch ex As Exception
                                ' OK goes on to the write-back and the next cell. Cancel stops the
                                ' whole run, and cells already written stay changed.
                                If MsgBox(ex.ToString, MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then Exit Sub
                            End Try

                            'アウトプットパラメータを書き戻す
                            map.map(z, x, y).textureNum(i) = args(4)
                            map.map(z, x, y).onStep = args(5)
                            map.map(z, x, y).onEventMark = args(6)
                            map.map(z, x, y).onEventVisible = args(7)

                        Next 'i

                    Next 'y
                Next 'x
            Next 'z

            ' If Again cannot be called or throws, the Catch ends the loop.
            Try

                'Retry
                again = t.InvokeMember("Again", System.Reflection.BindingFlags.InvokeMethod, Nothing, Nothing, Nothing)

                ' Asks on every tenth pass, for example when retry is 10 or 20, whether to stop,
                ' so a script whose Again always returns true can still be ended.
                If retry Mod 10 = 0 Then
                    If MsgBox("リトライ回数が" & retry.ToString() & "回を超えました。中止しますか？" & vbNewLine & "Again関数でfalseを返してください。", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then again = False
                End If

            Catch ex As Exception
                again = False
            End Try


        Loop

        MsgBox("完了")


    End Sub

    Private Sub 画面淵の四方向の壁ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 画面淵の四方向の壁ToolStripMenuItem.Click
        ' Tests the edge walls using the template's constants: ZM on x 0, ZP on x 29, XM on y 0
        ' and XP on y 29.
        Dim suni As String = vbNewLine & "  if((x==0 && way==ZM) || (x==29 && way==ZP) || (y==0 && way==XM) || (y==29 && way==XP)){" & vbNewLine & "    // 四隅の壁" & vbNewLine & "    // TODO:ここに処理を記述します" & vbNewLine & "  }"
        Sunipet(suni)
    End Sub

    ''' <summary>
    ''' w.ToString() goes into the C# text as it is, so it must give a name or number the script
    ''' knows, such as the constants that Clear declares.
    ''' </summary>
    Public Sub Sunipet_way(ByVal w As komaway, ByVal s As String)
        Dim suni As String = vbNewLine & "  if(way==" & w.ToString() & "){" & vbNewLine & "    // " & s & "のとき" & vbNewLine & "    // TODO:ここに処理を記述します" & vbNewLine & "  }"
        Sunipet(suni)
    End Sub

    Private Sub 床ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 床ToolStripMenuItem.Click
        Sunipet_way(komaway.Floor, "床")
    End Sub

    Private Sub X軸方向ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles X軸方向ToolStripMenuItem.Click
        ' The +x axis uses ZP and the y axis uses XP/XM, the same pairing as the edge-wall
        ' fragment.
        Sunipet_way(komaway.ZP, "+x軸")
    End Sub

    Private Sub X軸逆方向ZMToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles X軸逆方向ZMToolStripMenuItem.Click
        Sunipet_way(komaway.ZM, "-x軸")
    End Sub

    Private Sub Y軸方向XPToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Y軸方向XPToolStripMenuItem.Click
        Sunipet_way(komaway.XP, "+y軸")
    End Sub

    Private Sub Y軸逆方向ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Y軸逆方向ToolStripMenuItem.Click
        Sunipet_way(komaway.XM, "-y軸")
    End Sub

    Private Sub 天井ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 天井ToolStripMenuItem.Click
        Sunipet_way(komaway.Ceil, "天井")
    End Sub

    Private Sub SinToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SinToolStripMenuItem.Click
        ' Inserts sample expressions that show how to call System.Math from the script.
        Sunipet("System.Math.Sin(90 * System.Math.PI / 180);")
    End Sub

    Private Sub AbsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AbsToolStripMenuItem.Click
        Sunipet("System.Math.Abs(-100);")
    End Sub

    Private Sub 基本ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 基本ToolStripMenuItem.Click
        ' The help states that only mscorlib is referenced, which matches the CompilerParameters
        ' built with no added references.
        MsgBox("Program Direct Operator    Help" & vbNewLine & "--------------------------------" & vbNewLine & _
         "　この機能は、MAP作成をプログラマブルに行うためのものです。言語はC#です。" & vbNewLine & _
                "MainClassのEVal関数が連続的に呼び出され、処理が行われます。z->x->y->way の順にループされます。" & vbNewLine & _
                "wayは方向であり、定数で定義されています。第五引数以降は参照呼び出しであり、第四引数までの情報から" & vbNewLine & _
                "第五引数以降の情報を書き出します。" & vbNewLine & _
                "　texには、テクスチャ番号を指定します。-1で無効です。テクスチャ番号は読み込まれる順番になります。" & vbNewLine & _
                "　読み込まれるアセンブリはmscorlibのみです。" & vbNewLine & _
                "--------------------------------" & vbNewLine & vbNewLine)

    End Sub

    ''' <summary>
    ''' The file's contents replace the whole text rather than being inserted.
    ''' </summary>
    Private Sub 開くToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 開くToolStripMenuItem.Click
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Using st As IO.Stream = OpenFileDialog1.OpenFile()
                Using srd As New IO.StreamReader(st)
                    TextBox1.Text = srd.ReadToEnd()
                End Using
            End Using
        End If

    End Sub

    ''' <summary>
    ''' Writes the text with StreamWriter's default encoding; the Using blocks flush and close the
    ''' stream.
    ''' </summary>
    Private Sub 名前を付けて保存ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 名前を付けて保存ToolStripMenuItem.Click
        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Using st As IO.Stream = SaveFileDialog1.OpenFile()
                Using srd As New IO.StreamWriter(st)
                    srd.Write(TextBox1.Text)
                End Using
            End Using
        End If
    End Sub

    Private Sub 現在選択中のテクスチャにするToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 現在選択中のテクスチャにするToolStripMenuItem.Click
        ' The texture number is read once, when the fragment is inserted, so later changes to the
        ' selection do not change it. The fragment sets only tex, so it acts on whatever condition
        ' the user places it inside.
        Dim suni As String = "// この部分の前に、選択部分（階層、x,y座標、方向）を指定してください。" & vbNewLine & "  tex=" & Form_Texture.SelectedTexture.ToString() & ";  // 現在選択中のテクスチャ番号にする"
        Sunipet(suni)
    End Sub

End Class
