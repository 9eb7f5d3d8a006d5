' Fills a dialog with the owner form's icon, the application's title and product name, and a
' version string, then shows it modally over that owner. Its button closes it.
Option Strict Off
Option Explicit On
Public Class 四frmDlgAbout

    Friend Sub AboutBoxShow(ByVal rOwner As System.Windows.Forms.Form)
        Me.Icon = rOwner.Icon
        Image1.Image = rOwner.Icon.ToBitmap
        lbl00.Text = My.Application.Info.Title & "      " & My.Application.Info.ProductName
        lbl01.Text = "バージョン   " & Ⅹアプリデーター文字列_バージョンとコンパイル日付()
        lbl02.Text = "著作権者    山田太郎　　１９９４年 ～ 現在 ..."
        gggint = CInt(ⅩFormMove(1210, Me, False, 0, 0, 0, 0, 0, False, Nothing))
        ' ShowDialog blocks until the dialog closes, so the icon and labels must be set before
        ' this call.
        Me.ShowDialog(rOwner)
    End Sub

    Private Sub btn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn.Click
        Me.Close()
    End Sub

    Private Sub 四frmDlgAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub
End Class
