''' <summary>
''' Test helper: answers the modal windows (MsgBox, InputBox, dialogs) that a handler opens, in
''' the order they come, by filling the first text box and clicking the named button.
''' </summary>
Public Module UI
    Private ReadOnly answers As New Queue(Of String())
    Private last As Form
    Private WithEvents Ticker As New Timer With {.Interval = 30}

    ''' <summary>The texts that each answered window showed, labels and text boxes.</summary>
    Public Seen As New List(Of String)

    Friend ReadOnly Property F As Global.DrawDungeonMapEditer.My.MyProject.MyForms
        Get
            Return Global.DrawDungeonMapEditer.My.MyProject.Forms
        End Get
    End Property

    Public Sub Answer(ByVal button As String, Optional ByVal text As String = Nothing)
        answers.Enqueue(New String() {button, text})
        Ticker.Start()
    End Sub

    Private Sub Ticker_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Ticker.Tick
        For Each w As Form In Application.OpenForms
            If w.Modal AndAlso w.Visible AndAlso w IsNot last AndAlso answers.Count > 0 Then
                last = w
                Dim a() As String = answers.Dequeue()
                Seen.Add(String.Join(" ", AllTexts(w)))
                For Each c As Control In AllControls(w)
                    If a(1) IsNot Nothing AndAlso TypeOf c Is TextBox Then c.Text = a(1) : a(1) = Nothing
                Next
                For Each c As Control In AllControls(w)
                    If TypeOf c Is Button AndAlso c.Text = a(0) Then CType(c, Button).PerformClick() : Exit For
                Next
                If answers.Count = 0 Then Ticker.Stop()
                Exit For
            End If
        Next
    End Sub

    Private Function AllControls(ByVal c As Control) As List(Of Control)
        Dim l As New List(Of Control)
        For Each k As Control In c.Controls
            l.Add(k)
            l.AddRange(AllControls(k))
        Next
        Return l
    End Function

    Private Function AllTexts(ByVal w As Form) As List(Of String)
        Dim l As New List(Of String)
        For Each c As Control In AllControls(w)
            l.Add(c.Text)
        Next
        Return l
    End Function

    ''' <summary>Fails when an answer was queued but no window came to take it.</summary>
    Public Sub AllAnswered()
        Ticker.Stop()
        Dim left As Integer = answers.Count
        answers.Clear()
        Assert.AreEqual(0, left, "windows that never opened")
    End Sub
End Module
