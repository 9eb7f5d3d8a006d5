<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDlgOptionKana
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
        Me.lbl背景の明るさ = New System.Windows.Forms.Label()
        Me.lst背景の明るさ = New System.Windows.Forms.ListBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnuすべて元に戻す = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu規定値にリセット = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu閉じる = New System.Windows.Forms.ToolStripMenuItem()
        Me.lstカードの明るさ = New System.Windows.Forms.ListBox()
        Me.zzz6912 = New System.Windows.Forms.Label()
        Me.lstカードスピード = New System.Windows.Forms.ListBox()
        Me.zzz9875 = New System.Windows.Forms.Label()
        Me.cboフォント名 = New System.Windows.Forms.ComboBox()
        Me.zzz3652 = New System.Windows.Forms.Label()
        Me.lst現在のフォントサイズ倍数 = New System.Windows.Forms.ListBox()
        Me.zzz7452 = New System.Windows.Forms.Label()
        Me.chkフォントボールド = New System.Windows.Forms.CheckBox()
        Me.zz6655 = New System.Windows.Forms.Label()
        Me.lst背景画像を表示 = New System.Windows.Forms.ListBox()
        Me.lstカード移動の軌跡を残す = New System.Windows.Forms.ListBox()
        Me.zzz3366 = New System.Windows.Forms.Label()
        Me.lblColor = New System.Windows.Forms.Label()
        Me.lstカラー設定 = New System.Windows.Forms.ListBox()
        Me.zz3322 = New System.Windows.Forms.Label()
        Me.lbl移動カードのズーム変形 = New System.Windows.Forms.Label()
        Me.lst移動カードのズーム変形 = New System.Windows.Forms.ListBox()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl背景の明るさ
        '
        Me.lbl背景の明るさ.AutoSize = True
        Me.lbl背景の明るさ.Location = New System.Drawing.Point(21, 112)
        Me.lbl背景の明るさ.Name = "lbl背景の明るさ"
        Me.lbl背景の明るさ.Size = New System.Drawing.Size(80, 18)
        Me.lbl背景の明るさ.TabIndex = 0
        Me.lbl背景の明るさ.Text = "背景の明るさ"
        '
        'lst背景の明るさ
        '
        Me.lst背景の明るさ.FormattingEnabled = True
        Me.lst背景の明るさ.ItemHeight = 18
        Me.lst背景の明るさ.Items.AddRange(New Object() {"暗い", "少し暗い", "ふつう", "少し明るい", "かなり明るい", "明るい"})
        Me.lst背景の明るさ.Location = New System.Drawing.Point(22, 133)
        Me.lst背景の明るさ.Name = "lst背景の明るさ"
        Me.lst背景の明るさ.Size = New System.Drawing.Size(96, 112)
        Me.lst背景の明るさ.TabIndex = 1
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuすべて元に戻す, Me.mnu規定値にリセット, Me.mnu閉じる})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(4, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(681, 26)
        Me.MenuStrip1.TabIndex = 2
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mnuすべて元に戻す
        '
        Me.mnuすべて元に戻す.Name = "mnuすべて元に戻す"
        Me.mnuすべて元に戻す.Size = New System.Drawing.Size(127, 22)
        Me.mnuすべて元に戻す.Text = "すべて元に戻す (&U)"
        '
        'mnu規定値にリセット
        '
        Me.mnu規定値にリセット.Name = "mnu規定値にリセット"
        Me.mnu規定値にリセット.Size = New System.Drawing.Size(139, 22)
        Me.mnu規定値にリセット.Text = "規定値にリセット (&D)"
        '
        'mnu閉じる
        '
        Me.mnu閉じる.Name = "mnu閉じる"
        Me.mnu閉じる.Size = New System.Drawing.Size(78, 22)
        Me.mnu閉じる.Text = "閉じる (&Z)"
        '
        'lstカードの明るさ
        '
        Me.lstカードの明るさ.FormattingEnabled = True
        Me.lstカードの明るさ.ItemHeight = 18
        Me.lstカードの明るさ.Items.AddRange(New Object() {"0.0  ( 黒 )", "0.3", "0.7", "0.8", "0.9", "1.0  ( 白 )"})
        Me.lstカードの明るさ.Location = New System.Drawing.Point(140, 58)
        Me.lstカードの明るさ.Name = "lstカードの明るさ"
        Me.lstカードの明るさ.Size = New System.Drawing.Size(85, 112)
        Me.lstカードの明るさ.TabIndex = 3
        '
        'zzz6912
        '
        Me.zzz6912.AutoSize = True
        Me.zzz6912.Location = New System.Drawing.Point(21, 256)
        Me.zzz6912.Name = "zzz6912"
        Me.zzz6912.Size = New System.Drawing.Size(92, 18)
        Me.zzz6912.TabIndex = 5
        Me.zzz6912.Text = "カードスピード"
        '
        'lstカードスピード
        '
        Me.lstカードスピード.FormattingEnabled = True
        Me.lstカードスピード.ItemHeight = 18
        Me.lstカードスピード.Items.AddRange(New Object() {"遅い", "少し遅い", "ふつう", "少し早い", "早い"})
        Me.lstカードスピード.Location = New System.Drawing.Point(22, 278)
        Me.lstカードスピード.Name = "lstカードスピード"
        Me.lstカードスピード.Size = New System.Drawing.Size(96, 94)
        Me.lstカードスピード.TabIndex = 2
        '
        'zzz9875
        '
        Me.zzz9875.AutoSize = True
        Me.zzz9875.Location = New System.Drawing.Point(137, 36)
        Me.zzz9875.Name = "zzz9875"
        Me.zzz9875.Size = New System.Drawing.Size(92, 18)
        Me.zzz9875.TabIndex = 44
        Me.zzz9875.Text = "カードの明るさ"
        '
        'cboフォント名
        '
        Me.cboフォント名.FormattingEnabled = True
        Me.cboフォント名.Location = New System.Drawing.Point(470, 58)
        Me.cboフォント名.Name = "cboフォント名"
        Me.cboフォント名.Size = New System.Drawing.Size(190, 26)
        Me.cboフォント名.TabIndex = 7
        '
        'zzz3652
        '
        Me.zzz3652.AutoSize = True
        Me.zzz3652.Location = New System.Drawing.Point(467, 34)
        Me.zzz3652.Name = "zzz3652"
        Me.zzz3652.Size = New System.Drawing.Size(128, 18)
        Me.zzz3652.TabIndex = 46
        Me.zzz3652.Text = "カード文字のフォント"
        '
        'lst現在のフォントサイズ倍数
        '
        Me.lst現在のフォントサイズ倍数.FormattingEnabled = True
        Me.lst現在のフォントサイズ倍数.ItemHeight = 18
        Me.lst現在のフォントサイズ倍数.Items.AddRange(New Object() {"小さい", "少し小さい", "ふつう", "少し大きい", "大きい"})
        Me.lst現在のフォントサイズ倍数.Location = New System.Drawing.Point(470, 153)
        Me.lst現在のフォントサイズ倍数.Name = "lst現在のフォントサイズ倍数"
        Me.lst現在のフォントサイズ倍数.Size = New System.Drawing.Size(126, 94)
        Me.lst現在のフォントサイズ倍数.TabIndex = 9
        '
        'zzz7452
        '
        Me.zzz7452.AutoSize = True
        Me.zzz7452.Location = New System.Drawing.Point(467, 131)
        Me.zzz7452.Name = "zzz7452"
        Me.zzz7452.Size = New System.Drawing.Size(128, 18)
        Me.zzz7452.TabIndex = 48
        Me.zzz7452.Text = "フォントの大きさ比率"
        '
        'chkフォントボールド
        '
        Me.chkフォントボールド.AutoSize = True
        Me.chkフォントボールド.Location = New System.Drawing.Point(470, 100)
        Me.chkフォントボールド.Name = "chkフォントボールド"
        Me.chkフォントボールド.Size = New System.Drawing.Size(123, 22)
        Me.chkフォントボールド.TabIndex = 8
        Me.chkフォントボールド.Text = "フォントボールド"
        Me.chkフォントボールド.UseVisualStyleBackColor = True
        '
        'zz6655
        '
        Me.zz6655.AutoSize = True
        Me.zz6655.BackColor = System.Drawing.SystemColors.Control
        Me.zz6655.Cursor = System.Windows.Forms.Cursors.Default
        Me.zz6655.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.zz6655.ForeColor = System.Drawing.SystemColors.ControlText
        Me.zz6655.Location = New System.Drawing.Point(20, 36)
        Me.zz6655.Name = "zz6655"
        Me.zz6655.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.zz6655.Size = New System.Drawing.Size(92, 18)
        Me.zz6655.TabIndex = 74
        Me.zz6655.Text = "背景画像を表示"
        '
        'lst背景画像を表示
        '
        Me.lst背景画像を表示.BackColor = System.Drawing.SystemColors.Window
        Me.lst背景画像を表示.Cursor = System.Windows.Forms.Cursors.Default
        Me.lst背景画像を表示.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lst背景画像を表示.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lst背景画像を表示.ItemHeight = 18
        Me.lst背景画像を表示.Items.AddRange(New Object() {"する", "しない"})
        Me.lst背景画像を表示.Location = New System.Drawing.Point(22, 58)
        Me.lst背景画像を表示.Name = "lst背景画像を表示"
        Me.lst背景画像を表示.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lst背景画像を表示.Size = New System.Drawing.Size(96, 40)
        Me.lst背景画像を表示.TabIndex = 0
        '
        'lstカード移動の軌跡を残す
        '
        Me.lstカード移動の軌跡を残す.FormattingEnabled = True
        Me.lstカード移動の軌跡を残す.ItemHeight = 18
        Me.lstカード移動の軌跡を残す.Items.AddRange(New Object() {"残す", "残さない"})
        Me.lstカード移動の軌跡を残す.Location = New System.Drawing.Point(140, 204)
        Me.lstカード移動の軌跡を残す.Name = "lstカード移動の軌跡を残す"
        Me.lstカード移動の軌跡を残す.Size = New System.Drawing.Size(85, 40)
        Me.lstカード移動の軌跡を残す.TabIndex = 4
        '
        'zzz3366
        '
        Me.zzz3366.AutoSize = True
        Me.zzz3366.Location = New System.Drawing.Point(137, 182)
        Me.zzz3366.Name = "zzz3366"
        Me.zzz3366.Size = New System.Drawing.Size(92, 18)
        Me.zzz3366.TabIndex = 76
        Me.zzz3366.Text = "カード移動軌跡"
        '
        'lblColor
        '
        Me.lblColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblColor.Location = New System.Drawing.Point(248, 133)
        Me.lblColor.Name = "lblColor"
        Me.lblColor.Size = New System.Drawing.Size(200, 200)
        Me.lblColor.TabIndex = 77
        Me.lblColor.Text = "lblColor"
        Me.lblColor.Visible = False
        '
        'lstカラー設定
        '
        Me.lstカラー設定.FormattingEnabled = True
        Me.lstカラー設定.ItemHeight = 18
        Me.lstカラー設定.Items.AddRange(New Object() {"かなカードの色", "カナカードの色", "ゲームの背景の色"})
        Me.lstカラー設定.Location = New System.Drawing.Point(248, 58)
        Me.lstカラー設定.Name = "lstカラー設定"
        Me.lstカラー設定.Size = New System.Drawing.Size(200, 58)
        Me.lstカラー設定.TabIndex = 6
        '
        'zz3322
        '
        Me.zz3322.AutoSize = True
        Me.zz3322.Location = New System.Drawing.Point(248, 36)
        Me.zz3322.Name = "zz3322"
        Me.zz3322.Size = New System.Drawing.Size(116, 18)
        Me.zz3322.TabIndex = 79
        Me.zz3322.Text = "色の設定対象を選択"
        '
        'lbl移動カードのズーム変形
        '
        Me.lbl移動カードのズーム変形.AutoSize = True
        Me.lbl移動カードのズーム変形.Location = New System.Drawing.Point(137, 256)
        Me.lbl移動カードのズーム変形.Name = "lbl移動カードのズーム変形"
        Me.lbl移動カードのズーム変形.Size = New System.Drawing.Size(80, 36)
        Me.lbl移動カードのズーム変形.TabIndex = 80
        Me.lbl移動カードのズーム変形.Text = "移動カードの" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ズーム変形"
        '
        'lst移動カードのズーム変形
        '
        Me.lst移動カードのズーム変形.FormattingEnabled = True
        Me.lst移動カードのズーム変形.ItemHeight = 18
        Me.lst移動カードのズーム変形.Items.AddRange(New Object() {"左右", "上下", "両方", "ミックス"})
        Me.lst移動カードのズーム変形.Location = New System.Drawing.Point(140, 296)
        Me.lst移動カードのズーム変形.Name = "lst移動カードのズーム変形"
        Me.lst移動カードのズーム変形.Size = New System.Drawing.Size(85, 76)
        Me.lst移動カードのズーム変形.TabIndex = 5
        '
        'frmDlgOptionKana
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(681, 391)
        Me.Controls.Add(Me.lst移動カードのズーム変形)
        Me.Controls.Add(Me.lbl移動カードのズーム変形)
        Me.Controls.Add(Me.lstカラー設定)
        Me.Controls.Add(Me.zz3322)
        Me.Controls.Add(Me.lblColor)
        Me.Controls.Add(Me.lstカード移動の軌跡を残す)
        Me.Controls.Add(Me.zzz3366)
        Me.Controls.Add(Me.zz6655)
        Me.Controls.Add(Me.lst背景画像を表示)
        Me.Controls.Add(Me.chkフォントボールド)
        Me.Controls.Add(Me.lst現在のフォントサイズ倍数)
        Me.Controls.Add(Me.zzz7452)
        Me.Controls.Add(Me.zzz3652)
        Me.Controls.Add(Me.cboフォント名)
        Me.Controls.Add(Me.zzz9875)
        Me.Controls.Add(Me.lstカードスピード)
        Me.Controls.Add(Me.zzz6912)
        Me.Controls.Add(Me.lstカードの明るさ)
        Me.Controls.Add(Me.lst背景の明るさ)
        Me.Controls.Add(Me.lbl背景の明るさ)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDlgOptionKana"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "オプション設定"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl背景の明るさ As System.Windows.Forms.Label
    Friend WithEvents lst背景の明るさ As System.Windows.Forms.ListBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents lstカードの明るさ As System.Windows.Forms.ListBox
    Friend WithEvents zzz6912 As System.Windows.Forms.Label
    Friend WithEvents lstカードスピード As System.Windows.Forms.ListBox
    Friend WithEvents mnu閉じる As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuすべて元に戻す As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu規定値にリセット As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zzz9875 As System.Windows.Forms.Label
    Friend WithEvents cboフォント名 As System.Windows.Forms.ComboBox
    Friend WithEvents zzz3652 As System.Windows.Forms.Label
    Friend WithEvents lst現在のフォントサイズ倍数 As System.Windows.Forms.ListBox
    Friend WithEvents zzz7452 As System.Windows.Forms.Label
    Friend WithEvents chkフォントボールド As System.Windows.Forms.CheckBox
    Public WithEvents zz6655 As System.Windows.Forms.Label
    Public WithEvents lst背景画像を表示 As System.Windows.Forms.ListBox
    Friend WithEvents lstカード移動の軌跡を残す As System.Windows.Forms.ListBox
    Friend WithEvents zzz3366 As System.Windows.Forms.Label
    Friend WithEvents lblColor As System.Windows.Forms.Label
    Friend WithEvents lstカラー設定 As System.Windows.Forms.ListBox
    Friend WithEvents zz3322 As System.Windows.Forms.Label
    Friend WithEvents lbl移動カードのズーム変形 As Label
    Friend WithEvents lst移動カードのズーム変形 As ListBox
End Class
