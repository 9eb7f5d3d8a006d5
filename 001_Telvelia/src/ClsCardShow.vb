' Runs the animated card show on the main form and keeps the show's settings. The entry function
' loops once per card appearance. Each pass it picks a mode and an image kind, recomputes layout
' when the window, size, mode or image kind changed, and has the app-specific class render the
' card into a GDI bitmap. When card types are in use, it also builds a masked two-half strip from
' a card-type region. The path generator then fills one rectangle per frame, and the frame loop
' blits the card along them with Sleep and DoEvents between frames. Every setting lives in a
' Static variable inside an _RW function driven by numeric commands (key name, defaults, get, set,
' INI line read/write), which the properties, the INI routine and the handlers for the two
' modeless dialogs all go through. mDoEventsCall is True only during each DoEvents, so a start
' request raised from a message pumped there returns at once.
Option Explicit On

Friend Class ClsCardShow

    ''' <summary>
    ''' True only while Application.DoEvents runs inside the show; the entry function checks it
    ''' first, so a menu click processed during a pump cannot start a nested show on top of the
    ''' running one.
    ''' </summary>
    Private mDoEventsCall As Boolean = False '
    ''' <summary>
    ''' Modeless card-type selection dialog; created by op 1 of its load/dispose routine, cleared by
    ''' op 2, and answered by the handlers below that supply its layout, card regions, colors and
    ''' selection.
    ''' </summary>
    Public WithEvents カードショー用カード型設定Dlg As 四frmDlgUseCardSelect

    ''' <summary>
    ''' Modeless options dialog; while it is shown, every setter below asks it to refresh the
    ''' control of the property that changed.
    ''' </summary>
    Public WithEvents カードショーオプションDlg As frmDlgカードショーオプション

