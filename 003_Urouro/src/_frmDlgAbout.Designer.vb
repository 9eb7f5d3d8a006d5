<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 四frmDlgAbout
    Inherits System.Windows.Forms.Form
#Region "Windows フォーム デザイナーで生成されたコード "
    Public Sub New()
        MyBase.New()
        'この呼び出しは Windows フォーム デザイナーで必要です。
        InitializeComponent()
    End Sub
    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer
    '注意: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Image1 = New System.Windows.Forms.PictureBox
        Me.btn = New System.Windows.Forms.Button
        Me.lbl02 = New System.Windows.Forms.Label
        Me.lbl00 = New System.Windows.Forms.Label
        Me.lbl01 = New System.Windows.Forms.Label
        Me.lbl04 = New System.Windows.Forms.Label
        Me.zzzlbl = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Image1
        '
        Me.Image1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image1.Location = New System.Drawing.Point(17, 16)
        Me.Image1.Name = "Image1"
        Me.Image1.Size = New System.Drawing.Size(32, 32)
        Me.Image1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Image1.TabIndex = 6
        Me.Image1.TabStop = False
        '
        'btn
        '
        Me.btn.BackColor = System.Drawing.SystemColors.Control
        Me.btn.Cursor = System.Windows.Forms.Cursors.Default
        Me.btn.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn.Location = New System.Drawing.Point(126, 181)
        Me.btn.Name = "btn"
        Me.btn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btn.Size = New System.Drawing.Size(127, 30)
        Me.btn.TabIndex = 8
        Me.btn.Text = "閉 じ る  (&C)"
        Me.btn.UseVisualStyleBackColor = False
        '
        'lbl02
        '
        Me.lbl02.BackColor = System.Drawing.SystemColors.Control
        Me.lbl02.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl02.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl02.Location = New System.Drawing.Point(70, 98)
        Me.lbl02.Name = "lbl02"
        Me.lbl02.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl02.Size = New System.Drawing.Size(280, 15)
        Me.lbl02.TabIndex = 12
        Me.lbl02.Text = "Copyright"
        Me.lbl02.UseMnemonic = False
        '
        'lbl00
        '
        Me.lbl00.AutoSize = True
        Me.lbl00.BackColor = System.Drawing.SystemColors.Control
        Me.lbl00.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl00.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl00.Location = New System.Drawing.Point(70, 17)
        Me.lbl00.Name = "lbl00"
        Me.lbl00.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl00.Size = New System.Drawing.Size(56, 18)
        Me.lbl00.TabIndex = 10
        Me.lbl00.Text = "AppTitle"
        Me.lbl00.UseMnemonic = False
        '
        'lbl01
        '
        Me.lbl01.AutoSize = True
        Me.lbl01.BackColor = System.Drawing.SystemColors.Control
        Me.lbl01.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl01.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl01.Location = New System.Drawing.Point(70, 44)
        Me.lbl01.Name = "lbl01"
        Me.lbl01.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl01.Size = New System.Drawing.Size(92, 18)
        Me.lbl01.TabIndex = 11
        Me.lbl01.Text = "バージョン情報"
        Me.lbl01.UseMnemonic = False
        '
        'lbl04
        '
        Me.lbl04.AutoSize = True
        Me.lbl04.BackColor = System.Drawing.SystemColors.Control
        Me.lbl04.Cursor = System.Windows.Forms.Cursors.Default
        Me.lbl04.Font = New System.Drawing.Font("メイリオ", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl04.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lbl04.Location = New System.Drawing.Point(69, 146)
        Me.lbl04.Name = "lbl04"
        Me.lbl04.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lbl04.Size = New System.Drawing.Size(276, 21)
        Me.lbl04.TabIndex = 9
        Me.lbl04.Text = "このアプリの、無断再配布を禁止します。"
        Me.lbl04.UseMnemonic = False
        '
        'zzzlbl
        '
        Me.zzzlbl.BackColor = System.Drawing.SystemColors.ButtonShadow
        Me.zzzlbl.Location = New System.Drawing.Point(19, 130)
        Me.zzzlbl.Name = "zzzlbl"
        Me.zzzlbl.Size = New System.Drawing.Size(345, 3)
        Me.zzzlbl.TabIndex = 13
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(70, 71)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(286, 18)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "使用言語 　.NET Framework  VB  /  Windows 10"
        Me.Label1.UseMnemonic = False
        '
        'frmDlgAbout
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(385, 233)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.zzzlbl)
        Me.Controls.Add(Me.btn)
        Me.Controls.Add(Me.lbl02)
        Me.Controls.Add(Me.lbl00)
        Me.Controls.Add(Me.lbl01)
        Me.Controls.Add(Me.lbl04)
        Me.Controls.Add(Me.Image1)
        Me.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDlgAbout"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "バージョン情報"
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents Image1 As System.Windows.Forms.PictureBox
    Public WithEvents btn As System.Windows.Forms.Button
    Public WithEvents lbl02 As System.Windows.Forms.Label
    Public WithEvents lbl00 As System.Windows.Forms.Label
    Public WithEvents lbl01 As System.Windows.Forms.Label
    Public WithEvents lbl04 As System.Windows.Forms.Label
    Friend WithEvents zzzlbl As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
#End Region 
End Class
