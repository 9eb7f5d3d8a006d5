''' <summary>
''' Dialog that edits display settings held in gmアプリ固有クラス while they are in use: each control
''' handler writes its value straight into that object and triggers a redraw, with no OK or Cancel
''' step. Load asks the owner through ダイアログの初期化をしてください whether to open and for an ID, fills the
''' controls, then copies every setting into the mp fields as the snapshot that すべて元に戻す restores.
''' The flags mNew実行中 and mDlgLoading make the handlers ignore selection changes raised while the
''' form is built or its controls are refilled. zzEnabledSet runs after each change and enables the
''' two reset menus by comparing the settings with the snapshot and with the defaults.
''' </summary>
Public Class frmDlgOptionKana

    Public Event ダイアログの初期化をしてください(ByRef wIsOK As Boolean, ByRef wMe_gmDlgID As Integer)

    Public Event 他のウインドウが表示あるいは非表示になりました(ByVal rMe_gmDlgID As Integer, ByVal r表示変更ウインドウID As Integer, ByVal r表示True消去False As Boolean, ByRef wRet_rMe_gmDlgIDウインドウを消去しなさい As Boolean)

    ''' <summary>
    ''' The mode follows the parameter name: 0 load, 1 query unload, 2 resize, 3 save, with size and
    ''' position kept under the key "2531". Returns False when no ini-file object exists, and Load
    ''' then places the form itself.
    ''' </summary>
    Private Function zzAppIniFileOp(ByVal Load_0_QueryUnload_1_Resize_2_DoIniSave_3 As Long) As Boolean

        If gggAppIniFile Is Nothing Then
            zzAppIniFileOp = False
        Else
            zzAppIniFileOp = gggAppIniFile.aaAppIniFileOp_フォームサイズと位置だけ_共通処理(Load_0_QueryUnload_1_Resize_2_DoIniSave_3, Me, "2531")
        End If

    End Function

    ''' <summary>
    ''' mNew実行中 is set before InitializeComponent so that change events raised while the designer
    ''' builds the controls are ignored by the handlers.
    ''' </summary>
    Sub New()

        mNew実行中 = True

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' True from construction until Load starts, and checked first by most handlers.
    ''' </summary>
    Private mNew実行中 As Boolean = True

#Region "コンストラクタとダイアログ制御用 Event"

    Private Sub frmDlgOptionKana_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


        イベントgAppEventMaker = gAppEventMaker
        mNew実行中 = False

        ' Stays True while the controls are filled, so the handlers do not write half-loaded
        ' values back into gmアプリ固有クラス; on the error path it is left True and the form closes.
        mDlgLoading = True
        Dim wIsOK As Boolean = False
        ' The owner answers by ByRef: wIsOK must come back True to continue, and mMe_gmDlgID
        ' receives the ID used in every show and hide announcement.
        RaiseEvent ダイアログの初期化をしてください(wIsOK, mMe_gmDlgID)
        If wIsOK Then

        Else
            GoTo zzExit
        End If

        Dim wFontName() As String = {""}

        Try

            With gmアプリ固有クラス

                cboフォント名.Items.Clear()
                gggint = Ⅹフォントコンボ簡易リスト作成(wFontName, cboフォント名, (.pフォント名), "", True)

                gggbol = .pカードの明るさ_ListBox初期化(lstカードの明るさ)
                ' The controls are filled before the snapshot below, and mDlgLoading keeps those
                ' assignments from writing back.
                gggbol = zzコントロールすべてにデーター設定()

                ' These mp fields are the snapshot that zzResetData(True) restores and that
                ' zzEnabledSet compares against.
                mpゲーム背景画像を表示 = .pゲーム背景画像を表示

                mpゲーム背景の明るさ = .pゲーム背景の明るさ

                mpカードスピード = .pカードスピード

                mpカードの明るさ = .pカードの明るさ

                mpカード移動の軌跡を残す = .pカード移動の軌跡を残す

                mp移動カードのズーム変形 = .p移動カードのズーム変形

                mpゲーム配色ひらがな = .pゲーム配色ひらがな

                mpゲーム配色カタカナ = .pゲーム配色カタカナ

                mpゲーム配色ウインド = .pゲーム配色ウインド

                mpフォント名 = .pフォント名

                mp現在のフォントボールド = .p現在のフォントボールド
                mp現在のフォントサイズ倍数 = .p現在のフォントサイズ倍数

            End With

            ' Color picker drawn on lblColor; its OnCboxColorChanged event is handled by
            ' o色見本_OnColorChanged.
            o色見本 = New 五clsColorSetUa(flg_o色見本Loading, Me, lblColor, True, 五clsColorSetUa.EnmCboxMainPich.Pich3, 五clsColorSetUa.EnmGradationBoxSize.GBS3, 五clsColorSetUa.EnmCboxGradationType.g2, 五clsColorSetUa.EnmFrameWidth.FRMW3, 五clsColorSetUa.EnmOutSideLineWidth.OSLW3, &HFF0000, &HC0C0C0)

        Catch ex As Exception
            MsgBox(ErrorToString())
            GoTo zzExit
        End Try

        mDlgLoading = False

        ' Set after mDlgLoading is cleared, so the resulting change event can load slot 0's color
        ' into the picker.
        lstカラー設定.SelectedIndex = 0

        gggbol = zzEnabledSet()
        gggbol = ⅩForm_OwnerSet_IconSet_TextSet(Me, "", Owner)

        If zzAppIniFileOp(0) Then
        Else
            gggint = ⅩFormMove(1220, Me, False, 0, 0, 0, 0, 0, False, Nothing)
        End If


        ' Tells other windows that the dialog with ID mMe_gmDlgID is now shown; FormClosing sends
        ' the matching hide.
        gggbol = イベントgAppEventMaker.MakeEventフォームの表示消去(mMe_gmDlgID, True)

        Return

zzExit:
        ⅩMsgBox_OK_情報("frmDlgOptionKana_Load() 内でエラーが発生しました。")

        Me.Close()

    End Sub

    Private Sub frmDlgOptionKana_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If o色見本 IsNot Nothing Then o色見本.Dispose()

        ' Size and position are stored in mode 2 only while the form is visible, and mode 1 then
        ' runs on every close.
        If Me.Visible Then
            gggint = zzAppIniFileOp(2)
        End If
        gggint = zzAppIniFileOp(1)

        ' Disposed sets this to Nothing, so it is fetched again when needed before the hide is
        ' announced.
        If イベントgAppEventMaker Is Nothing Then
            イベントgAppEventMaker = gAppEventMaker
        End If

        gggbol = イベントgAppEventMaker.MakeEventフォームの表示消去(mMe_gmDlgID, False)

    End Sub

    Private Sub mnu閉じる_Click(sender As Object, e As EventArgs) Handles mnu閉じる.Click

        Me.Close()

    End Sub

    Private Sub frmDlgOptionKana_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed

        qqqqq("frmDlgOptionKana_Disposed")
        イベントgAppEventMaker = Nothing

        ' Called with mode 2 of aaオプション設定Dlg_Load_1_Disposed_2 once the form is disposed.
        gmアプリ固有クラス.aaオプション設定Dlg_Load_1_Disposed_2(2, Nothing)

    End Sub

#End Region

#Region "メニュー"


    ''' <summary>
    ''' Filled by the owner through ダイアログの初期化をしてください during Load.
    ''' </summary>
    Private mMe_gmDlgID As Integer = 0

    ''' <summary>
    ''' True while the controls are being filled from the settings, in Load and in zzResetData.
    ''' </summary>
    Private mDlgLoading As Boolean = False

    Private Sub lst背景画像を表示_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lst背景画像を表示.SelectedIndexChanged

        If mDlgLoading = False Then

            ' The list index is stored as the setting, and pゲーム背景画像を表示BOOL then gives its on or
            ' off reading.
            gmアプリ固有クラス.pゲーム背景画像を表示 = lst背景画像を表示.SelectedIndex

            Dim wNew As Boolean = gmアプリ固有クラス.pゲーム背景画像を表示BOOL

            lst背景の明るさ.Enabled = wNew

            ' Adds or removes the third color slot to match the new background mode.
            gggbol = zz背景表示の選択変更の後処理()

            ' Images and brightness are applied only when the background image is turned on.
            If wNew Then

                gggbol = gmアプリ固有クラス.aa描画用_pctBoxs_セットImage(frmMain, "", True, True)

                gggbol = gmアプリ固有クラス.aa背景の明るさを変更する(lst背景の明るさ)
            End If

            frmMain.aa_もしゲーム実行中ならば再描画(3, False, True)

            gggbol = zzEnabledSet()

            frmMain.Refresh()
        End If

    End Sub

    Private Sub lst背景の明るさ_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lst背景の明るさ.SelectedIndexChanged

        If mNew実行中 = True Then
        ElseIf mDlgLoading = True Then
        ElseIf gmアプリ固有クラス.aa背景の明るさを変更する(lst背景の明るさ) = False Then
        Else
            frmMain.aa_もしゲーム実行中ならば再描画(3, False, True)
            gggbol = zzEnabledSet()
        End If

    End Sub

    Private Sub lstカードスピード_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstカードスピード.SelectedIndexChanged

        If mNew実行中 = True Then
        ElseIf mDlgLoading = True Then
        Else
            gmアプリ固有クラス.pカードスピードListBoxから読出し(lstカードスピード)
            gggbol = zzEnabledSet()
        End If

    End Sub

    Private Sub lstカード移動の軌跡を残す_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstカード移動の軌跡を残す.SelectedIndexChanged

        If mNew実行中 = True Then
        ElseIf mDlgLoading = True Then
        Else
            gmアプリ固有クラス.pカード移動の軌跡を残す = lstカード移動の軌跡を残す.SelectedIndex
            gggbol = zzEnabledSet()
        End If

    End Sub

    Private Sub lst移動カードのズーム変形_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lst移動カードのズーム変形.SelectedIndexChanged
        If mNew実行中 = True Then
            GoTo zzExit
        ElseIf mDlgLoading = True Then
            GoTo zzExit
        Else
            gmアプリ固有クラス.p移動カードのズーム変形 = lst移動カードのズーム変形.SelectedIndex
            gggbol = zzEnabledSet()
        End If

zzExit:
        Exit Sub

    End Sub
    Private Sub lstカードの明るさ_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstカードの明るさ.SelectedIndexChanged

        If mNew実行中 = True Then
        ElseIf mDlgLoading = True Then
        Else
            ' Mode 0 reads the list into the setting; zzコントロールすべてにデーター設定 uses mode 1 for the other
            ' direction.
            gggbol = gmアプリ固有クラス.pカードの明るさListBox操作(0, lstカードの明るさ)
            gggbol = gmアプリ固有クラス.aaカードの配置と再描画(3, 0, False)
            gggbol = zzEnabledSet()
        End If

    End Sub

    Private Sub cboフォント名_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboフォント名.SelectedIndexChanged

        If mNew実行中 = True Then
            GoTo zzExit
        ElseIf mDlgLoading = True Then
            GoTo zzExit
        End If

        Dim wNew As String = cboフォント名.SelectedItem

        ' Layout and redraw run only when the name really changes, so choosing the same font again
        ' only refreshes the menus.
        If gmアプリ固有クラス.pフォント名 = wNew Then
        Else
            gmアプリ固有クラス.pフォント名 = wNew
            gmアプリ固有クラス.aaカードの配置と再描画(3, 0, False)
        End If

        gggbol = zzEnabledSet()

zzExit:
        Exit Sub

    End Sub

    Private Sub chkフォントボールド_CheckStateChanged(sender As Object, e As EventArgs) Handles chkフォントボールド.CheckStateChanged

        If mNew実行中 = True Then
            GoTo zzExit
        ElseIf mDlgLoading = True Then
            GoTo zzExit
        Else
            Dim wNew As Boolean = chkフォントボールド.Checked

            ' As with the font name, the cards are redrawn only on a real change of the bold
            ' state.
            If gmアプリ固有クラス.p現在のフォントボールド = wNew Then
            Else
                gmアプリ固有クラス.p現在のフォントボールド = wNew
                gggbol = gmアプリ固有クラス.aaカードの配置と再描画(3, 0, False)
            End If

            gggbol = zzEnabledSet()
        End If
zzExit:
        Exit Sub

    End Sub

    Private Sub lst現在のフォントサイズ倍数_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lst現在のフォントサイズ倍数.SelectedIndexChanged

        If mNew実行中 = True Then
        ElseIf mDlgLoading = True Then
        Else
            gggbol = gmアプリ固有クラス.p現在のフォントサイズ倍数ListBox操作(0, lst現在のフォントサイズ倍数)
            gggbol = gmアプリ固有クラス.aaカードの配置と再描画(3, 0, False)
            gggbol = zzEnabledSet()
        End If

    End Sub
#End Region

#Region "カラー関係"


    Private Sub lstカラー設定_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstカラー設定.SelectedIndexChanged

        ' Passing the row index makes the picker show the color stored for that slot.
        gggbol = lstカラー設定_SelectedIndexChanged_COM(lstカラー設定.SelectedIndex, 0, False)

    End Sub

    ''' <summary>
    ''' With Index 0 to 2 the slot's stored color is copied into the picker; with a negative Index,
    ''' rCurColor from the picker is written into the slot selected in lstカラー設定. The guard exits
    ''' return False, and the other paths return True, including Index 3 or more, which changes
    ''' nothing.
    ''' </summary>
    Private Function lstカラー設定_SelectedIndexChanged_COM(ByVal Index As Integer, ByVal rCurColor As Integer, ByVal rEventMouseUp As Boolean) As Boolean

        If mNew実行中 = True Then
            GoTo zzExit
        ElseIf mDlgLoading = True Then
            GoTo zzExit
        ElseIf o色見本 Is Nothing Then
            GoTo zzExit
        ElseIf flg_o色見本Loading = True Then
            GoTo zzExit
        End If

        Dim wIndex As Integer
        Dim wNew As Integer

        ' Slots are 0 ひらがな, 1 カタカナ, 2 ウインド; slot 2 is listed only while the background image is
        ' off.
        If Index >= 0 And Index < 3 Then

            With gmアプリ固有クラス
                Select Case Index
                    Case 0
                        wNew = .pゲーム配色ひらがな
                    Case 1
                        wNew = .pゲーム配色カタカナ
                    Case 2
                        wNew = .pゲーム配色ウインド
                End Select
            End With

            o色見本.CboxCurMainColor = wNew

        ElseIf Index < 0 Then

            wIndex = lstカラー設定.SelectedIndex

            ' A write happens only on mouse-up with a non-negative color. A drag sends
            ' rEventMouseUp False and is ignored; a release on slot 1 with &H00FF00 sets
            ' pゲーム配色カタカナ to &H00FF00.
            If rCurColor < 0 Then
            ElseIf rEventMouseUp = False Then
            Else
                With gmアプリ固有クラス
                    Select Case wIndex
                        Case 0
                            .pゲーム配色ひらがな = rCurColor
                        Case 1
                            .pゲーム配色カタカナ = rCurColor
                        Case 2
                            .pゲーム配色ウインド = rCurColor
                    End Select
                End With

                gggbol = zzEnabledSet()
            End If

        End If

        Return True

zzExit:

    End Function

    Private Sub o色見本_OnColorChanged(ByVal rCurMainColor As Integer, ByVal rCurColor As Integer, ByVal rChangeMode As 五clsColorSetUa.EnmColorChangeMode, ByVal rEventMouseUp As Boolean) Handles o色見本.OnCboxColorChanged

        If flg_o色見本Loading = True Then
            Exit Sub
        End If

        gggbol = lstカラー設定_SelectedIndexChanged_COM(-1, rCurColor, rEventMouseUp)
        ' A running game is redrawn by frmMain; otherwise pctメイン is refreshed directly so the new
        ' color appears.
        gggbol = frmMain.aa_もしゲーム実行中ならば再描画(0, False, False)

        If ppゲーム実行中 = False Then
            frmMain.pctメイン.Refresh()
        End If

    End Sub

    Private mpゲーム背景画像を表示 As Integer

    Private mpゲーム背景の明るさ As Integer
    Private mpカードスピード As Integer

    Private mpカードの明るさ As Single

    Private mpカード移動の軌跡を残す As Integer

    Private mp移動カードのズーム変形 As Integer

    Private mpゲーム配色ひらがな As Integer
    Private mpゲーム配色カタカナ As Integer
    Private mpゲーム配色ウインド As Integer

    Private mpフォント名 As String

    Private mp現在のフォントボールド As Boolean
    Private mp現在のフォントサイズ倍数 As Single

    Private WithEvents o色見本 As 五clsColorSetUa = Nothing
    ''' <summary>
    ''' While True, the color path ignores both list changes and picker events.
    ''' </summary>
    Private flg_o色見本Loading As Boolean = True


