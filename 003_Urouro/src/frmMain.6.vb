Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "フォーム"
    ''' <summary>
    ''' mNew実行中 is cleared first because frmMain_SizeChanged ignores every resize while it is True.
    ''' A False from the first setup call ends the process at once with End, so neither FormClosing
    ''' nor FormClosed runs.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        mNew実行中 = False
        If Not GMCOMアプリMainForm初期化_Pack(イベントgAppEventMaker, Me, mmLoading, 600, mMenuHight, MainMenu1, Nothing, Nothing, Nothing, pctメイン) Then
            End
        End If
        Try
            ' FormClosing, FormClosed and frmMain_SizeChanged test ooウロウロ for Nothing, which is
            ' what an exception on this line leaves behind.
            ooウロウロ = New 五clsUrouroPoipoiZoom
            gmアプリ固有クラス = ooウロウロ
            gggbol = ooウロウロ.aa初期設定オブジェ設定(cUser_Uro1_Poi2IDX)
            gggbol = aaアイコンリスト画像操作(1, Nothing)

            If Not GMCOMアプリMainForm_AppIniFile操作(Me, mIniReading) Then
                End
            End If

            gggstr = ooウロウロ.aaDlgFileゲーム用_aaウインドウ初期化作成_After_Ini_Read()
            gggbol = ooウロウロ.aa文字データー基本配列の設定(False)
            gggbol = p配色データーを全ての実体に設定(0)
            ' From here on, resizes are no longer ignored: the restore and maximize calls below
            ' may raise SizeChanged, which starts TimEventOn.
            mmLoading = False

            gggbol = ⅩForm_最小化状態なら_標準サイズに戻す(Me, mサイズセット禁止)
            gggbol = GMCOMアプリMainForm初期化_Pack_2222(MainMenu1, mnbbb最大化, pnlゲーム結果)
            ' This is the same op -1 that the stop button sends, so auto mode begins stopped.
            gggbol = zzオートモードOp(-1)
            イベントgAppEventMaker_ゲーム開始と停止(False, "")
            イベントgAppEventMaker_MakeEventゲーム背景画像の表示ONOFF(ooウロウロ.pゲーム背景画像を表示BOOL)
            gggbol = ⅩForms_最大化_標準化_メニュー操作(0, Me, mnbbb最大化)
            gggbol = ooウロウロ.aa背景の設定(True)
            gggint = p現在のカードボックスの位置を設定()
        Catch ex As Exception
            MsgBox(ErrorToString())
            ' The form stays open, but with gmアプリ終了する set, every handler here that tests it exits
            ' at once.
            gmアプリ終了する = True
        End Try
    End Sub

    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' ooウロウロ is Nothing only when Load threw before creating it; in that case nothing is
        ' stopped or written.
        If ooウロウロ Is Nothing Then Exit Sub
        ' Asked from inside a running game loop: the loop ends first, and ゲームを開始 closes after it has returned.
        If ppゲーム実行中 And Not gmアプリ終了する Then gmアプリ終了する = True : e.Cancel = True : Exit Sub
        ' The order is: stop the game, gather the properties into iniData (code 17340), set
        ' gmアプリ終了する, then write iniData with zzAppIniFileOp op 1. Once the flag is set,
        ' TimEventOn_Tick exits without calling zzAppIniFileOp.
        gggbol = ooウロウロ.aaゲームの停止()
        ' iniData starts as one empty element and goes to both calls below, so whatever the first
        ' call puts into it is what the second writes.
        Dim iniData As String() = {""}
        gggbol = aaプロパティ初期化_INI読出し書込み(17340, iniData)
        gmアプリ終了する = True
        gggint = zzAppIniFileOp(1, iniData)
        gggbol = aaアイコンリスト画像操作(4, Nothing)
    End Sub

    Private Sub frmMain_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles MyBase.FormClosed
        ' Fonts are released only when the game object exists; the colour data call and the op 2
        ' HDC call run in every case.
        If ooウロウロ IsNot Nothing Then gggbol = ooウロウロ.aaフォントGDI作成と破棄(2)
        gggstr = p配色データー_RW(99)
        gggbol = ⅩⅩⅩAppOwnHDC_make_del_in_AppMain_Form_Load_FormClose_もしエラーなら_End_する(2)
    End Sub

    ''' <summary>The new size is taken a moment after the last change (TimEventOn).</summary>
    Private Sub frmMain_SizeChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.SizeChanged
        ' Resizes during New, during Load, or before the game object exists are dropped.
        ' Minimizing is dropped too, so a minimized size never reaches zzAppIniFileOp in
        ' TimEventOn_Tick.
        If mNew実行中 Or mmLoading Or ooウロウロ Is Nothing Then Exit Sub
        If WindowState = FormWindowState.Minimized Then Exit Sub
        TimEventOnStr = "frmMain_SizeChanged"
        ' Switching the timer off and on restarts its interval. While an edge is dragged, each
        ' SizeChanged pushes the tick back, so TimEventOn_Tick runs once, one interval after the
        ' last change.
        TimEventOn.Enabled = False
        TimEventOn.Enabled = True
    End Sub

    Private Sub TimEventOn_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TimEventOn.Tick
        ' The timer is disabled first, so each restart from frmMain_SizeChanged yields a single
        ' tick.
        TimEventOn.Enabled = False
        If gmアプリ終了する Then Exit Sub
        Select Case TimEventOnStr
            Case "frmMain_SizeChanged"
                ' zzAppIniFileOp op 2 runs for every handled resize, before the game or the
                ' background is touched.
                gggbol = zzAppIniFileOp(2, Nothing)
                ' During a game nothing is redrawn here: gmウロウロポイポイ実行中_FormReSize is set and the
                ' game object is put in 再作成_On_frmMain_ResizeEnd mode. With no game, the
                ' background is set again at once.
                If ppゲーム実行中 Then
                    gmウロウロポイポイ実行中_FormReSize = True
                    gggbol = ooウロウロ.aa再作成モードの設定(五clsUrouroPoipoiZoom.再作成_On_frmMain_ResizeEnd)
                Else
                    gggbol = ooウロウロ.aa背景の設定(True)
                End If
                gggint = p現在のカードボックスの位置を設定()
        End Select
        ' The string is cleared so that a tick with no request behind it matches no Case.
        TimEventOnStr = ""
    End Sub

    ''' <summary>During a game the frames are drawn on the window itself: a click there is a guess.</summary>
    Private Sub frmMain_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseDown
        ' Clicks count only while a game runs and the app is not closing, and only with the left
        ' button.
        If gmアプリ終了する Or Not ppゲーム実行中 Then Exit Sub
        If e.Button <> MouseButtons.Left Then Exit Sub
        ' gmゲーム実行中_in_MouseEvent is set around the aaマウスイベント call, here and in mnuvvvおまかせ_Click.
        gmゲーム実行中_in_MouseEvent = True
        gggint = ooウロウロ.aaマウスイベント(e.X, e.Y)
        gmゲーム実行中_in_MouseEvent = False
    End Sub
