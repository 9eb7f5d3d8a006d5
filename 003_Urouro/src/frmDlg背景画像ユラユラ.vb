' Runs a modeless settings dialog whose eight list boxes and reset button are filled, reset and
' interpreted by whichever owner handles its three aaa events, so the form itself only forwards
' control references and an op code. Two flags gate the event flow: mNew実行中 stays True until Load
' starts, and mLoading is raised during setup and around every programmatic selection change so
' the shared SelectedIndexChanged handler does not echo them back to the owner. Application-wide
' events from gAppEventMaker keep the list box, menu states and the color panel in step with the
' main form. Colors chosen in the o色見本 picker are written back to frmMain on mouse-up.
Imports System.Runtime.CompilerServices
Imports Urouro.AppBas.gmアプリ固有クラス

Public Class frmDlg背景画像ユラユラ
    ''' <summary>
    ''' True only until Load begins; with mLoading it blocks user-action handlers that fire while
    ''' the designer is still building the form.
    ''' </summary>
    Private mNew実行中 As Boolean = True
    Private mMe_gmDlgID As Integer = 0
    ''' <summary>
    ''' Set True around initialization and programmatic SelectedIndex writes so
    ''' lst背景画像を表示_SelectedIndexChanged, btn規定値に戻す_Click and the color handler return early.
    ''' </summary>
    Private mLoading As Boolean = True

    ''' <summary>
    ''' Declared WithEvents so the handlers in the 反映 region attach when Load assigns gAppEventMaker
    ''' and detach when Disposed sets it to Nothing.
    ''' </summary>
    Private WithEvents イベントgAppEventMaker As 五clsEventMaker

    ''' <summary>
    ''' Raised by no member shown in this class; the close decision in イベントgAppEventMaker_フォームの表示と消去
    ''' goes through GMCOM_Dlgs… instead.
    ''' </summary>
    Public Event aaa他のウインドウが表示あるいは非表示になりました(ByVal rMe_gmDlgID As Integer, ByVal r表示変更ウインドウID As Integer, ByVal r表示True消去False As Boolean, ByRef wRet_rMe_gmDlgIDウインドウを消去しなさい As Boolean)
    ''' <summary>
    ''' The owner must set wIsOK True for Load to continue; op code 0 requests full setup, while 1
    ''' to 8 (as used by the timer handler) target a single list.
    ''' </summary>
    Public Event aaaコントロールの初期化をしてください(ByRef wIsOK As Boolean, ByRef wMe_gmDlgID As Integer, ByVal OpCode_All_0__or__SelectOnly_1_to_8 As Integer, ByRef wlst背景画像の切り替え As System.Windows.Forms.ListBox, ByRef wlst背景画像の明るさ As System.Windows.Forms.ListBox, ByRef wlst移動モード As System.Windows.Forms.ListBox, ByRef wlstズーム比率 As System.Windows.Forms.ListBox, ByRef wlst移動比率 As System.Windows.Forms.ListBox, ByRef wlst変化スピード As System.Windows.Forms.ListBox, ByRef wlst変化スピード倍数 As System.Windows.Forms.ListBox, ByRef wlst背景画像を表示 As System.Windows.Forms.ListBox, ByRef wbtn規定値に戻す As Button)
    Public Event aaaコントロールの選択状態が変更されました(ByRef wIsOK As Boolean, ByVal OpCode_1_to_8 As Integer, ByRef r1_lst背景画像の切り替え As System.Windows.Forms.ListBox, ByRef r2_lst背景画像の明るさ As System.Windows.Forms.ListBox, ByRef r3_lst移動モード As System.Windows.Forms.ListBox, ByRef r4_lstズーム比率 As System.Windows.Forms.ListBox, ByRef r5_lst移動比率 As System.Windows.Forms.ListBox, ByRef r6_lst変化スピード As System.Windows.Forms.ListBox, ByRef r7_lst変化スピード倍数 As System.Windows.Forms.ListBox, ByRef r8_lst背景画像を表示 As System.Windows.Forms.ListBox, ByRef wbtn規定値に戻す As Button)
    Public Event aaaコントロールに規定値を設定してください(ByRef wIsOK As Boolean, ByRef wMe_gmDlgID As Integer, ByRef wlst背景画像の切り替え As System.Windows.Forms.ListBox, ByRef wlst背景画像の明るさ As System.Windows.Forms.ListBox, ByRef wlst移動モード As System.Windows.Forms.ListBox, ByRef wlstズーム比率 As System.Windows.Forms.ListBox, ByRef wlst移動比率 As System.Windows.Forms.ListBox, ByRef wlst変化スピード As System.Windows.Forms.ListBox, ByRef wlst変化スピード倍数 As System.Windows.Forms.ListBox, ByRef wlst背景画像を表示 As System.Windows.Forms.ListBox, ByRef wbtn規定値に戻す As Button)

    Private WithEvents o色見本 As 五clsColorSetUa = Nothing
    ''' <summary>
    ''' While True, OnCboxColorChanged is ignored, so color values pushed into the picker from code
    ''' are not written back to frmMain.
    ''' </summary>
    Private flg_o色見本Loading As Boolean = True

    ''' <summary>
    ''' Returns False when no ini object exists, otherwise delegates to the shared size-and-position
    ''' routine with mode 0 load, 1 query-unload, 2 resize or 3 save, under the fixed key "3840".
    ''' </summary>
    Private Function zzAppIniFileOp(ByVal Load_0_QueryUnload_1_Resize_2_DoIniSave_3 As Long) As Boolean
        If gggAppIniFile Is Nothing Then Return False

        Return gggAppIniFile.aaAppIniFileOp_フォームサイズと位置だけ_共通処理(
                            Load_0_QueryUnload_1_Resize_2_DoIniSave_3, Me, "3840")
    End Function
    '*********************************
    '*
    '**********************************
    Private Sub frmDlg背景画像ユラユラ_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        イベントgAppEventMaker = gAppEventMaker
        ' Cleared first so the init event and later handlers are no longer blocked by the
        ' constructor flag, while mLoading still suppresses selection echoes.
        Me.mNew実行中 = False
        Me.mLoading = True

        Dim l_Ret As Boolean = False
        RaiseEvent aaaコントロールの初期化をしてください(l_Ret, mMe_gmDlgID, 0, lst背景画像の切り替え, lst背景画像の明るさ, lst移動モード, lstズーム比率, lst移動比率, lst変化スピード, lst変化スピード倍数, lst背景画像を表示, btn規定値に戻す)

        ' l_Ret is only True if an owner handled the init event and accepted; with no handler
        ' attached the dialog shows a message and closes.
        If l_Ret Then


            '********************************************************

            o色見本 = New 五clsColorSetUa(flg_o色見本Loading, Me.pnlColorBox,
                                        0, 24, 220, 220, True, 五clsColorSetUa.EnmCboxMainPich.Pich3,
                                        五clsColorSetUa.EnmGradationBoxSize.GBS3,
                                        五clsColorSetUa.EnmCboxGradationType.g2,
                                        五clsColorSetUa.EnmFrameWidth.FRMW3,
                                        五clsColorSetUa.EnmOutSideLineWidth.OSLW3,
                                        ColorTranslator.ToOle(Color.Blue),
                                        12632256)


            '********************************************************


            gggbol = zzColorBoxShowHide()

            ' Cleared only after the lists are filled and the color panel placed, so those setup
            ' writes never reach the owner.
            Me.mLoading = False

            '**************'位置とサイズの復元がここ***********************
            If Not zzAppIniFileOp(0) Then
                ' Fallback placement when no ini object exists or the restore reports failure.
                gggint = ⅩFormMove(1220, Me, False, 0, 0, 0, 0, 0, False, Nothing)
            End If
            '********************************************************


            '***1)*****************アイコンをコピーし、タイトルをセットする
            gggbol = ⅩForm_OwnerSet_IconSet_TextSet(Me, "", Owner)
            '*********************************************************


            '4)***************フォームの表示、終了を通知する。呼び出すことによって、コントロールが有効になる。

            MyBase.Show() '*** 追加 2007/05/27 *******

            'イベント　モデルレス消去
            gggbol = イベントgAppEventMaker.MakeEventフォームの表示消去(mMe_gmDlgID, True)

            ' Must follow MyBase.Show: the handler returns early when the form is not Visible, so
            ' calling it earlier would skip the initial sync of the display list and enabled
            ' states.
            Call イベントgAppEventMaker_MakeEventゲーム背景画像の表示ONOFF(gmアプリ固有クラス.pゲーム背景画像を表示BOOL)
            '*********************************************************

        Else
            ⅩMsgBox_OK_情報("四frmDlgスイスイユラユラ() 内でエラーが発生しました。")
            ' Hidden first so the FormClosing step below skips the resize-save branch for a window
            ' that never appeared.
            Me.Visible = False
            Me.Close()
        End If

    End Sub
    '**************************************
    '*
    '*
    '*************************************
    Private Sub frmDlg背景画像ユラユラ_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing


        ' The picker is disposed before size and position are written and before the hide
        ' notification goes out.
        If o色見本 IsNot Nothing Then o色見本.Dispose()

        If Me.Visible Then
            ' Size and position are recorded with mode 2 only while the window is still showing,
            ' then mode 1 runs in every case.
            gggint = zzAppIniFileOp(2)
        End If
        gggint = zzAppIniFileOp(1) '2010 08

        ' Re-fetched because Disposed clears the field and Close may reach here after a failed
        ' Load.
        If イベントgAppEventMaker Is Nothing Then イベントgAppEventMaker = gAppEventMaker
        gggbol = イベントgAppEventMaker.MakeEventフォームの表示消去(mMe_gmDlgID, False)

    End Sub

    Private Sub mnu閉じる_Click(sender As Object, e As EventArgs) Handles mnu閉じる.Click
        Me.Close()
    End Sub

    '**************************************
    '*
    '*
    '*************************************
    Private Sub frmDlg背景画像ユラユラ_Disposed(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Disposed
        イベントgAppEventMaker = Nothing
        ' Mode 2 of the owner routine, called once the form is gone; the Nothing argument carries
        ' no form.
        gmアプリ固有クラス.aa背景画像ユラユラ設定Dlg_Load_1_Disposed_2(2, Nothing) ''☆クラス内にのみ存在している編集用変数をクリアする
    End Sub

    ''' <summary>
    ''' Each time the panel becomes visible, the picker is reloaded from frmMain's current
    ''' background color under the loading flag, so showing the panel never fires a color
    ''' write-back.
    ''' </summary>
    Private Sub pnlColorBox_VisibleChanged(sender As Object, e As EventArgs) Handles pnlColorBox.VisibleChanged

        If pnlColorBox.Visible AndAlso o色見本 IsNot Nothing Then '開かれたとき ＦＯＣＵＳした時に開く とか
            flg_o色見本Loading = True
            o色見本.CboxCurMainColor = My.Forms.frmMain.p配色データー背景色
            flg_o色見本Loading = False
        End If

    End Sub
    '*************************************************************
    '*背景色を変更します
    '*************************************************************
    Private Function zzColorBoxShowHide() As Boolean

        Dim l_ColorSelectOn_Invisible As Boolean

        ' Index 1 of the display list means painting with a solid color, the only case where the
        ' picker panel is wanted.
        l_ColorSelectOn_Invisible = (lst背景画像を表示.SelectedIndex = 1) '1 = 色で塗る

        ' Hidden panels are also moved to x 1000, beyond the dialog's visible area; shown ones sit
        ' at x 182.
        pnlColorBox.Left = IIf(l_ColorSelectOn_Invisible, 182, 1000)
        pnlColorBox.Visible = l_ColorSelectOn_Invisible

        Return True

    End Function

    Private Sub mn1gamゲームを開始_Click(sender As Object, e As EventArgs) Handles mn1gamゲームを開始.Click
        My.Forms.frmMain.mn1gamゲームを開始_Click(Nothing, Nothing)
    End Sub

    Private Sub mn1gamゲームストップ_Click(sender As Object, e As EventArgs) Handles mn1gamゲームストップ.Click
        My.Forms.frmMain.mn1gamゲームストップ_Click(Nothing, Nothing)
    End Sub

    Private Sub mn1gamこのアプリを終了_Click(sender As Object, e As EventArgs) Handles mn1gamこのアプリを終了.Click

        If ⅩMsgBox_アプリ終了しますか("ウロウロ") Then
            My.Forms.frmMain.mn1gameこのアプリを終了_Click(Nothing, Nothing)
        End If

    End Sub

    Private Sub mn1gam背景画像のファイルを設定_Click(sender As Object, e As EventArgs) Handles mn1gam背景画像のファイルを設定.Click
        My.Forms.frmMain.mn5背景画像のファイルを設定_Click(Nothing, Nothing)
    End Sub

    Private Sub mn3optオプション設定Dlg表示_Click(sender As Object, e As EventArgs) Handles mn3optオプション設定Dlg表示.Click
        My.Forms.frmMain.mn3optオプション設定Dlg表示_Click(Nothing, Nothing)
    End Sub

    Private Sub mnu次の画像に切り替え_Click(sender As Object, e As EventArgs) Handles mnu次の画像に切り替え.Click
        ' Ignored during setup so a menu click cannot force an image switch before the owner has
        ' filled the lists.
        If Not Me.mLoading Then gggbol = My.Forms.frmMain.ooウロウロ.pゲーム背景画像の切り替え_次の画像に_強制的に()
    End Sub

#Region "コントロール制御"

    '******************************************************************************************************************************************************
    '*★★ コントロールを統括
    '*　規定値に戻すをクリックしたとき
    '******************************************************************************************************************************************************
    Private Sub btn規定値に戻す_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn規定値に戻す.Click

        If mLoading Or mNew実行中 Then Return

        Dim l_Ret As Boolean = False
        ' l_Ret is not read afterwards; any effect on the lists depends on the owner's handler.
        RaiseEvent aaaコントロールに規定値を設定してください(l_Ret, mMe_gmDlgID, lst背景画像の切り替え, lst背景画像の明るさ, lst移動モード, lstズーム比率, lst移動比率, lst変化スピード, lst変化スピード倍数, lst背景画像を表示, btn規定値に戻す)

        '***これではただコントロールに通知しているだけで実際の値は設定していない***

    End Sub

    '******************************************************************************************************************************************************
    '*★★　オーナー側でいずれかのコントロールの選択インデックスが変更されたとき
    '******************************************************************************************************************************************************
    Private Sub lst背景画像を表示_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lst変化スピード.SelectedIndexChanged, lst移動比率.SelectedIndexChanged, lstズーム比率.SelectedIndexChanged, lst移動モード.SelectedIndexChanged, lst背景画像の切り替え.SelectedIndexChanged, lst背景画像の明るさ.SelectedIndexChanged, lst変化スピード倍数.SelectedIndexChanged, lst背景画像を表示.SelectedIndexChanged

        If mLoading Or mNew実行中 Then Return

        ' Maps the sender to its op code, e.g. lst移動モード gives 3 and lst背景画像を表示 gives 8; any other
        ' sender yields 0 and is dropped below.
        Dim l_OpCode_1_to_8 As Integer = IIf(sender Is lst背景画像を表示, 8, IIf(sender Is lst背景画像の切り替え, 1, IIf(sender Is lst背景画像の明るさ, 2, IIf(sender Is lst移動モード, 3, IIf(sender Is lstズーム比率, 4, IIf(sender Is lst移動比率, 5, IIf(sender Is lst変化スピード, 6, IIf(sender Is lst変化スピード倍数, 7, 0))))))))

        If l_OpCode_1_to_8 = 0 Then
            Exit Sub
        End If

        Dim l_Ret As Boolean = False

        RaiseEvent aaaコントロールの選択状態が変更されました(l_Ret, l_OpCode_1_to_8, lst背景画像の切り替え, lst背景画像の明るさ, lst移動モード, lstズーム比率, lst移動比率, lst変化スピード, lst変化スピード倍数, lst背景画像を表示, btn規定値に戻す)


        ' Only an accepted change to the display list (op code 8) can move the color panel; e.g.
        ' choosing index 1 there shows the panel at x 182.
        If l_Ret = False OrElse l_OpCode_1_to_8 <> 8 Then Return '============================================>> 終わる

        gggbol = zzColorBoxShowHide()


    End Sub

#End Region

#Region "配色変更の指示"


    Private Sub o色見本_OnColorChanged(ByVal rCurMainColor As Integer, ByVal rCurColor As Integer, ByVal rChangeMode As 五clsColorSetUa.EnmColorChangeMode, ByVal rEventMouseUp As Boolean) Handles o色見本.OnCboxColorChanged
        If mLoading Then Exit Sub
        If o色見本 Is Nothing Then Exit Sub
        If flg_o色見本Loading Then Exit Sub

        ' A negative value is the picker's error result and is never stored.
        If rCurColor < 0 Then Exit Sub 'GbarColorでエラーの場合

        ' Intermediate colors while dragging are ignored; only the mouse-up value is stored in
        ' frmMain and the background refreshed.
        If rEventMouseUp Then
            My.Forms.frmMain.p配色データー背景色 = rCurColor
            gggbol = My.Forms.frmMain.frmMain_Refresh_BackColor() '必ず
        End If

    End Sub


#End Region

#Region "【反映】プロパティに設定した値をシステムに反映させる"

    Private Sub イベントgAppEventMaker_MakeEventゲーム背景画像の表示ONOFF(ByVal r画像表示OnOff As Boolean) Handles イベントgAppEventMaker.ゲーム背景画像の表示ONOFF

        ' Skips work while the application is exiting or the window is hidden, because a closing
        ' window cannot safely be read.
        If gmアプリ終了する OrElse Not Me.Visible Then Return 'ウインドウが閉じられたときにイベントを拾うと.Visibleにアクセスできないから

        mLoading = True '処理しない
        ' On maps to index 0, off to index 1; written under mLoading so no op code 8 event goes
        ' back to the owner.
        lst背景画像を表示.SelectedIndex = IIf(r画像表示OnOff, 0, 1)
        mLoading = False

        ' When images are off, the seven image lists and both image menus are disabled; the
        ' display list itself stays enabled so the user can turn images back on.
        Dim l_Enb = (lst背景画像を表示.SelectedIndex <> 1)
        lst背景画像の切り替え.Enabled = l_Enb
        lst背景画像の明るさ.Enabled = l_Enb
        lst移動モード.Enabled = l_Enb
        lstズーム比率.Enabled = l_Enb
        lst移動比率.Enabled = l_Enb
        lst変化スピード.Enabled = l_Enb
        lst変化スピード倍数.Enabled = l_Enb

        mn1gam背景画像のファイルを設定.Enabled = l_Enb
        mnu次の画像に切り替え.Enabled = l_Enb

        gggbol = zzColorBoxShowHide()

    End Sub

    Private Sub イベントgAppEventMaker_ゲーム開始と停止(ByVal r開始True停止False As Boolean, ByRef wOptionRetStr As String) Handles イベントgAppEventMaker.ゲーム開始と停止

        If gmアプリ終了する OrElse Not Me.Visible Then Return

        mn1gamゲームを開始.Enabled = Not r開始True停止False
        mn1gamゲームストップ.Enabled = r開始True停止False

    End Sub

    ''' <summary>
    ''' Closes itself when the shared rule says so, refreshes the start/stop menus when the notice
    ''' concerns this dialog, and always recomputes the two dialog-launch menus from the current
    ''' visibility registry afterwards.
    ''' </summary>
    Private Sub イベントgAppEventMaker_フォームの表示と消去(ByVal rフォーム名ID As Integer, ByVal r表示True消去False As Boolean) Handles イベントgAppEventMaker.フォームの表示と消去

        If gmアプリ終了する OrElse Not Me.Visible Then Return

        If GMCOM_Dlgs他のウインドウの表示_非表示イベントで_rMe_ウインドウを消去しなさい(mMe_gmDlgID, rフォーム名ID, r表示True消去False) Then

            mnu閉じる_Click(Nothing, Nothing)

        ElseIf rフォーム名ID = mMe_gmDlgID Then
            イベントgAppEventMaker_ゲーム開始と停止(ppゲーム実行中, "")

        ElseIf rフォーム名ID = 5540 Then
            mn1gam背景画像のファイルを設定.Enabled = Not r表示True消去False
            mnu次の画像に切り替え.Enabled = Not r表示True消去False

        End If
        ' Runs after every branch, so the 5540 branch's setting of this menu is replaced by the
        ' state read back from the registry.
        mn1gam背景画像のファイルを設定.Enabled = Not イベントgAppEventMaker.フォームの表示消去_設定と取得(0, 5540, False)
        mn3optオプション設定Dlg表示.Enabled = Not イベントgAppEventMaker.フォームの表示消去_設定と取得(0, 5583, False)
    End Sub


    Private Sub イベントgAppEventMaker_画像切り替えタイマーのオンオフ(ByRef rEventOwner As Integer, ByRef rTimerOnOff As Boolean, ByRef wRetVal As Boolean) Handles イベントgAppEventMaker.画像切り替えタイマーのオンオフ

        ' The event's ByRef arguments are neither read nor set; the handler only has the owner
        ' refresh the first list (op code 1) while mLoading hides the resulting selection changes.
        Dim l_Ret As Boolean = False
        mLoading = True
        RaiseEvent aaaコントロールの初期化をしてください(l_Ret, Nothing, 1, lst背景画像の切り替え, lst背景画像の明るさ, lst移動モード, lstズーム比率, lst移動比率, lst変化スピード, lst変化スピード倍数, lst背景画像を表示, btn規定値に戻す)
        ' Forced back to False regardless of its earlier value.
        mLoading = False

    End Sub
    Private Sub イベントgAppEventMaker_背景画像の明るさが変更された後の処理(ByVal r明るさ実効値 As Single, ByVal rListIndex As Integer, ByRef w処理しました As Boolean) Handles イベントgAppEventMaker.背景画像の明るさが変更された後の処理

        ' The brightness list is moved to the index chosen elsewhere without raising op code 2
        ' back to the owner, and the caller is told it was handled.
        mLoading = True
        lst背景画像の明るさ.SelectedIndex = rListIndex
        mLoading = False
        w処理しました = True
    End Sub
#End Region

End Class
