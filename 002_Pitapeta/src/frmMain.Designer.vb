<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.mn1game = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn1gameカード枚数指定Do_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn1gameカード枚数指定Do_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn1gameカード枚数指定Do_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn1gameカード枚数指定Do_4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn1gameカード枚数指定Do_5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.zz1001 = New System.Windows.Forms.ToolStripSeparator()
        Me.mn1gameカードの重なりを減らす = New System.Windows.Forms.ToolStripMenuItem()
        Me.zz1002 = New System.Windows.Forms.ToolStripSeparator()
        Me.mn1gameゲーム用ファイルを設定 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn1gameゲーム画像の切り替え時間間隔 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn1gameゲーム画像の切り替え時間間隔Do_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn1gameゲーム画像の切り替え時間間隔Do_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn1gameゲーム画像の切り替え時間間隔Do_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn1gameゲーム画像の切り替え時間間隔Do_4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn1gameゲーム画像の切り替え時間間隔Do_5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn1gameゲーム画像を次の画像に切り替え = New System.Windows.Forms.ToolStripMenuItem()
        Me.zz1003 = New System.Windows.Forms.ToolStripSeparator()
        Me.mn1gameこのアプリを終了 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn3opt = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn3optオプション設定Dlg表示 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn3optカードサイズ設定Dlg表示 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn3optサウンド設定Dlg表示 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnvvvおまかせ = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnbbb最大化 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnttt時間枚数 = New System.Windows.Forms.ToolStripMenuItem()
        Me.pctメイン = New System.Windows.Forms.PictureBox()
        Me.pctBmp = New System.Windows.Forms.PictureBox()
        Me.pctCard = New System.Windows.Forms.PictureBox()
        Me.pctCardHit = New System.Windows.Forms.PictureBox()
        Me.pnlゲーム結果 = New System.Windows.Forms.Panel()
        Me.lblHed = New System.Windows.Forms.Label()
        Me.lblTime = New System.Windows.Forms.Label()
        Me.lblMaisuu = New System.Windows.Forms.Label()
        Me.timゲーム時間 = New System.Windows.Forms.Timer(Me.components)
        Me.timTimer = New System.Windows.Forms.Timer(Me.components)
        Me.MainMenu1.SuspendLayout()
        CType(Me.pctメイン, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctBmp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctCard, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctCardHit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlゲーム結果.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.BackColor = System.Drawing.SystemColors.Control
        Me.MainMenu1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mn1game, Me.mn3opt, Me.mnvvvおまかせ, Me.mnbbb最大化, Me.mnttt時間枚数})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Size = New System.Drawing.Size(1169, 28)
        Me.MainMenu1.TabIndex = 20
        '
        'mn1game
        '
        Me.mn1game.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mn1gameカード枚数指定Do_1, Me.mn1gameカード枚数指定Do_2, Me.mn1gameカード枚数指定Do_3, Me.mn1gameカード枚数指定Do_4, Me.mn1gameカード枚数指定Do_5, Me.zz1001, Me.mn1gameカードの重なりを減らす, Me.zz1002, Me.mn1gameゲーム用ファイルを設定, Me.mn1gameゲーム画像の切り替え時間間隔, Me.mn1gameゲーム画像を次の画像に切り替え, Me.zz1003, Me.mn1gameこのアプリを終了})
        Me.mn1game.Name = "mn1game"
        Me.mn1game.Text = "ゲーム (&G)"
        '
        'mn1gameカード枚数指定Do_1
        '
        Me.mn1gameカード枚数指定Do_1.Name = "mn1gameカード枚数指定Do_1"
        Me.mn1gameカード枚数指定Do_1.Tag = "20"
        Me.mn1gameカード枚数指定Do_1.Text = "カードを配る　２０ 枚 (&1)"
        '
        'mn1gameカード枚数指定Do_2
        '
        Me.mn1gameカード枚数指定Do_2.Name = "mn1gameカード枚数指定Do_2"
        Me.mn1gameカード枚数指定Do_2.Tag = "40"
        Me.mn1gameカード枚数指定Do_2.Text = "　　　　　　　４０ 枚 (&2)"
        '
        'mn1gameカード枚数指定Do_3
        '
        Me.mn1gameカード枚数指定Do_3.Name = "mn1gameカード枚数指定Do_3"
        Me.mn1gameカード枚数指定Do_3.Tag = "81"
        Me.mn1gameカード枚数指定Do_3.Text = "　　　　　　　８１ 枚 (&3)"
        '
        'mn1gameカード枚数指定Do_4
        '
        Me.mn1gameカード枚数指定Do_4.Name = "mn1gameカード枚数指定Do_4"
        Me.mn1gameカード枚数指定Do_4.Tag = "120"
        Me.mn1gameカード枚数指定Do_4.Text = "　　　　　　１２０ 枚 (&4)"
        '
        'mn1gameカード枚数指定Do_5
        '
        Me.mn1gameカード枚数指定Do_5.Name = "mn1gameカード枚数指定Do_5"
        Me.mn1gameカード枚数指定Do_5.Tag = "200"
        Me.mn1gameカード枚数指定Do_5.Text = "　　　　　　２００ 枚 (&5)"
        '
        'zz1001
        '
        Me.zz1001.Name = "zz1001"
        '
        'mn1gameカードの重なりを減らす
        '
        Me.mn1gameカードの重なりを減らす.Checked = True
        Me.mn1gameカードの重なりを減らす.Name = "mn1gameカードの重なりを減らす"
        Me.mn1gameカードの重なりを減らす.Text = "カードの重なりを減らす"
        '
        'zz1002
        '
        Me.zz1002.Name = "zz1002"
        '
        'mn1gameゲーム用ファイルを設定
        '
        Me.mn1gameゲーム用ファイルを設定.Name = "mn1gameゲーム用ファイルを設定"
        Me.mn1gameゲーム用ファイルを設定.Text = "ゲーム用ファイルを設定 (&O) ..."
        '
        'mn1gameゲーム画像の切り替え時間間隔
        '
        Me.mn1gameゲーム画像の切り替え時間間隔.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mn1gameゲーム画像の切り替え時間間隔Do_1, Me.mn1gameゲーム画像の切り替え時間間隔Do_2, Me.mn1gameゲーム画像の切り替え時間間隔Do_3, Me.mn1gameゲーム画像の切り替え時間間隔Do_4, Me.mn1gameゲーム画像の切り替え時間間隔Do_5})
        Me.mn1gameゲーム画像の切り替え時間間隔.Name = "mn1gameゲーム画像の切り替え時間間隔"
        Me.mn1gameゲーム画像の切り替え時間間隔.Text = "ゲーム画像の切り替え時間間隔"
        '
        'mn1gameゲーム画像の切り替え時間間隔Do_1
        '
        Me.mn1gameゲーム画像の切り替え時間間隔Do_1.Name = "mn1gameゲーム画像の切り替え時間間隔Do_1"
        Me.mn1gameゲーム画像の切り替え時間間隔Do_1.Text = "２０　秒"
        '
        'mn1gameゲーム画像の切り替え時間間隔Do_2
        '
        Me.mn1gameゲーム画像の切り替え時間間隔Do_2.Name = "mn1gameゲーム画像の切り替え時間間隔Do_2"
        Me.mn1gameゲーム画像の切り替え時間間隔Do_2.Text = "１　分"
        '
        'mn1gameゲーム画像の切り替え時間間隔Do_3
        '
        Me.mn1gameゲーム画像の切り替え時間間隔Do_3.Name = "mn1gameゲーム画像の切り替え時間間隔Do_3"
        Me.mn1gameゲーム画像の切り替え時間間隔Do_3.Text = "２　分"
        '
        'mn1gameゲーム画像の切り替え時間間隔Do_4
        '
        Me.mn1gameゲーム画像の切り替え時間間隔Do_4.Name = "mn1gameゲーム画像の切り替え時間間隔Do_4"
        Me.mn1gameゲーム画像の切り替え時間間隔Do_4.Text = "５　分"
        '
        'mn1gameゲーム画像の切り替え時間間隔Do_5
        '
        Me.mn1gameゲーム画像の切り替え時間間隔Do_5.Name = "mn1gameゲーム画像の切り替え時間間隔Do_5"
        Me.mn1gameゲーム画像の切り替え時間間隔Do_5.Text = "なし"
        '
        'mn1gameゲーム画像を次の画像に切り替え
        '
        Me.mn1gameゲーム画像を次の画像に切り替え.Name = "mn1gameゲーム画像を次の画像に切り替え"
        Me.mn1gameゲーム画像を次の画像に切り替え.Text = "ゲーム画像を次の画像に切り替え (&F)"
        '
        'zz1003
        '
        Me.zz1003.Name = "zz1003"
        '
        'mn1gameこのアプリを終了
        '
        Me.mn1gameこのアプリを終了.Name = "mn1gameこのアプリを終了"
        Me.mn1gameこのアプリを終了.Text = "このアプリを終了 (&Z)"
        '
        'mn3opt
        '
        Me.mn3opt.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mn3optオプション設定Dlg表示, Me.mn3optカードサイズ設定Dlg表示, Me.mn3optサウンド設定Dlg表示})
        Me.mn3opt.Name = "mn3opt"
        Me.mn3opt.Text = "オプション (&O)"
        '
        'mn3optオプション設定Dlg表示
        '
        Me.mn3optオプション設定Dlg表示.Name = "mn3optオプション設定Dlg表示"
        Me.mn3optオプション設定Dlg表示.Text = "オプション設定 (&O) ..."
        '
        'mn3optカードサイズ設定Dlg表示
        '
        Me.mn3optカードサイズ設定Dlg表示.Name = "mn3optカードサイズ設定Dlg表示"
        Me.mn3optカードサイズ設定Dlg表示.Text = "カードサイズオプション (&C) ..."
        '
        'mn3optサウンド設定Dlg表示
        '
        Me.mn3optサウンド設定Dlg表示.Name = "mn3optサウンド設定Dlg表示"
        Me.mn3optサウンド設定Dlg表示.Text = "サウンド設定 (&S) ..."
        '
        'mnvvvおまかせ
        '
        Me.mnvvvおまかせ.Name = "mnvvvおまかせ"
        Me.mnvvvおまかせ.Text = "【●】"
        Me.mnvvvおまかせ.ForeColor = System.Drawing.Color.Blue
        '
        'mnbbb最大化
        '
        Me.mnbbb最大化.Name = "mnbbb最大化"
        Me.mnbbb最大化.Text = "＜ 最大化 ＞"
        Me.mnbbb最大化.ForeColor = System.Drawing.Color.Blue
        '
        'mnttt時間枚数
        '
        Me.mnttt時間枚数.Name = "mnttt時間枚数"
        Me.mnttt時間枚数.Text = "[ 枚数と時間 ]"
        Me.mnttt時間枚数.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.mnttt時間枚数.ForeColor = System.Drawing.Color.Red
        '
        'pctメイン
        '
        Me.pctメイン.Location = New System.Drawing.Point(0, 28)
        Me.pctメイン.Name = "pctメイン"
        Me.pctメイン.Size = New System.Drawing.Size(1169, 671)
        Me.pctメイン.TabStop = False
        Me.pctメイン.Cursor = System.Windows.Forms.Cursors.Hand
        '
        'pctBmp
        '
        Me.pctBmp.Location = New System.Drawing.Point(0, 28)
        Me.pctBmp.Name = "pctBmp"
        Me.pctBmp.Size = New System.Drawing.Size(200, 100)
        Me.pctBmp.TabStop = False
        Me.pctBmp.Visible = False
        '
        'pctCard
        '
        Me.pctCard.Location = New System.Drawing.Point(0, 28)
        Me.pctCard.Name = "pctCard"
        Me.pctCard.Size = New System.Drawing.Size(200, 100)
        Me.pctCard.TabStop = False
        Me.pctCard.Visible = False
        '
        'pctCardHit
        '
        Me.pctCardHit.Location = New System.Drawing.Point(0, 28)
        Me.pctCardHit.Name = "pctCardHit"
        Me.pctCardHit.Size = New System.Drawing.Size(200, 100)
        Me.pctCardHit.TabStop = False
        Me.pctCardHit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pctCardHit.Visible = False
        '
        'pnlゲーム結果
        '
        Me.pnlゲーム結果.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.pnlゲーム結果.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlゲーム結果.Controls.Add(Me.lblHed)
        Me.pnlゲーム結果.Controls.Add(Me.lblTime)
        Me.pnlゲーム結果.Controls.Add(Me.lblMaisuu)
        Me.pnlゲーム結果.Location = New System.Drawing.Point(0, 28)
        Me.pnlゲーム結果.Name = "pnlゲーム結果"
        Me.pnlゲーム結果.Size = New System.Drawing.Size(290, 114)
        Me.pnlゲーム結果.Visible = False
        '
        'lblHed
        '
        Me.lblHed.AutoSize = True
        Me.lblHed.Font = New System.Drawing.Font("メイリオ", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHed.ForeColor = System.Drawing.Color.White
        Me.lblHed.Location = New System.Drawing.Point(13, 13)
        Me.lblHed.Name = "lblHed"
        Me.lblHed.Text = "ゲーム終了　データーの表示"
        '
        'lblTime
        '
        Me.lblTime.AutoSize = True
        Me.lblTime.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTime.ForeColor = System.Drawing.Color.Yellow
        Me.lblTime.Location = New System.Drawing.Point(13, 74)
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Text = "ゲーム使用時間　　００分００秒"
        '
        'lblMaisuu
        '
        Me.lblMaisuu.AutoSize = True
        Me.lblMaisuu.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMaisuu.ForeColor = System.Drawing.Color.Yellow
        Me.lblMaisuu.Location = New System.Drawing.Point(13, 46)
        Me.lblMaisuu.Name = "lblMaisuu"
        Me.lblMaisuu.Text = "ゲーム開始枚数　　２００枚"
        '
        'timゲーム時間
        '
        Me.timゲーム時間.Interval = 1000
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1169, 699)
        Me.Controls.Add(Me.pnlゲーム結果)
        Me.Controls.Add(Me.pctCardHit)
        Me.Controls.Add(Me.pctCard)
        Me.Controls.Add(Me.pctBmp)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.pctメイン)
        Me.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MainMenu1
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "ピタペタ"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        CType(Me.pctメイン, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctBmp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctCard, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctCardHit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlゲーム結果.ResumeLayout(False)
        Me.pnlゲーム結果.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mn1game As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mn1gameカード枚数指定Do_1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mn1gameカード枚数指定Do_2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mn1gameカード枚数指定Do_3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mn1gameカード枚数指定Do_4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mn1gameカード枚数指定Do_5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zz1001 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mn1gameカードの重なりを減らす As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zz1002 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mn1gameゲーム用ファイルを設定 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mn1gameゲーム画像の切り替え時間間隔 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mn1gameゲーム画像の切り替え時間間隔Do_1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mn1gameゲーム画像の切り替え時間間隔Do_2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mn1gameゲーム画像の切り替え時間間隔Do_3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mn1gameゲーム画像の切り替え時間間隔Do_4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mn1gameゲーム画像の切り替え時間間隔Do_5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mn1gameゲーム画像を次の画像に切り替え As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zz1003 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mn1gameこのアプリを終了 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mn3opt As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mn3optオプション設定Dlg表示 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mn3optカードサイズ設定Dlg表示 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mn3optサウンド設定Dlg表示 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnvvvおまかせ As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnbbb最大化 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnttt時間枚数 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pctメイン As System.Windows.Forms.PictureBox
    Friend WithEvents pctBmp As System.Windows.Forms.PictureBox
    Friend WithEvents pctCard As System.Windows.Forms.PictureBox
    Friend WithEvents pctCardHit As System.Windows.Forms.PictureBox
    Friend WithEvents pnlゲーム結果 As System.Windows.Forms.Panel
    Friend WithEvents lblHed As System.Windows.Forms.Label
    Friend WithEvents lblTime As System.Windows.Forms.Label
    Friend WithEvents lblMaisuu As System.Windows.Forms.Label
    Friend WithEvents timゲーム時間 As System.Windows.Forms.Timer
    Friend WithEvents timTimer As System.Windows.Forms.Timer
End Class
