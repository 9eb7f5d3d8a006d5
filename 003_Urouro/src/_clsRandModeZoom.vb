''' <summary>
''' Moves a set of cards, each along a chain of circular arcs inside a rectangular area, bouncing
''' them off the area edges and off an optional inner box, and rescales that motion when the area or
''' the zoom changes. The area must be set with aa移動範囲のサイズ変更 before cards are created with
''' aa移動体をすべて作成 or aa移動体を一つ作成, and each card is then advanced one step per call to aa現在と前回の位置データー. A
''' card's point is kept on its orbit: center X plus radius times cos of the angle, and center Y
''' minus radius times sin, with screen Y growing downward. Six settings are stored as levels 1 to 5
''' and mapped to multipliers that feed the radius, speed and arc-length formulas. When a level
''' changes while a run is flagged, each card's remaining arc is zeroed so the new values take
''' effect at its next step.
''' </summary>
Class 五clsRandModeZoom
    ''' <summary>
    ''' One card's state: its base and zoomed rects, the arc it is on, its angular speed and bounds,
    ''' its speed drift, the angle left before the next arc, and the area size seen at its last
    ''' step.
    ''' </summary>
    Private Structure 円弧移動カード
        ''' <summary>
        ''' Records whether the last zooming step mirrored the card. While True, an out-of-bounds
        ''' step only pushes the center inward and stores False, so the card is not mirrored back on
        ''' the very next step.
        ''' </summary>
        Public 現在反射済み中 As Boolean
        Public rc移動体curズーム As 五basCOMgame.RECT
        ''' <summary>
        ''' Area width and height seen at this card's last step. A value larger than the current
        ''' area means the area shrank, which sends the card through the hard reflection instead of
        ''' the zooming one.
        ''' </summary>
        Public rc移動範囲WDcur As Integer
        Public rc移動範囲HTcur As Integer
        '
        Public rc移動体 As 五basCOMgame.RECT
        Public 軌道円半径 As Single
        Public 軌道円中心X As Single
        Public 軌道円中心Y As Single
        ''' <summary>
        ''' Angle in radians. A positive angular speed turns the point counterclockwise on screen,
        ''' because Y is taken as center minus radius times sin.
        ''' </summary>
        Public 現在の角ラジアン As Single
        Public 現在の角速度 As Single
        ''' <summary>
        ''' Bounds on the absolute angular speed. They are recomputed whenever the radius changes,
        ''' so that radius times speed stays in a fixed pixel range.
        ''' </summary>
        Public 角速度ABSmin As Single
        Public 角速度ABSmax As Single
        ''' <summary>
        ''' Fraction by which the angular speed changes each step: positive speeds up, negative
        ''' slows down.
        ''' </summary>
        Public 軌道角速度増減率 As Single
        ''' <summary>
        ''' Angle still to travel on the current arc. Each step subtracts the absolute angular
        ''' speed, and a value at or below zero starts a new arc.
        ''' </summary>
        Public 次の軌道中心変更までの角ラジアンABS As Single
        Public 現在の点X As Single
        Public 現在の点Y As Single
    End Structure
    '
    Private Const 一周ラジアン As Double = 6.28318
    Private 移動体群() As 円弧移動カード
    Private rc移動範囲 As 五basCOMgame.RECT
    ''' <summary>
    ''' The second flag is raised only when the card-count level changes while the first one is
    ''' True.
    ''' </summary>
    Private m移動実行中 As Boolean, m移動実行中のカード枚数変更 As Boolean
    ''' <summary>
    ''' Card size multiplier at the last creation or size change, used as the denominator of the
    ''' resize ratio.
    ''' </summary>
    Private mOldカードサイズ実効値 As Single
    '
    Private ret As Integer
    Private bol As Boolean
    '
    Private Const ppカード枚数 As Short = 1
    Private Const ppカードサイズ As Short = 2
    Private Const pp移動曲線の回転角 As Short = 3
    Private Const pp移動曲線の半径 As Short = 4
    Private Const pp移動スピード As Short = 5
    Private Const pp移動スピードCPU性能差の補正 As Short = 6

    Private pカードをズーミングBOOLDATA As Boolean = False
    Friend Property pカードをズーミングBOOL As Boolean
        Get
            Return pカードをズーミングBOOLDATA
        End Get
        Set(ByVal Value As Boolean)
            pカードをズーミングBOOLDATA = Value
        End Set
    End Property
    '
    Friend Property pカードスピード倍数 As Single
        Get
            With Me
                ' The multiplier lives in a static inside pカードスピード倍数_RW and passes through text
                ' and Val.
                Return CSng(Val(.pカードスピード倍数_RW(17310)))
            End With
        End Get
        Set(ByVal Value As Single)
            With Me
                Call .pカードスピード倍数_RW(17320, CStr(Value))
            End With
        End Set
    End Property
    '
    Private Function pカードスピード倍数_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "") As String
        ' Static local, so the value persists between calls. Command 17305 resets it to 1, 17310
        ' reads it, and 17320 sets it from s through Ⅹ数値範囲Sng with bounds 0.1 and 10. Every
        ' command returns the current value as text.
        Static pカードスピード_倍数 As Single
        With Me
            Select Case プロパコマンド
                Case Is = 17305
                    pカードスピード_倍数 = 1.0!
                Case Is = 17310
                    Return CStr(pカードスピード_倍数)
                Case Is = 17320
                    pカードスピード_倍数 = Ⅹ数値範囲Sng(0.1!, 10.0!, CSng(Val(s)))
            End Select
            Return CStr(pカードスピード_倍数)
        End With
    End Function
    '
    ''' <summary>
    ''' 一度この関数を実行して配列サイズを設定したら、全プロパティーを設定する。</summary>
    Friend Function aa移動体群配列作成(ByRef 配列サイズ As Integer) As Boolean
        ' The loops in this class use elements 1 to 配列サイズ; element 0 is left unused.
        ReDim 移動体群(配列サイズ)
        Return True
    End Function
    ''' <summary>
    ''' Moves the orbit center in 1-pixel steps until the point lies strictly between half the card
    ''' size and the area size minus half, when that gap exceeds one pixel. Example: half width 30 and
    ''' a point at 25 leave it at X 31 after 6 steps.
    ''' </summary>
    Private Function zz移動体RECTのサイズ変更と軌道円中心XYの移動調整(ByRef 移動体 As 円弧移動カード, ByRef 比率幅 As Single, ByRef 比率高 As Single, ByRef rc移動範囲幅 As Integer, ByRef rc移動範囲高 As Integer) As Boolean
        '呼び出し元で比率を調査して計算を省略しているので必ず実行したい。しかも比率計算してから来たので、ここでも比率計算する必要はない。
        Dim w半体幅 As Single = ⅩRect幅(移動体.rc移動体curズーム) / 2.0
        Dim w最右点X As Single = rc移動範囲幅 - w半体幅
        '
        Dim w半体高 As Single = ⅩRect高(移動体.rc移動体curズーム) / 2.0
        Dim w最終行Y As Single = rc移動範囲高 - w半体高
        '
        Do
            移動体.現在の点X = CSng(移動体.軌道円中心X + 移動体.軌道円半径 * Math.Cos(移動体.現在の角ラジアン))
            If w最右点X - w半体幅 <= 1.0! Then Exit Do
            If 移動体.現在の点X <= w半体幅 Then
                移動体.軌道円中心X += 1.0!
            ElseIf 移動体.現在の点X >= w最右点X Then
                移動体.軌道円中心X -= 1.0!
            Else
                Exit Do
            End If
        Loop
        '
        Do
            移動体.現在の点Y = CSng(移動体.軌道円中心Y - 移動体.軌道円半径 * Math.Sin(移動体.現在の角ラジアン))
            If w最終行Y - w半体高 <= 1.0! Then Exit Do
            If 移動体.現在の点Y <= w半体高 Then
                移動体.軌道円中心Y += 1.0!
            ElseIf 移動体.現在の点Y >= w最終行Y Then
                移動体.軌道円中心Y -= 1.0!
            Else
                Exit Do
            End If
        Loop
        Return True
    End Function
    ''' <summary>
    ''' Stores the new area at the origin. Through w比率幅 and w比率高 it returns the new size divided by
    ''' the size from the previous call. The first call compares against itself and gives 1.
    ''' Example: 800 wide, then 1000 wide, gives 1.25.
    ''' </summary>
    Friend Function aa移動範囲のサイズ変更(ByRef 全幅 As Single, ByRef 全高 As Single, ByRef w比率幅 As Single, ByRef w比率高 As Single) As Boolean
        ret = SetRect(rc移動範囲, 0, 0, CInt(全幅), CInt(全高))
        ' Static locals keep the previous size between calls.
        Static 前回幅 As Integer, 前回高 As Integer
        If 前回幅 = 0 Then 前回幅 = CInt(全幅)
        If 前回高 = 0 Then 前回高 = CInt(全高)
        w比率幅 = 全幅 / 前回幅
        w比率高 = 全高 / 前回高
        前回幅 = CInt(全幅)
        前回高 = CInt(全高)
        Return True
    End Function
    ''' <summary>
    ''' Rescales one card after an area resize. It sets the new size, scales the orbit center by the
    ''' two area ratios and the radius by their mean, pulls the center until the point fits, then
    ''' clamps the speed to bounds computed for the new radius. Example: ratios 1.2 and 0.8 keep a
    ''' radius of 250 unchanged and move a center at (400,300) to (480,240).
    ''' </summary>
    Friend Function aa移動体のサイズ変更(ByRef IDX As Integer,
        ByRef r比率幅 As Single, ByRef r比率高 As Single, ByRef NewSize移動体幅 As Integer, ByRef NewSize移動体高 As Integer,
        ByRef w現在の点X As Integer, ByRef w現在の点Y As Integer) As Boolean
        '
        With Me
            ret = CInt(.aa移動体サイズ設定(IDX, NewSize移動体幅, NewSize移動体高))
            With 移動体群(IDX)
                '
                .軌道円中心X *= r比率幅
                .軌道円中心Y *= r比率高
                .軌道円半径 *= (r比率幅 + r比率高) / 2.0!
                ' Must come after the scaling, so the point is recomputed from the scaled center
                ' and radius.
                bol = zz移動体RECTのサイズ変更と軌道円中心XYの移動調整(移動体群(IDX), r比率幅, r比率高, ⅩRect幅(rc移動範囲), ⅩRect高(rc移動範囲))
                ' Speed bounds depend on the radius, so they are refreshed before the current
                ' speed is clamped.
                bol = zz角速度ABS_MinMaxを設定(.軌道円半径, .角速度ABSmin, .角速度ABSmax)
                bol = zz現在の角速度MinMaxCheck(移動体群(IDX))
                w現在の点X = CInt(.現在の点X)
                w現在の点Y = CInt(.現在の点Y)
                .現在反射済み中 = False '初期設定として False にしておく。
                Return True
            End With
        End With
    End Function
    Friend Function aa移動体をすべて作成(Optional ByRef 内箱Left As Integer = 0, Optional ByRef 内箱Top As Integer = 0,
                Optional ByRef 内箱Width As Integer = 0, Optional ByRef 内箱Height As Integer = 0) As Boolean
        With Me
            ' An empty area means aa移動範囲のサイズ変更 has not run yet, and no card can be placed.
            If IsRectEmpty(rc移動範囲) Then
                MsgBox("aa移動範囲のサイズ変更() を実行してください。")
                Return False
            End If
            Dim w移動体幅 As Integer
            Dim w移動体高 As Integer
            ' The size base is (width+height)/2 divided by the square root of the card count, so
            ' more cards come out smaller. Example: an 800 by 600 area with 100 cards gives 70.
            Dim r平均半径 As Single = (ⅩRect幅(rc移動範囲) + ⅩRect高(rc移動範囲)) / 2.0 / Math.Sqrt(CDbl(Me.pカード枚数実効値))
            ' Sized to the card count. Every index from 1 is rebuilt below.
            ReDim Preserve 移動体群(Me.pカード枚数実効値())
            For I = 1 To Me.pカード枚数実効値
                With 移動体群(I)
                    ' Width and height are drawn separately, each as size multiplier × (0.3 + Rnd)
                    ' × base. Example: base 70 at multiplier 1 gives sides from 21 to 91 pixels,
                    ' so cards are generally not square.
                    w移動体幅 = CInt(Me.pゲームカードのサイズ実効値() * (r平均半径 * 0.3 + r平均半径 * Rnd()))
                    w移動体高 = CInt(Me.pゲームカードのサイズ実効値() * (r平均半径 * 0.3 + r平均半径 * Rnd()))
                    bol = aa移動体を一つ作成(I, w移動体幅, w移動体高, 0, 0, 内箱Left, 内箱Top, 内箱Width, 内箱Height)
                End With
            Next
            '
            mOldカードサイズ実効値 = Me.pゲームカードのサイズ実効値()
            Return True
        End With
    End Function
    ''' <summary>
    ''' Puts both rects at the origin with the given size. The stepping code places the zoomed rect
    ''' later.
    ''' </summary>
    Friend Function aa移動体サイズ設定(ByRef IDX As Integer, ByRef 移動体幅 As Integer, ByRef 移動体高 As Integer) As Boolean
        With Me
            With 移動体群(IDX)
                gggint = SetRect(.rc移動体, 0, 0, 移動体幅, 移動体高)
                gggint = SetRect(.rc移動体curズーム, 0, 0, 移動体幅, 移動体高)
                Return True
            End With
        End With
    End Function
    ''' <summary>
    ''' Places one card at a random point in the area, moved away from the inner box, then builds an
    ''' arc through that point with random radius, direction, speed and drift. The point is
    ''' returned, rounded, through w現在の点X and w現在の点Y.
    ''' </summary>
    Friend Function aa移動体を一つ作成(ByRef IDX As Integer, ByRef 移動体幅 As Integer, ByRef 移動体高 As Integer, Optional ByRef w現在の点X As Integer = 0, Optional ByRef w現在の点Y As Integer = 0,
                Optional ByRef 内箱Left As Integer = 0, Optional ByRef 内箱Top As Integer = 0,
                Optional ByRef 内箱Width As Integer = 0, Optional ByRef 内箱Height As Integer = 0) As Boolean
        With Me
            ret = CInt(.aa移動体サイズ設定(IDX, 移動体幅, 移動体高))
            With 移動体群(IDX)
                '
                .rc移動範囲WDcur = ⅩRect幅(rc移動範囲)
                .rc移動範囲HTcur = ⅩRect高(rc移動範囲)
                '
                Dim r移動範囲内移動域 As RECT
                Dim w半幅 As Integer = CInt(移動体幅 / 2)
                Dim w半高 As Integer = CInt(移動体高 / 2)
                Dim nAdj As Integer = 10 '上下左右でゆるく端っこに接しても良いように。
                Dim r内箱 As RECT
                With rc移動範囲
                    ' Inset by half the card plus nAdj on every side. Example: a 40-wide card in
                    ' an 800-wide area gets X from 30 up to just under 771, the extra pixel coming
                    ' from the +1 in the span.
                    ret = SetRect(r移動範囲内移動域, .lll + w半幅 + nAdj, .ttt + w半高 + nAdj, .rrr - w半幅 - nAdj, .bbb - w半高 - nAdj)
                    移動体群(IDX).現在の点X = (r移動範囲内移動域.rrr - r移動範囲内移動域.lll + 1) * Rnd() + r移動範囲内移動域.lll - 0.0!
                    移動体群(IDX).現在の点Y = (r移動範囲内移動域.bbb - r移動範囲内移動域.ttt + 1) * Rnd() + r移動範囲内移動域.ttt - 0.0!
                End With
                '
                If 内箱Width > 5 And 内箱Height > 5 Then '0=Invalid
                    ret = SetRect(r内箱, 内箱Left, 内箱Top, 内箱Left + 内箱Width, 内箱Top + 内箱Height)
                Else
                    ret = SetRect(r内箱, 0, 0, 0, 0)
                End If
                If IsRectEmpty(r内箱) = False Then ' 0=False=Valied
                    Dim nLeftAdj As Integer = r内箱.lll - w半幅
                    Dim nRightAdj As Integer = r内箱.rrr + w半幅
                    Dim nTopAdj As Integer = r内箱.ttt - w半高
                    Dim nBottomAdj As Integer = r内箱.bbb + w半高
                    ' If the point falls inside the box grown by half the card, it jumps to a
                    ' random corner of that grown box, so the card starts touching the box instead
                    ' of over it.
                    If .現在の点X > nLeftAdj And .現在の点X < nRightAdj And .現在の点Y > nTopAdj And .現在の点Y < nBottomAdj Then
                        If Rnd() > 0.5 Then .現在の点X = nLeftAdj Else .現在の点X = nRightAdj
                        If Rnd() > 0.5 Then .現在の点Y = nTopAdj Else .現在の点Y = nBottomAdj
                    End If
                End If
                '
                .軌道円半径 = Me.zz円軌道の半径を設定(200.0!)
                Dim w前回の角ラジアン As Single = Rnd() * 一周ラジアン
                .軌道円中心X = CSng(.現在の点X + .軌道円半径 * Math.Cos(w前回の角ラジアン))
                .軌道円中心Y = CSng(.現在の点Y - .軌道円半径 * Math.Sin(w前回の角ラジアン))
                .現在の角ラジアン = CSng(w前回の角ラジアン + 3.14159)
                bol = zz角速度ABS_MinMaxを設定(.軌道円半径, .角速度ABSmin, .角速度ABSmax)
                ' Random direction, with a magnitude uniform between the minimum and maximum
                ' angular speed.
                .現在の角速度 = CSng(IIf(Rnd() > 0.5, -1, 1) * (.角速度ABSmin + Rnd() * (.角速度ABSmax - .角速度ABSmin)))
                bol = zz現在の角速度MinMaxCheck(移動体群(IDX))
                ' The drift sign is random for a new card.
                .軌道角速度増減率 = Me.zz角速度の増減率(Rnd() > 0.5)
                .次の軌道中心変更までの角ラジアンABS = Me.zz次の軌道中心変更までの角ラジアンABSを設定(.軌道円半径)
                '
                w現在の点X = CInt(.現在の点X)
                w現在の点Y = CInt(.現在の点Y)
                .現在反射済み中 = False '初期設定として False にしておく。
                '
                Return True

            End With
        End With
    End Function
    ''' <summary>
    ''' Moves the card onto a new arc through its current point, tangent to the old arc. With bol
    ''' True, the new circle lies on the far side, the angle turns by π and the direction flips.
    ''' Otherwise the direction is kept. The speed is scaled by old radius over new radius so the
    ''' linear speed is kept before clamping. Example: going from radius 200 to 400 at 0.01 gives
    ''' ±0.005.
    ''' </summary>
    Private Function zz次の円軌道と関連データーを作成(ByRef 移動体 As 円弧移動カード) As Boolean
        Dim bol As Boolean = Rnd() > 0.5 '反時計回り方向が正の値
        Dim w中心ずれ量 As Single, w半径 As Single, w差 As Single
        With 移動体
            w半径 = Me.zz円軌道の半径を設定(200.0!)
            w差 = .軌道円半径 / w半径
            If bol = True Then
                w中心ずれ量 = .軌道円半径 + w半径
                .現在の角速度 = -.現在の角速度 * w差
            Else
                w中心ずれ量 = .軌道円半径 - w半径
                .現在の角速度 = .現在の角速度 * w差
            End If
            ' Moving the center along the current angle by this amount keeps the point fixed. For
            ' bol True, the new center is c + (r+R)u, and R times the reversed direction lands
            ' back on c + r·u.
            .軌道円中心X += w中心ずれ量 * Math.Cos(.現在の角ラジアン)
            .軌道円中心Y -= w中心ずれ量 * Math.Sin(.現在の角ラジアン)
            .軌道円半径 = Math.Abs(w半径)
            .現在の角ラジアン = CSng(IIf(bol, .現在の角ラジアン + 3.14159, .現在の角ラジアン))
            zz角速度ABS_MinMaxを設定(.軌道円半径, .角速度ABSmin, .角速度ABSmax)
            zz現在の角速度MinMaxCheck(移動体)
            ' The new rate is positive when the old one was negative, and negative otherwise, so
            ' successive arcs alternate between speeding up and slowing down.
            .軌道角速度増減率 = Me.zz角速度の増減率(.軌道角速度増減率 < 0)
            .次の軌道中心変更までの角ラジアンABS = Me.zz次の軌道中心変更までの角ラジアンABSを設定(.軌道円半径)
            Return True
        End With
    End Function
    ''' <summary>
    ''' With every countdown at zero, each card starts a new arc at its next step and picks up the
    ''' current settings.
    ''' </summary>
    Friend Function aaAll_Set0_次の軌道中心変更までの角ラジアンABS() As Boolean
        Return zzAll_Set0_次の軌道中心変更までの角ラジアンABS()
    End Function
    Private Function zzAll_Set0_次の軌道中心変更までの角ラジアンABS() As Boolean
        With Me
            For I = 1 To UBound(移動体群)
                移動体群(I).次の軌道中心変更までの角ラジアンABS = 0.0!
            Next
            Return True
        End With
    End Function
    ''' <summary>
    ''' The minimum is 0.6 / radius × speed × correction, and the maximum is three times that.
    ''' Linear speed therefore stays between 0.6 and 1.8 pixels per step at multipliers of 1.
    ''' Example: radius 300 gives 0.002 to 0.006 radians.
    ''' </summary>
    Private Function zz角速度ABS_MinMaxを設定(ByRef r軌道円半径 As Single, ByRef w角速度ABSmin As Single, ByRef w角速度ABSmax As Single) As Boolean
        With Me
            w角速度ABSmin = CSng(0.6 / r軌道円半径 * .p移動スピード実効値 * .p移動スピードCPU性能差の補正実効値)
            w角速度ABSmax = w角速度ABSmin * 3.0!
            Return True
        End With
    End Function
    ''' <summary>
    ''' Radius = radius multiplier × (minimum + Rnd × 10% of width+height). Example: an 800 by 600
    ''' area at multiplier 1 gives 200 to 340.
    ''' </summary>
    Private Function zz円軌道の半径を設定(Optional ByRef 最小半径Pxl As Single = 200.0!) As Single
        With Me
            Return CSng(.p移動曲線の半径実効値 * (最小半径Pxl + Rnd() * 0.1 * (ⅩRect幅(rc移動範囲) + ⅩRect高(rc移動範囲))))
        End With
    End Function
    Private Function zz角速度の増減率(ByRef 正の値にする As Boolean, Optional ByRef 最小増減率 As Single = 0.0001!) As Single
        With Me
            ' The magnitude ranges from 0.0001 up to 0.0401, and the flag picks the sign.
            Dim w値 As Single = CSng(最小増減率 + Rnd() * 0.04)
            Return CSng(IIf(正の値にする, w値, -w値))
        End With
    End Function
    Private Function zz次の軌道中心変更までの角ラジアンABSを設定(ByRef r軌道円半径 As Single) As Single
        With Me
            ' Angle = rotation multiplier × (0.8 + up to 3.14) × 100 / radius, so the arc length
            ' is about 80 to 394 pixels at multiplier 1, whatever the radius. Example: radius 200
            ' gives 0.4 to about 1.97 radians.
            Return CSng(.p移動曲線の回転角実効値 * (0.8 + Rnd() * 3.14) * 100 / r軌道円半径)
        End With
    End Function
    ''' <summary>
    ''' Keeps the speed's sign and forces its magnitude into the range from minimum to maximum. Zero
    ''' counts as negative and becomes the negative minimum, so a zero speed does not stall the
    ''' card.
    ''' </summary>
    Private Function zz現在の角速度MinMaxCheck(ByRef 移動体 As 円弧移動カード) As Boolean
        With Me
            With 移動体
                If .現在の角速度 <= 0.0! And .現在の角速度 > -.角速度ABSmin Then .現在の角速度 = -.角速度ABSmin
                If .現在の角速度 >= 0.0! And .現在の角速度 < .角速度ABSmin Then .現在の角速度 = .角速度ABSmin
                If .現在の角速度 < -.角速度ABSmax Then .現在の角速度 = -.角速度ABSmax
                If .現在の角速度 > .角速度ABSmax Then .現在の角速度 = .角速度ABSmax
                Return True
            End With
        End With
    End Function
    Friend Function aa現在の位置データーを_X_方向にずらす(ByRef IDX As Integer, ByRef rShiftX As Single) As Boolean
        '開始時、ゲーム本体表示枠左上角のネグ方向への移動補正を行う。
        With Me
            ' Moves the card sideways without changing its orbit: the center and the point shift
            ' by the exact amount, and the rects shift by the rounded amount.
            With 移動体群(IDX)
                ret = OffsetRect(.rc移動体, CInt(rShiftX), 0)
                ret = OffsetRect(.rc移動体curズーム, CInt(rShiftX), 0)
                .軌道円中心X += rShiftX
                .現在の点X += rShiftX
            End With
        End With
        Return True
    End Function
    ''' <param name="ズーミングする">True=ズーム中でのデータ更新,False=開始時データリセット</param> 
    ''' <remarks>
    ''' ②ズーム時、移動範囲を基準としたズーム系のデーター更新を行う。
    ''' ③移動範囲内で移動体を移動する⇒新しいデーター更新を行う。
    ''' ④移動範囲内で内箱も考慮した移動体を移動する⇒新しいデーター更新を行う。</remarks>
    Friend Function aa現在と前回の位置データー(ByVal ズーミングする As Boolean, ByRef IDX As Integer, ByVal 前回のズーム倍数 As Single, ByVal 今回のズーム倍数 As Single,
            ByRef wNewCenterX As Integer, ByRef wNewCenterY As Integer, ByRef wOldCenterX As Integer, ByRef wOldCenterY As Integer,
            ByRef wZoomWD As Integer, ByRef wZoomHT As Integer,
            ByRef wDefWD As Integer, ByRef wDefHT As Integer,
            Optional ByRef 内箱Left As Integer = 0, Optional ByRef 内箱Top As Integer = 0,
            Optional ByRef 内箱Width As Integer = 0, Optional ByRef 内箱Height As Integer = 0) As Boolean
        ' Advances card IDX one step and returns its old and new point and its base and zoomed
        ' size. Reflection off the inner box is tried first. If it happens, nothing else runs and
        ' the result is False. The result is also False when the point is still outside the zoomed
        ' bounds after edge handling. True means the outputs were filled and the card moved.
        With Me
            Dim w移動範囲WD As Integer = ⅩRect幅(rc移動範囲)
            Dim w移動範囲HT As Integer = ⅩRect高(rc移動範囲)
            '
            With 移動体群(IDX)
                '
                wDefWD = ⅩRect幅(.rc移動体)
                wOldCenterX = CInt(.現在の点X)
                '
                wDefHT = ⅩRect高(.rc移動体)
                wOldCenterY = CInt(.現在の点Y)
                '
                Dim rZoomWD As Single = wDefWD * 今回のズーム倍数
                Dim wZoomMinX As Single = rZoomWD / 2.0!
                Dim wZoomMaxX As Single = ⅩRect幅(rc移動範囲) - wZoomMinX
                '
                Dim rZoomHT As Single = wDefHT * 今回のズーム倍数
                Dim wZoomMinY As Single = rZoomHT / 2.0!
                Dim wZoomMaxY As Single = ⅩRect高(rc移動範囲) - wZoomMinY
                '
                Dim wZaAdjズーム幅 As Single = 今回のズーム倍数 - 前回のズーム倍数
                ' The bounds are narrowed by half the zoomed size times the zoom change, to leave
                ' room while the card grows. Example: base width 20 at zoom 2.0, coming from 1.5,
                ' gives half 20 and an adjustment of 10, so X must stay between 30 and 770 in an
                ' 800-wide area. A shrinking zoom widens the bounds instead.
                Dim wAdj幅 As Single = wZoomMinX * wZaAdjズーム幅
                Dim wAdj高 As Single = wZoomMinY * wZaAdjズーム幅
                '
                wZoomMinX += wAdj幅 : wZoomMaxX -= wAdj幅
                wZoomMinY += wAdj高 : wZoomMaxY -= wAdj高
                '
                If ズーミングする = False Then
                    '開始時
                    .現在反射済み中 = False '初期設定として False にしておく。
                End If
                '
                If zz内箱との反射が実現した(移動体群(IDX), 今回のズーム倍数, 内箱Left, 内箱Top, 内箱Width, 内箱Height) = False Then
                    If ズーミングする = True Then
                        ' If the area shrank since this card's last step, the soft path is skipped
                        ' and the hard reflection below runs.
                        If .rc移動範囲WDcur > w移動範囲WD Then
                            .現在反射済み中 = False '初期設定として False にしておく。
                        ElseIf .rc移動範囲HTcur > w移動範囲HT Then
                            .現在反射済み中 = False '初期設定として False にしておく。
                        Else
                            ' Soft reflection: mirrors only when the previous step did not, then
                            ' pushes the center inward by the overshoot plus one and clamps the
                            ' point one pixel inside the bounds.
                            Dim w反射した As Boolean = False
                            If .現在の点X <= wZoomMinX Or .現在の点X >= wZoomMaxX Then
                                '横方向反射
                                If .現在反射済み中 = False Then
                                    w反射した = True
                                    ' Mirroring the center's Y across the point and using 2π minus
                                    ' the angle keeps the point in place but reverses its X
                                    ' motion. Example: angle 0.5 becomes about 5.78.
                                    .軌道円中心Y = .軌道円中心Y + 2.0! * (.現在の点Y - .軌道円中心Y)
                                    .現在の角ラジアン = 一周ラジアン - .現在の角ラジアン
                                End If
                                If .現在の点X <= wZoomMinX Then
                                    .軌道円中心X += wZoomMinX - .現在の点X + 1.0!
                                ElseIf .現在の点X >= wZoomMaxX Then
                                    .軌道円中心X -= .現在の点X - wZoomMaxX + 1.0!
                                End If
                            End If
                            If .現在の点Y <= wZoomMinY Or .現在の点Y >= wZoomMaxY Then
                                '縦方向反射
                                If .現在反射済み中 = False Then
                                    w反射した = True
                                    ' Mirroring the center's X across the point and using 3π minus
                                    ' the angle keeps the point in place and reverses its Y
                                    ' motion.
                                    .軌道円中心X = .軌道円中心X + 2.0! * (.現在の点X - .軌道円中心X)
                                    .現在の角ラジアン = CSng(一周ラジアン + 3.14159 - .現在の角ラジアン)
                                End If
                                If .現在の点Y <= wZoomMinY Then
                                    .軌道円中心Y += wZoomMinY - .現在の点Y + 1.0!
                                ElseIf .現在の点Y >= wZoomMaxY Then
                                    .軌道円中心Y -= .現在の点Y - wZoomMaxY + 1.0!
                                End If
                            End If
                            .現在反射済み中 = w反射した
                            If .現在の点X <= wZoomMinX Then .現在の点X = CSng(wZoomMinX + 1)
                            If .現在の点X >= wZoomMaxX Then .現在の点X = CSng(wZoomMaxX - 1)
                            If .現在の点Y <= wZoomMinY Then .現在の点Y = CSng(wZoomMinY + 1)
                            If .現在の点Y >= wZoomMaxY Then .現在の点Y = CSng(wZoomMaxY - 1)
                        End If
                    End If
                    ' Hard reflection, used at start and after the area shrank. After mirroring,
                    ' the angle is stepped by the current speed until the point is back inside,
                    ' giving up after 101 tries.
                    If ズーミングする = False Or .rc移動範囲WDcur > w移動範囲WD Or .rc移動範囲HTcur > w移動範囲HT Then
                        '移動範囲内（背景との反射）
                        '
                        Dim w反射回数 As Integer = 0, w中心マイナス追従回数 As Integer = 0
                        '移動範囲を超えている場合、移動体と軌道円中心を縦横どちらかに反射する必要がある。こうしないと次に進んでも進まない。
                        If .現在の点X <= wZoomMinX Or .現在の点X >= wZoomMaxX Then
                            w反射回数 = w反射回数 + 1
                            w中心マイナス追従回数 = 0
                            .軌道円中心Y = .軌道円中心Y + 2.0! * (.現在の点Y - .軌道円中心Y)
                            .現在の角ラジアン = 一周ラジアン - .現在の角ラジアン
                            Do
                                .現在の点X = CSng(.軌道円中心X + .軌道円半径 * Math.Cos(.現在の角ラジアン))
                                If .現在の点X <= wZoomMinX Or .現在の点X >= wZoomMaxX Then
                                    .現在の角ラジアン += .現在の角速度
                                    w中心マイナス追従回数 += 1
                                Else
                                    Exit Do
                                End If
                            Loop Until w中心マイナス追従回数 > 100
                        End If
                        If .現在の点Y <= wZoomMinY Or .現在の点Y >= wZoomMaxY Then
                            w反射回数 = w反射回数 + 1
                            w中心マイナス追従回数 = 0
                            .軌道円中心X = .軌道円中心X + 2.0! * (.現在の点X - .軌道円中心X)
                            .現在の角ラジアン = CSng(一周ラジアン + 3.14159 - .現在の角ラジアン)
                            Do
                                .現在の点Y = CSng(.軌道円中心Y - .軌道円半径 * Math.Sin(.現在の角ラジアン))
                                If .現在の点Y <= wZoomMinY Or .現在の点Y >= wZoomMaxY Then
                                    .現在の角ラジアン += .現在の角速度
                                    w中心マイナス追従回数 += 1
                                Else
                                    Exit Do
                                End If
                            Loop Until w中心マイナス追従回数 > 100
                        End If
                    End If
                    '
                    .rc移動範囲WDcur = w移動範囲WD
                    .rc移動範囲HTcur = w移動範囲HT
                    '
                    If .現在の点X > wZoomMinX And .現在の点Y > wZoomMinY And .現在の点X < wZoomMaxX And .現在の点Y < wZoomMaxY Then
                        ' Drift is applied first, then the clamp, then the move, so this step uses
                        ' the adjusted speed.
                        .現在の角速度 = CSng(.現在の角速度 * (1.0! + .軌道角速度増減率))
                        bol = zz現在の角速度MinMaxCheck(移動体群(IDX))
                        .現在の角ラジアン += .現在の角速度
                        .現在の点X = CSng(.軌道円中心X + .軌道円半径 * Math.Cos(.現在の角ラジアン))
                        .現在の点Y = CSng(.軌道円中心Y - .軌道円半径 * Math.Sin(.現在の角ラジアン))
                        wNewCenterX = CInt(.現在の点X)
                        wNewCenterY = CInt(.現在の点Y)
                        wZoomWD = CInt(rZoomWD)
                        wZoomHT = CInt(rZoomHT)
                        ' Zoomed rect centered on the rounded new point. Its size is what
                        ' zz移動体RECTのサイズ変更と軌道円中心XYの移動調整 uses later.
                        gggint = SetRect(.rc移動体curズーム, CInt(wNewCenterX - rZoomWD / 2.0!), CInt(wNewCenterY - rZoomHT / 2.0!), CInt(wNewCenterX + rZoomWD / 2.0!), CInt(wNewCenterY + rZoomHT / 2.0!))
                        .次の軌道中心変更までの角ラジアンABS = .次の軌道中心変更までの角ラジアンABS - Math.Abs(.現在の角速度)
                        If .次の軌道中心変更までの角ラジアンABS <= 0.0! Then
                            ' The point just computed is kept; only the orbit ahead changes.
                            Return Me.zz次の円軌道と関連データーを作成(移動体群(IDX))
                        End If
                        Return True
                    End If
                End If
            End With
        End With
        Return False
    End Function
    ''' <summary>
    ''' Predicts the point one speed step ahead and reflects if that move crosses a box side while
    ''' in the box's span on the other axis. Left and top edges are tested against the box grown by
    ''' half the zoomed card; right and bottom edges are tested against the box itself. Example: a
    ''' box from X 100 to 300 with half width 15 gives a left line at 85, so a move from 80 to 87
    ''' reflects.
    ''' </summary>
    Private Function zz内箱との反射が実現した(ByRef dd As 円弧移動カード, 今回のズーム倍数 As Single, ByRef 内箱Left As Integer, ByRef 内箱Top As Integer, ByRef 内箱Width As Integer, ByRef 内箱Height As Integer) As Boolean
        '反射はしましたか?
        zz内箱との反射が実現した = False
        With dd
            zz内箱との反射が実現した = False '初期設定として False にしておく。
            Dim w内箱のminX As Single = 内箱Left
            Dim w内箱のmaxX As Single = 内箱Left + 内箱Width
            Dim w内箱のminY As Single = 内箱Top
            Dim w内箱のmaxY As Single = 内箱Top + 内箱Height
            '
            If 内箱Width > 5 And 内箱Height > 5 Then 'ガベージを打った可能背がある。0=Invalid or (５　<-- ３　or ４ の場合反射してぐるぐるする)
                Dim 半体幅 As Single = ⅩRect幅(.rc移動体) / 2.0 * 今回のズーム倍数
                Dim 半体高 As Single = ⅩRect高(.rc移動体) / 2.0 * 今回のズーム倍数
                Dim w判定minX As Single = w内箱のminX - 半体幅
                Dim w判定minY As Single = w内箱のminY - 半体高
                '
                Dim num前回の点X As Single = .現在の点X
                Dim num次回の点X As Single = CSng(.軌道円中心X + .軌道円半径 * Math.Cos(.現在の角ラジアン + .現在の角速度))
                Dim num前回の点Y As Single = .現在の点Y
                Dim num次回の点Y As Single = CSng(.軌道円中心Y - .軌道円半径 * Math.Sin(.現在の角ラジアン + .現在の角速度))
                If (num前回の点Y >= w判定minY And num次回の点Y <= w内箱のmaxY) _
                   AndAlso ((num次回の点X <= w内箱のmaxX And num前回の点X >= w内箱のmaxX) Or (num次回の点X >= w判定minX And num前回の点X <= w判定minX)) Then
                    ' Horizontal crossing: reverses the X motion and recomputes only X.
                    .軌道円中心Y = .軌道円中心Y + 2.0! * (.現在の点Y - .軌道円中心Y)
                    .現在の角ラジアン = 一周ラジアン - .現在の角ラジアン
                    .現在の点X = CSng(.軌道円中心X + .軌道円半径 * Math.Cos(.現在の角ラジアン))
                    zz内箱との反射が実現した = True
                End If
                ' A vertical crossing is checked only when no horizontal one happened, so there is
                ' at most one reflection per call.
                If zz内箱との反射が実現した = False _
                   AndAlso (num前回の点X >= w判定minX And num次回の点X <= w内箱のmaxX) _
                   AndAlso ((num次回の点Y <= w内箱のmaxY And num前回の点Y >= w内箱のmaxY) Or (num次回の点Y >= w判定minY And num前回の点Y <= w判定minY)) Then
                    .軌道円中心X = .軌道円中心X + 2.0! * (.現在の点X - .軌道円中心X)
                    .現在の角ラジアン = CSng(一周ラジアン + 3.14159 - .現在の角ラジアン)
                    .現在の点Y = CSng(.軌道円中心Y - .軌道円半径 * Math.Sin(.現在の角ラジアン))
                    zz内箱との反射が実現した = True
                End If
            End If
        End With
    End Function
    ''' <summary>
    ''' ①リサイズのタイミング（マウスダウンからマウスアップの間）で内箱との接触調査と移動
    '''（マウスアップ時に立ち上げないと内箱の移動が未定のままなので良くないから。）
    ''' </summary>
    ''' <param name="内箱RECT">内箱ズームが無いので基本となる元の位置。</param>
    Friend Function aaリサイズ時の内箱との接触調査と移動(ByRef IDX As Integer, ByVal 今回のズーム倍数 As Single, ByRef 内箱RECT As RECT, ByRef wRGN本体 As Integer) As Boolean
        ' During a resize, if the card's zoomed rect overlaps the inner box, shifts the card and
        ' the region wRGN本体 out along the thinner side of the overlap. Returns True when it moved
        ' something.
        With Me
            With 移動体群(IDX)
                Dim w本体再RECT As RECT
                Dim w半幅 As Single = ⅩRect幅(.rc移動体) / 2.0 * 今回のズーム倍数
                Dim w半高 As Single = ⅩRect高(.rc移動体) / 2.0 * 今回のズーム倍数
                Call SetRect(w本体再RECT, CInt(.現在の点X - w半幅), CInt(.現在の点Y - w半高), CInt(.現在の点X + w半幅), CInt(.現在の点Y + w半高))
                Dim w重なったRECT As RECT
                If IntersectRect(w重なったRECT, 内箱RECT, w本体再RECT) Then
                    Dim nAdjPxlX As Single = 0.0!, nAdjPxlY As Single = 0.0!
                    Dim w幅 As Single = ⅩRect幅(w重なったRECT)
                    Dim w高 As Single = ⅩRect高(w重なったRECT)
                    ' An overlap taller than wide is treated as side contact and pushed
                    ' horizontally by the overlap width plus 3. If the overlap starts at the box's
                    ' left edge, the push goes left. Example: a 12 by 40 overlap at the left edge
                    ' gives −15 in X.
                    If w高 >= w幅 Then
                        nAdjPxlX = w幅 + 3.0!
                        If w重なったRECT.lll = 内箱RECT.lll Then nAdjPxlX = -nAdjPxlX '内部に侵入している場合に必要
                    Else
                        nAdjPxlY = w高 + 3.0!
                        If w重なったRECT.ttt = 内箱RECT.ttt Then nAdjPxlY = -nAdjPxlY '内部に侵入している場合に必要
                    End If
                    ' The center and the point move by the same amount, so the orbit is only
                    ' translated.
                    .軌道円中心X += nAdjPxlX
                    .軌道円中心Y += nAdjPxlY
                    .現在の点X += nAdjPxlX
                    .現在の点Y += nAdjPxlY
                    ' The region follows by the rounded amount.
                    Call OffsetRgn(wRGN本体, CInt(nAdjPxlX), CInt(nAdjPxlY))
                    Return True
                End If
                Return False
            End With
        End With
    End Function
    '
    '
    Friend Sub pプロパ_1to5_共用_ListBoxに設定(ByRef box As ListBox, PropIndex As Integer)
        If box Is Nothing Then Exit Sub
        ' Accepts setting indexes 1 to 6. The selection is the level minus one, bounded by
        ' Ⅹ数値範囲Int to the list range.
        If PropIndex < 1 Or PropIndex > 6 Then Exit Sub
        Dim m応答値 As Integer = pプロパ_1to5_共用_RW(PropIndex, 17310)
        box.SelectedIndex = Ⅹ数値範囲Int(0, box.Items.Count - 1, m応答値 - 1)
    End Sub
    Friend Sub pプロパ_1to5_共用_ListBoxから読出し(ByRef box As ListBox, PropIndex As Integer)
        If box Is Nothing Then Exit Sub
        If PropIndex < 1 Or PropIndex > 6 Then Exit Sub
        ' The selection index plus one becomes the new level through command 17320.
        Call pプロパ_1to5_共用_RW(PropIndex, 17320, CStr(Ⅹ数値範囲Int(1, box.Items.Count, box.SelectedIndex + 1)))
    End Sub
    '
    Private Function pプロパ_1to5_共用_RW(ByRef タイプ As Integer, ByRef プロパコマンド As Integer, Optional ByRef s As String = "",
        Optional ByRef m1 As System.Windows.Forms.ToolStripMenuItem = Nothing,
        Optional ByRef m2 As System.Windows.Forms.ToolStripMenuItem = Nothing,
        Optional ByRef m3 As System.Windows.Forms.ToolStripMenuItem = Nothing,
        Optional ByRef m4 As System.Windows.Forms.ToolStripMenuItem = Nothing,
        Optional ByRef m5 As System.Windows.Forms.ToolStripMenuItem = Nothing) As String
        '
        With Me
            Dim gcoプロパ実効値 As Single
            ' Statics survive between calls. asgco初期値 holds one level per setting index and stays
            ' 0 until something sets it.
            Static asgcoプロパ名(10) As String
            asgcoプロパ名(1) = "pRandModeカード枚数"
            asgcoプロパ名(2) = "pRandModeカードサイズ"
            asgcoプロパ名(3) = "pRandMode移動曲線の回転角"
            asgcoプロパ名(4) = "pRandMode移動曲線の半径"
            asgcoプロパ名(5) = "pRandMode移動スピード"
            asgcoプロパ名(6) = "pRandMode移動スピードCPU性能差の補正"
            Static asgco初期値(10) As Integer
            ' The setting index passes through Ⅹ数値範囲Int with bounds 1 and 6.
            Dim gcoタイプ順 As Integer = Ⅹ数値範囲Int(1, 6, タイプ)
            Dim gcoプロパ値 As Integer = asgco初期値(gcoタイプ順)
            Dim gcs応答値 As String = CStr(gcoプロパ値)
            ' Commands that don't set gcs応答値 return the level from before the command, so 17320
            ' returns the previous level.
            Select Case プロパコマンド
                Case 17200
                    Select Case gcoタイプ順
                        Case 1 : Return asgcoプロパ名(1)
                        Case 2 : Return asgcoプロパ名(2)
                        Case 3 : Return asgcoプロパ名(3)
                        Case 4 : Return asgcoプロパ名(4)
                        Case 5 : Return asgcoプロパ名(5)
                        Case 6 : Return asgcoプロパ名(6)
                        Case Else : Return "**** ERROR in RandMode.pプロパ_1to5_共用_RW(gcoプロパ名)"
                    End Select
                Case 17300
                    asgco初期値(gcoタイプ順) = 3
                    ' Menu items m1 to m5, when given, are checked to match the level.
                    Call zzメニュー操作SetChecked10(asgco初期値(gcoタイプ順), m1, m2, m3, m4, m5)
                Case 17305
                    Return CStr(3)
                Case 17310
                    gcs応答値 = CStr(asgco初期値(gcoタイプ順))
                Case 17320
                    asgco初期値(gcoタイプ順) = Ⅹ数値範囲Int(1, 5, CInt(Val(s)))
                    Call zzメニュー操作SetChecked10(asgco初期値(gcoタイプ順), m1, m2, m3, m4, m5)
                Case 17340
                    gcs応答値 = ⅩIniデーター文_RW(17340, asgcoプロパ名(gcoタイプ順), CStr(asgco初期値(gcoタイプ順)))
                Case 17330
                    ' The reply from ⅩIniデーター文_RW is read as a number and bounded to 1 to 5 like a
                    ' direct set.
                    asgco初期値(gcoタイプ順) = Ⅹ数値範囲Int(1, 5, CInt(Val(ⅩIniデーター文_RW(17330, asgcoプロパ名(gcoタイプ順), s))))
                    Call zzメニュー操作SetChecked10(asgco初期値(gcoタイプ順), m1, m2, m3, m4, m5)
                Case 17350
                    asgco初期値(gcoタイプ順) = Ⅹ数値範囲Int(1, 5, CInt(Val(s)))
                    Call zzメニュー操作SetChecked10(asgco初期値(gcoタイプ順), m1, m2, m3, m4, m5)
                Case 17370
                    Dim gco値 As Integer = CInt(Ⅹ数値範囲Int(1, 5, asgco初期値(gcoタイプ順)))
                    ' Levels 1 to 5 pick a value through Choose, and level 3 gives 1.0 for
                    ' settings 2 to 6. Example: count level 2 gives 100 cards, and speed level 4
                    ' with a multiplier of 1.5 gives 2.1.
                    If gcoタイプ順 = 1 Then 'カード枚数
                        gcoプロパ実効値 = CSng(Choose(gco値, 50, 100, 200, 300, 400))
                    ElseIf gcoタイプ順 = 2 Then 'カードサイズ
                        gcoプロパ実効値 = CSng(Choose(gco値, 0.7, 0.88, 1.0, 1.2, 1.5))
                    ElseIf gcoタイプ順 = 3 Then '移動曲線の回転角
                        gcoプロパ実効値 = CSng(Choose(gco値, 0.5, 0.7, 1.0, 1.4, 2.0))
                    ElseIf gcoタイプ順 = 4 Then '移動曲線の半径
                        gcoプロパ実効値 = CSng(Choose(gco値, 0.25, 0.5, 1.0, 2, 4.0))
                    ElseIf gcoタイプ順 = 5 Then '移動スピード
                        gcoプロパ実効値 = CSng(Choose(gco値, 0.5, 0.7, 1.0, 1.4, 2.0)) * .pカードスピード倍数
                    ElseIf gcoタイプ順 = 6 Then '移動スピードCPU性能差の補正
                        gcoプロパ実効値 = CSng(Choose(gco値, 0.25, 0.5, 1.0, 2, 4.0))
                    End If
                    gcs応答値 = CStr(gcoプロパ実効値)
            End Select
            ' Applies only when 17320 or 17350 actually changes a level while m移動実行中 is True. A
            ' count change only raises a flag. Other changes zero every countdown so that the next
            ' steps build arcs with the new values.
            If .m移動実行中 = True AndAlso asgco初期値(gcoタイプ順) <> gcoプロパ値 And (プロパコマンド = 17320 Or プロパコマンド = 17350) Then
                If gcoタイプ順 = 1 Then  '枚数。実行中の差分は減数のみ。
                    .m移動実行中のカード枚数変更 = True
                ElseIf gcoタイプ順 = 2 Then  'カードサイズ.１）移動体RECT。移動範囲RECT。
                    ' Ratio of the new size multiplier to the previous one. Each card is then
                    ' pulled back inside the area using its current zoomed rect.
                    Dim w比率 As Single = .pゲームカードのサイズ実効値() / .mOldカードサイズ実効値
                    Dim w移動範囲WD As Integer = ⅩRect幅(rc移動範囲)
                    Dim w移動範囲HT As Integer = ⅩRect高(rc移動範囲)
                    For I = 1 To UBound(移動体群)
                        bol = .zz移動体RECTのサイズ変更と軌道円中心XYの移動調整(移動体群(I), w比率, w比率, w移動範囲WD, w移動範囲HT)
                    Next
                    .mOldカードサイズ実効値 = .pゲームカードのサイズ実効値()
                    bol = .zzAll_Set0_次の軌道中心変更までの角ラジアンABS()
                ElseIf gcoタイプ順 = 3 Then '移動曲線の回転角
                    bol = .zzAll_Set0_次の軌道中心変更までの角ラジアンABS()
                ElseIf gcoタイプ順 = 4 Then '移動曲線の半径
                    bol = .zzAll_Set0_次の軌道中心変更までの角ラジアンABS()
                ElseIf gcoタイプ順 = 5 Then '移動スピード
                    bol = .zzAll_Set0_次の軌道中心変更までの角ラジアンABS()
                ElseIf gcoタイプ順 = 6 Then '移動スピードCPU性能差の補正
                    bol = .zzAll_Set0_次の軌道中心変更までの角ラジアンABS()
                End If
            End If
            '
            Return gcs応答値
        End With
    End Function
    '
    Friend Function pカード枚数実効値() As Integer
        ' Effective values come from command 17370, converted through text and Val.
        Return CInt(Val(pカード枚数_RW(17370)))
    End Function
    Friend Function pカード枚数_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "",
            Optional ByRef m1 As System.Windows.Forms.ToolStripMenuItem = Nothing,
            Optional ByRef m2 As System.Windows.Forms.ToolStripMenuItem = Nothing,
            Optional ByRef m3 As System.Windows.Forms.ToolStripMenuItem = Nothing,
            Optional ByRef m4 As System.Windows.Forms.ToolStripMenuItem = Nothing,
            Optional ByRef m5 As System.Windows.Forms.ToolStripMenuItem = Nothing) As String
        With Me
            ' Fixed setting index 1. Each wrapper below passes its own index, 2 to 6, to the
            ' shared routine.
            Dim w = 1
            Return .pプロパ_1to5_共用_RW(w, プロパコマンド, s, m1, m2, m3, m4, m5)
        End With
    End Function
    Friend Function pゲームカードのサイズ実効値() As Single
        ' Card size multiplier, as mapped under command 17370.
        Return CSng(Val(pゲームカードのサイズ_RW(17370)))
    End Function
    Friend Function pゲームカードのサイズ_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "",
            Optional ByRef m1 As System.Windows.Forms.ToolStripMenuItem = Nothing,
            Optional ByRef m2 As System.Windows.Forms.ToolStripMenuItem = Nothing,
            Optional ByRef m3 As System.Windows.Forms.ToolStripMenuItem = Nothing,
            Optional ByRef m4 As System.Windows.Forms.ToolStripMenuItem = Nothing,
            Optional ByRef m5 As System.Windows.Forms.ToolStripMenuItem = Nothing) As String
        With Me
            Dim w = 2
            Return .pプロパ_1to5_共用_RW(w, プロパコマンド, s, m1, m2, m3, m4, m5)
        End With
    End Function
    Friend Function p移動曲線の回転角実効値() As Single
        Return CSng(Val(p移動曲線の回転角_RW(17370)))
    End Function
    Friend Function p移動曲線の回転角_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "",
            Optional ByRef m1 As System.Windows.Forms.ToolStripMenuItem = Nothing,
            Optional ByRef m2 As System.Windows.Forms.ToolStripMenuItem = Nothing,
            Optional ByRef m3 As System.Windows.Forms.ToolStripMenuItem = Nothing,
            Optional ByRef m4 As System.Windows.Forms.ToolStripMenuItem = Nothing,
            Optional ByRef m5 As System.Windows.Forms.ToolStripMenuItem = Nothing) As String
        With Me
            Dim w = 3
            Return .pプロパ_1to5_共用_RW(w, プロパコマンド, s, m1, m2, m3, m4, m5)
        End With
    End Function
    Friend Function p移動曲線の半径実効値() As Single
        ' Radius multiplier used by zz円軌道の半径を設定.
        Return CSng(Val(p移動曲線の半径_RW(17370)))
    End Function
    Friend Function p移動曲線の半径_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "",
            Optional ByRef m1 As System.Windows.Forms.ToolStripMenuItem = Nothing,
            Optional ByRef m2 As System.Windows.Forms.ToolStripMenuItem = Nothing,
            Optional ByRef m3 As System.Windows.Forms.ToolStripMenuItem = Nothing,
            Optional ByRef m4 As System.Windows.Forms.ToolStripMenuItem = Nothing,
            Optional ByRef m5 As System.Windows.Forms.ToolStripMenuItem = Nothing) As String
        With Me
            Dim w = 4
            Return .pプロパ_1to5_共用_RW(w, プロパコマンド, s, m1, m2, m3, m4, m5)
        End With
    End Function
    Friend Function p移動スピード実効値() As Single
        ' Speed value already multiplied by pカードスピード倍数.
        Return CSng(Val(p移動スピード_RW(17370)))
    End Function
    Friend Function p移動スピード_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "",
            Optional ByRef m1 As System.Windows.Forms.ToolStripMenuItem = Nothing,
            Optional ByRef m2 As System.Windows.Forms.ToolStripMenuItem = Nothing,
            Optional ByRef m3 As System.Windows.Forms.ToolStripMenuItem = Nothing,
            Optional ByRef m4 As System.Windows.Forms.ToolStripMenuItem = Nothing,
            Optional ByRef m5 As System.Windows.Forms.ToolStripMenuItem = Nothing) As String
        With Me
            Dim w = 5
            Return .pプロパ_1to5_共用_RW(w, プロパコマンド, s, m1, m2, m3, m4, m5)
        End With
    End Function
    Friend Function p移動スピードCPU性能差の補正実効値() As Single
        Return CSng(Val(p移動スピードCPU性能差の補正_RW(17370)))
    End Function
    Friend Function p移動スピードCPU性能差の補正_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "",
            Optional ByRef m1 As System.Windows.Forms.ToolStripMenuItem = Nothing,
            Optional ByRef m2 As System.Windows.Forms.ToolStripMenuItem = Nothing,
            Optional ByRef m3 As System.Windows.Forms.ToolStripMenuItem = Nothing,
            Optional ByRef m4 As System.Windows.Forms.ToolStripMenuItem = Nothing,
            Optional ByRef m5 As System.Windows.Forms.ToolStripMenuItem = Nothing) As String
        With Me
            Dim w = 6
            Return .pプロパ_1to5_共用_RW(w, プロパコマンド, s, m1, m2, m3, m4, m5)
        End With
    End Function

    Public Sub New()
        ' Only element 0 exists and the area is empty, so aa移動体をすべて作成 refuses to run until
        ' aa移動範囲のサイズ変更 is called.
        ReDim 移動体群(0)
        Call SetRect(rc移動範囲, 0, 0, 0, 0)
        m移動実行中 = False
        ' Goes through the property, so the multiplier static is set through command 17320.
        pカードスピード倍数 = 1.0!
    End Sub

    ''' <summary>
    ''' Checks item number chkIDX and unchecks the others, stopping at the first missing item.
    ''' Returns False only when m1 is missing. Example: chkIDX 3 with m1 to m5 checks only m3.
    ''' </summary>
    Public Function zzメニュー操作SetChecked10(ByRef chkIDX As Integer, ByRef m1 As System.Windows.Forms.ToolStripMenuItem,
            Optional ByRef m2 As System.Windows.Forms.ToolStripMenuItem = Nothing,
            Optional ByRef m3 As System.Windows.Forms.ToolStripMenuItem = Nothing,
            Optional ByRef m4 As System.Windows.Forms.ToolStripMenuItem = Nothing,
            Optional ByRef m5 As System.Windows.Forms.ToolStripMenuItem = Nothing,
            Optional ByRef m6 As System.Windows.Forms.ToolStripMenuItem = Nothing,
            Optional ByRef m7 As System.Windows.Forms.ToolStripMenuItem = Nothing,
            Optional ByRef m8 As System.Windows.Forms.ToolStripMenuItem = Nothing,
            Optional ByRef m9 As System.Windows.Forms.ToolStripMenuItem = Nothing,
            Optional ByRef m10 As System.Windows.Forms.ToolStripMenuItem = Nothing) As Boolean
        With Me
            If m1 Is Nothing Then Return False
            m1.Checked = (chkIDX = 1)
            If m2 Is Nothing Then Return True
            m2.Checked = (chkIDX = 2)
            If m3 Is Nothing Then Return True
            m3.Checked = (chkIDX = 3)
            If m4 Is Nothing Then Return True
            m4.Checked = (chkIDX = 4)
            If m5 Is Nothing Then Return True
            m5.Checked = (chkIDX = 5)
            If m6 Is Nothing Then Return True
            m6.Checked = (chkIDX = 6)
            If m7 Is Nothing Then Return True
            m7.Checked = (chkIDX = 7)
            If m8 Is Nothing Then Return True
            m8.Checked = (chkIDX = 8)
            If m9 Is Nothing Then Return True
            m9.Checked = (chkIDX = 9)
            If m10 Is Nothing Then Return True
            m10.Checked = (chkIDX = 10)
            Return True
        End With
    End Function
End Class
