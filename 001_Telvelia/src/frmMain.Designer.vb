Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'メモ: 次のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.pctメイン = New System.Windows.Forms.PictureBox()
        Me.pctCard00 = New System.Windows.Forms.PictureBox()
        Me.pctCard01 = New System.Windows.Forms.PictureBox()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.mn1game = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn1gameゲームクリア = New System.Windows.Forms.ToolStripMenuItem()
        Me.zz6520 = New System.Windows.Forms.ToolStripSeparator()
        Me.mn1gameカード用ファイルを設定 = New System.Windows.Forms.ToolStripMenuItem()
        Me.zz7520 = New System.Windows.Forms.ToolStripSeparator()
        Me.mn1gameゲーム背景画像ファイルを設定 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn1gameゲーム背景画像の切り替え時間間隔 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn1gameゲーム背景画像の切り替え時間間隔Do_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn1gameゲーム背景画像の切り替え時間間隔Do_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn1gameゲーム背景画像の切り替え時間間隔Do_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn1gameゲーム背景画像の切り替え時間間隔Do_4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn1gameゲーム背景画像の切り替え時間間隔Do_5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn1gameゲーム背景画像を次の画像に切り替え = New System.Windows.Forms.ToolStripMenuItem()
        Me.zz5684 = New System.Windows.Forms.ToolStripSeparator()
        Me.mn1gameカード枚数指定Do_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn1gameカード枚数指定Do_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn1gameカード枚数指定Do_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn1gameカード枚数指定Do_4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn1gameカード枚数指定Do_5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn1gameカード枚数指定Do_6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.zz3333 = New System.Windows.Forms.ToolStripSeparator()
        Me.mn1gameヒント表示Do_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn1gameヒント表示Do_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn1gameヒント表示Do_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn1gameヒント表示Do_4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.zz3332 = New System.Windows.Forms.ToolStripSeparator()
        Me.mn1game自動実行カードショー = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn1game自動実行スイスイ = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn1game自動実行何もしない = New System.Windows.Forms.ToolStripMenuItem()
        Me.zz9963 = New System.Windows.Forms.ToolStripSeparator()
        Me.mn1gameこのアプリを終了 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn3opt = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn3optオプション設定Dlg表示 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn3optリングショー設定Dlg表示 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn3optサウンド設定Dlg表示 = New System.Windows.Forms.ToolStripMenuItem()
        Me.zz3289 = New System.Windows.Forms.ToolStripSeparator()
        Me.mn3optゲーム用カード型を切替 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn3optゲーム用カード型の切り替えグループ設定 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn3optゲーム用カード型の切り替え時間間隔 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn3optゲーム用カード型の切り替え時間間隔Do_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn3optゲーム用カード型の切り替え時間間隔Do_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn3optゲーム用カード型の切り替え時間間隔Do_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn3optゲーム用カード型の切り替え時間間隔Do_4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn3optゲーム用カード型の切り替え時間間隔Do_5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn3optゲーム用カード型の切り替え時間間隔Do_6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn3optゲーム用カード型の切り替え時間間隔Do_7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.zz4478 = New System.Windows.Forms.ToolStripSeparator()
        Me.mn3optユーザーカードの編集 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn500カードショー = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn510カードショー実行とオプション設定 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn515カードショー用カード型を設定 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu515セパレーター = New System.Windows.Forms.ToolStripSeparator()
        Me.mn520カードショーはループで実行 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn521カードショーは一回だけ実行 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu525セパレーター = New System.Windows.Forms.ToolStripSeparator()
        Me.mn530カードショー実行複数の混合 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn531ズーム = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn532ジャンプ = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn533スライド = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn534クルクル = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn535ストップ = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn536アチコチ = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn537ペタペタ = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn538スクスク = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn539フラフラ = New System.Windows.Forms.ToolStripMenuItem()
        Me.zz8542 = New System.Windows.Forms.ToolStripSeparator()
        Me.mn550カードショーループを停止 = New System.Windows.Forms.ToolStripMenuItem()
        Me.zz4821 = New System.Windows.Forms.ToolStripSeparator()
        Me.mn590このアプリを終了 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn8suiyula = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn8スイスイとユラユラを実行 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn8スイスイとユラユラすべて停止 = New System.Windows.Forms.ToolStripMenuItem()
        Me.zz5572 = New System.Windows.Forms.ToolStripSeparator()
        Me.mn8スイスイ実行 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn8スイスイ停止 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn8ユラユラ実行 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn8ユラユラ停止 = New System.Windows.Forms.ToolStripMenuItem()
        Me.zz9761 = New System.Windows.Forms.ToolStripSeparator()
        Me.mn8スイスイとユラユラを表示 = New System.Windows.Forms.ToolStripMenuItem()
        Me.zz8643 = New System.Windows.Forms.ToolStripSeparator()
        Me.mn8スイスイ画像を設定 = New System.Windows.Forms.ToolStripMenuItem()
        Me.zz6639 = New System.Windows.Forms.ToolStripSeparator()
        Me.mn8このアプリを終了 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn9help = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn9help使用方法アプリ専用 = New System.Windows.Forms.ToolStripMenuItem()
        Me.zz4455 = New System.Windows.Forms.ToolStripSeparator()
        Me.mn9help使用方法Webブラウザ = New System.Windows.Forms.ToolStripMenuItem()
        Me.zz5522 = New System.Windows.Forms.ToolStripSeparator()
        Me.mn9helpバージョン情報 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnbbb最大化 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnttt時間枚数 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TimEventOn = New System.Windows.Forms.Timer(Me.components)
        Me.pctBack = New System.Windows.Forms.PictureBox()
        Me.pctCardBmp = New System.Windows.Forms.PictureBox()
        Me.pct作業用 = New System.Windows.Forms.PictureBox()
        Me.pctCard = New System.Windows.Forms.PictureBox()
        Me.Timカード型変更 = New System.Windows.Forms.Timer(Me.components)
        Me.pnlゲーム結果 = New System.Windows.Forms.Panel()
        Me.lblHed = New System.Windows.Forms.Label()
        Me.lblTime = New System.Windows.Forms.Label()
        Me.lblMaisuu = New System.Windows.Forms.Label()
        Me.timゲーム時間 = New System.Windows.Forms.Timer(Me.components)
        Me.timTimer = New System.Windows.Forms.Timer(Me.components)
        CType(Me.pctメイン, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctCard00, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctCard01, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainMenu1.SuspendLayout()
        CType(Me.pctBack, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctCardBmp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pct作業用, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctCard, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlゲーム結果.SuspendLayout()
        Me.SuspendLayout()
        '
        'pctメイン
        '
        Me.pctメイン.BackColor = System.Drawing.SystemColors.Control
        Me.pctメイン.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pctメイン.Location = New System.Drawing.Point(394, 32)
        Me.pctメイン.Margin = New System.Windows.Forms.Padding(4)
        Me.pctメイン.Name = "pctメイン"
        Me.pctメイン.Size = New System.Drawing.Size(427, 407)
        Me.pctメイン.TabIndex = 1
        Me.pctメイン.TabStop = False
        Me.pctメイン.Visible = False
        '
        'pctCard00
        '
        Me.pctCard00.BackColor = System.Drawing.SystemColors.Control
        Me.pctCard00.Location = New System.Drawing.Point(360, 456)
        Me.pctCard00.Margin = New System.Windows.Forms.Padding(4)
        Me.pctCard00.Name = "pctCard00"
        Me.pctCard00.Size = New System.Drawing.Size(279, 177)
        Me.pctCard00.TabIndex = 4
        Me.pctCard00.TabStop = False
        Me.pctCard00.Visible = False
        '
        'pctCard01
        '
        Me.pctCard01.BackColor = System.Drawing.SystemColors.Control
        Me.pctCard01.Location = New System.Drawing.Point(435, 505)
        Me.pctCard01.Margin = New System.Windows.Forms.Padding(4)
        Me.pctCard01.Name = "pctCard01"
        Me.pctCard01.Size = New System.Drawing.Size(262, 173)
        Me.pctCard01.TabIndex = 5
        Me.pctCard01.TabStop = False
        Me.pctCard01.Visible = False
        '
        'MainMenu1
        '
        Me.MainMenu1.BackColor = System.Drawing.SystemColors.Control
        Me.MainMenu1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mn1game, Me.mn3opt, Me.mn500カードショー, Me.mn8suiyula, Me.mn9help, Me.mnbbb最大化, Me.mnttt時間枚数})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Padding = New System.Windows.Forms.Padding(7, 3, 0, 3)
        Me.MainMenu1.Size = New System.Drawing.Size(1169, 28)
        Me.MainMenu1.TabIndex = 20
        '
        'mn1game
        '
        Me.mn1game.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mn1gameゲームクリア, Me.zz6520, Me.mn1gameカード用ファイルを設定, Me.zz7520, Me.mn1gameゲーム背景画像ファイルを設定, Me.mn1gameゲーム背景画像の切り替え時間間隔, Me.mn1gameゲーム背景画像を次の画像に切り替え, Me.zz5684, Me.mn1gameカード枚数指定Do_1, Me.mn1gameカード枚数指定Do_2, Me.mn1gameカード枚数指定Do_3, Me.mn1gameカード枚数指定Do_4, Me.mn1gameカード枚数指定Do_5, Me.mn1gameカード枚数指定Do_6, Me.zz3333, Me.mn1gameヒント表示Do_1, Me.mn1gameヒント表示Do_2, Me.mn1gameヒント表示Do_3, Me.mn1gameヒント表示Do_4, Me.zz3332, Me.mn1game自動実行カードショー, Me.mn1game自動実行スイスイ, Me.mn1game自動実行何もしない, Me.zz9963, Me.mn1gameこのアプリを終了})
        Me.mn1game.Name = "mn1game"
        Me.mn1game.Size = New System.Drawing.Size(79, 22)
        Me.mn1game.Text = "ゲーム (&G)"
        '
        'mn1gameゲームクリア
        '
        Me.mn1gameゲームクリア.Name = "mn1gameゲームクリア"
        Me.mn1gameゲームクリア.Size = New System.Drawing.Size(322, 22)
        Me.mn1gameゲームクリア.Text = "ゲームクリア (&C)"
        '
        'zz6520
        '
        Me.zz6520.Name = "zz6520"
        Me.zz6520.Size = New System.Drawing.Size(319, 6)
        '
        'mn1gameカード用ファイルを設定
        '
        Me.mn1gameカード用ファイルを設定.Name = "mn1gameカード用ファイルを設定"
        Me.mn1gameカード用ファイルを設定.Size = New System.Drawing.Size(322, 22)
        Me.mn1gameカード用ファイルを設定.Text = "カード用ファイルを設定 (&D) ..."
        '
        'zz7520
        '
        Me.zz7520.Name = "zz7520"
        Me.zz7520.Size = New System.Drawing.Size(319, 6)
        '
        'mn1gameゲーム背景画像ファイルを設定
        '
        Me.mn1gameゲーム背景画像ファイルを設定.Name = "mn1gameゲーム背景画像ファイルを設定"
        Me.mn1gameゲーム背景画像ファイルを設定.Size = New System.Drawing.Size(322, 22)
        Me.mn1gameゲーム背景画像ファイルを設定.Text = "ゲーム背景画像ファイルを設定 (&O) ..."
        '
        'mn1gameゲーム背景画像の切り替え時間間隔
        '
        Me.mn1gameゲーム背景画像の切り替え時間間隔.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mn1gameゲーム背景画像の切り替え時間間隔Do_1, Me.mn1gameゲーム背景画像の切り替え時間間隔Do_2, Me.mn1gameゲーム背景画像の切り替え時間間隔Do_3, Me.mn1gameゲーム背景画像の切り替え時間間隔Do_4, Me.mn1gameゲーム背景画像の切り替え時間間隔Do_5})
        Me.mn1gameゲーム背景画像の切り替え時間間隔.Name = "mn1gameゲーム背景画像の切り替え時間間隔"
        Me.mn1gameゲーム背景画像の切り替え時間間隔.Size = New System.Drawing.Size(322, 22)
        Me.mn1gameゲーム背景画像の切り替え時間間隔.Text = "ゲーム背景画像の切り替え時間間隔"
        '
        'mn1gameゲーム背景画像の切り替え時間間隔Do_1
        '
        Me.mn1gameゲーム背景画像の切り替え時間間隔Do_1.Name = "mn1gameゲーム背景画像の切り替え時間間隔Do_1"
        Me.mn1gameゲーム背景画像の切り替え時間間隔Do_1.Size = New System.Drawing.Size(124, 22)
        Me.mn1gameゲーム背景画像の切り替え時間間隔Do_1.Text = "２０　秒"
        '
        'mn1gameゲーム背景画像の切り替え時間間隔Do_2
        '
        Me.mn1gameゲーム背景画像の切り替え時間間隔Do_2.Name = "mn1gameゲーム背景画像の切り替え時間間隔Do_2"
        Me.mn1gameゲーム背景画像の切り替え時間間隔Do_2.Size = New System.Drawing.Size(124, 22)
        Me.mn1gameゲーム背景画像の切り替え時間間隔Do_2.Text = "１　分"
        '
        'mn1gameゲーム背景画像の切り替え時間間隔Do_3
        '
        Me.mn1gameゲーム背景画像の切り替え時間間隔Do_3.Name = "mn1gameゲーム背景画像の切り替え時間間隔Do_3"
        Me.mn1gameゲーム背景画像の切り替え時間間隔Do_3.Size = New System.Drawing.Size(124, 22)
        Me.mn1gameゲーム背景画像の切り替え時間間隔Do_3.Text = "２　分"
        '
        'mn1gameゲーム背景画像の切り替え時間間隔Do_4
        '
        Me.mn1gameゲーム背景画像の切り替え時間間隔Do_4.Name = "mn1gameゲーム背景画像の切り替え時間間隔Do_4"
        Me.mn1gameゲーム背景画像の切り替え時間間隔Do_4.Size = New System.Drawing.Size(124, 22)
        Me.mn1gameゲーム背景画像の切り替え時間間隔Do_4.Text = "５　分"
        '
        'mn1gameゲーム背景画像の切り替え時間間隔Do_5
        '
        Me.mn1gameゲーム背景画像の切り替え時間間隔Do_5.Name = "mn1gameゲーム背景画像の切り替え時間間隔Do_5"
        Me.mn1gameゲーム背景画像の切り替え時間間隔Do_5.Size = New System.Drawing.Size(124, 22)
        Me.mn1gameゲーム背景画像の切り替え時間間隔Do_5.Text = "なし"
        '
        'mn1gameゲーム背景画像を次の画像に切り替え
        '
        Me.mn1gameゲーム背景画像を次の画像に切り替え.Name = "mn1gameゲーム背景画像を次の画像に切り替え"
        Me.mn1gameゲーム背景画像を次の画像に切り替え.Size = New System.Drawing.Size(322, 22)
        Me.mn1gameゲーム背景画像を次の画像に切り替え.Text = "ゲーム背景画像を次の画像に切り替え (&F)"
        '
        'zz5684
        '
        Me.zz5684.Name = "zz5684"
        Me.zz5684.Size = New System.Drawing.Size(319, 6)
        '
        'mn1gameカード枚数指定Do_1
        '
        Me.mn1gameカード枚数指定Do_1.Name = "mn1gameカード枚数指定Do_1"
        Me.mn1gameカード枚数指定Do_1.Size = New System.Drawing.Size(322, 22)
        Me.mn1gameカード枚数指定Do_1.Tag = "20"
        Me.mn1gameカード枚数指定Do_1.Text = "カードを配る　２０ 枚 (&1)"
        '
        'mn1gameカード枚数指定Do_2
        '
        Me.mn1gameカード枚数指定Do_2.Name = "mn1gameカード枚数指定Do_2"
        Me.mn1gameカード枚数指定Do_2.Size = New System.Drawing.Size(322, 22)
        Me.mn1gameカード枚数指定Do_2.Tag = "30"
        Me.mn1gameカード枚数指定Do_2.Text = "　　　　　　　３０ 枚 (&2)"
        '
        'mn1gameカード枚数指定Do_3
        '
        Me.mn1gameカード枚数指定Do_3.Name = "mn1gameカード枚数指定Do_3"
        Me.mn1gameカード枚数指定Do_3.Size = New System.Drawing.Size(322, 22)
        Me.mn1gameカード枚数指定Do_3.Tag = "50"
        Me.mn1gameカード枚数指定Do_3.Text = "　　　　　　　５０ 枚 (&3)"
        '
        'mn1gameカード枚数指定Do_4
        '
        Me.mn1gameカード枚数指定Do_4.Name = "mn1gameカード枚数指定Do_4"
        Me.mn1gameカード枚数指定Do_4.Size = New System.Drawing.Size(322, 22)
        Me.mn1gameカード枚数指定Do_4.Tag = "70"
        Me.mn1gameカード枚数指定Do_4.Text = "　　　　　　　７０ 枚 (&4)"
        '
        'mn1gameカード枚数指定Do_5
        '
        Me.mn1gameカード枚数指定Do_5.Name = "mn1gameカード枚数指定Do_5"
        Me.mn1gameカード枚数指定Do_5.Size = New System.Drawing.Size(322, 22)
        Me.mn1gameカード枚数指定Do_5.Tag = "92"
        Me.mn1gameカード枚数指定Do_5.Text = "　　　　　　　９２ 枚 (&5)"
        '
        'mn1gameカード枚数指定Do_6
        '
        Me.mn1gameカード枚数指定Do_6.Name = "mn1gameカード枚数指定Do_6"
        Me.mn1gameカード枚数指定Do_6.Size = New System.Drawing.Size(322, 22)
        Me.mn1gameカード枚数指定Do_6.Tag = "168"
        Me.mn1gameカード枚数指定Do_6.Text = "　　　　　　　１６８ 枚 (&6)"
        '
        'zz3333
        '
        Me.zz3333.Name = "zz3333"
        Me.zz3333.Size = New System.Drawing.Size(319, 6)
        '
        'mn1gameヒント表示Do_1
        '
        Me.mn1gameヒント表示Do_1.Name = "mn1gameヒント表示Do_1"
        Me.mn1gameヒント表示Do_1.Size = New System.Drawing.Size(322, 22)
        Me.mn1gameヒント表示Do_1.Tag = "1"
        Me.mn1gameヒント表示Do_1.Text = "カード文字を　　表示しない (&N)"
        '
        'mn1gameヒント表示Do_2
        '
        Me.mn1gameヒント表示Do_2.Name = "mn1gameヒント表示Do_2"
        Me.mn1gameヒント表示Do_2.Size = New System.Drawing.Size(322, 22)
        Me.mn1gameヒント表示Do_2.Tag = "2"
        Me.mn1gameヒント表示Do_2.Text = "　　　　　　　　すこし表示 (&S)"
        '
        'mn1gameヒント表示Do_3
        '
        Me.mn1gameヒント表示Do_3.Name = "mn1gameヒント表示Do_3"
        Me.mn1gameヒント表示Do_3.Size = New System.Drawing.Size(322, 22)
        Me.mn1gameヒント表示Do_3.Tag = "3"
        Me.mn1gameヒント表示Do_3.Text = "　　　　　　　　かなり表示 (&M)"
        '
        'mn1gameヒント表示Do_4
        '
        Me.mn1gameヒント表示Do_4.Name = "mn1gameヒント表示Do_4"
        Me.mn1gameヒント表示Do_4.Size = New System.Drawing.Size(322, 22)
        Me.mn1gameヒント表示Do_4.Tag = "4"
        Me.mn1gameヒント表示Do_4.Text = "　　　　　　　　すべて表示 (&L)"
        '
        'zz3332
        '
        Me.zz3332.Name = "zz3332"
        Me.zz3332.Size = New System.Drawing.Size(319, 6)
        '
        'mn1game自動実行カードショー
        '
        Me.mn1game自動実行カードショー.Name = "mn1game自動実行カードショー"
        Me.mn1game自動実行カードショー.Size = New System.Drawing.Size(322, 22)
        Me.mn1game自動実行カードショー.Text = "ゲーム終了時にカードショーを自動実行  (&W)"
        '
        'mn1game自動実行スイスイ
        '
        Me.mn1game自動実行スイスイ.Name = "mn1game自動実行スイスイ"
        Me.mn1game自動実行スイスイ.Size = New System.Drawing.Size(322, 22)
        Me.mn1game自動実行スイスイ.Text = "ゲーム終了時にスイスイを自動実行 (&Y)"
        '
        'mn1game自動実行何もしない
        '
        Me.mn1game自動実行何もしない.Name = "mn1game自動実行何もしない"
        Me.mn1game自動実行何もしない.Size = New System.Drawing.Size(322, 22)
        Me.mn1game自動実行何もしない.Text = "ゲーム終了時に何もしない (&X)"
        '
        'zz9963
        '
        Me.zz9963.Name = "zz9963"
        Me.zz9963.Size = New System.Drawing.Size(319, 6)
        '
        'mn1gameこのアプリを終了
        '
        Me.mn1gameこのアプリを終了.Name = "mn1gameこのアプリを終了"
        Me.mn1gameこのアプリを終了.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.mn1gameこのアプリを終了.Size = New System.Drawing.Size(322, 22)
        Me.mn1gameこのアプリを終了.Text = "このアプリを終了 (&Z)"
        '
        'mn3opt
        '
        Me.mn3opt.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mn3optオプション設定Dlg表示, Me.mn3optリングショー設定Dlg表示, Me.mn3optサウンド設定Dlg表示, Me.zz3289, Me.mn3optゲーム用カード型を切替, Me.mn3optゲーム用カード型の切り替えグループ設定, Me.mn3optゲーム用カード型の切り替え時間間隔, Me.zz4478, Me.mn3optユーザーカードの編集})
        Me.mn3opt.Name = "mn3opt"
        Me.mn3opt.Size = New System.Drawing.Size(103, 22)
        Me.mn3opt.Text = "オプション (&O)"
        '
        'mn3optオプション設定Dlg表示
        '
        Me.mn3optオプション設定Dlg表示.Name = "mn3optオプション設定Dlg表示"
        Me.mn3optオプション設定Dlg表示.Size = New System.Drawing.Size(351, 22)
        Me.mn3optオプション設定Dlg表示.Text = "オプション設定 (&O) ..."
        '
        'mn3optリングショー設定Dlg表示
        '
        Me.mn3optリングショー設定Dlg表示.Name = "mn3optリングショー設定Dlg表示"
        Me.mn3optリングショー設定Dlg表示.Size = New System.Drawing.Size(351, 22)
        Me.mn3optリングショー設定Dlg表示.Text = "リングショー設定 (&R) ..."
        '
        'mn3optサウンド設定Dlg表示
        '
        Me.mn3optサウンド設定Dlg表示.Name = "mn3optサウンド設定Dlg表示"
        Me.mn3optサウンド設定Dlg表示.Size = New System.Drawing.Size(351, 22)
        Me.mn3optサウンド設定Dlg表示.Text = "サウンド設定 (&S) ..."
        '
        'zz3289
        '
        Me.zz3289.Name = "zz3289"
        Me.zz3289.Size = New System.Drawing.Size(348, 6)
        '
        'mn3optゲーム用カード型を切替
        '
        Me.mn3optゲーム用カード型を切替.Name = "mn3optゲーム用カード型を切替"
        Me.mn3optゲーム用カード型を切替.Size = New System.Drawing.Size(351, 22)
        Me.mn3optゲーム用カード型を切替.Text = "ゲーム用カード型を切替 (&F) ..."
        '
        'mn3optゲーム用カード型の切り替えグループ設定
        '
        Me.mn3optゲーム用カード型の切り替えグループ設定.Name = "mn3optゲーム用カード型の切り替えグループ設定"
        Me.mn3optゲーム用カード型の切り替えグループ設定.Size = New System.Drawing.Size(351, 22)
        Me.mn3optゲーム用カード型の切り替えグループ設定.Text = "ゲーム用カード型の切り替えグループ設定  (&D)  ..."
        '
        'mn3optゲーム用カード型の切り替え時間間隔
        '
        Me.mn3optゲーム用カード型の切り替え時間間隔.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mn3optゲーム用カード型の切り替え時間間隔Do_1, Me.mn3optゲーム用カード型の切り替え時間間隔Do_2, Me.mn3optゲーム用カード型の切り替え時間間隔Do_3, Me.mn3optゲーム用カード型の切り替え時間間隔Do_4, Me.mn3optゲーム用カード型の切り替え時間間隔Do_5, Me.mn3optゲーム用カード型の切り替え時間間隔Do_6, Me.mn3optゲーム用カード型の切り替え時間間隔Do_7})
        Me.mn3optゲーム用カード型の切り替え時間間隔.Name = "mn3optゲーム用カード型の切り替え時間間隔"
        Me.mn3optゲーム用カード型の切り替え時間間隔.Size = New System.Drawing.Size(351, 22)
        Me.mn3optゲーム用カード型の切り替え時間間隔.Text = "ゲーム用カード型の切り替え時間間隔"
        '
        'mn3optゲーム用カード型の切り替え時間間隔Do_1
        '
        Me.mn3optゲーム用カード型の切り替え時間間隔Do_1.Name = "mn3optゲーム用カード型の切り替え時間間隔Do_1"
        Me.mn3optゲーム用カード型の切り替え時間間隔Do_1.Size = New System.Drawing.Size(136, 22)
        Me.mn3optゲーム用カード型の切り替え時間間隔Do_1.Text = "１０　秒"
        '
        'mn3optゲーム用カード型の切り替え時間間隔Do_2
        '
        Me.mn3optゲーム用カード型の切り替え時間間隔Do_2.Name = "mn3optゲーム用カード型の切り替え時間間隔Do_2"
        Me.mn3optゲーム用カード型の切り替え時間間隔Do_2.Size = New System.Drawing.Size(136, 22)
        Me.mn3optゲーム用カード型の切り替え時間間隔Do_2.Text = "２０　秒"
        '
        'mn3optゲーム用カード型の切り替え時間間隔Do_3
        '
        Me.mn3optゲーム用カード型の切り替え時間間隔Do_3.Name = "mn3optゲーム用カード型の切り替え時間間隔Do_3"
        Me.mn3optゲーム用カード型の切り替え時間間隔Do_3.Size = New System.Drawing.Size(136, 22)
        Me.mn3optゲーム用カード型の切り替え時間間隔Do_3.Text = "３０　秒"
        '
        'mn3optゲーム用カード型の切り替え時間間隔Do_4
        '
        Me.mn3optゲーム用カード型の切り替え時間間隔Do_4.Name = "mn3optゲーム用カード型の切り替え時間間隔Do_4"
        Me.mn3optゲーム用カード型の切り替え時間間隔Do_4.Size = New System.Drawing.Size(136, 22)
        Me.mn3optゲーム用カード型の切り替え時間間隔Do_4.Text = "１　　分"
        '
        'mn3optゲーム用カード型の切り替え時間間隔Do_5
        '
        Me.mn3optゲーム用カード型の切り替え時間間隔Do_5.Name = "mn3optゲーム用カード型の切り替え時間間隔Do_5"
        Me.mn3optゲーム用カード型の切り替え時間間隔Do_5.Size = New System.Drawing.Size(136, 22)
        Me.mn3optゲーム用カード型の切り替え時間間隔Do_5.Text = "２　　分"
        '
        'mn3optゲーム用カード型の切り替え時間間隔Do_6
        '
        Me.mn3optゲーム用カード型の切り替え時間間隔Do_6.Name = "mn3optゲーム用カード型の切り替え時間間隔Do_6"
        Me.mn3optゲーム用カード型の切り替え時間間隔Do_6.Size = New System.Drawing.Size(136, 22)
        Me.mn3optゲーム用カード型の切り替え時間間隔Do_6.Text = "３　　分"
        '
        'mn3optゲーム用カード型の切り替え時間間隔Do_7
        '
        Me.mn3optゲーム用カード型の切り替え時間間隔Do_7.Name = "mn3optゲーム用カード型の切り替え時間間隔Do_7"
        Me.mn3optゲーム用カード型の切り替え時間間隔Do_7.Size = New System.Drawing.Size(136, 22)
        Me.mn3optゲーム用カード型の切り替え時間間隔Do_7.Text = "切替しない"
        '
        'zz4478
        '
        Me.zz4478.Name = "zz4478"
        Me.zz4478.Size = New System.Drawing.Size(348, 6)
        '
        'mn3optユーザーカードの編集
        '
        Me.mn3optユーザーカードの編集.Name = "mn3optユーザーカードの編集"
        Me.mn3optユーザーカードの編集.Size = New System.Drawing.Size(351, 22)
        Me.mn3optユーザーカードの編集.Text = "●ユーザーカードの編集  (&U)  ..."
        '
        'mn500カードショー
        '
        Me.mn500カードショー.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mn510カードショー実行とオプション設定, Me.mn515カードショー用カード型を設定, Me.mnu515セパレーター, Me.mn520カードショーはループで実行, Me.mn521カードショーは一回だけ実行, Me.mnu525セパレーター, Me.mn530カードショー実行複数の混合, Me.mn531ズーム, Me.mn532ジャンプ, Me.mn533スライド, Me.mn534クルクル, Me.mn535ストップ, Me.mn536アチコチ, Me.mn537ペタペタ, Me.mn538スクスク, Me.mn539フラフラ, Me.zz8542, Me.mn550カードショーループを停止, Me.zz4821, Me.mn590このアプリを終了})
        Me.mn500カードショー.Name = "mn500カードショー"
        Me.mn500カードショー.Size = New System.Drawing.Size(118, 22)
        Me.mn500カードショー.Text = "カードショー (&W)"
        '
        'mn510カードショー実行とオプション設定
        '
        Me.mn510カードショー実行とオプション設定.Name = "mn510カードショー実行とオプション設定"
        Me.mn510カードショー実行とオプション設定.Size = New System.Drawing.Size(322, 22)
        Me.mn510カードショー実行とオプション設定.Text = "カードショー実行とオプション設定  (&O)  ..."
        '
        'mn515カードショー用カード型を設定
        '
        Me.mn515カードショー用カード型を設定.Name = "mn515カードショー用カード型を設定"
        Me.mn515カードショー用カード型を設定.Size = New System.Drawing.Size(322, 22)
        Me.mn515カードショー用カード型を設定.Text = "カードショー用カード型を設定  (&D)  ..."
        '
        'mnu515セパレーター
        '
        Me.mnu515セパレーター.Name = "mnu515セパレーター"
        Me.mnu515セパレーター.Size = New System.Drawing.Size(319, 6)
        '
        'mn520カードショーはループで実行
        '
        Me.mn520カードショーはループで実行.Name = "mn520カードショーはループで実行"
        Me.mn520カードショーはループで実行.Size = New System.Drawing.Size(322, 22)
        Me.mn520カードショーはループで実行.Text = "カードショーは　　    ループで実行  (&2)"
        '
        'mn521カードショーは一回だけ実行
        '
        Me.mn521カードショーは一回だけ実行.Name = "mn521カードショーは一回だけ実行"
        Me.mn521カードショーは一回だけ実行.Size = New System.Drawing.Size(322, 22)
        Me.mn521カードショーは一回だけ実行.Text = "                              １ 回だけ実行  (&1)"
        '
        'mnu525セパレーター
        '
        Me.mnu525セパレーター.Name = "mnu525セパレーター"
        Me.mnu525セパレーター.Size = New System.Drawing.Size(319, 6)
        '
        'mn530カードショー実行複数の混合
        '
        Me.mn530カードショー実行複数の混合.Name = "mn530カードショー実行複数の混合"
        Me.mn530カードショー実行複数の混合.Size = New System.Drawing.Size(322, 22)
        Me.mn530カードショー実行複数の混合.Text = "カードショー開始　　複数の混合モード  (&W)"
        '
        'mn531ズーム
        '
        Me.mn531ズーム.Name = "mn531ズーム"
        Me.mn531ズーム.Size = New System.Drawing.Size(322, 22)
        Me.mn531ズーム.Text = "　　　　　　　　      ズーム  (&M)"
        '
        'mn532ジャンプ
        '
        Me.mn532ジャンプ.Name = "mn532ジャンプ"
        Me.mn532ジャンプ.Size = New System.Drawing.Size(322, 22)
        Me.mn532ジャンプ.Text = "　　　　　　　　      ジャンプ  (&J)"
        '
        'mn533スライド
        '
        Me.mn533スライド.Name = "mn533スライド"
        Me.mn533スライド.Size = New System.Drawing.Size(322, 22)
        Me.mn533スライド.Text = "　　　　　　　　      スライド  (&S)"
        '
        'mn534クルクル
        '
        Me.mn534クルクル.Name = "mn534クルクル"
        Me.mn534クルクル.Size = New System.Drawing.Size(322, 22)
        Me.mn534クルクル.Text = "　　　　　　　　      クルクル  (&K)"
        '
        'mn535ストップ
        '
        Me.mn535ストップ.Name = "mn535ストップ"
        Me.mn535ストップ.Size = New System.Drawing.Size(322, 22)
        Me.mn535ストップ.Text = "　　　　　　　　      ストップ  (&T)"
        '
        'mn536アチコチ
        '
        Me.mn536アチコチ.Name = "mn536アチコチ"
        Me.mn536アチコチ.Size = New System.Drawing.Size(322, 22)
        Me.mn536アチコチ.Text = "　　　　　　　　      アチコチ  (&X)"
        '
        'mn537ペタペタ
        '
        Me.mn537ペタペタ.Name = "mn537ペタペタ"
        Me.mn537ペタペタ.Size = New System.Drawing.Size(322, 22)
        Me.mn537ペタペタ.Text = "　　　　　　　　      ペタペタ  (&P)"
        '
        'mn538スクスク
        '
        Me.mn538スクスク.Name = "mn538スクスク"
        Me.mn538スクスク.Size = New System.Drawing.Size(322, 22)
        Me.mn538スクスク.Text = "　　　　　　　　      スクスク  (&U)"
        '
        'mn539フラフラ
        '
        Me.mn539フラフラ.Name = "mn539フラフラ"
        Me.mn539フラフラ.Size = New System.Drawing.Size(322, 22)
        Me.mn539フラフラ.Text = "　　　　　　　　     フラフラ  (&Y)"
        '
        'zz8542
        '
        Me.zz8542.Name = "zz8542"
        Me.zz8542.Size = New System.Drawing.Size(319, 6)
        '
        'mn550カードショーループを停止
        '
        Me.mn550カードショーループを停止.Enabled = False
        Me.mn550カードショーループを停止.Name = "mn550カードショーループを停止"
        Me.mn550カードショーループを停止.Size = New System.Drawing.Size(322, 22)
        Me.mn550カードショーループを停止.Text = "カードショーループを停止  (&9)"
        '
        'zz4821
        '
        Me.zz4821.Name = "zz4821"
        Me.zz4821.Size = New System.Drawing.Size(319, 6)
        '
        'mn590このアプリを終了
        '
        Me.mn590このアプリを終了.Name = "mn590このアプリを終了"
        Me.mn590このアプリを終了.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.mn590このアプリを終了.Size = New System.Drawing.Size(322, 22)
        Me.mn590このアプリを終了.Text = "このアプリを終了 (&Z)"
        '
        'mn8suiyula
        '
        Me.mn8suiyula.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mn8スイスイとユラユラを実行, Me.mn8スイスイとユラユラすべて停止, Me.zz5572, Me.mn8スイスイ実行, Me.mn8スイスイ停止, Me.mn8ユラユラ実行, Me.mn8ユラユラ停止, Me.zz9761, Me.mn8スイスイとユラユラを表示, Me.zz8643, Me.mn8スイスイ画像を設定, Me.zz6639, Me.mn8このアプリを終了})
        Me.mn8suiyula.Name = "mn8suiyula"
        Me.mn8suiyula.Size = New System.Drawing.Size(150, 22)
        Me.mn8suiyula.Text = "スイスイとユラユラ (&S)"
        '
        'mn8スイスイとユラユラを実行
        '
        Me.mn8スイスイとユラユラを実行.Name = "mn8スイスイとユラユラを実行"
        Me.mn8スイスイとユラユラを実行.Size = New System.Drawing.Size(266, 22)
        Me.mn8スイスイとユラユラを実行.Text = "スイスイとユラユラを実行 (&A)"
        '
        'mn8スイスイとユラユラすべて停止
        '
        Me.mn8スイスイとユラユラすべて停止.Name = "mn8スイスイとユラユラすべて停止"
        Me.mn8スイスイとユラユラすべて停止.Size = New System.Drawing.Size(266, 22)
        Me.mn8スイスイとユラユラすべて停止.Text = "スイスイとユラユラすべて停止 (&B)"
        Me.mn8スイスイとユラユラすべて停止.Visible = False
        '
        'zz5572
        '
        Me.zz5572.Name = "zz5572"
        Me.zz5572.Size = New System.Drawing.Size(263, 6)
        '
        'mn8スイスイ実行
        '
        Me.mn8スイスイ実行.Name = "mn8スイスイ実行"
        Me.mn8スイスイ実行.Size = New System.Drawing.Size(266, 22)
        Me.mn8スイスイ実行.Text = "スイスイ実行 (&S)"
        '
        'mn8スイスイ停止
        '
        Me.mn8スイスイ停止.Name = "mn8スイスイ停止"
        Me.mn8スイスイ停止.Size = New System.Drawing.Size(266, 22)
        Me.mn8スイスイ停止.Text = "スイスイ停止 (&T)"
        Me.mn8スイスイ停止.Visible = False
        '
        'mn8ユラユラ実行
        '
        Me.mn8ユラユラ実行.Name = "mn8ユラユラ実行"
        Me.mn8ユラユラ実行.Size = New System.Drawing.Size(266, 22)
        Me.mn8ユラユラ実行.Text = "ユラユラ実行 (&U)"
        '
        'mn8ユラユラ停止
        '
        Me.mn8ユラユラ停止.Name = "mn8ユラユラ停止"
        Me.mn8ユラユラ停止.Size = New System.Drawing.Size(266, 22)
        Me.mn8ユラユラ停止.Text = "ユラユラ停止 (&W)"
        Me.mn8ユラユラ停止.Visible = False
        '
        'zz9761
        '
        Me.zz9761.Name = "zz9761"
        Me.zz9761.Size = New System.Drawing.Size(263, 6)
        '
        'mn8スイスイとユラユラを表示
        '
        Me.mn8スイスイとユラユラを表示.Name = "mn8スイスイとユラユラを表示"
        Me.mn8スイスイとユラユラを表示.Size = New System.Drawing.Size(266, 22)
        Me.mn8スイスイとユラユラを表示.Text = "スイスイとユラユラを表示 (&O) ..."
        '
        'zz8643
        '
        Me.zz8643.Name = "zz8643"
        Me.zz8643.Size = New System.Drawing.Size(263, 6)
        '
        'mn8スイスイ画像を設定
        '
        Me.mn8スイスイ画像を設定.Name = "mn8スイスイ画像を設定"
        Me.mn8スイスイ画像を設定.Size = New System.Drawing.Size(266, 22)
        Me.mn8スイスイ画像を設定.Text = "スイスイ用ファイルを設定 (&P) ..."
        '
        'zz6639
        '
        Me.zz6639.Name = "zz6639"
        Me.zz6639.Size = New System.Drawing.Size(263, 6)
        '
        'mn8このアプリを終了
        '
        Me.mn8このアプリを終了.Name = "mn8このアプリを終了"
        Me.mn8このアプリを終了.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.mn8このアプリを終了.Size = New System.Drawing.Size(266, 22)
        Me.mn8このアプリを終了.Text = "このアプリを終了 (&Z)"
        '
        'mn9help
        '
        Me.mn9help.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mn9help使用方法アプリ専用, Me.zz4455, Me.mn9help使用方法Webブラウザ, Me.zz5522, Me.mn9helpバージョン情報})
        Me.mn9help.Name = "mn9help"
        Me.mn9help.Size = New System.Drawing.Size(79, 22)
        Me.mn9help.Text = "ヘルプ (&H)"
        '
        'mn9help使用方法アプリ専用
        '
        Me.mn9help使用方法アプリ専用.Name = "mn9help使用方法アプリ専用"
        Me.mn9help使用方法アプリ専用.Size = New System.Drawing.Size(303, 22)
        Me.mn9help使用方法アプリ専用.Text = "ヘルプ　アプリ専用ウインドウ (&O) ..."
        '
        'zz4455
        '
        Me.zz4455.Name = "zz4455"
        Me.zz4455.Size = New System.Drawing.Size(300, 6)
        '
        'mn9help使用方法Webブラウザ
        '
        Me.mn9help使用方法Webブラウザ.Name = "mn9help使用方法Webブラウザ"
        Me.mn9help使用方法Webブラウザ.Size = New System.Drawing.Size(303, 22)
        Me.mn9help使用方法Webブラウザ.Text = "ヘルプ　Web ブラウザ共用で使用 (&W) ..."
        '
        'zz5522
        '
        Me.zz5522.Name = "zz5522"
        Me.zz5522.Size = New System.Drawing.Size(300, 6)
        '
        'mn9helpバージョン情報
        '
        Me.mn9helpバージョン情報.Name = "mn9helpバージョン情報"
        Me.mn9helpバージョン情報.Size = New System.Drawing.Size(303, 22)
        Me.mn9helpバージョン情報.Text = "バージョン情報 (&A) ..."
        '
        'mnbbb最大化
        '
        Me.mnbbb最大化.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.mnbbb最大化.Name = "mnbbb最大化"
        Me.mnbbb最大化.Size = New System.Drawing.Size(88, 22)
        Me.mnbbb最大化.Text = "＜ 最大化 ＞"
        '
        'mnttt時間枚数
        '
        Me.mnttt時間枚数.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.mnttt時間枚数.ForeColor = System.Drawing.Color.Red
        Me.mnttt時間枚数.Name = "mnttt時間枚数"
        Me.mnttt時間枚数.Size = New System.Drawing.Size(100, 22)
        Me.mnttt時間枚数.Text = "[ 枚数と時間 ]"
        '
        'TimEventOn
        '
        Me.TimEventOn.Interval = 300
        '
        'pctBack
        '
        Me.pctBack.BackColor = System.Drawing.SystemColors.Control
        Me.pctBack.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pctBack.Location = New System.Drawing.Point(706, 54)
        Me.pctBack.Margin = New System.Windows.Forms.Padding(4)
        Me.pctBack.Name = "pctBack"
        Me.pctBack.Size = New System.Drawing.Size(427, 407)
        Me.pctBack.TabIndex = 21
        Me.pctBack.TabStop = False
        Me.pctBack.Visible = False
        '
        'pctCardBmp
        '
        Me.pctCardBmp.BackColor = System.Drawing.SystemColors.Control
        Me.pctCardBmp.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pctCardBmp.Location = New System.Drawing.Point(39, 205)
        Me.pctCardBmp.Margin = New System.Windows.Forms.Padding(4)
        Me.pctCardBmp.Name = "pctCardBmp"
        Me.pctCardBmp.Size = New System.Drawing.Size(309, 188)
        Me.pctCardBmp.TabIndex = 22
        Me.pctCardBmp.TabStop = False
        Me.pctCardBmp.Visible = False
        '
        'pct作業用
        '
        Me.pct作業用.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me.pct作業用.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pct作業用.Location = New System.Drawing.Point(759, 389)
        Me.pct作業用.Margin = New System.Windows.Forms.Padding(4)
        Me.pct作業用.Name = "pct作業用"
        Me.pct作業用.Size = New System.Drawing.Size(348, 253)
        Me.pct作業用.TabIndex = 23
        Me.pct作業用.TabStop = False
        Me.pct作業用.Visible = False
        '
        'pctCard
        '
        Me.pctCard.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.pctCard.Location = New System.Drawing.Point(39, 413)
        Me.pctCard.Margin = New System.Windows.Forms.Padding(4)
        Me.pctCard.Name = "pctCard"
        Me.pctCard.Size = New System.Drawing.Size(309, 184)
        Me.pctCard.TabIndex = 24
        Me.pctCard.TabStop = False
        Me.pctCard.Visible = False
        '
        'Timカード型変更
        '
        Me.Timカード型変更.Interval = 1000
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
        Me.pnlゲーム結果.TabIndex = 25
        Me.pnlゲーム結果.Visible = False
        '
        'lblHed
        '
        Me.lblHed.AutoSize = True
        Me.lblHed.Font = New System.Drawing.Font("メイリオ", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHed.ForeColor = System.Drawing.Color.White
        Me.lblHed.Location = New System.Drawing.Point(13, 13)
        Me.lblHed.Name = "lblHed"
        Me.lblHed.Size = New System.Drawing.Size(259, 28)
        Me.lblHed.TabIndex = 6
        Me.lblHed.Text = "ゲーム終了　データーの表示"
        '
        'lblTime
        '
        Me.lblTime.AutoSize = True
        Me.lblTime.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblTime.ForeColor = System.Drawing.Color.Yellow
        Me.lblTime.Location = New System.Drawing.Point(13, 74)
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Size = New System.Drawing.Size(250, 24)
        Me.lblTime.TabIndex = 5
        Me.lblTime.Text = "ゲーム使用時間　　００分００秒"
        '
        'lblMaisuu
        '
        Me.lblMaisuu.AutoSize = True
        Me.lblMaisuu.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMaisuu.ForeColor = System.Drawing.Color.Yellow
        Me.lblMaisuu.Location = New System.Drawing.Point(13, 46)
        Me.lblMaisuu.Name = "lblMaisuu"
        Me.lblMaisuu.Size = New System.Drawing.Size(218, 24)
        Me.lblMaisuu.TabIndex = 4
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
        Me.Controls.Add(Me.pctCard)
        Me.Controls.Add(Me.pct作業用)
        Me.Controls.Add(Me.pctCardBmp)
        Me.Controls.Add(Me.pctBack)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.pctCard01)
        Me.Controls.Add(Me.pctCard00)
        Me.Controls.Add(Me.pctメイン)
        Me.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "かなカナ"
        CType(Me.pctメイン, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctCard00, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctCard01, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        CType(Me.pctBack, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctCardBmp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pct作業用, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctCard, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlゲーム結果.ResumeLayout(False)
        Me.pnlゲーム結果.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