#End Region

#Region "いろいろなイベントと関数"


    Private Sub mnuすべて元に戻す_Click(sender As Object, e As EventArgs) Handles mnuすべて元に戻す.Click

        gggbol = zzResetData(True)
        ' zzResetData does not touch the picker, so it is reloaded afterwards for the selected
        ' slot.
        gggbol = lstカラー設定_SelectedIndexChanged_COM(lstカラー設定.SelectedIndex, 0, False)

    End Sub

    Private Sub mnu規定値にリセット_Click(sender As Object, e As EventArgs) Handles mnu規定値にリセット.Click

        gggbol = zzResetData(False)
        gggbol = lstカラー設定_SelectedIndexChanged_COM(lstカラー設定.SelectedIndex, 0, False)

    End Sub

    ''' <summary>
    ''' Keeps lstカラー設定 in step with the background mode: with the image off and two rows, the third
    ''' row is added and selected; with the image on and three rows, that row is removed.
    ''' </summary>
    Private Function zz背景表示の選択変更の後処理() As Boolean

        Dim wNewBack As Boolean = gmアプリ固有クラス.pゲーム背景画像を表示BOOL

        With lstカラー設定.Items

            If wNewBack = False And .Count = 2 Then
                .Add("ゲームの背景の色")

                ' Selecting the new row fires the list handler, which outside loading puts
                ' pゲーム配色ウインド into the picker.
                lstカラー設定.SelectedIndex = 2

            ElseIf wNewBack = True And .Count = 3 Then
                ' The selection moves to row 0 before RemoveAt(2), so the list never points at the
                ' removed row.
                If lstカラー設定.SelectedIndex = 2 Then
                    lstカラー設定.SelectedIndex = 0
                End If

                .RemoveAt(2)

            End If
        End With

        lst背景の明るさ.Enabled = wNewBack

    End Function


    ''' <summary>
    ''' Copies every setting from gmアプリ固有クラス into its control; callers set mDlgLoading first, so the
    ''' change events this raises do not write back.
    ''' </summary>
    Private Function zzコントロールすべてにデーター設定() As Boolean


        With gmアプリ固有クラス

            gggbol = .pカード移動の軌跡を残す_ListBox初期化(lstカード移動の軌跡を残す)

            lst背景画像を表示.SelectedIndex = .pゲーム背景画像を表示
            ' Runs right after the background selection is set, so the color list matches the
            ' background mode.
            gggbol = zz背景表示の選択変更の後処理()

            .pゲーム背景の明るさListBoxに設定(lst背景の明るさ)
            .pカードスピードListBoxに設定(lstカードスピード)

            gggbol = .pカードの明るさListBox操作(1, lstカードの明るさ)

            lstカード移動の軌跡を残す.SelectedIndex = .pカード移動の軌跡を残す

            lst移動カードのズーム変形.SelectedIndex = .p移動カードのズーム変形

            ' The font is selected only if the combo already lists that name.
            gggint = Ⅹコンボボックスで文を探し存在すればそれを選択(cboフォント名, (.pフォント名), True)

            chkフォントボールド.Checked = .p現在のフォントボールド

            gggbol = .p現在のフォントサイズ倍数ListBox操作(1, lst現在のフォントサイズ倍数)

        End With

        Return True

    End Function

    ''' <summary>
    ''' True takes each value from the mp snapshot and False from the matching DEF property; all
    ''' twelve are written before the controls are refreshed.
    ''' </summary>
    Private Function zzResetData(ByVal 元に戻す_True_規定値にリセット_False As Boolean) As Boolean

        With gmアプリ固有クラス

            .pゲーム背景画像を表示 = IIf(元に戻す_True_規定値にリセット_False, mpゲーム背景画像を表示, .pゲーム背景画像を表示DEF)

            .pゲーム背景の明るさ = IIf(元に戻す_True_規定値にリセット_False, mpゲーム背景の明るさ, .pゲーム背景の明るさDEF)

            .pカードスピード = IIf(元に戻す_True_規定値にリセット_False, mpカードスピード, .pカードスピードDEF)

            .pカードの明るさ = IIf(元に戻す_True_規定値にリセット_False, mpカードの明るさ, .pカードの明るさDEF)

            .pカード移動の軌跡を残す = IIf(元に戻す_True_規定値にリセット_False, mpカード移動の軌跡を残す, .pカード移動の軌跡を残すDEF)

            .p移動カードのズーム変形 = IIf(元に戻す_True_規定値にリセット_False, mp移動カードのズーム変形, .p移動カードのズーム変形DEF)

            .pゲーム配色ひらがな = IIf(元に戻す_True_規定値にリセット_False, mpゲーム配色ひらがな, .pゲーム配色ひらがなDEF)

            .pゲーム配色カタカナ = IIf(元に戻す_True_規定値にリセット_False, mpゲーム配色カタカナ, .pゲーム配色カタカナDEF)
            .pゲーム配色ウインド = IIf(元に戻す_True_規定値にリセット_False, mpゲーム配色ウインド, .pゲーム配色ウインドDEF)

            .pフォント名 = IIf(元に戻す_True_規定値にリセット_False, mpフォント名, .pフォント名DEF)

            .p現在のフォントボールド = IIf(元に戻す_True_規定値にリセット_False, mp現在のフォントボールド, .p現在のフォントボールドDEF)
            .p現在のフォントサイズ倍数 = IIf(元に戻す_True_規定値にリセット_False, mp現在のフォントサイズ倍数, .p現在のフォントサイズ倍数DEF)
        End With

        ' The controls are refilled under mDlgLoading so their change events do not write the new
        ' values again.
        mDlgLoading = True

        gggbol = zzコントロールすべてにデーター設定()
        gggbol = zzEnabledSet()

        mDlgLoading = False

        gggbol = frmMain.aa_もしゲーム実行中ならば再描画(0, False, False)
        If ppゲーム実行中 = False Then
            frmMain.pctメイン.Refresh()
        End If

    End Function

    ''' <summary>
    ''' すべて元に戻す is enabled when any of the twelve settings differs from the snapshot, and 規定値にリセット
    ''' when any differs from its DEF value. After changing only カードスピード, the first becomes enabled,
    ''' and the second stays disabled only if every value, the new speed included, equals its
    ''' default.
    ''' </summary>
    Private Function zzEnabledSet() As Boolean

        With gmアプリ固有クラス
            mnuすべて元に戻す.Enabled = Not (mpゲーム背景画像を表示 = .pゲーム背景画像を表示 And mpゲーム背景の明るさ = .pゲーム背景の明るさ And mpカードスピード = .pカードスピード And mpカードの明るさ = .pカードの明るさ And _
               mpカード移動の軌跡を残す = .pカード移動の軌跡を残す And mp移動カードのズーム変形 = .p移動カードのズーム変形 And mpゲーム配色ひらがな = .pゲーム配色ひらがな And mpゲーム配色カタカナ = .pゲーム配色カタカナ And mpゲーム配色ウインド = .pゲーム配色ウインド And mpフォント名 = .pフォント名 And _
            mp現在のフォントボールド = .p現在のフォントボールド And mp現在のフォントサイズ倍数 = .p現在のフォントサイズ倍数)

            mnu規定値にリセット.Enabled = Not (.pゲーム背景画像を表示 = .pゲーム背景画像を表示DEF And .pゲーム背景の明るさ = .pゲーム背景の明るさDEF And .pカードスピード = .pカードスピードDEF And .pカードの明るさ = .pカードの明るさDEF And _
               .pカード移動の軌跡を残す = .pカード移動の軌跡を残すDEF And .p移動カードのズーム変形 = .p移動カードのズーム変形DEF And .pゲーム配色ひらがな = .pゲーム配色ひらがなDEF And .pゲーム配色カタカナ = .pゲーム配色カタカナDEF And .pゲーム配色ウインド = .pゲーム配色ウインドDEF And .pフォント名 = .pフォント名DEF And _
               .p現在のフォントボールド = .p現在のフォントボールドDEF And .p現在のフォントサイズ倍数 = .p現在のフォントサイズ倍数DEF)
        End With

        ' The zoom controls are enabled only when the trail list is at index 1; index 0 disables
        ' them.
        Dim wEnab As Boolean = (lstカード移動の軌跡を残す.SelectedIndex = 1)

        lbl移動カードのズーム変形.Enabled = wEnab
        lst移動カードのズーム変形.Enabled = wEnab

        Return True

    End Function

