' Draws game cards as GDI bitmaps. zzmm現在のカードを描画 shows one card from mmSD in the current-card
' picture box, resizing the box around its old centre and combining the card's two-part bitmap
' into the picture's image. zzmm移動描画用のBMPを描画 first renders a card's content into HDCTMP with
' m文字画像用BMP selected. It then builds up to three masked bitmaps from that content: the normal one,
' a zoomed one and, for small cards, a minimum-size moving one. Each bitmap keeps its mask in the
' left half and its image in the right half, so the card can later be drawn with two blits. Both
' routines borrow the shared DC ghDC2 and put back the object they replaced in it.
Partial Public Class 五clsUrouroPoipoiZoom

    ''' <summary>
    ''' cg and ch keep the card index and width from the last draw, so a call that passes Index 0
    ''' redraws the same card.
    ''' </summary>
    Private cg As Integer
    Private ch As Integer

    Friend Function aa現在のカードを描画() As Boolean
        Return zzmm現在のカードを描画()
    End Function
    Private Function zzmm現在のカードを描画(Optional ByRef Index As Integer = 0 _
                            , Optional ByRef d全画幅 As Integer = 0) As Boolean
        With frmMain.pct現在のカード
            ' Index 0 means "no card given", so the stored card and width are reused. aa現在のカードを描画
            ' always passes nothing and so always redraws the last card.
            If Index = 0 Then Index = cg : d全画幅 = ch
            ' The box is made 30 pixels larger than the card bitmap in each direction, which
            ' leaves a 15-pixel margin on every side.
            Dim pctW As Integer = mmSD(Index).bmpWD + 30
            Dim pctH As Integer = mmSD(Index).bmpHT + 30
            With frmMain.pct現在のカード
                ' The box is resized around its old centre. For example, Left 100 and Width 200
                ' with a new width of 130 give Left 100 + 70 \ 2 = 135.
                .SetBounds(.Left + (.Width - pctW) \ 2, .Top + (.Height - pctH) \ 2, pctW, pctH)
            End With
            frmMain.p現在のカードボックスの位置を設定()


            ' The whole image is first filled with the configured background colour, so nothing
            ' from a larger earlier card is left behind.
            Dim g As Graphics = Graphics.FromImage(.Image)
            If Not g Is Nothing Then
                Dim br As New SolidBrush(ⅩColor構造体_from_色値(Ⅹ色LONG値(frmMain.p配色データー背景色pct現在のカード)))
                If Not br Is Nothing Then
                    g.FillRectangle(br, 0, 0, .Image.Width, .Image.Height)
                    br.Dispose()
                End If

                Dim HDCTMP As Integer = GetDC(.Image)
                If Not HDCTMP = 0 Then

                    Dim szik As Integer

                    With mmSD(Index)
                        ' The previous object of ghDC2 is kept in szik and selected back after the
                        ' blits, because ghDC2 is shared with the other drawing code.
                        szik = SelectObject(ghDC2, .bmp)
                        If Not szik = 0 Then

                            ' These are offsets that centre the card in the client area. A client
                            ' width of 160 with bmpWD 130 gives (160 - 130) \ 2 = 15.
                            pctW = frmMain.pct現在のカード.ClientRectangle.Width - .bmpWD
                            pctH = frmMain.pct現在のカード.ClientRectangle.Height - .bmpHT
                            pctW \= 2
                            pctH \= 2

                            ' The left half of the card bitmap, at source x 0, is merged with OR
                            ' (SRCPAINT). The half starting at x = bmpWD is then merged with AND
                            ' (SRCAND), the standard GDI raster codes. The card bitmap therefore
                            ' has to be at least twice bmpWD wide.
                            gggint = BitBlt(HDCTMP, pctW, pctH, .bmpWD, .bmpHT _
                                                                        , ghDC2, 0, 0, &HEE0086)
                            gggint = BitBlt(HDCTMP, pctW, pctH, .bmpWD, .bmpHT _
                                                                        , ghDC2, .bmpWD, 0, &H8800C6)

                            gggint = SelectObject(ghDC2, szik)
                        End If
                    End With

                    ReleaseDC(0, HDCTMP)
                End If

                g.Dispose()
            End If
            .Refresh()
            ' The index and width are stored only after drawing, so they always name the card that
            ' is currently shown.
            cg = Index : ch = d全画幅
            .Visible = True
        End With
        Return True
    End Function
    ''' <summary>
    ''' The loop's result is discarded and the function returns 1 whatever the window size; only the
    ''' time spent in the loop depends on the window area.
    ''' </summary>
    Private Function zzスピード調整ダミー計算_画面サイズの大小に合わせて() As Integer
        ' This is the ratio of the full HD area to the window area. A 960x540 window gives d = 4,
        ' which is above 1.5, so the loop runs 4^4 = 256 times. A zero area gives Infinity, and
        ' the loop is then skipped. It is also skipped once d passes about 215.
        Dim d As Double = 1920 * 1080 / mm現在のウインドウ面積
        If d > cズームサイズ倍数MAX Then
            d = d * d * d * d
            If d > Integer.MaxValue Then d = 0
            For i As Integer = 1 To CInt(d)
                d = i * 1.123456 / 3.2598 * 1.55897 / 300.256 * 987.268 / 5698.2358 / 0.236598 * 0.45698 / 1.2356 / 2.36598 * 123.698 / 123.59874
            Next
        End If

        Return 1
    End Function
    ''' <summary>
    ''' Only sets the shared stop flag. There is no Return, so the result is the default False.
    ''' </summary>
    Friend Function aaゲームの停止() As Boolean
        mmゲームを停止する = True
    End Function

    Private Function zzmm移動描画用のBMPを描画(ByRef SD As 円弧移動ウロウロ _
                             , ByRef r文字描画のRECT As RECT _
                             , ByVal HDCTMP As Integer _
                             , ByVal dPRE画幅 As Integer, ByVal dPRE画高 As Integer _
                             , ByVal dPRE画幅オリジナル As Integer, ByVal dPRE画高オリジナル As Integer _
                            ) As Boolean

        If HDCTMP = 0 Then Return False
        If m文字画像用BMP = 0 Then Return False

        With SD
            ' The moving regions and bitmap from an earlier call are always deleted. They are
            ' created again below only when the card is smaller than the quality minimum.
            If Not .移動RGN描画 = 0 Then gggint = DeleteObject(.移動RGN描画)
            .移動RGN描画 = 0
            If Not .移動RGN外枠 = 0 Then gggint = DeleteObject(.移動RGN外枠)
            .移動RGN外枠 = 0
            If Not .移動bmp = 0 Then gggint = DeleteObject(.移動bmp)
            .移動bmp = 0

            If .RGN描画 = 0 Then Return False

            Dim szBMP As Integer
            Dim ss As String
            Dim 描画完了 As Boolean
            Dim x0 As Integer, y0 As Integer
            Dim xPRE As Integer, yPRE As Integer

            Dim 枠幅実寸 As Integer, Brsh枠 As Integer, Brsh枠2 As Integer
            Dim X方向座標 As Integer, Y方向座標 As Integer

            ' When either size is 0, both values are measured from RGN描画 instead.
            If dPRE画幅 = 0 Or dPRE画高 = 0 Then
                If Not Ⅹリージョンの位置とサイズ(.RGN描画, xPRE, yPRE, dPRE画幅, dPRE画高, 0, 0) Then Return False
            End If

            ' A card narrower than the minimum gets a square moving region at the minimum size,
            ' plus a frame region. These are what later build .移動bmp.
            If dPRE画幅 < cヒットカード移動描画の品質確保の最小サイズ Then
                dPRE画幅 = cヒットカード移動描画の品質確保の最小サイズ
                dPRE画高 = cヒットカード移動描画の品質確保の最小サイズ

                gggbol = aaゲームカード型リージョンを作る(False, .カード型, dPRE画幅, dPRE画高, .移動RGN描画 _
                                                            , .移動RGN外枠 _
                                                            , .カード型倍数, .枠幅実寸, Brsh枠, Brsh枠2)
            End If


            ' The text bitmap is selected into HDCTMP so the content can be rendered into it. The
            ' previous object is restored at the end, including on the paths that fail after this
            ' point.
            szBMP = SelectObject(HDCTMP, m文字画像用BMP)
            If szBMP = 0 Then Return False

            描画完了 = False

            ss = ""

            If Not .RGN描画 = 0 Then
                ' The basic mode chooses which of the card's strings is drawn. Any other mode
                ' leaves ss empty.
                Select Case frmMain.p基本モード
                Case 1 : ss = .ミックス
                Case 2 : ss = .文字がな
                Case 3 : ss = .文字漢字
                Case 4 : ss = .文字英字
                Case 5 : ss = .ナンバー
                Case 6 : ss = .記号
                Case 7 : ss = .アイコン
                Case 8 : ss = .いろイロ

                Case Else
                End Select

                Dim W As Integer = ⅩRect幅(r文字描画のRECT)
                Dim H As Integer = ⅩRect高(r文字描画のRECT)


                Dim 角度30度 As Integer

                ' Val reads the number at the start of ss, so for example "12" followed by the
                ' marker fills the rect with colour value 12.
                If InStr(ss, cAddChkStr星星) > 0 Then
                    Call ⅩRectDraw(HDCTMP, r文字描画のRECT, CInt(Val(ss)), 0, 0, 0, 0, False)
                ElseIf InStr(ss, cAddChkStr四角) > 0 Then
                    Dim a画幅 As Integer = 128
                    Call SetStretchBltMode(HDCTMP, 3)

                    Call PatBlt(HDCTMP, 0, 0, W, H, &HFF0062)

                    ' The icon number is clamped into 1..mListMax before it indexes mLists.
                    Dim ans As Integer = Ⅹ数値範囲Int(1, mListMax, CInt(Val(ss)))

                    Dim hIconBmp As Object = frmMain.mmpctICON_GDIBMP
                    If hIconBmp <> 0 Then
                        Dim szBMP2 As Integer = SelectObject(ghDC2, CInt(hIconBmp))

                        gggint = StretchBlt(HDCTMP, (W - a画幅) \ 2, (H - a画幅) \ 2, a画幅, a画幅 _
                                                                , ghDC2 _
                                                                , mLists(ans).lll, mLists(ans).ttt, 32, 32 _
                                                                , &HCC0020)

                        gggint = SelectObject(ghDC2, szBMP2)
                    End If

                Else
                    Call ⅩRectDraw(HDCTMP, r文字描画のRECT, .背景色, 0, 0, 0, 0, False)

                    Dim FontId As Integer

                    角度30度 = InStr(ss, cAddChkStr米米)
                    If 角度30度 > 0 Then
                        ss = Left(ss, 角度30度 - 1)
                        FontId = m文字用フォントGDI数字用
                    Else
                        FontId = m文字用フォントGDI文字用
                    End If

                    Dim C色 As Integer
                    ' The counter is incremented first, so the colours cycle through indexes 2, 3,
                    ' 4, 5, 1, … starting from a count of 0.
                    If frmMain.p基本モード = 6 Then    '   記号クラッカーズ
                        mm文字色Count += 1
                        C色 = mm文字色(1 + mm文字色Count Mod 5)
                    Else    '   それ以外
                        C色 = .文字色
                    End If
                    gggbol = Ⅹフォント描画_FromGDI(HDCTMP, FontId, r文字描画のRECT, ss _
                                                        , C色)

                End If

                If Ⅹリージョンの位置とサイズ(.RGN描画, x0, y0, X方向座標, Y方向座標, 1, 1) Then
                    Dim Bmp As Integer

                    ' The old .bmp is replaced only when the new bitmap has been created, so a
                    ' failed allocation keeps the previous image.
                    Bmp = ⅩBmpMakeMaskBackColorSet(ghDC2, X方向座標, Y方向座標)
                    If Not Bmp = 0 Then

                        If Not .bmp = 0 Then gggint = DeleteObject(.bmp) : .bmp = 0
                        .bmp = Bmp : .bmpWD = X方向座標 : .bmpHT = Y方向座標

                        ' The mask is drawn at x 0. The region is then shifted right by bmpWD so
                        ' that the stretched image lands in the right half. It is shifted back
                        ' afterwards because the regions stay in SD and are reused by later calls.
                        gggbol = ⅩBmpDrawMakeMask(ghDC2, .bmp, .RGN描画, 0, 0, True)
                        gggint = OffsetRgn(.RGN描画, .bmpWD, 0) '   座標を合わせる
                        If Not .RGN外枠 = 0 Then gggint = OffsetRgn(.RGN外枠, .bmpWD, 0)

                        枠幅実寸 = pカードサイズ枠の太さ_描画用実寸_現在(.bmpWD, .bmpHT)

                        gggbol = ⅩBmpDrawStretchBlt(ghDC2, .bmp, .RGN描画 _
                                        , .RGN外枠, .bmpWD, 0, .bmpWD, .bmpHT _
                                        , HDCTMP, 0, 0, W, H _
                                        , .Brsh枠, 枠幅実寸, mmBrsh黒色線, 1)

                        gggint = OffsetRgn(.RGN描画, -.bmpWD, 0)
                        If Not .RGN外枠 = 0 Then gggint = OffsetRgn(.RGN外枠, -.bmpWD, 0)

                        描画完了 = True

                        If Not .ズームbmp = 0 Then gggint = DeleteObject(.ズームbmp) : .ズームbmp = 0

                        ' When the original size was not passed in, it is measured from the
                        ' drawing region.
                        If dPRE画幅オリジナル = 0 Then
                            gggbol = Ⅹリージョンの位置とサイズ(.RGN描画, x0, y0, dPRE画幅オリジナル, dPRE画高オリジナル, 0, 0)
                        End If

                        ' The zoom bitmap is built at the original size times the maximum zoom
                        ' factor, rounded by CInt.
                        Dim DW As Integer = CInt(dPRE画幅オリジナル * cズームサイズ倍数MAX)
                        Dim DH As Integer = CInt(dPRE画高オリジナル * cズームサイズ倍数MAX)

                        Dim z描画RGN As Integer, z外枠RGN As Integer
                        Dim zBrsh枠 As Integer, zBrsh枠2 As Integer

                        ' The zoom regions are temporary. They are deleted after this block
                        ' whether or not the region creation or the bitmap allocation succeeded.
                        If aaゲームカード型リージョンを作る(False, .カード型, DW, DH _
                                                           , z描画RGN, z外枠RGN _
                                                           , .カード型倍数, .枠幅実寸, zBrsh枠, zBrsh枠2) Then
                            ' DW and DH are overwritten here with the size measured from the new
                            ' region.
                            gggbol = Ⅹリージョンの位置とサイズ(z描画RGN, x0, y0, DW, DH, 1, 1)

                            Dim Bmp2 As Integer
                            Bmp2 = ⅩBmpMakeMaskBackColorSet(ghDC2, DW, DH)
                            If Not Bmp2 = 0 Then

                                .ズームbmp = Bmp2
                                .ズームbmpWD = DW
                                .ズームbmpHT = DH
                                gggbol = ⅩBmpDrawMakeMask(ghDC2, .ズームbmp, z描画RGN, 0, 0, True)
                                gggint = OffsetRgn(z描画RGN, .ズームbmpWD, 0)
                                If Not z外枠RGN = 0 Then gggint = OffsetRgn(z外枠RGN, .ズームbmpWD, 0)

                                枠幅実寸 = pカードサイズ枠の太さ_描画用実寸_現在(.ズームbmpWD, .ズームbmpHT)

                                gggbol = ⅩBmpDrawStretchBlt(ghDC2, .ズームbmp, z描画RGN _
                                                , z外枠RGN, .ズームbmpWD, 0, .ズームbmpWD, .ズームbmpHT _
                                                , HDCTMP, 0, 0, W, H _
                                                , .Brsh枠, 枠幅実寸, mmBrsh黒色線, 1)
                            End If
                        End If
                        If z描画RGN Then gggint = DeleteObject(z描画RGN) : z描画RGN = 0
                        If z外枠RGN Then gggint = DeleteObject(z外枠RGN) : z外枠RGN = 0

                        ' When no moving region exists, this block only runs the deletes, which do
                        ' nothing. Otherwise its size is measured first, and .移動bmp is built the
                        ' same way as .bmp.
                        If .移動RGN描画 = 0 OrElse Ⅹリージョンの位置とサイズ(.移動RGN描画, x0, y0, X方向座標, Y方向座標, 1, 1) Then
                            If Not .移動RGN描画 = 0 Then
                                Bmp = ⅩBmpMakeMaskBackColorSet(ghDC2, X方向座標, Y方向座標)
                                If Not Bmp = 0 Then

                                    If Not .移動bmp = 0 Then gggint = DeleteObject(.移動bmp) : .移動bmp = 0
                                    .移動bmp = Bmp : .移動bmpWD = X方向座標 : .移動bmpHT = Y方向座標

                                    gggbol = ⅩBmpDrawMakeMask(ghDC2, .移動bmp, .移動RGN描画, 0, 0, True)
                                    gggint = OffsetRgn(.移動RGN描画, .移動bmpWD, 0) '   座標を合わせる
                                    If Not .移動RGN外枠 = 0 Then gggint = OffsetRgn(.移動RGN外枠, .移動bmpWD, 0)

                                    枠幅実寸 = pカードサイズ枠の太さ_描画用実寸_現在(.移動bmpWD, .移動bmpHT)

                                    gggbol = ⅩBmpDrawStretchBlt(ghDC2, .移動bmp, .移動RGN描画 _
                                                    , .移動RGN外枠, .移動bmpWD, 0, .移動bmpWD, .移動bmpHT _
                                                    , HDCTMP, 0, 0, W, H _
                                                    , .Brsh枠, 枠幅実寸, mmBrsh黒色線, 1)

                                    gggint = OffsetRgn(.移動RGN描画, -.移動bmpWD, 0)
                                    If Not .移動RGN外枠 = 0 Then gggint = OffsetRgn(.移動RGN外枠, -.移動bmpWD, 0)

                                    描画完了 = True
                                End If
                            End If


                            ' The moving regions live only within this call, while .移動bmp stays in
                            ' SD.
                            If Not .移動RGN描画 = 0 Then gggint = DeleteObject(.移動RGN描画) : .移動RGN描画 = 0
                            If Not .移動RGN外枠 = 0 Then gggint = DeleteObject(.移動RGN外枠) : .移動RGN外枠 = 0
                        End If
                    End If
                End If
            End If
            If Not szBMP = 0 Then gggint = SelectObject(HDCTMP, szBMP)

            ' True once .bmp or .移動bmp has been drawn. A failed zoom bitmap does not change the
            ' result.
            Return 描画完了
        End With
    End Function


End Class
