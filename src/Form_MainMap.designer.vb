<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_MainMap
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_MainMap))
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton
        Me.FToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.FToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.FToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.FToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.FToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripDropDownButton2 = New System.Windows.Forms.ToolStripDropDownButton
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.壁ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.壁YToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.壁XToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.床ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator
        Me.包囲表示特殊ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripStatusLabel4 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripDropDownButton3 = New System.Windows.Forms.ToolStripDropDownButton
        Me.XToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem
        Me.XToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.XToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.XToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.XToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.XToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.方向に登るToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.方向に登るToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.方向に登るToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem
        Me.方向に登るToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem
        Me.ContextMenuStrip2 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.青色ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.赤色ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.緑色ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.水色ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StatusStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ContextMenuStrip2.SuspendLayout()
        Me.SuspendLayout()
        '
        'StatusStrip1
        '
        Me.StatusStrip1.AllowItemReorder = True
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1, Me.ToolStripDropDownButton1, Me.ToolStripStatusLabel2, Me.ToolStripDropDownButton2, Me.ToolStripStatusLabel4, Me.ToolStripDropDownButton3, Me.ToolStripStatusLabel3})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 336)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.ManagerRenderMode
        Me.StatusStrip1.Size = New System.Drawing.Size(470, 22)
        Me.StatusStrip1.TabIndex = 1
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(29, 17)
        Me.ToolStripStatusLabel1.Text = "階層"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.AutoSize = False
        Me.ToolStripDropDownButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FToolStripMenuItem, Me.FToolStripMenuItem1, Me.FToolStripMenuItem2, Me.FToolStripMenuItem3, Me.FToolStripMenuItem4})
        Me.ToolStripDropDownButton1.Image = CType(resources.GetObject("ToolStripDropDownButton1.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Black
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(70, 20)
        Me.ToolStripDropDownButton1.Text = "階層選択"
        Me.ToolStripDropDownButton1.ToolTipText = "階層選択"
        '
        'FToolStripMenuItem
        '
        Me.FToolStripMenuItem.Name = "FToolStripMenuItem"
        Me.FToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.FToolStripMenuItem.Size = New System.Drawing.Size(101, 22)
        Me.FToolStripMenuItem.Tag = "4"
        Me.FToolStripMenuItem.Text = "5F"
        '
        'FToolStripMenuItem1
        '
        Me.FToolStripMenuItem1.Name = "FToolStripMenuItem1"
        Me.FToolStripMenuItem1.ShortcutKeys = System.Windows.Forms.Keys.F4
        Me.FToolStripMenuItem1.Size = New System.Drawing.Size(101, 22)
        Me.FToolStripMenuItem1.Tag = "3"
        Me.FToolStripMenuItem1.Text = "4F"
        '
        'FToolStripMenuItem2
        '
        Me.FToolStripMenuItem2.Name = "FToolStripMenuItem2"
        Me.FToolStripMenuItem2.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.FToolStripMenuItem2.Size = New System.Drawing.Size(101, 22)
        Me.FToolStripMenuItem2.Tag = "2"
        Me.FToolStripMenuItem2.Text = "3F"
        '
        'FToolStripMenuItem3
        '
        Me.FToolStripMenuItem3.Name = "FToolStripMenuItem3"
        Me.FToolStripMenuItem3.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.FToolStripMenuItem3.Size = New System.Drawing.Size(101, 22)
        Me.FToolStripMenuItem3.Tag = "1"
        Me.FToolStripMenuItem3.Text = "2F"
        '
        'FToolStripMenuItem4
        '
        Me.FToolStripMenuItem4.Checked = True
        Me.FToolStripMenuItem4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.FToolStripMenuItem4.Name = "FToolStripMenuItem4"
        Me.FToolStripMenuItem4.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.FToolStripMenuItem4.Size = New System.Drawing.Size(101, 22)
        Me.FToolStripMenuItem4.Tag = "0"
        Me.FToolStripMenuItem4.Text = "1F"
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Margin = New System.Windows.Forms.Padding(10, 3, 0, 2)
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(29, 17)
        Me.ToolStripStatusLabel2.Text = "表示"
        '
        'ToolStripDropDownButton2
        '
        Me.ToolStripDropDownButton2.AutoSize = False
        Me.ToolStripDropDownButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripDropDownButton2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem2, Me.ToolStripMenuItem1, Me.壁ToolStripMenuItem, Me.壁YToolStripMenuItem, Me.壁XToolStripMenuItem, Me.床ToolStripMenuItem, Me.ToolStripMenuItem3, Me.包囲表示特殊ToolStripMenuItem})
        Me.ToolStripDropDownButton2.Image = CType(resources.GetObject("ToolStripDropDownButton2.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton2.ImageTransparentColor = System.Drawing.Color.Black
        Me.ToolStripDropDownButton2.Name = "ToolStripDropDownButton2"
        Me.ToolStripDropDownButton2.Size = New System.Drawing.Size(70, 20)
        Me.ToolStripDropDownButton2.Text = "ToolStripDropDownButton2"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(150, 22)
        Me.ToolStripMenuItem2.Tag = "5"
        Me.ToolStripMenuItem2.Text = "天井(Ceil)"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(150, 22)
        Me.ToolStripMenuItem1.Tag = "2"
        Me.ToolStripMenuItem1.Text = "壁（Y- : XM）"
        '
        '壁ToolStripMenuItem
        '
        Me.壁ToolStripMenuItem.Name = "壁ToolStripMenuItem"
        Me.壁ToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.壁ToolStripMenuItem.Tag = "4"
        Me.壁ToolStripMenuItem.Text = "壁（X- : ZM）"
        '
        '壁YToolStripMenuItem
        '
        Me.壁YToolStripMenuItem.Name = "壁YToolStripMenuItem"
        Me.壁YToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.壁YToolStripMenuItem.Tag = "1"
        Me.壁YToolStripMenuItem.Text = "壁（Y+ : XP）"
        '
        '壁XToolStripMenuItem
        '
        Me.壁XToolStripMenuItem.Name = "壁XToolStripMenuItem"
        Me.壁XToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.壁XToolStripMenuItem.Tag = "3"
        Me.壁XToolStripMenuItem.Text = "壁（X+ : ZP）"
        '
        '床ToolStripMenuItem
        '
        Me.床ToolStripMenuItem.Checked = True
        Me.床ToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.床ToolStripMenuItem.Name = "床ToolStripMenuItem"
        Me.床ToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.床ToolStripMenuItem.Tag = "0"
        Me.床ToolStripMenuItem.Text = "床(Floor)"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(147, 6)
        '
        '包囲表示特殊ToolStripMenuItem
        '
        Me.包囲表示特殊ToolStripMenuItem.Name = "包囲表示特殊ToolStripMenuItem"
        Me.包囲表示特殊ToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.包囲表示特殊ToolStripMenuItem.Tag = "6"
        Me.包囲表示特殊ToolStripMenuItem.Text = "包囲表示(特殊)"
        '
        'ToolStripStatusLabel4
        '
        Me.ToolStripStatusLabel4.Margin = New System.Windows.Forms.Padding(10, 3, 0, 2)
        Me.ToolStripStatusLabel4.Name = "ToolStripStatusLabel4"
        Me.ToolStripStatusLabel4.Size = New System.Drawing.Size(29, 17)
        Me.ToolStripStatusLabel4.Text = "倍率"
        '
        'ToolStripDropDownButton3
        '
        Me.ToolStripDropDownButton3.AutoSize = False
        Me.ToolStripDropDownButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripDropDownButton3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.XToolStripMenuItem4, Me.XToolStripMenuItem3, Me.XToolStripMenuItem2, Me.XToolStripMenuItem1, Me.XToolStripMenuItem, Me.XToolStripMenuItem5})
        Me.ToolStripDropDownButton3.Image = CType(resources.GetObject("ToolStripDropDownButton3.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton3.ImageTransparentColor = System.Drawing.Color.Black
        Me.ToolStripDropDownButton3.Name = "ToolStripDropDownButton3"
        Me.ToolStripDropDownButton3.Size = New System.Drawing.Size(70, 20)
        Me.ToolStripDropDownButton3.Text = "ToolStripDropDownButton3"
        '
        'XToolStripMenuItem4
        '
        Me.XToolStripMenuItem4.Name = "XToolStripMenuItem4"
        Me.XToolStripMenuItem4.Size = New System.Drawing.Size(90, 22)
        Me.XToolStripMenuItem4.Tag = "100"
        Me.XToolStripMenuItem4.Text = "10x"
        '
        'XToolStripMenuItem3
        '
        Me.XToolStripMenuItem3.Name = "XToolStripMenuItem3"
        Me.XToolStripMenuItem3.Size = New System.Drawing.Size(90, 22)
        Me.XToolStripMenuItem3.Tag = "50"
        Me.XToolStripMenuItem3.Text = "5x"
        '
        'XToolStripMenuItem2
        '
        Me.XToolStripMenuItem2.Name = "XToolStripMenuItem2"
        Me.XToolStripMenuItem2.Size = New System.Drawing.Size(90, 22)
        Me.XToolStripMenuItem2.Tag = "30"
        Me.XToolStripMenuItem2.Text = "3x"
        '
        'XToolStripMenuItem1
        '
        Me.XToolStripMenuItem1.Name = "XToolStripMenuItem1"
        Me.XToolStripMenuItem1.Size = New System.Drawing.Size(90, 22)
        Me.XToolStripMenuItem1.Tag = "20"
        Me.XToolStripMenuItem1.Text = "2x"
        '
        'XToolStripMenuItem
        '
        Me.XToolStripMenuItem.Checked = True
        Me.XToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.XToolStripMenuItem.Name = "XToolStripMenuItem"
        Me.XToolStripMenuItem.Size = New System.Drawing.Size(90, 22)
        Me.XToolStripMenuItem.Tag = "10"
        Me.XToolStripMenuItem.Text = "1x"
        '
        'XToolStripMenuItem5
        '
        Me.XToolStripMenuItem5.Name = "XToolStripMenuItem5"
        Me.XToolStripMenuItem5.Size = New System.Drawing.Size(90, 22)
        Me.XToolStripMenuItem5.Tag = "5"
        Me.XToolStripMenuItem5.Text = "0.5x"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.Margin = New System.Windows.Forms.Padding(0, 3, 10, 2)
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(128, 17)
        Me.ToolStripStatusLabel3.Spring = True
        Me.ToolStripStatusLabel3.Text = "位置座標"
        Me.ToolStripStatusLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.AutoScroll = True
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.PictureBox1)
        Me.Panel1.Location = New System.Drawing.Point(12, 12)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(446, 310)
        Me.Panel1.TabIndex = 3
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Black
        Me.PictureBox1.Location = New System.Drawing.Point(-1, -1)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(284, 198)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 3
        Me.PictureBox1.TabStop = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.方向に登るToolStripMenuItem, Me.方向に登るToolStripMenuItem1, Me.方向に登るToolStripMenuItem2, Me.方向に登るToolStripMenuItem3})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(141, 92)
        '
        '方向に登るToolStripMenuItem
        '
        Me.方向に登るToolStripMenuItem.Name = "方向に登るToolStripMenuItem"
        Me.方向に登るToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.方向に登るToolStripMenuItem.Tag = "3"
        Me.方向に登るToolStripMenuItem.Text = "→ 方向に登る"
        '
        '方向に登るToolStripMenuItem1
        '
        Me.方向に登るToolStripMenuItem1.Name = "方向に登るToolStripMenuItem1"
        Me.方向に登るToolStripMenuItem1.Size = New System.Drawing.Size(140, 22)
        Me.方向に登るToolStripMenuItem1.Tag = "1"
        Me.方向に登るToolStripMenuItem1.Text = "↓ 方向に登る"
        '
        '方向に登るToolStripMenuItem2
        '
        Me.方向に登るToolStripMenuItem2.Name = "方向に登るToolStripMenuItem2"
        Me.方向に登るToolStripMenuItem2.Size = New System.Drawing.Size(140, 22)
        Me.方向に登るToolStripMenuItem2.Tag = "4"
        Me.方向に登るToolStripMenuItem2.Text = "← 方向に登る"
        '
        '方向に登るToolStripMenuItem3
        '
        Me.方向に登るToolStripMenuItem3.Name = "方向に登るToolStripMenuItem3"
        Me.方向に登るToolStripMenuItem3.Size = New System.Drawing.Size(140, 22)
        Me.方向に登るToolStripMenuItem3.Tag = "2"
        Me.方向に登るToolStripMenuItem3.Text = "↑ 方向に登る"
        '
        'ContextMenuStrip2
        '
        Me.ContextMenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.青色ToolStripMenuItem, Me.赤色ToolStripMenuItem, Me.緑色ToolStripMenuItem, Me.水色ToolStripMenuItem})
        Me.ContextMenuStrip2.Name = "ContextMenuStrip2"
        Me.ContextMenuStrip2.Size = New System.Drawing.Size(153, 114)
        '
        '青色ToolStripMenuItem
        '
        Me.青色ToolStripMenuItem.Name = "青色ToolStripMenuItem"
        Me.青色ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.青色ToolStripMenuItem.Tag = "0"
        Me.青色ToolStripMenuItem.Text = "青色"
        '
        '赤色ToolStripMenuItem
        '
        Me.赤色ToolStripMenuItem.Name = "赤色ToolStripMenuItem"
        Me.赤色ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.赤色ToolStripMenuItem.Tag = "1"
        Me.赤色ToolStripMenuItem.Text = "赤色"
        '
        '緑色ToolStripMenuItem
        '
        Me.緑色ToolStripMenuItem.Name = "緑色ToolStripMenuItem"
        Me.緑色ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.緑色ToolStripMenuItem.Tag = "2"
        Me.緑色ToolStripMenuItem.Text = "緑色"
        '
        '水色ToolStripMenuItem
        '
        Me.水色ToolStripMenuItem.Name = "水色ToolStripMenuItem"
        Me.水色ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.水色ToolStripMenuItem.Tag = "3"
        Me.水色ToolStripMenuItem.Text = "水色"
        '
        'Form_MainMap
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(470, 358)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Name = "Form_MainMap"
        Me.Text = "マップ情報"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ContextMenuStrip2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents FToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripDropDownButton2 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents 床ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 壁ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 壁YToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 壁XToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripStatusLabel4 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripDropDownButton3 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents XToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents XToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents XToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents XToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents XToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents XToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 包囲表示特殊ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 方向に登るToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 方向に登るToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 方向に登るToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 方向に登るToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContextMenuStrip2 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 青色ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 赤色ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 緑色ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 水色ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
