' Draws one 30×30 layer of a multi-layer cell map onto a zoomable bitmap in PictureBox1, and
' routes mouse input to whichever tool Form_CommandSelect.selected_item names. Menu handlers set
' the layer (Selected_Z), the face shown (Selected_Way) and the zoom, then call MakeBitmap, which
' rebuilds the bitmap and paints all 900 cells through prShowKoma. Edits repaint only the touched
' cells through ShowAKoma or ShowNearKoma. Selected_X/Selected_Y follow the pointer until a left
' click with the Pointer tool sets SelectPointerStop, which freezes them and keeps an orange
' overlay on that cell across redraws. Each cell is 15 × Selected_Scale pixels square.
Partial Public Class Form_MainMap
    ''' <summary>
    ''' Layer index used as the first subscript of every map.map access; it is taken from the Tag of
    ''' the clicked floor menu item.
    ''' </summary>
    Public Selected_Z As Integer = 0
    ''' <summary>
    ''' The face index each cell is drawn with and edited on; komaway.Tokusyuhoui switches
    ''' prShowKoma to the split-cell drawing instead of a single texture.
    ''' </summary>
    Public Selected_Way As komaway = komaway.Floor
    ''' <summary>
    ''' Zoom factor, set to Val(Tag)/10 by the zoom menu; it multiplies every pixel size, so a value
    ''' of 2 makes cells 30 pixels wide.
    ''' </summary>
    Public Selected_Scale As Double = 1.0
    ''' <summary>
    ''' Zoom in effect when the scroll position was last rescaled; MakeBitmap multiplies the scroll
    ''' values by Selected_Scale / last_Scale.
    ''' </summary>
    Public last_Scale As Double = 1.0

    ''' <summary>
    ''' Selected cell column, 0..29, or -1 after the pointer leaves the picture while no cell is
    ''' locked.
    ''' </summary>
    Public Selected_X As Integer
    Public Selected_Y As Integer
    ''' <summary>
    ''' Backing bitmap for PictureBox1; all drawing goes into it, and MakeBitmap replaces it
    ''' whenever its size or content must be rebuilt.
    ''' </summary>
    Dim img As Bitmap

    ''' <summary>
    ''' While True, the selection is locked: pointer moves no longer change Selected_X/Selected_Y,
    ''' most click tools exit early, and redraws of that cell repaint the orange overlay.
    ''' </summary>
    Public SelectPointerStop As Boolean
    ''' <summary>
    ''' True only during InitLoad, so the menu clicks it performs do not each rebuild the bitmap.
    ''' </summary>
    Dim isLoad As Boolean

    Public Sub New()
        InitializeComponent()
        ' MouseMove is attached here rather than through Handles; adding a Handles clause as well
        ' would run the handler twice per move.
        AddHandler PictureBox1.MouseMove, AddressOf PictureBox1_MouseMove
    End Sub

    ''' <summary>
    ''' Picks the default layer, face and zoom by clicking their menu items, so the Checked marks
    ''' and fields are set by the same handlers the user triggers.
    ''' </summary>
    Sub InitLoad()
        isLoad = True
        ' Each of these handlers ends in MakeBitmap, which returns at once while isLoad is True;
        ' one full build follows after the flag is cleared.
        FToolStripMenuItem4.PerformClick()
        床ToolStripMenuItem.PerformClick()
        XToolStripMenuItem.PerformClick()
        isLoad = False

        MakeBitmap()
    End Sub

    Sub MakeBitmap()
        ' Skipped during InitLoad; the final call there does the single real build.
        If isLoad Then Exit Sub
        If img IsNot Nothing Then
            ' A new bitmap is made on every layer, face or zoom change, so the previous one is
            ' released first.
            img.Dispose()
            img = Nothing
        End If
        ' The size follows the zoom: at Selected_Scale 1.5 the bitmap is 675×675 with cells of
        ' 22.5 pixels, and the Double size is converted to Integer implicitly. Format32bppRgb has
        ' no alpha channel, so semi-transparent overlays are blended into the stored pixels.
        img = New Bitmap(450 * Selected_Scale, 450 * Selected_Scale, Imaging.PixelFormat.Format32bppRgb)
        Using hGraph As Graphics = System.Drawing.Graphics.FromImage(img)
            hGraph.FillRectangle(Brushes.WhiteSmoke, 0, 0, CSng(450 * Selected_Scale), CSng(450 * Selected_Scale))
        End Using
        PictureBox1.Image = img

        Try
            ' Keeps the view near the same map spot across a zoom change: going from scale 1 to 2
            ' turns a scroll value of 200 into 400. A value outside the scroll bar's range throws
            ' ArgumentOutOfRangeException, which the Catch absorbs, and last_Scale then stays as
            ' it was.
            Panel1.VerticalScroll.Value = Panel1.VerticalScroll.Value * Selected_Scale / last_Scale
            Panel1.HorizontalScroll.Value = Panel1.HorizontalScroll.Value * Selected_Scale / last_Scale
            last_Scale = Selected_Scale
        Catch ex As Exception

        End Try

        ' Cells are drawn after the bitmap and scroll are in place, and the locked cell's overlay
        ' is drawn last so it sits on top of its texture.
        ShowAllKoma()
        If SelectPointerStop Then
            CheckAKoma(Selected_X, Selected_Y)
        End If
    End Sub

    Sub NowLockThenUnLock()
        ' Clears the lock and repaints the locked cell; because the flag is already False,
        ' ShowAKoma draws it without the orange overlay. Callers do this before changing layer or
        ' face so the rebuilt bitmap carries no stale highlight.
        If SelectPointerStop Then
            SelectPointerStop = False
            ShowAKoma(Selected_X, Selected_Y)
        End If
    End Sub


    Private Sub Form_MainMap_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MakeBitmap()
    End Sub

    Sub ShowAllKoma()
        Using hGraph As Graphics = System.Drawing.Graphics.FromImage(img)
            ' Paints all 900 cells through one Graphics and invalidates the whole picture once,
            ' rather than once per cell.
            For kx As Integer = 0 To 29
                For ky As Integer = 0 To 29
                    prShowKoma(kx, ky, hGraph)
                Next ky
            Next kx
        End Using
        PictureBox1.Invalidate()
    End Sub

    ''' <summary>
    ''' Repaints a single cell in the current face mode and invalidates only its rectangle; every
    ''' edit that touches one cell comes through here.
    ''' </summary>
    Sub ShowAKoma(ByVal kx As Integer, ByVal ky As Integer)
        Using hGraph As Graphics = System.Drawing.Graphics.FromImage(img)
            prShowKoma(kx, ky, hGraph)
        End Using
        ' The rectangle's Double coordinates are converted to Integer, so at a fractional zoom
        ' such as 1.5 the edges are rounded (cell 1 starts at 22.5, converted to 22).
        PictureBox1.Invalidate(New System.Drawing.Rectangle(kx * 15 * Selected_Scale, ky * 15 * Selected_Scale, 15 * Selected_Scale, 15 * Selected_Scale))

        ' Repainting a cell wipes its overlay, so the locked cell gets it back here; any other
        ' cell is left plain.
        If SelectPointerStop Then
            If kx = Selected_X Then
                If ky = Selected_Y Then
                    CheckAKoma(kx, ky)
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Repaints the cell and its in-range orthogonal neighbours. In the split-cell view a cell's
    ''' border strips show faces borrowed from its neighbours, so changing one cell's faces can
    ''' change how the four around it are drawn.
    ''' </summary>
    Sub ShowNearKoma(ByVal kx As Integer, ByVal ky As Integer)
        ShowAKoma(kx, ky)
        If kx > 0 Then ShowAKoma(kx - 1, ky)
        If kx < 29 Then ShowAKoma(kx + 1, ky)
        If ky > 0 Then ShowAKoma(kx, ky - 1)
        If ky < 29 Then ShowAKoma(kx, ky + 1)
    End Sub

    Sub CheckAKoma(ByVal kx As Integer, ByVal ky As Integer)
        Using hGraph As Graphics = System.Drawing.Graphics.FromImage(img)
            ' The 50%-alpha orange fill is drawn into the bitmap itself, so it stays until that
            ' cell is repainted by prShowKoma.
            hGraph.FillRectangle(New SolidBrush(Color.FromArgb(128, 255, 120, 0)), New System.Drawing.Rectangle(kx * 15 * Selected_Scale, ky * 15 * Selected_Scale, 15 * Selected_Scale, 15 * Selected_Scale))
        End Using
        PictureBox1.Invalidate(New System.Drawing.Rectangle(kx * 15 * Selected_Scale, ky * 15 * Selected_Scale, 15 * Selected_Scale, 15 * Selected_Scale))
    End Sub


    ''' <summary>
    ''' Draws one cell's content and markers at pixel (kx, ky) × 15 × Selected_Scale into the given
    ''' Graphics; the caller owns that Graphics and invalidates the area.
    ''' </summary>
    Private Sub prShowKoma(ByVal kx As Integer, ByVal ky As Integer, ByVal g As Graphics)

        If Selected_Way = komaway.Tokusyuhoui Then
            prShowKoma_Tokusyu(kx, ky, g)
        Else
            ' A texture number below zero means the face is empty; a number of zero or more
            ' indexes Form_Texture.tex_sample.
            Dim n As Integer = map.map(Selected_Z, kx, ky).textureNum(Selected_Way)

            If n >= 0 Then
                ' The whole 150×150 source sample is scaled into the cell, e.g. to 15×15 at zoom 1
                ' or 30×30 at zoom 2.
                g.DrawImage(Form_Texture.tex_sample(n), New System.Drawing.Rectangle(kx * 15 * Selected_Scale, ky * 15 * Selected_Scale, 15 * Selected_Scale, 15 * Selected_Scale), New System.Drawing.Rectangle(0, 0, 150, 150), System.Drawing.GraphicsUnit.Pixel)
            Else
                ' An empty face is painted with the background colour so that any earlier texture
                ' in that spot is covered.
                g.FillRectangle(Brushes.WhiteSmoke, CSng(kx * 15 * Selected_Scale), CSng(ky * 15 * Selected_Scale), CSng(15 * Selected_Scale), CSng(15 * Selected_Scale))
            End If
        End If

        ' The check on Selected_Z keeps the index Z-1 from going below zero on the bottom layer. A
        ' positive onStep one layer down draws a purple "↓s" a quarter of a cell below the top
        ' edge.
        If Selected_Z > 0 Then
            If map.map(Selected_Z - 1, kx, ky).onStep > 0 Then
                g.DrawString("↓s", New Font("Arial", 7 * Selected_Scale), Brushes.Purple, CSng(kx * 15 * Selected_Scale + 0), CSng(ky * 15 * Selected_Scale + Selected_Scale * 15 / 4))
            End If
        End If

        ' A positive onStep on this layer draws a black "↑s" at the cell's top-left corner; zero
        ' draws nothing.
        If map.map(Selected_Z, kx, ky).onStep > 0 Then
            g.DrawString("↑s", New Font("Arial", 7 * Selected_Scale), Brushes.Black, CSng(kx * 15 * Selected_Scale + 0), CSng(ky * 15 * Selected_Scale + 0))
        End If

        ' onEventMark uses -1 for no mark, so 0 and any higher value draw an "E" offset 6 scaled
        ' pixels into the cell.
        If map.map(Selected_Z, kx, ky).onEventMark > -1 Then
            g.DrawString("E", New Font("Arial", 7 * Selected_Scale), Brushes.Black, CSng(kx * 15 * Selected_Scale + 6 * Selected_Scale), CSng(ky * 15 * Selected_Scale + 6 * Selected_Scale))
        End If


    End Sub

    Private Sub prShowKoma_Tokusyu(ByVal kx As Integer, ByVal ky As Integer, ByVal g As Graphics)
        ' Splits the cell into sevenths: the middle 5/7 square shows the floor and the 1/7 strips
        ' on each side show the four wall faces. At zoom 1 the cell is 15 pixels, so a strip is
        ' about 2.14 pixels.
        Dim size As Single = 15 * Selected_Scale
        g.FillRectangle(Brushes.WhiteSmoke, kx * size, ky * size, size, size)

        ' Uses this cell's own Floor texture if it has one; otherwise it tries the Ceil texture of
        ' the same cell on the layer below.
        If map.map(Selected_Z, kx, ky).textureNum(komaway.Floor) >= 0 Then
            g.DrawImage(Form_Texture.tex_sample(map.map(Selected_Z, kx, ky).textureNum(komaway.Floor)), New System.Drawing.Rectangle(kx * size + size / 7, ky * size + size / 7, size * 5 / 7, size * 5 / 7), New System.Drawing.Rectangle(0, 0, 150, 150), System.Drawing.GraphicsUnit.Pixel)
        ElseIf Selected_Z > 0 AndAlso map.map(Selected_Z - 1, kx, ky).textureNum(komaway.Ceil) >= 0 Then
            g.DrawImage(Form_Texture.tex_sample(map.map(Selected_Z - 1, kx, ky).textureNum(komaway.Ceil)), New System.Drawing.Rectangle(kx * size + size / 7, ky * size + size / 7, size * 5 / 7, size * 5 / 7), New System.Drawing.Rectangle(0, 0, 150, 150), System.Drawing.GraphicsUnit.Pixel)
            ' A faint diagonal (alpha 50) from bottom-left to top-right marks a centre borrowed
            ' from the layer below; the second diagonal below turns it into an X when that lower
            ' cell also has onStep above zero.
            g.DrawLine(New Pen(Color.FromArgb(50, 255, 50, 0), Selected_Scale * 2), CSng(kx * size + size / 7), CSng(ky * size + size * 6 / 7), CSng(kx * size + size * 6 / 7), CSng(ky * size + size / 7))
            If map.map(Selected_Z - 1, kx, ky).onStep > 0 Then
                g.DrawLine(New Pen(Color.FromArgb(50, 255, 50, 0), Selected_Scale * 2), CSng(kx * size + size / 7), CSng(ky * size + size / 7), CSng(kx * size + size * 6 / 7), CSng(ky * size + size * 6 / 7))
            End If
        End If

        ' Right strip: this cell's ZP face, or else the ZM face of the cell at kx+1, marked with a
        ' short faint slash. The kx < 29 test together with AndAlso keeps kx+1 inside the 30-wide
        ' array.
        If map.map(Selected_Z, kx, ky).textureNum(komaway.ZP) >= 0 Then
            g.DrawImage(Form_Texture.tex_sample(map.map(Selected_Z, kx, ky).textureNum(komaway.ZP)), New System.Drawing.Rectangle(kx * size + size * 6 / 7, ky * size + size / 7, size / 7, size * 5 / 7), New System.Drawing.Rectangle(0, 0, 150, 150), System.Drawing.GraphicsUnit.Pixel)
        ElseIf kx < 29 AndAlso map.map(Selected_Z, kx + 1, ky).textureNum(komaway.ZM) >= 0 Then
            g.DrawImage(Form_Texture.tex_sample(map.map(Selected_Z, kx + 1, ky).textureNum(komaway.ZM)), New System.Drawing.Rectangle(kx * size + size * 6 / 7, ky * size + size / 7, size / 7, size * 5 / 7), New System.Drawing.Rectangle(0, 0, 150, 150), System.Drawing.GraphicsUnit.Pixel)
            g.DrawLine(New Pen(Color.FromArgb(50, 255, 50, 0), Selected_Scale / 2), CSng(kx * size + size * 6 / 7), CSng(ky * size + size * 6 / 7), CSng(kx * size + size * 7 / 7), CSng(ky * size + size / 7))
        End If

        ' Left strip: this cell's ZM face, or else the ZP face of the cell at kx-1; kx > 0 keeps
        ' the neighbour index at zero or above.
        If map.map(Selected_Z, kx, ky).textureNum(komaway.ZM) >= 0 Then
            g.DrawImage(Form_Texture.tex_sample(map.map(Selected_Z, kx, ky).textureNum(komaway.ZM)), New System.Drawing.Rectangle(kx * size + size * 0 / 7, ky * size + size / 7, size / 7, size * 5 / 7), New System.Drawing.Rectangle(0, 0, 150, 150), System.Drawing.GraphicsUnit.Pixel)
        ElseIf kx > 0 AndAlso map.map(Selected_Z, kx - 1, ky).textureNum(komaway.ZP) >= 0 Then
            g.DrawImage(Form_Texture.tex_sample(map.map(Selected_Z, kx - 1, ky).textureNum(komaway.ZP)), New System.Drawing.Rectangle(kx * size + size * 0 / 7, ky * size + size / 7, size / 7, size * 5 / 7), New System.Drawing.Rectangle(0, 0, 150, 150), System.Drawing.GraphicsUnit.Pixel)
            g.DrawLine(New Pen(Color.FromArgb(50, 255, 50, 0), Selected_Scale / 2), CSng(kx * size + size * 0 / 7), CSng(ky * size + size * 6 / 7), CSng(kx * size + size * 1 / 7), CSng(ky * size + size / 7))
        End If

        ' Bottom strip: this cell's XP face, or else the XM face of the cell at ky+1, guarded by
        ' ky < 29.
        If map.map(Selected_Z, kx, ky).textureNum(komaway.XP) >= 0 Then
            g.DrawImage(Form_Texture.tex_sample(map.map(Selected_Z, kx, ky).textureNum(komaway.XP)), New System.Drawing.Rectangle(kx * size + size * 1 / 7, ky * size + size * 6 / 7, size * 5 / 7, size * 1 / 7), New System.Drawing.Rectangle(0, 0, 150, 150), System.Drawing.GraphicsUnit.Pixel)
        ElseIf ky < 29 AndAlso map.map(Selected_Z, kx, ky + 1).textureNum(komaway.XM) >= 0 Then
            g.DrawImage(Form_Texture.tex_sample(map.map(Selected_Z, kx, ky + 1).textureNum(komaway.XM)), New System.Drawing.Rectangle(kx * size + size * 1 / 7, ky * size + size * 6 / 7, size * 5 / 7, size * 1 / 7), New System.Drawing.Rectangle(0, 0, 150, 150), System.Drawing.GraphicsUnit.Pixel)
            g.DrawLine(New Pen(Color.FromArgb(50, 255, 50, 0), Selected_Scale / 2), CSng(kx * size + size * 1 / 7), CSng(ky * size + size * 7 / 7), CSng(kx * size + size * 6 / 7), CSng(ky * size + size * 6 / 7))
        End If

        ' Top strip: this cell's XM face, or else the XP face of the cell at ky-1, guarded by ky >
        ' 0.
        If map.map(Selected_Z, kx, ky).textureNum(komaway.XM) >= 0 Then
            g.DrawImage(Form_Texture.tex_sample(map.map(Selected_Z, kx, ky).textureNum(komaway.XM)), New System.Drawing.Rectangle(kx * size + size / 7, ky * size + size * 0 / 7, size * 5 / 7, size * 1 / 7), New System.Drawing.Rectangle(0, 0, 150, 150), System.Drawing.GraphicsUnit.Pixel)
        ElseIf ky > 0 AndAlso map.map(Selected_Z, kx, ky - 1).textureNum(komaway.XP) >= 0 Then
            g.DrawImage(Form_Texture.tex_sample(map.map(Selected_Z, kx, ky - 1).textureNum(komaway.XP)), New System.Drawing.Rectangle(kx * size + size / 7, ky * size + size * 0 / 7, size * 5 / 7, size * 1 / 7), New System.Drawing.Rectangle(0, 0, 150, 150), System.Drawing.GraphicsUnit.Pixel)
            g.DrawLine(New Pen(Color.FromArgb(50, 255, 50, 0), Selected_Scale / 2), CSng(kx * size + size * 1 / 7), CSng(ky * size + size * 1 / 7), CSng(kx * size + size * 6 / 7), CSng(ky * size + size * 0 / 7))
        End If

        ' Black lines at 1/7 and 6/7 in both directions divide the centre from the strips; they
        ' are drawn last so textures never cover them.
        g.DrawLine(Pens.Black, CSng(kx * size + size / 7), CSng(ky * size + 0), CSng(kx * size + size / 7), CSng(ky * size + size))
        g.DrawLine(Pens.Black, CSng(kx * size + size * 6 / 7), CSng(ky * size + 0), CSng(kx * size + size * 6 / 7), CSng(ky * size + size))
        g.DrawLine(Pens.Black, CSng(kx * size + 0), CSng(ky * size + size / 7), CSng(kx * size + size), CSng(ky * size + size / 7))
        g.DrawLine(Pens.Black, CSng(kx * size + 0), CSng(ky * size + size * 6 / 7), CSng(kx * size + size), CSng(ky * size + size * 6 / 7))

    End Sub

    ''' <summary>
    ''' Shared handler for the five layer items: it behaves like a radio group, and the clicked
    ''' item's Tag becomes the layer index.
    ''' </summary>
    Private Sub FToolStripMenuItemZ_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FToolStripMenuItem4.Click, FToolStripMenuItem3.Click, FToolStripMenuItem2.Click, FToolStripMenuItem1.Click, FToolStripMenuItem.Click
        ' Unlocking first matters because MakeBitmap would otherwise repaint the overlay at the
        ' same X/Y on the newly chosen layer.
        NowLockThenUnLock()
        FToolStripMenuItem4.Checked = False
        FToolStripMenuItem3.Checked = False
        FToolStripMenuItem2.Checked = False
        FToolStripMenuItem1.Checked = False
        FToolStripMenuItem.Checked = False
        sender.Checked = True

        ' sender is Object and Tag is read late-bound, so a Tag that is not a whole number fails
        ' here at run time.
        Selected_Z = sender.Tag
        MakeBitmap()
    End Sub

    ''' <summary>
    ''' Shared handler for the six zoom items: it checks the clicked item and derives the zoom from
    ''' its Tag.
    ''' </summary>
    Private Sub XToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XToolStripMenuItem5.Click, XToolStripMenuItem4.Click, XToolStripMenuItem3.Click, XToolStripMenuItem2.Click, XToolStripMenuItem1.Click, XToolStripMenuItem.Click
        XToolStripMenuItem.Checked = False
        XToolStripMenuItem1.Checked = False
        XToolStripMenuItem2.Checked = False
        XToolStripMenuItem3.Checked = False
        XToolStripMenuItem4.Checked = False
        XToolStripMenuItem5.Checked = False
        sender.Checked = True
        ' The old zoom is stored before the new one is set, so MakeBitmap can scale the scroll
        ' position by new/old.
        last_Scale = Selected_Scale
        ' Val reads the leading number of the Tag: a Tag of "15" gives 1.5, and a non-numeric Tag
        ' gives 0.
        Selected_Scale = Val(sender.Tag) / 10
        MakeBitmap()
    End Sub

    Private Sub PictureBox1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseLeave
        ' A locked selection survives the pointer leaving the picture.
        If SelectPointerStop Then Exit Sub
        ' -1 matches no cell, so the first move back inside always counts as a change and calls
        ' Form_Expand.ShowExpand.
        Selected_X = -1
        Selected_Y = -1
        ToolStripStatusLabel3.Text = ""
    End Sub

    ''' <summary>
    ''' Shows the hovered cell, lets the selection follow the pointer while it is not locked, and
    ''' runs the drag tools: 表示移動 scrolls, and the continuous and set tools edit each cell the
    ''' pointer crosses with the left button held.
    ''' </summary>
    Private Sub PictureBox1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        ' The point grabbed for 表示移動: the picture is scrolled so that it stays under the pointer.
        Static grab As System.Drawing.Point
        ' Every later step indexes map.map, so nothing happens until a map is loaded.
        If map Is Nothing Then Exit Sub
        ' While the left button is up, grab tracks the pointer; once a drag starts, it stays at
        ' the last point seen before the press.
        If e.Button <> MouseButtons.Left Then grab = e.Location

        ' Picture coordinates become a cell index by dividing by the cell size. At zoom 1, x=22
        ' gives 22/15-0.5 ≈ 0.97, which rounds to 1. On exact boundaries, Math.Round rounds to
        ' even: x=15 gives 0.5 and becomes 0, while x=30 gives 1.5 and becomes 2.
        Dim kx As Integer = (Math.Round(e.X / (Selected_Scale * 15) - 0.5))
        Dim ky As Integer = (Math.Round(e.Y / (Selected_Scale * 15) - 0.5))
        ' Positions past the 30×30 grid, which exist when the picture is larger than the bitmap,
        ' are ignored without clearing the status text.
        If kx < 0 Or kx > 29 Or ky < 0 Or ky > 29 Then Exit Sub

        ' The status bar shows the layer one-based and the cell zero-based, e.g. layer 0, cell
        ' (3,4) reads "1F  X:3 Y:4".
        ToolStripStatusLabel3.Text = (Selected_Z + 1).ToString & "F  X:" & kx.ToString & " Y:" & ky.ToString

        If SelectPointerStop Then Exit Sub
        ' ShowExpand is called only when the hovered cell changes, not on every pixel of movement.
        If kx <> Selected_X Or ky <> Selected_Y Then
            Selected_X = kx
            Selected_Y = ky
            Form_Expand.ShowExpand()
        End If

        ' Only a left-button drag edits or scrolls; plain hovering stops here.
        If e.Button <> MouseButtons.Left Then Exit Sub
        Select Case Form_CommandSelect.selected_item
            Case Form_CommandSelect.Kind.Hand
                ' The AutoScrollPosition getter returns negative offsets while the setter takes
                ' positive ones, hence the negation. grab is in picture coordinates, which move
                ' with the content, so scrolling by grab − e keeps the grabbed point under the
                ' pointer.
                Panel1.AutoScrollPosition = New System.Drawing.Point(-Panel1.AutoScrollPosition.X + grab.X - e.X, -Panel1.AutoScrollPosition.Y + grab.Y - e.Y)
                Exit Sub
            Case Form_CommandSelect.Kind.RenzokuSetti
                ' Continuous painting writes the selected texture into the current face of every
                ' cell the pointer crosses.
                map.map(Selected_Z, kx, ky).textureNum(Selected_Way) = Form_Texture.SelectedTexture
            Case Form_CommandSelect.Kind.DelRenzoku
                map.map(Selected_Z, kx, ky).textureNum(Selected_Way) = -1
            Case Form_CommandSelect.Kind.SetSetti
                ' -1 means no set is chosen, and a drag then changes nothing.
                If Form_Set.Selected_Set = -1 Then Exit Sub
                ' Copies the chosen set's face array into the cell's array from index 0,
                ' overwriting as many faces as the set holds at once.
                Form_Set.arSet(Form_Set.Selected_Set).textureNum.CopyTo(map.map(Selected_Z, kx, ky).textureNum, 0)
            Case Form_CommandSelect.Kind.DelSet
                ' Clears all six faces, 0 through 5, whatever face is on view.
                For i As Integer = 0 To 5
                    map.map(Selected_Z, kx, ky).textureNum(i) = -1
                Next
            Case Else
                Exit Sub
        End Select
        ' The edit can alter how neighbours draw in the split-cell view, so the four neighbours
        ' are repainted too.
        ShowNearKoma(kx, ky)
    End Sub

    ''' <summary>
    ''' The cursor is chosen only when the pointer enters the picture, so a tool change made while
    ''' it is inside shows on the next entry.
    ''' </summary>
    Private Sub PictureBox1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseEnter
        Select Case Form_CommandSelect.selected_item
            Case Form_CommandSelect.Kind.Pointer
                PictureBox1.Cursor = Cursors.Arrow

            Case Form_CommandSelect.Kind.Hand
                PictureBox1.Cursor = Cursors.SizeAll

            Case Form_CommandSelect.Kind.RenzokuSetti
                PictureBox1.Cursor = Cursors.Cross

            Case Form_CommandSelect.Kind.SetSetti
                PictureBox1.Cursor = Cursors.Cross

            Case Form_CommandSelect.Kind.DelRenzoku
                PictureBox1.Cursor = Cursors.PanSE

            Case Form_CommandSelect.Kind.DelSet
                PictureBox1.Cursor = Cursors.PanSE


            Case Form_CommandSelect.Kind.HouiSetti
                PictureBox1.Cursor = Cursors.UpArrow

            Case Form_CommandSelect.Kind.Programing
                PictureBox1.Cursor = Cursors.Hand
            Case Form_CommandSelect.Kind.Fill
                PictureBox1.Cursor = Cursors.Hand
            Case Else
                PictureBox1.Cursor = Cursors.Arrow
        End Select

    End Sub

    ''' <summary>
    ''' Click dispatch by tool. Most tools convert the click to a cell the same way MouseMove does
    ''' and return at once while a selection is locked; Programing and the Pointer tool itself do
    ''' not check the lock.
    ''' </summary>
    Private Sub PictureBox1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseClick
        Select Case Form_CommandSelect.selected_item
            Case Form_CommandSelect.Kind.Pointer
                Dim kx As Integer = (Math.Round(e.X / (Selected_Scale * 15) - 0.5))
                Dim ky As Integer = (Math.Round(e.Y / (Selected_Scale * 15) - 0.5))
                Dim ps_changedflag As Boolean = False
                '異なる

                NowLockThenUnLock()
                ' A coordinate outside 0..29 leaves the previous Selected_X or Selected_Y in
                ' place, so a left click there locks the previously selected cell.
                If (kx >= 0 AndAlso kx < 30) Then
                    ps_changedflag = ps_changedflag Or Not (Selected_X = kx)
                    Selected_X = kx
                End If
                If (ky >= 0 AndAlso ky < 30) Then
                    ps_changedflag = ps_changedflag Or Not (Selected_Y = ky)
                    Selected_Y = ky
                End If

                ' The expanded view is refreshed on every Pointer click, even when the cell has
                ' not changed.
                Form_Expand.ShowExpand(Nothing)

                ' A left click locks on the cell and draws its overlay. A right click leaves it
                ' unlocked, since NowLockThenUnLock already removed any old overlay.
                If (e.Button = MouseButtons.Left) Then
                    SelectPointerStop = True
                    CheckAKoma(Selected_X, Selected_Y)
                ElseIf (e.Button = MouseButtons.Right) Then
                    SelectPointerStop = False
                End If
            Case Form_CommandSelect.Kind.HouiSetti
                ' Placing a single face on a click, and the left button stores the selected
                ' texture while the right one clears it.
                If SelectPointerStop = True Then Exit Sub
                Dim kx As Integer = (Math.Round(e.X / (Selected_Scale * 15) - 0.5))
                Dim ky As Integer = (Math.Round(e.Y / (Selected_Scale * 15) - 0.5))
                ' cx and cy are the click's offset inside the cell, used to choose a face the same
                ' way prShowKoma_Tokusyu lays them out.
                Dim cx As Integer = (e.X Mod (Selected_Scale * 15))
                Dim cy As Integer = (e.Y Mod (Selected_Scale * 15))
                If (kx >= 0 AndAlso kx < 30) Then
                    Selected_X = kx
                    If (ky >= 0 AndAlso ky < 30) Then
                        Selected_Y = ky
                    Else
                        Exit Sub
                    End If
                Else
                    Exit Sub
                End If

                Dim kw As komaway


                ' Left and right strips are tested first, so corners go to ZM or ZP. At zoom 1
                ' (cell 15, strip ≈ 2.14): cx 0..2 gives ZM, cx 13..14 gives ZP, then cy applies
                ' the same bounds for XM and XP, and the rest is Floor.
                If (cx <= Selected_Scale * 15 / 7) Then
                    kw = komaway.ZM
                ElseIf (cx > Selected_Scale * 15 * 6 / 7) Then
                    kw = komaway.ZP
                ElseIf (cy <= Selected_Scale * 15 / 7) Then
                    kw = komaway.XM
                ElseIf (cy > Selected_Scale * 15 * 6 / 7) Then
                    kw = komaway.XP
                Else
                    kw = komaway.Floor
                End If

                ' Either way the face ends up holding Form_Texture.SelectedTexture; the empty
                ' branch only skips rewriting an equal value.
                If (e.Button = MouseButtons.Left) Then
                    If map.map(Selected_Z, Selected_X, Selected_Y).textureNum(kw) = Form_Texture.SelectedTexture Then
                    Else
                        map.map(Selected_Z, Selected_X, Selected_Y).textureNum(kw) = Form_Texture.SelectedTexture
                    End If
                ElseIf (e.Button = MouseButtons.Right) Then
                    map.map(Selected_Z, Selected_X, Selected_Y).textureNum(kw) = -1
                End If
                ' Neighbours may show this face in their border strips, so they are repainted with
                ' it.
                ShowNearKoma(Selected_X, Selected_Y)
            Case Form_CommandSelect.Kind.KaidanSet
                If SelectPointerStop = True Then Exit Sub
                Dim kx As Integer = (Math.Round(e.X / (Selected_Scale * 15) - 0.5))
                Dim ky As Integer = (Math.Round(e.Y / (Selected_Scale * 15) - 0.5))
                Dim ps_changedflag As Boolean = False
                '異なる
                If (kx >= 0 AndAlso kx < 30) Then
                    ps_changedflag = ps_changedflag Or Not (Selected_X = kx)
                    Selected_X = kx
                End If
                If (ky >= 0 AndAlso ky < 30) Then
                    ps_changedflag = ps_changedflag Or Not (Selected_Y = ky)
                    Selected_Y = ky
                End If

                If (e.Button = MouseButtons.Left) Then
                    ' The cell is kept in the menu's Tag for the item click handler, and each item
                    ' is ticked when its Tag equals the cell's current onStep.
                    ContextMenuStrip1.Tag = New System.Drawing.Point(Selected_X, Selected_Y)
                    方向に登るToolStripMenuItem.Checked = (方向に登るToolStripMenuItem.Tag) = map.map(Selected_Z, Selected_X, Selected_Y).onStep
                    方向に登るToolStripMenuItem1.Checked = (方向に登るToolStripMenuItem1.Tag) = map.map(Selected_Z, Selected_X, Selected_Y).onStep
                    方向に登るToolStripMenuItem2.Checked = (方向に登るToolStripMenuItem2.Tag) = map.map(Selected_Z, Selected_X, Selected_Y).onStep
                    方向に登るToolStripMenuItem3.Checked = (方向に登るToolStripMenuItem3.Tag) = map.map(Selected_Z, Selected_X, Selected_Y).onStep
                    ' The menu opens at the screen cursor position; the value is applied later in
                    ' 方向に登るToolStripMenuItem_Click.
                    ContextMenuStrip1.Show(Cursor.Position.X, Cursor.Position.Y)
                ElseIf (e.Button = MouseButtons.Right) Then
                    ' A right click removes the step by setting onStep to 0, which prShowKoma
                    ' treats as no marker.
                    map.map(Selected_Z, Selected_X, Selected_Y).onStep = 0
                    ShowAKoma(Selected_X, Selected_Y)
                End If
            Case Form_CommandSelect.Kind.EventSet
                If SelectPointerStop = True Then Exit Sub
                Dim kx As Integer = (Math.Round(e.X / (Selected_Scale * 15) - 0.5))
                Dim ky As Integer = (Math.Round(e.Y / (Selected_Scale * 15) - 0.5))
                Dim ps_changedflag As Boolean = False
                '異なる
                If (kx >= 0 AndAlso kx < 30) Then
                    ps_changedflag = ps_changedflag Or Not (Selected_X = kx)
                    Selected_X = kx
                End If
                If (ky >= 0 AndAlso ky < 30) Then
                    ps_changedflag = ps_changedflag Or Not (Selected_Y = ky)
                    Selected_Y = ky
                End If

                If (e.Button = MouseButtons.Left) Then
                    ' Same pattern as the step menu, using ContextMenuStrip2 and onEventMark; the
                    ' menu click handler reads the cell back from Tag.
                    ContextMenuStrip2.Tag = New System.Drawing.Point(Selected_X, Selected_Y)

                    青色ToolStripMenuItem.Checked = (青色ToolStripMenuItem.Tag) = map.map(Selected_Z, Selected_X, Selected_Y).onEventMark
                    赤色ToolStripMenuItem.Checked = (赤色ToolStripMenuItem.Tag) = map.map(Selected_Z, Selected_X, Selected_Y).onEventMark
                    緑色ToolStripMenuItem.Checked = (緑色ToolStripMenuItem.Tag) = map.map(Selected_Z, Selected_X, Selected_Y).onEventMark
                    水色ToolStripMenuItem.Checked = (水色ToolStripMenuItem.Tag) = map.map(Selected_Z, Selected_X, Selected_Y).onEventMark
                    ContextMenuStrip2.Show(Cursor.Position.X, Cursor.Position.Y)
                ElseIf (e.Button = MouseButtons.Right) Then
                    ' -1 is the no-mark value that prShowKoma checks.
                    map.map(Selected_Z, Selected_X, Selected_Y).onEventMark = -1
                    ShowAKoma(Selected_X, Selected_Y)
                End If

            Case Form_CommandSelect.Kind.DelObject
                If SelectPointerStop = True Then Exit Sub
                Dim kx As Integer = (Math.Round(e.X / (Selected_Scale * 15) - 0.5))
                Dim ky As Integer = (Math.Round(e.Y / (Selected_Scale * 15) - 0.5))
                Dim ps_changedflag As Boolean = False
                '異なる
                If (kx >= 0 AndAlso kx < 30) Then
                    ps_changedflag = ps_changedflag Or Not (Selected_X = kx)
                    Selected_X = kx
                End If
                If (ky >= 0 AndAlso ky < 30) Then
                    ps_changedflag = ps_changedflag Or Not (Selected_Y = ky)
                    Selected_Y = ky
                End If

                ' Clears both the step and the event mark on any mouse button; the faces are left
                ' untouched.
                map.map(Selected_Z, Selected_X, Selected_Y).onStep = 0
                map.map(Selected_Z, Selected_X, Selected_Y).onEventMark = -1
                ShowAKoma(Selected_X, Selected_Y)
            Case Form_CommandSelect.Kind.Fill
                If SelectPointerStop = True Then Exit Sub
                Dim kx As Integer = (Math.Round(e.X / (Selected_Scale * 15) - 0.5))
                Dim ky As Integer = (Math.Round(e.Y / (Selected_Scale * 15) - 0.5))
                Dim ps_changedflag As Boolean = False
                '異なる
                If (kx >= 0 AndAlso kx < 30) Then
                    ps_changedflag = ps_changedflag Or Not (Selected_X = kx)
                    Selected_X = kx
                End If
                If (ky >= 0 AndAlso ky < 30) Then
                    ps_changedflag = ps_changedflag Or Not (Selected_Y = ky)
                    Selected_Y = ky
                End If

                ' Opens the program dialog preloaded with the fill script built from the current
                ' layer, cell, face and texture. It is modal, so execution continues only after it
                ' closes.
                Using progf As New Dialog_Program
                    progf.TextBox1.Text = FillString()
                    progf.ShowDialog()
                End Using
                ' The whole layer is rebuilt after the dialog returns so the view matches the map
                ' data.
                MakeBitmap()
            Case Form_CommandSelect.Kind.Programing
                Using progf As New Dialog_Program
                    progf.ShowDialog()
                End Using
                MakeBitmap()
            Case Form_CommandSelect.Kind.CanMove
                If SelectPointerStop = True Then Exit Sub
                Dim kx As Integer = (Math.Round(e.X / (Selected_Scale * 15) - 0.5))
                Dim ky As Integer = (Math.Round(e.Y / (Selected_Scale * 15) - 0.5))
                Dim ps_changedflag As Boolean = False
                '異なる
                If (kx >= 0 AndAlso kx < 30) Then
                    ps_changedflag = ps_changedflag Or Not (Selected_X = kx)
                    Selected_X = kx
                End If
                If (ky >= 0 AndAlso ky < 30) Then
                    ps_changedflag = ps_changedflag Or Not (Selected_Y = ky)
                    Selected_Y = ky
                End If
                ' Draws the reachability overlay starting from the clicked cell.
                CanMoveMark(Selected_X, Selected_Y)

            ' Any other tool only moves the selection to the clicked cell.
            Case Else
                If SelectPointerStop = True Then Exit Sub
                Dim kx As Integer = (Math.Round(e.X / (Selected_Scale * 15) - 0.5))
                Dim ky As Integer = (Math.Round(e.Y / (Selected_Scale * 15) - 0.5))
                Dim ps_changedflag As Boolean = False
                '異なる
                If (kx >= 0 AndAlso kx < 30) Then
                    ps_changedflag = ps_changedflag Or Not (Selected_X = kx)
                    Selected_X = kx
                End If
                If (ky >= 0 AndAlso ky < 30) Then
                    ps_changedflag = ps_changedflag Or Not (Selected_Y = ky)
                    Selected_Y = ky
                End If

        End Select



    End Sub

    ''' <summary>
    ''' Shared handler for the seven face items; the clicked item's Tag becomes Selected_Way, and
    ''' the view is rebuilt in that mode.
    ''' </summary>
    Private Sub 床ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 壁XToolStripMenuItem.Click, 壁YToolStripMenuItem.Click, 壁ToolStripMenuItem.Click, 床ToolStripMenuItem.Click, 包囲表示特殊ToolStripMenuItem.Click, ToolStripMenuItem2.Click, ToolStripMenuItem1.Click
        NowLockThenUnLock()
        床ToolStripMenuItem.Checked = False
        壁XToolStripMenuItem.Checked = False
        壁YToolStripMenuItem.Checked = False
        壁ToolStripMenuItem.Checked = False
        包囲表示特殊ToolStripMenuItem.Checked = False
        ToolStripMenuItem1.Checked = False
        ToolStripMenuItem2.Checked = False
        sender.Checked = True

        Selected_Way = sender.Tag
        MakeBitmap()
    End Sub

    Private Sub Form_MainMap_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Window bounds are saved on every close attempt, including ones that are then cancelled.
        My.Settings.Window_RECT_MAIN = New System.Drawing.Rectangle(Me.Location, Me.Size)
        ' A user close only minimises the form and cancels the close, so the map window lives on;
        ' other close reasons, such as application shutdown, go through.
        If e.CloseReason = CloseReason.UserClosing Then
            Me.WindowState = FormWindowState.Minimized
            e.Cancel = True
        End If
    End Sub

    Private Sub ToolStripDropDownButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDropDownButton2.Click
        ' Enables the view-mode items according to the active tool each time the drop-down is
        ' clicked. HouiSetti and CanMove allow only 包囲表示特殊ToolStripMenuItem, the final Else
        ' disables only that item, and every other listed tool enables all seven. The current view
        ' is not switched.
        If Form_CommandSelect.selected_item = Form_CommandSelect.Kind.Pointer Or Form_CommandSelect.selected_item = Form_CommandSelect.Kind.Hand Then
            包囲表示特殊ToolStripMenuItem.Enabled = True
            床ToolStripMenuItem.Enabled = True
            壁XToolStripMenuItem.Enabled = True
            壁YToolStripMenuItem.Enabled = True
            壁ToolStripMenuItem.Enabled = True
            ToolStripMenuItem1.Enabled = True
            ToolStripMenuItem2.Enabled = True

        ElseIf Form_CommandSelect.selected_item = Form_CommandSelect.Kind.HouiSetti OrElse Form_CommandSelect.selected_item = Form_CommandSelect.Kind.CanMove Then
            包囲表示特殊ToolStripMenuItem.Enabled = True
            床ToolStripMenuItem.Enabled = False
            壁XToolStripMenuItem.Enabled = False
            壁YToolStripMenuItem.Enabled = False
            壁ToolStripMenuItem.Enabled = False
            ToolStripMenuItem1.Enabled = False
            ToolStripMenuItem2.Enabled = False

        ElseIf Form_CommandSelect.selected_item = Form_CommandSelect.Kind.SetSetti Or Form_CommandSelect.selected_item = Form_CommandSelect.Kind.DelSet Then
            包囲表示特殊ToolStripMenuItem.Enabled = True
            床ToolStripMenuItem.Enabled = True
            壁XToolStripMenuItem.Enabled = True
            壁YToolStripMenuItem.Enabled = True
            壁ToolStripMenuItem.Enabled = True
            ToolStripMenuItem1.Enabled = True
            ToolStripMenuItem2.Enabled = True

        ElseIf Form_CommandSelect.selected_item = Form_CommandSelect.Kind.KaidanSet Or Form_CommandSelect.selected_item = Form_CommandSelect.Kind.EventSet Or Form_CommandSelect.selected_item = Form_CommandSelect.Kind.DelObject Then
            包囲表示特殊ToolStripMenuItem.Enabled = True
            床ToolStripMenuItem.Enabled = True
            壁XToolStripMenuItem.Enabled = True
            壁YToolStripMenuItem.Enabled = True
            壁ToolStripMenuItem.Enabled = True
            ToolStripMenuItem1.Enabled = True
            ToolStripMenuItem2.Enabled = True

        Else
            包囲表示特殊ToolStripMenuItem.Enabled = False
            床ToolStripMenuItem.Enabled = True
            壁XToolStripMenuItem.Enabled = True
            壁YToolStripMenuItem.Enabled = True
            壁ToolStripMenuItem.Enabled = True
            ToolStripMenuItem1.Enabled = True
            ToolStripMenuItem2.Enabled = True
        End If
    End Sub

    Private Sub 方向に登るToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 方向に登るToolStripMenuItem2.Click, 方向に登るToolStripMenuItem1.Click, 方向に登るToolStripMenuItem.Click, 方向に登るToolStripMenuItem3.Click
        ' The cell comes from the Tag set when the menu was opened, not from the current
        ' selection, which the pointer may have changed since.
        Dim P As Point = ContextMenuStrip1.Tag
        ' The range check keeps a malformed Tag from indexing outside the 30×30 grid.
        If P.X >= 0 AndAlso P.X < 30 AndAlso P.Y >= 0 AndAlso P.Y < 30 Then
            ' The item's Tag becomes the new onStep on the current layer.
            map.map(Selected_Z, P.X, P.Y).onStep = sender.Tag
            ShowAKoma(P.X, P.Y)
        End If
    End Sub

    Private Sub 色ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 緑色ToolStripMenuItem.Click, 青色ToolStripMenuItem.Click, 赤色ToolStripMenuItem.Click, 水色ToolStripMenuItem.Click
        Dim P As Point = ContextMenuStrip2.Tag
        If P.X >= 0 AndAlso P.X < 30 AndAlso P.Y >= 0 AndAlso P.Y < 30 Then
            ' The clicked item's Tag becomes the cell's event mark on the current layer.
            map.map(Selected_Z, P.X, P.Y).onEventMark = sender.Tag
            ShowAKoma(P.X, P.Y)
        End If
    End Sub


    ''' <summary>
    ''' Rebuilds the layer, shades the start cell red, then walks every cell reachable from it and
    ''' draws a blue line across each open passage found.
    ''' </summary>
    Private Sub CanMoveMark(ByVal kx As Integer, ByVal ky As Integer)
        Dim visited As New List(Of System.Drawing.Point)
        Dim size As Single = 15 * Selected_Scale
        ' A full rebuild first wipes any earlier reachability overlay.
        MakeBitmap()

        Using hGraph As Graphics = System.Drawing.Graphics.FromImage(img)
            hGraph.FillRectangle(New SolidBrush(Color.FromArgb(128, 255, 0, 0)), size * kx, size * ky, size, size)
            prCanMove(kx, ky, hGraph, visited)
        End Using
        PictureBox1.Invalidate()
    End Sub

    ''' <summary>
    ''' True when one step from (kx, ky) in the given direction is open. Both this cell's face on
    ''' that side and the neighbour's opposite face must be exactly -1, and the neighbour must have
    ''' a floor, either its own or the ceiling of the cell below it.
    ''' </summary>
    Private Function prCanMoveCheck(ByVal kx As Integer, ByVal ky As Integer, ByVal way As komaway) As Boolean
        If kx < 0 Or kx > 29 Or ky < 0 Or ky > 29 Then
            Return False
        End If

        Select Case way
            Case komaway.ZP
                ' Plain And evaluates both calls, but prCanMoveCheck2 checks bounds itself. A
                ' neighbour outside the grid returns False here, so the map access on the next
                ' line is reached only with an in-range neighbour.
                If Not (prCanMoveCheck2(kx, ky, komaway.ZP) And prCanMoveCheck2(kx + 1, ky, komaway.ZM)) Then Return False
                ' With no floor of its own, a neighbour is walkable only on a layer above 0 whose
                ' cell below has a ceiling; Selected_Z <= 0 short-circuits before the Z-1 index.
                If map.map(Selected_Z, kx + 1, ky).textureNum(komaway.Floor) = -1 AndAlso (Selected_Z <= 0 OrElse map.map(Selected_Z - 1, kx + 1, ky).textureNum(komaway.Ceil) = -1) Then Return False
                Return True
            Case komaway.ZM
                If Not (prCanMoveCheck2(kx, ky, komaway.ZM) And prCanMoveCheck2(kx - 1, ky, komaway.ZP)) Then Return False
                If map.map(Selected_Z, kx - 1, ky).textureNum(komaway.Floor) = -1 AndAlso (Selected_Z <= 0 OrElse map.map(Selected_Z - 1, kx - 1, ky).textureNum(komaway.Ceil) = -1) Then Return False
                Return True
            Case komaway.XP
                If Not (prCanMoveCheck2(kx, ky, komaway.XP) And prCanMoveCheck2(kx, ky + 1, komaway.XM)) Then Return False
                If map.map(Selected_Z, kx, ky + 1).textureNum(komaway.Floor) = -1 AndAlso (Selected_Z <= 0 OrElse map.map(Selected_Z - 1, kx, ky + 1).textureNum(komaway.Ceil) = -1) Then Return False
                Return True
            Case komaway.XM
                If Not (prCanMoveCheck2(kx, ky, komaway.XM) And prCanMoveCheck2(kx, ky - 1, komaway.XP)) Then Return False
                If map.map(Selected_Z, kx, ky - 1).textureNum(komaway.Floor) = -1 AndAlso (Selected_Z <= 0 OrElse map.map(Selected_Z - 1, kx, ky - 1).textureNum(komaway.Ceil) = -1) Then Return False
                ' Directions other than the four walls match no Case and return the Boolean
                ' default False.
                Return True
        End Select
    End Function

    Private Function prCanMoveCheck2(ByVal kx As Integer, ByVal ky As Integer, ByVal way As komaway) As Boolean
        If kx < 0 Or kx > 29 Or ky < 0 Or ky > 29 Then
            Return False
        End If
        ' An in-range face counts as open only when it is exactly -1.
        Return (map.map(Selected_Z, kx, ky).textureNum(way) = -1)
    End Function

    ''' <summary>
    ''' Depth-first walk over the layer. ar holds visited cells, so each cell is expanded at most
    ''' once and the recursion depth is at most 900. IndexOf scans the list linearly.
    ''' </summary>
    Private Function prCanMove(ByVal kx As Integer, ByVal ky As Integer, ByVal g As Graphics, ByRef ar As List(Of System.Drawing.Point)) As Boolean
        If kx < 0 Or kx > 29 Or ky < 0 Or ky > 29 Then
            Return False
        End If

        Dim t As New System.Drawing.Point(kx, ky)

        ' Already-visited cells stop here; the passage line into them has already been drawn by
        ' the caller, so loops still show all their edges.
        If ar.IndexOf(t) <> -1 Then
            Return False
        Else
            ar.Add(t)
        End If
        Dim size As Single = 15 * Selected_Scale

        ' Each open direction draws a quarter-cell-wide translucent line between the two cell
        ' centres, e.g. at zoom 1 from (7.5,7.5) to (22.5,7.5) for a step in +kx, then continues
        ' the walk from the neighbour.
        If prCanMoveCheck(kx, ky, komaway.ZP) Then
            g.DrawLine(New Pen(Color.FromArgb(128, 0, 100, 255), Selected_Scale * 15 / 4), kx * size + size / 2, ky * size + size / 2, (kx + 1) * size + size / 2, (ky + 0) * size + size / 2)
            prCanMove(kx + 1, ky, g, ar)
        End If
        If prCanMoveCheck(kx, ky, komaway.ZM) Then
            g.DrawLine(New Pen(Color.FromArgb(128, 0, 100, 255), Selected_Scale * 15 / 4), kx * size + size / 2, ky * size + size / 2, (kx - 1) * size + size / 2, (ky + 0) * size + size / 2)
            prCanMove(kx - 1, ky, g, ar)
        End If
        If prCanMoveCheck(kx, ky, komaway.XP) Then
            g.DrawLine(New Pen(Color.FromArgb(128, 0, 100, 255), Selected_Scale * 15 / 4), kx * size + size / 2, ky * size + size / 2, (kx + 0) * size + size / 2, (ky + 1) * size + size / 2)
            prCanMove(kx, ky + 1, g, ar)
        End If
        If prCanMoveCheck(kx, ky, komaway.XM) Then
            g.DrawLine(New Pen(Color.FromArgb(128, 0, 100, 255), Selected_Scale * 15 / 4), kx * size + size / 2, ky * size + size / 2, (kx + 0) * size + size / 2, (ky - 1) * size + size / 2)
            prCanMove(kx, ky - 1, g, ar)
        End If
    End Function

    ''' <summary>
    ''' Builds the source text of a C# class for the program dialog, with the current layer, cell,
    ''' face and texture written in as constants.
    ''' </summary>
    Private Function FillString() As String

        Dim sc As String = ""
        sc &= vbCrLf & "//"
        sc &= vbCrLf & "// 選択されたテクスチャで塗りつぶしを実行します。"
        sc &= vbCrLf & "//"
        sc &= vbCrLf & ""

        sc &= vbCrLf & "public class MainClass {"
        sc &= vbCrLf & "//"
        sc &= vbCrLf & "// 囲まれた部分の塗りつぶしを行う場合はこのまま"
        sc &= vbCrLf & "// 全ての範囲を塗りつぶす場合は、下のflag=1をflag=0に変更してください。"
        sc &= vbCrLf & ""
        sc &= vbCrLf & "const int flag=1;"
        sc &= vbCrLf & ""
        sc &= vbCrLf & "// コンパイルを押してから、実行を押します。"
        sc &= vbCrLf & "// ここから下は変更してはいけません"
        sc &= vbCrLf & "//"
        sc &= vbCrLf & ""

        sc &= vbCrLf & ""

        sc &= vbCrLf & ""

        sc &= vbCrLf & ""
        ' These values are taken when the text is built, so the script acts on the cell and
        ' texture chosen at the moment of the click.
        sc &= vbCrLf & "const int select_posz=" & Selected_Z.ToString & ";"
        sc &= vbCrLf & "const int select_posx=" & Selected_X.ToString & ";"
        sc &= vbCrLf & "const int select_posy=" & Selected_Y.ToString & ";"
        ' For an enum value ToString yields the member name, e.g. Floor, which the script resolves
        ' against its own constant of that name declared below.
        sc &= vbCrLf & "const int select_way=" & Selected_Way.ToString & ";"
        sc &= vbCrLf & "const int select_tex=" & Form_Texture.SelectedTexture.ToString & ";"
        sc &= vbCrLf & ""
        ' In the script, Again returns true at most once: counter++==0 holds only on the first
        ' call, and flag 0 skips the search entirely.
        sc &= vbCrLf & "public static bool Again(){return flag!=0 && counter++==0 && Search(select_posx,select_posy);}"

        sc &= vbCrLf & "const int Floor = 0,XP = 1,XM = 2,ZP = 3,ZM = 4,Ceil = 5;"
        sc &= vbCrLf & "static int[,] artex = new int[30,30];"
        sc &= vbCrLf & "static int[,] arSec = new int[30,30];"
        sc &= vbCrLf & "static int now_tex;"
        sc &= vbCrLf & "static int counter=0;"
        ' In the script, EVal changes only cells on the chosen layer and face. With flag 0 it sets
        ' every such cell to the chosen texture. Otherwise, while counter is 0, it records each
        ' cell's texture and the seed's texture, and after Again has run it replaces only the
        ' cells that Search marked with 1.
        sc &= vbCrLf & "public static void EVal(int z,int x,int y,int way,ref int tex,ref int step,ref int eventmark,ref bool eventvisible) {"
        sc &= vbCrLf & "  if(z==select_posz && way==select_way){"
        sc &= vbCrLf & "	  if(flag==0){"
        sc &= vbCrLf & "		tex=select_tex;"
        sc &= vbCrLf & "	  }else{"
        sc &= vbCrLf & "		  if (counter==0){"
        sc &= vbCrLf & "			artex[x,y]=tex;"
        sc &= vbCrLf & "			arSec[x,y]=0;"
        sc &= vbCrLf & "			if(x==select_posx && y==select_posy) now_tex=tex;"
        sc &= vbCrLf & "		  }else{"
        sc &= vbCrLf & " 			if(arSec[x,y]==1){"
        sc &= vbCrLf & "				tex=select_tex;"
        sc &= vbCrLf & "			}"
        sc &= vbCrLf & "		  }"
        sc &= vbCrLf & "	  }"
        sc &= vbCrLf & "  }"
        sc &= vbCrLf & "  return;"
        sc &= vbCrLf & "}"
        ' In the script, this 4-way recursive flood marks cells with the seed's recorded texture
        ' as 1 and the first non-matching cells as -1. Both marks stop revisits, so the filled
        ' area is the same-texture region connected to the seed.
        sc &= vbCrLf & "static bool Search(int x,int y){"
        sc &= vbCrLf & "  if(x<0 || x>29 || y<0 || y>29) return false;"
        sc &= vbCrLf & "  if(arSec[x,y]==-1) return false;"
        sc &= vbCrLf & "  if(arSec[x,y]==1) return false;"
        sc &= vbCrLf & "  if(artex[x,y]==now_tex){"
        sc &= vbCrLf & "	arSec[x,y]=1;"
        sc &= vbCrLf & "	//四方向で実行"
        sc &= vbCrLf & "	Search(x+1,y);"
        sc &= vbCrLf & "	Search(x-1,y);"
        sc &= vbCrLf & "	Search(x,y+1);"
        sc &= vbCrLf & "	Search(x,y-1);"
        sc &= vbCrLf & "	return true;"
        sc &= vbCrLf & "  }else{"
        sc &= vbCrLf & "    arSec[x,y]=-1;"
        sc &= vbCrLf & "  }"
        sc &= vbCrLf & "  return false;"
        sc &= vbCrLf & "}"
        sc &= vbCrLf & ""
        sc &= vbCrLf & "}"
        sc &= vbCrLf & ""


        Return sc
    End Function

End Class
