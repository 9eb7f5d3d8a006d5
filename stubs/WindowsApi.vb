Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

''' <summary>
''' STAND-IN for the Windows API (user32, gdi32, shell32, kernel32) that the missing part of
''' 五basCOMgame declared. Windows DLLs do not exist under Mono, so each called function is done
''' here with System.Drawing, Windows Forms and .NET: rectangles as arithmetic on RECT; regions,
''' brushes, pens, device contexts and bitmaps as .NET objects kept in a handle table. Handles
''' taken in are Long, wide enough for the table's own small handles and for the pointers that
''' System.Drawing hands out (Graphics.GetHdc, Bitmap.GetHbitmap), which are taken back through
''' Graphics.FromHdc and Image.FromHbitmap. GetDC(Image), HbitmapFromImage, HfontFromFont,
''' GraphicsFromHdc and FontFromHfont stand where the code narrowed such a pointer to Integer.
''' </summary>
Partial Module 五basCOMgame

    Private Class GdiDC
        Public Bmp As Bitmap            '選択中のビットマップ (メモリDC・イメージDC)
        Public BmpHandle As Integer
        Public Window As Control        'GetDC(hwnd)
        Public Foreign As IntPtr        'Graphics.GetHdc の HDC
        Public Brush As Integer, Pen As Integer, Font As Integer
        Public Clip As Region
        Public PosX As Integer, PosY As Integer
        Public StretchMode As Integer = 1
    End Class

    Private Class GdiPen
        Public Color As Color, Width As Integer, Style As Integer
    End Class

    Private ReadOnly gdiTable As New Dictionary(Of Integer, Object)
    Private ReadOnly gdiForeign As New Dictionary(Of Long, Integer)
    Private ReadOnly gdiSelected As New Dictionary(Of Integer, Integer)
    Private gdiNext As Integer = &H10000
    Private gdiStock(8) As Integer
    Private gdiStockBitmap As Integer
    Private gdiMeasure As Graphics

    Private Function GdiAdd(ByVal o As Object) As Integer
        gdiNext += 4
        gdiTable(gdiNext) = o
        Return gdiNext
    End Function

    Private Sub GdiStockInit()
        If gdiStockBitmap <> 0 Then Exit Sub
        Dim c() As Integer = {&HFFFFFF, &HC0C0C0, &H808080, &H404040, 0}
        For i As Integer = 0 To 4
            gdiStock(i) = GdiAdd(ColorTranslator.FromWin32(c(i)))
        Next
        gdiStock(5) = GdiAdd(Color.Transparent)
        gdiStock(6) = GdiAdd(New GdiPen With {.Color = Color.White, .Width = 1})
        gdiStock(7) = GdiAdd(New GdiPen With {.Color = Color.Black, .Width = 1})
        gdiStock(8) = GdiAdd(New GdiPen With {.Color = Color.Black, .Width = 1, .Style = 5})
        gdiStockBitmap = GdiAdd(New Bitmap(1, 1, PixelFormat.Format32bppArgb))
        gdiMeasure = Graphics.FromImage(New Bitmap(1, 1))
    End Sub

    ''' <summary>The table key of a handle (the table's own, or the alias of one System.Drawing handed out); 0 if none.</summary>
    Private Function GdiKey(ByVal h As Long) As Integer
        GdiStockInit()
        If h >= Integer.MinValue AndAlso h <= Integer.MaxValue AndAlso gdiTable.ContainsKey(CInt(h)) Then Return CInt(h)
        Dim a As Integer
        If gdiForeign.TryGetValue(h, a) Then Return a
        Return 0
    End Function

    Private Function GdiObj(ByVal h As Long) As Object
        Dim k As Integer = GdiKey(h)
        Return If(k = 0, Nothing, gdiTable(k))
    End Function

    Private Function GdiDCOf(ByVal h As Long) As GdiDC
        Dim o As Object = GdiObj(h)
        If TypeOf o Is GdiDC Then Return DirectCast(o, GdiDC)
        If o IsNot Nothing OrElse h = 0 OrElse (h >= Integer.MinValue AndAlso h <= Integer.MaxValue) Then Return Nothing
        Dim dc As New GdiDC With {.Foreign = New IntPtr(h)}
        gdiForeign(h) = GdiAdd(dc)
        Return dc
    End Function

    Private Function GdiRgnOf(ByVal h As Long) As Region
        Return TryCast(GdiObj(h), Region)
    End Function

    Private Function GdiBitmapOf(ByVal h As Long) As Bitmap
        Dim o As Object = GdiObj(h)
        If TypeOf o Is Bitmap Then Return DirectCast(o, Bitmap)
        If o IsNot Nothing OrElse h = 0 OrElse (h >= Integer.MinValue AndAlso h <= Integer.MaxValue) Then Return Nothing
        Try
            Dim b As Bitmap = Image.FromHbitmap(New IntPtr(h))
            gdiForeign(h) = GdiAdd(b)
            Return b
        Catch
            Return Nothing
        End Try
    End Function

    Private Function GdiBrushColor(ByVal h As Long, ByRef c As Color) As Boolean
        Dim o As Object = GdiObj(h)
        If Not TypeOf o Is Color Then Return False
        c = DirectCast(o, Color)
        Return c.A <> 0
    End Function

    ''' <summary>A Graphics that draws on what the DC stands for, clipped by its region.</summary>
    Private Function GdiGraphics(ByVal dc As GdiDC) As Graphics
        Dim g As Graphics = Nothing
        If dc.Bmp IsNot Nothing Then
            g = Graphics.FromImage(dc.Bmp)
        ElseIf dc.Window IsNot Nothing Then
            g = dc.Window.CreateGraphics()
        ElseIf dc.Foreign <> IntPtr.Zero Then
            g = Graphics.FromHdc(dc.Foreign)
        End If
        If g IsNot Nothing AndAlso dc.Clip IsNot Nothing Then g.Clip = dc.Clip
        Return g
    End Function

    Private Function GdiRect(ByRef rc As RECT) As Rectangle
        Return Rectangle.FromLTRB(rc.lll, rc.ttt, rc.rrr, rc.bbb)
    End Function

    Private Function GdiRgnType(ByVal r As Region) As Integer
        If r Is Nothing Then Return 0
        If r.IsEmpty(gdiMeasure) Then Return 1
        Return If(r.GetRegionScans(New Matrix()).Length > 1, 3, 2)
    End Function

