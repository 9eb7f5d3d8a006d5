' Lays out the paired cards on the main picture box and redraws them. It sizes each card shape
' from the drawing area and card count, gives each card a shape and a random scale, and places it
' at a random relative centre nudged away from earlier cards. It then builds each card's region,
' resizes the hit-test image and repaints the form. Inside the loop, control moves by labels and
' GoTo: the shared block コントロール変更 turns a relative centre into rectangles, and 戻り番号 and 検討番号
' record where to jump back to. Entries 1..カード数 are first cards, and each entry above カード数 copies
' shape and scale from entry index - カード数.
Imports System.Runtime.InteropServices

Imports ゲームルーチン
Imports 五

Imports Pitapeta.ClsPitapeta.typeカードーデーター
Imports Pitapeta.ClsPitapeta.typeカード型

Partial Public Class ClsPitapeta



#Region "aaカードの配置と再描画"
    ''' <summary>
    ''' Returns True only on reaching the end; the early exits (app ending, mode above 3, form
    ''' loading, animation running) and any runtime error leave it False.
    ''' </summary>
    Friend Function aaカードの配置と再描画( _
                                ByRef rNew1_WndReSize2_PropChange3 As Integer _
                                , Optional ByRef rカードの変更だけ実行 As Integer = 0 _
                                , Optional ByRef rグレーレベルの変更 As Boolean = False _
                                ) As Boolean 'frmMain.paintはフォームの再ペイントなどで呼ばれる
        '位置と大きさの設定と描画処理
        '描画用ビットマップ作成処理
        'カードサイズの決定
        '配置する座標の決定
        'カード数の増減などカードの残枚数に変化がある場合も、ここで座標の値を置き換える

        On Error GoTo eee

        ' Defaulting to False makes every Exit Function before the end report failure.
        aaカードの配置と再描画 = False

        Dim jj As Integer
        Dim gg As Integer
        Dim ff As Integer
        ' These arrays are indexed by card shape ID, 0 to c星形*3-1, so every shape gets its own
        ' sizes.
        Dim hh(c星形 * 3 - 1) As Integer
        Dim ttt(c星形 * 3 - 1) As Integer '必ずカード型の種類の数に合わせて設定すること
        Dim cardh(c星形 * 3 - 1) As Integer           '
        Dim cardw(c星形 * 3 - 1) As Integer           '
        Dim 実幅(c星形 * 3 - 1) As Integer           '実座標
        Dim 実高(c星形 * 3 - 1) As Integer           '実座標
        Dim 枠幅(c星形 * 3 - 1) As Integer
        Dim rct As 五basCOMgame.RECT '行列複数の場合の再配置用
        Dim rct3 As 五basCOMgame.RECT
        Dim rct4 As 五basCOMgame.RECT
        Dim fMin As Integer

        Dim cw As Integer 'カードの幅
        Dim ch As Integer 'カードの高さ     '
        Dim wk幅 As Integer
        Dim wk高 As Integer
        Dim NEW_ As Boolean

        Dim dxAdd As Integer '衝突判定型ゲーム用
        Dim dyAdd As Integer '衝突判定型ゲーム用    '

        Dim tw As Integer
        Dim th As Integer
        Const c幅最大 = 100
        Dim cwh_現在倍数数 As Single
        Dim フラクタル素数 As Single

        Dim card_index_ary() As Integer

        Dim カード中心x As Single

        Dim カード数 As Integer, x As Integer, index As Integer
        Dim カード型使用数 As Integer

        Dim 戻り番号 As Integer
        Dim 検討番号 As Integer
        Dim 実寸幅のmin As Integer
        Dim 実寸幅のmax As Integer = 100
        Dim 実寸高のmax As Integer = 100
        Dim i_for_Debug As Integer

        If gmアプリ終了する = True Then
            Exit Function
        End If

        ' Only modes up to 3 are handled; anything larger returns at once.
        If rNew1_WndReSize2_PropChange3 > 3 Then
            Exit Function
        End If
        If frmMain.mmLoading = True Then
            Exit Function
        End If

        If ppスイスイフラフラ_いずれかあるいは両方_を実行中 = True Then
            Exit Function
        End If
        gmアプリ終了する = False

        カード数 = p現在のカード枚数   'ゲーム中の場合は最大枚数でなく、残り枚数
        ' Layout is recomputed unless the call is mode 3 with no change request; plain mode 3 only
        ' repaints below.
        If rNew1_WndReSize2_PropChange3 <> 3 Or rカードの変更だけ実行 > 0 Then '

            With frmMain.pctメイン
                tw = .Width
                th = .Height '
            End With


            ' The margin is one hundredth of the shorter side: an 800x600 box gives fMin 6 and rct
            ' 6,6,794,594.
            fMin = Math.Min(tw, th) \ c幅最大
            rct.lll = fMin
            rct.ttt = fMin
            rct.rrr = tw - fMin
            rct.bbb = th - fMin

            フラクタル素数 = CSng(pゲームカードのサイズ / Math.Sqrt(カード数) * Math.Log(Math.Log(カード数 * c星形)) / 1.8)

            ' Base card width and height are 0.44 of the area's sides times a factor that shrinks
            ' with the square root of the card count.
            cw = CInt(0.44 * (ⅩRect幅(rct) * フラクタル素数)) '　指定比率　'幅と縦の比率
            ch = CInt(0.44 * (ⅩRect高(rct) * フラクタル素数)) '　Rect比率

            ' The scale is capped once the area passes 2450 wide or 1300 high; for example, a
            ' width of 4900 halves cw, so cards stop growing with the window.
            cw = CInt(cw * Math.Min(1, 2450.0F / ⅩRect幅(rct)))
            ch = CInt(ch * Math.Min(1, 1300.0F / ⅩRect高(rct)))

            ' Scale from the game card size setting: 0.7 gives 0.29 and 1.0 gives 0.56.
            Dim 大中小 As Single = CSng(0.29 + (pゲームカードのサイズ - 0.7) * 0.9)
            Dim カード大中小 As Boolean = pゲームカードのサイズ大中小




            ' For each shape, cw and ch are averaged into a square side, scaled by the shape's
            ' horizontal and vertical multipliers and doubled. For example, cw 40 and ch 30 give
            ' 35, and a multiplier of 1.2 gives wk幅 42 and cardw 84.
            For index = 0 To c星形 * 3 - 1
                With mカード型データー基本設定(index)
                    wk幅 = cw
                    wk高 = ch
                    tw = (wk幅 + wk高) \ 2
                    th = tw
                    wk幅 = CInt(tw * .基準の倍数値横)
                    wk高 = CInt(th * .基準の倍数値縦)
                    cardw(index) = wk幅 + wk幅
                    cardh(index) = wk高 + wk高
                    実幅(index) = CInt(cardw(index) * 大中小)
                    実高(index) = CInt(cardh(index) * 大中小)
                    枠幅(index) = CInt(Math.Max(2, 2.5 * Math.Sqrt(((cardw(index) + cardh(index)) \ 2) * _
                                        pカードサイズ枠の太さ実効値_現在())))
                    ' hh and ttt are the room a card's top-left may move in; a relative centre
                    ' from 0 to 1 maps into this range.
                    hh(index) = CInt(rct.rrr - rct.lll - wk幅 * 2)
                    ttt(index) = CInt(rct.bbb - rct.ttt - wk高 * 2)
                End With
            Next

            ' A fresh layout is done for mode 1 or when card 1 has no stored relative centre yet
            ' (0).
            Dim b新規設定か As Boolean = rNew1_WndReSize2_PropChange3 = 1 Or mカード配列(1).再配置用センターx = 0

            If b新規設定か = True Then
                p残り枚数でカードサイズ変更の倍数のリセット() 'ランダム   
            End If
            cwh_現在倍数数 = p残り枚数でカードサイズ変更の倍数() '

            ' Two entries per card, the first cards and their partners.
            Dim カード配列データーの要素の数 As Integer = カード数 * 2
            カード中心x = 1

            ' Seeds Rnd from the timer so each layout differs.
            Randomize()

            ReDim card_index_ary(0)
            カード型使用数 = pゲームカード型_使用中_カード型ID_Ary(card_index_ary)
            gg = 0

            Dim pmb一ラウンド最大枚数 As Integer
            ' Random restarts allowed per card before an overlapping spot is accepted.
            pmb一ラウンド最大枚数 = CInt(IIf(pカードの重なりを減らす = True, 500, c星形))

            For index = 1 To カード配列データーの要素の数
                With mカード配列(index) 'あらかじめ、基本カード型の定義を使用(ゲームカード型の定義後でも)
                    ' Change request 5 rescales only, 2 recomputes rectangles only and 1 reassigns
                    ' shapes. Each keeps the stored centres and finishes through コントロール変更 and
                    ' 配置確定.
                    If rカードの変更だけ実行 = 5 Then
                        'カードの大きさだけの変更: この場合、色は既設定のままで変更されることはない
                        If カード大中小 = True Then
                            If index <= カード数 Then
                                ' The scale varies around カード中心x, which starts at 1 and is then
                                ' redrawn in 0.7..1.4 for the next first card.
                                .大中小 = CSng(カード中心x * (0.9 + (Rnd() - 0.5) / 3))
                                カード中心x = CSng(0.7 + Rnd() * (1.4 - 0.7))
                            Else
                                ' A partner copies the scale of its first card, which was set
                                ' earlier in this loop because index - カード数 is smaller than index.
                                jj = index - カード数
                                .大中小 = mカード配列(jj).大中小
                            End If
                        Else
                            .大中小 = 1
                        End If
                        戻り番号 = 110
                        GoTo コントロール変更
                    ElseIf rカードの変更だけ実行 = 2 Then '
                        戻り番号 = 120
                        GoTo コントロール変更
                    ElseIf rカードの変更だけ実行 = 1 Then
                        ' Removed cards keep their shape, and gg advances only for cards still in
                        ' play.
                        If .当り削除ずみ = False Then
                            gg += 1
                            If gg > カード型使用数 Then
                                gg = 1
                            End If

                            If index <= カード数 Then
                                .カード型 = card_index_ary(gg)
                                ' A first card stores its partner's index in 画素カードID; the partner
                                ' stores 0.
                                .画素カードID = index + カード数
                            Else
                                .カード型 = mカード配列(index - カード数).カード型
                                .画素カードID = 0
                            End If
                        End If
                        戻り番号 = 130
                        GoTo コントロール変更
                    End If
                    ' Without a change request, every card is reassigned, removed or not.
                    gg += 1
                    If gg > カード型使用数 Then
                        gg = 1
                    End If
                    If index <= カード数 Then
                        .カード型 = card_index_ary(gg)
                        .画素カードID = index + カード数
                    Else
                        .カード型 = mカード配列(index - カード数).カード型
                        .画素カードID = 0
                    End If

                    ' An existing layout keeps its relative centres and only recomputes rectangles
                    ' for the new size.
                    If b新規設定か = False Then GoTo 座標だけ変更

                    If index <= カード数 Then
                        ' The draw-check order is reset to the identity for first cards.
                        m描画検査配列(index) = index
                    End If
                    .当り削除ずみ = False
                    If カード大中小 = True Then
                        If index <= カード数 Then
                            .大中小 = CSng(カード中心x * (0.9 + (Rnd() - 0.5) / 3))
                            カード中心x = CSng(0.7 + Rnd() * (1.4 - 0.7))
                        Else
                            jj = index - カード数
                            .大中小 = mカード配列(jj).大中小
                        End If
                    Else
                        .大中小 = 1
                    End If

                    ' ff counts random restarts for this card.
                    ff = 0
再配置:
                    ' A random centre in 0..1; コントロール変更 builds its rectangles and returns to
                    ' 重なり調査.
                    .再配置用センターx = Rnd()
                    .再配置用センターy = Rnd()
                    戻り番号 = 140
                    GoTo コントロール変更
重なり調査:
                    ' Tests this card's full rectangle against the overlap-check rectangle of
                    ' every earlier card; jj running past index - 1 means no hit.
                    For jj = 1 To index - 1
                        If IntersectRect(rct3, .実寸領域, mカード配列(jj).重なり調査用領域) <> 0 Then
                            Exit For
                        End If
                    Next

                    If jj > index - 1 Then
                        GoTo 配置確定
                    End If
                    ' Nudge chain: each step scales x or y, goes through 200 and 300, and comes
                    ' back to the label held in 検討番号 with NEW_ set. The factors accumulate, so
                    ' step 240 has x at 1.02*0.96*1.02*1.02 of its start.
                    .再配置用センターx = CSng(.再配置用センターx * 1.02)
                    検討番号 = 210
                    GoTo 200
210:
                    If NEW_ = True Then GoTo 配置確定
                    .再配置用センターx = CSng(.再配置用センターx * 0.96)
                    検討番号 = 220
                    GoTo 200
220:
                    If NEW_ = True Then GoTo 配置確定
                    .再配置用センターy = CSng(.再配置用センターy * 0.98)
                    検討番号 = 230
                    GoTo 200
230:
                    If NEW_ = True Then GoTo 配置確定
                    .再配置用センターx = CSng(.再配置用センターx * 1.02)
                    検討番号 = 240
                    GoTo 200
240:
                    If NEW_ = True Then GoTo 配置確定
                    .再配置用センターx = CSng(.再配置用センターx * 1.02)
                    検討番号 = 250
                    GoTo 200
250:
                    If NEW_ = True Then GoTo 配置確定
                    .再配置用センターy = CSng(.再配置用センターy * 1.04)
                    検討番号 = 260
                    GoTo 200
260:
                    If NEW_ = True Then GoTo 配置確定
                    .再配置用センターx = CSng(.再配置用センターx * 0.98)
                    検討番号 = 270
                    GoTo 200
270:
                    If NEW_ = True Then GoTo 配置確定
                    .再配置用センターx = CSng(.再配置用センターx * 0.98)
                    検討番号 = 280
                    GoTo 200
280:
                    If NEW_ = True Then GoTo 配置確定
                    ' When all eight nudges still overlap, a new random centre is tried. Past the
                    ' round limit, the overlapping spot is kept and counted in i_for_Debug.
                    ff += 1
                    If ff <= pmb一ラウンド最大枚数 Then GoTo 再配置
                    i_for_Debug += 1
                    GoTo 配置確定

座標だけ変更:
                    戻り番号 = 150
                    GoTo コントロール変更

配置確定:
                    ' The frame width scales the shape's frame width by the card scale and the
                    ' remaining-card multiplier, with a minimum of 2.
                    .実寸WD = ⅩRect幅(.実寸領域)
                    .実寸HT = ⅩRect高(.実寸領域)
                    .カード枠幅 = CInt(Math.Max(2, 枠幅(.カード型) * .大中小 * cwh_現在倍数数))
                    ' A new game marks every card live and drawable.
                    If rNew1_WndReSize2_PropChange3 = 1 Then
                        .当り削除ずみ = False
                        .DoDraw = True
                    End If
                    ' Regions are rebuilt only for cards still in play; a failed build ends the
                    ' app through zzErrorAppEnd.
                    If .当り削除ずみ = False Then
                        zzリージョンデーター削除(mカード配列(index))
                        If ooピタペタカード.aaカード型リージョン作成(mカード型データー基本設定(.カード型).ポリゴン, _
                                .リージョン, .リージョン枠, .カード型, .実寸領域, .カード枠幅, _
                                0, 1, 2, 3, 4, 5, 6, 7, 8, 9, _
                                c星形, cアレイ形, cハート形, c四つ葉形, cおわん形, cアトム形, cさかな形, c蝶形, cシャトル形, _
                                19, 1000, 1000) = False Then
                            zzErrorAppEnd()
                        End If
                    End If
                    If 実寸幅のmin > .実寸WD Then
                        実寸幅のmin = .実寸WD
                    End If
                    ' The largest card size, floored at 100, later sizes the hit-test picture box.
                    If 実寸幅のmax < .実寸WD Then
                        実寸幅のmax = .実寸WD
                    End If
                    If 実寸高のmax < .実寸HT Then
                        実寸高のmax = .実寸HT
                    End If
                    ' Skips the shared blocks below, which are reached only by GoTo.
                    Continue For

コントロール変更:
                    ' A scale under 0.3 is reset to 1.
                    If .大中小 < 0.3 Then
                        .大中小 = 1
                    End If
                    dxAdd = CInt(cardw(.カード型) * .大中小)
                    dyAdd = CInt(cardh(.カード型) * .大中小)

                    ' Grows each side by about 1.25 (at least +1) until both reach cさかな形; 10
                    ' becomes 12. Both are then made even.
                    Do While dxAdd < cさかな形 Or dyAdd < cさかな形
                        dxAdd = Math.Max(dxAdd + 1, CInt(dxAdd * 2.5 \ 2))    'カードサイズ変更　倍率　小数点以下を切り捨て
                        dyAdd = Math.Max(dyAdd + 1, CInt(dyAdd * 2.5 \ 2))
                    Loop
                    dxAdd = (dxAdd \ 2) * 2
                    dyAdd = (dyAdd \ 2) * 2

                    ' Left edge is margin plus room times relative x, plus half the gap between
                    ' the base and scaled sizes. For example, 6 + 700*0.5 + (84-70)\2 gives 363.
                    tw = CInt(rct.lll + hh(.カード型) * .再配置用センターx + (cardw(.カード型) - dxAdd) \ 2)
                    th = CInt(rct.ttt + ttt(.カード型) * .再配置用センターy + (cardh(.カード型) - dyAdd) \ 2)

                    gggint = SetRect(.実寸領域, tw, th, tw + dxAdd, th + dyAdd)
                    ' Each side grows by (multiplier - 1) times the size, so a multiplier of 1
                    ' changes nothing; the result is then fitted into rct.
                    gggint = InflateRect(.実寸領域, _
                                        CInt(ⅩRect幅(.実寸領域) * (cwh_現在倍数数 - 1.0)), _
                                        CInt(ⅩRect高(.実寸領域) * (cwh_現在倍数数 - 1.0)))    '中心を変えないこと
                    ⅩRectIntoBigRect(.実寸領域, rct)
                    ' The overlap-check rectangle is the card rectangle inset on each side by the
                    ' shape's real size times the card scale.
                    tw = CInt(実幅(.カード型) * .大中小)
                    th = CInt(実高(.カード型) * .大中小)
                    gggint = SetRect( _
                     mカード配列(index).重なり調査用領域, .実寸領域.lll + tw, .実寸領域.ttt + th, .実寸領域.rrr - tw, .実寸領域.bbb - th)
                    'mカード配列(index)を直接指定する

                    Select Case 戻り番号
                        ' 戻り番号 sends control back to the step that asked for the rectangles.
                        Case 110, 120, 130, 150
                            GoTo 配置確定
                        Case 140
                            GoTo 重なり調査
                        Case 160
                            GoTo 300
                    End Select

200:
                    ' Centres pass through Ⅹ数値範囲Sng with bounds 0 and 1 before the rectangles are
                    ' rebuilt and tested at 300.
                    .再配置用センターx = Ⅹ数値範囲Sng(0, 1, .再配置用センターx)
                    .再配置用センターy = Ⅹ数値範囲Sng(0, 1, .再配置用センターy)
                    戻り番号 = 160
                    GoTo コントロール変更

300:
                    ' The same test as 重なり調査; NEW_ is True when no earlier card is hit.
                    For x = 1 To index - 1
                        If IntersectRect(rct4, .実寸領域, mカード配列(x).重なり調査用領域) <> 0 Then
                            Exit For
                        End If
                    Next
                    If x > index - 1 Then
                        NEW_ = True
                    Else
                        NEW_ = False
                    End If
                    ' Resumes the nudge step that requested this test.
                    Select Case 検討番号
                        Case 210
                            GoTo 210
                        Case 220
                            GoTo 220
                        Case 230
                            GoTo 230
                        Case 240
                            GoTo 240
                        Case 250
                            GoTo 250
                        Case 260
                            GoTo 260
                        Case 270
                            GoTo 270
                        Case 280
                            GoTo 280
                    End Select

                End With
            Next

            ' The hit box is 10% larger than the largest card, and its image is recreated at that
            ' size.
            tw = CInt(実寸幅のmax * 1.1)
            th = CInt(実寸高のmax * 1.1)

            With frmMain.pctCardHit
                .SetBounds(0, 0, tw, th, BoundsSpecified.Size) : gggbol = ⅩImage_新規作成_再作成(.Image, tw, th)
            End With

            ' A new layout reports how many cards kept an overlapping spot.
            If b新規設定か = True Then
                mn1gameカードの重なりを減らす_CapSet(i_for_Debug)
            End If
        End If
        ' The game counts as running while any card remains.
        ppゲーム実行中 = (zz残りカードがない() = False)


        ' A grey-level change in mode 3 resets images on all picture boxes; otherwise the helper
        ' named for updating only pctメイン when sizes are unchanged is used. Each call passes a
        ' random number string.
        If rグレーレベルの変更 And rNew1_WndReSize2_PropChange3 = 3 Then
            gggbol = aa描画用_pctBoxs_セットImage(frmMain, CStr(CInt(Rnd() * 100000)), ppゲーム実行中)
        Else
            gggbol = aa描画用_pctBoxs_セットImage_サイズが変わっていなければ_pctメインだけ(frmMain, CStr(CInt(Rnd() * 100000)), ppゲーム実行中)
        End If
        ppゲーム実行中 = (zz残りカードがない() = False)
        frmMain.pctメイン.Visible = True '

        ' Invalidate followed by Refresh forces the repaint now rather than later.
        frmMain.Invalidate()
        frmMain.Refresh()


        ' A new game resets the file switch counter, raises the timer and game-start events, and
        ' shows the card counts.
        If rNew1_WndReSize2_PropChange3 = 1 Then
            pゲーム用ファイルの切り替え_カレントカウント = 0 '
            gggbol = イベントgAppEventMaker.MakeEventタイマーのオンオフonスイスイonff(5540, True)
            gggstr = イベントgAppEventMaker.MakeEventゲーム開始と停止(ppゲーム実行中, "")
            gggbol = frmMain.ゲームデーター表示(0, p現在のカード枚数, p現在のカード枚数)
        End If

        ' Sum of width plus height over first cards, divided by twice the count. For example,
        ' 60x80 and 40x60 give 240/4 = 60. With no cards, CInt of 0/0 fails and lands in eee.
        Dim 行間隔の和 As Integer = 0
        Dim 平均行間隔 As Integer
        For index = 1 To p現在のカード枚数
            行間隔の和 += mカード配列(index).実寸WD + mカード配列(index).実寸HT
        Next

        平均行間隔 = CInt(行間隔の和 / (p現在のカード枚数 * 2))

        ' The average card size feeds the zoom multiplier setting.
        frmMain.リングショーズームサイズ倍数設定_By_カード高(frmMain.cカード標準高_ズームサイズ倍数設定用, 平均行間隔)
        aaカードの配置と再描画 = True
        Exit Function
' Any runtime error is shown in a message box, and the function returns False.
eee:
        MsgBox(ErrorToString)
        Exit Function
    End Function

#End Region


End Class
