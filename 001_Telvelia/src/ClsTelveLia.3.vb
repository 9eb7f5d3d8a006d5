' Builds GDI clipping regions for each card shape, frees the card bitmap and regions at game end,
' and handles the menu commands for user-defined cards. The region builder scales a base image
' size by a per-type factor. It then makes a filled body region and, for every built-in type
' except 0, a frame band made by XOR-ing a shrunken copy of the shape with the body. User types 9
' to 16 become polygons built from per-mille point tables. Region handles pass out by reference,
' and the builder deletes whatever handles the same variables held before. Resetting a user card
' shrinks its potsUSER table, which sends later builds back to potsDEF.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Public Class ClsTelveLia
    ''' <summary>
    ''' Scales the sum of the scaled width and height into the frame line width, so larger cards get
    ''' thicker borders.
    ''' </summary>
    Private Const cフレームライン幅倍数 As Single = 0.035

    ''' <summary>
    ''' The only value returned by aaユーザーカードヘッド文字列.
    ''' </summary>
    Private Const cユーザー As String = "ユーザー"


    ''' <summary>
    ''' Used in case 7 to size the point array to indices 0 through 10, though only the first six
    ''' points are filled.
    ''' </summary>
    Private Const cUser2形 As Integer = 11

    ''' <summary>
    ''' The Boolean result is the body region handle converted, so any nonzero handle reads as True.
    ''' rカード型 picks the shape, rPRE画幅 and rPRE画高 give the base size, and r規定型指定 forces the default
    ''' point table for user types. On return, wRGN本体 holds the filled shape and wRGN外枠 holds the
    ''' frame band, or 0 for type 0 and user types. The optional outputs receive the scale factor,
    ''' the frame line width and the final bounding-box size.
    ''' </summary>
    Friend Function aaゲームカード型リージョンを作る( _
                                ByRef r規定型指定 As Boolean, ByRef rカード型 As Integer, _
                                ByRef rPRE画幅 As Integer, ByRef rPRE画高 As Integer, _
                                ByRef wRGN本体 As Integer, ByRef wRGN外枠 As Integer, _
                                Optional ByRef wカード型倍数 As Single = Nothing, _
                                        Optional ByRef wフレームライン幅 As Integer = Nothing, _
                                        Optional ByRef wカードのサイズ幅 As Integer = Nothing, _
                                        Optional ByRef wカードのサイズ高 As Integer = Nothing) _
                               As Boolean
        'カード型の切り抜き用　リージョンを作る
        '成功したら True 　を返す
        Dim rc, rt, rcBase, rc1, rc2, rc3, rc4 As 五basCOMgame.RECT
        ' Receives the body region's bounding box at the end, used for the output size and to move
        ' the regions to the origin.
        Dim rcBox As 五basCOMgame.RECT
        ' Vertex buffer shared by the polygon shapes: user types, 2, 3 and 7.
        Dim niPots() As 五basCOMgame.POINTAPI
        Dim ix, nn, nCountPots, nkamawanai幅, nkamawanai高 As Integer
        Dim n幅, n高, nw, nh, nr, nビラビラ幅, nビラビラ高 As Integer
        Dim n枠幅, n角丸幅, n角丸高, n下段, nRgn, rgn As Integer

        ' Frees any handles left from an earlier build before the variables are overwritten, so
        ' repeated calls with the same variables do not leak GDI regions.
        If wRGN本体 Then 五basCOMgame.gggint = 五basCOMgame.DeleteObject(wRGN本体)
        wRGN本体 = 0
        If wRGN外枠 Then 五basCOMgame.gggint = 五basCOMgame.DeleteObject(wRGN外枠)
        wRGN外枠 = 0

        '有り得ないカード型は指定されると'
        Select Case rカード型
            ' Per-type scale factor applied to both dimensions. Types 2, 3 and 7 are drawn
            ' slightly larger, and type 0 slightly smaller.
            Case Is <= 8
                Select Case rカード型
                    Case 0
                        wカード型倍数 = 0.9
                    Case 1
                        wカード型倍数 = 1
                    Case 2
                        wカード型倍数 = 1.04
                    Case 3
                        wカード型倍数 = 1.04
                    Case 4
                        wカード型倍数 = 1
                    Case 5
                        wカード型倍数 = 1
                    Case 6
                        wカード型倍数 = 1
                    Case 7
                        wカード型倍数 = 1.05
                    Case 8
                        wカード型倍数 = 1
                    Case Else
                End Select
            ' All user types (9 and above) share the 0.9 factor.
            Case Else
                wカード型倍数 = 0.9
        End Select

        ReDim niPots(0)

        ' Scaled size is rounded down to an even number, for example a width of 101 at factor 1.04
        ' gives CInt(105.04) = 105, then (105 \ 2) * 2 = 104.
        nw = CInt(rPRE画幅 * wカード型倍数)
        nw = (nw \ 2) * 2
        nh = CInt(rPRE画高 * wカード型倍数)
        nh = (nh \ 2) * 2

        ' Frame width is 3.5% of width plus height, at least 2; for nw = 100 and nh = 140 it is
        ' 240 * 0.035 = 8.4, stored as 8.
        wフレームライン幅 = System.Math.Max(2, (nw + nh) * cフレームライン幅倍数)
        ' Local copy used for all insets below; it keeps the unreduced width even when the user
        ' path later scales the output by 0.8.
        n枠幅 = System.Math.Max(2, wフレームライン幅)

        If rカード型 >= 9 Then
            ' Index into the shape table, passed through 五basCOMgame.Ⅹ数値範囲Int with bounds 9 and
            ' 16.
            nr = 五basCOMgame.Ⅹ数値範囲Int(9, 16, rカード型)
            'ユーザー型のカードを作る！
            If (UBound(mカード型データー基本設定(nr).potsUSER) < 3) = True Or r規定型指定 = True Then
                nCountPots = UBound(mカード型データー基本設定(nr).potsDEF)
            Else
                nCountPots = UBound(mカード型データー基本設定(nr).potsUSER)
            End If
            ' A table with only index 0 makes no region, which leads to the 1 by 1 size below.
            If nCountPots > 0 Then
                With mカード型データー基本設定(nr)
                    ReDim niPots(nCountPots)
                    For ix = 0 To nCountPots

                        If (UBound(.potsUSER) < 3) = True Or r規定型指定 = True Then
                            ' Table coordinates are in thousandths of the scaled size: X = 500
                            ' with nw = 104 gives 104 * 500 / 1000 = 52.
                            niPots(ix).X = nw * .potsDEF(ix).X / 1000
                            niPots(ix).Y = nh * .potsDEF(ix).Y / 1000
                        Else
                            niPots(ix).X = nw * .potsUSER(ix).X / 1000
                            niPots(ix).Y = nh * .potsUSER(ix).Y / 1000
                        End If
                    Next ix

                    ' Dense outlines get a thinner reported frame line width; n枠幅 is not changed.
                    If nCountPots > 30 Then
                        wフレームライン幅 = wフレームライン幅 * 0.8
                    End If

                    nn = nCountPots
                    ' For outlines of more than 50 points, the helper rewrites niPots and returns
                    ' the new last index, which replaces nn as the vertex count.
                    If nCountPots > 50 Then
                        nn = 五basゲーム専用共有.GMCOMⅩ画像の外枠の_POINT_配列を作成_縦線横線データーダブり削除(niPots, False)
                    End If
                    ' Fill mode 2 is the winding mode, so self-crossing outlines still fill solid.
                    ' User shapes get no frame region.
                    wRGN本体 = 五basCOMgame.CreatePolygonRgn(niPots, nn + 1, 2)   '多角形

                End With
            End If

        Else
            Select Case rカード型
                ' Rounded rectangle whose corner ellipse is one eighth of each dimension; no frame
                ' region is made.
                Case 0
                    n角丸幅 = nw \ 8
                    n角丸高 = nh \ 8
                    wRGN本体 = 五basCOMgame.CreateRoundRectRgn(0, 0, nw, nh, n角丸幅, n角丸高)    '角丸

                Case 1
                    wRGN本体 = 五basCOMgame.CreateEllipticRgn(0, 0, nw, nh)  '楕円
                    ' Inner ellipse inset by the frame width on every side; XOR-ing it with the
                    ' outer ellipse leaves only the ring between them, since GDI combine mode 3 is
                    ' XOR.
                    wRGN外枠 = 五basCOMgame.CreateEllipticRgn(n枠幅, n枠幅, nw - n枠幅, nh - n枠幅)
                    五basCOMgame.gggint = 五basCOMgame.CombineRgn(wRGN外枠, wRGN外枠, wRGN本体, 3)

                ' Pointy-top hexagon, 30 degree geometry.
                Case 2
                    'ひし'
                    ReDim niPots(20)
                    nビラビラ幅 = 0
                    ' Half-width times cos 30 gives the apex X, and twice that is the right edge,
                    ' so the hexagon is narrower than nw. For nw = 100 and nh = 140: n幅 = 43, n高 =
                    ' 86, and nビラビラ高 = 70, nkamawanai高 = 35, nビラビラ幅 = 35, n下段 = 105.
                    n幅 = CInt(nw / 2 * Math.Cos(3.14159 / 6))
                    n高 = n幅 * 2
                    nビラビラ高 = nh / 2
                    nkamawanai幅 = 0
                    nkamawanai高 = CInt(nビラビラ高 * Math.Sin(3.14159 / 6))
                    nビラビラ幅 = nビラビラ高 - nkamawanai高
                    n下段 = nビラビラ高 + nkamawanai高
                    nr = nh

                    ' Vertices clockwise from the top apex; with the numbers above: (43,0),
                    ' (86,35), (86,105), (43,140), (0,105), (0,35).
                    niPots(0).X = n幅
                    niPots(0).Y = 0
                    niPots(1).X = n高
                    niPots(1).Y = nビラビラ幅
                    niPots(2).X = n高
                    niPots(2).Y = n下段
                    niPots(3).X = n幅
                    niPots(3).Y = nr
                    niPots(4).X = 0
                    niPots(4).Y = n下段
                    niPots(5).X = 0
                    niPots(5).Y = nビラビラ幅

                    wRGN本体 = 五basCOMgame.CreatePolygonRgn(niPots, 5 + 1, 2)   'ダイヤ菱形

                    '線幅(内)'
                    nkamawanai高 = CInt(n枠幅 * Math.Tan(3.14159 / 6))
                    nビラビラ高 = CInt(n枠幅 / Math.Cos(3.14159 / 6))
                    niPots(0).X = n幅
                    niPots(0).Y = 0 + nビラビラ高
                    niPots(1).X = n高 - n枠幅
                    niPots(1).Y = nビラビラ幅 + nkamawanai高
                    niPots(2).X = n高 - n枠幅
                    niPots(2).Y = n下段 - nkamawanai高
                    niPots(3).X = n幅
                    niPots(3).Y = nr - (nビラビラ高)
                    niPots(4).X = 0 + n枠幅
                    niPots(4).Y = n下段 - nkamawanai高
                    niPots(5).X = 0 + n枠幅
                    niPots(5).Y = nビラビラ幅 + nkamawanai高
                    ' The inner hexagon is then XOR-ed with the body, leaving the border band in
                    ' wRGN外枠.
                    wRGN外枠 = 五basCOMgame.CreatePolygonRgn(niPots, 5 + 1, 2)
                    五basCOMgame.gggint = 五basCOMgame.CombineRgn(wRGN外枠, wRGN外枠, wRGN本体, 3)

                ' Octagon with cut corners; edges run from 40% to 60% of each dimension.
                Case 3
                    '4角'
                    ReDim niPots(20)
                    nビラビラ幅 = 0
                    n幅 = CInt(nw * 0.4)
                    n高 = CInt(nw * 0.6)
                    nビラビラ高 = nw
                    nkamawanai幅 = 0
                    nkamawanai高 = CInt(nh * 0.4)
                    n下段 = CInt(nh * 0.6)
                    nr = nh

                    niPots(0).X = n幅
                    niPots(0).Y = nkamawanai幅
                    niPots(1).X = n高
                    niPots(1).Y = nkamawanai幅
                    niPots(2).X = nビラビラ高
                    niPots(2).Y = nkamawanai高
                    niPots(3).X = nビラビラ高
                    niPots(3).Y = n下段
                    niPots(4).X = n高
                    niPots(4).Y = nr
                    niPots(5).X = n幅
                    niPots(5).Y = nr
                    niPots(6).X = nビラビラ幅
                    niPots(6).Y = n下段
                    niPots(7).X = nビラビラ幅
                    niPots(7).Y = nkamawanai高
                    wRGN本体 = 五basCOMgame.CreatePolygonRgn(niPots, 7 + 1, 2)

                    '線幅(内)'
                    n角丸幅 = CInt(n枠幅 * Math.Tan(3.14159 / 8))
                    niPots(0).X = n幅 + n角丸幅
                    niPots(0).Y = nkamawanai幅 + n枠幅
                    niPots(1).X = n高 - n角丸幅
                    niPots(1).Y = niPots(0).Y
                    niPots(2).X = nビラビラ高 - n枠幅
                    niPots(2).Y = nkamawanai高 + n角丸幅
                    niPots(3).X = niPots(2).X
                    niPots(3).Y = n下段 - n角丸幅
                    niPots(4).X = n高 - n角丸幅
                    niPots(4).Y = nr - n枠幅
                    niPots(5).X = n幅 + n角丸幅
                    niPots(5).Y = niPots(4).Y
                    niPots(6).X = nビラビラ幅 + n枠幅
                    niPots(6).Y = n下段 - n角丸幅
                    niPots(7).X = niPots(6).X
                    niPots(7).Y = nkamawanai高 + n角丸幅
                    wRGN外枠 = 五basCOMgame.CreatePolygonRgn(niPots, 7 + 1, 2)
                    五basCOMgame.gggint = 五basCOMgame.CombineRgn(wRGN外枠, wRGN外枠, wRGN本体, 3)

                ' Four overlapping quadrant ellipses plus a central rectangle, built once for the
                ' body and once inset for the frame.
                Case 4  'たまご'
                    五basCOMgame.gggint = 五basCOMgame.SetRect(rcBase, 0, 0, nw, nh)
                    n幅 = 五basCOMgame.ⅩRect幅(rcBase)
                    n高 = 五basCOMgame.ⅩRect高(rcBase)
                    nビラビラ幅 = rcBase.lll
                    nkamawanai幅 = rcBase.ttt
                    nビラビラ高 = n幅 \ 2
                    nkamawanai高 = n高 \ 2
                    ' Overlap margin, 5% of the width and at least 2, that each quadrant ellipse
                    ' adds past the centre so neighbouring ellipses merge.
                    n角丸幅 = System.Math.Max(2, CInt(n幅 * 0.05))
                    n角丸高 = 0

                    五basCOMgame.gggint = 五basCOMgame.SetRect(rc, nビラビラ幅, nkamawanai幅, _
                                     nビラビラ幅 + nビラビラ高 + n角丸幅 - n角丸高, _
                                     nkamawanai幅 + nkamawanai高 + n角丸幅 - n角丸高)

                    ' Top-left ellipse. For 100 by 140 the margin is 5, so rc = (0,0,55,75); the
                    ' later moves reach (45,0,100,75), (45,65,100,140) and (0,65,55,140).
                    wRGN本体 = 五basCOMgame.CreateEllipticRgnIndirect(rc)   '楕円形'

                    五basCOMgame.gggint = 五basCOMgame.OffsetRect(rc, nビラビラ高 - n角丸幅 + n角丸高, 0)
                    ' The same ellipse moved right is unioned in, then moved down and left in
                    ' turn; combine mode 2 is union. The single nRgn is reused for three quadrants
                    ' before it is freed.
                    nRgn = 五basCOMgame.CreateEllipticRgnIndirect(rc)

                    五basCOMgame.gggint = 五basCOMgame.CombineRgn(wRGN本体, wRGN本体, nRgn, 2)
                    五basCOMgame.gggint = 五basCOMgame.OffsetRgn(nRgn, 0, nkamawanai高 - n角丸幅 + n角丸高)
                    五basCOMgame.gggint = 五basCOMgame.CombineRgn(wRGN本体, wRGN本体, nRgn, 2)
                    五basCOMgame.gggint = 五basCOMgame.OffsetRgn(nRgn, 0 - nビラビラ高 + n角丸幅 - n角丸高, 0)
                    五basCOMgame.gggint = 五basCOMgame.CombineRgn(wRGN本体, wRGN本体, nRgn, 2)
                    五basCOMgame.gggint = 五basCOMgame.DeleteObject(nRgn)

                    五basCOMgame.gggint = 五basCOMgame.SetRect(rc, nビラビラ幅 + CInt(nビラビラ高 * 0.2), nkamawanai幅 + CInt(nkamawanai高 * 0.2), _
                                     nビラビラ幅 + CInt(nビラビラ高 * 1.8), nkamawanai幅 + CInt(nkamawanai高 * 1.8))
                    ' Rectangle from 10% to 90% of the box fills the gaps between the four
                    ' ellipses.
                    nRgn = 五basCOMgame.CreateRectRgnIndirect(rc)   '縦長四角'
                    五basCOMgame.gggint = 五basCOMgame.CombineRgn(wRGN本体, wRGN本体, nRgn, 2)
                    五basCOMgame.gggint = 五basCOMgame.DeleteObject(nRgn)


                    ' Repeats the construction inside a box shrunk by the frame width on each
                    ' side.
                    Call 五basCOMgame.InflateRect(rcBase, 0 - n枠幅, 0 - n枠幅)
                    n幅 = 五basCOMgame.ⅩRect幅(rcBase)
                    n高 = 五basCOMgame.ⅩRect高(rcBase)
                    nビラビラ幅 = rcBase.lll
                    nkamawanai幅 = rcBase.ttt
                    nビラビラ高 = n幅 \ 2
                    nkamawanai高 = n高 \ 2
                    n角丸幅 = System.Math.Max(2, CInt(n幅 * 0.05))
                    ' Subtracting the frame width again makes the inner quadrants end at the
                    ' shrunk box edge: for 100 by 140 with width 8, the first is (8,8,46,66) and
                    ' the moved ones end at x 92 and y 132.
                    n角丸高 = n枠幅

                    五basCOMgame.gggint = 五basCOMgame.SetRect(rc, nビラビラ幅, nkamawanai幅, _
                                     nビラビラ幅 + nビラビラ高 + n角丸幅 - n角丸高, _
                                     nkamawanai幅 + nkamawanai高 + n角丸幅 - n角丸高)

                    ' Inner shapes collect in wRGN外枠 and are XOR-ed with the body afterwards to
                    ' leave the border band.
                    wRGN外枠 = 五basCOMgame.CreateEllipticRgnIndirect(rc)   '内楕円形'

                    五basCOMgame.gggint = 五basCOMgame.OffsetRect(rc, nビラビラ高 - n角丸幅 + n角丸高, 0)
                    nRgn = 五basCOMgame.CreateEllipticRgnIndirect(rc)

                    五basCOMgame.gggint = 五basCOMgame.CombineRgn(wRGN外枠, wRGN外枠, nRgn, 2)
                    五basCOMgame.gggint = 五basCOMgame.OffsetRgn(nRgn, 0, nkamawanai高 - n角丸幅 + n角丸高)
                    五basCOMgame.gggint = 五basCOMgame.CombineRgn(wRGN外枠, wRGN外枠, nRgn, 2)
                    五basCOMgame.gggint = 五basCOMgame.OffsetRgn(nRgn, 0 - nビラビラ高 + n角丸幅 - n角丸高, 0)
                    五basCOMgame.gggint = 五basCOMgame.CombineRgn(wRGN外枠, wRGN外枠, nRgn, 2)
                    五basCOMgame.gggint = 五basCOMgame.DeleteObject(nRgn)

                    五basCOMgame.gggint = 五basCOMgame.SetRect(rc, nビラビラ幅 + CInt(nビラビラ高 * 0.2), nkamawanai幅 + CInt(nkamawanai高 * 0.2), _
                                     nビラビラ幅 + CInt(nビラビラ高 * 1.8), (nkamawanai幅 + (nkamawanai高 * 1.8)))
                    ' Inner filler rectangle, 10% to 90% of the shrunk box.
                    nRgn = 五basCOMgame.CreateRectRgnIndirect(rc)   '縦長四角'
                    五basCOMgame.gggint = 五basCOMgame.CombineRgn(wRGN外枠, wRGN外枠, nRgn, 2)
                    五basCOMgame.gggint = 五basCOMgame.DeleteObject(nRgn)

                    五basCOMgame.gggint = 五basCOMgame.CombineRgn(wRGN外枠, wRGN外枠, wRGN本体, 3)


                ' Two identical ellipses, one shifted down, united into a tall rounded shape.
                Case 5  'まがたま'
                    ' The vertical shift is 30% of the height, and each ellipse is that much
                    ' shorter than the full height, so the union spans 0 to nh; for nh = 140 the
                    ' ellipses are (0,0,100,98) and (0,42,100,140).
                    nビラビラ高 = nh * 0.3

                    五basCOMgame.gggint = 五basCOMgame.SetRect(rc, 0, 0, nw, nh - nビラビラ高)
                    nRgn = 五basCOMgame.CreateEllipticRgnIndirect(rc)
                    五basCOMgame.gggint = 五basCOMgame.OffsetRgn(nRgn, 0, nビラビラ高)
                    ' Body ellipse made from the unshifted rc, while nRgn holds the shifted copy.
                    wRGN本体 = 五basCOMgame.CreateEllipticRgnIndirect(rc)   '楕円形'
                    五basCOMgame.gggint = 五basCOMgame.CombineRgn(wRGN本体, wRGN本体, nRgn, 2)
                    五basCOMgame.gggint = 五basCOMgame.DeleteObject(nRgn)

                    五basCOMgame.gggint = 五basCOMgame.InflateRect(rc, 0 - n枠幅, 0 - n枠幅)
                    ' Inner pair uses the same shift on rc shrunk by the frame width.
                    nRgn = 五basCOMgame.CreateEllipticRgnIndirect(rc)
                    五basCOMgame.gggint = 五basCOMgame.OffsetRgn(nRgn, 0, nビラビラ高)
                    wRGN外枠 = 五basCOMgame.CreateEllipticRgnIndirect(rc)   '楕円形'
                    五basCOMgame.gggint = 五basCOMgame.CombineRgn(wRGN外枠, wRGN外枠, nRgn, 2)
                    五basCOMgame.gggint = 五basCOMgame.DeleteObject(nRgn)


                    ' A centred ellipse inset by one eighth of the width and one sixth of the
                    ' height is added to the inner shape before the XOR.
                    nビラビラ幅 = nw \ 8
                    nビラビラ高 = nh \ 6
                    五basCOMgame.gggint = 五basCOMgame.SetRect(rc, nビラビラ幅, nビラビラ高, nw - nビラビラ幅, nh - nビラビラ高)
                    nRgn = 五basCOMgame.CreateEllipticRgnIndirect(rc)   '楕円形'
                    五basCOMgame.gggint = 五basCOMgame.CombineRgn(wRGN外枠, wRGN外枠, nRgn, 2)
                    五basCOMgame.gggint = 五basCOMgame.DeleteObject(nRgn)
                    五basCOMgame.gggint = 五basCOMgame.CombineRgn(wRGN外枠, wRGN外枠, wRGN本体, 3)


                ' Plus-shaped outline: the union of a tall and a wide rectangle, each cut back by
                ' one sixth of the other dimension.
                Case 6  'ぶっくぶっく'
                    nビラビラ幅 = nw \ 6
                    nビラビラ高 = nh \ 6

                    五basCOMgame.gggint = 五basCOMgame.SetRect(rc, nビラビラ幅, 0, nw - nビラビラ幅, nh)
                    ' For 100 by 140 this is (16,0,84,140), and the wide rectangle is
                    ' (0,23,100,117).
                    nRgn = 五basCOMgame.CreateRectRgnIndirect(rc)   '中心の縦長四角'
                    五basCOMgame.gggint = 五basCOMgame.SetRect(rt, 0, nビラビラ高, nw, nh - nビラビラ高)
                    wRGN本体 = 五basCOMgame.CreateRectRgnIndirect(rt)   '横長四角'

                    五basCOMgame.gggint = 五basCOMgame.CombineRgn(wRGN本体, wRGN本体, nRgn, 2)

                    五basCOMgame.gggint = 五basCOMgame.DeleteObject(nRgn)

                    五basCOMgame.gggint = 五basCOMgame.InflateRect(rc, 0 - n枠幅, 0 - n枠幅)
                    ' Both rectangles shrink by the frame width; their union is the inner cross,
                    ' later XOR-ed with the body.
                    nRgn = 五basCOMgame.CreateRectRgnIndirect(rc)   '中心の縦長四角'
                    五basCOMgame.gggint = 五basCOMgame.InflateRect(rt, 0 - n枠幅, 0 - n枠幅)
                    wRGN外枠 = 五basCOMgame.CreateRectRgnIndirect(rt)   '横長四角'
                    五basCOMgame.gggint = 五basCOMgame.CombineRgn(wRGN外枠, wRGN外枠, nRgn, 2)
                    五basCOMgame.gggint = 五basCOMgame.DeleteObject(nRgn)

                    五basCOMgame.gggint = 五basCOMgame.CombineRgn(wRGN外枠, wRGN外枠, wRGN本体, 3)


                ' Six-point shield: a wide top edge, slanted shoulders and a narrower bottom.
                Case 7
                    ReDim niPots(cUser2形 - 1)
                    ' The polygon is 5% wider and 10% shorter than the scaled size; the
                    ' bounding-box step at the end reports the real size.
                    n幅 = CInt(nw * 1.05)
                    n高 = CInt(nh * 0.9)
                    niPots(0).X = 0
                    niPots(0).Y = CInt(n高 * 0.3)
                    niPots(1).X = CInt(n幅 * 0.2)
                    niPots(1).Y = 0
                    niPots(2).X = CInt(n幅 * 0.8)
                    niPots(2).Y = 0
                    niPots(3).X = n幅
                    niPots(3).Y = niPots(0).Y
                    niPots(4).X = CInt(n幅 * 0.75)
                    niPots(4).Y = n高
                    niPots(5).X = CInt(n幅 * 0.25)
                    niPots(5).Y = n高

                    wRGN本体 = 五basCOMgame.CreatePolygonRgn(niPots, 5 + 1, 2)   '多角形
                    ' A second copy of the outline becomes the frame region once the inner polygon
                    ' is XOR-ed into it.
                    wRGN外枠 = 五basCOMgame.CreatePolygonRgn(niPots, 5 + 1, 2)   '多角形

                    ' Each vertex moves inward by its own fraction of the frame width. Vertices 2
                    ' and 5 copy the new Y of 1 and 4, so the top and bottom edges stay level.
                    niPots(0).X = niPots(0).X + CInt(n枠幅 * 1.4)
                    niPots(0).Y = niPots(0).Y + CInt(n枠幅 * 0.2)
                    niPots(1).X = niPots(1).X + CInt(n枠幅 * 0.5)
                    niPots(1).Y = niPots(1).Y + n枠幅
                    niPots(2).X = niPots(2).X - CInt(n枠幅 * 0.5)
                    niPots(2).Y = niPots(1).Y
                    niPots(3).X = niPots(3).X - CInt(n枠幅 * 1.4)
                    niPots(3).Y = niPots(3).Y + CInt(n枠幅 * 0.2)
                    niPots(4).X = niPots(4).X - CInt(n枠幅 * 0.8)
                    niPots(4).Y = niPots(4).Y - n枠幅
                    niPots(5).X = niPots(5).X + CInt(n枠幅 * 0.8)
                    niPots(5).Y = niPots(4).Y

                    ' The inner polygon is XOR-ed with the outer copy, leaving the band, then
                    ' freed.
                    nRgn = 五basCOMgame.CreatePolygonRgn(niPots, 5 + 1, 2)   '多角形
                    五basCOMgame.gggint = 五basCOMgame.CombineRgn(wRGN外枠, wRGN外枠, nRgn, 3)
                    五basCOMgame.gggint = 五basCOMgame.DeleteObject(nRgn)


                ' Two upper lobes joined to the lower half of a large ellipse.
                Case 8
                    n幅 = CInt(nw * 0.6)
                    nビラビラ幅 = CInt(nw * 0.4)
                    n高 = CInt(nh * 0.6)
                    nkamawanai幅 = CInt(nh * 0.7)

                    五basCOMgame.gggint = 五basCOMgame.SetRect(rc1, 0, 0, n幅, n高)
                    ' Lobes cover 0 to 60% and 40% to 100% of the width, and the top 60% of the
                    ' height.
                    wRGN本体 = 五basCOMgame.CreateEllipticRgnIndirect(rc1)   '楕円形'
                    五basCOMgame.gggint = 五basCOMgame.SetRect(rc2, nビラビラ幅, 0, nビラビラ幅 + n幅, n高)
                    nRgn = 五basCOMgame.CreateEllipticRgnIndirect(rc2)   '楕円形'
                    五basCOMgame.gggint = 五basCOMgame.CombineRgn(wRGN本体, wRGN本体, nRgn, 2)
                    五basCOMgame.gggint = 五basCOMgame.DeleteObject(nRgn)

                    五basCOMgame.gggint = 五basCOMgame.SetRect(rc3, 0, -(nh * 0.4), nw, nh)
                    ' This ellipse is centred at 30% of the height (for nh = 140 it spans -56 to
                    ' 140, centre 42). ANDing it with the rectangle from 30% down keeps only its
                    ' lower half, which is then unioned into the lobes.
                    nRgn = 五basCOMgame.CreateEllipticRgnIndirect(rc3)   '楕円形'
                    五basCOMgame.gggint = 五basCOMgame.SetRect(rc4, 0, nh * 0.3, nw, nh)
                    rgn = 五basCOMgame.CreateRectRgnIndirect(rc4)   '長方形'
                    五basCOMgame.gggint = 五basCOMgame.CombineRgn(nRgn, nRgn, rgn, 1)
                    五basCOMgame.gggint = 五basCOMgame.CombineRgn(wRGN本体, wRGN本体, nRgn, 2)
                    五basCOMgame.gggint = 五basCOMgame.DeleteObject(nRgn)
                    五basCOMgame.gggint = 五basCOMgame.DeleteObject(rgn)

                    五basCOMgame.gggint = 五basCOMgame.InflateRect(rc1, 0 - n枠幅, 0 - n枠幅)
                    ' Inner lobes inset by the frame width.
                    wRGN外枠 = 五basCOMgame.CreateEllipticRgnIndirect(rc1)   '楕円形'
                    五basCOMgame.gggint = 五basCOMgame.InflateRect(rc2, 0 - n枠幅, 0 - n枠幅)
                    nRgn = 五basCOMgame.CreateEllipticRgnIndirect(rc2)   '楕円形'
                    五basCOMgame.gggint = 五basCOMgame.CombineRgn(wRGN外枠, wRGN外枠, nRgn, 2)
                    五basCOMgame.gggint = 五basCOMgame.DeleteObject(nRgn)

                    五basCOMgame.gggint = 五basCOMgame.SetRect(rc1, n枠幅 + 1, (nh * 0.3), nw - n枠幅 - 2, (nh * 0.39))
                    ' A thin bar from 30% to 39% of the height, inside the side frames, joins the
                    ' inner lobes to the inner lower half.
                    nRgn = 五basCOMgame.CreateRectRgnIndirect(rc1)   '横長四角'
                    五basCOMgame.gggint = 五basCOMgame.CombineRgn(wRGN外枠, wRGN外枠, nRgn, 2)
                    五basCOMgame.gggint = 五basCOMgame.DeleteObject(nRgn)

                    五basCOMgame.gggint = 五basCOMgame.InflateRect(rc3, 0 - n枠幅, 0 - n枠幅)
                    nRgn = 五basCOMgame.CreateEllipticRgnIndirect(rc3)   '楕円形'
                    ' The rectangle's top is restored after shrinking, so the inner lower half is
                    ' still cut at 30% of the height, the same line as the body.
                    n高 = rc4.ttt
                    五basCOMgame.gggint = 五basCOMgame.InflateRect(rc4, 0 - n枠幅, 0 - n枠幅)
                    rc4.ttt = n高
                    rgn = 五basCOMgame.CreateRectRgnIndirect(rc4)   '四角'
                    五basCOMgame.gggint = 五basCOMgame.CombineRgn(nRgn, nRgn, rgn, 1)
                    五basCOMgame.gggint = 五basCOMgame.CombineRgn(wRGN外枠, wRGN外枠, nRgn, 2)
                    五basCOMgame.gggint = 五basCOMgame.DeleteObject(nRgn)
                    五basCOMgame.gggint = 五basCOMgame.DeleteObject(rgn)

                    五basCOMgame.gggint = 五basCOMgame.CombineRgn(wRGN外枠, wRGN本体, wRGN外枠, 3)

            End Select
        End If

        ' GetRgnBox gives the true extent of the shape, which can differ from nw by nh (hexagon,
        ' shield, user points).
        If wRGN本体 Then
            五basCOMgame.gggint = 五basCOMgame.GetRgnBox(wRGN本体, rcBox)
            wカードのサイズ幅 = 五basCOMgame.ⅩRect幅(rcBox)
            wカードのサイズ高 = 五basCOMgame.ⅩRect高(rcBox)

            ' Moves both regions so the bounding box starts at 0,0, keeping body and frame
            ' aligned.
            If (rcBox.lll <> 0 Or rcBox.ttt <> 0) Then
                五basCOMgame.gggint = 五basCOMgame.OffsetRgn(wRGN本体, 0 - rcBox.lll, 0 - rcBox.ttt)
                If wRGN外枠 Then 五basCOMgame.gggint = 五basCOMgame.OffsetRgn(wRGN外枠, 0 - rcBox.lll, 0 - rcBox.ttt)
            End If
        Else
            ' With no body region the size reports 1 by 1, so it is never zero.
            wカードのサイズ幅 = 1
            wカードのサイズ高 = 1
        End If

        ' The handle is converted to Boolean, so success means a nonzero handle.
        aaゲームカード型リージョンを作る = wRGN本体
    End Function

    '===============================================================================
    '   Friend Function aaゲーム終了時の_BMPとRGNの削除() As Boolean
    '-------------------------------------------------------------------------------
    Friend Function aaゲーム終了時の_BMPとRGNの削除() As Boolean

        ' Disposes the shared card bitmap and deletes the two shared regions, zeroing the handles
        ' so a repeated call skips them.
        If Not mBMPカード Is Nothing Then
            Call mBMPカード.Dispose()
        End If
        If mRGN描画 Then 五basCOMgame.gggint = 五basCOMgame.DeleteObject(mRGN描画)
        If mRGN外枠 Then 五basCOMgame.gggint = 五basCOMgame.DeleteObject(mRGN外枠)
        mRGN描画 = 0
        mRGN外枠 = 0
        Dim ix As Integer

        ' Frees each card's body region from index 1 up; index 0 is not visited.
        For ix = 1 To UBound(mカード配列)
            With mカード配列(ix)
                If .RGN本体 Then 五basCOMgame.gggint = 五basCOMgame.DeleteObject(.RGN本体)
                .RGN本体 = 0
            End With
        Next
    End Function


    '===============================================================================
    '   Friend Function aaユーザーカードヘッド文字列() As String
    '-------------------------------------------------------------------------------

    Friend Function aaユーザーカードヘッド文字列() As String
        aaユーザーカードヘッド文字列 = cユーザー
    End Function


    '===============================================================================
    Friend Function aaユーザーカードを標準に戻すコマンド(ByRef op As Integer, _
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
        '========================================
        '注：ＤＬＧｌｉｓｔは、型を区別しない
        '========================================
        Dim nr, nCount As Integer, wTitle As String


        ' Dispatches on op. Only 10020 sets a return value, so every other op returns 0.
        Select Case op
            ' Counts user types 9 to 16 whose potsUSER has more than one entry.
            Case Is = 10020
                '有るユーザーカード個数を数える'
                nCount = 0
                For nr = 9 To 16
                    'その型が存在しないものは飛ばす'
                    If UBound(mカード型データー基本設定(nr).potsUSER) > 0 Then nCount = nCount + 1
                Next
                aaユーザーカードを標準に戻すコマンド = nCount

            ' Fills the list with "n : title" for the same types, where n is the type minus 9, so
            ' 0 to 7.
            Case Is = 10021
                With DlgList
                    .Items.Clear()
                    For nr = 9 To 16
                        'その型が存在しないものは飛ばす'
                        If UBound(mカード型データー基本設定(nr).potsUSER) > 0 Then _
                                .Items.Add(CStr(nr - 9) & " : " & mカード型データー基本設定(nr).メニュータイトル)
                    Next
                End With

            ' Delegates to the card overwrite-save routine with op 2022, passing every argument
            ' through by reference.
            Case Is = 10022
                Call aaユーザーカード作成後にカードを上書き保存(2022, Title, DlgList, カード型, _
                         カードWDHT, 枠幅実寸, Rgn画, Rgn枠, wカード幅, wカード高, _
                         wRgn画DefUser, wRgn枠DefUser, wカード幅DefUser, wカード高DefUser)

            ' Resets only when Title is empty and the type matches カード型; otherwise nothing
            ' changes.
            Case Is = 10023
                '選択したユーザーカードを標準に戻す'
                'この時点では、イマセレクト型は（カード型）と一致している筈
                wTitle = Title
                For nr = 9 To 16
                    With mカード型データー基本設定(nr)
                        If wTitle = "" And nr = カード型 Then
                            '一致　ユーザー型を重ねれば'
                            .メニュータイトル = Mid(.メニュータイトルDEF, 2)
                            .基準比率 = 1
                            ' A single-entry potsUSER counts as absent for both 10020 and 10021,
                            ' and the region builder then uses potsDEF.
                            ReDim .potsUSER(0)
                            Exit For
                        End If
                    End With
                Next

        End Select

    End Function

End Class
