<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 四frmDlgUseCardSelect
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.mnu選択を適用 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuカード枚数 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuカード枚数指定Do_1 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuカード枚数指定Do_2 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuカード枚数指定Do_3 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuカード枚数指定Do_4 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuカード枚数指定Do_5 = New System.Windows.Forms.ToolStripMenuItem
        Me.zz6699 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuこのアプリを終了 = New System.Windows.Forms.ToolStripMenuItem
        Me.mn8suiyula = New System.Windows.Forms.ToolStripMenuItem
        Me.mn8スイスイとユラユラを実行 = New System.Windows.Forms.ToolStripMenuItem
        Me.mn8スイスイとユラユラすべて停止 = New System.Windows.Forms.ToolStripMenuItem
        Me.zz5572 = New System.Windows.Forms.ToolStripSeparator
        Me.mn8スイスイ実行 = New System.Windows.Forms.ToolStripMenuItem
        Me.mn8スイスイ停止 = New System.Windows.Forms.ToolStripMenuItem
        Me.mn8ユラユラ実行 = New System.Windows.Forms.ToolStripMenuItem
        Me.mn8ユラユラ停止 = New System.Windows.Forms.ToolStripMenuItem
        Me.zz8643 = New System.Windows.Forms.ToolStripSeparator
        Me.mn8スイスイとユラユラを表示 = New System.Windows.Forms.ToolStripMenuItem
        Me.mn8スイスイ画像を設定 = New System.Windows.Forms.ToolStripMenuItem
        Me.zz6639 = New System.Windows.Forms.ToolStripSeparator
        Me.mn8このアプリを終了 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu色の設定 = New System.Windows.Forms.ToolStripMenuItem
        Me.mnu閉じる = New System.Windows.Forms.ToolStripMenuItem
        Me.btnユーザー型だけすべて選択 = New System.Windows.Forms.Button
        Me.btnアプリ型だけすべて選択 = New System.Windows.Forms.Button
        Me.btnすべての選択を解除 = New System.Windows.Forms.Button
        Me.btnすべて選択する = New System.Windows.Forms.Button
        Me.lbl使用目的メッセージ = New System.Windows.Forms.Label
        Me.lbl選択を適用警告メッセージ = New System.Windows.Forms.Label
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu選択を適用, Me.mnuカード枚数, Me.mn8suiyula, Me.mnu色の設定, Me.mnu閉じる})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(752, 24)
        Me.MenuStrip1.TabIndex = 9
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mnu選択を適用
        '
        Me.mnu選択を適用.Name = "mnu選択を適用"
        Me.mnu選択を適用.Size = New System.Drawing.Size(93, 20)
        Me.mnu選択を適用.Text = "選択を適用 (&S)"
        '
        'mnuカード枚数
        '
        Me.mnuカード枚数.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuカード枚数指定Do_1, Me.mnuカード枚数指定Do_2, Me.mnuカード枚数指定Do_3, Me.mnuカード枚数指定Do_4, Me.mnuカード枚数指定Do_5, Me.zz6699, Me.mnuこのアプリを終了})
        Me.mnuカード枚数.Name = "mnuカード枚数"
        Me.mnuカード枚数.Size = New System.Drawing.Size(87, 20)
        Me.mnuカード枚数.Text = "カード枚数 (&G)"
        '
        'mnuカード枚数指定Do_1
        '
        Me.mnuカード枚数指定Do_1.Name = "mnuカード枚数指定Do_1"
        Me.mnuカード枚数指定Do_1.Size = New System.Drawing.Size(169, 22)
        Me.mnuカード枚数指定Do_1.Text = "２０ 枚 (&1)"
        '
        'mnuカード枚数指定Do_2
        '
        Me.mnuカード枚数指定Do_2.Name = "mnuカード枚数指定Do_2"
        Me.mnuカード枚数指定Do_2.Size = New System.Drawing.Size(169, 22)
        Me.mnuカード枚数指定Do_2.Text = "４０ 枚 (&2)"
        '
        'mnuカード枚数指定Do_3
        '
        Me.mnuカード枚数指定Do_3.Name = "mnuカード枚数指定Do_3"
        Me.mnuカード枚数指定Do_3.Size = New System.Drawing.Size(169, 22)
        Me.mnuカード枚数指定Do_3.Text = "８０ 枚 (&3)"
        '
        'mnuカード枚数指定Do_4
        '
        Me.mnuカード枚数指定Do_4.Name = "mnuカード枚数指定Do_4"
        Me.mnuカード枚数指定Do_4.Size = New System.Drawing.Size(169, 22)
        Me.mnuカード枚数指定Do_4.Text = "１２０ 枚 (&4)"
        '
        'mnuカード枚数指定Do_5
        '
        Me.mnuカード枚数指定Do_5.Name = "mnuカード枚数指定Do_5"
        Me.mnuカード枚数指定Do_5.Size = New System.Drawing.Size(169, 22)
        Me.mnuカード枚数指定Do_5.Text = "２００ 枚 (&5)"
        '
        'zz6699
        '
        Me.zz6699.Name = "zz6699"
        Me.zz6699.Size = New System.Drawing.Size(166, 6)
        '
        'mnuこのアプリを終了
        '
        Me.mnuこのアプリを終了.Name = "mnuこのアプリを終了"
        Me.mnuこのアプリを終了.Size = New System.Drawing.Size(169, 22)
        Me.mnuこのアプリを終了.Text = "このアプリを終了 (&Z)"
        '
        'mn8suiyula
        '
        Me.mn8suiyula.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mn8スイスイとユラユラを実行, Me.mn8スイスイとユラユラすべて停止, Me.zz5572, Me.mn8スイスイ実行, Me.mn8スイスイ停止, Me.mn8ユラユラ実行, Me.mn8ユラユラ停止, Me.zz8643, Me.mn8スイスイとユラユラを表示, Me.mn8スイスイ画像を設定, Me.zz6639, Me.mn8このアプリを終了})
        Me.mn8suiyula.Name = "mn8suiyula"
        Me.mn8suiyula.Size = New System.Drawing.Size(118, 20)
        Me.mn8suiyula.Text = "スイスイとユラユラ (&Y)"
        '
        'mn8スイスイとユラユラを実行
        '
        Me.mn8スイスイとユラユラを実行.Name = "mn8スイスイとユラユラを実行"
        Me.mn8スイスイとユラユラを実行.Size = New System.Drawing.Size(226, 22)
        Me.mn8スイスイとユラユラを実行.Text = "スイスイとユラユラを実行 (&A)"
        '
        'mn8スイスイとユラユラすべて停止
        '
        Me.mn8スイスイとユラユラすべて停止.Name = "mn8スイスイとユラユラすべて停止"
        Me.mn8スイスイとユラユラすべて停止.Size = New System.Drawing.Size(226, 22)
        Me.mn8スイスイとユラユラすべて停止.Text = "スイスイとユラユラすべて停止 (&B)"
        Me.mn8スイスイとユラユラすべて停止.Visible = False
        '
        'zz5572
        '
        Me.zz5572.Name = "zz5572"
        Me.zz5572.Size = New System.Drawing.Size(223, 6)
        '
        'mn8スイスイ実行
        '
        Me.mn8スイスイ実行.Name = "mn8スイスイ実行"
        Me.mn8スイスイ実行.Size = New System.Drawing.Size(226, 22)
        Me.mn8スイスイ実行.Text = "スイスイ実行 (&S)"
        '
        'mn8スイスイ停止
        '
        Me.mn8スイスイ停止.Name = "mn8スイスイ停止"
        Me.mn8スイスイ停止.Size = New System.Drawing.Size(226, 22)
        Me.mn8スイスイ停止.Text = "スイスイ停止 (&T)"
        Me.mn8スイスイ停止.Visible = False
        '
        'mn8ユラユラ実行
        '
        Me.mn8ユラユラ実行.Name = "mn8ユラユラ実行"
        Me.mn8ユラユラ実行.Size = New System.Drawing.Size(226, 22)
        Me.mn8ユラユラ実行.Text = "ユラユラ実行 (&U)"
        '
        'mn8ユラユラ停止
        '
        Me.mn8ユラユラ停止.Name = "mn8ユラユラ停止"
        Me.mn8ユラユラ停止.Size = New System.Drawing.Size(226, 22)
        Me.mn8ユラユラ停止.Text = "ユラユラ停止 (&W)"
        Me.mn8ユラユラ停止.Visible = False
        '
        'zz8643
        '
        Me.zz8643.Name = "zz8643"
        Me.zz8643.Size = New System.Drawing.Size(223, 6)
        '
        'mn8スイスイとユラユラを表示
        '
        Me.mn8スイスイとユラユラを表示.Name = "mn8スイスイとユラユラを表示"
        Me.mn8スイスイとユラユラを表示.Size = New System.Drawing.Size(226, 22)
        Me.mn8スイスイとユラユラを表示.Text = "スイスイとユラユラを表示 (&O) ..."
        '
        'mn8スイスイ画像を設定
        '
        Me.mn8スイスイ画像を設定.Name = "mn8スイスイ画像を設定"
        Me.mn8スイスイ画像を設定.Size = New System.Drawing.Size(226, 22)
        Me.mn8スイスイ画像を設定.Text = "スイスイ用ファイルを設定 (&P) ..."
        '
        'zz6639
        '
        Me.zz6639.Name = "zz6639"
        Me.zz6639.Size = New System.Drawing.Size(223, 6)
        '
        'mn8このアプリを終了
        '
        Me.mn8このアプリを終了.Name = "mn8このアプリを終了"
        Me.mn8このアプリを終了.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.mn8このアプリを終了.Size = New System.Drawing.Size(226, 22)
        Me.mn8このアプリを終了.Text = "このアプリを終了 (&Z)"
        '
        'mnu色の設定
        '
        Me.mnu色の設定.Name = "mnu色の設定"
        Me.mnu色の設定.Size = New System.Drawing.Size(83, 20)
        Me.mnu色の設定.Text = "色の設定 (&C)"
        '
        'mnu閉じる
        '
        Me.mnu閉じる.Name = "mnu閉じる"
        Me.mnu閉じる.Size = New System.Drawing.Size(67, 20)
        Me.mnu閉じる.Text = "閉じる (&Z)"
        '
        'btnユーザー型だけすべて選択
        '
        Me.btnユーザー型だけすべて選択.Location = New System.Drawing.Point(537, 211)
        Me.btnユーザー型だけすべて選択.Name = "btnユーザー型だけすべて選択"
        Me.btnユーザー型だけすべて選択.Size = New System.Drawing.Size(188, 30)
        Me.btnユーザー型だけすべて選択.TabIndex = 13
        Me.btnユーザー型だけすべて選択.Text = "ユーザー型だけすべて選択"
        Me.btnユーザー型だけすべて選択.UseVisualStyleBackColor = True
        '
        'btnアプリ型だけすべて選択
        '
        Me.btnアプリ型だけすべて選択.Location = New System.Drawing.Point(537, 169)
        Me.btnアプリ型だけすべて選択.Name = "btnアプリ型だけすべて選択"
        Me.btnアプリ型だけすべて選択.Size = New System.Drawing.Size(188, 30)
        Me.btnアプリ型だけすべて選択.TabIndex = 12
        Me.btnアプリ型だけすべて選択.Text = "アプリ型だけすべて選択"
        Me.btnアプリ型だけすべて選択.UseVisualStyleBackColor = True
        '
        'btnすべての選択を解除
        '
        Me.btnすべての選択を解除.Location = New System.Drawing.Point(537, 253)
        Me.btnすべての選択を解除.Name = "btnすべての選択を解除"
        Me.btnすべての選択を解除.Size = New System.Drawing.Size(188, 30)
        Me.btnすべての選択を解除.TabIndex = 11
        Me.btnすべての選択を解除.Text = "すべての選択を解除"
        Me.btnすべての選択を解除.UseVisualStyleBackColor = True
        '
        'btnすべて選択する
        '
        Me.btnすべて選択する.Location = New System.Drawing.Point(537, 127)
        Me.btnすべて選択する.Name = "btnすべて選択する"
        Me.btnすべて選択する.Size = New System.Drawing.Size(188, 30)
        Me.btnすべて選択する.TabIndex = 10
        Me.btnすべて選択する.Text = "すべて選択する"
        Me.btnすべて選択する.UseVisualStyleBackColor = True
        '
        'lbl使用目的メッセージ
        '
        Me.lbl使用目的メッセージ.AutoSize = True
        Me.lbl使用目的メッセージ.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl使用目的メッセージ.Location = New System.Drawing.Point(533, 60)
        Me.lbl使用目的メッセージ.Name = "lbl使用目的メッセージ"
        Me.lbl使用目的メッセージ.Size = New System.Drawing.Size(186, 48)
        Me.lbl使用目的メッセージ.TabIndex = 15
        Me.lbl使用目的メッセージ.Text = "ゲーム中に切り替える" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "カード型のリストを選択"
        '
        'lbl選択を適用警告メッセージ
        '
        Me.lbl選択を適用警告メッセージ.AutoSize = True
        Me.lbl選択を適用警告メッセージ.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl選択を適用警告メッセージ.ForeColor = System.Drawing.Color.Red
        Me.lbl選択を適用警告メッセージ.Location = New System.Drawing.Point(18, 28)
        Me.lbl選択を適用警告メッセージ.Name = "lbl選択を適用警告メッセージ"
        Me.lbl選択を適用警告メッセージ.Size = New System.Drawing.Size(500, 18)
        Me.lbl選択を適用警告メッセージ.TabIndex = 16
        Me.lbl選択を適用警告メッセージ.Text = "[ 選択を適用 ] を実行しないで、このダイアログを閉じると、変更内容は無効になります。"
        '
        '四frmDlgUseCardSelect
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(752, 455)
        Me.Controls.Add(Me.lbl選択を適用警告メッセージ)
        Me.Controls.Add(Me.lbl使用目的メッセージ)
        Me.Controls.Add(Me.btnユーザー型だけすべて選択)
        Me.Controls.Add(Me.btnアプリ型だけすべて選択)
        Me.Controls.Add(Me.btnすべての選択を解除)
        Me.Controls.Add(Me.btnすべて選択する)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "四frmDlgUseCardSelect"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "使用カードの選択"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnu選択を適用 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu閉じる As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuカード枚数 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuカード枚数指定Do_1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuカード枚数指定Do_2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuカード枚数指定Do_3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuカード枚数指定Do_4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuカード枚数指定Do_5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zz6699 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuこのアプリを終了 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mn8suiyula As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mn8スイスイとユラユラを実行 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mn8スイスイとユラユラすべて停止 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zz5572 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mn8スイスイ実行 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mn8スイスイ停止 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mn8ユラユラ実行 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents mn8ユラユラ停止 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zz8643 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents mn8スイスイとユラユラを表示 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mn8スイスイ画像を設定 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents zz6639 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mn8このアプリを終了 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnユーザー型だけすべて選択 As System.Windows.Forms.Button
    Friend WithEvents btnアプリ型だけすべて選択 As System.Windows.Forms.Button
    Friend WithEvents btnすべての選択を解除 As System.Windows.Forms.Button
    Friend WithEvents btnすべて選択する As System.Windows.Forms.Button
    Friend WithEvents lbl使用目的メッセージ As System.Windows.Forms.Label
    Friend WithEvents mnu色の設定 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lbl選択を適用警告メッセージ As System.Windows.Forms.Label
End Class
