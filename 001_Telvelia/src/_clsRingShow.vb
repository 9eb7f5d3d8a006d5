' Animates expanding circles on a PictureBox image and keeps the settings that shape the
' animation. DoRingShowStart fills up to three ring slots from the current settings and passes
' control to DrawRing_Op. With a timer, DrawRing_Op arms it and each tick comes back through
' timTimer_Tick. With no timer, every step is drawn in one blocking loop instead. Each step draws
' one larger circle per slot onto the image with GDI pens, and when all slots are finished the
' image saved at the start is put back. Seven settings keep their values in Static locals of *_RW
' functions driven by numeric command codes, and aaプロパティ初期化_INI読出し書込みsub runs one command over all
' of them for defaults and INI save and restore.
Imports System.Drawing.Drawing2D

Public Class 五clsRingShow
    ''' <summary>
    ''' Raised by pリングの色_RW whenever a command changes the colour index; the argument is True when
    ''' the index is not 0. This class handles it itself to show or hide the colour box.
    ''' </summary>
    Event Onリングの色ModeChanged(ByVal r指定の色使用 As Boolean)
    ''' <summary>
    ''' Raised with True when a show begins and with False when it ends, whether by finishing or by
    ''' RingDraw_Loop_Do_Stop.
    ''' </summary>
    Event On輪の発散描画_開始と停止(ByVal 開始_true_停止_false As Boolean)

    Friend mFirst_DlgShow As Boolean = False

    ''' <summary>
    ''' Sets up the dialog controls. The colour box is built only on the first call and kept for
    ''' later loads. Every list box is then refilled with its captions, and its label gets the
    ''' setting name without the leading "p". Any exception makes the result False.
    ''' </summary>
    Friend Function On四frmDlgRingShowLoad(ByVal o色見本Parent As Control _
                                            , ByVal lblColorboxSize As Label _
                                            , ByVal lst中心サイズ As ListBox, ByVal lbl中心サイズ As Label _
                                            , ByVal lstリングの間隔 As ListBox, ByVal lblリングの間隔 As Label _
                                            , ByVal lstリングの数 As ListBox, ByVal lblリングの数 As Label _
                                            , ByVal lstリングの太さ As ListBox, ByVal lblリングの太さ As Label _
                                            , ByVal lstリングの速さ As ListBox, ByVal lblリングの速さ As Label _
                                            , ByVal lstリングの色 As ListBox, ByVal lblリングの色 As Label _
                                            , ByVal lblリングの色smp As Label _
                                            ) As Boolean
        Try
            If o色見本 Is Nothing Then
                o色見本 = New 五clsColorSetUa(wflg_o色見本Loading, o色見本Parent, lblColorboxSize, True _
                                                 , 五clsColorSetUa.EnmCboxMainPich.Pich3 _
                                                 , 五clsColorSetUa.EnmGradationBoxSize.GBS3 _
                                                 , 五clsColorSetUa.EnmCboxGradationType.g2 _
                                                 , 五clsColorSetUa.EnmFrameWidth.FRMW3 _
                                                 , 五clsColorSetUa.EnmOutSideLineWidth.OSLW3 _
                                                 , 16711680, 12632256 _
                                                 )
            End If
            ' The sample label is kept so that later colour changes and mode changes can repaint
            ' it through SetCurColor_mlblリングの色smp.
            mlblリングの色smp = lblリングの色smp

            gggbol = p中心サイズ_ListBox初期化(lst中心サイズ, lbl中心サイズ)
            gggbol = pリングの間隔_ListBox初期化(lstリングの間隔, lblリングの間隔)
            gggbol = pリングの数_ListBox初期化(lstリングの数, lblリングの数)
            gggbol = pリングの太さ_ListBox初期化(lstリングの太さ, lblリングの太さ)
            gggbol = pリングの速さ_ListBox初期化(lstリングの速さ, lblリングの速さ)
            ' After the colour list is filled, the handler for the mode event is called directly.
            ' This makes the colour box visibility match the stored mode, because the event itself
            ' only fires when the index changes.
            gggbol = pリングの色_ListBox初期化(lstリングの色, lblリングの色)
            五clsRingShow_Onリングの色ModeChanged(pリングの色use指定の色)
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

#Region "公開関数_プロパティ代行"
    ''' <summary>
    ''' Resets each setting to its default index and selects that index in its list box. It returns
    ''' False if the colour box has not been built yet, that is, before On四frmDlgRingShowLoad has
    ''' run. For the colour setting, the reset also sets the stored ring colour back to its start
    ''' value.
    ''' </summary>
    Friend Function SetAllPropsDEF(ByVal lst中心サイズ As ListBox, ByVal lstリングの間隔 As ListBox, ByVal lstリングの数 As ListBox, ByVal lstリングの太さ As ListBox, ByVal lstリングの速さ As ListBox, ByVal lstリングの色 As ListBox, ByVal lblリングの色smp As Label) As Boolean
        If o色見本 Is Nothing Then Return False
        gggint = lst中心サイズ_IndexSet_by_DEF(lst中心サイズ)
        gggint = lstリングの間隔_IndexSet_by_DEF(lstリングの間隔)
        gggint = lstリングの数_IndexSet_by_DEF(lstリングの数)
        gggint = lstリングの太さ_IndexSet_by_DEF(lstリングの太さ)
        gggint = lstリングの速さ_IndexSet_by_DEF(lstリングの速さ)
        gggint = lstリングの色_IndexSet_by_DEF(lstリングの色)
        Return Nothing
    End Function
    ''' <summary>
    ''' Selects each list box at the index each setting currently holds, so a reopened dialog shows
    ''' the stored choices. Like SetAllPropsDEF, it needs the colour box to exist first.
    ''' </summary>
    Friend Function SetAllPropsCUR(ByVal lst中心サイズ As ListBox, ByVal lstリングの間隔 As ListBox, ByVal lstリングの数 As ListBox, ByVal lstリングの太さ As ListBox, ByVal lstリングの速さ As ListBox, ByVal lstリングの色 As ListBox, ByVal lblリングの色smp As Label) As Boolean
        If o色見本 Is Nothing Then Return False
        gggint = lst中心サイズ_IndexSet_by_CUR(lst中心サイズ)
        gggint = lstリングの間隔_IndexSet_by_CUR(lstリングの間隔)
        gggint = lstリングの数_IndexSet_by_CUR(lstリングの数)
        gggint = lstリングの太さ_IndexSet_by_CUR(lstリングの太さ)
        gggint = lstリングの速さ_IndexSet_by_CUR(lstリングの速さ)
        gggint = lstリングの色_IndexSet_by_CUR(lstリングの色)
        Return Nothing
    End Function
#End Region

#Region "リングの色変更コントロール"
    ''' <summary>
    ''' Colour picker built by On四frmDlgRingShowLoad. Its colour-changed event feeds pリングの色VALcolor,
    ''' and its CboxVisible follows the colour mode.
    ''' </summary>
    Private WithEvents o色見本 As 五clsColorSetUa = Nothing
    ''' <summary>
    ''' While this flag is True, colour-changed events from the picker are ignored. The flag is also
    ''' passed to the picker's constructor.
    ''' </summary>
    Private wflg_o色見本Loading As Boolean = True

    Private Sub o色見本_OnCboxColorChanged(rCurMainColor As Integer, rCurColor As Integer, rChangeMode As 五clsColorSetUa.EnmColorChangeMode, rEventMouseUp As Boolean) Handles o色見本.OnCboxColorChanged
        If wflg_o色見本Loading Then Exit Sub
        ' A negative colour from the picker is skipped, so the stored ring colour only takes real
        ' colour values.
        If rCurColor >= 0 Then
            pリングの色VALcolor = rCurColor
            gggbol = SetCurColor_mlblリングの色smp()
        End If
    End Sub

#Region "mlblリングの色smp"
    Private mlblリングの色smp As Label = Nothing


    ''' <summary>
    ''' Paints the sample label in the stored ring colour and shows it only when the colour mode is
    ''' the specified colour. It returns False when On四frmDlgRingShowLoad has not yet handed over a
    ''' label.
    ''' </summary>
    Private Function SetCurColor_mlblリングの色smp() As Boolean
        If Not mlblリングの色smp Is Nothing Then
            mlblリングの色smp.BackColor = ⅩColor_from_INT(pリングの色VALcolor)
            mlblリングの色smp.Visible = pリングの色use指定の色
            Return True
        Else
            Return False
        End If
    End Function


