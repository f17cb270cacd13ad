Imports System.IO

''' <summary>New, open, save, close, open folder, the window menu.</summary>
Public Class FileTests
    <TearDown()> Public Sub Done()
        AllAnswered()
    End Sub

    <Test()> Public Sub NewMapOpensToolWindowsAndListsTheFolder()
        ' The map gets the name "cave" and the folder that NewMap returns; ListBox2 shows that
        ' folder's images in any order.
        Dim d As String = NewMap()
        Assert.AreEqual("cave", map.DungeonName)
        Assert.AreEqual(d, map.MainFolder)
        For Each w As Form In {F.Form_CommandSelect, F.Form_Texture, F.Form_Expand, F.Form_Set, F.Form_MainMap}
            Assert.IsTrue(w.Visible, w.Text)
        Next
        CollectionAssert.AreEquivalent({"red.png", "blue.png"}, F.Form_Texture.ListBox2.Items)
        ' Save is on while a map is open, and the next test shows it off again once no map is
        ' left.
        Assert.IsTrue(F.MdiForm.保存ToolStripMenuItem.Enabled)
    End Sub

    <Test()> Public Sub NewMapWithEmptyNameStaysThenCancelLeavesNoMapAndKeepsRunning()
        NewMap()
        Dim kept As MapClass = map
        ' Cancel at the discard prompt keeps the open map.
        Answer("Cancel")
        F.MdiForm.新規作成ToolStripMenuItem.PerformClick()
        AllAnswered()
        Assert.AreSame(kept, map)

        ' On the second 新規作成, OK discards the map, an empty name brings the message that keeps
        ' Dialog_First open, and Cancel then closes it; that message is the third thing seen.
        Answer("OK")
        Answer(Sub(w)
                   F.Dialog_First.TextBox1.Text = ""
                   F.Dialog_First.OK_Button.PerformClick()
               End Sub)
        Answer("OK")
        Answer(Sub(w) F.Dialog_First.Cancel_Button.PerformClick())
        Seen.Clear()
        F.MdiForm.新規作成ToolStripMenuItem.PerformClick()
        AllAnswered()
        StringAssert.Contains("ダンジョン名を入力してください", Seen(2))
        ' Cancelling the new map after the old one was discarded leaves no map at all, with saving
        ' off and the map window hidden.
        Assert.IsNull(map)
        Assert.IsFalse(F.MdiForm.保存ToolStripMenuItem.Enabled)
        Assert.IsFalse(F.Form_MainMap.Visible)
        ' Mono still hands the hidden map a queued mouse move; the program goes on running.
        Mouse(F.Form_MainMap.PictureBox1, "OnMouseMove", 12 * 15 + 7, 13 * 15 + 7)
        Assert.IsTrue(F.MdiForm.Visible)
    End Sub

    <Test()> Public Sub SaveAsThenSaveThenOpenBringsBackTheMap()
        Dim d As String = NewMap()
        AddTextures()
        map.map(1, 2, 3).textureNum(komaway.ZP) = 1
        map.map(1, 2, 3).onStep = komaway.XM
        map.map(4, 29, 29).onEventMark = 2
        F.Form_Set.arSet.Add(New set_koma With {.name = "s", .textureNum = {0, 1, -1, -1, 1, 0}})
        Dim file As String = Path.Combine(d, "dungeon.ddm")
        ' 名前を付けて保存 renames the map after the file, dropping .ddm, and writes the sets beside it as
        ' dungeon_set.xml.
        Answer("Save", file)
        F.MdiForm.名前を付けて保存ToolStripMenuItem.PerformClick()
        AllAnswered()
        Assert.AreEqual("dungeon", map.DungeonName)
        Assert.IsTrue(IO.File.Exists(Path.Combine(d, "dungeon_set.xml")))

        map.map(0, 0, 0).textureNum(komaway.Floor) = 0
        ' No answer is queued here, because 保存 writes to the file chosen before without asking.
        F.MdiForm.保存ToolStripMenuItem.PerformClick()

        ' A new map has (0, 0, 0) at -1, so the 0 read back after opening proves that the save
        ' above reached the file.
        NewMap()
        Assert.AreEqual(-1, map.map(0, 0, 0).textureNum(komaway.Floor))
        ' The first answer is for the prompt to discard the open map, the second for the file
        ' chooser.
        Answer("OK")
        Answer("Open", file)
        F.MdiForm.ファイルを開くToolStripMenuItem.PerformClick()
        AllAnswered()
        Assert.AreEqual(0, map.map(0, 0, 0).textureNum(komaway.Floor))
        Assert.AreEqual(1, map.map(1, 2, 3).textureNum(komaway.ZP))
        Assert.AreEqual(komaway.XM, CType(map.map(1, 2, 3).onStep, komaway))
        Assert.AreEqual(2, map.map(4, 29, 29).onEventMark)
        Assert.AreEqual(-1, map.map(4, 29, 29).textureNum(komaway.Ceil))
        Assert.AreEqual(d, map.MainFolder)
        ' After opening, ListBox1 lists the texture slots in order, while ListBox2 lists the
        ' folder.
        CollectionAssert.AreEqual({"red.png", "blue.png"}, F.Form_Texture.ListBox1.Items)
        Assert.AreEqual(1, F.Form_Set.arSet.Count)
        CollectionAssert.AreEqual({0, 1, -1, -1, 1, 0}, F.Form_Set.arSet(0).textureNum)

        ' A set file that can't be read is reported, and the map opens without sets.
        IO.File.WriteAllText(Path.Combine(d, "dungeon_set.xml"), "<broken")
        Answer("OK")
        Answer("Open", file)
        ' This last answer closes the message about the unreadable set file.
        Answer("OK")
        F.MdiForm.ファイルを開くToolStripMenuItem.PerformClick()
        AllAnswered()
        Assert.AreEqual(1, map.map(1, 2, 3).textureNum(komaway.ZP))
        Assert.AreEqual(0, F.Form_Set.arSet.Count)

        ' A map file that can't be read is reported and leaves no map open.
        IO.File.WriteAllText(file, "broken")
        Answer("OK")
        Answer("Open", file)
        Answer("OK")
        F.MdiForm.ファイルを開くToolStripMenuItem.PerformClick()
        AllAnswered()
        Assert.IsNull(map)
        Assert.IsFalse(F.MdiForm.保存ToolStripMenuItem.Enabled)
        Assert.IsFalse(F.Form_MainMap.Visible)
    End Sub

    ''' <summary>
    ''' GetFileNameWithoutExtension drops only the last extension, so "a.b.ddm" names the map "a.b";
    ''' slots never filled come back as "".
    ''' </summary>
    <Test()> Public Sub LoadNamesTheMapAfterTheFileWithoutItsLastExtension()
        Dim d As String = ImageFolder()
        Dim m As New MapClass
        m.textures(3) = "x.png"
        m.SaveAs(Path.Combine(d, "a.b.ddm"))
        Dim back As New MapClass
        back.Load(Path.Combine(d, "a.b.ddm"))
        Assert.AreEqual("a.b", back.DungeonName)
        Assert.AreEqual(d, back.MainFolder)
        Assert.AreEqual("x.png", back.textures(3))
        Assert.AreEqual("", back.textures(4))
    End Sub

    <Test()> Public Sub ClosingAsksToSaveAndRemembersThePlace()
        Dim d As String = NewMap()
        Dim m As MdiForm = F.MdiForm
        Answer("Cancel")
        ' Cancel at the save prompt stops the close, yet by then the window's place is already
        ' stored in Window_MAIN.
        m.Close()
        AllAnswered()
        Assert.IsFalse(m.IsDisposed)
        Assert.AreEqual(New Rectangle(m.Location, m.Size), Global.DrawDungeonMapEditer.My.MySettings.Default.Window_MAIN)

        Dim place As Rectangle = New Rectangle(F.Form_Set.Location, F.Form_Set.Size)
        ' Yes saves into MainFolder as DungeonName plus .ddm, here cave.ddm, puts cave_set.xml
        ' beside it, and stores where Form_Set stood.
        Answer("Yes")
        m.Close()
        AllAnswered()
        Assert.IsTrue(m.IsDisposed)
        Assert.IsTrue(IO.File.Exists(Path.Combine(d, "cave.ddm")))
        Assert.IsTrue(IO.File.Exists(Path.Combine(d, "cave_set.xml")))
        Assert.AreEqual(place, Global.DrawDungeonMapEditer.My.MySettings.Default.Window_RECT_SET)
    End Sub

    <Test()> Public Sub OpenFolderHandsTheMapFolderOrDefaultPassToTheOpener()
        ' Each line of the log holds a path the opener got, a tab, and whether that path exists.
        Dim log As String = OpenerLog()
        Dim d As String = NewMap()
        F.MdiForm.フォルダを開くToolStripMenuItem.PerformClick()
        Assert.AreEqual(d & vbTab & "exists", OpenerLine(log, 1))

        ' Cancelling 新規作成 leaves no map, so the folder then comes from the DefaultPass setting
        ' instead of MainFolder.
        Answer("OK")
        Answer(Sub(w) F.Dialog_First.Cancel_Button.PerformClick())
        F.MdiForm.新規作成ToolStripMenuItem.PerformClick()
        AllAnswered()
        Global.DrawDungeonMapEditer.My.MySettings.Default.DefaultPass = d
        F.MdiForm.フォルダを開くToolStripMenuItem.PerformClick()
        Assert.AreEqual(d & vbTab & "exists", OpenerLine(log, 2))
    End Sub

    <Test()> Public Sub WindowMenuBringsBackAClosedToolWindow()
        NewMap()
        Dim items() As ToolStripMenuItem = {F.MdiForm.マップ情報ToolStripMenuItem, F.MdiForm.ツールボックスToolStripMenuItem, F.MdiForm.テクスチャセレクターToolStripMenuItem, F.MdiForm.展開図ToolStripMenuItem, F.MdiForm.セット管理ToolStripMenuItem}
        Dim forms() As Form = {F.Form_MainMap, F.Form_CommandSelect, F.Form_Texture, F.Form_Expand, F.Form_Set}
        For i As Integer = 0 To 4
            ' Closing a tool window only hides it, so the menu item shows the same form again.
            forms(i).Close()
            Assert.IsFalse(forms(i).IsDisposed)
            items(i).PerformClick()
            Assert.IsTrue(forms(i).Visible, forms(i).Text)
        Next
        ' The map window comes back minimized rather than in its former state.
        Assert.AreEqual(FormWindowState.Minimized, F.Form_MainMap.WindowState)
    End Sub
End Class
