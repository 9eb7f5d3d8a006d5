Imports System.ComponentModel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class 四frmDlgSound
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <DebuggerNonUserCode()>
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
    <DebuggerStepThrough()>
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
        Me.btnあたり音設定 = New System.Windows.Forms.Button()
        Me.chkサウンドファイルを順次変更する = New System.Windows.Forms.CheckBox()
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
        Me.MenuStrip1.TabIndex = 8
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
        Me.chk音を鳴らす.Location = New System.Drawing.Point(18, 39)
        Me.chk音を鳴らす.Name = "chk音を鳴らす"
        Me.chk音を鳴らす.Size = New System.Drawing.Size(171, 22)
        Me.chk音を鳴らす.TabIndex = 0
        Me.chk音を鳴らす.Text = "カードの一致で音を鳴らす"
        Me.chk音を鳴らす.UseVisualStyleBackColor = True
        '
        'btn音
        '
        Me.btn音.Location = New System.Drawing.Point(383, 37)
        Me.btn音.Name = "btn音"
        Me.btn音.Size = New System.Drawing.Size(167, 26)
        Me.btn音.TabIndex = 7
        Me.btn音.Text = "新しい音のファイルを追加"
        Me.btn音.UseVisualStyleBackColor = True
        '
        'lblあたり
        '
        Me.lblあたり.BackColor = System.Drawing.SystemColors.Window
        Me.lblあたり.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblあたり.Location = New System.Drawing.Point(119, 72)
        Me.lblあたり.Name = "lblあたり"
        Me.lblあたり.Size = New System.Drawing.Size(431, 20)
        Me.lblあたり.TabIndex = 2
        Me.lblあたり.Text = "lblあたり"
        '
        'lst音
        '
        Me.lst音.FormattingEnabled = True
        Me.lst音.ItemHeight = 18
        Me.lst音.Location = New System.Drawing.Point(18, 126)
        Me.lst音.Name = "lst音"
        Me.lst音.Size = New System.Drawing.Size(533, 328)
        Me.lst音.TabIndex = 10
        '
        'btnテスト演奏
        '
        Me.btnテスト演奏.Location = New System.Drawing.Point(203, 37)
        Me.btnテスト演奏.Name = "btnテスト演奏"
        Me.btnテスト演奏.Size = New System.Drawing.Size(81, 26)
        Me.btnテスト演奏.TabIndex = 5
        Me.btnテスト演奏.Text = "テスト演奏"
        Me.btnテスト演奏.UseVisualStyleBackColor = True
        '
        'btnリスト削除
        '
        Me.btnリスト削除.Location = New System.Drawing.Point(291, 37)
        Me.btnリスト削除.Name = "btnリスト削除"
        Me.btnリスト削除.Size = New System.Drawing.Size(84, 26)
        Me.btnリスト削除.TabIndex = 6
        Me.btnリスト削除.Text = "リスト削除"
        Me.btnリスト削除.UseVisualStyleBackColor = True
        '
        'btnあたり音設定
        '
        Me.btnあたり音設定.Location = New System.Drawing.Point(18, 69)
        Me.btnあたり音設定.Name = "btnあたり音設定"
        Me.btnあたり音設定.Size = New System.Drawing.Size(93, 26)
        Me.btnあたり音設定.TabIndex = 1
        Me.btnあたり音設定.Text = "あたり音設定"
        Me.btnあたり音設定.UseVisualStyleBackColor = True
        '
        'chkサウンドファイルを順次変更する
        '
        Me.chkサウンドファイルを順次変更する.AutoSize = True
        Me.chkサウンドファイルを順次変更する.Checked = True
        Me.chkサウンドファイルを順次変更する.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkサウンドファイルを順次変更する.Location = New System.Drawing.Point(18, 101)
        Me.chkサウンドファイルを順次変更する.Name = "chkサウンドファイルを順次変更する"
        Me.chkサウンドファイルを順次変更する.Size = New System.Drawing.Size(435, 22)
        Me.chkサウンドファイルを順次変更する.TabIndex = 3
        Me.chkサウンドファイルを順次変更する.Text = "あたりイベントで、鳴らすサウンドファイルを、リストの順で順次変更する"
        Me.chkサウンドファイルを順次変更する.UseVisualStyleBackColor = True
        '
        'btnListUP
        '
        Me.btnListUP.Location = New System.Drawing.Point(430, 274)
        Me.btnListUP.Name = "btnListUP"
        Me.btnListUP.Size = New System.Drawing.Size(45, 26)
        Me.btnListUP.TabIndex = 8
        Me.btnListUP.Text = "▲"
        Me.btnListUP.UseVisualStyleBackColor = True
        '
        'btnListDN
        '
        Me.btnListDN.Location = New System.Drawing.Point(477, 274)
        Me.btnListDN.Name = "btnListDN"
        Me.btnListDN.Size = New System.Drawing.Size(45, 26)
        Me.btnListDN.TabIndex = 9
        Me.btnListDN.Text = "▼"
        Me.btnListDN.UseVisualStyleBackColor = True
        '
        '四frmDlgSound
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(569, 471)
        Me.Controls.Add(Me.btnListDN)
        Me.Controls.Add(Me.btnListUP)
        Me.Controls.Add(Me.chkサウンドファイルを順次変更する)
        Me.Controls.Add(Me.btnあたり音設定)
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
        Me.Name = "四frmDlgSound"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "サウンド設定"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents mnuすべて元に戻す As ToolStripMenuItem
    Friend WithEvents mnu規定値にリセット As ToolStripMenuItem
    Friend WithEvents mnu閉じる As ToolStripMenuItem
    Friend WithEvents chk音を鳴らす As CheckBox
    Friend WithEvents btn音 As Button
    Friend WithEvents lblあたり As Label
    Friend WithEvents lst音 As ListBox
    Friend WithEvents btnテスト演奏 As Button
    Friend WithEvents btnリスト削除 As Button
    Friend WithEvents btnあたり音設定 As Button
    Friend WithEvents chkサウンドファイルを順次変更する As CheckBox
    Friend WithEvents btnListUP As Button
    Friend WithEvents btnListDN As Button
End Class
