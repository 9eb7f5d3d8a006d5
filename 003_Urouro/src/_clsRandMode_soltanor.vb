''' <summary>
''' Moves a set of rectangular cards along circular arcs inside a rectangular area. Each card's
''' position is worked out from an orbit centre, a radius and an angle, and the angle advances by an
''' angular speed on every step. Callers set the area with aa移動範囲のサイズ変更, build the cards with
''' aa移動体をすべて作成, then call aa現在と前回の位置データー once per card per frame to get the old and new positions.
''' A card that hits the area edge or an optional inner box has its orbit circle mirrored. When a
''' card's angle budget runs out, it switches to a new circle that touches the old one at the card's
''' point. Six settings are each held as a level from 1 to 5 in one shared routine, which maps
''' levels to multipliers, reads and writes them through an ini store and ticks menu items.
''' </summary>
Friend Class 五clsRandMode
	''' <summary>
	''' State for one card. rc移動体 supplies only the card's width and height. The current point is
	''' the position checked against 0 and the area size minus the card size. The angular speed is
	''' in radians per step, and its magnitude is kept between 角速度ABSmin and 角速度ABSmax, which both
	''' depend on the radius.
	''' </summary>
	Private Structure 円弧移動カード
		Dim rc移動体 As 五basCOMgame.RECT
		
		Dim 軌道円半径 As Single
		Dim 軌道円中心X As Single
		Dim 軌道円中心Y As Single
		Dim 現在の角ラジアン As Single
		Dim 現在の角速度 As Single
		Dim 角速度ABSmin As Single
		Dim 角速度ABSmax As Single
		Dim 軌道角速度増減率 As Single
		''' <summary>
		''' Angle, as an absolute value, still to be travelled before a new orbit circle is chosen.
		''' Each step subtracts the magnitude of the current angular speed from it.
		''' </summary>
		Dim 次の軌道中心変更までの角ラジアンABS As Single
		'瞬間の現在位置点、パラメトリック値から計算した値
		Dim 現在の点X As Single
		Dim 現在の点Y As Single
	End Structure
	
	''' <summary>
	''' Approximately 2π. Used to reflect angles as 2π − a and to pick a random start angle.
	''' Elsewhere in the class π appears as 3.14159.
	''' </summary>
	Private Const 一周ラジアン As Double = 6.28318
	
	''' <summary>
	''' Slot 0 is never used. Cards live at indices 1 to UBound, and every loop starts at 1.
	''' </summary>
	Private 移動体群() As 円弧移動カード
	Private rc移動範囲 As 五basCOMgame.RECT
	Private m移動実行中 As Boolean

	''' <summary>
	''' Set to True when the card-count level changes through a set command while m移動実行中 is True.
	''' </summary>
	Private m移動実行中のカード枚数変更 As Boolean
	''' <summary>
	''' Card size multiplier in effect when the cards were built. When the size level changes during
	''' a run, the ratio of the new multiplier to this one rescales the cards.
	''' </summary>
	Private mOldカードサイズ実効値 As Single '移動実行中のカードサイズ変更用
	
    Private ret As Integer
    Private bol As Boolean
	
	'pプロパ_1to5_共用_RW(タイプ, ...)或はpプロパ_1to5_共用_RW(プロパコマンド, タイプ, ...) で指定する
	Private Const ppカード枚数 As Short = 1
	Private Const ppカードサイズ As Short = 2
	Private Const pp移動曲線の回転角 As Short = 3
	Private Const pp移動曲線の半径 As Short = 4
    Private Const pp移動スピード As Short = 5
	Private Const pp移動スピードCPU性能差の補正 As Short = 6
	''' <summary>
	''' Speed multiplier, stored in a static inside pカードスピード倍数_RW. The level-5 speed mapping
	''' multiplies by it.
	''' </summary>
	Friend Property pカードスピード倍数() As Single
		Get
			Return Val(pカードスピード倍数_RW(17310))
		End Get
		Set(ByVal 設定値 As Single)
			pカードスピード倍数_RW(17320, 設定値)
		End Set
	End Property
	''' <summary>
	''' A static local in an instance method gives each instance its own value. Command 17305 resets
	''' it to 1, 17310 reads it, and 17320 stores Val(s) passed through Ⅹ数値範囲Sng with 0.1 and 10.
	''' Every command, including unknown ones, returns the current value as text.
	''' </summary>
	Private Function pカードスピード倍数_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "") As String
		Static p_なずなの移動スピード倍数 As Single
		
		Select Case プロパコマンド
			Case 17305
				p_なずなの移動スピード倍数 = 1
			
			Case 17310
				Return p_なずなの移動スピード倍数
			
			Case 17320
                p_なずなの移動スピード倍数 = 五basCOMgame.Ⅹ数値範囲Sng(0.1, 10, Val(s))
		End Select
		
		Return p_なずなの移動スピード倍数
	End Function
	
	''' <summary>
	''' ReDim without Preserve discards every existing card and sizes the array 0 to 配列サイズ.
	''' </summary>
	Friend Function aa移動体群配列作成(ByRef 配列サイズ As Integer) As Boolean
		ReDim 移動体群(配列サイズ)
		Return True
	End Function
	
	'移動体RECT、軌道円中心を調整する
	Private Function zz移動体RECTのサイズ変更と軌道円中心XYの移動調整(ByRef 移動体 As 円弧移動カード, ByRef 比率幅 As Single, ByRef 比率高 As Single, ByRef rc移動範囲幅 As Integer, ByRef rc移動範囲高 As Integer) As Boolean
        Dim w最大X As Single = rc移動範囲幅 - 五basCOMgame.ⅩRect幅(移動体.rc移動体)
        Dim w最大Y As Single = rc移動範囲高 - 五basCOMgame.ⅩRect高(移動体.rc移動体)
		
		' Nudges the centre 1 px at a time and returns once the point lies strictly between 0
		' and the area size minus the card size in each axis, or within 1 px of 0 when that
		' range is too narrow.
		While True
			移動体.現在の点X = 移動体.軌道円中心X + 移動体.軌道円半径 * System.Math.Cos(移動体.現在の角ラジアン)
			If 移動体.現在の点X <= 0 Then
				移動体.軌道円中心X = 移動体.軌道円中心X + 1
			ElseIf 移動体.現在の点X >= w最大X And 移動体.現在の点X > 1 Then 
				移動体.軌道円中心X = 移動体.軌道円中心X - 1
			Else
				Exit While
			End If
		End While
		
		While True
			'計算はされているのだが、通常とは逆向きのため'-'に注意
			移動体.現在の点Y = 移動体.軌道円中心Y - 移動体.軌道円半径 * System.Math.Sin(移動体.現在の角ラジアン)
			If 移動体.現在の点Y <= 0 Then
				移動体.軌道円中心Y = 移動体.軌道円中心Y + 1
			ElseIf 移動体.現在の点Y >= w最大Y And 移動体.現在の点Y > 1 Then 
				移動体.軌道円中心Y = 移動体.軌道円中心Y - 1
			Else
				Exit While
			End If
		End While
		Return True
	End Function
	
	''' <summary>
	''' Sets the area to (0,0)-(全幅,全高) and returns, through ByRef, the ratio of the new size to the
	''' size from the previous call. The statics keep the previous size, so the first call yields 1
	''' for both ratios. For example, 800x600 followed by 1000x600 gives 1.25 and 1.
	''' </summary>
	Friend Function aa移動範囲のサイズ変更(ByRef 全幅 As Single, ByRef 全高 As Single, ByRef w比率幅 As Single, ByRef w比率高 As Single) As Boolean
		ret = 五basCOMgame.SetRect(rc移動範囲, 0, 0, 全幅, 全高)
		
		
		Static stHold全幅 As Integer
		Static stHold全高 As Integer
		
		If stHold全幅 = 0 Then
			stHold全幅 = 全幅
		End If
		If stHold全高 = 0 Then
			stHold全高 = 全高
		End If
		
		' The ratios must be taken before the held size is overwritten, or they would always come
		' out as 1.
		w比率幅 = 全幅 / stHold全幅
		w比率高 = 全高 / stHold全高
        stHold全幅 = 全幅
        stHold全高 = 全高
        Return True
    End Function
	''' <summary>
	''' Resizes one card after an area resize. The centre is scaled by each axis ratio and the
	''' radius by their average, so ratios of 1.25 and 1 give a radius 1.125 times larger.
	''' </summary>
	Friend Function aa移動体のサイズ変更(ByRef IDX As Integer, ByRef r比率幅 As Single, ByRef r比率高 As Single, ByRef NewSize移動体幅 As Integer, ByRef NewSize移動体高 As Integer, ByRef w現在の点X As Integer, ByRef w現在の点Y As Integer) As Boolean
		
        ret = CInt(aa移動体サイズ設定(IDX, NewSize移動体幅, NewSize移動体高))
		
        With 移動体群(IDX)
			.軌道円中心X = .軌道円中心X * r比率幅
			.軌道円中心Y = .軌道円中心Y * r比率高
			.軌道円半径 = .軌道円半径 * ((r比率幅 + r比率高) / 2)
			
			' Scaling can push the point past an edge, so the centre is nudged back before the new
			' position is reported.
			bol = zz移動体RECTのサイズ変更と軌道円中心XYの移動調整(移動体群(IDX), r比率幅, r比率高, 五basCOMgame.ⅩRect幅(rc移動範囲), 五basCOMgame.ⅩRect高(rc移動範囲))
			
			' The speed bounds are inversely proportional to the radius, so they must be
			' recomputed before the current speed is clamped to them.
			bol = zz角速度ABS_MinMaxを設定(.軌道円半径, .角速度ABSmin, .角速度ABSmax)
			bol = zz現在の角速度MinMaxCheck(移動体群(IDX))
			
			
			w現在の点X = CInt(.現在の点X)
			w現在の点Y = CInt(.現在の点Y)
		End With
		
		Return True
	End Function
	
    ''' <summary>
    ''' Needs a non-empty area. Otherwise it shows a message box and returns False without creating
    ''' any cards.
    ''' </summary>
    Friend Function aa移動体をすべて作成(Optional ByRef 内箱Left As Integer = 0, Optional ByRef 内箱Top As Integer = 0, Optional ByRef 内箱Width As Integer = 0, Optional ByRef 内箱Height As Integer = 0) As Boolean
		Dim f As Boolean ' Boolean型
		f = False
		If 五basCOMgame.IsRectEmpty(rc移動範囲) Then
            MsgBox("aa移動範囲のサイズ変更() を実行してください。")
            Return f
		End If

		Dim w移動体幅 As Integer
		Dim w移動体高 As Integer
		Dim i As Integer
		
		Dim wカード最大サイズ As Single ' Single型
		' Base card size is the mean of the area width and height divided by the square root of
		' the card count. For example, 800x600 with 200 cards gives 700 / 14.14 ≈ 49.5.
		wカード最大サイズ = CSng((五basCOMgame.ⅩRect幅(rc移動範囲) + 五basCOMgame.ⅩRect高(rc移動範囲)) / 2 / System.Math.Sqrt(pカード枚数実効値))
		
		Dim w_2_W比率幅 As Single
		Dim w_2_W比率高 As Single
		
		' Preserve keeps existing entries and drops any beyond the new count, but the loop below
		' rebuilds every card from 1 to the count.
		ReDim Preserve 移動体群(pカード枚数実効値)
		
		For i = 1 To pカード枚数実効値
			With 移動体群(i)
				' Each side is, independently, 0.3 to 1.3 times the base size, times the card-size
				' multiplier, so cards are not square.
				w移動体幅 = CInt(pゲームカードのサイズ実効値() * (wカード最大サイズ * CDbl(0.3) + wカード最大サイズ * Rnd()))
				w移動体高 = CInt(pゲームカードのサイズ実効値() * (wカード最大サイズ * CDbl(0.3) + wカード最大サイズ * Rnd()))
			End With
			bol = aa移動体を一つ作成(i, w移動体幅, w移動体高, 0, 0, 内箱Left, 内箱Top, 内箱Width, 内箱Height)
		Next i
		' Baseline for the mid-run size change handled in pプロパ_1to5_共用_RW.
		mOldカードサイズ実効値 = pゲームカードのサイズ実効値
		f = True
		Return f
	End Function
	
	''' <summary>
	''' Anchors the card rectangle at the origin. The other methods read its width and height
	''' through ⅩRect幅 and ⅩRect高.
	''' </summary>
	Friend Function aa移動体サイズ設定(ByRef IDX As Integer, ByRef 移動体幅 As Integer, ByRef 移動体高 As Integer) As Boolean
        五basCOMgame.gggint = 五basCOMgame.SetRect(移動体群(IDX).rc移動体, 0, 0, 移動体幅, 移動体高)
		Return True
	End Function
	'aa移動体をすべて作成から呼ばれるが、リサイズでは、自動では呼ばれません
    Friend Function aa移動体を一つ作成(ByRef IDX As Integer, ByRef 移動体幅 As Integer, ByRef 移動体高 As Integer, Optional ByRef w現在の点X As Integer = 0, Optional ByRef w現在の点Y As Integer = 0, Optional ByRef 内箱Left As Integer = 0, Optional ByRef 内箱Top As Integer = 0, Optional ByRef 内箱Width As Integer = 0, Optional ByRef 内箱Height As Integer = 0) As Boolean
        ret = CInt(aa移動体サイズ設定(IDX, 移動体幅, 移動体高))

		Dim w現在の点Xt As Integer
		Dim w現在の点Yt As Integer
		Dim w現在位置RECTt As 五basCOMgame.RECT
		Dim wNewフィールドBoundary As 五basCOMgame.RECT
		Dim w初期角度ラジアン As Single
		
        ' The inner box takes part only when both its width and height exceed 5. Otherwise it is
        ' an empty rectangle and the avoidance step below is skipped.
        If 内箱Width > 5 And 内箱Height > 5 Then
            ret = 五basCOMgame.SetRect(wNewフィールドBoundary, 内箱Left, 内箱Top, 内箱Left + 内箱Width, 内箱Top + 内箱Height)
        Else
            ret = 五basCOMgame.SetRect(wNewフィールドBoundary, 0, 0, 0, 0)
        End If
		
		Dim wLeft As Integer
        Dim wRight As Integer
		Dim wTop As Integer
		Dim wBottom As Integer
		Dim w現在のフレームサイズ幅 As Integer
		Dim w現在のフレームサイズ高 As Integer
		Dim wフレームマージンCALC As Integer
		
		With 移動体群(IDX)
			' The area is shrunk by half the card size plus a 10 px margin, a point is drawn
			' uniformly inside it, and it is shifted back by half the card size. For example, an
			' area 800 wide and a card 100 wide give X from 10 to just under 691.
			w現在のフレームサイズ幅 = CInt(移動体幅 / 2)
			w現在のフレームサイズ高 = CInt(移動体高 / 2)
			wフレームマージンCALC = 10
			With rc移動範囲
				ret = 五basCOMgame.SetRect(w現在位置RECTt, .lll + w現在のフレームサイズ幅 + wフレームマージンCALC, .ttt + w現在のフレームサイズ高 + wフレームマージンCALC, .rrr - w現在のフレームサイズ幅 - wフレームマージンCALC, .bbb - w現在のフレームサイズ高 - wフレームマージンCALC)
                移動体群(IDX).現在の点X = (w現在位置RECTt.rrr - w現在位置RECTt.lll + 1) * Rnd() + w現在位置RECTt.lll - w現在のフレームサイズ幅
                移動体群(IDX).現在の点Y = (w現在位置RECTt.bbb - w現在位置RECTt.ttt + 1) * Rnd() + w現在位置RECTt.ttt - w現在のフレームサイズ高
			End With
			
			' The inner box is widened left and top by the card size, so that any overlap of the
			' whole card counts. A start point inside it is moved to a random corner just outside.
			If 五basCOMgame.IsRectEmpty(wNewフィールドBoundary) = False Then
				wLeft = wNewフィールドBoundary.lll - 移動体幅
                wRight = wNewフィールドBoundary.rrr
				wTop = wNewフィールドBoundary.ttt - 移動体高
				wBottom = wNewフィールドBoundary.bbb
				
				If .現在の点X > wLeft And .現在の点X < wRight And .現在の点Y > wTop And .現在の点Y < wBottom Then
					If Rnd() > 0.5 Then
						.現在の点X = wLeft
					Else
						.現在の点X = wRight
					End If
					If Rnd() > 0.5 Then
						.現在の点Y = wTop
					Else
						.現在の点Y = wBottom
					End If
				End If
			End If
			
			' Radius is the radius multiplier times 200 px plus a random part of up to 10% of
			' width plus height. For example, 800x600 at level 3 gives 200 to 340.
			.軌道円半径 = zz円軌道の半径を設定(200)
			w初期角度ラジアン = Rnd() * 一周ラジアン
			
			' The centre is put one radius away from the point in the start-angle direction, so
			' the point sits on the circle at start angle + π. That is why π is added to the angle
			' below.
			.軌道円中心X = .現在の点X + .軌道円半径 * System.Math.Cos(w初期角度ラジアン)
			'逆向きのため'-'
			.軌道円中心Y = .現在の点Y - .軌道円半径 * System.Math.Sin(w初期角度ラジアン)
			'開始点に一番近い軌道円の点に向かうことにする
			.現在の角ラジアン = w初期角度ラジアン + 3.14159
			bol = zz角速度ABS_MinMaxを設定(.軌道円半径, .角速度ABSmin, .角速度ABSmax)
			' The sign is random and the magnitude is uniform between the minimum and the maximum,
			' which is three times the minimum.
			.現在の角速度 = CSng(IIf(Rnd() > 0.5, -1, 1) * (.角速度ABSmin + Rnd() * (.角速度ABSmax - .角速度ABSmin)))
			bol = zz現在の角速度MinMaxCheck(移動体群(IDX))
			
			' The acceleration rate has a random sign and a magnitude from 0.0001 to 0.0401. Each
			' step multiplies the speed by 1 plus this rate.
			.軌道角速度増減率 = zz角速度の増減率(Rnd() > 0.5)
			.次の軌道中心変更までの角ラジアンABS = zz次の軌道中心変更までの角ラジアンABSを設定(.軌道円半径)
			
			w現在の点X = CInt(.現在の点X)
			w現在の点Y = CInt(.現在の点Y)
		End With
		Return True
	End Function
	
	''' <summary>
	''' Moves the card onto a new circle of radius R that touches the old one at the current point.
	''' In the 正転 case the centres are r+R apart, the point is at angle + π on the new circle, and
	''' the speed reverses sign so travel keeps its direction. Otherwise the centres are r−R apart
	''' and the angle is kept. In both cases ω is scaled by r/R so that r·ω, the linear speed, stays
	''' the same before clamping. For example, r=300, R=200 and ω=0.01 in the 正転 case give −0.015.
	''' </summary>
	Private Function zz次の円軌道と関連データーを作成(ByRef 移動体 As 円弧移動カード) As Boolean
		Dim w新中心軌道円距離 As Single
		Dim w旧新Ｒ As Single
		Dim w現在軌道円半径t As Single
		Dim w正転t As Boolean
		
		w正転t = Rnd() > 0.5
		w旧新Ｒ = zz円軌道の半径を設定(200)
		w現在軌道円半径t = 移動体.軌道円半径 / w旧新Ｒ
        If w正転t Then
            w新中心軌道円距離 = 移動体.軌道円半径 + w旧新Ｒ
            移動体.現在の角速度 = -移動体.現在の角速度 * w現在軌道円半径t
        Else
            w新中心軌道円距離 = 移動体.軌道円半径 - w旧新Ｒ
            移動体.現在の角速度 = 移動体.現在の角速度 * w現在軌道円半径t
        End If

        移動体.軌道円中心X = 移動体.軌道円中心X + w新中心軌道円距離 * System.Math.Cos(移動体.現在の角ラジアン)
        移動体.軌道円中心Y = 移動体.軌道円中心Y - w新中心軌道円距離 * System.Math.Sin(移動体.現在の角ラジアン)
		移動体.軌道円半径 = System.Math.Abs(w旧新Ｒ)
        移動体.現在の角ラジアン = CSng(IIf(w正転t, 移動体.現在の角ラジアン + 3.14159, 移動体.現在の角ラジアン))
		' The new radius changes the allowed speed range, so it is recomputed and the scaled speed
		' is clamped to it.
		zz角速度ABS_MinMaxを設定(移動体.軌道円半径, 移動体.角速度ABSmin, 移動体.角速度ABSmax)
        zz現在の角速度MinMaxCheck(移動体)
        移動体.軌道角速度増減率 = zz角速度の増減率(移動体.軌道角速度増減率 < 0)
		移動体.次の軌道中心変更までの角ラジアンABS = zz次の軌道中心変更までの角ラジアンABSを設定(移動体.軌道円半径)
		
		Return True
	End Function
	'内箱反発が現れた場合利用する
	Friend Function aaAll_Set0_次の軌道中心変更までの角ラジアンABS() As Boolean
		Return zzAll_Set0_次の軌道中心変更までの角ラジアンABS
	End Function
	''' <summary>
	''' A zero budget goes to zero or below after the next step's decrement. Each card then picks a
	''' new orbit built from the current settings on its next successful step.
	''' </summary>
	Private Function zzAll_Set0_次の軌道中心変更までの角ラジアンABS() As Boolean
		Dim i As Integer
		
		For i = 1 To UBound(移動体群)
			移動体群(i).次の軌道中心変更までの角ラジアンABS = 0
		Next i
		Return True
	End Function
	
	''' <summary>
	''' The minimum makes the linear speed about 0.6 px per step times the two multipliers. For
	''' example, r=300 with both multipliers at 1 gives 0.002 rad, with a maximum of 0.006 rad.
	''' </summary>
	Private Function zz角速度ABS_MinMaxを設定(ByRef r軌道円半径 As Single, ByRef w角速度ABSmin As Single, ByRef w角速度ABSmax As Single) As Boolean
		w角速度ABSmin = 0.6 / r軌道円半径 * p移動スピード実効値 * p移動スピードCPU性能差の補正実効値
		w角速度ABSmax = w角速度ABSmin * 3
		Return True
	End Function
	'新しい軌道円の半径を返します
    Private Function zz円軌道の半径を設定(Optional ByRef 最小半径Pxl As Single = 200) As Single
        Return p移動曲線の半径実効値() * (最小半径Pxl + Rnd() * 0.1 * (五basCOMgame.ⅩRect幅(rc移動範囲) + 五basCOMgame.ⅩRect高(rc移動範囲)))
    End Function
	
	'角速度の増減率を返します
    Private Function zz角速度の増減率(ByRef 正の値にする As Boolean, Optional ByRef 最小増減率 As Single = 0.0001) As Single
        Dim r As Single
        r = 最小増減率 + Rnd() * 0.04
        Return CSng(IIf(正の値にする, r, -r))
    End Function
	'次の軌道中心変更までの角ラジアンABSを設定します
	Private Function zz次の軌道中心変更までの角ラジアンABSを設定(ByRef r軌道円半径 As Single) As Single
		' Budget is the rotation multiplier times 0.8 to 3.94 times 100, divided by the radius.
		' For example, r=200 at level 3 gives 0.4 to 1.97 rad, so larger circles turn through
		' smaller arcs.
		Return p移動曲線の回転角実効値() * (0.8 + Rnd() * 3.14) * 100 / r軌道円半径
	End Function
	''' <summary>
	''' Keeps the sign and forces the magnitude into [min, max]. A speed of exactly 0 takes the
	''' first branch and becomes −min.
	''' </summary>
	Private Function zz現在の角速度MinMaxCheck(ByRef 移動体 As 円弧移動カード) As Boolean
		If (移動体.現在の角速度 <= 0 And 移動体.現在の角速度 > -移動体.角速度ABSmin) Then
			移動体.現在の角速度 = -移動体.角速度ABSmin
		End If
		If (移動体.現在の角速度 >= 0 And 移動体.現在の角速度 < 移動体.角速度ABSmin) Then
			移動体.現在の角速度 = 移動体.角速度ABSmin
		End If
		If 移動体.現在の角速度 < -移動体.角速度ABSmax Then
			移動体.現在の角速度 = -移動体.角速度ABSmax
		End If
		If 移動体.現在の角速度 > 移動体.角速度ABSmax Then
			移動体.現在の角速度 = 移動体.角速度ABSmax
		End If
		Return True
	End Function
	''' <summary>
	''' The centre and the point keep the fractional shift, while the card rectangle moves by the
	''' shift rounded to an integer.
	''' </summary>
	Friend Function aa現在の位置データーを_X_方向にずらす(ByRef IDX As Integer, ByRef rShiftX As Single) As Boolean
		With 移動体群(IDX)
			ret = 五basCOMgame.OffsetRect(.rc移動体, CInt(rShiftX), 0)
			.軌道円中心X = .軌道円中心X + rShiftX
			.現在の点X = .現在の点X + rShiftX
		End With
		Return True
	End Function
	
	''' <summary>
	''' Advances one card by one step and returns True with old and new rounded positions and the
	''' card size. If the point is still on or past an edge after reflection, it returns False and
	''' leaves the outputs unset.
	''' </summary>
	Friend Function aa現在と前回の位置データー(ByRef IDX As Integer, ByRef wNewX As Integer, ByRef wNewY As Integer, ByRef wOldX As Integer, ByRef wOldY As Integer, Optional ByRef wWD As Integer = 0, Optional ByRef wHT As Integer = 0, Optional ByRef 内箱Left As Integer = 0, Optional ByRef 内箱Top As Integer = 0, Optional ByRef 内箱Width As Integer = 0, Optional ByRef 内箱Height As Integer = 0) As Boolean
		Dim b As Boolean ' Boolean型
		b = False
		
		Dim w幅 As Single
		Dim w高 As Single
		Dim w最大X As Single
		Dim w最大Y As Single
		Dim wErrCount As Integer
		Dim wErrLimit As Integer
		
		With 移動体群(IDX)
			w幅 = 五basCOMgame.ⅩRect幅(.rc移動体)
			w最大X = 五basCOMgame.ⅩRect幅(rc移動範囲) - w幅
			w高 = 五basCOMgame.ⅩRect高(.rc移動体)
			w最大Y = 五basCOMgame.ⅩRect高(rc移動範囲) - w高
			
			wErrCount = 0
			wErrLimit = 100
			' A reflection off the inner box replaces the outer-edge check for this step.
			If zz内箱との反射が実現した(移動体群(IDX), 内箱Left, 内箱Top, 内箱Width, 内箱Height) = False Then
				If (.現在の点X <= 0 Or .現在の点X >= w最大X) Then
					' The circle is mirrored across the horizontal line through the point, and the
					' angle becomes 2π − a. The point stays on the new circle while its X motion
					' reverses and its Y motion continues.
					.軌道円中心Y = .軌道円中心Y + 2 * (.現在の点Y - .軌道円中心Y)
					.現在の角ラジアン = CSng(一周ラジアン - .現在の角ラジアン)
FoundY:
                    .現在の点X = CSng(.軌道円中心X + .軌道円半径 * System.Math.Cos(.現在の角ラジアン))
                    ' If X is still out of bounds, the angle is advanced by the speed and X is
                    ' recomputed. This repeats at most 101 times in all; after that the loop gives
                    ' up and the check below fails.
                    If .現在の点X <= 0 Or .現在の点X >= w最大X Then
                        .現在の角ラジアン = .現在の角ラジアン + .現在の角速度
						wErrCount = wErrCount + 1
						If wErrCount <= wErrLimit Then
							GoTo FoundY
						End If
					End If
                ElseIf (.現在の点Y <= 0 Or .現在の点Y >= w最大Y) Then 
					.軌道円中心X = .軌道円中心X + 2 * (.現在の点X - .軌道円中心X)
					' 3π − a equals π − a. Together with mirroring the centre across the vertical
					' line through the point, this reverses the Y motion only. X is tested first,
					' so a card past a corner has its Y handled on the next call.
					.現在の角ラジアン = CSng(3 * 3.14159 - .現在の角ラジアン)
FoundSitaX: 
					'計算はされているのだが、通常とは逆向きのため'-'に注意
                    .現在の点Y = CSng(.軌道円中心Y - .軌道円半径 * System.Math.Sin(.現在の角ラジアン))
                    If .現在の点Y <= 0 Or .現在の点Y >= w最大Y Then
                        .現在の角ラジアン = .現在の角ラジアン + .現在の角速度
						wErrCount = wErrCount + 1
						If wErrCount <= wErrLimit Then
							GoTo FoundSitaX
						End If
					End If
				End If
			End If
			' The step is taken only when the point is strictly inside on both axes. The speed
			' change from the acceleration rate is applied and clamped before the angle moves.
			If .現在の点X > 0 And .現在の点Y > 0 And .現在の点X < w最大X And .現在の点Y < w最大Y Then
				.現在の角速度 = .現在の角速度 * (1 + .軌道角速度増減率)
				bol = zz現在の角速度MinMaxCheck(移動体群(IDX))
				.現在の角ラジアン = .現在の角ラジアン + .現在の角速度
				
				wOldX = CInt(.現在の点X)
				wOldY = CInt(.現在の点Y)
				'計算はされているのだが、通常方向と逆向き'-'に注意
				.現在の点X = CSng(.軌道円中心X + .軌道円半径 * System.Math.Cos(.現在の角ラジアン))
				.現在の点Y = CSng(.軌道円中心Y - .軌道円半径 * System.Math.Sin(.現在の角ラジアン))
				wNewX = CInt(.現在の点X)
				wNewY = CInt(.現在の点Y)
				
				wWD = CInt(w幅)
				wHT = CInt(w高)
				
				' When the budget is used up, the new orbit takes effect from the next call. The
				' position reported now still comes from the old circle.
				.次の軌道中心変更までの角ラジアンABS = .次の軌道中心変更までの角ラジアンABS - System.Math.Abs(.現在の角速度)
				If .次の軌道中心変更までの角ラジアンABS <= 0 Then
					b = zz次の円軌道と関連データーを作成(移動体群(IDX))
				Else
					
					b = True
				End If
			Else
				b = False
			End If
		End With
		Return b
	End Function
	
	''' <summary>
	''' Detects crossing of an inner-box face by comparing the current point with the point one
	''' speed-step ahead. Left and top faces are shifted by the card size so the whole card is
	''' tested. A crossing of a vertical face gets the same X reflection as the outer edge, and a
	''' crossing of a horizontal face gets the Y reflection. Returns True only if one reflection was
	''' applied.
	''' </summary>
	Private Function zz内箱との反射が実現した(ByRef dd As 円弧移動カード, ByRef 内箱Left As Integer, ByRef 内箱Top As Integer, ByRef 内箱Width As Integer, ByRef 内箱Height As Integer) As Boolean
		Dim f As Boolean ' Boolean型
		f = False
		
		Dim wWD As Single
		Dim wHT As Single
		Dim wNext現在の点X As Single
		Dim wNext現在の点Y As Single
		Dim w次点Ｘ As Single
		Dim w次点Ｙ As Single
		Dim w現在の点X As Single
		Dim w現在の点Y As Single
		Dim w内箱LEFT As Single
		Dim w内箱RIGHT As Single
		Dim w内箱Top As Single
		Dim w内箱Bottom As Single
		
		w内箱LEFT = 内箱Left
        w内箱RIGHT = 内箱Left + 内箱Width
		w内箱Top = 内箱Top
        w内箱Bottom = 内箱Top + 内箱Height
		
		If 内箱Width > 5 And 内箱Height > 5 Then
			With dd
				
				wWD = 五basCOMgame.ⅩRect幅(.rc移動体)
				wHT = 五basCOMgame.ⅩRect高(.rc移動体)
				w次点Ｘ = w内箱LEFT - wWD
				w次点Ｙ = w内箱Top - wHT
				
				w現在の点X = .現在の点X
				wNext現在の点X = CSng(.軌道円中心X + .軌道円半径 * System.Math.Cos(.現在の角ラジアン + .現在の角速度))
				w現在の点Y = .現在の点Y
				wNext現在の点Y = CSng(.軌道円中心Y - .軌道円半径 * System.Math.Sin(.現在の角ラジアン + .現在の角速度))
				
				' The Y overlap test mixes the current Y with the next Y. The X test requires the
				' card to cross the right face moving left, or the widened left face moving right.
				If (w現在の点Y >= w次点Ｙ And wNext現在の点Y <= w内箱Bottom) AndAlso ((wNext現在の点X <= w内箱RIGHT And w現在の点X >= w内箱RIGHT) Or (wNext現在の点X >= w次点Ｘ And w現在の点X <= w次点Ｘ)) Then
					.軌道円中心Y = .軌道円中心Y + 2 * (.現在の点Y - .軌道円中心Y)
					.現在の角ラジアン = CSng(一周ラジアン - .現在の角ラジアン)
					.現在の点X = CSng(.軌道円中心X + .軌道円半径 * System.Math.Cos(.現在の角ラジアン))
					f = True
				End If
				
				If f = False Then
					If (w現在の点X >= w次点Ｘ And wNext現在の点X <= w内箱RIGHT) AndAlso ((wNext現在の点Y <= w内箱Bottom And w現在の点Y >= w内箱Bottom) Or (wNext現在の点Y >= w次点Ｙ And w現在の点Y <= w次点Ｙ)) Then
						.軌道円中心X = .軌道円中心X + 2 * (.現在の点X - .軌道円中心X)
						.現在の角ラジアン = CSng(3 * 3.14159 - .現在の角ラジアン)
						.現在の点Y = CSng(.軌道円中心Y - .軌道円半径 * System.Math.Sin(.現在の角ラジアン))
						f = True
					End If
				End If
			End With
		End If
		Return f
	End Function
	
	''' <summary>
	''' When the card's rectangle at its current point overlaps the inner box, the card is pushed
	''' out across the thinner side of the overlap by the overlap plus 3 px. The centre, the point
	''' and the wRGN本体 region all move by the same amount. For example, an overlap 20 wide and 50
	''' tall starting at the box's left edge gives Xout = −23.
	''' </summary>
	Friend Function aaリサイズ時の内箱との接触調査と移動(ByRef IDX As Integer, ByRef 内箱RECT As 五basCOMgame.RECT, ByRef wRGN本体 As Integer) As Boolean
		Dim f As Boolean ' Boolean型
		f = False
		
		Dim wRECTnew As 五basCOMgame.RECT
		Dim wRECTnow As 五basCOMgame.RECT
		Dim Xout As Single
		Dim Yout As Single
		Dim wWD As Single
		Dim Wht As Single
		
		With 移動体群(IDX)
			wWD = 五basCOMgame.ⅩRect幅(.rc移動体)
			Wht = 五basCOMgame.ⅩRect高(.rc移動体)
			五basCOMgame.SetRect(wRECTnow, CInt(.現在の点X), CInt(.現在の点Y), CInt(.現在の点X + wWD), CInt(.現在の点Y + Wht))
			
			If 五basCOMgame.IntersectRect(wRECTnew, 内箱RECT, wRECTnow) Then
				Xout = 0
				Yout = 0
				
				wWD = 五basCOMgame.ⅩRect幅(wRECTnew)
				Wht = 五basCOMgame.ⅩRect高(wRECTnew)
				If Wht >= wWD Then
					Xout = wWD + 3
					If wRECTnew.lll = 内箱RECT.lll Then
						Xout = -Xout
					End If
				Else
					Yout = Wht + 3
					If wRECTnew.ttt = 内箱RECT.ttt Then
						Yout = -Yout
					End If
				End If
				
				.軌道円中心X = .軌道円中心X + Xout
				.軌道円中心Y = .軌道円中心Y + Yout
				.現在の点X = .現在の点X + Xout
				.現在の点Y = .現在の点Y + Yout
				
				五basCOMgame.OffsetRgn(wRGN本体, CInt(Xout), CInt(Yout))
				
				f = True
			Else
				f = False
			End If
		End With
		Return f
	End Function
	
    ''' <summary>
    ''' Starts with only the unused slot 0 and an empty area, so aa移動体をすべて作成 refuses to run until
    ''' the area is set. The speed multiplier starts at 1.
    ''' </summary>
    Public Sub New()
        ReDim 移動体群(0)
		五basCOMgame.SetRect(rc移動範囲, 0, 0, 0, 0)
		m移動実行中 = False
        pカードスピード倍数 = 1
    End Sub
	''' <summary>
	''' Selects the list entry at level − 1, bounded to the list's range. PropIndex outside 1 to 6
	''' or a missing box does nothing.
	''' </summary>
	Friend Sub pプロパ_1to5_共用_ListBoxに設定(ByRef box As ListBox, ByVal PropIndex As Integer)
		Dim i As Integer
		If box Is Nothing Or (PropIndex < 1 Or PropIndex > 6) Then
			Return
		End If
		
		i = CInt(pプロパ_1to5_共用_RW(PropIndex, 17310))
		box.SelectedIndex = 五basCOMgame.Ⅹ数値範囲Int(0, box.Items.Count - 1, CInt(i) - 1)
	End Sub
	
	''' <summary>
	''' The selected index + 1 is bounded to 1 to Count. With no selection, an index of −1 becomes
	''' 1, which is then stored as the level.
	''' </summary>
	Friend Sub pプロパ_1to5_共用_ListBoxから読出し(ByRef box As ListBox, ByVal PropIndex As Integer)
		Dim i As Integer
		If box Is Nothing Or (PropIndex < 1 Or PropIndex > 6) Then
			Return
		End If
		
		i = 五basCOMgame.Ⅹ数値範囲Int(1, box.Items.Count, box.SelectedIndex + 1)
		
		Call pプロパ_1to5_共用_RW(PropIndex, 17320, i)
	End Sub
	
	''' <summary>
	''' Holds one level per setting in per-instance statics. 17200 returns the ini key, 17300 resets
	''' the level to 3, 17305 returns "3", 17310 returns the level, 17320 and 17350 set it from s,
	''' 17330 loads it from the ini with s as the default, 17340 saves it, and 17370 returns the
	''' mapped multiplier. Commands that do not assign tmp return the level from before the command.
	''' </summary>
	Private Function pプロパ_1to5_共用_RW(ByRef タイプ As Integer, ByRef プロパコマンド As Integer, Optional ByRef s As String = "", Optional ByRef m1 As ToolStripMenuItem = Nothing, Optional ByRef m2 As ToolStripMenuItem = Nothing, Optional ByRef m3 As ToolStripMenuItem = Nothing, Optional ByRef m4 As ToolStripMenuItem = Nothing, Optional ByRef m5 As ToolStripMenuItem = Nothing) As String
		Static p_プロパタイトル(10) As String
		p_プロパタイトル(1) = "pRandModeカード枚数"
		p_プロパタイトル(2) = "pRandModeカードサイズ"
		p_プロパタイトル(3) = "pRandMode移動曲線の回転角"
		p_プロパタイトル(4) = "pRandMode移動曲線の半径"
		p_プロパタイトル(5) = "pRandMode移動スピード"
		p_プロパタイトル(6) = "pRandMode移動スピードCPU性能差の補正"
		Static p_プロパホールド(10) As Integer
		
        Dim jjjsng As Single
		Dim tmp as String
		Dim i As Integer
		Dim IDX As Integer
		Dim wChkIDX As Integer
		
		wChkIDX = CInt(五basCOMgame.Ⅹ数値範囲Int(1, 6, CInt(タイプ)))
		' The level is captured before the command runs so the mid-run block below can tell
		' whether it changed.
		i = CInt(p_プロパホールド(wChkIDX))
		tmp = CStr(i)
		
		Select Case プロパコマンド
			Case 17200 'ppIniファイルタイトル
				Select Case wChkIDX
					Case 1
                        Return p_プロパタイトル(1)
					Case 2
                        Return p_プロパタイトル(2)
					Case 3
                        Return p_プロパタイトル(3)
					Case 4
                        Return p_プロパタイトル(4)
                    Case 5
                        Return p_プロパタイトル(5)
					Case 6
                        Return p_プロパタイトル(6)
				End Select
				Return "**** ERROR in RandMode.pプロパ_1to5_共用_RW(gcoプロパ名)"
			
			Case 17300
				p_プロパホールド(wChkIDX) = 3
				zzメニュー操作SetChecked10(p_プロパホールド(wChkIDX), m1, m2, m3, m4, m5)
			
			Case 17305
				Return CStr(3)
			
			Case 17310
				tmp = CStr(p_プロパホールド(wChkIDX))
			
			Case 17320
                p_プロパホールド(wChkIDX) = 五basCOMgame.Ⅹ数値範囲Int(1, 5, CInt(Val(s)))
				zzメニュー操作SetChecked10(p_プロパホールド(wChkIDX), m1, m2, m3, m4, m5)
			
			Case 17340 'Iniファイル書込
                tmp = 五basCOMgame.ⅩIniデーター文_RW(17340, p_プロパタイトル(wChkIDX), CStr(p_プロパホールド(wChkIDX)))
			
			Case 17330 'Iniファイル読込
                p_プロパホールド(wChkIDX) = 五basCOMgame.Ⅹ数値範囲Int(1, 5, CInt(Val(五basCOMgame.ⅩIniデーター文_RW(17330, p_プロパタイトル(wChkIDX), s))))
				zzメニュー操作SetChecked10(p_プロパホールド(wChkIDX), m1, m2, m3, m4, m5)
			
			Case 17350
                p_プロパホールド(wChkIDX) = 五basCOMgame.Ⅹ数値範囲Int(1, 5, CInt(Val(s)))
				zzメニュー操作SetChecked10(p_プロパホールド(wChkIDX), m1, m2, m3, m4, m5)
			
			' Each setting has its own table of five multipliers. For example, count level 3 gives
			' 200 cards and size level 1 gives 0.7. Speed level 4 with a speed multiplier of 1.5
			' gives 2.1.
			Case 17370
                IDX = CInt(五basCOMgame.Ⅹ数値範囲Int(1, 5, CInt(p_プロパホールド(wChkIDX))))

				If wChkIDX = 1 Then
                    jjjsng = CSng(Choose(IDX, 50, 100, 200, 300, 400))
                ElseIf wChkIDX = 2 Then 
                    jjjsng = CSng(Choose(IDX, 0.7, 0.88, 1, 1.2, 1.5))
                ElseIf wChkIDX = 3 Then 
                    jjjsng = CSng(Choose(IDX, 0.5, 0.7, 1, 1.4, 2))
                ElseIf wChkIDX = 4 Then 
                    jjjsng = CSng(Choose(IDX, 0.25, 0.5, 1, 2, 4))
                ElseIf wChkIDX = 5 Then 
                    jjjsng = CSng(Choose(IDX, 0.5, 0.7, 1, 1.4, 2)) * pカードスピード倍数
                ElseIf wChkIDX = 6 Then 
                    jjjsng = CSng(Choose(IDX, 0.25, 0.5, 1, 2, 4))
				End If
                tmp = CStr(jjjsng)
				
		End Select
		'１－２と同じ
        If m移動実行中 Then
            If p_プロパホールド(wChkIDX) <> i And (プロパコマンド = 17320 Or プロパコマンド = 17350) Then
                If wChkIDX = 1 Then
                    m移動実行中のカード枚数変更 = True 'm移動実行中を内で利用する場合は通常変更不可となる、但し移動を一旦停止などの処理をすれば変更可能
                ElseIf wChkIDX = 2 Then 
                    Dim wスケール比 As Single = pゲームカードのサイズ実効値() / mOldカードサイズ実効値
                    Dim wNewrc移動範囲幅 As Integer = 五basCOMgame.ⅩRect幅(rc移動範囲)
                    Dim wNewrc移動範囲高 As Integer = 五basCOMgame.ⅩRect高(rc移動範囲)
                    For IDX = 1 To UBound(移動体群)
                        bol = zz移動体RECTのサイズ変更と軌道円中心XYの移動調整(移動体群(IDX), wスケール比, wスケール比, wNewrc移動範囲幅, wNewrc移動範囲高)
                    Next IDX
                    mOldカードサイズ実効値 = pゲームカードのサイズ実効値()
                    bol = zzAll_Set0_次の軌道中心変更までの角ラジアンABS()
                ElseIf wChkIDX = 3 Then 
                    bol = zzAll_Set0_次の軌道中心変更までの角ラジアンABS()
                ElseIf wChkIDX = 4 Then 
                    bol = zzAll_Set0_次の軌道中心変更までの角ラジアンABS()
                ElseIf wChkIDX = 5 Then 
                    bol = zzAll_Set0_次の軌道中心変更までの角ラジアンABS()
                ElseIf wChkIDX = 6 Then 
                    bol = zzAll_Set0_次の軌道中心変更までの角ラジアンABS()
                End If
            End If
        End If
		Return tmp
	End Function
	
    'カードの枚数を返します
	Friend Function pカード枚数実効値() As Integer
        Return CInt(Val(pカード枚数_RW(17370)))
    End Function
	''' <summary>
	''' Binds the card-count タイプ to the shared routine. The other _RW functions below do the same
	''' for their own constants.
	''' </summary>
	Friend Function pカード枚数_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "", Optional ByRef m1 As ToolStripMenuItem = Nothing, Optional ByRef m2 As ToolStripMenuItem = Nothing, Optional ByRef m3 As ToolStripMenuItem = Nothing, Optional ByRef m4 As ToolStripMenuItem = Nothing, Optional ByRef m5 As ToolStripMenuItem = Nothing) As String
		
		Return pプロパ_1to5_共用_RW(ppカード枚数, プロパコマンド, s, m1, m2, m3, m4, m5)
	End Function
	
    'ゲームカードサイズの実効値を返します
    Friend Function pゲームカードのサイズ実効値() As Single
		Return CSng(Val(pゲームカードのサイズ_RW(17370)))
    End Function
	Friend Function pゲームカードのサイズ_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "", Optional ByRef m1 As ToolStripMenuItem = Nothing, Optional ByRef m2 As ToolStripMenuItem = Nothing, Optional ByRef m3 As ToolStripMenuItem = Nothing, Optional ByRef m4 As ToolStripMenuItem = Nothing, Optional ByRef m5 As ToolStripMenuItem = Nothing) As String
		
		Return pプロパ_1to5_共用_RW(ppカードサイズ, プロパコマンド, s, m1, m2, m3, m4, m5)
	End Function
	
    '移動曲線の回転角の実効値を返します
    Friend Function p移動曲線の回転角実効値() As Single
		Return CSng(Val(p移動曲線の回転角_RW(17370)))
    End Function
	Friend Function p移動曲線の回転角_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "", Optional ByRef m1 As ToolStripMenuItem = Nothing, Optional ByRef m2 As ToolStripMenuItem = Nothing, Optional ByRef m3 As ToolStripMenuItem = Nothing, Optional ByRef m4 As ToolStripMenuItem = Nothing, Optional ByRef m5 As ToolStripMenuItem = Nothing) As String
		Return pプロパ_1to5_共用_RW(pp移動曲線の回転角, プロパコマンド, s, m1, m2, m3, m4, m5)
	End Function
	
    '移動曲線の半径の実効値を返します
    Friend Function p移動曲線の半径実効値() As Single
		Return CSng(Val(p移動曲線の半径_RW(17370)))
    End Function
	Friend Function p移動曲線の半径_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "", Optional ByRef m1 As ToolStripMenuItem = Nothing, Optional ByRef m2 As ToolStripMenuItem = Nothing, Optional ByRef m3 As ToolStripMenuItem = Nothing, Optional ByRef m4 As ToolStripMenuItem = Nothing, Optional ByRef m5 As ToolStripMenuItem = Nothing) As String
		Return pプロパ_1to5_共用_RW(pp移動曲線の半径, プロパコマンド, s, m1, m2, m3, m4, m5)
	End Function
	
    '移動スピードの実効値を返します
    Friend Function p移動スピード実効値() As Single
		Return CSng(Val(p移動スピード_RW(17370)))
    End Function
	Friend Function p移動スピード_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "", Optional ByRef m1 As ToolStripMenuItem = Nothing, Optional ByRef m2 As ToolStripMenuItem = Nothing, Optional ByRef m3 As ToolStripMenuItem = Nothing, Optional ByRef m4 As ToolStripMenuItem = Nothing, Optional ByRef m5 As ToolStripMenuItem = Nothing) As String
		Return pプロパ_1to5_共用_RW(pp移動スピード, プロパコマンド, s, m1, m2, m3, m4, m5)
	End Function
	
	'移動スピードCPU性能差の補正の実効値を返します
	Friend Function p移動スピードCPU性能差の補正実効値() As Single
		Return CSng(Val(p移動スピードCPU性能差の補正_RW(17370)))
	End Function
	Friend Function p移動スピードCPU性能差の補正_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "", Optional ByRef m1 As ToolStripMenuItem = Nothing, Optional ByRef m2 As ToolStripMenuItem = Nothing, Optional ByRef m3 As ToolStripMenuItem = Nothing, Optional ByRef m4 As ToolStripMenuItem = Nothing, Optional ByRef m5 As ToolStripMenuItem = Nothing) As String
		Return pプロパ_1to5_共用_RW(pp移動スピードCPU性能差の補正, プロパコマンド, s, m1, m2, m3, m4, m5)
	End Function
	''' <summary>
	''' Ticks only the item whose position equals chkIDX and clears the others, stopping at the
	''' first missing item. Returns False only when m1 is missing. For example, level 3 with five
	''' items ticks m3 alone.
	''' </summary>
	Public Function zzメニュー操作SetChecked10(ByRef chkIDX As Integer, ByRef m1 As ToolStripMenuItem, Optional ByRef m2 As ToolStripMenuItem = Nothing, Optional ByRef m3 As ToolStripMenuItem = Nothing, Optional ByRef m4 As ToolStripMenuItem = Nothing, Optional ByRef m5 As ToolStripMenuItem = Nothing, Optional ByRef m6 As ToolStripMenuItem = Nothing, Optional ByRef m7 As ToolStripMenuItem = Nothing, Optional ByRef m8 As ToolStripMenuItem = Nothing, Optional ByRef m9 As ToolStripMenuItem = Nothing, Optional ByRef m10 As ToolStripMenuItem = Nothing) As Boolean
		If m1 Is Nothing Then
			Return False
		End If
		m1.Checked = (chkIDX = 1)
		If m2 Is Nothing Then
			Return True
		End If
		m2.Checked = (chkIDX = 2)
		If m3 Is Nothing Then
			Return True
		End If
		m3.Checked = (chkIDX = 3)
		If m4 Is Nothing Then
			Return True
		End If
		m4.Checked = (chkIDX = 4)
		If m5 Is Nothing Then
			Return True
		End If
		m5.Checked = (chkIDX = 5)
		
		If m6 Is Nothing Then
			Return True
		End If
		m6.Checked = (chkIDX = 6)
		If m7 Is Nothing Then
			Return True
		End If
		m7.Checked = (chkIDX = 7)
		If m8 Is Nothing Then
			Return True
		End If
		m8.Checked = (chkIDX = 8)
		If m9 Is Nothing Then
			Return True
		End If
		m9.Checked = (chkIDX = 9)
		If m10 Is Nothing Then
			Return True
		End If
		m10.Checked = (chkIDX = 10)
		Return True
	End Function
	
End Class
