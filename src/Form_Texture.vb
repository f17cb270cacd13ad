''' <summary>
''' Manages the map's texture table: ListBox2 lists image files found in map.MainFolder, ListBox1
''' lists the names registered in map.textures, and each registered slot gets a 150×150 preview in
''' tex_sample. Loading fills the folder list, allocates the previews and then ListMaked draws them;
''' adding, deleting and replacing all edit map.textures and then call ListMaked again. Delete and
''' merge-style replace also renumber the textureNum references held in map.map cells and
''' Form_Set.arSet, then ask Form_MainMap and Form_Set to rebuild. A user close only hides the form,
''' so previews and SelectedTexture outlive the window until the form is disposed.
''' </summary>
Public Class Form_Texture

    ''' <summary>
    ''' Index i holds the preview for slot i of map.textures; ListMaked draws into these by slot
    ''' number, so they must already exist when it runs.
    ''' </summary>
    Public tex_sample(49) As Bitmap
    ''' <summary>
    ''' Stays -1 until an entry in ListBox1 is picked, then holds that entry's index.
    ''' </summary>
    Public SelectedTexture As Integer

    Private Sub SplitContainer1_Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles SplitContainer1.Panel1.Paint

    End Sub

    Private Sub Form_Texture_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        Dim i As Integer

        ' Runs only on real disposal, since a user close just hides the form; slots that were
        ' never filled are skipped.
        For i = 0 To tex_sample.GetUpperBound(0)
            If tex_sample(i) IsNot Nothing Then
                tex_sample(i).Dispose()
                tex_sample(i) = Nothing
            End If
        Next
    End Sub

    Private Sub Form_Texture_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim i As Integer

        ListFromFolder()

        '使用可能なテクスチャパターン
        For i = 0 To tex_sample.GetUpperBound(0)
            ' Allocated before ListMaked because it draws onto these bitmaps through
            ' Graphics.FromImage.
            tex_sample(i) = New Bitmap(150, 150, System.Drawing.Imaging.PixelFormat.Format32bppRgb)
        Next

        ListMaked()

        SelectedTexture = -1
    End Sub

    Sub ListFromFolder()
        Dim s As String
        Dim s2 As String

        ListBox2.Items.Clear()

        ' Only top-level files of MainFolder are listed, by file name alone; later code rebuilds
        ' full paths with Path.Combine against the same folder.
        For Each s In System.IO.Directory.GetFiles(map.MainFolder, "*.*")

            ' The extension is lowercased before the lookup, so "Stone.PNG" matches ".png"; a file
            ' without an extension yields "" and is left out.
            If Array.IndexOf(".bmp|.png|.jpg|.gif|.dds".Split("|"c), System.IO.Path.GetExtension(s).ToLower) > -1 Then
                s2 = System.IO.Path.GetFileName(s)

                ListBox2.Items.Add(s2)
            End If
        Next

    End Sub

    Private Sub 更新ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 更新ToolStripMenuItem.Click
        ListFromFolder()
    End Sub

    Private Sub ContextMenuStrip1_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        ' The add item is shown only when a folder file is selected, because AddTextureList needs
        ' ListBox2.SelectedItem.
        If ListBox2.SelectedIndex >= 0 Then
            追加ToolStripMenuItem.Visible = True
        Else
            追加ToolStripMenuItem.Visible = False
        End If
    End Sub

    Sub ListMaked()
        Dim i As Integer
        Dim g As Graphics
        Dim bmp As Bitmap = Nothing

        ListBox1.Items.Clear()

        ' Uses the same i for map.textures and tex_sample, so map.textures can have no more than
        ' 50 entries.
        For i = 0 To map.textures.GetUpperBound(0)

            g = Graphics.FromImage(tex_sample(i))

            Try

                ' Only non-empty slots are listed, so a ListBox1 index equals a slot number only
                ' while filled slots run unbroken from 0; first-empty-slot insertion and
                ' compaction after delete keep it so.
                If map.textures(i) <> "" Then
                    ListBox1.Items.Add(map.textures(i))
                    Try
                        bmp = Bitmap.FromFile(IO.Path.Combine(map.MainFolder, map.textures(i)))
                        ' The whole source image is stretched into 150×150, ignoring its aspect
                        ' ratio.
                        g.DrawImage(bmp, New RectangleF(0, 0, 150, 150), New RectangleF(0, 0, bmp.Width, bmp.Height), GraphicsUnit.Pixel)
                        If bmp IsNot Nothing Then
                            bmp.Dispose()
                            bmp = Nothing
                        End If
                    Catch ex As Exception
                        ' A missing or unreadable file gets a black preview with a cross and a
                        ' caption instead of stopping the refresh.
                        g.FillRectangle(Brushes.Black, 0, 0, 150, 150)
                        g.DrawString("Ｘ", New Font("Arial", 60), Brushes.White, 30, 30)
                        g.DrawString("表示できない", New Font("Arial", 18), Brushes.White, 10, 120)
                    End Try
                Else
                    ' Empty slots are blacked out so an old image does not linger after slots
                    ' shift down.
                    g.FillRectangle(Brushes.Black, 0, 0, 150, 150)
                End If

            Finally

                ' The Graphics is released for every slot, whether drawing succeeded or failed.
                If g IsNot Nothing Then g.Dispose()

            End Try
        Next

        If bmp IsNot Nothing Then
            bmp.Dispose()
            bmp = Nothing
        End If

    End Sub


    '上に追加
    Sub AddTextureList()
        Dim sSelectItem As String
        Dim num As Integer
        Dim i As Integer

        If ListBox2.SelectedItem Is Nothing Then Exit Sub
        sSelectItem = ListBox2.SelectedItem.ToString

        ' num ends as the first empty slot, but the scan continues to check every slot for the
        ' same name. Example: textures {"a","","b",...} and adding "b": num becomes 1, the user is
        ' asked about slot 2, and OK puts "b" in slot 1.
        num = -1
        For i = 0 To map.textures.GetUpperBound(0)
            If num = -1 AndAlso map.textures(i) = "" Then
                num = i
            End If
            If map.textures(i) = sSelectItem Then
                ' Each duplicate asks separately; Cancel at any of them leaves the table
                ' unchanged.
                If MsgBox("テクスチャ番号「" & i.ToString & "」に同じテクスチャが登録されています。" & vbCrLf & _
                          "重複して登録しますか？", MsgBoxStyle.OkCancel Or MsgBoxStyle.Information Or MsgBoxStyle.DefaultButton2) = MsgBoxResult.Cancel _
                    Then Exit Sub
            End If
        Next

        ' num stays -1 only when no slot is empty.
        If num = -1 Then
            MsgBox("テクスチャの登録上限「" & map.textures.GetUpperBound(0).ToString & "に到達しています。登録できません。")
            Exit Sub
        End If

        map.textures(num) = sSelectItem
        ListMaked()

    End Sub

    Private Sub 追加ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 追加ToolStripMenuItem.Click
        AddTextureList()
    End Sub

    Private Sub ListBox2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox2.DoubleClick
        AddTextureList()
    End Sub

    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged
        Dim num As Integer

        num = ListBox1.SelectedIndex

        If num < 0 Then Exit Sub

        ' The PictureBox gets the tex_sample bitmap itself, using the ListBox1 index as the slot
        ' number.
        PictureBox1.Image = tex_sample(num)

        SelectedTexture = num
    End Sub

    Private Sub Form_Texture_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Saved on every close attempt, including ones cancelled below.
        My.Settings.Window_RECT_TEXTURE = New Rectangle(Me.Location, Me.Size)

        ' A user close is cancelled and the form hidden so it can be shown again with its state;
        ' other close reasons let it close and be disposed.
        If e.CloseReason = CloseReason.UserClosing Then
            Me.Hide()
            e.Cancel = True
        End If

    End Sub

    '画像ビュアーソフトで開く
    Private Sub 画像を開くToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 画像を開くToolStripMenuItem.Click
        Dim item As String

        If ListBox2.SelectedItem Is Nothing Then Exit Sub
        item = ListBox2.SelectedItem.ToString
        ' List entries are bare file names, so the path is rebuilt against MainFolder.
        item = IO.Path.Combine(map.MainFolder, item)

        OpenInDesktop(item)

    End Sub
    Private Sub 画像を開くToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 画像を開くToolStripMenuItem1.Click
        Dim item As String

        If ListBox1.SelectedItem Is Nothing Then Exit Sub
        ' Registered names are file names relative to MainFolder, same as the folder list.
        item = ListBox1.SelectedItem.ToString
        item = IO.Path.Combine(map.MainFolder, item)

        OpenInDesktop(item)
    End Sub

    '指定されている物を削除
    Private Sub 削除ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 削除ToolStripMenuItem.Click
        Dim sel As Integer
        Dim use As Integer
        Dim x, y, i, j, k As Integer
        Dim setuse As Integer
        Dim s As set_koma
        Dim un As Integer

        If ListBox1.SelectedIndex < 0 Then Exit Sub
        If MsgBox("警告：テクスチャを削除します。", MsgBoxStyle.Question Or MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical Or MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Ok Then
            Exit Sub
        End If

        'マップでの使用数を数える
        sel = ListBox1.SelectedIndex
        ' Counts every face slot (6 per cell) of the 5×30×30 map that references the selected
        ' slot; the count only feeds the warning.
        use = 0
        For x = 0 To 4
            For y = 0 To 29
                For i = 0 To 29
                    For j = 0 To 5
                        If map.map(x, y, i).textureNum(j) = sel Then use = use + 1
                    Next
                Next
            Next
        Next

        'セットデータに存在しているものを数える
        setuse = 0
        ' Counts face references in every set of Form_Set.arSet, again only for the warning.
        For Each s In Form_Set.arSet
            For k = 0 To 5
                If s.textureNum(k) = sel Then setuse = setuse + 1
            Next
        Next

        '今あるマップ・セットデータに存在していれば警告
        If use <> 0 Or setuse <> 0 Then
            If MsgBox("警告：テクスチャは使用中です。強制的に削除した場合、テクスチャは空白で上書きされます。" & vbCrLf & _
                      "使用個数：　マップ上[" & use.ToString & "]個　　セット上：[" & setuse.ToString & "]個", _
                MsgBoxStyle.OkCancel Or MsgBoxStyle.Information Or MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Ok Then Exit Sub
        End If

        ' References to the deleted slot become -1 and higher ones drop by one to follow the
        ' compaction below. Example with sel=3: 3 becomes -1, 7 becomes 6, 2 is unchanged.
        For x = 0 To 4
            For y = 0 To 29
                For i = 0 To 29
                    For j = 0 To 5
                        If map.map(x, y, i).textureNum(j) = sel Then
                            map.map(x, y, i).textureNum(j) = -1
                        ElseIf map.map(x, y, i).textureNum(j) > sel Then
                            map.map(x, y, i).textureNum(j) = map.map(x, y, i).textureNum(j) - 1

                        End If
                    Next
                Next
            Next
        Next
        For Each s In Form_Set.arSet
            For k = 0 To 5
                If s.textureNum(k) = sel Then
                    s.textureNum(k) = -1
                ElseIf s.textureNum(k) > sel Then
                    s.textureNum(k) = s.textureNum(k) - 1
                End If
            Next
        Next

        '前につめる
        For un = sel To 48
            ' Shifts slots sel+1..49 down by one and clears slot 49, which takes map.textures to
            ' have exactly 50 slots.
            map.textures(un) = map.textures(un + 1)
        Next
        map.textures(49) = ""

        ' Previews are rebuilt first, then the main map bitmap and set list, which read the
        ' renumbered references.
        ListMaked()
        Form_MainMap.MakeBitmap()
        Form_Set.ListRemake()

        MsgBox("削除しました")

    End Sub

    '指定されている物を置換
    Private Sub 置換ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 置換ToolStripMenuItem.Click
        Dim sel As Integer
        Dim use As Integer
        Dim i, j, k, x, y As Integer
        Dim setuse As Integer
        Dim s As set_koma
        Dim selectName As String
        Dim un As Integer
        Dim overlap As Boolean
        Dim num As Integer


        If ListBox1.SelectedIndex < 0 Then Exit Sub
        If MsgBox("警告：テクスチャを新規テクスチャで置換します。" & vbCrLf & _
                  "下のリストボックスに選択されているものと置き換えられます。", _
                  MsgBoxStyle.Question Or MsgBoxStyle.OkCancel Or MsgBoxStyle.Critical Or MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Ok _
        Then Exit Sub

        '置換したいテクスチャを数える
        sel = ListBox1.SelectedIndex
        ' Same counting as delete, used only in the in-use warning.
        use = 0
        For i = 0 To 4
            For j = 0 To 29
                For k = 0 To 29
                    For x = 0 To 5
                        If map.map(i, j, k).textureNum(x) = sel Then use = use + 1
                    Next
                Next
            Next
        Next
        setuse = 0
        For Each s In Form_Set.arSet
            For k = 0 To 5
                If s.textureNum(k) = sel Then setuse = setuse + 1
            Next
        Next
        ' This check runs after counting.
        If ListBox2.SelectedIndex = -1 Then
            MsgBox("下のリストボックスで選択項目がありません。", MsgBoxStyle.Critical)
            Exit Sub
        End If

        If use <> 0 Or setuse <> 0 Then
            If MsgBox("警告：テクスチャは使用中です。全て置き換えますか？" & vbCrLf & _
                     "使用個数：　マップ上[" & use.ToString & "]個　　セット上：[" & setuse.ToString & "]個", _
                MsgBoxStyle.OkCancel Or MsgBoxStyle.Information Or MsgBoxStyle.DefaultButton2) <> MsgBoxResult.Ok Then Exit Sub
        End If

        selectName = ListBox2.SelectedItem.ToString
        ' Default is to overwrite the name in slot sel in place, which keeps every reference to
        ' sel valid.
        num = sel       '上書き
        overlap = False '重複
        For i = 0 To map.textures.GetUpperBound(0)
            ' Slot sel itself is skipped, so replacing a texture with its own name raises no
            ' prompt.
            If map.textures(i) = selectName AndAlso i <> sel Then
                ' Choosing Yes keeps scanning and may prompt again for a later duplicate.
                Select Case MsgBox("テクスチャ番号「" & i.ToString & "」に同じテクスチャが登録されています。" & vbCrLf & _
                          "重複して登録しますか？　それとも現在のテクスチャを発見した番号で上書きしますか？" & vbCrLf & _
                          "[はい]重複して登録します  [いいえ]発見したテクスチャとマージ（一緒に）します　[キャンセル]キャンセルします", _
                          MsgBoxStyle.YesNoCancel Or MsgBoxStyle.Information Or MsgBoxStyle.DefaultButton3)

                    Case MsgBoxResult.Yes
                        num = sel '上書き
                    Case MsgBoxResult.No
                        ' Merge: references to sel will be sent to the existing slot i, and slot
                        ' sel is removed.
                        num = i
                        overlap = True  '重複している時のみ
                        Exit For
                    Case MsgBoxResult.Cancel
                        Exit Sub
                End Select
            End If

        Next

        If num = -1 Then
            MsgBox("テクスチャの登録上限「" & map.textures.GetUpperBound(0).ToString & "に到達しています。登録できません。")
            Exit Sub
        End If

        If overlap = True Then
            'マップ書き換え
            For x = 0 To 4
                For y = 0 To 29
                    For i = 0 To 29
                        For j = 0 To 5
                            ' Redirect runs before the shift so a redirected value above sel is
                            ' shifted too. Example: sel=2, num=5 turns 2 into 5 then 4, where that
                            ' name lands after compaction; with sel=5, num=2 references become 2
                            ' and stay.
                            If map.map(x, y, i).textureNum(j) = sel Then
                                map.map(x, y, i).textureNum(j) = num
                            End If
                            If map.map(x, y, i).textureNum(j) > sel Then
                                map.map(x, y, i).textureNum(j) = map.map(x, y, i).textureNum(j) - 1
                            End If
                        Next
                    Next
                Next
            Next
            'セットデータ書き換え
            For Each s In Form_Set.arSet
                For k = 0 To 5
                    If s.textureNum(k) = sel Then
                        s.textureNum(k) = num
                    End If
                    If s.textureNum(k) > sel Then
                        s.textureNum(k) = s.textureNum(k) - 1
                    End If
                Next
            Next
            '前につめる
            For un = sel To 48
                ' Same compaction as delete: slots above sel move down one and slot 49 is cleared.
                map.textures(un) = map.textures(un + 1)
            Next
            map.textures(49) = ""
        Else
            ' Without a merge only the name in one slot changes, so no references need
            ' renumbering.
            map.textures(num) = selectName
        End If

        ' Rebuilt in the same order as after delete, so the main map and sets redraw with the new
        ' names and numbers.
        ListMaked()
        Form_MainMap.MakeBitmap()
        Form_Set.ListRemake()

        MsgBox("置換しました")

    End Sub

End Class
