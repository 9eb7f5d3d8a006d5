<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 四frmDlgOptionSTD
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
        Me.zzz1862 = New System.Windows.Forms.Label()
        Me.lst背景の明るさ = New System.Windows.Forms.ListBox()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnuすべて元に戻す = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu規定値にリセット = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu閉じる = New System.Windows.Forms.ToolStripMenuItem()
        Me.zzz6974 = New System.Windows.Forms.Label()
        Me.lst枠の太さ = New System.Windows.Forms.ListBox()
        Me.zzz6912 = New System.Windows.Forms.Label()
        Me.lstカードスピード = New System.Windows.Forms.ListBox()
        Me.lstカード移動の軌跡を残す = New System.Windows.Forms.ListBox()
        Me.zzz3366 = New System.Windows.Forms.Label()
        Me.lstカード一致で反転表示 = New System.Windows.Forms.ListBox()
        Me.zzz7755 = New System.Windows.Forms.Label()
        Me.lstカラー設定 = New System.Windows.Forms.ListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'zzz1862
        '
        Me.zzz1862.AutoSize = True
        Me.zzz1862.Location = New System.Drawing.Point(21, 38)
        Me.zzz1862.Name = "zzz1862"
        Me.zzz1862.Size = New System.Drawing.Size(80, 18)
        Me.zzz1862.TabIndex = 0
        Me.zzz1862.Text = "背景の明るさ"
        '
        'lst背景の明るさ
        '
        Me.lst背景の明るさ.FormattingEnabled = True
        Me.lst背景の明るさ.ItemHeight = 18
        Me.lst背景の明るさ.Items.AddRange(New Object() {"暗い", "少し暗い", "ふつう", "少し明るい", "かなり明るい", "明るい"})
        Me.lst背景の明るさ.Location = New System.Drawing.Point(22, 60)
        Me.lst背景の明るさ.Name = "lst背景の明るさ"
        Me.lst背景の明るさ.Size = New System.Drawing.Size(96, 112)
        Me.lst背景の明るさ.TabIndex = 0
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuすべて元に戻す, Me.mnu規定値にリセット, Me.mnu閉じる})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(4, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(485, 26)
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
        'zzz6974
        '
        Me.zzz6974.AutoSize = True
        Me.zzz6974.Location = New System.Drawing.Point(21, 188)
        Me.zzz6974.Name = "zzz6974"
        Me.zzz6974.Size = New System.Drawing.Size(56, 18)
        Me.zzz6974.TabIndex = 3
        Me.zzz6974.Text = "枠の太さ"
        '
        'lst枠の太さ
        '
        Me.lst枠の太さ.FormattingEnabled = True
        Me.lst枠の太さ.ItemHeight = 18
        Me.lst枠の太さ.Items.AddRange(New Object() {"細い", "少し細い", "ふつう", "少し太い", "太い"})
        Me.lst枠の太さ.Location = New System.Drawing.Point(22, 210)
        Me.lst枠の太さ.Name = "lst枠の太さ"
        Me.lst枠の太さ.Size = New System.Drawing.Size(96, 94)
        Me.lst枠の太さ.TabIndex = 1
        '
        'zzz6912
        '
        Me.zzz6912.AutoSize = True
        Me.zzz6912.Location = New System.Drawing.Point(141, 38)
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
        Me.lstカードスピード.Location = New System.Drawing.Point(142, 60)
        Me.lstカードスピード.Name = "lstカードスピード"
        Me.lstカードスピード.Size = New System.Drawing.Size(96, 94)
        Me.lstカードスピード.TabIndex = 2
        '
        'lstカード移動の軌跡を残す
        '
        Me.lstカード移動の軌跡を残す.FormattingEnabled = True
        Me.lstカード移動の軌跡を残す.ItemHeight = 18
        Me.lstカード移動の軌跡を残す.Items.AddRange(New Object() {"残す", "残さない"})
        Me.lstカード移動の軌跡を残す.Location = New System.Drawing.Point(142, 194)
        Me.lstカード移動の軌跡を残す.Name = "lstカード移動の軌跡を残す"
        Me.lstカード移動の軌跡を残す.Size = New System.Drawing.Size(96, 40)
        Me.lstカード移動の軌跡を残す.TabIndex = 3
        '
        'zzz3366
        '
        Me.zzz3366.AutoSize = True
        Me.zzz3366.Location = New System.Drawing.Point(141, 172)
        Me.zzz3366.Name = "zzz3366"
        Me.zzz3366.Size = New System.Drawing.Size(92, 18)
        Me.zzz3366.TabIndex = 9
        Me.zzz3366.Text = "カード移動軌跡"
        '
        'lstカード一致で反転表示
        '
        Me.lstカード一致で反転表示.FormattingEnabled = True
        Me.lstカード一致で反転表示.ItemHeight = 18
        Me.lstカード一致で反転表示.Items.AddRange(New Object() {"する", "しない"})
        Me.lstカード一致で反転表示.Location = New System.Drawing.Point(142, 290)
        Me.lstカード一致で反転表示.Name = "lstカード一致で反転表示"
        Me.lstカード一致で反転表示.Size = New System.Drawing.Size(96, 40)
        Me.lstカード一致で反転表示.TabIndex = 4
        '
        'zzz7755
        '
        Me.zzz7755.AutoSize = True
        Me.zzz7755.Location = New System.Drawing.Point(141, 250)
        Me.zzz7755.Name = "zzz7755"
        Me.zzz7755.Size = New System.Drawing.Size(80, 36)
        Me.zzz7755.TabIndex = 11
        Me.zzz7755.Text = "カード一致で" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "反転表示"
        '
        'lstカラー設定
        '
        Me.lstカラー設定.FormattingEnabled = True
        Me.lstカラー設定.ItemHeight = 18
        Me.lstカラー設定.Items.AddRange(New Object() {"カード枠の色", "ドラッグカード枠の色", "カードの背景の色"})
        Me.lstカラー設定.Location = New System.Drawing.Point(262, 60)
        Me.lstカラー設定.Name = "lstカラー設定"
        Me.lstカラー設定.Size = New System.Drawing.Size(200, 58)
        Me.lstカラー設定.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(261, 38)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(116, 18)
        Me.Label1.TabIndex = 13
        Me.Label1.Text = "色の設定対象を選択"
        '
        '四frmDlgOptionSTD
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(485, 363)
        Me.Controls.Add(Me.lstカラー設定)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lstカード一致で反転表示)
        Me.Controls.Add(Me.zzz7755)
        Me.Controls.Add(Me.lstカード移動の軌跡を残す)
        Me.Controls.Add(Me.zzz3366)
        Me.Controls.Add(Me.lstカードスピード)
        Me.Controls.Add(Me.zzz6912)
        Me.Controls.Add(Me.lst枠の太さ)
        Me.Controls.Add(Me.zzz6974)
        Me.Controls.Add(Me.lst背景の明るさ)
        Me.Controls.Add(Me.zzz1862)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "四frmDlgOptionSTD"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "オプション設定"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents zzz1862 As System.Windows.Forms.Label
    Friend WithEvents lst背景の明るさ As System.Windows.Forms.ListBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents zzz6974 As System.Windows.Forms.Label
    Friend WithEvents lst枠の太さ As System.Windows.Forms.ListBox
    Friend WithEvents zzz6912 As System.Windows.Forms.Label
    Friend WithEvents lstカードスピード As System.Windows.Forms.ListBox
    Friend WithEvents mnu閉じる As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuすべて元に戻す As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu規定値にリセット As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lstカード移動の軌跡を残す As System.Windows.Forms.ListBox
    Friend WithEvents zzz3366 As System.Windows.Forms.Label
    Friend WithEvents lstカード一致で反転表示 As System.Windows.Forms.ListBox
    Friend WithEvents zzz7755 As System.Windows.Forms.Label
    Friend WithEvents lstカラー設定 As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
