<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 四frmDlgRingShow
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
        Me.lbl中心サイズ = New System.Windows.Forms.Label()
        Me.lst中心サイズ = New System.Windows.Forms.ListBox()
        Me.lblリングの間隔 = New System.Windows.Forms.Label()
        Me.lstリングの間隔 = New System.Windows.Forms.ListBox()
        Me.lblリングの数 = New System.Windows.Forms.Label()
        Me.lstリングの数 = New System.Windows.Forms.ListBox()
        Me.lblリングの太さ = New System.Windows.Forms.Label()
        Me.lstリングの太さ = New System.Windows.Forms.ListBox()
        Me.lblリングの速さ = New System.Windows.Forms.Label()
        Me.lstリングの速さ = New System.Windows.Forms.ListBox()
        Me.lblリングの色 = New System.Windows.Forms.Label()
        Me.lstリングの色 = New System.Windows.Forms.ListBox()
        Me.chkリングショーをする = New System.Windows.Forms.CheckBox()
        Me.pnl色見本 = New System.Windows.Forms.Panel()
        Me.lblColorboxSize = New System.Windows.Forms.Label()
        Me.lblリングの色smp = New System.Windows.Forms.Label()
        Me.btnテスト = New System.Windows.Forms.Button()
        Me.btn規定値 = New System.Windows.Forms.Button()
        Me.btn閉じる = New System.Windows.Forms.Button()
        Me.pnl色見本.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl中心サイズ
        '
        Me.lbl中心サイズ.AutoSize = True
        Me.lbl中心サイズ.Location = New System.Drawing.Point(12, 40)
        Me.lbl中心サイズ.Name = "lbl中心サイズ"
        '
        'lst中心サイズ
        '
        Me.lst中心サイズ.ItemHeight = 18
        Me.lst中心サイズ.Location = New System.Drawing.Point(12, 62)
        Me.lst中心サイズ.Name = "lst中心サイズ"
        Me.lst中心サイズ.Size = New System.Drawing.Size(100, 112)
        '
        'lblリングの間隔
        '
        Me.lblリングの間隔.AutoSize = True
        Me.lblリングの間隔.Location = New System.Drawing.Point(122, 40)
        Me.lblリングの間隔.Name = "lblリングの間隔"
        '
        'lstリングの間隔
        '
        Me.lstリングの間隔.ItemHeight = 18
        Me.lstリングの間隔.Location = New System.Drawing.Point(122, 62)
        Me.lstリングの間隔.Name = "lstリングの間隔"
        Me.lstリングの間隔.Size = New System.Drawing.Size(100, 112)
        '
        'lblリングの数
        '
        Me.lblリングの数.AutoSize = True
        Me.lblリングの数.Location = New System.Drawing.Point(232, 40)
        Me.lblリングの数.Name = "lblリングの数"
        '
        'lstリングの数
        '
        Me.lstリングの数.ItemHeight = 18
        Me.lstリングの数.Location = New System.Drawing.Point(232, 62)
        Me.lstリングの数.Name = "lstリングの数"
        Me.lstリングの数.Size = New System.Drawing.Size(100, 112)
        '
        'lblリングの太さ
        '
        Me.lblリングの太さ.AutoSize = True
        Me.lblリングの太さ.Location = New System.Drawing.Point(12, 190)
        Me.lblリングの太さ.Name = "lblリングの太さ"
        '
        'lstリングの太さ
        '
        Me.lstリングの太さ.ItemHeight = 18
        Me.lstリングの太さ.Location = New System.Drawing.Point(12, 212)
        Me.lstリングの太さ.Name = "lstリングの太さ"
        Me.lstリングの太さ.Size = New System.Drawing.Size(100, 112)
        '
        'lblリングの速さ
        '
        Me.lblリングの速さ.AutoSize = True
        Me.lblリングの速さ.Location = New System.Drawing.Point(122, 190)
        Me.lblリングの速さ.Name = "lblリングの速さ"
        '
        'lstリングの速さ
        '
        Me.lstリングの速さ.ItemHeight = 18
        Me.lstリングの速さ.Location = New System.Drawing.Point(122, 212)
        Me.lstリングの速さ.Name = "lstリングの速さ"
        Me.lstリングの速さ.Size = New System.Drawing.Size(100, 112)
        '
        'lblリングの色
        '
        Me.lblリングの色.AutoSize = True
        Me.lblリングの色.Location = New System.Drawing.Point(232, 190)
        Me.lblリングの色.Name = "lblリングの色"
        '
        'lstリングの色
        '
        Me.lstリングの色.ItemHeight = 18
        Me.lstリングの色.Location = New System.Drawing.Point(232, 212)
        Me.lstリングの色.Name = "lstリングの色"
        Me.lstリングの色.Size = New System.Drawing.Size(100, 112)
        '
        'chkリングショーをする
        '
        Me.chkリングショーをする.AutoSize = True
        Me.chkリングショーをする.Location = New System.Drawing.Point(12, 10)
        Me.chkリングショーをする.Name = "chkリングショーをする"
        Me.chkリングショーをする.Text = "リングショーをする"
        '
        'pnl色見本
        '
        Me.pnl色見本.Controls.Add(Me.lblColorboxSize)
        Me.pnl色見本.Location = New System.Drawing.Point(345, 40)
        Me.pnl色見本.Name = "pnl色見本"
        Me.pnl色見本.Size = New System.Drawing.Size(200, 200)
        '
        'lblColorboxSize
        '
        Me.lblColorboxSize.Location = New System.Drawing.Point(0, 0)
        Me.lblColorboxSize.Name = "lblColorboxSize"
        Me.lblColorboxSize.Size = New System.Drawing.Size(200, 200)
        '
        'lblリングの色smp
        '
        Me.lblリングの色smp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblリングの色smp.Location = New System.Drawing.Point(345, 250)
        Me.lblリングの色smp.Name = "lblリングの色smp"
        Me.lblリングの色smp.Size = New System.Drawing.Size(200, 24)
        '
        'btnテスト
        '
        Me.btnテスト.Location = New System.Drawing.Point(12, 350)
        Me.btnテスト.Name = "btnテスト"
        Me.btnテスト.Size = New System.Drawing.Size(120, 30)
        Me.btnテスト.Text = "テスト (&T)"
        '
        'btn規定値
        '
        Me.btn規定値.Location = New System.Drawing.Point(272, 350)
        Me.btn規定値.Name = "btn規定値"
        Me.btn規定値.Size = New System.Drawing.Size(120, 30)
        Me.btn規定値.Text = "規定値 (&D)"
        '
        'btn閉じる
        '
        Me.btn閉じる.Location = New System.Drawing.Point(425, 350)
        Me.btn閉じる.Name = "btn閉じる"
        Me.btn閉じる.Size = New System.Drawing.Size(120, 30)
        Me.btn閉じる.Text = "閉じる (&Z)"
        '
        '四frmDlgRingShow
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(560, 392)
        Me.Controls.Add(Me.lbl中心サイズ)
        Me.Controls.Add(Me.lst中心サイズ)
        Me.Controls.Add(Me.lblリングの間隔)
        Me.Controls.Add(Me.lstリングの間隔)
        Me.Controls.Add(Me.lblリングの数)
        Me.Controls.Add(Me.lstリングの数)
        Me.Controls.Add(Me.lblリングの太さ)
        Me.Controls.Add(Me.lstリングの太さ)
        Me.Controls.Add(Me.lblリングの速さ)
        Me.Controls.Add(Me.lstリングの速さ)
        Me.Controls.Add(Me.lblリングの色)
        Me.Controls.Add(Me.lstリングの色)
        Me.Controls.Add(Me.chkリングショーをする)
        Me.Controls.Add(Me.pnl色見本)
        Me.Controls.Add(Me.lblリングの色smp)
        Me.Controls.Add(Me.btnテスト)
        Me.Controls.Add(Me.btn規定値)
        Me.Controls.Add(Me.btn閉じる)
        Me.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "四frmDlgRingShow"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "リングショー設定"
        Me.pnl色見本.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl中心サイズ As System.Windows.Forms.Label
    Friend WithEvents lst中心サイズ As System.Windows.Forms.ListBox
    Friend WithEvents lblリングの間隔 As System.Windows.Forms.Label
    Friend WithEvents lstリングの間隔 As System.Windows.Forms.ListBox
    Friend WithEvents lblリングの数 As System.Windows.Forms.Label
    Friend WithEvents lstリングの数 As System.Windows.Forms.ListBox
    Friend WithEvents lblリングの太さ As System.Windows.Forms.Label
    Friend WithEvents lstリングの太さ As System.Windows.Forms.ListBox
    Friend WithEvents lblリングの速さ As System.Windows.Forms.Label
    Friend WithEvents lstリングの速さ As System.Windows.Forms.ListBox
    Friend WithEvents lblリングの色 As System.Windows.Forms.Label
    Friend WithEvents lstリングの色 As System.Windows.Forms.ListBox
    Friend WithEvents chkリングショーをする As System.Windows.Forms.CheckBox
    Friend WithEvents pnl色見本 As System.Windows.Forms.Panel
    Friend WithEvents lblColorboxSize As System.Windows.Forms.Label
    Friend WithEvents lblリングの色smp As System.Windows.Forms.Label
    Friend WithEvents btnテスト As System.Windows.Forms.Button
    Friend WithEvents btn規定値 As System.Windows.Forms.Button
    Friend WithEvents btn閉じる As System.Windows.Forms.Button
End Class
