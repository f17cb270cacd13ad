Imports System.IO

''' <summary>
''' Test helpers: answer the modal windows (MsgBox, InputBox, file dialogs, the program's dialogs)
''' that a handler opens, in the order they come; raise mouse events as the controls do; open a
''' new map the way 新規作成 does.
''' </summary>
Public Module UI
    Private ReadOnly answers As New Queue(Of Action(Of Form))
    Private last As Form
    Private ReadOnly busy As New List(Of Form)
    Private WithEvents Ticker As New Timer With {.Interval = 30}

    ''' <summary>The texts that each answered window showed.</summary>
    Public Seen As New List(Of String)

    Friend ReadOnly Property F As Global.DrawDungeonMapEditer.My.MyProject.MyForms
        Get
            Return Global.DrawDungeonMapEditer.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>
    ''' Clicks the button with this text (or with one of the texts "No|OK"), after typing text into
    ''' the first text field.
    ''' </summary>
    Public Sub Answer(ByVal button As String, Optional ByVal text As String = Nothing)
        Answer(Sub(w)
                   If text IsNot Nothing Then
                       For Each c As Control In AllControls(w)
                           If TypeOf c Is TextBox OrElse (TypeOf c Is ComboBox AndAlso CType(c, ComboBox).DropDownStyle <> ComboBoxStyle.DropDownList) Then c.Text = text : Exit For
                       Next
                   End If
                   For Each c As Control In AllControls(w)
                       If TypeOf c Is Button AndAlso Array.IndexOf(button.Split("|"c), c.Text) > -1 AndAlso c.Visible Then CType(c, Button).PerformClick() : Exit For
                   Next
               End Sub)
    End Sub

    Public Sub Answer(ByVal act As Action(Of Form))
        answers.Enqueue(act)
        Ticker.Start()
    End Sub

    Private Sub Ticker_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Ticker.Tick
        ' The topmost modal window, unless its answer is still running or it was just answered.
        Dim top As Form = Nothing
        For Each w As Form In Application.OpenForms
            If w.Modal AndAlso w.Visible Then top = w
        Next
        If top Is Nothing OrElse top Is last OrElse busy.Contains(top) OrElse answers.Count = 0 Then Exit Sub
        last = top
        ' Mono's MessageBox paints its text, which is kept in the field msgbox_text.
        Dim text As Reflection.FieldInfo = top.GetType().GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        Seen.Add(If(text IsNot Nothing, CStr(text.GetValue(top)), String.Join(" ", AllControls(top).ConvertAll(Function(c) c.Text))))
        Dim act As Action(Of Form) = answers.Dequeue()
        If answers.Count = 0 Then Ticker.Stop()
        ' Run after this tick returns, so that a window the answer opens gets its own tick.
        top.BeginInvoke(New Action(Sub()
                                       busy.Add(top)
                                       Try
                                           act(top)
                                       Finally
                                           busy.Remove(top)
                                       End Try
                                   End Sub))
    End Sub

    Private Function AllControls(ByVal c As Control) As List(Of Control)
        Dim l As New List(Of Control)
        For Each k As Control In c.Controls
            l.Add(k)
            l.AddRange(AllControls(k))
        Next
        Return l
    End Function

    ''' <summary>Drops the answers that no window came to take, and returns how many there were.</summary>
    Public Function Unanswered() As Integer
        Ticker.Stop()
        Unanswered = answers.Count
        answers.Clear()
        last = Nothing
    End Function

    ''' <summary>Fails when an answer was queued but no window came to take it.</summary>
    Public Sub AllAnswered()
        Assert.AreEqual(0, Unanswered(), "windows that never opened")
    End Sub

    ''' <summary>Raises a control's mouse event (OnMouseMove, OnMouseClick, ...) as a user would.</summary>
    Public Sub Mouse(ByVal c As Control, ByVal what As String, ByVal x As Integer, ByVal y As Integer, Optional ByVal button As MouseButtons = MouseButtons.None)
        GetType(Control).GetMethod(what, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(c, New Object() {New MouseEventArgs(button, If(what = "OnMouseClick", 1, 0), x, y, 0)})
    End Sub

    ''' <summary>Moves over the map from cell to cell with the given button held.</summary>
    Public Sub Drag(ByVal button As MouseButtons, ByVal ParamArray cells() As Point)
        For Each p As Point In cells
            Mouse(F.Form_MainMap.PictureBox1, "OnMouseMove", p.X * 15 + 7, p.Y * 15 + 7, button)
        Next
    End Sub

    Public Sub ClickCell(ByVal x As Integer, ByVal y As Integer, Optional ByVal button As MouseButtons = MouseButtons.Left)
        Mouse(F.Form_MainMap.PictureBox1, "OnMouseClick", x * 15 + 7, y * 15 + 7, button)
    End Sub

    ''' <summary>The middle of square (sx, sy) of the net in 立方展開図表示.</summary>
    Public Function NetCentre(ByVal sx As Integer, ByVal sy As Integer) As Point
        Dim pb As PictureBox = F.Form_Expand.PictureBox1
        Dim mass As Integer = CInt(Math.Min(pb.Width, pb.Height) / 4)
        Return New Point(CInt(Math.Max(pb.Width - pb.Height, 0) / 2) + mass * sx + mass \ 2, CInt(Math.Max(pb.Height - pb.Width, 0) / 2) + mass * sy + mass \ 2)
    End Function

    ''' <summary>A folder with two images, red.png and blue.png.</summary>
    Public Function ImageFolder() As String
        Dim d As String = Path.Combine(Path.GetTempPath(), "ddm" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(d)
        For Each c As Color In {Color.Red, Color.Blue}
            Using b As New Bitmap(8, 8)
                Using g As Graphics = Graphics.FromImage(b)
                    g.Clear(c)
                End Using
                b.Save(Path.Combine(d, c.Name.ToLower() & ".png"), Imaging.ImageFormat.Png)
            End Using
        Next
        Return d
    End Function

    ''' <summary>
    ''' 新規作成 with the map named "cave" in a new image folder, answering the discard prompt
    ''' when a map is open. The main window is shown first, as the program starts.
    ''' </summary>
    Public Function NewMap() As String
        Dim d As String = ImageFolder()
        F.MdiForm.Show()
        If map IsNot Nothing Then Answer("OK")
        Answer(Sub(w)
                   F.Dialog_First.TextBox1.Text = "cave"
                   F.Dialog_First.TextBox2.Text = d
                   F.Dialog_First.OK_Button.PerformClick()
               End Sub)
        F.MdiForm.新規作成ToolStripMenuItem.PerformClick()
        AllAnswered()
        ' The windows get painted, as they are before a user's next click.
        Application.DoEvents()
        Return d
    End Function

    ''' <summary>Adds red.png (texture 0) and blue.png (texture 1) and selects texture n.</summary>
    Public Sub AddTextures(Optional ByVal n As Integer = 0)
        Dim t As Form_Texture = F.Form_Texture
        For Each name As String In {"red.png", "blue.png"}
            t.ListBox2.SelectedItem = name
            Mouse(t.ListBox2, "OnDoubleClick", 0, 0)
        Next
        t.ListBox1.SelectedIndex = n
    End Sub

    ''' <summary>A new, empty log for the stand-in xdg-open.</summary>
    Public Function OpenerLog() As String
        Dim log As String = Path.GetTempFileName()
        Environment.SetEnvironmentVariable("XDG_OPEN_LOG", log)
        Return log
    End Function

    ''' <summary>Waits for the n-th line that the stand-in xdg-open writes.</summary>
    Public Function OpenerLine(ByVal log As String, ByVal n As Integer) As String
        For i As Integer = 1 To 100
            Dim lines() As String = IO.File.ReadAllLines(log)
            If lines.Length >= n Then Return lines(n - 1)
            Threading.Thread.Sleep(50)
        Next
        Return Nothing
    End Function

    Public Function Pixel(ByVal x As Integer, ByVal y As Integer) As Color
        Return CType(F.Form_MainMap.PictureBox1.Image, Bitmap).GetPixel(x, y)
    End Function
End Module

''' <summary>The tests start from the default settings, whatever an earlier run stored.</summary>
<SetUpFixture()> Public Class DefaultSettings
    <OneTimeSetUp()> Public Sub Reset()
        Dim s As Global.DrawDungeonMapEditer.My.MySettings = Global.DrawDungeonMapEditer.My.MySettings.Default
        For Each p As Configuration.SettingsProperty In s.Properties
            s(p.Name) = ComponentModel.TypeDescriptor.GetConverter(p.PropertyType).ConvertFromInvariantString(CStr(p.DefaultValue))
        Next
    End Sub
End Class
