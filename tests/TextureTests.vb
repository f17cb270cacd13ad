Imports System.IO

''' <summary>テクスチャ管理.</summary>
Public Class TextureTests
    ''' <summary>
    ''' The texture window of the map that Open has just created; each test reads and drives its
    ''' lists, menus and previews through this field.
    ''' </summary>
    Private t As Form_Texture
    Private folder As String

    ''' <summary>
    ''' NewMap makes a new folder holding red.png and blue.png and starts a map on it; folder keeps
    ''' that path so tests can build expected paths and add or delete files there.
    ''' </summary>
    <SetUp()> Public Sub Open()
        folder = NewMap()
        t = F.Form_Texture
    End Sub

    ''' <summary>
    ''' Fails the test when a queued answer found no window, and empties the queue so the next test
    ''' starts clean.
    ''' </summary>
    <TearDown()> Public Sub Done()
        AllAnswered()
    End Sub

    <Test()> Public Sub AddedImagesArePreviewedDrawnAndOpenedInTheViewer()
        AddTextures(0)
        CollectionAssert.AreEqual({"red.png", "blue.png"}, t.ListBox1.Items)
        Assert.AreEqual(Color.Red.ToArgb(), CType(t.PictureBox1.Image, Bitmap).GetPixel(75, 75).ToArgb())
        t.ListBox1.SelectedIndex = 1
        ' SelectedTexture follows the row chosen in ListBox1, and the preview switches to that
        ' slot's image.
        Assert.AreEqual(1, t.SelectedTexture)
        Assert.AreEqual(Color.Blue.ToArgb(), CType(t.PictureBox1.Image, Bitmap).GetPixel(75, 75).ToArgb())
        map.map(0, 2, 2).textureNum(komaway.Floor) = 1
        F.Form_MainMap.MakeBitmap()
        ' Map cells are 15 pixels wide, as Drag and ClickCell use, so cell (2, 2) spans 30 to 44
        ' and (37, 37) is its middle.
        Assert.AreEqual(Color.Blue.ToArgb(), Pixel(37, 37).ToArgb())

        ' Each open command writes a line "path<TAB>exists" to this log; OpenerLine polls up to
        ' 100 times, 50 ms apart, for line n.
        Dim log As String = OpenerLog()
        t.画像を開くToolStripMenuItem1.PerformClick()
        ' The first menu opened the file of the slot selected in ListBox1 (blue.png, slot 1); the
        ' next one opens the file selected in ListBox2.
        Assert.AreEqual(Path.Combine(folder, "blue.png") & vbTab & "exists", OpenerLine(log, 1))
        t.ListBox2.SelectedItem = "red.png"
        t.画像を開くToolStripMenuItem.PerformClick()
        Assert.AreEqual(Path.Combine(folder, "red.png") & vbTab & "exists", OpenerLine(log, 2))

        ' 更新 lists an image that came into the folder.
        File.Copy(Path.Combine(folder, "red.png"), Path.Combine(folder, "green.bmp"))
        t.更新ToolStripMenuItem.PerformClick()
        Assert.AreEqual(3, t.ListBox2.Items.Count)

        ' A registered image that is gone from the folder gets the 表示できない preview.
        File.Delete(Path.Combine(folder, "red.png"))
        t.ListBox2.SelectedItem = "green.bmp"
        Mouse(t.ListBox2, "OnDoubleClick", 0, 0)
        CollectionAssert.AreEqual({"red.png", "blue.png", "green.bmp"}, t.ListBox1.Items)
        ' Slot 0 still names red.png although the file is deleted, and its sample is checked for
        ' black at (1, 1).
        Assert.AreEqual(Color.Black.ToArgb(), t.tex_sample(0).GetPixel(1, 1).ToArgb())
    End Sub

    <Test()> Public Sub ListCommandsWithNoRowSelectedDoNothing()
        AddTextures(0)
        map.map(0, 1, 1).textureNum(komaway.Floor) = 1
        ' With both selections cleared, the double-click and both open commands must do nothing;
        ' 削除 and 置換 then find no slot selected.
        t.ListBox1.SelectedIndex = -1
        t.ListBox2.SelectedIndex = -1
        Dim log As String = OpenerLog()
        Mouse(t.ListBox2, "OnDoubleClick", 0, 0)
        t.画像を開くToolStripMenuItem.PerformClick()
        t.画像を開くToolStripMenuItem1.PerformClick()
        t.ListBox2.SelectedItem = "red.png"
        For i As Integer = 1 To 3
            Answer("No|OK")
        Next
        t.削除ToolStripMenuItem.PerformClick()
        t.置換ToolStripMenuItem.PerformClick()
        ' Three answers queued and three left proves that no prompt opened; the empty log proves
        ' nothing was opened.
        Assert.AreEqual(3, Unanswered(), "no window opened")
        CollectionAssert.AreEqual({"red.png", "blue.png"}, t.ListBox1.Items)
        Assert.AreEqual(1, map.map(0, 1, 1).textureNum(komaway.Floor))
        Assert.AreEqual(0, File.ReadAllLines(log).Length)
    End Sub

    <Test()> Public Sub DeleteClearsItsUsesAndMovesTheHigherNumbersDown()
        AddTextures(0)
        ' A second red.png is a duplicate: the prompt allows it into slot 2.
        Answer("OK")
        t.ListBox2.SelectedItem = "red.png"
        t.追加ToolStripMenuItem.PerformClick()
        AllAnswered()
        CollectionAssert.AreEqual({"red.png", "blue.png", "red.png"}, t.ListBox1.Items)
        For n As Integer = 0 To 2
            ' Level n gets ceiling texture n: 0, 1 and 2.
            map.map(n, 1, 1).textureNum(komaway.Ceil) = n
        Next
        F.Form_Set.arSet.Add(New set_koma With {.name = "s", .textureNum = {0, 1, 2, -1, 2, 0}})
        t.ListBox1.SelectedIndex = 0
        Answer("OK")
        Answer("OK")
        Answer("OK")
        ' Cleared so that Seen(1) is the second window that this delete opens.
        Seen.Clear()
        t.削除ToolStripMenuItem.PerformClick()
        AllAnswered()
        StringAssert.Contains("マップ上[1]個　　セット上：[2]個", Seen(1))
        Assert.AreEqual(-1, map.map(0, 1, 1).textureNum(komaway.Ceil))
        Assert.AreEqual(0, map.map(1, 1, 1).textureNum(komaway.Ceil))
        Assert.AreEqual(1, map.map(2, 1, 1).textureNum(komaway.Ceil))
        ' Uses of slot 0 become -1 and higher numbers drop by one: {0,1,2,-1,2,0} turns into
        ' {-1,0,1,-1,1,-1}, which counts the two zeros that the prompt reported.
        CollectionAssert.AreEqual({-1, 0, 1, -1, 1, -1}, F.Form_Set.arSet(0).textureNum)
        CollectionAssert.AreEqual({"blue.png", "red.png"}, t.ListBox1.Items)
        Assert.AreEqual("", map.textures(2))
    End Sub

    <Test()> Public Sub ReplaceSwapsTheFileOfASlotOrMergesTwoSlots()
        t.ListBox2.SelectedItem = "red.png"
        t.追加ToolStripMenuItem.PerformClick()
        map.map(0, 4, 4).textureNum(komaway.Floor) = 0
        t.ListBox1.SelectedIndex = 0
        t.ListBox2.SelectedItem = "blue.png"
        Answer("OK")
        Answer("OK")
        Answer("OK")
        t.置換ToolStripMenuItem.PerformClick()
        AllAnswered()
        Assert.AreEqual("blue.png", map.textures(0))
        ' A plain replace keeps the slot number, so the cell still points at slot 0, which now
        ' holds blue.png.
        Assert.AreEqual(0, map.map(0, 4, 4).textureNum(komaway.Floor))

        ' red.png into slot 1; then replacing slot 0's file with red.png and choosing No merges
        ' slot 0 into slot 1, which moves down to 0.
        t.ListBox2.SelectedItem = "red.png"
        t.追加ToolStripMenuItem.PerformClick()
        map.map(0, 5, 5).textureNum(komaway.Floor) = 1
        F.Form_Set.arSet.Add(New set_koma With {.name = "s", .textureNum = {0, 1, -1, -1, -1, -1}})
        t.ListBox1.SelectedIndex = 0
        t.ListBox2.SelectedItem = "red.png"
        Answer("OK")
        Answer("OK")
        ' red.png is already in slot 1, so the third prompt offers a merge. No merges slot 0 into
        ' slot 1, which then moves down to 0, as the cells and the set show.
        Answer("No")
        Answer("OK")
        t.置換ToolStripMenuItem.PerformClick()
        AllAnswered()
        CollectionAssert.AreEqual({"red.png"}, t.ListBox1.Items)
        Assert.AreEqual(0, map.map(0, 4, 4).textureNum(komaway.Floor))
        Assert.AreEqual(0, map.map(0, 5, 5).textureNum(komaway.Floor))
        CollectionAssert.AreEqual({0, 0, -1, -1, -1, -1}, F.Form_Set.arSet(0).textureNum)

        ' Replacing slot 0 with the file it holds asks about no duplicate and keeps the slot.
        For i As Integer = 1 To 4
            Answer("No|OK")
        Next
        t.ListBox1.SelectedIndex = 0
        t.置換ToolStripMenuItem.PerformClick()
        ' Four answers queued and one left means three windows opened, one fewer than the merge
        ' path above.
        Assert.AreEqual(1, Unanswered())
        CollectionAssert.AreEqual({"red.png"}, t.ListBox1.Items)
        Assert.AreEqual(0, map.map(0, 5, 5).textureNum(komaway.Floor))
    End Sub
End Class
