<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmDlgIconList
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.pbak = New System.Windows.Forms.Panel()
        Me.pico = New System.Windows.Forms.PictureBox()
        Me.scr = New System.Windows.Forms.VScrollBar()
        Me.pctDrag = New System.Windows.Forms.PictureBox()
        Me.zzzzz = New System.Windows.Forms.Label()
        Me.btn設定を有効にして閉じる = New System.Windows.Forms.Button()
        Me.btnキャンセル = New System.Windows.Forms.Button()
        Me.btnWinIcon = New System.Windows.Forms.Button()
        Me.btn新しくファイルを選択 = New System.Windows.Forms.Button()
        Me.lbl = New System.Windows.Forms.Label()
        Me.pctREF = New System.Windows.Forms.PictureBox()
        Me.picoCur = New System.Windows.Forms.PictureBox()
        Me.PopMenupicoCur = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.popicoこの位置のアイコンを置き換える = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.popicoこの位置にアイコンを追加して最後のアイテムを破棄 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.popicoキャンセル = New System.Windows.Forms.ToolStripMenuItem()
        Me.PopMenupctDrag = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.popdragこの位置にアイコンを移動 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.popdragこの位置のアイコンを置き換える = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.popdragこの位置にアイコンを追加して最後のアイテムを破棄 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.popdragキャンセル = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnアプリの規定に戻す = New System.Windows.Forms.Button()
        Me.pbak.SuspendLayout()
        CType(Me.pico, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctDrag, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctREF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picoCur, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PopMenupicoCur.SuspendLayout()
        Me.PopMenupctDrag.SuspendLayout()
        Me.SuspendLayout()
        '
        'pbak
        '
        Me.pbak.BackColor = System.Drawing.Color.White
        Me.pbak.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pbak.Controls.Add(Me.pico)
        Me.pbak.Controls.Add(Me.scr)
        Me.pbak.Cursor = System.Windows.Forms.Cursors.Default
        Me.pbak.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pbak.Location = New System.Drawing.Point(20, 86)
        Me.pbak.Name = "pbak"
        Me.pbak.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pbak.Size = New System.Drawing.Size(245, 698)
        Me.pbak.TabIndex = 3
        '
        'pico
        '
        Me.pico.BackColor = System.Drawing.Color.White
        Me.pico.Location = New System.Drawing.Point(17, 11)
        Me.pico.Name = "pico"
        Me.pico.Size = New System.Drawing.Size(185, 370)
        Me.pico.TabIndex = 29
        Me.pico.TabStop = False
        '
        'scr
        '
        Me.scr.Cursor = System.Windows.Forms.Cursors.Default
        Me.scr.LargeChange = 1
        Me.scr.Location = New System.Drawing.Point(222, 0)
        Me.scr.Name = "scr"
        Me.scr.Size = New System.Drawing.Size(19, 563)
        Me.scr.TabIndex = 0
        Me.scr.TabStop = True
        '
        'pctDrag
        '
        Me.pctDrag.BackColor = System.Drawing.Color.Red
        Me.pctDrag.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.pctDrag.ForeColor = System.Drawing.SystemColors.WindowText
        Me.pctDrag.Location = New System.Drawing.Point(275, 150)
        Me.pctDrag.Name = "pctDrag"
        Me.pctDrag.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pctDrag.Size = New System.Drawing.Size(40, 40)
        Me.pctDrag.TabIndex = 19
        Me.pctDrag.TabStop = False
        Me.pctDrag.Visible = False
        '
        'zzzzz
        '
        Me.zzzzz.AutoSize = True
        Me.zzzzz.BackColor = System.Drawing.SystemColors.Control
        Me.zzzzz.Cursor = System.Windows.Forms.Cursors.Default
        Me.zzzzz.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.zzzzz.ForeColor = System.Drawing.SystemColors.ControlText
        Me.zzzzz.Location = New System.Drawing.Point(291, 17)
        Me.zzzzz.Name = "zzzzz"
        Me.zzzzz.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.zzzzz.Size = New System.Drawing.Size(243, 20)
        Me.zzzzz.TabIndex = 18
        Me.zzzzz.Text = "アイコンモードで使用するアイコン設定"
        '
        'btn設定を有効にして閉じる
        '
        Me.btn設定を有効にして閉じる.BackColor = System.Drawing.SystemColors.Control
        Me.btn設定を有効にして閉じる.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn設定を有効にして閉じる.Enabled = False
        Me.btn設定を有効にして閉じる.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn設定を有効にして閉じる.Location = New System.Drawing.Point(718, 12)
        Me.btn設定を有効にして閉じる.Name = "btn設定を有効にして閉じる"
        Me.btn設定を有効にして閉じる.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btn設定を有効にして閉じる.Size = New System.Drawing.Size(185, 30)
        Me.btn設定を有効にして閉じる.TabIndex = 5
        Me.btn設定を有効にして閉じる.Text = "設定を有効にして閉じる (&S)"
        Me.btn設定を有効にして閉じる.UseVisualStyleBackColor = False
        '
        'btnキャンセル
        '
        Me.btnキャンセル.BackColor = System.Drawing.SystemColors.Control
        Me.btnキャンセル.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnキャンセル.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnキャンセル.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnキャンセル.Location = New System.Drawing.Point(909, 12)
        Me.btnキャンセル.Name = "btnキャンセル"
        Me.btnキャンセル.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnキャンセル.Size = New System.Drawing.Size(109, 30)
        Me.btnキャンセル.TabIndex = 0
        Me.btnキャンセル.Text = "キャンセル (&C)"
        Me.btnキャンセル.UseVisualStyleBackColor = False
        '
        'btnWinIcon
        '
        Me.btnWinIcon.BackColor = System.Drawing.SystemColors.Control
        Me.btnWinIcon.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnWinIcon.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnWinIcon.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnWinIcon.Location = New System.Drawing.Point(175, 12)
        Me.btnWinIcon.Name = "btnWinIcon"
        Me.btnWinIcon.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnWinIcon.Size = New System.Drawing.Size(91, 30)
        Me.btnWinIcon.TabIndex = 2
        Me.btnWinIcon.Text = "Win Icon"
        Me.btnWinIcon.UseVisualStyleBackColor = False
        '
        'btn新しくファイルを選択
        '
        Me.btn新しくファイルを選択.BackColor = System.Drawing.SystemColors.Control
        Me.btn新しくファイルを選択.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn新しくファイルを選択.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn新しくファイルを選択.Location = New System.Drawing.Point(20, 12)
        Me.btn新しくファイルを選択.Name = "btn新しくファイルを選択"
        Me.btn新しくファイルを選択.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btn新しくファイルを選択.Size = New System.Drawing.Size(148, 30)
        Me.btn新しくファイルを選択.TabIndex = 1
        Me.btn新しくファイルを選択.Text = "新しくファイルを選択"
        Me.btn新しくファイルを選択.UseVisualStyleBackColor = False
        '
        'lbl
        '
        Me.lbl.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lbl.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl.Location = New System.Drawing.Point(-213, 45)
        Me.lbl.Margin = New System.Windows.Forms.Padding(0)
        Me.lbl.Name = "lbl"
        Me.lbl.Size = New System.Drawing.Size(231, 24)
        Me.lbl.TabIndex = 28
        Me.lbl.Text = "現在のアイテム"
        Me.lbl.Visible = False
        '
        'pctREF
        '
        Me.pctREF.BackColor = System.Drawing.Color.White
        Me.pctREF.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pctREF.Location = New System.Drawing.Point(286, 52)
        Me.pctREF.Name = "pctREF"
        Me.pctREF.Size = New System.Drawing.Size(732, 732)
        Me.pctREF.TabIndex = 29
        Me.pctREF.TabStop = False
        '
        'picoCur
        '
        Me.picoCur.BackColor = System.Drawing.Color.Blue
        Me.picoCur.Cursor = System.Windows.Forms.Cursors.SizeAll
        Me.picoCur.ForeColor = System.Drawing.SystemColors.WindowText
        Me.picoCur.Location = New System.Drawing.Point(275, 213)
        Me.picoCur.Name = "picoCur"
        Me.picoCur.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picoCur.Size = New System.Drawing.Size(40, 40)
        Me.picoCur.TabIndex = 32
        Me.picoCur.TabStop = False
        Me.picoCur.Visible = False
        '
        'PopMenupicoCur
        '
        Me.PopMenupicoCur.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.PopMenupicoCur.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.popicoこの位置のアイコンを置き換える, Me.ToolStripMenuItem1, Me.popicoこの位置にアイコンを追加して最後のアイテムを破棄, Me.ToolStripMenuItem4, Me.popicoキャンセル})
        Me.PopMenupicoCur.Name = "PopMenupicoCur"
        Me.PopMenupicoCur.Size = New System.Drawing.Size(377, 82)
        '
        'popicoこの位置のアイコンを置き換える
        '
        Me.popicoこの位置のアイコンを置き換える.Name = "popicoこの位置のアイコンを置き換える"
        Me.popicoこの位置のアイコンを置き換える.Size = New System.Drawing.Size(376, 22)
        Me.popicoこの位置のアイコンを置き換える.Text = "この位置のアイコンを置き換える"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(373, 6)
        '
        'popicoこの位置にアイコンを追加して最後のアイテムを破棄
        '
        Me.popicoこの位置にアイコンを追加して最後のアイテムを破棄.Name = "popicoこの位置にアイコンを追加して最後のアイテムを破棄"
        Me.popicoこの位置にアイコンを追加して最後のアイテムを破棄.Size = New System.Drawing.Size(376, 22)
        Me.popicoこの位置にアイコンを追加して最後のアイテムを破棄.Text = "この位置にアイコンを追加して、最後のアイテムを破棄"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(373, 6)
        '
        'popicoキャンセル
        '
        Me.popicoキャンセル.Name = "popicoキャンセル"
        Me.popicoキャンセル.Size = New System.Drawing.Size(376, 22)
        Me.popicoキャンセル.Text = "キャンセル"
        '
        'PopMenupctDrag
        '
        Me.PopMenupctDrag.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.PopMenupctDrag.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.popdragこの位置にアイコンを移動, Me.ToolStripMenuItem2, Me.popdragこの位置のアイコンを置き換える, Me.ToolStripMenuItem3, Me.popdragこの位置にアイコンを追加して最後のアイテムを破棄, Me.ToolStripMenuItem5, Me.popdragキャンセル})
        Me.PopMenupctDrag.Name = "PopMenupctDrag"
        Me.PopMenupctDrag.Size = New System.Drawing.Size(377, 110)
        '
        'popdragこの位置にアイコンを移動
        '
        Me.popdragこの位置にアイコンを移動.Name = "popdragこの位置にアイコンを移動"
        Me.popdragこの位置にアイコンを移動.Size = New System.Drawing.Size(376, 22)
        Me.popdragこの位置にアイコンを移動.Text = "この位置にアイコンを移動"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(373, 6)
        '
        'popdragこの位置のアイコンを置き換える
        '
        Me.popdragこの位置のアイコンを置き換える.Name = "popdragこの位置のアイコンを置き換える"
        Me.popdragこの位置のアイコンを置き換える.Size = New System.Drawing.Size(376, 22)
        Me.popdragこの位置のアイコンを置き換える.Text = "この位置のアイコンを置き換える"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(373, 6)
        '
        'popdragこの位置にアイコンを追加して最後のアイテムを破棄
        '
        Me.popdragこの位置にアイコンを追加して最後のアイテムを破棄.Name = "popdragこの位置にアイコンを追加して最後のアイテムを破棄"
        Me.popdragこの位置にアイコンを追加して最後のアイテムを破棄.Size = New System.Drawing.Size(376, 22)
        Me.popdragこの位置にアイコンを追加して最後のアイテムを破棄.Text = "この位置にアイコンを追加して、最後のアイテムを破棄"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(373, 6)
        '
        'popdragキャンセル
        '
        Me.popdragキャンセル.Name = "popdragキャンセル"
        Me.popdragキャンセル.Size = New System.Drawing.Size(376, 22)
        Me.popdragキャンセル.Text = "キャンセル"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(36, 46)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(224, 36)
        Me.Label1.TabIndex = 33
        Me.Label1.Text = "下のリストから左側のアイコンリストへ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "アイコンを Ｄ＆Ｄ します"
        '
        'btnアプリの規定に戻す
        '
        Me.btnアプリの規定に戻す.BackColor = System.Drawing.SystemColors.Control
        Me.btnアプリの規定に戻す.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnアプリの規定に戻す.Enabled = False
        Me.btnアプリの規定に戻す.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnアプリの規定に戻す.Location = New System.Drawing.Point(548, 12)
        Me.btnアプリの規定に戻す.Name = "btnアプリの規定に戻す"
        Me.btnアプリの規定に戻す.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnアプリの規定に戻す.Size = New System.Drawing.Size(154, 30)
        Me.btnアプリの規定に戻す.TabIndex = 4
        Me.btnアプリの規定に戻す.Text = "アプリの規定に戻す (&A)"
        Me.btnアプリの規定に戻す.UseVisualStyleBackColor = False
        '
        'frmDlgIconList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1040, 804)
        Me.Controls.Add(Me.picoCur)
        Me.Controls.Add(Me.btnアプリの規定に戻す)
        Me.Controls.Add(Me.pctDrag)
        Me.Controls.Add(Me.pbak)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnキャンセル)
        Me.Controls.Add(Me.lbl)
        Me.Controls.Add(Me.btn設定を有効にして閉じる)
        Me.Controls.Add(Me.btn新しくファイルを選択)
        Me.Controls.Add(Me.zzzzz)
        Me.Controls.Add(Me.btnWinIcon)
        Me.Controls.Add(Me.pctREF)
        Me.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDlgIconList"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "アイコンモードのアイコン設定"
        Me.pbak.ResumeLayout(False)
        CType(Me.pico, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctDrag, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctREF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picoCur, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PopMenupicoCur.ResumeLayout(False)
        Me.PopMenupctDrag.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents pbak As Panel
    Public WithEvents pctDrag As PictureBox
    Public WithEvents zzzzz As Label
    Public WithEvents btn設定を有効にして閉じる As Button
    Public WithEvents btnキャンセル As Button
    Public WithEvents btnWinIcon As Button
    Public WithEvents btn新しくファイルを選択 As Button
    Friend WithEvents lbl As Label
    Friend WithEvents pctREF As PictureBox
    Public WithEvents scr As VScrollBar
    Public WithEvents picoCur As PictureBox
    Friend WithEvents PopMenupicoCur As ContextMenuStrip
    Friend WithEvents popicoこの位置のアイコンを置き換える As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As ToolStripSeparator
    Friend WithEvents popicoこの位置にアイコンを追加して最後のアイテムを破棄 As ToolStripMenuItem
    Friend WithEvents PopMenupctDrag As ContextMenuStrip
    Friend WithEvents popdragこの位置にアイコンを移動 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As ToolStripSeparator
    Friend WithEvents popdragこの位置のアイコンを置き換える As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As ToolStripSeparator
    Friend WithEvents popdragこの位置にアイコンを追加して最後のアイテムを破棄 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As ToolStripSeparator
    Friend WithEvents popicoキャンセル As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As ToolStripSeparator
    Friend WithEvents popdragキャンセル As ToolStripMenuItem
    Friend WithEvents Label1 As Label
    Public WithEvents btnアプリの規定に戻す As Button
    Friend WithEvents pico As PictureBox
End Class
