''' <summary>
''' The rest of ClsPitapeta: its card and shape records, the command codes its property and
''' user-card calls take, and the game's own steps that the other parts call.
''' </summary>
Partial Public Class ClsPitapeta

    ' The property command codes (the numbers the other games use as literals).
    Private Const ジェネラルプロパティー名 As Integer = 17200
    ''' <summary>
    ''' Several names below share one value, so either name of a pair selects the same branch of a
    ''' _RW property.
    ''' </summary>
    Private Const ジェネラルプロパティー設定 As Integer = 17300                 '規定値に初期化
    Private Const ジェネラルプロパティーDEF As Integer = 17305
    Private Const ジェネラルプロパティー As Integer = 17310                     '取得
    ''' <summary>
    ''' This has the same value as ジェネラルプロパティー, the 17310 read.
    ''' </summary>
    Private Const ジェネラルプロパティー代入 As Integer = 17310                 'プロパティのGetが使う取得
    Private Const ジェネラルプロパティーSET As Integer = 17320
    ''' <summary>
    ''' This has the same value as ジェネラルプロパティーSET, 17320.
    ''' </summary>
    Private Const ジェネラルプロパティーCOPY As Integer = 17320
    Private Const ジェネラルプロパティーINI As Integer = 17330                  'INIの一行から読む
    Private Const ジェネラルプロパティーINI設定 As Integer = 17340              'INIの一行を作る
    Private Const ジェネラルプロパティーTOGGLE As Integer = 17350               'メニューで切り替え
    ''' <summary>
    ''' This has the same value as ジェネラルプロパティーTOGGLE, 17350.
    ''' </summary>
    Private Const ジェネラルプロパティートグル As Integer = 17350
    Private Const ジェネラルプロパティーコピー使用中データーへ As Integer = 17430  'サウンド設定ダイアログへ渡す
    Private Const ジェネラルプロパティー使用中データーからコピー As Integer = 17440  'サウンド設定ダイアログから受ける
    Private Const ジェネラルプロパティーDEFから取得 As Integer = 17450
    Private Const ジェネラルプロパティー分割して使用中データーへ As Integer = 17460
    Private Const ジェネラルプロパティーNEXT As Integer = 17470
    Private Const ジェネラルプロパティーNEXT再設定 As Integer = 17480
    Private Const ジェネラルプロパティー逆転確認 As Integer = 30000             '使用チェック
    Private Const カードの重なりを減らすCAP_不明 As Integer = 45001
    Private Const カードの重なりを減らすCAP_SET As Integer = 45002

    ''' <summary>
    ''' User-made shapes occupy the slots from cカード型USERmin up to cカード型Allmax.
    ''' </summary>
    Private Const enumユーザー作成開始位置 As Integer = cカード型USERmin
    Private Const enumユーザー作成終端位置 As Integer = cカード型Allmax

    ''' <summary>What aaカードの配置と再描画 changes besides the drawing: 在位置 keeps each card at its place.</summary>
    Private Enum enumカードの表示位置指定
        在位置 = 2
    End Enum

    ''' <summary>The user-card commands (the codes Urouro's and Telvelia's user-card calls take).</summary>
    Private Enum ppCommand
        p_ユーザーデフォルト_カードリスト初回表示 = 2000
        p_ユーザーデフォルト_カード選択時表示 = 2002
        p_ユーザーデフォルト_のプレビュー = 2009
        p_ユーザーカードのリセットを行う_SelSetMsg3 = 2022
        p_カード新マーク_ハートなど = 2030
        p_ユーザーカードのリセットを行う = 10020
        p_ユーザーカードのリセットを行う_SysMsg = 10021
        p_ユーザーカードのリセットを行う_SelWrite = 10022
        p_カード型ユーザー型_Read = 10023
        p_カード型ユーザー型_GameView = 10024
        p_カード型ユーザー型_ReadAndGameView = 10025
    End Enum

    ''' <summary>One card: a piece (1 to N) or the hole (N+1 to 2N) its pixels come from.</summary>
    Friend Structure typeカードーデーター
        Dim DoDraw As Boolean
        ''' <summary>
        ''' Set when the piece has been fitted or the game cleared. Drawing, hit tests and the
        ''' remaining count all skip cards with it set.
        ''' </summary>
        Dim 当り削除ずみ As Boolean
        Dim カード型 As Integer
        ''' <summary>
        ''' Index of the card whose 実寸領域 supplies the pixels shown. zzカード一枚を描画 and zzドラッグカードを作る copy
        ''' from that card's place in pctBmp.
        ''' </summary>
        Dim 画素カードID As Integer
        Dim 大中小 As Single
        Dim 再配置用センターx As Single
        Dim 再配置用センターy As Single
        ''' <summary>
        ''' The card's bounding rectangle in pctメイン pixels. Its top-left is where the pixels are
        ''' drawn, where a drag starts from, and what the fit test compares.
        ''' </summary>
        Dim 実寸領域 As RECT
        Dim 重なり調査用領域 As RECT
        Dim 実寸WD As Integer
        Dim 実寸HT As Integer
        ''' <summary>
        ''' Frame width in pixels. Drawn outlines use half of it, at least 1.
        ''' </summary>
        Dim カード枠幅 As Integer
        ''' <summary>
        ''' GDI region handles, 0 when none. zzリージョンデーター削除 frees them and resets them to 0.
        ''' </summary>
        Dim リージョン As Integer
        ''' <summary>
        ''' When this is 0, the frame is drawn around リージョン with FrameRgn instead of this region
        ''' being filled.
        ''' </summary>
        Dim リージョン枠 As Integer
    End Structure

    ''' <summary>One card shape: its title, its width and height factors and its outline on the 1000 scale.</summary>
    Friend Structure typeカード型
        Dim メニュータイトル As String
        Dim メニューに表示 As Boolean
        Dim 縦横比率 As Single
        Dim 基準の倍数値横 As Single
        Dim 基準の倍数値縦 As Single
        ''' <summary>
        ''' Holds the upper bound of ポリゴン, which is one less than the number of points.
        ''' </summary>
        Dim ポリゴン要素数 As Integer
        Dim ポリゴン() As POINTAPI
    End Structure

#Region "カード型の表"
    ''' <summary>
    ''' Fills the 30 shape records from ClsPitapetaCard's default strings (title, shown, ratio,
    ''' width and height factors, point count, "x,y,..." on the 1000 scale); the user defaults
    ''' start as copies.
    ''' </summary>
    Private Function zzカード型データーの規定値設定() As Boolean
        Dim s() As String = {""}
        ' There is one default string per slot from 0 to cカード型Allmax. If they cannot be had, False
        ' is returned and the table is left as it was.
        If Not ooピタペタカード.aaカード型の規定データー文字列設定(s, cカード型Allmax) Then Return False
        For i As Integer = 0 To cカード型Allmax
            Dim f() As String = {""}, xy() As String = {""}
            ' Fields are cut on "<>" into f(1) onward. A record with fewer than seven fields stops
            ' the whole fill with False, leaving the later slots unset.
            If Ⅹ文をカットして配列にする(s(i), "<>", f, False) < 7 Then Return False
            With mカード型データー基本設定(i)
                .メニュータイトル = f(1)
                .メニューに表示 = Val(f(2)) <> 0
                .縦横比率 = CSng(Val(f(3)))
                .基準の倍数値横 = CSng(Val(f(4)))
                .基準の倍数値縦 = CSng(Val(f(5)))
                ' The point count comes from the coordinates, not from field 6. For example,
                ' "0,0,1000,0,1000,1000" gives 6 numbers and 6 \ 2 = 3 points; an odd trailing
                ' number is dropped.
                Dim n As Integer = Ⅹ文をカットして配列にする(f(7), ",", xy, False) \ 2
                ' At least one element is kept, so a record with no coordinates gets a single
                ' point at 0,0.
                ReDim .ポリゴン(Math.Max(0, n - 1))
                For k As Integer = 0 To n - 1
                    .ポリゴン(k).X = CInt(Val(xy(2 * k + 1)))
                    .ポリゴン(k).Y = CInt(Val(xy(2 * k + 2)))
                Next
                ' The 3-point example stores 2 here, and a record with no points also stores 0.
                .ポリゴン要素数 = UBound(.ポリゴン)
            End With
            ' The user table starts as an exact copy, so zzカード型データーは等しい finds every shape
            ' unchanged until the user edits one.
            gggbol = zzカード型タイプコピー(mカード型データーユーザー(i), mカード型データー基本設定(i))
        Next
        Return True
    End Function

    Private Function zzカード型データーは等しい(ByRef a As typeカード型, ByRef b As typeカード型) As Boolean
        ' Or evaluates every comparison. Any difference in a scalar field settles the answer
        ' before the points are compared.
        If a.メニュータイトル <> b.メニュータイトル Or a.メニューに表示 <> b.メニューに表示 Or a.縦横比率 <> b.縦横比率 Or
           a.基準の倍数値横 <> b.基準の倍数値横 Or a.基準の倍数値縦 <> b.基準の倍数値縦 Or a.ポリゴン要素数 <> b.ポリゴン要素数 Then Return False
        ' If either array is Nothing, the shapes are equal only when both are, since Is compares
        ' the references.
        If a.ポリゴン Is Nothing OrElse b.ポリゴン Is Nothing Then Return a.ポリゴン Is b.ポリゴン
        ' The bounds are compared before the loop, so indexing b cannot run past its end.
        If UBound(a.ポリゴン) <> UBound(b.ポリゴン) Then Return False
        For i As Integer = 0 To UBound(a.ポリゴン)
            If a.ポリゴン(i).X <> b.ポリゴン(i).X Or a.ポリゴン(i).Y <> b.ポリゴン(i).Y Then Return False
        Next
        Return True
    End Function

    Private Sub zzリージョンデーター削除(ByRef c As typeカードーデーター)
        ' Handles are deleted only when nonzero and are then set to 0, so a second call on the
        ' same card frees nothing.
        If c.リージョン <> 0 Then gggint = DeleteObject(c.リージョン)
        If c.リージョン枠 <> 0 Then gggint = DeleteObject(c.リージョン枠)
        c.リージョン = 0
        c.リージョン枠 = 0
    End Sub