#End Region

#End Region

    ''' <summary>
    ''' Starts a show centred at up to three points. A slot whose x is left at -10000 gets a maximum
    ''' of 0 and is finished at once. ColorMode_1_2_3 picks the colour source: 1 uses the stored
    ''' ring colour per slot, 2 copies ccc1 to every slot, and any other value gives each slot its
    ''' own ccc. It returns False when there is no picture box, when the timer is already running,
    ''' or when the show setting is off.
    ''' </summary>
    Friend Function DoRingShowStart(ByVal pct As PictureBox, ByVal tim As System.Windows.Forms.Timer _
                                     , ByVal ColorMode_1_2_3 As Integer _
                                     , ByVal x1 As Integer, ByVal y1 As Integer, Optional ByVal ccc1 As Integer = -1 _
                                     , Optional ByVal x2 As Integer = -10000, Optional ByVal y2 As Integer = -10000, Optional ByVal ccc2 As Integer = -1 _
                                     , Optional ByVal x3 As Integer = -10000, Optional ByVal y3 As Integer = -10000, Optional ByVal ccc3 As Integer = -1 _
                                     ) As Boolean
        If pct Is Nothing Then Return False
        If Not tim Is Nothing AndAlso tim.Enabled Then Return False
        If Not pリングショーをする Then Return False

        ' Rings(0) is never used; slots run from 1 to 3. A disabled slot keeps its old centre and
        ' colour, but with a maximum of 0 they are never read.
        For i = 1 To 3
            With Rings(i)
                If i = 2 And x2 = -10000 Then
                    .最大数 = 0
                ElseIf i = 3 And x3 = -10000 Then
                    .最大数 = 0
                Else
                    ' Each VAL property is read once per slot. If a setting is on its random
                    ' entry, the three slots can therefore end up with different counts, spacings
                    ' and colours.
                    .最大数 = pリングの数VAL
                    .間隔 = pリングの間隔VAL
                    .中心倍数 = p中心サイズ
                    .太さ = pリングの太さ

                    ' IIf evaluates both branches and returns Object, so CInt converts the chosen
                    ' coordinate back to Integer.
                    .cx = CInt(IIf(i = 1, x1, IIf(i = 2, x2, x3)))
                    .cy = CInt(IIf(i = 1, y1, IIf(i = 2, y2, y3)))
                    Select Case (ColorMode_1_2_3)
                        Case ColorMode_pリングの色VALcolor
                            .ccc = Me.pリングの色VALcolor
                        Case ColorMode_CopyTopItemcolor
                            .ccc = Ⅹ色の値の検査修正値(ccc1)
                        Case Else 'ColorMode_Own_1_2_3_color
                            .ccc = Ⅹ色の値の検査修正値(CInt(IIf(i = 1, ccc1, IIf(i = 2, ccc2, ccc3))))
                    End Select
                End If
            End With
        Next

        ' Op 1 means start. The same function later receives op 2 from timTimer_Tick for each
        ' step.
        Return DrawRing_Op(1, pct, tim)
    End Function
    ''' <summary>
    ''' Called from the form's timer tick to draw one step. The timer must be the one passed to
    ''' DoRingShowStart, because the step counter and the scale factor were set up there.
    ''' </summary>
    Friend Function timTimer_Tick(ByVal pct As PictureBox, ByVal timTimer As System.Windows.Forms.Timer) As Boolean
        If pct Is Nothing Then Return False
        If Not pリングショーをする Then Return False
        Return DrawRing_Op(2, pct, timTimer)
    End Function

    ''' <summary>
    ''' Discards the saved copy of the picture when its image is replaced during a show. Without the
    ''' copy, the end of the show has nothing to restore and leaves the new image in place.
    ''' </summary>
    Friend Function PctImgChanged_Del_BKUP_OldImage() As Boolean
        If Not pリングショーをする Then Return True
        If mPctImgBKUP Is Nothing Then Return True
        mPctImgBKUP.Dispose()
        mPctImgBKUP = Nothing
        qqqqq("PctImgChanged_Del_BKUP_OldImage()")
        Return True
    End Function
    ''' <summary>
    ''' Stops a show early. The timer is disabled and the saved copy is discarded without being
    ''' restored, so the rings already drawn stay on the image. With no timer this call only logs a
    ''' message, because the blocking loop cannot be interrupted from here.
    ''' </summary>
    Friend Function RingDraw_Loop_Do_Stop(ByVal tim As System.Windows.Forms.Timer) As Boolean

        If tim Is Nothing Then
            qqqqq("五clsRingShow.RingDraw_Loop_Do_Stop() " & "タイマー不使用のモードでは、この呼び出しは無効です。")
        Else
            tim.Enabled = False
        End If

        If Not mPctImgBKUP Is Nothing Then
            mPctImgBKUP.Dispose()
            mPctImgBKUP = Nothing
        End If

        RaiseEvent On輪の発散描画_開始と停止(False)

        qqqqq("五clsRingShow.RingDraw_Loop_Do_Stop() " & "リングショーを途中でストップ")
        Return True
    End Function

    ''' <summary>
    ''' Settings of one ring slot, captured at start. 最大数 is the number of steps the slot draws, 間隔
    ''' is the growth per step, and 中心倍数 is the multiple of 間隔 used as a starting radius. 太さ feeds
    ''' the pen width, and ccc is the colour value handed to CreatePen.
    ''' </summary>
    Private Structure RingDrawData
        Public 最大数 As Integer
        Public 間隔 As Integer
        Public 中心倍数 As Integer
        Public 太さ As Integer

        Public cx As Integer
        Public cy As Integer
        Public ccc As Integer
    End Structure
    ''' <summary>
    ''' Values for the ColorMode_1_2_3 argument of DoRingShowStart. The Case Else branch there
    ''' handles 3 and any unknown value.
    ''' </summary>
    Public Const ColorMode_pリングの色VALcolor As Integer = 1
    Public Const ColorMode_CopyTopItemcolor As Integer = 2
    Public Const ColorMode_Own_1_2_3_color As Integer = 3


    Private Rings(3) As RingDrawData
    ''' <summary>
    ''' Copy of the picture's image taken when a show starts. It is put back when every slot is
    ''' finished, so the circles are temporary.
    ''' </summary>
    Private mPctImgBKUP As Image = Nothing


    ''' <summary>
    ''' Runs one show step or starts a show; without a timer it hands the whole show to
    ''' DrawRing_Op_NotUseTimer. mm and 画像サイズ倍数 are Static, so they carry across calls from start to
    ''' each tick. This means only one timer-driven show per instance can run at a time.
    ''' </summary>
    Private Function DrawRing_Op(ByVal op As Integer _
                                , ByVal pct As PictureBox _
                                , ByVal tim As System.Windows.Forms.Timer) As Boolean
        ' Computed once at op 1 and reused by every tick, so a window resized mid-show does not
        ' change the scale until the next start.
        Static 画像サイズ倍数 As Single = 1


        If tim Is Nothing Then

            Return DrawRing_Op_NotUseTimer(pct)
        End If

        Static mm As Integer
        Dim gr As Graphics
        Dim hdcs As Integer, hPen As Integer
        Const max数値 As Integer = 66

        Try
            Select Case op
                ' If the picture has no image, Clone throws and the Catch makes the result False.
                Case 1
                    If tim.Enabled Then Return False
                    画像サイズ倍数 = Me.pウインドウサイズ倍数(pct) * pズームサイズ倍数

                    If Not mPctImgBKUP Is Nothing Then
                        mPctImgBKUP.Dispose()
                        mPctImgBKUP = Nothing
                        qqqqq("On Start " & "mPctImgBKUP IsNot Nothing")
                    End If

                    mPctImgBKUP = pct.Image.Clone
                    mm = 0
                    ' 40, 15 or 6 ms depending on the speed index; the random entry picks one of
                    ' these three.
                    tim.Interval = pリングの速さVALtimer
                    tim.Enabled = True
                    RaiseEvent On輪の発散描画_開始と停止(True)
                Case 2
                    ' 描画数 counts the slots that are already past their last step. When it reaches
                    ' 3, the show ends.
                    mm = mm + 1 : Dim 描画数 As Integer = 0
                    gr = Graphics.FromImage(pct.Image)

                    If gr Is Nothing Then
                    Else
                        ' GetDC returns a handle for drawing on the image. Zero is treated as
                        ' failure, and the step draws nothing but still refreshes.
                        hdcs = GetDC(pct.Image)
                        If hdcs = 0 Then
                        Else
                            For i = 1 To 3
                                With Rings(i)
                                    If .最大数 < mm Then
                                        描画数 = 描画数 + 1 : Continue For
                                    End If

                                    ' Radius = (間隔 × 中心倍数 + mm × 間隔) × scale, but never under 5.
                                    ' For example, with 間隔 50, 中心倍数 1, step 3 and scale 1, the
                                    ' radius is 50 + 150 = 200.
                                    Dim kankaku = CInt(mm * .間隔)
                                    Dim bairitu = .間隔 * .中心倍数
                                    kankaku = CInt(Math.Max(5, (bairitu + kankaku) * 画像サイズ倍数)) '<マイナスは困る

                                    Dim x1 = .cx - kankaku, y1 = .cy - kankaku, x2 = .cx + kankaku, y2 = .cy + kankaku

                                    ' A circle whose bounding box reaches past all four edges is
                                    ' skipped. The step still counts toward that slot's maximum.
                                    If x1 < 0 And y1 < 0 And x2 > pct.Width And y2 > pct.Height Then
                                    Else
                                        ' The pen gets thinner as mm grows. For example, with 最大数
                                        ' 25, mm 3 and 太さ 1: 25 − 3^1.2 ≈ 21.26 → 21, then 21 ×
                                        ' 2^0.6 ≈ 31.83, divided by 25/13 ≈ 16.55 → 17, then times
                                        ' the scale and at least 1.
                                        Dim deleyr = CInt(Math.Max(1, .最大数 - (mm ^ 1.2)))
                                        deleyr = CInt(deleyr * ((.太さ + 1) ^ 0.6) / (.最大数 / 13))

                                        deleyr = CInt(deleyr * 画像サイズ倍数)
                                        deleyr = Math.Max(1, deleyr)

                                        ' Style 0 is a solid GDI pen. The pen is selected into the
                                        ' device context, used, deselected by restoring the
                                        ' previous pen, and then deleted.
                                        hPen = CreatePen(0, deleyr, CInt(.ccc))

                                        If hPen = 0 Then '失敗
                                        Else
                                            Dim hBefPen As Integer
                                            hBefPen = SelectObject(hdcs, hPen)
                                            If hBefPen = 0 Then
                                            Else
                                                ' With the start and end points equal, GDI's Arc
                                                ' draws the whole ellipse of the bounding box, here
                                                ' a full circle.
                                                gggint = Arc(hdcs, x1, y1, x2, y2, 0, 0, 0, 0)
                                                SelectObject(hdcs, hBefPen)
                                            End If

                                            gggint = DeleteObject(hPen)
                                        End If
                                    End If
                                End With
                            Next

                            ReleaseDC(0, hdcs)
                        End If
                    End If

                    If Not gr Is Nothing Then gr.Dispose()

                    ' While any slot is still running, Refresh shows the new circles. Otherwise
                    ' the saved image is put back, the timer is stopped and the end event is
                    ' raised.
                    If 描画数 < 3 Then
                        pct.Refresh()
                    Else
                        If Not mPctImgBKUP Is Nothing Then
                            pct.Image = mPctImgBKUP.Clone
                            mPctImgBKUP.Dispose()
                            mPctImgBKUP = Nothing
                        End If

                        ' Resetting mm here and again at op 1 means the next start always begins
                        ' from step 1.
                        mm = 0
                        tim.Enabled = False
                        pct.Refresh()
                        RaiseEvent On輪の発散描画_開始と停止(False)
                    End If
            End Select

            Return True
        Catch ex As Exception
        End Try
        Return False
    End Function
    ''' <summary>
    ''' Same drawing as DrawRing_Op, but every step runs in one loop on the caller's thread, so the
    ''' call returns only when the show ends. Its step counter and scale are locals, so it does not
    ''' share state with the timer path.
    ''' </summary>
    Private Function DrawRing_Op_NotUseTimer(ByVal pct As PictureBox _
                                        ) As Boolean

        Dim GraGraObject As Graphics = Nothing
        Dim hdcs As Integer = 0, hPen As Integer = 0
        Const max数値 As Integer = 66

        Try
            Dim mm, 描画数 As Integer, 画像サイズ倍数 As Single = 1
            画像サイズ倍数 = Me.pウインドウサイズ倍数(pct) * pズームサイズ倍数

            If Not mPctImgBKUP Is Nothing Then
                mPctImgBKUP.Dispose()
                mPctImgBKUP = Nothing
                qqqqq("On Start " & "mPctImgBKUP IsNot Nothing")
            End If

            mPctImgBKUP = pct.Image.Clone
            mm = 0

            RaiseEvent On輪の発散描画_開始と停止(True)

            ' The pause per step depends on the speed index: 0 gives 1000, 1 gives 100 and any
            ' other value gives 0. The value is multiplied by 1000 before it is passed to
            ' Ⅹ数値計算時間稼ぎ.
            Dim 遅延ms As Integer = 0
            Select Case Me.pリングの速さ
                Case 0
                    遅延ms = 1000
                Case 1
                    遅延ms = 100
                Case Else
                    遅延ms = 0
            End Select

            Do
                Ⅹ数値計算時間稼ぎ(1000 * 遅延ms)

                ' 描画数 is reset on every pass; the loop ends on the first pass in which all three
                ' slots are past their maximum.
                mm = mm + 1 : 描画数 = 0
                GraGraObject = Graphics.FromImage(pct.Image)

                If GraGraObject Is Nothing Then
                Else
                    hdcs = GetDC(pct.Image)
                    If hdcs = 0 Then
                    Else
                        For i = 1 To 3
                            With Rings(i)
                                If .最大数 < mm Then
                                    描画数 = 描画数 + 1 : Continue For
                                End If

                                Dim kankaku = CInt(mm * .間隔)
                                Dim bairitu = .間隔 * .中心倍数
                                kankaku = CInt(Math.Max(5, (bairitu + kankaku) * 画像サイズ倍数)) '<マイナスは困る

                                Dim x1 = .cx - kankaku, y1 = .cy - kankaku, x2 = .cx + kankaku, y2 = .cy + kankaku

                                If x1 < 0 And y1 < 0 And x2 > pct.Width And y2 > pct.Height Then
                                Else
                                    Dim deleyr = CInt(Math.Max(1, .最大数 - (mm ^ 1.2)))
                                    deleyr = CInt(deleyr * ((.太さ + 1) ^ 0.6) / (.最大数 / 13))

                                    deleyr = CInt(deleyr * 画像サイズ倍数)
                                    deleyr = Math.Max(1, deleyr)

                                    hPen = CreatePen(0, deleyr, CInt(.ccc))

                                    If hPen = 0 Then '失敗
                                    Else
                                        Dim hBefPen As Integer
                                        hBefPen = SelectObject(hdcs, hPen)
                                        If hBefPen = 0 Then
                                        Else
                                            gggint = Arc(hdcs, x1, y1, x2, y2, 0, 0, 0, 0)
                                            SelectObject(hdcs, hBefPen)
                                        End If

                                        gggint = DeleteObject(hPen)
                                        ' Clearing the handle after deletion keeps the Catch block
                                        ' from deleting the same pen a second time.
                                        hPen = 0
                                    End If
                                End If
                            End With
                        Next

                        ReleaseDC(0, hdcs)
                    End If
                End If

                If Not GraGraObject Is Nothing Then GraGraObject.Dispose()

                ' Refresh repaints the picture box right away, so each step becomes visible even
                ' though the loop does not return to the message loop.
                pct.Refresh()

            Loop Until 描画数 >= 3

            ' On a normal finish the saved copy replaces the drawn-on image.
            If Not mPctImgBKUP Is Nothing Then
                pct.Image = mPctImgBKUP.Clone
                mPctImgBKUP.Dispose()
                mPctImgBKUP = Nothing
            End If

            mm = 0
            RaiseEvent On輪の発散描画_開始と停止(False)


            Return True
        Catch ex As Exception
            ' On an exception, the pen and device context of the current step are freed before
            ' returning False. The end event is not raised on this path.
            If Not GraGraObject Is Nothing Then

                If hdcs = 0 Then
                Else
                    If Not hPen = 0 Then
                        gggint = DeleteObject(hPen)
                    End If

                    ReleaseDC(0, hdcs)
                End If

                GraGraObject.Dispose()
            End If
        End Try
        Return False
    End Function

#Region "公開関数_プロパティ"
    ''' <summary>
    ''' Scale factor from the control's size relative to the primary screen's working area: (width +
    ''' height) / (screen width + screen height) / 2, passed to aagg数値範囲 with the limits 0.1 and 5.
    ''' For example, 800 × 600 on 1920 × 1080 gives 1400 / 3000 / 2 ≈ 0.233.
    ''' </summary>
    Friend ReadOnly Property pウインドウサイズ倍数(ByVal cont As Control) As Single
        Get
            Return CSng(aagg数値範囲(0.1, 5, CDbl(cont.Width + cont.Height) / (Screen.PrimaryScreen.WorkingArea.Width + Screen.PrimaryScreen.WorkingArea.Height) / 2))
        End Get
    End Property
    Private mズームサイズ倍数 As Single = 1
    ''' <summary>
    ''' Multiplied with the window scale at each show start. The setter passes the value to aagg数値範囲
    ''' with the limits 0.1 and 3.
    ''' </summary>
    Friend Property pズームサイズ倍数() As Single
        Get
            Return mズームサイズ倍数
        End Get
        Set(ByVal Value As Single)
            mズームサイズ倍数 = CSng(aagg数値範囲(0.1, 3, Value))
        End Set
    End Property
    ''' <summary>
    ''' When this is False, DoRingShowStart and timTimer_Tick do nothing and return False.
    ''' </summary>
    Friend Property pリングショーをする() As Boolean
        Get
            Return CBool(pリングショーをする_RW(17310))
        End Get
        Set(ByVal Value As Boolean)
            pリングショーをする_RW(17320, CStr(Value))
        End Set
    End Property
    ''' <summary>
    ''' Command codes handled: 999 and the definition-default command set True, 17310 reads, the set
    ''' command and 17350 store, and the INI commands build or parse the "pリングショーをする" line. Every
    ''' path that does not return early gives back the current value as a string.
    ''' </summary>
    Private Function pリングショーをする_RW(ByVal プロパコマンド As Integer, Optional ByVal s As String = "") As String
        Static listcap() As String = {"する", "しない"}
        Static bCurValue As Boolean
        Select Case プロパコマンド
            Case Is = 999
                bCurValue = True
            Case Is = cプロパコマンドデフォルト
                Return "pリングショーをする"
            Case Is = cプロパ定義デフォルト
                bCurValue = True
            Case Is = プロパデフォルト
                Return CStr(True)
            Case 17310
                Return CStr(bCurValue)
            Case Is = cプロパ設定, 17350
                bCurValue = CBool(s)
            Case Is = cプロパＩＮＩ保存
                Return ⅩIniデーター文_RW(cプロパＩＮＩ保存, "pリングショーをする", CStr(bCurValue))'読出し
            Case Is = cプロパＩＮＩ修復
                bCurValue = CBool(ⅩIniデーター文_RW(cプロパＩＮＩ修復, "", s))'読込み
            Case 990
        End Select
        Return CStr(bCurValue)
    End Function

    ''' <summary>
    ''' The two IndexSet functions select the default index (999, which also resets the value) or
    ''' the stored index (990) in the list box.
    ''' </summary>
    Friend Function lst中心サイズ_IndexSet_by_DEF(ByVal lst中心サイズ) As Integer
        Return p中心サイズ_RW(999, , CType(lst中心サイズ, ListBox))
    End Function
    Friend Function lst中心サイズ_IndexSet_by_CUR(ByVal lst中心サイズ) As Integer
        Return p中心サイズ_RW(990, , CType(lst中心サイズ, ListBox))
    End Function
    ''' <summary>
    ''' SelectedIndex is -1 when nothing is selected. The setter hands that value with the limits 0
    ''' and 3 to Ⅹ数値範囲Int.
    ''' </summary>
    Friend Function lst中心サイズ_SelectedIndexChanged(ByVal lst中心サイズ) As Boolean
        Me.p中心サイズ = lst中心サイズ.SelectedIndex
        Return True
    End Function
    Friend Function p中心サイズ_ListBox初期化(ByRef lst As ListBox, Optional ByRef lbl As Label = Nothing) As Boolean
        p中心サイズ_RW(500, , lst, lbl)
        Return True
    End Function
    Friend ReadOnly Property p中心サイズDEF() As Integer
        Get
            Return Me.p中心サイズ_RW(プロパデフォルト)
        End Get
    End Property
    Friend Property p中心サイズ() As Integer
        Get
            Return Me.p中心サイズ_RW(CInt(cプロパ取得))
        End Get
        Set(ByVal Value As Integer)
            Me.p中心サイズ_RW(cプロパ設定, CStr(Value))
        End Set
    End Property
    ''' <summary>
    ''' Static i holds this setting's index for the instance: 0 to 2 are fixed entries and 3 is the
    ''' random entry. Command 500 fills the list box, 999 resets i to 1 and selects it, and 990
    ''' selects the stored index. 17310 reads the index, and the set command and 17350 store it. The
    ''' INI commands write or read a "p中心サイズ" line.
    ''' </summary>
    Private Function p中心サイズ_RW(ByVal プロパコマンド As Integer, Optional ByVal s As String = "", Optional ByRef lst As ListBox = Nothing, Optional ByRef lbl As Label = Nothing) As String
        Const cボタン_4 = "ランダム"
        Const c候補数 = 4
        Static listcap() As String = {"小", "中", "大", cボタン_4}
        Static i As Integer
        Select Case プロパコマンド
            Case Is = 500
                With lst
                    .Items.Clear()
                    For j = 0 To c候補数 - 1
                        .Items.Add(listcap(j))
                    Next
                End With
                If Not lbl Is Nothing Then
                    ' Mid from position 2 drops the leading "p", so the label reads "中心サイズ".
                    lbl.Text = Mid("p中心サイズ", 2)
                End If
            Case Is = 999
                i = 1
                If Not lst Is Nothing Then lst.SelectedIndex = i
            Case Is = 990
                If Not lst Is Nothing Then lst.SelectedIndex = Ⅹ数値範囲Int(0, c候補数 - 1, i)
            Case Is = cプロパコマンドデフォルト
                Return "p中心サイズ"
            Case Is = cプロパ定義デフォルト
                i = 1
            Case Is = プロパデフォルト
                Return "1"
            ' When the random entry is stored, every read picks a fresh index from 0 to 2, so two
            ' reads can differ.
            Case 17310
                If i < c候補数 - 1 Then
                    Return CStr(i)
                Else
                    Return CStr(zzプロパデーター_IDX_0_1_2_ByRnd())
                End If
            Case Is = cプロパ設定, 17350
                i = Ⅹ数値範囲Int(0, c候補数 - 1, CInt(Val(s)))
            ' The stored index, not the caption, is what goes into the INI line.
            Case Is = cプロパＩＮＩ保存
                Return ⅩIniデーター文_RW(cプロパＩＮＩ保存, "p中心サイズ", CStr(i))'読出し
            Case Is = cプロパＩＮＩ修復
                i = Ⅹ数値範囲Int(0, c候補数 - 1, CInt(Val(ⅩIniデーター文_RW(cプロパＩＮＩ修復, "", s))))'読込み
        End Select
        Return CStr(i)
    End Function

    Friend Function lstリングの間隔_IndexSet_by_DEF(ByVal lstリングの間隔) As Integer
        Return pリングの間隔_RW(999, , CType(lstリングの間隔, ListBox))
    End Function
    Friend Function lstリングの間隔_IndexSet_by_CUR(ByVal lstリングの間隔) As Integer
        Return pリングの間隔_RW(990, , CType(lstリングの間隔, ListBox))
    End Function
    Friend Function lstリングの間隔_SelectedIndexChanged(ByVal lstリングの間隔 As ListBox) As Boolean
        Me.pリングの間隔 = lstリングの間隔.SelectedIndex
        Return True
    End Function
    Friend Function pリングの間隔_ListBox初期化(ByRef lst As ListBox, Optional ByRef lbl As Label = Nothing) As Boolean
        pリングの間隔_RW(500, , lst, lbl)
        Return True
    End Function
    Friend ReadOnly Property pリングの間隔DEF() As Integer
        Get
            Return Me.pリングの間隔_RW(プロパデフォルト)
        End Get
    End Property
    Friend ReadOnly Property pリングの間隔VAL() As Integer
        Get
            Return Me.pリングの間隔_RW(1000)
        End Get
    End Property
    Friend Property pリングの間隔() As Integer
        Get
            Return Me.pリングの間隔_RW(CInt(cプロパ取得))
        End Get
        Set(ByVal Value As Integer)
            Me.pリングの間隔_RW(cプロパ設定, CStr(Value))
        End Set
    End Property
    ''' <summary>
    ''' Same command scheme as p中心サイズ_RW, plus command 1000, which turns the index into the spacing
    ''' in pixels per step.
    ''' </summary>
    Private Function pリングの間隔_RW(ByVal プロパコマンド As Integer, Optional ByVal s As String = "", Optional ByRef lst As ListBox = Nothing, Optional ByRef lbl As Label = Nothing) As String
        Const cボタン_1 = "小さい"
        Const cボタン_2 = "ふつう"
        Const cボタン_3 = "大きい"
        Const cボタン_4 = "ランダム"
        Const c候補数 = 4
        Static listcap() As String = {cボタン_1, cボタン_2, cボタン_3, cボタン_4}
        Static i As Integer
        Select Case プロパコマンド
            Case Is = 500
                With lst
                    .Items.Clear()
                    For j = 0 To c候補数 - 1
                        .Items.Add(listcap(j))
                    Next
                End With
                If Not lbl Is Nothing Then
                    lbl.Text = Mid("pリングの間隔", 2)
                End If
            Case 1000
                Dim ii As Integer
                If i < c候補数 - 1 Then
                    ii = i
                Else
                    ii = zzプロパデーター_IDX_0_1_2_ByRnd()
                End If

                ' Index 0 gives 30 and index 1 gives 50; index 2 falls through to the preset 80.
                ' For the random entry, ii is drawn first and then mapped the same way.
                Dim imax As Integer = 80
                Select Case (ii)
                    Case 0 : imax = 30
                    Case 1 : imax = 50
                End Select
                Return CStr(imax)
            Case Is = 999
                i = 1
                If Not lst Is Nothing Then lst.SelectedIndex = i
            Case Is = 990
                If Not lst Is Nothing Then lst.SelectedIndex = Ⅹ数値範囲Int(0, c候補数 - 1, i)
            Case Is = cプロパコマンドデフォルト
                Return "pリングの間隔"
            Case Is = cプロパ定義デフォルト
                i = 1
            Case Is = プロパデフォルト
                Return "1"
            Case 17310
                If i < c候補数 - 1 Then
                    Return CStr(i)
                Else
                    Return CStr(zzプロパデーター_IDX_0_1_2_ByRnd())
                End If
            Case Is = cプロパ設定, 17350
                i = Ⅹ数値範囲Int(0, c候補数 - 1, CInt(Val(s)))
            Case Is = cプロパＩＮＩ保存
                Return ⅩIniデーター文_RW(cプロパＩＮＩ保存, "pリングの間隔", CStr(i))'読出し
            Case Is = cプロパＩＮＩ修復
                i = Ⅹ数値範囲Int(0, c候補数 - 1, CInt(Val(ⅩIniデーター文_RW(cプロパＩＮＩ修復, "", s))))'読込み
        End Select
        Return CStr(i)
    End Function

    Friend Function lstリングの数_IndexSet_by_DEF(ByVal lstリングの数) As Integer
        Return pリングの数_RW(999, , CType(lstリングの数, ListBox))
    End Function
    Friend Function lstリングの数_IndexSet_by_CUR(ByVal lstリングの数) As Integer
        Return pリングの数_RW(990, , CType(lstリングの数, ListBox))
    End Function
    Friend Function lstリングの数_SelectedIndexChanged(ByVal lstリングの数 As ListBox) As Boolean
        Me.pリングの数 = lstリングの数.SelectedIndex
        Return True
    End Function
    Friend Function pリングの数_ListBox初期化(ByRef lst As ListBox, Optional ByRef lbl As Label = Nothing) As Boolean
        pリングの数_RW(500, , lst, lbl)
        Return True
    End Function
    Friend ReadOnly Property pリングの数DEF() As Integer
        Get
            Return Me.pリングの数_RW(プロパデフォルト)
        End Get
    End Property
    ''' <summary>
    ''' The result is the caption string "15", "25" or "40", converted to Integer by the property's
    ''' return type.
    ''' </summary>
    Friend ReadOnly Property pリングの数VAL() As Integer
        Get
            Return Me.pリングの数_RW(1000)
        End Get
    End Property
    Friend Property pリングの数() As Integer
        Get
            Return Me.pリングの数_RW(CInt(cプロパ取得))
        End Get
        Set(ByVal Value As Integer)
            Me.pリングの数_RW(cプロパ設定, CStr(Value))
        End Set
    End Property
    ''' <summary>
    ''' Same command scheme as the others. Command 1000 returns the list caption itself as the step
    ''' count.
    ''' </summary>
    Private Function pリングの数_RW(ByVal プロパコマンド As Integer, Optional ByVal s As String = "", Optional ByRef lst As ListBox = Nothing, Optional ByRef lbl As Label = Nothing) As String
        Const cボタン_1 = "15"
        Const cボタン_2 = "25"
        Const cボタン_3 = "40"
        Const cボタン_4 = "ランダム"
        Const c候補数 = 4
        Static listcap() As String = {cボタン_1, cボタン_2, cボタン_3, cボタン_4}
        Static i As Integer
        Select Case プロパコマンド
            Case Is = 500
                With lst
                    .Items.Clear()
                    For j = 0 To c候補数 - 1
                        .Items.Add(listcap(j))
                    Next
                End With
                If Not lbl Is Nothing Then
                    lbl.Text = Mid("pリングの数", 2)
                End If
            Case Is = 999
                i = 1
                If Not lst Is Nothing Then lst.SelectedIndex = i
            Case Is = 990
                If Not lst Is Nothing Then lst.SelectedIndex = Ⅹ数値範囲Int(0, c候補数 - 1, i)
            Case 1000
                Dim ii As Integer
                If i < c候補数 - 1 Then
                    ii = i
                Else
                    ii = zzプロパデーター_IDX_0_1_2_ByRnd()
                End If
                ' ii is 0 to 2 here, so the random caption at index 3 is never returned as a
                ' count.
                Return listcap(Ⅹ数値範囲Int(0, c候補数 - 1, ii))
            Case Is = cプロパコマンドデフォルト
                Return "pリングの数"
            Case Is = cプロパ定義デフォルト
                i = 1
            Case Is = プロパデフォルト
                Return "1"
            Case 17310
                If i < c候補数 - 1 Then
                    Return CStr(i)
                Else
                    Return CStr(zzプロパデーター_IDX_0_1_2_ByRnd())
                End If
            Case Is = cプロパ設定, 17350
                i = Ⅹ数値範囲Int(0, c候補数 - 1, CInt(Val(s)))
            Case Is = cプロパＩＮＩ保存
                Return ⅩIniデーター文_RW(cプロパＩＮＩ保存, "pリングの数", CStr(i))'読出し
            Case Is = cプロパＩＮＩ修復
                i = Ⅹ数値範囲Int(0, c候補数 - 1, CInt(Val(ⅩIniデーター文_RW(cプロパＩＮＩ修復, "", s))))'読込み
        End Select
        Return CStr(i)
    End Function

    Friend Function lstリングの太さ_IndexSet_by_DEF(ByVal lstリングの太さ) As Integer
        Return pリングの太さ_RW(999, , CType(lstリングの太さ, ListBox))
    End Function
    Friend Function lstリングの太さ_IndexSet_by_CUR(ByVal lstリングの太さ) As Integer
        Return pリングの太さ_RW(990, , CType(lstリングの太さ, ListBox))
    End Function
    Friend Function lstリングの太さ_SelectedIndexChanged(ByVal lstリングの太さ) As Boolean
        Me.pリングの太さ = lstリングの太さ.SelectedIndex
        Return True
    End Function
    Friend Function pリングの太さ_ListBox初期化(ByRef lst As ListBox, Optional ByRef lbl As Label = Nothing) As Boolean
        pリングの太さ_RW(500, , lst, lbl)
        Return True
    End Function
    Friend ReadOnly Property pリングの太さDEF() As Integer
        Get
            Return Me.pリングの太さ_RW(プロパデフォルト)
        End Get
    End Property
    Friend Property pリングの太さ() As Integer
        Get
            Return Me.pリングの太さ_RW(CInt(cプロパ取得))
        End Get
        Set(ByVal Value As Integer)
            Me.pリングの太さ_RW(cプロパ設定, CStr(Value))
        End Set
    End Property
    ''' <summary>
    ''' Same command scheme as p中心サイズ_RW. The stored index itself becomes the thickness used in the
    ''' pen-width formula.
    ''' </summary>
    Private Function pリングの太さ_RW(ByVal プロパコマンド As Integer, Optional ByVal s As String = "", Optional ByRef lst As ListBox = Nothing, Optional ByRef lbl As Label = Nothing) As String
        Const cボタン_1 = "細い"
        Const cボタン_2 = "ふつう"
        Const cボタン_3 = "太い"
        Const cボタン_4 = "ランダム"
        Const c候補数 = 4
        Static listcap() As String = {cボタン_1, cボタン_2, cボタン_3, cボタン_4}
        Static i As Integer
        Select Case プロパコマンド
            Case Is = 500
                With lst
                    .Items.Clear()
                    For j = 0 To c候補数 - 1
                        .Items.Add(listcap(j))
                    Next
                End With
                If Not lbl Is Nothing Then
                    lbl.Text = Mid("pリングの太さ", 2)
                End If
            Case Is = 999
                i = 1
                If Not lst Is Nothing Then lst.SelectedIndex = i
            Case Is = 990
                If Not lst Is Nothing Then lst.SelectedIndex = Ⅹ数値範囲Int(0, c候補数 - 1, i)
            Case Is = cプロパコマンドデフォルト
                Return "pリングの太さ"
            Case Is = cプロパ定義デフォルト
                i = 1
            Case Is = プロパデフォルト
                Return "1"
            Case 17310
                If i < c候補数 - 1 Then
                    Return CStr(i)
                Else
                    Return CStr(zzプロパデーター_IDX_0_1_2_ByRnd())
                End If
            Case Is = cプロパ設定, 17350
                i = Ⅹ数値範囲Int(0, c候補数 - 1, CInt(Val(s)))
            Case Is = cプロパＩＮＩ保存
                Return ⅩIniデーター文_RW(cプロパＩＮＩ保存, "pリングの太さ", CStr(i))'読出し
            Case Is = cプロパＩＮＩ修復
                i = Ⅹ数値範囲Int(0, c候補数 - 1, CInt(Val(ⅩIniデーター文_RW(cプロパＩＮＩ修復, "", s))))'読込み
        End Select
        Return CStr(i)
    End Function

    Friend Function lstリングの速さ_IndexSet_by_DEF(ByVal lstリングの速さ) As Integer
        Return pリングの速さ_RW(999, , CType(lstリングの速さ, ListBox))
    End Function
    Friend Function lstリングの速さ_IndexSet_by_CUR(ByVal lstリングの速さ) As Integer
        Return pリングの速さ_RW(990, , CType(lstリングの速さ, ListBox))
    End Function
    Friend Function lstリングの速さ_SelectedIndexChanged(ByVal lstリングの速さ As ListBox) As Boolean
        Me.pリングの速さ = lstリングの速さ.SelectedIndex
        Return True
    End Function
    Friend Function pリングの速さ_ListBox初期化(ByRef lst As ListBox, Optional ByRef lbl As Label = Nothing) As Boolean
        pリングの速さ_RW(500, , lst, lbl)
        Return True
    End Function
    Friend ReadOnly Property pリングの速さDEF() As Integer
        Get
            Return Me.pリングの速さ_RW(プロパデフォルト)
        End Get
    End Property
    ''' <summary>
    ''' The string from command 1000 is converted implicitly to the timer interval in milliseconds.
    ''' </summary>
    Friend ReadOnly Property pリングの速さVALtimer() As Integer
        Get
            Dim スピードms As Integer = Me.pリングの速さ_RW(1000)
            Return スピードms
        End Get
    End Property
    Friend Property pリングの速さ() As Integer
        Get
            Return Me.pリングの速さ_RW(CInt(cプロパ取得))
        End Get
        Set(ByVal Value As Integer)
            Me.pリングの速さ_RW(cプロパ設定, CStr(Value))
        End Set
    End Property
    ''' <summary>
    ''' Same command scheme as the others. Command 1000 maps the index to a timer interval.
    ''' </summary>
    Private Function pリングの速さ_RW(ByVal プロパコマンド As Integer, Optional ByVal s As String = "", Optional ByRef lst As ListBox = Nothing, Optional ByRef lbl As Label = Nothing) As String
        Const cボタン_1 = "遅い"
        Const cボタン_2 = "ふつう"
        Const cボタン_3 = "早い"
        Const cボタン_4 = "ランダム"
        Const c候補数 = 4
        Static listcap() As String = {cボタン_1, cボタン_2, cボタン_3, cボタン_4}
        Static i As Integer
        Select Case プロパコマンド
            Case Is = 500
                With lst
                    .Items.Clear()
                    For j = 0 To c候補数 - 1
                        .Items.Add(listcap(j))
                    Next
                End With
                If Not lbl Is Nothing Then
                    lbl.Text = Mid("pリングの速さ", 2)
                End If
            Case Is = 999
                i = 1
                If Not lst Is Nothing Then lst.SelectedIndex = i
            Case Is = 990
                If Not lst Is Nothing Then lst.SelectedIndex = Ⅹ数値範囲Int(0, c候補数 - 1, i)
            Case 1000
                Dim ii As Integer
                If i < c候補数 - 1 Then
                    ii = i
                Else
                    ii = zzプロパデーター_IDX_0_1_2_ByRnd()
                End If
                ' Index 0 gives 40 ms, index 1 gives 15 ms, and index 2 and the random draw of 2
                ' keep the preset 6 ms.
                Dim wkms As Integer = 6
                Select Case (ii)
                    Case 0 : wkms = 40
                    Case 1 : wkms = 15
                End Select
                Return CStr(wkms)
            Case Is = cプロパコマンドデフォルト
                Return "pリングの速さ"
            Case Is = cプロパ定義デフォルト
                i = 1
            Case Is = プロパデフォルト
                Return "1"
            Case 17310
                If i < c候補数 - 1 Then
                    Return CStr(i)
                Else
                    Return CStr(zzプロパデーター_IDX_0_1_2_ByRnd())
                End If
            Case Is = cプロパ設定, 17350
                i = Ⅹ数値範囲Int(0, c候補数 - 1, CInt(Val(s)))
            Case Is = cプロパＩＮＩ保存
                Return ⅩIniデーター文_RW(cプロパＩＮＩ保存, "pリングの速さ", CStr(i))'読出し
            Case Is = cプロパＩＮＩ修復
                i = Ⅹ数値範囲Int(0, c候補数 - 1, CInt(Val(ⅩIniデーター文_RW(cプロパＩＮＩ修復, "", s))))'読込み
        End Select
        Return CStr(i)
    End Function

    ''' <summary>
    ''' Keeps the colour picker visible only in specified-colour mode. It is called both through the
    ''' event and directly after the dialog loads.
    ''' </summary>
    Private Sub 五clsRingShow_Onリングの色ModeChanged(ByVal r指定の色使用 As Boolean) Handles Me.Onリングの色ModeChanged
        If Not o色見本 Is Nothing Then o色見本.CboxVisible = r指定の色使用
    End Sub

    Friend Function lstリングの色_IndexSet_by_DEF(ByVal lstリングの色) As Integer
        Return pリングの色_RW(999, , CType(lstリングの色, ListBox))
    End Function
    Friend Function lstリングの色_IndexSet_by_CUR(ByVal lstリングの色) As Integer
        Return pリングの色_RW(990, , CType(lstリングの色, ListBox))
    End Function
    Friend Function lstリングの色_SelectedIndexChanged(ByVal lstリングの色 As ListBox) As Boolean
        Me.pリングの色 = lstリングの色.SelectedIndex
        ' In random mode the picker is left alone; in specified-colour mode it is moved to the
        ' stored ring colour.
        If Not Me.pリングの色use指定の色 Then Return True

        If Not o色見本 Is Nothing Then o色見本.CboxCurColor = Me.pリングの色VALcolor

        Return True
    End Function
    Friend Function pリングの色_ListBox初期化(ByRef lst As ListBox, Optional ByRef lbl As Label = Nothing) As Boolean
        pリングの色_RW(500, , lst, lbl)

        Return True
    End Function
    Friend ReadOnly Property pリングの色DEF() As Integer
        Get
            Return Me.pリングの色_RW(プロパデフォルト)
        End Get
    End Property
    ''' <summary>
    ''' Reading gives a new random colour each time in random mode, or the stored colour otherwise.
    ''' Writing stores the colour and repaints the sample label.
    ''' </summary>
    Friend Property pリングの色VALcolor() As Integer
        Get
            Return Me.pリングの色_RW(1000)
        End Get
        Set(ByVal Value As Integer)
            pリングの色_RW(1001, CStr(Value))
            gggbol = SetCurColor_mlblリングの色smp()
        End Set
    End Property
    ''' <summary>
    ''' Command 2000 returns "True" or "False", which CBool turns back into a Boolean.
    ''' </summary>
    Friend ReadOnly Property pリングの色use指定の色() As Boolean
        Get
            Return CBool(pリングの色_RW(2000))
        End Get
    End Property
    Friend Property pリングの色() As Integer
        Get
            Return Me.pリングの色_RW(CInt(cプロパ取得))
        End Get
        Set(ByVal Value As Integer)
            Me.pリングの色_RW(cプロパ設定, CStr(Value))
            gggbol = SetCurColor_mlblリングの色smp()
        End Set
    End Property
    ''' <summary>
    ''' Index 0 is random colour and 1 is the specified colour, which is kept in the Static
    ''' wkRingColor. Commands 1000, 1001 and 2000 read the colour, store it and report the mode. The
    ''' INI line holds the index and the colour joined by "|||".
    ''' </summary>
    Private Function pリングの色_RW(ByVal プロパコマンド As Integer, Optional ByVal s As String = "", Optional ByRef lst As ListBox = Nothing, Optional ByRef lbl As Label = Nothing) As String
        Const cボタン_1 = "ランダム"
        Const cボタン_2 = "指定の色"
        Const c候補数 = 2
        Static listcap() As String = {cボタン_1, cボタン_2}
        Static i As Integer, wkRingColor As Integer

        ' i0 keeps the index from before the command so that a change can be detected at the end.
        Dim i0 As Integer
        i0 = i

        Select Case プロパコマンド
            Case Is = 500
                With lst
                    .Items.Clear()
                    For j = 0 To c候補数 - 1
                        .Items.Add(listcap(j))
                    Next
                End With
                If Not lbl Is Nothing Then
                    lbl.Text = Mid("pリングの色", 2)
                End If
                ' Filling the list also resets the stored colour, so it happens on every dialog
                ' load.
                wkRingColor = 16711680 '青
            Case Is = 999
                i = 0
                If Not lst Is Nothing Then lst.SelectedIndex = i
                wkRingColor = 16711680 '青
            Case Is = 990
                If Not lst Is Nothing Then lst.SelectedIndex = Ⅹ数値範囲Int(0, c候補数 - 1, i)
            Case 1000
                Dim wkコアカラー As Integer
                If i < 1 Then
                    wkコアカラー = Ⅹ色RndColor(1)
                Else
                    wkコアカラー = wkRingColor
                End If
                Return CStr(wkコアカラー)
            ' The value from Val is passed to Ⅹ数値範囲Int with the limits 0 and 16777215 before it is
            ' stored.
            Case 1001
                wkRingColor = Ⅹ数値範囲Int(0, 16777215, CInt(Val(s)))
            Case 2000
                Return CStr(IIf(i <> 0, "True", "False"))
            Case Is = cプロパコマンドデフォルト
                Return "pリングの色"
            Case Is = cプロパ定義デフォルト
                i = 0
                wkRingColor = 16711680 '青
            Case Is = プロパデフォルト
                Return "0"
            Case 17310
                Return CStr(i)
            Case Is = cプロパ設定, 17350
                i = Ⅹ数値範囲Int(0, c候補数 - 1, CInt(Val(s)))
            Case Is = cプロパＩＮＩ保存
                ' For example, index 1 with colour 255 is written as "1|||255".
                Dim ss = CStr(i) & "|||" & CStr(wkRingColor)
                Return ⅩIniデーター文_RW(cプロパＩＮＩ保存, "pリングの色", ss)'読出し
            Case Is = cプロパＩＮＩ修復
                Dim ss = ⅩIniデーター文_RW(cプロパＩＮＩ修復, "", s)'読込み
                ' i_ptr is 1 + 3 + 1 = 5: one digit for the index, then the three-character
                ' separator. The colour starts at position 5, and a value shorter than 5
                ' characters leaves both the index and the colour unchanged.
                Dim i_ptr = 1 + Len("|||") + 1
                If Len(ss) >= i_ptr Then
                    i = Ⅹ数値範囲Int(0, 1, CInt(Val(Mid(ss, 1, 1))))
                    wkRingColor = Ⅹ色の値の検査修正値(CInt(Val(Mid(ss, i_ptr))))
                End If
        End Select

        ' Any command that changes the index raises the mode event, including defaults and INI
        ' restore. This way the picker's visibility follows the mode without separate calls.
        If i <> i0 Then
            RaiseEvent Onリングの色ModeChanged(i <> 0)
        End If

        Return CStr(i)
    End Function


    ''' <summary>
    ''' Rnd returns a value from 0 up to but not including 1. Below 0.33 gives 0 and below 0.66
    ''' gives 1; the rest gives 2, so 2 is chosen slightly more often.
    ''' </summary>
    Private Function zzプロパデーター_IDX_0_1_2_ByRnd() As Integer
        Dim i As Integer

        '相対描画
        Dim rンダムIDX_相対描画 As Single = Rnd()
        If rンダムIDX_相対描画 < 0.33 Then
            i = 0
        ElseIf rンダムIDX_相対描画 < 0.66 Then
            i = 1
        Else
            i = 2
        End If
        Return i
    End Function
