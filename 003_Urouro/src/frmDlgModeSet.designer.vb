<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmDlgModeSet
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(Disposing)
    End Sub

    Friend WithEvents btn閉じる As Button

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        btn閉じる = New Button()
        btn適用 = New Button()
        btnすべて選択 = New Button()
        chk基本_2 = New CheckBox()
        chk基本_3 = New CheckBox()
        chk基本_4 = New CheckBox()
        chk基本_5 = New CheckBox()
        chk基本_6 = New CheckBox()
        chk基本_7 = New CheckBox()
        chk基本_8 = New CheckBox()
        SuspendLayout()
        ' 
        ' btn閉じる
        ' 
        btn閉じる.BackColor = SystemColors.Control
        btn閉じる.Cursor = Cursors.Default
        btn閉じる.DialogResult = DialogResult.Cancel
        btn閉じる.Font = New Font("メイリオ", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(128))
        btn閉じる.ForeColor = SystemColors.ControlText
        btn閉じる.Location = New Point(238, 110)
        btn閉じる.Margin = New Padding(3, 4, 3, 4)
        btn閉じる.Name = "btn閉じる"
        btn閉じる.RightToLeft = RightToLeft.No
        btn閉じる.Size = New Size(90, 30)
        btn閉じる.TabIndex = 0
        btn閉じる.Text = "閉じる  (&Z)"
        btn閉じる.UseVisualStyleBackColor = False
        ' 
        ' btn適用
        ' 
        btn適用.BackColor = SystemColors.Control
        btn適用.Cursor = Cursors.Default
        btn適用.Font = New Font("メイリオ", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(128))
        btn適用.ForeColor = SystemColors.ControlText
        btn適用.Location = New Point(142, 110)
        btn適用.Margin = New Padding(3, 4, 3, 4)
        btn適用.Name = "btn適用"
        btn適用.RightToLeft = RightToLeft.No
        btn適用.Size = New Size(83, 30)
        btn適用.TabIndex = 20
        btn適用.Text = "適　用  (&S)"
        btn適用.UseVisualStyleBackColor = False
        ' 
        ' btnすべて選択
        ' 
        btnすべて選択.BackColor = SystemColors.Control
        btnすべて選択.Cursor = Cursors.Default
        btnすべて選択.Font = New Font("メイリオ", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(128))
        btnすべて選択.ForeColor = SystemColors.ControlText
        btnすべて選択.Location = New Point(22, 110)
        btnすべて選択.Margin = New Padding(3, 4, 3, 4)
        btnすべて選択.Name = "btnすべて選択"
        btnすべて選択.RightToLeft = RightToLeft.No
        btnすべて選択.Size = New Size(107, 30)
        btnすべて選択.TabIndex = 12
        btnすべて選択.Text = "すべて選択  (&A)"
        btnすべて選択.UseVisualStyleBackColor = False
        ' 
        ' chk基本_2
        ' 
        chk基本_2.BackColor = SystemColors.Control
        chk基本_2.Cursor = Cursors.Default
        chk基本_2.Font = New Font("メイリオ", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(128))
        chk基本_2.ForeColor = SystemColors.ControlText
        chk基本_2.Location = New Point(21, 15)
        chk基本_2.Margin = New Padding(3, 4, 3, 4)
        chk基本_2.Name = "chk基本_2"
        chk基本_2.RightToLeft = RightToLeft.No
        chk基本_2.Size = New Size(140, 20)
        chk基本_2.TabIndex = 13
        chk基本_2.Text = "　かなカナ　(&2)"
        chk基本_2.UseVisualStyleBackColor = False
        ' 
        ' chk基本_3
        ' 
        chk基本_3.BackColor = SystemColors.Control
        chk基本_3.Cursor = Cursors.Default
        chk基本_3.Font = New Font("メイリオ", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(128))
        chk基本_3.ForeColor = SystemColors.ControlText
        chk基本_3.Location = New Point(21, 37)
        chk基本_3.Margin = New Padding(3, 4, 3, 4)
        chk基本_3.Name = "chk基本_3"
        chk基本_3.RightToLeft = RightToLeft.No
        chk基本_3.Size = New Size(140, 20)
        chk基本_3.TabIndex = 14
        chk基本_3.Text = "　漢　字　　(&3)"
        chk基本_3.UseVisualStyleBackColor = False
        ' 
        ' chk基本_4
        ' 
        chk基本_4.BackColor = SystemColors.Control
        chk基本_4.Cursor = Cursors.Default
        chk基本_4.Font = New Font("メイリオ", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(128))
        chk基本_4.ForeColor = SystemColors.ControlText
        chk基本_4.Location = New Point(21, 59)
        chk基本_4.Margin = New Padding(3, 4, 3, 4)
        chk基本_4.Name = "chk基本_4"
        chk基本_4.RightToLeft = RightToLeft.No
        chk基本_4.Size = New Size(140, 20)
        chk基本_4.TabIndex = 15
        chk基本_4.Text = "　ＡＢＣ　　(&4)"
        chk基本_4.UseVisualStyleBackColor = False
        ' 
        ' chk基本_5
        ' 
        chk基本_5.BackColor = SystemColors.Control
        chk基本_5.Cursor = Cursors.Default
        chk基本_5.Font = New Font("メイリオ", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(128))
        chk基本_5.ForeColor = SystemColors.ControlText
        chk基本_5.Location = New Point(21, 81)
        chk基本_5.Margin = New Padding(3, 4, 3, 4)
        chk基本_5.Name = "chk基本_5"
        chk基本_5.RightToLeft = RightToLeft.No
        chk基本_5.Size = New Size(140, 20)
        chk基本_5.TabIndex = 16
        chk基本_5.Text = "　ナンバー　(&5)"
        chk基本_5.UseVisualStyleBackColor = False
        ' 
        ' chk基本_6
        ' 
        chk基本_6.BackColor = SystemColors.Control
        chk基本_6.Cursor = Cursors.Default
        chk基本_6.Font = New Font("メイリオ", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(128))
        chk基本_6.ForeColor = SystemColors.ControlText
        chk基本_6.Location = New Point(178, 15)
        chk基本_6.Margin = New Padding(3, 4, 3, 4)
        chk基本_6.Name = "chk基本_6"
        chk基本_6.RightToLeft = RightToLeft.No
        chk基本_6.Size = New Size(140, 20)
        chk基本_6.TabIndex = 17
        chk基本_6.Text = "　記　号　　(&6)"
        chk基本_6.UseVisualStyleBackColor = False
        ' 
        ' chk基本_7
        ' 
        chk基本_7.BackColor = SystemColors.Control
        chk基本_7.Cursor = Cursors.Default
        chk基本_7.Font = New Font("メイリオ", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(128))
        chk基本_7.ForeColor = SystemColors.ControlText
        chk基本_7.Location = New Point(178, 37)
        chk基本_7.Margin = New Padding(3, 4, 3, 4)
        chk基本_7.Name = "chk基本_7"
        chk基本_7.RightToLeft = RightToLeft.No
        chk基本_7.Size = New Size(140, 20)
        chk基本_7.TabIndex = 18
        chk基本_7.Text = "　アイコン　(&7)"
        chk基本_7.UseVisualStyleBackColor = False
        ' 
        ' chk基本_8
        ' 
        chk基本_8.BackColor = SystemColors.Control
        chk基本_8.Cursor = Cursors.Default
        chk基本_8.Font = New Font("メイリオ", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(128))
        chk基本_8.ForeColor = SystemColors.ControlText
        chk基本_8.Location = New Point(178, 59)
        chk基本_8.Margin = New Padding(3, 4, 3, 4)
        chk基本_8.Name = "chk基本_8"
        chk基本_8.RightToLeft = RightToLeft.No
        chk基本_8.Size = New Size(140, 20)
        chk基本_8.TabIndex = 19
        chk基本_8.Text = "　色いろ　　(&8)"
        chk基本_8.UseVisualStyleBackColor = False
        ' 
        ' frmDlgModeSet
        ' 
        AutoScaleDimensions = New SizeF(7F, 18F)
        AutoScaleMode = AutoScaleMode.Font
        BackColor = SystemColors.Control
        CancelButton = btn閉じる
        ClientSize = New Size(349, 156)
        Controls.Add(btn適用)
        Controls.Add(btnすべて選択)
        Controls.Add(chk基本_2)
        Controls.Add(chk基本_3)
        Controls.Add(chk基本_4)
        Controls.Add(chk基本_5)
        Controls.Add(chk基本_6)
        Controls.Add(chk基本_7)
        Controls.Add(chk基本_8)
        Controls.Add(btn閉じる)
        Cursor = Cursors.Default
        Font = New Font("メイリオ", 9F, FontStyle.Regular, GraphicsUnit.Point, CByte(128))
        FormBorderStyle = FormBorderStyle.FixedDialog
        Location = New Point(849, 376)
        Margin = New Padding(3, 4, 3, 4)
        MaximizeBox = False
        MinimizeBox = False
        Name = "frmDlgModeSet"
        RightToLeft = RightToLeft.No
        ShowInTaskbar = False
        StartPosition = FormStartPosition.Manual
        Text = "ミックスモードで使用するモード　選択"
        ResumeLayout(False)
    End Sub
    Friend WithEvents btn適用 As Button
    Friend WithEvents btnすべて選択 As Button
    Friend WithEvents chk基本_2 As CheckBox
    Friend WithEvents chk基本_3 As CheckBox
    Friend WithEvents chk基本_4 As CheckBox
    Friend WithEvents chk基本_5 As CheckBox
    Friend WithEvents chk基本_6 As CheckBox
    Friend WithEvents chk基本_7 As CheckBox
    Friend WithEvents chk基本_8 As CheckBox
End Class
