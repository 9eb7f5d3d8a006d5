Partial Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Windows フォーム デザイナーで生成されたコード "

    '注意: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    '     Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.mn1game = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn1gamゲームを開始 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn1gamゲームストップ = New System.Windows.Forms.ToolStripMenuItem()
        Me.zz9758 = New System.Windows.Forms.ToolStripSeparator()
        Me.mn1gamミックスモードの設定 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mn1gam基本モードDo_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn1gam基本モードDo_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn1gam基本モードDo_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn1gam基本モードDo_4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn1gam基本モードDo_5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn1gam基本モードDo_6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn1gam基本モードDo_7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn1gam基本モードDo_8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mn1gamカード枚数Do_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn1gamカード枚数Do_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn1gamカード枚数Do_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn1gamカード枚数Do_4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn1gamカード枚数Do_5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn1gamカード枚数Do_6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn1gamカード枚数Do_7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.zz6325 = New System.Windows.Forms.ToolStripSeparator()
        Me.mn1gameこのアプリを終了 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn3opt = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn3optオプション設定Dlg表示 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn3optゲーム用カード型を設定 = New System.Windows.Forms.ToolStripMenuItem()
        Me.zz7563 = New System.Windows.Forms.ToolStripSeparator()
        Me.mn3optサウンド設定Dlg表示 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn3opt色とフォントの設定 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn3optアイコンモードのアイコン設定 = New System.Windows.Forms.ToolStripMenuItem()
        Me.zz4769 = New System.Windows.Forms.ToolStripSeparator()
        Me.mn3optユーザーカードの編集 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn5背景画像 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn5背景画像の動かし方 = New System.Windows.Forms.ToolStripMenuItem()
        Me.zz4758 = New System.Windows.Forms.ToolStripSeparator()
        Me.mn5背景画像のファイルを設定 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mn5ゲーム背景画像を表示する = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn5ゲーム背景画像の切り替え時間間隔 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn5ゲーム背景画像の切り替え時間間隔Do_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn5ゲーム背景画像の切り替え時間間隔Do_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn5ゲーム背景画像の切り替え時間間隔Do_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn5ゲーム背景画像の切り替え時間間隔Do_4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn5ゲーム背景画像の切り替え時間間隔Do_5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn5ゲーム背景画像を次の画像に切り替え = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn9help = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn9help使用方法アプリ専用 = New System.Windows.Forms.ToolStripMenuItem()
        Me.zz1002 = New System.Windows.Forms.ToolStripSeparator()
        Me.mn9help使用方法Webブラウザ = New System.Windows.Forms.ToolStripMenuItem()
        Me.zz4512 = New System.Windows.Forms.ToolStripSeparator()
        Me.mn9helpバージョン情報 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnaaa探すカードを変更 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnbbb最大化 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnttt時間枚数 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuvvvおまかせ = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuwwwオートモード開始 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TimEventOn = New System.Windows.Forms.Timer(Me.components)
        Me.pct文字画像用 = New System.Windows.Forms.PictureBox()
        Me.pct現在のカード = New System.Windows.Forms.PictureBox()
        Me.pctメイン = New System.Windows.Forms.PictureBox()
        Me.pnlゲーム結果 = New System.Windows.Forms.Panel()
        Me.lblHed = New System.Windows.Forms.Label()
        Me.lblTime = New System.Windows.Forms.Label()
        Me.lblMaisuu = New System.Windows.Forms.Label()
        Me.timゲーム時間 = New System.Windows.Forms.Timer(Me.components)
        Me.pnlオートモード = New System.Windows.Forms.Panel()
        Me.lblオートモードTimeSpan = New System.Windows.Forms.Label()
        Me.btnオートモード遅く = New System.Windows.Forms.Button()
        Me.btnオートモード早く = New System.Windows.Forms.Button()
        Me.btnオートモード停止 = New System.Windows.Forms.Button()
        Me.zz3625 = New System.Windows.Forms.Label()
        Me.timオートモード = New System.Windows.Forms.Timer(Me.components)
        Me.MainMenu1.SuspendLayout()
        CType(Me.pct文字画像用, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pct現在のカード, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctメイン, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlゲーム結果.SuspendLayout()
        Me.pnlオートモード.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.BackColor = System.Drawing.SystemColors.Control
        Me.MainMenu1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mn1game, Me.mn3opt, Me.mn5背景画像, Me.mn9help, Me.mnaaa探すカードを変更, Me.mnbbb最大化, Me.mnttt時間枚数, Me.mnuvvvおまかせ, Me.mnuwwwオートモード開始})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Padding = New System.Windows.Forms.Padding(7, 3, 0, 3)
        Me.MainMenu1.Size = New System.Drawing.Size(1254, 28)
        Me.MainMenu1.TabIndex = 20
        '
        'mn1game
        '
        Me.mn1game.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mn1gamゲームを開始, Me.mn1gamゲームストップ, Me.zz9758, Me.mn1gamミックスモードの設定, Me.ToolStripSeparator1, Me.mn1gam基本モードDo_1, Me.mn1gam基本モードDo_2, Me.mn1gam基本モードDo_3, Me.mn1gam基本モードDo_4, Me.mn1gam基本モードDo_5, Me.mn1gam基本モードDo_6, Me.mn1gam基本モードDo_7, Me.mn1gam基本モードDo_8, Me.ToolStripSeparator2, Me.mn1gamカード枚数Do_1, Me.mn1gamカード枚数Do_2, Me.mn1gamカード枚数Do_3, Me.mn1gamカード枚数Do_4, Me.mn1gamカード枚数Do_5, Me.mn1gamカード枚数Do_6, Me.mn1gamカード枚数Do_7, Me.zz6325, Me.mn1gameこのアプリを終了})
        Me.mn1game.Name = "mn1game"
        Me.mn1game.Size = New System.Drawing.Size(79, 22)
        Me.mn1game.Text = "ゲーム (&G)"
        '
        'mn1gamゲームを開始
        '
        Me.mn1gamゲームを開始.Name = "mn1gamゲームを開始"
        Me.mn1gamゲームを開始.Size = New System.Drawing.Size(348, 22)
        Me.mn1gamゲームを開始.Text = "ゲームを開始  (&S)"
        '
        'mn1gamゲームストップ
        '
        Me.mn1gamゲームストップ.Name = "mn1gamゲームストップ"
        Me.mn1gamゲームストップ.Size = New System.Drawing.Size(348, 22)
        Me.mn1gamゲームストップ.Text = "ゲームストップ (&T)"
        '
        'zz9758
        '
        Me.zz9758.Name = "zz9758"
        Me.zz9758.Size = New System.Drawing.Size(345, 6)
        '
        'mn1gamミックスモードの設定
        '
        Me.mn1gamミックスモードの設定.Name = "mn1gamミックスモードの設定"
        Me.mn1gamミックスモードの設定.Size = New System.Drawing.Size(348, 22)
        Me.mn1gamミックスモードの設定.Text = "ミックスモードで使用するモード　選択  (&D)  ..."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(345, 6)
        '
        'mn1gam基本モードDo_1
        '
        Me.mn1gam基本モードDo_1.Name = "mn1gam基本モードDo_1"
        Me.mn1gam基本モードDo_1.Size = New System.Drawing.Size(348, 22)
        Me.mn1gam基本モードDo_1.Text = "基本モード　選択モードを　すべてミックス　(&M)"
        '
        'mn1gam基本モードDo_2
        '
        Me.mn1gam基本モードDo_2.Name = "mn1gam基本モードDo_2"
        Me.mn1gam基本モードDo_2.Size = New System.Drawing.Size(348, 22)
        Me.mn1gam基本モードDo_2.Text = "　　　　　　かなカナ　(&H)"
        '
        'mn1gam基本モードDo_3
        '
        Me.mn1gam基本モードDo_3.Name = "mn1gam基本モードDo_3"
        Me.mn1gam基本モードDo_3.Size = New System.Drawing.Size(348, 22)
        Me.mn1gam基本モードDo_3.Text = "　　　　　　漢　字　(&C)"
        '
        'mn1gam基本モードDo_4
        '
        Me.mn1gam基本モードDo_4.Name = "mn1gam基本モードDo_4"
        Me.mn1gam基本モードDo_4.Size = New System.Drawing.Size(348, 22)
        Me.mn1gam基本モードDo_4.Text = "　　　　　　ＡＢＣ　(&A)"
        '
        'mn1gam基本モードDo_5
        '
        Me.mn1gam基本モードDo_5.Name = "mn1gam基本モードDo_5"
        Me.mn1gam基本モードDo_5.Size = New System.Drawing.Size(348, 22)
        Me.mn1gam基本モードDo_5.Text = "　　　　　　ナンバー　(&N)"
        '
        'mn1gam基本モードDo_6
        '
        Me.mn1gam基本モードDo_6.Name = "mn1gam基本モードDo_6"
        Me.mn1gam基本モードDo_6.Size = New System.Drawing.Size(348, 22)
        Me.mn1gam基本モードDo_6.Text = "　　　　　　記　号　(&K)"
        '
        'mn1gam基本モードDo_7
        '
        Me.mn1gam基本モードDo_7.Name = "mn1gam基本モードDo_7"
        Me.mn1gam基本モードDo_7.Size = New System.Drawing.Size(348, 22)
        Me.mn1gam基本モードDo_7.Text = "　　　　　　アイコン　(&I)"
        '
        'mn1gam基本モードDo_8
        '
        Me.mn1gam基本モードDo_8.Name = "mn1gam基本モードDo_8"
        Me.mn1gam基本モードDo_8.Size = New System.Drawing.Size(348, 22)
        Me.mn1gam基本モードDo_8.Text = "　　　　　　色いろ　(&O)"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(345, 6)
        '
        'mn1gamカード枚数Do_1
        '
        Me.mn1gamカード枚数Do_1.Name = "mn1gamカード枚数Do_1"
        Me.mn1gamカード枚数Do_1.Size = New System.Drawing.Size(348, 22)
        Me.mn1gamカード枚数Do_1.Text = "カード枚数　10　(&1)"
        '
        'mn1gamカード枚数Do_2
        '
        Me.mn1gamカード枚数Do_2.Name = "mn1gamカード枚数Do_2"
        Me.mn1gamカード枚数Do_2.Size = New System.Drawing.Size(348, 22)
        Me.mn1gamカード枚数Do_2.Text = "　　　　　　25　(&2)"
        '
        'mn1gamカード枚数Do_3
        '
        Me.mn1gamカード枚数Do_3.Name = "mn1gamカード枚数Do_3"
        Me.mn1gamカード枚数Do_3.Size = New System.Drawing.Size(348, 22)
        Me.mn1gamカード枚数Do_3.Text = "　　　　　　50　(&3)"
        '
        'mn1gamカード枚数Do_4
        '
        Me.mn1gamカード枚数Do_4.Name = "mn1gamカード枚数Do_4"
        Me.mn1gamカード枚数Do_4.Size = New System.Drawing.Size(348, 22)
        Me.mn1gamカード枚数Do_4.Text = "　　　　　　100　(&4)"
        '
        'mn1gamカード枚数Do_5
        '
        Me.mn1gamカード枚数Do_5.Name = "mn1gamカード枚数Do_5"
        Me.mn1gamカード枚数Do_5.Size = New System.Drawing.Size(348, 22)
        Me.mn1gamカード枚数Do_5.Text = "　　　　　　200　(&5)"
        '
        'mn1gamカード枚数Do_6
        '
        Me.mn1gamカード枚数Do_6.Name = "mn1gamカード枚数Do_6"
        Me.mn1gamカード枚数Do_6.Size = New System.Drawing.Size(348, 22)
        Me.mn1gamカード枚数Do_6.Text = "　　　　　　300　(&6)"
        '
        'mn1gamカード枚数Do_7
        '
        Me.mn1gamカード枚数Do_7.Name = "mn1gamカード枚数Do_7"
        Me.mn1gamカード枚数Do_7.Size = New System.Drawing.Size(348, 22)
        Me.mn1gamカード枚数Do_7.Text = "　　　　　　400　(&7)"
        '
        'zz6325
        '
        Me.zz6325.Name = "zz6325"
        Me.zz6325.Size = New System.Drawing.Size(345, 6)
        '
        'mn1gameこのアプリを終了
        '
        Me.mn1gameこのアプリを終了.Name = "mn1gameこのアプリを終了"
        Me.mn1gameこのアプリを終了.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.mn1gameこのアプリを終了.Size = New System.Drawing.Size(348, 22)
        Me.mn1gameこのアプリを終了.Text = "このアプリを終了 (&Z)"
        '
        'mn3opt
        '
        Me.mn3opt.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mn3optオプション設定Dlg表示, Me.mn3optゲーム用カード型を設定, Me.zz7563, Me.mn3optサウンド設定Dlg表示, Me.mn3opt色とフォントの設定, Me.mn3optアイコンモードのアイコン設定, Me.zz4769, Me.mn3optユーザーカードの編集})
        Me.mn3opt.Name = "mn3opt"
        Me.mn3opt.Size = New System.Drawing.Size(103, 22)
        Me.mn3opt.Text = "オプション (&O)"
        '
        'mn3optオプション設定Dlg表示
        '
        Me.mn3optオプション設定Dlg表示.Name = "mn3optオプション設定Dlg表示"
        Me.mn3optオプション設定Dlg表示.Size = New System.Drawing.Size(283, 22)
        Me.mn3optオプション設定Dlg表示.Text = "オプション設定 (&O) ..."
        '
        'mn3optゲーム用カード型を設定
        '
        Me.mn3optゲーム用カード型を設定.Name = "mn3optゲーム用カード型を設定"
        Me.mn3optゲーム用カード型を設定.Size = New System.Drawing.Size(283, 22)
        Me.mn3optゲーム用カード型を設定.Text = "ゲーム用カード型を設定  (&D)  ..."
        '
        'zz7563
        '
        Me.zz7563.Name = "zz7563"
        Me.zz7563.Size = New System.Drawing.Size(280, 6)
        '
        'mn3optサウンド設定Dlg表示
        '
        Me.mn3optサウンド設定Dlg表示.Name = "mn3optサウンド設定Dlg表示"
        Me.mn3optサウンド設定Dlg表示.Size = New System.Drawing.Size(283, 22)
        Me.mn3optサウンド設定Dlg表示.Text = "サウンド設定 (&S) ..."
        '
        'mn3opt色とフォントの設定
        '
        Me.mn3opt色とフォントの設定.Name = "mn3opt色とフォントの設定"
        Me.mn3opt色とフォントの設定.Size = New System.Drawing.Size(283, 22)
        Me.mn3opt色とフォントの設定.Text = "色とフォントの設定 (&C) ... "
        '
        'mn3optアイコンモードのアイコン設定
        '
        Me.mn3optアイコンモードのアイコン設定.Name = "mn3optアイコンモードのアイコン設定"
        Me.mn3optアイコンモードのアイコン設定.Size = New System.Drawing.Size(283, 22)
        Me.mn3optアイコンモードのアイコン設定.Text = "アイコンモードのアイコン設定 (&I) ... "
        '
        'zz4769
        '
        Me.zz4769.Name = "zz4769"
        Me.zz4769.Size = New System.Drawing.Size(280, 6)
        '
        'mn3optユーザーカードの編集
        '
        Me.mn3optユーザーカードの編集.Name = "mn3optユーザーカードの編集"
        Me.mn3optユーザーカードの編集.Size = New System.Drawing.Size(283, 22)
        Me.mn3optユーザーカードの編集.Text = "●ユーザーカードの編集  (&U)  ..."
        '
        'mn5背景画像
        '
        Me.mn5背景画像.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mn5背景画像の動かし方, Me.zz4758, Me.mn5背景画像のファイルを設定, Me.ToolStripMenuItem1, Me.mn5ゲーム背景画像を表示する, Me.mn5ゲーム背景画像の切り替え時間間隔, Me.mn5ゲーム背景画像を次の画像に切り替え})
        Me.mn5背景画像.Name = "mn5背景画像"
        Me.mn5背景画像.Size = New System.Drawing.Size(90, 22)
        Me.mn5背景画像.Text = "背景画像 (&B)"
        '
        'mn5背景画像の動かし方
        '
        Me.mn5背景画像の動かし方.Name = "mn5背景画像の動かし方"
        Me.mn5背景画像の動かし方.Size = New System.Drawing.Size(303, 22)
        Me.mn5背景画像の動かし方.Text = "背景画像の動かし方 (&S) ..."
        '
        'zz4758
        '
        Me.zz4758.Name = "zz4758"
        Me.zz4758.Size = New System.Drawing.Size(300, 6)
        '
        'mn5背景画像のファイルを設定
        '
        Me.mn5背景画像のファイルを設定.Name = "mn5背景画像のファイルを設定"
        Me.mn5背景画像のファイルを設定.Size = New System.Drawing.Size(303, 22)
        Me.mn5背景画像のファイルを設定.Text = "背景画像のファイルを設定 (&F) ..."
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(300, 6)
        '
        'mn5ゲーム背景画像を表示する
        '
        Me.mn5ゲーム背景画像を表示する.Name = "mn5ゲーム背景画像を表示する"
        Me.mn5ゲーム背景画像を表示する.Size = New System.Drawing.Size(303, 22)
        Me.mn5ゲーム背景画像を表示する.Text = "ゲーム背景画像を表示する  (&V)"
        '
        'mn5ゲーム背景画像の切り替え時間間隔
        '
        Me.mn5ゲーム背景画像の切り替え時間間隔.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mn5ゲーム背景画像の切り替え時間間隔Do_1, Me.mn5ゲーム背景画像の切り替え時間間隔Do_2, Me.mn5ゲーム背景画像の切り替え時間間隔Do_3, Me.mn5ゲーム背景画像の切り替え時間間隔Do_4, Me.mn5ゲーム背景画像の切り替え時間間隔Do_5})
        Me.mn5ゲーム背景画像の切り替え時間間隔.Name = "mn5ゲーム背景画像の切り替え時間間隔"
        Me.mn5ゲーム背景画像の切り替え時間間隔.Size = New System.Drawing.Size(303, 22)
        Me.mn5ゲーム背景画像の切り替え時間間隔.Text = "ゲーム背景画像の切り替え時間間隔"
        '
        'mn5ゲーム背景画像の切り替え時間間隔Do_1
        '
        Me.mn5ゲーム背景画像の切り替え時間間隔Do_1.Name = "mn5ゲーム背景画像の切り替え時間間隔Do_1"
        Me.mn5ゲーム背景画像の切り替え時間間隔Do_1.Size = New System.Drawing.Size(124, 22)
        Me.mn5ゲーム背景画像の切り替え時間間隔Do_1.Text = "２０　秒"
        '
        'mn5ゲーム背景画像の切り替え時間間隔Do_2
        '
        Me.mn5ゲーム背景画像の切り替え時間間隔Do_2.Name = "mn5ゲーム背景画像の切り替え時間間隔Do_2"
        Me.mn5ゲーム背景画像の切り替え時間間隔Do_2.Size = New System.Drawing.Size(124, 22)
        Me.mn5ゲーム背景画像の切り替え時間間隔Do_2.Text = "１　分"
        '
        'mn5ゲーム背景画像の切り替え時間間隔Do_3
        '
        Me.mn5ゲーム背景画像の切り替え時間間隔Do_3.Name = "mn5ゲーム背景画像の切り替え時間間隔Do_3"
        Me.mn5ゲーム背景画像の切り替え時間間隔Do_3.Size = New System.Drawing.Size(124, 22)
        Me.mn5ゲーム背景画像の切り替え時間間隔Do_3.Text = "２　分"
        '
        'mn5ゲーム背景画像の切り替え時間間隔Do_4
        '
        Me.mn5ゲーム背景画像の切り替え時間間隔Do_4.Name = "mn5ゲーム背景画像の切り替え時間間隔Do_4"
        Me.mn5ゲーム背景画像の切り替え時間間隔Do_4.Size = New System.Drawing.Size(124, 22)
        Me.mn5ゲーム背景画像の切り替え時間間隔Do_4.Text = "５　分"
        '
        'mn5ゲーム背景画像の切り替え時間間隔Do_5
        '
        Me.mn5ゲーム背景画像の切り替え時間間隔Do_5.Name = "mn5ゲーム背景画像の切り替え時間間隔Do_5"
        Me.mn5ゲーム背景画像の切り替え時間間隔Do_5.Size = New System.Drawing.Size(124, 22)
        Me.mn5ゲーム背景画像の切り替え時間間隔Do_5.Text = "なし"
        '
        'mn5ゲーム背景画像を次の画像に切り替え
        '
        Me.mn5ゲーム背景画像を次の画像に切り替え.Name = "mn5ゲーム背景画像を次の画像に切り替え"
        Me.mn5ゲーム背景画像を次の画像に切り替え.Size = New System.Drawing.Size(303, 22)
        Me.mn5ゲーム背景画像を次の画像に切り替え.Text = "ゲーム背景画像を次の画像に切り替え (&N)"
        '
        'mn9help
        '
        Me.mn9help.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mn9help使用方法アプリ専用, Me.zz1002, Me.mn9help使用方法Webブラウザ, Me.zz4512, Me.mn9helpバージョン情報})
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
        'zz1002
        '
        Me.zz1002.Name = "zz1002"
        Me.zz1002.Size = New System.Drawing.Size(300, 6)
        '
        'mn9help使用方法Webブラウザ
        '
        Me.mn9help使用方法Webブラウザ.Name = "mn9help使用方法Webブラウザ"
        Me.mn9help使用方法Webブラウザ.Size = New System.Drawing.Size(303, 22)
        Me.mn9help使用方法Webブラウザ.Text = "ヘルプ　Web ブラウザ共用で使用 (&W) ..."
        '
        'zz4512
        '
        Me.zz4512.Name = "zz4512"
        Me.zz4512.Size = New System.Drawing.Size(300, 6)
        '
        'mn9helpバージョン情報
        '
        Me.mn9helpバージョン情報.Name = "mn9helpバージョン情報"
        Me.mn9helpバージョン情報.Size = New System.Drawing.Size(303, 22)
        Me.mn9helpバージョン情報.Text = "バージョン情報 (&A) ..."
        '
        'mnaaa探すカードを変更
        '
        Me.mnaaa探すカードを変更.Name = "mnaaa探すカードを変更"
        Me.mnaaa探すカードを変更.Size = New System.Drawing.Size(116, 22)
        Me.mnaaa探すカードを変更.Text = "探すカードを変更"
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
        'mnuvvvおまかせ
        '
        Me.mnuvvvおまかせ.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.mnuvvvおまかせ.Name = "mnuvvvおまかせ"
        Me.mnuvvvおまかせ.Size = New System.Drawing.Size(56, 22)
        Me.mnuvvvおまかせ.Text = "【●】"
        '
        'mnuwwwオートモード開始
        '
        Me.mnuwwwオートモード開始.Name = "mnuwwwオートモード開始"
        Me.mnuwwwオートモード開始.Size = New System.Drawing.Size(96, 22)
        Me.mnuwwwオートモード開始.Text = "【●オート 】"
        '
        'TimEventOn
        '
        Me.TimEventOn.Interval = 300
        '
        'pct文字画像用
        '
        Me.pct文字画像用.BackColor = System.Drawing.SystemColors.Window
        Me.pct文字画像用.Cursor = System.Windows.Forms.Cursors.Default
        Me.pct文字画像用.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.pct文字画像用.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pct文字画像用.Location = New System.Drawing.Point(49, 338)
        Me.pct文字画像用.Name = "pct文字画像用"
        Me.pct文字画像用.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pct文字画像用.Size = New System.Drawing.Size(300, 300)
        Me.pct文字画像用.TabIndex = 21
        Me.pct文字画像用.TabStop = False
        Me.pct文字画像用.Visible = False
        '
        'pct現在のカード
        '
        Me.pct現在のカード.BackColor = System.Drawing.Color.Lime
        Me.pct現在のカード.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pct現在のカード.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.pct現在のカード.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.pct現在のカード.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pct現在のカード.Location = New System.Drawing.Point(382, 31)
        Me.pct現在のカード.Name = "pct現在のカード"
        Me.pct現在のカード.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pct現在のカード.Size = New System.Drawing.Size(200, 200)
        Me.pct現在のカード.TabIndex = 26
        Me.pct現在のカード.TabStop = False
        Me.pct現在のカード.Visible = False
        '
        'pctメイン
        '
        Me.pctメイン.BackColor = System.Drawing.Color.White
        Me.pctメイン.Cursor = System.Windows.Forms.Cursors.Default
        Me.pctメイン.Font = New System.Drawing.Font("ＭＳ Ｐ明朝", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.pctメイン.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pctメイン.Location = New System.Drawing.Point(402, 262)
        Me.pctメイン.Name = "pctメイン"
        Me.pctメイン.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pctメイン.Size = New System.Drawing.Size(548, 462)
        Me.pctメイン.TabIndex = 28
        Me.pctメイン.TabStop = False
        Me.pctメイン.Visible = False
        '
        'pnlゲーム結果
        '
        Me.pnlゲーム結果.AutoSize = True
        Me.pnlゲーム結果.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.pnlゲーム結果.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlゲーム結果.Controls.Add(Me.lblHed)
        Me.pnlゲーム結果.Controls.Add(Me.lblTime)
        Me.pnlゲーム結果.Controls.Add(Me.lblMaisuu)
        Me.pnlゲーム結果.Location = New System.Drawing.Point(0, 28)
        Me.pnlゲーム結果.Name = "pnlゲーム結果"
        Me.pnlゲーム結果.Size = New System.Drawing.Size(320, 114)
        Me.pnlゲーム結果.TabIndex = 29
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
        'pnlオートモード
        '
        Me.pnlオートモード.BackColor = System.Drawing.Color.Green
        Me.pnlオートモード.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlオートモード.Controls.Add(Me.lblオートモードTimeSpan)
        Me.pnlオートモード.Controls.Add(Me.btnオートモード遅く)
        Me.pnlオートモード.Controls.Add(Me.btnオートモード早く)
        Me.pnlオートモード.Controls.Add(Me.btnオートモード停止)
        Me.pnlオートモード.Controls.Add(Me.zz3625)
        Me.pnlオートモード.Location = New System.Drawing.Point(0, 148)
        Me.pnlオートモード.Name = "pnlオートモード"
        Me.pnlオートモード.Size = New System.Drawing.Size(182, 114)
        Me.pnlオートモード.TabIndex = 30
        Me.pnlオートモード.Visible = False
        '
        'lblオートモードTimeSpan
        '
        Me.lblオートモードTimeSpan.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lblオートモードTimeSpan.Location = New System.Drawing.Point(64, 37)
        Me.lblオートモードTimeSpan.Name = "lblオートモードTimeSpan"
        Me.lblオートモードTimeSpan.Size = New System.Drawing.Size(48, 24)
        Me.lblオートモードTimeSpan.TabIndex = 8
        Me.lblオートモードTimeSpan.Text = "0.5 秒"
        Me.lblオートモードTimeSpan.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnオートモード遅く
        '
        Me.btnオートモード遅く.Location = New System.Drawing.Point(18, 36)
        Me.btnオートモード遅く.Name = "btnオートモード遅く"
        Me.btnオートモード遅く.Size = New System.Drawing.Size(40, 26)
        Me.btnオートモード遅く.TabIndex = 7
        Me.btnオートモード遅く.Text = "遅く"
        Me.btnオートモード遅く.UseVisualStyleBackColor = True
        '
        'btnオートモード早く
        '
        Me.btnオートモード早く.Location = New System.Drawing.Point(118, 36)
        Me.btnオートモード早く.Name = "btnオートモード早く"
        Me.btnオートモード早く.Size = New System.Drawing.Size(40, 26)
        Me.btnオートモード早く.TabIndex = 6
        Me.btnオートモード早く.Text = "早く"
        Me.btnオートモード早く.UseVisualStyleBackColor = True
        '
        'btnオートモード停止
        '
        Me.btnオートモード停止.Location = New System.Drawing.Point(18, 69)
        Me.btnオートモード停止.Name = "btnオートモード停止"
        Me.btnオートモード停止.Size = New System.Drawing.Size(140, 26)
        Me.btnオートモード停止.TabIndex = 4
        Me.btnオートモード停止.Text = "●オートモードを停止"
        Me.btnオートモード停止.UseVisualStyleBackColor = True
        '
        'zz3625
        '
        Me.zz3625.AutoSize = True
        Me.zz3625.BackColor = System.Drawing.Color.Transparent
        Me.zz3625.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.zz3625.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.zz3625.Location = New System.Drawing.Point(2, 10)
        Me.zz3625.Name = "zz3625"
        Me.zz3625.Size = New System.Drawing.Size(170, 24)
        Me.zz3625.TabIndex = 5
        Me.zz3625.Text = "●オートモード実行中"
        '
        'timオートモード
        '
        Me.timオートモード.Interval = 2000
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1254, 736)
        Me.Controls.Add(Me.pnlオートモード)
        Me.Controls.Add(Me.pnlゲーム結果)
        Me.Controls.Add(Me.pctメイン)
        Me.Controls.Add(Me.pct現在のカード)
        Me.Controls.Add(Me.pct文字画像用)
        Me.Controls.Add(Me.MainMenu1)
        Me.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "ウロウロ"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        CType(Me.pct文字画像用, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pct現在のカード, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctメイン, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlゲーム結果.ResumeLayout(False)
        Me.pnlゲーム結果.PerformLayout()
        Me.pnlオートモード.ResumeLayout(False)
        Me.pnlオートモード.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region

End Class
