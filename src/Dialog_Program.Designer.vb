<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Dialog_Program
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
        Me.OK_Button = New System.Windows.Forms.Button
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.ファイルToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.開くToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.名前を付けて保存ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.クリアToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.編集ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.元に戻すToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.切り取りToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.コピーToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.貼り付けToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.スニペットToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Z1階にいるときToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.数値指定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.現在のエディタの階層ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.方向ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.床ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.X軸方向ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.X軸逆方向ZMToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Y軸方向XPToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Y軸逆方向ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.天井ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.数学関数ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SinToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AbsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.画面淵の四方向の壁ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ヘルプToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.基本ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.現在選択中のテクスチャにするToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.OK_Button.Location = New System.Drawing.Point(342, 264)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(81, 25)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "閉じる"
        '
        'TextBox1
        '
        Me.TextBox1.AcceptsReturn = True
        Me.TextBox1.AcceptsTab = True
        Me.TextBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox1.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(9, 27)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox1.Size = New System.Drawing.Size(414, 231)
        Me.TextBox1.TabIndex = 1
        Me.TextBox1.WordWrap = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ファイルToolStripMenuItem, Me.編集ToolStripMenuItem, Me.スニペットToolStripMenuItem, Me.ヘルプToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(434, 24)
        Me.MenuStrip1.TabIndex = 2
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ファイルToolStripMenuItem
        '
        Me.ファイルToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.開くToolStripMenuItem, Me.名前を付けて保存ToolStripMenuItem, Me.ToolStripMenuItem2, Me.クリアToolStripMenuItem})
        Me.ファイルToolStripMenuItem.Name = "ファイルToolStripMenuItem"
        Me.ファイルToolStripMenuItem.Size = New System.Drawing.Size(51, 20)
        Me.ファイルToolStripMenuItem.Text = "ファイル"
        '
        '開くToolStripMenuItem
        '
        Me.開くToolStripMenuItem.Name = "開くToolStripMenuItem"
        Me.開くToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.開くToolStripMenuItem.Text = "ファイルを開く"
        '
        '名前を付けて保存ToolStripMenuItem
        '
        Me.名前を付けて保存ToolStripMenuItem.Name = "名前を付けて保存ToolStripMenuItem"
        Me.名前を付けて保存ToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.名前を付けて保存ToolStripMenuItem.Text = "名前を付けて保存"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(155, 6)
        '
        'クリアToolStripMenuItem
        '
        Me.クリアToolStripMenuItem.Name = "クリアToolStripMenuItem"
        Me.クリアToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.クリアToolStripMenuItem.Text = "クリア"
        '
        '編集ToolStripMenuItem
        '
        Me.編集ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.元に戻すToolStripMenuItem, Me.ToolStripMenuItem1, Me.切り取りToolStripMenuItem, Me.コピーToolStripMenuItem, Me.貼り付けToolStripMenuItem})
        Me.編集ToolStripMenuItem.Name = "編集ToolStripMenuItem"
        Me.編集ToolStripMenuItem.Size = New System.Drawing.Size(41, 20)
        Me.編集ToolStripMenuItem.Text = "編集"
        '
        '元に戻すToolStripMenuItem
        '
        Me.元に戻すToolStripMenuItem.Name = "元に戻すToolStripMenuItem"
        Me.元に戻すToolStripMenuItem.Size = New System.Drawing.Size(113, 22)
        Me.元に戻すToolStripMenuItem.Text = "元に戻す"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(110, 6)
        '
        '切り取りToolStripMenuItem
        '
        Me.切り取りToolStripMenuItem.Name = "切り取りToolStripMenuItem"
        Me.切り取りToolStripMenuItem.Size = New System.Drawing.Size(113, 22)
        Me.切り取りToolStripMenuItem.Text = "切り取り"
        '
        'コピーToolStripMenuItem
        '
        Me.コピーToolStripMenuItem.Name = "コピーToolStripMenuItem"
        Me.コピーToolStripMenuItem.Size = New System.Drawing.Size(113, 22)
        Me.コピーToolStripMenuItem.Text = "コピー"
        '
        '貼り付けToolStripMenuItem
        '
        Me.貼り付けToolStripMenuItem.Name = "貼り付けToolStripMenuItem"
        Me.貼り付けToolStripMenuItem.Size = New System.Drawing.Size(113, 22)
        Me.貼り付けToolStripMenuItem.Text = "貼り付け"
        '
        'スニペットToolStripMenuItem
        '
        Me.スニペットToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Z1階にいるときToolStripMenuItem, Me.方向ToolStripMenuItem, Me.数学関数ToolStripMenuItem, Me.現在選択中のテクスチャにするToolStripMenuItem, Me.画面淵の四方向の壁ToolStripMenuItem})
        Me.スニペットToolStripMenuItem.Name = "スニペットToolStripMenuItem"
        Me.スニペットToolStripMenuItem.Size = New System.Drawing.Size(60, 20)
        Me.スニペットToolStripMenuItem.Text = "スニペット"
        '
        'Z1階にいるときToolStripMenuItem
        '
        Me.Z1階にいるときToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.数値指定ToolStripMenuItem, Me.現在のエディタの階層ToolStripMenuItem})
        Me.Z1階にいるときToolStripMenuItem.Name = "Z1階にいるときToolStripMenuItem"
        Me.Z1階にいるときToolStripMenuItem.Size = New System.Drawing.Size(211, 22)
        Me.Z1階にいるときToolStripMenuItem.Text = "ある階であるとき"
        '
        '数値指定ToolStripMenuItem
        '
        Me.数値指定ToolStripMenuItem.Name = "数値指定ToolStripMenuItem"
        Me.数値指定ToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.数値指定ToolStripMenuItem.Text = "数値指定"
        '
        '現在のエディタの階層ToolStripMenuItem
        '
        Me.現在のエディタの階層ToolStripMenuItem.Name = "現在のエディタの階層ToolStripMenuItem"
        Me.現在のエディタの階層ToolStripMenuItem.Size = New System.Drawing.Size(172, 22)
        Me.現在のエディタの階層ToolStripMenuItem.Text = "現在のエディタの階層"
        '
        '方向ToolStripMenuItem
        '
        Me.方向ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.床ToolStripMenuItem, Me.X軸方向ToolStripMenuItem, Me.X軸逆方向ZMToolStripMenuItem, Me.Y軸方向XPToolStripMenuItem, Me.Y軸逆方向ToolStripMenuItem, Me.天井ToolStripMenuItem})
        Me.方向ToolStripMenuItem.Name = "方向ToolStripMenuItem"
        Me.方向ToolStripMenuItem.Size = New System.Drawing.Size(211, 22)
        Me.方向ToolStripMenuItem.Text = "方向"
        '
        '床ToolStripMenuItem
        '
        Me.床ToolStripMenuItem.Name = "床ToolStripMenuItem"
        Me.床ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.床ToolStripMenuItem.Text = "床（Floor）"
        '
        'X軸方向ToolStripMenuItem
        '
        Me.X軸方向ToolStripMenuItem.Name = "X軸方向ToolStripMenuItem"
        Me.X軸方向ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.X軸方向ToolStripMenuItem.Text = "x軸方向（ZP）"
        '
        'X軸逆方向ZMToolStripMenuItem
        '
        Me.X軸逆方向ZMToolStripMenuItem.Name = "X軸逆方向ZMToolStripMenuItem"
        Me.X軸逆方向ZMToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.X軸逆方向ZMToolStripMenuItem.Text = "x軸逆方向（ZM）"
        '
        'Y軸方向XPToolStripMenuItem
        '
        Me.Y軸方向XPToolStripMenuItem.Name = "Y軸方向XPToolStripMenuItem"
        Me.Y軸方向XPToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.Y軸方向XPToolStripMenuItem.Text = "y軸方向（XP）"
        '
        'Y軸逆方向ToolStripMenuItem
        '
        Me.Y軸逆方向ToolStripMenuItem.Name = "Y軸逆方向ToolStripMenuItem"
        Me.Y軸逆方向ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.Y軸逆方向ToolStripMenuItem.Text = "y軸逆方向（XM）"
        '
        '天井ToolStripMenuItem
        '
        Me.天井ToolStripMenuItem.Name = "天井ToolStripMenuItem"
        Me.天井ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.天井ToolStripMenuItem.Text = "天井（Ceil）"
        '
        '数学関数ToolStripMenuItem
        '
        Me.数学関数ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SinToolStripMenuItem, Me.AbsToolStripMenuItem})
        Me.数学関数ToolStripMenuItem.Name = "数学関数ToolStripMenuItem"
        Me.数学関数ToolStripMenuItem.Size = New System.Drawing.Size(211, 22)
        Me.数学関数ToolStripMenuItem.Text = "数学関数"
        '
        'SinToolStripMenuItem
        '
        Me.SinToolStripMenuItem.Name = "SinToolStripMenuItem"
        Me.SinToolStripMenuItem.Size = New System.Drawing.Size(90, 22)
        Me.SinToolStripMenuItem.Text = "Sin"
        '
        'AbsToolStripMenuItem
        '
        Me.AbsToolStripMenuItem.Name = "AbsToolStripMenuItem"
        Me.AbsToolStripMenuItem.Size = New System.Drawing.Size(90, 22)
        Me.AbsToolStripMenuItem.Text = "Abs"
        '
        '画面淵の四方向の壁ToolStripMenuItem
        '
        Me.画面淵の四方向の壁ToolStripMenuItem.Name = "画面淵の四方向の壁ToolStripMenuItem"
        Me.画面淵の四方向の壁ToolStripMenuItem.Size = New System.Drawing.Size(211, 22)
        Me.画面淵の四方向の壁ToolStripMenuItem.Text = "画面淵の四方向の壁"
        '
        'ヘルプToolStripMenuItem
        '
        Me.ヘルプToolStripMenuItem.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ヘルプToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.基本ToolStripMenuItem})
        Me.ヘルプToolStripMenuItem.Name = "ヘルプToolStripMenuItem"
        Me.ヘルプToolStripMenuItem.Size = New System.Drawing.Size(46, 20)
        Me.ヘルプToolStripMenuItem.Text = "ヘルプ"
        '
        '基本ToolStripMenuItem
        '
        Me.基本ToolStripMenuItem.Name = "基本ToolStripMenuItem"
        Me.基本ToolStripMenuItem.Size = New System.Drawing.Size(94, 22)
        Me.基本ToolStripMenuItem.Text = "基本"
        '
        'Button1
        '
        Me.Button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button1.Location = New System.Drawing.Point(12, 266)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "コンパイル"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button2.Enabled = False
        Me.Button2.Location = New System.Drawing.Point(93, 266)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 4
        Me.Button2.Text = "実行"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.DefaultExt = "ddm_pdocs"
        Me.OpenFileDialog1.Filter = "DrawDungeonMap PDO C#ファイル(*.ddm_pdocs)|*.ddm_pdocs|テキストファイル(*.txt)|*.txt|C#ファイル(*.cs)|*" & _
            ".cs|すべてのファイル(*.*)|*.*"
        Me.OpenFileDialog1.RestoreDirectory = True
        Me.OpenFileDialog1.SupportMultiDottedExtensions = True
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "ddm_pdocs"
        Me.SaveFileDialog1.Filter = "DrawDungeonMap PDO C#ファイル(*.ddm_pdocs)|*.ddm_pdocs|テキストファイル(*.txt)|*.txt|C#ファイル(*.cs)|*" & _
            ".cs|すべてのファイル(*.*)|*.*"
        Me.SaveFileDialog1.RestoreDirectory = True
        '
        '現在選択中のテクスチャにするToolStripMenuItem
        '
        Me.現在選択中のテクスチャにするToolStripMenuItem.Name = "現在選択中のテクスチャにするToolStripMenuItem"
        Me.現在選択中のテクスチャにするToolStripMenuItem.Size = New System.Drawing.Size(211, 22)
        Me.現在選択中のテクスチャにするToolStripMenuItem.Text = "現在選択中のテクスチャにする"
        '
        'Dialog_Program
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(434, 299)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "Dialog_Program"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "MapEditer -Program Direct Operation-"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ファイルToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents クリアToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 編集ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 元に戻すToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 切り取りToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents コピーToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 貼り付けToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents スニペットToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Z1階にいるときToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 数値指定ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 現在のエディタの階層ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents 画面淵の四方向の壁ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 方向ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 床ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents X軸方向ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents X軸逆方向ZMToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Y軸方向XPToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Y軸逆方向ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 天井ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 数学関数ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SinToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AbsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ヘルプToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 基本ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 開くToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 名前を付けて保存ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 現在選択中のテクスチャにするToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