#End Region

#Region "ゲーム"
    ''' <summary>The pieces (1 to N) not yet fitted into their holes.</summary>
    Friend Function aa残りカード枚数() As Integer
        Dim n As Integer = 0
        ' Only the pieces 1 to N are counted. The holes N+1 to 2N are marked together with their
        ' pieces and would double the count.
        For i As Integer = 1 To p現在のカード枚数
            If Not mカード配列(i).当り削除ずみ Then n += 1
        Next
        Return n
    End Function

    Private Function zz残りカードがない() As Boolean
        Return aa残りカード枚数() = 0
    End Function

    ''' <summary>Takes every card off and shows the picture alone; the game is over.</summary>
    Friend Function aaゲームクリア(ByVal Onゲーム開始 As Boolean) As Boolean
        ' Mode 3 resets the count and time display, and only when a game was running.
        If ppゲーム実行中 Then gggbol = frmMain.ゲームデーター表示(3, 0, 0)
        mドラッグ中のカード = 0
        frmMain.pctCardHit.Visible = False
        ' Every card from 1 up, pieces and holes alike, is marked gone and loses its regions,
        ' whether or not a game was running.
        For i As Integer = 1 To UBound(mカード配列)
            mカード配列(i).当り削除ずみ = True
            zzリージョンデーター削除(mカード配列(i))
        Next
        ppゲームクリア状態 = True
        ' With no game running, only the clear state changes: nothing is redrawn and no events are
        ' raised.
        If Not ppゲーム実行中 Then Return True
        ppゲーム実行中 = False
        gggbol = イベントgAppEventMaker.MakeEventタイマーのオンオフonスイスイonff(5540, False)
        gggstr = イベントgAppEventMaker.MakeEventゲーム開始と停止(False, "")
        ' The redraw is skipped when the clear is part of starting a new game, since the new deal
        ' draws the picture itself. It is also skipped while the program ends.
        If Not Onゲーム開始 And Not gmアプリ終了する Then gggbol = aa描画用_pctBoxs_セットImage_サイズが変わっていなければ_pctメインだけ(frmMain, "", False)
        Return True
    End Function

    ''' <summary>
    ''' Draws the game on pctメイン: the dimmed picture, each hole filled with the hole colour, then
    ''' the pieces in their drawing order, each showing the picture from its hole's place. Card
    ''' r描画しないカード (0: none) is left out (it is being dragged); rDX, rDY move it when given.
    ''' </summary>
    Private Function zzカード描画(ByVal r描画しないカード As Integer, ByVal rDX As Integer, ByVal rDY As Integer) As Boolean
        If r描画しないカード = 0 Then r描画しないカード = mドラッグ中のカード ' a repaint during a drag leaves the dragged piece out too
        With frmMain
            ' Both the shown image and the dimmed copy must exist; otherwise nothing is drawn and
            ' False is returned.
            If .pctメイン.Image Is Nothing OrElse mImg現在サイズGray Is Nothing Then Return False
            Using g As Graphics = Graphics.FromImage(.pctメイン.Image)
                ' A running game starts from the dimmed picture. After the game, only the full
                ' picture is drawn and the card loops below are skipped.
                g.DrawImageUnscaled(If(ppゲーム実行中, mImg現在サイズGray, .pctBmp.Image), 0, 0)
            End Using
            If ppゲーム実行中 Then
                Dim N As Integer = p現在のカード枚数
                Dim hdc As Integer = GetDC(.pctメイン.Image)
                ' The full picture in pctBmp is the source that every piece copies its pixels
                ' from.
                Dim hsrc As Integer = GetDC(.pctBmp.Image)
                ' Both brushes are made for this one draw and deleted at its end.
                Dim br背景 As Integer = CreateSolidBrush(pゲーム配色抜け背景), br枠 As Integer = CreateSolidBrush(pゲーム配色外枠)
                ' Holes come first, so the pieces drawn next cover them. A hole gets the hole
                ' colour as its fill, while a piece gets 0 and so shows picture pixels.
                For i As Integer = N + 1 To N + N
                    If Not mカード配列(i).当り削除ずみ Then zzカード一枚を描画(hdc, hsrc, i, 0, 0, br背景, br枠)
                Next
                ' m描画検査配列 is the stacking order: a piece later in it is drawn over earlier ones.
                ' That is why a picked piece is moved to the end.
                For k As Integer = 1 To N
                    Dim i As Integer = m描画検査配列(k)
                    If Not mカード配列(i).当り削除ずみ And i <> r描画しないカード Then zzカード一枚を描画(hdc, hsrc, i, 0, 0, 0, br枠)
                Next
                ' The excluded piece is drawn last, on top of all, only when an offset is given.
                ' With 0, 0 it stays off the board, as at the start of a drag.
                If r描画しないカード <> 0 And (rDX <> 0 Or rDY <> 0) Then zzカード一枚を描画(hdc, hsrc, r描画しないカード, rDX, rDY, 0, br枠)
                gggint = DeleteObject(br背景) : gggint = DeleteObject(br枠)
                gggint = ReleaseDC(0, hsrc)
                gggint = ReleaseDC(0, hdc)
            End If
            .pctメイン.Invalidate()
        End With
        Return True
    End Function

    ''' <summary>One card at its place moved by dx, dy: a hole is filled with br塗り, a piece shows the picture of its hole; then its frame.</summary>
    Private Sub zzカード一枚を描画(ByVal hdc As Integer, ByVal hsrc As Integer, ByVal i As Integer, ByVal dx As Integer, ByVal dy As Integer, ByVal br塗り As Integer, ByVal br枠 As Integer)
        With mカード配列(i)
            ' The offset is applied to copies, so the stored regions keep their places for hit
            ' tests and later draws. Both copies are deleted at the end.
            Dim rgn As Integer = Ⅹリージョンcopy(.リージョン, False)
            Dim rgn枠 As Integer = If(.リージョン枠 = 0, 0, Ⅹリージョンcopy(.リージョン枠, False))
            gggint = OffsetRgn(rgn, dx, dy)
            If rgn枠 <> 0 Then gggint = OffsetRgn(rgn枠, dx, dy)
            If br塗り <> 0 Then
                gggint = FillRgn(hdc, rgn, br塗り)
            Else
                ' The source is the hole's rectangle: piece i shows the part of the full picture
                ' that belongs at its hole, drawn at its own place moved by dx, dy.
                Dim r As RECT = mカード配列(.画素カードID).実寸領域
                ' The clip limits the rectangular BitBlt to the card's shape. Selecting 0
                ' afterwards removes the clip before the next card.
                gggint = SelectClipRgn(hdc, rgn)
                gggint = BitBlt(hdc, .実寸領域.lll + dx, .実寸領域.ttt + dy, .実寸WD, .実寸HT, hsrc, r.lll, r.ttt, SRCCOPY)
                gggint = SelectClipRgn(hdc, 0)
            End If
            If rgn枠 <> 0 Then
                gggint = FillRgn(hdc, rgn枠, br枠)
            Else
                ' Without a frame region, the outline is drawn at half the frame width. A width of
                ' 5 gives 2; a width of 1 gives 0, which is raised to 1.
                gggint = FrameRgn(hdc, rgn, br枠, Math.Max(1, .カード枠幅 \ 2), Math.Max(1, .カード枠幅 \ 2))
            End If
            gggint = DeleteObject(rgn)
            If rgn枠 <> 0 Then gggint = DeleteObject(rgn枠)
        End With
    End Sub

    Private mドラッグ中のカード As Integer
    Private mドラッグ開始X As Integer, mドラッグ開始Y As Integer

    ''' <summary>
    ''' The mouse on pctメイン (op 1 down, 2 move, 3 up): the left button picks the top piece under
    ''' it, drags it, and drops it. A piece dropped near its own hole fits: both go, with sound, the
    ''' ring and the optional flash; otherwise it goes back. The last fitted piece ends the game.
    ''' </summary>
    Friend Function aaマウスイベント(ByVal op As Integer, ByVal btn As Integer, ByVal x As Integer, ByVal y As Integer) As Boolean
        Dim hit As PictureBox = frmMain.pctCardHit
        Select Case op
            Case 1
                ' Only a left press with no drag already under way starts a drag.
                If btn <> MouseButtons.Left Or mドラッグ中のカード <> 0 Then Return False
                ' The drawing order is walked from its end, so where pieces overlap, the one drawn
                ' on top is the one picked.
                For k As Integer = p現在のカード枚数 To 1 Step -1
                    Dim i As Integer = m描画検査配列(k)
                    If Not mカード配列(i).当り削除ずみ AndAlso PtInRegion(mカード配列(i).リージョン, x, y) <> 0 Then
                        ' The piece goes to the top of the order and its start point is kept. The
                        ' board is then redrawn without it, and the floating copy takes its place.
                        gggbol = zz描画順を最後に(i)
                        mドラッグ中のカード = i : mドラッグ開始X = x : mドラッグ開始Y = y
                        gggbol = zzカード描画(i, 0, 0)
                        gggbol = zzドラッグカードを作る(i)
                        Return True
                    End If
                Next
                Return False
            Case 2
                If mドラッグ中のカード = 0 Then Return False
                With mカード配列(mドラッグ中のカード)
                    ' With the option on, the board image also gets the piece drawn at its current
                    ' offset, beneath the floating copy.
                    If pカード移動の軌跡を残すBOOL Then gggbol = zzカード描画(mドラッグ中のカード, x - mドラッグ開始X, y - mドラッグ開始Y)
                    ' The floating copy is placed in the coordinates of pctメイン's container:
                    ' pctメイン's own position, plus the card's place, plus the mouse offset since
                    ' the press.
                    hit.Location = New Point(frmMain.pctメイン.Left + .実寸領域.lll + x - mドラッグ開始X, frmMain.pctメイン.Top + .実寸領域.ttt + y - mドラッグ開始Y)
                    hit.Refresh()
                End With
                Return True
            Case 3
                If mドラッグ中のカード = 0 Then Return False
                Dim i As Integer = mドラッグ中のカード
                ' The drag is cleared before any drawing, because zzカード描画 would otherwise still
                ' leave this piece out when given 0.
                mドラッグ中のカード = 0
                Dim dx As Integer = x - mドラッグ開始X, dy As Integer = y - mドラッグ開始Y
                ' Piece i's hole is card i + N.
                Dim hole As RECT = mカード配列(i + p現在のカード枚数).実寸領域
                With mカード配列(i)
                    ' The tolerance is a fifth of the piece's shorter side, but at least 6 pixels.
                    ' A 60 by 40 piece allows 8 pixels; a 20 by 25 piece allows 6.
                    Dim tol As Integer = Math.Max(6, Math.Min(.実寸WD, .実寸HT) \ 5)
                    ' Only the top-left corners are compared, after moving the piece by the drag
                    ' offset. Both distances must be within the tolerance.
                    If Math.Abs(.実寸領域.lll + dx - hole.lll) <= tol And Math.Abs(.実寸領域.ttt + dy - hole.ttt) <= tol Then
                        hit.Visible = False
                        Return zzカードが合った(i)
                    End If
                    ' Not its hole: the piece slides back, faster at a higher speed.
                    Dim steps As Integer = 2 + 3 * (4 - Ⅹ数値範囲Int(0, 4, pカードスピード))
                    ' s counts down to 0, so the last position is the piece's own place. With 2
                    ' steps, the copy first stands at half the offset, then at none.
                    For s As Integer = steps - 1 To 0 Step -1
                        hit.Location = New Point(frmMain.pctメイン.Left + .実寸領域.lll + dx * s \ steps, frmMain.pctメイン.Top + .実寸領域.ttt + dy * s \ steps)
                        hit.Refresh()
                        Sleep(10)
                    Next
                End With
                hit.Visible = False
                ' With the drag already cleared, this redraw puts the piece back at its place.
                Return zzカード描画(0, 0, 0)
        End Select
        Return False
    End Function

    ''' <summary>Puts card i last in the drawing order, on top of the others.</summary>
    Private Function zz描画順を最後に(ByVal i As Integer) As Boolean
        Dim N As Integer = p現在のカード枚数
        ' The search covers indices 1 to N only. A card not found gives -1, which k < 1 catches.
        Dim k As Integer = Array.IndexOf(m描画検査配列, i, 1, N)
        If k < 1 Then Return False
        ' Later entries shift down one place and i goes last. The order 3, 1, 2 with 3 picked
        ' becomes 1, 2, 3.
        For j As Integer = k To N - 1
            m描画検査配列(j) = m描画検査配列(j + 1)
        Next
        m描画検査配列(N) = i
        Return True
    End Function

    ''' <summary>pctCardHit becomes piece i (its picture and drag-coloured frame, in its shape) over its place.</summary>
    Private Function zzドラッグカードを作る(ByVal i As Integer) As Boolean
        Dim hit As PictureBox = frmMain.pctCardHit
        With mカード配列(i)
            ' The bitmap is at least 1 by 1, so an empty card size still makes a valid bitmap.
            Dim img As New Bitmap(Math.Max(1, .実寸WD), Math.Max(1, .実寸HT))
            Dim r As RECT = mカード配列(.画素カードID).実寸領域
            Using g As Graphics = Graphics.FromImage(img)
                ' The pixels come from the hole's rectangle of the full picture, the same pixels
                ' zzカード一枚を描画 shows for this piece.
                g.DrawImage(frmMain.pctBmp.Image, New Rectangle(0, 0, img.Width, img.Height), r.lll, r.ttt, img.Width, img.Height, GraphicsUnit.Pixel)
            End Using
            Dim rgn As Integer = Ⅹリージョンcopy(.リージョン, True)
            Dim hdc As Integer = GetDC(img), br As Integer = CreateSolidBrush(pゲーム配色外枠ドラッグ)
            gggint = FrameRgn(hdc, rgn, br, Math.Max(1, .カード枠幅 \ 2), Math.Max(1, .カード枠幅 \ 2))
            gggint = DeleteObject(br) : gggint = ReleaseDC(0, hdc)
            ' The previous drag image is disposed before the new one replaces it.
            If hit.Image IsNot Nothing Then hit.Image.Dispose()
            hit.Image = img
            hit.SetBounds(frmMain.pctメイン.Left + .実寸領域.lll, frmMain.pctメイン.Top + .実寸領域.ttt, img.Width, img.Height)
            ' After SetWindowRgn the window owns rgn, so it is not deleted here. The control then
            ' takes the piece's shape.
            gggint = SetWindowRgn(hit.Handle.ToInt64(), rgn, True)
            hit.Visible = True
            hit.BringToFront()
            hit.Refresh()
        End With
        Return True
    End Function

    ''' <summary>Piece i fits its hole: both go, with the hit sound, the flash and the ring; the last one ends the game.</summary>
    Private Function zzカードが合った(ByVal i As Integer) As Boolean
        Dim j As Integer = i + p現在のカード枚数
        ' Both cards are marked before any drawing, so the redraw below leaves out the pair.
        mカード配列(i).当り削除ずみ = True
        mカード配列(j).当り削除ずみ = True
        If pサウンドを鳴らす Then
            ' With sequential change on, each hit takes the next file in the sound list; otherwise
            ' the one set file plays.
            Dim wSound As String = If(pサウンドファイルを順次変更する, pサウンドファイルの配列_NEXT(), pサウンドファイル)
            gggbol = イベントgAppEventMaker.MakeEventサウンドファイルの実行を開始します(wSound)
            gggbol = Ⅹサウンドを鳴らす(wSound, 1, False, False)
        End If
        With mカード配列(j).実寸領域
            If pカード一致で反転するBOOL Then
                Dim hdc As Integer = GetDC(frmMain.pctメイン.Image)
                gggint = SelectClipRgn(hdc, mカード配列(j).リージョン)
                ' DSTINVERT inverts the pixels of the hole rectangle within the hole's region
                ' clip. The inversion shows for 150 ms before the redraw removes it.
                gggint = PatBlt(hdc, .lll, .ttt, .rrr - .lll, .bbb - .ttt, &H550009)
                gggint = ReleaseDC(0, hdc)
                frmMain.pctメイン.Refresh()
                Sleep(150)
            End If
            gggbol = zzカード描画(0, 0, 0)
            frmMain.pctメイン.Refresh()
            ' The ring starts at the centre of the hole's rectangle. For example, left 100, right
            ' 160, top 40 and bottom 80 give 130, 60.
            gggbol = frmMain.DoRingShowStart((.lll + .rrr) \ 2, (.ttt + .bbb) \ 2, pゲーム配色外枠)
        End With
        ' The regions are freed only after the flash and the redraw, both of which still use the
        ' hole's region.
        zzリージョンデーター削除(mカード配列(i))
        zzリージョンデーター削除(mカード配列(j))
        ' The last pair ends the game: the result panel is shown with mode 2 and the stop event is
        ' raised. Otherwise, the card sizes may change now that fewer cards are left.
        If zz残りカードがない() Then
            ppゲーム実行中 = False
            gggbol = frmMain.ゲームデーター表示(2, p現在のカード枚数, 0)
            gggstr = イベントgAppEventMaker.MakeEventゲーム開始と停止(False, "")
        Else
            gggbol = p残り枚数でカードサイズ変更の検査と再描画()
        End If
        Return True
    End Function
