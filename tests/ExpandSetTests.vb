''' <summary>Editing in 展開図 and セット管理.</summary>
Public Class ExpandSetTests
    <SetUp()> Public Sub Open()
        NewMap()
        AddTextures(1)
    End Sub

    <TearDown()> Public Sub Done()
        AllAnswered()
    End Sub

    Private Sub ClickNet(ByVal sx As Integer, ByVal sy As Integer, ByVal button As MouseButtons)
        Dim p As Point = NetCentre(sx, sy)
        Mouse(F.Form_Expand.PictureBox1, "OnMouseClick", p.X, p.Y, button)
    End Sub

    <Test()> Public Sub NetClicksSetAndClearTheFacesOfTheLockedCell()
        ' Until a map cell is clicked no cell is locked, so this net click leaves even cell (0, 0,
        ' 0) untouched.
        ClickNet(1, 2, MouseButtons.Left)
        Assert.AreEqual(-1, map.map(0, 0, 0).textureNum(komaway.Floor), "no locked cell")
        ClickCell(6, 7)
        ' The net is a cross of squares: the floor at column 1, row 2, the ceiling two rows above
        ' it with XM between them, ZM and ZP to the floor's left and right, and XP below it.
        Dim squares As New Dictionary(Of komaway, Point) From {
            {komaway.Ceil, New Point(1, 0)}, {komaway.XM, New Point(1, 1)}, {komaway.ZM, New Point(0, 2)},
            {komaway.Floor, New Point(1, 2)}, {komaway.ZP, New Point(2, 2)}, {komaway.XP, New Point(1, 3)}}
        For Each s As KeyValuePair(Of komaway, Point) In squares
            ClickNet(s.Value.X, s.Value.Y, MouseButtons.Left)
            Assert.AreEqual(1, map.map(0, 6, 7).textureNum(s.Key), s.Key.ToString)
        Next
        ClickNet(2, 2, MouseButtons.Right)
        Assert.AreEqual(-1, map.map(0, 6, 7).textureNum(komaway.ZP))
        ' Square (3, 3) lies outside the cross, so this right click changes no face; only ZP,
        ' cleared just before, stays -1.
        ClickNet(3, 3, MouseButtons.Right)
        CollectionAssert.AreEqual({1, 1, 1, -1, 1, 1}, map.map(0, 6, 7).textureNum)
    End Sub

    <Test()> Public Sub SetsFromTheDefaultTemplateAndFromOneCell()
        Dim s As Form_Set = F.Form_Set
        s.TabControl1.SelectedTab = s.TabPage2
        s.TabControl2.SelectedTab = s.TabPage3
        Answer("OK")
        s.Button1.PerformClick()
        AllAnswered()
        ' With no cell locked, the template adds no sets even after the name prompt's OK.
        Assert.AreEqual(0, s.arSet.Count, "no locked cell")

        ' The locked cell has walls on all four sides, and the template turns it into 16 sets, one
        ' for each mix of the four walls kept or opened: set 1 opens ZP, set 4 opens XP, set 7
        ' opens both, and set 15 opens all four.
        map.map(0, 2, 3).textureNum = {0, 1, 1, 1, 1, 0}
        ClickCell(2, 3)
        Answer("OK", "壁")
        s.Button1.PerformClick()
        AllAnswered()
        Assert.AreEqual(16, s.arSet.Count)
        Assert.AreEqual(16, s.ListBox1.Items.Count)
        Assert.AreEqual("壁 (4: □  　：四角)", s.arSet(0).name)
        CollectionAssert.AreEqual({0, 1, 1, 1, 1, 0}, s.arSet(0).textureNum)
        CollectionAssert.AreEqual({0, 1, 1, -1, 1, 0}, s.arSet(1).textureNum, "→可")
        CollectionAssert.AreEqual({0, -1, 1, 1, 1, 0}, s.arSet(4).textureNum, "↓可")
        CollectionAssert.AreEqual({0, -1, 1, -1, 1, 0}, s.arSet(7).textureNum, "左上角")
        CollectionAssert.AreEqual({0, -1, -1, -1, -1, 0}, s.arSet(15).textureNum, "床と天井")

        s.TabControl2.SelectedTab = s.TabPage4
        Answer("OK", "一つ")
        s.Button2.PerformClick()
        AllAnswered()
        Assert.AreEqual("一つ", s.arSet(16).name)
        ' Changing the cell after set 16 was made leaves the set as it was, so the set keeps its
        ' own copy of the numbers.
        map.map(0, 2, 3).textureNum(0) = 1
        CollectionAssert.AreEqual({0, 1, 1, 1, 1, 0}, s.arSet(16).textureNum)
        s.TabControl1.SelectedTab = s.TabPage1
        s.ListBox1.SelectedIndex = 16
        Assert.AreEqual(16, s.Selected_Set)
    End Sub
End Class
