Imports System.IO

''' <summary>塗りつぶし and プログラミング, both run by Dialog_Program.</summary>
Public Class ProgramTests
    <SetUp()> Public Sub Open()
        NewMap()
        AddTextures(1)
    End Sub

    <TearDown()> Public Sub Done()
        AllAnswered()
    End Sub

    ''' <summary>In the dialog: edit the script, compile, run (answering both prompts), close.</summary>
    Private Sub CompileRunClose(ByVal edit As Func(Of String, String))
        ' The edit function gets the script the dialog starts with, so Function(s) s runs the
        ' template unchanged.
        Answer(Sub(w)
                   Dim p As Dialog_Program = CType(w, Dialog_Program)
                   p.TextBox1.Text = edit(p.TextBox1.Text)
                   p.Button1.PerformClick()
                   p.Button2.PerformClick()
                   p.OK_Button.PerformClick()
               End Sub)
        Answer("OK")
        Answer("OK")
    End Sub

    <Test()> Public Sub FillPaintsTheConnectedAreaWithFlag1AndTheWholeLayerWithFlag0()
        ' Column x = 10 gets a floor of texture 0 in all 30 rows, which splits layer 0 into two
        ' parts.
        For y As Integer = 0 To 29
            map.map(0, 10, y).textureNum(komaway.Floor) = 0
        Next
        F.Form_CommandSelect.Selected = Form_CommandSelect.Kind.Fill
        CompileRunClose(Function(s) s)
        ' Clicking the cell opens Dialog_Program, which the queued answers work through, and the
        ' fill starts from (3, 5).
        ClickCell(3, 5)
        AllAnswered()
        ' Flag 1 fills only the part reached from (3, 5): x 0 to 9 get texture 1, the column keeps
        ' 0 and x = 11 stays -1, so cells that already have a floor stop the fill.
        Assert.AreEqual(1, map.map(0, 0, 0).textureNum(komaway.Floor))
        Assert.AreEqual(1, map.map(0, 9, 29).textureNum(komaway.Floor))
        Assert.AreEqual(0, map.map(0, 10, 5).textureNum(komaway.Floor))
        Assert.AreEqual(-1, map.map(0, 11, 5).textureNum(komaway.Floor))
        Assert.AreEqual(Color.Blue.ToArgb(), Pixel(3 * 15 + 7, 5 * 15 + 7).ToArgb())

        ' With flag 0 every floor face of the layer gets texture 1, the column included, while
        ' ceilings and the floor above stay -1.
        CompileRunClose(Function(s) s.Replace("const int flag=1;", "const int flag=0;"))
        ClickCell(20, 5)
        AllAnswered()
        Assert.AreEqual(1, map.map(0, 10, 5).textureNum(komaway.Floor))
        Assert.AreEqual(1, map.map(0, 29, 29).textureNum(komaway.Floor))
        Assert.AreEqual(-1, map.map(0, 29, 29).textureNum(komaway.Ceil))
        Assert.AreEqual(-1, map.map(1, 29, 29).textureNum(komaway.Floor))
    End Sub

    <Test()> Public Sub ScriptRunsOverEveryCellWritesBackItsRefArgumentsAndRunsAgainWhileAsked()
        Dim template As String = Nothing
        F.Form_CommandSelect.Selected = Form_CommandSelect.Kind.Programing
        ' Again returns true on its first call and false on its second, so EVal runs over every
        ' cell twice; the ceiling of (0, 1, 2) goes from -1 to 0 to 1, which shows that tex is
        ' read and then written back.
        CompileRunClose(Function(s)
                            template = s
                            Return "public class MainClass { static int passes = 0;" & vbNewLine &
                                   "public static bool Again(){ return ++passes < 2; }" & vbNewLine &
                                   "const int Floor = 0,XP = 1,XM = 2,ZP = 3,ZM = 4,Ceil = 5;" & vbNewLine &
                                   "public static void EVal(int z,int x,int y,int way,ref int tex,ref int step,ref int eventmark,ref bool eventvisible) {" & vbNewLine &
                                   "  if(z==0 && x==1 && y==2 && way==Ceil) tex = tex + 1;" & vbNewLine &
                                   "  if(z==4 && x==29 && y==3) { step = 2; eventmark = 3; eventvisible = true; }" & vbNewLine &
                                   "}}"
                        End Function)
        ClickCell(0, 0)
        AllAnswered()
        ' The template declares EVal with the same eight arguments the replacement uses.
        StringAssert.Contains("public static void EVal(int z,int x,int y,int way,ref int tex,ref int step,ref int eventmark,ref bool eventvisible)", template)
        Assert.AreEqual(1, map.map(0, 1, 2).textureNum(komaway.Ceil), "two passes from -1")
        Assert.AreEqual(-1, map.map(0, 1, 2).textureNum(komaway.Floor))
        Assert.AreEqual(2, map.map(4, 29, 3).onStep)
        Assert.AreEqual(3, map.map(4, 29, 3).onEventMark)
        Assert.IsTrue(map.map(4, 29, 3).onEventVisible)
        ' Only (4, 29, 3) matched the second condition, so its neighbour keeps onEventVisible
        ' False.
        Assert.IsFalse(map.map(4, 29, 4).onEventVisible)
    End Sub

    <Test()> Public Sub CompileListsTheErrorsAndKeepsRunOff()
        Using p As New Dialog_Program
            p.Show()
            p.TextBox1.Text = "public class MainClass { int x = ; }"
            Answer("OK")
            Seen.Clear()
            ' A syntax error gives a message with the line and a CS error number, and 実行 stays
            ' off; the cleared text compiles and turns it on.
            p.Button1.PerformClick()
            AllAnswered()
            StringAssert.StartsWith("コンパイルエラー", Seen(0))
            StringAssert.Contains("Line number 1, Error Number: CS", Seen(0))
            Assert.IsFalse(p.Button2.Enabled)
            p.クリアToolStripMenuItem.PerformClick()
            p.Button1.PerformClick()
            Assert.IsTrue(p.Button2.Enabled)

            ' 実行 compiles the text as it is now; an edit that broke it is reported, not run.
            p.TextBox1.Text = "public class MainClass { int x = ; }"
            Answer("OK")
            Answer("OK")
            Seen.Clear()
            p.Button2.PerformClick()
            AllAnswered()
            StringAssert.StartsWith("コンパイルエラー", Seen(1))
            Assert.IsFalse(p.Button2.Enabled)
        End Using
    End Sub

    <Test()> Public Sub SnippetAndPasteFromAnEmptyClipboard()
        Using p As New Dialog_Program
            p.Show()
            ' With nothing on the clipboard, 貼り付け leaves the text as it was.
            Clipboard.Clear()
            p.TextBox1.Text = "ab"
            p.TextBox1.Select(1, 0)
            p.貼り付けToolStripMenuItem.PerformClick()
            Assert.AreEqual("ab", p.TextBox1.Text)
            ' The snippet goes in at the caret, between "a" and "b", starting on a new line, and
            ' the clipboard stays empty afterwards.
            p.Y軸方向XPToolStripMenuItem.PerformClick()
            StringAssert.StartsWith("a" & vbNewLine & "  if(way==XP){", p.TextBox1.Text)
            StringAssert.EndsWith("}b", p.TextBox1.Text)
            Assert.IsFalse(Clipboard.ContainsText(), "the clipboard is left empty")
        End Using
    End Sub

    <Test()> Public Sub EditMenusSnippetsHelpAndScriptFiles()
        Using p As New Dialog_Program
            p.Show()
            p.TextBox1.Text = "abc"
            p.TextBox1.Select(1, 1)
            ' Cut, undo, copy and paste act on the text box's selection: "b" is cut and restored,
            ' then copied and pasted at the end.
            p.切り取りToolStripMenuItem.PerformClick()
            Assert.AreEqual("ac", p.TextBox1.Text)
            p.元に戻すToolStripMenuItem.PerformClick()
            Assert.AreEqual("abc", p.TextBox1.Text)
            p.TextBox1.Select(1, 1)
            p.コピーToolStripMenuItem.PerformClick()
            p.TextBox1.Text = "ac"
            p.TextBox1.Select(2, 0)
            p.貼り付けToolStripMenuItem.PerformClick()
            Assert.AreEqual("acb", p.TextBox1.Text)

            p.TextBox1.Text = ""
            p.Y軸方向XPToolStripMenuItem.PerformClick()
            StringAssert.Contains("if(way==XP){", p.TextBox1.Text)
            ' 数値指定 takes a floor number, and 3 becomes z==2 because z counts floors from 0 while
            ' the comment keeps the floor's own number.
            Answer("OK", "3")
            p.数値指定ToolStripMenuItem.PerformClick()
            AllAnswered()
            StringAssert.Contains("if(z==2){", p.TextBox1.Text)
            StringAssert.Contains("// 3階のとき", p.TextBox1.Text)

            Answer("OK")
            Seen.Clear()
            ' 基本 shows a help text that names mscorlib.
            p.基本ToolStripMenuItem.PerformClick()
            AllAnswered()
            StringAssert.Contains("mscorlib", Seen(0))

            ' Saving to a .ddm_pdocs file and opening it after クリア gives back the same script
            ' text.
            Dim file As String = Path.Combine(ImageFolder(), "s.ddm_pdocs")
            Dim text As String = p.TextBox1.Text
            Answer("Save", file)
            p.名前を付けて保存ToolStripMenuItem.PerformClick()
            AllAnswered()
            p.クリアToolStripMenuItem.PerformClick()
            Answer("Open", file)
            p.開くToolStripMenuItem.PerformClick()
            AllAnswered()
            Assert.AreEqual(text, p.TextBox1.Text)
        End Using
    End Sub
End Class
