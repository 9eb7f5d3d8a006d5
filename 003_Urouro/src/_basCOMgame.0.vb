Imports System.Runtime.InteropServices

Partial Module 五basCOMgame

    ''' <summary>
    ''' Sequential layout keeps the four fields in the order GDI calls read them, so this structure
    ''' can be passed to SetRect, FillRect, GetRgnBox and the rest; the conversion below hands lll,
    ''' ttt, rrr, bbb to Rectangle.FromLTRB as left, top, right, bottom.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)> Public Structure RECT
        Public lll As Integer
        Public ttt As Integer
        Public rrr As Integer
        Public bbb As Integer
    End Structure

    <StructLayout(LayoutKind.Sequential)> Public Structure POINTAPI
        Public X As Integer
        Public Y As Integer
    End Structure

    'CombineRgn のモード
    Public Const RGN_AND As Integer = 1
    Public Const RGN_OR As Integer = 2
    Public Const RGN_XOR As Integer = 3
    Public Const RGN_DIFF As Integer = 4
    Public Const RGN_COPY As Integer = 5

    'ラスターオペレーション
    Public Const SRCPAINT As Integer = &HEE0086
    Public Const SRCAND As Integer = &H8800C6
    Public Const WHITENESS As Integer = &HFF0062

    'GetStockObject
    Public Const WHITE_BRUSH As Integer = 0
    Public Const BLACK_BRUSH As Integer = 4

    'Ⅹマウスイベント検査2022
    Public Const gcoMsDown As Integer = 1300
    Public Const gcoMsMove As Integer = 1310
    Public Const gcoMsUp As Integer = 1320

    'ⅩFormMove
    Public Const gcoフォームをスクリーン内に移動 As Integer = 1210
    Public Const gcoフォーム中心をマウス位置中心に移動 As Integer = 1240

    Public gggstr As String
    ''' <summary>
    ''' Both shared arrays start with one element, so code reading index 0 finds a value before
    ''' anything fills them.
    ''' </summary>
    Public gggstrary() As String = {""}
    Public gggintary() As Integer = {0}

    Private mmmmmm_cならFormサイズ変更中 As Boolean
    Private mmm大行_さにもう一個設定 As Boolean

    ''' <summary>デバッグ用の出力</summary>
    Public Sub qqqqq(ByVal s As String)
        ' Debug.Print is conditional on the DEBUG symbol, so release builds print nothing.
        Debug.Print(s)
    End Sub

#Region "メッセージ"
    Public Function ⅩMsgBox_OK_情報(ByVal msg As String) As MsgBoxResult
        Return MsgBox(msg, MsgBoxStyle.OkOnly Or MsgBoxStyle.Information, GMCOMアプリタイトル(""))
    End Function
    Public Function ⅩMsgBox_OK_注意(ByVal msg As String) As MsgBoxResult
        Return MsgBox(msg, MsgBoxStyle.OkOnly Or MsgBoxStyle.Exclamation, GMCOMアプリタイトル(""))
    End Function
    Public Function ⅩMsgBox_Yes_TRUE_No_FALSE(ByVal title As String, ByVal msg As String) As Boolean
        ' An empty title falls back to the program title; only a Yes answer gives True, and
        ' closing the box counts as No.
        Return MsgBox(msg, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, If(title = "", GMCOMアプリタイトル(""), title)) = MsgBoxResult.Yes
    End Function
    Public Function ⅩMsgBox_アプリ終了しますか(Optional ByVal アプリ名 As String = "") As Boolean
        If アプリ名 = "" Then アプリ名 = GMCOMアプリタイトル("")
        Return ⅩMsgBox_Yes_TRUE_No_FALSE(アプリ名, "「" & アプリ名 & "」を終了しますか？")
    End Function
#End Region

#Region "RECT とリージョン"
    Public Function ⅩRect幅(ByRef rc As RECT) As Integer
        ' Width is right minus left, so lll 10 and rrr 30 give 20; a reversed rectangle gives a
        ' negative width.
        Return rc.rrr - rc.lll
    End Function
    Public Function ⅩRect高(ByRef rc As RECT) As Integer
        Return rc.bbb - rc.ttt
    End Function
    ''' <summary>右と下の辺は含まない。</summary>
    Public Function ⅩRect内にXY座標がある(ByVal X As Integer, ByVal Y As Integer, ByRef rc As RECT) As Boolean
        ' Half-open test: with lll 0 and rrr 10, X 9 is inside and X 10 is not.
        Return X >= rc.lll And X < rc.rrr And Y >= rc.ttt And Y < rc.bbb
    End Function
    ''' <summary>op 0: RECT の配列から Rectangle の配列を作る。op 1: その逆。</summary>
    Public Function ⅩRect_RectAngle_交換_配列(ByVal op As Integer, ByRef rects() As RECT, ByRef rectangles() As Rectangle) As Boolean
        If op = 0 Then
            ' A Nothing source returns False and leaves the target array as it was; otherwise the
            ' target is resized to the source's bounds and filled index by index.
            If rects Is Nothing Then Return False
            ReDim rectangles(UBound(rects))
            For i As Integer = 0 To UBound(rects)
                rectangles(i) = Rectangle.FromLTRB(rects(i).lll, rects(i).ttt, rects(i).rrr, rects(i).bbb)
            Next
        Else
            If rectangles Is Nothing Then Return False
            ReDim rects(UBound(rectangles))
            For i As Integer = 0 To UBound(rectangles)
                SetRect(rects(i), rectangles(i).Left, rectangles(i).Top, rectangles(i).Right, rectangles(i).Bottom)
            Next
        End If
        Return True
    End Function
    ''' <summary>リージョンの外接長方形の左上と大きさ。幅と高さに 余白幅, 余白高 を足す。</summary>
    Public Function Ⅹリージョンの位置とサイズ(ByVal rgn As Integer, ByRef x As Integer, ByRef y As Integer, ByRef wd As Integer, ByRef ht As Integer, ByVal 余白幅 As Integer, ByVal 余白高 As Integer) As Boolean
        Dim rc As RECT
        ' GetRgnBox returns the region type, and values below 2 mean an error or an empty region,
        ' so only a region with area gives True.
        If rgn = 0 OrElse GetRgnBox(rgn, rc) < 2 Then Return False
        x = rc.lll : y = rc.ttt
        wd = ⅩRect幅(rc) + 余白幅 : ht = ⅩRect高(rc) + 余白高
        Return True
    End Function
    ''' <summary>リージョン内の一点：外接長方形の中心から外へ探す。</summary>
    ''' <summary>A new region like rgn (0 on failure); with 原点に移動 its box is moved to start at 0,0.</summary>
    Public Function Ⅹリージョンcopy(ByVal rgn As Integer, ByVal 原点に移動 As Boolean) As Integer
        ' CombineRgn writes into an existing region, so a 1×1 region is made first as the
        ' destination and RGN_COPY overwrites it with rgn; on failure that placeholder is deleted
        ' so no handle leaks. The caller owns the returned handle.
        Dim c As Integer = CreateRectRgn(0, 0, 1, 1)
        If CombineRgn(c, rgn, rgn, RGN_COPY) = 0 Then
            gggint = DeleteObject(c)
            Return 0
        End If
        If 原点に移動 Then
            Dim r As RECT
            gggint = GetRgnBox(c, r)
            ' With the box at (5,7) the copy is shifted by (−5,−7), putting its top-left at 0,0.
            gggint = OffsetRgn(c, -r.lll, -r.ttt)
        End If
        Return c
    End Function
    ''' <summary>Moves rc (keeping its size) so that it lies inside big as far as it fits; True if it had to move.</summary>
    Public Function ⅩRectIntoBigRect(ByRef rc As RECT, ByRef big As RECT) As Boolean
        ' dx pushes the left edge in first and only then pulls the right edge back. Big 0..100 and
        ' rc 90..120: max(−90, min(0,−20)) = −20, so rc becomes 70..100. If rc is wider than big,
        ' the left edge wins: rc −10..150 moves by 10 to 0..160.
        Dim dx As Integer = Math.Max(big.lll - rc.lll, Math.Min(0, big.rrr - rc.rrr))
        Dim dy As Integer = Math.Max(big.ttt - rc.ttt, Math.Min(0, big.bbb - rc.bbb))
        If dx = 0 And dy = 0 Then Return False
        gggint = OffsetRect(rc, dx, dy)
        Return True
    End Function
    Public Function Ⅹリージョン内の_x_y_を返す(ByVal rgn As Integer, ByRef x As Integer, ByRef y As Integer) As Boolean
        Dim rc As RECT
        If rgn = 0 OrElse GetRgnBox(rgn, rc) < 2 Then Return False
        ' Search starts at the centre of the bounding box, because a region such as a ring may not
        ' contain its own centre.
        Dim cx As Integer = (rc.lll + rc.rrr) \ 2, cy As Integer = (rc.ttt + rc.bbb) \ 2
        ' n is half the larger side plus one, so the last ring reaches past every edge of the box;
        ' a 10×4 box centred at 5,2 searches rings 0 to 6.
        Dim n As Integer = Math.Max(ⅩRect幅(rc), ⅩRect高(rc)) \ 2 + 1
        For d As Integer = 0 To n
            For dy As Integer = -d To d
                For dx As Integer = -d To d
                    ' Only points on the border of the square ring d are tested, so each point is
                    ' tried once and the nearest ring with a hit wins, scanning top row first.
                    If (Math.Abs(dx) = d Or Math.Abs(dy) = d) AndAlso PtInRegion(rgn, cx + dx, cy + dy) <> 0 Then
                        x = cx + dx : y = cy + dy
                        Return True
                    End If
                Next
            Next
        Next
        Return False
    End Function
    Public Function ⅩControlCenterXY(ByVal c As Control, ByRef x As Integer, ByRef y As Integer) As Boolean
        If c Is Nothing Then Return False
        x = c.Left + c.Width \ 2 : y = c.Top + c.Height \ 2
        Return True
    End Function
#End Region

#Region "色"
    ''' <summary>負の値はシステム色の番号 (Integer.MinValue + 番号) に寄せ、正の値は &amp;HFFFFFF まで。</summary>
    Public Function Ⅹ色の値の検査修正値(ByVal ColorValOrIndex As Integer) As Integer
        ' A negative value is taken as Integer.MinValue plus a system-colour index; any negative
        ' above Integer.MinValue + 24 becomes that value, so −1 ends up as index 24. Positive
        ' values are capped at &HFFFFFF.
        If ColorValOrIndex < 0 Then Return Math.Min(ColorValOrIndex, Integer.MinValue + 24)
        Return Math.Min(ColorValOrIndex, &HFFFFFF)
    End Function
    Public Function Ⅹ色LONG値(ByVal ColorValOrIndex As Integer) As Integer
        Dim w As Integer = Ⅹ色の値の検査修正値(ColorValOrIndex)
        If w >= 0 Then Return w
        ' Subtracting Integer.MinValue recovers the index, which GetSysColor turns into the
        ' current RGB value.
        Return GetSysColor(w - Integer.MinValue)
    End Function
    Public Function Ⅹ色RGB値(ByVal ColorValOrIndex As Integer, ByRef wRR As Integer, ByRef wGG As Integer, ByRef wBB As Integer) As Boolean
        Dim w As Integer = Ⅹ色LONG値(ColorValOrIndex)
        ' The value is in Win32 COLORREF order with red in the low byte: &HFF8040 gives red &H40,
        ' green &H80, blue &HFF.
        wRR = w And &HFF : wGG = (w >> 8) And &HFF : wBB = (w >> 16) And &HFF
        Return True
    End Function
    Public Function ⅩColorXOR(ByVal rColor As Integer) As Integer
        ' XOR with white inverts each channel, so black becomes white and &H204060 becomes
        ' &HDFBF9F.
        Return &HFFFFFF Xor Ⅹ色LONG値(rColor)
    End Function
    ''' <summary>rEnabled が False なら各色を白との中間にする。</summary>
    Public Function Ⅹ色をぼかすOnEnabledOff(ByVal rEnabled As Boolean, ByVal ColorValOrIndex As Integer) As Integer
        If rEnabled Then Return Ⅹ色LONG値(ColorValOrIndex)
        Return ⅩHalfColor明るくする(ColorValOrIndex, 0.5)
    End Function
    ''' <summary>白へ寄せる：各色の白までの距離を 倍数 倍にする (0.5 で中間)。</summary>
    Public Function ⅩHalfColor明るくする(ByVal 色 As Integer, ByVal 倍数 As Single) As Integer
        Dim r, g, b As Integer
        gggbol = Ⅹ色RGB値(色, r, g, b)
        ' Each channel's distance to 255 is scaled: red 100 with 倍数 0.5 gives 255 − CInt(77.5) =
        ' 255 − 78 = 177, since CInt rounds halves to even.
        Return RGB(255 - CInt((255 - r) * 倍数), 255 - CInt((255 - g) * 倍数), 255 - CInt((255 - b) * 倍数))
    End Function
    Public Function ⅩHalfColor明るい(ByVal 色 As Integer, ByVal 倍数 As Single) As Integer
        Return ⅩHalfColor明るくする(色, 倍数)
    End Function
    ''' <summary>各色 0 から 255×明るさ までの乱数の色。</summary>
    Public Function Ⅹ色RndColor(ByVal 明るさ As Single) As Integer
        ' 明るさ is clamped to 0..1 first; Rnd is below 1 and CInt rounds, so each channel lies
        ' between 0 and m inclusive.
        Dim m As Integer = CInt(255 * Math.Max(0, Math.Min(1, 明るさ)))
        Return RGB(CInt(Rnd() * m), CInt(Rnd() * m), CInt(Rnd() * m))
    End Function
    ''' <summary>色1 から 色2 へ 段階数 の色を、添字 1 から入れる。</summary>
    Public Function Ⅹ色グラデーション制作(ByVal 色1 As Integer, ByVal 色2 As Integer, ByVal 段階数 As Integer, ByRef w色() As Integer) As Boolean
        If 段階数 < 1 Then Return False
        Dim r1, g1, b1, r2, g2, b2 As Integer
        gggbol = Ⅹ色RGB値(色1, r1, g1, b1)
        gggbol = Ⅹ色RGB値(色2, r2, g2, b2)
        ReDim w色(段階数)
        For i As Integer = 1 To 段階数
            ' t runs from 0 at step 1 to 1 at the last step; black to white in 3 steps gives 0,
            ' CInt(127.5)=128, 255. With one step only 色1 is used, and element 0 stays 0.
            Dim t As Double = If(段階数 = 1, 0, (i - 1) / (段階数 - 1))
            w色(i) = RGB(CInt(r1 + (r2 - r1) * t), CInt(g1 + (g2 - g1) * t), CInt(b1 + (b2 - b1) * t))
        Next
        Return True
    End Function
