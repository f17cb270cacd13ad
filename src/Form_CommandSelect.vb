''' <summary>
''' Keeps a tool list whose items are indexed by the Kind values, so the list order must match the
''' enum order. It passes the chosen tool on to the main map form. Setting Selected only marks a
''' list item. The SelectedIndexChanged handler then records the index, moves the highlight and
''' clicks main map menu items. A user close hides the form instead of closing it.
''' </summary>
Public Class Form_CommandSelect
    Enum Kind
        Pointer = 0
        Hand
        RenzokuSetti
        SetSetti
        HouiSetti
        DelRenzoku
        DelSet
        KaidanSet
        EventSet
        DelObject
        Fill
        Programing
        CanMove
    End Enum
    Public selected_item As Kind
    Public Property Selected As Kind
        Get
            Return selected_item
        End Get
        Set(ByVal value As Kind)
            ' Selecting the item raises SelectedIndexChanged, and that handler is what updates
            ' selected_item; the Kind value is used directly as the item index.
            ListView1.Items(value).Selected = True
        End Set
    End Property

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        ' Deselection also raises this event with nothing selected, and the guard skips that pass.
        If ListView1.SelectedItems.Count > 0 Then
            ' Only RenzokuSetti, DelRenzoku, Fill and Programing get past these checks; picking
            ' one while the main map is in Tokusyuhoui enables 床ToolStripMenuItem and then clicks
            ' it.
            If ListView1.SelectedItems(0).Index <> Kind.Pointer AndAlso ListView1.SelectedItems(0).Index <> Kind.Hand AndAlso ListView1.SelectedItems(0).Index <> Kind.HouiSetti AndAlso ListView1.SelectedItems(0).Index <> Kind.SetSetti AndAlso ListView1.SelectedItems(0).Index <> Kind.DelSet AndAlso ListView1.SelectedItems(0).Index <> Kind.KaidanSet AndAlso ListView1.SelectedItems(0).Index <> Kind.EventSet AndAlso ListView1.SelectedItems(0).Index <> Kind.DelObject AndAlso ListView1.SelectedItems(0).Index <> Kind.CanMove AndAlso Form_MainMap.Selected_Way = komaway.Tokusyuhoui Then
                Form_MainMap.床ToolStripMenuItem.Enabled = True
                Form_MainMap.床ToolStripMenuItem.PerformClick()
            End If
            ' selected_item still holds the previous tool here, so the map bitmap is rebuilt
            ' whenever CanMove was the tool being left.
            If selected_item = Kind.CanMove Then
                Form_MainMap.MakeBitmap()
            End If
            Form_MainMap.NowLockThenUnLock()
            ' The old item's colours are reset before selected_item is overwritten; swapping the
            ' order would leave the previous highlight in place.
            ListView1.Items(selected_item).BackColor = SystemColors.MenuBar
            ListView1.Items(selected_item).ForeColor = Color.Black
            selected_item = ListView1.SelectedItems(0).Index
            ListView1.Items(selected_item).BackColor = SystemColors.Highlight
            ListView1.Items(selected_item).ForeColor = Color.White
            Form_MainMap.ToolStripDropDownButton2.PerformClick()
            If selected_item = Kind.HouiSetti OrElse selected_item = Kind.CanMove Then
                Form_MainMap.包囲表示特殊ToolStripMenuItem.PerformClick()
            End If
        End If
    End Sub

    Private Sub Form_CommandSelect_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Selected = Kind.Pointer
    End Sub

    Private Sub Form_CommandSelect_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        My.Settings.Window_RECT_COMMAND = New Rectangle(Location, Size)
        If e.CloseReason = CloseReason.UserClosing Then
            Hide()
            e.Cancel = True
        End If
    End Sub
End Class
