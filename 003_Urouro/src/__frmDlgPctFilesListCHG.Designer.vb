<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class 四frmDlgPctFilesListCHG
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(四frmDlgPctFilesListCHG))
        Me.pnlSizeSet = New System.Windows.Forms.Panel()
        Me.optセル枠色 = New System.Windows.Forms.RadioButton()
        Me.opt背景色 = New System.Windows.Forms.RadioButton()
        Me.pctSet = New System.Windows.Forms.PictureBox()
        Me.btnSize = New System.Windows.Forms.Button()
        Me.lblHit = New System.Windows.Forms.Label()
        Me._lblSize_5 = New System.Windows.Forms.Label()
        Me._lblSize_4 = New System.Windows.Forms.Label()
        Me._lblSize_3 = New System.Windows.Forms.Label()
        Me._lblSize_2 = New System.Windows.Forms.Label()
        Me._lblSize_1 = New System.Windows.Forms.Label()
        Me._lblSize_0 = New System.Windows.Forms.Label()
        Me.lbl画像リスト数チェック = New System.Windows.Forms.Label()
        Me.shpColor = New System.Windows.Forms.Label()
        Me.pctChgList = New System.Windows.Forms.PictureBox()
        Me.lblFileChg = New System.Windows.Forms.Label()
        Me.mnuMain = New System.Windows.Forms.MenuStrip()
        Me.mnuすべて適用して閉じる = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuすべてキャンセルして閉じる = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu色を元に戻す = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnlSizeSet.SuspendLayout()
        CType(Me.pctSet, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pctChgList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.mnuMain.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlSizeSet
        '
        Me.pnlSizeSet.BackColor = System.Drawing.SystemColors.Control
        Me.pnlSizeSet.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlSizeSet.Controls.Add(Me.optセル枠色)
        Me.pnlSizeSet.Controls.Add(Me.opt背景色)
        Me.pnlSizeSet.Controls.Add(Me.pctSet)
        Me.pnlSizeSet.Controls.Add(Me.btnSize)
        Me.pnlSizeSet.Controls.Add(Me.lblHit)
        Me.pnlSizeSet.Controls.Add(Me._lblSize_5)
        Me.pnlSizeSet.Controls.Add(Me._lblSize_4)
        Me.pnlSizeSet.Controls.Add(Me._lblSize_3)
        Me.pnlSizeSet.Controls.Add(Me._lblSize_2)
        Me.pnlSizeSet.Controls.Add(Me._lblSize_1)
        Me.pnlSizeSet.Controls.Add(Me._lblSize_0)
        Me.pnlSizeSet.Controls.Add(Me.lbl画像リスト数チェック)
        Me.pnlSizeSet.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnlSizeSet.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.pnlSizeSet.ForeColor = System.Drawing.SystemColors.ControlText
        Me.pnlSizeSet.Location = New System.Drawing.Point(11, 74)
        Me.pnlSizeSet.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.pnlSizeSet.Name = "pnlSizeSet"
        Me.pnlSizeSet.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.pnlSizeSet.Size = New System.Drawing.Size(462, 267)
        Me.pnlSizeSet.TabIndex = 52
        Me.pnlSizeSet.TabStop = True
        '
        'optセル枠色
        '
        Me.optセル枠色.BackColor = System.Drawing.SystemColors.Control
        Me.optセル枠色.Cursor = System.Windows.Forms.Cursors.Default
        Me.optセル枠色.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optセル枠色.Location = New System.Drawing.Point(345, 230)
        Me.optセル枠色.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.optセル枠色.Name = "optセル枠色"
        Me.optセル枠色.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optセル枠色.Size = New System.Drawing.Size(91, 23)
        Me.optセル枠色.TabIndex = 37
        Me.optセル枠色.TabStop = True
        Me.optセル枠色.Text = "セル枠色"
        Me.optセル枠色.UseVisualStyleBackColor = False
        '
        'opt背景色
        '
        Me.opt背景色.BackColor = System.Drawing.SystemColors.Control
        Me.opt背景色.Checked = True
        Me.opt背景色.Cursor = System.Windows.Forms.Cursors.Default
        Me.opt背景色.ForeColor = System.Drawing.SystemColors.ControlText
        Me.opt背景色.Location = New System.Drawing.Point(266, 230)
        Me.opt背景色.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.opt背景色.Name = "opt背景色"
        Me.opt背景色.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.opt背景色.Size = New System.Drawing.Size(70, 23)
        Me.opt背景色.TabIndex = 36
        Me.opt背景色.TabStop = True
        Me.opt背景色.Text = "背景色"
        Me.opt背景色.UseVisualStyleBackColor = False
        '
        'pctSet
        '
        Me.pctSet.Image = CType(resources.GetObject("pctSet.Image"), System.Drawing.Image)
        Me.pctSet.Location = New System.Drawing.Point(0, 18)
        Me.pctSet.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.pctSet.Name = "pctSet"
        Me.pctSet.Size = New System.Drawing.Size(230, 170)
        Me.pctSet.TabIndex = 33
        Me.pctSet.TabStop = False
        '
        'btnSize
        '
        Me.btnSize.BackColor = System.Drawing.SystemColors.Control
        Me.btnSize.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnSize.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnSize.Location = New System.Drawing.Point(0, 0)
        Me.btnSize.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnSize.Name = "btnSize"
        Me.btnSize.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnSize.Size = New System.Drawing.Size(446, 15)
        Me.btnSize.TabIndex = 14
        Me.btnSize.UseVisualStyleBackColor = False
        '
        'lblHit
        '
        Me.lblHit.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblHit.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblHit.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblHit.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lblHit.Location = New System.Drawing.Point(230, 166)
        Me.lblHit.Name = "lblHit"
        Me.lblHit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblHit.Size = New System.Drawing.Size(17, 17)
        Me.lblHit.TabIndex = 22
        '
        '_lblSize_5
        '
        Me._lblSize_5.BackColor = System.Drawing.Color.White
        Me._lblSize_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblSize_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSize_5.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._lblSize_5.ForeColor = System.Drawing.Color.Black
        Me._lblSize_5.Location = New System.Drawing.Point(190, 196)
        Me._lblSize_5.Name = "_lblSize_5"
        Me._lblSize_5.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me._lblSize_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSize_5.Size = New System.Drawing.Size(40, 22)
        Me._lblSize_5.TabIndex = 20
        Me._lblSize_5.Text = "２００"
        Me._lblSize_5.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblSize_4
        '
        Me._lblSize_4.BackColor = System.Drawing.Color.White
        Me._lblSize_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblSize_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSize_4.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._lblSize_4.ForeColor = System.Drawing.Color.Black
        Me._lblSize_4.Location = New System.Drawing.Point(149, 196)
        Me._lblSize_4.Name = "_lblSize_4"
        Me._lblSize_4.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me._lblSize_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSize_4.Size = New System.Drawing.Size(40, 22)
        Me._lblSize_4.TabIndex = 19
        Me._lblSize_4.Text = "１５０"
        Me._lblSize_4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblSize_3
        '
        Me._lblSize_3.BackColor = System.Drawing.Color.White
        Me._lblSize_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblSize_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSize_3.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._lblSize_3.ForeColor = System.Drawing.Color.Black
        Me._lblSize_3.Location = New System.Drawing.Point(109, 196)
        Me._lblSize_3.Name = "_lblSize_3"
        Me._lblSize_3.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me._lblSize_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSize_3.Size = New System.Drawing.Size(39, 22)
        Me._lblSize_3.TabIndex = 18
        Me._lblSize_3.Text = "１２５"
        Me._lblSize_3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblSize_2
        '
        Me._lblSize_2.BackColor = System.Drawing.Color.White
        Me._lblSize_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblSize_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSize_2.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._lblSize_2.ForeColor = System.Drawing.Color.Black
        Me._lblSize_2.Location = New System.Drawing.Point(71, 196)
        Me._lblSize_2.Name = "_lblSize_2"
        Me._lblSize_2.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me._lblSize_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSize_2.Size = New System.Drawing.Size(37, 22)
        Me._lblSize_2.TabIndex = 17
        Me._lblSize_2.Text = "１００"
        Me._lblSize_2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblSize_1
        '
        Me._lblSize_1.BackColor = System.Drawing.Color.White
        Me._lblSize_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblSize_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSize_1.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._lblSize_1.ForeColor = System.Drawing.Color.Black
        Me._lblSize_1.Location = New System.Drawing.Point(38, 196)
        Me._lblSize_1.Name = "_lblSize_1"
        Me._lblSize_1.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me._lblSize_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSize_1.Size = New System.Drawing.Size(32, 22)
        Me._lblSize_1.TabIndex = 16
        Me._lblSize_1.Text = "８８"
        Me._lblSize_1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        '_lblSize_0
        '
        Me._lblSize_0.BackColor = System.Drawing.Color.White
        Me._lblSize_0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me._lblSize_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblSize_0.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me._lblSize_0.ForeColor = System.Drawing.Color.Black
        Me._lblSize_0.Location = New System.Drawing.Point(5, 196)
        Me._lblSize_0.Name = "_lblSize_0"
        Me._lblSize_0.Padding = New System.Windows.Forms.Padding(0, 3, 0, 0)
        Me._lblSize_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblSize_0.Size = New System.Drawing.Size(32, 22)
        Me._lblSize_0.TabIndex = 15
        Me._lblSize_0.Text = "６６"
        Me._lblSize_0.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lbl画像リスト数チェック
        '
        Me.lbl画像リスト数チェック.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.lbl画像リスト数チェック.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbl画像リスト数チェック.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl画像リスト数チェック.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl画像リスト数チェック.ForeColor = System.Drawing.Color.Black
        Me.lbl画像リスト数チェック.Location = New System.Drawing.Point(5, 226)
        Me.lbl画像リスト数チェック.Margin = New System.Windows.Forms.Padding(3, 4, 3, 0)
        Me.lbl画像リスト数チェック.Name = "lbl画像リスト数チェック"
        Me.lbl画像リスト数チェック.Padding = New System.Windows.Forms.Padding(0, 1, 0, 0)
        Me.lbl画像リスト数チェック.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl画像リスト数チェック.Size = New System.Drawing.Size(225, 31)
        Me.lbl画像リスト数チェック.TabIndex = 11
        Me.lbl画像リスト数チェック.Text = "０００ 個"
        Me.lbl画像リスト数チェック.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'shpColor
        '
        Me.shpColor.BackColor = System.Drawing.Color.Transparent
        Me.shpColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.shpColor.Location = New System.Drawing.Point(544, 482)
        Me.shpColor.Name = "shpColor"
        Me.shpColor.Size = New System.Drawing.Size(31, 40)
        Me.shpColor.TabIndex = 53
        Me.shpColor.Visible = False
        '
        'pctChgList
        '
        Me.pctChgList.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.pctChgList.Location = New System.Drawing.Point(0, 28)
        Me.pctChgList.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.pctChgList.Name = "pctChgList"
        Me.pctChgList.Size = New System.Drawing.Size(563, 476)
        Me.pctChgList.TabIndex = 54
        Me.pctChgList.TabStop = False
        '
        'lblFileChg
        '
        Me.lblFileChg.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.lblFileChg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblFileChg.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblFileChg.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblFileChg.ForeColor = System.Drawing.Color.Black
        Me.lblFileChg.Location = New System.Drawing.Point(13, 41)
        Me.lblFileChg.Name = "lblFileChg"
        Me.lblFileChg.Padding = New System.Windows.Forms.Padding(0, 2, 0, 0)
        Me.lblFileChg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblFileChg.Size = New System.Drawing.Size(534, 24)
        Me.lblFileChg.TabIndex = 55
        '
        'mnuMain
        '
        Me.mnuMain.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.mnuMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuすべて適用して閉じる, Me.mnuすべてキャンセルして閉じる, Me.mnu色を元に戻す})
        Me.mnuMain.Location = New System.Drawing.Point(0, 0)
        Me.mnuMain.Name = "mnuMain"
        Me.mnuMain.Padding = New System.Windows.Forms.Padding(7, 3, 0, 3)
        Me.mnuMain.Size = New System.Drawing.Size(577, 28)
        Me.mnuMain.TabIndex = 56
        Me.mnuMain.Text = "MenuStrip1"
        '
        'mnuすべて適用して閉じる
        '
        Me.mnuすべて適用して閉じる.Name = "mnuすべて適用して閉じる"
        Me.mnuすべて適用して閉じる.Size = New System.Drawing.Size(162, 22)
        Me.mnuすべて適用して閉じる.Text = "すべて適用して閉じる (&Y)"
        '
        'mnuすべてキャンセルして閉じる
        '
        Me.mnuすべてキャンセルして閉じる.Name = "mnuすべてキャンセルして閉じる"
        Me.mnuすべてキャンセルして閉じる.Size = New System.Drawing.Size(199, 22)
        Me.mnuすべてキャンセルして閉じる.Text = "すべてキャンセルして閉じる (&N)"
        '
        'mnu色を元に戻す
        '
        Me.mnu色を元に戻す.Name = "mnu色を元に戻す"
        Me.mnu色を元に戻す.Size = New System.Drawing.Size(115, 22)
        Me.mnu色を元に戻す.Text = "色を元に戻す (&U)"
        '
        '四frmDlgPctFilesListCHG
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(577, 533)
        Me.Controls.Add(Me.lblFileChg)
        Me.Controls.Add(Me.pnlSizeSet)
        Me.Controls.Add(Me.pctChgList)
        Me.Controls.Add(Me.shpColor)
        Me.Controls.Add(Me.mnuMain)
        Me.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MainMenuStrip = Me.mnuMain
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "四frmDlgPctFilesListCHG"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "画像リストの変更"
        Me.pnlSizeSet.ResumeLayout(False)
        CType(Me.pctSet, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pctChgList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.mnuMain.ResumeLayout(False)
        Me.mnuMain.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents pnlSizeSet As Panel
    Friend WithEvents pctSet As PictureBox
    Public WithEvents btnSize As Button
    Public WithEvents lblHit As Label
    Public WithEvents _lblSize_5 As Label
    Public WithEvents _lblSize_4 As Label
    Public WithEvents _lblSize_3 As Label
    Public WithEvents _lblSize_2 As Label
    Public WithEvents _lblSize_1 As Label
    Public WithEvents _lblSize_0 As Label
    Public WithEvents lbl画像リスト数チェック As Label
    Public WithEvents shpColor As Label
    Friend WithEvents pctChgList As PictureBox
    Public WithEvents optセル枠色 As RadioButton
    Public WithEvents opt背景色 As RadioButton
    Public WithEvents lblFileChg As Label
    Friend WithEvents mnuMain As MenuStrip
    Friend WithEvents mnuすべて適用して閉じる As ToolStripMenuItem
    Friend WithEvents mnuすべてキャンセルして閉じる As ToolStripMenuItem
    Friend WithEvents mnu色を元に戻す As ToolStripMenuItem
End Class
