''' <summary>
''' Pans a copy rectangle back and forth over a source image and pulses its zoom, driving the
''' on-screen motion from a set of stored settings. aa描画の移動ループ calls aa描画の移動一ステップ over and over
''' until DoLoopStop is set. Each step asks gAppEventMaker for the source rectangle and screen size
''' whenever DoModeCahnge is set, then recomputes the copy and travel extents. It then advances
''' cosine, sine and zoom angles and hands the resulting destination rectangle back through
''' gAppEventMaker. Each setting lives in a Static local of its own _RW function, which dispatches
''' on an integer command to reset, read, clamp and store, build or parse INI lines, fill a ListBox,
''' or map the stored level to a factor.
''' </summary>
Public Class 五clsユラユラ

    ''' <summary>
    ''' Angles wrap to 0 once they reach this value, and a zero angle is what makes the step pick a
    ''' fresh random angular speed for that axis.
    ''' </summary>
    Private Const 一周ラジアン As Double = 2 * 3.141592653
    ''' <summary>
    ''' DoLoopStop ends the loop after the current pass; the step clears it on every call, so only
    ''' code run during DoEvents or the size-data event can set it again. OnLooping blocks a second
    ''' loop from starting while one is running.
    ''' </summary>
    Public DoLoopStop, OnLooping As Boolean
    ''' <summary>
    ''' While True, the next step re-queries the source and screen sizes and recomputes every
    ''' extent; setting changes, a resized client area and the first call set it.
    ''' </summary>
    Private DoModeCahnge As Boolean
    Public Event p画像をトリミングするchg(ByRef プロパコマンド As Integer, ByRef v As Boolean)
    ''' <summary>
    ''' Each change event passes the command that caused the change and the new level.
    ''' </summary>
    Public Event p画像のズーム比率chg(ByRef プロパコマンド As Integer, ByRef v As Integer)
    Public Event p画像の移動比率chg(ByRef プロパコマンド As Integer, ByRef v As Integer)
    Public Event p画像の移動モードchg(ByRef プロパコマンド As Integer, ByRef v As Integer)
    Public Event p画像の変化スピードchg(ByRef プロパコマンド As Integer, ByRef v As Integer)
    Public Event p画像の自動モード変更の間隔chg(ByRef プロパコマンド As Integer, ByRef v As Integer)

    ''' <summary>
    ''' Raised through command 4569821, with the Boolean carried in the string parameter and read
    ''' back with CBool.
    ''' </summary>
    Public Event p画像の移動モードMenuAllVisibleONOFF(ByRef v As Boolean)
    Public Event p画像の変化スピードMenuAllVisibleONOFF(ByRef v As Boolean)
    Public Event p画像の自動モード変更の間隔MenuAllVisibleONOFF(ByRef v As Boolean)

    ''' <summary>
    ''' Copied from the global gAppEventMaker in New; the step itself calls the global directly.
    ''' </summary>
    Private WithEvents イベントgAppEventMaker As 五clsEventMaker

    ''' <summary>
    ''' Starts idle with a stop already requested, so a loop whose first step exits early runs only
    ''' one pass.
    ''' </summary>
    Public Sub New()
        OnLooping = False
        DoLoopStop = True
        イベントgAppEventMaker = gAppEventMaker
    End Sub
    ''' <summary>
    ''' Only raises the flag; the recompute happens on the next step.
    ''' </summary>
    Friend Function aaサイズ再設定() As Boolean
        DoModeCahnge = True
    End Function
    ''' <summary>
    ''' Levels 1 of zoom and travel both map to 0 percent, so in that state nothing moves and the
    ''' loop sleeps 500 ms per pass instead of DefSleepTime.
    ''' </summary>
    Friend Function aa画像は静止モード() As Boolean
        Return p画像のズーム比率 = 1 And p画像の移動比率 = 1 And Not DoModeCahnge
    End Function
    ''' <summary>
    ''' The Static 描画処理中 is True only while DoEvents runs, so any reentrant call triggered by
    ''' messages pumped there returns at once instead of nesting a second loop.
    ''' </summary>
    Friend Function aa描画の移動ループ(ByRef rForm As System.Windows.Forms.Form, ByRef DefSleepTime As Integer) As Boolean
        Static 描画処理中 As Boolean
        If 描画処理中 Then Exit Function
        If OnLooping Then Exit Function
        Dim 最初の呼び出し As Boolean
        最初の呼び出し = True
        Do
            aa描画の移動一ステップ(最初の呼び出し, rForm)
            最初の呼び出し = False
            ' IIf evaluates both branches, but only the chosen delay is used.
            Sleep(IIf(aa画像は静止モード(), 500, DefSleepTime))
            描画処理中 = True 'Do While 中に極端に描画メソッドは多く実行されるから、弾く
            System.Windows.Forms.Application.DoEvents()
            描画処理中 = False
            ' For example, if the form is minimized on the very first pass, the step returns
            ' before clearing DoLoopStop, which is still True from New, so the loop exits here.
            If DoLoopStop Then Exit Do
            OnLooping = True
        Loop
        ' Restores the idle state so a later call can start a new loop.
        DoLoopStop = True
        OnLooping = False
    End Function
    ''' <summary>
    ''' All geometry and angles are Static, so positions carry on smoothly between calls and extents
    ''' are reused until DoModeCahnge forces a recompute.
    ''' </summary>
    Friend Function aa描画の移動一ステップ(ByRef ループの最初の呼び出し As Boolean, ByRef rForm As System.Windows.Forms.Form) As Boolean
        Static 前回画面幅, 前回画面高さ As Integer, 開始時刻 As Date, ステップ数 As Integer
        Static 縦角度, 前回ズーム角度, 前回横角度, 前回縦角度, 横角度, ズーム角度, 縦角速度, ズーム角速度基準, 横角速度基準, 縦角速度基準,
                横角速度, ズーム角速度, 横余白, 横コピー幅, 横移動幅, 縦移動幅, 縦コピー高さ, 縦余白, 出力X, 出力幅,
                横位置, 縦位置, 出力高さ, 出力Y, 横ズーム差, ズーム量, 縦中心, 縦振幅, 横振幅, 横中心,
                変化量, ズーム係数, 縦ズーム差, 画面幅, 元画像幅, 元画像X, 元画像Y, 元画像高さ, 画面高さ As Single
        ' Returns before touching any flag, so a minimized window neither moves the image nor
        ' clears DoLoopStop.
        If rForm.WindowState = System.Windows.Forms.FormWindowState.Minimized Then Exit Function
        Dim 元サイズ比率 As Single
        ' 横角速度 is 0 only before the first reset, so this also runs if the step is reached without
        ' the first-call flag; base speeds are radians per unit of change amount.
        If ループの最初の呼び出し Or 横角速度 = 0 Then
            Ⅹタイム_経過時間_秒数(0, 開始時刻)
            ステップ数 = 0
            横角速度基準 = 0.002
            縦角速度基準 = 0.004
            ズーム角速度基準 = 0.001
            横角速度 = 横角速度基準
            縦角速度 = 縦角速度基準
            ズーム角速度 = ズーム角速度基準
            ' Forces the size query below on the first step.
            DoModeCahnge = True
        End If
        OnLooping = True
        DoLoopStop = False
        ' On later steps any change in client width or height triggers a recompute.
        If DoModeCahnge = False Then
            DoModeCahnge = Not (前回画面幅 = rForm.ClientSize.Width And 前回画面高さ = rForm.ClientSize.Height)
        End If
        前回画面幅 = rForm.ClientSize.Width
        前回画面高さ = rForm.ClientSize.Height

        ' The request fills the source rectangle and screen size through ByRef arguments and may
        ' also set DoLoopStop.
        If DoModeCahnge Then
            '「画面クライアントサイズ」
            gggbol = gAppEventMaker.MakeEventユラユラサイズ再設定データー求む(DoLoopStop, _
                        元画像X, 元画像Y, _
                        元画像幅, 元画像高さ, _
                        画面幅, 画面高さ)
            ' These exits leave DoModeCahnge True, so the next step asks for the data again.
            If DoLoopStop Then Exit Function
            If 元画像X < 0 Or 元画像Y < 0 Then Exit Function
            If 元画像幅 <= 0 Or 元画像高さ <= 0 Then Exit Function
            If 画面幅 <= 0 Or 画面高さ <= 0 Then Exit Function
            元サイズ比率 = 元画像幅 / 元画像高さ

            '対象サイズ達
            Dim 対象ズーム比率 As Single, 対象スクリーン横 As Single, 対象スクリーン縦 As Single,
                    対象スクリーン比率 As Single
            対象スクリーン横 = 画面幅
            対象スクリーン縦 = 画面高さ
            横余白 = 0
            縦余白 = 0

            ' Fits the image aspect inside the screen with margins; e.g. screen 800x600 and image
            ' 1000x500 (ratio 2): 800/600 < 2, so the target becomes 800x400 with a vertical
            ' margin of (600-400)/2 = 100.
            If 画面幅 / 画面高さ < 元サイズ比率 Then
                対象スクリーン縦 = 画面幅 / (元サイズ比率)
                縦余白 = (画面高さ - 対象スクリーン縦) / 2
            Else
                対象スクリーン横 = 画面高さ * (元サイズ比率)
                横余白 = (画面幅 - 対象スクリーン横) / 2

            End If
            対象ズーム比率 = p画像の移動比率_CurValue() / 100
            対象スクリーン比率 = 対象スクリーン横 / 対象スクリーン縦


            ' Whichever branch runs, the copy rectangle keeps the image aspect and travel is the
            ' target size minus the copy; e.g. travel ratio 0.12 on 800x400 via the Else branch
            ' gives vertical travel 48, copy 704x352 and horizontal travel 96.
            If 元サイズ比率 > 対象スクリーン比率 Then
                横移動幅 = 対象スクリーン横 * 対象ズーム比率
                横コピー幅 = 対象スクリーン横 - 横移動幅
                縦コピー高さ = 横コピー幅 / 元サイズ比率
                縦移動幅 = 対象スクリーン縦 - 縦コピー高さ
            Else
                縦移動幅 = 対象スクリーン縦 * 対象ズーム比率
                縦コピー高さ = 対象スクリーン縦 - 縦移動幅
                横コピー幅 = 縦コピー高さ * 元サイズ比率
                横移動幅 = 対象スクリーン横 - 横コピー幅
            End If

            ' Cleared only after every size check passed.
            DoModeCahnge = False
        End If

        ' A zero angle means a fresh cycle, so each cycle gets a speed between 0.5 and 1.5 times
        ' the base.
        If 横角度 = 0 Then 横角速度 = 横角速度基準 * (0.5 + Rnd())
        If 縦角度 = 0 Then 縦角速度 = 縦角速度基準 * (0.5 + Rnd())
        If ズーム角度 = 0 Then ズーム角速度 = ズーム角速度基準 * (0.5 + Rnd())
        前回横角度 = 横角度
        前回縦角度 = 縦角度
        前回ズーム角度 = ズーム角度


        変化量 = p画像の変化スピード_CurValue() * p画像の変化スピード特別倍数_ウインドウサイズによる変換済み()
        横中心 = 横移動幅 / 2
        横振幅 = 横中心
        横角度 = 横角度 + 横角速度 * 変化量
        横位置 = 横中心 + 横振幅 * Math.Cos(横角度) + 横余白
        縦中心 = 縦移動幅 / 2
        縦振幅 = 縦中心
        縦角度 = 縦角度 + 縦角速度 * 変化量
        縦位置 = 縦中心 + 縦振幅 * Math.Sin(縦角度) + 縦余白
        ' Each position is margin plus half the travel plus half the travel times cos or sin, so
        ' it sweeps from margin to margin plus travel; travel 96 gives x from 0 to 96.
        If 横角度 >= 一周ラジアン Then 横角度 = 0
        If 縦角度 >= 一周ラジアン Then 縦角度 = 0
        ' Mode 1 pins the vertical position to its center, so only horizontal motion remains; mode
        ' 2 pins the horizontal position; any other mode keeps both.
        Select Case p画像の移動モード
            Case 1
                縦位置 = 縦余白 + 縦中心
            Case 2
                横位置 = 横余白 + 横中心
            Case Else 'ダブルユラユラ
        End Select
        ズーム量 = (p画像のズーム比率_CurValue() / 100)
        ' Zoom level 1 maps to 0 percent, so the copy rectangle is used as is and the zoom angle
        ' does not advance.
        If ズーム量 = 0 Then
            出力幅 = 横コピー幅
            出力高さ = 縦コピー高さ
            出力X = 横位置
            出力Y = 縦位置
        Else
            ズーム角度 = ズーム角度 + ズーム角速度 * 変化量
            ' The factor (1+sin)/2 runs 0..1 and the percent is halved, then trimmed equally from
            ' each side; e.g. 40% at peak gives 0.2, so width 704 loses 140.8 per side to 422.4
            ' and x shifts by 140.8.
            If ズーム角度 >= 一周ラジアン Then ズーム角度 = 0
            ズーム係数 = (1 + Math.Sin(ズーム角度)) / 2
            ズーム量 = (ズーム量 * ズーム係数) / 2
            横ズーム差 = 横コピー幅 * ズーム量
            出力幅 = 横コピー幅 - 横ズーム差 - 横ズーム差
            出力X = 横位置 + 横ズーム差
            縦ズーム差 = 縦コピー高さ * ズーム量
            出力高さ = 縦コピー高さ - 縦ズーム差 - 縦ズーム差
            出力Y = 縦位置 + 縦ズーム差
        End If
        ' Sends the source rectangle and the computed destination rectangle out; True is returned
        ' only on reaching this point.
        gggbol = gAppEventMaker.MakeEventユラユラ移動コピー用データーができました(元画像X, 元画像Y, 元画像幅, 元画像高さ, _
                    出力X, 出力Y, 出力幅, 出力高さ)
        Return True
    End Function
    ''' <summary>
    ''' Movement-mode menus show only when travel is above level 1; speed and interval menus show
    ''' unless both travel and zoom are at level 1. Each Boolean goes through the string parameter.
    ''' </summary>
    Private Function zz移動比率_ズーム比率_の変更による_メニューVisible_変更() As Boolean
        p画像の移動モード_RW(4569821, (Not (p画像の移動比率 = 1)))
        p画像の変化スピード_RW(4569821, (Not (p画像の移動比率 = 1 And p画像のズーム比率 = 1)))
        p画像の自動モード変更の間隔_RW(4569821, (Not (p画像の移動比率 = 1 And p画像のズーム比率 = 1)))
        Return True
    End Function
    ''' <summary>
    ''' The bonus widens the raw range (上 + bonus)*Rnd() before Ⅹ数値範囲Int gets it with min and 上; a
    ''' result equal to the current value is moved to the next one, wrapping past 上 to min, e.g. min
    ''' 1, 上 3, current 3 gives 1.
    ''' </summary>
    Private Function zzNextRndm(ByRef min As Integer, ByRef 上 As Integer, ByRef 値 As Integer, Optional ByRef 最大の値が出るチャンスを増やすための加算値 As Single = 0) As Integer
        Randomize()
        zzNextRndm = Ⅹ数値範囲Int(min, 上, (上 + 最大の値が出るチャンスを増やすための加算値) * Rnd())
        If zzNextRndm = 値 Then
            zzNextRndm = zzNextRndm + 1
            zzNextRndm = IIf(zzNextRndm > 上, min, zzNextRndm)
        End If
    End Function
    ''' <summary>
    ''' 17300 resets all six settings to defaults, 17330 loads them from the array, and 17340 writes
    ''' them into it starting after CurIDX.
    ''' </summary>
    Friend Function aaプロパティ初期化_INI読出し書込みsub(ByRef プロパコマンド As Integer, ByRef ini配列() As String, ByRef CurIDX As Integer) As Boolean
        Dim 配列数 As Integer
        配列数 = UBound(ini配列)
        ' Written both before and after the six setting lines as a block marker.
        Const Top1 As String = "*********************ユラユラデーター*********************"
        Dim s1 As String
        Select Case プロパコマンド
            Case 17300
                p画像のズーム比率_RW(プロパコマンド)
                p画像の移動比率_RW(プロパコマンド)
                p画像の移動モード_RW(プロパコマンド)
                p画像の変化スピード_RW(プロパコマンド)
                p画像の自動モード変更の間隔_RW(プロパコマンド)
                p画像の変化スピード特別倍数_RW(プロパコマンド)
            Case 17330
                Dim p画像のズーム比率cap, p画像の移動比率cap, p画像の移動モードcap, p画像の変化スピードcap, p画像の自動モード変更の間隔cap, p画像の変化スピード特別倍数cap As String
                p画像のズーム比率cap = p画像のズーム比率_RW(17200) & "="
                p画像の移動比率cap = p画像の移動比率_RW(17200) & "="
                p画像の移動モードcap = p画像の移動モード_RW(17200) & "="
                p画像の変化スピードcap = p画像の変化スピード_RW(17200) & "="
                p画像の自動モード変更の間隔cap = p画像の自動モード変更の間隔_RW(17200) & "="
                p画像の変化スピード特別倍数cap = p画像の変化スピード特別倍数_RW(17200) & "="
                ' Index 0 is skipped. The appended "=" keeps p画像の変化スピード= from matching lines for
                ' p画像の変化スピード特別倍数, and InStr = 1 requires the name at the start of the line.
                For CurIDX = 1 To UBound(ini配列)
                    s1 = ini配列(CurIDX)
                    If InStr(s1, p画像のズーム比率cap) = 1 Then
                        p画像のズーム比率_RW(プロパコマンド, s1)
                    ElseIf InStr(s1, p画像の移動比率cap) = 1 Then
                        p画像の移動比率_RW(プロパコマンド, s1)
                    ElseIf InStr(s1, p画像の移動モードcap) = 1 Then
                        p画像の移動モード_RW(プロパコマンド, s1)
                    ElseIf InStr(s1, p画像の変化スピードcap) = 1 Then
                        p画像の変化スピード_RW(プロパコマンド, s1)
                    ElseIf InStr(s1, p画像の自動モード変更の間隔cap) = 1 Then
                        p画像の自動モード変更の間隔_RW(プロパコマンド, s1)
                    ElseIf InStr(s1, p画像の変化スピード特別倍数cap) = 1 Then
                        p画像の変化スピード特別倍数_RW(プロパコマンド, s1)
                    End If
                Next
            Case 17340
                ' CurIDX is incremented before each write; the function returns True as soon as
                ' the array runs out of slots.
                CurIDX = CurIDX + 1
                If CurIDX <= 配列数 Then ini配列(CurIDX) = Top1 Else Return True
                CurIDX = CurIDX + 1
                If CurIDX <= 配列数 Then ini配列(CurIDX) = p画像のズーム比率_RW(プロパコマンド) Else Return True
                CurIDX = CurIDX + 1
                If CurIDX <= 配列数 Then ini配列(CurIDX) = p画像の移動比率_RW(プロパコマンド) Else Return True
                CurIDX = CurIDX + 1
                If CurIDX <= 配列数 Then ini配列(CurIDX) = p画像の移動モード_RW(プロパコマンド) Else Return True
                CurIDX = CurIDX + 1
                If CurIDX <= 配列数 Then ini配列(CurIDX) = p画像の変化スピード_RW(プロパコマンド) Else Return True
                CurIDX = CurIDX + 1
                If CurIDX <= 配列数 Then ini配列(CurIDX) = p画像の自動モード変更の間隔_RW(プロパコマンド) Else Return True
                CurIDX = CurIDX + 1
                If CurIDX <= 配列数 Then ini配列(CurIDX) = p画像の変化スピード特別倍数_RW(プロパコマンド) Else Return True
                CurIDX = CurIDX + 1
                If CurIDX <= 配列数 Then ini配列(CurIDX) = Top1 Else Return True
        End Select
    End Function
    Friend Function p画像のズーム比率_ListBox初期化(ByRef lst As System.Windows.Forms.ListBox) As Integer
        Return p画像のズーム比率_RW(17600, , lst)
    End Function
    ''' <summary>
    ''' Stored levels run 1..6, list indexes 0..5.
    ''' </summary>
    Friend Property p画像のズーム比率_ListIndex_0_5() As Integer
        Get
            Return CInt(p画像のズーム比率_RW(17310)) - 1
        End Get
        Set(ByVal Value As Integer)
            p画像のズーム比率_RW(17320, Value + 1)
        End Set
    End Property

    Friend Property p画像のズーム比率() As Integer
        Get
            Return p画像のズーム比率_RW(17310)
        End Get
        Set(ByVal Value As Integer)
            p画像のズーム比率_RW(17320, Value)
        End Set
    End Property
    ''' <summary>
    ''' The Short index reaches the string parameter and is parsed back by Val.
    ''' </summary>
    Friend Function p画像のズーム比率Do_Click(ByRef Index As Short) As String
        Return p画像のズーム比率_RW(17350, Index)
    End Function

    Private Function p画像のズーム比率_NextRndm() As Integer
        Return p画像のズーム比率_RW(1111273)
    End Function
    Private Function p画像のズーム比率_CurValue() As Integer
        Return p画像のズーム比率_RW(6987452)
    End Function

    ''' <summary>
    ''' The Static 値 is 0 until a reset or write. 古い値 is captured before dispatch, so the event
    ''' block below can detect a real change.
    ''' </summary>
    Friend Function p画像のズーム比率_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "", Optional ByRef lst As System.Windows.Forms.ListBox = Nothing) As String
        Static 値 As Integer
        Dim 古い値 As Integer
        Dim 変更イベントを呼ぶ As Boolean
        Dim 配置idx As Integer
        古い値 = 値
        Select Case プロパコマンド
            Case 17600
                ' Labels are in level order 1..6, matching list indexes 0..5.
                Static zzListメニューA As String() = New String() {"なし", "小さい", "すこし小さい", "ふつう", "すこし大きい", "大きい"}
                Return Ⅹリストボックスにリストをセット_Ret_Cstr_CurListIndex(lst, zzListメニューA, p画像のズーム比率_ListIndex_0_5)
            Case 17200
                Return "p画像のズーム比率"
            Case 17300
                値 = 4
                変更イベントを呼ぶ = True
            Case 17305
                Return 4
            Case 17310
                Return 値
            ' Every write is clamped to 1..6 through Ⅹ数値範囲Int.
            Case 17320, 17350
                値 = Ⅹ数値範囲Int(1, 6, Val(s))
                変更イベントを呼ぶ = True
            Case 17340
                Return ⅩIniデーター文_RW(17340, "p画像のズーム比率", 値)
            Case 17330
                値 = Ⅹ数値範囲Int(1, 6, ⅩIniデーター文_RW(17330, , s))
                変更イベントを呼ぶ = True
            ' Maps the level to a zoom percent: 1→0, 2→20, 3→30, 4→40, 5→50, 6→60; the step
            ' divides it by 100.
            Case 6987452
                Select Case 値
                    Case 1
                        配置idx = 0
                    Case 2
                        配置idx = 20
                    Case 3
                        配置idx = 30
                    Case 5
                        配置idx = 50
                    Case 6
                        配置idx = 60
                    Case Else
                        配置idx = 40
                End Select
                Return 配置idx
            Case 1111273
                Return zzNextRndm(2, 6, 値)
        End Select
        ' Only a real change raises the event, refreshes menu visibility and forces a geometry
        ' recompute.
        If 変更イベントを呼ぶ Then
            変更イベントを呼ぶ = False
            If 古い値 <> 値 Then
                RaiseEvent p画像のズーム比率chg(プロパコマンド, 値)
                gggbol = zz移動比率_ズーム比率_の変更による_メニューVisible_変更()
                DoModeCahnge = True
            End If
        End If
        Return 値
    End Function
    Friend Function p画像の移動比率_ListBox初期化(ByRef lst As System.Windows.Forms.ListBox) As Integer
        Return p画像の移動比率_RW(17600, , lst)
    End Function
    Friend Property p画像の移動比率_ListIndex_0_5() As Integer
        Get
            Return CInt(p画像の移動比率_RW(17310)) - 1
        End Get
        Set(ByVal Value As Integer)
            p画像の移動比率_RW(17320, Value + 1)
        End Set
    End Property
    Friend Property p画像の移動比率() As Integer
        Get
            Return p画像の移動比率_RW(17310)
        End Get
        Set(ByVal Value As Integer)
            p画像の移動比率_RW(17320, Value)
        End Set
    End Property
    Friend Function p画像の移動比率Do_Click(ByRef Index As Short) As String
        Return p画像の移動比率_RW(17350, Index)
    End Function

    Private Function p画像の移動比率_NextRndm() As Integer
        Return p画像の移動比率_RW(1111273)
    End Function
    Private Function p画像の移動比率_CurValue() As Integer
        Return p画像の移動比率_RW(6987452)
    End Function

    Friend Function p画像の移動比率_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "", Optional ByRef lst As System.Windows.Forms.ListBox = Nothing) As String
        Static 値 As Integer
        Dim 古い値 As Integer
        Dim 変更イベントを呼ぶ As Boolean
        Dim 配置idx As Integer
        古い値 = 値
        Select Case プロパコマンド
            Case 17600
                Static zzListメニューA As String() = New String() {"なし", "小さい", "すこし小さい", "ふつう", "すこし大きい", "大きい"}
                Return Ⅹリストボックスにリストをセット_Ret_Cstr_CurListIndex(lst, zzListメニューA, p画像の移動比率_ListIndex_0_5)
            Case 17200
                Return "p画像の移動比率"
            Case 17300
                値 = 4
                変更イベントを呼ぶ = True
            Case 17305
                Return 4
            Case 17310
                Return 値
            Case 17320, 17350
                値 = Ⅹ数値範囲Int(1, 6, Val(s))
                変更イベントを呼ぶ = True
            Case 17340
                Return ⅩIniデーター文_RW(17340, "p画像の移動比率", 値)
            Case 17330
                値 = Ⅹ数値範囲Int(1, 6, ⅩIniデーター文_RW(17330, , s))
                変更イベントを呼ぶ = True
            ' Maps the level to a travel percent: 1→0, 2→5, 3→8, 4→12, 5→20, 6→30; level 4 gives
            ' the 0.12 used in the step.
            Case 6987452
                Select Case 値
                    Case 1
                        配置idx = 0
                    Case 2
                        配置idx = 5
                    Case 3
                        配置idx = 8
                    Case 5
                        配置idx = 20
                    Case 6
                        配置idx = 30
                    Case Else
                        配置idx = 12
                End Select
                Return 配置idx
            Case 1111273
                Return zzNextRndm(2, 6, 値)
        End Select
        If 変更イベントを呼ぶ Then
            変更イベントを呼ぶ = False
            If 古い値 <> 値 Then
                RaiseEvent p画像の移動比率chg(プロパコマンド, 値)
                gggbol = zz移動比率_ズーム比率_の変更による_メニューVisible_変更()
                DoModeCahnge = True
            End If
        End If
        Return 値
    End Function
    Friend Function p画像の移動モード_ListBox初期化(ByRef lst As System.Windows.Forms.ListBox) As Integer
        Return p画像の移動モード_RW(17600, , lst)
    End Function
    Friend Property p画像の移動モード_ListIndex_0_2() As Integer
        Get
            Return p画像の移動モード_RW(17310) - 1
        End Get
        Set(ByVal Value As Integer)
            p画像の移動モード_RW(17320, Value + 1)
        End Set
    End Property
    Friend Property p画像の移動モード() As Integer
        Get
            Return p画像の移動モード_RW(17310)
        End Get
        Set(ByVal Value As Integer)
            p画像の移動モード_RW(17320, Value)
        End Set
    End Property
    Friend Function p画像の移動モードDo_Click(ByRef Index As Short) As String
        Return p画像の移動モード_RW(17350, Index)
    End Function
    Private Function p画像の移動モード_NextRndm() As Integer
        Return p画像の移動モード_RW(1111273)
    End Function
    Friend Function p画像の移動モード_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "", Optional ByRef lst As System.Windows.Forms.ListBox = Nothing) As String
        Static 値 As Integer
        Dim 古い値 As Integer
        Dim 変更イベントを呼ぶ As Boolean
        古い値 = 値
        Select Case プロパコマンド
            Case 17600
                ' Labels match levels 1..3; level 1 keeps horizontal motion and level 2 keeps
                ' vertical motion.
                Static zzListメニューB As String() = New String() {"左右", "上下", "ランダム"}
                Return Ⅹリストボックスにリストをセット_Ret_Cstr_CurListIndex(lst, zzListメニューB, p画像の移動モード_ListIndex_0_2)
            Case 17200
                Return "p画像の移動モード"
            Case 17300
                値 = 3
                変更イベントを呼ぶ = True
            Case 17305
                Return 3
            Case 17310
                Return 値
            Case 17320, 17350
                値 = Ⅹ数値範囲Int(1, 3, Val(s))
                変更イベントを呼ぶ = True
            Case 17340
                Return ⅩIniデーター文_RW(17340, "p画像の移動モード", 値)
            Case 17330
                値 = Ⅹ数値範囲Int(1, 3, ⅩIniデーター文_RW(17330, , s))
                変更イベントを呼ぶ = True
            Case 4569821
                RaiseEvent p画像の移動モードMenuAllVisibleONOFF(CBool(s))
            Case 1111273
                ' With bonus 2 the raw value spans 0..5, which gives the top level more chances.
                Return zzNextRndm(1, 3, 値, 2)
        End Select
        If 変更イベントを呼ぶ Then
            変更イベントを呼ぶ = False
            If 古い値 <> 値 Then
                RaiseEvent p画像の移動モードchg(プロパコマンド, 値)
                ' Movement mode changes also force the step to recompute.
                DoModeCahnge = True
            End If
        End If

        Return 値
    End Function

    Friend Function p画像の変化スピード_ListBox初期化(ByRef lst As System.Windows.Forms.ListBox) As Integer
        Return p画像の変化スピード_RW(17600, , lst)
    End Function
    Friend Property p画像の変化スピード_ListIndex_0_4() As Integer
        Get
            Return CInt(p画像の変化スピード_RW(17310)) - 1
        End Get
        Set(ByVal Value As Integer)
            p画像の変化スピード_RW(17320, Value + 1)
        End Set
    End Property

    Friend Property p画像の変化スピード() As Integer
        Get
            Return p画像の変化スピード_RW(17310)
        End Get
        Set(ByVal Value As Integer)
            p画像の変化スピード_RW(17320, Value)
        End Set
    End Property
    Friend Function p画像の変化スピードDo_Click(ByRef Index As Short) As String
        Return p画像の変化スピード_RW(17350, Index)
    End Function
    Private Function p画像の変化スピード_CurValue() As Single
        Return p画像の変化スピード_RW(6987452)
    End Function

    Friend Function p画像の変化スピード_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "", Optional ByRef lst As System.Windows.Forms.ListBox = Nothing) As String
        Static 値 As Integer
        Dim 古い値 As Integer
        Dim 変更イベントを呼ぶ As Boolean
        Dim 出力値 As Integer
        古い値 = 値
        Select Case プロパコマンド
            Case 17600
                Static zzListメニューA As String() = New String() {"遅い", "すこし遅い", "ふつう", "すこし早い", "早い"}
                Return Ⅹリストボックスにリストをセット_Ret_Cstr_CurListIndex(lst, zzListメニューA, p画像の変化スピード_ListIndex_0_4)
            Case 17200
                Return "p画像の変化スピード"
            Case 17300
                値 = 3
                変更イベントを呼ぶ = True
            Case 17305
                Return 3
            Case 17310
                Return 値
            Case 17320, 17350
                値 = Ⅹ数値範囲Int(1, 5, Val(s))
            Case 17340
                Return ⅩIniデーター文_RW(17340, "p画像の変化スピード", 値)
            Case 17330
                値 = Ⅹ数値範囲Int(1, 5, ⅩIniデーター文_RW(17330, , s))
                変更イベントを呼ぶ = True
            ' Maps the level to a step multiplier: 0.5, 1, 2, 4 or 8 (default level 3 gives 2);
            ' CurValue converts the returned string to Single.
            Case 6987452
                Select Case 値
                    Case 1
                        出力値 = 50
                    Case 2
                        出力値 = 100
                    Case 4
                        出力値 = 400
                    Case 5
                        出力値 = 800
                    Case Else
                        出力値 = 200
                End Select
                Return 出力値 / 100
            Case 4569821
                RaiseEvent p画像の変化スピードMenuAllVisibleONOFF(CBool(s))
        End Select
        ' Raises the event whenever the flag is set, without comparing with the old value; speed
        ' affects only angle increments, so DoModeCahnge is left alone.
        If 変更イベントを呼ぶ Then
            変更イベントを呼ぶ = False
            RaiseEvent p画像の変化スピードchg(プロパコマンド, 値)
        End If
        Return 値
    End Function

    Friend Function p画像の変化スピード特別倍数_ListBox初期化(ByRef lst As System.Windows.Forms.ListBox) As Integer
        Return p画像の変化スピード特別倍数_RW(17600, , lst)
    End Function

    ''' <summary>
    ''' Scales the multiplier by client area relative to 960000 pixels, measured on frmMain rather
    ''' than the form passed to the loop; 1200x800 keeps the base value and 600x400 gives a quarter.
    ''' </summary>
    Friend Function p画像の変化スピード特別倍数_ウインドウサイズによる変換済み() As Single
        Const i1 As Integer = 960000
        Dim l1 As Integer = frmMain.ClientSize.Width * frmMain.ClientSize.Height
        Return (p画像の変化スピード特別倍数_実効値 * l1) / i1
    End Function
    ''' <summary>
    ''' Reading returns the base table entry for the stored index; writing stores the index of the
    ''' first entry that is not smaller than the value.
    ''' </summary>
    Friend Property p画像の変化スピード特別倍数_実効値() As Single
        Get
            Return p画像の変化スピード特別倍数_RW(17370)
        End Get
        Set(ByVal Value As Single)
            p画像の変化スピード特別倍数_RW(17380, Value)
        End Set
    End Property
    Friend Property p画像の変化スピード特別倍数() As Integer
        Get
            Return p画像の変化スピード特別倍数_RW(17310)
        End Get
        Set(ByVal Value As Integer)
            p画像の変化スピード特別倍数_RW(17320, Value)
        End Set
    End Property
    ''' <summary>
    ''' Stores Index - 1 as the table index and returns it.
    ''' </summary>
    Friend Function lst変化スピード倍数Do_Click(ByRef Index As Integer) As String
        p画像の変化スピード特別倍数 = Index - 1
        Return p画像の変化スピード特別倍数
    End Function

    ''' <summary>
    ''' 値 here is a 0..5 index into ベース rather than a 1-based level; the default 2 selects 1x, and
    ''' the list is filled with 値 itself as the list index.
    ''' </summary>
    Friend Function p画像の変化スピード特別倍数_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "", Optional ByRef lst As System.Windows.Forms.ListBox = Nothing) As String
        Static ベース As Single() = New Single() {0.2!, 0.5!, 1, 2, 4, 10}
        Static 値 As Integer
        Static i As Integer
        Dim s1 As Single
        Select Case プロパコマンド
            Case 17600
                Static zzListメニューA As String() = New String() {"０．２　倍", "０．５　倍", "１　　倍", "２　　倍", "４　　倍", "１０　倍"}
                Return Ⅹリストボックスにリストをセット_Ret_Cstr_CurListIndex(lst, zzListメニューA, 値)
            Case 17200
                Return "p画像の変化スピード特別倍数"
            Case 17300
                値 = 2
            Case 17305
                Return 2
            Case 17310
                Return 値
            Case 17320
                値 = Ⅹ数値範囲Int(0, 5, Val(s))
            Case 17340
                Return ⅩIniデーター文_RW(17340, "p画像の変化スピード特別倍数", 値)
            Case 17330
                値 = Ⅹ数値範囲Int(0, 5, ⅩIniデーター文_RW(17330, , s))
            Case 17370
                値 = Ⅹ数値範囲Int(0, 5, 値)
                Return ベース(値)
            ' For example 3 fails 0.2, 0.5, 1 and 2, then stops at 4, giving index 4; any value
            ' above 10 gives index 5.
            Case 17380
                s1 = s
                i = 0
                Do
                    If s1 <= ベース(i) Then
                        値 = i
                        Return 値
                    End If
                    i = i + 1
                Loop While i <= 5
                値 = 5
                Return 値
        End Select
        Return 値
    End Function

    Friend Property p画像の自動モード変更の間隔_ListIndex_0_4() As Integer
        Get
            Return CInt(p画像の自動モード変更の間隔_RW(17310)) - 1
        End Get
        Set(ByVal Value As Integer)
            p画像の自動モード変更の間隔_RW(17320, Value + 1)
        End Set
    End Property

    Friend Property p画像の自動モード変更の間隔() As Integer
        Get
            Return p画像の自動モード変更の間隔_RW(17310)
        End Get
        Set(ByVal Value As Integer)
            p画像の自動モード変更の間隔_RW(17320, Value)
        End Set
    End Property
    Friend Function p画像の自動モード変更の間隔Do_Click(ByRef Index As Short) As String
        Return p画像の自動モード変更の間隔_RW(17350, Index)
    End Function
    Private Function p画像の自動モード変更の間隔_CurValue() As Integer
        Return p画像の自動モード変更の間隔_RW(6987452)
    End Function
    Friend Function p画像の自動モード変更の間隔_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "") As String
        Static zz時間変更 As String() = New String() {"なし", "１０　秒", "２０　秒", "３０　秒", "１　　分"}
        Static 値 As Integer
        Dim 配置idx As Integer
        Select Case プロパコマンド
            ' Commands 100..104 return the interval labels by position.
            Case 100 To 104
                配置idx = プロパコマンド - 100
                Return zz時間変更(配置idx)
            Case 17200
                Return "p画像の自動モード変更の間隔"
            Case 17300
                値 = 1
            Case 17305
                Return "1"
            Case 17310
                Return "1"
            Case 17320, 17350
                値 = 1
            Case 17340
                Return ⅩIniデーター文_RW(17340, "p画像の自動モード変更の間隔", 値)
            Case 17330
                値 = 1
            Case 6987452
                Return 0
        End Select
        Return 値
    End Function
End Class