#End Region

    ''' <summary>
    ''' The constructor runs the definition-default command over all settings, so each Static value
    ''' starts at its default before any INI restore. The one-element array is only a placeholder
    ''' for the unused INI parameter.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        Dim dmy() As String = {""}
        gggbol = aaプロパティ初期化_INI読出し書込みsub(cプロパ定義デフォルト, dmy, 0)

    End Sub


    ''' <summary>
    ''' With the definition-default command, every setting gets its default. With INI restore, each
    ''' array line from index 1 up is matched to a setting by its "key=" prefix. With INI save, a
    ''' marker line, seven setting lines and a closing marker are written after CurIDX. CurIDX is
    ''' ByRef and is moved past the lines read or written.
    ''' </summary>
    Friend Function aaプロパティ初期化_INI読出し書込みsub(ByRef プロパコマンド As Integer, ByRef ini配列() As String, ByRef CurIDX As Integer) As Boolean

        Dim UB As Integer
        Dim strSection As String
        Dim 定型 As String = "*********************リングショーデーター*********************"

        UB = UBound(ini配列)

        With Me
            Select Case プロパコマンド

                Case cプロパ定義デフォルト
                    .pリングショーをする_RW(プロパコマンド)

                    .p中心サイズ_RW(プロパコマンド)

                    .pリングの間隔_RW(プロパコマンド)

                    .pリングの数_RW(プロパコマンド)

                    .pリングの太さ_RW(プロパコマンド)

                    .pリングの速さ_RW(プロパコマンド)


                    .pリングの色_RW(プロパコマンド)

                Case cプロパＩＮＩ修復

                    ' Each key prefix ends in "=", so no key can match as the start of a longer
                    ' key.
                    strSection = .pリングショーをする_RW(cプロパコマンドデフォルト) & "="
                    Dim s中心サイズ = .p中心サイズ_RW(cプロパコマンドデフォルト) & "="
                    Dim sリングの間隔 = .pリングの間隔_RW(cプロパコマンドデフォルト) & "="
                    Dim sリングの数 = .pリングの数_RW(cプロパコマンドデフォルト) & "="
                    Dim sリングの太さ = .pリングの太さ_RW(cプロパコマンドデフォルト) & "="
                    Dim sリングの速さ = .pリングの速さ_RW(cプロパコマンドデフォルト) & "="
                    Dim sリングの色 = .pリングの色_RW(cプロパコマンドデフォルト) & "="
                    '「txt定型」調整iniの読込み

                    For CurIDX = 1 To UBound(ini配列)
                        Dim s定型調整 As String = ini配列(CurIDX)
                        ' InStr returning 1 means the line begins with the key. Only the first
                        ' matching branch handles a line, and lines matching no key are skipped.
                        If InStr(s定型調整, strSection) = 1 Then
                            .pリングショーをする_RW(プロパコマンド, s定型調整)
                        ElseIf InStr(s定型調整, s中心サイズ) = 1 Then
                            .p中心サイズ_RW(プロパコマンド, s定型調整)
                        ElseIf InStr(s定型調整, sリングの間隔) = 1 Then
                            .pリングの間隔_RW(プロパコマンド, s定型調整)
                        ElseIf InStr(s定型調整, sリングの数) = 1 Then
                            .pリングの数_RW(プロパコマンド, s定型調整)
                        ElseIf InStr(s定型調整, sリングの太さ) = 1 Then
                            .pリングの太さ_RW(プロパコマンド, s定型調整)
                        ElseIf InStr(s定型調整, sリングの速さ) = 1 Then
                            .pリングの速さ_RW(プロパコマンド, s定型調整)
                        ElseIf InStr(s定型調整, sリングの色) = 1 Then
                            .pリングの色_RW(プロパコマンド, s定型調整)
                        End If
                    Next

                ' Each write first checks for room. As soon as the array is full, the function
                ' returns True, leaving the remaining lines unwritten.
                Case cプロパＩＮＩ保存

                    'ここに追加するKey:=は「イコール」で作ること
                    CurIDX = CurIDX + 1
                    If CurIDX <= UB Then
                        ini配列(CurIDX) = 定型
                    Else
                        Return True
                    End If

                    CurIDX = CurIDX + 1
                    If CurIDX <= UB Then
                        ini配列(CurIDX) = .pリングショーをする_RW(プロパコマンド)
                    Else
                        Return True
                    End If


                    CurIDX = CurIDX + 1
                    If CurIDX <= UB Then
                        ini配列(CurIDX) = .p中心サイズ_RW(プロパコマンド)
                    Else
                        Return True
                    End If

                    CurIDX = CurIDX + 1
                    If CurIDX <= UB Then
                        ini配列(CurIDX) = .pリングの間隔_RW(プロパコマンド)
                    Else
                        Return True
                    End If

                    CurIDX = CurIDX + 1
                    If CurIDX <= UB Then
                        ini配列(CurIDX) = .pリングの数_RW(プロパコマンド)
                    Else
                        Return True
                    End If

                    CurIDX = CurIDX + 1
                    If CurIDX <= UB Then
                        ini配列(CurIDX) = .pリングの太さ_RW(プロパコマンド)
                    Else
                        Return True
                    End If

                    CurIDX = CurIDX + 1
                    If CurIDX <= UB Then
                        ini配列(CurIDX) = .pリングの速さ_RW(プロパコマンド)
                    Else
                        Return True
                    End If

                    CurIDX = CurIDX + 1
                    If CurIDX <= UB Then
                        ini配列(CurIDX) = .pリングの色_RW(プロパコマンド)
                    Else
                        Return True
                    End If

                    '終わりか
                    CurIDX = CurIDX + 1
                    If CurIDX <= UB Then
                        ini配列(CurIDX) = 定型
                    Else
                        Return True
                    End If
            End Select

        End With
    End Function
End Class
