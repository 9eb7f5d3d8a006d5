<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDlgカードショー複数モード選択
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lbl説明 = New System.Windows.Forms.Label()
        Me.lst実行順序 = New System.Windows.Forms.ListBox()
        Me.lst候補 = New System.Windows.Forms.ListBox()
        Me.btn追加 = New System.Windows.Forms.Button()
        Me.btn削除 = New System.Windows.Forms.Button()
        Me.btn上へ = New System.Windows.Forms.Button()
        Me.btn下へ = New System.Windows.Forms.Button()
        Me.btnテスト = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnキャンセル = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lbl説明
        '
        Me.lbl説明.AutoSize = True
        Me.lbl説明.Location = New System.Drawing.Point(12, 9)
        Me.lbl説明.Name = "lbl説明"
        Me.lbl説明.Text = "複数の混合モードで実行する順番"
        '
        'lst実行順序
        '
        Me.lst実行順序.ItemHeight = 18
        Me.lst実行順序.Location = New System.Drawing.Point(12, 34)
        Me.lst実行順序.Name = "lst実行順序"
        Me.lst実行順序.Size = New System.Drawing.Size(140, 184)
        '
        'lst候補
        '
        Me.lst候補.ItemHeight = 18
        Me.lst候補.Location = New System.Drawing.Point(262, 34)
        Me.lst候補.Name = "lst候補"
        Me.lst候補.Size = New System.Drawing.Size(140, 184)
        '
        'btn追加
        '
        Me.btn追加.Location = New System.Drawing.Point(162, 34)
        Me.btn追加.Name = "btn追加"
        Me.btn追加.Size = New System.Drawing.Size(90, 30)
        Me.btn追加.Text = "← 追加 (&A)"
        '
        'btn削除
        '
        Me.btn削除.Location = New System.Drawing.Point(162, 74)
        Me.btn削除.Name = "btn削除"
        Me.btn削除.Size = New System.Drawing.Size(90, 30)
        Me.btn削除.Text = "削除 (&D)"
        '
        'btn上へ
        '
        Me.btn上へ.Location = New System.Drawing.Point(162, 114)
        Me.btn上へ.Name = "btn上へ"
        Me.btn上へ.Size = New System.Drawing.Size(90, 30)
        Me.btn上へ.Text = "上へ (&U)"
        '
        'btn下へ
        '
        Me.btn下へ.Location = New System.Drawing.Point(162, 154)
        Me.btn下へ.Name = "btn下へ"
        Me.btn下へ.Size = New System.Drawing.Size(90, 30)
        Me.btn下へ.Text = "下へ (&W)"
        '
        'btnテスト
        '
        Me.btnテスト.Location = New System.Drawing.Point(12, 232)
        Me.btnテスト.Name = "btnテスト"
        Me.btnテスト.Size = New System.Drawing.Size(120, 30)
        Me.btnテスト.Text = "テスト実行 (&T)"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(148, 232)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(120, 30)
        Me.btnOK.Text = "OK"
        '
        'btnキャンセル
        '
        Me.btnキャンセル.Location = New System.Drawing.Point(284, 232)
        Me.btnキャンセル.Name = "btnキャンセル"
        Me.btnキャンセル.Size = New System.Drawing.Size(120, 30)
        Me.btnキャンセル.Text = "キャンセル"
        Me.btnキャンセル.DialogResult = System.Windows.Forms.DialogResult.Cancel
        '
        'frmDlgカードショー複数モード選択
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnキャンセル
        Me.ClientSize = New System.Drawing.Size(416, 276)
        Me.Controls.Add(Me.lbl説明)
        Me.Controls.Add(Me.lst実行順序)
        Me.Controls.Add(Me.lst候補)
        Me.Controls.Add(Me.btn追加)
        Me.Controls.Add(Me.btn削除)
        Me.Controls.Add(Me.btn上へ)
        Me.Controls.Add(Me.btn下へ)
        Me.Controls.Add(Me.btnテスト)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.btnキャンセル)
        Me.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDlgカードショー複数モード選択"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "カードショー　複数の混合モードの設定"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl説明 As System.Windows.Forms.Label
    Friend WithEvents lst実行順序 As System.Windows.Forms.ListBox
    Friend WithEvents lst候補 As System.Windows.Forms.ListBox
    Friend WithEvents btn追加 As System.Windows.Forms.Button
    Friend WithEvents btn削除 As System.Windows.Forms.Button
    Friend WithEvents btn上へ As System.Windows.Forms.Button
    Friend WithEvents btn下へ As System.Windows.Forms.Button
    Friend WithEvents btnテスト As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnキャンセル As System.Windows.Forms.Button
End Class