#End Region

#Region "ダイアログ"
    Friend Sub mn3optオプション設定Dlg_Load_1_Disposed_2(ByVal op As Integer, ByVal rOwner As Form)
        Select Case op
            Case 1
                If gmアプリ終了する Then Exit Sub
                ' A new dialog is made and shown modeless only when the check returns 1; otherwise
                ' the existing one stays.
                If 1 = GMCOM_ダイアログモードレス表示チェック(標準オプション設定Dlg) Then
                    標準オプション設定Dlg = New 四frmDlgOptionSTD
                    標準オプション設定Dlg.Show(rOwner)
                End If
            ' Op 2 comes when the dialog is disposed. Dropping the reference lets the next op 1
            ' make a new one.
            Case 2
                標準オプション設定Dlg = Nothing
        End Select
    End Sub

    Private Sub 標準オプション設定Dlg_標準オプション設定Dlgの初期化をしてください(ByRef wIsOK As Boolean, ByRef wMe_gmDlgID As Integer, ByRef wlstカード一致で反転表示 As ListBox, ByRef wlstカード移動の軌跡を残す As ListBox, ByRef wlst背景の明るさ As ListBox, ByRef wlst枠の太さ As ListBox, ByRef wlstカードスピード As ListBox) Handles 標準オプション設定Dlg.標準オプション設定Dlgの初期化をしてください
        ' This dialog's id comes back as rMe_gmDlgID in the show and hide events.
        wMe_gmDlgID = 5531
        gggbol = pカード一致で反転する_ListBox初期化(wlstカード一致で反転表示)
        gggbol = pカード移動の軌跡を残す_ListBox初期化(wlstカード移動の軌跡を残す)
        pゲーム用ファイルの明るさListBoxに設定(wlst背景の明るさ)
        pカードサイズ枠の太さListBoxに設定(wlst枠の太さ)
        pカードスピードListBoxに設定(wlstカードスピード)
        wIsOK = True
    End Sub

    Private Sub 標準オプション設定Dlg_カラーデーターをください(ByRef wmp配色枠標準 As Integer, ByRef wmp配色枠ドラッグ As Integer, ByRef wmp配色背景 As Integer) Handles 標準オプション設定Dlg.カラーデーターをください
        wmp配色枠標準 = pゲーム配色外枠
        wmp配色枠ドラッグ = pゲーム配色外枠ドラッグ
        wmp配色背景 = pゲーム配色抜け背景
    End Sub

    Private Sub 標準オプション設定Dlg_他のウインドウが表示あるいは非表示になりました(ByVal rMe_gmDlgID As Integer, ByVal r表示変更ウインドウID As Integer, ByVal r表示True消去False As Boolean, ByRef wRet_rMe_gmDlgIDウインドウを消去しなさい As Boolean) Handles 標準オプション設定Dlg.他のウインドウが表示あるいは非表示になりました
        ' The shared helper decides whether this dialog closes when another window is shown or
        ' hidden.
        wRet_rMe_gmDlgIDウインドウを消去しなさい = GMCOM_Dlgs他のウインドウの表示_非表示イベントで_rMe_ウインドウを消去しなさい(rMe_gmDlgID, r表示変更ウインドウID, r表示True消去False)
    End Sub

    Friend Sub mn3optサウンド設定Dlg_Load_1_Disposed_2(ByVal op As Integer, ByVal rOwner As Form)
        Select Case op
            Case 1
                If gmアプリ終了する Then Exit Sub
                If 1 = GMCOM_ダイアログモードレス表示チェック(標準サウンド設定Dlg) Then
                    標準サウンド設定Dlg = New 四frmDlgSound
                    標準サウンド設定Dlg.Owner = rOwner
                    標準サウンド設定Dlg.Show(rOwner)
                End If
            Case 2
                標準サウンド設定Dlg = Nothing
        End Select
    End Sub

    Private Sub 標準サウンド設定Dlg_標準サウンド設定Dlgの初期化をしてください(ByRef wIsOK As Boolean, ByRef wMe_gmDlgID As Integer) Handles 標準サウンド設定Dlg.標準サウンド設定Dlgの初期化をしてください
        wIsOK = True
        wMe_gmDlgID = 5533
    End Sub

    Private Sub 標準サウンド設定Dlg_他のウインドウが表示あるいは非表示になりました(ByVal rMe_gmDlgID As Integer, ByVal r表示変更ウインドウID As Integer, ByVal r表示True消去False As Boolean, ByRef wRet_rMe_gmDlgIDウインドウを消去しなさい As Boolean) Handles 標準サウンド設定Dlg.他のウインドウが表示あるいは非表示になりました
        wRet_rMe_gmDlgIDウインドウを消去しなさい = GMCOM_Dlgs他のウインドウの表示_非表示イベントで_rMe_ウインドウを消去しなさい(rMe_gmDlgID, r表示変更ウインドウID, r表示True消去False)
    End Sub

    Private Sub 標準サウンド設定Dlg_標準サウンド設定Dlgの選択リストインデックスが意図的に変更されました(ByVal r新リストインデックス As Integer) Handles 標準サウンド設定Dlg.標準サウンド設定Dlgの選択リストインデックスが意図的に変更されました
        ' The user's choice in the sound list becomes the current sound.
        gggint = pサウンドファイルの配列_Cur_NewSet(r新リストインデックス)
    End Sub

    Friend Sub aaゲームカードサイズDlg_Load_1_Disposed_2(ByVal op As Integer, ByVal rOwner As Form)
        Select Case op
            Case 1
                If gmアプリ終了する Then Exit Sub
                If 1 = GMCOM_ダイアログモードレス表示チェック(ゲームカードサイズDlg) Then
                    ゲームカードサイズDlg = New frmDlgGameCardSize
                    ゲームカードサイズDlg.Show(rOwner)
                End If
            Case 2
                ゲームカードサイズDlg = Nothing
        End Select
    End Sub

    Private Sub ゲームカードサイズDlg_ゲームカードサイズDlgの初期化をしてください(ByRef wIsOK As Boolean, ByRef wMe_gmDlgID As Integer, ByRef wlstカードサイズ大中小モード As ListBox, ByRef wlst残り枚数でカードサイズ変更 As ListBox, ByRef wlstゲームカードのサイズ As ListBox, ByRef wlstゲームカードのサイズ変更比率 As ListBox) Handles ゲームカードサイズDlg.ゲームカードサイズDlgの初期化をしてください
        wMe_gmDlgID = 5532
        ' The lists are filled from the current properties before the dialog reports itself ready.
        zzカードサイズのリストを設定(wlstカードサイズ大中小モード, wlst残り枚数でカードサイズ変更, wlstゲームカードのサイズ, wlstゲームカードのサイズ変更比率)
        wIsOK = True
    End Sub

    Private Sub zzカードサイズのリストを設定(ByVal lst大中小 As ListBox, ByVal lst残り枚数 As ListBox, ByVal lstサイズ As ListBox, ByVal lst比率 As ListBox)
        ' The two mode lists take their index straight from the properties, while the size and
        ' rate lists are filled by their own setters.
        lst大中小.SelectedIndex = pゲームカードのサイズ大中小ListIDX
        lst残り枚数.SelectedIndex = p残り枚数でカードサイズ変更ListIDX
        pゲームカードのサイズListBoxに設定(lstサイズ)
        pゲームカードのサイズ変更比率ListBoxに設定(lst比率)
    End Sub

    ''' <summary>A list of the card size dialog changed (1 size mix, 2 grow as cards go, 3 card size, 4 growth rate).</summary>
    Private Sub ゲームカードサイズDlg_ゲームカードサイズDlgの_ControlEvent_を処理してください(ByRef OpEvent_大中小1_残り枚数2_カードのサイズ3_変更比率4 As Integer, ByRef rlstカードサイズ大中小モード As ListBox, ByRef rlst残り枚数でカードサイズ変更 As ListBox, ByRef rlstゲームカードのサイズ As ListBox, ByRef rlstゲームカードのサイズ変更比率 As ListBox) Handles ゲームカードサイズDlg.ゲームカードサイズDlgの_ControlEvent_を処理してください
        Select Case OpEvent_大中小1_残り枚数2_カードのサイズ3_変更比率4
            ' Each event writes back only the list that changed.
            Case 1 : pゲームカードのサイズ大中小ListIDX = rlstカードサイズ大中小モード.SelectedIndex
            Case 2 : p残り枚数でカードサイズ変更ListIDX = rlst残り枚数でカードサイズ変更.SelectedIndex
            Case 3 : pゲームカードのサイズListBoxから読出し(rlstゲームカードのサイズ)
            Case 4 : pゲームカードのサイズ変更比率ListBoxから読出し(rlstゲームカードのサイズ変更比率)
        End Select
    End Sub

    ''' <summary>The card size dialog's menu: 10 undo to the values at opening, 20 defaults, 1-5 deal, 99 quit.</summary>
    Private Sub ゲームカードサイズDlg_ゲームカードサイズDlgの_MenuEvent_を処理してください(ByRef op As Integer, ByRef wlstカードサイズ大中小モード As ListBox, ByRef wlst残り枚数でカードサイズ変更 As ListBox, ByRef wlstゲームカードのサイズ As ListBox, ByRef wlstゲームカードのサイズ変更比率 As ListBox, ByVal rmlstカードサイズ大中小モード As Boolean, ByVal rmlst残り枚数でカードサイズ変更 As Boolean, ByVal rmlstゲームカードのサイズListIndex_0_4 As Integer, ByVal rmlstゲームカードのサイズ変更比率ListIndex_0_4 As Integer) Handles ゲームカードサイズDlg.ゲームカードサイズDlgの_MenuEvent_を処理してください
        Select Case op
            ' Op 10 takes the values the dialog recorded when it opened, and op 20 takes the
            ' defaults. The lists are then refreshed from the properties.
            Case 10, 20
                Dim b元 As Boolean = (op = 10)
                pゲームカードのサイズ大中小ListIDX = If(b元, If(rmlstカードサイズ大中小モード, 1, 0), If(pゲームカードのサイズ大中小DEF, 0, 1))
                p残り枚数でカードサイズ変更ListIDX = If(b元, If(rmlst残り枚数でカードサイズ変更, 1, 0), If(p残り枚数でカードサイズ変更DEF, 0, 1))
                pゲームカードのサイズListIndex_0_4 = If(b元, rmlstゲームカードのサイズListIndex_0_4, pゲームカードのサイズListIndex_0_4_DEF)
                pゲームカードのサイズ変更比率ListIndex_0_4 = If(b元, rmlstゲームカードのサイズ変更比率ListIndex_0_4, pゲームカードのサイズ変更比率ListIndex_0_4_DEF)
                zzカードサイズのリストを設定(wlstカードサイズ大中小モード, wlst残り枚数でカードサイズ変更, wlstゲームカードのサイズ, wlstゲームカードのサイズ変更比率)
            Case 1 To 5
                ' A card-count item in the dialog deals exactly as the main menu does.
                frmMain.mn1gameカード枚数指定Do_ClickCOM(op)
            Case 99
                ' Quit goes through the main form's exit handler, which closes the form.
                frmMain.mn1gameこのアプリを終了_Click(Nothing, Nothing)
        End Select
    End Sub

    Private Sub ゲームカードサイズDlg_ゲームカードサイズDlgの_MenusEnabled_を設定してください(ByRef wmnuすべて元に戻す As ToolStripMenuItem, ByRef wmnu規定値にリセット As ToolStripMenuItem, ByVal rmlstカードサイズ大中小モード As Boolean, ByVal rmlst残り枚数でカードサイズ変更 As Boolean, ByVal rmlstゲームカードのサイズListIndex_0_4 As Integer, ByVal rmlstゲームカードのサイズ変更比率ListIndex_0_4 As Integer) Handles ゲームカードサイズDlg.ゲームカードサイズDlgの_MenusEnabled_を設定してください
        ' Undo is enabled when any of the four values differs from its value at opening.
        wmnuすべて元に戻す.Enabled = (pゲームカードのサイズ大中小ListIDX <> If(rmlstカードサイズ大中小モード, 1, 0)) Or (p残り枚数でカードサイズ変更ListIDX <> If(rmlst残り枚数でカードサイズ変更, 1, 0)) Or
            (pゲームカードのサイズListIndex_0_4 <> rmlstゲームカードのサイズListIndex_0_4) Or (pゲームカードのサイズ変更比率ListIndex_0_4 <> rmlstゲームカードのサイズ変更比率ListIndex_0_4)
        ' Reset is enabled when any of the four differs from its default.
        wmnu規定値にリセット.Enabled = (pゲームカードのサイズ大中小 <> pゲームカードのサイズ大中小DEF) Or (p残り枚数でカードサイズ変更 <> p残り枚数でカードサイズ変更DEF) Or
            (pゲームカードのサイズListIndex_0_4 <> pゲームカードのサイズListIndex_0_4_DEF) Or (pゲームカードのサイズ変更比率ListIndex_0_4 <> pゲームカードのサイズ変更比率ListIndex_0_4_DEF)
    End Sub