#End Region

#Region "ゲームメニュー"
    Friend Sub mn1gamゲームを開始_Click(sender As Object, e As EventArgs) Handles mn1gamゲームを開始.Click
        ' A second start while ppゲーム実行中 is True is ignored.
        If gmアプリ終了する Or ppゲーム実行中 Then Exit Sub
        gggbol = ooウロウロ.aaゲームの開始()
        ' Trace: a close asked during the game was cancelled by FormClosing, which set gmアプリ終了する.
        ' This Close reaches FormClosing again, and with the flag already True it goes on to stop
        ' and save.
        If gmアプリ終了する Then Me.Close()
    End Sub

    Friend Sub mn1gamゲームストップ_Click(sender As Object, e As EventArgs) Handles mn1gamゲームストップ.Click
        gggbol = ooウロウロ.aaゲームの停止()
    End Sub

    Friend Sub mn1gameこのアプリを終了_Click(sender As Object, e As EventArgs) Handles mn1gameこのアプリを終了.Click
        Me.Close()
    End Sub

    Private Sub mn1gam基本モードDo_Click(sender As Object, e As EventArgs) Handles mn1gam基本モードDo_1.Click, mn1gam基本モードDo_2.Click, mn1gam基本モードDo_3.Click, mn1gam基本モードDo_4.Click, mn1gam基本モードDo_5.Click, mn1gam基本モードDo_6.Click, mn1gam基本モードDo_7.Click, mn1gam基本モードDo_8.Click
        ' Slot 0 holds Nothing so that an item's position equals its number. For example, a click
        ' on mn1gam基本モードDo_3 gives IndexOf 3 and sends "3" with code 17350.
        Dim m() As ToolStripMenuItem = {Nothing, mn1gam基本モードDo_1, mn1gam基本モードDo_2, mn1gam基本モードDo_3, mn1gam基本モードDo_4, mn1gam基本モードDo_5, mn1gam基本モードDo_6, mn1gam基本モードDo_7, mn1gam基本モードDo_8}
        gggstr = p基本モード_RW(17350, CStr(Array.IndexOf(m, sender)))
    End Sub

    Private Sub mn1gamカード枚数Do_Click(sender As Object, e As EventArgs) Handles mn1gamカード枚数Do_1.Click, mn1gamカード枚数Do_2.Click, mn1gamカード枚数Do_3.Click, mn1gamカード枚数Do_4.Click, mn1gamカード枚数Do_5.Click, mn1gamカード枚数Do_6.Click, mn1gamカード枚数Do_7.Click
        ' The mapping is the same as in the mode menu: mn1gamカード枚数Do_5 gives Index 5.
        Dim m() As ToolStripMenuItem = {Nothing, mn1gamカード枚数Do_1, mn1gamカード枚数Do_2, mn1gamカード枚数Do_3, mn1gamカード枚数Do_4, mn1gamカード枚数Do_5, mn1gamカード枚数Do_6, mn1gamカード枚数Do_7}
        mn1gameカード枚数指定Do_ClickCOM(Array.IndexOf(m, sender))
    End Sub

    ''' <summary>Card count item 1-7 (10 to 400 cards); below 1 the checked one. A running game deals again.</summary>
    Friend Sub mn1gameカード枚数指定Do_ClickCOM(ByVal Index As Integer)
        If gmアプリ終了する Then Exit Sub
        ' An Index of 0 or -1 assigns the current pカード枚数 to itself, which still runs the
        ' property's setter.
        If Index < 1 Then Index = ooウロウロ.pカード枚数
        ooウロウロ.pカード枚数 = Index
    End Sub

    Private Sub mn1gamミックスモードの設定_Click(sender As Object, e As EventArgs) Handles mn1gamミックスモードの設定.Click
        aaスイスイカード型設定Dlg_Load_1_Disposed_2(1, Me)
    End Sub

    ''' <summary>The mix mode dialog frmDlgModeSet (5580): op 1 shows it, op 2 forgets it.</summary>
    Friend Sub aaスイスイカード型設定Dlg_Load_1_Disposed_2(ByVal op As Integer, ByVal rOwner As Form)
        Select Case op
            Case 1
                If gmアプリ終了する Then Exit Sub
                ' Only a check result of 1 creates and shows a new dialog; any other result leaves
                ' ミックスモード設定Dlg as it is.
                If GMCOM_ダイアログモードレス表示チェック(ミックスモード設定Dlg) = 1 Then
                    ミックスモード設定Dlg = New frmDlgModeSet
                    gggint = ミックスモード設定Dlg.Public_DlgID_Set(5580)
                    ミックスモード設定Dlg.Show(rOwner)
                End If
            ' Op 2 only drops the reference. The dialog is neither closed nor disposed here, and
            ' the next op 1 passes Nothing to the check.
            Case 2
                ミックスモード設定Dlg = Nothing
        End Select
    End Sub

    ''' <summary>The modes 2-8 to mix (rモード(i) 1 = in); the mix takes effect with p基本モードのミックスモード変更実行.</summary>
    Friend Sub p基本モードのQuestOrder_設定(ByVal rモード() As Integer)
        ' p基本モードのミックスモードIDXS is an indexed property: rモード is its argument and 0 the value
        ' assigned. The event then carries p基本モードのミックスモード as it reads after that assignment.
        p基本モードのミックスモードIDXS(rモード) = 0
        gggbol = イベントgAppEventMaker.MakeEventp基本モードのミックスモードが変更されました(p基本モードのミックスモード)
    End Sub

    Private Sub mnaaa探すカードを変更_Click(sender As Object, e As EventArgs) Handles mnaaa探すカードを変更.Click
        gggbol = ooウロウロ.aa現在のカードを強制変更()
    End Sub

    Private Sub mnbbb最大化_Click(sender As Object, e As EventArgs) Handles mnbbb最大化.Click
        gggbol = ⅩForms_最大化_標準化_メニュー操作(1, Me, mnbbb最大化)
    End Sub
#End Region

#Region "オートモード"
    Private Sub mnuwwwオートモード開始_Click(sender As Object, e As EventArgs) Handles mnuwwwオートモード開始.Click
        gggbol = zzオートモードOp(0)
    End Sub

    ''' <summary>おまかせ: the program finds the card to look for and clicks it.</summary>
    Private Sub mnuvvvおまかせ_Click(sender As Object, e As EventArgs) Handles mnuvvvおまかせ.Click
        If gmアプリ終了する Or Not ppゲーム実行中 Then Exit Sub
        Dim x, y As Integer
        ' Only a result above 0 leads to a click, using the x and y that the call filled.
        If ooウロウロ.aa現在のカードと_その中のポイント_X_Y(x, y) > 0 Then
            gmゲーム実行中_in_MouseEvent = True
            ' y is moved down by mMenuHight before it goes to aaマウスイベント, which frmMain_MouseDown
            ' calls with the form's own e.X and e.Y.
            gggint = ooウロウロ.aaマウスイベント(x, y + mMenuHight)
            gmゲーム実行中_in_MouseEvent = False
        End If
    End Sub

    Private Sub timオートモード_Tick(sender As Object, e As EventArgs) Handles timオートモード.Tick
        ' While a game runs, each tick clicks just as おまかせ does; once no game runs, op 4 is sent
        ' to zzオートモードOp.
        If ppゲーム実行中 Then
            mnuvvvおまかせ_Click(Nothing, Nothing)
        Else
            gggbol = zzオートモードOp(4)
        End If
    End Sub

    Private Sub btnオートモード早く_Click(sender As Object, e As EventArgs) Handles btnオートモード早く.Click
        ' Ops to zzオートモードOp: 2 faster, 1 slower, -1 stop, 0 start from the menu.
        gggbol = zzオートモードOp(2)
    End Sub

    Private Sub btnオートモード遅く_Click(sender As Object, e As EventArgs) Handles btnオートモード遅く.Click
        gggbol = zzオートモードOp(1)
    End Sub

    Private Sub btnオートモード停止_Click(sender As Object, e As EventArgs) Handles btnオートモード停止.Click
        gggbol = zzオートモードOp(-1)
    End Sub

    Friend Function aaオートモード停止_もし実行中であれば(ByVal r原因 As String) As Boolean
        ' A visible pnlオートモード is what counts as running. When it is hidden, nothing is logged and
        ' False is returned without calling zzオートモードOp.
        If Not pnlオートモード.Visible Then Return False
        qqqqq("aaオートモード停止_もし実行中であれば " & r原因)
        Return zzオートモードOp(-1)
    End Function
