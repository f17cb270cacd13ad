<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MdiForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MdiForm))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.ファイルToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.新規作成ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ファイルを開くToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.保存ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.名前を付けて保存ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.終了ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ウィンドウToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.マップ情報ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator
        Me.ツールボックスToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.テクスチャセレクターToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.展開図ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.セット管理ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.フォルダを開くToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ファイルToolStripMenuItem, Me.ウィンドウToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(542, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ファイルToolStripMenuItem
        '
        Me.ファイルToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.新規作成ToolStripMenuItem, Me.ファイルを開くToolStripMenuItem, Me.フォルダを開くToolStripMenuItem, Me.ToolStripMenuItem1, Me.保存ToolStripMenuItem, Me.名前を付けて保存ToolStripMenuItem, Me.ToolStripMenuItem2, Me.終了ToolStripMenuItem})
        Me.ファイルToolStripMenuItem.Name = "ファイルToolStripMenuItem"
        Me.ファイルToolStripMenuItem.Size = New System.Drawing.Size(51, 20)
        Me.ファイルToolStripMenuItem.Text = "ファイル"
        '
        '新規作成ToolStripMenuItem
        '
        Me.新規作成ToolStripMenuItem.Image = CType(resources.GetObject("新規作成ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.新規作成ToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.新規作成ToolStripMenuItem.Name = "新規作成ToolStripMenuItem"
        Me.新規作成ToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.新規作成ToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.新規作成ToolStripMenuItem.Text = "新規作成"
        '
        'ファイルを開くToolStripMenuItem
        '
        Me.ファイルを開くToolStripMenuItem.Image = CType(resources.GetObject("ファイルを開くToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ファイルを開くToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.ファイルを開くToolStripMenuItem.Name = "ファイルを開くToolStripMenuItem"
        Me.ファイルを開くToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.ファイルを開くToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.ファイルを開くToolStripMenuItem.Text = "ファイルを開く"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(166, 6)
        '
        '保存ToolStripMenuItem
        '
        Me.保存ToolStripMenuItem.Enabled = False
        Me.保存ToolStripMenuItem.Image = CType(resources.GetObject("保存ToolStripMenuItem.Image"), System.Drawing.Image)
        Me.保存ToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.保存ToolStripMenuItem.Name = "保存ToolStripMenuItem"
        Me.保存ToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.保存ToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.保存ToolStripMenuItem.Text = "保存"
        '
        '名前を付けて保存ToolStripMenuItem
        '
        Me.名前を付けて保存ToolStripMenuItem.Enabled = False
        Me.名前を付けて保存ToolStripMenuItem.Name = "名前を付けて保存ToolStripMenuItem"
        Me.名前を付けて保存ToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.名前を付けて保存ToolStripMenuItem.Text = "名前を付けて保存"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(166, 6)
        '
        '終了ToolStripMenuItem
        '
        Me.終了ToolStripMenuItem.Name = "終了ToolStripMenuItem"
        Me.終了ToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.終了ToolStripMenuItem.Text = "終了"
        '
        'ウィンドウToolStripMenuItem
        '
        Me.ウィンドウToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.マップ情報ToolStripMenuItem, Me.ToolStripMenuItem3, Me.ツールボックスToolStripMenuItem, Me.テクスチャセレクターToolStripMenuItem, Me.展開図ToolStripMenuItem, Me.セット管理ToolStripMenuItem})
        Me.ウィンドウToolStripMenuItem.Name = "ウィンドウToolStripMenuItem"
        Me.ウィンドウToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.ウィンドウToolStripMenuItem.Text = "ウィンドウ"
        Me.ウィンドウToolStripMenuItem.Visible = False
        '
        'マップ情報ToolStripMenuItem
        '
        Me.マップ情報ToolStripMenuItem.Name = "マップ情報ToolStripMenuItem"
        Me.マップ情報ToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.マップ情報ToolStripMenuItem.Text = "マップ情報"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(155, 6)
        '
        'ツールボックスToolStripMenuItem
        '
        Me.ツールボックスToolStripMenuItem.Name = "ツールボックスToolStripMenuItem"
        Me.ツールボックスToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.ツールボックスToolStripMenuItem.Text = "ツールボックス"
        '
        'テクスチャセレクターToolStripMenuItem
        '
        Me.テクスチャセレクターToolStripMenuItem.Name = "テクスチャセレクターToolStripMenuItem"
        Me.テクスチャセレクターToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.テクスチャセレクターToolStripMenuItem.Text = "テクスチャセレクター"
        '
        '展開図ToolStripMenuItem
        '
        Me.展開図ToolStripMenuItem.Name = "展開図ToolStripMenuItem"
        Me.展開図ToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.展開図ToolStripMenuItem.Text = "展開図"
        '
        'セット管理ToolStripMenuItem
        '
        Me.セット管理ToolStripMenuItem.Name = "セット管理ToolStripMenuItem"
        Me.セット管理ToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.セット管理ToolStripMenuItem.Text = "セット管理"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.DefaultExt = "ddm"
        Me.OpenFileDialog1.Filter = "DrawDungeonMapファイル(*.ddm)|*.ddm"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "ddm"
        Me.SaveFileDialog1.Filter = "DrawDungeonMapファイル(*.ddm)|*.ddm"
        '
        'フォルダを開くToolStripMenuItem
        '
        Me.フォルダを開くToolStripMenuItem.Name = "フォルダを開くToolStripMenuItem"
        Me.フォルダを開くToolStripMenuItem.Size = New System.Drawing.Size(169, 22)
        Me.フォルダを開くToolStripMenuItem.Text = "フォルダを開く"
        '
        'MdiForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(542, 366)
        Me.Controls.Add(Me.MenuStrip1)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "MdiForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "DrawDungeon MapEditer"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ファイルToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 新規作成ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 保存ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 名前を付けて保存ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 終了ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ファイルを開くToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ウィンドウToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents マップ情報ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ツールボックスToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents テクスチャセレクターToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 展開図ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents セット管理ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents フォルダを開くToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
