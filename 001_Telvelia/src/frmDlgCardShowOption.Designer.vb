<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmDlgカードショーオプション
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.btn複数モード実行 = New System.Windows.Forms.Button()
        Me.btnカードショーループを停止 = New System.Windows.Forms.Button()
        Me.btn複数モード設定 = New System.Windows.Forms.Button()
        Me.btnズーム = New System.Windows.Forms.Button()
        Me.btnジャンプ = New System.Windows.Forms.Button()
        Me.btnスライド = New System.Windows.Forms.Button()
        Me.btnクルクル = New System.Windows.Forms.Button()
        Me.btnストップ = New System.Windows.Forms.Button()
        Me.btnフラフラ = New System.Windows.Forms.Button()
        Me.btnスクスク = New System.Windows.Forms.Button()
        Me.btnペタペタ = New System.Windows.Forms.Button()
        Me.btnアチコチ = New System.Windows.Forms.Button()
        Me.lstカードショー実行モード = New System.Windows.Forms.ListBox()
        Me.lstショーカードのスピード = New System.Windows.Forms.ListBox()
        Me.lstカードの移動ステップ数 = New System.Windows.Forms.ListBox()
        Me.lstモードごとの出現回数 = New System.Windows.Forms.ListBox()
        Me.lstショーカードの明るさ = New System.Windows.Forms.ListBox()
        Me.lstカードサイズ = New System.Windows.Forms.ListBox()
        Me.lstカードイメージ = New System.Windows.Forms.ListBox()
        Me.chkモード変更時に画面クリア = New System.Windows.Forms.CheckBox()
        Me.chkすべてのカード型を使用 = New System.Windows.Forms.CheckBox()
        Me.zz0123 = New System.Windows.Forms.Label()
        Me.zz4455 = New System.Windows.Forms.Label()
        Me.zz2103 = New System.Windows.Forms.Label()
        Me.zz4852 = New System.Windows.Forms.Label()
        Me.zz5842 = New System.Windows.Forms.Label()
        Me.zz1568 = New System.Windows.Forms.Label()
        Me.zz3369 = New System.Windows.Forms.Label()
        Me.btn閉じる = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'btn複数モード実行
        '
        Me.btn複数モード実行.Location = New System.Drawing.Point(15, 15)
        Me.btn複数モード実行.Name = "btn複数モード実行"
        Me.btn複数モード実行.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.btn複数モード実行.Size = New System.Drawing.Size(207, 29)
        Me.btn複数モード実行.TabIndex = 1
        Me.btn複数モード実行.Text = "複数モード　実行"
        Me.btn複数モード実行.UseVisualStyleBackColor = True
        '
        'btnカードショーループを停止
        '
        Me.btnカードショーループを停止.Location = New System.Drawing.Point(240, 15)
        Me.btnカードショーループを停止.Name = "btnカードショーループを停止"
        Me.btnカードショーループを停止.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.btnカードショーループを停止.Size = New System.Drawing.Size(236, 29)
        Me.btnカードショーループを停止.TabIndex = 2
        Me.btnカードショーループを停止.Text = "カードショーループを停止"
        Me.btnカードショーループを停止.UseVisualStyleBackColor = True
        '
        'btn複数モード設定
        '
        Me.btn複数モード設定.Location = New System.Drawing.Point(346, 291)
        Me.btn複数モード設定.Name = "btn複数モード設定"
        Me.btn複数モード設定.Size = New System.Drawing.Size(130, 44)
        Me.btn複数モード設定.TabIndex = 21
        Me.btn複数モード設定.Text = "複数モード設定"
        Me.btn複数モード設定.UseVisualStyleBackColor = True
        '
        'btnズーム
        '
        Me.btnズーム.Location = New System.Drawing.Point(15, 50)
        Me.btnズーム.Name = "btnズーム"
        Me.btnズーム.Size = New System.Drawing.Size(82, 26)
        Me.btnズーム.TabIndex = 3
        Me.btnズーム.Text = "ズーム"
        Me.btnズーム.UseVisualStyleBackColor = True
        '
        'btnジャンプ
        '
        Me.btnジャンプ.Location = New System.Drawing.Point(109, 50)
        Me.btnジャンプ.Name = "btnジャンプ"
        Me.btnジャンプ.Size = New System.Drawing.Size(82, 26)
        Me.btnジャンプ.TabIndex = 4
        Me.btnジャンプ.Text = "ジャンプ"
        Me.btnジャンプ.UseVisualStyleBackColor = True
        '
        'btnスライド
        '
        Me.btnスライド.Location = New System.Drawing.Point(203, 50)
        Me.btnスライド.Name = "btnスライド"
        Me.btnスライド.Size = New System.Drawing.Size(82, 26)
        Me.btnスライド.TabIndex = 5
        Me.btnスライド.Text = "スライド"
        Me.btnスライド.UseVisualStyleBackColor = True
        '
        'btnクルクル
        '
        Me.btnクルクル.Location = New System.Drawing.Point(297, 50)
        Me.btnクルクル.Name = "btnクルクル"
        Me.btnクルクル.Size = New System.Drawing.Size(82, 26)
        Me.btnクルクル.TabIndex = 6
        Me.btnクルクル.Text = "クルクル"
        Me.btnクルクル.UseVisualStyleBackColor = True
        '
        'btnストップ
        '
        Me.btnストップ.Location = New System.Drawing.Point(391, 50)
        Me.btnストップ.Name = "btnストップ"
        Me.btnストップ.Size = New System.Drawing.Size(85, 26)
        Me.btnストップ.TabIndex = 7
        Me.btnストップ.Text = "ストップ"
        Me.btnストップ.UseVisualStyleBackColor = True
        '
        'btnフラフラ
        '
        Me.btnフラフラ.Location = New System.Drawing.Point(297, 82)
        Me.btnフラフラ.Name = "btnフラフラ"
        Me.btnフラフラ.Size = New System.Drawing.Size(82, 26)
        Me.btnフラフラ.TabIndex = 11
        Me.btnフラフラ.Text = "フラフラ"
        Me.btnフラフラ.UseVisualStyleBackColor = True
        '
        'btnスクスク
        '
        Me.btnスクスク.Location = New System.Drawing.Point(203, 82)
        Me.btnスクスク.Name = "btnスクスク"
        Me.btnスクスク.Size = New System.Drawing.Size(82, 26)
        Me.btnスクスク.TabIndex = 10
        Me.btnスクスク.Text = "スクスク"
        Me.btnスクスク.UseVisualStyleBackColor = True
        '
        'btnペタペタ
        '
        Me.btnペタペタ.Location = New System.Drawing.Point(109, 82)
        Me.btnペタペタ.Name = "btnペタペタ"
        Me.btnペタペタ.Size = New System.Drawing.Size(82, 26)
        Me.btnペタペタ.TabIndex = 9
        Me.btnペタペタ.Text = "ペタペタ"
        Me.btnペタペタ.UseVisualStyleBackColor = True
        '
        'btnアチコチ
        '
        Me.btnアチコチ.Location = New System.Drawing.Point(15, 82)
        Me.btnアチコチ.Name = "btnアチコチ"
        Me.btnアチコチ.Size = New System.Drawing.Size(82, 26)
        Me.btnアチコチ.TabIndex = 8
        Me.btnアチコチ.Text = "アチコチ"
        Me.btnアチコチ.UseVisualStyleBackColor = True
        '
        'lstカードショー実行モード
        '
        Me.lstカードショー実行モード.BackColor = System.Drawing.SystemColors.Window
        Me.lstカードショー実行モード.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstカードショー実行モード.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstカードショー実行モード.ItemHeight = 18
        Me.lstカードショー実行モード.Items.AddRange(New Object() {"　ループを　繰り返す", "　１ 回だけで　ストップ"})
        Me.lstカードショー実行モード.Location = New System.Drawing.Point(17, 137)
        Me.lstカードショー実行モード.Name = "lstカードショー実行モード"
        Me.lstカードショー実行モード.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstカードショー実行モード.Size = New System.Drawing.Size(150, 40)
        Me.lstカードショー実行モード.TabIndex = 12
        '
        'lstショーカードのスピード
        '
        Me.lstショーカードのスピード.BackColor = System.Drawing.SystemColors.Window
        Me.lstショーカードのスピード.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstショーカードのスピード.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstショーカードのスピード.ItemHeight = 18
        Me.lstショーカードのスピード.Items.AddRange(New Object() {"　とても遅い", "　遅い", "　すこし遅い", "　ふつう", "　すこし早い", "　早い"})
        Me.lstショーカードのスピード.Location = New System.Drawing.Point(346, 137)
        Me.lstショーカードのスピード.Name = "lstショーカードのスピード"
        Me.lstショーカードのスピード.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstショーカードのスピード.Size = New System.Drawing.Size(130, 112)
        Me.lstショーカードのスピード.TabIndex = 20
        '
        'lstカードの移動ステップ数
        '
        Me.lstカードの移動ステップ数.BackColor = System.Drawing.SystemColors.Window
        Me.lstカードの移動ステップ数.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstカードの移動ステップ数.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstカードの移動ステップ数.ItemHeight = 18
        Me.lstカードの移動ステップ数.Items.AddRange(New Object() {"　３０", "　５０", "　７５", "　１００"})
        Me.lstカードの移動ステップ数.Location = New System.Drawing.Point(191, 381)
        Me.lstカードの移動ステップ数.Name = "lstカードの移動ステップ数"
        Me.lstカードの移動ステップ数.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstカードの移動ステップ数.Size = New System.Drawing.Size(130, 76)
        Me.lstカードの移動ステップ数.TabIndex = 19
        '
        'lstモードごとの出現回数
        '
        Me.lstモードごとの出現回数.BackColor = System.Drawing.SystemColors.Window
        Me.lstモードごとの出現回数.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstモードごとの出現回数.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstモードごとの出現回数.ItemHeight = 18
        Me.lstモードごとの出現回数.Items.AddRange(New Object() {"　５", "　１０", "　２０", "　４０", "　９０"})
        Me.lstモードごとの出現回数.Location = New System.Drawing.Point(191, 259)
        Me.lstモードごとの出現回数.Name = "lstモードごとの出現回数"
        Me.lstモードごとの出現回数.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstモードごとの出現回数.Size = New System.Drawing.Size(130, 94)
        Me.lstモードごとの出現回数.TabIndex = 18
        '
        'lstショーカードの明るさ
        '
        Me.lstショーカードの明るさ.BackColor = System.Drawing.SystemColors.Window
        Me.lstショーカードの明るさ.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstショーカードの明るさ.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstショーカードの明るさ.ItemHeight = 18
        Me.lstショーカードの明るさ.Items.AddRange(New Object() {"　暗い", "　すこし暗い", "　ふつう", "　すこし明るい", "　明るい"})
        Me.lstショーカードの明るさ.Location = New System.Drawing.Point(17, 365)
        Me.lstショーカードの明るさ.Name = "lstショーカードの明るさ"
        Me.lstショーカードの明るさ.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstショーカードの明るさ.Size = New System.Drawing.Size(130, 94)
        Me.lstショーカードの明るさ.TabIndex = 16
        '
        'lstカードサイズ
        '
        Me.lstカードサイズ.BackColor = System.Drawing.SystemColors.Window
        Me.lstカードサイズ.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstカードサイズ.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstカードサイズ.ItemHeight = 18
        Me.lstカードサイズ.Items.AddRange(New Object() {"　小さい", "　すこし小さい", "　ふつう", "　すこし大きい", "　大きい"})
        Me.lstカードサイズ.Location = New System.Drawing.Point(191, 137)
        Me.lstカードサイズ.Name = "lstカードサイズ"
        Me.lstカードサイズ.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstカードサイズ.Size = New System.Drawing.Size(130, 94)
        Me.lstカードサイズ.TabIndex = 17
        '
        'lstカードイメージ
        '
        Me.lstカードイメージ.BackColor = System.Drawing.SystemColors.Window
        Me.lstカードイメージ.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstカードイメージ.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstカードイメージ.ItemHeight = 18
        Me.lstカードイメージ.Items.AddRange(New Object() {"　画像、模様、文字", "　文字だけ", "　もようだけ", "　画像だけ"})
        Me.lstカードイメージ.Location = New System.Drawing.Point(17, 259)
        Me.lstカードイメージ.Name = "lstカードイメージ"
        Me.lstカードイメージ.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstカードイメージ.Size = New System.Drawing.Size(150, 76)
        Me.lstカードイメージ.TabIndex = 15
        '
        'chkモード変更時に画面クリア
        '
        Me.chkモード変更時に画面クリア.BackColor = System.Drawing.SystemColors.Control
        Me.chkモード変更時に画面クリア.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkモード変更時に画面クリア.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkモード変更時に画面クリア.Location = New System.Drawing.Point(17, 210)
        Me.chkモード変更時に画面クリア.Name = "chkモード変更時に画面クリア"
        Me.chkモード変更時に画面クリア.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkモード変更時に画面クリア.Size = New System.Drawing.Size(181, 21)
        Me.chkモード変更時に画面クリア.TabIndex = 14
        Me.chkモード変更時に画面クリア.Text = "モード変更時に画面クリア"
        Me.chkモード変更時に画面クリア.UseVisualStyleBackColor = False
        '
        'chkすべてのカード型を使用
        '
        Me.chkすべてのカード型を使用.BackColor = System.Drawing.SystemColors.Control
        Me.chkすべてのカード型を使用.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkすべてのカード型を使用.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkすべてのカード型を使用.Location = New System.Drawing.Point(17, 190)
        Me.chkすべてのカード型を使用.Name = "chkすべてのカード型を使用"
        Me.chkすべてのカード型を使用.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkすべてのカード型を使用.Size = New System.Drawing.Size(168, 21)
        Me.chkすべてのカード型を使用.TabIndex = 13
        Me.chkすべてのカード型を使用.Text = "すべてのカード型を使用"
        Me.chkすべてのカード型を使用.UseVisualStyleBackColor = False
        '
        'zz0123
        '
        Me.zz0123.BackColor = System.Drawing.SystemColors.Control
        Me.zz0123.Cursor = System.Windows.Forms.Cursors.Default
        Me.zz0123.ForeColor = System.Drawing.SystemColors.ControlText
        Me.zz0123.Location = New System.Drawing.Point(14, 119)
        Me.zz0123.Name = "zz0123"
        Me.zz0123.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.zz0123.Size = New System.Drawing.Size(149, 15)
        Me.zz0123.TabIndex = 51
        Me.zz0123.Text = "カードショー実行モード"
        '
        'zz4455
        '
        Me.zz4455.BackColor = System.Drawing.SystemColors.Control
        Me.zz4455.Cursor = System.Windows.Forms.Cursors.Default
        Me.zz4455.ForeColor = System.Drawing.SystemColors.ControlText
        Me.zz4455.Location = New System.Drawing.Point(343, 119)
        Me.zz4455.Name = "zz4455"
        Me.zz4455.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.zz4455.Size = New System.Drawing.Size(145, 15)
        Me.zz4455.TabIndex = 50
        Me.zz4455.Text = "ショーカードのスピード"
        '
        'zz2103
        '
        Me.zz2103.BackColor = System.Drawing.SystemColors.Control
        Me.zz2103.Cursor = System.Windows.Forms.Cursors.Default
        Me.zz2103.ForeColor = System.Drawing.SystemColors.ControlText
        Me.zz2103.Location = New System.Drawing.Point(188, 363)
        Me.zz2103.Name = "zz2103"
        Me.zz2103.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.zz2103.Size = New System.Drawing.Size(145, 15)
        Me.zz2103.TabIndex = 49
        Me.zz2103.Text = "カードの移動ステップ数"
        '
        'zz4852
        '
        Me.zz4852.BackColor = System.Drawing.SystemColors.Control
        Me.zz4852.Cursor = System.Windows.Forms.Cursors.Default
        Me.zz4852.ForeColor = System.Drawing.SystemColors.ControlText
        Me.zz4852.Location = New System.Drawing.Point(188, 241)
        Me.zz4852.Name = "zz4852"
        Me.zz4852.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.zz4852.Size = New System.Drawing.Size(148, 15)
        Me.zz4852.TabIndex = 48
        Me.zz4852.Text = "モードごとの出現回数"
        '
        'zz5842
        '
        Me.zz5842.BackColor = System.Drawing.SystemColors.Control
        Me.zz5842.Cursor = System.Windows.Forms.Cursors.Default
        Me.zz5842.ForeColor = System.Drawing.SystemColors.ControlText
        Me.zz5842.Location = New System.Drawing.Point(14, 347)
        Me.zz5842.Name = "zz5842"
        Me.zz5842.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.zz5842.Size = New System.Drawing.Size(142, 15)
        Me.zz5842.TabIndex = 46
        Me.zz5842.Text = "ショーカードの明るさ"
        '
        'zz1568
        '
        Me.zz1568.BackColor = System.Drawing.SystemColors.Control
        Me.zz1568.Cursor = System.Windows.Forms.Cursors.Default
        Me.zz1568.ForeColor = System.Drawing.SystemColors.ControlText
        Me.zz1568.Location = New System.Drawing.Point(188, 119)
        Me.zz1568.Name = "zz1568"
        Me.zz1568.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.zz1568.Size = New System.Drawing.Size(125, 15)
        Me.zz1568.TabIndex = 45
        Me.zz1568.Text = "カードサイズ"
        '
        'zz3369
        '
        Me.zz3369.BackColor = System.Drawing.SystemColors.Control
        Me.zz3369.Cursor = System.Windows.Forms.Cursors.Default
        Me.zz3369.ForeColor = System.Drawing.SystemColors.ControlText
        Me.zz3369.Location = New System.Drawing.Point(12, 241)
        Me.zz3369.Name = "zz3369"
        Me.zz3369.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.zz3369.Size = New System.Drawing.Size(125, 15)
        Me.zz3369.TabIndex = 44
        Me.zz3369.Text = "カードイメージ"
        '
        'btn閉じる
        '
        Me.btn閉じる.Location = New System.Drawing.Point(346, 406)
        Me.btn閉じる.Name = "btn閉じる"
        Me.btn閉じる.Size = New System.Drawing.Size(130, 40)
        Me.btn閉じる.TabIndex = 0
        Me.btn閉じる.Text = "閉じる"
        Me.btn閉じる.UseVisualStyleBackColor = True
        '
        'frmDlgカードショーオプション
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(496, 474)
        Me.Controls.Add(Me.btn閉じる)
        Me.Controls.Add(Me.lstカードショー実行モード)
        Me.Controls.Add(Me.lstショーカードのスピード)
        Me.Controls.Add(Me.lstカードの移動ステップ数)
        Me.Controls.Add(Me.lstモードごとの出現回数)
        Me.Controls.Add(Me.lstショーカードの明るさ)
        Me.Controls.Add(Me.lstカードサイズ)
        Me.Controls.Add(Me.lstカードイメージ)
        Me.Controls.Add(Me.chkモード変更時に画面クリア)
        Me.Controls.Add(Me.chkすべてのカード型を使用)
        Me.Controls.Add(Me.zz0123)
        Me.Controls.Add(Me.zz4455)
        Me.Controls.Add(Me.zz2103)
        Me.Controls.Add(Me.zz4852)
        Me.Controls.Add(Me.zz5842)
        Me.Controls.Add(Me.zz1568)
        Me.Controls.Add(Me.zz3369)
        Me.Controls.Add(Me.btnフラフラ)
        Me.Controls.Add(Me.btnスクスク)
        Me.Controls.Add(Me.btnペタペタ)
        Me.Controls.Add(Me.btnアチコチ)
        Me.Controls.Add(Me.btnストップ)
        Me.Controls.Add(Me.btnクルクル)
        Me.Controls.Add(Me.btnスライド)
        Me.Controls.Add(Me.btnジャンプ)
        Me.Controls.Add(Me.btnズーム)
        Me.Controls.Add(Me.btn複数モード設定)
        Me.Controls.Add(Me.btnカードショーループを停止)
        Me.Controls.Add(Me.btn複数モード実行)
        Me.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDlgカードショーオプション"
        Me.ShowInTaskbar = False
        Me.Text = "カードショー実行と、オプション設定"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents btn複数モード実行 As Button
    Friend WithEvents btnカードショーループを停止 As Button
    Friend WithEvents btn複数モード設定 As Button

    Friend WithEvents btnズーム As Button
    Friend WithEvents btnジャンプ As Button
    Friend WithEvents btnスライド As Button
    Friend WithEvents btnクルクル As Button
    Friend WithEvents btnストップ As Button

    Friend WithEvents btnフラフラ As Button
    Friend WithEvents btnスクスク As Button
    Friend WithEvents btnペタペタ As Button
    Friend WithEvents btnアチコチ As Button
    Public WithEvents lstカードショー実行モード As ListBox
    Public WithEvents lstショーカードのスピード As ListBox
    Public WithEvents lstカードの移動ステップ数 As ListBox
    Public WithEvents lstモードごとの出現回数 As ListBox
    Public WithEvents lstショーカードの明るさ As ListBox
    Public WithEvents lstカードサイズ As ListBox
    Public WithEvents lstカードイメージ As ListBox

    Public WithEvents chkモード変更時に画面クリア As CheckBox
    Public WithEvents chkすべてのカード型を使用 As CheckBox

    Public WithEvents zz0123 As Label
    Public WithEvents zz4455 As Label
    Public WithEvents zz2103 As Label
    Public WithEvents zz4852 As Label
    Public WithEvents zz5842 As Label
    Public WithEvents zz1568 As Label
    Public WithEvents zz3369 As Label

    Friend WithEvents btn閉じる As Button
End Class