#End Region


#Region "いろいろなイベント"

    ''' <summary>
    ''' Assigned in Load and cleared in Disposed; the handlers below react to events shared across
    ''' the application.
    ''' </summary>
    Private WithEvents イベントgAppEventMaker As 五clsEventMaker

    Private Sub イベントgAppEventMaker_カードショー開始と停止(ByVal r開始true停止false As Boolean) Handles イベントgAppEventMaker.カードショー開始と停止

        If Me.Visible = False Then
            Exit Sub
        End If

        ' Closes the dialog when a card show starts, but only while it is visible.
        If r開始true停止false = True Then
            mnu閉じる_Click(Nothing, Nothing)
        End If

    End Sub

    Private Sub イベントgAppEventMaker_ゲーム開始と停止(ByVal r開始True停止False As Boolean, ByRef wOptionRetStr As String) Handles イベントgAppEventMaker.ゲーム開始と停止

    End Sub

    Private Sub イベントgAppEventMaker_スイスイとユラユラ開始と停止() Handles イベントgAppEventMaker.スイスイとユラユラ開始と停止

        ' Closes only when either or both of these are running and the dialog is visible.
        If ppスイスイフラフラ_いずれかあるいは両方_を実行中 = False Then
            Exit Sub
        End If

        If Me.Visible = False Then
            Exit Sub
        End If

        mnu閉じる_Click(Nothing, Nothing)

    End Sub

    Private Sub イベントgAppEventMaker_フォームの表示と消去(ByVal rフォーム名ID As Integer, ByVal r表示True消去False As Boolean) Handles イベントgAppEventMaker.フォームの表示と消去

        Dim wRes As Boolean

        ' The owner decides through the ByRef wRes whether this dialog must close when another
        ' window is shown or hidden.
        RaiseEvent 他のウインドウが表示あるいは非表示になりました(mMe_gmDlgID, rフォーム名ID, r表示True消去False, wRes)

        If wRes Then
            mnu閉じる_Click(Nothing, Nothing)
        End If

    End Sub


#End Region

End Class