#End Region

#Region "GDI 描画"
    ''' <summary>left, top, wd, ht が正しければその長方形、そうでなければ rc を使う。空なら False。</summary>
    Private Function ⅩRectCopyOrMake(ByRef wRect As RECT, ByRef rc As RECT, ByVal left As Integer, ByVal top As Integer, ByVal wd As Integer, ByVal ht As Integer) As Boolean
        ' The optional zeros fall through to rc; an explicit rectangle needs a non-negative corner
        ' and a positive size.
        If left >= 0 And top >= 0 And wd > 0 And ht > 0 Then
            SetRect(wRect, left, top, left + wd, top + ht)
        Else
            CopyRect(wRect, rc)
        End If
        ' IsRectEmpty returns non-zero for an empty rectangle, so True means there is something to
        ' draw.
        Return IsRectEmpty(wRect) = 0
    End Function
    Public Function ⅩRectDraw(ByVal hDC As Integer, ByRef rc As RECT, ByVal color As Integer, Optional ByVal left As Integer = 0, Optional ByVal top As Integer = 0, Optional ByVal wd As Integer = 0, Optional ByVal ht As Integer = 0, Optional ByVal 色をぼかす_Enabled_Off As Boolean = False) As Boolean
        Dim wRC As RECT
        If hDC = 0 OrElse Not ⅩRectCopyOrMake(wRC, rc, left, top, wd, ht) Then Return False
        ' A brush is made per call and deleted once FillRect has used it.
        Dim hBr As Integer = CreateSolidBrush(If(色をぼかす_Enabled_Off, Ⅹ色をぼかすOnEnabledOff(False, color), Ⅹ色LONG値(color)))
        If hBr = 0 Then Return False
        ⅩRectDraw = FillRect(hDC, wRC, hBr) <> 0
        gggint = DeleteObject(hBr)
    End Function
    ''' <summary>線幅 LineWD の枠を、1 ピクセルずつ内側へ描く。</summary>
    Public Function ⅩFrameDraw(ByVal hDC As Integer, ByRef rc As RECT, ByVal color As Integer, ByVal LineWD As Integer, ByVal left As Integer, ByVal top As Integer, ByVal wd As Integer, ByVal ht As Integer, ByVal 色をぼかす_Enabled_Off As Boolean) As Boolean
        Dim wRC As RECT
        If hDC = 0 OrElse LineWD < 1 OrElse Not ⅩRectCopyOrMake(wRC, rc, left, top, wd, ht) Then Return False
        Dim hBr As Integer = CreateSolidBrush(If(色をぼかす_Enabled_Off, Ⅹ色をぼかすOnEnabledOff(False, color), Ⅹ色LONG値(color)))
        If hBr = 0 Then Return False
        ' The ring count is capped at half the smaller side so insetting never turns the rectangle
        ' inside out: 10×6 with LineWD 5 draws 3 rings. A side shorter than 2 draws nothing and
        ' returns False. The result is that of the last FrameRect.
        For i As Integer = 1 To Math.Min(Math.Min(ⅩRect幅(wRC), ⅩRect高(wRC)) \ 2, LineWD)
            ⅩFrameDraw = FrameRect(hDC, wRC, hBr) <> 0
            InflateRect(wRC, -1, -1)
        Next
        gggint = DeleteObject(hBr)
    End Function
    ''' <summary>白黒 0 は黒、1 は白で塗る。</summary>
    Public Function ⅩRectDraw_White_Or_Black(ByVal hDC As Integer, ByRef rc As RECT, ByVal 白黒 As Integer) As Boolean
        ' Stock brushes belong to the system, so nothing is deleted here.
        Return FillRect(hDC, rc, GetStockObject(If(白黒 = 0, BLACK_BRUSH, WHITE_BRUSH))) <> 0
    End Function
    ''' <summary>選択中のペンで長方形の枠を描く。</summary>
    Public Function ⅩFrameDrawByCurPen(ByVal hDC As Integer, ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer) As Integer
        Dim dp As POINTAPI
        ' MoveToEx sets the start point; the four LineTo calls trace the outline back to it, and
        ' the last one's result is returned.
        If MoveToEx(hDC, x1, y1, dp) = 0 Then Return 0
        LineTo(hDC, x2, y1)
        LineTo(hDC, x2, y2)
        LineTo(hDC, x1, y2)
        Return LineTo(hDC, x1, y1)
    End Function
