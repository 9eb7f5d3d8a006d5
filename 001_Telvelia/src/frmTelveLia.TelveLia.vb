' Draws and animates the cards of a pair-matching game on the shared main form. It builds a
' double-width bitmap whose left half is a region mask and whose right half is the fitted card
' picture. It also draws the lettered card strip, copies its cells into a target bitmap, and
' handles clicks on the board. A first and a second click each pick a card under the point into
' mヒットカード0 and mヒットカード1; the next call removes a matching pair with a fly-off animation or puts a
' mismatched pair back. m描画検査配列 is the shared card order: picked cards are shifted to its end, and
' hit tests scan it from the end. The op-coded strip helpers keep their font handle and cursors in
' class fields, so initialising ops must run before the drawing ops.
Option Strict Off
Option Explicit On

Partial Public Class ClsTelveLia

    ''' <summary>
    ''' Builds mBMPカード at twice the width of mRGN描画's bounding box. The left half becomes a mask
    ''' with the region filled by stock object 0. The right half gets pctCardBmp's image,
    ''' brightness-adjusted, stretched, clipped to the region and framed. The region is shifted
    ''' right by the box width so the same handle clips the right half, then shifted back. rフレームライン幅
    ''' is only read, and True is returned on every path, including the jump to ExitSUb.
    ''' </summary>
    Private Function zz現在の模様あるいは画像のコピー元とマスクを作成(ByRef rフレームライン幅 As Integer) As Boolean
        Dim wImgW As Integer, wImgH As Integer
        Dim wRECT As RECT
        ' The box sets the size of each half; e.g. a 120 by 180 box gives a 240 by 180 bitmap.
        Call GetRgnBox(mRGN描画, wRECT)
        wImgW = ⅩRect幅(wRECT)
        wImgH = ⅩRect高(wRECT)

        ' Makes sure there is an object to dispose on the first call, so the Dispose below never
        ' runs on Nothing.
        If mBMPカード Is Nothing Then mBMPカード = frmMain.pct作業用.Image.Clone
        mBMPカード.Dispose()
        mBMPカード = New System.Drawing.Bitmap(wImgW * 2, wImgH)
        Dim wBMP As System.Drawing.Image
        ' The picture box image is cloned so the brightness change below works on the copy only.
        wBMP = frmMain.pctCardBmp.Image.Clone
        Dim wBMP2 As System.Drawing.Bitmap = wBMP
        Dim wGraphics As System.Drawing.Graphics
        Dim wHDC As Integer, wHDCsrc As Integer, wBmpW As Integer, wBmpH As Integer
        Dim wSrcX As Integer, wSrcY As Integer, wSrcW As Integer, wSrcH As Integer
        ' The brightness factor is pカードの明るさ doubled; the result goes to the shared gggbol and is
        ' not checked.
        gggbol = ⅩBmpPctBox明るく暗くする_BitsByteAry(wBMP2, pカードの明るさ * 2)

        wGraphics = System.Drawing.Graphics.FromImage(mBMPカード)
        If wGraphics Is Nothing = False Then
            wHDC = GetDC(mBMPカード)
            If wHDC Then
                ' The left half is painted with colour code 0. OffsetRect then moves the same
                ' rectangle by wImgW, and the right half is painted with code 1. Each step runs
                ' only if the one before it succeeded.
                If SetRect(wRECT, 0, 0, wImgW, wImgH) Then
                    If ⅩRectDraw_White_Or_Black(wHDC, wRECT, 0) Then
                        If OffsetRect(wRECT, wImgW, 0) Then
                            If ⅩRectDraw_White_Or_Black(wHDC, wRECT, 1) Then
                                ' Stock object 0 is the GDI white brush. The region is filled
                                ' before it is shifted, so the mask shape is placed at the
                                ' region's own coordinates.
                                gggint = FillRgn(wHDC, mRGN描画, GetStockObject(0))
                            End If
                        End If
                    End If
                End If

                Dim wGRPHC As System.Drawing.Graphics = Nothing
                ' Mode 1 selects a GDI bitmap made from wBMP into wHDCsrc and returns its size. On
                ' failure the regions have not been shifted yet, so jumping to ExitSUb skips both
                ' the shift and its undo.
                If ⅩImageから_GDI用BMPを_作り選択_後で消す(1, wBMP, wGRPHC, wHDCsrc, wBmpW, wBmpH) = False Then GoTo ExitSUb
                ' Both regions move together because the outer frame region is used below as clip
                ' and fill in the same shifted space.
                gggint = OffsetRgn(mRGN描画, wImgW, 0)                          '右側に移動する
                If mRGN外枠 Then gggint = OffsetRgn(mRGN外枠, wImgW, 0)         '右側に移動する
                If SelectClipRgn(wHDC, mRGN描画) Then                  '描画マスクをセット
                    ' Stretch mode 3 is COLORONCOLOR, which drops rows and columns when shrinking
                    ' instead of blending them.
                    If SetStretchBltMode(wHDC, 3) Then
                        ' Fills wSrcX to wSrcH with the part of wBMP to copy into a wImgW by wImgH
                        ' destination. The destination starts at x = wImgW, the right half.
                        gggbol = Ⅹサイズ計算_受けに合わせて_送りをトリミング(wImgW, wImgH, wBMP.Width, wBMP.Height, wSrcX, wSrcY, wSrcW, wSrcH)
                        gggint = StretchBlt(wHDC, wImgW, 0, wImgW, wImgH, wHDCsrc, wSrcX, wSrcY, wSrcW, wSrcH, SRCCOPY)
                        ' Framing runs only when the copy succeeded. An outer frame region, when
                        ' present, is filled black instead of drawing a line frame; otherwise a
                        ' black frame is drawn only for a positive rフレームライン幅.
                        If gggint Then   '枠サイズ調整
                            Dim wBLACKbrush As Integer = GetStockObject(BLACK_BRUSH)
                            If wBLACKbrush Then
                                If mRGN外枠 Then
                                    If SelectClipRgn(wHDC, mRGN外枠) Then
                                        gggint = FillRgn(wHDC, mRGN外枠, wBLACKbrush)
                                        ' Restores the drawing-region clip so the white frame
                                        ' below stays inside the picture region.
                                        gggint = SelectClipRgn(wHDC, mRGN描画)
                                    End If
                                ElseIf rフレームライン幅 > 0 Then        '枠を描画()
                                    gggint = FrameRgn(wHDC, mRGN描画, wBLACKbrush, rフレームライン幅, rフレームライン幅)
                                End If
                                gggint = DeleteObject(wBLACKbrush)
                            End If

                            Dim wWHITEbrush As Integer
                            ' A white frame of zz外枠幅実寸() pixels is then drawn over the result,
                            ' clipped to the region; zero or less skips it.
                            Dim wFRW As Integer = zz外枠幅実寸()
                            If wFRW > 0 Then
                                ' &HFFFFFF is white in GDI's 0x00BBGGRR colour layout.
                                wWHITEbrush = CreateSolidBrush(&HFFFFFF)
                                If wWHITEbrush Then
                                    gggint = FrameRgn(wHDC, mRGN描画, wWHITEbrush, wFRW, wFRW)
                                    gggint = DeleteObject(wWHITEbrush)
                                End If
                            End If

                        End If
                        ' Clears the clip from the DC before the regions are shifted back.
                        gggint = SelectClipRgn(wHDC, 0)
                    End If
                End If
                ' Undoes the earlier shift so callers see mRGN描画 and mRGN外枠 at their original
                ' coordinates; it must stay paired with the OffsetRgn calls above.
                gggint = OffsetRgn(mRGN描画, 0 - wImgW, 0)                      '元に戻す
                If mRGN外枠 Then gggint = OffsetRgn(mRGN外枠, 0 - wImgW, 0)     '元に戻す
                ' Mode 2 deselects and frees what mode 1 created.
                gggbol = ⅩImageから_GDI用BMPを_作り選択_後で消す(2, wBMP, wGRPHC, wHDCsrc, wBmpW, wBmpH)
ExitSUb:
                ' Reached on both the normal path and the ExitSUb jump.
                ReleaseDC(0, wHDC)
                wHDC = 0
            End If
            wGraphics.Dispose()
        End If

        Return True
    End Function
    ''' <summary>
    ''' Op-coded renderer for the lettered card strip. Op 1 creates a GDI font sized to the cell. Op
    ''' 2 draws card Index into its square cell of side bmpWH along a horizontal strip on hdc, and
    ''' op 3 frees the font. Op 2 does nothing until op 1 has set mスイスイフォントハンドル. Every op returns
    ''' True.
    ''' </summary>
    Friend Function aaスイスイカード描画(ByVal op As Integer, _
                    ByVal hdc As Integer, ByVal bmpWH As Integer, ByVal Index As Integer) As Boolean
        Dim wFontN As String, wFontSize As Single, wFontStyle As FontStyle
        Dim wCardField As RECT, wx As Integer, wRGN As Integer, wColor As Integer
        Dim wFont As System.Drawing.Font
        Select Case op
            Case 1
                ' Frees any earlier handle first, so repeated op 1 calls do not leak fonts.
                If mスイスイフォントハンドル Then Call DeleteObject(mスイスイフォントハンドル)
                mスイスイフォントハンドル = 0

                wFontN = pフォント名
                ' The font size is 55% of the cell side times the current multiplier; e.g. bmpWH
                ' 195 and multiplier 1 give 107.25.
                wFontSize = bmpWH * 0.55 * p現在のフォントサイズ倍数
                wFontStyle = IIf(p現在のフォントボールド, FontStyle.Bold, FontStyle.Regular)
                wFont = New Font(wFontN, wFontSize, wFontStyle)   'そのロゴで表示されるフォントのサイズ
                mスイスイフォントハンドル = HfontFromFont(wFont)

            Case 2
                If hdc <> 0 And mスイスイフォントハンドル <> 0 Then
                    ' Index is 1-based: Index 3 with bmpWH 195 gives the cell from x 390 to 585.
                    wx = bmpWH * (Index - 1)
                    wRGN = CreateRectRgn(wx, 0, wx + bmpWH, bmpWH)                     '枠部分

                    gggint = SetRect(wCardField, wx, 0, wx + bmpWH, bmpWH)

                    With mカード配列(Index)
                        ' The background is a gradient based on the card's background colour
                        ' lightened by 0.5.
                        gggint = Ⅹ領域内をグラデーションカラーで描画(hdc, wRGN, 2, cUser3形, ⅩHalfColor明るくする(.背景色, 0.5), 0.95, True)
                        ' The frame width is twice the cell side times c外枠幅実寸倍数, never below 1
                        ' pixel; wColor holds this width, not a colour.
                        wColor = Math.Max(1, CInt((bmpWH + bmpWH) * c外枠幅実寸倍数))
                        Call FrameRgn(hdc, wRGN, .枠ブラシ, wColor, wColor)                '枠を描画

                        ' The card's character is drawn with the op 1 font across the whole cell
                        ' rectangle, in the card's text colour.
                        gggbol = Ⅹフォント描画_FromGDI(hdc, mスイスイフォントハンドル, wCardField, .文字, .文字色)
                    End With
                    ' The cell region is created and deleted within each op 2 call.
                    Call DeleteObject(wRGN)
                End If
            Case 3
                If mスイスイフォントハンドル Then Call DeleteObject(mスイスイフォントハンドル)
                mスイスイフォントハンドル = 0
        End Select

        Return True
    End Function
    ''' <summary>
    ''' Op-coded state machine for the card-show images. Op 100 builds the strip bitmaps and their
    ''' GDI handles, and op 200 resets the cursors. Op 300 picks the image type and line brush, and
    ''' op 350 sizes the outer frame and creates Rgn画. Op 500 copies the current cell into bmp受け,
    ''' frames it and advances the cursors. Results return through the ByRef parameters and class
    ''' fields, and True is returned for every op, unknown ones included.
    ''' </summary>
    Friend Function aaスイスイ_ショーカード_イメージ操作(ByVal op As Integer, ByVal スイスイ_カードショー_カードイメージタイプ As Integer, _
                ByRef 正方形にする As Boolean, ByRef 枠幅実寸用の倍数 As Single, ByRef 特別な倍数 As Single, ByVal curindex As Integer, _
                ByRef Brsh線 As Integer, ByRef Brsh四本() As Integer, _
                ByRef 外枠幅実寸 As Integer, ByRef 枠幅実寸 As Integer, _
                ByRef 画幅 As Integer, ByRef 画高 As Integer, _
                ByRef Rgn画 As Integer, ByRef Rgn枠 As Integer, ByVal bmp受け As Integer) As Boolean

        Dim wBMP As System.Drawing.Bitmap
        Dim wCardIndex As Integer, wCardHDC As Integer, wCardSrcHDC As Integer
        Dim wRECT As RECT, w各カード幅 As Integer, wHitテーブルID As Integer
        Dim wRGNheight As Integer, wRGNidth As Integer, pWH As Integer
        Select Case op
            Case 100        '初期化
                ' The wait cursor shows only while the pattern bitmap has not been converted yet,
                ' that is, on the first initialisation.
                If mHBMPCardSui模様 = 0 Then frmMain.Cursor = Cursors.WaitCursor
                ' Cells of 195: the 168 character cells (32760 wide) stay within the 32767 pixels a Mono bitmap can be drawn on.
                gggbol = DlgFileカード用.aaスイスイ操作_MakeBmp(195, 300, mImgCardSui模様, mImgCardSui文字, mImgCardSui画像, mスイスイ画像枚数)
                ' Pattern and text handles are made once and kept. The photo handle is replaced on
                ' every op 100, and the old one is freed first.
                If mHBMPCardSui模様 = 0 Then
                    wBMP = mImgCardSui模様
                    mHBMPCardSui模様 = HbitmapFromImage(wBMP)
                End If
                If mHBMPCardSui文字 = 0 Then
                    wBMP = mImgCardSui文字
                    mHBMPCardSui文字 = HbitmapFromImage(wBMP)
                End If
                If mHBMPCardSui画像 Then gggint = DeleteObject(mHBMPCardSui画像)
                wBMP = mImgCardSui画像
                mHBMPCardSui画像 = HbitmapFromImage(wBMP)
                If frmMain.Cursor <> Cursors.Default Then frmMain.Cursor = Cursors.Default


            ' Resets every cursor, so the next show starts at the first text, pattern and photo
            ' cell with the auto cycle at its start.
            Case 200        'すべてのスイスイ用の変数を初期化
                mスイスイ描画回数 = 0
                mスイスイ文字Index = 0
                mスイスイ模様Index = 0
                mスイスイ画像Index = 0
                mスイスイ画像タイプ = 0
                mスイスイ次のタイプ = 0

            Case 300        '描画の前処理
                mスイスイ画像タイプ = スイスイ_カードショー_カードイメージタイプ
                ' Type 0 means auto: the type cycles 1, 2, 3 by draw count, e.g. count 3 gives
                ' type 1 again. A non-zero type is used as given.
                If mスイスイ画像タイプ = 0 Then                      '模様表示か？
                    mスイスイ画像タイプ = (mスイスイ描画回数 Mod 3) + 1
                    mスイスイ次のタイプ = 1
                Else
                    mスイスイ次のタイプ = mスイスイ画像タイプ
                End If
                mスイスイ描画回数 = mスイスイ描画回数 + 1 '左上を除いてから加算

                ' For text cards the brush follows the next text cell, wrapping 168 back to 1;
                ' other types use curindex. Odd indexes take Brsh四本(3) and even ones Brsh四本(4).
                ' This matches the parity op 500 uses for the text frame, where cell index n is
                ' card n+1.
                If mスイスイ画像タイプ = 1 Then                      '文字なら
                    wCardIndex = mスイスイ文字Index + 1                '文字インデックス
                    If wCardIndex > 168 Then wCardIndex = 1
                Else
                    wCardIndex = curindex
                End If
                Brsh線 = IIf((wCardIndex Mod 2) = 1, Brsh四本(3), Brsh四本(4))
                枠幅実寸用の倍数 = 0.023
                正方形にする = Not (mスイスイ画像タイプ = 3)             '写真なら
                特別な倍数 = 0.9   'm_Draw_bmpのADD幅を作り出すために使う!

            ' The outer frame is a third of 枠幅実寸, kept within 1 to 20; e.g. 10 gives 3 and 90
            ' gives 20.
            Case 350
                外枠幅実寸 = Ⅹ数値範囲Int(1, 20, Math.Max(1, 枠幅実寸 \ 3))
                ' The region is a square at the mean of 画幅 and 画高 unless the next type is 3. In
                ' that case it is widened and flattened; e.g. 260 by 140 gives pWH 200 and a 250
                ' by 160 region.
                pWH = (画幅 + 画高) \ 2
                If mスイスイ次のタイプ = 3 Then
                    wRGNheight = pWH * 4 \ 5
                    wRGNidth = pWH * 5 \ 4
                Else
                    wRGNheight = pWH
                    wRGNidth = pWH

                End If
                ' A new region handle goes back to the caller in Rgn画; this function never deletes
                ' it.
                Rgn画 = CreateRectRgn(0, 0, wRGNidth, wRGNheight)
                Rgn枠 = 0                               '枠は画の外⇒mCardRGN
            Case 500
                ' In auto mode the type used here comes from mスイスイ次のタイプ, which is advanced at the
                ' end of this op, not from the type op 300 chose.
                If スイスイ_カードショー_カードイメージタイプ = 0 Then
                    mスイスイ画像タイプ = mスイスイ次のタイプ
                End If
                w各カード幅 = 195
                ' Source cells are 300 pixels apart for photos and 195 for text and patterns. The
                ' source height passed is 195 in every case.
                If mスイスイ画像タイプ = 3 Then
                    wHitテーブルID = 300
                Else
                    wHitテーブルID = 195
                End If
                ' wCardSrcHDC holds a bitmap handle here, not a DC. Any other type leaves it 0, so
                ' the selection below fails and no copy is made.
                Select Case mスイスイ画像タイプ
                    Case 1
                        wCardSrcHDC = mHBMPCardSui文字
                        wCardIndex = mスイスイ文字Index
                    Case 2
                        wCardSrcHDC = mHBMPCardSui模様
                        wCardIndex = mスイスイ模様Index
                    Case 3
                        wCardSrcHDC = mHBMPCardSui画像
                        wCardIndex = mスイスイ画像Index
                End Select

                ' The copy size comes from Rgn画's box, so op 350 must have created Rgn画 first.
                gggint = GetRgnBox(Rgn画, wRECT)

                Dim wCardWidth As Integer = ⅩRect幅(wRECT)
                Dim wCardHeight As Integer = ⅩRect高(wRECT)

                ' SelectObject returns the previously selected object. It is kept and reselected
                ' afterwards, so both shared DCs end as they began.
                wCardHDC = SelectObject(ghDC1, bmp受け)
                If wCardHDC Then
                    wCardSrcHDC = SelectObject(ghDC2, wCardSrcHDC)
                    If wCardSrcHDC Then
                        ' Copies cell wCardIndex, whose left edge is wHitテーブルID times wCardIndex;
                        ' e.g. photo index 2 starts at x 600.
                        gggbol = ⅩBitMapCopyDoDo(ghDC1, ghDC2, wRECT.lll, 0, wCardWidth, wCardHeight, _
                                        wHitテーブルID * wCardIndex, 0, wHitテーブルID, w各カード幅)
                        gggint = SelectObject(ghDC2, wCardSrcHDC)
                    End If

                    ' The frame uses the alternating text brushes for text cards and the stock
                    ' black brush for the others.
                    If 外枠幅実寸 > 0 Then
                        Dim wBlush As Integer
                        If mスイスイ画像タイプ = 1 Then
                            wBlush = Brsh四本(IIf(mスイスイ文字Index Mod 2 = 0, 3, 4))
                        Else
                            wBlush = GetStockObject(BLACK_BRUSH)
                        End If
                        Call FrameRgn(ghDC1, Rgn画, wBlush, 外枠幅実寸, 外枠幅実寸)
                    End If

                    gggint = SelectObject(ghDC1, wCardHDC)
                End If

                ' Cursors wrap: text cells run 0 to 167, pattern cells 0 to 3, and photo cells 0
                ' to mスイスイ画像枚数 minus 5.
                If mスイスイ画像タイプ = 1 Then
                    mスイスイ文字Index = mスイスイ文字Index + 1
                    If mスイスイ文字Index > 167 Then mスイスイ文字Index = 0
                ElseIf mスイスイ画像タイプ = 2 Then
                    mスイスイ模様Index = mスイスイ模様Index + 1
                    If mスイスイ模様Index > 3 Then mスイスイ模様Index = 0
                ElseIf mスイスイ画像タイプ = 3 Then
                    mスイスイ画像Index = mスイスイ画像Index + 1
                    If mスイスイ画像Index > mスイスイ画像枚数 - 1 - 4 Then mスイスイ画像Index = 0
                End If
                ' In auto mode the next type cycles 1, 2, 3, 1.
                If スイスイ_カードショー_カードイメージタイプ = 0 Then
                    mスイスイ次のタイプ = mスイスイ次のタイプ + 1
                    If mスイスイ次のタイプ > 3 Then mスイスイ次のタイプ = 1
                End If
        End Select

        Return True

    End Function

    ''' <summary>
    ''' Handles a click on the board and the resolution of a picked pair. X = -123456789 resets the
    ''' picks and hides both overlay boxes. With both picks set, a matching pair is removed, the
    ''' board redrawn and the two cards flown to a form edge; a mismatch is redrawn in place, and
    ''' both picks are cleared. Otherwise positive X and Y pick the card under the point. wGameEnd
    ''' becomes True only when a removed pair leaves no cards.
    ''' </summary>
    Friend Function aaフォームマウスイベント処理(ByRef X As Integer, ByRef Y As Integer, _
                ByVal pctCard00 As System.Windows.Forms.PictureBox, ByVal pctCard01 As System.Windows.Forms.PictureBox, _
                ByRef wGameEnd As Boolean _
                ) As Boolean
        Dim i As Integer, Index As Integer
        Dim wRECT交点 As RECT
        wGameEnd = False
        ' DoeventCall is set only while this class pumps messages, so clicks that arrive then
        ' return False instead of re-entering.
        If DoeventCall Then
            Return False
        ElseIf gmアプリ終了する Then
            Return False
        End If

        'スレッドのリントン
        gmゲーム実行中_in_MouseEvent = True
        gmゲーム実行中_in_MouseUp_処理中 = True

        Dim wHitCardHndlPosition As Integer

        Dim wMaxCard0 As Integer = p現在のカード枚数
        ' Reset sentinel. It clears the busy flags itself because this path returns before the end
        ' of the method.
        If X = -123456789 Then '初期化
            gmゲーム実行中_in_MouseEvent = False                    'スレッドのリントン解除
            gmゲーム実行中_in_MouseUp_処理中 = False
            mヒットカード0 = 0
            mヒットカード1 = 0
            pctCard00.Visible = False
            pctCard01.Visible = False
            Return True
        ElseIf mヒットカード0 <> 0 And mヒットカード1 <> 0 Then   '２回目にヒットした場合
            ' Moves both picked cards to the end of m描画検査配列, the slots the backward scans below
            ' check first.
            wHitCardHndlPosition = mヒットカード0
            gggbol = aaフォームマウスイベント処理_SUB_AryItemShiftDown(wMaxCard0, wHitCardHndlPosition)  '描画検査Aryの最後にｼﾌﾄ
            wHitCardHndlPosition = mヒットカード1
            gggbol = aaフォームマウスイベント処理_SUB_AryItemShiftDown(wMaxCard0, wHitCardHndlPosition)
            ' Marking a matched pair removed and not drawn keeps both cards out of later hit tests
            ' and redraws.
            If zzカード一致チェック() Then
                mカード配列(mヒットカード0).当り削除ずみ = True
                mカード配列(mヒットカード0).DoDraw = False
                mカード配列(mヒットカード1).当り削除ずみ = True
                mカード配列(mヒットカード1).DoDraw = False

                Dim wHit1 As Boolean, wHit2 As Boolean
                ' Only cards still in play that overlap either removed card are marked for redraw.
                For i = p現在のカード枚数 To 1 Step -1
                    Index = m描画検査配列(i)
                    With mカード配列(Index)
                        wHit1 = False
                        wHit2 = False

                        If .当り削除ずみ = False Then
                            wHit1 = IntersectRect(wRECT交点, .実寸領域, mカード配列(mヒットカード0).実寸領域)
                            wHit2 = IntersectRect(wRECT交点, .実寸領域, mカード配列(mヒットカード1).実寸領域)
                        End If
                        .DoDraw = (wHit1 Or wHit2)

                    End With
                Next

                Dim tmpImg As System.Drawing.Image
                ' The redraw starts from a copy of the grey board image, or from a plain
                ' window-colour fill when the background image is off.
                tmpImg = mImg現在サイズGray.Clone()

                If pゲーム背景画像を表示BOOL = False Then
                    gggbol = ⅩImageFillRect(tmpImg, pゲーム配色ウインド, 0, 0, tmpImg.Width, tmpImg.Height, False)
                End If

                wHit1 = zzカード群描画(tmpImg)

                ' Only the removed cards' rectangles are copied back onto the main picture,
                ' showing what lay beneath them.
                gggbol = ⅩImage_Image_Copy(frmMain.pctメイン.Image, tmpImg, _
                        mカード配列(mヒットカード0).実寸領域.lll, _
                        mカード配列(mヒットカード0).実寸領域.ttt, _
                        mカード配列(mヒットカード0).実寸領域.rrr - mカード配列(mヒットカード0).実寸領域.lll, _
                        mカード配列(mヒットカード0).実寸領域.bbb - mカード配列(mヒットカード0).実寸領域.ttt, _
                        -1, -1, -1, -1)

                gggbol = ⅩImage_Image_Copy(frmMain.pctメイン.Image, tmpImg, _
                        mカード配列(mヒットカード1).実寸領域.lll, _
                        mカード配列(mヒットカード1).実寸領域.ttt, _
                        mカード配列(mヒットカード1).実寸領域.rrr - mカード配列(mヒットカード1).実寸領域.lll, _
                        mカード配列(mヒットカード1).実寸領域.bbb - mカード配列(mヒットカード1).実寸領域.ttt, _
                        -1, -1, -1, -1)

                tmpImg.Dispose()



                ' Without trails the cards are drawn step by step on the main picture's DC; with
                ' trails the overlay picture boxes themselves are moved.
                If pカード移動の軌跡を残すBOOL = False Then

                    pctCard00.Visible = False
                    pctCard01.Visible = False

                    ' DoEvents runs with DoeventCall set, so the hidden boxes repaint while clicks
                    ' cannot re-enter.
                    DoeventCall = True
                    Application.DoEvents()
                    DoeventCall = False

                    Dim wHDC As Integer = ⅩBmpMakeFromImage(frmMain.pctメイン.Image)
                    Dim wTmpHdc As Integer = ⅩBmpMakeFromImage(frmMain.pctメイン.Image)
                    ' The ring counter cycles 0, 1, 2 and is passed to every move call.
                    cカード描画位置のリングカウンター += 1
                    If cカード描画位置のリングカウンター > 2 Then cカード描画位置のリングカウンター = 0

                    Dim wArc(1) As 円弧移動ウロウロKana
                    Dim wSleeptime As Integer

                    ' Op -1 prepares each card's entry in wArc, op 0 sets its start and target, op
                    ' 1 draws a step and op -2 ends it; both cards go through this order.
                    i = zz当りカードの移動操作(-1, cカード描画位置のリングカウンター, wArc, wArc(0), _
                                        0, 0, 0, 0, 0, 0, 0, pctCard00, mカード配列(mヒットカード0), 0, 0)
                    i = zz当りカードの移動操作(-1, cカード描画位置のリングカウンター, wArc, wArc(1), _
                                        0, 0, 0, 0, 0, 0, 0, pctCard01, mカード配列(mヒットカード1), 0, 0)

                    Dim wW As Integer = ⅩRect幅(mフォーム全領域), wH As Integer = ⅩRect高(mフォーム全領域)
                    Dim wEscX As Integer, wEscY As Integer

                    ' Each pair leaves by the next edge in turn (top, right, bottom, left) at a
                    ' random point along it. Subtracting a card size puts top and left targets
                    ' just outside the form.
                    Select Case Ⅹカウントアップ(mMoveDistination, 1, 0, 3)
                        Case 0 '上 Y=0;
                            wEscX = Rnd() * wW
                            wEscY = -mカードのサイズ高
                        Case 1 '右
                            wEscX = mフォーム全領域.rrr
                            wEscY = Rnd() * wH
                        Case 2 '下
                            wEscX = Rnd() * wW
                            wEscY = mフォーム全領域.bbb
                        Case Else     '左
                            wEscX = -mカードのサイズ幅
                            wEscY = Rnd() * wH
                    End Select

                    i = zz当りカードの移動操作(0, cカード描画位置のリングカウンター, wArc, wArc(0), _
                                        0, wEscX, wEscY, pctCard00.Left, pctCard00.Top, wW, wH, _
                                        pctCard00, mカード配列(mヒットカード0), 0, 0)
                    i = zz当りカードの移動操作(0, cカード描画位置のリングカウンター, wArc, wArc(1), _
                                        0, wEscX, wEscY, pctCard01.Left, pctCard01.Top, wW, wH, _
                                        pctCard01, mカード配列(mヒットカード1), 0, 0)
                    ' The busy-wait count falls as speed rises; e.g. speed 4 gives 1000^1.3, about
                    ' 7943.
                    wSleeptime = (5000 \ (1 + pカードスピード)) ^ 1.3

                    Dim wHWND As Integer = CInt(frmMain.pctメイン.Handle)
                    Dim wHDC2DC As Integer = GetDC(wHWND)
                    If wHDC2DC Then
                        ' Steps follow the length of the first card's arc, and a return of 99999
                        ' ends the loop early.
                        For i = 0 To UBound(wArc(0).移動ARY)
                            Index = zz当りカードの移動操作(1, _
                                                    cカード描画位置のリングカウンター, wArc, wArc(0), _
                                                    wHDC2DC, 0, 0, 0, 0, 0, 0, _
                                                    pctCard00, mカード配列(mヒットカード0), wHDC, wTmpHdc)

                            If Index = 99999 Then Exit For

                            gggint = Ⅹ数値計算時間稼ぎ(wSleeptime)
                            Call Sleep(0)
                        Next
                        gggint = ReleaseDC(wHWND, wHDC2DC)
                    End If
                    frmMain.pctメイン.Refresh()

                    i = zz当りカードの移動操作(-2, cカード描画位置のリングカウンター, wArc, wArc(0), _
                                        0, 0, 0, 0, 0, 0, 0, pctCard00, mカード配列(mヒットカード0), 0, 0)

                    i = zz当りカードの移動操作(-2, cカード描画位置のリングカウンター, wArc, wArc(1), _
                                        0, 0, 0, 0, 0, 0, 0, pctCard01, mカード配列(mヒットカード1), 0, 0)

                    ' Frees the two bitmaps made from the main image once the animation is over.
                    If wHDC Then Call DeleteObject(wHDC)
                    If wTmpHdc Then Call DeleteObject(wTmpHdc)
                Else
                    Dim wW As Integer = ⅩRect幅(mフォーム全領域), wH As Integer = ⅩRect高(mフォーム全領域)

                    ' The step count is the mean of form width and height divided by cUser1形; e.g.
                    ' 800 by 600 with cUser1形 10 gives 70 steps.
                    Dim wｶｰﾄﾞ移動数 = (wW + wH) \ 2 \ Me.cUser1形
                    Dim arcurrent(1, wｶｰﾄﾞ移動数) As Integer, arpct(1, wｶｰﾄﾞ移動数) As Integer
                    Dim wEscX As Integer, wEscY As Integer, wCDID As Integer
                    Select Case Ⅹカウントアップ(mMoveDistination, 1, 0, 3)
                        Case 0 '上 Y=0;
                            wEscX = Rnd() * wW
                            wEscY = -mカードのサイズ高
                        Case 1 '右
                            wEscX = mフォーム全領域.rrr
                            wEscY = Rnd() * wH
                        Case 2 '下
                            wEscX = Rnd() * wW
                            wEscY = mフォーム全領域.bbb
                        Case Else     '左
                            wEscX = -mカードのサイズ幅
                            wEscY = Rnd() * wH
                    End Select
                    wEscY += frmMain.mMenuHight
                    wHitCardHndlPosition = mヒットカード0
                    wCDID = 0
                    gggbol = aaフォームマウスイベント処理_SUB_Hit2CardMoveDataAryMake(wHitCardHndlPosition, arcurrent, arpct, wｶｰﾄﾞ移動数, wCDID, wEscX, wEscY)
                    wHitCardHndlPosition = mヒットカード1
                    wCDID = 1
                    gggbol = aaフォームマウスイベント処理_SUB_Hit2CardMoveDataAryMake(wHitCardHndlPosition, arcurrent, arpct, wｶｰﾄﾞ移動数, wCDID, wEscX, wEscY)

                    ' Both overlay boxes are raised, then the menu above them.
                    pctCard00.BringToFront()
                    pctCard01.BringToFront()
                    frmMain.MainMenu1.BringToFront()

                    Dim w150m秒間のカウント As Integer
                    ' Per-step wait count; e.g. speed 4 gives 40^2.2, about 3340.
                    w150m秒間のカウント = (200 \ (1 + pカードスピード)) ^ 2.2

                    For i = 1 To wｶｰﾄﾞ移動数
                        ' Closing the application stops the animation at once and returns False.
                        If gmアプリ終了する Then Return False
                        pctCard00.SetBounds(arcurrent(0, i), arpct(0, i), _
                                            0, 0, System.Windows.Forms.BoundsSpecified.Location)
                        pctCard01.SetBounds(arcurrent(1, i), arpct(1, i), _
                                            0, 0, System.Windows.Forms.BoundsSpecified.Location)

                        Call pctCard00.Refresh()
                        Call pctCard01.Refresh()
                        gggint = Ⅹ数値計算時間稼ぎ(w150m秒間のカウント)
                        Call Sleep(0)

                    Next

                    pctCard00.Visible = False
                    pctCard01.Visible = False
                End If
                ' The game-end check runs only after a matched pair.
                wGameEnd = zz残りカードがない()
                If wGameEnd Then
                    pctCard00.Visible = False
                    pctCard01.Visible = False

                    Call frmMain.Refresh()

                    DoeventCall = True
                    Application.DoEvents()
                    DoeventCall = False

                    Dim wSound As String
                    ' The hit sound for the last pair plays here; the pick path skips it when the
                    ' last two cards match, so it sounds once.
                    If pサウンドを鳴らす Then
                        wSound = pサウンドあたり
                        gggbol = イベントgAppEventMaker.MakeEventサウンドファイルの実行を開始します(wSound)
                        gggbol = Ⅹサウンドを鳴らす(wSound, 2, True, True)
                    End If
                    ' The end of the game is handed to the form's timer by name.
                    frmMain.TimEventOnStr = "フォームマウスイベント処理_GameEnd"
                    frmMain.TimEventOn.Enabled = True
                    gggbol = frmMain.aaTimカード型変更_EnabledSet(False)
                    gggbol = frmMain.ゲームデーター表示(2, p現在のカード枚数, pカード枚数_現在の残り枚数())

                End If

            Else
                ' A mismatch puts both cards back on the board and invalidates their regions so
                ' the form repaints them.
                mカード配列(mヒットカード0).DoDraw = True
                mカード配列(mヒットカード1).DoDraw = True
                gggint = InvalidateRgn(frmMain.Handle.ToInt32, mカード配列(mヒットカード0).RGN本体, 0)
                gggint = InvalidateRgn(frmMain.Handle.ToInt32, mカード配列(mヒットカード1).RGN本体, 0)
                pctCard00.Visible = False
                pctCard01.Visible = False
            End If
            mヒットカード0 = 0
            mヒットカード1 = 0

        ElseIf X > 0 And Y > 0 Then     '初回のヒット⇒カードの描画を実行
            ' Scans from the end of m描画検査配列, so the later card wins where cards overlap. Removed
            ' and already-picked cards are skipped, and only the first hit is taken.
            For i = wMaxCard0 To 1 Step -1
                Index = m描画検査配列(i)
                Dim wHitPct As System.Windows.Forms.PictureBox
                With mカード配列(Index)
                    If .当り削除ずみ = False And mヒットカード0 <> Index And mヒットカード1 <> Index AndAlso PtInRegion(.RGN本体, X, Y) Then
                        ' The first hit fills slot 0 and shows in pctCard00; the second fills slot
                        ' 1 and shows in pctCard01.
                        If mヒットカード0 = 0 Then
                            mヒットカード0 = Index
                            wHitPct = pctCard00
                        Else
                            mヒットカード1 = Index
                            wHitPct = pctCard01
                        End If
                        Call zzヒットカード描画実行(Index, wHitPct)
                        Exit For
                    End If

                End With
            Next

            If mヒットカード0 <> 0 And mヒットカード1 <> 0 Then
                Dim wCardSoundID As Boolean = zzカード一致チェック()
                ' A sound plays for each pair except a match with only two cards left, whose sound
                ' comes from the game-end path.
                If pサウンドを鳴らす AndAlso Not (wCardSoundID And aa残りカード枚数() = 2) Then
                    Dim wSound As String
                    wSound = IIf(wCardSoundID, pサウンドあたり, pサウンドハズレ)
                    gggbol = イベントgAppEventMaker.MakeEventサウンドファイルの実行を開始します(wSound)
                    gggbol = Ⅹサウンドを鳴らす(wSound, 1, False, True)
                End If
                ' A match starts a ring effect between the two overlay boxes' centres, moved into
                ' main-picture coordinates by subtracting the menu height.
                If wCardSoundID Then
                    Dim wRingColor As Integer = mカード配列(mヒットカード0).背景色
                    Call frmMain.pctメイン.Refresh()        '今までの描画をクリア
                    gggbol = frmMain.DoRingShowStart(frmMain.pctメイン, 2, _
                            frmMain.timTimer, aaggControlCenterX(pctCard00, 0), aaggControlCenterY(pctCard00, 0) - frmMain.mMenuHight, _
                            wRingColor, aaggControlCenterX(pctCard01, 0), aaggControlCenterY(pctCard01, 0) - frmMain.mMenuHight, _
                            -1, -10000, -10000, -1)

                End If
            End If
        End If
        ' Clears the busy flags on every path that reaches the end.
        gmゲーム実行中_in_MouseEvent = False                    'スレッドのリントン解除
        gmゲーム実行中_in_MouseUp_処理中 = False
        Return True
    End Function
    ''' <summary>
    ''' Fills row CDID of the two position arrays with a straight path of MVDTmax steps from the
    ''' card's top-left corner to (xx1, yy1). It writes indexes 1 to MVDTmax and shifts every Y down
    ''' by the menu height. The arrays are reference types, so the caller sees the writes despite
    ''' ByVal. E.g. x from 100 to 800 in 70 steps gives 110, 120 and so on up to 800.
    ''' </summary>
    Private Function aaフォームマウスイベント処理_SUB_Hit2CardMoveDataAryMake(ByVal HitID As Integer, _
            ByVal oMVDTxx(,) As Integer, ByVal oMVDTyy(,) As Integer, ByVal MVDTmax As Integer, ByVal CDID As Integer, _
            ByVal xx1 As Integer, ByVal yy1 As Integer) As Boolean
        Dim wMnHt As Single = frmMain.mMenuHight
        Dim wCardX As Single = mカード配列(HitID).実寸領域.lll
        Dim wCardY As Single = mカード配列(HitID).実寸領域.ttt
        ' An MVDTmax of 0 gives a zero Single divisor, but then the loop writes nothing.
        Dim wDevider As Single = MVDTmax
        Dim wDx As Single = (xx1 - wCardX) / wDevider
        Dim wDy As Single = (yy1 - wCardY) / wDevider
        Dim i As Integer
        For i = 1 To MVDTmax
            oMVDTxx(CDID, i) = wCardX + wDx * i
            oMVDTyy(CDID, i) = wCardY + wDy * i + wMnHt
        Next

        Return True
    End Function


    ''' <summary>
    ''' Moves HitID to the last of the first o現在のカード枚数 slots of m描画検査配列 and shifts the entries after
    ''' it down one, keeping their order. E.g. 5, 2, 7, 3 with HitID 2 becomes 5, 7, 3, 2. An id not
    ''' in the list leaves it unchanged.
    ''' </summary>
    Private Function aaフォームマウスイベント処理_SUB_AryItemShiftDown(ByVal o現在のカード枚数 As Integer, ByVal HitID As Integer) As Boolean

        Dim i As Integer, I2 As Integer

        For i = 1 To o現在のカード枚数
            If m描画検査配列(i) = HitID Then
                For I2 = i + 1 To o現在のカード枚数
                    m描画検査配列(I2 - 1) = m描画検査配列(I2)
                Next
                m描画検査配列(o現在のカード枚数) = HitID
                Exit For
            End If

        Next
        Return True
    End Function

End Class
