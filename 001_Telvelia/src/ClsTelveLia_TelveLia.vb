' Card-matching logic, card animation and background drawing for a pair-matching game. Two cards
' match when one is odd and the other is one higher. A matched pair is animated with Win32 GDI in
' three steps: zz当りカードの移動操作 builds a masked sprite for each card (op -1), plans its 500-step path
' (op 0), draws one frame per op 1 call and frees the sprite (op -2). The background-image helpers
' keep the main picture box, the original image and a brightness-adjusted copy in step. Static
' locals skip rebuilds when the file name and window size are unchanged.
Imports System.Math
Imports System.Drawing.Graphics
Imports System.Drawing.Drawing2D.LinearGradientBrush

Partial Public Class ClsTelveLia

    ''' <summary>
    ''' Returns False when both hit slots are still 0; otherwise True only when the two cards form
    ''' an odd/even pair in either order.
    ''' </summary>
    Private Function zzカード一致チェック() As Boolean
        If mヒットカード0 = 0 And mヒットカード1 = 0 Then   '* 背景以外　＝　アタリ
            zzカード一致チェック = False
        Else
            ' And binds tighter than Or, so this is (A And B) Or (C And D): 3 and 4 give True, 4
            ' and 3 give True, 2 and 3 give False.
            Return ((mヒットカード0 Mod 2 = 1) And (mヒットカード1 = mヒットカード0 + 1) Or
                    (mヒットカード1 Mod 2 = 1) And (mヒットカード0 = mヒットカード1 + 1))
        End If
    End Function

    ''' <summary>
    ''' Frame thickness scales with the card's width plus height and is clamped to at least 1 pixel,
    ''' so very small cards still get a frame.
    ''' </summary>
    Private Function zz外枠幅実寸() As Integer
        Return Max(1, CInt((mカードのサイズ幅 + mカードのサイズ高) * c外枠幅実寸倍数))
    End Function

    Private Function zz残りカードがない() As Boolean
        Return aa残りカード枚数() = 0
    End Function

    ''' <summary>
    ''' Counts cards 1 through p現在のカード枚数 whose removed-after-hit flag is off; slot 0 of mカード配列 is
    ''' never examined, and zz残りカード がない relies on a count of 0.
    ''' </summary>
    Friend Function aa残りカード枚数() As Integer
        aa残りカード枚数 = 0
        For i1 = 1 To p現在のカード枚数
            If Not mカード配列(i1).当り削除ずみ Then aa残りカード枚数 += 1
        Next i1
    End Function

    ''' <summary>
    ''' Dispatches on op. -1 builds SD.bmp, -2 frees it, 0 plans SD's path and zoom, and 1 draws the
    ''' next frame for both entries of SDARY. The result is 1 on success, 0 on failure or finished,
    ''' and 99999 when the frame falls entirely outside the main window.
    ''' </summary>
    Private Function zz当りカードの移動操作(ByVal op As Integer,
                    ByVal p移動カードのズーム変形_ModeCount As Integer,
                    ByRef SDARY() As 円弧移動ウロウロKana, ByRef SD As 円弧移動ウロウロKana,
                    ByVal フレームHDC As Integer, ByVal 集合場所X As Integer, ByVal 集合場所Y As Integer,
                    ByVal LeftX As Integer, ByVal TopY As Integer, ByVal 全画幅 As Integer, ByVal 全画高 As Integer,
                    ByVal pctカード As PictureBox,
                    ByVal カードーデーター As typeカードーデーター, ByVal BmpMM As Integer, ByVal BmpSS As Integer) As Integer
        Dim XC As Integer
        Dim RC As Boolean
        Dim BmpMask1 As Integer
        Dim BmpMask0 As Integer
        Dim BmpOld1 As Integer
        Dim hOldObjBmp2 As Integer
        Dim OldObjBmp1 As Integer
        Const clOpBitBltCopy = 13369376 '&HCC0020
        Const clOpBitBltSrcAnd = &H8800C6
        Const clOpBitBltSrcPaint = &HEE0086
        Const clCOLORONCOLOR = 3
        Dim sLINcnt As Integer
        Dim sLENcnt As Single
        Dim PCTX As Single
        Dim PCTY As Single
        Dim sPitcntZOOM As Single
        Dim PPa As Integer
        Dim bbMAX_ZIGZAG As Single
        Dim IdxCntZ As Integer
        Dim 操作 As Integer
        Const cl速度 = 500
        Dim bbMAX As Integer
        ' Per-card dirty rectangles for the current frame, one for SDARY(0) and one for SDARY(1).
        Dim rcWANA(1) As RECT
        Dim rcWANA相交 As RECT
        Dim rcWANA相交ok As Boolean

        操作 = op

        Select Case 操作
            ' Sprite build: SD.bmp's left part receives a mask drawn from the card's body region,
            ' and the card image is stretched in at x = bmpWD, clipped by the same region.
            Case -1
                If pctカード Is Nothing Then
                    Return 0
                Else
                    RC = False
                    pctカード.Refresh()
                    SD.bmp = 0
                    SD.bmpWD = pctカード.ClientRectangle.Width
                    SD.bmpHT = pctカード.ClientRectangle.Height
                    ' A copy of the region is used because it is moved with OffsetRgn below and
                    ' deleted at the end of this step.
                    BmpMask0 = Ⅹリージョンcopy(カードーデーター.RGN本体, True)
                    If BmpMask0 Then
                        BmpMask1 = ⅩBmpMakeMaskBackColorSet(ghDC1, SD.bmpWD, SD.bmpHT)
                        If BmpMask1 Then
                            SD.bmp = BmpMask1
                            gggint = ⅩBmpDrawMakeMask(ghDC1, SD.bmp, BmpMask0, 0, 0, True)

                            BmpOld1 = ⅩBmpMakeFromImage(pctカード.Image)
                            If BmpOld1 Then
                                OldObjBmp1 = SelectObject(ghDC2, BmpOld1)
                                If OldObjBmp1 Then
                                    ' Shifting the region right by one card width clips the image
                                    ' copy into the right half of SD.bmp.
                                    gggint = OffsetRgn(BmpMask0, SD.bmpWD, 0)

                                    RC = ⅩBmpDrawStretchBlt(ghDC1, SD.bmp, BmpMask0, 0, SD.bmpWD, 0, SD.bmpWD, SD.bmpHT,
                                                     ghDC2, 0, 0, SD.bmpWD, SD.bmpHT, 0, 0, 0, 0)
                                    gggint = SelectObject(ghDC2, OldObjBmp1)
                                End If
                                DeleteObject(BmpOld1)
                            End If
                        End If
                        ' The temporary region and image bitmap are released here, but SD.bmp is
                        ' kept until op -2.
                        DeleteObject(BmpMask0)
                    End If

                    If Not RC Then
                        MsgBox("zz新しい移動描画のデーターを作る() でエラーが発生。" & gggCR2 & "このアプリケーションを終了してください。")
                    End If
                    ' RC stays False if any GDI step failed, which also triggers the message box
                    ' above.
                    Return IIf(RC, 1, 0)
                End If

            ' Deletes the sprite bitmap and shrinks the path, zoom and rectangle arrays to a
            ' single element so SD can be rebuilt by ops -1 and 0.
            Case -2
                If pctカード Is Nothing Then
                    Return 0
                Else
                    If SD.bmp Then DeleteObject(SD.bmp)
                    SD.bmp = 0
                    ReDim SD.移動ARY(0)
                    ReDim SD.移動ズーム(0)
                    ReDim SD.描画rect(0)
                    Return 1
                End If

            ' Plans the route from (LeftX, TopY) to the gathering point in cl速度 equal steps.
            Case 0
                bbMAX = cl速度
                PCTX = 集合場所X - LeftX
                PCTY = 集合場所Y - TopY
                ' A negative X target (else a negative Y target) is shifted by half the card size
                ' so the card ends centred on that edge; only one axis is adjusted.
                If 集合場所X < 0 Then
                    PCTX = PCTX - SD.bmpWD \ 2
                ElseIf 集合場所Y < 0 Then    '** 表示位置にあるカードは、残しても良い
                    PCTY = PCTY - SD.bmpHT \ 2
                End If
                ' Per-step delta, e.g. LeftX 100 and target 600 give 1.0 per step, so point 2 is
                ' 102 and point 500 is 600.
                PCTX = PCTX / bbMAX
                PCTY = PCTY / bbMAX

                ReDim SD.移動ARY(bbMAX)
                ' Point 1 is the exact start, points 2 to 500 follow start + delta × index, and
                ' element 0 is unused.
                SD.移動ARY(1).X = LeftX
                SD.移動ARY(1).Y = TopY
                With SD
                    For PPa = 2 To bbMAX
                        .移動ARY(PPa).X = LeftX + PCTX * PPa
                        .移動ARY(PPa).Y = TopY + PCTY * PPa
                    Next
                End With
                ReDim Preserve SD.移動ARY(bbMAX)
                ReDim SD.移動ズーム(bbMAX)
                ReDim SD.描画rect(bbMAX)

                ' Z is a random value in [1, 3), and the pitch 6.28 × Z / 500 gives about Z sine
                ' cycles over the whole path.
                bbMAX_ZIGZAG = (Rnd() * 2 + 1)   '1～3回  zigzag内１往復
                sPitcntZOOM = (bbMAX / bbMAX_ZIGZAG) '１往復あたりのピッチ
                sPitcntZOOM = 6.28 / sPitcntZOOM   '台形波のそのままcos値にかけて０～１の周期になる（ 1往復cos 一昼夜周期）


                '** 集合場所へのルート
                With SD
                    ' Mode 3 takes the caller's per-card mode count; any other value is used as
                    ' is, and the local 操作 is reused to hold it.
                    Select Case p移動カードのズーム変形
                        Case 3
                            操作 = p移動カードのズーム変形_ModeCount
                        Case Else
                            操作 = p移動カードのズーム変形
                    End Select
                    For PPa = 1 To bbMAX
                        If PPa = 1 Then
                            .移動ズーム(PPa) = 1
                        Else
                            ' Zoom stays within 0.5 to 1.5; with Z = 2 the pitch is about 0.0251,
                            ' so step 63 gives sin ≈ 1 and zoom ≈ 1.5.
                            .移動ズーム(PPa) = 1 + Sin(PPa * sPitcntZOOM) * 0.5
                        End If
                        .描画rect(PPa).lll = .移動ARY(PPa).X
                        .描画rect(PPa).ttt = .移動ARY(PPa).Y
                        ' Mode 0 scales only the width, mode 1 only the height, and any other mode
                        ' both. Growth is from the top-left corner because only the right and
                        ' bottom edges are scaled.
                        If 操作 = 0 Then  '拡大
                            .描画rect(PPa).rrr = .描画rect(PPa).lll + .bmpWD * .移動ズーム(PPa)
                            .描画rect(PPa).bbb = .描画rect(PPa).ttt + .bmpHT
                        ElseIf 操作 = 1 Then  '拡大
                            .描画rect(PPa).rrr = .描画rect(PPa).lll + .bmpWD
                            .描画rect(PPa).bbb = .描画rect(PPa).ttt + .bmpHT * .移動ズーム(PPa)
                        Else
                            .描画rect(PPa).rrr = .描画rect(PPa).lll + .bmpWD * .移動ズーム(PPa)
                            .描画rect(PPa).bbb = .描画rect(PPa).ttt + .bmpHT * .移動ズーム(PPa)
                        End If
                    Next
                End With
                Return 1

            ' Draws one frame for both cards, using BmpSS as the work bitmap and BmpMM as its
            ' companion; both handles must be nonzero.
            Case 1
                If BmpMM = 0 Or BmpSS = 0 Then Return 0

                bbMAX = UBound(SDARY(0).移動ARY)

                ' Both cards advance on SDARY(0)'s index, so a negative index or one already at
                ' the last point returns 0 and ends the animation.
                If SDARY(0).移動IDX < 0 Or SDARY(0).移動IDX >= bbMAX Then Return 0


                    ' The index advances before the visibility test, so off-screen frames are
                    ' still consumed.
                    SDARY(0).移動IDX += 1
                    sLINcnt = CInt(SDARY(0).移動IDX)

                    For IdxCntZ = 0 To 1
                        With SDARY(IdxCntZ)
                            ' From step 2 onward, each card's dirty rectangle is the union of its
                            ' previous and current rectangles so the old position is repainted
                            ' too.
                            If sLINcnt = 1 Then
                                gggint = CopyRect(rcWANA(IdxCntZ), .描画rect(sLINcnt))
                            Else
                                gggint = UnionRect(rcWANA(IdxCntZ), .描画rect(sLINcnt), .描画rect(sLINcnt - 1))
                            End If
                        End With
                    Next IdxCntZ

                    ' When the two dirty rectangles overlap, rcWANA相交 is overwritten with their
                    ' union so both cards are composited and blitted in one pass.
                    If IntersectRect(rcWANA相交, rcWANA(0), rcWANA(1)) Then
                        gggint = UnionRect(rcWANA相交, rcWANA(0), rcWANA(1))
                        rcWANA相交ok = True
                    Else
                        rcWANA相交ok = False
                    End If


                    Dim rcGAMEwin As RECT
                    rcGAMEwin.lll = 0
                    rcGAMEwin.ttt = 0
                    rcGAMEwin.rrr = frmMain.pctメイン.ClientSize.Width
                    rcGAMEwin.bbb = frmMain.pctメイン.ClientSize.Height
                    Dim rcGAME相交 As RECT
                    ' 99999 tells the caller that nothing of this frame lies in the main picture
                    ' box's client area.
                    If rcWANA相交ok And IntersectRect(rcGAME相交, rcWANA相交, rcGAMEwin) = 0 Then
                        '起点終点カードは見えない
                        Return 99999
                    ElseIf Not rcWANA相交ok And IntersectRect(rcGAME相交, rcWANA(0), rcGAMEwin) = 0 _
                                                And IntersectRect(rcGAME相交, rcWANA(1), rcGAMEwin) = 0 Then
                        Return 99999
                    End If
                    '但し、終点カードで表示に掛かる範囲が少しでもあれば操作する
                    If rcWANA相交ok Then
                        ' The combined dirty rectangle is prepared in BmpSS from BmpMM before the
                        ' cards are stretched on top.
                        gggint = ⅩBmpCopySelectRect(ghDC1, BmpSS, ghDC2, BmpMM, rcWANA相交)
                        OldObjBmp1 = SelectObject(ghDC1, BmpSS)
                        If OldObjBmp1 Then
                            For IdxCntZ = 0 To 1
                                With SDARY(IdxCntZ)
                                    hOldObjBmp2 = SelectObject(ghDC2, .bmp)
                                    If hOldObjBmp2 Then
                                        XC = .描画rect(sLINcnt).lll
                                        PCTY = .描画rect(sLINcnt).ttt
                                        sLENcnt = .描画rect(sLINcnt).rrr - XC
                                        PCTX = .描画rect(sLINcnt).bbb - PCTY
                                        ' COLORONCOLOR drops pixels when shrinking instead of
                                        ' blending them, keeping the mask edges hard.
                                        gggint = SetStretchBltMode(ghDC1, clCOLORONCOLOR)
                                        ' The left half of the sprite is combined with OR first
                                        ' and the right half with AND second, each stretched to
                                        ' the current zoomed rectangle.
                                        gggbol = StretchBlt(ghDC1, XC, PCTY, sLENcnt, PCTX, ghDC2, 0, 0, .bmpWD, .bmpHT, clOpBitBltSrcPaint)
                                        gggbol = StretchBlt(ghDC1, XC, PCTY, sLENcnt, PCTX, ghDC2, .bmpWD, 0, .bmpWD, .bmpHT, clOpBitBltSrcAnd)
                                        gggbol = SelectObject(ghDC2, hOldObjBmp2)
                                    End If
                                End With
                            Next IdxCntZ

                            '   maindcへ最終描画 rcWANA相交　上描く
                            gggbol = BitBlt(フレームHDC, rcWANA相交.lll, rcWANA相交.ttt, rcWANA相交.rrr - rcWANA相交.lll, rcWANA相交.bbb - rcWANA相交.ttt, ghDC1, rcWANA相交.lll, rcWANA相交.ttt, clOpBitBltCopy)

                            gggbol = SelectObject(ghDC1, OldObjBmp1)
                            ' Sleep(0) yields the rest of the time slice between frames.
                            Sleep(0)

                        End If
                    Else    '***rcWANA(0), rcWANA(1) 隅描画
                        ' For separate rectangles, each card is prepared, composited and blitted
                        ' on its own.
                        For IdxCntZ = 0 To 1
                            With SDARY(IdxCntZ)
                                gggint = ⅩBmpCopySelectRect(ghDC1, BmpSS, ghDC2, BmpMM, rcWANA(IdxCntZ))
                                XC = .描画rect(sLINcnt).lll
                                PCTY = .描画rect(sLINcnt).ttt
                                sLENcnt = .描画rect(sLINcnt).rrr - XC
                                PCTX = .描画rect(sLINcnt).bbb - PCTY
                                OldObjBmp1 = SelectObject(ghDC1, BmpSS)
                                If OldObjBmp1 Then
                                    hOldObjBmp2 = SelectObject(ghDC2, .bmp)
                                    If hOldObjBmp2 Then
                                        gggint = SetStretchBltMode(ghDC1, clCOLORONCOLOR)
                                        gggbol = StretchBlt(ghDC1, XC, PCTY, sLENcnt, PCTX, ghDC2, 0, 0, .bmpWD, .bmpHT, clOpBitBltSrcPaint)
                                        gggbol = StretchBlt(ghDC1, XC, PCTY, sLENcnt, PCTX, ghDC2, .bmpWD, 0, .bmpWD, .bmpHT, clOpBitBltSrcAnd)
                                        ' The blit area is widened by cUser1形 on every side around
                                        ' the dirty rectangle.
                                        XC = rcWANA(IdxCntZ).lll - cUser1形
                                        PCTY = rcWANA(IdxCntZ).ttt - cUser1形
                                        sLENcnt = rcWANA(IdxCntZ).rrr - rcWANA(IdxCntZ).lll + cUser1形 + cUser1形
                                        PCTX = rcWANA(IdxCntZ).bbb - rcWANA(IdxCntZ).ttt + cUser1形 + cUser1形
                                        gggbol = BitBlt(フレームHDC, XC, PCTY, sLENcnt, PCTX, ghDC1, XC, PCTY, clOpBitBltCopy)
                                        gggbol = SelectObject(ghDC2, hOldObjBmp2)
                                    End If
                                    gggbol = SelectObject(ghDC1, OldObjBmp1)
                                    Sleep(0)
                                End If
                            End With
                        Next IdxCntZ
                    End If

                    ' Reached after any drawing path, including when a SelectObject call failed
                    ' and nothing was drawn.
                    Return 1

        End Select

    End Function

    ''' <summary>
    ''' Loads the game image through the file dialog helper and stores copies as the current and
    ''' brightness-adjusted images. Then it resets the background switch counter and returns the
    ''' helper's list-selection result for the file name.
    ''' </summary>
    Private Function zzゲーム描画用ファイル新規設定(ByRef fom As frmMain, ByVal ファイル As String) As String
        Dim iRatio As Single
        Dim iCnt移動ズーム As Integer
        Dim 数値 As Image

        数値 = Nothing
        zzゲーム描画用ファイル新規設定 = DlgFileゲーム用.aa画像ファイルオープン_into_ImageBox_IfError_SetNextFile_自動的に(ファイル, 数値, iRatio, iCnt移動ズーム)
        gggbol = ⅩImage_Copy_or_Clone(mImg現在のゲーム用, 数値)
        gggbol = ⅩImage_Copy_or_Clone(mImg現在のゲーム用Gray, 数値)
        数値.Dispose()
        ' Rebuilds the adjusted copy from the freshly loaded image using the current brightness
        ' setting.
        gggbol = zz描画用グレー_pctCurFileGray_Make(mImg現在のゲーム用, mImg現在のゲーム用Gray)
        pゲーム背景画像の切り替え_カレントカウント = 0

        Return DlgFileゲーム用.aa画像ファイル新規設定後のリスト選択表示処理(zzゲーム描画用ファイル新規設定)
    End Function

    ''' <summary>
    ''' Returns False without changes when there is no source image. Otherwise it replaces the
    ''' caller's adjusted image with a clone of the source and rescales its pixel brightness by the
    ''' effective brightness factor.
    ''' </summary>
    Private Function zz描画用グレー_pctCurFileGray_Make(ByRef Img元画 As Image, ByRef Imgグレイ As Image) As Boolean
        Dim bmp As Bitmap
        Dim r As Single
        If Img元画 Is Nothing Then
            Return False
        ElseIf Imgグレイ Is Nothing = False Then
            Imgグレイ.Dispose()
        End If
        Imgグレイ = CType(Img元画.Clone, Image)
        bmp = CType(Imgグレイ, Bitmap)
        r = pゲーム背景の明るさ実効値(pゲーム背景の明るさ)
        Return ⅩBmpPctBox明るく暗くする_BitsByteAry(bmp, r)
    End Function

    ''' <summary>
    ''' Only acts when background-image display is off: fills the main picture box image with the
    ''' window colour and shows the box. It returns False when image display is on or no Graphics
    ''' object is obtained.
    ''' </summary>
    Private Function zz描画用_pctBoxs_セット背景色_pctメイン() As Boolean
        Dim gra As Graphics
        If pゲーム背景画像を表示BOOL Then Return False
        gra = Graphics.FromImage(frmMain.pctメイン.Image)
        If gra Is Nothing Then
            zz描画用_pctBoxs_セット背景色_pctメイン = False
        Else
            gra.Clear(ⅩColor構造体_from_色値(pゲーム配色ウインド))
            gra.Dispose()
            frmMain.pctメイン.Visible = True
            zz描画用_pctBoxs_セット背景色_pctメイン = True
        End If
    End Function

    ''' <summary>
    ''' Resizes the main picture box to the client area below the menu. It then fills the box with
    ''' the trimmed background image, or with the plain colour, but only when the file, size or
    ''' display option changed since the last call.
    ''' </summary>
    Friend Function aa描画用_pctBoxs_セットImage(ByRef f As frmMain, ByVal rNewファイル As String, ByVal pctグレイ使用 As Boolean,
                                Optional ByVal On_pゲーム背景画像を表示_Changed_in_DlgfrmDlgOptionKana As Boolean = False) As Boolean
        '** 作画エリア全面=見えるウインドウ*全面 　にキープ画像をシンプルにコピーする
        Static sits As String = ""     '** 前回選ばれたファイル（リスト１，ファイル名　格納用）の名前
        ' These statics hold the last drawn size; sits holds the last file name, and all three
        ' persist across calls.
        Static iX As Integer
        Static iY As Integer
        Dim lpX As Integer
        Dim lpY As Integer
        Dim lpW As Integer
        Dim lpH As Integer

        ' DoeventCall is raised around DoEvents below, so a call arriving during that pump returns
        ' False instead of re-entering.
        If DoeventCall Then Return False

        With f
            If Me.mImg現在のゲーム用 Is Nothing Then Return False
            Dim iメニューHIGHT As Integer = .mMenuHight
            ' Width and height are clamped to at least 100. For example, an 800×600 client with a
            ' 24-pixel menu gives 800×576.
            Dim i画幅 As Integer = Max(100, .ClientSize.Width)
            Dim i高 As Integer = Max(100, .ClientSize.Height - .mMenuHight)
            Dim ssNew名 As String = IIf(rNewファイル = "", DlgFileゲーム用.p画像ファイル現在使用, rNewファイル)

            ' An empty rNewファイル falls back to the dialog's current file. sits is only updated with
            ' a non-empty name.
            If (sits <> ssNew名) Or (iX <> i画幅) Or (iY <> i高) Or (On_pゲーム背景画像を表示_Changed_in_DlgfrmDlgOptionKana) Then
                iX = i画幅
                iY = i高
                If ssNew名 <> "" Then sits = ssNew名
                .pctメイン.SetBounds(0, iメニューHIGHT, i画幅, i高)
                ' Both display-size images are recreated at the new size, and failure of either
                ' aborts with False.
                If Not ⅩImage_新規作成_再作成(.pctメイン.Image, i画幅, i高) Then Return False
                If Not ⅩImage_新規作成_再作成(mImg現在サイズGray, i画幅, i高) Then Return False

                ' The source area to copy is computed by trimming the original to the display's
                ' shape. The shown image comes from the adjusted or original copy according to
                ' pctグレイ使用.
                If pゲーム背景画像を表示BOOL Then
                    Dim OldW1 = mImg現在のゲーム用.Width
                    Dim OldH1 = mImg現在のゲーム用.Height
                    gggbol = Ⅹサイズ計算_受けに合わせて_送りをトリミング(i画幅, i高, OldW1, OldH1, lpX, lpY, lpW, lpH)
                    If pctグレイ使用 Then
                        gggbol = Ⅹ受けImage全域に_送Imageの選択領域を_Copy(.pctメイン.Image, mImg現在のゲーム用Gray, lpX, lpY, lpW, lpH)
                    Else
                        gggbol = Ⅹ受けImage全域に_送Imageの選択領域を_Copy(.pctメイン.Image, mImg現在のゲーム用, lpX, lpY, lpW, lpH)
                    End If
                    ' mImg現在サイズGray always receives the adjusted copy at display size, whichever
                    ' image was shown.
                    gggbol = Ⅹ受けImage全域に_送Imageの選択領域を_Copy(mImg現在サイズGray, mImg現在のゲーム用Gray, lpX, lpY, lpW, lpH)
                Else
                    gggbol = zz描画用_pctBoxs_セット背景色_pctメイン()
                End If

                ' Pending window messages are processed with the re-entrancy flag set.
                DoeventCall = True
                System.Windows.Forms.Application.DoEvents()
                DoeventCall = False
            End If
        End With

        Return True
    End Function

    ''' <summary>
    ''' Keeps its own size statics, separate from those above. When the size matches the previous
    ''' call, it only recopies the chosen source into the existing main image. Otherwise it records
    ''' the size and runs the full rebuild.
    ''' </summary>
    Friend Function aa描画用_pctBoxs_セットImage_サイズが変わっていなければ_pctメインだけ(ByRef f As frmMain, ByVal rNewファイル As String, ByVal pctグレイ使用 As Boolean) As Boolean
        Static iXXX As Integer
        Static iYYY As Integer

        If DoeventCall Then Return False

        With f
            If Me.mImg現在のゲーム用 Is Nothing Then Return False
            Dim i画幅 As Integer = Max(100, .ClientSize.Width)
            Dim i高 As Integer = Max(100, .ClientSize.Height - .mMenuHight)
            Dim lpX As Integer
            Dim lpY As Integer
            Dim lpW As Integer
            Dim lpH As Integer
            ' The first call always takes the full rebuild path because the statics start at 0,
            ' below the minimum of 100.
            If (iXXX = i画幅) And (iYYY = i高) Then
                If pゲーム背景画像を表示BOOL Then
                    Dim wrk As Image
                    Dim OldW1 As Integer
                    Dim OldH1 As Integer
                    If pctグレイ使用 Then
                        wrk = mImg現在のゲーム用Gray
                    Else
                        wrk = mImg現在のゲーム用
                    End If
                    OldW1 = wrk.Width
                    OldH1 = wrk.Height
                    gggbol = Ⅹサイズ計算_受けに合わせて_送りをトリミング(i画幅, i高, OldW1, OldH1, lpX, lpY, lpW, lpH)
                    gggbol = Ⅹ受けImage全域に_送Imageの選択領域を_Copy(.pctメイン.Image, wrk, lpX, lpY, lpW, lpH)
                    If pctグレイ使用 Then
                        gggbol = Ⅹ受けImage全域に_送Imageの選択領域を_Copy(mImg現在サイズGray, mImg現在のゲーム用Gray, lpX, lpY, lpW, lpH)
                    End If
                Else
                    gggbol = zz描画用_pctBoxs_セット背景色_pctメイン()
                End If
            Else
                iXXX = i画幅
                iYYY = i高
                Return aa描画用_pctBoxs_セットImage(f, rNewファイル, pctグレイ使用)
            End If

            iXXX = i画幅
            iYYY = i高
        End With
        Return True
    End Function

    ''' <summary>
    ''' Reads the brightness choice from the list box, rebuilds the adjusted image, then calls the
    ''' rebuild with the current file and adjusted image and returns its result.
    ''' </summary>
    Friend Function aa背景の明るさを変更する(ByRef lst背景の明るさ As ListBox) As Boolean
        pゲーム背景の明るさListBoxから読出し(lst背景の明るさ)
        If zz描画用グレー_pctCurFileGray_Make(mImg現在のゲーム用, mImg現在のゲーム用Gray) Then
            Return aa描画用_pctBoxs_セットImage(frmMain, "", True)
        End If
        Return False
    End Function

    ''' <summary>
    ''' Both dialog openers simply forward to their dialog objects and return their results.
    ''' </summary>
    Friend Function aaファイル画像カード用DlgShow(ByVal rOwner As Form) As Boolean
        Return DlgFileカード用.aaファイル画像DlgShow(rOwner)
    End Function
    Friend Function aaファイル画像ゲーム用DlgShow(ByVal rOwner As Form) As Boolean
        Return DlgFileゲーム用.aaファイル画像DlgShow(rOwner)
    End Function
End Class
