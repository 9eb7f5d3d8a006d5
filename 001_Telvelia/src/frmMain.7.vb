''' <summary>
''' The rest of frmMain: the form and timer events, the menu handlers and the members the game
''' class, the card show and the shared dialogs call on the main form.
''' </summary>
Partial Public Class frmMain

#Region "フォーム"
    ''' <summary>A new size (or Load) lays the game out again; スイスイ and ユラユラ restart at the new size.</summary>
    Private Sub frmMain_ResizeEnd(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.ResizeEnd
        ' Nothing is laid out while a new game is being dealt, while the form loads, or once the
        ' program is ending.
        If mNew実行中 Or mmLoading Or gmアプリ終了する Then Exit Sub
        ' A minimized window has no useful size for the cards, so the layout waits for the
        ' restore.
        If WindowState = FormWindowState.Minimized Then Exit Sub
        ' The flag is up for the whole handler and lowered at its end, so code reached from here
        ' can tell the call came from a resize.
        mCall_In_frmMain_ResizeEnd = True
        ' This is the same op-2 call frmMain_Move makes, so a move and a finished resize both pass
        ' through zzAppIniFileOp.
        gggint = zzAppIniFileOp(2, Nothing)
        ' While スイスイ or ユラユラ runs, nothing is drawn here: restart cause 10 is set and the running
        ' show picks it up.
        If ppスイスイフラフラ_いずれかあるいは両方_を実行中 Then
            gmスイスイ再スタート原因 = 10
        ElseIf Not ppカードショー_or_カードショーテスト_を実行中 And Not mCallFromFormLoad Then
            ' Mode 2 marks the relayout as a window resize, and 0 and False keep the card set and
            ' the grey level as they are. With no game running, the picture is cleared instead.
            If ppゲーム実行中 Then
                gggbol = AppBas.gmアプリ固有クラス.aaカードの配置と再描画(2, 0, False)
            Else
                gggbol = AppBas.gmアプリ固有クラス.aaゲームクリア(False)
            End If
        End If
        ' The picture box is made visible on every path that reaches this point, the スイスイ restart
        ' included.
        pctメイン.Visible = True
        mCall_In_frmMain_ResizeEnd = False
    End Sub

    Private Sub frmMain_Move(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Move
        ' Unlike a resize, a move is still recorded while the program is ending and while the
        ' window is minimized.
        If mNew実行中 Or mmLoading Then Exit Sub
        gggint = zzAppIniFileOp(2, Nothing)
    End Sub

    Private Sub frmMain_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles Me.Paint
        ' Paint can come before the game class exists, and the Nothing check keeps those first
        ' paints from calling into it.
        If mNew実行中 Or mmLoading Or AppBas.gmアプリ固有クラス Is Nothing Then Exit Sub
        gggbol = AppBas.gmアプリ固有クラス.aafrmMain_Paint()
    End Sub

    Private Sub frmMain_DragOver(ByVal sender As Object, ByVal e As DragEventArgs) Handles Me.DragOver, pctメイン.DragOver
        Dim n() As String = {""}, f() As String = {""}, c As Integer, i As Integer
        ' Op 2 handles the drag-over only. The name and file arrays are local and discarded,
        ' because the drop itself is handled in frmMain_DragDrop.
        gggbol = ⅩOLEDragDropファイルイベント(2, sender, e, n, f, c, i)
    End Sub

    ''' <summary>Pictures dropped on the window go to the スイスイ list, on the game picture to the background list.</summary>
    Private Sub frmMain_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles Me.DragDrop, pctメイン.DragDrop
        zzMe_or_pctBmp_or_pctメイン_DragDrop_COM(sender, e)
    End Sub

    Private Sub TimEventOn_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TimEventOn.Tick
        ' TimEventOn is a one-shot. It is disabled first so the queued job runs once, and the
        ' string is read and cleared before the work so that a new job can be queued during it.
        TimEventOn.Enabled = False
        Dim s As String = TimEventOnStr
        TimEventOnStr = ""
        If gmアプリ終了する Then Exit Sub
        Select Case s
            ' A deferred size change runs the same code as a finished resize.
            Case "frmMain_SizeChanged"
                frmMain_ResizeEnd(Nothing, Nothing)
            Case "フォームマウスイベント処理_GameEnd"
                ' The last pair ends the game as the game's own stop does (as Urouro's game end); the result panel stays.
                ppゲーム実行中 = False
                ' ppゲーム実行中 is cleared first so the timer-off and game-stop events see a stopped
                ' game. The clear state keeps the board as it is.
                ppゲームクリア状態 = True
                gggbol = イベントgAppEventMaker.MakeEventタイマーのオンオフonスイスイonff(5540, False)
                gggstr = イベントgAppEventMaker.MakeEventゲーム開始と停止(False, "")
                ' The mode comes from mn1game自動実行_Click: 1 starts the several-modes card show, 2
                ' starts スイスイ alone, and 3 falls through and does nothing.
                Select Case pゲーム終了時の自動実行モード
                    Case 1 : gggbol = aaカードショー実行(0)
                    Case 2 : ooスイスイ.aaスイスイとユラユラ実行の開始と停止(1, True)
                End Select
        End Select
    End Sub

    ''' <summary>Every second of a game: once the switch time is over, the cards take the next card shape.</summary>
    Friend Sub Timカード型変更_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timカード型変更.Tick
        If gmアプリ終了する Or Not ppゲーム実行中 Then Exit Sub
        With AppBas.gmアプリ固有クラス
            ' The property reports whether the switch countdown has run out. Only then does the
            ' shape advance, so most ticks do nothing.
            If .pゲームカード型の切り替え_カレントカウント_満期 Then
                gggint = .pゲームカード型使用中の現在のIDX_NextSet()
                ' Mode 3 is a property change, and 1 asks for the card shapes alone to change
                ' while the cards keep their places.
                gggbol = .aaカードの配置と再描画(3, 1, False)
            End If
        End With
    End Sub

    Friend Function aaTimカード型変更_EnabledSet(ByVal rOn As Boolean) As Boolean
        ' The timer can be on only while a game runs. Asking for it at any other time turns it
        ' off, and the return value is the state it actually got.
        Timカード型変更.Enabled = rOn And ppゲーム実行中
        Return Timカード型変更.Enabled
    End Function

    Private Sub timゲーム時間_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles timゲーム時間.Tick
        With AppBas.gmアプリ固有クラス
            ' Mode 1 refreshes the count and the time on each tick without touching the result
            ' panel.
            gggbol = ゲームデーター表示(1, .p現在のカード枚数, .pカード枚数_現在の残り枚数())
        End With
    End Sub

    ''' <summary>Mode 0 start, 1 running, 2 end (shows the result panel), 3 reset: the count and time in the menu and the panel.</summary>
    Friend Function ゲームデーター表示(ByVal r開始_0_途中_1_終了_2_初期化_3 As Integer, ByVal mスタートカード枚数 As Integer, ByVal m現在の残りカード枚数 As Integer) As Boolean
        ' Only mode 1 leaves the panel alone. Mode 2 passes 1 to the panel switch, while modes 0
        ' and 3 pass 2.
        If r開始_0_途中_1_終了_2_初期化_3 <> 1 Then
            gggbol = GMCOM_ゲーム結果パネル表示_切替(If(r開始_0_途中_1_終了_2_初期化_3 = 2, 1, 2))
        End If
        Return Ⅹゲーム枚数_経過時間_表示処理(r開始_0_途中_1_終了_2_初期化_3, timゲーム時間, mスタートカード枚数, m現在の残りカード枚数, mnttt時間枚数, lblMaisuu, lblTime)
    End Function
#End Region

#Region "ゲームメニュー"
    Friend Sub mn1gameゲームクリア_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mn1gameゲームクリア.Click
        gggbol = AppBas.gmアプリ固有クラス.aaゲームクリア(False)
    End Sub

    Private Sub mn1gameカード枚数指定Do_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mn1gameカード枚数指定Do_1.Click, mn1gameカード枚数指定Do_2.Click, mn1gameカード枚数指定Do_3.Click, mn1gameカード枚数指定Do_4.Click, mn1gameカード枚数指定Do_5.Click, mn1gameカード枚数指定Do_6.Click
        ' Slot 0 holds Nothing so that Array.IndexOf gives the menu number 1 to 6 directly. A
        ' sender not in the list would give -1.
        Dim m() As ToolStripMenuItem = {Nothing, mn1gameカード枚数指定Do_1, mn1gameカード枚数指定Do_2, mn1gameカード枚数指定Do_3, mn1gameカード枚数指定Do_4, mn1gameカード枚数指定Do_5, mn1gameカード枚数指定Do_6}
        mn1gameカード枚数指定Do_ClickCOM(Array.IndexOf(m, sender))
    End Sub

    ''' <summary>Deals menu item Index (1-6: 20 to 168 cards); -1 deals the checked one again.</summary>
    Friend Sub mn1gameカード枚数指定Do_ClickCOM(ByVal Index As Integer)
        If gmアプリ終了する Or ppスイスイフラフラ_いずれかあるいは両方_を実行中 Or ppカードショー_or_カードショーテスト_を実行中 Then Exit Sub
        ' 17350 is the menu-selection command of the _RW properties, and the item number is passed
        ' as text.
        gggstr = AppBas.gmアプリ固有クラス.p現在のカード枚数_RW(17350, CStr(Index))
    End Sub

    Private Sub mn1gameカード用ファイルを設定_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mn1gameカード用ファイルを設定.Click
        If gmアプリ終了する Then Exit Sub
        gggbol = AppBas.gmアプリ固有クラス.aaファイル画像カード用DlgShow(Me)
    End Sub

    Private Sub mn1gameゲーム背景画像ファイルを設定_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mn1gameゲーム背景画像ファイルを設定.Click
        If gmアプリ終了する Then Exit Sub
        gggbol = AppBas.gmアプリ固有クラス.aaファイル画像ゲーム用DlgShow(Me)
    End Sub

    Private Sub mn1gameゲーム背景画像の切り替え時間間隔Do_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mn1gameゲーム背景画像の切り替え時間間隔Do_1.Click, mn1gameゲーム背景画像の切り替え時間間隔Do_2.Click, mn1gameゲーム背景画像の切り替え時間間隔Do_3.Click, mn1gameゲーム背景画像の切り替え時間間隔Do_4.Click, mn1gameゲーム背景画像の切り替え時間間隔Do_5.Click
        Dim m() As ToolStripMenuItem = {Nothing, mn1gameゲーム背景画像の切り替え時間間隔Do_1, mn1gameゲーム背景画像の切り替え時間間隔Do_2, mn1gameゲーム背景画像の切り替え時間間隔Do_3, mn1gameゲーム背景画像の切り替え時間間隔Do_4, mn1gameゲーム背景画像の切り替え時間間隔Do_5}
        ' As with the card counts, the Nothing in slot 0 makes the menu numbers 1 to 5.
        gggstr = AppBas.gmアプリ固有クラス.aa_mn1gameゲーム画像の切り替え時間間隔Do_Click(Array.IndexOf(m, sender))
    End Sub

    Private Sub mn1gameゲーム背景画像を次の画像に切り替え_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mn1gameゲーム背景画像を次の画像に切り替え.Click
        gggbol = AppBas.gmアプリ固有クラス.pゲーム背景画像の切り替え_次の画像に_強制的に()
    End Sub

    Private Sub mn1gameヒント表示Do_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mn1gameヒント表示Do_1.Click, mn1gameヒント表示Do_2.Click, mn1gameヒント表示Do_3.Click, mn1gameヒント表示Do_4.Click
        ' Each hint menu item carries its value in Tag, which becomes the text passed with 17350.
        gggstr = AppBas.gmアプリ固有クラス.pヒント表示_RW(17350, CStr(sender.Tag))
    End Sub

    Private Sub mn1game自動実行_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mn1game自動実行カードショー.Click, mn1game自動実行スイスイ.Click, mn1game自動実行何もしない.Click
        ' The position in the array becomes the mode: カードショー is 1, スイスイ 2 and 何もしない 3, the values
        ' TimEventOn_Tick acts on.
        pゲーム終了時の自動実行モード = Array.IndexOf({Nothing, mn1game自動実行カードショー, mn1game自動実行スイスイ, mn1game自動実行何もしない}, sender)
    End Sub

    Friend Sub mn1gameこのアプリを終了_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mn1gameこのアプリを終了.Click, mn590このアプリを終了.Click, mn8このアプリを終了.Click
        ' All three exit items only close the form, so the normal closing events run.
        Me.Close()
    End Sub

    Private Sub mnbbb最大化_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnbbb最大化.Click
        gggbol = ⅩForms_最大化_標準化_メニュー操作(1, Me, mnbbb最大化)
        ' A change of WindowState does not raise ResizeEnd, so the layout handler is called
        ' directly.
        frmMain_ResizeEnd(Nothing, Nothing)
    End Sub
#End Region

#Region "オプションメニュー"
    Private Sub mn3optオプション設定Dlg表示_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mn3optオプション設定Dlg表示.Click
        AppBas.gmアプリ固有クラス.aaオプション設定Dlg_Load_1_Disposed_2(1, Me)
    End Sub

    Private Sub mn3optサウンド設定Dlg表示_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mn3optサウンド設定Dlg表示.Click
        AppBas.gmアプリ固有クラス.aaサウンド設定Dlg_Load_1_Disposed_2(1, Me)
    End Sub

    Private Sub mn3optゲーム用カード型を切替_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mn3optゲーム用カード型を切替.Click
        AppBas.gmアプリ固有クラス.mn3optゲーム用カード型を切替_Click(Me)
    End Sub

    Private Sub mn3optゲーム用カード型の切り替えグループ設定_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mn3optゲーム用カード型の切り替えグループ設定.Click
        AppBas.gmアプリ固有クラス.aaかなカナゲーム用カード型設定Dlg_Load_1_Disposed_2(1, Me)
    End Sub

    Private Sub mn3optゲーム用カード型の切り替え時間間隔Do_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mn3optゲーム用カード型の切り替え時間間隔Do_1.Click, mn3optゲーム用カード型の切り替え時間間隔Do_2.Click, mn3optゲーム用カード型の切り替え時間間隔Do_3.Click, mn3optゲーム用カード型の切り替え時間間隔Do_4.Click, mn3optゲーム用カード型の切り替え時間間隔Do_5.Click, mn3optゲーム用カード型の切り替え時間間隔Do_6.Click, mn3optゲーム用カード型の切り替え時間間隔Do_7.Click
        ' The menu array is zero-based, so adding 1 sends 1 to 7 to the class.
        gggstr = AppBas.gmアプリ固有クラス.aa_mn3optゲームカード型の切り替え時間間隔Do_Click(Array.IndexOf(zzカード型の切り替え時間間隔メニュー(), sender) + 1)
    End Sub

    ''' <summary>Checks item Index (0-6) of the card shape switch interval menu.</summary>
    Friend Function mn3optゲーム用カード型の切り替え時間間隔Do_MenuCheckSet(ByVal Index As Integer) As Integer
        Dim m() As ToolStripMenuItem = zzカード型の切り替え時間間隔メニュー()
        ' Only the item at Index is checked and the others are cleared. An Index outside 0 to 6
        ' leaves all seven unchecked.
        For i As Integer = 0 To UBound(m)
            m(i).Checked = (i = Index)
        Next
        Return Index
    End Function
    Private Function zzカード型の切り替え時間間隔メニュー() As ToolStripMenuItem()
        Return {mn3optゲーム用カード型の切り替え時間間隔Do_1, mn3optゲーム用カード型の切り替え時間間隔Do_2, mn3optゲーム用カード型の切り替え時間間隔Do_3, mn3optゲーム用カード型の切り替え時間間隔Do_4, mn3optゲーム用カード型の切り替え時間間隔Do_5, mn3optゲーム用カード型の切り替え時間間隔Do_6, mn3optゲーム用カード型の切り替え時間間隔Do_7}
    End Function

    Private Sub mn3optユーザーカードの編集_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mn3optユーザーカードの編集.Click
        If gmアプリ終了する Then Exit Sub
        ' A new editor is created only when the check returns 1; otherwise the existing modeless
        ' window stays.
        If GMCOM_ダイアログモードレス表示チェック(ooユーザカード作成) = 1 Then
            ooユーザカード作成 = New 四frmDlgUserCardMake
            ooユーザカード作成.Show(Me)
        End If
    End Sub

    ''' <summary>The user card editor's calls (see Urouro's frmMain): the slot list and shape regions, and the new polygon.</summary>
    Friend Function aaDlgCardRgnMakeIO(ByRef op As Integer, Optional ByRef rw使用カード群 As String = "", Optional ByRef DlgList As ListBox = Nothing, Optional ByRef カード型 As Integer = 0) As Integer
        ' Ops 2000 and 2002 go to the save call, and 10020 to 10023 go to the reset call. Any
        ' other op reaches the end and returns 0, the Integer default.
        Select Case op
            Case 2000, 2002
                Return ooかなカナ.aaユーザーカード作成後にカードを上書き保存(op, rw使用カード群, DlgList, カード型)
            Case 10020, 10021, 10022, 10023
                Return ooかなカナ.aaユーザーカードを標準に戻すコマンド(op, rw使用カード群, DlgList, カード型)
        End Select
    End Function
    Friend Function aaDlgCardRgnMakeIOEX(ByRef rOldカード型 As Integer, ByRef rメニュータイトル As String, ByRef rメニューに表示 As Boolean, ByRef r縦横比率 As Single, ByRef r基準の倍数値横 As Single, ByRef r基準の倍数値縦 As Single, ByRef rポリゴン要素数 As Integer, ByRef rポリゴン() As 五basCOMgame.POINTAPI, ByRef rスケール基数WD As Integer, ByRef rスケール基数HT As Integer) As Boolean
        Return ooかなカナ.aaカード作成データー設定(rOldカード型, rメニュータイトル, rメニューに表示, r縦横比率, r基準の倍数値横, r基準の倍数値縦, rポリゴン要素数, rポリゴン, rスケール基数WD, rスケール基数HT)
    End Function
#End Region

#Region "カードショーメニュー"
    Private Sub mn500カードショー_DropDownOpening(ByVal sender As Object, ByVal e As EventArgs) Handles mn500カードショー.DropDownOpening
        ' The checks are set from the property each time the menu opens, so exactly one of the two
        ' items is checked.
        mn520カードショーはループで実行.Checked = AppBas.gooClsCardShow.pカードショーはループで実行
        mn521カードショーは一回だけ実行.Checked = Not mn520カードショーはループで実行.Checked
    End Sub

    Private Sub mn510カードショー実行とオプション設定_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mn510カードショー実行とオプション設定.Click
        AppBas.gooClsCardShow.aaカードショーオプションDlg_Load_1_Disposed_2(1, Me)
    End Sub

    Private Sub mn515カードショー用カード型を設定_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mn515カードショー用カード型を設定.Click
        AppBas.gooClsCardShow.aaカードショー用カード型設定Dlg_Load_1_Disposed_2(1, Me)
    End Sub

    Private Sub mn520カードショーはループで実行_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mn520カードショーはループで実行.Click, mn521カードショーは一回だけ実行.Click
        ' The property is True only when the loop item was the sender.
        AppBas.gooClsCardShow.pカードショーはループで実行 = sender Is mn520カードショーはループで実行
    End Sub

    Private Sub mn530カードショー実行_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mn530カードショー実行複数の混合.Click, mn531ズーム.Click, mn532ジャンプ.Click, mn533スライド.Click, mn534クルクル.Click, mn535ストップ.Click, mn536アチコチ.Click, mn537ペタペタ.Click, mn538スクスク.Click, mn539フラフラ.Click
        ' The mixed mode sits at position 0 and ズーム to フラフラ at 1 to 9, which is the numbering
        ' aaカードショー実行 takes.
        gggbol = aaカードショー実行(Array.IndexOf({mn530カードショー実行複数の混合, mn531ズーム, mn532ジャンプ, mn533スライド, mn534クルクル, mn535ストップ, mn536アチコチ, mn537ペタペタ, mn538スクスク, mn539フラフラ}, sender))
    End Sub

    ''' <summary>0 runs the modes in the order of the several-modes setting, 1-9 one mode (ズーム … フラフラ).</summary>
    Friend Function aaカードショー実行(ByVal rカードショーモード As Integer) As Boolean
        ' A second start while a show is running is refused and returns False.
        If gmアプリ終了する Or ppカードショー実行中 Then Return False
        Return AppBas.gooClsCardShow.aaカードショー開始と停止(rカードショーモード)
    End Function

    Private Sub mn550カードショーループを停止_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mn550カードショーループを停止.Click
        ' 999 is the same stop cause the several-modes dialog sets to stop its test.
        gmカードループ停止原因 = 999
    End Sub
#End Region

#Region "スイスイとユラユラメニュー"
    Friend Sub mn8スイスイとユラユラを実行_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mn8スイスイとユラユラを実行.Click
        ' The first argument chooses what runs: 3 both, 1 スイスイ alone, 2 ユラユラ alone. True starts
        ' and False stops.
        gggbol = ooスイスイ.aaスイスイとユラユラ実行の開始と停止(3, True)
    End Sub
    Friend Sub mn8スイスイとユラユラすべて停止_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mn8スイスイとユラユラすべて停止.Click
        gggbol = ooスイスイ.aaスイスイとユラユラ実行の開始と停止(3, False)
    End Sub
    Friend Sub mn8スイスイ実行_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mn8スイスイ実行.Click
        gggbol = ooスイスイ.aaスイスイとユラユラ実行の開始と停止(1, True)
    End Sub
    Friend Sub mn8スイスイ停止_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mn8スイスイ停止.Click
        gggbol = ooスイスイ.aaスイスイとユラユラ実行の開始と停止(1, False)
    End Sub
    Friend Sub mn8ユラユラ実行_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mn8ユラユラ実行.Click
        gggbol = ooスイスイ.aaスイスイとユラユラ実行の開始と停止(2, True)
    End Sub
    Friend Sub mn8ユラユラ停止_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mn8ユラユラ停止.Click
        gggbol = ooスイスイ.aaスイスイとユラユラ実行の開始と停止(2, False)
    End Sub
    Friend Sub mn8スイスイとユラユラを表示_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mn8スイスイとユラユラを表示.Click
        ooスイスイ.aaスイスイユラユラ設定Dlg_Load_1_Disposed_2(1, Me)
    End Sub
    Friend Sub mn8スイスイ画像を設定_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mn8スイスイ画像を設定.Click
        If gmアプリ終了する Then Exit Sub
        gggbol = ooスイスイ.aaファイル画像スイスイ用DlgShow(Me)
    End Sub
#End Region

#Region "ヘルプメニュー"
    Private Sub mn9help使用方法アプリ専用_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mn9help使用方法アプリ専用.Click
        Dim w As New 四frmHelpWnd
        ' Both paths are built from the program folder: the help page and the user's font
        ' stylesheet that goes with it.
        w.aaHelpWndShow(Me, "", GMCOMアプリフォルダ("\") & gcHelpFile, GMCOMアプリフォルダ("\") & gcHelpFileFONTcss)
    End Sub

    Private Sub mn9help使用方法Webブラウザ_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mn9help使用方法Webブラウザ.Click
        ' The help page is handed to the shell with the form's handle, so it opens in whatever
        ' program is set for that file type.
        gggbol = ⅩFileRunOrFolderShow(CInt(Handle), 0, GMCOMアプリフォルダ("\") & gcHelpFile)
    End Sub

    Private Sub mn9helpバージョン情報_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mn9helpバージョン情報.Click
        ' Using disposes the About box once its modal showing returns.
        Using w As New 四frmDlgAbout
            w.AboutBoxShow(Me)
        End Using
    End Sub
#End Region

End Class
