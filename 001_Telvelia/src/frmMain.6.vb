' Keeps the main form's menus in step with events raised by イベントgAppEventMaker. Menus are shown or
' hidden as the スイスイ and ユラユラ animations start and stop. Run commands are enabled or disabled as
' the image display is switched. While another form with a numeric ID is shown, the menu entry
' that opens it is disabled. Every handler does nothing once gmアプリ終了する is set.
Option Strict Off
Option Explicit On

Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "メニュー：フォームの下　スイスイ等の選択肢　FORMDESIGにて配置"

#End Region

    Private Sub イベントgAppEventMaker_スイスイとユラユラ開始と停止() Handles イベントgAppEventMaker.スイスイとユラユラ開始と停止
        If Not gmアプリ終了する Then
            Dim bbb As Boolean
            ' The shared routine gets this form's name and its スイスイ/ユラユラ menu items to update; its
            ' Boolean result goes to gggbol and is not checked here.
            gggbol = イベントgAppEventMaker.スイスイとユラユラ開始と停止_共通処理("frmMain", mn8スイスイとユラユラを実行, mn8スイスイとユラユラすべて停止, mn8スイスイ実行, mn8スイスイ停止, mn8ユラユラ実行, mn8ユラユラ停止, mn8スイスイとユラユラを表示, mn8スイスイ画像を設定)
            ' bbb is True only when both animations are stopped, so the game, option and card-show
            ' menus appear only then.
            bbb = ppスイスイフラフラ_いずれも停止している
            mn1game.Visible = bbb
            mn3opt.Visible = bbb

            mn500カードショー.Visible = bbb

            mn9helpバージョン情報.Enabled = bbb

            gggbol = GMCOM_ゲームデーターメニュー_VisibleSet(mnttt時間枚数)

        End If
    End Sub

    Private Sub イベントgAppEventMaker_スイスイユラユラ画像表示ONOFF(ByVal r画像表示OnOff As Boolean) Handles イベントgAppEventMaker.スイスイユラユラ画像表示ONOFF
        If Not gmアプリ終了する Then
            mn8スイスイとユラユラを実行.Enabled = r画像表示OnOff
            mn8ユラユラ実行.Enabled = r画像表示OnOff
        End If
    End Sub

    Private Sub イベントgAppEventMaker_フォームの表示と消去(ByVal rフォーム名ID As Integer, ByVal r表示True消去False As Boolean) Handles イベントgAppEventMaker.フォームの表示と消去
        If gmアプリ終了する Then
            qqqqq("gmアプリ終了する Event_フォームの表示と消去()" & Me.Name)
            Exit Sub
        End If

        Dim bbb As Boolean
        ' For example, showing form 5543 (True) gives bbb = False, which disables the menu that
        ' opens it until that form is closed again.
        bbb = Not r表示True消去False

        Select Case rフォーム名ID
            Case 5540
                mn1gameゲーム背景画像ファイルを設定.Enabled = bbb
                mn1gameゲーム背景画像の切り替え時間間隔.Enabled = bbb
                ' Switching to the next background image also requires a game in progress, so it
                ' stays disabled between games even when the form is closed.
                mn1gameゲーム背景画像を次の画像に切り替え.Enabled = (bbb And ppゲーム実行中)


            Case 5543
                mn3optオプション設定Dlg表示.Enabled = bbb


                ''2か所で確認：オプション設定DLg　サウンドの初期設定
            Case 5545
                mn3optサウンド設定Dlg表示.Enabled = bbb

                ''2か所で確認：オプション設定DLg　スイスイ　フラフラの初期設定
            Case 5542
                mn8スイスイとユラユラを表示.Enabled = bbb


                ''2か所で確認：オプション設定DLg　スイスイ　フラフラの初期設定
            Case 5541
                mn8スイスイ画像を設定.Enabled = bbb

            Case 5571
                mn510カードショー実行とオプション設定.Enabled = bbb

            Case 5544

        End Select

    End Sub


    Friend Sub mn8スイスイ用カード型を設定_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Friend Function pスイスイカード型リージョンを作る(ByVal op As Integer, ByRef 画幅 As Integer, ByRef 画高 As Integer, ByRef 枠幅実寸 As Integer, ByRef Rgn画 As Integer, ByRef Rgn枠 As Integer) As Boolean
        Return False
    End Function

End Class
