<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmDlg背景画像ユラユラ
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        Static gEndProgram As Boolean
        If Disposing Then
            If Not gEndProgram Then
                gEndProgram = True
            End If
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Public WithEvents lst変化スピード As System.Windows.Forms.ListBox
    Public WithEvents lst移動比率 As System.Windows.Forms.ListBox
    Public WithEvents lstズーム比率 As System.Windows.Forms.ListBox
    Public WithEvents lst移動モード As System.Windows.Forms.ListBox
    Public WithEvents zz0023 As System.Windows.Forms.Label
    Public WithEvents zz2436 As System.Windows.Forms.Label
    Public WithEvents zz2543 As System.Windows.Forms.Label
    Public WithEvents zz1234 As System.Windows.Forms.Label
    Public WithEvents zz9966 As System.Windows.Forms.Label
    '注意: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.lst変化スピード = New System.Windows.Forms.ListBox()
        Me.lst移動比率 = New System.Windows.Forms.ListBox()
        Me.lstズーム比率 = New System.Windows.Forms.ListBox()
        Me.lst移動モード = New System.Windows.Forms.ListBox()
        Me.zz0023 = New System.Windows.Forms.Label()
        Me.zz2436 = New System.Windows.Forms.Label()
        Me.zz2543 = New System.Windows.Forms.Label()
        Me.zz1234 = New System.Windows.Forms.Label()
        Me.zz9966 = New System.Windows.Forms.Label()
        Me.lst背景画像の切り替え = New System.Windows.Forms.ListBox()
        Me.zz8855 = New System.Windows.Forms.Label()
        Me.lst背景画像の明るさ = New System.Windows.Forms.ListBox()
        Me.zz6658 = New System.Windows.Forms.Label()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.mn1gamゲーム = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn1gamゲームを開始 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn1gamゲームストップ = New System.Windows.Forms.ToolStripMenuItem()
        Me.zz8643 = New System.Windows.Forms.ToolStripSeparator()
        Me.mn1gam背景画像のファイルを設定 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn3optオプション設定Dlg表示 = New System.Windows.Forms.ToolStripMenuItem()
        Me.zz6639 = New System.Windows.Forms.ToolStripSeparator()
        Me.mn1gamこのアプリを終了 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu次の画像に切り替え = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu閉じる = New System.Windows.Forms.ToolStripMenuItem()
        Me.btn規定値に戻す = New System.Windows.Forms.Button()
        Me.lst変化スピード倍数 = New System.Windows.Forms.ListBox()
        Me.zz4589 = New System.Windows.Forms.Label()
        Me.zz6655 = New System.Windows.Forms.Label()
        Me.lst背景画像を表示 = New System.Windows.Forms.ListBox()
        Me.pnlColorBox = New System.Windows.Forms.Panel()
        Me.zz4567 = New System.Windows.Forms.Label()
        Me.MainMenu1.SuspendLayout()
        Me.pnlColorBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'lst変化スピード
        '
        Me.lst変化スピード.BackColor = System.Drawing.SystemColors.Window
        Me.lst変化スピード.Cursor = System.Windows.Forms.Cursors.Default
        Me.lst変化スピード.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lst変化スピード.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lst変化スピード.ItemHeight = 18
        Me.lst変化スピード.Location = New System.Drawing.Point(182, 300)
        Me.lst変化スピード.Name = "lst変化スピード"
        Me.lst変化スピード.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lst変化スピード.Size = New System.Drawing.Size(109, 94)
        Me.lst変化スピード.TabIndex = 6
        '
        'lst移動比率
        '
        Me.lst移動比率.BackColor = System.Drawing.SystemColors.Window
        Me.lst移動比率.Cursor = System.Windows.Forms.Cursors.Default
        Me.lst移動比率.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lst移動比率.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lst移動比率.ItemHeight = 18
        Me.lst移動比率.Location = New System.Drawing.Point(313, 64)
        Me.lst移動比率.Name = "lst移動比率"
        Me.lst移動比率.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lst移動比率.Size = New System.Drawing.Size(90, 112)
        Me.lst移動比率.TabIndex = 7
        '
        'lstズーム比率
        '
        Me.lstズーム比率.BackColor = System.Drawing.SystemColors.Window
        Me.lstズーム比率.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstズーム比率.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lstズーム比率.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstズーム比率.ItemHeight = 18
        Me.lstズーム比率.Location = New System.Drawing.Point(182, 154)
        Me.lstズーム比率.Name = "lstズーム比率"
        Me.lstズーム比率.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstズーム比率.Size = New System.Drawing.Size(109, 112)
        Me.lstズーム比率.TabIndex = 5
        '
        'lst移動モード
        '
        Me.lst移動モード.BackColor = System.Drawing.SystemColors.Window
        Me.lst移動モード.Cursor = System.Windows.Forms.Cursors.Default
        Me.lst移動モード.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lst移動モード.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lst移動モード.ItemHeight = 18
        Me.lst移動モード.Location = New System.Drawing.Point(182, 64)
        Me.lst移動モード.Name = "lst移動モード"
        Me.lst移動モード.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lst移動モード.Size = New System.Drawing.Size(109, 58)
        Me.lst移動モード.TabIndex = 4
        '
        'zz0023
        '
        Me.zz0023.BackColor = System.Drawing.SystemColors.ControlDark
        Me.zz0023.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.zz0023.Cursor = System.Windows.Forms.Cursors.Default
        Me.zz0023.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.zz0023.ForeColor = System.Drawing.SystemColors.ControlText
        Me.zz0023.Location = New System.Drawing.Point(155, 0)
        Me.zz0023.Name = "zz0023"
        Me.zz0023.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.zz0023.Size = New System.Drawing.Size(7, 394)
        Me.zz0023.TabIndex = 10
        '
        'zz2436
        '
        Me.zz2436.AutoSize = True
        Me.zz2436.BackColor = System.Drawing.SystemColors.Control
        Me.zz2436.Cursor = System.Windows.Forms.Cursors.Default
        Me.zz2436.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.zz2436.ForeColor = System.Drawing.SystemColors.ControlText
        Me.zz2436.Location = New System.Drawing.Point(182, 276)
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
        Me.zz2543.Location = New System.Drawing.Point(310, 40)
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
        Me.zz1234.Location = New System.Drawing.Point(179, 130)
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
        Me.zz9966.Location = New System.Drawing.Point(182, 40)
        Me.zz9966.Name = "zz9966"
        Me.zz9966.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.zz9966.Size = New System.Drawing.Size(68, 18)
        Me.zz9966.TabIndex = 41
        Me.zz9966.Text = "移動モード"
        '
        'lst背景画像の切り替え
        '
        Me.lst背景画像の切り替え.BackColor = System.Drawing.SystemColors.Window
        Me.lst背景画像の切り替え.Cursor = System.Windows.Forms.Cursors.Default
        Me.lst背景画像の切り替え.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lst背景画像の切り替え.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lst背景画像の切り替え.ItemHeight = 18
        Me.lst背景画像の切り替え.Location = New System.Drawing.Point(23, 144)
        Me.lst背景画像の切り替え.Name = "lst背景画像の切り替え"
        Me.lst背景画像の切り替え.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lst背景画像の切り替え.Size = New System.Drawing.Size(112, 94)
        Me.lst背景画像の切り替え.TabIndex = 2
        '
        'zz8855
        '
        Me.zz8855.AutoSize = True
        Me.zz8855.BackColor = System.Drawing.SystemColors.Control
        Me.zz8855.Cursor = System.Windows.Forms.Cursors.Default
        Me.zz8855.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.zz8855.ForeColor = System.Drawing.SystemColors.ControlText
        Me.zz8855.Location = New System.Drawing.Point(20, 121)
        Me.zz8855.Name = "zz8855"
        Me.zz8855.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.zz8855.Size = New System.Drawing.Size(116, 18)
        Me.zz8855.TabIndex = 61
        Me.zz8855.Text = "背景画像の切り替え"
        '
        'lst背景画像の明るさ
        '
        Me.lst背景画像の明るさ.BackColor = System.Drawing.SystemColors.Window
        Me.lst背景画像の明るさ.Cursor = System.Windows.Forms.Cursors.Default
        Me.lst背景画像の明るさ.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lst背景画像の明るさ.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lst背景画像の明るさ.ItemHeight = 18
        Me.lst背景画像の明るさ.Location = New System.Drawing.Point(22, 282)
        Me.lst背景画像の明るさ.Name = "lst背景画像の明るさ"
        Me.lst背景画像の明るさ.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lst背景画像の明るさ.Size = New System.Drawing.Size(113, 112)
        Me.lst背景画像の明るさ.TabIndex = 3
        '
        'zz6658
        '
        Me.zz6658.AutoSize = True
        Me.zz6658.BackColor = System.Drawing.SystemColors.Control
        Me.zz6658.Cursor = System.Windows.Forms.Cursors.Default
        Me.zz6658.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.zz6658.ForeColor = System.Drawing.SystemColors.ControlText
        Me.zz6658.Location = New System.Drawing.Point(20, 258)
        Me.zz6658.Name = "zz6658"
        Me.zz6658.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.zz6658.Size = New System.Drawing.Size(104, 18)
        Me.zz6658.TabIndex = 63
        Me.zz6658.Text = "背景画像の明るさ"
        '
        'MainMenu1
        '
        Me.MainMenu1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mn1gamゲーム, Me.mnu次の画像に切り替え, Me.mnu閉じる})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.MainMenu1.Padding = New System.Windows.Forms.Padding(7, 3, 0, 3)
        Me.MainMenu1.Size = New System.Drawing.Size(427, 28)
        Me.MainMenu1.TabIndex = 9
        '
        'mn1gamゲーム
        '
        Me.mn1gamゲーム.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mn1gamゲームを開始, Me.mn1gamゲームストップ, Me.zz8643, Me.mn1gam背景画像のファイルを設定, Me.mn3optオプション設定Dlg表示, Me.zz6639, Me.mn1gamこのアプリを終了})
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
        'mn1gam背景画像のファイルを設定
        '
        Me.mn1gam背景画像のファイルを設定.Name = "mn1gam背景画像のファイルを設定"
        Me.mn1gam背景画像のファイルを設定.Size = New System.Drawing.Size(257, 22)
        Me.mn1gam背景画像のファイルを設定.Text = "背景画像のファイルを設定 (&F) ..."
        '
        'mn3optオプション設定Dlg表示
        '
        Me.mn3optオプション設定Dlg表示.Name = "mn3optオプション設定Dlg表示"
        Me.mn3optオプション設定Dlg表示.Size = New System.Drawing.Size(257, 22)
        Me.mn3optオプション設定Dlg表示.Text = "オプション設定 (&O) ..."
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
        'btn規定値に戻す
        '
        Me.btn規定値に戻す.AutoSize = True
        Me.btn規定値に戻す.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn規定値に戻す.Location = New System.Drawing.Point(53, 413)
        Me.btn規定値に戻す.Name = "btn規定値に戻す"
        Me.btn規定値に戻す.Size = New System.Drawing.Size(331, 30)
        Me.btn規定値に戻す.TabIndex = 0
        Me.btn規定値に戻す.Text = "すべてのプロパティを　このアプリの規定値に戻す (&R)"
        Me.btn規定値に戻す.UseVisualStyleBackColor = True
        '
        'lst変化スピード倍数
        '
        Me.lst変化スピード倍数.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lst変化スピード倍数.Cursor = System.Windows.Forms.Cursors.Default
        Me.lst変化スピード倍数.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lst変化スピード倍数.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lst変化スピード倍数.ItemHeight = 18
        Me.lst変化スピード倍数.Location = New System.Drawing.Point(313, 222)
        Me.lst変化スピード倍数.Name = "lst変化スピード倍数"
        Me.lst変化スピード倍数.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lst変化スピード倍数.Size = New System.Drawing.Size(90, 112)
        Me.lst変化スピード倍数.TabIndex = 8
        '
        'zz4589
        '
        Me.zz4589.AutoSize = True
        Me.zz4589.BackColor = System.Drawing.SystemColors.Control
        Me.zz4589.Cursor = System.Windows.Forms.Cursors.Default
        Me.zz4589.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.zz4589.ForeColor = System.Drawing.SystemColors.ControlText
        Me.zz4589.Location = New System.Drawing.Point(310, 200)
        Me.zz4589.Name = "zz4589"
        Me.zz4589.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.zz4589.Size = New System.Drawing.Size(104, 18)
        Me.zz4589.TabIndex = 70
        Me.zz4589.Text = "変化スピード倍数"
        '
        'zz6655
        '
        Me.zz6655.AutoSize = True
        Me.zz6655.BackColor = System.Drawing.SystemColors.Control
        Me.zz6655.Cursor = System.Windows.Forms.Cursors.Default
        Me.zz6655.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.zz6655.ForeColor = System.Drawing.SystemColors.ControlText
        Me.zz6655.Location = New System.Drawing.Point(20, 40)
        Me.zz6655.Name = "zz6655"
        Me.zz6655.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.zz6655.Size = New System.Drawing.Size(92, 18)
        Me.zz6655.TabIndex = 72
        Me.zz6655.Text = "背景画像を表示"
        '
        'lst背景画像を表示
        '
        Me.lst背景画像を表示.BackColor = System.Drawing.SystemColors.Window
        Me.lst背景画像を表示.Cursor = System.Windows.Forms.Cursors.Default
        Me.lst背景画像を表示.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lst背景画像を表示.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lst背景画像を表示.ItemHeight = 18
        Me.lst背景画像を表示.Location = New System.Drawing.Point(22, 64)
        Me.lst背景画像を表示.Name = "lst背景画像を表示"
        Me.lst背景画像を表示.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lst背景画像を表示.Size = New System.Drawing.Size(112, 40)
        Me.lst背景画像を表示.TabIndex = 1
        '
        'pnlColorBox
        '
        Me.pnlColorBox.Controls.Add(Me.zz4567)
        Me.pnlColorBox.Location = New System.Drawing.Point(400, 40)
        Me.pnlColorBox.Name = "pnlColorBox"
        Me.pnlColorBox.Size = New System.Drawing.Size(254, 359)
        Me.pnlColorBox.TabIndex = 73
        '
        'zz4567
        '
        Me.zz4567.AutoSize = True
        Me.zz4567.BackColor = System.Drawing.SystemColors.Control
        Me.zz4567.Cursor = System.Windows.Forms.Cursors.Default
        Me.zz4567.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.zz4567.ForeColor = System.Drawing.SystemColors.ControlText
        Me.zz4567.Location = New System.Drawing.Point(-3, 0)
        Me.zz4567.Name = "zz4567"
        Me.zz4567.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.zz4567.Size = New System.Drawing.Size(152, 18)
        Me.zz4567.TabIndex = 73
        Me.zz4567.Text = "ウインドウの背景色を設定"
        '
        'frmDlg背景画像ユラユラ
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(427, 462)
        Me.Controls.Add(Me.pnlColorBox)
        Me.Controls.Add(Me.zz6655)
        Me.Controls.Add(Me.lst背景画像を表示)
        Me.Controls.Add(Me.lst変化スピード倍数)
        Me.Controls.Add(Me.zz4589)
        Me.Controls.Add(Me.btn規定値に戻す)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.zz6658)
        Me.Controls.Add(Me.lst背景画像の明るさ)
        Me.Controls.Add(Me.zz8855)
        Me.Controls.Add(Me.lst背景画像の切り替え)
        Me.Controls.Add(Me.zz0023)
        Me.Controls.Add(Me.lst変化スピード)
        Me.Controls.Add(Me.lst移動比率)
        Me.Controls.Add(Me.lstズーム比率)
        Me.Controls.Add(Me.lst移動モード)
        Me.Controls.Add(Me.zz2436)
        Me.Controls.Add(Me.zz2543)
        Me.Controls.Add(Me.zz1234)
        Me.Controls.Add(Me.zz9966)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(3, 26)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDlg背景画像ユラユラ"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "背景画像の動かし方"
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        Me.pnlColorBox.ResumeLayout(False)
        Me.pnlColorBox.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Public WithEvents lst背景画像の切り替え As System.Windows.Forms.ListBox
    Public WithEvents zz8855 As System.Windows.Forms.Label
    Public WithEvents lst背景画像の明るさ As System.Windows.Forms.ListBox
    Public WithEvents zz6658 As System.Windows.Forms.Label
    Public WithEvents MainMenu1 As System.Windows.Forms.MenuStrip
    Public WithEvents mn1gamゲーム As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zz8643 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mn1gam背景画像のファイルを設定 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zz6639 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mn1gamこのアプリを終了 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu閉じる As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu次の画像に切り替え As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn規定値に戻す As System.Windows.Forms.Button
    Public WithEvents lst変化スピード倍数 As System.Windows.Forms.ListBox
    Public WithEvents zz4589 As System.Windows.Forms.Label
    Friend WithEvents mn1gamゲームを開始 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mn3optオプション設定Dlg表示 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mn1gamゲームストップ As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents zz6655 As System.Windows.Forms.Label
    Public WithEvents lst背景画像を表示 As System.Windows.Forms.ListBox
    Friend WithEvents pnlColorBox As System.Windows.Forms.Panel
    Public WithEvents zz4567 As System.Windows.Forms.Label
End Class
