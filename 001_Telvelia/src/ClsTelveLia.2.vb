' Lays out, draws and clears the cards of the game on the main form. aaカードの配置と再描画 sizes the cards
' from the card count and the main picture size, scatters them at random centres with limited
' overlap, rebuilds the GDI font and raises DoDraw on each card. zzカード群描画 then blits the flagged
' cards onto the main picture's Image, in the order kept in m描画検査配列. zzヒットカード描画実行 paints a
' selected card into its own shaped PictureBox above the main picture. aaゲームクリア flags all slots
' removed, frees the card bitmaps and regions, and signals a game stop through the event maker.
Option Explicit On
Partial Public Class ClsTelveLia


    '' =============================================================================================================
    '' =============================================================================================================
    '' =============================================================================================================
    'VB8 3D+回転ゲーム
    '' =============================================================================================================
    '' =============================================================================================================
    '' =============================================================================================================
#Region "VB8 3D+回転ゲーム"

    ''' <summary>
    ''' Passed unchanged as a shape argument to the gradient fill of the hit-card boxes.
    ''' </summary>
    Private Const cUser3形 As Integer = 12

#Region "aaDlgFileゲーム用"


    ''' <summary>
    ''' Returns "" without doing anything when the game dialog does not exist; otherwise it builds
    ''' the dialog window and passes the dialog's current image file to the main form's drawing
    ''' setup, returning that call's string.
    ''' </summary>
    Friend Function aaDlgFileゲーム用_aaウインドウ初期化作成_After_Ini_Read() As String
        If DlgFileゲーム用 Is Nothing Then
            Return ""
        End If
        gggstr = DlgFileゲーム用.aaウインドウ初期化作成()
        Dim rsOK2 As String = zzゲーム描画用ファイル新規設定(frmMain, DlgFileゲーム用.p画像ファイル現在使用)
        Return rsOK2
    End Function

    ''' <summary>
    ''' False only means there was no dialog to close.
    ''' </summary>
    Friend Function aaDlgFileカード用_aaウインドウ_Close() As Boolean
        If DlgFileゲーム用 Is Nothing Then
            Return False
        End If
        DlgFileゲーム用.Close()
        Return True
    End Function

#End Region

#Region "aaゲームクリア 同時にカード配列で表示がずみのフラグをリセット"
    ''' <summary>
    ''' Returns True on every path, including the early exits when the app is closing or there is no
    ''' event maker.
    ''' </summary>
    Friend Function aaゲームクリア(ByVal Onゲーム開始 As Boolean) As Boolean
        If gmアプリ終了する() Then
            Return True
        End If
        If イベントgAppEventMaker Is Nothing Then
            Return True
        End If

        If ppゲーム実行中() Then
            gggbol = frmMain.ゲームデーター表示(3, 0, 0)
        End If

        ' A hit-card index of 0 means no card is held; the layout code only redraws a hit box when
        ' its index is nonzero.
        mヒットカード0 = 0 : mヒットカード1 = 0

        ' All 168 slots are flagged, not just the current card count, so zzカード群描画 skips every
        ' card.
        For Ⅰ1 As Integer = 1 To 168
            mカード配列(Ⅰ1).当り削除ずみ = True
        Next

        With frmMain
            .pctCard00.Visible = False : .pctCard01.Visible = False
            ' The boxes are hidden first, so they stop showing images while their bitmaps and
            ' regions are freed.
            aaゲーム終了時の_BMPとRGNの削除()

        End With

        For Ⅰ1 As Integer = 1 To 168
            mカード配列(Ⅰ1).当り削除ずみ = True
        Next

        ppゲームクリア状態() = True

        frmMain.Timカード型変更.Enabled = False
        ' Turns the event maker's timer 5540 off and reports a game stop with an empty text.
        gggbol = イベントgAppEventMaker.MakeEventタイマーのオンオフonスイスイonff(5540, False)
        gggstr = イベントgAppEventMaker.MakeEventゲーム開始と停止(False, "")
        ' With Onゲーム開始 True the caller (aaカードの配置と再描画) sets the images itself; otherwise the main
        ' picture gets a new image under a random numeric name string.
        If Onゲーム開始 = False Then
            gggbol = aa描画用_pctBoxs_セットImage_サイズが変わっていなければ_pctメインだけ(frmMain, CStr(CInt(Rnd() * 100000)), Onゲーム開始)
            frmMain.pctメイン.Visible = ppゲームクリア状態() Or ppゲーム実行中()
        End If
        Return True

    End Function
#End Region
#End Region


#Region "aafrmMain_Paint フォームのペイントメッセージ"
    '+++++++++++++++++++++++++++++++++++++++++++++
    '  フォームのペイントメッセージ
    '+++++++++++++++++++++++++++++++++++++++++++++
    Friend Function aafrmMain_Paint() As Boolean
        ' False means nothing was drawn: there is no card bitmap, the game is cleared, or drawing
        ' threw. True is returned after drawing and also when drawing is skipped on purpose
        ' (animation running, app closing, window minimized).
        If mBMPカード Is Nothing Then
            Return False
        End If
        If ppゲームクリア状態() Then
            Return False
        End If

        If ppスイスイフラフラ_いずれかあるいは両方_を実行中() Then
            Return True
        End If

        If gmアプリ終了する() Then
            Return True
        End If

        If frmMain.WindowState = FormWindowState.Minimized Then
            Return True
        End If

        Try
            If frmMain.pctメイン.Visible = False Then
                frmMain.pctメイン.Visible = True
            End If
            ' Draws into the Image held by the main picture box, not straight to the screen.
            Return zzカード群描画(frmMain.pctメイン.Image)
        Catch ex As Exception
            Return False
        End Try
    End Function

    '+++++++++++++++++++++++++++++++++++++++++++++
    'カード群をImageへ描画
    '+++++++++++++++++++++++++++++++++++++++++++++

    Private Function zzカード群描画(ByVal img As Image) As Boolean
        ' Only cards that are not removed and have DoDraw set are drawn; each visited card's
        ' DoDraw is then reset.
        Try
            Dim gr As Graphics = Nothing
            Dim hDC1 As Integer, PicW1 As Integer, PicH1 As Integer
            ' Op 1 prepares mBMPカード as a source DC, and op 2 at the end releases it, so the two
            ' calls must stay paired.
            If ⅩImageから_GDI用BMPを_作り選択_後で消す(1, mBMPカード, gr, hDC1, PicW1, PicH1) = False Then
                'mBMPカードを作成してセット
                'hDC1=このBMPのhdc保持値
                'PicW1,PicH1はBMPの幅/高
                Return False
            End If
            Dim dr As Graphics = Graphics.FromImage(img)
            Dim hDCto As Integer
            If dr Is Nothing = False Then
                hDCto = GetDC(img)
                If hDCto Then
                    Dim wファイル幅 As Integer = zz外枠幅実寸()
                    Dim w_Idx As Integer = p現在のカード枚数
                    Dim wdifIDX As Integer
                    ' Cards are painted in the order held in m描画検査配列, so a later entry covers an
                    ' earlier one where they overlap.
                    For Ⅰ1 As Integer = 1 To w_Idx
                        wdifIDX = m描画検査配列(Ⅰ1)
                        With mカード配列(wdifIDX)
                            If .当り削除ずみ = False And .DoDraw = True Then
                                With .実寸領域
                                    ' The card bitmap holds two card-width images side by side;
                                    ' the first blit reads from x 0 and the second from x = card
                                    ' width, both at the card's top-left.
                                    gggint = BitBlt(hDCto, .lll, .ttt, mカードのサイズ幅, mカードのサイズ高, hDC1, 0, 0, 15597702) 'SRCAND 8913094 SRCPAINT 15597702
                                    gggint = BitBlt(hDCto, .lll, .ttt, mカードのサイズ幅, mカードのサイズ高, hDC1, mカードのサイズ幅, 0, 8913094) 'SRCAND 8913094 SRCPAINT 15597702
                                End With
                                With mカード配列(wdifIDX)
                                    gggint = SelectObject(hDCto, .RGN本体)
                                    ' Outlines the card's own region with its brush, using the
                                    ' outer frame width for both the horizontal and vertical
                                    ' stroke.
                                    FrameRgn(hDCto, .RGN本体, .枠ブラシ, wファイル幅, wファイル幅)

                                    gggint = SelectClipRgn(hDCto, 0)
                                End With
                                If .ヒント文字 Then
                                    zzカード文字描画(hDCto, .実寸領域, wdifIDX, -1)
                                End If
                            End If
                            ' Reset even for cards that were not drawn, so a later paint draws
                            ' nothing new until aaカードの配置と再描画 raises DoDraw again.
                            .DoDraw = False
                        End With
                    Next
                    ReleaseDC(0, hDCto)
                End If
                dr.Dispose()
            End If
            gggbol = ⅩImageから_GDI用BMPを_作り選択_後で消す(2, mBMPカード, gr, hDC1, PicW1, PicH1)
            Return True
        Catch ex As Exception
            MsgBox(ex.ToString)
            Return False
        End Try
    End Function
#End Region


#Region "zzヒットカード描画実行"
    ''' <summary>
    ''' Writes the card's text and colour into rc using the font handle built by zzフォント操作GDIfont op
    ''' 1.
    ''' </summary>
    Friend Function zzカード文字描画(ByRef hDC As Integer, ByRef rc As RECT, ByRef Index As Integer, ByRef BKcolor As Integer) As Boolean
        ' -1 means the background is left as it is; any other value fills rc first.
        If BKcolor <> -1 Then
            gggint = ⅩRectDraw(hDC, rc, BKcolor)
        End If
        Dim Idex As Integer
        ' Indexes above 168 fall back to card 1 rather than reading past the slots.
        If Index > 168 Then
            Idex = 1
        Else
            Idex = Index
        End If

        Dim wStr As String = mカード配列(Idex).文字
        Dim rcFont As RECT
        gggint = CopyRect(rcFont, rc)
        ' Example: a rectangle 101 wide has its right edge pulled in to make it 100; an odd height
        ' is trimmed at the bottom the same way.
        If ⅩRect幅(rcFont) Mod 2 = 1 Then
            rcFont.rrr -= 1
        End If
        If ⅩRect高(rcFont) Mod 2 = 1 Then
            rcFont.bbb -= 1
        End If

        ' Op 2 only returns the stored handle; before op 1 has run it is 0.
        Dim hFont As Integer = zzフォント操作GDIfont(2, 0, 0)
        gggbol = Ⅹフォント描画_FromGDI(hDC, hFont, rcFont, wStr, mカード配列(Idex).文字色)

        Return True
    End Function


    ''' <summary>
    ''' Moves the given PictureBox over the card, shapes it to the card region and paints the card
    ''' into the box's own image.
    ''' </summary>
    Private Function zzヒットカード描画実行(ByRef mカード配列IDX As Integer, ByRef Curpct As PictureBox) As Boolean
        Dim wIDX As Integer = mカード配列IDX
        Dim wtype As typeカードーデーター = mカード配列(wIDX)
        Dim wRCdif As RECT
        With Curpct
            ' 実寸領域 is relative to pctメイン, so the main picture's Top is added to the y position.
            .SetBounds(wtype.実寸領域.lll, wtype.実寸領域.ttt + frmMain.pctメイン.Top, mカードのサイズ幅, mカードのサイズ高)
            Dim hhw As Integer = .Handle.ToInt32
            ' Nothing is drawn or shown unless shaping the window with mRGN描画 succeeds.
            If ⅩSetWindowRgnDo(hhw, mRGN描画) Then
                Dim dr As Graphics = Graphics.FromImage(Curpct.Image)
                Dim hDCto As Integer
                If dr Is Nothing = False Then
                    hDCto = GetDC(Curpct.Image)
                    If hDCto Then
                        gggint = Ⅹ領域内をグラデーションカラーで描画(hDCto, mRGN描画, 4, cUser3形, mカード配列(wIDX).背景色, 0.8)
                        FrameRgn(hDCto, mRGN描画, wtype.枠ブラシ, zz外枠幅実寸(), zz外枠幅実寸())
                        gggint = SetRect(wRCdif, 0, 0, .Width, .Height)
                        gggbol = zzカード文字描画(hDCto, wRCdif, wIDX, -1)
                        ReleaseDC(0, hDCto)
                    End If
                    .Visible = True
                    ' Only when both hit cards are set is this box raised to the top. Flags 3 keep
                    ' its position and size, per SetWindowPos.
                    If mヒットカード0 <> 0 And mヒットカード1 <> 0 Then
                        SetWindowPos(hhw, 0, 0, 0, 0, 0, 3)
                    End If

                    .Refresh()
                    dr.Dispose()
                End If
            End If
        End With
    End Function
#End Region

#Region "aaカードの配置と再描画"
    ''' <summary>
    ''' Mode 1 starts a new game, mode 2 follows a resize, and mode 3 is a property change.
    ''' rカードの変更だけ実行 = 1 re-places cards from their stored centres, and rグレーレベルの変更 with mode 3
    ''' rebuilds all picture images.
    ''' </summary>
    Friend Function aaカードの配置と再描画(ByRef rNew1_WndReSize2_PropChange3 As Integer, Optional ByRef rカードの変更だけ実行 As Integer = 0, Optional ByRef rグレーレベルの変更 As Boolean = 0) As Boolean
        ' Statics keep the last card count, font and picture size between calls, so the GDI font
        ' is only rebuilt when one of them changes.
        Static s最後に使用したカードIDX As Integer
        Static s最後に使用したフォント名 As String
        Static s最後に使用したフォント太字か As Boolean
        Static s最後に使用したフォントサイズ As Single
        Static s最後に使用したWindow幅_あるいは_ClipRect幅 As Integer
        Static s最後に使用したWindow高_あるいは_ClipRect高 As Integer
        Static s表示ずみ As Boolean = False
        If gmアプリ終了する() Then
            Return False
        End If
        If ppカードショー_or_カードショーテスト_を実行中() Then
            Return False
        End If
        If ppスイスイフラフラ_いずれかあるいは両方_を実行中() Then
            Return False
        End If
        ' Mode 1 forces the running flag on; every other mode exits with False when no game is
        ' running.
        If rNew1_WndReSize2_PropChange3 = 1 Then
            ppゲーム実行中() = True

        End If
        If ppゲーム実行中() = False Then
            Return False
        End If
        Dim ww_Idx As Integer = p現在のカード枚数
        ' The geometry is skipped only for mode 3 without a card-only change; card size and
        ' positions then keep their previous values.
        If rNew1_WndReSize2_PropChange3 <> 3 Or rカードの変更だけ実行 > 0 Then
            With mフォーム全領域
                .lll = 0 : .ttt = 0 : .rrr = frmMain.pctメイン.Width : .bbb = frmMain.pctメイン.Height
            End With
            With mカード群領域
                ' Example: a 600x480 picture gives a margin of 480/60 = 8 px on every side.
                Dim w周端スペース As Single = Math.Min(frmMain.pctメイン.Width, frmMain.pctメイン.Height) / 60
                .lll = w周端スペース : .ttt = w周端スペース : .rrr = frmMain.pctメイン.Width - w周端スペース : .bbb = frmMain.pctメイン.Height - w周端スペース
                .lll = Ⅹ数値範囲Int(0, Screen.PrimaryScreen.Bounds.Width - 600, .lll)
                .ttt = Ⅹ数値範囲Int(0, Screen.PrimaryScreen.Bounds.Height - 600, .ttt)
            End With


            Dim wRC交差 As RECT
            Dim w_pctMain_w, w_pctMain_h As Integer

            ' Fresh random placement happens on a new game, or when card 1 still has a centre x of
            ' 0 (never placed).
            Dim sWポジションスタート_yxv As Boolean = (rNew1_WndReSize2_PropChange3 = 1) Or (mカード配列(1).再配置用センターx = 0)

            If sWポジションスタート_yxv Then
                aaゲームクリア(True)
            End If

            ' Example: with 20 cards, 20^0.9 ≈ 14.8, /0.7 ≈ 21.2, sqrt ≈ 4.6, so a card is about
            ' 0.86/4.6 ≈ 0.19 of the card area's width and height.
            Dim w仮カードサイズ As Single = 0.86! / Math.Sqrt(((ww_Idx ^ 0.9) / 0.7))
            w_pctMain_w = 0.5 * (ⅩRect幅(mカード群領域) * w仮カードサイズ)
            w_pctMain_h = 0.5 * (ⅩRect高(mカード群領域) * w仮カードサイズ)
            Dim Doresize_ByTableData As Single = 1
            gggbol = aaゲームカード型リージョンを作る(False, (pゲームカード型使用中の現在のIDX), w_pctMain_w * 2, w_pctMain_h * 2, mRGN描画, mRGN外枠, Doresize_ByTableData, mフレームライン幅, mカードのサイズ幅, mカードのサイズ高)
            ' From here the card size comes from mカードのサイズ幅/高 as left by the region build, not from
            ' the tentative values.
            w_pctMain_w = 0.5 * mカードのサイズ幅
            w_pctMain_h = 0.5 * mカードのサイズ高
            Dim wPosXY As RECT
            With mカード群領域
                ' Shrinking the area by half a card on each side leaves the range that card
                ' left/top positions can scale across.
                gggint = SetRect(wPosXY, .lll + w_pctMain_w, .ttt + w_pctMain_h, .rrr - w_pctMain_w, .bbb - w_pctMain_h)
            End With
            Dim w新オフセットlll As Integer = wPosXY.lll
            Dim w新オフセットttt As Integer = wPosXY.ttt
            Dim wカード群領域内側ww As Integer = ⅩRect幅(wPosXY)
            Dim wカード群領域内側hh As Integer = ⅩRect高(wPosXY)
            ' Works out to the card area's own left/top, i.e. the margin. Example: area 8..592
            ' with 100-wide cards gives inner width 484 and an offset of 8.
            Dim wスペースW As Integer = w新オフセットlll - w_pctMain_w
            Dim wスペースH As Integer = w新オフセットttt - w_pctMain_h
            ' Each side of a card's overlap-test rectangle is inset by 22% of the card size; a
            ' 100-wide card tests only its middle 56 px.
            Dim wカードのサイズ重なり縁ww As Integer = CInt(mカードのサイズ幅 * 0.22!)
            Dim wカードのサイズ重なり縁hh As Integer = CInt(mカードのサイズ高 * 0.22!)
            Dim wIDX As Integer
            Dim wIDX上限 As Integer

            Randomize()
            For Ⅰ1 As Integer = 1 To ww_Idx

                With mカード配列(Ⅰ1) 'Common
                    If rカードの変更だけ実行 = 1 Then
                        gggbol = aaカードの配置と再描画_SUB_SetNewPostSize(Ⅰ1, wカード群領域内側ww, wカード群領域内側hh, wスペースW, wスペースH, wカードのサイズ重なり縁ww, wカードのサイズ重なり縁hh)

                    ElseIf sWポジションスタート_yxv Then
                        ' Each attempt takes random centres and accepts them if the card's full
                        ' rectangle misses the inset rectangles of all earlier cards. If not,
                        ' eight small scalings of the centre are tried before drawing new random
                        ' values.
                        Dim wC As Integer = 0
                        .当り削除ずみ = False
                        Do
                            .再配置用センターx = Rnd() : .再配置用センターy = Rnd()
                            gggbol = aaカードの配置と再描画_SUB_SetNewPostSize(Ⅰ1, wカード群領域内側ww, wカード群領域内側hh, wスペースW, wスペースH, wカードのサイズ重なり縁ww, wカードのサイズ重なり縁hh)
                            ' A completed For leaves wIDX at the upper bound + 1, so wIDX > wIDX上限
                            ' means no hit. Card 1 has no earlier cards and is always accepted.
                            wIDX上限 = Ⅰ1 - 1
                            For wIDX = 1 To wIDX上限
                                If IntersectRect(wRC交差, .実寸領域, mカード配列(wIDX).重なり調査用領域) Then
                                    Exit For
                                End If
                            Next wIDX
                            If wIDX > wIDX上限 Then
                                Exit Do
                            End If
                            '       座標意処理
                            Dim wboo As Boolean
                            ' The factors compound: x grows, shrinks, then y shrinks and so on.
                            ' ChkAddDelXY clamps each result to 0..1 before testing.
                            .再配置用センターx *= 1.02 : gggbol = aaカードの配置と再描画_SUB_ChkAddDelXY(wboo, wRC交差, Ⅰ1, wカード群領域内側ww, wカード群領域内側hh, wスペースW, wスペースH, wカードのサイズ重なり縁ww, wカードのサイズ重なり縁hh) : If wboo Then Exit Do
                            .再配置用センターx *= 0.96 : gggbol = aaカードの配置と再描画_SUB_ChkAddDelXY(wboo, wRC交差, Ⅰ1, wカード群領域内側ww, wカード群領域内側hh, wスペースW, wスペースH, wカードのサイズ重なり縁ww, wカードのサイズ重なり縁hh) : If wboo Then Exit Do
                            .再配置用センターy *= 0.98 : gggbol = aaカードの配置と再描画_SUB_ChkAddDelXY(wboo, wRC交差, Ⅰ1, wカード群領域内側ww, wカード群領域内側hh, wスペースW, wスペースH, wカードのサイズ重なり縁ww, wカードのサイズ重なり縁hh) : If wboo Then Exit Do
                            .再配置用センターx *= 1.02 : gggbol = aaカードの配置と再描画_SUB_ChkAddDelXY(wboo, wRC交差, Ⅰ1, wカード群領域内側ww, wカード群領域内側hh, wスペースW, wスペースH, wカードのサイズ重なり縁ww, wカードのサイズ重なり縁hh) : If wboo Then Exit Do
                            .再配置用センターx *= 1.02 : gggbol = aaカードの配置と再描画_SUB_ChkAddDelXY(wboo, wRC交差, Ⅰ1, wカード群領域内側ww, wカード群領域内側hh, wスペースW, wスペースH, wカードのサイズ重なり縁ww, wカードのサイズ重なり縁hh) : If wboo Then Exit Do
                            .再配置用センターy *= 1.04 : gggbol = aaカードの配置と再描画_SUB_ChkAddDelXY(wboo, wRC交差, Ⅰ1, wカード群領域内側ww, wカード群領域内側hh, wスペースW, wスペースH, wカードのサイズ重なり縁ww, wカードのサイズ重なり縁hh) : If wboo Then Exit Do
                            .再配置用センターx *= 0.98 : gggbol = aaカードの配置と再描画_SUB_ChkAddDelXY(wboo, wRC交差, Ⅰ1, wカード群領域内側ww, wカード群領域内側hh, wスペースW, wスペースH, wカードのサイズ重なり縁ww, wカードのサイズ重なり縁hh) : If wboo Then Exit Do
                            .再配置用センターx *= 0.98 : gggbol = aaカードの配置と再描画_SUB_ChkAddDelXY(wboo, wRC交差, Ⅰ1, wカード群領域内側ww, wカード群領域内側hh, wスペースW, wスペースH, wカードのサイズ重なり縁ww, wカードのサイズ重なり縁hh) : If wboo Then Exit Do
                            ' After 1001 attempts the loop ends and the last position is kept even
                            ' if it overlaps.
                            wC += 1
                        Loop While wC <= 1000
                        ' The draw order is reset to identity only during fresh placement.
                        m描画検査配列(Ⅰ1) = Ⅰ1

                    Else 'sWポジションスタート_yxv 
                        ' Resize path: positions are scaled from the stored centres, with no
                        ' overlap check.
                        gggbol = aaカードの配置と再描画_SUB_SetNewPostSize(Ⅰ1, wカード群領域内側ww, wカード群領域内側hh, wスペースW, wスペースH, wカードのサイズ重なり縁ww, wカードのサイズ重なり縁hh)
                    End If '
                End With 'Common
            Next Ⅰ1
        End If


        ' Without the card template region the method logs and returns True having drawn nothing.
        If mRGN描画 = 0 Then
            qqqqq("Error in aaカードの配置と再描画()  mRGN描画 = 0 ") : GoTo Label_EndCardSU
        End If

        If (s最後に使用したカードIDX <> p現在のカード枚数) Or (s最後に使用したフォント名 <> pフォント名) Or (s最後に使用したフォント太字か <> p現在のフォントボールド) Or (s最後に使用したフォントサイズ <> p現在のフォントサイズ倍数) Or (s最後に使用したWindow幅_あるいは_ClipRect幅 <> frmMain.pctメイン.Width) Or (s最後に使用したWindow高_あるいは_ClipRect高 <> frmMain.pctメイン.Height) Then
            ' Example: a 100x140 card with multiplier 1 gives a font size of 100 × 0.55 = 55.
            Dim wDoubleなフォントサイズ As Single = Math.Min(mカードのサイズ幅, mカードのサイズ高) * 0.55 * p現在のフォントサイズ倍数 '
            p現在のフォントサイズ = wDoubleなフォントサイズ
            gggint = zzフォント操作GDIfont(1, 0, 0)
            s表示ずみ = True
        End If
        s最後に使用したカードIDX = p現在のカード枚数
        s最後に使用したフォント名 = pフォント名
        s最後に使用したフォント太字か = p現在のフォントボールド
        s最後に使用したフォントサイズ = p現在のフォントサイズ倍数
        s最後に使用したWindow幅_あるいは_ClipRect幅 = frmMain.pctメイン.Width
        s最後に使用したWindow高_あるいは_ClipRect高 = frmMain.pctメイン.Height

        zz現在の模様あるいは画像のコピー元とマスクを作成(mフレームライン幅)

        ' Keeps each card's left/top and resets right/bottom to the current card size, which
        ' matters when the geometry was skipped above.
        For Ⅰ1 As Integer = 1 To ww_Idx
            With mカード配列(Ⅰ1).実寸領域
                gggint = SetRect(mカード配列(Ⅰ1).実寸領域, .lll, .ttt, .lll + mカードのサイズ幅, .ttt + mカードのサイズ高)
            End With
        Next
        If mヒットカード0 Then
            zzヒットカード描画実行(mヒットカード0, frmMain.pctCard00)
        End If
        If mヒットカード1 Then
            zzヒットカード描画実行(mヒットカード1, frmMain.pctCard01)
        End If

        ' Marks every placed card for the next zzカード群描画 pass.
        For Ⅰ1 As Integer = 1 To ww_Idx
            mカード配列(m描画検査配列(Ⅰ1)).DoDraw = True
        Next
        gggint = pヒント表示の再設定を実行()
        ' The running flag becomes False once no cards are left, and is recomputed after the
        ' images are set.
        ppゲーム実行中() = Not zz残りカードがない()
        If rグレーレベルの変更 And rNew1_WndReSize2_PropChange3 = 3 Then
            gggbol = aa描画用_pctBoxs_セットImage(frmMain, CStr(CInt(Rnd() * 100000)), ppゲーム実行中(), False)
        Else
            gggbol = aa描画用_pctBoxs_セットImage_サイズが変わっていなければ_pctメインだけ(frmMain, CStr(CInt(Rnd() * 100000)), ppゲーム実行中())
        End If
        ppゲーム実行中() = Not zz残りカードがない()
        frmMain.pctメイン.Visible = True : frmMain.Invalidate() : frmMain.Refresh()
        ' Only a new game restarts timer 5540, reports the start and shows the card counts.
        If rNew1_WndReSize2_PropChange3 = 1 Then
            pゲーム背景画像の切り替え_カレントカウント = 0
            gggbol = イベントgAppEventMaker.MakeEventタイマーのオンオフonスイスイonff(5540, True)
            gggstr = イベントgAppEventMaker.MakeEventゲーム開始と停止(ppゲーム実行中(), "")
            gggbol = frmMain.ゲームデーター表示(0, p現在のカード枚数, p現在のカード枚数)
        End If

