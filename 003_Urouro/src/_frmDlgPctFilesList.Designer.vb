<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 四frmDlgPctFilesList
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(四frmDlgPctFilesList))
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.mn000ファイルメニュー = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn00複数ファイルを登録 = New System.Windows.Forms.ToolStripMenuItem()
        Me.zzz3689 = New System.Windows.Forms.ToolStripSeparator()
        Me.mn00選択画像で実行 = New System.Windows.Forms.ToolStripMenuItem()
        Me.zzz7841 = New System.Windows.Forms.ToolStripSeparator()
        Me.mn00選択画像を外す = New System.Windows.Forms.ToolStripMenuItem()
        Me.zzz5379 = New System.Windows.Forms.ToolStripSeparator()
        Me.mn00画像リストファイルの再設定 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn00画像リストのデザイン変更 = New System.Windows.Forms.ToolStripMenuItem()
        Me.zzz6710 = New System.Windows.Forms.ToolStripSeparator()
        Me.mn00画像リスト削除モードにする = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn8suiyula = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn8スイスイとユラユラを実行 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn8スイスイとユラユラすべて停止 = New System.Windows.Forms.ToolStripMenuItem()
        Me.zz5572 = New System.Windows.Forms.ToolStripSeparator()
        Me.mn8スイスイ実行 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn8スイスイ停止 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn8ユラユラ実行 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn8ユラユラ停止 = New System.Windows.Forms.ToolStripMenuItem()
        Me.zz8643 = New System.Windows.Forms.ToolStripSeparator()
        Me.mn8スイスイとユラユラを表示 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn8スイスイ用カード型を設定 = New System.Windows.Forms.ToolStripMenuItem()
        Me.zz6639 = New System.Windows.Forms.ToolStripSeparator()
        Me.mn8このアプリを終了 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn500フォルダを開く = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn900閉じる = New System.Windows.Forms.ToolStripMenuItem()
        Me.lblFile = New System.Windows.Forms.Label()
        Me.pctDrag = New System.Windows.Forms.PictureBox()
        Me.pctAppDef = New System.Windows.Forms.PictureBox()
        Me.pctFileList = New System.Windows.Forms.PictureBox()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mn00pop複数ファイルを登録 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn500popフォルダを開く = New System.Windows.Forms.ToolStripMenuItem()
        Me.zzz9572 = New System.Windows.Forms.ToolStripSeparator()
        Me.mn00pop選択画像で実行 = New System.Windows.Forms.ToolStripMenuItem()
        Me.zzz3322 = New System.Windows.Forms.ToolStripSeparator()
        Me.mn00pop選択画像を外す = New System.Windows.Forms.ToolStripMenuItem()
        Me.tim切り替えタイマー = New System.Windows.Forms.Timer(Me.components)
        Me.lbl削除モード = New System.Windows.Forms.Label()
        Me.MainMenu1.SuspendLayout()
        CType(Me.pctDrag, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctAppDef, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctFileList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainMenu1
        '
        Me.MainMenu1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mn000ファイルメニュー, Me.mn8suiyula, Me.mn500フォルダを開く, Me.mn900閉じる})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Padding = New System.Windows.Forms.Padding(7, 3, 0, 3)
        Me.MainMenu1.Size = New System.Drawing.Size(831, 28)
        Me.MainMenu1.TabIndex = 15
        '
        'mn000ファイルメニュー
        '
        Me.mn000ファイルメニュー.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mn00複数ファイルを登録, Me.zzz3689, Me.mn00選択画像で実行, Me.zzz7841, Me.mn00選択画像を外す, Me.zzz5379, Me.mn00画像リストファイルの再設定, Me.mn00画像リストのデザイン変更, Me.zzz6710, Me.mn00画像リスト削除モードにする})
        Me.mn000ファイルメニュー.Name = "mn000ファイルメニュー"
        Me.mn000ファイルメニュー.Size = New System.Drawing.Size(137, 22)
        Me.mn000ファイルメニュー.Text = "ゲーム用ファイル (&F)"
        '
        'mn00複数ファイルを登録
        '
        Me.mn00複数ファイルを登録.Name = "mn00複数ファイルを登録"
        Me.mn00複数ファイルを登録.Size = New System.Drawing.Size(266, 22)
        Me.mn00複数ファイルを登録.Text = "複数ファイルを登録 (&O) ..."
        '
        'zzz3689
        '
        Me.zzz3689.Name = "zzz3689"
        Me.zzz3689.Size = New System.Drawing.Size(263, 6)
        '
        'mn00選択画像で実行
        '
        Me.mn00選択画像で実行.Name = "mn00選択画像で実行"
        Me.mn00選択画像で実行.Size = New System.Drawing.Size(266, 22)
        Me.mn00選択画像で実行.Text = "選択画像でゲームを開始 (&P)"
        '
        'zzz7841
        '
        Me.zzz7841.Name = "zzz7841"
        Me.zzz7841.Size = New System.Drawing.Size(263, 6)
        '
        'mn00選択画像を外す
        '
        Me.mn00選択画像を外す.Name = "mn00選択画像を外す"
        Me.mn00選択画像を外す.Size = New System.Drawing.Size(266, 22)
        Me.mn00選択画像を外す.Text = "選択画像を外す (&R)"
        '
        'zzz5379
        '
        Me.zzz5379.Name = "zzz5379"
        Me.zzz5379.Size = New System.Drawing.Size(263, 6)
        '
        'mn00画像リストファイルの再設定
        '
        Me.mn00画像リストファイルの再設定.Name = "mn00画像リストファイルの再設定"
        Me.mn00画像リストファイルの再設定.Size = New System.Drawing.Size(266, 22)
        Me.mn00画像リストファイルの再設定.Text = "画像リストファイルの再設定 (&M)"
        '
        'mn00画像リストのデザイン変更
        '
        Me.mn00画像リストのデザイン変更.Name = "mn00画像リストのデザイン変更"
        Me.mn00画像リストのデザイン変更.Size = New System.Drawing.Size(266, 22)
        Me.mn00画像リストのデザイン変更.Text = "画像リストのデザイン変更 (&L)"
        '
        'zzz6710
        '
        Me.zzz6710.Name = "zzz6710"
        Me.zzz6710.Size = New System.Drawing.Size(263, 6)
        '
        'mn00画像リスト削除モードにする
        '
        Me.mn00画像リスト削除モードにする.Name = "mn00画像リスト削除モードにする"
        Me.mn00画像リスト削除モードにする.Size = New System.Drawing.Size(266, 22)
        Me.mn00画像リスト削除モードにする.Text = "◆画像リスト削除モードにする (&Z)"
        '
        'mn8suiyula
        '
        Me.mn8suiyula.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mn8スイスイとユラユラを実行, Me.mn8スイスイとユラユラすべて停止, Me.zz5572, Me.mn8スイスイ実行, Me.mn8スイスイ停止, Me.mn8ユラユラ実行, Me.mn8ユラユラ停止, Me.zz8643, Me.mn8スイスイとユラユラを表示, Me.mn8スイスイ用カード型を設定, Me.zz6639, Me.mn8このアプリを終了})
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
        'zz8643
        '
        Me.zz8643.Name = "zz8643"
        Me.zz8643.Size = New System.Drawing.Size(263, 6)
        '
        'mn8スイスイとユラユラを表示
        '
        Me.mn8スイスイとユラユラを表示.Name = "mn8スイスイとユラユラを表示"
        Me.mn8スイスイとユラユラを表示.Size = New System.Drawing.Size(266, 22)
        Me.mn8スイスイとユラユラを表示.Text = "スイスイとユラユラを表示 (&O) ..."
        '
        'mn8スイスイ用カード型を設定
        '
        Me.mn8スイスイ用カード型を設定.Name = "mn8スイスイ用カード型を設定"
        Me.mn8スイスイ用カード型を設定.Size = New System.Drawing.Size(266, 22)
        Me.mn8スイスイ用カード型を設定.Text = "スイスイ用カード型を設定  (&D) ..."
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
        'mn500フォルダを開く
        '
        Me.mn500フォルダを開く.Name = "mn500フォルダを開く"
        Me.mn500フォルダを開く.Size = New System.Drawing.Size(141, 22)
        Me.mn500フォルダを開く.Text = "フォルダを開く (&E) ..."
        '
        'mn900閉じる
        '
        Me.mn900閉じる.Name = "mn900閉じる"
        Me.mn900閉じる.Size = New System.Drawing.Size(78, 22)
        Me.mn900閉じる.Text = "閉じる (&Z)"
        '
        'lblFile
        '
        Me.lblFile.BackColor = System.Drawing.Color.White
        Me.lblFile.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFile.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFile.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFile.ForeColor = System.Drawing.Color.Black
        Me.lblFile.Location = New System.Drawing.Point(298, 39)
        Me.lblFile.Name = "lblFile"
        Me.lblFile.Padding = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.lblFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFile.Size = New System.Drawing.Size(502, 22)
        Me.lblFile.TabIndex = 41
        Me.lblFile.Text = "CurFile Full Path"
        '
        'pctDrag
        '
        Me.pctDrag.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pctDrag.Cursor = System.Windows.Forms.Cursors.Default
        Me.pctDrag.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pctDrag.Image = CType(resources.GetObject("pctDrag.Image"), System.Drawing.Image)
        Me.pctDrag.Location = New System.Drawing.Point(83, 337)
        Me.pctDrag.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.pctDrag.Name = "pctDrag"
        Me.pctDrag.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pctDrag.Size = New System.Drawing.Size(142, 159)
        Me.pctDrag.TabIndex = 42
        Me.pctDrag.TabStop = False
        Me.pctDrag.Visible = False
        '
        'pctAppDef
        '
        Me.pctAppDef.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.pctAppDef.Cursor = System.Windows.Forms.Cursors.Default
        Me.pctAppDef.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pctAppDef.Image = CType(resources.GetObject("pctAppDef.Image"), System.Drawing.Image)
        Me.pctAppDef.Location = New System.Drawing.Point(234, 210)
        Me.pctAppDef.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.pctAppDef.Name = "pctAppDef"
        Me.pctAppDef.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pctAppDef.Size = New System.Drawing.Size(542, 326)
        Me.pctAppDef.TabIndex = 45
        Me.pctAppDef.TabStop = False
        Me.pctAppDef.Visible = False
        '
        'pctFileList
        '
        Me.pctFileList.ContextMenuStrip = Me.ContextMenuStrip1
        Me.pctFileList.Location = New System.Drawing.Point(0, 30)
        Me.pctFileList.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.pctFileList.Name = "pctFileList"
        Me.pctFileList.Size = New System.Drawing.Size(287, 292)
        Me.pctFileList.TabIndex = 48
        Me.pctFileList.TabStop = False
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mn00pop複数ファイルを登録, Me.mn500popフォルダを開く, Me.zzz9572, Me.mn00pop選択画像で実行, Me.zzz3322, Me.mn00pop選択画像を外す})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(211, 104)
        '
        'mn00pop複数ファイルを登録
        '
        Me.mn00pop複数ファイルを登録.Name = "mn00pop複数ファイルを登録"
        Me.mn00pop複数ファイルを登録.Size = New System.Drawing.Size(210, 22)
        Me.mn00pop複数ファイルを登録.Text = "複数ファイルを登録 (&O) ..."
        '
        'mn500popフォルダを開く
        '
        Me.mn500popフォルダを開く.Name = "mn500popフォルダを開く"
        Me.mn500popフォルダを開く.Size = New System.Drawing.Size(210, 22)
        Me.mn500popフォルダを開く.Text = "フォルダを開く (&E) ..."
        '
        'zzz9572
        '
        Me.zzz9572.Name = "zzz9572"
        Me.zzz9572.Size = New System.Drawing.Size(207, 6)
        '
        'mn00pop選択画像で実行
        '
        Me.mn00pop選択画像で実行.Name = "mn00pop選択画像で実行"
        Me.mn00pop選択画像で実行.Size = New System.Drawing.Size(210, 22)
        Me.mn00pop選択画像で実行.Text = "選択画像でゲームを開始 (&P)"
        '
        'zzz3322
        '
        Me.zzz3322.Name = "zzz3322"
        Me.zzz3322.Size = New System.Drawing.Size(207, 6)
        '
        'mn00pop選択画像を外す
        '
        Me.mn00pop選択画像を外す.Name = "mn00pop選択画像を外す"
        Me.mn00pop選択画像を外す.Size = New System.Drawing.Size(210, 22)
        Me.mn00pop選択画像を外す.Text = "選択画像を外す (&Z)"
        '
        'tim切り替えタイマー
        '
        Me.tim切り替えタイマー.Interval = 1000
        '
        'lbl削除モード
        '
        Me.lbl削除モード.BackColor = System.Drawing.Color.Red
        Me.lbl削除モード.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl削除モード.ForeColor = System.Drawing.Color.White
        Me.lbl削除モード.Location = New System.Drawing.Point(11, 73)
        Me.lbl削除モード.Name = "lbl削除モード"
        Me.lbl削除モード.Padding = New System.Windows.Forms.Padding(0, 6, 0, 0)
        Me.lbl削除モード.Size = New System.Drawing.Size(452, 82)
        Me.lbl削除モード.TabIndex = 57
        Me.lbl削除モード.Text = "◆このラベル表示中は、削除モードになっています。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "◆マウスでクリックした画像は、リストから外されま" &
    "す。" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "◆このラベルをクリックすれば、削除モードは終わります。"
        Me.lbl削除モード.Visible = False
        '
        '四frmDlgPctFilesList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(831, 624)
        Me.Controls.Add(Me.lbl削除モード)
        Me.Controls.Add(Me.pctFileList)
        Me.Controls.Add(Me.lblFile)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.pctDrag)
        Me.Controls.Add(Me.pctAppDef)
        Me.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MainMenuStrip = Me.MainMenu1
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "四frmDlgPctFilesList"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "画像の設定"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        CType(Me.pctDrag, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctAppDef, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctFileList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents MainMenu1 As MenuStrip
    Public WithEvents mn000ファイルメニュー As ToolStripMenuItem
    Public WithEvents mn00複数ファイルを登録 As ToolStripMenuItem
    Public WithEvents zzz3689 As ToolStripSeparator
    Public WithEvents mn00選択画像で実行 As ToolStripMenuItem
    Public WithEvents zzz7841 As ToolStripSeparator
    Public WithEvents mn00選択画像を外す As ToolStripMenuItem
    Public WithEvents zzz5379 As ToolStripSeparator
    Public WithEvents mn00画像リストのデザイン変更 As ToolStripMenuItem
    Public WithEvents mn500フォルダを開く As ToolStripMenuItem
    Public WithEvents mn900閉じる As ToolStripMenuItem
    Public WithEvents lblFile As Label
    Public WithEvents pctDrag As PictureBox
    Public WithEvents pctAppDef As PictureBox
    Friend WithEvents pctFileList As PictureBox
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Public WithEvents mn00pop複数ファイルを登録 As ToolStripMenuItem
    Friend WithEvents zzz9572 As ToolStripSeparator
    Public WithEvents mn00pop選択画像で実行 As ToolStripMenuItem
    Friend WithEvents zzz3322 As ToolStripSeparator
    Public WithEvents mn500popフォルダを開く As ToolStripMenuItem
    Public WithEvents mn00pop選択画像を外す As ToolStripMenuItem
    Friend WithEvents tim切り替えタイマー As Timer
    Friend WithEvents mn00画像リストファイルの再設定 As ToolStripMenuItem
    Public WithEvents mn8suiyula As ToolStripMenuItem
    Friend WithEvents mn8スイスイとユラユラを実行 As ToolStripMenuItem
    Friend WithEvents mn8スイスイとユラユラすべて停止 As ToolStripMenuItem
    Friend WithEvents zz5572 As ToolStripSeparator
    Public WithEvents mn8スイスイ実行 As ToolStripMenuItem
    Public WithEvents mn8スイスイ停止 As ToolStripMenuItem
    Public WithEvents mn8ユラユラ実行 As ToolStripMenuItem
    Public WithEvents mn8ユラユラ停止 As ToolStripMenuItem
    Friend WithEvents zz8643 As ToolStripSeparator
    Friend WithEvents zz6639 As ToolStripSeparator
    Friend WithEvents mn8このアプリを終了 As ToolStripMenuItem
    Public WithEvents mn8スイスイとユラユラを表示 As ToolStripMenuItem
    Friend WithEvents zzz6710 As ToolStripSeparator
    Friend WithEvents mn00画像リスト削除モードにする As ToolStripMenuItem
    Friend WithEvents lbl削除モード As Label
    Friend WithEvents mn8スイスイ用カード型を設定 As ToolStripMenuItem
End Class
