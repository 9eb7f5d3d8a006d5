' Option dialog for card display settings and three game colors, writing each change straight into
' gmアプリ固有クラス. On Load it raises an event so the owner fills the five list boxes and supplies the
' dialog ID, then snapshots their indices and the three colors and builds a 五clsColorSetUa swatch.
' Every list box or swatch change updates the shared settings object and calls zzEnabledSet, which
' enables mnuすべて元に戻す when any value differs from the snapshot and mnu規定値にリセット when any differs
' from its DEF value. Show/hide notifications from the app-wide event maker can close the dialog.
Option Explicit On

Public Class 四frmDlgOptionSTD
    ''' <summary>
    ''' The handler must set wIsOK to True and fill the passed list boxes and wMe_gmDlgID; if wIsOK
    ''' stays False, Load shows an error and closes the form.
    ''' </summary>
    Public Event 標準オプション設定Dlgの初期化をしてください(ByRef wIsOK As Boolean, ByRef wMe_gmDlgID As Integer,
                                                                                                    ByRef wlstカード一致で反転表示 As ListBox,
                                                                                                    ByRef wlstカード移動の軌跡を残す As ListBox,
                                                                                                    ByRef wlst背景の明るさ As ListBox,
                                                                                                    ByRef wlst枠の太さ As ListBox,
                                                                                                    ByRef wlstカードスピード As ListBox)
    ''' <summary>
    ''' True from field initialisation until Load starts, so SelectedIndexChanged events raised
    ''' inside InitializeComponent exit before touching the shared settings.
    ''' </summary>
    Private mNew実行中 As Boolean = True

    Private mMe_gmDlgID As Integer = 0
    ''' <summary>
    ''' True only while the owner fills the list boxes, so the selections it makes are not written
    ''' back as user changes.
    ''' </summary>
    Private mDlgLoading As Boolean = False

    ''' <summary>
    ''' This and the following mlst fields hold the list box indices captured at Load;
    ''' zzResEtData(True) restores them and zzEnabledSet compares against them.
    ''' </summary>
    Private mlstカード一致で反転表示 As Integer


    Private mlstカード移動の軌跡を残す As Integer


    Private mlst背景の明るさ As Integer


    Private mlst枠の太さ As Integer


    Private mlstカードスピード As Integer

    ''' <summary>
    ''' Colors supplied by カラーデーターをください at Load, used as the restore snapshot in the same way as the
    ''' mlst fields.
    ''' </summary>
    Private mp配色枠標準 As Integer
    Private mp配色枠ドラッグ As Integer
    Private mp配色背景 As Integer

    Public Event カラーデーターをください(ByRef wmp配色枠標準 As Integer, ByRef wmp配色枠ドラッグ As Integer, ByRef wmp配色背景 As Integer)

    Public Event 他のウインドウが表示あるいは非表示になりました(ByVal rMe_gmDlgID As Integer, ByVal r表示変更ウインドウID As Integer, ByVal r表示True消去False As Boolean, ByRef wRet_rMe_gmDlgIDウインドウを消去しなさい As Boolean)

    Private WithEvents o色見本 As 五clsColorSetUa = Nothing
    ''' <summary>
    ''' Starts True and is handed to the 五clsColorSetUa constructor; while it is True, swatch
    ''' callbacks and lstカラー設定_SelectedIndexChanged_COM do nothing.
    ''' </summary>
    Private flg_o色見本Loading As Boolean = True

    Private WithEvents イベントgAppEventMaker As 五clsEventMaker


    ''' <summary>
    ''' Returns False when no ini object exists; otherwise delegates the size-and-position operation
    ''' for key "2531" with the mode code named by the parameter: Load uses 0, FormClosing uses 2
    ''' then 1.
    ''' </summary>
    Private Function zzAppIniFileOp(ByVal Load_0_QueryUnload_1_Resize_2_DoIniSave_3 As Long) As Boolean
        If (gggAppIniFile Is Nothing) Then Return False
        zzAppIniFileOp = gggAppIniFile.aaAppIniFileOp_フォームサイズと位置だけ_共通処理(Load_0_QueryUnload_1_Resize_2_DoIniSave_3, Me, "2531")
    End Function

    Public Sub New()
        ' この呼び出しはデザイナーに必要です。
        mNew実行中 = True
        InitializeComponent()
        ' InitializeComponent() 呼び出しの後で初期化を追加します。
    End Sub

    Private Sub 四frmDlgOptionSTD_Load(sender As Object, e As EventArgs) Handles Me.Load
        イベントgAppEventMaker = gAppEventMaker
        ' Cleared here, after the event maker is attached, so list box handlers may act from now
        ' on.
        mNew実行中 = False

        mDlgLoading = True
        Dim wIsOK As Boolean
        RaiseEvent 標準オプション設定Dlgの初期化をしてください(wIsOK, mMe_gmDlgID,
               lstカード一致で反転表示,
               lstカード移動の軌跡を残す,
               lst背景の明るさ,
               lst枠の太さ,
               lstカードスピード)
        If wIsOK = False Then
            ⅩMsgBox_OK_情報("四frmDlgOptionSTD_Load() 内でエラーが発生しました。")
            Me.Close()
            Exit Sub
        End If

        ' Read after the owner has set the selections, so the snapshot reflects the settings in
        ' force when the dialog opened.
        mlstカード一致で反転表示 = lstカード一致で反転表示.SelectedIndex
        mlstカード移動の軌跡を残す = lstカード移動の軌跡を残す.SelectedIndex
        mlst背景の明るさ = lst背景の明るさ.SelectedIndex
        mlst枠の太さ = lst枠の太さ.SelectedIndex
        mlstカードスピード = lstカードスピード.SelectedIndex

        RaiseEvent カラーデーターをください(mp配色枠標準, mp配色枠ドラッグ, mp配色背景)

        ' Called before mDlgLoading is cleared; zzEnabledSet checks only mNew実行中, so both menus
        ' already get their correct state.
        gggbol = zzEnabledSet()
        mDlgLoading = False
        ' When no saved size and position could be applied, the form is placed with ⅩFormMove
        ' instead.
        If zzAppIniFileOp(0&) = False Then
            gggint = ⅩFormMove(1220, Me, False, 0, 0, 0, 0, 0, False, Nothing)
        End If
        o色見本 = New 五clsColorSetUa(flg_o色見本Loading, Me, 262, 135, 200, 200, True, 五clsColorSetUa.EnmCboxMainPich.Pich3,
                                                                               五clsColorSetUa.EnmGradationBoxSize.GBS3,
                                                                                  五clsColorSetUa.EnmCboxGradationType.g2,
                                                                                      五clsColorSetUa.EnmFrameWidth.FRMW3,
                                                                                         五clsColorSetUa.EnmOutSideLineWidth.OSLW3,
                                                                                                         &HFF0000,
                                                                                                         &HC0C0C0)
        ' Setting index 0 raises the change event; the explicit call below also covers the case
        ' where the index was already 0 and no event fires, so the swatch always shows the first
        ' color slot.
        lstカラー設定.SelectedIndex = 0
        lstカラー設定_SelectedIndexChanged(Nothing, Nothing)

        gggbol = ⅩForm_OwnerSet_IconSet_TextSet(Me, "", Owner)
        ' Announces this dialog as shown; FormClosing makes the matching hidden announcement.
        gggbol = イベントgAppEventMaker.MakeEventフォームの表示消去(mMe_gmDlgID, True)
    End Sub
    Private Sub mnu閉じる_Click(sender As Object, e As EventArgs) Handles mnu閉じる.Click
        Me.Close()
    End Sub

    Private Sub 四frmDlgOptionSTD_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If o色見本 IsNot Nothing Then o色見本.Dispose()

        ' The resize-mode save runs only while the form is still visible, before the mode 1 close
        ' save.
        If (Me.Visible = True) Then
            gggint = zzAppIniFileOp(2&)
        End If
        gggint = zzAppIniFileOp(1&)
        ' Re-attaches the event maker if it is Nothing, so the hidden announcement below can
        ' always be raised.
        If (イベントgAppEventMaker Is Nothing) Then
            イベントgAppEventMaker = gAppEventMaker
        End If
        gggbol = イベントgAppEventMaker.MakeEventフォームの表示消去(mMe_gmDlgID, False)
    End Sub
    Private Sub 四frmDlgOptionSTD_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
    End Sub
    Private Sub 四frmDlgOptionSTD_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        qqqqq("四frmDlgOptionSTD_Disposed")
        イベントgAppEventMaker = Nothing
        ' Mode 2 tells the application class that the dialog has been disposed.
        gmアプリ固有クラス.mn3optオプション設定Dlg_Load_1_Disposed_2(2, Nothing)
    End Sub

    ''' <summary>
    ''' Each list box handler follows the same pattern: skip while constructing or loading, write
    ''' the new selection into gmアプリ固有クラス, then refresh the menu states.
    ''' </summary>
    Private Sub lstカード一致で反転表示_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstカード一致で反転表示.SelectedIndexChanged
        If mNew実行中 Then Exit Sub
        If mDlgLoading Then Exit Sub
        With gmアプリ固有クラス
            .pカード一致で反転する = lstカード一致で反転表示.SelectedIndex
            gggbol = zzEnabledSet()
        End With
    End Sub
    Private Sub lstカード移動の軌跡を残す_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstカード移動の軌跡を残す.SelectedIndexChanged
        If mNew実行中 Then Exit Sub
        If mDlgLoading Then Exit Sub
        gmアプリ固有クラス.pカード移動の軌跡を残す = lstカード移動の軌跡を残す.SelectedIndex
        gggbol = zzEnabledSet()
    End Sub

    Private Sub lstカードスピード_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstカードスピード.SelectedIndexChanged
        If mNew実行中 Then Exit Sub
        If mDlgLoading Then Exit Sub
        gmアプリ固有クラス.pカードスピードListBoxから読出し(lstカードスピード)
        gggbol = zzEnabledSet()
    End Sub

    Private Sub lst背景の明るさ_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lst背景の明るさ.SelectedIndexChanged
        If mNew実行中 Then Exit Sub
        If mDlgLoading Then Exit Sub
        ' The main window is redrawn only when the brightness change is reported as applied.
        If gmアプリ固有クラス.aa背景の明るさを変更する(lst背景の明るさ) Then
            frmMain.aa_もしゲーム実行中ならば再描画(3, 0, True)
            gggbol = zzEnabledSet()
        End If
    End Sub

    Private Sub lst枠の太さ_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lst枠の太さ.SelectedIndexChanged
        If mNew実行中 Then Exit Sub
        If mDlgLoading Then Exit Sub
        gmアプリ固有クラス.pカードサイズ枠の太さListBoxから読出し(lst枠の太さ)
        ' Unlike brightness, a frame width change always requests a redraw.
        frmMain.aa_もしゲーム実行中ならば再描画(3, 2, False)
        gggbol = zzEnabledSet()
    End Sub
    Private Sub lstカラー設定_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstカラー設定.SelectedIndexChanged
        gggbol = lstカラー設定_SelectedIndexChanged_COM(lstカラー設定.SelectedIndex, 0, False)
    End Sub

    ''' <summary>
    ''' Index 0 to 2 loads that slot's current color into the swatch. A negative Index comes from
    ''' the swatch callback and writes rCurColor into the slot selected in lstカラー設定, but only on
    ''' mouse-up; for example, releasing the mouse on color &amp;H00FF00 with slot 1 selected sets
    ''' pゲーム配色外枠ドラッグ to &amp;H00FF00, while callbacks during the drag are ignored. Index 3 or more
    ''' does nothing but still returns True.
    ''' </summary>
    Private Function lstカラー設定_SelectedIndexChanged_COM(ByVal Index As Integer, ByVal rCurColor As Integer, ByVal rEventMouseUp As Boolean) As Boolean
        If mNew実行中 Then Return False
        If mDlgLoading Then Return False
        If o色見本 Is Nothing Then Return False
        If flg_o色見本Loading = True Then Return False
        Dim w色 As Integer
        If Index >= 0 And Index < 3 Then
            With gmアプリ固有クラス
                Select Case Index
                    Case 0 : w色 = .pゲーム配色外枠
                    Case 1 : w色 = .pゲーム配色外枠ドラッグ
                    Case 2 : w色 = .pゲーム配色抜け背景
                End Select
            End With
            o色見本.CboxCurMainColor = w色
        ElseIf Index < 0 Then
            Dim Index2 As Integer = lstカラー設定.SelectedIndex
            ' A negative color is ignored.
            If rCurColor < 0 Then

            ElseIf rEventMouseUp = True Then
                With gmアプリ固有クラス
                    Select Case Index2
                        Case 0 : .pゲーム配色外枠 = rCurColor
                        Case 1 : .pゲーム配色外枠ドラッグ = rCurColor
                        Case 2 : .pゲーム配色抜け背景 = rCurColor
                    End Select
                End With
                gggbol = zzEnabledSet()
            End If
        End If
        Return True
    End Function
    ''' <summary>
    ''' Swatch changes are routed through the shared function with Index -1 so they land in the
    ''' currently selected color slot.
    ''' </summary>
    Private Sub o色見本_OnCboxColorChanged(rCurMainColor As Integer, rCurColor As Integer, rChangeMode As 五clsColorSetUa.EnmColorChangeMode, rEventMouseUp As Boolean) Handles o色見本.OnCboxColorChanged
        If flg_o色見本Loading Then Exit Sub
        gggbol = lstカラー設定_SelectedIndexChanged_COM(-1, rCurColor, rEventMouseUp)
    End Sub

    Private Sub mnuすべて元に戻す_Click(sender As Object, e As EventArgs) Handles mnuすべて元に戻す.Click
        gggbol = zzResEtData(True)
        ' After resetting, the swatch is reloaded so it shows the reset color of the selected
        ' slot.
        gggbol = lstカラー設定_SelectedIndexChanged_COM(lstカラー設定.SelectedIndex, 0, False)
    End Sub
    Private Sub mnu規定値にリセット_Click(sender As Object, e As EventArgs) Handles mnu規定値にリセット.Click
        gggbol = zzResEtData(False)
        gggbol = lstカラー設定_SelectedIndexChanged_COM(lstカラー設定.SelectedIndex, 0, False)
    End Sub
    ''' <summary>
    ''' True restores every setting to the Load snapshot, False sets every setting to its DEF value;
    ''' the values are then pushed back into the list boxes. Assigning SelectedIndex raises the
    ''' change handlers, which write the same value again.
    ''' </summary>
    Private Function zzResEtData(ByVal 元に戻す_True_規定値にリセット_False As Boolean) As Boolean
        If mNew実行中 Then Return False
        With gmアプリ固有クラス
            Dim w As Boolean = 元に戻す_True_規定値にリセット_False
            ' IIf returns Object, hence the CInt conversion on each line.
            .pゲーム用ファイルの明るさ = CInt(IIf(w = True, mlst背景の明るさ, .pゲーム用ファイルの明るさDEF))
            .pカードサイズ枠の太さ = CInt(IIf(w = True, mlst枠の太さ, .pカードサイズ枠の太さDEF))
            .pカードスピード = CInt(IIf(w = True, mlstカードスピード, .pカードスピードDEF))
            .pカード一致で反転する = CInt(IIf(w = True, mlstカード一致で反転表示, .pカード一致で反転するDEF))
            .pカード移動の軌跡を残す = CInt(IIf(w = True, mlstカード移動の軌跡を残す, .pカード移動の軌跡を残すDEF))
            .pゲーム配色外枠 = CInt(IIf(w = True, mp配色枠標準, .pゲーム配色外枠DEF))
            .pゲーム配色外枠ドラッグ = CInt(IIf(w = True, mp配色枠ドラッグ, .pゲーム配色外枠ドラッグDEF))
            .pゲーム配色抜け背景 = CInt(IIf(w = True, mp配色背景, .pゲーム配色抜け背景DEF))
            lstカード一致で反転表示.SelectedIndex = .pカード一致で反転する
            lstカード移動の軌跡を残す.SelectedIndex = .pカード移動の軌跡を残す
            ' Brightness, frame width and speed are placed through the settings object's own
            ' ListBox setters rather than by assigning SelectedIndex directly.
            .pゲーム用ファイルの明るさListBoxに設定(lst背景の明るさ)
            .pカードサイズ枠の太さListBoxに設定(lst枠の太さ)
            .pカードスピードListBoxに設定(lstカードスピード)
            gggbol = zzEnabledSet()
        End With
    End Function
    ''' <summary>
    ''' If only pカードスピード moved from a snapshot of 2 to 3, mnuすべて元に戻す becomes enabled, and
    ''' mnu規定値にリセット is enabled when 3 also differs from pカードスピードDEF.
    ''' </summary>
    Private Function zzEnabledSet() As Boolean
        If mNew実行中 Then Return False
        With gmアプリ固有クラス
            mnuすべて元に戻す.Enabled = _
                        (mlst背景の明るさ <> .pゲーム用ファイルの明るさ) Or
                        (mlst枠の太さ <> .pカードサイズ枠の太さ) Or
                        (mlstカードスピード <> .pカードスピード) Or
                        (mlstカード一致で反転表示 <> .pカード一致で反転する) Or
                        (mlstカード移動の軌跡を残す <> .pカード移動の軌跡を残す) Or
                        (mp配色枠標準 <> .pゲーム配色外枠) Or
                        (mp配色枠ドラッグ <> .pゲーム配色外枠ドラッグ) Or
                        (mp配色背景 <> .pゲーム配色抜け背景)

            ' Or evaluates every comparison; the menu is enabled if any one setting differs from
            ' its default.
            mnu規定値にリセット.Enabled = _
                        (.pゲーム用ファイルの明るさ <> .pゲーム用ファイルの明るさDEF) Or
                        (.pカードサイズ枠の太さ <> .pカードサイズ枠の太さDEF) Or
                        (.pカードスピード <> .pカードスピードDEF) Or
                        (.pカード一致で反転する <> .pカード一致で反転するDEF) Or
                        (.pカード移動の軌跡を残す <> .pカード移動の軌跡を残すDEF) Or
                        (.pゲーム配色外枠 <> .pゲーム配色外枠DEF) Or
                        (.pゲーム配色外枠ドラッグ <> .pゲーム配色外枠ドラッグDEF) Or
                        (.pゲーム配色抜け背景 <> .pゲーム配色抜け背景DEF)
            Return True
        End With
    End Function
#Region "色"
    Private Sub イベントgAppEventMaker_スイスイとユラユラ開始と停止() Handles イベントgAppEventMaker.スイスイとユラユラ開始と停止
        ' Closes the dialog while visible when either animation mode is running.
        If ppスイスイフラフラ_いずれかあるいは両方_を実行中 And Me.Visible Then mnu閉じる_Click(Nothing, Nothing)
    End Sub

    Private Sub イベントgAppEventMaker_フォームの表示と消去(ByVal rフォーム名ID As Integer, ByVal r表示True消去False As Boolean) Handles イベントgAppEventMaker.フォームの表示と消去
        Dim w消去 As Boolean
        ' The owner decides through w消去 whether another window's show or hide should close this
        ' dialog.
        RaiseEvent 他のウインドウが表示あるいは非表示になりました(mMe_gmDlgID, rフォーム名ID, r表示True消去False, w消去)
        If w消去 Then mnu閉じる_Click(Nothing, Nothing)
    End Sub
#End Region
End Class
