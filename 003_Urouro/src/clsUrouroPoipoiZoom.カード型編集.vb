' Builds the Windows GDI regions that give a game card its outline and its frame ring, and handles
' commands on the user-defined card shapes kept in slots 9 to 16 of mカード型データー基本設定. The region
' builder frees any handles passed to it and scales the preview size by a per-type factor. It then
' builds shapes 0 to 8 from ellipses, rectangles and polygons, or scales stored per-mille polygon
' points for types 9 and up, and finally moves both regions so their bounding box starts at (0,0).
' The command function counts, lists, saves or resets the user slots; a reset empties potsUSER, so
' later region builds for that slot fall back to potsDEF.
Option Explicit On


Partial Public Class 五clsUrouroPoipoiZoom

#Region "カード型編集"




	''' <summary>
	''' Returns True only when a body region was made. wRGN外枠 is the frame ring (inner shape XORed
	''' with the body, CombineRgn mode 3); types 0 and 9 and up leave it 0. The caller owns both
	''' returned handles, and passing them back in frees them first.
	''' </summary>
	Friend Function aaゲームカード型リージョンを作る( _
	  ByRef r規定型指定 As Boolean, _
	  ByRef rカード型 As Integer, _
	  ByRef rPRE画幅 As Integer, _
	  ByRef rPRE画高 As Integer, _
	  ByRef wRGN本体 As Integer, _
	  ByRef wRGN外枠 As Integer, _
	 Optional ByRef wカード型倍数 As Single = 0, _
	 Optional ByRef wフレームライン幅 As Integer = 0, _
	 Optional ByRef wカードのサイズ幅 As Integer = 0, _
	 Optional ByRef wカードのサイズ高 As Integer = 0) As Boolean

		Dim i%, tf%
		Dim xt As RECT, xt2 As RECT, xt3 As RECT, xt4 As RECT

		' Any handle passed in is deleted here, so callers must not keep using or deleting the old
		' regions after this call.
		If wRGN本体 <> 0 Then gggint = DeleteObject(wRGN本体)
		wRGN本体 = 0
		If wRGN外枠 <> 0 Then gggint = DeleteObject(wRGN外枠)
		wRGN外枠 = 0

		' A negative type matches no case, so the multiplier keeps its passed-in value, no branch
		' below builds a region, and the function returns False.
		Select Case rカード型
			Case 0 : wカード型倍数 = 0.9!
			Case 1 : wカード型倍数 = 1!
			Case 2 : wカード型倍数 = 1.04!
			Case 3 : wカード型倍数 = 1.04!
			Case 4 : wカード型倍数 = 1!
			Case 5 : wカード型倍数 = 1!
			Case 6 : wカード型倍数 = 1!
			Case 7 : wカード型倍数 = 1.05!
			Case 8 : wカード型倍数 = 1!
			Case Is > 8
				wカード型倍数 = 0.9!
		End Select

		Dim pp() As POINTAPI = New POINTAPI(0) {}, ub%
		' Sizes are forced even. Example: width 301 with type 0 gives 301*0.9 = 270.9, stored as
		' 271, then (271\2)*2 = 270.
		Dim cw As Integer = rPRE画幅 * wカード型倍数 : cw = (cw \ 2) * 2
		Dim ch As Integer = rPRE画高 * wカード型倍数 : ch = (ch \ 2) * 2
		' Line width grows with the card perimeter but never drops below 2; fwd is the inset used
		' to cut the frame ring out of each shape.
		wフレームライン幅 = Math.Max(2!, (cw + ch) * pカードサイズ枠の太さ実効値_現在())
		Dim fwd% = Math.Max(2, wフレームライン幅)

		If rカード型 >= 9 Then
			' Types above 16 reuse slot 16. A user point list with fewer than four points counts
			' as unset, and the default points are used instead.
			Dim ut% = Ⅹ数値範囲Int(9, 16, rカード型)
			Dim 規定用のカードの型 As Boolean = UBound(mカード型データー基本設定(ut).potsUSER) < 3
			If r規定型指定 Or 規定用のカードの型 Then
				ub = UBound(mカード型データー基本設定(ut).potsDEF)
			Else
				ub = UBound(mカード型データー基本設定(ut).potsUSER)
			End If

			If ub > 0 Then
				With mカード型データー基本設定(ut)
					'頂点
					ReDim pp(ub)
					For i = 0 To ub
						If r規定型指定 Or 規定用のカードの型 Then
							' Stored points are in thousandths of the card size, so X = 500 on a
							' 270-wide card lands at 135.
							pp(i).X = cw * .potsDEF(i).X / 1000
							pp(i).Y = ch * .potsDEF(i).Y / 1000
						Else
							pp(i).X = cw * .potsUSER(i).X / 1000
							pp(i).Y = ch * .potsUSER(i).Y / 1000
						End If
					Next i
					' Shapes with many vertices get a thinner frame line, 80 percent of the
					' computed width.
					If ub > 30 Then wフレームライン幅 = wフレームライン幅 * 0.8
					tf = ub
					If ub > 50 Then
						Dim is50枠除外頂点数優先 As Boolean = False
						' For over 50 vertices the helper thins the array in place and returns the
						' last index still to use, so tf replaces ub as the polygon's upper bound.
						tf = GMCOMⅩ画像の外枠の_POINT_配列を作成_縦線横線データーダブり削除(pp, is50枠除外頂点数優先)
					End If
					' Mode 2 is WINDING fill; tf + 1 converts the last index into a point count.
					wRGN本体 = CreatePolygonRgn(pp, tf + 1, 2)
				End With
			End If

		Else
			Select Case rカード型
				Case 0
					Dim cwdth As Integer = cw \ 8, chgt As Integer = ch \ 8
					' Rounded rectangle whose corner ellipse is one eighth of each side; no frame
					' region is made for this type.
					wRGN本体 = CreateRoundRectRgn(0, 0, cw, ch, cwdth, chgt)

				Case 1
					wRGN本体 = CreateEllipticRgn(0, 0, cw, ch)

					wRGN外枠 = CreateEllipticRgn(fwd, fwd, cw - fwd, ch - fwd)
					' XOR of the inset ellipse with the full ellipse leaves only the ring between
					' them, fwd pixels thick.
					gggint = CombineRgn(wRGN外枠, wRGN外枠, wRGN本体, 3)

				Case 2
					ReDim pp(20)
					' Hexagon with points at top and bottom. Example cw=200, ch=100: x0 = 87, x =
					' 174, dy = 25, giving vertices
					' (87,0),(174,25),(174,75),(87,100),(0,75),(0,25). Its width 2*x0 is below cw,
					' which the bounding-box step at the end picks up.
					Dim x0% = cw * 0.5 * Math.Cos(0.5235983333333333), x%, y0%, y%, yy%, dy%
					x = x0 * 2 : y0 = ch * 0.5 : dy = y0 * Math.Sin(0.5235983333333333) : y = y0 - dy : yy = y0 + dy
					pp(0).X = x0 : pp(0).Y = 0
					pp(1).X = x : pp(1).Y = y
					pp(2).X = x : pp(2).Y = yy
					pp(3).X = x0 : pp(3).Y = ch
					pp(4).X = 0 : pp(4).Y = yy
					pp(5).X = 0 : pp(5).Y = y
					wRGN本体 = CreatePolygonRgn(pp, 6, 2)

					' For the inner hexagon, y0 is reused as the vertical shift of the top and
					' bottom points (fwd / cos) and dy as the shift of the side points (fwd *
					' tan), which keeps each slanted edge fwd away from the outer one.
					dy = fwd * Math.Tan(0.5235983333333333) : y0 = fwd / Math.Cos(0.5235983333333333) '幅
					pp(0).X = x0      : pp(0).Y = 0 + y0
					pp(1).X = x - fwd : pp(1).Y = y + dy
					pp(2).X = x - fwd : pp(2).Y = yy - dy
					pp(3).X = x0      : pp(3).Y = ch - y0
					pp(4).X = 0 + fwd : pp(4).Y = yy - dy
					pp(5).X = 0 + fwd : pp(5).Y = y + dy
					wRGN外枠 = CreatePolygonRgn(pp, 6, 2)
					gggint = CombineRgn(wRGN外枠, wRGN外枠, wRGN本体, 3)

				Case 3
					ReDim pp(20)
					Dim x0% = cw * 0.4
					Dim x1% = cw * 0.6
					Dim x2% = cw
					Dim y0% = 0
					Dim y1% = ch * 0.4
					Dim y2% = ch * 0.6
					Dim y3% = ch
					pp(0).X = x0 : pp(0).Y = y0
					pp(1).X = x1 : pp(1).Y = y0
					pp(2).X = x2 : pp(2).Y = y1
					pp(3).X = x2 : pp(3).Y = y2
					pp(4).X = x1 : pp(4).Y = y3
					pp(5).X = x0 : pp(5).Y = y3
					pp(6).X = 0 : pp(6).Y = y2
					pp(7).X = 0 : pp(7).Y = y1
					wRGN本体 = CreatePolygonRgn(pp, 8, 2)

					' The inner octagon pulls in each end of a slanted edge by x3 along its
					' neighbouring straight edge and moves the straight edges in by fwd.
					Dim x3 As Integer = fwd * Math.Tan(0.39269875) : Dim x4 As Integer = x3
					pp(0).X = x0 + x3 : pp(0).Y = y0 + fwd
					pp(1).X = x1 - x3 : pp(1).Y = pp(0).Y
					pp(2).X = x2 - fwd : pp(2).Y = y1 + x4
					pp(3).X = pp(2).X : pp(3).Y = y2 - x4
					pp(4).X = x1 - x3 : pp(4).Y = y3 - fwd
					pp(5).X = x0 + x3 : pp(5).Y = pp(4).Y

					pp(6).X = 0 + fwd : pp(6).Y = y2 - x4
					pp(7).X = pp(6).X : pp(7).Y = y1 + x4
					wRGN外枠 = CreatePolygonRgn(pp, 8, 2)
					gggint = CombineRgn(wRGN外枠, wRGN外枠, wRGN本体, 3)

				Case 4
					gggint = SetRect(xt, 0, 0, cw, ch)
					Dim cw2% = ⅩRect幅(xt), ch2% = ⅩRect高(xt)
					Dim x0% = xt.lll, y0% = xt.ttt, x3 As Integer, y3 As Integer
					x3 = cw2 \ 2 : y3 = ch2 \ 2
					Dim fwd2% = Math.Max(2, CInt(cw2 * 0.05)), fwd3% = 0
					' Four ellipses in a 2x2 layout, each overlapping its neighbour by 2*fwd2.
					' Example cw=200: x3=100, fwd2=10, first ellipse spans 0..110 and the shifted
					' copy 90..200.
					gggint = SetRect(xt2, x0, y0, x0 + x3 + fwd2 - fwd3, y0 + y3 + fwd2 - fwd3)
					wRGN本体 = CreateEllipticRgnIndirect(xt2)
					gggint = OffsetRect(xt2, x3 - fwd2 + fwd3, 0)
					Dim xt2rgn As Integer = CreateEllipticRgnIndirect(xt2)
					gggint = CombineRgn(wRGN本体, wRGN本体, xt2rgn, 2)
					gggint = OffsetRgn(xt2rgn, 0, y3 - fwd2 + fwd3)
					gggint = CombineRgn(wRGN本体, wRGN本体, xt2rgn, 2)
					gggint = OffsetRgn(xt2rgn, 0 - x3 + fwd2 - fwd3, 0)
					gggint = CombineRgn(wRGN本体, wRGN本体, xt2rgn, 2)
					gggint = DeleteObject(xt2rgn)
					' A central rectangle from 20 to 180 percent of the half size (20..180 for
					' cw=200) fills the gap between the four ellipses.
					gggint = SetRect(xt2, x0 + CInt(x3 * 0.2), y0 + CInt(y3 * 0.2), x0 + CInt(x3 * 1.8), y0 + CInt(y3 * 1.8))
					xt2rgn = CreateRectRgnIndirect(xt2)
					gggint = CombineRgn(wRGN本体, wRGN本体, xt2rgn, 2)
					gggint = DeleteObject(xt2rgn)

					' The inner shape repeats the build on the rectangle inset by fwd; fwd3 = fwd
					' shrinks each ellipse further, and the XOR below turns it into the frame
					' ring.
					InflateRect(xt, 0 - fwd, 0 - fwd)
					cw2 = ⅩRect幅(xt) : ch2 = ⅩRect高(xt)
					x0 = xt.lll : y0 = xt.ttt : x3 = cw2 \ 2 : y3 = ch2 \ 2
					fwd2 = Math.Max(2, CInt(cw2 * 0.05)) : fwd3 = fwd
					gggint = SetRect(xt2, x0, y0, x0 + x3 + fwd2 - fwd3, y0 + y3 + fwd2 - fwd3)
					wRGN外枠 = CreateEllipticRgnIndirect(xt2)
					gggint = OffsetRect(xt2, x3 - fwd2 + fwd3, 0)
					xt2rgn = CreateEllipticRgnIndirect(xt2)
					gggint = CombineRgn(wRGN外枠, wRGN外枠, xt2rgn, 2)
					gggint = OffsetRgn(xt2rgn, 0, y3 - fwd2 + fwd3)
					gggint = CombineRgn(wRGN外枠, wRGN外枠, xt2rgn, 2)
					gggint = OffsetRgn(xt2rgn, 0 - x3 + fwd2 - fwd3, 0)
					gggint = CombineRgn(wRGN外枠, wRGN外枠, xt2rgn, 2)
					gggint = DeleteObject(xt2rgn)
					gggint = SetRect(xt2, x0 + CInt(x3 * 0.2), y0 + CInt(y3 * 0.2), x0 + CInt(x3 * 1.8), y0 + y3 * 1.8)
					xt2rgn = CreateRectRgnIndirect(xt2)
					gggint = CombineRgn(wRGN外枠, wRGN外枠, xt2rgn, 2)
					gggint = DeleteObject(xt2rgn)

					gggint = CombineRgn(wRGN外枠, wRGN外枠, wRGN本体, 3)

				Case 5
					' Two ellipses 70 percent of the height, one shifted down 30 percent, are
					' unioned. For ch=100 they span 0..70 and 30..100.
					Dim y2 As Integer = ch * 0.3
					gggint = SetRect(xt, 0, 0, cw, ch - y2)
					Dim ovl = CreateEllipticRgnIndirect(xt)
					gggint = OffsetRgn(ovl, 0, y2)
					wRGN本体 = CreateEllipticRgnIndirect(xt)
					gggint = CombineRgn(wRGN本体, wRGN本体, ovl, 2)
					gggint = DeleteObject(ovl)

					gggint = InflateRect(xt, 0 - fwd, 0 - fwd)
					ovl = CreateEllipticRgnIndirect(xt)
					gggint = OffsetRgn(ovl, 0, y2)
					wRGN外枠 = CreateEllipticRgnIndirect(xt)
					gggint = CombineRgn(wRGN外枠, wRGN外枠, ovl, 2)
					gggint = DeleteObject(ovl)

					' An extra central ellipse, measured from the uninset card, is unioned into
					' the inner shape so that its waist is filled before the XOR.
					Dim x2 As Integer = cw \ 8, y3 As Integer = ch \ 6
					gggint = SetRect(xt, x2, y3, cw - x2, ch - y3)
					ovl = CreateEllipticRgnIndirect(xt)
					gggint = CombineRgn(wRGN外枠, wRGN外枠, ovl, 2)
					gggint = DeleteObject(ovl)

					gggint = CombineRgn(wRGN外枠, wRGN外枠, wRGN本体, 3)

				Case 6
					' Plus-shaped card: a vertical bar with cw/6 side margins unioned with a
					' horizontal bar with ch/6 top and bottom margins.
					Dim x2 As Integer = cw \ 6, y3 As Integer = ch \ 6
					gggint = SetRect(xt, x2, 0, cw - x2, ch)
					Dim rgn1 = CreateRectRgnIndirect(xt)

					gggint = SetRect(xt2, 0, y3, cw, ch - y3)
					wRGN本体 = CreateRectRgnIndirect(xt2)
					gggint = CombineRgn(wRGN本体, wRGN本体, rgn1, 2)
					gggint = DeleteObject(rgn1)

					gggint = InflateRect(xt, 0 - fwd, 0 - fwd)
					rgn1 = CreateRectRgnIndirect(xt)
					gggint = InflateRect(xt2, 0 - fwd, 0 - fwd)
					wRGN外枠 = CreateRectRgnIndirect(xt2)
					gggint = CombineRgn(wRGN外枠, wRGN外枠, rgn1, 2)
					gggint = DeleteObject(rgn1)

					gggint = CombineRgn(wRGN外枠, wRGN外枠, wRGN本体, 3)

				Case 7
					ReDim pp(10)
					' cw already carries the 1.05 multiplier for this type, so the polygon reaches
					' a little past it; the final bounding-box step records the real size.
					Dim cwu As Integer = cw * 1.05 : Dim chu As Integer = ch * 0.9
					pp(0).X = 0 : pp(0).Y = chu * 0.3
					pp(1).X = cwu * 0.2 : pp(1).Y = 0
					pp(2).X = cwu * 0.8 : pp(2).Y = 0
					pp(3).X = cwu : pp(3).Y = pp(0).Y
					pp(4).X = cwu * 0.75 : pp(4).Y = chu
					pp(5).X = cwu * 0.25 : pp(5).Y = chu
					wRGN本体 = CreatePolygonRgn(pp, 6, 2)
					' The frame starts as a second copy of the body so that XOR with the shrunk
					' polygon below leaves only the ring.
					wRGN外枠 = CreatePolygonRgn(pp, 6, 2)

					pp(0).X = pp(0).X + CInt(fwd * 1.4) : pp(0).Y = pp(0).Y + CInt(fwd * 0.2)
					pp(1).X = pp(1).X + CInt(fwd * 0.5) : pp(1).Y = pp(1).Y + fwd
					pp(2).X = pp(2).X - CInt(fwd * 0.5) : pp(2).Y = pp(1).Y
					pp(3).X = pp(3).X - CInt(fwd * 1.4) : pp(3).Y = pp(3).Y + CInt(fwd * 0.2)

					pp(4).X = pp(4).X - CInt(fwd * 0.8) : pp(4).Y = pp(4).Y - fwd
					pp(5).X = pp(5).X + CInt(fwd * 0.8) : pp(5).Y = pp(4).Y
					Dim rgn1 = CreatePolygonRgn(pp, 6, 2)
					gggint = CombineRgn(wRGN外枠, wRGN外枠, rgn1, 3)
					gggint = DeleteObject(rgn1)

				Case 8
					' The top is two overlapping ellipses, each 60 percent of the width and
					' height, one at the left edge and one starting at 40 percent.
					Dim cx As Integer = cw * 0.6, cx2% = cw * 0.4, cy As Integer = ch * 0.6, cy2 As Integer = ch * 0.7
					gggint = SetRect(xt, 0, 0, cx, cy)
					wRGN本体 = CreateEllipticRgnIndirect(xt)
					gggint = SetRect(xt2, cx2, 0, cx2 + cx, cy)
					Dim rgn1 = CreateEllipticRgnIndirect(xt2)
					gggint = CombineRgn(wRGN本体, wRGN本体, rgn1, 2)
					gggint = DeleteObject(rgn1)

					' This ellipse starts above the card at -0.4*ch, so its centre sits at 0.3*ch.
					' ANDing with the rectangle from 0.3*ch down keeps exactly its lower half
					' (ch=100: ellipse -40..100, kept part 30..100).
					gggint = SetRect(xt4, 0, ((0 - ch) * 0.4), cw, ch)
					rgn1 = CreateEllipticRgnIndirect(xt4)
					gggint = SetRect(xt3, 0, ch * 0.3, cw, ch)
					Dim rgn3 = CreateRectRgnIndirect(xt3)
					gggint = CombineRgn(rgn1, rgn1, rgn3, 1)
					gggint = CombineRgn(wRGN本体, wRGN本体, rgn1, 2)
					gggint = DeleteObject(rgn1)
					gggint = DeleteObject(rgn3)

					gggint = InflateRect(xt, 0 - fwd, 0 - fwd)
					wRGN外枠 = CreateEllipticRgnIndirect(xt)
					gggint = InflateRect(xt2, 0 - fwd, 0 - fwd)
					rgn1 = CreateEllipticRgnIndirect(xt2)
					gggint = CombineRgn(wRGN外枠, wRGN外枠, rgn1, 2)
					gggint = DeleteObject(rgn1)

					' A thin band from 30 to 39 percent of the height fills the seam between the
					' inner lobes and the inner lower half.
					gggint = SetRect(xt, fwd + 1, ch * 0.3, cw - fwd - 2, ch * 0.39)
					rgn1 = CreateRectRgnIndirect(xt)
					gggint = CombineRgn(wRGN外枠, wRGN外枠, rgn1, 2)
					gggint = DeleteObject(rgn1)

					gggint = InflateRect(xt4, 0 - fwd, 0 - fwd)
					rgn1 = CreateEllipticRgnIndirect(xt4)
					' The rectangle is inset on every side except its top, which stays at 0.3*ch
					' so the inner lower half keeps the same cut line as the body.
					cy2 = xt3.ttt : gggint = InflateRect(xt3, 0 - fwd, 0 - fwd) : xt3.ttt = cy2
					rgn3 = CreateRectRgnIndirect(xt3)
					gggint = CombineRgn(rgn1, rgn1, rgn3, 1)
					gggint = CombineRgn(wRGN外枠, wRGN外枠, rgn1, 2)
					gggint = DeleteObject(rgn1)
					gggint = DeleteObject(rgn3)

					gggint = CombineRgn(wRGN外枠, wRGN本体, wRGN外枠, 3)
			End Select
		End If

		If wRGN本体 Then
			' Both regions are shifted by the body's bounding-box origin, so the frame stays
			' aligned with the body and the returned width and height match the visible shape.
			gggint = GetRgnBox(wRGN本体, xt)
			wカードのサイズ幅 = ⅩRect幅(xt) : wカードのサイズ高 = ⅩRect高(xt)
			If xt.lll <> 0 Or xt.ttt <> 0 Then
				gggint = OffsetRgn(wRGN本体, 0 - xt.lll, 0 - xt.ttt)
				If wRGN外枠 Then gggint = OffsetRgn(wRGN外枠, 0 - xt.lll, 0 - xt.ttt)
			End If

		Else
			' With no body region the size is reported as 1 x 1.
			wカードのサイズ幅 = 1.0!
			wカードのサイズ高 = 1.0!
		End If

		Return (wRGN本体 <> 0)
	End Function


	Friend Function aaユーザーカードヘッド文字列() As String
		Dim ma0Ens$ = cユーザー
		Return (ma0Ens)
	End Function

	''' <summary>
	''' op picks the action. Only the count action sets the return value; the others return 0. The
	''' save action forwards its arguments unchanged to aaユーザーカード作成後にカードを上書き保存.
	''' </summary>
	Friend Function aaユーザーカードを標準に戻すコマンド( _
	  ByRef op As Integer, _
	 Optional ByRef Title As String = "", _
	 Optional ByRef DlgList As ListBox = Nothing, _
	 Optional ByRef カード型 As Integer = 0, _
	 Optional ByRef カードWDHT As Integer = 0, _
	 Optional ByRef 枠幅実寸 As Integer = 0, _
	 Optional ByRef Rgn画 As Integer = 0, _
	 Optional ByRef Rgn枠 As Integer = 0, _
	 Optional ByRef wカード幅 As Integer = 0, _
	 Optional ByRef wカード高 As Integer = 0, _
	 Optional ByRef wRgn画DefUser As Integer = 0, _
	 Optional ByRef wRgn枠DefUser As Integer = 0, _
	 Optional ByRef wカード幅DefUser As Integer = 0, _
	 Optional ByRef wカード高DefUser As Integer = 0) As Integer

		Dim ma0Ens%, ma0Fnd%

		Select Case op
			Case mu0U_ユーザーカード.pu2Rs_Rぶリージョン作成戻Is数
				Dim rt% = 0
				' A slot counts as a user card when potsUSER has more than one element. Region
				' building needs at least four points before it uses them.
				For ma0Fnd = 9 To 16
					If UBound(mカード型データー基本設定(ma0Fnd).potsUSER) > 0 Then
						rt = rt + 1
					End If
				Next ma0Fnd
				ma0Ens = rt

			Case mu0U_ユーザーカード.pu2Rs_ユーザーカードのリスト
				With DlgList
					.Items.Clear()
					For ma0Fnd = 9 To 16
						If UBound(mカード型データー基本設定(ma0Fnd).potsUSER) > 0 Then
							' Entries are numbered from 0, so slot 9 is listed as "0 : title".
							.Items.Add(ma0Fnd - 9 & " : " &
								mカード型データー基本設定(ma0Fnd).メニュータイトル)
						End If
					Next ma0Fnd
				End With

			Case mu0U_ユーザーカード.pu2Rs_ユーザーカードを保存する
				aaユーザーカード作成後にカードを上書き保存(2022,
					Title, DlgList,
					カード型, カードWDHT, 枠幅実寸, Rgn画, Rgn枠, wカード幅, wカード高,
					wRgn画DefUser, wRgn枠DefUser, wカード幅DefUser, wカード高DefUser)

			Case mu0U_ユーザーカード.pu2Rs_ユーザーカードを標準に戻す
				' Only runs with an empty Title. It resets just the slot equal to カード型: the title
				' is rebuilt from メニュータイトルDEF without its first character, the ratio is set back
				' to 1, and potsUSER shrinks to one element, so the slot is no longer counted or
				' listed.
				Dim 消去 As Boolean = (Title = "")
				For ma0Fnd = 9 To 16
					With mカード型データー基本設定(ma0Fnd)
						If 消去 And ma0Fnd = カード型 Then
							.メニュータイトル = Mid(.メニュータイトルDEF, 2)
							.基準比率 = 1.0!
							ReDim .potsUSER(0)
							Exit For
						End If
					End With
				Next ma0Fnd
		End Select

		Return (ma0Ens)
	End Function

#End Region

End Class
