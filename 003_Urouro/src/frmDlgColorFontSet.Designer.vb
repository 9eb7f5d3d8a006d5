<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDlgColorFontSet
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
        Me.lbl配色セット_1 = New System.Windows.Forms.Label()
        Me.zzlbl3245 = New System.Windows.Forms.Label()
        Me.zzlbl4569 = New System.Windows.Forms.Label()
        Me.lbl配色セット_2 = New System.Windows.Forms.Label()
        Me.zzlbl0478 = New System.Windows.Forms.Label()
        Me.lbl配色セット_8 = New System.Windows.Forms.Label()
        Me.zzlbl0256 = New System.Windows.Forms.Label()
        Me.lbl配色セット_9 = New System.Windows.Forms.Label()
        Me.lbl配色セット_10 = New System.Windows.Forms.Label()
        Me.lbl配色セット_11 = New System.Windows.Forms.Label()
        Me.lbl配色セット_12 = New System.Windows.Forms.Label()
        Me.lbl配色セット_7 = New System.Windows.Forms.Label()
        Me.lbl配色セット_6 = New System.Windows.Forms.Label()
        Me.lbl配色セット_5 = New System.Windows.Forms.Label()
        Me.lbl配色セット_4 = New System.Windows.Forms.Label()
        Me.lbl配色セット_3 = New System.Windows.Forms.Label()
        Me.zzlbl3366 = New System.Windows.Forms.Label()
        Me.lblColorBoxTMP = New System.Windows.Forms.Label()
        Me.zzlbl9875 = New System.Windows.Forms.Label()
        Me.zzlbl4563 = New System.Windows.Forms.Label()
        Me.lstフォント名 = New System.Windows.Forms.ListBox()
        Me.chk太字 = New System.Windows.Forms.CheckBox()
        Me.btnすべて元の状態に戻す = New System.Windows.Forms.Button()
        Me.btnアプリの初期設定に戻す = New System.Windows.Forms.Button()
        Me.btn閉じる = New System.Windows.Forms.Button()
        Me.btn元のフォントに戻す = New System.Windows.Forms.Button()
        Me.btn初期設定のフォントに戻す = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lbl配色セット_1
        '
        Me.lbl配色セット_1.BackColor = System.Drawing.Color.Lime
        Me.lbl配色セット_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl配色セット_1.Location = New System.Drawing.Point(132, 22)
        Me.lbl配色セット_1.Name = "lbl配色セット_1"
        Me.lbl配色セット_1.Size = New System.Drawing.Size(54, 22)
        Me.lbl配色セット_1.TabIndex = 0
        '
        'zzlbl3245
        '
        Me.zzlbl3245.AutoSize = True
        Me.zzlbl3245.Location = New System.Drawing.Point(21, 23)
        Me.zzlbl3245.Name = "zzlbl3245"
        Me.zzlbl3245.Size = New System.Drawing.Size(104, 18)
        Me.zzlbl3245.TabIndex = 1
        Me.zzlbl3245.Text = "ウインドウの背景"
        '
        'zzlbl4569
        '
        Me.zzlbl4569.AutoSize = True
        Me.zzlbl4569.Location = New System.Drawing.Point(22, 55)
        Me.zzlbl4569.Name = "zzlbl4569"
        Me.zzlbl4569.Size = New System.Drawing.Size(104, 18)
        Me.zzlbl4569.TabIndex = 7
        Me.zzlbl4569.Text = "探すカードの背景"
        '
        'lbl配色セット_2
        '
        Me.lbl配色セット_2.BackColor = System.Drawing.Color.Lime
        Me.lbl配色セット_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl配色セット_2.Location = New System.Drawing.Point(132, 54)
        Me.lbl配色セット_2.Name = "lbl配色セット_2"
        Me.lbl配色セット_2.Size = New System.Drawing.Size(54, 22)
        Me.lbl配色セット_2.TabIndex = 1
        '
        'zzlbl0478
        '
        Me.zzlbl0478.AutoSize = True
        Me.zzlbl0478.Location = New System.Drawing.Point(22, 87)
        Me.zzlbl0478.Name = "zzlbl0478"
        Me.zzlbl0478.Size = New System.Drawing.Size(104, 18)
        Me.zzlbl0478.TabIndex = 9
        Me.zzlbl0478.Text = "当りカードの表示"
        Me.zzlbl0478.Visible = False
        '
        'lbl配色セット_8
        '
        Me.lbl配色セット_8.BackColor = System.Drawing.Color.Lime
        Me.lbl配色セット_8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl配色セット_8.Location = New System.Drawing.Point(132, 86)
        Me.lbl配色セット_8.Name = "lbl配色セット_8"
        Me.lbl配色セット_8.Size = New System.Drawing.Size(54, 22)
        Me.lbl配色セット_8.TabIndex = 2
        Me.lbl配色セット_8.Visible = False
        '
        'zzlbl0256
        '
        Me.zzlbl0256.AutoSize = True
        Me.zzlbl0256.Location = New System.Drawing.Point(23, 122)
        Me.zzlbl0256.Name = "zzlbl0256"
        Me.zzlbl0256.Size = New System.Drawing.Size(152, 18)
        Me.zzlbl0256.TabIndex = 10
        Me.zzlbl0256.Text = "カードの枠を４種類の色に"
        '
        'lbl配色セット_9
        '
        Me.lbl配色セット_9.BackColor = System.Drawing.Color.Lime
        Me.lbl配色セット_9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl配色セット_9.Location = New System.Drawing.Point(26, 144)
        Me.lbl配色セット_9.Name = "lbl配色セット_9"
        Me.lbl配色セット_9.Size = New System.Drawing.Size(75, 22)
        Me.lbl配色セット_9.TabIndex = 3
        '
        'lbl配色セット_10
        '
        Me.lbl配色セット_10.BackColor = System.Drawing.Color.Lime
        Me.lbl配色セット_10.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl配色セット_10.Location = New System.Drawing.Point(111, 144)
        Me.lbl配色セット_10.Name = "lbl配色セット_10"
        Me.lbl配色セット_10.Size = New System.Drawing.Size(75, 22)
        Me.lbl配色セット_10.TabIndex = 4
        '
        'lbl配色セット_11
        '
        Me.lbl配色セット_11.BackColor = System.Drawing.Color.Lime
        Me.lbl配色セット_11.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl配色セット_11.Location = New System.Drawing.Point(26, 176)
        Me.lbl配色セット_11.Name = "lbl配色セット_11"
        Me.lbl配色セット_11.Size = New System.Drawing.Size(75, 22)
        Me.lbl配色セット_11.TabIndex = 5
        '
        'lbl配色セット_12
        '
        Me.lbl配色セット_12.BackColor = System.Drawing.Color.Lime
        Me.lbl配色セット_12.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl配色セット_12.Location = New System.Drawing.Point(111, 176)
        Me.lbl配色セット_12.Name = "lbl配色セット_12"
        Me.lbl配色セット_12.Size = New System.Drawing.Size(75, 22)
        Me.lbl配色セット_12.TabIndex = 6
        '
        'lbl配色セット_7
        '
        Me.lbl配色セット_7.BackColor = System.Drawing.Color.Lime
        Me.lbl配色セット_7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl配色セット_7.Location = New System.Drawing.Point(26, 296)
        Me.lbl配色セット_7.Name = "lbl配色セット_7"
        Me.lbl配色セット_7.Size = New System.Drawing.Size(75, 22)
        Me.lbl配色セット_7.TabIndex = 11
        '
        'lbl配色セット_6
        '
        Me.lbl配色セット_6.BackColor = System.Drawing.Color.Lime
        Me.lbl配色セット_6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl配色セット_6.Location = New System.Drawing.Point(111, 264)
        Me.lbl配色セット_6.Name = "lbl配色セット_6"
        Me.lbl配色セット_6.Size = New System.Drawing.Size(75, 22)
        Me.lbl配色セット_6.TabIndex = 10
        '
        'lbl配色セット_5
        '
        Me.lbl配色セット_5.BackColor = System.Drawing.Color.Lime
        Me.lbl配色セット_5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl配色セット_5.Location = New System.Drawing.Point(26, 264)
        Me.lbl配色セット_5.Name = "lbl配色セット_5"
        Me.lbl配色セット_5.Size = New System.Drawing.Size(75, 22)
        Me.lbl配色セット_5.TabIndex = 9
        '
        'lbl配色セット_4
        '
        Me.lbl配色セット_4.BackColor = System.Drawing.Color.Lime
        Me.lbl配色セット_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl配色セット_4.Location = New System.Drawing.Point(111, 232)
        Me.lbl配色セット_4.Name = "lbl配色セット_4"
        Me.lbl配色セット_4.Size = New System.Drawing.Size(75, 22)
        Me.lbl配色セット_4.TabIndex = 8
        '
        'lbl配色セット_3
        '
        Me.lbl配色セット_3.BackColor = System.Drawing.Color.Lime
        Me.lbl配色セット_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl配色セット_3.Location = New System.Drawing.Point(26, 232)
        Me.lbl配色セット_3.Name = "lbl配色セット_3"
        Me.lbl配色セット_3.Size = New System.Drawing.Size(75, 22)
        Me.lbl配色セット_3.TabIndex = 7
        '
        'zzlbl3366
        '
        Me.zzlbl3366.AutoSize = True
        Me.zzlbl3366.Location = New System.Drawing.Point(23, 210)
        Me.zzlbl3366.Name = "zzlbl3366"
        Me.zzlbl3366.Size = New System.Drawing.Size(164, 18)
        Me.zzlbl3366.TabIndex = 16
        Me.zzlbl3366.Text = "カードの文字を５種類の色に"
        '
        'lblColorBoxTMP
        '
        Me.lblColorBoxTMP.BackColor = System.Drawing.Color.Lime
        Me.lblColorBoxTMP.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblColorBoxTMP.Location = New System.Drawing.Point(202, 22)
        Me.lblColorBoxTMP.Name = "lblColorBoxTMP"
        Me.lblColorBoxTMP.Size = New System.Drawing.Size(294, 294)
        Me.lblColorBoxTMP.TabIndex = 12
        Me.lblColorBoxTMP.Text = "lblColorBoxTMP"
        Me.lblColorBoxTMP.Visible = False
        '
        'zzlbl9875
        '
        Me.zzlbl9875.BackColor = System.Drawing.SystemColors.ControlDark
        Me.zzlbl9875.Location = New System.Drawing.Point(518, 22)
        Me.zzlbl9875.Name = "zzlbl9875"
        Me.zzlbl9875.Size = New System.Drawing.Size(5, 355)
        Me.zzlbl9875.TabIndex = 22
        '
        'zzlbl4563
        '
        Me.zzlbl4563.AutoSize = True
        Me.zzlbl4563.Location = New System.Drawing.Point(542, 23)
        Me.zzlbl4563.Name = "zzlbl4563"
        Me.zzlbl4563.Size = New System.Drawing.Size(140, 18)
        Me.zzlbl4563.TabIndex = 23
        Me.zzlbl4563.Text = "カードのフォントを選択"
        '
        'lstフォント名
        '
        Me.lstフォント名.FormattingEnabled = True
        Me.lstフォント名.ItemHeight = 18
        Me.lstフォント名.Location = New System.Drawing.Point(545, 44)
        Me.lstフォント名.Name = "lstフォント名"
        Me.lstフォント名.Size = New System.Drawing.Size(204, 220)
        Me.lstフォント名.TabIndex = 16
        '
        'chk太字
        '
        Me.chk太字.AutoSize = True
        Me.chk太字.Location = New System.Drawing.Point(545, 270)
        Me.chk太字.Name = "chk太字"
        Me.chk太字.Size = New System.Drawing.Size(77, 22)
        Me.chk太字.TabIndex = 17
        Me.chk太字.Text = "太字  (&B)"
        Me.chk太字.UseVisualStyleBackColor = True
        '
        'btnすべて元の状態に戻す
        '
        Me.btnすべて元の状態に戻す.BackColor = System.Drawing.SystemColors.Control
        Me.btnすべて元の状態に戻す.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnすべて元の状態に戻す.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnすべて元の状態に戻す.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnすべて元の状態に戻す.Location = New System.Drawing.Point(121, 336)
        Me.btnすべて元の状態に戻す.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnすべて元の状態に戻す.Name = "btnすべて元の状態に戻す"
        Me.btnすべて元の状態に戻す.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnすべて元の状態に戻す.Size = New System.Drawing.Size(175, 30)
        Me.btnすべて元の状態に戻す.TabIndex = 14
        Me.btnすべて元の状態に戻す.Text = "すべて元の状態に戻す (&U)"
        Me.btnすべて元の状態に戻す.UseVisualStyleBackColor = False
        '
        'btnアプリの初期設定に戻す
        '
        Me.btnアプリの初期設定に戻す.BackColor = System.Drawing.SystemColors.Control
        Me.btnアプリの初期設定に戻す.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnアプリの初期設定に戻す.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnアプリの初期設定に戻す.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnアプリの初期設定に戻す.Location = New System.Drawing.Point(302, 336)
        Me.btnアプリの初期設定に戻す.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnアプリの初期設定に戻す.Name = "btnアプリの初期設定に戻す"
        Me.btnアプリの初期設定に戻す.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnアプリの初期設定に戻す.Size = New System.Drawing.Size(196, 30)
        Me.btnアプリの初期設定に戻す.TabIndex = 15
        Me.btnアプリの初期設定に戻す.Text = "アプリの初期設定に戻す (&R)"
        Me.btnアプリの初期設定に戻す.UseVisualStyleBackColor = False
        '
        'btn閉じる
        '
        Me.btn閉じる.BackColor = System.Drawing.SystemColors.Control
        Me.btn閉じる.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn閉じる.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn閉じる.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn閉じる.Location = New System.Drawing.Point(24, 329)
        Me.btn閉じる.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btn閉じる.Name = "btn閉じる"
        Me.btn閉じる.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btn閉じる.Size = New System.Drawing.Size(79, 44)
        Me.btn閉じる.TabIndex = 13
        Me.btn閉じる.Text = "閉じる (&C)"
        Me.btn閉じる.UseVisualStyleBackColor = False
        '
        'btn元のフォントに戻す
        '
        Me.btn元のフォントに戻す.BackColor = System.Drawing.SystemColors.Control
        Me.btn元のフォントに戻す.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn元のフォントに戻す.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn元のフォントに戻す.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn元のフォントに戻す.Location = New System.Drawing.Point(545, 299)
        Me.btn元のフォントに戻す.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btn元のフォントに戻す.Name = "btn元のフォントに戻す"
        Me.btn元のフォントに戻す.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btn元のフォントに戻す.Size = New System.Drawing.Size(204, 30)
        Me.btn元のフォントに戻す.TabIndex = 18
        Me.btn元のフォントに戻す.Text = "元のフォントに戻す (&O)"
        Me.btn元のフォントに戻す.UseVisualStyleBackColor = False
        '
        'btn初期設定のフォントに戻す
        '
        Me.btn初期設定のフォントに戻す.BackColor = System.Drawing.SystemColors.Control
        Me.btn初期設定のフォントに戻す.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn初期設定のフォントに戻す.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn初期設定のフォントに戻す.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn初期設定のフォントに戻す.Location = New System.Drawing.Point(545, 336)
        Me.btn初期設定のフォントに戻す.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btn初期設定のフォントに戻す.Name = "btn初期設定のフォントに戻す"
        Me.btn初期設定のフォントに戻す.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btn初期設定のフォントに戻す.Size = New System.Drawing.Size(204, 30)
        Me.btn初期設定のフォントに戻す.TabIndex = 19
        Me.btn初期設定のフォントに戻す.Text = "初期設定のフォントに戻す (&S)"
        Me.btn初期設定のフォントに戻す.UseVisualStyleBackColor = False
        '
        'frmDlgColorFontSet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(771, 391)
        Me.Controls.Add(Me.btn初期設定のフォントに戻す)
        Me.Controls.Add(Me.btn元のフォントに戻す)
        Me.Controls.Add(Me.btn閉じる)
        Me.Controls.Add(Me.btnアプリの初期設定に戻す)
        Me.Controls.Add(Me.btnすべて元の状態に戻す)
        Me.Controls.Add(Me.chk太字)
        Me.Controls.Add(Me.lstフォント名)
        Me.Controls.Add(Me.zzlbl4563)
        Me.Controls.Add(Me.zzlbl9875)
        Me.Controls.Add(Me.lblColorBoxTMP)
        Me.Controls.Add(Me.lbl配色セット_6)
        Me.Controls.Add(Me.lbl配色セット_5)
        Me.Controls.Add(Me.lbl配色セット_4)
        Me.Controls.Add(Me.lbl配色セット_3)
        Me.Controls.Add(Me.zzlbl3366)
        Me.Controls.Add(Me.lbl配色セット_7)
        Me.Controls.Add(Me.lbl配色セット_12)
        Me.Controls.Add(Me.lbl配色セット_11)
        Me.Controls.Add(Me.lbl配色セット_10)
        Me.Controls.Add(Me.lbl配色セット_9)
        Me.Controls.Add(Me.zzlbl0256)
        Me.Controls.Add(Me.zzlbl0478)
        Me.Controls.Add(Me.lbl配色セット_8)
        Me.Controls.Add(Me.zzlbl4569)
        Me.Controls.Add(Me.lbl配色セット_2)
        Me.Controls.Add(Me.zzlbl3245)
        Me.Controls.Add(Me.lbl配色セット_1)
        Me.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDlgColorFontSet"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "ウインドウと、カードの色と、フォントを、設定"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lbl配色セット_1 As Label
    Friend WithEvents zzlbl3245 As Label
    Friend WithEvents zzlbl4569 As Label
    Friend WithEvents lbl配色セット_2 As Label
    Friend WithEvents zzlbl0478 As Label
    Friend WithEvents lbl配色セット_8 As Label
    Friend WithEvents zzlbl0256 As Label
    Friend WithEvents lbl配色セット_9 As Label
    Friend WithEvents lbl配色セット_10 As Label
    Friend WithEvents lbl配色セット_11 As Label
    Friend WithEvents lbl配色セット_12 As Label
    Friend WithEvents lbl配色セット_7 As Label
    Friend WithEvents lbl配色セット_6 As Label
    Friend WithEvents lbl配色セット_5 As Label
    Friend WithEvents lbl配色セット_4 As Label
    Friend WithEvents lbl配色セット_3 As Label
    Friend WithEvents zzlbl3366 As Label
    Friend WithEvents lblColorBoxTMP As Label
    Friend WithEvents zzlbl9875 As Label
    Friend WithEvents zzlbl4563 As Label
    Friend WithEvents lstフォント名 As ListBox
    Friend WithEvents chk太字 As CheckBox
    Public WithEvents btnすべて元の状態に戻す As Button
    Public WithEvents btnアプリの初期設定に戻す As Button
    Public WithEvents btn閉じる As Button
    Public WithEvents btn元のフォントに戻す As Button
    Public WithEvents btn初期設定のフォントに戻す As Button
End Class
