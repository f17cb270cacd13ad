''' <summary>
''' Draws the six faces of the main map's selected cell as a cross-shaped net in PictureBox1, and
''' lets clicks on that net set or clear face textures. ShowExpand asks prShowExpand to draw each
''' face. When a face is absent, it draws the facing side of the neighbouring cell instead, marked
''' with an orange diagonal. prGrid then overlays outlines and labels. Every routine works out the
''' same layout: cells a quarter of the shorter side, centred along the longer side.
''' </summary>
Public Class Form_Expand
    ''' <summary>
    ''' With no Graphics given, a temporary one is created from PictureBox1 and disposed at the end;
    ''' the Graphics passed from the Paint handler belongs to that event and is left alone.
    ''' </summary>
    Public Sub ShowExpand(Optional ByVal g2 As Graphics = Nothing)
        Dim z, x, y As Integer
        x = Form_MainMap.Selected_X
        y = Form_MainMap.Selected_Y
        z = Form_MainMap.Selected_Z
        Dim g As Graphics

        If g2 Is Nothing Then
            g = PictureBox1.CreateGraphics
        Else
            g = g2
        End If

        g.Clear(Color.Black)

        ' Each pair tries the selected cell's own face first; if that cell is outside the map or
        ' the face has no texture, the neighbour across that face is drawn with its opposite face,
        ' e.g. a missing Ceil at z shows the Floor of z + 1. The last two numbers are the net
        ' column and row used by the click handler.
        If prShowExpand(g, z, x, y, komaway.Ceil, 1, 0) = False Then
            prShowExpand(g, z + 1, x, y, komaway.Floor, 1, 0, True)
        End If

        If prShowExpand(g, z, x, y, komaway.XM, 1, 1) = False Then
            prShowExpand(g, z, x, y - 1, komaway.XP, 1, 1, True)
        End If

        If prShowExpand(g, z, x, y, komaway.ZP, 2, 2) = False Then
            prShowExpand(g, z, x + 1, y, komaway.ZM, 2, 2, True)
        End If

        If prShowExpand(g, z, x, y, komaway.XP, 1, 3) = False Then
            prShowExpand(g, z, x, y + 1, komaway.XM, 1, 3, True)
        End If

        If prShowExpand(g, z, x, y, komaway.Floor, 1, 2) = False Then
            prShowExpand(g, z - 1, x, y, komaway.Ceil, 1, 2, True)
        End If

        If prShowExpand(g, z, x, y, komaway.ZM, 0, 2) = False Then
            prShowExpand(g, z, x - 1, y, komaway.ZP, 0, 2, True)
        End If

        ' The grid is drawn after the textures so its lines and labels sit on top of them.
        prGrid(g, z, x, y)

        If g2 Is Nothing Then
            g.Dispose()
        End If
    End Sub
    Sub prGrid(ByVal g As Graphics, ByVal z As Integer, ByVal x As Integer, ByVal y As Integer)
        Dim MassSize As Integer
        Dim StartX, StartY As Integer

        ' Example: a 200 by 300 box gives MassSize 50, StartX 0 and StartY 50, so the 200-pixel, 4
        ' by 4 net is centred vertically.
        If PictureBox1.Height > PictureBox1.Width Then
            StartX = 0
            StartY = CInt((PictureBox1.Height - PictureBox1.Width) / 2)
            MassSize = CInt(PictureBox1.Width / 4)
        Else
            StartX = CInt((PictureBox1.Width - PictureBox1.Height) / 2)
            StartY = 0
            MassSize = CInt(PictureBox1.Height / 4)
        End If

        ' These segments outline the cross: column 1 running down rows 0 to 3, and row 2 running
        ' across columns 0 to 2.
        g.DrawLine(Pens.White, StartX + MassSize * 1, StartY + MassSize * 0, StartX + MassSize * 1, StartY + MassSize * 4)
        g.DrawLine(Pens.White, StartX + MassSize * 2, StartY + MassSize * 0, StartX + MassSize * 2, StartY + MassSize * 4)
        g.DrawLine(Pens.White, StartX + MassSize * 0, StartY + MassSize * 3, StartX + MassSize * 3, StartY + MassSize * 3)
        g.DrawLine(Pens.White, StartX + MassSize * 0, StartY + MassSize * 2, StartX + MassSize * 3, StartY + MassSize * 2)
        g.DrawLine(Pens.White, StartX + MassSize * 1, StartY + MassSize * 0, StartX + MassSize * 2, StartY + MassSize * 0)
        g.DrawLine(Pens.White, StartX + MassSize * 1, StartY + MassSize * 1, StartX + MassSize * 2, StartY + MassSize * 1)
        g.DrawLine(Pens.White, StartX + MassSize * 1, StartY + MassSize * 4, StartX + MassSize * 2, StartY + MassSize * 4)
        g.DrawLine(Pens.White, StartX + MassSize * 0, StartY + MassSize * 2, StartX + MassSize * 0, StartY + MassSize * 3)
        g.DrawLine(Pens.White, StartX + MassSize * 3, StartY + MassSize * 2, StartX + MassSize * 3, StartY + MassSize * 3)

        Dim Letter As New Font("Arial", CSng(MassSize / 8))
        ' The top cell's label depends on whether the selected cell's onStep is zero; outside the
        ' map the same label as for zero is used.
        If (z < 0) Or (z > 5) Or (x < 0) Or (x > 30) Or (y < 0) Or (y > 30) Then
            g.DrawString("天井", Letter, Brushes.White, CSng(StartX + MassSize / 2), CSng(StartY + MassSize / 5))
        ElseIf map.map(z, x, y).onStep = 0 Then
            g.DrawString("天井", Letter, Brushes.White, CSng(StartX + MassSize / 2), CSng(StartY + MassSize / 5))
        Else
            g.DrawString("階段", Letter, Brushes.White, CSng(StartX + MassSize / 2), CSng(StartY + MassSize / 5))
        End If

        g.DrawString("ZM(x-)", Letter, Brushes.White, CSng(StartX + MassSize / 7), CSng(StartY + MassSize + MassSize * 5 / 7))
        g.DrawString("XM(y-)", Letter, Brushes.White, CSng(StartX + MassSize / 3), CSng(StartY + MassSize))
        g.DrawString("ZP(x+)", Letter, Brushes.White, CSng(StartX + MassSize / 7 + MassSize * 2), CSng(StartY + MassSize + MassSize * 5 / 7))
        g.DrawString("床", Letter, Brushes.White, CSng(StartX + MassSize), CSng(StartY + MassSize / 5 + MassSize * 2))
        g.DrawString("XP(y+)", Letter, Brushes.White, CSng(StartX + MassSize / 3), CSng(StartY + MassSize / 5 + (MassSize * 3)))

        Letter = New Font("Arial", CSng(MassSize / 4))
        ' The coordinates come from the main map selection, with Z shown as one digit and X and Y
        ' as two, e.g. (2,05,17).
        g.DrawString("(" & Format(Form_MainMap.Selected_Z, "0") & "," & Format(Form_MainMap.Selected_X, "00") & "," & Format(Form_MainMap.Selected_Y, "00") & ")", Letter, Brushes.White, CSng(StartX + MassSize * 2), CSng(StartY + MassSize * 0))

        ' map.map is indexed with z, x and y below, so out-of-map selections stop after the
        ' labels.
        If (z < 0) Or (z > 5) Or (x < 0) Or (x > 30) Or (y < 0) Or (y > 30) Then Exit Sub

        If map.map(z, x, y).onStep > 0 Then
            g.DrawString("階段： ->" & CType(map.map(z, x, y).onStep, komaway).ToString & "方面", Letter, Brushes.White, CSng(StartX + MassSize * 2), CSng(StartY + MassSize * 0.5))
        End If

        ' The z > 0 check keeps the index z - 1 from going below zero; a step stored on the cell
        ' below is reported here as the way down.
        If z > 0 Then
            If map.map(z - 1, x, y).onStep > 0 Then
                g.DrawString("下り： <-" & CType(map.map(z - 1, x, y).onStep, komaway).ToString & "逆方面", Letter, Brushes.White, CSng(StartX + MassSize * 2), CSng(StartY + MassSize * 3.5))
            End If
        End If

        ' -1 means no event mark; values 0 to 3 each get a text line, and any other value draws
        ' nothing.
        If map.map(z, x, y).onEventMark > -1 Then
            Select Case map.map(z, x, y).onEventMark
                Case 0 : g.DrawString("イベント： 青", Letter, Brushes.White, CSng(StartX + MassSize * 2), CSng(StartY + MassSize * 1))
                Case 1 : g.DrawString("イベント： 赤", Letter, Brushes.White, CSng(StartX + MassSize * 2), CSng(StartY + MassSize * 1))
                Case 2 : g.DrawString("イベント： 緑", Letter, Brushes.White, CSng(StartX + MassSize * 2), CSng(StartY + MassSize * 1))
                Case 3 : g.DrawString("イベント： 水色", Letter, Brushes.White, CSng(StartX + MassSize * 2), CSng(StartY + MassSize * 1))
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Returns False without drawing when the cell lies outside z 0 to 4 or x and y 0 to 29, or
    ''' when that face's texture number is -1, which tells ShowExpand to try the neighbour. kx and
    ''' ky place the texture in the net; otonari marks a face borrowed from a neighbour.
    ''' </summary>
    Function prShowExpand(ByVal g As Graphics, ByVal z As Integer, ByVal x As Integer, ByVal y As Integer, ByVal way As komaway, ByVal kx As Integer, ByVal ky As Integer, Optional ByVal otonari As Boolean = False) As Boolean
        If (z < 0) Or (z >= 5) Or (x < 0) Or (x >= 30) Or (y < 0) Or (y >= 30) Then
            Return False
        End If
        Dim num As Integer
        num = map.map(z, x, y).textureNum(way)
        If (num = -1) Then
            Return False
        End If

        Dim MassSize As Integer
        Dim StartX, StartY As Integer

        If PictureBox1.Height > PictureBox1.Width Then
            StartX = 0
            StartY = CInt((PictureBox1.Height - PictureBox1.Width) / 2)
            MassSize = CInt(PictureBox1.Width / 4)
        Else
            StartX = CInt((PictureBox1.Width - PictureBox1.Height) / 2)
            StartY = 0
            MassSize = CInt(PictureBox1.Height / 4)
        End If

        ' The top-left 150 by 150 pixels of the texture sample are scaled into one net cell.
        g.DrawImage(Form_Texture.tex_sample(num), New Rectangle(StartX + MassSize * kx, StartY + MassSize * ky, MassSize, MassSize), New Rectangle(0, 0, 150, 150), GraphicsUnit.Pixel)
        If (otonari) Then
            ' A borrowed face gets a half-transparent orange diagonal from bottom-left to
            ' top-right; a borrowed Ceil from a cell with a step also gets the other diagonal,
            ' forming a cross.
            g.DrawLine(New Pen(Color.FromArgb(128, 255, 50, 0), 5), StartX + MassSize * kx, StartY + MassSize * (ky + 1), StartX + MassSize * (kx + 1), StartY + MassSize * ky)
            If (map.map(z, x, y).onStep > 0) AndAlso way = komaway.Ceil Then
                g.DrawLine(New Pen(Color.FromArgb(128, 255, 50, 0), 5), StartX + MassSize * kx, StartY + MassSize * ky, StartX + MassSize * (kx + 1), StartY + MassSize * (ky + 1))
            End If
        End If
        Return True
    End Function

    Private Sub PictureBox1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PictureBox1.Paint
        ShowExpand(e.Graphics)
    End Sub


    Private Sub PictureBox1_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseClick
        ' Editing only happens while the main map's SelectPointerStop is set; the net is redrawn
        ' either way.
        If Form_MainMap.SelectPointerStop Then
            Dim MassSize As Integer
            Dim X, Y As Integer
            Dim StartX, StartY As Integer

            If PictureBox1.Height > PictureBox1.Width Then
                StartX = 0
                StartY = CInt((PictureBox1.Height - PictureBox1.Width) / 2)
                MassSize = CInt(PictureBox1.Width / 4)
            Else
                StartX = CInt((PictureBox1.Width - PictureBox1.Height) / 2)
                StartY = 0
                MassSize = CInt(PictureBox1.Height / 4)
            End If

            ' Turns the pixel into a net column and row: with MassSize 50 and StartX 0, e.X = 75
            ' gives Round(1.5 - 0.5) = 1. Math.Round rounds halves to even, so a click exactly on
            ' a boundary such as e.X = 50 gives Round(0.5) = 0, column 0.
            X = CInt(Math.Round(((e.X - StartX) / MassSize) - 0.5))
            Y = CInt(Math.Round(((e.Y - StartY) / MassSize) - 0.5))

            ' -1 marks a click outside the six face cells; the checks below use the same column
            ' and row pairs that ShowExpand draws into.
            Dim way As komaway = -1

            If X = 1 And Y = 0 Then
                way = komaway.Ceil
            End If
            If X = 1 And Y = 1 Then
                way = komaway.XM
            End If
            If X = 2 And Y = 2 Then
                way = komaway.ZP
            End If
            If X = 1 And Y = 3 Then
                way = komaway.XP
            End If

            If X = 1 And Y = 2 Then
                way = komaway.Floor
            End If
            If X = 0 And Y = 2 Then
                way = komaway.ZM
            End If

            If e.Button = Windows.Forms.MouseButtons.Left Then
                ' A left click writes the texture chosen in Form_Texture, unless none is chosen
                ' (-1); a right click sets the face to -1, which prShowExpand treats as absent.
                If Not way = -1 And Not Form_Texture.SelectedTexture = -1 Then
                    map.map(Form_MainMap.Selected_Z, Form_MainMap.Selected_X, Form_MainMap.Selected_Y).textureNum(way) = Form_Texture.SelectedTexture
                End If
            ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
                If Not way = -1 Then
                    map.map(Form_MainMap.Selected_Z, Form_MainMap.Selected_X, Form_MainMap.Selected_Y).textureNum(way) = -1
                End If
            End If

            ' The main map cell is redrawn. In the surround view, the four neighbours are redrawn too,
            ' kept within 0 to 29.
            Form_MainMap.ShowAKoma(Form_MainMap.Selected_X, Form_MainMap.Selected_Y)
            If Form_MainMap.Selected_Way = komaway.Tokusyuhoui Then
                If Form_MainMap.Selected_X > 0 Then
                    Form_MainMap.ShowAKoma(Form_MainMap.Selected_X - 1, Form_MainMap.Selected_Y)
                End If
                If Form_MainMap.Selected_X < 29 Then
                    Form_MainMap.ShowAKoma(Form_MainMap.Selected_X + 1, Form_MainMap.Selected_Y)
                End If
                If Form_MainMap.Selected_Y > 0 Then
                    Form_MainMap.ShowAKoma(Form_MainMap.Selected_X, Form_MainMap.Selected_Y - 1)
                End If
                If Form_MainMap.Selected_Y < 29 Then
                    Form_MainMap.ShowAKoma(Form_MainMap.Selected_X, Form_MainMap.Selected_Y + 1)
                End If
            End If
        End If

        ShowExpand()
    End Sub

    Private Sub Form_Expand_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The bounds are saved on every close; a user close is then cancelled and the form hidden,
        ' so the same instance can be shown again, while other close reasons let it close.
        My.Settings.Window_RECT_EXPAND = New Rectangle(Location, Size)
        If e.CloseReason = CloseReason.UserClosing Then
            Hide()
            e.Cancel = True
        End If
    End Sub
End Class