#End Region

#Region "設定ファイル"
    ''' <summary>
    ''' The settings pass (17300 also sets the shape table, then defaults; 17330 read; 17340
    ''' write) over every game property; the picture dialog then does its own.
    ''' </summary>
    Friend Function aaプロパティ初期化_INI読出し書込みsub(ByRef プロパコマンド As Integer, ByRef ini配列() As String, ByRef CurIDX As Integer) As Boolean
        Dim wAry() As String = {""}
        Dim props() As Func(Of Integer, String, String) = {
            Function(c, s) pゲームカード型_RW(c, s), Function(c, s) p現在のカード枚数_RW(c, s),
            Function(c, s) pゲーム用ファイルの切り替え時間間隔_RW(c, s), Function(c, s) pゲーム用ファイルの明るさ_RW(c, s),
            Function(c, s) pゲーム配色外枠_RW(c, s), Function(c, s) pゲーム配色外枠ドラッグ_RW(c, s), Function(c, s) pゲーム配色抜け背景_RW(c, s),
            Function(c, s) pカード一致で反転する_RW(c, s), Function(c, s) pカード移動の軌跡を残す_RW(c, s),
            Function(c, s) pカードサイズ枠の太さ_RW(c, s), Function(c, s) pカードスピード_RW(c, s), Function(c, s) pカードの重なりを減らす_RW(c, s),
            Function(c, s) pゲームカードのサイズ大中小_RW(c, s), Function(c, s) pゲームカードのサイズ_RW(c, s),
            Function(c, s) pゲームカードのサイズ変更比率_RW(c, s), Function(c, s) p残り枚数でカードサイズ変更_RW(c, s),
            Function(c, s) pサウンドを鳴らす_RW(c, s), Function(c, s) pサウンドファイル_RW(c, s),
            Function(c, s) pサウンドファイルを順次変更する_RW(c, s), Function(c, s) pサウンドファイルの配列_RW(c, wAry, s)}
        ' Only for 17300 is the shape table built first, ahead of the property defaults.
        If プロパコマンド = 17300 Then gggbol = zzカード型データーの規定値設定()
        ' If the shared pass reports False, the picture dialog is skipped, yet True is still
        ' returned.
        If Not GMCOMプロパティ一覧_INI読出し書込み(プロパコマンド, ini配列, CurIDX, props) Then Return True
        ' The game picture dialog adds its own settings to the same array at CurIDX.
        gggbol = DlgFileゲーム用.aaプロパティ初期化_INI読出し書込みsub(プロパコマンド, ini配列, CurIDX)
        Return True
    End Function
#End Region

End Class