#Region "カードショーの実行"

    Private Const 星 = "★"
    ''' <summary>
    ''' Mode codes 1 to 9; the mode property is passed through Ⅹ数値範囲Int with the range 1..9, and the
    ''' mode order string holds one digit per mode, so "315" means slide, zoom, stop in turn.
    ''' </summary>
    Private Const cカードショーズーム As Short = 1
    Private Const cカードショージャンプ As Short = 2
    Private Const cカードショースライド As Short = 3
    Private Const cカードショークルクル As Short = 4
    Private Const cカードショーストップ As Short = 5
    Private Const cカードショーアチコチ As Short = 6
    Private Const cカードショーペタペタ As Short = 7
    Private Const cカードショースクスク As Short = 8
    Private Const cカードショーフラフラ As Short = 9
    ''' <summary>
    ''' Image kind codes compared with imgIDX; a stored image setting of 0 makes the show cycle
    ''' imgIDX through 1, 2, 3 on successive passes instead of using a fixed kind.
    ''' </summary>
    Private Const cカードショー全画像 As Short = 3
    Private Const cカードショー全模様 As Short = 2
    Private Const cカードショー文字 As Short = 1
    Private Const cカードショー画像模様文字 As Short = 0

    ''= ---------------------------------------------------------
    ''' <summary>
    ''' カードショーの実行
    ''' </summary>
    ''' <param name="rカードショーモード"></param>
    ''' <returns></returns>
    ''- ---------------------------------------------------------
    Friend Function aaカードショー開始と停止(ByRef rカードショーモード As Integer) As Boolean
        '
        If mDoEventsCall Then
            ' Re-entrancy guard: a second call arriving from a message pumped by the show's own
            ' DoEvents exits at once and returns False.
            qqqqq("mDoEventsCall")
            Exit Function
        End If
        ' No show starts while the application is ending or while the other animation reported by
        ' ppスイスイフラフラ_いずれかあるいは両方_を実行中 is running.
        If gmアプリ終了する Then Exit Function
        If ppスイスイフラフラ_いずれかあるいは両方_を実行中 Then
            Exit Function
        End If
        '
        Dim wNewMapMove As Boolean
        ' The per-frame arrays are sized by the largest selectable step count (the last entry of
        ' the step table, 100), so every selectable count (30, 50, 75, 100) fits; index 0 is read
        ' only by the ペタペタ fill.
        Dim wCardMoveStep変数 As Integer = pカードの移動ステップ数Value最大数
        Dim wカードの移動ステップ数_copy As Integer
        Dim wモードごとの出現回数_copy As Integer
        Dim wカードのイメージ変更の有り_No As Integer
        Dim imgIDX As Integer
        Dim wCardTYPの切り替え As Integer
        Dim wCardTYPSave As Integer
        Dim wカードのサイズ大中小 As Integer
        Dim wCardTYPすべてのカード型を使用する As Boolean
        Dim wVisibleTrueFalse As Boolean
        Dim wウインドウWD As Integer
        Dim wウインドウHT As Integer
        '
        Dim wWndMapMove(1, wCardMoveStep変数) As RECT
        ' Jump curve sampled at the largest step count; built once per layout change and then
        ' sampled by the path generator, every second point for 30 or 50 steps and every point for
        ' 75 or 100.
        Dim wCardMapJump(wCardMoveStep変数) As RECT
        Dim wフォーム全領域copy As RECT
        Dim wカード群領域copy As RECT
        Dim wCardWD As Integer
        Dim wCardHT As Integer
        Dim wCardWDwnd As Integer
        Dim wCardHTwnd As Integer
        Dim wCardmapStep As Integer
        Dim wCards As Integer
        Dim wCardt As Integer
        Dim wTotalMapVW As Integer
        Dim wTotalMapHT As Integer
        Dim wtC As Integer
        Dim waa As Single
        Dim 複数モードCNT_MAX As Integer
        Dim sttCardShow_DoLoop As Integer
        Dim ShowCardTypeIDX As Integer = -10
        Dim iShowStep As Integer
        Dim iRet_WD As Integer
        Dim iRet_HT As Integer
        Dim iRet_RGN As Integer
        Dim iRet_Rgn貼り付け反転 As Integer
        Dim wRgnZOOM2 As Integer
        Dim wRgnZoom As Single
        Dim wCardSttY As Single
        Dim wCardSttX As Single
        Dim wカードの入る円の半径 As Single
        Dim wCD0jp As Single
        Dim wCardW2jp As Single
        Dim wCardH2jp As Single
        Dim wyzjp As Single
        Dim wXZjp As Single
        Dim iMapMoveCnt As Integer
        Dim wAppRect As RECT
        Dim wImgOpeSng1 As Single
        Dim wImgOpeSng2 As Single
        Dim wImgOpeInt As Integer
        Dim w正方形にする As Boolean
        Dim wHalf As Integer
        Dim wRgnC As Integer
        Dim wRgn_rgn1 As Integer
        Dim wRgn_rgn2 As Integer
        Dim wRgnCardW As Integer
        Dim wRgnCardH As Integer
        Dim CardShowStepStopID As Integer
        Dim wDCsvCard As Integer
        Dim wDC1 As Integer
        Dim wmapStep1 As Integer
        Dim wmapStep1Name As String
        Dim wmapStep1X As Single
        Dim wSleepMS As Integer
        Dim wRECT2 As RECT
        Dim wR2 As RECT
        Dim wWND2WD As Integer
        Dim wWND2HT As Integer
        Dim wZoom2 As Object
        Dim wCard0msg As Object
        Dim mFrmSize1 As Integer
        Dim mFrmSize2 As Integer
        Dim wメニュー高さ As Single
        Dim wFrmWD As Integer
        Dim wFrmHT As Integer
        Dim le_Y As Integer
        Dim wLineW As Integer
        Dim Loop_wIsOK As Boolean
        Dim DCFrom1 As Integer
        Dim DCFrom2 As Integer
        Dim MaskPenEract_xt As Integer
        Dim MaskBackColor As Integer
        Dim MaskForeColor As Integer
        Dim wBrush(4) As Integer
        iShowStep = 0

        ' A mode of 0 means multi-mode: modes come from the order string and, unless looping is
        ' on, the show ends after nine mode changes; any other value runs that single mode and is
        ' also stored as the current mode property.
        If rカードショーモード = 0 Then
            gmカードショー複数モード = True
            複数モードCNT_MAX = 9
        Else
            gmカードショー複数モード = False
            pカードショーモード = rカードショーモード
            複数モードCNT_MAX = 1
        End If
        ' Forces the first pass to take position 1 of the order string instead of advancing it.
        wNewMapMove = True
        ppカードショー実行中 = True
        ' Sentinel for the very first pass, so that with image setting 0 the cycle starts at
        ' imgIDX 1; it is set to 0 once used.
        wカードのイメージ変更の有り_No = 759638
        ' Working card bitmap of 1200 x 600 (400 * 3 by 400 * 1.5) made from the form's work
        ' picture and turned into a GDI HBITMAP. The managed copy is disposed at once, and the
        ' handle belongs to this function until one of the two exit paths deletes it.
        Dim wBmpWD As Integer = 400
        Dim wBmpHT As Integer = 400
        Dim wBmp As New Bitmap(frmMain.pct作業用.Image, wBmpWD * 3, CInt(wBmpHT * 1.5))
        Dim 現在のカードBMP As Integer = HbitmapFromImage(wBmp)
        wBmp.Dispose()

        With frmMain
            ' The two card picture boxes are hidden so the frames drawn straight onto the form are
            ' not covered.
            If .pctCard00.Visible Then
                .pctCard00.Visible = False
                .pctCard01.Visible = False
            End If
        End With

        ' Listeners are told the show started; the normal exit path raises the same event with
        ' False.
        gggbol = イベントgAppEventMaker.MakeEventカードショー開始と停止(True)
        ' Op 100 is called, then the four brush slots are refilled, then op 200; slot 1 gets the
        ' form background color, slot 2 white, slot 3 the hiragana game color and slot 4 the
        ' katakana game color. Any handle already in a slot is deleted before its replacement is
        ' made.
        gggbol = gmアプリ固有クラス.aaスイスイ_ショーカード_イメージ操作(100, pショーカードイメージ, False, 0, 0, 0, 0, wBrush, 0, 0, 0, 0, 0, 0, 0)
        For iBrush As Integer = 1 To 4
            If wBrush(iBrush) <> 0 Then gggint = DeleteObject(wBrush(iBrush))
            wBrush(iBrush) = CreateSolidBrush(CInt(IIf(iBrush = 1, ⅩColor構造体_to_色値(frmMain.BackColor), _
                                IIf(iBrush = 2, ⅩColor構造体_to_色値(Color.White), _
                                IIf(iBrush = 3, gmアプリ固有クラス.pゲーム配色ひらがな, gmアプリ固有クラス.pゲーム配色カタカナ)))))
        Next
        gggbol = gmアプリ固有クラス.aaスイスイ_ショーカード_イメージ操作(200, pショーカードイメージ, False, 0, 0, 0, 0, wBrush, 0, 0, 0, 0, 0, 0, 0)
        '
        gggbol = zz背景画像の操作(1, 0, frmMain)
        '
        wウインドウWD = frmMain.ClientSize.Width
        wウインドウHT = frmMain.ClientSize.Height

        ' 555 requests a full layout recompute on the next pass; the frame loop sets it again on
        ' resize, and a value of 999 seen after a pump ends the show.
        gmカードループ停止原因 = 555
        sttCardShow_DoLoop = 0
        iShowStep = 1

        ' Outer loop: one iteration is one appearance of the card, from choosing mode and image
        ' through drawing all of its frames.
        Do
            wVisibleTrueFalse = False
            With frmMain
                ' While minimized, the show sleeps half a second at a time and pumps messages; on
                ' restore the background is redrawn, and if the app ends meanwhile it leaves for
                ' the normal cleanup.
                Do While .WindowState = FormWindowState.Minimized
                    Sleep(500)
                    mDoEventsCall = True
                    Application.DoEvents()
                    mDoEventsCall = False
                    If gmアプリ終了する Then GoTo StepLoopEnd
                    If .WindowState <> FormWindowState.Minimized Then
                        wVisibleTrueFalse = True
                        Exit Do
                    End If
                Loop
            End With
            '
            If wNewMapMove Then
                wNewMapMove = False
                If gmカードショー複数モード Then
                    pカードショーモード = pカードショーモード_カードタイプ_GET(1)
                    iShowStep = 1 '配列をクリアする
                Else
                    iShowStep = 1
                End If
                wVisibleTrueFalse = True
            Else
                If sttCardShow_DoLoop = 0 Then
                    If gmカードショー複数モード Then
                        pカードショーモード = pカードショーモード_カードタイプ_GET(2)
                        iShowStep = iShowStep + 1
                    Else
                        iShowStep = 1
                    End If
                    ' After a mode change the background is redrawn only when the
                    ' clear-on-mode-change setting is on.
                    wVisibleTrueFalse = pカードショーループのモード変更時クリア
                End If
            End If
            '
            With frmMain
                ' Layout is recomputed on request. The form area runs from below the menu to the
                ' client edges, and the card group area is inset by min(width, height) \ 60 on
                ' each side. Example: a 1200 x 800 client gives an inset of 13, so the group area
                ' spans left 13 to right 1187 and top menu+13 to bottom 787.
                If gmカードループ停止原因 = 555 Then
                    wVisibleTrueFalse = True
                    With frmMain
                        wメニュー高さ = .mMenuHight
                        wFrmWD = .ClientSize.Width
                        wFrmHT = .ClientSize.Height
                        wフォーム全領域copy.lll = 0
                        wフォーム全領域copy.ttt = CInt(wメニュー高さ)
                        wフォーム全領域copy.rrr = wFrmWD
                        wフォーム全領域copy.bbb = wFrmHT

                        le_Y = Math.Min(wFrmWD, wFrmHT) \ 60

                        wカード群領域copy.lll = le_Y
                        wカード群領域copy.ttt = CInt(wメニュー高さ + le_Y)
                        wカード群領域copy.rrr = wFrmWD - le_Y
                        wカード群領域copy.bbb = wFrmHT - le_Y

                        gggbol = ⅩGetScreenSizeNET(wAppRect, mFrmSize1, mFrmSize2, 0, 0, 0, 0)

                        ' The group area's left and top edges go through Ⅹ数値範囲Int with upper
                        ' bounds 600 below the two values returned by ⅩGetScreenSizeNET, then
                        ' width and height are raised to at least 600.
                        wカード群領域copy.lll = Ⅹ数値範囲Int(0, mFrmSize1 - 600, wカード群領域copy.lll)
                        wカード群領域copy.ttt = Ⅹ数値範囲Int(CInt(wメニュー高さ), mFrmSize2 - 600, wカード群領域copy.ttt)
                        If ⅩRect幅(wカード群領域copy) < 600 Then
                            wカード群領域copy.rrr = wカード群領域copy.lll + 600
                        End If
                        If ⅩRect高(wカード群領域copy) < 600 Then
                            wカード群領域copy.bbb = wカード群領域copy.ttt + 600
                        End If
                    End With
                End If
            End With
            ' With image setting 0 the kind advances one step per pass, 1 then 2 then 3, and wraps
            ' back to 1; any other setting is used as the fixed kind for every pass.
            If pショーカードイメージ = 0 Then '全表示の場合
                If wカードのイメージ変更の有り_No = 759638 Then
                    wカードのイメージ変更の有り_No = 0
                    imgIDX = 1
                Else
                    imgIDX = imgIDX + 1
                    If imgIDX > cカードショー全画像 Then imgIDX = 1
                End If
            Else
                imgIDX = pショーカードイメージ
            End If

            ' Settings are copied once per pass, so changes made in the options dialog while a
            ' card is moving take effect from the next appearance.
            wカードの移動ステップ数_copy = pカードの移動ステップ数Value
            wモードごとの出現回数_copy = pモードごとの出現回数Value
            wCardTYPすべてのカード型を使用する = pすべてのカード型を使用する

            ' Counts the appearances of the current mode; compared with the per-mode appearance
            ' count to decide whether to repeat the mode or move on.
            sttCardShow_DoLoop = sttCardShow_DoLoop + 1

            ' Geometry is rebuilt only on the first appearance, on a layout request, or when image
            ' kind, card size or mode differ from the values saved at the end of the previous
            ' pass.
            If ((sttCardShow_DoLoop = 1) Or (gmカードループ停止原因 = 555)) _
            Or (wCardTYPの切り替え <> imgIDX) _
            Or (wカードのサイズ大中小 <> pカードサイズ大中小) _
            Or (wCardTYPSave <> pカードショーモード) Then
                '
                '    イメージの中央を収得
                wCardWD = ⅩRect幅(wフォーム全領域copy) : wCardHT = ⅩRect高(wフォーム全領域copy)
                ' The card window is one third of the form area each way, and for image kind 1
                ' both sides become their average. Example: a 1200 x 780 area gives 400 x 260, or
                ' 330 x 330 for kind 1.
                wCardWDwnd = CInt(wCardWD / 3) : wCardHTwnd = CInt(wCardHT / 3)
                If imgIDX = 1 Then
                    wCardmapStep = (wCardWDwnd + wCardHTwnd) \ 2
                    wCardWDwnd = wCardmapStep
                    wCardHTwnd = wCardmapStep
                End If
                '
                wCardSttX = wCardWD / 2
                wCardSttY = wCardHT / 2

                ' Card size setting 1..5 maps to a factor of 0.5..1.5. The card drawn is 30% of
                ' the scaled window, so a 400-wide window at size 3 gives a 120-pixel card.
                Select Case pカードサイズ大中小
                    Case 1 : waa = 0.5
                    Case 2 : waa = 0.75
                    Case 3 : waa = 1
                    Case 4 : waa = 1.25
                    Case 5 : waa = 1.5
                    Case Else : waa = 1
                End Select
                wCards = CInt(wCardWDwnd * waa * 0.3)
                wCardt = CInt(wCardHTwnd * waa * 0.3)

                ' The per-mode divisor sets the total map size, a size limit that ends a run once
                ' a card grows past it and caps slide cards. Example: 1200 / 4 = 300 wide for most
                ' modes, and zoom (divisor 5) is scaled again by the size factor.
                Select Case pカードショーモード
                    Case cカードショーズーム : wtC = 5
                    Case cカードショージャンプ : wtC = 4
                    Case cカードショースライド : wtC = 4
                    Case cカードショークルクル : wtC = 4
                    Case cカードショーストップ : wtC = 3
                    Case cカードショーアチコチ : wtC = 4
                    Case cカードショーペタペタ : wtC = 4
                    Case cカードショースクスク : wtC = 3
                    Case cカードショーフラフラ : wtC = 4
                    Case Else : wtC = 4
                End Select
                wTotalMapVW = CInt(ⅩRect幅(wフォーム全領域copy) / wtC)
                wTotalMapHT = CInt(ⅩRect高(wフォーム全領域copy) / wtC)
                Select Case pカードショーモード
                    Case cカードショーズーム
                        wTotalMapVW = CInt(wTotalMapVW * waa)
                        wTotalMapHT = CInt(wTotalMapHT * waa)
                    ' Jump curve: x runs from 0 to about 3 in steps of 3 / step count, and y = (x
                    ' - 1)^2 - 1. That gives 0 at the start, -1 at x = 1, 0 again at x = 2 and 3
                    ' at x = 3, scaled by half the form width and the full height, so the card
                    ' rises, falls back and drops away below.
                    Case cカードショージャンプ
                        ' The base line for the jump is 85% of the form height and reaches the
                        ' path generator through its CTYJP argument.
                        wカードの入る円の半径 = wCardHT * 0.85
                        wCD0jp = 3 / wCardMoveStep変数

                        wCardW2jp = wCardWD / 2
                        wCardH2jp = wCardHT

                        For iMapMoveCnt = 1 To wCardMoveStep変数
                            wyzjp = (iMapMoveCnt - 1) * wCD0jp
                            wXZjp = (wyzjp - 1) * (wyzjp - 1) - 1
                            wCardMapJump(iMapMoveCnt).lll = CInt(wyzjp * wCardW2jp)
                            wCardMapJump(iMapMoveCnt).ttt = CInt(wXZjp * wCardH2jp)
                        Next iMapMoveCnt
                End Select
            End If
            '
            gmカードループ停止原因 = 0
            '
            wCardTYPの切り替え = imgIDX
            wカードのサイズ大中小 = pカードサイズ大中小
            wCardTYPSave = pカードショーモード
            '
            Select Case imgIDX
                Case cカードショー画像模様文字
                Case cカードショー文字, cカードショー全模様
                    w正方形にする = True
                Case Else
                    w正方形にする = False
            End Select
            ' Ops 300, 350 and 500 render the card for this pass into 現在のカードBMP and return regions
            ' in wRgn_rgn1 and wRgn_rgn2. If no first region comes back, the outer loop ends and
            ' the normal cleanup runs.
            wRgn_rgn1 = 0
            wRgn_rgn2 = 0
            gggbol = gmアプリ固有クラス.aaスイスイ_ショーカード_イメージ操作(300, imgIDX, w正方形にする, wImgOpeSng1, wImgOpeSng2, sttCardShow_DoLoop, wImgOpeInt, wBrush, 0, 0, 0, 0, 0, 0, 0)
            gggbol = gmアプリ固有クラス.aaスイスイ_ショーカード_イメージ操作(350, imgIDX, w正方形にする, 0, 0, 0, 0, wBrush, wHalf, wRgnC, wBmpWD, wBmpHT, wRgn_rgn1, wRgn_rgn2, 0)
            gggbol = gmアプリ固有クラス.aaスイスイ_ショーカード_イメージ操作(500, imgIDX, w正方形にする, 0, 0, 0, 0, wBrush, wHalf, wRgnC, 0, 0, wRgn_rgn1, wRgn_rgn2, 現在のカードBMP)
            If wRgn_rgn1 = 0 Then Exit Do

            ' Only the bounding box of the first region is kept, as the source size for
            ' single-blit drawing, so both region handles are deleted straight away.
            gggint = GetRgnBox(wRgn_rgn1, wAppRect)
            If wRgn_rgn1 Then gggint = DeleteObject(wRgn_rgn1)
            If wRgn_rgn2 Then gggint = DeleteObject(wRgn_rgn2)
            wRgn_rgn1 = 0
            wRgn_rgn2 = 0
            wRgnCardW = ⅩRect幅(wAppRect)
            wRgnCardH = ⅩRect高(wAppRect)

            ' Card-type path: each pass takes the next enabled card type in rotation and builds
            ' its region, an optional paste/flip region and the size iRet_WD x iRet_HT.
            If wCardTYPすべてのカード型を使用する Then
                iRet_RGN = 0
                iRet_Rgn貼り付け反転 = 0
                wRgnZOOM2 = 1
                wRgnZoom = 1
                ShowCardTypeIDX = pショーカード型使用中の現在のIDX_NextSet()
                '
                If gmアプリ固有クラス.aaゲームカード型リージョンを作る(False, ShowCardTypeIDX, wRgnCardW, wRgnCardH, iRet_RGN, iRet_Rgn貼り付け反転, wRgnZoom, wRgnZOOM2, iRet_WD, iRet_HT) Then
                    ' Without a card-type region the show jumps to the abnormal exit, which
                    ' deletes the card bitmap and closes the main form.
                    If iRet_RGN = 0 Then GoTo Step999

                    Loop_wIsOK = False
                    ' The card bitmap is selected into ghDC2 only long enough to build the mask
                    ' bitmap, then the previous object is restored. The card bitmap is later
                    ' selected into ghDC1, and a GDI bitmap can be selected into only one DC at a
                    ' time.
                    DCFrom1 = SelectObject(ghDC2, 現在のカードBMP)
                    If DCFrom1 Then
                        MaskPenEract_xt = ⅩBmpMakeMaskBackColorSet(ghDC2, iRet_WD, iRet_HT)

                        gggint = SelectObject(ghDC2, DCFrom1)
                        DCFrom1 = 0
                        If MaskPenEract_xt Then

                            ' The brightness factor comes from the setting table (0.6, 0.8, 1, 1.2
                            ' or 1.5). When it is not 1, the HBITMAP is copied to a managed
                            ' bitmap, adjusted, and replaces the old handle, which is deleted
                            ' first.
                            If pショーカードの明るさ現在の実数() <> 1 Then

                                Dim myimage As Image = Image.FromHbitmap(CType(現在のカードBMP, IntPtr))

                                If myimage IsNot Nothing Then

                                    Dim pct1 As Bitmap = CType(myimage.Clone(), Bitmap)

                                    If ⅩBmpPctBox明るく暗くする_BitsByteAry(pct1, pショーカードの明るさ現在の実数()) Then

                                        DeleteObject(現在のカードBMP)

                                        現在のカードBMP = HbitmapFromImage(pct1)

                                        pct1.Dispose()

                                        qqqqq("pショーカードの明るさ現在の実数 <> 1.0")

                                    End If
                                End If

                            End If

                            ' Loop_wIsOK stays False unless both the mask and its region drawing
                            ' succeed, and any failure takes the abnormal exit.
                            Loop_wIsOK = ⅩBmpDrawMakeMask(ghDC2, MaskPenEract_xt, iRet_RGN, 0, 0, True)
                        End If
                    End If
                    If Loop_wIsOK = False Then GoTo Step999

                    DCFrom1 = SelectObject(ghDC2, MaskPenEract_xt)
                    If DCFrom1 Then
                        '
                        DCFrom2 = SelectObject(ghDC1, 現在のカードBMP)
                        If DCFrom2 Then

                            ' The outline setting wRgnC is wRgnZOOM2 (1 here) when there is no
                            ' flip region, else 0. Line thickness is (iRet_WD + iRet_HT) / 100 but
                            ' at least 1, so a 300 x 400 card gets 7.
                            If iRet_Rgn貼り付け反転 = 0 Then
                                wRgnC = wRgnZOOM2
                            Else
                                wRgnC = 0
                            End If
                            wHalf = Math.Max(1, (iRet_WD + iRet_HT) / 100) '太さ

                            ' The regions are shifted right by one card width so the region
                            ' drawing lands in the right half of the strip while the left half is
                            ' left as painted in the mask.
                            gggint = OffsetRgn(iRet_RGN, iRet_WD, 0)
                            If iRet_Rgn貼り付け反転 Then
                                gggint = OffsetRgn(iRet_Rgn貼り付け反転, iRet_WD, 0)
                            End If

                            '
                            MaskBackColor = CreateSolidBrush(&HFFFFFF)
                            MaskForeColor = CreateSolidBrush(&H0)

                            Dim wDrawIsOK As Boolean = ⅩBmpDrawStretchBlt(ghDC2, MaskPenEract_xt, iRet_RGN, iRet_Rgn貼り付け反転, iRet_WD, 0, iRet_WD, iRet_HT, ghDC1, 0, 0, wRgnCardW, wRgnCardH, MaskBackColor, wRgnC, MaskForeColor, wHalf)
                            If MaskBackColor Then gggint = DeleteObject(MaskBackColor)
                            If MaskForeColor Then gggint = DeleteObject(MaskForeColor)
                            MaskBackColor = 0 : MaskForeColor = 0

                            ' The strip drawn in ghDC2 (two card widths wide) is copied over the
                            ' card bitmap in ghDC1, so the frame loop can read the halves at x = 0
                            ' and x = iRet_WD.
                            gggint = BitBlt(ghDC1, 0, 0, iRet_WD * 2, iRet_HT, ghDC2, 0, 0, 13369376)
                            gggint = SelectObject(ghDC1, DCFrom2)
                            If wDrawIsOK = False Then MsgBox("zz新しい移動描画のデーターを作る() でエラーが発生。" & gggCR2 & _
                                "このアプリケーションを終了してください。") : GoTo Step999

                        End If

                        ' Restores ghDC2's previous object and deletes the mask, which is rebuilt
                        ' on the next card-type pass.
                        gggint = SelectObject(ghDC2, DCFrom1)
                        gggint = DeleteObject(MaskPenEract_xt)
                        MaskPenEract_xt = 0
                    End If

                End If
                ' The card-type regions are rebuilt every pass, so both are deleted here and their
                ' variables zeroed for the next iteration.
                If iRet_RGN Then gggint = DeleteObject(iRet_RGN)
                iRet_RGN = 0
                '
                If iRet_Rgn貼り付け反転 Then gggint = DeleteObject(iRet_Rgn貼り付け反転)
                iRet_Rgn貼り付け反転 = 0
            End If

            ' Fills row 0 of wWndMapMove with one rectangle per frame for the current mode; for
            ' stop mode it also returns the frame at which the card halts.
            gggbol = zzカードショーの移動データーを作る(wWndMapMove, wCardMapJump, wフォーム全領域copy, wカード群領域copy, w正方形にする, pカードショーモード, wカードの移動ステップ数_copy, wCardMoveStep変数, CardShowStepStopID, wCardWD, wCardHT, wCards, wCardt, wTotalMapVW, wTotalMapHT, wCardSttY, wCardSttX, wカードの入る円の半径)

            wmapStep1Name = ""
            ' The main picture box is hidden so the frames painted on the form's own DC are
            ' visible.
            If frmMain.pctメイン.Visible Then frmMain.pctメイン.Visible = False

            ' One window DC is used for the whole pass, with the card bitmap selected into ghDC1
            ' throughout. Both are restored and released after the frame loop, before any jump to
            ' the next pass.
            wDC1 = GetDC(CInt(frmMain.Handle))
            If wDC1 Then
                gggint = SetStretchBltMode(wDC1, 3)

                wDCsvCard = 0

                wDCsvCard = SelectObject(ghDC1, 現在のカードBMP)
                If wDCsvCard Then
                    ' A new background image is painted on the first pass, after a restore from
                    ' minimized, after a layout change and after a mode change when clearing is
                    ' enabled.
                    If wVisibleTrueFalse Then
                        gggbol = zz背景画像の操作(2, wDC1, frmMain)
                        wVisibleTrueFalse = False
                    End If

                    '
                    For wmapStep1 = 1 To wCardMoveStep変数

                        If gmアプリ終了する Then wmapStep1Name = "アプリ終了時の_ExitFunction" : Exit For

                        ' On a resize or when the game result panel was cleared, the pass is
                        ' abandoned with a layout request. Background op 3 steps the image pointer
                        ' back so the same picture is repainted at the new size.
                        If gmゲーム結果パネル表示が消去された Or (wウインドウWD <> frmMain.ClientSize.Width) Or (wウインドウHT <> frmMain.ClientSize.Height) Then
                            wウインドウWD = frmMain.ClientSize.Width
                            wウインドウHT = frmMain.ClientSize.Height
                            gmゲーム結果パネル表示が消去された = False
                            gmカードループ停止原因 = 555
                            wVisibleTrueFalse = True
                            gggbol = zz背景画像の操作(3, wDC1, frmMain)
                            wmapStep1Name = "BMP削除_CallDoEvents"
                            Exit For
                        End If
                        '
                        wmapStep1X = 12 / pショーカードのスピード
                        wSleepMS = CInt(wmapStep1X ^ 2)
                        Sleep(wSleepMS)
                        ' The flag is raised only for the duration of the pump so the entry
                        ' function can refuse re-entry.
                        mDoEventsCall = True
                        Application.DoEvents()
                        mDoEventsCall = False
                        wZoom2 = False
                        wCard0msg = False

                        gggint = CopyRect(wR2, wWndMapMove(0, wmapStep1))
                        wWND2WD = ⅩRect幅(wR2)
                        wWND2HT = ⅩRect高(wR2)

                        ' In ペタペタ mode a left edge of exactly 100000 marks the end of the stamps.
                        If pカードショーモード = cカードショーペタペタ Then
                            wZoom2 = wZoom2 Or (wR2.lll = 100000)
                        End If

                        ' Frames with a left edge of 10000 or more are not drawn; ペタペタ fills its
                        ' unused frames with 10000.
                        If wR2.lll < 10000 Then
                            Select Case pカードショーモード
                                Case cカードショーズーム, cカードショージャンプ, cカードショースライド, cカードショークルクル, _
                                     cカードショーアチコチ, cカードショーペタペタ, cカードショースクスク, cカードショーフラフラ
                                    ' With card types, both halves of the strip are blitted onto
                                    ' the same rectangle with two different raster operations;
                                    ' otherwise the whole card bounding box is stretched once.
                                    If wCardTYPすべてのカード型を使用する Then
                                        gggint = StretchBlt(wDC1, wR2.lll, wR2.ttt, wWND2WD, wWND2HT, ghDC1, 0, 0, iRet_WD, iRet_HT, 15597702)
                                        gggint = StretchBlt(wDC1, wR2.lll, wR2.ttt, wWND2WD, wWND2HT, ghDC1, iRet_WD, 0, iRet_WD, iRet_HT, 8913094)
                                    Else
                                        gggint = StretchBlt(wDC1, wR2.lll, wR2.ttt, wWND2WD, wWND2HT, ghDC1, 0, 0, wRgnCardW, wRgnCardH, 13369376)
                                    End If
                                    ' wCard0msg becomes an end condition when the card grows too
                                    ' large. Kind 1 (except jump) compares 1.2 x width with the
                                    ' average of the two map sizes, zoom compares 1.2 x each side,
                                    ' and the other modes except jump compare sides directly.
                                    ' Example for zoom: width 260 gives 312 > 300 and ends.
                                    If (imgIDX = cカードショー文字) And Not (pカードショーモード = cカードショージャンプ) Then
                                        wCard0msg = (wWND2WD * 1.2 > (wTotalMapVW + wTotalMapHT) \ 2)
                                    ElseIf pカードショーモード = cカードショーズーム Then
                                        wCard0msg = (wWND2WD * 1.2 > wTotalMapVW) Or (wWND2HT * 1.2 > wTotalMapHT)
                                    ElseIf pカードショーモード <> cカードショージャンプ Then
                                        wCard0msg = (wWND2WD > wTotalMapVW) Or (wWND2HT > wTotalMapHT)
                                    End If
                                ' In stop mode wCard0msg turns True at the frame the path
                                ' generator returned as the stop frame, and the general end test
                                ' below then ends the run there.
                                Case cカードショーストップ
                                    If wCardTYPすべてのカード型を使用する Then
                                        If Not wCard0msg Then
                                            gggint = StretchBlt(wDC1, wR2.lll, wR2.ttt, wWND2WD, wWND2HT, ghDC1, 0, 0, iRet_WD, iRet_HT, 15597702)
                                            gggint = StretchBlt(wDC1, wR2.lll, wR2.ttt, wWND2WD, wWND2HT, ghDC1, iRet_WD, 0, iRet_WD, iRet_HT, 8913094)
                                        End If
                                    ElseIf Not wCard0msg Then
                                        gggint = StretchBlt(wDC1, wR2.lll, wR2.ttt, wWND2WD, wWND2HT, ghDC1, 0, 0, wRgnCardW, wRgnCardH, 13369376)
                                    End If

                                    wCard0msg = (CardShowStepStopID = wmapStep1)
                            End Select

                            ' For image kinds 2 and 3 without card types, each frame gets a black
                            ' outline whose width is min(width, height) / 50, at least 1, so a 200
                            ' x 150 frame gets 3.
                            If Not wCardTYPすべてのカード型を使用する Then
                                Select Case imgIDX
                                    Case cカードショー全模様, cカードショー全画像
                                        gggint = SetRect(wAppRect, wR2.lll, wR2.ttt, wR2.rrr - 1, wR2.bbb - 1)
                                        wLineW = CInt(Math.Max(1, Math.Min(ⅩRect幅(wAppRect), ⅩRect高(wAppRect)) / 50))
                                        gggint = Ⅹ描画長方形枠_線幅指定_ペン指定(wDC1, wAppRect, mmペン黒, wLineW, 0)
                                End Select
                            End If

                            ' スクスク ends at the last frame, at the selected step count or when too
                            ' large. Other modes except ペタペタ also end once the frame no longer
                            ' intersects the form area, or when wCard0msg is set.
                            If pカードショーモード <> cカードショーペタペタ Then
                                If pカードショーモード = cカードショースクスク Then
                                    wZoom2 = (wmapStep1 >= wCardMoveStep変数) Or _
                                            (wmapStep1 >= wカードの移動ステップ数_copy) Or _
                                            (wWND2WD > wTotalMapVW) Or _
                                            (wWND2HT > wTotalMapHT)
                                Else
                                    wZoom2 = (wmapStep1 >= wCardMoveStep変数) Or _
                                            (IntersectRect(wRECT2, wフォーム全領域copy, wWndMapMove(0, wmapStep1)) = 0)
                                    wZoom2 = wZoom2 Or (wmapStep1 = wカードの移動ステップ数_copy) Or _
                                            wCard0msg
                                End If
                            End If
                            '
                        End If
                        ' At the end of a run: if the mode has not yet appeared its set number of
                        ' times, the next pass repeats it. In looping or multi-mode the counter is
                        ' reset so the next pass changes or restarts the mode; multi-mode without
                        ' looping ends once iShowStep reaches nine. Single mode without looping
                        ' ends.
                        If wZoom2 Then
                            With frmMain
                                If sttCardShow_DoLoop < wモードごとの出現回数_copy Then
                                    wmapStep1Name = "BMP削除_CallDoEvents"
                                    Exit For
                                End If
                                If pカードショーはループで実行 Or gmカードショー複数モード Then
                                    If gmカードショー複数モード Then
                                        If (pモードごとの出現回数Value = sttCardShow_DoLoop) Then
                                            If Not pカードショーはループで実行 Then
                                                If iShowStep >= 複数モードCNT_MAX Then
                                                    wmapStep1Name = "ショーループを終了して_ExitFunction"
                                                    Exit For
                                                End If
                                            End If
                                        End If
                                    End If
                                    If pカードショーループのモード変更時クリア Then .Refresh()
                                    sttCardShow_DoLoop = 0
                                    wmapStep1Name = "BMP削除_CallDoEvents"
                                    Exit For
                                    '
                                End If
                                wmapStep1Name = "ショーループを終了して_ExitFunction"
                                Exit For
                            End With
                        End If

                    Next wmapStep1
                End If
            End If

            ' The objects selected for the pass are put back and the window DC released before any
            ' jump, so each pass starts with clean DCs.
            If wDCsvCard Then gggint = SelectObject(ghDC1, wDCsvCard)
            wDCsvCard = 0

            If wDC1 Then ReleaseDC(CInt(frmMain.Handle), wDC1)
            wDC1 = 0


            ' Dispatch on the label set in the frame loop. An empty label, from a loop that
            ' finished without an end test or from a failed DC, falls through and ends the show
            ' normally.
            If wmapStep1Name = "BMP削除_CallDoEvents" Then GoTo Step250
            If wmapStep1Name = "ショーループを終了して_ExitFunction" Then GoTo StepVisible
            If wmapStep1Name = "アプリ終了時の_ExitFunction" Then GoTo Step999

StepVisible:
            Exit Do

' Between passes, messages are pumped. An app end goes to the abnormal exit and a stop cause of
' 999 ends the show; anything else, including 555, starts the next pass.
Step250:
            mDoEventsCall = True
            Application.DoEvents()
            mDoEventsCall = False
            If gmアプリ終了する Then GoTo Step999
            If gmカードループ停止原因 = 999 Then Exit Do
            If gmカードループ停止原因 = 555 Then Continue Do

        Loop
StepLoopEnd:
        '

        gmカードショー複数モード = False
        ' Normal exit: running state and counters are cleared so a later call starts fresh.
        ppカードショー実行中 = False
        gmカードループ停止原因 = 0
        sttCardShow_DoLoop = 0
        ' The multi-mode selection dialog, if shown, is told that its test show stopped.
        If gm表示中_Dlgカードショー複数モード選択 Then frmDlgカードショー複数モード選択.ffShowTestStop()

        ' The image operation is called with op 200 again before the working bitmap is deleted.
        gggbol = gmアプリ固有クラス.aaスイスイ_ショーカード_イメージ操作(200, pショーカードイメージ, False, 0, 0, 0, 0, wBrush, 0, 0, 0, 0, 0, 0, 0)

        gggbol = aaカードショー開始と停止_SUB_BMP削除もしあれば(現在のカードBMP)

        ' The game display is cleared through the same handler as its menu item.
        frmMain.mn1gameゲームクリア_Click(Nothing, Nothing)

        gggbol = イベントgAppEventMaker.MakeEventカードショー開始と停止(False)

        Return True
Step999:
        ' Abnormal exit, reached when the app ends mid-frame or a card-type step fails: it frees
        ' the card bitmap and closes the main form instead of restoring the game display.
        gggbol = aaカードショー開始と停止_SUB_BMP削除もしあれば(現在のカードBMP)
        frmMain.Close()


        Return True

    End Function
    ''' <summary>
    ''' Deletes the GDI bitmap if the handle is non-zero and zeroes the caller's variable through
    ''' ByRef, so a second call does nothing.
    ''' </summary>
    Friend Function aaカードショー開始と停止_SUB_BMP削除もしあれば(ByRef 現在のカードBMP As Integer) As Boolean
        If 現在のカードBMP Then
            gggint = DeleteObject(現在のカードBMP)
            現在のカードBMP = 0
        End If
        Return True
    End Function
    ''= ---------------------------------------------------------
    ''' <summary>
    ''' カードショーの移動データーを作る
    ''' zzカードショーの移動データーを作る
    ''' </summary>
    ''' <param name="mMoveData">戻り値</param>
    ''' <param name="mMoveDataJmpDef">マップジャンプ（大小）の場合のみのデーター</param>
    ''' <param name="mフォーム全領域copy"></param>
    ''' <param name="mカード群領域copy"></param>
    ''' <param name="正方形にする"></param>
    ''' <param name="oカードショーモード">モード判断してデーター作成する</param>
    ''' <param name="oカードの移動ステップ数Value"></param>
    ''' <param name="oカードの移動ステップ数Value最大数"></param>
    ''' <param name="CardShowStepStopID">戻り値</param>
    ''' <param name="wndWD"></param>
    ''' <param name="wndHT"></param>
    ''' <param name="CardWDwnd"></param>
    ''' <param name="CardHTwnd"></param>
    ''' <param name="CardWDwndmax"></param>
    ''' <param name="CardHTwndmax"></param>
    ''' <param name="CTY"></param>
    ''' <param name="CTX"></param>
    ''' <param name="CTYJP"></param>
    ''' <returns></returns>
    ''- ---------------------------------------------------------
    Private Function zzカードショーの移動データーを作る( _
                                            ByRef mMoveData(,) As RECT, _
                                            ByRef mMoveDataJmpDef() As RECT, _
                                            ByRef mフォーム全領域copy As RECT, ByRef mカード群領域copy As RECT, _
                                            ByVal 正方形にする As Boolean, _
                                            ByVal oカードショーモード As Integer, _
                                            ByVal oカードの移動ステップ数Value As Integer, ByVal oカードの移動ステップ数Value最大数 As Integer, _
                                            ByRef CardShowStepStopID As Integer, _
                                            ByVal wndWD As Integer, ByVal wndHT As Integer, _
                                            ByVal CardWDwnd As Integer, ByVal CardHTwnd As Integer, _
                                            ByVal CardWDwndmax As Integer, ByVal CardHTwndmax As Integer, _
                                            ByVal CTY As Single, ByVal CTX As Single, ByVal CTYJP As Single _
                                                ) As Boolean

        ' The path generator: it reseeds Rnd, then fills mMoveData(0, 1..step count) with
        ' left/top/right/bottom frame rectangles for the given mode. The stop mode may stop
        ' filling at its stop frame, and ペタペタ marks skipped and final frames with the special left
        ' values the frame loop tests for. wndWD/wndHT arrive as the form-area size,
        ' CardWDwnd/CardHTwnd as the card size, the max pair as the total map size, and CTY/CTX as
        ' the centre.
        Randomize()
        Dim wMapMoveSV As Integer
        Dim wMapMoveSV2 As Integer
        Dim i As Integer
        Dim wRandomX As Single
        Dim wCardD2 As Single
        Dim wCardRate As Single
        Dim wCardBase As Single
        Dim wCardSign As Single
        Dim wCardSttY As Single
        Dim wCardSttX As Single
        Dim wCardW2Half As Single
        Dim wZoomWD As Single
        Dim wCardH2Half As Single
        Dim wZoomHT As Single
        Dim wScreenWD As Single
        Dim wScreenHT As Single
        Dim wCardW2 As Single
        Dim wCardH2 As Single
        Dim wCardWDHalf As Single
        Dim wCardHTHalf As Single
        Dim wCard0WD As Single
        Dim wCard0HT As Single
        Dim wCardSttX2 As Single
        Dim wCardSttY2 As Single
        Dim wDV As Single

        Select Case oカードショーモード
            Case cカードショーズーム
                ' Zoom: drift per frame is random up to (W + H) / 30 / 15, scaled by 1 + 5 / n².
                ' Example: W + H = 1980 gives a base of 66, so at most 4.4 px at first, with a
                ' random sign on each axis.
                wRandomX = 1 + 5 / (oカードの移動ステップ数Value * oカードの移動ステップ数Value)

                wCardBase = (wndWD + wndHT) / 30
                wCardSttY = Ⅹ数値範囲Sng(wCardBase / 20, wCardBase, Rnd() * wCardBase) / 15 * wRandomX
                wCardSttX = Ⅹ数値範囲Sng(wCardBase / 20, wCardBase, Rnd() * wCardBase) / 15 * wRandomX
                wCardSttY = Math.Max(0.001, wCardSttY)
                wCardSttX = Math.Max(0.001, wCardSttX)
                If Rnd() < 0.5 Then
                    wCardSttY = -wCardSttY
                End If
                If Rnd() < 0.5 Then
                    wCardSttX = -wCardSttX
                End If
                ' Square cards use an aspect of 1; otherwise height follows the card's own
                ' height/width ratio.
                If 正方形にする Then
                    wCardRate = 1
                Else
                    wCardRate = CardHTwnd / CardWDwnd
                End If

                ' The zoom starts at one sixth of the card width but never below 10 px.
                wZoomWD = Math.Max(10, CardWDwnd / 6)

                ' Growth per frame is 1.04 + 100 / n²: 1.15 for 30 frames and 1.05 for 100. Width
                ' then grows geometrically (1.05^100 ≈ 131), so the size end test usually stops
                ' the run first; the drift grows by a random factor between 1 and that rate.
                wRandomX = 1.04 + (100 / (oカードの移動ステップ数Value * oカードの移動ステップ数Value))
                wCardD2 = (wRandomX - 1) * (0.3 + Rnd() * 0.7) + 1


                For wMapMoveSV = 1 To oカードの移動ステップ数Value
                    wZoomWD = wZoomWD * wRandomX
                    wCardW2Half = wZoomWD / 2
                    wZoomHT = wZoomWD * wCardRate
                    wCardH2Half = wZoomHT / 2
                    wCardSttY = wCardSttY * wCardD2
                    wCardSttX = wCardSttX * wCardD2

                    wMapMoveSV2 = wMapMoveSV - 1
                    ' The value in wCardSttY moves the card horizontally and wCardSttX vertically.
                    ' Each frame is centred on the start point plus (frame - 1) times the growing
                    ' drift.
                    mMoveData(0, wMapMoveSV).lll = CInt(CTX + (wMapMoveSV2 * wCardSttY - wCardW2Half))
                    mMoveData(0, wMapMoveSV).ttt = CInt(CTY + (wMapMoveSV2 * wCardSttX - wCardH2Half))
                    mMoveData(0, wMapMoveSV).rrr = CInt(mMoveData(0, wMapMoveSV).lll + wZoomWD)
                    mMoveData(0, wMapMoveSV).bbb = CInt(mMoveData(0, wMapMoveSV).ttt + wZoomHT)
                Next wMapMoveSV
            Case cカードショージャンプ

                ' Jump: 30 and 50 frames read every second point of the 100-point curve and 75 and
                ' 100 read every point; any other count also uses every second point.
                i = 2
                Select Case oカードの移動ステップ数Value
                    Case 30 : i = 2
                    Case 50 : i = 2
                    Case 75 : i = 1
                    Case 100 : i = 1
                End Select

                ' Random left or right direction, and random horizontal and vertical scales of
                ' 0..1 for the curve, so each jump has a different width and height.
                If Rnd() < 0.5 Then
                    wCardSign = 1
                Else
                    wCardSign = -1
                End If


                wCardRate = Rnd()
                wCardBase = Rnd()
                ' The jump is anchored so the card is centred on the form's centre X and on the
                ' base line below it.
                wCardW2 = CTX - CardWDwnd / 2
                wCardH2 = CTYJP - CardHTwnd / 2

                If 正方形にする Then
                    wCard0WD = (CardWDwnd + CardHTwnd) / 2
                    wCard0HT = wCard0WD
                Else
                    wCard0WD = CardWDwnd
                    wCard0HT = CardHTwnd
                End If

                For wMapMoveSV = 1 To oカードの移動ステップ数Value
                    wMapMoveSV2 = wMapMoveSV * i
                    mMoveData(0, wMapMoveSV).lll = CInt(wCardW2 + wCardSign * (mMoveDataJmpDef(wMapMoveSV2).lll * wCardRate))
                    mMoveData(0, wMapMoveSV).ttt = CInt(wCardH2 + mMoveDataJmpDef(wMapMoveSV2).ttt * wCardBase)
                    mMoveData(0, wMapMoveSV).rrr = CInt(mMoveData(0, wMapMoveSV).lll + wCard0WD)
                    mMoveData(0, wMapMoveSV).bbb = CInt(mMoveData(0, wMapMoveSV).ttt + wCard0HT)
                Next wMapMoveSV
                '
            Case cカードショーストップ
                ' Stop: the card moves along one axis only. Speed is (random + 0.3) times 1/40 of
                ' the group area, about 23 px per frame for a 1174-wide area at random 0.5, and
                ' the other axis's speed is zeroed.
                If Rnd() < 0.5 Then
                    wCardSign = 1
                Else
                    wCardSign = -1
                End If
                wCardSttY = (Rnd() + 0.3) * (ⅩRect幅(mカード群領域copy) / 40)
                wCardSttX = (Rnd() + 0.3) * (ⅩRect高(mカード群領域copy) / 40)

                If Rnd() < 0.5 Then
                    wCardSttY = 0
                Else
                    wCardSttX = 0
                End If
                wCard0WD = CardWDwnd * 1.1
                wCard0HT = CardHTwnd * 1.1
                If 正方形にする Then
                    wCard0WD = (wCard0WD + wCard0HT) / 2
                    wCard0HT = wCard0WD
                End If
                wCardWDHalf = wCard0WD / 2.0
                wCardHTHalf = wCard0HT / 2.0
                wScreenWD = ⅩRect幅(mフォーム全領域copy)
                wScreenHT = ⅩRect高(mフォーム全領域copy)
                '
                If wCardSttY = 0 Then
                    If wCardSign = 1 Then
                        wCardH2 = mフォーム全領域copy.ttt + wCardHTHalf
                    Else
                        wCardH2 = mフォーム全領域copy.bbb - wCardHTHalf
                    End If
                    wCardW2 = Ⅹ数値範囲Sng(wCardWDHalf, wScreenWD - wCardWDHalf, wScreenWD * Rnd())
                Else
                    If wCardSign = 1 Then
                        wCardW2 = mフォーム全領域copy.lll + wCardWDHalf
                    Else
                        wCardW2 = mフォーム全領域copy.rrr - wCardWDHalf
                    End If
                    wCardH2 = Ⅹ数値範囲Sng(wCardHTHalf, wScreenHT - wCardHTHalf, wScreenHT * Rnd())
                End If
                wCardW2 = wCardW2 - wCardWDHalf
                wCardH2 = wCardH2 - wCardHTHalf

                ' The stop threshold is a random coordinate in the half of the screen the card is
                ' heading into, keeping room for the card's own size.
                If wCardSttX = 0 Then
                    If wCardSign > 0 Then
                        wCardRate = Ⅹ数値範囲Sng(wScreenWD / 2, wScreenWD - wCard0WD, wScreenWD * Rnd())
                    Else
                        wCardRate = Ⅹ数値範囲Sng(0, wScreenWD / 2, wScreenWD * Rnd())
                    End If
                ElseIf wCardSign > 0 Then
                    wCardRate = Ⅹ数値範囲Sng(wScreenHT / 2, wScreenHT - wCard0HT, wScreenHT * Rnd())
                Else
                    wCardRate = Ⅹ数値範囲Sng(0, wScreenHT / 2, wScreenHT * Rnd())
                End If

                ' A stop frame of 0 means the threshold was never crossed, and the frame loop then
                ' relies on its other end tests.
                CardShowStepStopID = 0
                For wMapMoveSV = 1 To oカードの移動ステップ数Value
                    mMoveData(0, wMapMoveSV).lll = CInt(wCardW2 + wMapMoveSV * wCardSttY * wCardSign)
                    mMoveData(0, wMapMoveSV).ttt = CInt(wCardH2 + wMapMoveSV * wCardSttX * wCardSign)
                    mMoveData(0, wMapMoveSV).rrr = CInt(mMoveData(0, wMapMoveSV).lll + wCard0WD)
                    mMoveData(0, wMapMoveSV).bbb = CInt(mMoveData(0, wMapMoveSV).ttt + wCard0HT)
                    If wCardSttX = 0 Then
                        If wCardSign > 0 Then
                            If mMoveData(0, wMapMoveSV).lll > wCardRate Then
                                CardShowStepStopID = wMapMoveSV
                            End If
                        Else
                            If mMoveData(0, wMapMoveSV).lll < wCardRate Then
                                CardShowStepStopID = wMapMoveSV
                            End If
                        End If
                    ElseIf wCardSttY = 0 Then
                        If wCardSign > 0 Then
                            If mMoveData(0, wMapMoveSV).ttt > wCardRate Then
                                CardShowStepStopID = wMapMoveSV
                            End If
                        Else
                            If mMoveData(0, wMapMoveSV).ttt < wCardRate Then
                                CardShowStepStopID = wMapMoveSV
                            End If
                        End If
                    End If

                    ' Filling stops at the first frame past the threshold, because the frame loop
                    ' ends the run there.
                    If CardShowStepStopID = wMapMoveSV Then Exit For

                Next wMapMoveSV
                '
            Case cカードショースライド, cカードショークルクル, cカードショーアチコチ, cカードショースクスク, cカードショーフラフラ
                '
                wCardBase = 1 + Rnd()
                wCard0WD = CardWDwnd * wCardBase
                wCard0HT = CardHTwnd * wCardBase
                If 正方形にする Then
                    wCard0WD = (wCard0WD + wCard0HT) / 2
                    wCard0HT = wCard0WD
                End If
                Select Case oカードショーモード
                    Case cカードショークルクル, cカードショースクスク
                        ' Spiral modes: the card starts at 30% size, centred at random in the
                        ' middle half of the form area, on a circle of radius 10–40% of half the
                        ' width, starting at angle 0 or 3.14 and turning either way.
                        wCard0WD = wCard0WD * 0.3
                        wCard0HT = wCard0HT * 0.3

                        wScreenWD = ⅩRect幅(mフォーム全領域copy) / 2
                        wScreenHT = ⅩRect高(mフォーム全領域copy) / 2
                        wCardW2 = wScreenWD / 2.0 + Rnd() * wScreenWD - wCard0WD / 2.0
                        wCardH2 = wScreenHT / 2.0 + Rnd() * wScreenHT - wCard0HT / 2.0

                        wCardRate = wScreenWD * (Rnd() * 0.3 + 0.1)
                        wCardSttY = Rnd() * 8
                        wCardSttX = Rnd() * 8

                        If Rnd() < 0.5 Then
                            wCardSign = 1
                        Else
                            wCardSign = -1
                        End If
                        If Rnd() < 0.5 Then
                            wCardBase = 0
                        Else
                            wCardBase = 3.14
                        End If

                        ' Each frame multiplies radius, drift and size by 1.005–1.01, so the card
                        ' spirals outward while growing.
                        wRandomX = 1.005 + Rnd() * 0.005
                        If oカードショーモード = cカードショークルクル Then
                            ' クルクル turns by 1.5 x width^(1/4) x 3.14 / radius per frame, scaled by
                            ' 150 / n so the total turn is the same for any step count. スクスク turns
                            ' a full circle about every 3 to 9 frames and adds a straight drift.
                            wDV = 1.5 * Math.Sqrt(Math.Sqrt(wCard0WD)) * 3.14 / wCardRate
                            wDV = wDV * 150.0 / oカードの移動ステップ数Value
                        Else
                            wScreenWD = 0.015 * Math.Sqrt(wCard0WD) / 10
                            wDV = wScreenWD + 6.28 / (3.0 + CSng(CShort(Rnd() * 6)))
                            wCardSttY = wCardSttY * wCard0WD / 40
                            wCardSttX = wCardSttX * wCard0HT / 40
                        End If

                        For wMapMoveSV = 1 To oカードの移動ステップ数Value
                            wMapMoveSV2 = wMapMoveSV - 1
                            wCardRate = wCardRate * wRandomX
                            wCardSttY = wCardSttY * wRandomX
                            wCardSttX = wCardSttX * wRandomX
                            wCard0WD = wCard0WD * wRandomX
                            wCard0HT = wCard0HT * wRandomX
                            mMoveData(0, wMapMoveSV).lll = CInt(wCardW2 + wCardSttY + Math.Cos(wCardBase + wCardSign * wDV * wMapMoveSV2) * wCardRate)
                            mMoveData(0, wMapMoveSV).ttt = CInt(wCardH2 + wCardSttX + Math.Sin(wCardBase + wCardSign * wDV * wMapMoveSV2) * wCardRate)

                            mMoveData(0, wMapMoveSV).rrr = CInt(mMoveData(0, wMapMoveSV).lll + wCard0WD)
                            mMoveData(0, wMapMoveSV).bbb = CInt(mMoveData(0, wMapMoveSV).ttt + wCard0HT)

                        Next wMapMoveSV

                    Case cカードショースライド, cカードショーアチコチ, cカードショーフラフラ
                        ' Straight modes: speed per axis is scale x (random + 0.3) x 1/50 of the
                        ' group area.
                        Randomize()
                        wCardSttY = wCardBase * (Rnd() + 0.3) * (ⅩRect幅(mカード群領域copy) / 50)
                        wCardSttX = wCardBase * (Rnd() + 0.3) * (ⅩRect高(mカード群領域copy) / 50)
                        If (oカードショーモード = cカードショーフラフラ) Or (oカードショーモード = cカードショーアチコチ) Then

                            ' フラフラ and アチコチ shrink to 30% and grow by 1.01–1.03 per frame. フラフラ
                            ' also gets a sway of 7–70 px with an angle step from 0.06–0.21 passed
                            ' through Ⅹ数値範囲Sng with 0.07 and 0.2; a 0.1 step gives a sway period
                            ' of about 63 frames.
                            wCardSttY2 = 70 * (0.1 + Rnd() * 0.9)
                            wDV = Ⅹ数値範囲Sng(0.07, 0.2, 0.06 + Rnd() * 0.15)
                            wRandomX = 1.01 + Rnd() * 0.02
                            wCard0WD = wCard0WD * 0.3
                            wCard0HT = wCard0HT * 0.3
                            wCardSttY = wCardSttY * 0.3
                            wCardSttX = wCardSttX * 0.3
                        ElseIf (oカードショーモード = cカードショースライド) Then
                            ' Slide scales the card by 0.4–1.4 but keeps it under the total map
                            ' size / 1.2 - 2 on each side, and moves at least 2 px per axis per
                            ' frame.
                            wCardRate = 0.4 + Rnd()
                            wCard0WD = Math.Min(wCard0WD * wCardRate, CardWDwndmax / 1.2 - 2)
                            wCard0HT = Math.Min(wCard0HT * wCardRate, CardHTwndmax / 1.2 - 2)
                            wCardSttY = Math.Max(wCardSttY, 2.0)
                            wCardSttX = Math.Max(wCardSttX, 2.0)
                        End If

                        ' Slide and フラフラ move along one axis only; フラフラ adds its sway on the axis
                        ' whose speed was zeroed.
                        If (oカードショーモード = cカードショーフラフラ) Or (oカードショーモード = cカードショースライド) Then
                            If Rnd() < 0.5 Then
                                wCardSttY = 0
                            Else
                                wCardSttX = 0
                            End If
                        End If

                        ' The start point is random inside the group area, keeping a margin of the
                        ' card's size from each edge.
                        wCardW2 = mカード群領域copy.lll + wCard0WD + _
                                ((ⅩRect幅(mカード群領域copy) - wCard0WD - wCard0WD) * Rnd()) - _
                                wCard0WD / 2
                        wCardH2 = mカード群領域copy.ttt + wCard0HT + _
                                ((ⅩRect高(mカード群領域copy) - wCard0HT - wCard0HT) * Rnd()) - _
                                wCard0HT / 2
                        If Rnd() < 0.5 Then wCardSttY = -wCardSttY
                        If Rnd() < 0.5 Then wCardSttX = -wCardSttX
                        If 正方形にする Then
                            wCard0WD = (wCard0WD + wCard0HT) / 2
                            wCard0HT = wCard0WD
                        End If
                        For wMapMoveSV = 1 To oカードの移動ステップ数Value

                            wMapMoveSV2 = wMapMoveSV - 1
                            If (oカードショーモード = cカードショーフラフラ) Or (oカードショーモード = cカードショーアチコチ) Then
                                wCardSttY = wCardSttY * wRandomX
                                wCardSttX = wCardSttX * wRandomX
                                wCard0WD = wCard0WD * wRandomX
                                wCard0HT = wCard0HT * wRandomX
                                If oカードショーモード = cカードショーフラフラ Then
                                    wCardSttY2 = wCardSttY2 * wRandomX
                                    wCardSttX2 = Math.Sin(wMapMoveSV * wDV + 1.57) * wCardSttY2
                                    mMoveData(0, wMapMoveSV).lll = CInt((wCardW2 + wMapMoveSV * wCardSttY) + _
                                        IIf(wCardSttY = 0, wCardSttX2, 0))
                                    mMoveData(0, wMapMoveSV).ttt = CInt((wCardH2 + wMapMoveSV * wCardSttX) + _
                                        IIf(wCardSttX = 0, wCardSttX2, 0))
                                Else
                                    mMoveData(0, wMapMoveSV).lll = CInt(wCardW2 + (wMapMoveSV * wCardSttY))
                                    mMoveData(0, wMapMoveSV).ttt = CInt(wCardH2 + (wMapMoveSV * wCardSttX))
                                End If
                            Else
                                mMoveData(0, wMapMoveSV).lll = CInt(wCardW2 + (wMapMoveSV * wCardSttY))
                                mMoveData(0, wMapMoveSV).ttt = CInt(wCardH2 + (wMapMoveSV * wCardSttX))
                            End If
                            mMoveData(0, wMapMoveSV).rrr = CInt(mMoveData(0, wMapMoveSV).lll + wCard0WD)
                            mMoveData(0, wMapMoveSV).bbb = CInt(mMoveData(0, wMapMoveSV).ttt + wCard0HT)

                        Next wMapMoveSV

                End Select

            ' ペタペタ: stamps 1.5 times the card size, made square by integer-averaging the sides
            ' when requested.
            Case cカードショーペタペタ
                wScreenWD = CardWDwnd * 1.5
                wScreenHT = CardHTwnd * 1.5
                If 正方形にする Then
                    wScreenWD = CLng(wScreenWD + wScreenHT) \ 2
                    wScreenHT = wScreenWD
                End If


                ' Every frame starts as "do not draw" (left 10000), so only the stamp frames and
                ' the end marker are acted on.
                For wMapMoveSV = 0 To oカードの移動ステップ数Value最大数
                    mMoveData(0, wMapMoveSV).lll = 10000
                Next wMapMoveSV

                ' Stamps sit on every fifth frame up to half the step count, each at a random
                ' place in the group area and a random scale of 0.5–1.5. Example: 50 steps stamps
                ' frames 1, 6, 11, 16 and 21.
                wMapMoveSV2 = oカードの移動ステップ数Value \ 2
                For wMapMoveSV = 1 To wMapMoveSV2 Step 5
                    wCardRate = 0.5 + Rnd()
                    wCard0WD = wScreenWD * wCardRate
                    wCard0HT = wScreenHT * wCardRate

                    mMoveData(0, wMapMoveSV).lll = CInt(mカード群領域copy.lll + (ⅩRect幅(mカード群領域copy) * Rnd() - wCard0WD / 2))
                    mMoveData(0, wMapMoveSV).ttt = CInt(mカード群領域copy.ttt + (ⅩRect高(mカード群領域copy) * Rnd() - wCard0HT / 2))
                    mMoveData(0, wMapMoveSV).rrr = CInt(mMoveData(0, wMapMoveSV).lll + wCard0WD)
                    mMoveData(0, wMapMoveSV).bbb = CInt(mMoveData(0, wMapMoveSV).ttt + wCard0HT)
                Next wMapMoveSV
                ' After the loop the counter is past its last stamp value (26 for 50 steps), so
                ' the end marker goes on the frame after it (27), which the frame loop treats as
                ' the end of the run.
                If wMapMoveSV < oカードの移動ステップ数Value最大数 Then
                    mMoveData(0, wMapMoveSV + 1).lll = 100000

                End If
        End Select
        Return True

    End Function

