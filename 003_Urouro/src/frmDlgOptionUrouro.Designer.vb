<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDlgOptionUrouro
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーのために必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーのために必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.zzz1862 = New System.Windows.Forms.Label()
        Me.lst背景の明るさ = New System.Windows.Forms.ListBox()
        Me.zzz6974 = New System.Windows.Forms.Label()
        Me.lst枠の太さ = New System.Windows.Forms.ListBox()
        Me.zzz6912 = New System.Windows.Forms.Label()
        Me.lstカードスピード = New System.Windows.Forms.ListBox()
        Me.lstカードのサイズ = New System.Windows.Forms.ListBox()
        Me.zzz6958 = New System.Windows.Forms.Label()
        Me.lstスピード補正 = New System.Windows.Forms.ListBox()
        Me.zzz3355 = New System.Windows.Forms.Label()
        Me.lstライン曲率 = New System.Windows.Forms.ListBox()
        Me.zzz4152 = New System.Windows.Forms.Label()
        Me.lst消えるカードのスピード = New System.Windows.Forms.ListBox()
        Me.zz3322 = New System.Windows.Forms.Label()
        Me.lst消えるカードのズームサイズ = New System.Windows.Forms.ListBox()
        Me.zz6699 = New System.Windows.Forms.Label()
        Me.zz0023 = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mn1gamゲーム = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn1gamゲームを開始 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn1gamゲームストップ = New System.Windows.Forms.ToolStripMenuItem()
        Me.zz8643 = New System.Windows.Forms.ToolStripSeparator()
        Me.mn1gamカード枚数Do_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn1gamカード枚数Do_2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn1gamカード枚数Do_3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn1gamカード枚数Do_4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn1gamカード枚数Do_5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn1gamカード枚数Do_6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn1gamカード枚数Do_7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.zz6587 = New System.Windows.Forms.ToolStripSeparator()
        Me.mn5背景画像の動かし方 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn1gam背景画像のファイルを設定 = New System.Windows.Forms.ToolStripMenuItem()
        Me.zz6639 = New System.Windows.Forms.ToolStripSeparator()
        Me.mn1gamこのアプリを終了 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuすべて元に戻す = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu規定値にリセット = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu閉じる = New System.Windows.Forms.ToolStripMenuItem()
        Me.lst消えるカードの背景サイズ = New System.Windows.Forms.ListBox()
        Me.zz6621 = New System.Windows.Forms.Label()
        Me.zz6524 = New System.Windows.Forms.Label()
        Me.lst消えるカードの背景模様 = New System.Windows.Forms.ListBox()
        Me.zz6698 = New System.Windows.Forms.Label()
        Me.lst残り枚数でカードサイズ変更 = New System.Windows.Forms.ListBox()
        Me.zz4857 = New System.Windows.Forms.Label()
        Me.zz6328 = New System.Windows.Forms.Label()
        Me.lstカードサイズ大中小モード = New System.Windows.Forms.ListBox()
        Me.lstカードをズーミング = New System.Windows.Forms.ListBox()
        Me.zz3215 = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'zzz1862
        '
        Me.zzz1862.AutoSize = True
        Me.zzz1862.Location = New System.Drawing.Point(19, 40)
        Me.zzz1862.Name = "zzz1862"
        Me.zzz1862.Size = New System.Drawing.Size(80, 18)
        Me.zzz1862.TabIndex = 11
        Me.zzz1862.Text = "背景の明るさ"
        '
        'lst背景の明るさ
        '
        Me.lst背景の明るさ.FormattingEnabled = True
        Me.lst背景の明るさ.ItemHeight = 18
        Me.lst背景の明るさ.Location = New System.Drawing.Point(22, 62)
        Me.lst背景の明るさ.Name = "lst背景の明るさ"
        Me.lst背景の明るさ.Size = New System.Drawing.Size(110, 112)
        Me.lst背景の明るさ.TabIndex = 0
        '
        'zzz6974
        '
        Me.zzz6974.AutoSize = True
        Me.zzz6974.Location = New System.Drawing.Point(19, 186)
        Me.zzz6974.Name = "zzz6974"
        Me.zzz6974.Size = New System.Drawing.Size(56, 18)
        Me.zzz6974.TabIndex = 14
        Me.zzz6974.Text = "枠の太さ"
        '
        'lst枠の太さ
        '
        Me.lst枠の太さ.FormattingEnabled = True
        Me.lst枠の太さ.ItemHeight = 18
        Me.lst枠の太さ.Location = New System.Drawing.Point(22, 208)
        Me.lst枠の太さ.Name = "lst枠の太さ"
        Me.lst枠の太さ.Size = New System.Drawing.Size(110, 94)
        Me.lst枠の太さ.TabIndex = 1
        '
        'zzz6912
        '
        Me.zzz6912.AutoSize = True
        Me.zzz6912.Location = New System.Drawing.Point(154, 284)
        Me.zzz6912.Name = "zzz6912"
        Me.zzz6912.Size = New System.Drawing.Size(92, 18)
        Me.zzz6912.TabIndex = 15
        Me.zzz6912.Text = "カードスピード"
        '
        'lstカードスピード
        '
        Me.lstカードスピード.FormattingEnabled = True
        Me.lstカードスピード.ItemHeight = 18
        Me.lstカードスピード.Location = New System.Drawing.Point(157, 306)
        Me.lstカードスピード.Name = "lstカードスピード"
        Me.lstカードスピード.Size = New System.Drawing.Size(110, 94)
        Me.lstカードスピード.TabIndex = 5
        '
        'lstカードのサイズ
        '
        Me.lstカードのサイズ.FormattingEnabled = True
        Me.lstカードのサイズ.ItemHeight = 18
        Me.lstカードのサイズ.Location = New System.Drawing.Point(157, 160)
        Me.lstカードのサイズ.Name = "lstカードのサイズ"
        Me.lstカードのサイズ.Size = New System.Drawing.Size(110, 94)
        Me.lstカードのサイズ.TabIndex = 4
        '
        'zzz6958
        '
        Me.zzz6958.AutoSize = True
        Me.zzz6958.Location = New System.Drawing.Point(154, 138)
        Me.zzz6958.Name = "zzz6958"
        Me.zzz6958.Size = New System.Drawing.Size(92, 18)
        Me.zzz6958.TabIndex = 12
        Me.zzz6958.Text = "カードのサイズ"
        '
        'lstスピード補正
        '
        Me.lstスピード補正.FormattingEnabled = True
        Me.lstスピード補正.ItemHeight = 18
        Me.lstスピード補正.Location = New System.Drawing.Point(291, 160)
        Me.lstスピード補正.Name = "lstスピード補正"
        Me.lstスピード補正.Size = New System.Drawing.Size(110, 94)
        Me.lstスピード補正.TabIndex = 7
        '
        'zzz3355
        '
        Me.zzz3355.AutoSize = True
        Me.zzz3355.Location = New System.Drawing.Point(288, 120)
        Me.zzz3355.Name = "zzz3355"
        Me.zzz3355.Size = New System.Drawing.Size(94, 36)
        Me.zzz3355.TabIndex = 13
        Me.zzz3355.Text = "カードスピード" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "補正 (CPU格差)"
        '
        'lstライン曲率
        '
        Me.lstライン曲率.FormattingEnabled = True
        Me.lstライン曲率.ItemHeight = 18
        Me.lstライン曲率.Location = New System.Drawing.Point(291, 306)
        Me.lstライン曲率.Name = "lstライン曲率"
        Me.lstライン曲率.Size = New System.Drawing.Size(110, 94)
        Me.lstライン曲率.TabIndex = 8
        '
        'zzz4152
        '
        Me.zzz4152.AutoSize = True
        Me.zzz4152.Location = New System.Drawing.Point(289, 266)
        Me.zzz4152.Name = "zzz4152"
        Me.zzz4152.Size = New System.Drawing.Size(80, 36)
        Me.zzz4152.TabIndex = 16
        Me.zzz4152.Text = "カード移動の" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "ラインの曲率"
        '
        'lst消えるカードのスピード
        '
        Me.lst消えるカードのスピード.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lst消えるカードのスピード.FormattingEnabled = True
        Me.lst消えるカードのスピード.ItemHeight = 18
        Me.lst消えるカードのスピード.Location = New System.Drawing.Point(450, 90)
        Me.lst消えるカードのスピード.Name = "lst消えるカードのスピード"
        Me.lst消えるカードのスピード.Size = New System.Drawing.Size(110, 94)
        Me.lst消えるカードのスピード.TabIndex = 9
        '
        'zz3322
        '
        Me.zz3322.AutoSize = True
        Me.zz3322.Location = New System.Drawing.Point(447, 68)
        Me.zz3322.Name = "zz3322"
        Me.zz3322.Size = New System.Drawing.Size(56, 18)
        Me.zz3322.TabIndex = 18
        Me.zz3322.Text = "スピード"
        '
        'lst消えるカードのズームサイズ
        '
        Me.lst消えるカードのズームサイズ.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lst消えるカードのズームサイズ.FormattingEnabled = True
        Me.lst消えるカードのズームサイズ.ItemHeight = 18
        Me.lst消えるカードのズームサイズ.Location = New System.Drawing.Point(450, 224)
        Me.lst消えるカードのズームサイズ.Name = "lst消えるカードのズームサイズ"
        Me.lst消えるカードのズームサイズ.Size = New System.Drawing.Size(110, 94)
        Me.lst消えるカードのズームサイズ.TabIndex = 10
        '
        'zz6699
        '
        Me.zz6699.AutoSize = True
        Me.zz6699.Location = New System.Drawing.Point(447, 202)
        Me.zz6699.Name = "zz6699"
        Me.zz6699.Size = New System.Drawing.Size(80, 18)
        Me.zz6699.TabIndex = 20
        Me.zz6699.Text = "ズームサイズ"
        '
        'zz0023
        '
        Me.zz0023.BackColor = System.Drawing.SystemColors.ControlDark
        Me.zz0023.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.zz0023.Cursor = System.Windows.Forms.Cursors.Default
        Me.zz0023.ForeColor = System.Drawing.SystemColors.ControlText
        Me.zz0023.Location = New System.Drawing.Point(422, 26)
        Me.zz0023.Name = "zz0023"
        Me.zz0023.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.zz0023.Size = New System.Drawing.Size(7, 376)
        Me.zz0023.TabIndex = 21
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mn1gamゲーム, Me.mnuすべて元に戻す, Me.mnu規定値にリセット, Me.mnu閉じる})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(722, 26)
        Me.MenuStrip1.TabIndex = 22
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mn1gamゲーム
        '
        Me.mn1gamゲーム.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mn1gamゲームを開始, Me.mn1gamゲームストップ, Me.zz8643, Me.mn1gamカード枚数Do_1, Me.mn1gamカード枚数Do_2, Me.mn1gamカード枚数Do_3, Me.mn1gamカード枚数Do_4, Me.mn1gamカード枚数Do_5, Me.mn1gamカード枚数Do_6, Me.mn1gamカード枚数Do_7, Me.zz6587, Me.mn5背景画像の動かし方, Me.mn1gam背景画像のファイルを設定, Me.zz6639, Me.mn1gamこのアプリを終了})
        Me.mn1gamゲーム.Name = "mn1gamゲーム"
        Me.mn1gamゲーム.Size = New System.Drawing.Size(79, 22)
        Me.mn1gamゲーム.Text = "ゲーム (&G)"
        '
        'mn1gamゲームを開始
        '
        Me.mn1gamゲームを開始.Name = "mn1gamゲームを開始"
        Me.mn1gamゲームを開始.Size = New System.Drawing.Size(257, 22)
        Me.mn1gamゲームを開始.Text = "ゲームを開始  (&S)"
        '
        'mn1gamゲームストップ
        '
        Me.mn1gamゲームストップ.Name = "mn1gamゲームストップ"
        Me.mn1gamゲームストップ.Size = New System.Drawing.Size(257, 22)
        Me.mn1gamゲームストップ.Text = "ゲームストップ (&T)"
        '
        'zz8643
        '
        Me.zz8643.Name = "zz8643"
        Me.zz8643.Size = New System.Drawing.Size(254, 6)
        '
        'mn1gamカード枚数Do_1
        '
        Me.mn1gamカード枚数Do_1.Name = "mn1gamカード枚数Do_1"
        Me.mn1gamカード枚数Do_1.Size = New System.Drawing.Size(257, 22)
        Me.mn1gamカード枚数Do_1.Text = "カード枚数　10　(&1)"
        '
        'mn1gamカード枚数Do_2
        '
        Me.mn1gamカード枚数Do_2.Name = "mn1gamカード枚数Do_2"
        Me.mn1gamカード枚数Do_2.Size = New System.Drawing.Size(257, 22)
        Me.mn1gamカード枚数Do_2.Text = "　　　　　　25　(&2)"
        '
        'mn1gamカード枚数Do_3
        '
        Me.mn1gamカード枚数Do_3.Name = "mn1gamカード枚数Do_3"
        Me.mn1gamカード枚数Do_3.Size = New System.Drawing.Size(257, 22)
        Me.mn1gamカード枚数Do_3.Text = "　　　　　　50　(&3)"
        '
        'mn1gamカード枚数Do_4
        '
        Me.mn1gamカード枚数Do_4.Name = "mn1gamカード枚数Do_4"
        Me.mn1gamカード枚数Do_4.Size = New System.Drawing.Size(257, 22)
        Me.mn1gamカード枚数Do_4.Text = "　　　　　　100　(&4)"
        '
        'mn1gamカード枚数Do_5
        '
        Me.mn1gamカード枚数Do_5.Name = "mn1gamカード枚数Do_5"
        Me.mn1gamカード枚数Do_5.Size = New System.Drawing.Size(257, 22)
        Me.mn1gamカード枚数Do_5.Text = "　　　　　　200　(&5)"
        '
        'mn1gamカード枚数Do_6
        '
        Me.mn1gamカード枚数Do_6.Name = "mn1gamカード枚数Do_6"
        Me.mn1gamカード枚数Do_6.Size = New System.Drawing.Size(257, 22)
        Me.mn1gamカード枚数Do_6.Text = "　　　　　　300　(&6)"
        '
        'mn1gamカード枚数Do_7
        '
        Me.mn1gamカード枚数Do_7.Name = "mn1gamカード枚数Do_7"
        Me.mn1gamカード枚数Do_7.Size = New System.Drawing.Size(257, 22)
        Me.mn1gamカード枚数Do_7.Text = "　　　　　　400　(&7)"
        '
        'zz6587
        '
        Me.zz6587.Name = "zz6587"
        Me.zz6587.Size = New System.Drawing.Size(254, 6)
        '
        'mn5背景画像の動かし方
        '
        Me.mn5背景画像の動かし方.Name = "mn5背景画像の動かし方"
        Me.mn5背景画像の動かし方.Size = New System.Drawing.Size(257, 22)
        Me.mn5背景画像の動かし方.Text = "背景画像の動かし方 (&S) ..."
        '
        'mn1gam背景画像のファイルを設定
        '
        Me.mn1gam背景画像のファイルを設定.Name = "mn1gam背景画像のファイルを設定"
        Me.mn1gam背景画像のファイルを設定.Size = New System.Drawing.Size(257, 22)
        Me.mn1gam背景画像のファイルを設定.Text = "背景画像のファイルを設定 (&F) ..."
        '
        'zz6639
        '
        Me.zz6639.Name = "zz6639"
        Me.zz6639.Size = New System.Drawing.Size(254, 6)
        '
        'mn1gamこのアプリを終了
        '
        Me.mn1gamこのアプリを終了.Name = "mn1gamこのアプリを終了"
        Me.mn1gamこのアプリを終了.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.mn1gamこのアプリを終了.Size = New System.Drawing.Size(257, 22)
        Me.mn1gamこのアプリを終了.Text = "このアプリを終了 (&Z)"
        '
        'mnuすべて元に戻す
        '
        Me.mnuすべて元に戻す.Name = "mnuすべて元に戻す"
        Me.mnuすべて元に戻す.Size = New System.Drawing.Size(130, 22)
        Me.mnuすべて元に戻す.Text = "すべて元に戻す  (&A)"
        '
        'mnu規定値にリセット
        '
        Me.mnu規定値にリセット.Name = "mnu規定値にリセット"
        Me.mnu規定値にリセット.Size = New System.Drawing.Size(142, 22)
        Me.mnu規定値にリセット.Text = "規定値にリセット  (&S)"
        '
        'mnu閉じる
        '
        Me.mnu閉じる.Name = "mnu閉じる"
        Me.mnu閉じる.Size = New System.Drawing.Size(82, 22)
        Me.mnu閉じる.Text = "閉じる  (&Z)"
        '
        'lst消えるカードの背景サイズ
        '
        Me.lst消えるカードの背景サイズ.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lst消えるカードの背景サイズ.FormattingEnabled = True
        Me.lst消えるカードの背景サイズ.ItemHeight = 18
        Me.lst消えるカードの背景サイズ.Location = New System.Drawing.Point(588, 90)
        Me.lst消えるカードの背景サイズ.Name = "lst消えるカードの背景サイズ"
        Me.lst消えるカードの背景サイズ.Size = New System.Drawing.Size(110, 94)
        Me.lst消えるカードの背景サイズ.TabIndex = 11
        '
        'zz6621
        '
        Me.zz6621.AutoSize = True
        Me.zz6621.Location = New System.Drawing.Point(585, 68)
        Me.zz6621.Name = "zz6621"
        Me.zz6621.Size = New System.Drawing.Size(68, 18)
        Me.zz6621.TabIndex = 24
        Me.zz6621.Text = "背景サイズ"
        '
        'zz6524
        '
        Me.zz6524.AutoSize = True
        Me.zz6524.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.zz6524.Location = New System.Drawing.Point(447, 39)
        Me.zz6524.Name = "zz6524"
        Me.zz6524.Size = New System.Drawing.Size(152, 18)
        Me.zz6524.TabIndex = 25
        Me.zz6524.Text = "消えるカードの状態を設定"
        '
        'lst消えるカードの背景模様
        '
        Me.lst消えるカードの背景模様.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lst消えるカードの背景模様.FormattingEnabled = True
        Me.lst消えるカードの背景模様.ItemHeight = 18
        Me.lst消えるカードの背景模様.Location = New System.Drawing.Point(588, 224)
        Me.lst消えるカードの背景模様.Name = "lst消えるカードの背景模様"
        Me.lst消えるカードの背景模様.Size = New System.Drawing.Size(110, 94)
        Me.lst消えるカードの背景模様.TabIndex = 12
        '
        'zz6698
        '
        Me.zz6698.AutoSize = True
        Me.zz6698.Location = New System.Drawing.Point(585, 202)
        Me.zz6698.Name = "zz6698"
        Me.zz6698.Size = New System.Drawing.Size(68, 18)
        Me.zz6698.TabIndex = 27
        Me.zz6698.Text = "背景の模様"
        '
        'lst残り枚数でカードサイズ変更
        '
        Me.lst残り枚数でカードサイズ変更.FormattingEnabled = True
        Me.lst残り枚数でカードサイズ変更.ItemHeight = 18
        Me.lst残り枚数でカードサイズ変更.Location = New System.Drawing.Point(22, 360)
        Me.lst残り枚数でカードサイズ変更.Name = "lst残り枚数でカードサイズ変更"
        Me.lst残り枚数でカードサイズ変更.Size = New System.Drawing.Size(110, 40)
        Me.lst残り枚数でカードサイズ変更.TabIndex = 2
        '
        'zz4857
        '
        Me.zz4857.AutoSize = True
        Me.zz4857.Location = New System.Drawing.Point(20, 320)
        Me.zz4857.Name = "zz4857"
        Me.zz4857.Size = New System.Drawing.Size(116, 36)
        Me.zz4857.TabIndex = 29
        Me.zz4857.Text = "残り枚数に合わせて" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "カードサイズを拡大"
        '
        'zz6328
        '
        Me.zz6328.AutoSize = True
        Me.zz6328.Location = New System.Drawing.Point(154, 40)
        Me.zz6328.Name = "zz6328"
        Me.zz6328.Size = New System.Drawing.Size(104, 36)
        Me.zz6328.TabIndex = 31
        Me.zz6328.Text = "カードサイズを" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "大中小の大きさに"
        '
        'lstカードサイズ大中小モード
        '
        Me.lstカードサイズ大中小モード.FormattingEnabled = True
        Me.lstカードサイズ大中小モード.ItemHeight = 18
        Me.lstカードサイズ大中小モード.Location = New System.Drawing.Point(157, 80)
        Me.lstカードサイズ大中小モード.Name = "lstカードサイズ大中小モード"
        Me.lstカードサイズ大中小モード.Size = New System.Drawing.Size(110, 40)
        Me.lstカードサイズ大中小モード.TabIndex = 3
        '
        'lstカードをズーミング
        '
        Me.lstカードをズーミング.FormattingEnabled = True
        Me.lstカードをズーミング.ItemHeight = 18
        Me.lstカードをズーミング.Location = New System.Drawing.Point(291, 62)
        Me.lstカードをズーミング.Name = "lstカードをズーミング"
        Me.lstカードをズーミング.Size = New System.Drawing.Size(110, 40)
        Me.lstカードをズーミング.TabIndex = 6
        '
        'zz3215
        '
        Me.zz3215.AutoSize = True
        Me.zz3215.Location = New System.Drawing.Point(288, 40)
        Me.zz3215.Name = "zz3215"
        Me.zz3215.Size = New System.Drawing.Size(116, 18)
        Me.zz3215.TabIndex = 34
        Me.zz3215.Text = "カードをズーミング"
        '
        'frmDlgOptionUrouro
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(722, 422)
        Me.Controls.Add(Me.lstカードをズーミング)
        Me.Controls.Add(Me.zz3215)
        Me.Controls.Add(Me.lstカードサイズ大中小モード)
        Me.Controls.Add(Me.zz6328)
        Me.Controls.Add(Me.lst残り枚数でカードサイズ変更)
        Me.Controls.Add(Me.zz4857)
        Me.Controls.Add(Me.lst消えるカードの背景模様)
        Me.Controls.Add(Me.zz6698)
        Me.Controls.Add(Me.zz6524)
        Me.Controls.Add(Me.lst消えるカードの背景サイズ)
        Me.Controls.Add(Me.zz6621)
        Me.Controls.Add(Me.zz0023)
        Me.Controls.Add(Me.lst消えるカードのズームサイズ)
        Me.Controls.Add(Me.zz6699)
        Me.Controls.Add(Me.lst消えるカードのスピード)
        Me.Controls.Add(Me.zz3322)
        Me.Controls.Add(Me.lstライン曲率)
        Me.Controls.Add(Me.zzz4152)
        Me.Controls.Add(Me.lstスピード補正)
        Me.Controls.Add(Me.zzz3355)
        Me.Controls.Add(Me.lstカードのサイズ)
        Me.Controls.Add(Me.zzz6958)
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
        Me.Name = "frmDlgOptionUrouro"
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
    Friend WithEvents zzz6974 As System.Windows.Forms.Label
    Friend WithEvents lst枠の太さ As System.Windows.Forms.ListBox
    Friend WithEvents zzz6912 As System.Windows.Forms.Label
    Friend WithEvents lstカードスピード As System.Windows.Forms.ListBox
    Friend WithEvents lstカードのサイズ As System.Windows.Forms.ListBox
    Friend WithEvents zzz6958 As System.Windows.Forms.Label
    Friend WithEvents lstスピード補正 As System.Windows.Forms.ListBox
    Friend WithEvents zzz3355 As System.Windows.Forms.Label
    Friend WithEvents lstライン曲率 As System.Windows.Forms.ListBox
    Friend WithEvents zzz4152 As System.Windows.Forms.Label
    Friend WithEvents lst消えるカードのスピード As System.Windows.Forms.ListBox
    Friend WithEvents zz3322 As System.Windows.Forms.Label
    Friend WithEvents lst消えるカードのズームサイズ As System.Windows.Forms.ListBox
    Friend WithEvents zz6699 As System.Windows.Forms.Label
    Public WithEvents zz0023 As System.Windows.Forms.Label
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuすべて元に戻す As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu規定値にリセット As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu閉じる As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mn1gamゲーム As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mn1gamゲームを開始 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zz8643 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mn1gam背景画像のファイルを設定 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zz6639 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mn1gamこのアプリを終了 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mn5背景画像の動かし方 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mn1gamゲームストップ As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lst消えるカードの背景サイズ As System.Windows.Forms.ListBox
    Friend WithEvents zz6621 As System.Windows.Forms.Label
    Friend WithEvents mn1gamカード枚数Do_1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mn1gamカード枚数Do_2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mn1gamカード枚数Do_3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mn1gamカード枚数Do_4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mn1gamカード枚数Do_5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mn1gamカード枚数Do_6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mn1gamカード枚数Do_7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zz6587 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents zz6524 As System.Windows.Forms.Label
    Friend WithEvents lst消えるカードの背景模様 As System.Windows.Forms.ListBox
    Friend WithEvents zz6698 As System.Windows.Forms.Label
    Friend WithEvents lst残り枚数でカードサイズ変更 As System.Windows.Forms.ListBox
    Friend WithEvents zz4857 As System.Windows.Forms.Label
    Friend WithEvents zz6328 As System.Windows.Forms.Label
    Friend WithEvents lstカードサイズ大中小モード As System.Windows.Forms.ListBox
    Friend WithEvents lstカードをズーミング As System.Windows.Forms.ListBox
    Friend WithEvents zz3215 As System.Windows.Forms.Label
End Class