#End Region

#Region "オプションメニュー"
    Friend Sub mn3optオプション設定Dlg表示_Click(sender As Object, e As EventArgs) Handles mn3optオプション設定Dlg表示.Click
        ooウロウロ.aaウロウロオプション設定Dlg_Load_1_Disposed_2(1, Me)
    End Sub

    Private Sub mn3optゲーム用カード型を設定_Click(sender As Object, e As EventArgs) Handles mn3optゲーム用カード型を設定.Click
        aaゲーム用カード型設定Dlg_Load_1_Disposed_2(1, Me)
    End Sub

    Private Sub mn3optサウンド設定Dlg表示_Click(sender As Object, e As EventArgs) Handles mn3optサウンド設定Dlg表示.Click
        ooウロウロ.mn3optサウンド設定Dlg_Load_1_Disposed_2(1, Me)
    End Sub

    Private Sub mn3opt色とフォントの設定_Click(sender As Object, e As EventArgs) Handles mn3opt色とフォントの設定.Click
        aa色とフォントの設定Dlg_Load_1_Disposed_2(1, Me)
    End Sub

    ''' <summary>The colour and font dialog frmDlgColorFontSet (5582): op 1 shows it, op 2 forgets it.</summary>
    Friend Sub aa色とフォントの設定Dlg_Load_1_Disposed_2(ByVal op As Integer, ByVal rOwner As Form)
        Select Case op
            Case 1
                If gmアプリ終了する Then Exit Sub
                If GMCOM_ダイアログモードレス表示チェック(色とフォントの設定Dlg) = 1 Then
                    色とフォントの設定Dlg = New frmDlgColorFontSet
                    gggstr = p配色データー_RW(336998)
                End If
            Case 2
                色とフォントの設定Dlg = Nothing
        End Select
    End Sub

    Private Sub mn3optユーザーカードの編集_Click(sender As Object, e As EventArgs) Handles mn3optユーザーカードの編集.Click
        If gmアプリ終了する Then Exit Sub
        If GMCOM_ダイアログモードレス表示チェック(ooユーザカード作成) = 1 Then
            ooユーザカード作成 = New 四frmDlgUserCardMake
            ooユーザカード作成.Show(Me)
        End If
    End Sub

    Private Sub mn3optアイコンモードのアイコン設定_Click(sender As Object, e As EventArgs) Handles mn3optアイコンモードのアイコン設定.Click
        If gmアプリ終了する Then Exit Sub
        アイコン設定Dlg = New frmDlgIconList
        gggbol = アイコン設定Dlg.aaダイアログShow1(Me, 5587, "アイコンモードのアイコン設定")
        アイコン設定Dlg.Dispose()
        アイコン設定Dlg = Nothing
    End Sub
#End Region

#Region "背景画像メニュー"
    Private Sub mn5ゲーム背景画像の切り替え時間間隔Do_Click(sender As Object, e As EventArgs) Handles mn5ゲーム背景画像の切り替え時間間隔Do_1.Click, mn5ゲーム背景画像の切り替え時間間隔Do_2.Click, mn5ゲーム背景画像の切り替え時間間隔Do_3.Click, mn5ゲーム背景画像の切り替え時間間隔Do_4.Click, mn5ゲーム背景画像の切り替え時間間隔Do_5.Click
        Dim m() As ToolStripMenuItem = {Nothing, mn5ゲーム背景画像の切り替え時間間隔Do_1, mn5ゲーム背景画像の切り替え時間間隔Do_2, mn5ゲーム背景画像の切り替え時間間隔Do_3, mn5ゲーム背景画像の切り替え時間間隔Do_4, mn5ゲーム背景画像の切り替え時間間隔Do_5}
        ' Items 1-5 map to 1-5, the same way as in the other menu groups.
        gggstr = ooウロウロ.mn5ゲーム背景画像の切り替え時間間隔Do_COM_Click(Array.IndexOf(m, sender))
    End Sub

    Private Sub mn5ゲーム背景画像を次の画像に切り替え_Click(sender As Object, e As EventArgs) Handles mn5ゲーム背景画像を次の画像に切り替え.Click
        gggbol = ooウロウロ.pゲーム背景画像の切り替え_次の画像に_強制的に()
    End Sub

    Private Sub mn5ゲーム背景画像を表示する_Click(sender As Object, e As EventArgs) Handles mn5ゲーム背景画像を表示する.Click
        ooウロウロ.pゲーム背景画像を表示BOOL = Not ooウロウロ.pゲーム背景画像を表示BOOL
    End Sub

    Friend Sub mn5背景画像のファイルを設定_Click(sender As Object, e As EventArgs) Handles mn5背景画像のファイルを設定.Click
        If gmアプリ終了する Then Exit Sub
        gggbol = ooウロウロ.DlgFileゲーム用.aaファイル画像DlgShow(Me)
    End Sub

    Private Sub mn5背景画像の動かし方_Click(sender As Object, e As EventArgs) Handles mn5背景画像の動かし方.Click
        ooウロウロ.aa背景画像ユラユラ設定Dlg_Load_1_Disposed_2(1, Me)
    End Sub
#End Region

#Region "ヘルプメニュー"
    Private Sub mn9help使用方法アプリ専用_Click(sender As Object, e As EventArgs) Handles mn9help使用方法アプリ専用.Click
        Dim w As New 四frmHelpWnd
        w.aaHelpWndShow(Me, "", GMCOMアプリフォルダ("\") & gcHelpFile, GMCOMアプリフォルダ("\") & gcHelpFileFONTcss)
    End Sub

    Private Sub mn9help使用方法Webブラウザ_Click(sender As Object, e As EventArgs) Handles mn9help使用方法Webブラウザ.Click
        gggbol = ⅩFileRunOrFolderShow(CInt(Handle), 0, GMCOMアプリフォルダ("\") & gcHelpFile)
    End Sub

    Private Sub mn9helpバージョン情報_Click(sender As Object, e As EventArgs) Handles mn9helpバージョン情報.Click
        ' Using disposes the About box once AboutBoxShow returns.
        Using w As New 四frmDlgAbout
            w.AboutBoxShow(Me)
        End Using
    End Sub
#End Region

End Class