Label_EndCardSU:
        Return True

    End Function
    '
    '
    '
    '    ''具体的コントロール位置指定
    Private Function aaカードの配置と再描画_SUB_SetNewPostSize(ByVal oカードIdx As Integer, ByVal oカード群領域内側ww As Integer, ByVal oカード群領域内側hh As Integer, ByVal oオフセットX As Integer, ByVal oオフセットY As Integer, ByVal oカードのサイズ重なり縁ww As Integer, ByVal oカードのサイズ重なり縁hh As Integer) As Boolean
        With mカード配列(oカードIdx)
            ' Example: offset 8, inner width 484, centre x 0.5 gives left = 8 + 242 = 250.
            Dim wPosX As Integer = oオフセットX + oカード群領域内側ww * .再配置用センターx, wPosY As Integer = oオフセットY + oカード群領域内側hh * .再配置用センターy
            gggint = SetRect(.実寸領域, wPosX, wPosY, wPosX + mカードのサイズ幅, wPosY + mカードのサイズ高)
            With .実寸領域
                gggint = SetRect(mカード配列(oカードIdx).重なり調査用領域, .lll + oカードのサイズ重なり縁ww, .ttt + oカードのサイズ重なり縁hh, .rrr - oカードのサイズ重なり縁ww, .bbb - oカードのサイズ重なり縁hh)
            End With

            ' The previous region is deleted before a new one replaces it, so each card owns
            ' exactly one region.
            If .RGN本体 Then gggint = DeleteObject(.RGN本体)
            .RGN本体 = 0
            .RGN本体 = CreateRectRgn(0, 0, 1, 1)
            ' Mode 5 (RGN_COPY) copies the card template into the new region, which is then moved
            ' to the card's position.
            gggint = CombineRgn(.RGN本体, mRGN描画, mRGN描画, 5)
            gggint = OffsetRgn(.RGN本体, wPosX, wPosY)
            Return True
        End With
    End Function

    Private Function aaカードの配置と再描画_SUB_ChkAddDelXY(ByRef RetChkAddDelXY As Boolean, ByRef rc As RECT, ByVal oカードIdx As Integer, ByVal oカード群領域内側ww As Integer, ByVal oカード群領域内側hh As Integer, ByVal oオフセットX As Integer, ByVal oオフセットY As Integer, ByVal oカードのサイズ重なり縁ww As Integer, ByVal oカードのサイズ重なり縁hh As Integer) As Boolean
        ' RetChkAddDelXY comes back True only when the clamped position overlaps no earlier card;
        ' rc receives the intersection of the last hit.
        RetChkAddDelXY = False
        With mカード配列(oカードIdx)
            .再配置用センターx = Ⅹ数値範囲Sng(0, 1, .再配置用センターx)
            .再配置用センターy = Ⅹ数値範囲Sng(0, 1, .再配置用センターy)
            gggbol = aaカードの配置と再描画_SUB_SetNewPostSize(oカードIdx, oカード群領域内側ww, oカード群領域内側hh, oオフセットX, oオフセットY, oカードのサイズ重なり縁ww, oカードのサイズ重なり縁hh)
            Dim wIDX上限 As Integer = oカードIdx - 1
            Dim wIDX As Integer
            For wIDX = 1 To wIDX上限
                If IntersectRect(rc, .実寸領域, mカード配列(wIDX).重なり調査用領域) Then
                    Exit For
                End If
            Next wIDX
            If wIDX > wIDX上限 Then
                RetChkAddDelXY = True
            End If
            Return True
        End With
    End Function
#End Region

#Region "zzフォント操作GDIfont"
    ''' <summary>
    ''' Op 1 replaces the cached handle with one for the current font name, size and bold setting;
    ''' op 2 returns it; op 0 deletes it. Any other op returns 0.
    ''' </summary>
    Private Function zzフォント操作GDIfont(ByVal op As Integer, ByVal rHDC As Integer, ByRef rwoldFont As Integer) As Integer
        Static s現在のhFont As Integer = 0
        Select Case op
            Case 1
                ' The old handle is deleted before replacement, so only one GDI font is held at a
                ' time.
                If s現在のhFont <> 0 Then
                    DeleteObject(s現在のhFont)
                End If
                s現在のhFont = 0
                Dim wFont As New Font(pフォント名, p現在のフォントサイズ, CType(IIf(p現在のフォントボールド, FontStyle.Bold, FontStyle.Regular), FontStyle))
                s現在のhFont = HfontFromFont(wFont)
            Case 2
                zzフォント操作GDIfont = s現在のhFont
            Case 0
                If s現在のhFont <> 0 Then
                    DeleteObject(s現在のhFont)
                End If
                s現在のhFont = 0
        End Select
    End Function
#End Region

End Class
