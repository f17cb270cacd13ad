' Keeps a list of named texture sets, each holding six texture numbers copied from the map cell
' chosen with the pointer in Form_MainMap. The two buttons add one set or sixteen variants to
' arSet, and ListRemake then rebuilds the list box so that row positions match list positions.
' Selected_Set records the chosen row. The list is written to and read from an XML file named
' after the dungeon in map.MainFolder. Closing the window by hand only hides it, so arSet stays in
' memory.
Imports System.Xml.Serialization
Imports System.IO

<Serializable()> Public Structure set_koma
    Public name As String
    Public textureNum() As Integer
    Public Sub Make(ByVal n As String, ByVal i1 As Integer, ByVal i2 As Integer, ByVal i3 As Integer, ByVal i4 As Integer, ByVal i5 As Integer, ByVal i6 As Integer)
        name = n
        ' A new six-slot array is made on every call. A reused buf added to a list earlier
        ' therefore keeps its own array.
        ReDim textureNum(5)
        textureNum(0) = i1
        textureNum(1) = i2
        textureNum(2) = i3
        textureNum(3) = i4
        textureNum(4) = i5
        textureNum(5) = i6
    End Sub
    Public Sub Make(ByVal n As String, ByVal tx() As Integer)
        name = n
        ReDim textureNum(5)
        ' The target always has six slots. A longer source throws, and a shorter one leaves the
        ' remaining slots at zero.
        tx.CopyTo(textureNum, 0)
    End Sub
End Structure