#End Region

    ''' <summary>
    ''' Op 1 opens the card-type dialog as a modeless window owned by rOwner when
    ''' GMCOM_ダイアログモードレス表示チェック returns 1; op 2 drops the reference so the next op 1 creates a new
    ''' dialog. Errors are only shown in a message box.
    ''' </summary>
    Friend Sub aaカードショー用カード型設定Dlg_Load_1_Disposed_2(ByVal op As Integer, ByVal rOwner As System.Windows.Forms.Form)
        Try
            Select Case op
                Case 1
                    If gmアプリ終了する Then Exit Sub

                    If 1 = GMCOM_ダイアログモードレス表示チェック(カードショー用カード型設定Dlg) Then
                        カードショー用カード型設定Dlg = New 四frmDlgUseCardSelect
                        カードショー用カード型設定Dlg.Owner = rOwner
                        カードショー用カード型設定Dlg.Show()
                    End If
                Case 2
                    カードショー用カード型設定Dlg = Nothing
            End Select

        Catch
            MsgBox(ErrorToString)
        End Try
    End Sub

    ''' <summary>
    ''' Supplies the dialog's layout: its ID, titles, a 4-row grid of 60 x 60 cells with 20-pixel
    ''' gaps, and the three colors kept by the color property.
    ''' </summary>
    Private Sub カードショー用カード型設定Dlg_ウインドウの初期化データーをください( _
                 ByRef wIsOK As Boolean, _
                 ByRef wMe_gmDlgID As Integer, _
                 ByRef wダイアログテキスト As String, _
                 ByRef w使用目的メッセージ As String, _
                 ByRef wタテ個数 As Integer, _
                 ByRef w使用個数_0_to_max As Integer, _
                 ByRef wアプリ型_max As Integer, _
                 ByRef wセル幅 As Integer, _
                 ByRef wセル高 As Integer, _
                 ByRef wCell間タテヨコ As Integer, _
                 ByRef w図形外縁枠幅 As Integer, _
                 ByRef w図形外縁枠色 As Integer, _
                 ByRef wリスト背景色 As Integer, _
                 ByRef w選択色 As Integer _
                 ) Handles カードショー用カード型設定Dlg.ウインドウの初期化データーをください
        '
        wIsOK = True
        wMe_gmDlgID = 5564
        wダイアログテキスト = "カードショーに使用するカード型の選択"
        w使用目的メッセージ = "カードショーに使用する" & vbNewLine & _
                       "カード型群を選択"
        wタテ個数 = 4
        w使用個数_0_to_max = 16
        wアプリ型_max = 8

        wセル幅 = 60 : wセル高 = 60
        wCell間タテヨコ = 20
        w図形外縁枠幅 = 1
        wリスト背景色 = pカードショー用カード型を設定ダイアログの色(1)
        w選択色 = pカードショー用カード型を設定ダイアログの色(2)
        w図形外縁枠色 = pカードショー用カード型を設定ダイアログの色(3)


    End Sub

    ''' <summary>
    ''' Tells the dialog whether a card type is enabled for the show and returns its region at the
    ''' cell size; the second region handle returned in atIDX is not needed here and is deleted.
    ''' </summary>
    Private Sub カードショー用カード型設定Dlg_カードデーターをください(ByRef wIsOK As Boolean, ByVal rカード型IDX As Integer, ByVal rセル幅 As Integer, ByVal rセル高 As Integer, ByRef wカードRGN_呼び出し元で削除する As Integer, ByRef wカードを使用している As Boolean) Handles カードショー用カード型設定Dlg.カードデーターをください
        wカードを使用している = gooClsCardShow.pショーカード型_使用中です(rカード型IDX)
        Dim atIDX As Integer = 0
        wIsOK = frmMain.ooかなカナ.aaゲームカード型リージョンを作る(False, rカード型IDX, rセル幅, rセル高, wカードRGN_呼び出し元で削除する, atIDX, 0, 0, 0, 0)
        If atIDX Then DeleteObject(atIDX)
        atIDX = 0

    End Sub

    ''' <summary>
    ''' Stores the dialog's check boxes as the star-separated list of enabled type indexes;
    ''' pショーカード型_使用変更 returns True for every selection, an empty one included, because it falls back
    ''' to the full list.
    ''' </summary>
    Private Sub カードショー用カード型設定Dlg_カード型の選択状態を変更して下さい(ByRef wIsOK As Boolean, ByRef rカード選択データー() As Boolean) Handles カードショー用カード型設定Dlg.カード型の選択状態を変更して下さい

        wIsOK = pショーカード型_使用変更(rカード選択データー)

    End Sub

    ''' <summary>
    ''' Command 100 from the dialog exits the application; any other command is refused with wIsOK
    ''' False.
    ''' </summary>
    Private Sub カードショー用カード型設定Dlg_カード型選択ダイアログからコマンド実行の要請( _
                ByRef wIsOK As Boolean, _
                ByRef rコマンド As Integer, _
                ByRef r追加データー As Integer) _
                Handles カードショー用カード型設定Dlg.カード型選択ダイアログからコマンド実行の要請
        wIsOK = True
        Select Case rコマンド
            Case 100
                frmMain.mn1gameこのアプリを終了_Click(Nothing, Nothing)
            Case Else
                wIsOK = False
        End Select
    End Sub

    ''' <summary>
    ''' Tells the dialog to hide its card-count and スイスイ menus for this use.
    ''' </summary>
    Private Sub カードショー用カード型設定Dlg_カード枚数とスイスイメニューを使用しますか(ByRef wIsOK As Boolean, ByRef wカード枚数メニューを使用する As Boolean, ByRef wスイスイメニューを使用する As Boolean) Handles カードショー用カード型設定Dlg.カード枚数とスイスイメニューを使用しますか
        wIsOK = True
        wカード枚数メニューを使用する = False
        wスイスイメニューを使用する = False
    End Sub

    Private Sub カードショー用カード型設定Dlg_カード枚数指定Checked設定(ByRef wIsOK As Boolean, ByRef mnuカード枚数_1 As System.Windows.Forms.ToolStripMenuItem, ByRef mnuカード枚数_2 As System.Windows.Forms.ToolStripMenuItem, ByRef mnuカード枚数_3 As System.Windows.Forms.ToolStripMenuItem, ByRef mnuカード枚数_4 As System.Windows.Forms.ToolStripMenuItem, ByRef mnuカード枚数_5 As System.Windows.Forms.ToolStripMenuItem) Handles カードショー用カード型設定Dlg.カード枚数指定Checked設定

    End Sub

    ''' <summary>
    ''' Stores one changed color; the index is passed through Ⅹ数値範囲Int with the range 1..3 inside
    ''' the color RW function.
    ''' </summary>
    Private Sub カードショー用カード型設定Dlg_カラーが変更されました(ByVal rIndex As Integer, ByVal rColor As Integer) Handles カードショー用カード型設定Dlg.カラーが変更されました

        pカードショー用カード型を設定ダイアログの色(rIndex) = rColor

    End Sub

    ''' <summary>
    ''' Restores the colors the dialog opened with and echoes them back so it can repaint.
    ''' </summary>
    Private Sub カードショー用カード型設定Dlg_カラーをすべて元に戻しなさい(ByVal rColor1stt As Integer, ByVal rColor2stt As Integer, ByVal rColor3stt As Integer, ByRef wリスト背景色 As Integer, ByRef w選択色 As Integer, ByRef w図形外縁枠色 As Integer) Handles カードショー用カード型設定Dlg.カラーをすべて元に戻しなさい
        pカードショー用カード型を設定ダイアログの色(1) = rColor1stt
        pカードショー用カード型を設定ダイアログの色(2) = rColor2stt
        pカードショー用カード型を設定ダイアログの色(3) = rColor3stt
        wリスト背景色 = pカードショー用カード型を設定ダイアログの色(1)
        w選択色 = pカードショー用カード型を設定ダイアログの色(2)
        w図形外縁枠色 = pカードショー用カード型を設定ダイアログの色(3)

    End Sub

    ''' <summary>
    ''' Resets the three colors to the built-in defaults and echoes them back.
    ''' </summary>
    Private Sub カードショー用カード型設定Dlg_カラーを規定値にリセットしなさい(ByRef wリスト背景色 As Integer, ByRef w選択色 As Integer, ByRef w図形外縁枠色 As Integer) Handles カードショー用カード型設定Dlg.カラーを規定値にリセットしなさい

        pカードショー用カード型を設定ダイアログの色(1) = pカードショー用カード型を設定ダイアログの色DEF(1)
        pカードショー用カード型を設定ダイアログの色(2) = pカードショー用カード型を設定ダイアログの色DEF(2)
        pカードショー用カード型を設定ダイアログの色(3) = pカードショー用カード型を設定ダイアログの色DEF(3)
        wリスト背景色 = pカードショー用カード型を設定ダイアログの色(1)
        w選択色 = pカードショー用カード型を設定ダイアログの色(2)
        w図形外縁枠色 = pカードショー用カード型を設定ダイアログの色(3)
    End Sub

    ''' <summary>
    ''' "Undo" is enabled when any color differs from its starting value, and "reset" when any
    ''' differs from the default.
    ''' </summary>
    Private Sub カードショー用カード型設定Dlg_メニューのEnabledデーターをください( _
                            ByRef w元に戻す As Boolean, _
                            ByRef w規定値にリセット As Boolean, _
                            ByVal rColor1stt As Integer, _
                            ByVal rColor2stt As Integer, _
                            ByVal rColor3stt As Integer _
                            ) Handles カードショー用カード型設定Dlg.メニューのEnabledデーターをください

        w元に戻す = Not (pカードショー用カード型を設定ダイアログの色(1) = rColor1stt And _
                        pカードショー用カード型を設定ダイアログの色(2) = rColor2stt And _
                        pカードショー用カード型を設定ダイアログの色(3) = rColor3stt)

        w規定値にリセット = Not (pカードショー用カード型を設定ダイアログの色(1) = pカードショー用カード型を設定ダイアログの色DEF(1) And _
                        pカードショー用カード型を設定ダイアログの色(2) = pカードショー用カード型を設定ダイアログの色DEF(2) And _
                        pカードショー用カード型を設定ダイアログの色(3) = pカードショー用カード型を設定ダイアログの色DEF(3))

    End Sub

    ''' <summary>
    ''' The decision to hide this dialog when another window is shown or hidden is delegated to the
    ''' shared dialog helper.
    ''' </summary>
    Private Sub カードショー用カード型設定Dlg_他のウインドウが表示あるいは非表示になりました(ByVal rMe_gmDlgID As Integer, ByVal r表示変更ウインドウID As Integer, ByVal r表示True消去False As Boolean, ByRef wRet_rMe_gmDlgIDウインドウを消去しなさい As Boolean) Handles カードショー用カード型設定Dlg.他のウインドウが表示あるいは非表示になりました
        wRet_rMe_gmDlgIDウインドウを消去しなさい = GMCOM_Dlgs他のウインドウの表示_非表示イベントで_rMe_ウインドウを消去しなさい(rMe_gmDlgID, r表示変更ウインドウID, r表示True消去False)
    End Sub

    ''' <summary>
    ''' The same modeless open/release pattern as the card-type dialog, for the options dialog.
    ''' </summary>
    Friend Sub aaカードショーオプションDlg_Load_1_Disposed_2(ByVal op As Integer, ByVal rOwner As System.Windows.Forms.Form)
        Try
            Select Case op
                Case 1
                    If gmアプリ終了する Then Exit Sub

                    If 1 = GMCOM_ダイアログモードレス表示チェック(カードショーオプションDlg) Then
                        カードショーオプションDlg = New frmDlgカードショーオプション
                        カードショーオプションDlg.Owner = rOwner
                        カードショーオプションDlg.Show()
                    End If
                Case 2
                    カードショーオプションDlg = Nothing
            End Select

        Catch
            MsgBox(ErrorToString)

        End Try

    End Sub

    ''' <summary>
    ''' 5571 is the ID the options dialog registers with; the shown-test below queries the event
    ''' maker with the same ID.
    ''' </summary>
    Private Sub カードショーオプションDlg_ダイアログの初期化をしてください(ByRef wIsOK As Boolean, ByRef wMe_gmDlgID As Integer) Handles カードショーオプションDlg.ダイアログの初期化をしてください

        wIsOK = True
        wMe_gmDlgID = 5571

    End Sub

    Private Sub カードショーオプションDlg_他のウインドウが表示あるいは非表示になりました(ByVal rMe_gmDlgID As Integer, ByVal r表示変更ウインドウID As Integer, ByVal r表示True消去False As Boolean, ByRef wRet_rMe_gmDlgIDウインドウを消去しなさい As Boolean) Handles カードショーオプションDlg.他のウインドウが表示あるいは非表示になりました
        wRet_rMe_gmDlgIDウインドウを消去しなさい = GMCOM_Dlgs他のウインドウの表示_非表示イベントで_rMe_ウインドウを消去しなさい(rMe_gmDlgID, r表示変更ウインドウID, r表示True消去False)
    End Sub


    ''' <summary>
    ''' 17300 sets every setting to its default, with the card-type list before the current type
    ''' index because that index is checked against the list. 17330 scans the INI lines and routes
    ''' each to the setting whose "key=" prefix starts it. 17340 writes a separator, one line per
    ''' setting and a closing separator from CurIDX + 1 on, stopping when the array is full. Every
    ''' path returns True.
    ''' </summary>
    Friend Function aaプロパティ初期化_INI読出し書込みsub(ByRef プロパコマンド As Integer, ByRef ini配列() As String, ByRef CurIDX As Integer) As Boolean
        Dim uBound1 As Integer = UBound(ini配列)
        Dim lngstr As String
        Dim MySeparater As String = "*********************カードショーデーター*********************"

        Select Case プロパコマンド
            Case 17300
                pカードショーモードの実行順序文字列_RW(プロパコマンド)
                pカードショーモード_RW(プロパコマンド)

                pカードサイズ大中小_RW(プロパコマンド)
                pショーカードのスピード_RW(プロパコマンド)
                pショーカードの明るさ_RW(プロパコマンド)
                pカードショーはループで実行_RW(プロパコマンド)
                pカードの移動ステップ数_RW(プロパコマンド)
                pモードごとの出現回数_RW(プロパコマンド)
                pショーカードイメージ_RW(プロパコマンド)
                pすべてのカード型を使用する_RW(プロパコマンド)
                pカードショーループのモード変更時クリア_RW(プロパコマンド)

                pショーカード型_RW(プロパコマンド)
                pショーカード型使用中の現在のIDX_RW(プロパコマンド)


                pカードショー用カード型を設定ダイアログの色_RW(プロパコマンド, 1)

            Case 17330
                Dim wCardShowMode_PakurID As String
                Dim wCardShowMode_LoopMode As String
                Dim wCardShowMode_CardSize As String
                Dim wCardShowMode_Speed As String
                Dim wCardShowMode_Bright As String
                Dim wCardShowMode_ShowLoop As String
                Dim wCardShowMode_StepMax As String
                Dim wCardShowMode_cntMax As String
                Dim wCardShowMode_CardTyp As String
                Dim wCardShowMode_All As String
                Dim wCardShowMode_ModeChg As String
                Dim wCardShowMode_CardAry As String
                Dim wCardShowMode_CardARYIDX As String
                Dim wCardShowMode_UseArySt As String

                ' Each key gets "=" appended so that a key which is the start of a longer key
                ' (mode versus mode order string, card type versus card type index) cannot match
                ' the longer key's line.
                wCardShowMode_PakurID = pカードショーモードの実行順序文字列_RW(17200) & "="
                wCardShowMode_LoopMode = pカードショーモード_RW(17200) & "="

                wCardShowMode_CardSize = pカードサイズ大中小_RW(17200) & "="
                wCardShowMode_Speed = pショーカードのスピード_RW(17200) & "="
                wCardShowMode_Bright = pショーカードの明るさ_RW(17200) & "="
                wCardShowMode_ShowLoop = pカードショーはループで実行_RW(17200) & "="
                wCardShowMode_StepMax = pカードの移動ステップ数_RW(17200) & "="
                wCardShowMode_cntMax = pモードごとの出現回数_RW(17200) & "="
                wCardShowMode_CardTyp = pショーカードイメージ_RW(17200) & "="
                wCardShowMode_All = pすべてのカード型を使用する_RW(17200) & "="
                wCardShowMode_ModeChg = pカードショーループのモード変更時クリア_RW(17200) & "="

                wCardShowMode_CardAry = pショーカード型_RW(17200) & "="
                wCardShowMode_CardARYIDX = pショーカード型使用中の現在のIDX_RW(17200) & "="

                wCardShowMode_UseArySt = pカードショー用カード型を設定ダイアログの色_RW(17200, 1) & "="

                ' CurIDX is the caller's variable and is left one past the array's upper bound
                ' after the scan.
                For CurIDX = 1 To UBound(ini配列)
                    lngstr = ini配列(CurIDX)
                    If InStr(lngstr, wCardShowMode_PakurID, vbBinaryCompare) = 1 Then
                        pカードショーモードの実行順序文字列_RW(プロパコマンド, lngstr)

                    ElseIf InStr(lngstr, wCardShowMode_LoopMode, vbBinaryCompare) = 1 Then
                        pカードショーモード_RW(プロパコマンド, lngstr)

                    ElseIf InStr(lngstr, wCardShowMode_CardSize, vbBinaryCompare) = 1 Then
                        pカードサイズ大中小_RW(プロパコマンド, lngstr)
                    ElseIf InStr(lngstr, wCardShowMode_Speed, vbBinaryCompare) = 1 Then
                        pショーカードのスピード_RW(プロパコマンド, lngstr)
                    ElseIf InStr(lngstr, wCardShowMode_Bright, vbBinaryCompare) = 1 Then
                        pショーカードの明るさ_RW(プロパコマンド, lngstr)
                    ElseIf InStr(lngstr, wCardShowMode_ShowLoop, vbBinaryCompare) = 1 Then
                        pカードショーはループで実行_RW(プロパコマンド, lngstr)

                    ElseIf InStr(lngstr, wCardShowMode_StepMax, vbBinaryCompare) = 1 Then
                        pカードの移動ステップ数_RW(プロパコマンド, lngstr)
                    ElseIf InStr(lngstr, wCardShowMode_cntMax, vbBinaryCompare) = 1 Then
                        pモードごとの出現回数_RW(プロパコマンド, lngstr)
                    ElseIf InStr(lngstr, wCardShowMode_CardTyp, vbBinaryCompare) = 1 Then
                        pショーカードイメージ_RW(プロパコマンド, lngstr)
                    ElseIf InStr(lngstr, wCardShowMode_All, vbBinaryCompare) = 1 Then
                        pすべてのカード型を使用する_RW(プロパコマンド, lngstr)
                    ElseIf InStr(lngstr, wCardShowMode_ModeChg, vbBinaryCompare) = 1 Then
                        pカードショーループのモード変更時クリア_RW(プロパコマンド, lngstr)

                    ElseIf InStr(lngstr, wCardShowMode_CardAry, vbBinaryCompare) = 1 Then
                        pショーカード型_RW(プロパコマンド, lngstr)
                    ElseIf InStr(lngstr, wCardShowMode_CardARYIDX, vbBinaryCompare) = 1 Then
                        pショーカード型使用中の現在のIDX_RW(プロパコマンド, lngstr)

                    ElseIf InStr(lngstr, wCardShowMode_UseArySt, vbBinaryCompare) = 1 Then
                        pカードショー用カード型を設定ダイアログの色_RW(プロパコマンド, 1, lngstr)
                    End If
                Next
            Case 17340

                ' Each step advances CurIDX first, so the block lands right after the caller's
                ' last line; on running out of room it returns with what fitted.
                CurIDX = CurIDX + 1
                If CurIDX <= uBound1 Then
                    ini配列(CurIDX) = MySeparater
                Else
                    aaプロパティ初期化_INI読出し書込みsub = True
                    Exit Function
                End If

                CurIDX = CurIDX + 1
                If CurIDX <= uBound1 Then
                    ini配列(CurIDX) = pカードショーモードの実行順序文字列_RW(プロパコマンド)

                Else
                    aaプロパティ初期化_INI読出し書込みsub = True
                    Exit Function
                End If
                CurIDX = CurIDX + 1
                If CurIDX <= uBound1 Then
                    ini配列(CurIDX) = pカードショーモード_RW(プロパコマンド)

                Else
                    aaプロパティ初期化_INI読出し書込みsub = True
                    Exit Function
                End If

                CurIDX = CurIDX + 1
                If CurIDX <= uBound1 Then
                    ini配列(CurIDX) = pカードサイズ大中小_RW(プロパコマンド)

                Else
                    aaプロパティ初期化_INI読出し書込みsub = True
                    Exit Function
                End If
                CurIDX = CurIDX + 1
                If CurIDX <= uBound1 Then
                    ini配列(CurIDX) = pショーカードのスピード_RW(プロパコマンド)

                Else
                    aaプロパティ初期化_INI読出し書込みsub = True
                    Exit Function
                End If
                CurIDX = CurIDX + 1
                If CurIDX <= uBound1 Then
                    ini配列(CurIDX) = pショーカードの明るさ_RW(プロパコマンド)

                Else
                    aaプロパティ初期化_INI読出し書込みsub = True
                    Exit Function
                End If
                CurIDX = CurIDX + 1
                If CurIDX <= uBound1 Then
                    ini配列(CurIDX) = pカードショーはループで実行_RW(プロパコマンド)

                Else
                    aaプロパティ初期化_INI読出し書込みsub = True
                    Exit Function
                End If

                CurIDX = CurIDX + 1
                If CurIDX <= uBound1 Then
                    ini配列(CurIDX) = pカードの移動ステップ数_RW(プロパコマンド)

                Else
                    aaプロパティ初期化_INI読出し書込みsub = True
                    Exit Function
                End If
                CurIDX = CurIDX + 1
                If CurIDX <= uBound1 Then
                    ini配列(CurIDX) = pモードごとの出現回数_RW(プロパコマンド)

                Else
                    aaプロパティ初期化_INI読出し書込みsub = True
                    Exit Function
                End If
                CurIDX = CurIDX + 1
                If CurIDX <= uBound1 Then
                    ini配列(CurIDX) = pショーカードイメージ_RW(プロパコマンド)

                Else
                    aaプロパティ初期化_INI読出し書込みsub = True
                    Exit Function
                End If
                CurIDX = CurIDX + 1
                If CurIDX <= uBound1 Then
                    ini配列(CurIDX) = pすべてのカード型を使用する_RW(プロパコマンド)

                Else
                    aaプロパティ初期化_INI読出し書込みsub = True
                    Exit Function
                End If
                CurIDX = CurIDX + 1
                If CurIDX <= uBound1 Then
                    ini配列(CurIDX) = pカードショーループのモード変更時クリア_RW(プロパコマンド)

                Else
                    aaプロパティ初期化_INI読出し書込みsub = True
                    Exit Function
                End If

                CurIDX = CurIDX + 1
                If CurIDX <= uBound1 Then
                    ini配列(CurIDX) = pショーカード型_RW(プロパコマンド)

                Else
                    aaプロパティ初期化_INI読出し書込みsub = True
                    Exit Function
                End If
                CurIDX = CurIDX + 1
                If CurIDX <= uBound1 Then
                    ini配列(CurIDX) = pショーカード型使用中の現在のIDX_RW(プロパコマンド)

                Else
                    aaプロパティ初期化_INI読出し書込みsub = True
                    Exit Function
                End If

                CurIDX = CurIDX + 1
                If CurIDX <= uBound1 Then
                    ini配列(CurIDX) = pカードショー用カード型を設定ダイアログの色_RW(プロパコマンド, 1)

                Else
                    aaプロパティ初期化_INI読出し書込みsub = True
                    Exit Function
                End If

                CurIDX = CurIDX + 1
                If CurIDX <= uBound1 Then
                    ini配列(CurIDX) = MySeparater
                Else
                    aaプロパティ初期化_INI読出し書込みsub = True
                    Exit Function
                End If
        End Select

        aaプロパティ初期化_INI読出し書込みsub = True

    End Function

    ''------------------------------------------------------------------------------
    ''' <summary>
    ''' カードショーモードの実行順序数字文字列を作り
    ''' SetNewプロパ_セットプロパティ'= Trueなら ...Set'する
    ''' </summary>
    ''' <param name="lst"></param>
    ''' <param name="SetNewプロパ"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function カードショーモードの実行順序文字列をListBoxから作り_if_SetNewプロパ_セットプロパティ( _
                    ByVal lst As System.Windows.Forms.ListBox, _
                    ByVal SetNewプロパ As Boolean) As String
        ' Builds the mode order string from the list box, taking Val of each item's text. Example:
        ' items "3 …" and "1 …" give "31". The string is stored only when SetNewプロパ is True, and
        ' returned either way.
        Dim ItemMenuIDX As Integer
        Dim newv As String = ""
        Dim n As Integer

        For ItemMenuIDX = 0 To lst.Items.Count - 1
            n = CInt(Val(CStr(lst.Items(ItemMenuIDX))))
            newv = newv & CStr(n)
        Next

        If SetNewプロパ Then
            pカードショーモードの実行順序文字列 = newv
        End If
        カードショーモードの実行順序文字列をListBoxから作り_if_SetNewプロパ_セットプロパティ = newv

    End Function

    ''------------------------------------------------------------------------------
    ''' <summary>
    ''' カードショーモードの実行順序文字列からListBoxセット() As int32
    ''' </summary>
    ''' <param name="lst"></param>
    ''' <param name="modes"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function カードショーモードの実行順序文字列からListBoxセット(ByVal lst As System.Windows.Forms.ListBox, ByVal modes() As String) As Integer
        ' Fills the list box from the stored order string, each digit selecting modes(digit), and
        ' stops at the first digit beyond modes' upper bound; returns the resulting item count.
        Dim ItemMenuIDX As Integer
        Dim newv As String = pカードショーモードの実行順序文字列

        Dim n As Integer
        Dim iMax As Integer = UBound(modes)
        lst.Items.Clear()

        For ItemMenuIDX = 1 To Len(newv)
            n = CInt(Val(Mid(newv, ItemMenuIDX, 1)))
            If n > iMax Then Exit For
            lst.Items.Add(modes(n))
        Next

        カードショーモードの実行順序文字列からListBoxセット = lst.Items.Count

    End Function

    ''------------------------------------------------------------------------------
    ''' <summary>
    ''' カードショーモードの実行順序文字列 As String 
    ''' </summary>
    ''' <value></value>
    ''' <seealso cref="pカードショーモードの実行順序文字列_RW">pカードショーモードの実行順序文字列_RW</seealso>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Property pカードショーモードの実行順序文字列() As String
        Get
            ' Reads and writes go through the RW function, where the string is kept in a Static
            ' variable.
            pカードショーモードの実行順序文字列 = pカードショーモードの実行順序文字列_RW(17310)
        End Get
        Set(ByVal Value As String)

            pカードショーモードの実行順序文字列_RW(17320, Value)

        End Set
    End Property
    ''' <summary>
    ''' Mode order string storage; the default "123456789" runs every mode once in code order.
    ''' </summary>
    Private Function pカードショーモードの実行順序文字列_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "") As String
        Static wCardShowMode_UseArySt As String
        Dim iChar As Integer
        Select Case プロパコマンド
            Case 17200
                pカードショーモードの実行順序文字列_RW = "pカードショーモードの実行順序文字列"
                Exit Function
            Case 17300
                wCardShowMode_UseArySt = "123456789"

            Case 17310
                pカードショーモードの実行順序文字列_RW = wCardShowMode_UseArySt
                Exit Function
            Case 17320
                ' On set every "0" becomes "1" before storing, because digit 0 is not a mode.
                For iChar = 1 To Len(s)
                    If Mid(s, iChar, 1) = "0" Then Mid(s, iChar, 1) = "1"
                Next iChar
                wCardShowMode_UseArySt = s
                If Len(s) < 1 Then s = "1"
                If Len(s) > 9 Then s = Left(s, 9)

            Case 17340
                pカードショーモードの実行順序文字列_RW = ⅩIniデーター文_RW(17340, "pカードショーモードの実行順序文字列", wCardShowMode_UseArySt)
                Exit Function
            Case 17330
                ' Loading from INI assigns through the property, so the loaded value gets the same
                ' "0" replacement as a set.
                pカードショーモードの実行順序文字列 = ⅩIniデーター文_RW(17330, "", s)
        End Select
        pカードショーモードの実行順序文字列_RW = wCardShowMode_UseArySt

    End Function

    ''------------------------------------------------------------------------------
    ''' <summary>
    ''' カードショーモード_カードタイプ_GET(int optop_1_opnext_2)
    ''' As int32
    ''' </summary>
    ''' <param name="optop_1_opnext_2"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function pカードショーモード_カードタイプ_GET(ByVal optop_1_opnext_2 As Integer) As Integer
        ' Walks the order string one digit per call: 1 restarts at the first digit, any other
        ' value moves on and wraps after the last. Example for "315": calls 1, 2, 2, 2 return 3,
        ' 1, 5, 3; an empty string behaves as "123456789".
        Static wCard0msg_SV As Integer
        Dim wGet_StringAry As String = pカードショーモードの実行順序文字列

        If Len(wGet_StringAry) < 1 Then wGet_StringAry = "123456789"
        Select Case optop_1_opnext_2
            Case 1
                wCard0msg_SV = 1
            Case Else
                wCard0msg_SV = wCard0msg_SV + 1
                If wCard0msg_SV > Len(wGet_StringAry) Then wCard0msg_SV = 1
        End Select
        pカードショーモード_カードタイプ_GET = CInt(Val(Mid(wGet_StringAry, wCard0msg_SV, 1)))

    End Function

    ''------------------------------------------------------------------------------
    ''' <summary>
    ''' pカードショーモード
    ''' </summary>
    ''' <value></value>
    ''' <remarks>
    ''' cカードショーズーム   = 1
    ''' cカードショージャンプ = 2
    ''' cカードショースライド = 3
    ''' cカードショークルクル = 4
    ''' cカードショーストップ = 5
    ''' cカードショーアチコチ = 6
    ''' cカードショーペタペタ = 7
    ''' cカードショースクスク = 8
    ''' cカードショーフラフラ = 9
    ''' </remarks>
    Friend Property pカードショーモード() As Integer
        Get
            ' Stored as an integer inside the RW function and passed through Ⅹ数値範囲Int with the
            ' range 1..9 on set and on INI load.
            pカードショーモード = CInt(pカードショーモード_RW(17310))
        End Get
        Set(ByVal Value As Integer)
            pカードショーモード_RW(17320, CStr(Value))
        End Set
    End Property

    ''' <summary>
    ''' 17200 returns the INI key, 17300 the default 1, 17310 the value, 17320 and 17330 set a value
    ''' passed through Ⅹ数値範囲Int with the range 1..9, and 17340 builds the INI line.
    ''' </summary>
    Private Function pカードショーモード_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "") As String
        Static wCardShowMode_LoopMode As Integer
        Select Case プロパコマンド
            Case 17200
                pカードショーモード_RW = "pカードショーモード"
                Exit Function
            Case 17300
                wCardShowMode_LoopMode = 1
            Case 17310
                pカードショーモード_RW = CStr(wCardShowMode_LoopMode)
                Exit Function
            Case 17320
                wCardShowMode_LoopMode = Ⅹ数値範囲Int(1, 9, CInt(Val(s)))
            Case 17340
                pカードショーモード_RW = ⅩIniデーター文_RW(17340, "pカードショーモード", CStr(wCardShowMode_LoopMode))
                Exit Function
            Case 17330
                wCardShowMode_LoopMode = Ⅹ数値範囲Int(1, 9, CInt(Val(ⅩIniデーター文_RW(17330, "", s))))

        End Select
        pカードショーモード_RW = CStr(wCardShowMode_LoopMode)
    End Function

    Friend Property pカードサイズ大中小() As Integer
        Get
            pカードサイズ大中小 = CInt(pカードサイズ大中小_RW(17310))
        End Get
        Set(ByVal Value As Integer)
            pカードサイズ大中小_RW(17320, CStr(Value))
        End Set
    End Property
    ''' <summary>
    ''' Card size 1..5 with default 3, mapped by the show to a factor of 0.5..1.5. Every path that
    ''' changes it (init, set, 17350, INI load) asks a shown options dialog to refresh.
    ''' </summary>
    Private Function pカードサイズ大中小_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "") As String
        Static wCardShowMode_CardSizeMin As Integer
        Static wCardShowMode_CardSize As Integer
        Static wCardShowMode_CardSizeMax As Integer
        Select Case プロパコマンド
            Case 17200
                pカードサイズ大中小_RW = "pカードサイズ大中小"
                Exit Function
            Case 17300
                wCardShowMode_CardSize = 3
                wCardShowMode_CardSizeMin = 1
                wCardShowMode_CardSizeMax = 5
            Case 17310
                pカードサイズ大中小_RW = CStr(wCardShowMode_CardSize)
            Case 17320
                wCardShowMode_CardSize = Ⅹ数値範囲Int(wCardShowMode_CardSizeMin, wCardShowMode_CardSizeMax, CInt(Val(s)))
            Case 17350
                wCardShowMode_CardSize = Ⅹ数値範囲Int(wCardShowMode_CardSizeMin, wCardShowMode_CardSizeMax, CInt(Val(s)))
            Case 17340
                pカードサイズ大中小_RW = ⅩIniデーター文_RW(17340, "pカードサイズ大中小", CStr(wCardShowMode_CardSize))
                Exit Function
            Case 17330
                wCardShowMode_CardSize = Ⅹ数値範囲Int(wCardShowMode_CardSizeMin, wCardShowMode_CardSizeMax, CInt(Val(ⅩIniデーター文_RW(17330, "", s))))
        End Select
        Select Case プロパコマンド
            Case 17300, 17320, 17330, 17350
                gggbol = zzfrmDlgカードショーオプション_が_表示中_なら_それに_プロパ選択状態_を_設定する("pカードサイズ大中小")
        End Select
        pカードサイズ大中小_RW = CStr(wCardShowMode_CardSize)

    End Function

    Friend Property pショーカードのスピード() As Integer
        Get
            pショーカードのスピード = CInt(pショーカードのスピード_RW(17310))
        End Get
        Set(ByVal Value As Integer)
            pショーカードのスピード_RW(17320, CStr(Value))
        End Set
    End Property
    ''' <summary>
    ''' Speed 1..6 with default 4; the show sleeps (12 / speed)^2 ms per frame, from 144 ms down to
    ''' 4 ms.
    ''' </summary>
    Private Function pショーカードのスピード_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "") As String
        Static wCardShowMode_SpeedMin As Integer
        Static wCardShowMode_Speed As Integer
        Static wCardShowMode_SpeedMax As Integer
        Select Case プロパコマンド
            Case 17200
                pショーカードのスピード_RW = "pショーカードのスピード"
                Exit Function
            Case 17300
                wCardShowMode_Speed = 4
                wCardShowMode_SpeedMin = 1
                wCardShowMode_SpeedMax = 6
            Case 17310
                pショーカードのスピード_RW = CStr(wCardShowMode_Speed)
                Exit Function
            Case 17320
                wCardShowMode_Speed = Ⅹ数値範囲Int(wCardShowMode_SpeedMin, wCardShowMode_SpeedMax, CInt(Val(s)))
            Case 17350
                wCardShowMode_Speed = Ⅹ数値範囲Int(wCardShowMode_SpeedMin, wCardShowMode_SpeedMax, CInt(Val(s)))
            Case 17340
                pショーカードのスピード_RW = ⅩIniデーター文_RW(17340, "pショーカードのスピード", CStr(wCardShowMode_Speed))
                Exit Function
            Case 17330
                wCardShowMode_Speed = Ⅹ数値範囲Int(wCardShowMode_SpeedMin, wCardShowMode_SpeedMax, CInt(Val(ⅩIniデーター文_RW(17330, "", s))))

        End Select
        Select Case プロパコマンド
            Case 17300, 17320, 17330, 17350
                gggbol = zzfrmDlgカードショーオプション_が_表示中_なら_それに_プロパ選択状態_を_設定する("pショーカードのスピード")
        End Select
        pショーカードのスピード_RW = CStr(wCardShowMode_Speed)

    End Function

    Friend Property pショーカードの明るさ() As Integer
        Get
            pショーカードの明るさ = CInt(pショーカードの明るさ_RW(17310))
        End Get
        Set(ByVal Value As Integer)
            pショーカードの明るさ_RW(17320, CStr(Value))
        End Set
    End Property
    ''' <summary>
    ''' Command 397 turns the brightness step into the factor applied to card-type bitmaps.
    ''' </summary>
    Friend Function pショーカードの明るさ現在の実数() As Single
        pショーカードの明るさ現在の実数 = Val(pショーカードの明るさ_RW(397))
    End Function
    ''' <summary>
    ''' Brightness 1..5 with default 3, mapped by command 397 to 0.6, 0.8, 1, 1.2 and 1.5; step 3
    ''' and any other value give 1, which skips the adjustment.
    ''' </summary>
    Private Function pショーカードの明るさ_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "") As String
        Static wCardShowMode_BrightMin As Integer
        Static wCardShowMode_BrightMax As Integer
        Static wCardShowMode_Bright As Integer
        Dim ret As Single

        Select Case プロパコマンド
            Case 17200
                pショーカードの明るさ_RW = "pショーカードの明るさ"
                Exit Function
            Case 17300
                wCardShowMode_Bright = 3
                wCardShowMode_BrightMin = 1
                wCardShowMode_BrightMax = 5
            Case 17310
                pショーカードの明るさ_RW = CStr(wCardShowMode_Bright)
                Exit Function
            Case 17320
                wCardShowMode_Bright = Ⅹ数値範囲Int(wCardShowMode_BrightMin, wCardShowMode_BrightMax, CInt(Val(s)))
            Case 17350
                wCardShowMode_Bright = Ⅹ数値範囲Int(wCardShowMode_BrightMin, wCardShowMode_BrightMax, CInt(Val(s)))
            Case 17340
                pショーカードの明るさ_RW = ⅩIniデーター文_RW(17340, "pショーカードの明るさ", CStr(wCardShowMode_Bright))
                Exit Function
            Case 17330
                wCardShowMode_Bright = Ⅹ数値範囲Int(wCardShowMode_BrightMin, wCardShowMode_BrightMax, CInt(Val(ⅩIniデーター文_RW(17330, "", s))))
            Case 397
                Select Case wCardShowMode_Bright
                    Case 1
                        ret = 0.6
                    Case 2
                        ret = 0.8
                    Case 4
                        ret = 1.2
                    Case 5
                        ret = 1.5
                    Case Else
                        ret = 1
                End Select
                pショーカードの明るさ_RW = CStr(ret)
                Exit Function
        End Select
        Select Case プロパコマンド
            Case 17300, 17320, 17330, 17350
                gggbol = zzfrmDlgカードショーオプション_が_表示中_なら_それに_プロパ選択状態_を_設定する("pショーカードの明るさ")
        End Select
        pショーカードの明るさ_RW = CStr(wCardShowMode_Bright)

    End Function

    Friend Property pカードショーはループで実行() As Boolean
        Get
            pカードショーはループで実行 = CBool(pカードショーはループで実行_RW(17310))
        End Get
        Set(ByVal Value As Boolean)
            pカードショーはループで実行_RW(17320, CStr(Value))
        End Set
    End Property
    ''' <summary>
    ''' Loop setting, default True. INI load accepts only the exact text "True" as True, and 17350
    ''' sets True when the given value is 0.
    ''' </summary>
    Private Function pカードショーはループで実行_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "") As String
        Static wCardShowMode_ShowLoop As Boolean
        Select Case プロパコマンド
            Case 17200
                pカードショーはループで実行_RW = "pカードショーはループで実行"
                Exit Function
            Case 17300
                wCardShowMode_ShowLoop = True
            Case 17310
                pカードショーはループで実行_RW = CStr(wCardShowMode_ShowLoop)
                Exit Function
            Case 17320
                wCardShowMode_ShowLoop = CBool(s)
            Case 17340
                pカードショーはループで実行_RW = ⅩIniデーター文_RW(17340, "pカードショーはループで実行", CStr(wCardShowMode_ShowLoop))
                Exit Function
            Case 17330
                wCardShowMode_ShowLoop = CBool(IIf(ⅩIniデーター文_RW(17330, "", s) = "True", True, False))
            Case 17350
                wCardShowMode_ShowLoop = CBool(IIf(Val(s) = 0, True, False))
        End Select
        Select Case プロパコマンド
            Case 17300, 17320, 17330, 17350
                gggbol = zzfrmDlgカードショーオプション_が_表示中_なら_それに_プロパ選択状態_を_設定する("pカードショーはループで実行")
        End Select
        pカードショーはループで実行_RW = CStr(wCardShowMode_ShowLoop)
    End Function

    ''' <summary>
    ''' Lowest selectable step count: entry 1 of the step table, 30.
    ''' </summary>
    Friend ReadOnly Property pカードの移動ステップ数Value最小数() As Integer
        Get
            pカードの移動ステップ数Value最小数 = CInt(pカードの移動ステップ数_RW(1012345))
        End Get
    End Property
    ''' <summary>
    ''' Highest selectable step count, entry 4 of the table (100), which also sizes the show's frame
    ''' arrays.
    ''' </summary>
    Friend ReadOnly Property pカードの移動ステップ数Value最大数() As Integer
        Get
            pカードの移動ステップ数Value最大数 = CInt(pカードの移動ステップ数_RW(1012346))
        End Get

    End Property


    ''' <summary>
    ''' Get maps the stored index to 30, 50, 75 or 100 frames. Set picks the smallest index whose
    ''' count is at least the value, so 60 gives 75; a value above 100 leaves the index unchanged.
    ''' </summary>
    Friend Property pカードの移動ステップ数Value() As Integer
        Get
            pカードの移動ステップ数Value = CInt(pカードの移動ステップ数_RW(17500))
        End Get
        Set(ByVal Value As Integer)
            pカードの移動ステップ数_RW(17501, CStr(Value))

        End Set
    End Property


    Friend Property pカードの移動ステップ数() As Integer
        Get
            pカードの移動ステップ数 = CInt(pカードの移動ステップ数_RW(17310))
        End Get
        Set(ByVal Value As Integer)
            pカードの移動ステップ数_RW(17320, CStr(Value))

        End Set
    End Property
    ''' <summary>
    ''' The stored value is an index 1..4 into the step table, with default 2, that is 50 frames;
    ''' index 0 of the table is outside the range used.
    ''' </summary>
    Private Function pカードの移動ステップ数_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "") As String
        Static wCardShowMode_StepMin As Integer
        Static wCardMoveStep As Integer
        Static wCardShowMode_StepMax As Integer
        Static ary() As Integer = {1, 30, 50, 75, 100}
        Dim iIND As Integer
        Dim i As Integer

        Select Case プロパコマンド
            Case 17200
                pカードの移動ステップ数_RW = "pカードの移動ステップ数"
                Exit Function
            Case 17300
                wCardShowMode_StepMin = 1
                wCardShowMode_StepMax = 4
                wCardMoveStep = 2
            Case 17310
                pカードの移動ステップ数_RW = CStr(Ⅹ数値範囲Int(wCardShowMode_StepMin, wCardShowMode_StepMax, wCardMoveStep))
                Exit Function
            Case 17320
                wCardMoveStep = Ⅹ数値範囲Int(wCardShowMode_StepMin, wCardShowMode_StepMax, CInt(Val(s)))
            Case 17340
                pカードの移動ステップ数_RW = ⅩIniデーター文_RW(17340, "pカードの移動ステップ数", CStr(wCardMoveStep))
                Exit Function
            Case 17330
                wCardMoveStep = Ⅹ数値範囲Int(wCardShowMode_StepMin, wCardShowMode_StepMax, CInt(Val(ⅩIniデーター文_RW(17330, "", s))))
            Case 17500
                pカードの移動ステップ数_RW = CStr(ary(Ⅹ数値範囲Int(wCardShowMode_StepMin, wCardShowMode_StepMax, wCardMoveStep)))
                Exit Function
            Case 17501
                i = CInt(Val(s))
                For iIND = wCardShowMode_StepMin To wCardShowMode_StepMax
                    If i <= ary(iIND) Then
                        wCardMoveStep = iIND
                        Exit For
                    End If
                Next
            Case 17350
                wCardMoveStep = Ⅹ数値範囲Int(wCardShowMode_StepMin, wCardShowMode_StepMax, CInt(Val(s)))
            Case 1012345

                pカードの移動ステップ数_RW = CStr(ary(1))
                Exit Function
            Case 1012346

                pカードの移動ステップ数_RW = CStr(ary(4))
                Exit Function
        End Select

        Select Case プロパコマンド
            Case 17300, 17320, 17330, 17350, 17501
                gggbol = zzfrmDlgカードショーオプション_が_表示中_なら_それに_プロパ選択状態_を_設定する("pカードの移動ステップ数")
        End Select
        pカードの移動ステップ数_RW = CStr(wCardMoveStep)

    End Function

    ''' <summary>
    ''' Appearances per mode: get maps the stored index to 5, 10, 20, 40 or 90. Set picks the
    ''' smallest index whose count is at least the value, so 15 gives 20.
    ''' </summary>
    Friend Property pモードごとの出現回数Value() As Integer
        Get
            pモードごとの出現回数Value = CInt(pモードごとの出現回数_RW(17500))
        End Get
        Set(ByVal Value As Integer)
            pモードごとの出現回数_RW(17501, CStr(Value))
        End Set

    End Property
    Friend Property pモードごとの出現回数() As Integer
        Get
            pモードごとの出現回数 = CInt(pモードごとの出現回数_RW(17310))
        End Get
        Set(ByVal Value As Integer)
            pモードごとの出現回数_RW(17320, CStr(Value))
        End Set
    End Property
    ''' <summary>
    ''' Index 1..5 into the appearance table, with default 3, that is 20 appearances of each mode
    ''' before the show moves on.
    ''' </summary>
    Private Function pモードごとの出現回数_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "") As String
        Static wCardShowMode_MaxMin As Integer
        Static wCardShowMode_MaxNum As Integer
        Static wCardShowMode_MaxMax As Integer
        Static ary() As Integer = {1, 5, 10, 20, 40, 90}
        Dim iIND As Integer
        Dim i As Integer
        Select Case プロパコマンド
            Case 17200
                pモードごとの出現回数_RW = "pモードごとの出現回数"
                Exit Function
            Case 17300
                wCardShowMode_MaxMin = 1
                wCardShowMode_MaxMax = 5
                wCardShowMode_MaxNum = 3
            Case 17310
                pモードごとの出現回数_RW = CStr(Ⅹ数値範囲Int(wCardShowMode_MaxMin, wCardShowMode_MaxMax, wCardShowMode_MaxNum))
                Exit Function
            Case 17320
                wCardShowMode_MaxNum = Ⅹ数値範囲Int(wCardShowMode_MaxMin, wCardShowMode_MaxMax, CInt(Val(s)))
            Case 17340
                pモードごとの出現回数_RW = ⅩIniデーター文_RW(17340, "pモードごとの出現回数", CStr(wCardShowMode_MaxNum))
                Exit Function
            Case 17330
                wCardShowMode_MaxNum = Ⅹ数値範囲Int(wCardShowMode_MaxMin, wCardShowMode_MaxMax, CInt(Val(ⅩIniデーター文_RW(17330, "", s))))
            Case 17500

                pモードごとの出現回数_RW = CStr(ary(Ⅹ数値範囲Int(wCardShowMode_MaxMin, wCardShowMode_MaxMax, wCardShowMode_MaxNum)))
                Exit Function
            Case 17501
                i = CInt(Val(s))
                For iIND = wCardShowMode_MaxMin To wCardShowMode_MaxMax
                    If i <= ary(iIND) Then

                        wCardShowMode_MaxNum = iIND
                        Exit For
                    End If
                Next
            Case 17350
                wCardShowMode_MaxNum = Ⅹ数値範囲Int(wCardShowMode_MaxMin, wCardShowMode_MaxMax, CInt(Val(s)))

        End Select
        Select Case プロパコマンド
            Case 17300, 17320, 17330, 17350, 17501
                gggbol = zzfrmDlgカードショーオプション_が_表示中_なら_それに_プロパ選択状態_を_設定する("pモードごとの出現回数")
        End Select
        pモードごとの出現回数_RW = CStr(wCardShowMode_MaxNum)

    End Function


    Friend Property pショーカードイメージ() As Integer
        Get
            pショーカードイメージ = CInt(pショーカードイメージ_RW(17310))
        End Get
        Set(ByVal Value As Integer)
            pショーカードイメージ_RW(17320, CStr(Value))
        End Set
    End Property
    ''' <summary>
    ''' Image kind 0..3, default 0 (cycle). On set, values above 3 become 0 and the result passes
    ''' through Ⅹ数値範囲Int with the range 0..3; the options dialog is refreshed only when the value
    ''' actually changed.
    ''' </summary>
    Friend Function pショーカードイメージ_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "") As String
        Static wCardイメージのタイプ As Integer
        Dim iOLD As Integer = wCardイメージのタイプ

        Select Case プロパコマンド
            Case 17200
                pショーカードイメージ_RW = "pショーカードイメージ"
                Exit Function
            Case 17300
                wCardイメージのタイプ = 0
            Case 17305
                pショーカードイメージ_RW = CStr(0)
                Exit Function
            Case 17310
                pショーカードイメージ_RW = CStr(wCardイメージのタイプ)
                Exit Function
            Case 17320

                Dim wType As Integer = CInt(s)
                If wType > 3 Then
                    wType = 0
                End If
                wCardイメージのタイプ = Ⅹ数値範囲Int(0, 3, wType)
            Case 17340
                pショーカードイメージ_RW = ⅩIniデーター文_RW(17340, "pショーカードイメージ", CStr(wCardイメージのタイプ))
                Exit Function
            Case 17330
                wCardイメージのタイプ = Ⅹ数値範囲Int(0, 3, CInt(ⅩIniデーター文_RW(17330, "", s)))
        End Select
        Select Case プロパコマンド
            Case 17300, 17320, 17330
                If iOLD <> wCardイメージのタイプ Then
                    gggbol = zzfrmDlgカードショーオプション_が_表示中_なら_それに_プロパ選択状態_を_設定する("pショーカードイメージ")
                End If
        End Select

        pショーカードイメージ_RW = CStr(wCardイメージのタイプ)

    End Function

    Friend Property pすべてのカード型を使用する() As Boolean
        Get
            pすべてのカード型を使用する = CBool(pすべてのカード型を使用する_RW(17310))
        End Get
        Set(ByVal Value As Boolean)

            pすべてのカード型を使用する_RW(17320, CStr(Value))

        End Set
    End Property
    ''' <summary>
    ''' Whether the show cycles through enabled card types, default True; INI load accepts only
    ''' "True", and 17350 toggles the value.
    ''' </summary>
    Private Function pすべてのカード型を使用する_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "") As String
        Static wCardTYPすべてのカード型を使用する As Boolean
        Select Case プロパコマンド
            Case 17200
                pすべてのカード型を使用する_RW = "pすべてのカード型を使用する"
                Exit Function
            Case 17300
                wCardTYPすべてのカード型を使用する = True
            Case 17310
                pすべてのカード型を使用する_RW = CStr(wCardTYPすべてのカード型を使用する)
                Exit Function
            Case 17320
                wCardTYPすべてのカード型を使用する = CBool(s)
            Case 17340
                pすべてのカード型を使用する_RW = ⅩIniデーター文_RW(17340, "pすべてのカード型を使用する", CStr(wCardTYPすべてのカード型を使用する))
                Exit Function
            Case 17330
                wCardTYPすべてのカード型を使用する = CBool(IIf(ⅩIniデーター文_RW(17330, "", s) = "True", True, False))
            Case 17350
                wCardTYPすべてのカード型を使用する = Not wCardTYPすべてのカード型を使用する
        End Select
        Select Case プロパコマンド
            Case 17300, 17320, 17330, 17350
                gggbol = zzfrmDlgカードショーオプション_が_表示中_なら_それに_プロパ選択状態_を_設定する("pすべてのカード型を使用する")
        End Select
        pすべてのカード型を使用する_RW = CStr(wCardTYPすべてのカード型を使用する)

    End Function

    Friend Property pカードショーループのモード変更時クリア() As Boolean
        Get
            pカードショーループのモード変更時クリア = CBool(pカードショーループのモード変更時クリア_RW(17310))
        End Get
        Set(ByVal Value As Boolean)
            pカードショーループのモード変更時クリア_RW(17320, CStr(Value))
        End Set
    End Property

    ''' <summary>
    ''' Whether the background is redrawn and the form refreshed when the show changes mode, default
    ''' True; 17350 toggles it.
    ''' </summary>
    Private Function pカードショーループのモード変更時クリア_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "") As String
        Static wモード変更時クリア As Boolean
        Select Case プロパコマンド
            Case 17200
                pカードショーループのモード変更時クリア_RW = "pカードショーループのモード変更時クリア"
                Exit Function
            Case 17300
                wモード変更時クリア = True
            Case 17310
                pカードショーループのモード変更時クリア_RW = CStr(wモード変更時クリア)
                Exit Function
            Case 17320
                wモード変更時クリア = CBool(s)
            Case 17340
                pカードショーループのモード変更時クリア_RW = ⅩIniデーター文_RW(17340, "pカードショーループのモード変更時クリア", CStr(wモード変更時クリア))
                Exit Function
            Case 17330
                wモード変更時クリア = CBool(IIf(ⅩIniデーター文_RW(17330, "", s) = "True", True, False))
            Case 17350
                wモード変更時クリア = Not wモード変更時クリア
        End Select
        Select Case プロパコマンド
            Case 17300, 17320, 17330, 17350
                gggbol = zzfrmDlgカードショーオプション_が_表示中_なら_それに_プロパ選択状態_を_設定する("pカードショーループのモード変更時クリア")
        End Select
        pカードショーループのモード変更時クリア_RW = CStr(wモード変更時クリア)

    End Function

    ''------------------------------------------------------------------------------
    ''' <summary>
    ''' pショーカード型すべてのDEF() As String
    ''' pショーカード型()
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend ReadOnly Property pショーカード型すべてのDEF() As String
        Get
            ' Default list of enabled card types: every index 0 to 16, as "★0★1★…★16★".
            pショーカード型すべてのDEF = pショーカード型_RW(17305)

        End Get

    End Property

    ''------------------------------------------------------------------------------
    ''' <summary>
    ''' pショーカード型_使用中_カード型ID_Ary() As int32
    ''' </summary>
    ''' <param name="wAryカード型ID"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function pショーカード型_使用中_カード型ID_Ary(ByRef wAryカード型ID() As Integer) As Integer
        ' Parses the enabled list into integer IDs: the leading star is dropped, the rest is split
        ' on stars, and pieces 1..Cnt go through Val into a 1-based array resized to Cnt; the
        ' count is returned.
        Dim ﾏｲStr As String = pショーカード型使用中

        If Left(ﾏｲStr, 1) = "★" Then
            ﾏｲStr = Mid(ﾏｲStr, 2)
        End If
        Dim CompAry() As String = {""}
        Dim Cnt As Integer
        Cnt = Ⅹ文をカットして配列にする(ﾏｲStr, "★", CompAry, False)
        ReDim wAryカード型ID(Cnt)
        Dim i As Integer
        For i = 1 To Cnt
            wAryカード型ID(i) = CInt(Val(CompAry(i)))
        Next

        pショーカード型_使用中_カード型ID_Ary = Cnt
    End Function

    ''------------------------------------------------------------------------------
    ''' <summary>
    ''' カードショー用カード型が使用中か
    ''' True/False As bool
    ''' </summary>
    ''' <param name="rカード型IDX"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function pショーカード型_使用中です(ByRef rカード型IDX As Integer) As Boolean
        ' Membership test with stars on both sides of the index, so "1" does not match inside
        ' "★11★".
        pショーカード型_使用中です = CBool(pショーカード型_RW(30000, CStr(rカード型IDX)))

    End Function

    ''------------------------------------------------------------------------------
    ''' <summary>
    ''' 使用中のカード型の文字列 As string
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Friend Property pショーカード型使用中() As String
        Get
            pショーカード型使用中 = pショーカード型_RW(17310)
        End Get
        Set(ByVal Value As String)
            pショーカード型_RW(17320, Value)
        End Set
    End Property
    ''------------------------------------------------------------------------------
    ''' <summary>
    ''' カードショー用カード型を、使用中のあつかいにする
    ''' True/False As bool
    ''' </summary>
    ''' <param name="rAryカード_使用するならTrue"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function pショーカード型_使用変更(ByRef rAryカード_使用するならTrue() As Boolean) As Boolean
        Dim wカード割り付けOld As String = ""
        Return Not wカード割り付けOld = pショーカード型_RW(31000, pショーカード型_IndexStr_FromAry(rAryカード_使用するならTrue))

    End Function

    ''' <summary>
    ''' Builds the enabled list from check states. Example: {True, False, True} gives "★0★2★"; no
    ''' checks give "★", which the store replaces with the full list.
    ''' </summary>
    Friend Function pショーカード型_IndexStr_FromAry(ByRef rAryカード_使用するならTrue() As Boolean) As String
        Dim i As Integer
        pショーカード型_IndexStr_FromAry = "★"

        For i = 0 To UBound(rAryカード_使用するならTrue)
            pショーカード型_IndexStr_FromAry = pショーカード型_IndexStr_FromAry + _
                        IIf(rAryカード_使用するならTrue(i), CStr(i) & "★", "")
        Next

    End Function

    ''' <summary>
    ''' Card-type list storage. 17300 stores the 0..16 list and 17305 returns it; 102020 returns
    ''' 0..8 and 102030 9..16. 30000 tests membership, and 17320/31000 store a list, falling back to
    ''' 0..16 when it is shorter than two characters or has no star.
    ''' </summary>
    Friend Function pショーカード型_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "", Optional ByRef ユーザーカードタイトル As String = "") As String
        Static wカード割り付け As String
        Dim i As Integer

        Dim MySeparater As String = ""

        Select Case プロパコマンド
            Case 17200
                pショーカード型_RW = "pショーカード型"
                Exit Function
            Case 17300, 17305, 102020, 102030
                Dim i1 As Boolean = プロパコマンド = 17300 Or プロパコマンド = 17305
                Dim i2 As Integer = CInt(IIf(i1, 0, IIf(プロパコマンド = 102020, 0, 9)))
                Dim i3 As Integer = CInt(IIf(i1, 16, IIf(プロパコマンド = 102020, 8, 16)))
                MySeparater = "★"
                For i = i2 To i3
                    MySeparater = MySeparater & CStr(i) & "★"
                Next

                If プロパコマンド = 17300 Then
                    wカード割り付け = MySeparater
                Else
                    pショーカード型_RW = MySeparater
                    Exit Function
                End If

            Case 17310
                pショーカード型_RW = wカード割り付け
                Exit Function
            Case 17320
                ' The list is stored before the current index is checked, because the index setter
                ' reads the list back through the property. If the current index is not in the new
                ' list it moves to the first ID (Val of the text after the first star). Command
                ' 31000 stores without this check.
                wカード割り付け = s
                If Len(wカード割り付け) < 2 Or InStr(wカード割り付け, "★") = 0 Then wカード割り付け = pショーカード型すべてのDEF
                MySeparater = "★" & CStr(pショーカード型使用中の現在のIDX) & "★"
                If InStr(wカード割り付け, MySeparater) = 0 Then

                    pショーカード型使用中の現在のIDX = CInt(Val(Mid(wカード割り付け, 2)))

                End If
            Case 17340
                pショーカード型_RW = ⅩIniデーター文_RW(17340, "pショーカード型", wカード割り付け)
                Exit Function
            Case 17330
                gggstr = pショーカード型_RW(17320, ⅩIniデーター文_RW(17330, "", s))
            Case 30000
                pショーカード型_RW = CStr(InStr("★" & wカード割り付け, "★" & s & "★") > 0)
                Exit Function
            Case 31000

                wカード割り付け = s
                If Len(wカード割り付け) < 2 Or InStr(wカード割り付け, "★") = 0 Then wカード割り付け = pショーカード型_RW(17305)
        End Select
        pショーカード型_RW = wカード割り付け

    End Function

    ''------------------------------------------------------------------------------
    ''' <summary>
    ''' pショーカード型使用中の現在のIDX_NextSet as int32
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Friend Function pショーカード型使用中の現在のIDX_NextSet() As Integer
        ' Advances the rotation and returns the card type the show should use on this pass.
        pショーカード型使用中の現在のIDX_NextSet = CInt(pショーカード型使用中の現在のIDX_RW(125478))

    End Function
    ''------------------------------------------------------------------------------
    ''' <summary>
    ''' 使用中のカード型index値
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Friend Property pショーカード型使用中の現在のIDX() As Integer
        Get
            pショーカード型使用中の現在のIDX = CInt(pショーカード型使用中の現在のIDX_RW(17310))
        End Get
        Set(ByVal Value As Integer)
            pショーカード型使用中の現在のIDX_RW(17320, CStr(Value))
        End Set
    End Property
    ''' <summary>
    ''' Current card type, kept as an ID that should be in the enabled list; every command that
    ''' reads the list treats an empty list as the single ID 0.
    ''' </summary>
    Private Function pショーカード型使用中の現在のIDX_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "") As String
        Static wカードモードIDX As Integer
        Dim wRetint As Integer '使用中のカードの数
        Dim i As Integer
        Dim iRet As Integer
        Dim SLst() As Integer
        ReDim SLst(0)

        Select Case プロパコマンド
            Case 17300, 17310, 17320, 125478
                wRetint = pショーカード型_使用中_カード型ID_Ary(SLst)
                If wRetint = 0 Then ReDim SLst(1) : SLst(1) = 0
        End Select

        Select Case プロパコマンド
            Case 17200
                pショーカード型使用中の現在のIDX_RW = "pショーカード型使用中の現在のIDX"
                Exit Function
            Case 17300
                If wRetint < 0 Then
                    wカードモードIDX = 0
                Else
                    wカードモードIDX = SLst(1)
                End If
            ' Get returns the stored ID if it is enabled, else the first enabled ID, without
            ' changing the stored value.
            Case 17310
                For i = 1 To wRetint
                    If SLst(i) = wカードモードIDX Then
                        pショーカード型使用中の現在のIDX_RW = CStr(wカードモードIDX)
                        Exit Function

                    End If
                Next
                If wRetint = 0 Then
                    pショーカード型使用中の現在のIDX_RW = CStr(0)
                    Exit Function
                End If
                pショーカード型使用中の現在のIDX_RW = CStr(SLst(1))
                Exit Function
            ' Set keeps the ID only if it is enabled; otherwise it stores the first enabled ID.
            Case 17320
                iRet = CInt(Val(s))
                wカードモードIDX = 0
                For i = 1 To wRetint
                    If SLst(i) = iRet Then
                        wカードモードIDX = iRet
                        Exit For
                    End If
                Next


                If i > wRetint Then
                    wカードモードIDX = SLst(1)

                End If
            ' Moves to the ID after the current one and wraps at the end. Example for "★2★5★9★": 5
            ' gives 9 and 9 gives 2; a current ID not in the list falls back to the first ID of
            ' the list string.
            Case 125478

                For i = 1 To wRetint
                    If SLst(i) = wカードモードIDX Then
                        If i = wRetint Then
                            i = 1
                        Else
                            i = i + 1

                        End If
                        wカードモードIDX = SLst(i)
                        pショーカード型使用中の現在のIDX_RW = CStr(wカードモードIDX)
                        Exit Function
                    End If
                Next

                Dim s1 As String
                s1 = pショーカード型使用中
                wカードモードIDX = CInt(Val(Mid(s1, 2)))
                pショーカード型使用中の現在のIDX_RW = CStr(wカードモードIDX)

                Exit Function

            Case 17340
                pショーカード型使用中の現在のIDX_RW = ⅩIniデーター文_RW(17340, "pショーカード型使用中の現在のIDX", CStr(wカードモードIDX))
                Exit Function
            Case 17330

                gggstr = pショーカード型使用中の現在のIDX_RW(17320, ⅩIniデーター文_RW(17330, "", s))

        End Select
        pショーカード型使用中の現在のIDX_RW = CStr(wカードモードIDX)

    End Function

    ''' <summary>
    ''' Default color for index 1, 2 or 3; the index passes through Ⅹ数値範囲Int with the range 1..3 in
    ''' the RW function.
    ''' </summary>
    Friend Default ReadOnly Property pカードショー用カード型を設定ダイアログの色DEF(ByVal typIDX123 As Integer) As Integer
        Get
            pカードショー用カード型を設定ダイアログの色DEF = CInt(pカードショー用カード型を設定ダイアログの色_RW(17305, typIDX123))
        End Get
    End Property
    ''------------------------------------------------------------------------------
    ''' <summary>
    ''' ショーカード型用色
    ''' pカードショー用カード型を設定ダイアログの色()
    ''' pカードショー用カード型を設定ダイアログの色DEF()
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Friend Property pカードショー用カード型を設定ダイアログの色(ByVal typIDX123 As Integer) As Integer
        Get
            ' The three dialog colors (list background, selection, figure border) live in a Static
            ' array at indexes 1..3.
            Return CInt(pカードショー用カード型を設定ダイアログの色_RW(17310, typIDX123))
        End Get
        Set(ByVal Value As Integer)
            pカードショー用カード型を設定ダイアログの色_RW(17320, typIDX123, CStr(Value))
        End Set
    End Property
    ''' <summary>
    ''' 17300 copies the defaults, 17305 and 17310 return a default or current color, and 17320
    ''' stores a value passed through Ⅹ色の値の検査修正値. 17340 writes "c1,c2,c3,", and 17330 loads only
    ''' when the split reports three pieces, keeping the current colors otherwise. Commands that
    ''' change state return "0".
    ''' </summary>
    Friend Function pカードショー用カード型を設定ダイアログの色_RW(ByRef プロパコマンド As Integer, Optional ByVal typIDX123 As Integer = 1 _
                    , Optional ByRef s As String = "") As String

        '
        Static ZCardColorDEF() As Integer = {0, 12648352, 21760, 4202751}
        Static ZCardColor2(3) As Integer
        Dim idx As Integer
        idx = Ⅹ数値範囲Int(1, 3, CInt(Val(typIDX123)))
        Select Case プロパコマンド
            Case 17200
                pカードショー用カード型を設定ダイアログの色_RW = _
                    "pカードショー用カード型を設定ダイアログの色"
                Exit Function
            Case 17300
                For iColor As Integer = 1 To 3
                    ZCardColor2(iColor) = ZCardColorDEF(iColor)
                Next

            Case 17305
                pカードショー用カード型を設定ダイアログの色_RW = CStr(ZCardColorDEF(idx))
                Exit Function
            Case 17310
                pカードショー用カード型を設定ダイアログの色_RW = CStr(ZCardColor2(idx))
                Exit Function
            Case 17320
                ZCardColor2(idx) = Ⅹ色の値の検査修正値(CInt(Val(s)))
            Case 17340
                Dim ColorList As String = ZCardColor2(1) & "," & ZCardColor2(2) & "," & ZCardColor2(3) & ","
                pカードショー用カード型を設定ダイアログの色_RW = ⅩIniデーター文_RW(17340, "pカードショー用カード型を設定ダイアログの色", ColorList)
                Exit Function
            Case 17330
                Dim ColorAry() As String = {""}
                Dim ColorList As String = ⅩIniデーター文_RW(17330, "", s)
                If Ⅹ文をカットして配列にする(ColorList, ",", ColorAry, False) = 3 Then
                    For iColor As Integer = 1 To 3
                        ZCardColor2(iColor) = Ⅹ色の値の検査修正値(CInt(Val(ColorAry(iColor))))
                    Next
                End If
        End Select
        pカードショー用カード型を設定ダイアログの色_RW = "0"

    End Function


#Region "frmDlgカードショーオプション"
    ''' <summary>
    ''' The options dialog counts as shown when the event maker reports ID 5571 visible.
    ''' </summary>
    Private Function zz表示中frmDlgカードショーオプション() As Boolean
        Return 五basゲーム専用共有.gAppEventMaker.フォームの表示消去_設定と取得(0, 5571, False)
    End Function

    ''' <summary>
    ''' Asks the shown options dialog to update the control for the named property; returns False
    ''' and does nothing when it is not shown.
    ''' </summary>
    Private Function zzfrmDlgカードショーオプション_が_表示中_なら_それに_プロパ選択状態_を_設定する(ByVal プロパ名 As String) As Boolean
        If zz表示中frmDlgカードショーオプション() Then
            frmDlgカードショーオプション.aaBtnOptStateSet(プロパ名)
            Return True
        End If
        Return False
    End Function

