<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDlgSoundKana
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
        Me.chk音を鳴らす = New System.Windows.Forms.CheckBox()
        Me.btn音 = New System.Windows.Forms.Button()
        Me.lblあたり = New System.Windows.Forms.Label()
        Me.lst音 = New System.Windows.Forms.ListBox()
        Me.btnテスト演奏 = New System.Windows.Forms.Button()
        Me.btnリスト削除 = New System.Windows.Forms.Button()
        Me.lblハズレ = New System.Windows.Forms.Label()
        Me.btnあたり音設定 = New System.Windows.Forms.Button()
        Me.btnハズレ音設定 = New System.Windows.Forms.Button()
        Me.btnListUP = New System.Windows.Forms.Button()
        Me.btnListDN = New System.Windows.Forms.Button()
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
        Me.MenuStrip1.Size = New System.Drawing.Size(569, 26)
        Me.MenuStrip1.TabIndex = 50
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
        'chk音を鳴らす
        '
        Me.chk音を鳴らす.AutoSize = True
        Me.chk音を鳴らす.Checked = True
        Me.chk音を鳴らす.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk音を鳴らす.Location = New System.Drawing.Point(18, 40)
        Me.chk音を鳴らす.Name = "chk音を鳴らす"
        Me.chk音を鳴らす.Size = New System.Drawing.Size(171, 22)
        Me.chk音を鳴らす.TabIndex = 0
        Me.chk音を鳴らす.Text = "カードの状態で音を鳴らす"
        Me.chk音を鳴らす.UseVisualStyleBackColor = True
        '
        'btn音
        '
        Me.btn音.Location = New System.Drawing.Point(385, 37)
        Me.btn音.Name = "btn音"
        Me.btn音.Size = New System.Drawing.Size(167, 26)
        Me.btn音.TabIndex = 6
        Me.btn音.Text = "新しい音のファイルを追加"
        Me.btn音.UseVisualStyleBackColor = True
        '
        'lblあたり
        '
        Me.lblあたり.BackColor = System.Drawing.SystemColors.Window
        Me.lblあたり.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblあたり.Location = New System.Drawing.Point(120, 73)
        Me.lblあたり.Name = "lblあたり"
        Me.lblあたり.Padding = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.lblあたり.Size = New System.Drawing.Size(430, 20)
        Me.lblあたり.TabIndex = 53
        Me.lblあたり.Text = "lblあたり"
        '
        'lst音
        '
        Me.lst音.FormattingEnabled = True
        Me.lst音.ItemHeight = 18
        Me.lst音.Location = New System.Drawing.Point(18, 134)
        Me.lst音.Name = "lst音"
        Me.lst音.Size = New System.Drawing.Size(533, 256)
        Me.lst音.TabIndex = 3
        '
        'btnテスト演奏
        '
        Me.btnテスト演奏.Location = New System.Drawing.Point(203, 37)
        Me.btnテスト演奏.Name = "btnテスト演奏"
        Me.btnテスト演奏.Size = New System.Drawing.Size(81, 26)
        Me.btnテスト演奏.TabIndex = 4
        Me.btnテスト演奏.Text = "テスト演奏"
        Me.btnテスト演奏.UseVisualStyleBackColor = True
        '
        'btnリスト削除
        '
        Me.btnリスト削除.Location = New System.Drawing.Point(291, 37)
        Me.btnリスト削除.Name = "btnリスト削除"
        Me.btnリスト削除.Size = New System.Drawing.Size(84, 26)
        Me.btnリスト削除.TabIndex = 5
        Me.btnリスト削除.Text = "リスト削除"
        Me.btnリスト削除.UseVisualStyleBackColor = True
        '
        'lblハズレ
        '
        Me.lblハズレ.BackColor = System.Drawing.SystemColors.Window
        Me.lblハズレ.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblハズレ.Location = New System.Drawing.Point(120, 103)
        Me.lblハズレ.Name = "lblハズレ"
        Me.lblハズレ.Padding = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.lblハズレ.Size = New System.Drawing.Size(430, 20)
        Me.lblハズレ.TabIndex = 57
        Me.lblハズレ.Text = "lblハズレ"
        '
        'btnあたり音設定
        '
        Me.btnあたり音設定.Location = New System.Drawing.Point(18, 70)
        Me.btnあたり音設定.Name = "btnあたり音設定"
        Me.btnあたり音設定.Size = New System.Drawing.Size(93, 26)
        Me.btnあたり音設定.TabIndex = 1
        Me.btnあたり音設定.Text = "あたり音設定"
        Me.btnあたり音設定.UseVisualStyleBackColor = True
        '
        'btnハズレ音設定
        '
        Me.btnハズレ音設定.Location = New System.Drawing.Point(18, 100)
        Me.btnハズレ音設定.Name = "btnハズレ音設定"
        Me.btnハズレ音設定.Size = New System.Drawing.Size(93, 26)
        Me.btnハズレ音設定.TabIndex = 2
        Me.btnハズレ音設定.Text = "ハズレ音設定"
        Me.btnハズレ音設定.UseVisualStyleBackColor = True
        '
        'btnListUP
        '
        Me.btnListUP.Location = New System.Drawing.Point(477, 247)
        Me.btnListUP.Name = "btnListUP"
        Me.btnListUP.Size = New System.Drawing.Size(45, 26)
        Me.btnListUP.TabIndex = 59
        Me.btnListUP.Text = "▲"
        Me.btnListUP.UseVisualStyleBackColor = True
        '
        'btnListDN
        '
        Me.btnListDN.Location = New System.Drawing.Point(430, 247)
        Me.btnListDN.Name = "btnListDN"
        Me.btnListDN.Size = New System.Drawing.Size(45, 26)
        Me.btnListDN.TabIndex = 60
        Me.btnListDN.Text = "▼"
        Me.btnListDN.UseVisualStyleBackColor = True
        '
        'frmDlgSoundKana
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(569, 407)
        Me.Controls.Add(Me.btnListDN)
        Me.Controls.Add(Me.btnListUP)
        Me.Controls.Add(Me.btnハズレ音設定)
        Me.Controls.Add(Me.btnあたり音設定)
        Me.Controls.Add(Me.lblハズレ)
        Me.Controls.Add(Me.btnリスト削除)
        Me.Controls.Add(Me.btnテスト演奏)
        Me.Controls.Add(Me.lst音)
        Me.Controls.Add(Me.lblあたり)
        Me.Controls.Add(Me.btn音)
        Me.Controls.Add(Me.chk音を鳴らす)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDlgSoundKana"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "サウンド設定"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuすべて元に戻す As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu規定値にリセット As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnu閉じる As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents chk音を鳴らす As System.Windows.Forms.CheckBox
    Friend WithEvents btn音 As System.Windows.Forms.Button
    Friend WithEvents lblあたり As System.Windows.Forms.Label
    Friend WithEvents lst音 As System.Windows.Forms.ListBox
    Friend WithEvents btnテスト演奏 As System.Windows.Forms.Button
    Friend WithEvents btnリスト削除 As System.Windows.Forms.Button
    Friend WithEvents lblハズレ As System.Windows.Forms.Label
    Friend WithEvents btnあたり音設定 As System.Windows.Forms.Button
    Friend WithEvents btnハズレ音設定 As System.Windows.Forms.Button
    Friend WithEvents btnListUP As System.Windows.Forms.Button
    Friend WithEvents btnListDN As System.Windows.Forms.Button

End Class