#Region "rectangles"
    Public Function SetRect(ByRef lpRect As RECT, ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer) As Integer
        lpRect.lll = X1 : lpRect.ttt = Y1 : lpRect.rrr = X2 : lpRect.bbb = Y2
        Return 1
    End Function
    Public Function SetRectEmpty(ByRef lpRect As RECT) As Integer
        Return SetRect(lpRect, 0, 0, 0, 0)
    End Function
    Public Function CopyRect(ByRef lpDestRect As RECT, ByRef lpSourceRect As RECT) As Integer
        lpDestRect = lpSourceRect
        Return 1
    End Function
    Public Function InflateRect(ByRef lpRect As RECT, ByVal x As Integer, ByVal y As Integer) As Integer
        Return SetRect(lpRect, lpRect.lll - x, lpRect.ttt - y, lpRect.rrr + x, lpRect.bbb + y)
    End Function
    Public Function OffsetRect(ByRef lpRect As RECT, ByVal x As Integer, ByVal y As Integer) As Integer
        Return SetRect(lpRect, lpRect.lll + x, lpRect.ttt + y, lpRect.rrr + x, lpRect.bbb + y)
    End Function
    ''' <summary>Nonzero when the rectangle has no area.</summary>
    Public Function IsRectEmpty(ByRef lpRect As RECT) As Integer
        Return If(lpRect.rrr <= lpRect.lll OrElse lpRect.bbb <= lpRect.ttt, 1, 0)
    End Function
    Public Function IntersectRect(ByRef lpDestRect As RECT, ByRef lpSrc1Rect As RECT, ByRef lpSrc2Rect As RECT) As Integer
        Dim r As RECT
        r.lll = Math.Max(lpSrc1Rect.lll, lpSrc2Rect.lll) : r.ttt = Math.Max(lpSrc1Rect.ttt, lpSrc2Rect.ttt)
        r.rrr = Math.Min(lpSrc1Rect.rrr, lpSrc2Rect.rrr) : r.bbb = Math.Min(lpSrc1Rect.bbb, lpSrc2Rect.bbb)
        If IsRectEmpty(r) <> 0 Then SetRectEmpty(lpDestRect) : Return 0
        lpDestRect = r
        Return 1
    End Function
    Public Function UnionRect(ByRef lpDestRect As RECT, ByRef lpSrc1Rect As RECT, ByRef lpSrc2Rect As RECT) As Integer
        Dim a As RECT = lpSrc1Rect, b As RECT = lpSrc2Rect
        If IsRectEmpty(a) <> 0 Then lpDestRect = b : Return 1 - IsRectEmpty(b)
        If IsRectEmpty(b) <> 0 Then lpDestRect = a : Return 1
        Return SetRect(lpDestRect, Math.Min(a.lll, b.lll), Math.Min(a.ttt, b.ttt), Math.Max(a.rrr, b.rrr), Math.Max(a.bbb, b.bbb))
    End Function
#End Region

#Region "regions"
    Private Function GdiRgnFromPath(ByVal p As GraphicsPath) As Integer
        Dim r As New Region(p)
        p.Dispose()
        Return GdiAdd(r)
    End Function
    Public Function CreateRectRgn(ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer) As Integer
        GdiStockInit()
        Return GdiAdd(New Region(Rectangle.FromLTRB(Math.Min(X1, X2), Math.Min(Y1, Y2), Math.Max(X1, X2), Math.Max(Y1, Y2))))
    End Function
    Public Function CreateRectRgnIndirect(ByRef lpRect As RECT) As Integer
        Return CreateRectRgn(lpRect.lll, lpRect.ttt, lpRect.rrr, lpRect.bbb)
    End Function
    Public Function CreateEllipticRgn(ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer) As Integer
        GdiStockInit()
        Dim p As New GraphicsPath()
        p.AddEllipse(Rectangle.FromLTRB(X1, Y1, X2, Y2))
        Return GdiRgnFromPath(p)
    End Function
    Public Function CreateEllipticRgnIndirect(ByRef lpRect As RECT) As Integer
        Return CreateEllipticRgn(lpRect.lll, lpRect.ttt, lpRect.rrr, lpRect.bbb)
    End Function
    Public Function CreateRoundRectRgn(ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer, ByVal X3 As Integer, ByVal Y3 As Integer) As Integer
        GdiStockInit()
        Dim w As Integer = Math.Max(1, Math.Min(X3, X2 - X1)), h As Integer = Math.Max(1, Math.Min(Y3, Y2 - Y1))
        Dim p As New GraphicsPath()
        p.AddArc(X1, Y1, w, h, 180, 90)
        p.AddArc(X2 - w, Y1, w, h, 270, 90)
        p.AddArc(X2 - w, Y2 - h, w, h, 0, 90)
        p.AddArc(X1, Y2 - h, w, h, 90, 90)
        p.CloseFigure()
        Return GdiRgnFromPath(p)
    End Function
    ''' <summary>nPolyFillMode 1 = ALTERNATE, 2 = WINDING.</summary>
    Public Function CreatePolygonRgn(ByVal lpPoint() As POINTAPI, ByVal nCount As Integer, ByVal nPolyFillMode As Integer) As Integer
        GdiStockInit()
        If lpPoint Is Nothing OrElse nCount < 3 OrElse nCount > lpPoint.Length Then Return 0
        Dim pts(nCount - 1) As Point
        For i As Integer = 0 To nCount - 1
            pts(i) = New Point(lpPoint(i).X, lpPoint(i).Y)
        Next
        Dim p As New GraphicsPath(If(nPolyFillMode = 2, FillMode.Winding, FillMode.Alternate))
        p.AddPolygon(pts)
        Return GdiRgnFromPath(p)
    End Function
    ''' <summary>Modes RGN_AND 1, RGN_OR 2, RGN_XOR 3, RGN_DIFF 4, RGN_COPY 5; returns the region type.</summary>
    Public Function CombineRgn(ByVal hDestRgn As Long, ByVal hSrcRgn1 As Long, ByVal hSrcRgn2 As Long, ByVal nCombineMode As Integer) As Integer
        Dim d As Region = GdiRgnOf(hDestRgn), a As Region = GdiRgnOf(hSrcRgn1), b As Region = GdiRgnOf(hSrcRgn2)
        If d Is Nothing OrElse a Is Nothing OrElse (b Is Nothing And nCombineMode <> RGN_COPY) Then Return 0
        Dim r As Region = a.Clone()
        Select Case nCombineMode
            Case RGN_AND : r.Intersect(b)
            Case RGN_OR : r.Union(b)
            Case RGN_XOR ' the union less the intersection: libgdiplus's Xor is wrong for regions of rectangles
                Dim i As Region = a.Clone() : i.Intersect(b) : r.Union(b) : r.Exclude(i) : i.Dispose()
            Case RGN_DIFF : r.Exclude(b)
            Case RGN_COPY
            Case Else : r.Dispose() : Return 0
        End Select
        d.MakeEmpty()
        d.Union(r)
        r.Dispose()
        Return GdiRgnType(d)
    End Function
    Public Function OffsetRgn(ByVal hRgn As Long, ByVal x As Integer, ByVal y As Integer) As Integer
        Dim r As Region = GdiRgnOf(hRgn)
        If r Is Nothing Then Return 0
        r.Translate(x, y)
        Return GdiRgnType(r)
    End Function
    Public Function GetRgnBox(ByVal hRgn As Long, ByRef lpRect As RECT) As Integer
        Dim r As Region = GdiRgnOf(hRgn)
        If r Is Nothing Then Return 0
        Dim t As Integer = GdiRgnType(r)
        If t = 1 Then SetRectEmpty(lpRect) : Return t
        Dim b As RectangleF = r.GetBounds(gdiMeasure)
        SetRect(lpRect, CInt(Math.Floor(b.Left)), CInt(Math.Floor(b.Top)), CInt(Math.Ceiling(b.Right)), CInt(Math.Ceiling(b.Bottom)))
        Return t
    End Function
    Public Function PtInRegion(ByVal hRgn As Long, ByVal x As Integer, ByVal y As Integer) As Integer
        Dim r As Region = GdiRgnOf(hRgn)
        Return If(r IsNot Nothing AndAlso r.IsVisible(x, y), 1, 0)
    End Function
    Public Function FillRgn(ByVal hdc As Long, ByVal hRgn As Long, ByVal hBrush As Long) As Integer
        Dim dc As GdiDC = GdiDCOf(hdc), r As Region = GdiRgnOf(hRgn), c As Color
        If dc Is Nothing OrElse r Is Nothing Then Return 0
        If Not GdiBrushColor(hBrush, c) Then Return 1
        Using g As Graphics = GdiGraphics(dc), br As New SolidBrush(c)
            If g Is Nothing Then Return 0
            g.FillRegion(br, r)
        End Using
        Return 1
    End Function
    ''' <summary>Paints the border of the region, nWidth wide and nHeight high, inside it.</summary>
    Public Function FrameRgn(ByVal hdc As Long, ByVal hRgn As Long, ByVal hBrush As Long, ByVal nWidth As Integer, ByVal nHeight As Integer) As Integer
        Dim r As Region = GdiRgnOf(hRgn)
        If r Is Nothing Then Return 0
        Dim inner As Region = r.Clone()
        For Each d As Point In {New Point(nWidth, 0), New Point(-nWidth, 0), New Point(0, nHeight), New Point(0, -nHeight)}
            Dim t As Region = r.Clone()
            t.Translate(d.X, d.Y)
            inner.Intersect(t)
            t.Dispose()
        Next
        Dim frame As Region = r.Clone()
        frame.Exclude(inner)
        inner.Dispose()
        Dim h As Integer = GdiAdd(frame)
        Dim ret As Integer = FillRgn(hdc, h, hBrush)
        DeleteObject(h)
        Return ret
    End Function
    Public Function SelectClipRgn(ByVal hdc As Long, ByVal hRgn As Long) As Integer
        Dim dc As GdiDC = GdiDCOf(hdc)
        If dc Is Nothing Then Return 0
        If dc.Clip IsNot Nothing Then dc.Clip.Dispose()
        dc.Clip = Nothing
        If hRgn = 0 Then Return 2
        Dim r As Region = GdiRgnOf(hRgn)
        If r Is Nothing Then Return 0
        dc.Clip = r.Clone()
        Return GdiRgnType(dc.Clip)
    End Function
    Public Function SetWindowRgn(ByVal hWnd As Long, ByVal hRgn As Long, ByVal bRedraw As Boolean) As Integer
        Dim c As Control = Control.FromHandle(New IntPtr(hWnd))
        If c Is Nothing Then Return 0
        Dim r As Region = GdiRgnOf(hRgn)
        c.Region = If(r Is Nothing, Nothing, r.Clone())
        X11Shape(c, r)
        If r IsNot Nothing Then DeleteObject(hRgn)
        If bRedraw Then c.Invalidate()
        Return 1
    End Function

    ' Under X11 Mono's Control.Region only clips the control's painting, and the rest of its window
    ' shows a plain background: the X shape extension makes the window itself that shape.
    <StructLayout(LayoutKind.Sequential)> Private Structure XRectangle
        Public X, Y As Short, Width, Height As UShort
    End Structure
    Private Declare Function XOpenDisplay Lib "libX11.so.6" (ByVal name As IntPtr) As IntPtr
    Private Declare Function XQueryTree Lib "libX11.so.6" (ByVal d As IntPtr, ByVal w As IntPtr, ByRef root As IntPtr, ByRef parent As IntPtr, ByRef children As IntPtr, ByRef n As Integer) As Integer
    Private Declare Function XFree Lib "libX11.so.6" (ByVal p As IntPtr) As Integer
    Private Declare Function XFlush Lib "libX11.so.6" (ByVal d As IntPtr) As Integer
    Private Declare Sub XShapeCombineRectangles Lib "libXext.so.6" (ByVal d As IntPtr, ByVal w As IntPtr, ByVal kind As Integer, ByVal x As Integer, ByVal y As Integer, ByVal r() As XRectangle, ByVal n As Integer, ByVal op As Integer, ByVal ordering As Integer)
    Private Declare Sub XShapeCombineMask Lib "libXext.so.6" (ByVal d As IntPtr, ByVal w As IntPtr, ByVal kind As Integer, ByVal x As Integer, ByVal y As Integer, ByVal mask As IntPtr, ByVal op As Integer)
    Private x11Display As IntPtr

    ''' <summary>Shapes the X window that holds control c (the parent of its client window) to r; Nothing takes the shape off.</summary>
    Private Sub X11Shape(ByVal c As Control, ByVal r As Region)
        If Environment.OSVersion.Platform <> PlatformID.Unix Then Exit Sub
        Try
            If x11Display = IntPtr.Zero Then x11Display = XOpenDisplay(IntPtr.Zero)
            Dim root, whole, children As IntPtr, n As Integer
            If x11Display = IntPtr.Zero OrElse XQueryTree(x11Display, c.Handle, root, whole, children, n) = 0 Then Exit Sub
            If children <> IntPtr.Zero Then XFree(children)
            If r Is Nothing Then
                XShapeCombineMask(x11Display, whole, 0, 0, 0, IntPtr.Zero, 0)
            Else
                Dim scans() As RectangleF = r.GetRegionScans(New Matrix())
                Dim rs(scans.Length - 1) As XRectangle
                For i As Integer = 0 To scans.Length - 1
                    rs(i) = New XRectangle With {.X = CShort(scans(i).X), .Y = CShort(scans(i).Y), .Width = CUShort(scans(i).Width), .Height = CUShort(scans(i).Height)}
                Next
                XShapeCombineRectangles(x11Display, whole, 0, 0, 0, rs, rs.Length, 0, 0)
            End If
            XFlush(x11Display)
        Catch ex As DllNotFoundException
        End Try
    End Sub
#End Region

#Region "objects and device contexts"
    Public Function CreateSolidBrush(ByVal crColor As Integer) As Integer
        GdiStockInit()
        Return GdiAdd(ColorTranslator.FromWin32(crColor And &HFFFFFF))
    End Function
    ''' <summary>nPenStyle 0 solid, 1 dash, 2 dot, 5 null.</summary>
    Public Function CreatePen(ByVal nPenStyle As Integer, ByVal nWidth As Integer, ByVal crColor As Integer) As Integer
        GdiStockInit()
        Return GdiAdd(New GdiPen With {.Color = ColorTranslator.FromWin32(crColor And &HFFFFFF), .Width = Math.Max(1, nWidth), .Style = nPenStyle})
    End Function
    ''' <summary>0-4 white, light grey, grey, dark grey, black brush; 5 null brush; 6, 7 white, black pen; 8 null pen.</summary>
    Public Function GetStockObject(ByVal nIndex As Integer) As Integer
        GdiStockInit()
        ' Only indexes 0-8 exist here. The stock fonts, palette, DC brush and DC pen (10 and
        ' above) give 0, whereas Windows returns a handle for each.
        If nIndex < 0 OrElse nIndex > 8 Then Return 0
        Return gdiStock(nIndex)
    End Function
    Public Function CreateCompatibleDC(ByVal hdc As Long) As Integer
        GdiStockInit()
        Dim dc As New GdiDC With {.Brush = gdiStock(0), .Pen = gdiStock(7)}
        dc.BmpHandle = gdiStockBitmap
        Return GdiAdd(dc)
    End Function
    Public Function CreateCompatibleBitmap(ByVal hdc As Long, ByVal nWidth As Integer, ByVal nHeight As Integer) As Integer
        GdiStockInit()
        If nWidth < 1 OrElse nHeight < 1 Then Return 0
        Dim b As New Bitmap(nWidth, nHeight, PixelFormat.Format32bppArgb)
        Using g As Graphics = Graphics.FromImage(b)
            g.Clear(Color.Black)
        End Using
        Return GdiAdd(b)
    End Function
    ''' <summary>The DC of a window (0: the screen, only good for CreateCompatibleDC).</summary>
    Public Function GetDC(ByVal hWnd As Long) As Integer
        GdiStockInit()
        Dim dc As New GdiDC With {.Brush = gdiStock(0), .Pen = gdiStock(7)}
        If hWnd <> 0 Then
            dc.Window = Control.FromHandle(New IntPtr(hWnd))
            If dc.Window Is Nothing Then Return 0
        End If
        Return GdiAdd(dc)
    End Function
    ''' <summary>Stands where the code took Graphics.FromImage(img).GetHdc(): a DC that draws on img itself.</summary>
    Public Function GetDC(ByVal img As Image) As Integer
        GdiStockInit()
        Dim b As Bitmap = TryCast(img, Bitmap)
        If b Is Nothing Then Return 0
        Return GdiAdd(New GdiDC With {.Bmp = b, .Brush = gdiStock(0), .Pen = gdiStock(7)})
    End Function
    ''' <summary>Stands where the code narrowed Graphics.GetHdc() to Integer: a small handle for that HDC, released with g.ReleaseHdc().</summary>
    Public Function HdcFromGraphics(ByVal g As Graphics) As Integer
        Dim h As Long = g.GetHdc().ToInt64()
        If GdiDCOf(h) Is Nothing Then Return 0
        Return gdiForeign(h)
    End Function
    Public Function ReleaseDC(ByVal hWnd As Long, ByVal hdc As Long) As Integer
        Return DeleteDC(hdc)
    End Function
    Public Function DeleteDC(ByVal hdc As Long) As Integer
        Dim dc As GdiDC = GdiDCOf(hdc)
        If dc Is Nothing Then Return 0
        If dc.BmpHandle <> 0 AndAlso gdiSelected.ContainsKey(dc.BmpHandle) Then gdiSelected(dc.BmpHandle) -= 1
        If dc.Clip IsNot Nothing Then dc.Clip.Dispose()
        GdiRemove(hdc)
        Return 1
    End Function
    Private Sub GdiRemove(ByVal h As Long)
        gdiTable.Remove(GdiKey(h))
        gdiForeign.Remove(h)
    End Sub
    Public Function DeleteObject(ByVal hObject As Long) As Integer
        Dim k As Integer = GdiKey(hObject)
        Dim o As Object = GdiObj(k)
        If o Is Nothing OrElse TypeOf o Is GdiDC Then Return 0
        If Array.IndexOf(gdiStock, k) >= 0 OrElse k = gdiStockBitmap Then Return 1
        Dim n As Integer
        If gdiSelected.TryGetValue(k, n) AndAlso n > 0 Then Return 0
        GdiRemove(hObject)
        If TypeOf o Is IDisposable Then DirectCast(o, IDisposable).Dispose()
        Return 1
    End Function
    ''' <summary>Selects a bitmap, brush, pen, font or clip region into the DC; returns the one it replaces.</summary>
    Public Function SelectObject(ByVal hdc As Long, ByVal hObject As Long) As Integer
        Dim dc As GdiDC = GdiDCOf(hdc)
        If dc Is Nothing Then Return 0
        Dim bmp As Bitmap = GdiBitmapOf(hObject)
        Dim h As Integer = GdiKey(hObject)
        Dim o As Object = GdiObj(h)
        Dim old As Integer = 0
        If bmp IsNot Nothing Then
            If dc.Window IsNot Nothing OrElse dc.Foreign <> IntPtr.Zero Then Return 0
            old = If(dc.BmpHandle = 0, gdiStockBitmap, dc.BmpHandle)
            If gdiSelected.ContainsKey(old) Then gdiSelected(old) -= 1
            dc.BmpHandle = h
            dc.Bmp = If(h = gdiStockBitmap, Nothing, bmp)
            If gdiSelected.ContainsKey(h) Then gdiSelected(h) += 1 Else gdiSelected(h) = 1
        ElseIf TypeOf o Is Color Then
            old = dc.Brush : dc.Brush = h
        ElseIf TypeOf o Is GdiPen Then
            old = dc.Pen : dc.Pen = h
        ElseIf TypeOf o Is Font Then
            ' With no font selected yet, the new handle itself comes back, whereas Windows returns
            ' the DC's default font.
            old = If(dc.Font = 0, h, dc.Font) : dc.Font = h
        ElseIf TypeOf o Is Region Then
            Return SelectClipRgn(hdc, hObject)
        End If
        Return old
    End Function
    Public Function SetStretchBltMode(ByVal hdc As Long, ByVal nStretchMode As Integer) As Integer
        Dim dc As GdiDC = GdiDCOf(hdc)
        If dc Is Nothing Then Return 0
        Dim old As Integer = dc.StretchMode
        dc.StretchMode = nStretchMode
        Return old
    End Function
    ''' <summary>Stands where the code took Bitmap.GetHbitmap(): a handle of a copy of the picture.</summary>
    Public Function HbitmapFromImage(ByVal img As Image) As Integer
        GdiStockInit()
        If img Is Nothing Then Return 0
        Dim b As New Bitmap(img.Width, img.Height, PixelFormat.Format32bppArgb)
        Using g As Graphics = Graphics.FromImage(b)
            g.Clear(Color.LightGray)
            g.DrawImage(img, 0, 0, img.Width, img.Height)
        End Using
        Return GdiAdd(b)
    End Function
    ''' <summary>Stands where the code took Font.ToHfont(): a handle of a copy of the font.</summary>
    Public Function HfontFromFont(ByVal f As Font) As Integer
        GdiStockInit()
        If f Is Nothing Then Return 0
        Return GdiAdd(DirectCast(f.Clone(), Font))
    End Function
    ''' <summary>Stands where the code took Font.FromHfont(h): a new Font like the one of the handle.</summary>
    Public Function FontFromHfont(ByVal hFont As Long) As Font
        Dim f As Font = TryCast(GdiObj(hFont), Font)
        Return If(f Is Nothing, Nothing, DirectCast(f.Clone(), Font))
    End Function
    ''' <summary>Stands where the code took Graphics.FromHdc(h): a Graphics drawing where the DC draws.</summary>
    Public Function GraphicsFromHdc(ByVal hdc As Long) As Graphics
        Dim dc As GdiDC = GdiDCOf(hdc)
        Return If(dc Is Nothing, Nothing, GdiGraphics(dc))
    End Function
#End Region

#Region "drawing"
    Public Function FillRect(ByVal hdc As Long, ByRef lpRect As RECT, ByVal hBrush As Long) As Integer
        Dim dc As GdiDC = GdiDCOf(hdc), c As Color
        If dc Is Nothing Then Return 0
        If Not GdiBrushColor(hBrush, c) Then Return 1
        Dim r As Rectangle = GdiRect(lpRect)
        If r.Width < 1 OrElse r.Height < 1 Then Return 1
        Using g As Graphics = GdiGraphics(dc), br As New SolidBrush(c)
            If g Is Nothing Then Return 0
            g.FillRectangle(br, r)
        End Using
        Return 1
    End Function
    Public Function FrameRect(ByVal hdc As Long, ByRef lpRect As RECT, ByVal hBrush As Long) As Integer
        Dim r As Rectangle = GdiRect(lpRect)
        If r.Width < 1 OrElse r.Height < 1 Then Return 0
        Dim rgn As Integer = CreateRectRgnIndirect(lpRect)
        Dim ret As Integer = FrameRgn(hdc, rgn, hBrush, 1, 1)
        DeleteObject(rgn)
        Return ret
    End Function
    Public Function MoveToEx(ByVal hdc As Long, ByVal x As Integer, ByVal y As Integer, ByRef lpPoint As POINTAPI) As Integer
        Dim dc As GdiDC = GdiDCOf(hdc)
        If dc Is Nothing Then Return 0
        lpPoint.X = dc.PosX : lpPoint.Y = dc.PosY
        dc.PosX = x : dc.PosY = y
        Return 1
    End Function
    Private Function GdiPenOf(ByVal dc As GdiDC) As Pen
        Dim p As GdiPen = TryCast(GdiObj(dc.Pen), GdiPen)
        If p Is Nothing OrElse p.Style = 5 Then Return Nothing
        Dim pen As New Pen(p.Color, p.Width)
        If p.Style = 1 Then pen.DashStyle = DashStyle.Dash
        If p.Style = 2 Then pen.DashStyle = DashStyle.Dot
        ' Pen styles 3 (dash-dot), 4 (dash-dot-dot) and 6 (inside frame) get a solid pen here,
        ' whereas Windows draws the first two with their dash patterns.
        Return pen
    End Function
    ''' <summary>Draws with the selected pen from the current position up to, not on, (x, y).</summary>
    Public Function LineTo(ByVal hdc As Long, ByVal x As Integer, ByVal y As Integer) As Integer
        Dim dc As GdiDC = GdiDCOf(hdc)
        If dc Is Nothing Then Return 0
        Using g As Graphics = GdiGraphics(dc), pen As Pen = GdiPenOf(dc)
            If g IsNot Nothing AndAlso pen IsNot Nothing Then g.DrawLine(pen, dc.PosX, dc.PosY, x, y)
        End Using
        dc.PosX = x : dc.PosY = y
        Return 1
    End Function
    Private Function GdiShape(ByVal hdc As Long, ByVal r As Rectangle, ByVal ellipse As Boolean) As Integer
        Dim dc As GdiDC = GdiDCOf(hdc), c As Color
        If dc Is Nothing Then Return 0
        If r.Width < 2 OrElse r.Height < 2 Then Return 1
        Using g As Graphics = GdiGraphics(dc), pen As Pen = GdiPenOf(dc)
            If g Is Nothing Then Return 0
            If GdiBrushColor(dc.Brush, c) Then
                Using br As New SolidBrush(c)
                    If ellipse Then g.FillEllipse(br, r) Else g.FillRectangle(br, r)
                End Using
            End If
            If pen IsNot Nothing Then
                Dim w As Integer = Math.Min(CInt(pen.Width), Math.Min(r.Width, r.Height) - 1)
                Dim rr As New Rectangle(r.X + w \ 2, r.Y + w \ 2, r.Width - w, r.Height - w)
                If ellipse Then g.DrawEllipse(pen, rr) Else g.DrawRectangle(pen, rr)
            End If
        End Using
        Return 1
    End Function
    ''' <summary>The box of two corners in either order, as GDI takes them.</summary>
    Private Function GdiBox(ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer) As Rectangle
        Return Rectangle.FromLTRB(Math.Min(X1, X2), Math.Min(Y1, Y2), Math.Max(X1, X2), Math.Max(Y1, Y2))
    End Function
    Public Function RectangleGDI32(ByVal hdc As Long, ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer) As Integer
        Return GdiShape(hdc, GdiBox(X1, Y1, X2, Y2), False)
    End Function
    Public Function Ellipse(ByVal hdc As Long, ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer) As Integer
        Return GdiShape(hdc, GdiBox(X1, Y1, X2, Y2), True)
    End Function
    ''' <summary>An arc of the ellipse in the box, counterclockwise from the start radial to the end radial (a whole ellipse when they meet).</summary>
    Public Function Arc(ByVal hdc As Long, ByVal X1 As Integer, ByVal Y1 As Integer, ByVal X2 As Integer, ByVal Y2 As Integer, ByVal X3 As Integer, ByVal Y3 As Integer, ByVal X4 As Integer, ByVal Y4 As Integer) As Integer
        Dim dc As GdiDC = GdiDCOf(hdc)
        If dc Is Nothing Then Return 0
        Dim box As Rectangle = GdiBox(X1, Y1, X2, Y2)
        If box.Width < 2 OrElse box.Height < 2 Then Return 1
        Dim cx As Double = (X1 + X2) / 2, cy As Double = (Y1 + Y2) / 2
        Dim a1 As Double = Math.Atan2(Y3 - cy, X3 - cx) * 180 / Math.PI
        Dim a2 As Double = Math.Atan2(Y4 - cy, X4 - cx) * 180 / Math.PI
        Dim sweep As Double = ((a1 - a2) Mod 360 + 360) Mod 360
        If sweep = 0 Then sweep = 360
        Using g As Graphics = GdiGraphics(dc), pen As Pen = GdiPenOf(dc)
            If g IsNot Nothing AndAlso pen IsNot Nothing Then g.DrawArc(pen, box, CSng(a1), CSng(-sweep))
        End Using
        Return 1
    End Function
    Public Function GetPixel(ByVal hdc As Long, ByVal x As Integer, ByVal y As Integer) As Integer
        Dim dc As GdiDC = GdiDCOf(hdc)
        If dc Is Nothing Then Return -1
        If dc.Bmp IsNot Nothing Then
            If x < 0 OrElse y < 0 OrElse x >= dc.Bmp.Width OrElse y >= dc.Bmp.Height Then Return -1
            Return ColorTranslator.ToWin32(dc.Bmp.GetPixel(x, y))
        End If
        If dc.Window IsNot Nothing AndAlso dc.Window.Width > x AndAlso dc.Window.Height > y AndAlso x >= 0 AndAlso y >= 0 Then
            Using b As New Bitmap(dc.Window.Width, dc.Window.Height)
                dc.Window.DrawToBitmap(b, New Rectangle(0, 0, b.Width, b.Height))
                Return ColorTranslator.ToWin32(b.GetPixel(x, y))
            End Using
        End If
        Return -1
    End Function
    Public Function InvertRect(ByVal hdc As Long, ByRef lpRect As RECT) As Integer
        Dim dc As GdiDC = GdiDCOf(hdc)
        If dc Is Nothing Then Return 0
        If dc.Window IsNot Nothing Then
            ControlPaint.FillReversibleRectangle(dc.Window.RectangleToScreen(GdiRect(lpRect)), Color.Black)
            Return 1
        End If
        Return PatBlt(hdc, lpRect.lll, lpRect.ttt, lpRect.rrr - lpRect.lll, lpRect.bbb - lpRect.ttt, &H550009)
    End Function
    Public Function PatBlt(ByVal hdc As Long, ByVal x As Integer, ByVal y As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal dwRop As Integer) As Integer
        Return GdiBlt(hdc, x, y, nWidth, nHeight, 0, 0, 0, 0, 0, dwRop)
    End Function
    Public Function BitBlt(ByVal hDestDC As Long, ByVal x As Integer, ByVal y As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal hSrcDC As Long, ByVal xSrc As Integer, ByVal ySrc As Integer, ByVal dwRop As Integer) As Integer
        Return GdiBlt(hDestDC, x, y, nWidth, nHeight, hSrcDC, xSrc, ySrc, nWidth, nHeight, dwRop)
    End Function
    Public Function StretchBlt(ByVal hdc As Long, ByVal x As Integer, ByVal y As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal hSrcDC As Long, ByVal xSrc As Integer, ByVal ySrc As Integer, ByVal nSrcWidth As Integer, ByVal nSrcHeight As Integer, ByVal dwRop As Integer) As Integer
        Return GdiBlt(hdc, x, y, nWidth, nHeight, hSrcDC, xSrc, ySrc, nSrcWidth, nSrcHeight, dwRop)
    End Function

    ''' <summary>
    ''' The source block scaled to the destination size (mirrored for negative sizes), nearest
    ''' pixel unless the stretch mode is HALFTONE (4).
    ''' </summary>
    Private Function GdiSourceBlock(ByVal src As Bitmap, ByVal sx As Integer, ByVal sy As Integer, ByVal sw As Integer, ByVal sh As Integer, ByVal w As Integer, ByVal h As Integer, ByVal mode As Integer) As Bitmap
        Dim b As New Bitmap(Math.Abs(w), Math.Abs(h), PixelFormat.Format32bppArgb)
        Using g As Graphics = Graphics.FromImage(b)
            g.CompositingMode = CompositingMode.SourceCopy
            g.InterpolationMode = If(mode = 4, InterpolationMode.HighQualityBilinear, InterpolationMode.NearestNeighbor)
            g.PixelOffsetMode = PixelOffsetMode.Half
            ' Edge pixels are mirrored only for HALFTONE's blending: under Mono that costs a copy of the whole source.
            Using ia As ImageAttributes = If(mode = 4, New ImageAttributes(), Nothing)
                If ia IsNot Nothing Then ia.SetWrapMode(WrapMode.TileFlipXY)
                g.DrawImage(src, New Rectangle(0, 0, b.Width, b.Height), sx + If(sw < 0, sw, 0), sy + If(sh < 0, sh, 0), Math.Abs(sw), Math.Abs(sh), GraphicsUnit.Pixel, ia)
            End Using
        End Using
        If (sw < 0) Xor (w < 0) Then b.RotateFlip(RotateFlipType.RotateNoneFlipX)
        If (sh < 0) Xor (h < 0) Then b.RotateFlip(RotateFlipType.RotateNoneFlipY)
        Return b
    End Function

    ''' <summary>The pixels of a whole bitmap (the whole one: System.Drawing under Mono locks only that right).</summary>
    Private Function GdiPixels(ByVal b As Bitmap, ByRef data As BitmapData) As Integer()
        data = b.LockBits(New Rectangle(0, 0, b.Width, b.Height), ImageLockMode.ReadWrite, PixelFormat.Format32bppArgb)
        Dim px(b.Width * b.Height - 1) As Integer
        For row As Integer = 0 To b.Height - 1
            Marshal.Copy(IntPtr.Add(data.Scan0, row * data.Stride), px, row * b.Width, b.Width)
        Next
        Return px
    End Function

    ''' <summary>
    ''' One raster operation of BitBlt, StretchBlt and PatBlt. Pixels are Windows colours (no
    ''' alpha); the result of the ternary raster code (pattern = selected brush, source, destination)
    ''' is written through the DC's clip region.
    ''' </summary>
    Private Function GdiBlt(ByVal hdc As Long, ByVal x As Integer, ByVal y As Integer, ByVal w As Integer, ByVal h As Integer, ByVal hSrc As Long, ByVal sx As Integer, ByVal sy As Integer, ByVal sw As Integer, ByVal sh As Integer, ByVal rop As Integer) As Integer
        Dim dc As GdiDC = GdiDCOf(hdc)
        If dc Is Nothing OrElse w = 0 OrElse h = 0 Then Return 0
        Dim code As Integer = (rop >> 16) And &HFF
        Dim useSrc As Boolean = ((code >> 2) And &H33) <> (code And &H33)
        Dim usePat As Boolean = ((code >> 4) And &HF) <> (code And &HF)
        Dim useDst As Boolean = ((code >> 1) And &H55) <> (code And &H55)
        Dim block As Bitmap = Nothing
        If useSrc Then
            Dim sdc As GdiDC = GdiDCOf(hSrc)
            ' Only a DC with a selected bitmap can be a source. A window, screen or wrapped HDC as
            ' source gives 0 here, whereas Windows copies from it.
            If sdc Is Nothing OrElse sdc.Bmp Is Nothing Then Return 0
            block = GdiSourceBlock(sdc.Bmp, sx, sy, sw, sh, w, h, dc.StretchMode)
        End If
        If w < 0 Then x += w : w = -w
        If h < 0 Then y += h : h = -h
        Try
            ' On a DC with neither bitmap nor window, an operation with a source is drawn as a
            ' plain copy of the source. One without a source other than BLACKNESS (code 0) or
            ' WHITENESS (code FF) gives 0. Windows applies the full raster operation.
            If code = &HCC OrElse dc.Bmp Is Nothing AndAlso dc.Window Is Nothing Then
                If Not useDst AndAlso Not usePat AndAlso code <> &HCC Then
                    Dim c As Color = If(code = 0, Color.Black, Color.White)
                    block = New Bitmap(w, h, PixelFormat.Format32bppArgb)
                    Using g As Graphics = Graphics.FromImage(block)
                        g.Clear(c)
                    End Using
                End If
                If block Is Nothing Then Return 0
                Using g As Graphics = GdiGraphics(dc)
                    If g Is Nothing Then Return 0
                    g.CompositingMode = CompositingMode.SourceCopy
                    g.DrawImage(block, New Rectangle(x, y, block.Width, block.Height), 0, 0, block.Width, block.Height, GraphicsUnit.Pixel)
                End Using
                Return 1
            End If
            Dim s() As Integer = Nothing, sd As BitmapData = Nothing
            If block IsNot Nothing Then
                s = GdiPixels(block, sd)
                block.UnlockBits(sd)
            End If
            Dim p As Integer = 0, c2 As Color
            If usePat AndAlso GdiBrushColor(dc.Brush, c2) Then p = ColorTranslator.ToWin32(c2)
            p = ((p And &HFF) << 16) Or (p And &HFF00) Or ((p >> 16) And &HFF)
            Using dblock As New Bitmap(w, h, PixelFormat.Format32bppArgb)
                Using g As Graphics = Graphics.FromImage(dblock)
                    g.CompositingMode = CompositingMode.SourceCopy
                    If dc.Bmp Is Nothing Then
                        ' A window: its pixels as shown, read only inside the window and the screen (X refuses reads past the screen).
                        Dim o As Point = dc.Window.PointToScreen(New Point(x, y))
                        Dim r As Rectangle = Rectangle.Intersect(dc.Window.RectangleToScreen(Rectangle.Intersect(New Rectangle(x, y, w, h), dc.Window.ClientRectangle)), SystemInformation.VirtualScreen)
                        If r.Width > 0 AndAlso r.Height > 0 Then g.CopyFromScreen(r.Location, New Point(r.X - o.X, r.Y - o.Y), r.Size)
                    Else
                        g.DrawImage(dc.Bmp, New Rectangle(0, 0, w, h), x, y, w, h, GraphicsUnit.Pixel)
                    End If
                End Using
                Dim dd As BitmapData = Nothing
                Dim d() As Integer = GdiPixels(dblock, dd)
                For i As Integer = 0 To d.Length - 1
                    Dim dv As Integer = d(i), sv As Integer = If(s Is Nothing, 0, s(i)), v As Integer
                    Select Case code
                        Case &HEE : v = sv Or dv
                        Case &H88 : v = sv And dv
                        Case &H66 : v = sv Xor dv
                        Case &H55 : v = Not dv
                        Case &H33 : v = Not sv
                        Case &HF0 : v = p
                        Case Else
                            v = 0
                            For k As Integer = 0 To 7
                                If ((code >> k) And 1) = 1 Then
                                    v = v Or (If((k And 4) <> 0, p, Not p) And If((k And 2) <> 0, sv, Not sv) And If((k And 1) <> 0, dv, Not dv))
                                End If
                            Next
                    End Select
                    d(i) = v Or &HFF000000
                Next
                For row As Integer = 0 To h - 1
                    Marshal.Copy(d, row * w, IntPtr.Add(dd.Scan0, row * dd.Stride), w)
                Next
                dblock.UnlockBits(dd)
                Using g As Graphics = GdiGraphics(dc)
                    g.CompositingMode = CompositingMode.SourceCopy
                    g.DrawImage(dblock, New Rectangle(x, y, w, h), 0, 0, w, h, GraphicsUnit.Pixel)
                End Using
            End Using
            Return 1
        Finally
            If block IsNot Nothing Then block.Dispose()
        End Try
    End Function
