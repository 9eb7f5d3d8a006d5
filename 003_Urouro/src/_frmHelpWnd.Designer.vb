<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 四frmHelpWnd
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.zzzlbl1 = New System.Windows.Forms.Label()
        Me.txtサンプル = New System.Windows.Forms.TextBox()
        Me.lstフォント名 = New System.Windows.Forms.ListBox()
        Me.zzzlbl2 = New System.Windows.Forms.Label()
        Me.lstフォントサイズ = New System.Windows.Forms.ListBox()
        Me.zzzlbl3 = New System.Windows.Forms.Label()
        Me.btn新しく設定 = New System.Windows.Forms.Button()
        Me.btnこのパネルを閉じる = New System.Windows.Forms.Button()
        Me.pnlFontSet = New System.Windows.Forms.Panel()
        Me.btnスタイル = New System.Windows.Forms.Button()
        Me.pnlFontSet.SuspendLayout()
        Me.SuspendLayout()
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser1.Location = New System.Drawing.Point(0, 0)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(1162, 824)
        Me.WebBrowser1.TabIndex = 0
        '
        'zzzlbl1
        '
        Me.zzzlbl1.AutoSize = True
        Me.zzzlbl1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.zzzlbl1.ForeColor = System.Drawing.Color.White
        Me.zzzlbl1.Location = New System.Drawing.Point(358, 10)
        Me.zzzlbl1.Name = "zzzlbl1"
        Me.zzzlbl1.Size = New System.Drawing.Size(188, 18)
        Me.zzzlbl1.TabIndex = 8
        Me.zzzlbl1.Text = "新しいフォントのサンプル文字列"
        '
        'txtサンプル
        '
        Me.txtサンプル.Font = New System.Drawing.Font("メイリオ", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtサンプル.Location = New System.Drawing.Point(360, 33)
        Me.txtサンプル.Multiline = True
        Me.txtサンプル.Name = "txtサンプル"
        Me.txtサンプル.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtサンプル.Size = New System.Drawing.Size(309, 120)
        Me.txtサンプル.TabIndex = 9
        Me.txtサンプル.Text = "ABC あいう 書体見本" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "書体変化による行間の見本" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "この文字列は変更できます"
        '
        'lstフォント名
        '
        Me.lstフォント名.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lstフォント名.FormattingEnabled = True
        Me.lstフォント名.ItemHeight = 18
        Me.lstフォント名.Location = New System.Drawing.Point(18, 33)
        Me.lstフォント名.Name = "lstフォント名"
        Me.lstフォント名.Size = New System.Drawing.Size(213, 166)
        Me.lstフォント名.TabIndex = 10
        '
        'zzzlbl2
        '
        Me.zzzlbl2.AutoSize = True
        Me.zzzlbl2.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.zzzlbl2.ForeColor = System.Drawing.Color.White
        Me.zzzlbl2.Location = New System.Drawing.Point(249, 10)
        Me.zzzlbl2.Name = "zzzlbl2"
        Me.zzzlbl2.Size = New System.Drawing.Size(92, 18)
        Me.zzzlbl2.TabIndex = 11
        Me.zzzlbl2.Text = "フォントサイズ" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'lstフォントサイズ
        '
        Me.lstフォントサイズ.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lstフォントサイズ.FormattingEnabled = True
        Me.lstフォントサイズ.ItemHeight = 18
        Me.lstフォントサイズ.Items.AddRange(New Object() {"１２０％", "１１０％", "１００％", "９０％", "８０％", "７５％", "７０％", "６０％", "５０％"})
        Me.lstフォントサイズ.Location = New System.Drawing.Point(251, 33)
        Me.lstフォントサイズ.Name = "lstフォントサイズ"
        Me.lstフォントサイズ.Size = New System.Drawing.Size(87, 166)
        Me.lstフォントサイズ.TabIndex = 12
        '
        'zzzlbl3
        '
        Me.zzzlbl3.AutoSize = True
        Me.zzzlbl3.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.zzzlbl3.ForeColor = System.Drawing.Color.White
        Me.zzzlbl3.Location = New System.Drawing.Point(16, 10)
        Me.zzzlbl3.Name = "zzzlbl3"
        Me.zzzlbl3.Size = New System.Drawing.Size(104, 18)
        Me.zzzlbl3.TabIndex = 14
        Me.zzzlbl3.Text = "新しいフォント名"
        '
        'btn新しく設定
        '
        Me.btn新しく設定.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btn新しく設定.Location = New System.Drawing.Point(360, 172)
        Me.btn新しく設定.Name = "btn新しく設定"
        Me.btn新しく設定.Size = New System.Drawing.Size(129, 28)
        Me.btn新しく設定.TabIndex = 17
        Me.btn新しく設定.Text = "新しく設定"
        Me.btn新しく設定.UseVisualStyleBackColor = False
        '
        'btnこのパネルを閉じる
        '
        Me.btnこのパネルを閉じる.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.btnこのパネルを閉じる.Location = New System.Drawing.Point(512, 172)
        Me.btnこのパネルを閉じる.Name = "btnこのパネルを閉じる"
        Me.btnこのパネルを閉じる.Size = New System.Drawing.Size(158, 28)
        Me.btnこのパネルを閉じる.TabIndex = 18
        Me.btnこのパネルを閉じる.Text = "このパネルを閉じる"
        Me.btnこのパネルを閉じる.UseVisualStyleBackColor = False
        '
        'pnlFontSet
        '
        Me.pnlFontSet.BackColor = System.Drawing.Color.Blue
        Me.pnlFontSet.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlFontSet.Controls.Add(Me.btnこのパネルを閉じる)
        Me.pnlFontSet.Controls.Add(Me.btn新しく設定)
        Me.pnlFontSet.Controls.Add(Me.zzzlbl3)
        Me.pnlFontSet.Controls.Add(Me.lstフォントサイズ)
        Me.pnlFontSet.Controls.Add(Me.zzzlbl2)
        Me.pnlFontSet.Controls.Add(Me.lstフォント名)
        Me.pnlFontSet.Controls.Add(Me.txtサンプル)
        Me.pnlFontSet.Controls.Add(Me.zzzlbl1)
        Me.pnlFontSet.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.pnlFontSet.Location = New System.Drawing.Point(100, 0)
        Me.pnlFontSet.Name = "pnlFontSet"
        Me.pnlFontSet.Size = New System.Drawing.Size(693, 220)
        Me.pnlFontSet.TabIndex = 2
        Me.pnlFontSet.Visible = False
        '
        'btnスタイル
        '
        Me.btnスタイル.BackColor = System.Drawing.Color.Blue
        Me.btnスタイル.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnスタイル.ForeColor = System.Drawing.Color.Yellow
        Me.btnスタイル.Location = New System.Drawing.Point(0, 0)
        Me.btnスタイル.Name = "btnスタイル"
        Me.btnスタイル.Size = New System.Drawing.Size(100, 22)
        Me.btnスタイル.TabIndex = 17
        Me.btnスタイル.Text = "フォント設定"
        Me.btnスタイル.UseVisualStyleBackColor = False
        '
        '四frmHelpWnd
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1162, 824)
        Me.Controls.Add(Me.btnスタイル)
        Me.Controls.Add(Me.pnlFontSet)
        Me.Controls.Add(Me.WebBrowser1)
        Me.Name = "四frmHelpWnd"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "frmHelpWnd"
        Me.pnlFontSet.ResumeLayout(False)
        Me.pnlFontSet.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents WebBrowser1 As WebBrowser
    Friend WithEvents zzzlbl1 As Label
    Friend WithEvents txtサンプル As TextBox
    Friend WithEvents lstフォント名 As ListBox
    Friend WithEvents zzzlbl2 As Label
    Friend WithEvents lstフォントサイズ As ListBox
    Friend WithEvents zzzlbl3 As Label
    Friend WithEvents btn新しく設定 As Button
    Friend WithEvents btnこのパネルを閉じる As Button
    Friend WithEvents pnlFontSet As Panel
    Friend WithEvents btnスタイル As Button
End Class