#End Region

#Region "その他"
    ''' <summary>1 から詰めて並べたメニューの配列を作る (Nothing は飛ばす)。要素数を返す。</summary>
    Public Function Ⅹメニュー配列作成_1_20(ByRef メヌ() As ToolStripMenuItem, Optional ByVal m1 As ToolStripMenuItem = Nothing, Optional ByVal m2 As ToolStripMenuItem = Nothing, Optional ByVal m3 As ToolStripMenuItem = Nothing, Optional ByVal m4 As ToolStripMenuItem = Nothing, Optional ByVal m5 As ToolStripMenuItem = Nothing, Optional ByVal m6 As ToolStripMenuItem = Nothing, Optional ByVal m7 As ToolStripMenuItem = Nothing, Optional ByVal m8 As ToolStripMenuItem = Nothing, Optional ByVal m9 As ToolStripMenuItem = Nothing, Optional ByVal m10 As ToolStripMenuItem = Nothing, Optional ByVal m11 As ToolStripMenuItem = Nothing, Optional ByVal m12 As ToolStripMenuItem = Nothing, Optional ByVal m13 As ToolStripMenuItem = Nothing, Optional ByVal m14 As ToolStripMenuItem = Nothing, Optional ByVal m15 As ToolStripMenuItem = Nothing, Optional ByVal m16 As ToolStripMenuItem = Nothing, Optional ByVal m17 As ToolStripMenuItem = Nothing, Optional ByVal m18 As ToolStripMenuItem = Nothing, Optional ByVal m19 As ToolStripMenuItem = Nothing, Optional ByVal m20 As ToolStripMenuItem = Nothing) As Integer
        ' Index 0 stays Nothing and non-Nothing items are packed from 1: m1, Nothing, m3 give
        ' メヌ(1)=m1, メヌ(2)=m3 and a return of 2. ReDim discards whatever メヌ held before.
        Dim n As Integer = 0
        ReDim メヌ(0)
        For Each m As ToolStripMenuItem In {m1, m2, m3, m4, m5, m6, m7, m8, m9, m10, m11, m12, m13, m14, m15, m16, m17, m18, m19, m20}
            If m IsNot Nothing Then
                n += 1
                ReDim Preserve メヌ(n)
                メヌ(n) = m
            End If
        Next
        Return n
    End Function
    Public Function ⅩSysFolderWindows() As String
        Return Environment.GetFolderPath(Environment.SpecialFolder.Windows)
    End Function
    Public Function ⅩSysFolderSystem() As String
        Return Environment.SystemDirectory
    End Function
#End Region

#Region "アプリ専用のデバイスコンテキスト"
    ''' <summary>op 1 makes the program's two memory DCs ghDC1 and ghDC2 (and ends the program if it cannot); op 2 deletes them.</summary>
    Public Function ⅩⅩⅩAppOwnHDC_make_del_in_AppMain_Form_Load_FormClose_もしエラーなら_End_する(ByVal op As Integer) As Boolean
        If op = 1 Then
            ' Only handles still 0 are created, so a second op 1 reuses the existing DCs;
            ' CreateCompatibleDC(0) makes memory DCs compatible with the screen.
            If ghDC1 = 0 Then ghDC1 = CreateCompatibleDC(0)
            If ghDC2 = 0 Then ghDC2 = CreateCompatibleDC(0)
            If ghDC1 = 0 Or ghDC2 = 0 Then
                ' Without both DCs the program cannot draw, so it shows a message and End stops it
                ' at once.
                MsgBox("デバイスコンテキストを作成できません。")
                End
            End If
        Else
            If ghDC1 <> 0 Then DeleteDC(ghDC1)
            If ghDC2 <> 0 Then DeleteDC(ghDC2)
            ' Zeroing after deletion lets a later op 1 create fresh DCs and keeps a second delete
            ' from touching old handles.
            ghDC1 = 0 : ghDC2 = 0
        End If
        Return True
    End Function
#End Region

End Module
