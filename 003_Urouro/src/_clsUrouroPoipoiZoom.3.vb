' Copies character data into the card slots, handles clicks on cards, and animates hit cards
' flying off screen. The setup function fills each card in mmSD from mmSD文字 using stride-based
' indices. The click handler tests cards from the top of the drawing order and accepts a hit only
' on the current target card. It then picks the next target at random and starts the card's flight
' by calling the move routine with op 0. The move routine keeps a static list of up to 30 flying
' cards between calls: op 0 registers a card, op 1 advances and draws all listed cards by one step
' per frame, and ops 100, 1000 and 2000 reset the list; mmCurHitSDIDX follows the first listed
' card.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System.Math

Partial Public Class 五clsUrouroPoipoiZoom

#Region " gg 文字データー集合体関係処理の 関数群 "

    ''' <summary>
    ''' Fills card slots 1..rカード枚数 of mmSD from mmSD文字 and returns True. If any step throws, for
    ''' example on an index past the end of mmSD文字, it shows the error and returns False. A start
    ''' index of 0 falls back to the one remembered from the previous call, then to 1.
    ''' </summary>
    Friend Function aa文字データー使用配列の設定(ByRef rカード枚数 As Integer, Optional ByRef rSttIdx As Integer = 0) As Boolean

        Try

            ' Start index of the last call, kept between calls so that a call with rSttIdx = 0
            ' reuses it.
            Static Dim_ct As Integer

            Dim j As Integer
            Dim k As Integer

            Dim idx As Integer

            Dim reduce As Integer
            Dim ModuloValue As Integer

            Dim MaxModeCnt As Integer

            MaxModeCnt = frmMain.p基本モードのミックスモードのモード数

            If rSttIdx = 0 Then rSttIdx = Dim_ct

            If rSttIdx = 0 Then rSttIdx = 1

            If mmカード枚数 = 0 Then mmカード枚数 = pカード枚数CURVAL

            ' Integer stride that spreads the cards over 800 entries. With 100 cards it is 8, so
            ' card j reads entry rSttIdx + 8*(j-1); with 300 cards it is 2.
            reduce = 800 \ rカード枚数

            ModuloValue = 0

            For j = 1 To rカード枚数

                With mmSD(j)

                    .当り済み = False

                    idx = rSttIdx + (j - 1) * reduce

                    ' Above 200 cards the kana, letter, number and symbol fields come from
                    ' consecutive entries rSttIdx + j. Kanji always uses the strided idx.
                    If rカード枚数 > 200 Then
                        k = rSttIdx + j
                    Else
                        k = idx
                    End If

                    .文字カナ = mmSD文字(k).文字カナ
                    .文字がな = mmSD文字(k).文字がな
                    .文字英字 = mmSD文字(k).文字英字
                    .ナンバー = mmSD文字(k).ナンバー
                    .記号 = mmSD文字(k).記号

                    .文字漢字 = mmSD文字(idx).文字漢字

                    Dim idxForMix As Integer = 0

                    ' Selects on mmカード枚数, not on the argument, so the multipliers follow the
                    ' current card count setting. Under Option Strict Off, fractional products are
                    ' rounded to Integer where they are used as indices: in case 400 with rSttIdx
                    ' 1 and j 1, 1 + 1.8 = 2.8 reads entry 3.
                    Select Case mmカード枚数

                        Case 400
                            .アイコン = mmSD文字(rSttIdx + j).アイコン
                            .いろイロ = mmSD文字(rSttIdx + j * 1.8).いろイロ

                            idxForMix = rSttIdx + j * 1.8

                        Case 300
                            .アイコン = mmSD文字(rSttIdx + j * 1.33).アイコン
                            .いろイロ = mmSD文字(rSttIdx + j * 2.4).いろイロ

                            idxForMix = rSttIdx + j * 2.66

                        Case 200
                            .アイコン = mmSD文字(rSttIdx + j * 2).アイコン
                            .いろイロ = mmSD文字(rSttIdx + j * 3.6).いろイロ

                            idxForMix = rSttIdx + j * 3.75

                        Case 100
                            .アイコン = mmSD文字(rSttIdx + j * 4).アイコン
                            .いろイロ = mmSD文字(rSttIdx + j * 7.2).いろイロ

                            idxForMix = rSttIdx + j * 7.7

                        Case 50
                            .アイコン = mmSD文字(rSttIdx + j * 8).アイコン
                            .いろイロ = mmSD文字(rSttIdx + j * cUser5形).いろイロ

                            idxForMix = rSttIdx + j * 15.5

                        Case 25
                            .アイコン = mmSD文字(rSttIdx + j * 16).アイコン
                            .いろイロ = mmSD文字(rSttIdx + j * 28).いろイロ

                            idxForMix = rSttIdx + j * 31

                        Case Else
                            .アイコン = mmSD文字(rSttIdx + j * 32).アイコン
                            .いろイロ = mmSD文字(rSttIdx + j * 56).いろイロ

                            idxForMix = rSttIdx + j * 62

                    End Select

                    If idxForMix > 0 Then

                        ' ModuloValue counts 1..MaxModeCnt and wraps, so successive cards get
                        ' successive mix modes.
                        ModuloValue = ModuloValue + 1

                        If ModuloValue > MaxModeCnt Then
                            ModuloValue = 1
                        End If

                        Dim rr As Integer

                        ' Keeps the MaxModeCnt-sized block that contains idxForMix and replaces
                        ' the offset within it by the cycling value. For example, with MaxModeCnt
                        ' 4, idxForMix 10 and ModuloValue 3: (10 \ 4) * 4 + 3 = 11.
                        rr = (idxForMix \ MaxModeCnt) * MaxModeCnt + ModuloValue

                        .ミックス = mmSD文字(rr).ミックス

                    End If

                End With

            Next j

            ' Remembered so the next call with rSttIdx = 0 starts from the same place.
            Dim_ct = rSttIdx

            Return True

        Catch ex As Exception

            MsgBox("ERROR in aa文字データー使用配列の設定()" & gggCR2 & ex.ToString)

            Return False
        End Try

    End Function


    ''' <summary>
    ''' Returns the current target card and lets the region helper fill wX and wY. Returns 0 when
    ''' there is no current card or the helper fails.
    ''' </summary>
    Friend Function aa現在のカードと_その中のポイント_X_Y(ByRef wX As Integer, ByRef wY As Integer) As Integer

        Dim cc As Integer = mm現在のカード

        If cc = 0 Then Return 0
        If Not Ⅹリージョン内の_x_y_を返す(mmSD(cc).RGN本体, wX, wY) Then Return 0

        Return cc

    End Function

    ''' <summary>
    ''' Returns the index of the card that was correctly hit, or 0. Nothing happens unless a game is
    ''' running.
    ''' </summary>
    Friend Function aaマウスイベント(ByVal X As Integer, ByVal Y As Integer) As Integer
        '↓↓↓フルスクリーン時のメニューのハイトサイズを除く↓↓↓

        Dim hit As Integer = 0

        '##########################################################
        '##########################################################
        If Not ppゲーム実行中 Then Return hit

        ' Shifts the click into the area below the menu, where the card regions are measured.
        Y = Y - frmMain.mMenuHight

        Dim curIDX As Integer

        ' Walks mmSD描画順番 backwards, so the last-drawn (topmost) card under the point is tested
        ' first.
        For i As Integer = mmカード枚数 To 1 Step -1

            curIDX = mmSD描画順番(i)

            With mmSD(curIDX)
                If Not .当り済み Then
                    ' The topmost not-yet-hit card under the point decides the outcome. If it is
                    ' not the current target, the loop stops and 0 is returned, so a card lying
                    ' over the target blocks the click.
                    If PtInRegion(.RGN本体, X, Y) Then
                        '##########################################################
                        '##########################################################
                        If curIDX <> mm現在のカード Then Exit For
                        hit = curIDX

                        .当り済み = True

                        ' Picks a random start in 1..count (CInt can round up to count, and 0
                        ' becomes 1), then scans forward for a card not yet hit. At the end, ii =
                        ' 0 lets Next resume from 1; loopCnt allows this wrap only once. If every
                        ' card is already hit, mm現在のカード is left unchanged.
                        Dim rndIdx As Integer = CInt(Rnd() * mmカード枚数)
                        If rndIdx = 0 Then rndIdx = 1

                        Dim loopCnt As Integer = 0
                        For ii As Integer = rndIdx To mmカード枚数
                            If Not mmSD(ii).当り済み Then
                                mm現在のカード = ii
                                Exit For
                            End If
                            If ii = mmカード枚数 Then
                                If loopCnt = 0 Then
                                    loopCnt += 1
                                    ii = 0
                                End If
                            End If
                        Next

                        Dim rSDIDXcur As Integer = 0

                        ' rSDIDXcur is 0 here, so this selects op 0, which only builds the flight
                        ' path and does not draw. The height passed excludes the menu.
                        gggint = zz当りカードの移動操作(rSDIDXcur, mmSD(curIDX), curIDX, 0, 0, frmMain.ClientSize.Width, frmMain.ClientSize.Height - frmMain.mMenuHight)
                        '##########################################################
                        '##########################################################

                        If aa残りカード枚数() = 0 Then

                            ' With no cards left, the current-card picture is hidden; otherwise
                            ' the optional hit sound plays.
                            frmMain.pct現在のカード.Visible = False

                        Else

                            If pサウンドを鳴らす Then
                                ' Uses the next file in rotation or the fixed file. If playback
                                ' fails, auto mode is stopped.
                                Dim rSOUNDfile As String = VB.IIf(pサウンドファイルを順次変更する, pサウンドファイルの配列_NEXT, pサウンドファイル)
                                gggbol = イベントgAppEventMaker.MakeEventサウンドファイルの実行を開始します(rSOUNDfile)
                                If Not Ⅹサウンドを鳴らす(rSOUNDfile, 1, False, False) Then
                                    gggbol = frmMain.aaオートモード停止_もし実行中であれば(rSOUNDfile)
                                End If
                            End If

                        End If

                        Exit For
                    End If
                End If
            End With

        Next

        Return hit

    End Function

#End Region

    ''' <summary>
    ''' op 0 starts a flight and op 1 advances and draws every flight. op 100 empties the list, op
    ''' 1000 also clears the listed cards' move data, and op 2000 additionally clears every card.
    ''' Only op 1 returns a non-zero value: the first flying card.
    ''' </summary>
    Private Function zz当りカードの移動操作(ByVal op As Integer, ByRef SD As 円弧移動ウロウロ, ByVal SDIDXcur As Integer, ByVal rフレームHDC As Integer, ByVal r作業用HDC As Integer, 全画幅 As Integer, 全画高 As Integer) As Integer

        ' Holds card indices in slots 1..30, packed from slot 1 with zeros after the last entry;
        ' slot 0 is unused. 背景タイプ番号 keeps the last brick background type.
        Static Dim_i(30) As Integer
        Static 背景タイプ番号 As Integer

        Dim i As Integer

        Dim rSD_IDX As Integer

        Select Case op

            Case 1000, 2000
                '##########################################################
                '消えたカードの移動データー消去
                '##########################################################

                For i = 1 To 30
                    rSD_IDX = Dim_i(i)
                    If rSD_IDX > 0 Then
                        gggint = Me.zz当りカードの移動データー消去(mmSD(rSD_IDX))
                    End If
                    Dim_i(i) = 0
                Next i

                mmCurHitSDIDX = 0


                ' op 2000 also clears the move data of every mmSD entry, including cards that were
                ' never in the list.
                If op = 2000 Then

                    Dim maxI As Integer = UBound(mmSD)

                    For i = 1 To maxI
                        gggint = Me.zz当りカードの移動データー消去(mmSD(i))
                    Next i
                End If

                Return 0

                '##########################################################
            Case 100
                '##########################################################

                For i = 1 To 30
                    Dim_i(i) = 0
                Next i

                ' Unlike op 1000, this leaves the listed cards' move data alone. Setting 背景タイプ番号
                ' to 3 makes the next brick hit wrap round to type 0.
                mmCurHitSDIDX = 0

                背景タイプ番号 = 3

                Return 0

            Case 0
                '################################################################################
                'ここには、当りの最初に一回しか来ない
                '################################################################################

                Dim tWidth As Integer
                Dim tHight As Integer

                Dim rgnBOX As RECT

                ' The bounding box of the card region gives the path's start corner and the size
                ' that gets scaled.
                gggint = GetRgnBox(SD.RGN本体, rgnBOX)

                Dim rL = rgnBOX.lll
                Dim rT = rgnBOX.ttt
                Dim rWD = rgnBOX.rrr - rgnBOX.lll  'ウロウロのBMPの場合は、帯分の幅を含む
                Dim rHT = rgnBOX.bbb - rgnBOX.ttt     'ウロウロのBMPの場合は、帯分の幅を含む

                Dim wS As Single = p消えるカードのサイズ変化_実効値

                SD.移動消えるカードの背景サイズ = p消えるカードの背景サイズ_実効値

                ' The brick pattern (4) gives the hits types 0, 1, 2, 3 in turn; any other pattern
                ' is used directly as the type.
                If p消えるカードの背景模様 = 4 Then '煉瓦の場合には
                    背景タイプ番号 += 1
                    If 背景タイプ番号 > 3 Then 背景タイプ番号 = 0
                    SD.移動消えるカードの背景タイプ = 背景タイプ番号
                Else
                    SD.移動消えるカードの背景タイプ = p消えるカードの背景模様
                End If

                ' Half the scaled size times the background factor. For example, width 120, wS 0.5
                ' and factor 2 give (Round(60) \ 2) * 2 = 60. This pushes the target past the
                ' screen edge.
                tWidth = SD.移動消えるカードの背景サイズ * (Round(rWD * wS) \ 2)
                tHight = SD.移動消えるカードの背景サイズ * (Round(rHT * wS) \ 2)


                Dim rMoveX As Integer
                Dim rMoveY As Integer

                Dim rMoveIDX As Integer

                Randomize()
                ' rMoveIDX is 0..100 and chooses the exit edge: below 25 top, below 50 right,
                ' below 75 bottom, otherwise left. The other coordinate is random along that edge.
                rMoveIDX = CInt(Rnd() * 100)

                '４方向からで・・・

                If rMoveIDX < 25 Then
                    rMoveX = Rnd() * 全画幅
                    rMoveY = -tHight
                ElseIf rMoveIDX < 50 Then
                    rMoveX = 全画幅 + tWidth
                    rMoveY = Rnd() * 全画高
                ElseIf rMoveIDX < 75 Then
                    rMoveX = Rnd() * 全画幅
                    rMoveY = 全画高 + tHight
                Else
                    rMoveX = -tWidth
                    rMoveY = Rnd() * 全画高
                End If

                Dim mvidxW As Integer = CLng(wS * rWD) \ 2
                Dim mvidxH As Integer = CLng(wS * rHT) \ 2

                ' Moves the target up and left by half the scaled card size.
                rMoveX = rMoveX - mvidxW
                rMoveY = rMoveY - mvidxH

                '############################################
                Dim rStepMax As Integer = p消えるカードのスピード_実効値
                '############################################

                Dim rXStep As Single = (rMoveX - rL) / rStepMax
                Dim rYStep As Single = (rMoveY - rT) / rStepMax

                ' Entry 1 is the region corner and entry i is the start plus step*i, so the last
                ' entry lands exactly on the target. Example: rL 100, target 500, 10 steps gives a
                ' step of 40, entry 2 at 180 and entry 10 at 500. rStepMax must be at least 1 for
                ' entry 1 to exist.
                ReDim SD.移動ARY(rStepMax)

                SD.移動ARY(1).X = rL
                SD.移動ARY(1).Y = rT

                With SD
                    For i = 2 To rStepMax
                        .移動ARY(i).X = CInt(rL + rXStep * i)
                        .移動ARY(i).Y = CInt(rT + rYStep * i)
                    Next i

                    ReDim Preserve .移動ARY(rStepMax)

                    ReDim .移動ズーム(rStepMax)

                    .移動IDX = 1
                End With

                Dim Dim_SDZM As Single
                ' The zoom factor shrinks as the screen grows. With width plus height of 3000:
                ' 3000^1.1 ≈ 6680, giving about 0.30.
                Dim_SDZM = 2000 / Pow(全画幅 + 全画高, 1.1)

                Dim 前 As Integer
                前 = 1

                ' Mode 1 fills 移動ズーム for every step from the screen size, this factor and the size
                ' change setting.
                gggbol = GMCOMⅩユラユラデーター処理(前, SD.移動ズーム, rStepMax,
              Nothing, Nothing, Nothing, Nothing, Nothing,
               全画幅, 全画高,
              Dim_SDZM,
              p消えるカードのサイズ変化_実効値)


                ' Marks this card as the current flying card until op 1 recomputes it.
                mmCurHitSDIDX = SDIDXcur


                ' The argument is 0.5 for pattern 0 and 1.0 otherwise.
                SD.移動円カラー = Ⅹ色RndColor(VB.IIf(p消えるカードの背景模様 = 0, 0.5, 1.0))


                '###############################################################################
                For i = 1 To 30
                    ' Registers the card in the first free slot. If no slot is free the loop runs
                    ' out and i becomes 31.
                    If Dim_i(i) = 0 Then Dim_i(i) = SDIDXcur : Exit For
                Next
                ' When the list is full, the oldest entry is dropped by shifting everything left.
                ' Its move data is not cleared here.
                If i > 30 Then
                    qqqqq("zz当りカードの移動操作() a > cHitsMax=30 ")
                    For i = 1 To 29
                        Dim_i(i) = Dim_i(i + 1)
                    Next i
                    Dim_i(30) = SDIDXcur
                End If

                Return 0

                '##########################################################
            Case 1  'コレクションが当り済みになっている場合（少しずつ移動）
                '##########################################################

                Dim 消去する As Boolean = False
                ' Always 30, from the static array's bound.
                Dim hitMax As Integer = UBound(Dim_i)

                Dim 描画WD As Integer
                Dim 描画HT As Integer

                Dim 始点X As Integer
                Dim 始点Y As Integer
                Dim 終点X As Integer
                Dim 終点Y As Integer

                For ii As Integer = 1 To hitMax

                    ' The list is packed, so the first zero ends it.
                    If Dim_i(ii) = 0 Then Exit For

                    With mmSD(Dim_i(ii))

                        Dim 移動MAX As Integer = UBound(.移動ARY)

                        ' Advances only while the card is inside its path. An index of 0 (cleared)
                        ' or at the last entry marks the card for removal.
                        If .移動IDX > 0 And .移動IDX < 移動MAX Then

                            .移動IDX += 1

                            Dim curIDX As Integer = .移動IDX

                            ' Mode 3 turns this step's zoom and the bitmap size into the drawing
                            ' size in 描画WD and 描画HT.
                            gggbol = GMCOMⅩユラユラデーター処理(3, .移動ズーム, 移動MAX, curIDX, .bmpWD, .bmpHT, 描画WD, 描画HT, 0, 0, 0, 0)

                            Dim posX As Integer = .移動ARY(curIDX).X
                            Dim posY As Integer = .移動ARY(curIDX).Y

                            ' Padding makes the background the card size times the background
                            ' factor. For example, 100 wide with factor 1.5 gives 25 on each side,
                            ' 150 in total.
                            Dim padW As Integer = CLng(描画WD * .移動消えるカードの背景サイズ - 描画WD) \ 2
                            Dim padH As Integer = CLng(描画HT * .移動消えるカードの背景サイズ - 描画HT) \ 2

                            ' Types 0 and 2 draw 8 outlines that move inward. Each step is at
                            ' least 2 pixels, or 1/35 of the span: 150 gives 4.29, rounded to 4.
                            If .移動消えるカードの背景タイプ = 0 Or .移動消えるカードの背景タイプ = 2 Then

                                Dim x1 As Integer = posX - padW
                                Dim y1 As Integer = posY - padH
                                Dim x2 As Integer = posX + 描画WD + padW
                                Dim y2 As Integer = posY + 描画HT + padH

                                Dim stepX As Integer = CInt(Max(2, (x2 - x1) / 35))
                                Dim stepY As Integer = CInt(Max(2, (y2 - y1) / 35))

                                Dim hPen As Integer
                                Dim penW As Integer

                                For ring As Integer = 1 To 8

                                    x1 += stepX
                                    y1 += stepY
                                    x2 -= stepX
                                    y2 -= stepY

                                    ' The pen widens ring by ring. With steps of 4, the base width
                                    ' is CInt(0.8) = 1, and ring 8 gives 1 * 8 / 2.5 = 3.2,
                                    ' rounded to 3.
                                    penW = CInt((stepX + stepY) / 10)
                                    penW = CInt(Max(1, penW * ring / 2.5))

                                    ' Each pen is created, selected, restored and deleted within
                                    ' its ring, so no GDI object outlives the loop.
                                    hPen = CreatePen(0, penW, .移動円カラー)
                                    If hPen <> 0 Then
                                        Dim oldPen As Integer = SelectObject(rフレームHDC, hPen)
                                        If oldPen <> 0 Then
                                            If .移動消えるカードの背景タイプ = 0 Then
                                                ' 始点X..終点Y are never assigned, so all are zero. GDI
                                                ' Arc draws a complete ellipse when the start and
                                                ' end points coincide.
                                                gggint = Arc(rフレームHDC, x1, y1, x2, y2, 始点X, 始点Y, 終点X, 終点Y)
                                            Else
                                                gggint = ⅩFrameDrawByCurPen(rフレームHDC, x1, y1, x2, y2)
                                            End If
                                            SelectObject(rフレームHDC, oldPen)
                                        End If
                                        gggint = DeleteObject(hPen)
                                    End If

                                Next ring

                            Else

                                ' Type 1 draws a filled ellipse. Other types draw a filled
                                ' rectangle with the padding cut to 80%.
                                Dim hBrush As Integer = CreateSolidBrush(.移動円カラー)
                                If hBrush <> 0 Then
                                    Dim oldBrush As Integer = SelectObject(rフレームHDC, hBrush)
                                    If oldBrush <> 0 Then
                                        If .移動消えるカードの背景タイプ = 1 Then
                                            gggint = Ellipse(rフレームHDC, posX - padW, posY - padH, posX + 描画WD + padW, posY + 描画HT + padH)
                                        Else
                                            padW = CInt(padW * 0.8)
                                            padH = CInt(padH * 0.8)
                                            gggint = RectangleGDI32(rフレームHDC, posX - padW, posY - padH, posX + 描画WD + padW, posY + 描画HT + padH)
                                        End If
                                        SelectObject(rフレームHDC, oldBrush)
                                    End If
                                    gggint = DeleteObject(hBrush)
                                End If

                            End If

                            ' Uses 移動bmp when it is set, else bmp. The source holds two halves
                            ' side by side, each bmpW wide: the left half is drawn first and the
                            ' right half (source x = bmpW) second, both stretched to the drawing
                            ' size.
                            Dim 移動bmpあり As Boolean = .移動bmp <> 0
                            Dim hBmp As Integer = VB.IIf(移動bmpあり, .移動bmp, .bmp)
                            Dim bmpW As Integer = VB.IIf(移動bmpあり, .移動bmpWD, .bmpWD)
                            Dim bmpH As Integer = VB.IIf(移動bmpあり, .移動bmpHT, .bmpHT)

                            Dim oldBmp As Integer = SelectObject(r作業用HDC, hBmp)
                            If oldBmp <> 0 Then
                                gggint = StretchBlt(rフレームHDC, posX, posY, 描画WD, 描画HT, r作業用HDC, 0, 0, bmpW, bmpH, &HEE0086) 'SRCPAINT
                                gggint = StretchBlt(rフレームHDC, posX, posY, 描画WD, 描画HT, r作業用HDC, bmpW, 0, bmpW, bmpH, &H8800C6) 'SRCAND
                                gggint = SelectObject(r作業用HDC, oldBmp)
                            End If

                            ' At the last step the path is emptied, mode 2 releases the zoom data,
                            ' and the card is removed from the list.
                            If curIDX = 移動MAX Then
                                .移動IDX = 0
                                ReDim .移動ARY(0)
                                gggbol = GMCOMⅩユラユラデーター処理(2, .移動ズーム, 移動MAX, 0, 0, 0, 0, 0, 0, 0, 0, 0)
                                消去する = True
                            End If

                        Else
                            消去する = True
                        End If

                    End With

                    ' Clears the card's move data and shifts the list left. ii -= 1 makes the
                    ' entry moved into this slot get processed in the same pass.
                    If 消去する Then
                        gggint = Me.zz当りカードの移動データー消去(mmSD(Dim_i(ii)))
                        For jj As Integer = ii To 29
                            Dim_i(jj) = Dim_i(jj + 1)
                        Next jj
                        Dim_i(30) = 0
                        ii -= 1
                        消去する = False
                    End If

                Next ii

                ' The first card still flying, or 0 when the list is empty.
                mmCurHitSDIDX = Dim_i(1)

                Return mmCurHitSDIDX

        End Select

        ' Any other op does nothing and returns 0.
        Return 0

    End Function

End Class
