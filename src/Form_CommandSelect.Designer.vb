<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_CommandSelect
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ListViewGroup1 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("標準", System.Windows.Forms.HorizontalAlignment.Left)
        Dim ListViewGroup4 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("書き込み", System.Windows.Forms.HorizontalAlignment.Left)
        Dim ListViewGroup2 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("オブジェクト", System.Windows.Forms.HorizontalAlignment.Left)
        Dim ListViewGroup3 As System.Windows.Forms.ListViewGroup = New System.Windows.Forms.ListViewGroup("特殊操作", System.Windows.Forms.HorizontalAlignment.Left)
        Dim ListViewItem1 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("ポインタ")
        Dim ListViewItem11 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("表示移動")
        Dim ListViewItem2 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("連続設置")
        Dim ListViewItem3 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("セット設置")
        Dim ListViewItem12 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("包囲設置")
        Dim ListViewItem4 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("連続削除")
        Dim ListViewItem5 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("セット削除")
        Dim ListViewItem6 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("階段設置")
        Dim ListViewItem7 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("イベント設置")
        Dim ListViewItem8 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("削除")
        Dim ListViewItem9 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("塗りつぶし")
        Dim ListViewItem10 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("プログラミング")
        Dim ListViewItem13 As System.Windows.Forms.ListViewItem = New System.Windows.Forms.ListViewItem("移動可能場所探索")
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_CommandSelect))
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.SuspendLayout()
        '
        'ListView1
        '
        Me.ListView1.BackColor = System.Drawing.SystemColors.MenuBar
        Me.ListView1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView1.FullRowSelect = True
        ListViewGroup1.Header = "標準"
        ListViewGroup1.Name = "ListViewGroup1"
        ListViewGroup4.Header = "書き込み"
        ListViewGroup4.Name = "ListViewGroup4"
        ListViewGroup2.Header = "オブジェクト"
        ListViewGroup2.Name = "ListViewGroup2"
        ListViewGroup3.Header = "特殊操作"
        ListViewGroup3.Name = "ListViewGroup3"
        Me.ListView1.Groups.AddRange(New System.Windows.Forms.ListViewGroup() {ListViewGroup1, ListViewGroup4, ListViewGroup2, ListViewGroup3})
        Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        ListViewItem1.Group = ListViewGroup1
        ListViewItem1.StateImageIndex = 0
        ListViewItem11.Checked = True
        ListViewItem11.Group = ListViewGroup1
        ListViewItem11.StateImageIndex = 10
        ListViewItem2.Checked = True
        ListViewItem2.Group = ListViewGroup4
        ListViewItem2.StateImageIndex = 1
        ListViewItem3.Checked = True
        ListViewItem3.Group = ListViewGroup4
        ListViewItem3.StateImageIndex = 2
        ListViewItem12.Checked = True
        ListViewItem12.Group = ListViewGroup4
        ListViewItem12.StateImageIndex = 11
        ListViewItem4.Checked = True
        ListViewItem4.Group = ListViewGroup4
        ListViewItem4.StateImageIndex = 3
        ListViewItem5.Checked = True
        ListViewItem5.Group = ListViewGroup4
        ListViewItem5.StateImageIndex = 4
        ListViewItem6.Checked = True
        ListViewItem6.Group = ListViewGroup2
        ListViewItem6.StateImageIndex = 5
        ListViewItem7.Checked = True
        ListViewItem7.Group = ListViewGroup2
        ListViewItem7.StateImageIndex = 6
        ListViewItem8.Checked = True
        ListViewItem8.Group = ListViewGroup2
        ListViewItem8.StateImageIndex = 3
        ListViewItem9.Checked = True
        ListViewItem9.Group = ListViewGroup3
        ListViewItem9.StateImageIndex = 7
        ListViewItem10.Checked = True
        ListViewItem10.Group = ListViewGroup3
        ListViewItem10.StateImageIndex = 9
        ListViewItem13.Checked = True
        ListViewItem13.Group = ListViewGroup3
        ListViewItem13.StateImageIndex = 8
        Me.ListView1.Items.AddRange(New System.Windows.Forms.ListViewItem() {ListViewItem1, ListViewItem11, ListViewItem2, ListViewItem3, ListViewItem12, ListViewItem4, ListViewItem5, ListViewItem6, ListViewItem7, ListViewItem8, ListViewItem9, ListViewItem10, ListViewItem13})
        Me.ListView1.Location = New System.Drawing.Point(0, 0)
        Me.ListView1.MultiSelect = False
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(114, 433)
        Me.ListView1.StateImageList = Me.ImageList1
        Me.ListView1.TabIndex = 0
        Me.ListView1.TileSize = New System.Drawing.Size(100, 20)
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Tile
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Black
        Me.ImageList1.Images.SetKeyName(0, "PointerHS.bmp")
        Me.ImageList1.Images.SetKeyName(1, "EditCodeHS.bmp")
        Me.ImageList1.Images.SetKeyName(2, "AddToFavoritesHS.bmp")
        Me.ImageList1.Images.SetKeyName(3, "DeleteHS.bmp")
        Me.ImageList1.Images.SetKeyName(4, "DeleteFolderHS.bmp")
        Me.ImageList1.Images.SetKeyName(5, "GoToParentFolderHS.bmp")
        Me.ImageList1.Images.SetKeyName(6, "InsertHyperlinkHS.bmp")
        Me.ImageList1.Images.SetKeyName(7, "RecolorPictureHS.bmp")
        Me.ImageList1.Images.SetKeyName(8, "ShowGridlines2HS.bmp")
        Me.ImageList1.Images.SetKeyName(9, "pageNumberHS.bmp")
        Me.ImageList1.Images.SetKeyName(10, "PropertiesHS.BMP")
        Me.ImageList1.Images.SetKeyName(11, "EditInformationHS.BMP")
        '
        'Form_CommandSelect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(114, 433)
        Me.Controls.Add(Me.ListView1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        Me.Name = "Form_CommandSelect"
        Me.Text = "ツールボックス"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
End Class
