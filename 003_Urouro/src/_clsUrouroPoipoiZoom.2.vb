' Drives one game session of floating cards over a moving, zooming background. aaゲームの開始 builds the
' off-screen GDI bitmaps and each card's bitmap and region. It then loops, composing the
' background and every unhit card into mまとめ描画HDC and copying the frame to the form, until the game
' is stopped, cleared or the application exits. A resize or a changed card count jumps back to the
' setup stage within the same call. Because the loop pumps Windows messages, other code can make
' requests through shared fields such as the per-card 再作成 code set by aa再作成モードの設定. The smaller
' helpers count remaining cards, pick another current card and build a colour from an index.
Option Strict Off
Option Explicit On

Partial Public Class 五clsUrouroPoipoiZoom


    ''' <summary>
    ''' Returns False only when there is no composite DC. A call that arrives while the loop is
    ''' inside Application.DoEvents returns True at once, so the running loop is not entered a
    ''' second time.
    ''' </summary>
    Friend Function aaゲームの開始() As Boolean
        Const cキャラ総数 As Integer = 20
        ' Set around each DoEvents call below, and Static so that a nested call made by a message
        ' handler during that pump can see it.
        Static dDoEventsCall As Boolean
        Static rループカウント As Integer
        Static rRect_ワーク全体 As RECT
        ' The stored screen size survives between calls and is reset to 0 after a normal stop, so
        ' the size helper treats the next start as having no previous size.
        Static r全画幅 As Integer, r全画高 As Integer, r最大全長 As Integer
        ' The size, picture and brightness the background bitmaps were last built for; any
        ' difference from the current values triggers a rebuild.
        Static rMem全画幅 As Integer, rMem全画高 As Integer
        Static rMemストーリー名 As String
        Static rMemｚBMP元背景画像の明るさ As Single

        Dim rキャラ(cキャラ総数) As Integer
        ' Handles of the background bitmaps and of the objects they displaced from mまとめ描画HDC and
        ' ghDC2. They start at 0 on each call but keep their values when a jump returns to L00.
        Dim rMemImgEditBmp As Integer = 0
        Dim rMemまとめ描画HDC_ImgEditBmp As Integer = 0
        Dim rMemImgEdit_ImgOrgBmp As Integer = 0
        Dim rMemImgEditBhDC2 As Integer = 0
        If mまとめ描画HDC = 0 Then
            qqqqq("ERROR in aaゲームの開始()  mまとめ描画HDC = 0")
            Return False
        End If
        If dDoEventsCall Then
            qqqqq("dDoEventsCall")
            Return True
        End If
        gggstr = イベントgAppEventMaker.MakeEventゲーム開始と停止(True, "")
        gmウロウロポイポイ実行中_FormReSize = False
        mmゲームを停止する = False
        ppゲーム実行中 = True
        mmカード枚数 = 0
        pゲーム背景画像の切り替え_カレントカウント = 0
        gggbol = イベントgAppEventMaker.MakeEventタイマーのオンオフonスイスイonff(5540, True)

        Dim rRect核 As RECT : SetRect(rRect核, 0, 0, 200, 200)

        gggbol = aaフォントGDI作成と破棄(1)
        gggint = zz当りカードの移動操作(100, mmSD(0), 0, 0, 0, 0, 0)

        Dim pctフォーム起動時の_フォームサイズ_幅 As Integer, pctフォーム起動時の_フォームサイズ_高 As Integer
        Dim rフォーム最大全長 As Integer
        Dim rNewCard As Boolean
        Dim rMemImg再作成 As Integer
        Dim rMem再作成乱数 As Integer
        Dim rループの最初の呼び出し As Boolean

        Dim ri As Integer, rj As Integer, rk As Integer, rReCallCount As Integer
        Dim rSRC現在の絶対位置用 As RECT
        Dim rRect背景 As RECT
        Dim rMemBMP As Integer, rInt As Integer, rResult As Integer
        Dim rMem現在のカード As Integer
        Dim rDX As Integer, rDY As Integer

        Dim rカード枚数 As Integer, r前回のカード枚数 As Integer, r現在の残り枚数 As Integer
        Dim rカードをズーミング As Boolean, rズーム As Boolean
        Dim rX As Single, rY As Single
        Dim rCenter左 As Integer, rCenter上 As Integer, r前回Center左 As Integer, r前回Center上 As Integer
        Dim r幅 As Integer, r高 As Integer, r前回幅 As Integer, r前回高 As Integer
        Dim rMemCurSrc左 As Integer, rMemCurSrc上 As Integer
        Dim rDC As Integer
        Dim r減少単位 As Integer
        Dim rCoudNotMoved As Boolean
        Dim rDoFirstMv As Boolean
        Dim rCur As Cursor
        Dim rサウンドファイル As String

' Reached at the start and again whenever the loop sees a resize, a new-card flag or a changed
' card count; everything from here re-reads the window size.
L00: '初回 と リサイズ時の為
        If mmカード枚数 <> pカード枚数CURVAL Then
            gggbol = frmMain.ゲームデーター表示(0, pカード枚数CURVAL, pカード枚数CURVAL)
        End If
        rNewCard = False
        m画像の移動とズーム = True

        gggbol = aaゲームの開始_sub_SetFormSizeData(r全画幅, r全画高, r最大全長, rRect_ワーク全体)
        gggstr = zzゲーム描画用ファイル新規設定(DlgFileゲーム用.p画像ファイル現在使用, True)

        With mImgウロウロ現在のサイズ
            イベントgAppEventMaker_ユラユラ移動コピー用データーができました(0, 0, .Width, .Height, 0, 0, .Width, .Height)
        End With

        pctフォーム起動時の_フォームサイズ_幅 = frmMain.ClientSize.Width
        pctフォーム起動時の_フォームサイズ_高 = frmMain.ClientSize.Height - frmMain.mMenuHight
        ' Twice the square root of the area: for example, 800 by 600 gives sqrt(480000) ≈ 692.8,
        ' which becomes 1386.
        rフォーム最大全長 = CInt(Math.Sqrt(pctフォーム起動時の_フォームサイズ_幅 * pctフォーム起動時の_フォームサイズ_高) * 2)
        If (rMem全画幅 <> pctフォーム起動時の_フォームサイズ_幅) Or (rMem全画高 <> pctフォーム起動時の_フォームサイズ_高) Or (rMemImgEdit_ImgOrgBmp = 0) Or _
        (rMemｚBMP元背景画像の明るさ <> pゲーム背景画像の明るさ) Then
            ' A bitmap must be selected out of its DC before DeleteObject can free it, so the
            ' saved original object is put back first.
            If rMemまとめ描画HDC_ImgEditBmp <> 0 Then
                SelectObject(mまとめ描画HDC, rMemまとめ描画HDC_ImgEditBmp) ' restore 
                rMemまとめ描画HDC_ImgEditBmp = 0
            End If
            If rMemImgEditBmp <> 0 Then
                gggint = DeleteObject(rMemImgEditBmp)
            End If
            rMemImgEditBmp = ⅩBmpMakeFromImage(Me.mImgウロウロ現在のサイズ)
            If rMemImgEditBhDC2 <> 0 Then
                SelectObject(ghDC2, rMemImgEditBhDC2)
                rMemImgEditBhDC2 = 0
            End If
            If rMemImgEdit_ImgOrgBmp <> 0 Then
                gggint = DeleteObject(rMemImgEdit_ImgOrgBmp)

            End If
            rMemImgEdit_ImgOrgBmp = ⅩBmpMakeFromImage(Me.mImgウロウロ現在のサイズ)
            rMemストーリー名 = DlgFileゲーム用.p画像ファイル現在使用
            If (rMem全画幅 <> pctフォーム起動時の_フォームサイズ_幅) Or (rMem全画高 <> pctフォーム起動時の_フォームサイズ_高) Then
                gggint = zz当りカードの移動操作(1000, mmSD(0), 0, 0, 0, 0, 0)
            End If
        End If
        ' A changed picture alone needs only the unscaled source bitmap rebuilt, because size and
        ' brightness changes were handled above.
        If rMemストーリー名 <> DlgFileゲーム用.p画像ファイル現在使用 Then
            If rMemImgEditBhDC2 <> 0 Then
                SelectObject(ghDC2, rMemImgEditBhDC2)
                rMemImgEditBhDC2 = 0
            End If
            If rMemImgEdit_ImgOrgBmp <> 0 Then
                gggint = DeleteObject(rMemImgEdit_ImgOrgBmp)
            End If
            rMemImgEdit_ImgOrgBmp = ⅩBmpMakeFromImage(Me.mImgウロウロ現在のサイズ)
        End If
        rMem全画幅 = pctフォーム起動時の_フォームサイズ_幅
        rMem全画高 = pctフォーム起動時の_フォームサイズ_高

        rMemストーリー名 = DlgFileゲーム用.p画像ファイル現在使用
        rMemｚBMP元背景画像の明るさ = pゲーム背景画像の明るさ

        If rMemまとめ描画HDC_ImgEditBmp = 0 Then
            rMemまとめ描画HDC_ImgEditBmp = SelectObject(mまとめ描画HDC, rMemImgEditBmp)
        End If
        ' Mode 3 is the GDI COLORONCOLOR stretch mode, which drops rows and columns when shrinking
        ' instead of blending them.
        gggint = SetStretchBltMode(mまとめ描画HDC, 3)

        If rMemImgEditBhDC2 = 0 Then
            rMemImgEditBhDC2 = SelectObject(ghDC2, rMemImgEdit_ImgOrgBmp)
        End If
        gggint = SetStretchBltMode(ghDC2, 3)

        ' After a resize the existing cards are kept, and only the bitmaps and sizes above are
        ' rebuilt before the loop resumes.
        If gmウロウロポイポイ実行中_FormReSize Then
            gmウロウロポイポイ実行中_FormReSize = False
            GoTo L10 ' ------------------------------------
        End If

        mmカード枚数 = pカード枚数CURVAL
        rInt = mm前回のカード文字コピースタート位置
        ' With rNewCard cleared above, this increment always happens here. A start position past
        ' cUser1形 or below 1 wraps to 1.
        If (rNewCard = False) Or (mm前回のカード枚数 = mmカード枚数) Then rInt = rInt + 1
        If rInt > cUser1形 Or rInt < 1 Then rInt = 1
        aa文字データー使用配列の設定(mmカード枚数, rInt)
        mm前回のカード文字コピースタート位置 = rInt
        rMem現在のカード = 0
        mm現在のカード = 0
        rReCallCount = 0
        ' Frees any card bitmaps and regions left from an earlier round before new ones are made.
        aaゲーム終了時の_BMPとRGNの削除()

        rDoFirstMv = True
        Randomize()
        ' rDoFirstMv is True only during this first build; the rebuilds inside the loop pass
        ' False.
        For mmSDIDX = 1 To mmカード枚数
            zz移動描画のサイズを設定してBMPとRGNデーターを作る(ghDC1, mmSD(mmSDIDX), rDoFirstMv, r全画幅, r全画高, rReCallCount, rRect核)
            With mmSD(mmSDIDX)
                ooRandMode.aa移動体を一つ作成(mmSDIDX, .bmpWD, .bmpHT, rDX, rDY, 0, 0, 0, 0)
            End With
        Next
        rDoFirstMv = False
        ' CInt rounds, so Rnd() * 20 spans 0 to 20 and Max lifts 0 to 1. For example, 0.01 * 20
        ' gives card 1, and 0.99 * 20 = 19.8 gives card 20.
        mm現在のカード = Math.Max(1, CInt(Rnd() * mmカード枚数))

        rカード枚数 = mmカード枚数 : r前回のカード枚数 = mmカード枚数
        rループカウント = 0
        mm現在の残り枚数 = mmカード枚数
        r現在の残り枚数 = mm現在の残り枚数
        ' The draw order starts as the identity; the loop later moves the current card to the end
        ' so it is painted on top.
        For ri = 1 To mmカード枚数
            mmSD描画順番(ri) = ri
        Next

        gggbol = zzmm現在のカードを描画(0, 0)

        If m画像の移動とズーム Then rループの最初の呼び出し = True Else rループの最初の呼び出し = False
L10: 'リサイズ時の為
        Do

            ' These checks come first so that a change made by a handler during the previous
            ' DoEvents takes effect before anything is drawn.
            If gmウロウロポイポイ実行中_FormReSize Then GoTo L00 ' イベント発生順序に注意
            If rNewCard Then GoTo L00 ' イベント発生順序に注意
            If mmカード枚数 <> pカード枚数CURVAL Then GoTo L00 ' イベント発生順序に注意

            gggint = SetStretchBltMode(mまとめ描画HDC, 3)

            If pゲーム背景画像を表示BOOL Then
                If m画像の移動とズーム Then
                    mループの最初の呼び出し = rループの最初の呼び出し
                    ' The step routine gets True only on the first frame after setup. It moves the
                    ' mMvZm source and destination rectangles that the following StretchBlt copies
                    ' from ghDC2.
                    Call ooユラユラ.aa描画の移動一ステップ(mループの最初の呼び出し, frmMain)
                    mループの最初の呼び出し = False
                    rループの最初の呼び出し = False
                    gggint = StretchBlt(mまとめ描画HDC, 0, 0, mMvZm受け幅, mMvZm受け高, ghDC2, mMvZm送り左, mMvZm送り上, mMvZm送り幅, mMvZm送り高, SRCCOPY)
                Else
                    gggint = BitBlt(mまとめ描画HDC, 0, 0, pctフォーム起動時の_フォームサイズ_幅, pctフォーム起動時の_フォームサイズ_高, ghDC2, 0, 0, SRCCOPY)
                End If
            Else
                gggbol = ⅩRectDraw(mまとめ描画HDC, rRect背景, frmMain.p配色データー背景色, 0, 0, pctフォーム起動時の_フォームサイズ_幅, pctフォーム起動時の_フォームサイズ_高, False)

            End If

            rカードをズーミング = pカードをズーミングBOOL
            mm現在の残り枚数 = 0
            ' The remaining count is rebuilt every frame from the cards actually drawn, visited in
            ' draw order.
            For ri = 1 To mmカード枚数
                mmSDIDX = mmSD描画順番(ri)
                With mmSD(mmSDIDX)
                    If .当り済み = False Then
                        mm現在の残り枚数 = mm現在の残り枚数 + 1

                        rズーム = rカードをズーミング And (.ズームbmp <> 0)
                        ooRandMode.pカードをズーミングBOOL = rズーム
                        If rズーム Then
                            ' The index is clamped into 1..ズーム倍数MAX; rX takes the current factor
                            ' and rY the next, wrapping. For example, with MAX 3 and index 3, rX
                            ' uses entry 3 and rY uses entry 1, and the index stays at 1 for the
                            ' next frame.
                            If .ズーム倍数IDX < 1 Then .ズーム倍数IDX = 1
                            If .ズーム倍数IDX > .ズーム倍数MAX Then
                                .ズーム倍数IDX = 1

                            End If
                            rX = .ズーム倍数(.ズーム倍数IDX) * cズームサイズ倍数MAX
                            .ズーム倍数IDX += 1
                            If .ズーム倍数IDX > .ズーム倍数MAX Then .ズーム倍数IDX = 1
                            rY = .ズーム倍数(.ズーム倍数IDX) * cズームサイズ倍数MAX
                        Else
                            rX = 1
                            rY = 1
                        End If
                        If ooRandMode.aa現在と前回の位置データー(rズーム, mmSDIDX, rX, rY, rCenter左, rCenter上, _
                                                             r前回Center左, r前回Center上, r幅, r高, r前回幅, r前回高, 0, 0, 0, 0) Then

                            ' Positions are card centres, so the blit origin is the centre minus
                            ' half the size: for example, centre 300 and width 81 give 300 - 40 =
                            ' 260.
                            rMemCurSrc左 = rCenter左 - r幅 \ 2
                            rMemCurSrc上 = rCenter上 - r高 \ 2
                            If rズーム Then
                                rMemBMP = SelectObject(ghDC1, .ズームbmp)

                                If rMemBMP <> 0 Then
                                    ' Each card bitmap holds two images side by side, each
                                    ' ズームbmpWD wide. The left image is ORed onto the scene with
                                    ' SRCPAINT, then the right image, read from x offset ズームbmpWD,
                                    ' is ANDed with SRCAND.
                                    rResult = StretchBlt(mまとめ描画HDC, rMemCurSrc左, rMemCurSrc上, r幅, r高, ghDC1, 0, 0, .ズームbmpWD, .ズームbmpHT, &HEE0086)
                                    rResult = StretchBlt(mまとめ描画HDC, rMemCurSrc左, rMemCurSrc上, r幅, r高, ghDC1, .ズームbmpWD, 0, .ズームbmpWD, .ズームbmpHT, &H8800C6)
                                    rResult = SelectObject(ghDC1, rMemBMP)
                                End If
                            Else
                                rMemBMP = SelectObject(ghDC1, .bmp)
                                If rMemBMP <> 0 Then
                                    ' Unzoomed cards are copied at 1:1 scale. If the width
                                    ' ooRandMode reports differs from bmpWD, the mismatch is
                                    ' logged and the card is not drawn this frame.
                                    If .bmpWD <> r幅 Then
                                        qqqqq("Not Zoom Mode .bmpWD <> wZoomWD " & .bmpWD & ", " & r幅)
                                    Else
                                        rResult = BitBlt(mまとめ描画HDC, rMemCurSrc左, rMemCurSrc上, r幅, r高, ghDC1, 0, 0, &HEE0086)
                                        rResult = BitBlt(mまとめ描画HDC, rMemCurSrc左, rMemCurSrc上, r幅, r高, ghDC1, .bmpWD, 0, &H8800C6)
                                    End If
                                    rResult = SelectObject(ghDC1, rMemBMP)
                                End If
                            End If

                            ' The hit region moves only when the centre has changed. Its bounding
                            ' box is offset so its middle lands on the new centre: for example,
                            ' left 100, width 40 and centre 150 give rDX = 150 - 20 - 100 = 30.
                            If (rCenter左 - r前回Center左 <> 0) Or (rCenter上 - r前回Center上 <> 0) Then
                                GetRgnBox(.RGN本体, rSRC現在の絶対位置用)
                                rDX = rCenter左 - ⅩRect幅(rSRC現在の絶対位置用) \ 2 - rSRC現在の絶対位置用.lll
                                rDY = rCenter上 - ⅩRect高(rSRC現在の絶対位置用) \ 2 - rSRC現在の絶対位置用.ttt
                                OffsetRgn(.RGN本体, rDX, rDY)  'RGNは現在.RGN本体に有りBMPも正しい状態にある
                            End If
                        End If


                        ' 再作成 is a request code set elsewhere, for example by aa再作成モードの設定; it is
                        ' acted on once here and cleared afterwards.
                        rMemImg再作成 = .再作成
                        Select Case rMemImg再作成
                            ' Code 569 rebuilds the card for a new window size and rescales its
                            ' mover by the resize ratios. Zeroing rMem現在のカード forces the
                            ' current-card display to be redrawn after this frame.
                            Case 569
                                zz移動描画のサイズを設定してBMPとRGNデーターを作る(ghDC1, mmSD(mmSDIDX), rDoFirstMv, r全画幅, r全画高, rReCallCount, rRect核)
                                ooRandMode.aa移動体のサイズ変更(mmSDIDX, mmリサイズ比率幅, mmリサイズ比率高, .bmpWD, .bmpHT, rDX, rDY)
                                rMem現在のカード = 0

                            ' Codes 2 and 9 only repaint the card bitmap, leaving its size and
                            ' region unchanged.
                            Case 2, 9
                                zzmm移動描画用のBMPを描画(mmSD(mmSDIDX), rRect核, ghDC1, 0, 0, 0, 0)

                                If mmSDIDX = mm現在のカード Then
                                    zzmm現在のカードを描画(mm現在のカード, r全画幅)
                                End If

                            ' These codes rebuild the bitmap and region at the current size and
                            ' keep the mover scale at 1.
                            Case 1, 4, 5, 391, 392, 759, 9875
                                rMem再作成乱数 = mmSD(mmSDIDX).再作成
                                zz移動描画のサイズを設定してBMPとRGNデーターを作る(ghDC1, mmSD(mmSDIDX), rDoFirstMv, r全画幅, r全画高, rReCallCount, rRect核)

                                If mmSDIDX = mm現在のカード Then
                                    zzmm現在のカードを描画(mm現在のカード, r全画幅)
                                End If
                                ooRandMode.aa移動体のサイズ変更(mmSDIDX, 1, 1, .bmpWD, .bmpHT, rDX, rDY)

                            ' Code 6 resets movement state shared by all movers rather than
                            ' anything on this card.
                            Case 6
                                ooRandMode.aaAll_Set0_次の軌道中心変更までの角ラジアンABS()


                        End Select
                        .再作成 = 0
                    End If
                End With
            Next

            ' Hit-card handling draws into the composite after every unhit card has been drawn,
            ' before the frame is shown.
            gggint = zz当りカードの移動操作(1, mmSD(mmCurHitSDIDX), 0, mまとめ描画HDC, ghDC1, 0, 0)
            If frmMain.pctメイン.Visible Then frmMain.pctメイン.Visible = False

            '直接描画の場合
            rDC = GetDC(CInt(frmMain.Handle))
            ' The frame is copied straight onto the form's client area below the menu strip, which
            ' is why the picture box is hidden just above.
            If rDC <> 0 Then
                gggint = BitBlt(rDC, 0, frmMain.mMenuHight, r全画幅, r全画高, mまとめ描画HDC, 0, 0, SRCCOPY)
                gggint = ReleaseDC(CInt(frmMain.Handle), rDC)
            End If

            If rMem現在のカード <> mm現在のカード Then
                zzmm現在のカードを描画(mm現在のカード, r全画幅)

                rMem現在のカード = mm現在のカード
            End If

            ' While more than cUser1形 cards remain, all cards are rebuilt after every drop of
            ' remaining \ cUser1形 cards. For example, if cUser1形 were 10 and 45 cards remained,
            ' the unit would be 4, so a rebuild follows four more hits.
            If (mm現在の残り枚数 > cUser1形) AndAlso p残り枚数でカードサイズ変更BOOL Then
                r減少単位 = mm現在の残り枚数 \ cUser1形
                If (r現在の残り枚数 - mm現在の残り枚数) >= r減少単位 Then


                    r現在の残り枚数 = mm現在の残り枚数
                    aa再作成モードの設定(1)
                End If
            End If

            r前回のカード枚数 = mm現在の残り枚数
            rカード枚数 = r前回のカード枚数
            ' The game counts as cleared only when no cards remain and no hit card is still being
            ' handled.
            If (rカード枚数 = 0 And mmCurHitSDIDX = 0) Then

                GoTo Last01
            End If
            If (mmゲームを停止する) Then

                GoTo Last01
            End If
            If gmアプリ終了する Then
                GoTo Last01
            End If

            ' Moves the current card to the last draw slot by shifting the later entries left: for
            ' example, order 1,2,3,4 with current card 2 becomes 1,3,4,2.
            If mmSD描画順番(mmカード枚数) <> mm現在のカード Then
                For rk = 1 To mmカード枚数
                    If (mmSD描画順番(rk) = mm現在のカード) Then
                        For rj = rk To mmカード枚数 - 1
                            mmSD描画順番(rj) = mmSD描画順番(rj + 1)
                        Next
                        mmSD描画順番(mmカード枚数) = mm現在のカード
                        Exit For
                    End If
                Next
            End If
            rCoudNotMoved = True
            ' No frames are drawn while the form is minimized. Mode 2000 is sent once, then
            ' messages are pumped every 500 ms until the window is restored.
            Do While (frmMain.WindowState = FormWindowState.Minimized)
                If rCoudNotMoved Then gggint = zz当りカードの移動操作(2000, mmSD(0), 0, 0, 0, 0, 0)
                rCoudNotMoved = False
                dDoEventsCall = True : Application.DoEvents() : dDoEventsCall = False
                If frmMain.WindowState <> FormWindowState.Minimized Then Exit Do
                Sleep(500)
            Loop
            rループカウント += 1
            ' Messages are pumped on every second frame. The flags tell other code, and any
            ' re-entrant call, that the loop is inside DoEvents.
            If rループカウント Mod 2 = 0 Then
                gmDoEventsゲームループ内で呼び出し中 = True
                dDoEventsCall = True
                Application.DoEvents()
                dDoEventsCall = False
                gmDoEventsゲームループ内で呼び出し中 = False
            End If
        Loop Until mmゲームを停止する OrElse gmアプリ終了する
' Reached by clearing, stopping or exiting. The GDI objects are released here, with the original
' selections put back before each delete.
Last01: '終了時（　停止の繰り返しでも）の最後


        aaゲーム終了時の_BMPとRGNの削除()
        If rMemまとめ描画HDC_ImgEditBmp <> 0 Then
            SelectObject(mまとめ描画HDC, rMemまとめ描画HDC_ImgEditBmp)
            rMemまとめ描画HDC_ImgEditBmp = 0
        End If
        If rMemImgEditBmp <> 0 Then
            gggint = DeleteObject(rMemImgEditBmp)
            rMemImgEditBmp = 0
        End If
        If rMemImgEditBhDC2 <> 0 Then
            SelectObject(ghDC2, rMemImgEditBhDC2)
            rMemImgEditBhDC2 = 0
        End If
        If rMemImgEdit_ImgOrgBmp <> 0 Then
            gggint = DeleteObject(rMemImgEdit_ImgOrgBmp)
            rMemImgEdit_ImgOrgBmp = 0
        End If
        ' On application exit, the state reset, sound and events below are skipped.
        If gmアプリ終了する Then
            Return True
        End If
        m画像の移動とズーム = False
        mmゲームを停止する = False
        mm現在のカード = 0
        mm前回のカード枚数 = mmカード枚数
        ppゲーム実行中 = False
        ppゲームクリア状態 = True

        ' The sound plays only when the loop ended with no cards left.
        If (rカード枚数 = 0) AndAlso pサウンドを鳴らす Then
            rCur = frmMain.Cursor
            frmMain.Cursor = Cursors.WaitCursor
            rサウンドファイル = IIf(pサウンドファイルを順次変更する, pサウンドファイルの配列_NEXT(), pサウンドファイル)
            gggbol = イベントgAppEventMaker.MakeEventサウンドファイルの実行を開始します(rサウンドファイル)
            gggbol = Ⅹサウンドを鳴らす(rサウンドファイル, 1, True, False)
            frmMain.Cursor = rCur
        End If

        If frmMain.pctメイン.Visible = False Then
            aa背景の設定(True)
        End If
        dDoEventsCall = False
        ' Clearing the stored size makes the next start compute window ratios of 1.
        r全画幅 = 0
        r全画高 = 0
        r最大全長 = 0

        gggbol = イベントgAppEventMaker.MakeEventタイマーのオンオフonスイスイonff(5540, False)
        gggstr = イベントgAppEventMaker.MakeEventゲーム開始と停止(False, "")
        gggbol = frmMain.ゲームデーター表示(2, pカード枚数CURVAL, mm現在の残り枚数)
        Return True

    End Function

    ''' <summary>
    ''' Writes the form's client size, minus the menu height, into the ByRef outputs and sets the
    ''' window ratios from the previous values. For example, a stored width of 800 and a client
    ''' width of 1000 give 1.25, while a stored width of 0 gives 1. It then hands the new size and
    ''' the resize-ratio fields to ooRandMode.
    ''' </summary>
    Private Function aaゲームの開始_sub_SetFormSizeData(ByRef d全画幅 As Integer _
    , ByRef d全画高 As Integer, ByRef d最大全長 As Integer _
        , ByRef drc全画面 As RECT _
                             ) As Boolean

        With frmMain
            If d全画幅 = 0 Then
                mmウインドウ比率幅 = 1
                mmウインドウ比率高 = 1
            Else
                mmウインドウ比率幅 = .ClientRectangle.Width / d全画幅
                mmウインドウ比率高 = .ClientRectangle.Height / d全画高
            End If
            d全画幅 = .ClientRectangle.Width
            d全画高 = .ClientRectangle.Height - .mMenuHight

            SetRect(drc全画面, 0, 0, d全画幅, d全画高)
            d最大全長 = CInt(Math.Sqrt(d全画幅 * d全画高) * 2)
        End With
        ooRandMode.aa移動範囲のサイズ変更(d全画幅, d全画高, mmリサイズ比率幅, mmリサイズ比率高)
        mm現在のウインドウ面積 = d全画幅 * d全画高
        Return True
    End Function
    ''' <summary>
    ''' Sets the same rebuild code on every card; the main loop applies it to each unhit card on the
    ''' next frame and then clears it. Returns False and changes nothing when no game is running.
    ''' </summary>
    Friend Function aa再作成モードの設定(ByRef r再作成 As Integer) As Boolean
        Dim rj As Integer

        If ppゲーム実行中 = False Then Return False
        For rj = 1 To mmカード枚数
            mmSD(rj).再作成 = r再作成

        Next
        Return True
    End Function
    ''' <summary>
    ''' Counts the cards whose 当り済み flag is False over 1..mmカード枚数, returning 0 when there are no
    ''' cards.
    ''' </summary>
    Friend Function aa残りカード枚数() As Integer
        Dim ri As Integer, r残りカード枚数 As Integer = 0
        For ri = 1 To mmカード枚数
            If mmSD(ri).当り済み = False Then
                r残りカード枚数 += 1
            End If
        Next
        Return r残りカード枚数
    End Function
    ''' <summary>
    ''' Picks the nearest unhit card below the current one, then wraps to search downward from the
    ''' last card. For example, with 5 cards, current card 2 and card 1 hit, it checks 1, then 5, 4
    ''' and 3. The current card itself is never chosen, so if it is the only card left, nothing
    ''' changes and False is returned.
    ''' </summary>
    Friend Function aa現在のカードを強制変更() As Boolean
        If ppゲーム実行中 = False Then Return False
        Dim ri As Integer
        Dim rI0 As Integer = 0

        For ri = mm現在のカード - 1 To 1 Step -1
            If mmSD(ri).当り済み = False Then
                rI0 = ri
                Exit For
            End If
        Next
        If rI0 = 0 Then
            For ri = mmカード枚数 To mm現在のカード + 1 Step -1
                If mmSD(ri).当り済み = False Then
                    rI0 = ri
                    Exit For
                End If
            Next
        End If
        If rI0 > 0 Then
            mm現在のカード = rI0
        End If
        Return rI0 > 0
    End Function


    ''' <summary>
    ''' Splits IDX - 1 into three base-9 digits, one per channel, each mapped to 20 + 26 * (digit +
    ''' 1), which ranges from 46 to 254, so IDX 1..729 give distinct colours. For example, IDX 11
    ''' gives wTmp 10, digits 1, 1 and 0, and RGB(72, 72, 46).
    ''' </summary>
    Private Function zzColorByIndex(ByRef IDX As Integer) As Integer
        '=======================================================================================
        '           番号(IDX)から表示色を作る
        '=======================================================================================
        Dim rColor As Integer = 0

        Dim b20 As Integer = 20
        Dim rStep As Integer = 26

        Dim wTmp As Integer = IDX - 1

        Dim w1 As Integer = b20 + rStep * (1 + wTmp Mod 9)

        Dim w2 As Integer = b20 + rStep * (1 + (wTmp Mod 81) \ 9)

        Dim w3 As Integer = b20 + rStep * (1 + wTmp \ 81)

        rColor = RGB(w1, w2, w3)

        Return rColor

    End Function
End Class
