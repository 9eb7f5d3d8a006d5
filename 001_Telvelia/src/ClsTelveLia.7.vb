' Handles the events of the modeless dialogs this class opens (image file, sound settings, options
' and two card-type pickers). It answers their requests for setup data and writes their changes
' back into the class's properties and color array. Each dialog is created only when the app is
' not closing and GMCOM_ダイアログモードレス表示チェック returns 1. Its field is set back to Nothing when its
' Load_1_Disposed_2 routine is called with op 2. Several handlers end by calling the game's redraw
' routines so that the board reflects the new settings. Three private structures at the end hold
' per-card, per-card-type and movement data.
Imports Telvelia.五basCOMgame
Imports Telvelia.五basゲーム専用共有

Partial Public Class ClsTelveLia

    ''' <summary>
    ''' Loads the chosen file into the main form's card picture box. A non-empty return string is
    ''' the only success signal and sets wChangeDone. appすぐにゲームを開始 is cleared on every path, success
    ''' or not, so it only affects the one selection that follows it being set.
    ''' </summary>
    Private Sub DlgFileカード用_画像ファイルの選択が実行された(ByVal rNewファイル As String, ByRef wChangeDone As Boolean) Handles DlgFileカード用.画像ファイルの選択が実行された
        Dim wRetStr As String
        With frmMain.pctCardBmp
            wRetStr = DlgFileカード用.aa画像ファイルオープン_into_ImageBox(rNewファイル, .Image, 0.0!)
        End With
        If wRetStr <> "" Then
            If appすぐにゲームを開始 Then
                ' Runs the game, or redraws it, only when the flag asked for an immediate start
                ' and the load succeeded.
                gggbol = zz必ずゲームを実行する_あるいはゲーム状態を再描画(3, 0, False)
            End If
            wChangeDone = True
        Else
            wChangeDone = False
        End If
        appすぐにゲームを開始 = False
    End Sub

    Private Sub イベントgAppEventMaker_ユーザーカード型のデザインが変更されました() Handles イベントgAppEventMaker.ユーザーカード型のデザインが変更されました
        ' Re-lays out and redraws the cards only while a game is running; otherwise the new design
        ' is picked up later.
        If ppゲーム実行中 Then
            gggbol = aaカードの配置と再描画(3, 1, False)
        End If
    End Sub

    Private Sub イベントgAppEventMaker_画像切り替えタイマーのオンオフ(ByRef rEventOwner As Integer, ByRef rTimerOnOff As Boolean, ByRef wRetVal As Boolean) Handles イベントgAppEventMaker.画像切り替えタイマーのオンオフ
        ' Only requests whose owner code is 5540 are acted on; all others leave the timer
        ' untouched.
        If rEventOwner = 5540 Then
            If (Me.DlgFileゲーム用 Is Nothing) = False Then
                Dim w1 As Boolean
                w1 = Not Me.DlgFileゲーム用.Visible
                ' The timer runs only if the game file dialog is hidden, on was requested, and the
                ' time count is not over. For example, on=True while the dialog is visible gives
                ' w1=False, so the timer stops.
                If rTimerOnOff Then
                    w1 = w1 And Not pゲーム背景画像の切り替え_タイムカウントオーバー()
                Else
                    w1 = False
                End If
                Me.DlgFileゲーム用.tim切り替えタイマー.Enabled = w1
            End If
        End If
    End Sub

    ''' <summary>
    ''' op 1 opens the sound dialog and op 2 clears its field; any other op does nothing. Exceptions
    ''' are shown in a message box rather than passed to the caller.
    ''' </summary>
    Friend Sub aaサウンド設定Dlg_Load_1_Disposed_2(ByVal op As Integer, ByVal rOwner As Form)
        Try
            Select Case op
                Case 1
                    If gmアプリ終了する Then
                        Exit Sub
                    End If
                    ' A new dialog is built only when the check returns 1; any other result leaves
                    ' the existing field as it is.
                    If 1 = GMCOM_ダイアログモードレス表示チェック(サウンド設定Dlg) Then
                        サウンド設定Dlg = New frmDlgSoundKana
                        サウンド設定Dlg.Owner = rOwner
                        サウンド設定Dlg.Show()
                    End If
                Case 2
                    サウンド設定Dlg = Nothing
            End Select
        Catch
            MsgBox(ErrorToString())
        End Try
    End Sub

    Private Sub サウンド設定Dlg_ダイアログの初期化をしてください(ByRef wIsOK As Boolean, ByRef wMe_gmDlgID As Integer) Handles サウンド設定Dlg.ダイアログの初期化をしてください
        wIsOK = True
        ' Hands the dialog its ID, which it later passes back as rMe_gmDlgID in the visibility
        ' event.
        wMe_gmDlgID = 5545
    End Sub

    Private Sub サウンド設定Dlg_現在のサウンドファイルリストをください(ByRef wFileAry() As String) Handles サウンド設定Dlg.現在のサウンドファイルリストをください
        ' Gives the caller's array one element before the call, so the routine never receives a
        ' Nothing array.
        ReDim wFileAry(0)
        gggint = pサウンドファイルの配列_RW(17430, wFileAry, "")
    End Sub

    Private Sub サウンド設定Dlg_現在のプロパティデーターをください(ByRef wサウンドを鳴らす As Boolean, ByRef wサウンドを鳴らすDEF As Boolean, ByRef wサウンドあたり As String, ByRef wサウンドあたりDEF As String, ByRef wサウンドハズレ As String, ByRef wサウンドハズレDEF As String) Handles サウンド設定Dlg.現在のプロパティデーターをください
        wサウンドを鳴らす = Me.pサウンドを鳴らす
        wサウンドを鳴らすDEF = Me.pサウンドを鳴らすDEF
        wサウンドあたり = Me.pサウンドあたり
        wサウンドあたりDEF = Me.pサウンドあたりDEF
        wサウンドハズレ = Me.pサウンドハズレ
        wサウンドハズレDEF = Me.pサウンドハズレDEF
    End Sub

    Private Sub サウンド設定Dlg_新しいサウンドファイルリストを設定しなさい(ByRef rFileAry() As String) Handles サウンド設定Dlg.新しいサウンドファイルリストを設定しなさい
        gggint = pサウンドファイルの配列_RW(17440, rFileAry, "")
    End Sub

    Private Sub サウンド設定Dlg_新しいプロパティデーターを設定しなさい(ByVal r設定code_000 As String, ByVal rサウンドを鳴らす As Boolean, ByVal rサウンドあたり As String, ByVal rサウンドハズレ As String) Handles サウンド設定Dlg.新しいプロパティデーターを設定しなさい
        ' Each of the three characters selects one property to write. For example, "101" sets the
        ' on/off flag and the miss sound and leaves the hit sound unchanged. Codes of any other
        ' length change nothing.
        If Len(r設定code_000) = 3 Then
            If Mid(r設定code_000, 1, 1) = "1" Then
                Me.pサウンドを鳴らす = rサウンドを鳴らす
            End If
            If Mid(r設定code_000, 2, 1) = "1" Then
                Me.pサウンドあたり = rサウンドあたり
            End If
            If Mid(r設定code_000, 3, 1) = "1" Then
                Me.pサウンドハズレ = rサウンドハズレ
            End If
        End If
    End Sub

    Private Sub サウンド設定Dlg_他のウインドウが表示あるいは非表示になりました(ByVal rMe_gmDlgID As Integer, ByVal r表示変更ウインドウID As Integer, ByVal r表示True消去False As Boolean, ByRef wRet_rMe_gmDlgIDウインドウを消去しなさい As Boolean) Handles サウンド設定Dlg.他のウインドウが表示あるいは非表示になりました
        ' Delegates to the shared rule, which decides from this dialog's ID and the other window's
        ' ID and state whether this dialog should close.
        wRet_rMe_gmDlgIDウインドウを消去しなさい = gmCOM_Dlgs他のウインドウの表示_非表示イベントで_rMe_ウインドウを消去しなさい(rMe_gmDlgID, r表示変更ウインドウID, r表示True消去False)
    End Sub

    ''' <summary>
    ''' Same op 1/op 2 lifecycle as the sound dialog, applied to the options dialog field.
    ''' </summary>
    Friend Sub aaオプション設定Dlg_Load_1_Disposed_2(ByVal op As Integer, ByVal rOwner As Form)
        Try
            Select Case op
                Case 1
                    If gmアプリ終了する Then
                        Exit Sub
                    End If
                    If 1 = GMCOM_ダイアログモードレス表示チェック(オプション設定Dlg) Then
                        オプション設定Dlg = New frmDlgOptionKana
                        オプション設定Dlg.Owner = rOwner
                        オプション設定Dlg.Show()
                    End If
                Case 2
                    オプション設定Dlg = Nothing
            End Select
        Catch
            MsgBox(ErrorToString())
        End Try
    End Sub

    Private Sub オプション設定Dlg_ダイアログの初期化をしてください(ByRef wIsOK As Boolean, ByRef wMe_gmDlgID As Integer) Handles オプション設定Dlg.ダイアログの初期化をしてください
        wIsOK = True
        wMe_gmDlgID = 5543
    End Sub

    Private Sub オプション設定Dlg_他のウインドウが表示あるいは非表示になりました(ByVal rMe_gmDlgID As Integer, ByVal r表示変更ウインドウID As Integer, ByVal r表示True消去False As Boolean, ByRef wRet_rMe_gmDlgIDウインドウを消去しなさい As Boolean) Handles オプション設定Dlg.他のウインドウが表示あるいは非表示になりました
        wRet_rMe_gmDlgIDウインドウを消去しなさい = gmCOM_Dlgs他のウインドウの表示_非表示イベントで_rMe_ウインドウを消去しなさい(rMe_gmDlgID, r表示変更ウインドウID, r表示True消去False)
    End Sub

    ''' <summary>
    ''' Opens the card-type switch dialog from a menu. Unlike the Load_1_Disposed_2 routines,
    ''' nothing in this routine sets its field back to Nothing.
    ''' </summary>
    Friend Sub mn3optゲーム用カード型を切替_Click(ByVal rOwner As Form)
        If gmアプリ終了する = False Then
            If 1 = GMCOM_ダイアログモードレス表示チェック(かなカナゲーム用カード型選択変更Dlg) Then
                かなカナゲーム用カード型選択変更Dlg = New frmDlgカード型カレント選択
                かなカナゲーム用カード型選択変更Dlg.Owner = rOwner
                かなカナゲーム用カード型選択変更Dlg.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Layout is 4 cells vertically, 60x60 cells, 20 pixels between cells and a 1-pixel border. The
    ''' counts are the upper bounds of the game and app card-type arrays. Color slots 1, 2 and 3 map
    ''' to background, selection and border.
    ''' </summary>
    Private Sub かなカナゲーム用カード型選択変更Dlg_ウインドウの初期化データーをください(ByRef wIsOK As Boolean, ByRef wMe_gmDlgID As Integer, ByRef wダイアログテキスト As String, ByRef w使用目的メッセージ As String, ByRef wタテ個数 As Integer, ByRef w使用個数_0_to_max As Integer, ByRef wアプリ型_max As Integer, ByRef wセル幅 As Integer, ByRef wセル高 As Integer, ByRef wCell間タテヨコ As Integer, ByRef w図形外縁枠幅 As Integer, ByRef w図形外縁枠色 As Integer, ByRef wリスト背景色 As Integer, ByRef w選択色 As Integer) Handles かなカナゲーム用カード型選択変更Dlg.ウインドウの初期化データーをください
        wIsOK = True
        wMe_gmDlgID = 5567
        wダイアログテキスト = "ゲーム用カード型を切替"
        w使用目的メッセージ = ""
        wタテ個数 = 4
        w使用個数_0_to_max = UBound(pゲームカード型)
        wアプリ型_max = UBound(pアプリカード型)
        wセル幅 = 60
        wセル高 = 60
        wCell間タテヨコ = 20
        w図形外縁枠幅 = 1
        wリスト背景色 = pかなカナゲーム用カード型を設定ダイアログの色(1)
        w選択色 = pかなカナゲーム用カード型を設定ダイアログの色(2)
        w図形外縁枠色 = pかなカナゲーム用カード型を設定ダイアログの色(3)
    End Sub

    Private Sub かなカナゲーム用カード型選択変更Dlg_カードデーターをください(ByRef wIsOK As Boolean, ByVal rカード型IDX As Integer, ByVal rセル幅 As Integer, ByVal rセル高 As Integer, ByRef wカードRGN_呼び出し元で削除する As Integer, ByRef wカードを使用している As Boolean) Handles かなカナゲーム用カード型選択変更Dlg.カードデーターをください
        wカードを使用している = pゲームカード型_使用中です(rカード型IDX)
        Dim wRGNカード As Integer = 0
        ' Two regions come back. The caller deletes wカードRGN_呼び出し元で削除する, while the second one is
        ' not needed here and is deleted immediately so its GDI handle is released.
        wIsOK = aaゲームカード型リージョンを作る(False, rカード型IDX, rセル幅, rセル高, wカードRGN_呼び出し元で削除する, wRGNカード, 0.0!, 0, 0, 0)
        If wRGNカード <> 0 Then
            DeleteObject(wRGNカード)
        End If
        wRGNカード = 0
    End Sub

    Friend Sub aaかなカナゲーム用カード型設定Dlg_Load_1_Disposed_2(ByVal op As Integer, ByVal rOwner As Form)
        Try
            Select Case op
                Case 1
                    If gmアプリ終了する Then
                        Exit Sub
                    End If
                    If 1 = GMCOM_ダイアログモードレス表示チェック(かなカナゲーム用カード型設定Dlg) Then
                        かなカナゲーム用カード型設定Dlg = New 四frmDlgUseCardSelect
                        かなカナゲーム用カード型設定Dlg.Owner = rOwner
                        かなカナゲーム用カード型設定Dlg.Show()
                    End If
                Case 2
                    かなカナゲーム用カード型設定Dlg = Nothing
            End Select
        Catch
            MsgBox(ErrorToString())
        End Try
    End Sub

    ''' <summary>
    ''' Same geometry and color slots as the switch dialog; only the ID, title and purpose message
    ''' differ.
    ''' </summary>
    Private Sub かなカナゲーム用カード型設定Dlg_ウインドウの初期化データーをください(ByRef wIsOK As Boolean, ByRef wMe_gmDlgID As Integer, ByRef wダイアログテキスト As String, ByRef w使用目的メッセージ As String, ByRef wタテ個数 As Integer, ByRef w使用個数_0_to_max As Integer, ByRef wアプリ型_max As Integer, ByRef wセル幅 As Integer, ByRef wセル高 As Integer, ByRef wCell間タテヨコ As Integer, ByRef w図形外縁枠幅 As Integer, ByRef w図形外縁枠色 As Integer, ByRef wリスト背景色 As Integer, ByRef w選択色 As Integer) Handles かなカナゲーム用カード型設定Dlg.ウインドウの初期化データーをください
        wIsOK = True
        wMe_gmDlgID = 5563
        wダイアログテキスト = "ゲーム用カード型の切り替えグループ設定"
        w使用目的メッセージ = "ゲーム中に切り替える" & vbCrLf & "カード型グループを選択"
        wタテ個数 = 4
        w使用個数_0_to_max = UBound(pゲームカード型)
        wアプリ型_max = UBound(pアプリカード型)
        wセル幅 = 60
        wセル高 = 60
        wCell間タテヨコ = 20
        w図形外縁枠幅 = 1
        wリスト背景色 = pかなカナゲーム用カード型を設定ダイアログの色(1)
        w選択色 = pかなカナゲーム用カード型を設定ダイアログの色(2)
        w図形外縁枠色 = pかなカナゲーム用カード型を設定ダイアログの色(3)
    End Sub

    Private Sub かなカナゲーム用カード型設定Dlg_カードデーターをください(ByRef wIsOK As Boolean, ByVal rカード型IDX As Integer, ByVal rセル幅 As Integer, ByVal rセル高 As Integer, ByRef wカードRGN_呼び出し元で削除する As Integer, ByRef wカードを使用している As Boolean) Handles かなカナゲーム用カード型設定Dlg.カードデーターをください
        wカードを使用している = pゲームカード型_使用中です(rカード型IDX)
        Dim wRGNカード As Integer = 0
        ' Same region handling as the switch dialog: the extra region is deleted here and the
        ' returned one is left to the caller.
        wIsOK = aaゲームカード型リージョンを作る(False, rカード型IDX, rセル幅, rセル高, wカードRGN_呼び出し元で削除する, wRGNカード, 0.0!, 0, 0, 0)
        If wRGNカード <> 0 Then
            DeleteObject(wRGNカード)
        End If
        wRGNカード = 0
    End Sub

    Private Sub かなカナゲーム用カード型設定Dlg_カード型の選択状態を変更して下さい(ByRef wIsOK As Boolean, ByRef rカード選択データー() As Boolean) Handles かなカナゲーム用カード型設定Dlg.カード型の選択状態を変更して下さい
        ' Applies the new selection, then redraws whether or not the update reported success.
        wIsOK = pゲームカード型_使用変更(rカード選択データー)
        gggbol = zz必ずゲームを実行する_あるいはゲーム状態を再描画(3, 1, False)
    End Sub

    Private Sub かなカナゲーム用カード型設定Dlg_カード型選択ダイアログからコマンド実行の要請(ByRef wIsOK As Boolean, ByRef rコマンド As Integer, ByRef r追加データー As Integer) Handles かなカナゲーム用カード型設定Dlg.カード型選択ダイアログからコマンド実行の要請
        wIsOK = True
        ' Only command 100 is handled, by calling the main form's exit handler with Nothing
        ' arguments; every other command returns wIsOK=False.
        Select Case rコマンド
            Case 100
                Call frmMain.mn1gameこのアプリを終了_Click(Nothing, Nothing)
            Case Else
                wIsOK = False
        End Select
    End Sub

    Private Sub かなカナゲーム用カード型設定Dlg_カード枚数とスイスイメニューを使用しますか(ByRef wIsOK As Boolean, ByRef wカード枚数メニューを使用する As Boolean, ByRef wスイスイメニューを使用する As Boolean) Handles かなカナゲーム用カード型設定Dlg.カード枚数とスイスイメニューを使用しますか
        wIsOK = True
        ' Both optional menus are always reported as unused for this dialog.
        wカード枚数メニューを使用する = False
        wスイスイメニューを使用する = False
    End Sub

    Private Sub かなカナゲーム用カード型設定Dlg_カード枚数指定Checked設定(ByRef wIsOK As Boolean, ByRef mnuカード枚数_1 As ToolStripMenuItem, ByRef mnuカード枚数_2 As ToolStripMenuItem, ByRef mnuカード枚数_3 As ToolStripMenuItem, ByRef mnuカード枚数_4 As ToolStripMenuItem, ByRef mnuカード枚数_5 As ToolStripMenuItem) Handles かなカナゲーム用カード型設定Dlg.カード枚数指定Checked設定
    End Sub
    Private Sub かなカナゲーム用カード型設定Dlg_カラーが変更されました(ByVal rIndex As Integer, ByVal rColor As Integer) Handles かなカナゲーム用カード型設定Dlg.カラーが変更されました
        ' Stores the changed color straight into the shared array, so later init and menu-state
        ' queries see it.
        Me.pかなカナゲーム用カード型を設定ダイアログの色(rIndex) = rColor
    End Sub
    Private Sub かなカナゲーム用カード型設定Dlg_カラーをすべて元に戻しなさい(ByVal rColor1stt As Integer, ByVal rColor2stt As Integer, ByVal rColor3stt As Integer, ByRef wリスト背景色 As Integer, ByRef w選択色 As Integer, ByRef w図形外縁枠色 As Integer) Handles かなカナゲーム用カード型設定Dlg.カラーをすべて元に戻しなさい
        ' Restores the colors the dialog had when it opened, then echoes them back so the dialog
        ' can repaint.
        Me.pかなカナゲーム用カード型を設定ダイアログの色(1) = rColor1stt
        Me.pかなカナゲーム用カード型を設定ダイアログの色(2) = rColor2stt
        Me.pかなカナゲーム用カード型を設定ダイアログの色(3) = rColor3stt
        wリスト背景色 = Me.pかなカナゲーム用カード型を設定ダイアログの色(1)
        w選択色 = Me.pかなカナゲーム用カード型を設定ダイアログの色(2)
        w図形外縁枠色 = Me.pかなカナゲーム用カード型を設定ダイアログの色(3)
    End Sub

    Private Sub かなカナゲーム用カード型設定Dlg_カラーを規定値にリセットしなさい(ByRef wリスト背景色 As Integer, ByRef w選択色 As Integer, ByRef w図形外縁枠色 As Integer) Handles かなカナゲーム用カード型設定Dlg.カラーを規定値にリセットしなさい
        ' Copies the DEF colors into the current slots and echoes them back the same way.
        Me.pかなカナゲーム用カード型を設定ダイアログの色(1) = Me.pかなカナゲーム用カード型を設定ダイアログの色DEF(1)
        Me.pかなカナゲーム用カード型を設定ダイアログの色(2) = Me.pかなカナゲーム用カード型を設定ダイアログの色DEF(2)
        Me.pかなカナゲーム用カード型を設定ダイアログの色(3) = Me.pかなカナゲーム用カード型を設定ダイアログの色DEF(3)
        wリスト背景色 = Me.pかなカナゲーム用カード型を設定ダイアログの色(1)
        w選択色 = Me.pかなカナゲーム用カード型を設定ダイアログの色(2)
        w図形外縁枠色 = Me.pかなカナゲーム用カード型を設定ダイアログの色(3)
    End Sub

    Private Sub かなカナゲーム用カード型設定Dlg_メニューのEnabledデーターをください(ByRef w元に戻す As Boolean, ByRef w規定値にリセット As Boolean, ByVal rColor1stt As Integer, ByVal rColor2stt As Integer, ByVal rColor3stt As Integer) Handles かなカナゲーム用カード型設定Dlg.メニューのEnabledデーターをください
        ' Undo is enabled when any of the three colors differs from the dialog's starting colors.
        ' Reset is enabled when any differs from the DEF colors. If only slot 2 changed and the
        ' start colors equaled the defaults, both menus become enabled.
        w元に戻す = Not (Me.pかなカナゲーム用カード型を設定ダイアログの色(1) = rColor1stt And Me.pかなカナゲーム用カード型を設定ダイアログの色(2) = rColor2stt And Me.pかなカナゲーム用カード型を設定ダイアログの色(3) = rColor3stt)
        w規定値にリセット = Not (Me.pかなカナゲーム用カード型を設定ダイアログの色(1) = Me.pかなカナゲーム用カード型を設定ダイアログの色DEF(1) And Me.pかなカナゲーム用カード型を設定ダイアログの色(2) = Me.pかなカナゲーム用カード型を設定ダイアログの色DEF(2) And Me.pかなカナゲーム用カード型を設定ダイアログの色(3) = Me.pかなカナゲーム用カード型を設定ダイアログの色DEF(3))
    End Sub

    Private Sub かなカナゲーム用カード型設定Dlg_他のウインドウが表示あるいは非表示になりました(ByVal rMe_gmDlgID As Integer, ByVal r表示変更ウインドウID As Integer, ByVal r表示True消去False As Boolean, ByRef wRet_rMe_gmDlgIDウインドウを消去しなさい As Boolean) Handles かなカナゲーム用カード型設定Dlg.他のウインドウが表示あるいは非表示になりました
        wRet_rMe_gmDlgIDウインドウを消去しなさい = gmCOM_Dlgs他のウインドウの表示_非表示イベントで_rMe_ウインドウを消去しなさい(rMe_gmDlgID, r表示変更ウインドウID, r表示True消去False)
    End Sub

    ''' <summary>
    ''' Per-card state: draw and hit-removed flags, an actual rectangle and a separate overlap-check
    ''' rectangle, a center for repositioning, text with its colors, a border brush, a hint flag and
    ''' a region handle held as Integer.
    ''' </summary>
    Private Structure typeカードーデーター
        Public DoDraw As Boolean
        Public 当り削除ずみ As Boolean
        Public 実寸領域 As RECT
        Public 重なり調査用領域 As RECT
        Public 再配置用センターx As Single
        Public 再配置用センターy As Single
        Public 文字 As String
        Public 文字色 As Integer
        Public 背景色 As Integer
        Public 枠ブラシ As Integer
        Public ヒント文字 As Boolean
        Public RGN本体 As Integer
    End Structure

    ''' <summary>
    ''' Card shape description: a menu title and a base ratio, with outline points kept in two
    ''' arrays, each paired with a DEF counterpart in the same way as the DEF-suffixed properties
    ''' above.
    ''' </summary>
    Private Structure typeカード型
        Public メニュータイトルDEF As String
        Public メニュータイトル As String
        Public 基準比率 As Single
        Public potsDEF() As POINTAPI
        Public potsUSER() As POINTAPI
    End Structure

    ''' <summary>
    ''' Holds a bitmap handle with its width and height, a Long movement index, and arrays of
    ''' points, zoom factors and drawing rectangles.
    ''' </summary>
    Private Structure 円弧移動ウロウロKana
        Public bmp As Integer
        Public bmpWD As Integer
        Public bmpHT As Integer
        Public 移動IDX As Long
        Public 移動ARY() As POINTAPI
        Public 移動ズーム() As Single
        Public 描画rect() As RECT
    End Structure
End Class
