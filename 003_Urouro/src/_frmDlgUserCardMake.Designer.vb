<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 四frmDlgUserCardMake
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lstユーザーカード = New System.Windows.Forms.ListBox()
        Me.lblタイトル = New System.Windows.Forms.Label()
        Me.txtタイトル = New System.Windows.Forms.TextBox()
        Me.btn保存 = New System.Windows.Forms.Button()
        Me.btn標準に戻す = New System.Windows.Forms.Button()
        Me.btn閉じる = New System.Windows.Forms.Button()
        Me.lbl説明 = New System.Windows.Forms.Label()
        Me.pctカード = New System.Windows.Forms.PictureBox()
        CType(Me.pctカード, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lstユーザーカード
        '
        Me.lstユーザーカード.FormattingEnabled = True
        Me.lstユーザーカード.ItemHeight = 18
        Me.lstユーザーカード.Location = New System.Drawing.Point(10, 10)
        Me.lstユーザーカード.Name = "lstユーザーカード"
        Me.lstユーザーカード.Size = New System.Drawing.Size(180, 184)
        Me.lstユーザーカード.TabIndex = 0
        '
        'lblタイトル
        '
        Me.lblタイトル.AutoSize = True
        Me.lblタイトル.Location = New System.Drawing.Point(10, 210)
        Me.lblタイトル.Name = "lblタイトル"
        Me.lblタイトル.Size = New System.Drawing.Size(56, 18)
        Me.lblタイトル.TabIndex = 1
        Me.lblタイトル.Text = "タイトル"
        '
        'txtタイトル
        '
        Me.txtタイトル.Location = New System.Drawing.Point(10, 232)
        Me.txtタイトル.MaxLength = 16
        Me.txtタイトル.Name = "txtタイトル"
        Me.txtタイトル.Size = New System.Drawing.Size(180, 25)
        Me.txtタイトル.TabIndex = 2
        '
        'btn保存
        '
        Me.btn保存.Location = New System.Drawing.Point(10, 272)
        Me.btn保存.Name = "btn保存"
        Me.btn保存.Size = New System.Drawing.Size(180, 30)
        Me.btn保存.TabIndex = 3
        Me.btn保存.Text = "保存 (&S)"
        Me.btn保存.UseVisualStyleBackColor = True
        '
        'btn標準に戻す
        '
        Me.btn標準に戻す.Location = New System.Drawing.Point(10, 308)
        Me.btn標準に戻す.Name = "btn標準に戻す"
        Me.btn標準に戻す.Size = New System.Drawing.Size(180, 30)
        Me.btn標準に戻す.TabIndex = 4
        Me.btn標準に戻す.Text = "標準に戻す (&R)"
        Me.btn標準に戻す.UseVisualStyleBackColor = True
        '
        'btn閉じる
        '
        Me.btn閉じる.Location = New System.Drawing.Point(10, 344)
        Me.btn閉じる.Name = "btn閉じる"
        Me.btn閉じる.Size = New System.Drawing.Size(180, 30)
        Me.btn閉じる.TabIndex = 5
        Me.btn閉じる.Text = "閉じる (&C)"
        Me.btn閉じる.UseVisualStyleBackColor = True
        '
        'lbl説明
        '
        Me.lbl説明.Location = New System.Drawing.Point(10, 384)
        Me.lbl説明.Name = "lbl説明"
        Me.lbl説明.Size = New System.Drawing.Size(180, 46)
        Me.lbl説明.TabIndex = 6
        Me.lbl説明.Text = "形の頂点（□）をドラッグして、カードの形を変えます。"
        '
        'pctカード
        '
        Me.pctカード.BackColor = System.Drawing.Color.White
        Me.pctカード.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pctカード.Location = New System.Drawing.Point(200, 10)
        Me.pctカード.Name = "pctカード"
        Me.pctカード.Size = New System.Drawing.Size(422, 422)
        Me.pctカード.TabIndex = 7
        Me.pctカード.TabStop = False
        '
        '四frmDlgUserCardMake
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(632, 442)
        Me.Controls.Add(Me.pctカード)
        Me.Controls.Add(Me.lbl説明)
        Me.Controls.Add(Me.btn閉じる)
        Me.Controls.Add(Me.btn標準に戻す)
        Me.Controls.Add(Me.btn保存)
        Me.Controls.Add(Me.txtタイトル)
        Me.Controls.Add(Me.lblタイトル)
        Me.Controls.Add(Me.lstユーザーカード)
        Me.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "四frmDlgUserCardMake"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "ユーザーカードの編集"
        CType(Me.pctカード, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lstユーザーカード As System.Windows.Forms.ListBox
    Friend WithEvents lblタイトル As System.Windows.Forms.Label
    Friend WithEvents txtタイトル As System.Windows.Forms.TextBox
    Friend WithEvents btn保存 As System.Windows.Forms.Button
    Friend WithEvents btn標準に戻す As System.Windows.Forms.Button
    Friend WithEvents btn閉じる As System.Windows.Forms.Button
    Friend WithEvents lbl説明 As System.Windows.Forms.Label
    Friend WithEvents pctカード As System.Windows.Forms.PictureBox
End Class
