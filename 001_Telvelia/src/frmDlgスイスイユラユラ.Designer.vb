<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 四frmDlgスイスイユラユラ
	Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナで生成されたコード"
	'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
		Static hw As Boolean
		If Disposing Then
			If Not hw Then
				hw = True
			End If
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	Private components As System.ComponentModel.IContainer
	Public WithEvents lst変化スピード As System.Windows.Forms.ListBox
	Public WithEvents lst移動比率 As System.Windows.Forms.ListBox
	Public WithEvents lstズーム比率 As System.Windows.Forms.ListBox
	Public WithEvents lst移動モード As System.Windows.Forms.ListBox
	Public WithEvents chk枠の色はランダム As System.Windows.Forms.CheckBox
	Public WithEvents lst枠の太さ As System.Windows.Forms.ListBox
	Public WithEvents lstカードスピード As System.Windows.Forms.ListBox
	Public WithEvents lstカードサイズ As System.Windows.Forms.ListBox
	Public WithEvents lstズームモード As System.Windows.Forms.ListBox
	Public WithEvents lstカード枚数 As System.Windows.Forms.ListBox
	Public WithEvents zz0023 As System.Windows.Forms.Label
	Public WithEvents zz2436 As System.Windows.Forms.Label
	Public WithEvents zz2543 As System.Windows.Forms.Label
	Public WithEvents zz1234 As System.Windows.Forms.Label
	Public WithEvents zz9966 As System.Windows.Forms.Label
	Public WithEvents lbl枠の太さ As System.Windows.Forms.Label
	Public WithEvents zz3589 As System.Windows.Forms.Label
	Public WithEvents zz6541 As System.Windows.Forms.Label
	Public WithEvents zz3322 As System.Windows.Forms.Label
	Public WithEvents zz6953 As System.Windows.Forms.Label
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.lst変化スピード = New System.Windows.Forms.ListBox()
		Me.lst移動比率 = New System.Windows.Forms.ListBox()
		Me.lstズーム比率 = New System.Windows.Forms.ListBox()
		Me.lst移動モード = New System.Windows.Forms.ListBox()
		Me.chk枠の色はランダム = New System.Windows.Forms.CheckBox()
		Me.lst枠の太さ = New System.Windows.Forms.ListBox()
		Me.lstカードスピード = New System.Windows.Forms.ListBox()
		Me.lstカードサイズ = New System.Windows.Forms.ListBox()
		Me.lstズームモード = New System.Windows.Forms.ListBox()
		Me.lstカード枚数 = New System.Windows.Forms.ListBox()
		Me.zz0023 = New System.Windows.Forms.Label()
		Me.zz2436 = New System.Windows.Forms.Label()
		Me.zz2543 = New System.Windows.Forms.Label()
		Me.zz1234 = New System.Windows.Forms.Label()
		Me.zz9966 = New System.Windows.Forms.Label()
		Me.lbl枠の太さ = New System.Windows.Forms.Label()
		Me.zz3589 = New System.Windows.Forms.Label()
		Me.zz6541 = New System.Windows.Forms.Label()
		Me.zz3322 = New System.Windows.Forms.Label()
		Me.zz6953 = New System.Windows.Forms.Label()
		Me.zz0012 = New System.Windows.Forms.Label()
		Me.lbl背景色 = New System.Windows.Forms.Label()
		Me.lblカードの枠の色 = New System.Windows.Forms.Label()
		Me.rdbtn背景色 = New System.Windows.Forms.RadioButton()
		Me.rdbtnカードの枠の色 = New System.Windows.Forms.RadioButton()
		Me.lst背景画像の切り替え = New System.Windows.Forms.ListBox()
		Me.zz8855 = New System.Windows.Forms.Label()
		Me.lst背景画像の明るさ = New System.Windows.Forms.ListBox()
		Me.zz6658 = New System.Windows.Forms.Label()
		Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
		Me.mn8suiyula = New System.Windows.Forms.ToolStripMenuItem()
		Me.mn8スイスイとユラユラを実行 = New System.Windows.Forms.ToolStripMenuItem()
		Me.mn8スイスイとユラユラすべて停止 = New System.Windows.Forms.ToolStripMenuItem()
		Me.zz5572 = New System.Windows.Forms.ToolStripSeparator()
		Me.mn8スイスイ実行 = New System.Windows.Forms.ToolStripMenuItem()
		Me.mn8スイスイ停止 = New System.Windows.Forms.ToolStripMenuItem()
		Me.mn8ユラユラ実行 = New System.Windows.Forms.ToolStripMenuItem()
		Me.mn8ユラユラ停止 = New System.Windows.Forms.ToolStripMenuItem()
		Me.zz8643 = New System.Windows.Forms.ToolStripSeparator()
		Me.mn8スイスイ画像を設定 = New System.Windows.Forms.ToolStripMenuItem()
		Me.mn8スイスイ用カード型を設定 = New System.Windows.Forms.ToolStripMenuItem()
		Me.zz6639 = New System.Windows.Forms.ToolStripSeparator()
		Me.mn8このアプリを終了 = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnu次の画像に切り替え = New System.Windows.Forms.ToolStripMenuItem()
		Me.mnu閉じる = New System.Windows.Forms.ToolStripMenuItem()
		Me.lbl背景色かなカナ = New System.Windows.Forms.Label()
		Me.lst変化スピード倍数 = New System.Windows.Forms.ListBox()
		Me.zz4589 = New System.Windows.Forms.Label()
		Me.lst大中小モード = New System.Windows.Forms.ListBox()
		Me.zz9542 = New System.Windows.Forms.Label()
		Me.lstフラフラモード = New System.Windows.Forms.ListBox()
		Me.zz6688 = New System.Windows.Forms.Label()
		Me.zz6655 = New System.Windows.Forms.Label()
		Me.lst背景画像を表示 = New System.Windows.Forms.ListBox()
		Me.pnlかなカナ用 = New System.Windows.Forms.Panel()
		Me.lstカードイメージ = New System.Windows.Forms.ListBox()
		Me.lstカードイメージ切替 = New System.Windows.Forms.ListBox()
		Me.zz6654 = New System.Windows.Forms.Label()
		Me.zz6653 = New System.Windows.Forms.Label()
		Me.lblカバー1 = New System.Windows.Forms.Label()
		Me.lblカバー2 = New System.Windows.Forms.Label()
		Me.MainMenu1.SuspendLayout()
		Me.pnlかなカナ用.SuspendLayout()
		Me.SuspendLayout()
		'
		'lst変化スピード
		'
		Me.lst変化スピード.BackColor = System.Drawing.SystemColors.Window
		Me.lst変化スピード.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lst変化スピード.Cursor = System.Windows.Forms.Cursors.Default
		Me.lst変化スピード.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lst変化スピード.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lst変化スピード.ItemHeight = 18
		Me.lst変化スピード.Items.AddRange(New Object() {"遅い", "すこし遅い", "ふつう", "すこし早い", "早い"})
		Me.lst変化スピード.Location = New System.Drawing.Point(591, 314)
		Me.lst変化スピード.Name = "lst変化スピード"
		Me.lst変化スピード.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lst変化スピード.Size = New System.Drawing.Size(100, 92)
		Me.lst変化スピード.TabIndex = 15
		'
		'lst移動比率
		'
		Me.lst移動比率.BackColor = System.Drawing.SystemColors.Window
		Me.lst移動比率.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lst移動比率.Cursor = System.Windows.Forms.Cursors.Default
		Me.lst移動比率.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lst移動比率.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lst移動比率.ItemHeight = 18
		Me.lst移動比率.Items.AddRange(New Object() {"なし", "小さい", "すこし小さい", "ふつう", "すこし大きい", "大きい"})
		Me.lst移動比率.Location = New System.Drawing.Point(710, 62)
		Me.lst移動比率.Name = "lst移動比率"
		Me.lst移動比率.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lst移動比率.Size = New System.Drawing.Size(100, 110)
		Me.lst移動比率.TabIndex = 16
		'
		'lstズーム比率
		'
		Me.lstズーム比率.BackColor = System.Drawing.SystemColors.Window
		Me.lstズーム比率.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lstズーム比率.Cursor = System.Windows.Forms.Cursors.Default
		Me.lstズーム比率.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lstズーム比率.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lstズーム比率.ItemHeight = 18
		Me.lstズーム比率.Items.AddRange(New Object() {"なし", "小さい", "すこし小さい", "ふつう", "すこし大きい", "大きい"})
		Me.lstズーム比率.Location = New System.Drawing.Point(591, 160)
		Me.lstズーム比率.Name = "lstズーム比率"
		Me.lstズーム比率.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lstズーム比率.Size = New System.Drawing.Size(100, 110)
		Me.lstズーム比率.TabIndex = 14
		'
		'lst移動モード
		'
		Me.lst移動モード.BackColor = System.Drawing.SystemColors.Window
		Me.lst移動モード.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lst移動モード.Cursor = System.Windows.Forms.Cursors.Default
		Me.lst移動モード.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lst移動モード.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lst移動モード.ItemHeight = 18
		Me.lst移動モード.Items.AddRange(New Object() {"左右", "上下", "ランダム"})
		Me.lst移動モード.Location = New System.Drawing.Point(591, 62)
		Me.lst移動モード.Name = "lst移動モード"
		Me.lst移動モード.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lst移動モード.Size = New System.Drawing.Size(100, 56)
		Me.lst移動モード.TabIndex = 13
		'
		'chk枠の色はランダム
		'
		Me.chk枠の色はランダム.AutoSize = True
		Me.chk枠の色はランダム.BackColor = System.Drawing.SystemColors.Control
		Me.chk枠の色はランダム.Cursor = System.Windows.Forms.Cursors.Default
		Me.chk枠の色はランダム.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.chk枠の色はランダム.ForeColor = System.Drawing.SystemColors.ControlText
		Me.chk枠の色はランダム.Location = New System.Drawing.Point(233, 316)
		Me.chk枠の色はランダム.Name = "chk枠の色はランダム"
		Me.chk枠の色はランダム.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.chk枠の色はランダム.Size = New System.Drawing.Size(171, 22)
		Me.chk枠の色はランダム.TabIndex = 9
		Me.chk枠の色はランダム.Text = "カードの枠の色はランダム"
		Me.chk枠の色はランダム.UseVisualStyleBackColor = False
		'
		'lst枠の太さ
		'
		Me.lst枠の太さ.BackColor = System.Drawing.SystemColors.Window
		Me.lst枠の太さ.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lst枠の太さ.Cursor = System.Windows.Forms.Cursors.Default
		Me.lst枠の太さ.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lst枠の太さ.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lst枠の太さ.ItemHeight = 18
		Me.lst枠の太さ.Items.AddRange(New Object() {"細い", "すこし細い", "ふつう", "すこし太い", "太い"})
		Me.lst枠の太さ.Location = New System.Drawing.Point(123, 314)
		Me.lst枠の太さ.Name = "lst枠の太さ"
		Me.lst枠の太さ.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lst枠の太さ.Size = New System.Drawing.Size(90, 92)
		Me.lst枠の太さ.TabIndex = 6
		'
		'lstカードスピード
		'
		Me.lstカードスピード.BackColor = System.Drawing.SystemColors.Window
		Me.lstカードスピード.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lstカードスピード.Cursor = System.Windows.Forms.Cursors.Default
		Me.lstカードスピード.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lstカードスピード.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lstカードスピード.ItemHeight = 18
		Me.lstカードスピード.Items.AddRange(New Object() {"遅い", "すこし遅い", "ふつう", "すこし早い", "早い"})
		Me.lstカードスピード.Location = New System.Drawing.Point(124, 188)
		Me.lstカードスピード.Name = "lstカードスピード"
		Me.lstカードスピード.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lstカードスピード.Size = New System.Drawing.Size(89, 92)
		Me.lstカードスピード.TabIndex = 5
		'
		'lstカードサイズ
		'
		Me.lstカードサイズ.BackColor = System.Drawing.SystemColors.Window
		Me.lstカードサイズ.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lstカードサイズ.Cursor = System.Windows.Forms.Cursors.Default
		Me.lstカードサイズ.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lstカードサイズ.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lstカードサイズ.ItemHeight = 18
		Me.lstカードサイズ.Items.AddRange(New Object() {"小さい", "すこし小さい", "ふつう", "すこし大きい", "大きい"})
		Me.lstカードサイズ.Location = New System.Drawing.Point(123, 62)
		Me.lstカードサイズ.Name = "lstカードサイズ"
		Me.lstカードサイズ.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lstカードサイズ.Size = New System.Drawing.Size(90, 92)
		Me.lstカードサイズ.TabIndex = 4
		'
		'lstズームモード
		'
		Me.lstズームモード.BackColor = System.Drawing.SystemColors.Window
		Me.lstズームモード.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lstズームモード.Cursor = System.Windows.Forms.Cursors.Default
		Me.lstズームモード.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lstズームモード.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lstズームモード.ItemHeight = 18
		Me.lstズームモード.Items.AddRange(New Object() {"なし", "シンクロ", "ランダム"})
		Me.lstズームモード.Location = New System.Drawing.Point(20, 180)
		Me.lstズームモード.Name = "lstズームモード"
		Me.lstズームモード.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lstズームモード.Size = New System.Drawing.Size(85, 56)
		Me.lstズームモード.TabIndex = 1
		'
		'lstカード枚数
		'
		Me.lstカード枚数.BackColor = System.Drawing.SystemColors.Window
		Me.lstカード枚数.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lstカード枚数.Cursor = System.Windows.Forms.Cursors.Default
		Me.lstカード枚数.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lstカード枚数.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lstカード枚数.ItemHeight = 18
		Me.lstカード枚数.Items.AddRange(New Object() {"１００", "２００", "４００", "８００"})
		Me.lstカード枚数.Location = New System.Drawing.Point(20, 62)
		Me.lstカード枚数.Name = "lstカード枚数"
		Me.lstカード枚数.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lstカード枚数.Size = New System.Drawing.Size(85, 74)
		Me.lstカード枚数.TabIndex = 0
		'
		'zz0023
		'
		Me.zz0023.BackColor = System.Drawing.SystemColors.ControlDark
		Me.zz0023.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.zz0023.Cursor = System.Windows.Forms.Cursors.Default
		Me.zz0023.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.zz0023.ForeColor = System.Drawing.SystemColors.ControlText
		Me.zz0023.Location = New System.Drawing.Point(568, 28)
		Me.zz0023.Name = "zz0023"
		Me.zz0023.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.zz0023.Size = New System.Drawing.Size(7, 381)
		Me.zz0023.TabIndex = 46
		'
		'zz2436
		'
		Me.zz2436.AutoSize = True
		Me.zz2436.BackColor = System.Drawing.SystemColors.Control
		Me.zz2436.Cursor = System.Windows.Forms.Cursors.Default
		Me.zz2436.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.zz2436.ForeColor = System.Drawing.SystemColors.ControlText
		Me.zz2436.Location = New System.Drawing.Point(588, 292)
		Me.zz2436.Name = "zz2436"
		Me.zz2436.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.zz2436.Size = New System.Drawing.Size(80, 18)
		Me.zz2436.TabIndex = 44
		Me.zz2436.Text = "変化スピード"
		'
		'zz2543
		'
		Me.zz2543.AutoSize = True
		Me.zz2543.BackColor = System.Drawing.SystemColors.Control
		Me.zz2543.Cursor = System.Windows.Forms.Cursors.Default
		Me.zz2543.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.zz2543.ForeColor = System.Drawing.SystemColors.ControlText
		Me.zz2543.Location = New System.Drawing.Point(707, 40)
		Me.zz2543.Name = "zz2543"
		Me.zz2543.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.zz2543.Size = New System.Drawing.Size(56, 18)
		Me.zz2543.TabIndex = 43
		Me.zz2543.Text = "移動比率"
		'
		'zz1234
		'
		Me.zz1234.AutoSize = True
		Me.zz1234.BackColor = System.Drawing.SystemColors.Control
		Me.zz1234.Cursor = System.Windows.Forms.Cursors.Default
		Me.zz1234.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.zz1234.ForeColor = System.Drawing.SystemColors.ControlText
		Me.zz1234.Location = New System.Drawing.Point(588, 138)
		Me.zz1234.Name = "zz1234"
		Me.zz1234.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.zz1234.Size = New System.Drawing.Size(68, 18)
		Me.zz1234.TabIndex = 42
		Me.zz1234.Text = "ズーム比率"
		'
		'zz9966
		'
		Me.zz9966.AutoSize = True
		Me.zz9966.BackColor = System.Drawing.SystemColors.Control
		Me.zz9966.Cursor = System.Windows.Forms.Cursors.Default
		Me.zz9966.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.zz9966.ForeColor = System.Drawing.SystemColors.ControlText
		Me.zz9966.Location = New System.Drawing.Point(588, 40)
		Me.zz9966.Name = "zz9966"
		Me.zz9966.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.zz9966.Size = New System.Drawing.Size(68, 18)
		Me.zz9966.TabIndex = 41
		Me.zz9966.Text = "移動モード"
		'
		'lbl枠の太さ
		'
		Me.lbl枠の太さ.AutoSize = True
		Me.lbl枠の太さ.BackColor = System.Drawing.SystemColors.Control
		Me.lbl枠の太さ.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbl枠の太さ.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lbl枠の太さ.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lbl枠の太さ.Location = New System.Drawing.Point(121, 292)
		Me.lbl枠の太さ.Name = "lbl枠の太さ"
		Me.lbl枠の太さ.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lbl枠の太さ.Size = New System.Drawing.Size(56, 18)
		Me.lbl枠の太さ.TabIndex = 37
		Me.lbl枠の太さ.Text = "枠の太さ"
		'
		'zz3589
		'
		Me.zz3589.AutoSize = True
		Me.zz3589.BackColor = System.Drawing.SystemColors.Control
		Me.zz3589.Cursor = System.Windows.Forms.Cursors.Default
		Me.zz3589.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.zz3589.ForeColor = System.Drawing.SystemColors.ControlText
		Me.zz3589.Location = New System.Drawing.Point(120, 166)
		Me.zz3589.Name = "zz3589"
		Me.zz3589.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.zz3589.Size = New System.Drawing.Size(92, 18)
		Me.zz3589.TabIndex = 36
		Me.zz3589.Text = "カードスピード"
		'
		'zz6541
		'
		Me.zz6541.AutoSize = True
		Me.zz6541.BackColor = System.Drawing.SystemColors.Control
		Me.zz6541.Cursor = System.Windows.Forms.Cursors.Default
		Me.zz6541.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.zz6541.ForeColor = System.Drawing.SystemColors.ControlText
		Me.zz6541.Location = New System.Drawing.Point(120, 40)
		Me.zz6541.Name = "zz6541"
		Me.zz6541.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.zz6541.Size = New System.Drawing.Size(80, 18)
		Me.zz6541.TabIndex = 35
		Me.zz6541.Text = "カードサイズ"
		'
		'zz3322
		'
		Me.zz3322.AutoSize = True
		Me.zz3322.BackColor = System.Drawing.SystemColors.Control
		Me.zz3322.Cursor = System.Windows.Forms.Cursors.Default
		Me.zz3322.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.zz3322.ForeColor = System.Drawing.SystemColors.ControlText
		Me.zz3322.Location = New System.Drawing.Point(17, 158)
		Me.zz3322.Name = "zz3322"
		Me.zz3322.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.zz3322.Size = New System.Drawing.Size(80, 18)
		Me.zz3322.TabIndex = 33
		Me.zz3322.Text = "ズームモード"
		'
		'zz6953
		'
		Me.zz6953.AutoSize = True
		Me.zz6953.BackColor = System.Drawing.SystemColors.Control
		Me.zz6953.Cursor = System.Windows.Forms.Cursors.Default
		Me.zz6953.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.zz6953.ForeColor = System.Drawing.SystemColors.ControlText
		Me.zz6953.Location = New System.Drawing.Point(17, 40)
		Me.zz6953.Name = "zz6953"
		Me.zz6953.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.zz6953.Size = New System.Drawing.Size(68, 18)
		Me.zz6953.TabIndex = 32
		Me.zz6953.Text = "カード枚数"
		'
		'zz0012
		'
		Me.zz0012.BackColor = System.Drawing.SystemColors.ControlDark
		Me.zz0012.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.zz0012.Cursor = System.Windows.Forms.Cursors.Default
		Me.zz0012.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.zz0012.ForeColor = System.Drawing.SystemColors.ControlText
		Me.zz0012.Location = New System.Drawing.Point(428, 28)
		Me.zz0012.Name = "zz0012"
		Me.zz0012.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.zz0012.Size = New System.Drawing.Size(7, 381)
		Me.zz0012.TabIndex = 47
		'
		'lbl背景色
		'
		Me.lbl背景色.BackColor = System.Drawing.SystemColors.Highlight
		Me.lbl背景色.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lbl背景色.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbl背景色.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lbl背景色.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lbl背景色.Location = New System.Drawing.Point(233, 242)
		Me.lbl背景色.Name = "lbl背景色"
		Me.lbl背景色.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lbl背景色.Size = New System.Drawing.Size(52, 24)
		Me.lbl背景色.TabIndex = 55
		'
		'lblカードの枠の色
		'
		Me.lblカードの枠の色.BackColor = System.Drawing.SystemColors.Highlight
		Me.lblカードの枠の色.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblカードの枠の色.Cursor = System.Windows.Forms.Cursors.Default
		Me.lblカードの枠の色.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lblカードの枠の色.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lblカードの枠の色.Location = New System.Drawing.Point(233, 275)
		Me.lblカードの枠の色.Name = "lblカードの枠の色"
		Me.lblカードの枠の色.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lblカードの枠の色.Size = New System.Drawing.Size(52, 24)
		Me.lblカードの枠の色.TabIndex = 56
		'
		'rdbtn背景色
		'
		Me.rdbtn背景色.AutoSize = True
		Me.rdbtn背景色.BackColor = System.Drawing.SystemColors.Control
		Me.rdbtn背景色.Cursor = System.Windows.Forms.Cursors.Default
		Me.rdbtn背景色.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.rdbtn背景色.ForeColor = System.Drawing.SystemColors.ControlText
		Me.rdbtn背景色.Location = New System.Drawing.Point(294, 243)
		Me.rdbtn背景色.Name = "rdbtn背景色"
		Me.rdbtn背景色.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.rdbtn背景色.Size = New System.Drawing.Size(86, 22)
		Me.rdbtn背景色.TabIndex = 7
		Me.rdbtn背景色.TabStop = True
		Me.rdbtn背景色.Text = "背　景　色"
		Me.rdbtn背景色.UseVisualStyleBackColor = False
		'
		'rdbtnカードの枠の色
		'
		Me.rdbtnカードの枠の色.AutoSize = True
		Me.rdbtnカードの枠の色.BackColor = System.Drawing.SystemColors.Control
		Me.rdbtnカードの枠の色.Cursor = System.Windows.Forms.Cursors.Default
		Me.rdbtnカードの枠の色.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.rdbtnカードの枠の色.ForeColor = System.Drawing.SystemColors.ControlText
		Me.rdbtnカードの枠の色.Location = New System.Drawing.Point(294, 276)
		Me.rdbtnカードの枠の色.Name = "rdbtnカードの枠の色"
		Me.rdbtnカードの枠の色.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.rdbtnカードの枠の色.Size = New System.Drawing.Size(110, 22)
		Me.rdbtnカードの枠の色.TabIndex = 8
		Me.rdbtnカードの枠の色.TabStop = True
		Me.rdbtnカードの枠の色.Text = "カードの枠の色"
		Me.rdbtnカードの枠の色.UseVisualStyleBackColor = False
		'
		'lst背景画像の切り替え
		'
		Me.lst背景画像の切り替え.BackColor = System.Drawing.SystemColors.Window
		Me.lst背景画像の切り替え.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lst背景画像の切り替え.Cursor = System.Windows.Forms.Cursors.Default
		Me.lst背景画像の切り替え.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lst背景画像の切り替え.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lst背景画像の切り替え.ItemHeight = 18
		Me.lst背景画像の切り替え.Items.AddRange(New Object() {"５　 　秒", "１０ 　秒", "２０ 　秒", "１ 　　分", "３ 　　分", "切り替えしない"})
		Me.lst背景画像の切り替え.Location = New System.Drawing.Point(451, 142)
		Me.lst背景画像の切り替え.Name = "lst背景画像の切り替え"
		Me.lst背景画像の切り替え.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lst背景画像の切り替え.Size = New System.Drawing.Size(100, 110)
		Me.lst背景画像の切り替え.TabIndex = 11
		'
		'zz8855
		'
		Me.zz8855.AutoSize = True
		Me.zz8855.BackColor = System.Drawing.SystemColors.Control
		Me.zz8855.Cursor = System.Windows.Forms.Cursors.Default
		Me.zz8855.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.zz8855.ForeColor = System.Drawing.SystemColors.ControlText
		Me.zz8855.Location = New System.Drawing.Point(448, 120)
		Me.zz8855.Name = "zz8855"
		Me.zz8855.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.zz8855.Size = New System.Drawing.Size(116, 18)
		Me.zz8855.TabIndex = 61
		Me.zz8855.Text = "背景画像の切り替え"
		'
		'lst背景画像の明るさ
		'
		Me.lst背景画像の明るさ.BackColor = System.Drawing.SystemColors.Window
		Me.lst背景画像の明るさ.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lst背景画像の明るさ.Cursor = System.Windows.Forms.Cursors.Default
		Me.lst背景画像の明るさ.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lst背景画像の明るさ.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lst背景画像の明るさ.ItemHeight = 18
		Me.lst背景画像の明るさ.Items.AddRange(New Object() {"暗い", "すこし暗い", "ふつう", "すこし明るい", "かなり明るい", "明るい"})
		Me.lst背景画像の明るさ.Location = New System.Drawing.Point(451, 296)
		Me.lst背景画像の明るさ.Name = "lst背景画像の明るさ"
		Me.lst背景画像の明るさ.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lst背景画像の明るさ.Size = New System.Drawing.Size(100, 110)
		Me.lst背景画像の明るさ.TabIndex = 12
		'
		'zz6658
		'
		Me.zz6658.AutoSize = True
		Me.zz6658.BackColor = System.Drawing.SystemColors.Control
		Me.zz6658.Cursor = System.Windows.Forms.Cursors.Default
		Me.zz6658.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.zz6658.ForeColor = System.Drawing.SystemColors.ControlText
		Me.zz6658.Location = New System.Drawing.Point(448, 274)
		Me.zz6658.Name = "zz6658"
		Me.zz6658.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.zz6658.Size = New System.Drawing.Size(104, 18)
		Me.zz6658.TabIndex = 63
		Me.zz6658.Text = "背景画像の明るさ"
		'
		'MainMenu1
		'
		Me.MainMenu1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mn8suiyula, Me.mnu次の画像に切り替え, Me.mnu閉じる})
		Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
		Me.MainMenu1.Name = "MainMenu1"
		Me.MainMenu1.Padding = New System.Windows.Forms.Padding(7, 3, 0, 3)
		Me.MainMenu1.Size = New System.Drawing.Size(832, 28)
		Me.MainMenu1.TabIndex = 67
		'
		'mn8suiyula
		'
		Me.mn8suiyula.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mn8スイスイとユラユラを実行, Me.mn8スイスイとユラユラすべて停止, Me.zz5572, Me.mn8スイスイ実行, Me.mn8スイスイ停止, Me.mn8ユラユラ実行, Me.mn8ユラユラ停止, Me.zz8643, Me.mn8スイスイ画像を設定, Me.mn8スイスイ用カード型を設定, Me.zz6639, Me.mn8このアプリを終了})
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
		'mn8スイスイ画像を設定
		'
		Me.mn8スイスイ画像を設定.Name = "mn8スイスイ画像を設定"
		Me.mn8スイスイ画像を設定.Size = New System.Drawing.Size(266, 22)
		Me.mn8スイスイ画像を設定.Text = "スイスイ用ファイルを設定 (&P) ..."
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
		'mnu次の画像に切り替え
		'
		Me.mnu次の画像に切り替え.Name = "mnu次の画像に切り替え"
		Me.mnu次の画像に切り替え.Size = New System.Drawing.Size(151, 22)
		Me.mnu次の画像に切り替え.Text = "次の画像に切り替え (&N)"
		'
		'mnu閉じる
		'
		Me.mnu閉じる.Name = "mnu閉じる"
		Me.mnu閉じる.Size = New System.Drawing.Size(78, 22)
		Me.mnu閉じる.Text = "閉じる (&Z)"
		'
		'lbl背景色かなカナ
		'
		Me.lbl背景色かなカナ.AutoSize = True
		Me.lbl背景色かなカナ.BackColor = System.Drawing.SystemColors.Control
		Me.lbl背景色かなカナ.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbl背景色かなカナ.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lbl背景色かなカナ.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lbl背景色かなカナ.Location = New System.Drawing.Point(311, 223)
		Me.lbl背景色かなカナ.Name = "lbl背景色かなカナ"
		Me.lbl背景色かなカナ.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
		Me.lbl背景色かなカナ.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lbl背景色かなカナ.Size = New System.Drawing.Size(68, 20)
		Me.lbl背景色かなカナ.TabIndex = 10
		Me.lbl背景色かなカナ.Text = "背　景　色"
		'
		'lst変化スピード倍数
		'
		Me.lst変化スピード倍数.BackColor = System.Drawing.Color.FromArgb(255, 255, 128)
		Me.lst変化スピード倍数.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lst変化スピード倍数.Cursor = System.Windows.Forms.Cursors.Default
		Me.lst変化スピード倍数.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lst変化スピード倍数.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lst変化スピード倍数.ItemHeight = 18
		Me.lst変化スピード倍数.Location = New System.Drawing.Point(710, 220)
		Me.lst変化スピード倍数.Name = "lst変化スピード倍数"
		Me.lst変化スピード倍数.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lst変化スピード倍数.Size = New System.Drawing.Size(101, 110)
		Me.lst変化スピード倍数.TabIndex = 17
		'
		'zz4589
		'
		Me.zz4589.AutoSize = True
		Me.zz4589.BackColor = System.Drawing.SystemColors.Control
		Me.zz4589.Cursor = System.Windows.Forms.Cursors.Default
		Me.zz4589.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.zz4589.ForeColor = System.Drawing.SystemColors.ControlText
		Me.zz4589.Location = New System.Drawing.Point(707, 198)
		Me.zz4589.Name = "zz4589"
		Me.zz4589.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.zz4589.Size = New System.Drawing.Size(104, 18)
		Me.zz4589.TabIndex = 72
		Me.zz4589.Text = "変化スピード倍数"
		'
		'lst大中小モード
		'
		Me.lst大中小モード.BackColor = System.Drawing.SystemColors.Window
		Me.lst大中小モード.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lst大中小モード.Cursor = System.Windows.Forms.Cursors.Default
		Me.lst大中小モード.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lst大中小モード.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lst大中小モード.ItemHeight = 18
		Me.lst大中小モード.Items.AddRange(New Object() {"する", "しない"})
		Me.lst大中小モード.Location = New System.Drawing.Point(20, 272)
		Me.lst大中小モード.Name = "lst大中小モード"
		Me.lst大中小モード.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lst大中小モード.Size = New System.Drawing.Size(85, 38)
		Me.lst大中小モード.TabIndex = 2
		'
		'zz9542
		'
		Me.zz9542.AutoSize = True
		Me.zz9542.BackColor = System.Drawing.SystemColors.Control
		Me.zz9542.Cursor = System.Windows.Forms.Cursors.Default
		Me.zz9542.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.zz9542.ForeColor = System.Drawing.SystemColors.ControlText
		Me.zz9542.Location = New System.Drawing.Point(17, 250)
		Me.zz9542.Name = "zz9542"
		Me.zz9542.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.zz9542.Size = New System.Drawing.Size(80, 18)
		Me.zz9542.TabIndex = 74
		Me.zz9542.Text = "大中小モード"
		'
		'lstフラフラモード
		'
		Me.lstフラフラモード.BackColor = System.Drawing.SystemColors.Window
		Me.lstフラフラモード.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lstフラフラモード.Cursor = System.Windows.Forms.Cursors.Default
		Me.lstフラフラモード.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lstフラフラモード.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lstフラフラモード.ItemHeight = 18
		Me.lstフラフラモード.Items.AddRange(New Object() {"する", "しない"})
		Me.lstフラフラモード.Location = New System.Drawing.Point(20, 346)
		Me.lstフラフラモード.Name = "lstフラフラモード"
		Me.lstフラフラモード.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lstフラフラモード.Size = New System.Drawing.Size(85, 38)
		Me.lstフラフラモード.TabIndex = 3
		'
		'zz6688
		'
		Me.zz6688.AutoSize = True
		Me.zz6688.BackColor = System.Drawing.SystemColors.Control
		Me.zz6688.Cursor = System.Windows.Forms.Cursors.Default
		Me.zz6688.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.zz6688.ForeColor = System.Drawing.SystemColors.ControlText
		Me.zz6688.Location = New System.Drawing.Point(17, 324)
		Me.zz6688.Name = "zz6688"
		Me.zz6688.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.zz6688.Size = New System.Drawing.Size(92, 18)
		Me.zz6688.TabIndex = 76
		Me.zz6688.Text = "フラフラモード"
		'
		'zz6655
		'
		Me.zz6655.AutoSize = True
		Me.zz6655.BackColor = System.Drawing.SystemColors.Control
		Me.zz6655.Cursor = System.Windows.Forms.Cursors.Default
		Me.zz6655.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.zz6655.ForeColor = System.Drawing.SystemColors.ControlText
		Me.zz6655.Location = New System.Drawing.Point(448, 40)
		Me.zz6655.Name = "zz6655"
		Me.zz6655.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.zz6655.Size = New System.Drawing.Size(92, 18)
		Me.zz6655.TabIndex = 78
		Me.zz6655.Text = "背景画像を表示"
		'
		'lst背景画像を表示
		'
		Me.lst背景画像を表示.BackColor = System.Drawing.SystemColors.Window
		Me.lst背景画像を表示.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lst背景画像を表示.Cursor = System.Windows.Forms.Cursors.Default
		Me.lst背景画像を表示.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lst背景画像を表示.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lst背景画像を表示.ItemHeight = 18
		Me.lst背景画像を表示.Items.AddRange(New Object() {"する", "しない"})
		Me.lst背景画像を表示.Location = New System.Drawing.Point(451, 62)
		Me.lst背景画像を表示.Name = "lst背景画像を表示"
		Me.lst背景画像を表示.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lst背景画像を表示.Size = New System.Drawing.Size(100, 38)
		Me.lst背景画像を表示.TabIndex = 10
		'
		'pnlかなカナ用
		'
		Me.pnlかなカナ用.Controls.Add(Me.lstカードイメージ)
		Me.pnlかなカナ用.Controls.Add(Me.lstカードイメージ切替)
		Me.pnlかなカナ用.Controls.Add(Me.zz6654)
		Me.pnlかなカナ用.Controls.Add(Me.zz6653)
		Me.pnlかなカナ用.Location = New System.Drawing.Point(233, 350)
		Me.pnlかなカナ用.Name = "pnlかなカナ用"
		Me.pnlかなカナ用.Size = New System.Drawing.Size(184, 133)
		Me.pnlかなカナ用.TabIndex = 81
		Me.pnlかなカナ用.Visible = False
		'
		'lstカードイメージ
		'
		Me.lstカードイメージ.BackColor = System.Drawing.SystemColors.Window
		Me.lstカードイメージ.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lstカードイメージ.Cursor = System.Windows.Forms.Cursors.Default
		Me.lstカードイメージ.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lstカードイメージ.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lstカードイメージ.ItemHeight = 18
		Me.lstカードイメージ.Items.AddRange(New Object() {"ミックス", "文字", "もよう", "画像"})
		Me.lstカードイメージ.Location = New System.Drawing.Point(94, 56)
		Me.lstカードイメージ.Name = "lstカードイメージ"
		Me.lstカードイメージ.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lstカードイメージ.Size = New System.Drawing.Size(76, 74)
		Me.lstカードイメージ.TabIndex = 2
		'
		'lstカードイメージ切替
		'
		Me.lstカードイメージ切替.BackColor = System.Drawing.SystemColors.Window
		Me.lstカードイメージ切替.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.lstカードイメージ切替.Cursor = System.Windows.Forms.Cursors.Default
		Me.lstカードイメージ切替.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.lstカードイメージ切替.ForeColor = System.Drawing.SystemColors.WindowText
		Me.lstカードイメージ切替.ItemHeight = 18
		Me.lstカードイメージ切替.Items.AddRange(New Object() {"５　秒", "１０　秒", "２０　秒", "１　　分", "３　　分", "切替えなし"})
		Me.lstカードイメージ切替.Location = New System.Drawing.Point(0, 20)
		Me.lstカードイメージ切替.Name = "lstカードイメージ切替"
		Me.lstカードイメージ切替.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lstカードイメージ切替.Size = New System.Drawing.Size(76, 110)
		Me.lstカードイメージ切替.TabIndex = 1
		'
		'zz6654
		'
		Me.zz6654.AutoSize = True
		Me.zz6654.BackColor = System.Drawing.SystemColors.Control
		Me.zz6654.Cursor = System.Windows.Forms.Cursors.Default
		Me.zz6654.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.zz6654.ForeColor = System.Drawing.SystemColors.ControlText
		Me.zz6654.Location = New System.Drawing.Point(-3, -2)
		Me.zz6654.Name = "zz6654"
		Me.zz6654.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.zz6654.Size = New System.Drawing.Size(116, 18)
		Me.zz6654.TabIndex = 0
		Me.zz6654.Text = "カードイメージ切替"
		'
		'zz6653
		'
		Me.zz6653.AutoSize = True
		Me.zz6653.BackColor = System.Drawing.SystemColors.Control
		Me.zz6653.Cursor = System.Windows.Forms.Cursors.Default
		Me.zz6653.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.zz6653.ForeColor = System.Drawing.SystemColors.ControlText
		Me.zz6653.Location = New System.Drawing.Point(91, 34)
		Me.zz6653.Name = "zz6653"
		Me.zz6653.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.zz6653.Size = New System.Drawing.Size(92, 18)
		Me.zz6653.TabIndex = 68
		Me.zz6653.Text = "カードイメージ"
		'
		'lblカバー1
		'
		Me.lblカバー1.Location = New System.Drawing.Point(810, 119)
		Me.lblカバー1.Name = "lblカバー1"
		Me.lblカバー1.Size = New System.Drawing.Size(122, 298)
		Me.lblカバー1.TabIndex = 82
		'
		'lblカバー2
		'
		Me.lblカバー2.Location = New System.Drawing.Point(820, 40)
		Me.lblカバー2.Name = "lblカバー2"
		Me.lblカバー2.Size = New System.Drawing.Size(241, 377)
		Me.lblカバー2.TabIndex = 83
		'
		'四frmDlgスイスイユラユラ
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(832, 426)
		Me.Controls.Add(Me.lblカバー2)
		Me.Controls.Add(Me.lblカバー1)
		Me.Controls.Add(Me.pnlかなカナ用)
		Me.Controls.Add(Me.zz6655)
		Me.Controls.Add(Me.lst背景画像を表示)
		Me.Controls.Add(Me.lstフラフラモード)
		Me.Controls.Add(Me.zz6688)
		Me.Controls.Add(Me.lst大中小モード)
		Me.Controls.Add(Me.zz9542)
		Me.Controls.Add(Me.lst変化スピード倍数)
		Me.Controls.Add(Me.zz4589)
		Me.Controls.Add(Me.lbl背景色かなカナ)
		Me.Controls.Add(Me.MainMenu1)
		Me.Controls.Add(Me.zz6658)
		Me.Controls.Add(Me.lst背景画像の明るさ)
		Me.Controls.Add(Me.zz8855)
		Me.Controls.Add(Me.lst背景画像の切り替え)
		Me.Controls.Add(Me.rdbtnカードの枠の色)
		Me.Controls.Add(Me.rdbtn背景色)
		Me.Controls.Add(Me.lblカードの枠の色)
		Me.Controls.Add(Me.lbl背景色)
		Me.Controls.Add(Me.zz0023)
		Me.Controls.Add(Me.zz0012)
		Me.Controls.Add(Me.lst変化スピード)
		Me.Controls.Add(Me.lst移動比率)
		Me.Controls.Add(Me.lstズーム比率)
		Me.Controls.Add(Me.lst移動モード)
		Me.Controls.Add(Me.chk枠の色はランダム)
		Me.Controls.Add(Me.lst枠の太さ)
		Me.Controls.Add(Me.lstカードスピード)
		Me.Controls.Add(Me.lstカードサイズ)
		Me.Controls.Add(Me.lstズームモード)
		Me.Controls.Add(Me.lstカード枚数)
		Me.Controls.Add(Me.zz2436)
		Me.Controls.Add(Me.zz2543)
		Me.Controls.Add(Me.zz1234)
		Me.Controls.Add(Me.zz9966)
		Me.Controls.Add(Me.lbl枠の太さ)
		Me.Controls.Add(Me.zz3589)
		Me.Controls.Add(Me.zz6541)
		Me.Controls.Add(Me.zz3322)
		Me.Controls.Add(Me.zz6953)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.Location = New System.Drawing.Point(3, 26)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "四frmDlgスイスイユラユラ"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
		Me.Text = "スイスイ と ユラユラ"
		Me.MainMenu1.ResumeLayout(False)
		Me.MainMenu1.PerformLayout()
		Me.pnlかなカナ用.ResumeLayout(False)
		Me.pnlかなカナ用.PerformLayout()
		Me.ResumeLayout(False)
		Me.PerformLayout()
	End Sub
	Public WithEvents zz0012 As System.Windows.Forms.Label
	Public WithEvents lbl背景色 As System.Windows.Forms.Label
	Public WithEvents lblカードの枠の色 As System.Windows.Forms.Label
	Public WithEvents rdbtn背景色 As System.Windows.Forms.RadioButton
	Public WithEvents rdbtnカードの枠の色 As System.Windows.Forms.RadioButton
	Public WithEvents lst背景画像の切り替え As System.Windows.Forms.ListBox
	Public WithEvents zz8855 As System.Windows.Forms.Label
	Public WithEvents lst背景画像の明るさ As System.Windows.Forms.ListBox
	Public WithEvents zz6658 As System.Windows.Forms.Label
	Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
	Public WithEvents mn8suiyula As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mn8スイスイとユラユラを実行 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mn8スイスイとユラユラすべて停止 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents zz5572 As System.Windows.Forms.ToolStripSeparator
	Public WithEvents mn8スイスイ実行 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mn8スイスイ停止 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mn8ユラユラ実行 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents mn8ユラユラ停止 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents zz8643 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents mn8スイスイ画像を設定 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents zz6639 As System.Windows.Forms.ToolStripSeparator
	Friend WithEvents mn8このアプリを終了 As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnu閉じる As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mnu次の画像に切り替え As System.Windows.Forms.ToolStripMenuItem
	Friend WithEvents mn8スイスイ用カード型を設定 As System.Windows.Forms.ToolStripMenuItem
	Public WithEvents lbl背景色かなカナ As System.Windows.Forms.Label
	Public WithEvents lst変化スピード倍数 As System.Windows.Forms.ListBox
	Public WithEvents zz4589 As System.Windows.Forms.Label
	Public WithEvents lst大中小モード As System.Windows.Forms.ListBox
	Public WithEvents zz9542 As System.Windows.Forms.Label
	Public WithEvents lstフラフラモード As System.Windows.Forms.ListBox
	Public WithEvents zz6688 As System.Windows.Forms.Label
	Public WithEvents zz6655 As System.Windows.Forms.Label
	Public WithEvents lst背景画像を表示 As System.Windows.Forms.ListBox
	Friend WithEvents pnlかなカナ用 As System.Windows.Forms.Panel
	Public WithEvents lstカードイメージ As System.Windows.Forms.ListBox
	Public WithEvents lstカードイメージ切替 As System.Windows.Forms.ListBox
	Public WithEvents zz6654 As System.Windows.Forms.Label
	Public WithEvents zz6653 As System.Windows.Forms.Label
	Friend WithEvents lblカバー1 As System.Windows.Forms.Label
	Friend WithEvents lblカバー2 As System.Windows.Forms.Label
#End Region
End Class
