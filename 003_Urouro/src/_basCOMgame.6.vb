' Creates, resizes and fills the bitmaps held by PictureBox controls and Image variables, and
' copies or stretches pixels between images with GDI+. Handle-based routines draw into Win32
' device contexts in one pattern: select a bitmap or pen, clip to a region, blit, fill or frame,
' then restore the previous selection and clipping. Most functions return False on bad input
' instead of throwing, and several catch exceptions and show them in a message box. Resizing
' helpers rebuild an image only when its size differs, so repeated calls cost little and keep
' existing pixels. The gradation builders fill integer color arrays from index 1, and the last
' functions convert between Win32 color integers and Color structures.
Option Strict Off
Option Explicit On
Partial Module 五basCOMgame
    ''' <summary>
    ''' Gives the PictureBox a bitmap of exactly rWD by rHT. An image already that size is kept
    ''' untouched, pixels included, while one of another size is disposed and replaced by a blank
    ''' bitmap. Example: a 320x240 image with a 320x240 request returns True unchanged; a 640x480
    ''' request replaces it.
    ''' </summary>
    Public Function ⅩPictreBox_Image_再作成(ByRef wPict As PictureBox, ByRef rWD As Integer, ByRef rHT As Integer) As Boolean
        If wPict Is Nothing Then Return False
        ' Zero or negative sizes are rejected before the current image is touched.
        If rWD < 1 Or rHT < 1 Then Return False
        Try
            If wPict.Image IsNot Nothing Then
                If Not (rWD = wPict.Image.Width And rHT = wPict.Image.Height) Then
                    ' The old bitmap is disposed to free its GDI+ resources, and Image is cleared
                    ' so that a failure below leaves no disposed image assigned to the control.
                    wPict.Image.Dispose()
                    wPict.Image = Nothing
                Else
                    Return True
                End If
            End If
            Dim g As Graphics
            g = wPict.CreateGraphics
            If g Is Nothing Then
                Return False
            Else
                ' This Bitmap constructor takes its resolution from the control's Graphics, which
                ' is needed only for that and is disposed right after.
                wPict.Image = New Bitmap(rWD, rHT, g)
                g.Dispose()
            End If
            Return True
        Catch ex As Exception
            MsgBox("ERROR in ⅩPictreBox_Image_再作成()" & ControlChars.CrLf & ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Same size check as the function above, but a replacement is made by scaling OrderImage to
    ''' rWD by rHT, so it carries that picture instead of blank pixels. When the current image
    ''' already matches the size, OrderImage is ignored.
    ''' </summary>
    Public Function ⅩPictreBox_Image_再作成_OrderImage_指定(ByRef wPict As PictureBox, ByRef rWD As Integer, ByRef rHT As Integer, ByVal OrderImage As Image) As Boolean
        If wPict Is Nothing Then Return False
        If rWD < 1 Or rHT < 1 Then Return False
        Try
            If wPict.Image IsNot Nothing Then
                If Not (rWD = wPict.Image.Width And rHT = wPict.Image.Height) Then
                    wPict.Image.Dispose()
                    wPict.Image = Nothing
                Else
                    Return True
                End If
            End If
            wPict.Image = New Bitmap(OrderImage, rWD, rHT)
            Return True
        Catch ex As Exception
            MsgBox("ERROR in ⅩPictreBox_Image_再作成()" & ControlChars.CrLf & ex.Message)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Draws all of oku scaled onto all of uke, so a 64x64 source on a 128x128 target is drawn at
    ''' double size over uke's existing content.
    ''' </summary>
    Public Function ⅩImage全域StrechCopy(ByRef uke As Drawing.Image, ByRef oku As Drawing.Image) As Boolean
        If uke Is Nothing Or oku Is Nothing Then Return False
        Dim g As Graphics = Graphics.FromImage(uke)
        Dim CopyRC As Rectangle
        If g Is Nothing Then Return False
        CopyRC.X = 0
        CopyRC.Y = 0
        CopyRC.Width = uke.Width
        CopyRC.Height = uke.Height
        Call g.DrawImage(oku, CopyRC, 0, 0, oku.Width, oku.Height, GraphicsUnit.Pixel)
        g.Dispose()
        Return True
    End Function
    ''' <summary>
    ''' Ensures img is rWD by rHT. Only when the size differs is it rebuilt by ⅩImage_新規作成_再作成 and
    ''' then filled with colorINT; an image already that size keeps its content and is not filled.
    ''' ByRef lets the caller's variable receive the new bitmap.
    ''' </summary>
    Public Function ⅩImage_サイズチェック_異なれば再作成_色で色りつぶす(ByRef img As Drawing.Image, ByRef rWD As Integer, ByRef rHT As Integer, ByVal colorINT As Integer) As Boolean
        If rWD < 1 Or rHT < 1 Then Return False
        If img Is Nothing Then Return False
        If (img.Width <> rWD Or img.Height <> rHT) Then
            If Not ⅩImage_新規作成_再作成(img, rWD, rHT) Then Return False
            ' False for the last argument makes the fill use colorINT unchanged.
            Return ⅩImageFillRect(img, colorINT, 0, 0, rWD, rHT, False)
        End If
        Return True
    End Function

    ''' <summary>
    ''' Fills a rectangle of Img受 with one solid color. colorINT passes through Ⅹ色LONG値 and then
    ''' ColorTranslator.FromWin32 to become a Color; when the last argument is True it first passes
    ''' through Ⅹ色をぼかすOnEnabledOff. A negative origin or a size below 1 returns False without
    ''' drawing.
    ''' </summary>
    Public Function ⅩImageFillRect(ByRef Img受 As Image, ByVal colorINT As Integer, ByVal left As Integer, ByVal top As Integer, ByVal WD As Integer, ByVal HT As Integer, ByVal 色をぼかす_Enabled_Off As Boolean) As Boolean
        If Img受 Is Nothing Then Return False
        If left < 0 Or top < 0 Or WD < 1 Or HT < 1 Then Return False
        Try
            Dim g As Graphics
            g = Graphics.FromImage(Img受)
            If g Is Nothing Then Return False
            Dim wColorINT As Integer
            If 色をぼかす_Enabled_Off Then
                wColorINT = Ⅹ色をぼかすOnEnabledOff(False, colorINT)
            Else
                wColorINT = colorINT
            End If
            Dim Resolt As Boolean = False
            Dim hBrush1 = New SolidBrush(ⅩColor構造体_from_色値(Ⅹ色LONG値(wColorINT)))
            If hBrush1 IsNot Nothing Then
                g.FillRectangle(hBrush1, left, top, WD, HT)
                hBrush1.Dispose()
                Resolt = True
            End If
            Call g.Dispose()
            Return Resolt
        Catch ex As Exception
            ' The function then ends without a Return, so the caller receives the Boolean default,
            ' False.
            MsgBox("ERROR in ⅩImageFillRect()  " & ControlChars.CrLf & ex.ToString)
        End Try
    End Function
    ''' <summary>
    ''' Replaces wImage with a blank rWD by rHT bitmap unless it already has that size, in which
    ''' case it is returned untouched. A Nothing wImage simply gets a new bitmap. Each side must be
    ''' from 1 to 1000000; because wImage is ByRef, the caller's own variable is replaced.
    ''' </summary>
    Public Function ⅩImage_新規作成_再作成(ByRef wImage As Image, ByRef rWD As Integer, ByRef rHT As Integer) As Boolean
        If rWD < 1 Or rHT < 1 Then Return False
        If rWD > 1000000 Or rHT > 1000000 Then Return False
        Try
            If wImage IsNot Nothing Then
                If Not (rWD = wImage.Width And rHT = wImage.Height) Then
                    wImage.Dispose()
                    ' Cleared so that, if the Bitmap constructor throws, the caller is not left
                    ' holding a disposed image.
                    wImage = Nothing
                Else
                    Return True
                End If
            End If
            wImage = New Bitmap(rWD, rHT)
            If wImage Is Nothing Then
                Return False
            End If
            Return True
        Catch ex As Exception
            MsgBox("ERROR in ⅩImage_再作成()" & ControlChars.CrLf & ex.Message)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Stretches the source rectangle of Img送 across the whole of Img受 by calling ⅩImage_Image_Copy
    ''' with the target rectangle set to Img受's full size.
    ''' </summary>
    Public Function Ⅹ受けImage全域に_送Imageの選択領域を_Copy(ByRef Img受 As Drawing.Image, ByRef Img送 As Drawing.Image, ByVal 送x As Integer, ByVal 送y As Integer, ByVal 送w As Integer, ByVal 送h As Integer) As Boolean
        If Img受 Is Nothing Then Return False
        Return ⅩImage_Image_Copy(Img受, Img送, 0, 0, Img受.Width, Img受.Height, 送x, 送y, 送w, 送h)
    End Function
    ''' <summary>
    ''' Draws a source rectangle of Img送 into a target rectangle of Img受, scaling when the two sizes
    ''' differ. The same object may be both source and target.
    ''' </summary>
    Public Function ⅩImage_Image_Copy(ByRef Img受 As Drawing.Image, ByRef Img送 As Drawing.Image, ByVal 受x As Integer, ByVal 受y As Integer, ByVal 受w As Integer, ByVal 受h As Integer, ByVal 送x As Integer, ByVal 送y As Integer, ByVal 送w As Integer, ByVal 送h As Integer) As Boolean
        If Img受 Is Nothing Then Return False
        If Not Img受 Is Img送 Then
            If Img送 Is Nothing Then Return False
        End If
        If 受x < 0 Or 受y < 0 Or 受w < 1 Or 受h < 1 Then Return False
        ' A negative source value means the same as the target's: target (10,20,50,40) with source
        ' (-1,-1,-1,-1) copies source area (10,20,50,40) one to one. A source size of 0 is not
        ' replaced and fails the next check.
        If 送x < 0 Then 送x = 受x
        If 送y < 0 Then 送y = 受y
        If 送w < 0 Then 送w = 受w
        If 送h < 0 Then 送h = 受h
        If 送x < 0 Or 送y < 0 Or 送w < 1 Or 送h < 1 Then Return False
        Try

            Dim g As Graphics
            g = Graphics.FromImage(Img受)
            If g Is Nothing Then Return False
            Dim cRC2 As Rectangle
            cRC2.X = 受x
            cRC2.Y = 受y
            cRC2.Width = 受w
            cRC2.Height = 受h
            ' With GraphicsUnit.Pixel the source numbers are pixels of Img送, while cRC2 fixes the
            ' output size and so the scale factor.
            Call g.DrawImage(Img送, cRC2, 送x, 送y, 送w, 送h, GraphicsUnit.Pixel)
            g.Dispose()
            Return True
        Catch ex As Exception
            MsgBox("ERROR in ⅩImage_Image_Copy()" & ControlChars.CrLf & ex.Message)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Makes a bitmap compatible with pctTmpHDC, twice rPxlWD wide and rPxlHT high, whose left half
    ''' is drawn by ⅩRectDraw_White_Or_Black with code 0 and right half with code 1. Each side must
    ''' be from 6 to 4000. On success the handle is returned and the caller owns it; on failure 0 is
    ''' returned and the bitmap is deleted. The DC's previous bitmap is reselected before returning.
    ''' </summary>
    Public Function ⅩBmpMakeMaskBackColorSet(ByVal pctTmpHDC As Integer, ByVal rPxlWD As Integer, ByVal rPxlHT As Integer) As Integer
        ⅩBmpMakeMaskBackColorSet = 0
        Dim bmp, OldBmp As Integer
        Dim RC As RECT
        Try
            If pctTmpHDC <> 0 Then
                If rPxlWD > 5 And rPxlWD <= 4000 And rPxlHT > 5 And rPxlHT <= 4000 Then
                    ' The halves sit side by side: for 100x50 the bitmap is 200x50, the first
                    ' rectangle is (0,0)-(100,50) and after OffsetRect the second is
                    ' (100,0)-(200,50).
                    bmp = CreateCompatibleBitmap(pctTmpHDC, rPxlWD * 2, rPxlHT)
                    If bmp Then
                        OldBmp = SelectObject(pctTmpHDC, bmp)
                        If OldBmp <> 0 Then
                            If SetRect(RC, 0, 0, rPxlWD, rPxlHT) Then
                                If ⅩRectDraw_White_Or_Black(pctTmpHDC, RC, 0) Then
                                    If OffsetRect(RC, rPxlWD, 0) Then
                                        If ⅩRectDraw_White_Or_Black(pctTmpHDC, RC, 1) Then
                                            ⅩBmpMakeMaskBackColorSet = bmp
                                        End If
                                    End If
                                End If
                            End If
                            ' The new bitmap is deselected before returning because a GDI bitmap
                            ' can be selected into only one memory DC at a time, and the caller
                            ' must be free to select or delete it.
                            gggint = SelectObject(pctTmpHDC, OldBmp)
                            OldBmp = 0
                        Else
                            gggint = DeleteObject(bmp)
                            bmp = 0
                        End If
                    Else
                        qqqqq("error in ⅩBmpMakeMaskBackColorSet()")
                    End If
                End If
            End If
        Catch ex As Exception
        End Try
        ' Cleanup for failure, including an exception after the selection: OldBmp is still nonzero
        ' only if the restore above did not run.
        If ⅩBmpMakeMaskBackColorSet = 0 Then
            If OldBmp <> 0 And pctTmpHDC <> 0 Then gggint = SelectObject(pctTmpHDC, OldBmp)
            If bmp Then gggint = DeleteObject(bmp)
        End If
    End Function
    ''' <summary>
    ''' Fills rgn on bitmap bmp by selecting bmp into hDC and clipping to rgn, using stock brush 0
    ''' (white) when op黒地に白抜き is True and 4 (black) otherwise. Stock brushes need no DeleteObject.
    ''' The FillRgn result becomes the Boolean return, and clipping and selection are restored on
    ''' both normal and exception paths.
    ''' </summary>
    Public Function ⅩBmpDrawMakeMask(ByRef hDC As Integer, ByRef bmp As Integer, ByRef rgn As Integer, ByRef Uxx As Integer, ByRef Uyy As Integer, ByRef op黒地に白抜き As Boolean) As Boolean
        If hDC = 0 Or bmp = 0 Or rgn = 0 Then Return False
        Dim DrawResolt As Integer = 0
        Dim OldBmp As Integer = 0
        Try
            OldBmp = SelectObject(hDC, bmp)
            If OldBmp Then
                If SelectClipRgn(hDC, rgn) Then
                    DrawResolt = FillRgn(hDC, rgn, GetStockObject(IIf(op黒地に白抜き, 0, 4)))
                End If
                ' A null clip region removes clipping, so later drawing on hDC is not confined to
                ' rgn.
                gggint = SelectClipRgn(hDC, 0)
                gggint = SelectObject(hDC, OldBmp)
                OldBmp = 0
            End If
            Return DrawResolt
        Catch ex As Exception
            gggint = SelectClipRgn(hDC, 0)
            If OldBmp Then gggint = SelectObject(hDC, OldBmp)
            MsgBox(ErrorToString())
        End Try
        Return False
    End Function
    ''' <summary>
    ''' Stretches a source rectangle of HDC送り onto bmp, selected into HDC受け and clipped to Rgn画.
    ''' Only after StretchBlt succeeds come the optional borders: with Brsh枠 and Rgn枠 the Rgn枠 area
    ''' is filled; with Brsh枠 but no Rgn枠, Rgn画 is framed 枠幅実寸 pixels wide; with Brsh線 and 外枠幅実寸, a
    ''' second frame is drawn on Rgn画. The return value is StretchBlt's result.
    ''' </summary>
    Public Function ⅩBmpDrawStretchBlt(ByRef HDC受け As Integer, ByRef bmp As Integer, ByRef Rgn画 As Integer, ByRef Rgn枠 As Integer, ByRef 受x As Integer, ByRef 受y As Integer, ByRef 受WD As Integer, ByRef 受HT As Integer, ByRef HDC送り As Integer, ByRef 送x As Integer, ByRef 送y As Integer, ByRef 送WD As Integer, ByRef 送HT As Integer, Optional ByRef Brsh枠 As Integer = 0, Optional ByRef 枠幅実寸 As Integer = 0, Optional ByRef Brsh線 As Integer = 0, Optional ByRef 外枠幅実寸 As Integer = 0) As Boolean
        If HDC受け = 0 Or bmp = 0 Or Rgn画 = 0 Then Return False
        If 受WD = 0 Or 受HT = 0 Then Return False
        If HDC送り = 0 Then Return False
        If 送WD = 0 Or 送HT = 0 Then Return False
        Dim DrawResolt As Integer = 0, OldBmp As Integer = 0
        Try
            OldBmp = SelectObject(HDC受け, bmp)
            If OldBmp Then
                If SelectClipRgn(HDC受け, Rgn画) Then
                    ' Mode 3 is COLORONCOLOR, which drops eliminated pixel rows and columns
                    ' instead of blending them when shrinking.
                    If SetStretchBltMode(HDC受け, 3) Then
                        DrawResolt = StretchBlt(HDC受け, 受x, 受y, 受WD, 受HT, HDC送り, 送x, 送y, 送WD, 送HT, SRCCOPY)
                        If DrawResolt Then
                            If Brsh枠 Then
                                If Rgn枠 Then
                                    ' The clip switches to Rgn枠 for the fill and back to Rgn画, so
                                    ' the outer frame that follows is clipped like the image.
                                    If SelectClipRgn(HDC受け, Rgn枠) Then
                                        gggint = FillRgn(HDC受け, Rgn枠, Brsh枠)
                                        gggint = SelectClipRgn(HDC受け, Rgn画)
                                    End If
                                Else
                                    If 枠幅実寸 > 0 Then
                                        gggint = FrameRgn(HDC受け, Rgn画, Brsh枠, 枠幅実寸, 枠幅実寸)
                                    End If
                                End If
                            End If
                            If Brsh線 <> 0 And 外枠幅実寸 > 0 Then gggint = FrameRgn(HDC受け, Rgn画, Brsh線, 外枠幅実寸, 外枠幅実寸)
                        End If
                    End If
                    gggint = SelectClipRgn(HDC受け, 0)
                End If
                gggint = SelectObject(HDC受け, OldBmp)
                OldBmp = 0
            End If
            Return DrawResolt
        Catch ex As Exception
            gggint = SelectClipRgn(HDC受け, 0)
            If OldBmp Then gggint = SelectObject(HDC受け, OldBmp)
            MsgBox(ErrorToString())
        End Try
        Return False
    End Function
    ''' <summary>
    ''' Copies rectangle rc送り from 送bmp to 受bmp at identical coordinates in both: each bitmap is
    ''' selected into its DC, BitBlt copies with SRCCOPY, and the previous bitmaps are restored in
    ''' reverse order. For example, rc (10,10)-(30,20) copies a 20x10 block at (10,10). An empty
    ''' rectangle returns False.
    ''' </summary>
    Public Function ⅩBmpCopySelectRect(ByRef HDC受け As Integer, ByRef 受bmp As Integer, ByRef HDC送り As Integer, ByRef 送bmp As Integer, ByRef rc送り As RECT) As Boolean
        If HDC受け = 0 Or 受bmp = 0 Or HDC送り = 0 Or 送bmp = 0 Then Return False
        If IsRectEmpty(rc送り) Then Return False
        Dim OK As Boolean = False
        Dim OriginalHDC受け_BMP As Integer = SelectObject(HDC受け, 受bmp)
        If OriginalHDC受け_BMP Then
            Dim OriginalHDC送り_BMP As Integer = SelectObject(HDC送り, 送bmp)
            If OriginalHDC送り_BMP Then
                OK = BitBlt(HDC受け, rc送り.lll, rc送り.ttt, rc送り.rrr - rc送り.lll, rc送り.bbb - rc送り.ttt, HDC送り, rc送り.lll, rc送り.ttt, SRCCOPY)
                gggint = SelectObject(HDC送り, OriginalHDC送り_BMP)
            End If
            gggint = SelectObject(HDC受け, OriginalHDC受け_BMP)
        End If
        Return OK
    End Function
    ''' <summary>
    ''' Outlines rc with the caller's pen, which is not disposed here. Width and height are right
    ''' minus left and bottom minus top, and with a one-pixel pen GDI+ draws the right and bottom
    ''' edges on those coordinates, so rc (0,0)-(10,10) touches pixels 0 through 10.
    ''' </summary>
    Public Function ⅩImage_描画長方形枠_線幅指定_ペン指定(ByRef img As Drawing.Image, ByRef rc As RECT, ByRef ペン As Pen) As Boolean
        If img Is Nothing Then Return False
        If ペン Is Nothing Then Return False
        Dim g As Graphics = Graphics.FromImage(img)
        If g Is Nothing Then Return False
        g.DrawRectangle(ペン, rc.lll, rc.ttt, rc.rrr - rc.lll, rc.bbb - rc.ttt)
        g.Dispose()
        Return True
    End Function

    ''' <summary>
    ''' Draws an open polyline joining each point to the next, from index 0 to UBound, so n points
    ''' give n-1 segments and a single point draws nothing. The pen is created and disposed here; g
    ''' stays with the caller.
    ''' </summary>
    Public Function ⅩImage_Draw_Lines_POINTAPI(ByVal g As Graphics, ByVal pts_0_max() As POINTAPI, ByVal ラインの色 As Color, ByVal ラインの幅 As Integer) As Boolean
        If g Is Nothing Then Return False
        Dim p As Pen = New Pen(ラインの色, ラインの幅)
        If p Is Nothing Then Return False
        Dim i, j As Integer
        For i = 0 To UBound(pts_0_max) - 1
            j = i + 1
            g.DrawLine(p, pts_0_max(i).X, pts_0_max(i).Y, pts_0_max(j).X, pts_0_max(j).Y)
        Next i
        p.Dispose()
        Return True
    End Function
    ''' <summary>
    ''' Draws a rectangle outline LineWidth pixels thick with the pen already selected in hDC, as
    ''' nested one-pixel rectangles each inset one more pixel: LineWidth 3 traces insets 0, 1 and 2.
    ''' RightBottomDel first pulls in the right and bottom edges; 1 keeps the outline inside a RECT
    ''' whose right and bottom are exclusive. rc itself is copied, not changed.
    ''' </summary>
    Public Function Ⅹ描画長方形枠_線幅指定(ByRef hDC As Integer, ByRef rc As RECT, Optional ByRef LineWidth As Integer = 1, Optional ByRef RightBottomDel As Integer = 0) As Boolean
        If hDC = 0 Then Return False
        Dim Index As Integer
        Dim dp As POINTAPI
        Dim wRC As RECT
        If CopyRect(wRC, rc) Then
            wRC.rrr = wRC.rrr - (RightBottomDel)
            wRC.bbb = wRC.bbb - (RightBottomDel)
            For Index = 0 To LineWidth - 1
                ' Each pass starts at the inset top-left corner, and the four LineTo calls go
                ' clockwise back to it.
                gggint = MoveToEx(hDC, wRC.lll + Index, wRC.ttt + Index, dp)
                gggint = LineTo(hDC, wRC.rrr - Index, wRC.ttt + Index)
                gggint = LineTo(hDC, wRC.rrr - Index, wRC.bbb - Index)
                gggint = LineTo(hDC, wRC.lll + Index, wRC.bbb - Index)
                gggint = LineTo(hDC, wRC.lll + Index, wRC.ttt + Index)
            Next Index
            Return True
        End If
        Return False
    End Function

    ''' <summary>
    ''' Selects ペン into hDC, draws the outline with the function above, then reselects the DC's
    ''' previous pen, so ペン is no longer selected when the caller deletes it.
    ''' </summary>
    Public Function Ⅹ描画長方形枠_線幅指定_ペン指定(ByRef hDC As Integer, ByRef rc As RECT, ByRef ペン As Integer, Optional ByRef LineWidth As Integer = 1, Optional ByRef RightBottomDel As Integer = 0) As Boolean
        If hDC = 0 Or ペン = 0 Then Return False
        Dim fg As Integer = SelectObject(hDC, ペン)
        If fg Then
            Dim Resolt As Boolean = Ⅹ描画長方形枠_線幅指定(hDC, rc, LineWidth, RightBottomDel)
            gggint = SelectObject(hDC, fg)
            Return Resolt
        End If
        Return False
    End Function

    ''' <summary>
    ''' Paints a region in concentric color bands. A gradation from 色 to a lighter color made by
    ''' ⅩHalfColor明るくする goes into BrshINTCol; the region is filled with entry 1, then frames are
    ''' drawn from thickest to thinnest, each covering the outer part of the one before. Entry 1
    ''' therefore fills the centre and the last entry ends on the outermost band. 内明るい外暗い reverses
    ''' the entry order first.
    ''' </summary>
    Public Function Ⅹ領域内をグラデーションカラーで描画(ByVal hDC As Integer, ByVal 描画RGN As Integer, ByVal 内領域分割数 As Integer, ByVal グラデ段階数 As Integer, ByVal 色 As Integer, ByVal 明るい色倍数_050_to_099 As Single, Optional ByVal 内明るい外暗い As Boolean = False) As Boolean
        Dim MAX1181 As Integer
        Dim BrshINTCol() As Integer = {0}
        Dim BrshINTGraDat() As Integer = {0}
        Dim 明るい色 As Integer = ⅩHalfColor明るくする(色, 明るい色倍数_050_to_099)
        If Ⅹ色グラデーション制作(色, 明るい色, グラデ段階数, BrshINTCol) Then
            If 内明るい外暗い Then
                MAX1181 = UBound(BrshINTCol)
                ReDim BrshINTGraDat(MAX1181)
                ' Copied out, then written back reversed from index 1; index 0 stays put. With
                ' five colors, entry 1 swaps with 5 and 2 with 4.
                For i1 As Integer = 1 To MAX1181
                    BrshINTGraDat(i1) = BrshINTCol(i1)
                Next i1
                For i2 As Integer = 1 To MAX1181
                    BrshINTCol(i2) = BrshINTGraDat(MAX1181 - i2 + 1)
                Next i2
            End If
            Dim iX As Integer, iY As Integer, idx As Integer, iWD As Integer, iHT As Integer
            ' Only the region's bounding width and height are used here, to size the bands.
            gggbol = Ⅹリージョンの位置とサイズ(描画RGN, iX, iY, iWD, iHT, 0, 0)
            Dim fx As Single, fy As Single, NewBrshINT As Integer


            ' Each band is the bounds divided by 内領域分割数 and by グラデ段階数: for width 200, 2 divisions
            ' and 5 steps, fx is 20, so frames are 100, 80, 60, 40 and 20 pixels thick and the
            ' bands together reach the centre.
            fx = iWD / 内領域分割数 / グラデ段階数
            fy = iHT / 内領域分割数 / グラデ段階数
            NewBrshINT = CreateSolidBrush(BrshINTCol(1))
            If NewBrshINT Then
                gggint = FillRgn(hDC, 描画RGN, NewBrshINT)
                gggint = DeleteObject(NewBrshINT)
            End If
            For i As Integer = 1 To グラデ段階数
                NewBrshINT = CreateSolidBrush(BrshINTCol(i))
                If NewBrshINT Then
                    idx = グラデ段階数 - i + 1
                    gggint = FrameRgn(hDC, 描画RGN, NewBrshINT, fx * idx, fy * idx)
                    gggint = DeleteObject(NewBrshINT)
                End If
            Next i
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Inverts rc on the window through a temporary window DC, which is released at once. If
    ''' requested, rc is then removed from the window's update region and UpdateWindow flushes any
    ''' remaining painting. Calling it twice on the same rc restores the pixels. Returns
    ''' InvertRect's result, or 0 when hWnd is zero or no DC is obtained.
    ''' </summary>
    Public Function ⅩInvertRect_WndHandle(ByRef hWnd As IntPtr, ByRef rc As RECT, ByRef DoCall_API32_Validate_UpdateWindow As Boolean) As Integer
        Dim ResultINT As Integer = 0
        If hWnd <> IntPtr.Zero Then
            Dim hDC As Integer = GetDC(hWnd)
            If hDC Then
                ResultINT = InvertRect(hDC, rc)
                Call ReleaseDC(hWnd, hDC)
                If DoCall_API32_Validate_UpdateWindow Then
                    gggint = ValidateRect(hWnd, rc)
                    gggint = UpdateWindow(hWnd)
                End If
            End If
        End If
        Return ResultINT
    End Function
    ''' <summary>
    ''' Clears to the control's BackColor: into the persistent Image when there is one, otherwise
    ''' onto the control surface through CreateGraphics, where the next repaint undoes it. A Nothing
    ''' pct raises an exception that is reported, and False is returned.
    ''' </summary>
    Public Function ⅩPictureBox_Cls(ByRef pct As PictureBox) As Boolean
        Try
            Dim grp As Graphics
            If pct.Image Is Nothing Then
                grp = pct.CreateGraphics
            Else
                grp = Graphics.FromImage(pct.Image)
            End If
            If Not grp Is Nothing Then
                grp.Clear(pct.BackColor)
                Call grp.Dispose()
                Return True
            End If
        Catch ex As Exception
            MsgBox("ERR in ⅩPictureBox_Cls()" & ControlChars.CrLf & ex.ToString())
        End Try
        Return False
    End Function
    ''' <summary>
    ''' Draws one icon at x,y. ExtractIconEx pulls large and small versions of icon rIconIndex from
    ''' rIconFile; the unused size is destroyed at once, and the chosen handle is drawn and then
    ''' destroyed. Unless both handles are nonzero, nothing is drawn and False is returned.
    ''' </summary>
    Public Function IconPaint_32_16(ByVal g As Graphics, ByRef rIconFile As String, ByRef rIconIndex As Integer, ByRef Size_32_True_16_False As Boolean, ByRef x As Integer, ByRef y As Integer) As Boolean
        If g Is Nothing Then Return False
        Dim pLarge0() As Integer = {0}
        Dim pSmall0() As Integer = {0}
        ' One-element arrays receive the handles; asking for one icon fills element 0 of each.
        Call ExtractIconEx(rIconFile, rIconIndex, pLarge0, pSmall0, 1)
        If pLarge0(0) <> 0 And pSmall0(0) <> 0 Then
            Dim uh As Integer = 0
            If Size_32_True_16_False Then
                If pSmall0(0) Then Call DestroyIcon(pSmall0(0))
                uh = pLarge0(0)
            Else
                If pLarge0(0) Then Call DestroyIcon(pLarge0(0))
                uh = pSmall0(0)
            End If
            If uh Then
                Dim bmpIcon As Icon
                ' The Icon made from the handle does not own it, so the handle is destroyed
                ' separately after the Icon is disposed.
                bmpIcon = IconFromHicon(uh)
                Call g.DrawIcon(bmpIcon, x, y)
                Call bmpIcon.Dispose()
                gggint = DestroyIcon(uh)
                Return True
            End If
        End If
        Return False
    End Function

    ''' <summary>
    ''' Converts between a file name with an icon index and the text form "file (index)". Op 1
    ''' builds it: "a.ico" and 3 give "a.ico (3)". Any other op parses at the first " (": "a.ico
    ''' (12)" returns "a.ico" and sets rwIconIndex to 12 through ByRef, because Val stops at the
    ''' ")". Text without " (" returns an empty string and leaves the index unchanged.
    ''' </summary>
    Public Function ⅩIconFileNameIndexConv(ByRef rOp_1_ファイル名から文_2_文からファイル名 As Integer, ByRef rwIconFile As String, ByRef rwIconIndex As Integer) As String
        Select Case rOp_1_ファイル名から文_2_文からファイル名
            Case 1
                Return rwIconFile & " (" & rwIconIndex & ")"
            Case Else
                Dim If_POS As Integer = InStr(rwIconFile, " (")
                If If_POS = 0 Then
                    Return ""
                Else
                    rwIconIndex = Val(Mid$(rwIconFile, If_POS + 2))
                    Return Left$(rwIconFile, If_POS - 1)
                End If
        End Select
    End Function
    ''' <summary>
    ''' Fills indices 1 to wグラデーション色配列IDX_1_to_max with shades of r中心色 around the midpoint (max \
    ''' 2). Entries up to the midpoint scale channels toward black by their distance over Div; later
    ''' ones move toward 255 by distance over Div. With max 8 and Div 4: entry 1 keeps a quarter of
    ''' each channel, entry 4 is the centre color, entry 8 reaches 255. Only channels named in
    ''' OpCodeRGB change.
    ''' </summary>
    Public Function ⅩColorGradationAryByColor(ByVal OpCodeRGB As String, _
                                              ByVal r中心色 As Integer, _
                                              ByVal Div As Integer, _
                                              ByRef wグラデーション色配列() As Integer, _
                                              ByVal wグラデーション色配列IDX_1_to_max As Integer _
                                             ) As Boolean
        ReDim wグラデーション色配列(wグラデーション色配列IDX_1_to_max)

        Dim rB As Integer
        Dim rG As Integer
        Dim rR As Integer
        If Not Ⅹ色RGB値(r中心色, rR, rG, rB) Then Return False
        ReDim wグラデーション色配列(wグラデーション色配列IDX_1_to_max)
        Dim i As Integer
        Dim w中点 As Integer = wグラデーション色配列IDX_1_to_max \ 2
        Dim Max As Integer = wグラデーション色配列IDX_1_to_max
        Dim R As Integer
        Dim G As Integer
        Dim B As Integer
        Dim f As Single
        Dim OP As Single
        Dim 前上 As Boolean
        Dim ColorEnable(2) As Boolean
        ColorEnable(0) = InStr(OpCodeRGB, "R") > 0
        ColorEnable(1) = InStr(OpCodeRGB, "G") > 0
        ColorEnable(2) = InStr(OpCodeRGB, "B") > 0

        For i = 1 To Max
            前上 = i <= w中点
            OP = CInt(IIf(前上, w中点 - i, i - w中点)) / Div
            f = 1 - OP
            If ColorEnable(0) Then R = Ⅹ数値範囲Int(0, 255, IIf(前上, rR * f, rR + (255 - rR) * OP)) Else R = rR
            If ColorEnable(1) Then G = Ⅹ数値範囲Int(0, 255, IIf(前上, rG * f, rG + (255 - rG) * OP)) Else G = rG
            If ColorEnable(2) Then B = Ⅹ数値範囲Int(0, 255, IIf(前上, rB * f, rB + (255 - rB) * OP)) Else B = rB
            wグラデーション色配列(i) = RGB(R, G, B)
        Next i
        Return True
    End Function
    ''' <summary>
    ''' Fills c1c5(1) to c1c5(5) around FaceColor: entry 3 is the color itself, 1 and 2 darker, 4
    ''' and 5 lighter, each step a 1/bb share toward black or white, where bb is div3456 passed
    ''' through Ⅹ数値範囲Int(3, 6, …). With bb 4 and a red channel of 200, entry 1 gets 100 and entry 5
    ''' gets 227.5 before integer conversion. c1c5 must already reach index 5.
    ''' </summary>
    Public Function Ⅹ色GradationColors5(ByRef FaceColor As Integer, ByRef c1c5() As Integer, ByRef div3456 As Integer) As Boolean
        Dim i As Integer
        Dim R As Integer
        Dim G As Integer
        Dim B As Integer
        Dim bb As Integer
        Dim wR As Integer
        Dim wG As Integer
        Dim wB As Integer
        Dim op As Single
        Dim 前上 As Boolean
        gggint = Ⅹ色RGB値(FaceColor, R, G, B)
        bb = Ⅹ数値範囲Int(3, 6, div3456)
        For i = 1 To 5
            前上 = i <= 3
            op = CInt(IIf(前上, 3 - i, i - 3)) / bb
            wR = Ⅹ数値範囲Int(0, 255, IIf(前上, R - R * op, R + (255 - R) * op))
            wG = Ⅹ数値範囲Int(0, 255, IIf(前上, G - G * op, G + (255 - G) * op))
            wB = Ⅹ数値範囲Int(0, 255, IIf(前上, B - B * op, B + (255 - B) * op))
            c1c5(i) = RGB(wR, wG, wB)
        Next i
        Return True
    End Function
    ''' <summary>
    ''' ToWin32 gives the Win32 layout with red in the low byte, so Color.Red becomes &amp;HFF and
    ''' Color.Blue &amp;HFF0000; FromWin32 below reverses it.
    ''' </summary>
    Public Function ⅩColor_to_INT(ByVal Color構造体 As Color) As Integer
        Return System.Drawing.ColorTranslator.ToWin32(Color構造体)
    End Function
    Public Function ⅩColor_from_INT(ByVal 色 As Integer) As Color
        Return System.Drawing.ColorTranslator.FromWin32(色)
    End Function
    ''' <summary>
    ''' Same conversions as ⅩColor_to_INT and ⅩColor_from_INT, under other names.
    ''' </summary>
    Public Function ⅩColor構造体_to_色値(ByVal Color構造体 As Drawing.Color) As Integer
        Return System.Drawing.ColorTranslator.ToWin32(Color構造体)
    End Function
    Public Function ⅩColor構造体_from_色値(ByVal 色 As Integer) As Drawing.Color
        Return System.Drawing.ColorTranslator.FromWin32(色)
    End Function
End Module
