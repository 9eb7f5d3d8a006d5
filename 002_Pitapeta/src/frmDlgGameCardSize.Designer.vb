<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDlgGameCardSize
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

    'メモ:  以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnuすべて元に戻す = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu規定値にリセット = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu閉じる = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuカード枚数 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuカード枚数指定Do_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuカード枚数指定Do_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuカード枚数指定Do_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuカード枚数指定Do_4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuカード枚数指定Do_5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuこのアプリを終了 = New System.Windows.Forms.ToolStripMenuItem()
        Me.zzz6974 = New System.Windows.Forms.Label()
        Me.lstゲームカードのサイズ = New System.Windows.Forms.ListBox()
        Me.zzzbox33 = New System.Windows.Forms.GroupBox()
        Me.lst残り枚数でカードサイズ変更 = New System.Windows.Forms.ListBox()
        Me.zz4857 = New System.Windows.Forms.Label()
        Me.lstゲームカードのサイズ変更比率 = New System.Windows.Forms.ListBox()
        Me.zzz1862 = New System.Windows.Forms.Label()
        Me.lstカードサイズ大中小モード = New System.Windows.Forms.ListBox()
        Me.zz6328 = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        Me.zzzbox33.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuすべて元に戻す, Me.mnu規定値にリセット, Me.mnu閉じる, Me.mnuカード枚数})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(4, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(470, 26)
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
        'mnuカード枚数
        '
        Me.mnuカード枚数.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuカード枚数指定Do_1, Me.mnuカード枚数指定Do_2, Me.mnuカード枚数指定Do_3, Me.mnuカード枚数指定Do_4, Me.mnuカード枚数指定Do_5, Me.ToolStripMenuItem1, Me.mnuこのアプリを終了})
        Me.mnuカード枚数.Name = "mnuカード枚数"
        Me.mnuカード枚数.Size = New System.Drawing.Size(103, 22)
        Me.mnuカード枚数.Text = "カード枚数 (&G)"
        '
        'mnuカード枚数指定Do_1
        '
        Me.mnuカード枚数指定Do_1.Name = "mnuカード枚数指定Do_1"
        Me.mnuカード枚数指定Do_1.Size = New System.Drawing.Size(194, 22)
        Me.mnuカード枚数指定Do_1.Text = "２０ 枚 (&1)"
        '
        'mnuカード枚数指定Do_2
        '
        Me.mnuカード枚数指定Do_2.Name = "mnuカード枚数指定Do_2"
        Me.mnuカード枚数指定Do_2.Size = New System.Drawing.Size(194, 22)
        Me.mnuカード枚数指定Do_2.Text = "４０ 枚 (&2)"
        '
        'mnuカード枚数指定Do_3
        '
        Me.mnuカード枚数指定Do_3.Name = "mnuカード枚数指定Do_3"
        Me.mnuカード枚数指定Do_3.Size = New System.Drawing.Size(194, 22)
        Me.mnuカード枚数指定Do_3.Text = "８０ 枚 (&3)"
        '
        'mnuカード枚数指定Do_4
        '
        Me.mnuカード枚数指定Do_4.Name = "mnuカード枚数指定Do_4"
        Me.mnuカード枚数指定Do_4.Size = New System.Drawing.Size(194, 22)
        Me.mnuカード枚数指定Do_4.Text = "１２０ 枚 (&4)"
        '
        'mnuカード枚数指定Do_5
        '
        Me.mnuカード枚数指定Do_5.Name = "mnuカード枚数指定Do_5"
        Me.mnuカード枚数指定Do_5.Size = New System.Drawing.Size(194, 22)
        Me.mnuカード枚数指定Do_5.Text = "２００ 枚 (&5)"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(191, 6)
        '
        'mnuこのアプリを終了
        '
        Me.mnuこのアプリを終了.Name = "mnuこのアプリを終了"
        Me.mnuこのアプリを終了.Size = New System.Drawing.Size(194, 22)
        Me.mnuこのアプリを終了.Text = "このアプリを終了 (&Z)"
        '
        'zzz6974
        '
        Me.zzz6974.AutoSize = True
        Me.zzz6974.Location = New System.Drawing.Point(24, 146)
        Me.zzz6974.Name = "zzz6974"
        Me.zzz6974.Size = New System.Drawing.Size(128, 18)
        Me.zzz6974.TabIndex = 3
        Me.zzz6974.Text = "ゲームカードのサイズ"
        '
        'lstゲームカードのサイズ
        '
        Me.lstゲームカードのサイズ.FormattingEnabled = True
        Me.lstゲームカードのサイズ.ItemHeight = 18
        Me.lstゲームカードのサイズ.Items.AddRange(New Object() {"小さい", "少し小さい", "ふつう", "少し大きい", "大きい"})
        Me.lstゲームカードのサイズ.Location = New System.Drawing.Point(26, 168)
        Me.lstゲームカードのサイズ.Name = "lstゲームカードのサイズ"
        Me.lstゲームカードのサイズ.Size = New System.Drawing.Size(110, 94)
        Me.lstゲームカードのサイズ.TabIndex = 1
        '
        'zzzbox33
        '
        Me.zzzbox33.Controls.Add(Me.lst残り枚数でカードサイズ変更)
        Me.zzzbox33.Controls.Add(Me.zz4857)
        Me.zzzbox33.Controls.Add(Me.lstゲームカードのサイズ変更比率)
        Me.zzzbox33.Controls.Add(Me.zzz1862)
        Me.zzzbox33.Location = New System.Drawing.Point(182, 38)
        Me.zzzbox33.Name = "zzzbox33"
        Me.zzzbox33.Size = New System.Drawing.Size(263, 244)
        Me.zzzbox33.TabIndex = 2
        Me.zzzbox33.TabStop = False
        Me.zzzbox33.Text = "ゲーム実行中の、カードサイズの変更"
        '
        'lst残り枚数でカードサイズ変更
        '
        Me.lst残り枚数でカードサイズ変更.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lst残り枚数でカードサイズ変更.FormattingEnabled = True
        Me.lst残り枚数でカードサイズ変更.ItemHeight = 18
        Me.lst残り枚数でカードサイズ変更.Items.AddRange(New Object() {"する", "しない"})
        Me.lst残り枚数でカードサイズ変更.Location = New System.Drawing.Point(26, 51)
        Me.lst残り枚数でカードサイズ変更.Name = "lst残り枚数でカードサイズ変更"
        Me.lst残り枚数でカードサイズ変更.Size = New System.Drawing.Size(110, 40)
        Me.lst残り枚数でカードサイズ変更.TabIndex = 0
        '
        'zz4857
        '
        Me.zz4857.AutoSize = True
        Me.zz4857.Location = New System.Drawing.Point(24, 29)
        Me.zz4857.Name = "zz4857"
        Me.zz4857.Size = New System.Drawing.Size(224, 18)
        Me.zz4857.TabIndex = 53
        Me.zz4857.Text = "残り枚数に合わせてカードサイズを拡大"
        '
        'lstゲームカードのサイズ変更比率
        '
        Me.lstゲームカードのサイズ変更比率.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lstゲームカードのサイズ変更比率.FormattingEnabled = True
        Me.lstゲームカードのサイズ変更比率.ItemHeight = 18
        Me.lstゲームカードのサイズ変更比率.Items.AddRange(New Object() {"小さい", "少し小さい", "ふつう", "少し大きい", "大きい"})
        Me.lstゲームカードのサイズ変更比率.Location = New System.Drawing.Point(27, 130)
        Me.lstゲームカードのサイズ変更比率.Name = "lstゲームカードのサイズ変更比率"
        Me.lstゲームカードのサイズ変更比率.Size = New System.Drawing.Size(110, 94)
        Me.lstゲームカードのサイズ変更比率.TabIndex = 1
        '
        'zzz1862
        '
        Me.zzz1862.AutoSize = True
        Me.zzz1862.Location = New System.Drawing.Point(23, 108)
        Me.zzz1862.Name = "zzz1862"
        Me.zzz1862.Size = New System.Drawing.Size(152, 18)
        Me.zzz1862.TabIndex = 51
        Me.zzz1862.Text = "カードサイズを変える比率"
        '
        'lstカードサイズ大中小モード
        '
        Me.lstカードサイズ大中小モード.FormattingEnabled = True
        Me.lstカードサイズ大中小モード.ItemHeight = 18
        Me.lstカードサイズ大中小モード.Items.AddRange(New Object() {"する", "しない"})
        Me.lstカードサイズ大中小モード.Location = New System.Drawing.Point(26, 89)
        Me.lstカードサイズ大中小モード.Name = "lstカードサイズ大中小モード"
        Me.lstカードサイズ大中小モード.Size = New System.Drawing.Size(110, 40)
        Me.lstカードサイズ大中小モード.TabIndex = 0
        '
        'zz6328
        '
        Me.zz6328.AutoSize = True
        Me.zz6328.Location = New System.Drawing.Point(23, 49)
        Me.zz6328.Name = "zz6328"
        Me.zz6328.Size = New System.Drawing.Size(104, 36)
        Me.zz6328.TabIndex = 33
        Me.zz6328.Text = "カードサイズを" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "大中小の大きさに"
        '
        'frmDlgGameCardSize
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(470, 306)
        Me.Controls.Add(Me.lstカードサイズ大中小モード)
        Me.Controls.Add(Me.zz6328)
        Me.Controls.Add(Me.zzzbox33)
        Me.Controls.Add(Me.lstゲームカードのサイズ)
        Me.Controls.Add(Me.zzz6974)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDlgGameCardSize"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "カードサイズオプション"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.zzzbox33.ResumeLayout(False)
        Me.zzzbox33.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents zzz6974 As Label
    Friend WithEvents lstゲームカードのサイズ As ListBox
    Friend WithEvents mnu閉じる As ToolStripMenuItem
    Friend WithEvents mnuすべて元に戻す As ToolStripMenuItem
    Friend WithEvents mnu規定値にリセット As ToolStripMenuItem
    Friend WithEvents zzzbox33 As GroupBox
    Friend WithEvents lstゲームカードのサイズ変更比率 As ListBox
    Friend WithEvents zzz1862 As Label
    Friend WithEvents mnuカード枚数 As ToolStripMenuItem
    Friend WithEvents mnuカード枚数指定Do_1 As ToolStripMenuItem
    Friend WithEvents mnuカード枚数指定Do_2 As ToolStripMenuItem
    Friend WithEvents mnuカード枚数指定Do_3 As ToolStripMenuItem
    Friend WithEvents mnuカード枚数指定Do_4 As ToolStripMenuItem
    Friend WithEvents mnuカード枚数指定Do_5 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As ToolStripSeparator
    Friend WithEvents mnuこのアプリを終了 As ToolStripMenuItem
    Friend WithEvents lstカードサイズ大中小モード As ListBox
    Friend WithEvents zz6328 As Label
    Friend WithEvents lst残り枚数でカードサイズ変更 As ListBox
    Friend WithEvents zz4857 As Label
End Class