Public Class Form_Set
    Public arSet As New List(Of set_koma)
    ''' <summary>
    ''' A value of -1 means no row has been picked yet.
    ''' </summary>
    Public Selected_Set As Integer = -1

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Form_MainMap.SelectPointerStop = False Then
            MsgBox("ポインタ選択されていません" & vbCrLf & "ヒント：ツールボックスからポインタを選択し、マップの登録したいコマを左クリックします。")
            Exit Sub
        End If
        Dim n As String = InputBox("作成するセット群のベースとなる名前を指定してください" & vbCrLf & "例：「新しいセット」で作成した場合、「新しいセット (4: □  　：四角)」など16個のセットが作成されます。", "DrawDungeon MapEditer", "新しいセット")
        If n = "" Then Exit Sub
        Dim x As Integer = Form_MainMap.Selected_X
        Dim y As Integer = Form_MainMap.Selected_Y
        Dim z As Integer = Form_MainMap.Selected_Z
        Dim buf As New set_koma
        Dim tx(5) As Integer
        ' The cell's values are copied once, and every variant below is built from this snapshot.
        map.map(z, x, y).textureNum.CopyTo(tx, 0)
        ' The sixteen sets always keep slots 0 and 5. Slots 1 to 4 are set to -1 in every
        ' combination: one with none cleared, four with one cleared, six with two, four with three
        ' and one with all four.
        buf.Make(n & " (4: □  　：四角)", tx(0), tx(1), tx(2), tx(3), tx(4), tx(5))
        arSet.Add(buf)
        buf.Make(n & " (3: 匸  　：→可)", tx(0), tx(1), tx(2), -1, tx(4), tx(5))
        arSet.Add(buf)
        buf.Make(n & " (3: |＿|  ：↑可)", tx(0), tx(1), -1, tx(3), tx(4), tx(5))
        arSet.Add(buf)
        buf.Make(n & " (3: コ  　：←可)", tx(0), tx(1), tx(2), tx(3), -1, tx(5))
        arSet.Add(buf)
        buf.Make(n & " (3: |￣|  ：↓可)", tx(0), -1, tx(2), tx(3), tx(4), tx(5))
        arSet.Add(buf)
        buf.Make(n & " (2: 〓 　 ：左右通行可)", tx(0), tx(1), tx(2), -1, -1, tx(5))
        arSet.Add(buf)
        buf.Make(n & " (2: | | 　：上下通行可)", tx(0), -1, -1, tx(3), tx(4), tx(5))
        arSet.Add(buf)
        buf.Make(n & " (2: Γ 　 ：左上角)", tx(0), -1, tx(2), -1, tx(4), tx(5))
        arSet.Add(buf)
        buf.Make(n & " (2: ￣| 　：右上角)", tx(0), -1, tx(2), tx(3), -1, tx(5))
        arSet.Add(buf)
        buf.Make(n & " (2: ∟ 　 ：左下角)", tx(0), tx(1), -1, -1, tx(4), tx(5))
        arSet.Add(buf)
        buf.Make(n & " (2: ＿| 　：右下角)", tx(0), tx(1), -1, tx(3), -1, tx(5))
        arSet.Add(buf)
        buf.Make(n & " (1:｜　　 ：左辺)", tx(0), -1, -1, -1, tx(4), tx(5))
        arSet.Add(buf)
        buf.Make(n & " (1: ￣ 　 ：上辺)", tx(0), -1, tx(2), -1, -1, tx(5))
        arSet.Add(buf)
        buf.Make(n & " (1:　｜　 ：右辺)", tx(0), -1, -1, tx(3), -1, tx(5))
        arSet.Add(buf)
        buf.Make(n & " (1: ＿ 　 ：下辺)", tx(0), tx(1), -1, -1, -1, tx(5))
        arSet.Add(buf)
        buf.Make(n & " (0: 　 　 ：床と天井)", tx(0), -1, -1, -1, -1, tx(5))
        arSet.Add(buf)
        ListRemake()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If Form_MainMap.SelectPointerStop = False Then
            MsgBox("ポインタ選択されていません" & vbCrLf & "ヒント：ツールボックスからポインタを選択し、マップの登録したいコマを左クリックします。")
            Exit Sub
        End If
        Dim n As String = InputBox("作成するセットの名前を決定してください", "DrawDungeon MapEditer", "新しいセット")
        If n = "" Then Exit Sub
        Dim x As Integer = Form_MainMap.Selected_X
        Dim y As Integer = Form_MainMap.Selected_Y
        Dim z As Integer = Form_MainMap.Selected_Z
        Dim buf As New set_koma
        buf.Make(n, map.map(z, x, y).textureNum)
        arSet.Add(buf)
        ListRemake()
    End Sub

    ''' <summary>
    ''' The list box is rebuilt in arSet order, so row i shows arSet(i).
    ''' </summary>
    Public Sub ListRemake()
        ListBox1.Items.Clear()
        For Each buf As set_koma In arSet
            ListBox1.Items.Add(buf.name)
        Next
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        Dim i As Integer = ListBox1.SelectedIndex
        ' SelectedIndex is -1 when nothing is selected, for example after the rebuild clears the
        ' items. In that case the previous Selected_Set is kept.
        If i < 0 Then Exit Sub
        Selected_Set = i
    End Sub

    Private Sub Form_Set_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The window bounds are stored on every close, whatever the reason.
        My.Settings.Window_RECT_SET = New Rectangle(Me.Location, Me.Size)
        ' Only a close by the user is cancelled and turned into a hide. Other reasons, such as the
        ' application shutting down, let the form close.
        If e.CloseReason = CloseReason.UserClosing Then
            Me.Hide()
            e.Cancel = True
        End If
    End Sub

    Public Sub SaveXML()
        Dim s As New XmlSerializer(GetType(List(Of set_koma)))
        ' An existing file with this name is overwritten.
        Dim writer As New StreamWriter(map.MainFolder & "\" & map.DungeonName & "_set.xml")
        s.Serialize(writer, arSet)
        writer.Close()
    End Sub

    Public Sub LoadXML()
        Dim ex As Boolean = My.Computer.FileSystem.FileExists(map.MainFolder & "\" & map.DungeonName & "_set.xml")
        ' The list is cleared first, so a missing file leaves an empty list.
        arSet.Clear()
        If ex Then
            Dim s As New XmlSerializer(GetType(List(Of set_koma)))
            Using reader As New StreamReader(map.MainFolder & "\" & map.DungeonName & "_set.xml")
                ' This puts a new list in arSet instead of filling the old one. A file that can't
                ' be read is reported and leaves the list empty.
                Try
                    arSet = CType(s.Deserialize(reader), List(Of set_koma))
                Catch err As InvalidOperationException
                    MsgBox(err.Message, MsgBoxStyle.Critical)
                End Try
            End Using
        End If
        ListRemake()
    End Sub

    Private Sub Form_Set_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
