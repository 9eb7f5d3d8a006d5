<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 四frmDlgカード選択ColorSet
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
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnuすべて元に戻す = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu規定値にリセット = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu閉じる = New System.Windows.Forms.ToolStripMenuItem()
        Me.opt背景の色 = New System.Windows.Forms.RadioButton()
        Me.optカードの色 = New System.Windows.Forms.RadioButton()
        Me.optカードの枠の色 = New System.Windows.Forms.RadioButton()
        Me.lblColorPos = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuすべて元に戻す, Me.mnu規定値にリセット, Me.mnu閉じる})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(4, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(444, 26)
        Me.MenuStrip1.TabIndex = 9
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mnuすべて元に戻す
        '
        Me.mnuすべて元に戻す.Name = "mnuすべて元に戻す"
        Me.mnuすべて元に戻す.Size = New System.Drawing.Size(127, 22)
        Me.mnuすべて元に戻す.Text = "すべて元に戻す (&U)"
        '
        'mnu規定値にリセット
        '
        Me.mnu規定値にリセット.Name = "mnu規定値にリセット"
        Me.mnu規定値にリセット.Size = New System.Drawing.Size(139, 22)
        Me.mnu規定値にリセット.Text = "規定値にリセット (&D)"
        '
        'mnu閉じる
        '
        Me.mnu閉じる.Name = "mnu閉じる"
        Me.mnu閉じる.Size = New System.Drawing.Size(78, 22)
        Me.mnu閉じる.Text = "閉じる (&Z)"
        '
        'opt背景の色
        '
        Me.opt背景の色.AutoSize = True
        Me.opt背景の色.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.opt背景の色.Checked = True
        Me.opt背景の色.Location = New System.Drawing.Point(21, 45)
        Me.opt背景の色.Name = "opt背景の色"
        Me.opt背景の色.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.opt背景の色.Size = New System.Drawing.Size(74, 22)
        Me.opt背景の色.TabIndex = 45
        Me.opt背景の色.TabStop = True
        Me.opt背景の色.Text = "背景の色"
        Me.opt背景の色.UseVisualStyleBackColor = True
        '
        'optカードの色
        '
        Me.optカードの色.AutoSize = True
        Me.optカードの色.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.optカードの色.Location = New System.Drawing.Point(21, 73)
        Me.optカードの色.Name = "optカードの色"
        Me.optカードの色.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.optカードの色.Size = New System.Drawing.Size(86, 22)
        Me.optカードの色.TabIndex = 46
        Me.optカードの色.Text = "カードの色"
        Me.optカードの色.UseVisualStyleBackColor = True
        '
        'optカードの枠の色
        '
        Me.optカードの枠の色.AutoSize = True
        Me.optカードの枠の色.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.optカードの枠の色.Location = New System.Drawing.Point(21, 101)
        Me.optカードの枠の色.Name = "optカードの枠の色"
        Me.optカードの枠の色.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.optカードの枠の色.Size = New System.Drawing.Size(110, 22)
        Me.optカードの枠の色.TabIndex = 47
        Me.optカードの枠の色.Text = "カードの枠の色"
        Me.optカードの枠の色.UseVisualStyleBackColor = True
        '
        'lblColorPos
        '
        Me.lblColorPos.BackColor = System.Drawing.SystemColors.Highlight
        Me.lblColorPos.Location = New System.Drawing.Point(149, 47)
        Me.lblColorPos.Name = "lblColorPos"
        Me.lblColorPos.Size = New System.Drawing.Size(270, 270)
        Me.lblColorPos.TabIndex = 48
        Me.lblColorPos.Text = "lblColorPos"
        Me.lblColorPos.Visible = False
        '
        '四frmDlgカード選択ColorSet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(444, 341)
        Me.Controls.Add(Me.lblColorPos)
        Me.Controls.Add(Me.optカードの枠の色)
        Me.Controls.Add(Me.optカードの色)
        Me.Controls.Add(Me.opt背景の色)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(1000, 900)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(460, 380)
        Me.Name = "四frmDlgカード選択ColorSet"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "カラーの設定"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuすべて元に戻す As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu規定値にリセット As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu閉じる As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents opt背景の色 As System.Windows.Forms.RadioButton
    Friend WithEvents optカードの色 As System.Windows.Forms.RadioButton
    Friend WithEvents optカードの枠の色 As System.Windows.Forms.RadioButton
    Friend WithEvents lblColorPos As System.Windows.Forms.Label

End Class