#End Region

#Region "windows, cursor, system"
    Public Function GetCursorPos(ByRef lpPoint As POINTAPI) As Integer
        lpPoint.X = Cursor.Position.X : lpPoint.Y = Cursor.Position.Y
        Return 1
    End Function
    Public Function ScreenToClient(ByVal hWnd As Long, ByRef lpPoint As POINTAPI) As Integer
        Dim c As Control = Control.FromHandle(New IntPtr(hWnd))
        If c Is Nothing Then Return 0
        Dim p As Point = c.PointToClient(New Point(lpPoint.X, lpPoint.Y))
        lpPoint.X = p.X : lpPoint.Y = p.Y
        Return 1
    End Function
    Public Function UpdateWindow(ByVal hWnd As Long) As Integer
        Dim c As Control = Control.FromHandle(New IntPtr(hWnd))
        If c Is Nothing Then Return 0
        c.Update()
        Return 1
    End Function
    ''' <summary>Marks the region (all of the window for 0) and the child windows under it for repainting.</summary>
    Public Function InvalidateRgn(ByVal hWnd As Long, ByVal hRgn As Long, ByVal bErase As Integer) As Integer
        Dim c As Control = Control.FromHandle(New IntPtr(hWnd))
        If c Is Nothing Then Return 0
        Dim r As Region = GdiRgnOf(hRgn)
        ' bErase is ignored here, unlike in Windows, which sends the erase request when it is
        ' nonzero.
        If r Is Nothing Then c.Invalidate(True) Else c.Invalidate(r, True)
        Return 1
    End Function
    ''' <summary>hWndInsertAfter 0 (HWND_TOP) brings the window to the front; flag 1 keeps the size and flag 2 the place.</summary>
    Public Function SetWindowPos(ByVal hWnd As Long, ByVal hWndInsertAfter As Long, ByVal X As Integer, ByVal Y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer
        Dim c As Control = Control.FromHandle(New IntPtr(hWnd))
        If c Is Nothing Then Return 0
        ' Only HWND_TOP is acted on: HWND_TOPMOST, HWND_BOTTOM or a window as insert-after are
        ' ignored. The z-order is changed even with SWP_NOZORDER (4), which Windows honours. All
        ' flags other than 1 and 2 are ignored.
        If hWndInsertAfter = 0 Then c.BringToFront()
        If (wFlags And 2) = 0 Then c.Location = New Point(X, Y)
        If (wFlags And 1) = 0 Then c.Size = New Size(cx, cy)
        Return 1
    End Function
    ''' <summary>Takes the rectangle out of the window's pending repaint: the window is not repainted over it.</summary>
    Public Function ValidateRect(ByVal hWnd As Long, ByRef lpRect As RECT) As Integer
        ' Only the handle is checked; the rectangle is ignored and nothing is removed from a
        ' pending repaint, unlike Windows.
        Return If(Control.FromHandle(New IntPtr(hWnd)) Is Nothing, 0, 1)
    End Function
    ''' <summary>COLOR_* indexes of the system colours.</summary>
    Public Function GetSysColor(ByVal nIndex As Integer) As Integer
        Dim c() As Color = {SystemColors.ScrollBar, SystemColors.Desktop, SystemColors.ActiveCaption, SystemColors.InactiveCaption,
            SystemColors.Menu, SystemColors.Window, SystemColors.WindowFrame, SystemColors.MenuText, SystemColors.WindowText,
            SystemColors.ActiveCaptionText, SystemColors.ActiveBorder, SystemColors.InactiveBorder, SystemColors.AppWorkspace,
            SystemColors.Highlight, SystemColors.HighlightText, SystemColors.Control, SystemColors.ControlDark, SystemColors.GrayText,
            SystemColors.ControlText, SystemColors.InactiveCaptionText, SystemColors.ControlLightLight, SystemColors.ControlDarkDark,
            SystemColors.ControlLight, SystemColors.InfoText, SystemColors.Info}
        ' Indexes past 24 (COLOR_HOTLIGHT, the gradient caption colours, COLOR_MENUHILIGHT,
        ' COLOR_MENUBAR) give 0, which is black, whereas Windows returns their colours.
        If nIndex < 0 OrElse nIndex >= c.Length Then Return 0
        Return ColorTranslator.ToWin32(c(nIndex))
    End Function
    Public Sub Sleep(ByVal dwMilliseconds As Integer)
        Threading.Thread.Sleep(dwMilliseconds)
    End Sub
    ''' <summary>Opens the file (or runs the program) as the desktop does; above 32 on success.</summary>
    Public Function ShellExecute(ByVal hWnd As Long, ByVal lpOperation As String, ByVal lpFile As String, ByVal lpParameters As String, ByVal lpDirectory As String, ByVal nShowCmd As Integer) As Integer
        ' hWnd, lpOperation and nShowCmd are ignored, so every call opens the file the default
        ' way, whereas Windows uses the verb and show command. The result is the process id or 33,
        ' not an instance handle, and any Win32Exception is reported as 2.
        Try
            ' A local document goes to the desktop's opener, its path in this system's form (Mono would try to run the file itself).
            Dim f As String = lpFile.Replace("\"c, IO.Path.DirectorySeparatorChar), opener As String = ""
            If FindExecutable(f, "", opener) = 42 Then lpParameters = """" & f & """" : lpFile = opener.TrimEnd(Chr(0))
            Dim psi As New ProcessStartInfo(lpFile, If(lpParameters, "")) With {.UseShellExecute = True}
            If Not String.IsNullOrEmpty(lpDirectory) Then psi.WorkingDirectory = lpDirectory
            Dim p As Process = Process.Start(psi)
            Return If(p Is Nothing, 33, Math.Max(33, p.Id))
        Catch ex As ComponentModel.Win32Exception
            Return 2
        Catch
            Return 0
        End Try
    End Function
    ''' <summary>The program that opens lpFile: the desktop's opener (xdg-open) found on the PATH.</summary>
    Public Function FindExecutable(ByVal lpFile As String, ByVal lpDirectory As String, ByRef lpResult As String) As Integer
        ' Any existing file gets xdg-open with 42, whatever its type, and lpDirectory is unused.
        ' Windows returns the program associated with the file's type, and 31 when there is none.
        If Not IO.File.Exists(lpFile) Then Return 2
        For Each d As String In If(Environment.GetEnvironmentVariable("PATH"), "").Split(IO.Path.PathSeparator)
            Dim f As String = IO.Path.Combine(d, "xdg-open")
            If IO.File.Exists(f) Then lpResult = f & Chr(0) : Return 42
        Next
        Return 31
    End Function
    ''' <summary>Counts (nIconIndex -1) or takes the icons of an .ico file; the handles are the table's Icons.</summary>
    Public Function ExtractIconEx(ByVal lpszFile As String, ByVal nIconIndex As Integer, ByVal phiconLarge() As Integer, ByVal phiconSmall() As Integer, ByVal nIcons As Integer) As Integer
        GdiStockInit()
        Try
            ' Only .ico files and only icon 0 are read, one icon of each size; nIconIndex -1
            ' reports 1 whatever the file holds, and nIcons is ignored. Windows also reads icons
            ' from .exe and .dll files and counts all of them.
            If Not IO.File.Exists(lpszFile) OrElse IO.Path.GetExtension(lpszFile).ToLower() <> ".ico" Then Return 0
            If nIconIndex = -1 Then Return 1
            If nIconIndex <> 0 Then Return 0
            If phiconLarge IsNot Nothing AndAlso phiconLarge.Length > 0 Then phiconLarge(0) = GdiAdd(New Icon(lpszFile, 32, 32))
            If phiconSmall IsNot Nothing AndAlso phiconSmall.Length > 0 Then phiconSmall(0) = GdiAdd(New Icon(lpszFile, 16, 16))
            Return 1
        Catch
            Return 0
        End Try
    End Function
    Public Function DestroyIcon(ByVal hIcon As Long) As Integer
        Dim i As Icon = TryCast(GdiObj(hIcon), Icon)
        If i Is Nothing Then Return 0
        GdiRemove(hIcon)
        i.Dispose()
        Return 1
    End Function
    ''' <summary>Stands where the code took Icon.FromHandle(h) for an icon of ExtractIconEx.</summary>
    Public Function IconFromHicon(ByVal hIcon As Long) As Icon
        Dim i As Icon = TryCast(GdiObj(hIcon), Icon)
        Return If(i Is Nothing, Nothing, DirectCast(i.Clone(), Icon))
    End Function
#End Region

End Module