#End Region

#Region "スイスイフラフラ"

    ''' <summary>
    ''' Black pen made in the constructor and used for the frame outlines of image kinds 2 and 3.
    ''' </summary>
    Private mmペン黒 As Integer = 0


    ''------------------------------------------------------------------------------
    ''' <summary>
    ''' 背景画像の操作(ztyp、フォームDC,frmMain)
    ''' </summary>
    ''' <param name="op"></param>
    ''' <param name="frmMainHDC"></param>
    ''' <param name="fom"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function zz背景画像の操作(ByVal op As Integer, _
                                ByVal frmMainHDC As Integer, _
                                ByVal fom As frmMain _
                                ) As Boolean
        ' Op 1 copies the image file list and its 1-based position. Op 2 opens the file at that
        ' position, advances with wrap from the count back to 1, and stretches the trimmed image
        ' over the client area below the menu. Op 3 steps back one so the next op 2 repaints the
        ' same picture.
        Static imagePtr As Integer
        Static AryImageFile() As String = {""}
        Static imagecount As Integer
        Dim fn As String
        Dim myimage As System.Drawing.Image = Nothing
        Dim ret As Single

        Select Case op
            Case 1
                imagecount = gmアプリ固有クラス.DlgFileゲーム用.aa画像ファイルリストコピー(AryImageFile, imagePtr)

            Case 2
                fn = AryImageFile(imagePtr)
                gmアプリ固有クラス.DlgFileゲーム用.aa画像ファイルオープン_into_ImageBox_IfError_SetNextFile_自動的に(fn, myimage, ret, imagePtr)

                imagePtr = imagePtr + 1
                If imagePtr > imagecount Then imagePtr = 1


                If myimage IsNot Nothing Then

                    Dim frmwd As Integer = fom.ClientSize.Width
                    Dim frmheight As Integer = fom.ClientSize.Height - fom.mMenuHight
                    Dim bmpwid As Integer = myimage.Width
                    Dim bmphei As Integer = myimage.Height
                    Dim frmw As Integer
                    Dim frmt As Integer
                    Dim bmpw As Integer
                    Dim bmpt As Integer
                    ' The four outputs of the trimming helper are used as the source x, y, width
                    ' and height, so the picture fills the target area.
                    If Ⅹサイズ計算_受けに合わせて_送りをトリミング(frmwd, frmheight, bmpwid, bmphei, frmw, frmt, bmpw, bmpt) Then

                        Dim myhbitmap As Integer = HbitmapFromImage(myimage)
                        If myhbitmap Then

                            Dim SelObj_WizardInst003Open As Integer
                            ' The temporary HBITMAP is selected into ghDC1 only for the blit, then
                            ' the previous object is restored and the handle deleted; the managed
                            ' image is disposed after that.
                            SelObj_WizardInst003Open = SelectObject(ghDC1, myhbitmap)
                            If SelObj_WizardInst003Open Then

                                gggint = StretchBlt(frmMainHDC, 0, fom.mMenuHight, frmwd, frmheight, ghDC1, frmw, frmt, bmpw, bmpt, 13369376)
                                SelectObject(ghDC1, SelObj_WizardInst003Open)

                            End If
                            DeleteObject(myhbitmap)


                        End If

                    End If
                    myimage.Dispose()

                End If

            Case 3
                imagePtr = imagePtr - 1
                If imagePtr < 1 Then imagePtr = imagecount


        End Select


    End Function

#End Region

    Public Sub New()
        ' Creates the black outline pen and hooks the shared event maker, which raises the show's
        ' start and stop events.
        mmペン黒 = CreatePen(0, 1, ColorTranslator.ToWin32(Color.Black))
        イベントgAppEventMaker = 五basゲーム専用共有.gAppEventMaker

    End Sub
    ''' <summary>
    ''' Indexes 1..3 of the dialog color property, in the order list background, card and card
    ''' border.
    ''' </summary>
    Const cリストの色背景 = 1
    Const cリストの色カード = 2
    Const cリストのの色カード枠 = 3


    WithEvents イベントgAppEventMaker As 五clsEventMaker
End Class
