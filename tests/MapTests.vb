''' <summary>The map window and the toolbox's tools.</summary>
Public Class MapTests
    Private mm As Form_MainMap
    Private tools As Form_CommandSelect

    <SetUp()> Public Sub Open()
        NewMap()
        AddTextures(1)
        mm = F.Form_MainMap
        tools = F.Form_CommandSelect
    End Sub

    <TearDown()> Public Sub Done()
        AllAnswered()
    End Sub

    ''' <summary>Pixels of a cell at 1x that are not the blank WhiteSmoke.</summary>
    Private Function Ink(ByVal x As Integer, ByVal y As Integer) As Integer
        ' At 1x a cell covers 15 by 15 pixels from (x * 15, y * 15); for cell (7, 8) that is x 105
        ' to 119 and y 120 to 134, and a count of 0 means nothing is drawn there.
        Dim n As Integer = 0
        For px As Integer = x * 15 To x * 15 + 14
            For py As Integer = y * 15 To y * 15 + 14
                If Pixel(px, py).ToArgb() <> Color.WhiteSmoke.ToArgb() Then n += 1
            Next
        Next
        Return n
    End Function

    <Test()> Public Sub FloorViewAndZoomChooseWhatIsDrawnAndHoverShowsThePlace()
        ' Only floor index 2 has this face, so it shows after choosing that floor and the ZP wall
        ' view; pixel (22, 22) lies in cell (1, 1), and texture 0 draws red.
        map.map(2, 1, 1).textureNum(komaway.ZP) = 0
        mm.FToolStripMenuItem2.PerformClick()
        mm.壁XToolStripMenuItem.PerformClick()
        Assert.AreEqual(2, mm.Selected_Z)
        Assert.AreEqual(komaway.ZP, mm.Selected_Way)
        Assert.AreEqual(Color.Red.ToArgb(), Pixel(22, 22).ToArgb())
        mm.床ToolStripMenuItem.PerformClick()
        Assert.AreEqual(Color.WhiteSmoke.ToArgb(), Pixel(22, 22).ToArgb())
        ' The image width over 30 cells gives the zoom: 225 is 7.5 pixels a cell and 4500 is 150.
        mm.XToolStripMenuItem5.PerformClick()
        Assert.AreEqual(225, mm.PictureBox1.Image.Width)
        mm.XToolStripMenuItem4.PerformClick()
        Assert.AreEqual(4500, mm.PictureBox1.Image.Width)
        ' At 150 pixels a cell, (670, 820) is cell (4, 5), and floor index 2 shows as 3F.
        Mouse(mm.PictureBox1, "OnMouseMove", 4 * 150 + 70, 5 * 150 + 70)
        Assert.AreEqual("3F  X:4 Y:5", mm.ToolStripStatusLabel3.Text)
        Mouse(mm.PictureBox1, "OnMouseLeave", 0, 0)
        Assert.AreEqual("", mm.ToolStripStatusLabel3.Text)
    End Sub

    <Test()> Public Sub PointerLocksTheCellAndTheNetShowsItsFaces()
        map.map(0, 3, 4).textureNum(komaway.Floor) = 1
        map.map(0, 3, 4).textureNum(komaway.Ceil) = 0
        ' A click locks the cell, so moving to (8, 8) afterwards keeps (3, 4) selected, and the
        ' net draws that cell.
        ClickCell(3, 4)
        Assert.IsTrue(mm.SelectPointerStop)
        Drag(MouseButtons.None, New Point(8, 8))
        Assert.AreEqual(New Point(3, 4), New Point(mm.Selected_X, mm.Selected_Y))
        Dim pb As PictureBox = F.Form_Expand.PictureBox1
        ' In the net, texture 1 draws blue, texture 0 red, and a face with no texture black.
        Dim floor As Point = NetCentre(1, 2), ceil As Point = NetCentre(1, 0), zp As Point = NetCentre(2, 2)
        Using b As New Bitmap(pb.Width, pb.Height)
            Using g As Graphics = Graphics.FromImage(b)
                F.Form_Expand.ShowExpand(g)
            End Using
            Assert.AreEqual(Color.Blue.ToArgb(), b.GetPixel(floor.X, floor.Y).ToArgb())
            Assert.AreEqual(Color.Red.ToArgb(), b.GetPixel(ceil.X, ceil.Y).ToArgb())
            Assert.AreEqual(Color.Black.ToArgb(), b.GetPixel(zp.X, zp.Y).ToArgb())
        End Using
        ClickCell(3, 4, MouseButtons.Right)
        Assert.IsFalse(mm.SelectPointerStop)
        Drag(MouseButtons.None, New Point(8, 8))
        Assert.AreEqual(New Point(8, 8), New Point(mm.Selected_X, mm.Selected_Y))
    End Sub

    <Test()> Public Sub HandDragScrollsTheView()
        mm.XToolStripMenuItem2.PerformClick()
        tools.Selected = Form_CommandSelect.Kind.Hand
        Mouse(mm.PictureBox1, "OnMouseMove", 300, 300)
        Mouse(mm.PictureBox1, "OnMouseMove", 250, 260, MouseButtons.Left)
        ' Dragging from (300, 300) to (250, 260) with the left button scrolls by the drag's
        ' lengths, 50 and 40; AutoScrollPosition reports scroll offsets as negative numbers.
        Assert.AreEqual(New Point(-50, -40), mm.Panel1.AutoScrollPosition)
    End Sub

    <Test()> Public Sub ContinuousSetAndDeleteEditTheShownFaceOfEachCellCrossed()
        tools.Selected = Form_CommandSelect.Kind.RenzokuSetti
        ' A move with no button edits nothing; only the cells crossed with the left button get
        ' texture 1 on the face shown, here the floor.
        Drag(MouseButtons.None, New Point(6, 2))
        Drag(MouseButtons.Left, New Point(2, 2), New Point(3, 2), New Point(4, 2))
        For x As Integer = 2 To 4
            Assert.AreEqual(1, map.map(0, x, 2).textureNum(komaway.Floor))
        Next
        Assert.AreEqual(-1, map.map(0, 6, 2).textureNum(komaway.Floor))
        Assert.AreEqual(Color.Blue.ToArgb(), Pixel(3 * 15 + 7, 2 * 15 + 7).ToArgb())
        tools.Selected = Form_CommandSelect.Kind.DelRenzoku
        ' Deleting clears the shown face in just the crossed cell, and (2, 2) next to it keeps its
        ' floor.
        Drag(MouseButtons.Left, New Point(3, 2))
        Assert.AreEqual(-1, map.map(0, 3, 2).textureNum(komaway.Floor))
        Assert.AreEqual(1, map.map(0, 2, 2).textureNum(komaway.Floor))
        Assert.AreEqual(Color.WhiteSmoke.ToArgb(), Pixel(3 * 15 + 7, 2 * 15 + 7).ToArgb())
    End Sub

    <Test()> Public Sub SetToolsPutTheSelectedSetsFacesAndClearThem()
        Dim sets As Form_Set = F.Form_Set
        sets.arSet.Add(New set_koma With {.name = "s", .textureNum = {0, 1, 0, 1, 0, 1}})
        sets.ListRemake()
        sets.Selected_Set = -1
        tools.Selected = Form_CommandSelect.Kind.SetSetti
        Drag(MouseButtons.Left, New Point(1, 1))
        CollectionAssert.AreEqual({-1, -1, -1, -1, -1, -1}, map.map(0, 1, 1).textureNum)
        sets.ListBox1.SelectedIndex = 0
        Drag(MouseButtons.Left, New Point(5, 5), New Point(6, 5))
        CollectionAssert.AreEqual({0, 1, 0, 1, 0, 1}, map.map(0, 5, 5).textureNum)
        CollectionAssert.AreEqual({0, 1, 0, 1, 0, 1}, map.map(0, 6, 5).textureNum)
        map.map(0, 5, 5).textureNum(0) = 1
        ' Editing a placed cell leaves the set alone, so each cell gets its own copy of the set's
        ' numbers.
        Assert.AreEqual(0, sets.arSet(0).textureNum(0))
        tools.Selected = Form_CommandSelect.Kind.DelSet
        ' DelSet clears all six faces of the crossed cell, not only the shown one, and leaves (6,
        ' 5) as it was.
        Drag(MouseButtons.Left, New Point(5, 5))
        CollectionAssert.AreEqual({-1, -1, -1, -1, -1, -1}, map.map(0, 5, 5).textureNum)
        CollectionAssert.AreEqual({0, 1, 0, 1, 0, 1}, map.map(0, 6, 5).textureNum)
    End Sub

    <Test()> Public Sub SurroundSetPicksTheFaceByWhereInTheCellTheClickIs()
        tools.Selected = Form_CommandSelect.Kind.HouiSetti
        ' The surround tool switches the view to Tokusyuhoui and turns off the floor view item.
        Assert.AreEqual(komaway.Tokusyuhoui, mm.Selected_Way)
        Assert.IsFalse(mm.床ToolStripMenuItem.Enabled)
        ' Cell (4, 4) spans 60 to 74 at 1x; its edge strips are the outer seventh.
        Dim clicks As New Dictionary(Of komaway, Point) From {
            {komaway.ZM, New Point(61, 67)}, {komaway.ZP, New Point(74, 67)},
            {komaway.XM, New Point(67, 61)}, {komaway.XP, New Point(67, 74)}, {komaway.Floor, New Point(67, 67)}}
        ' At x 61 or 74 the click falls in the left or right strip, giving ZM or ZP; at y 61 or 74
        ' it falls in the top or bottom strip, giving XM or XP; the middle gives Floor, and the
        ' ceiling is left as it was.
        For Each c As KeyValuePair(Of komaway, Point) In clicks
            Mouse(mm.PictureBox1, "OnMouseClick", c.Value.X, c.Value.Y, MouseButtons.Left)
            Assert.AreEqual(1, map.map(0, 4, 4).textureNum(c.Key), c.Key.ToString)
        Next
        Assert.AreEqual(-1, map.map(0, 4, 4).textureNum(komaway.Ceil))
        ' A corner belongs to the left or right strip; the right button clears.
        Mouse(mm.PictureBox1, "OnMouseClick", 74, 61, MouseButtons.Right)
        ' (74, 61) is in both the right strip and the top strip, yet only ZP is cleared.
        Assert.AreEqual(-1, map.map(0, 4, 4).textureNum(komaway.ZP))
        Assert.AreEqual(1, map.map(0, 4, 4).textureNum(komaway.XM))
    End Sub

    <Test()> Public Sub StairsEventsAndTheirRemoval()
        tools.Selected = Form_CommandSelect.Kind.KaidanSet
        ClickCell(7, 8)
        ' The stair menu stores 3, the value of ZP in komaway, and the stair is drawn in the cell.
        mm.方向に登るToolStripMenuItem.PerformClick()
        Assert.AreEqual(3, map.map(0, 7, 8).onStep)
        Assert.Greater(Ink(7, 8), 0)
        ' FToolStripMenuItem3 shows the floor above, where the stair also leaves a mark;
        ' FToolStripMenuItem4 brings the view back, so the right click removes the stair and its
        ' drawing.
        mm.FToolStripMenuItem3.PerformClick()
        Assert.Greater(Ink(7, 8), 0, "↓s on the floor above")
        mm.FToolStripMenuItem4.PerformClick()
        ClickCell(7, 8, MouseButtons.Right)
        Assert.AreEqual(0, map.map(0, 7, 8).onStep)
        Assert.AreEqual(0, Ink(7, 8))

        tools.Selected = Form_CommandSelect.Kind.EventSet
        ClickCell(7, 8)
        mm.赤色ToolStripMenuItem.PerformClick()
        Assert.AreEqual(1, map.map(0, 7, 8).onEventMark)
        Assert.Greater(Ink(7, 8), 0)

        map.map(0, 7, 8).onStep = 2
        map.map(0, 7, 8).textureNum(komaway.XM) = 0
        ' DelObject removes the stair and the event mark but keeps every texture face.
        tools.Selected = Form_CommandSelect.Kind.DelObject
        ClickCell(7, 8)
        Assert.AreEqual(0, map.map(0, 7, 8).onStep)
        Assert.AreEqual(-1, map.map(0, 7, 8).onEventMark)
        Assert.AreEqual(0, map.map(0, 7, 8).textureNum(komaway.XM))
    End Sub

    <Test()> Public Sub ReachableCellsAreTracedThroughOpenWallsOntoGround()
        ' Cells (10 to 12, 10) get a floor; (11, 10) also has a ZP wall, and (10, 9) has a floor
        ' with an XP wall.
        For x As Integer = 10 To 12
            map.map(0, x, 10).textureNum(komaway.Floor) = 0
        Next
        map.map(0, 11, 10).textureNum(komaway.ZP) = 0
        map.map(0, 10, 9).textureNum(komaway.Floor) = 0
        map.map(0, 10, 9).textureNum(komaway.XP) = 0
        tools.Selected = Form_CommandSelect.Kind.CanMove
        ClickCell(10, 10)
        ' Pixel row 157 is the middle of map row 10, and red marks ground that the trace from (10,
        ' 10) does not reach: (12, 10) lies past the ZP wall of (11, 10) and (10, 9) past its own
        ' XP wall, while (10, 11) has no ground and is not marked.
        Assert.AreNotEqual(Color.Red.ToArgb(), Pixel(11 * 15 + 5, 157).ToArgb(), "open and with floor")
        Assert.AreEqual(Color.Red.ToArgb(), Pixel(12 * 15 + 5, 157).ToArgb(), "behind this cell's wall")
        Assert.AreEqual(Color.Red.ToArgb(), Pixel(157, 9 * 15 + 9).ToArgb(), "behind the neighbour's wall")
        Assert.AreEqual(Color.WhiteSmoke.ToArgb(), Pixel(157, 11 * 15 + 7).ToArgb(), "no ground")

        ' On 2F a cell without floor is ground when 1F below has a ceiling.
        map.map(1, 20, 20).textureNum(komaway.Floor) = 0
        map.map(0, 21, 20).textureNum(komaway.Ceil) = 0
        mm.FToolStripMenuItem3.PerformClick()
        ClickCell(20, 20)
        Assert.AreNotEqual(Color.Red.ToArgb(), Pixel(21 * 15 + 5, 307).ToArgb())
        Assert.AreEqual(Color.WhiteSmoke.ToArgb(), Pixel(22 * 15 + 7, 307).ToArgb())
    End Sub
End Class
