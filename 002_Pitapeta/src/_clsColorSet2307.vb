' Builds and drives a color picker painted into the bitmap of a PictureBox: a central grid of
' selectable colors, four gradient strips around it, two corner buttons and two corner swatches.
' Make_1_Del_2 and Make_Del create the PictureBox and a 五clsWakuwaku selection frame, then
' zzSetSizeDraw sizes the bitmap and has zzDrawMain compute the rectangles in mRects and the mRcGD
' strip arrays. The mouse handlers reuse those rectangles, which is why layout has to happen
' before input. Mouse input goes through MouseEvent, which either reads the pixel under the cursor
' or maps the position to a grid color with zzColorValGetSetXY, then assigns CurMainColor or
' CurColor. Those setters repaint the strips, move the frame and raise the Color events or the
' Integer events, chosen by UseColorIO.
Option Explicit On
Option Strict On

Friend Class 五clsColorSet2307

    ''' <summary>
    ''' Bounds passed to Ⅹ数値範囲Int for the requested width and height in zzSetSizeDraw, before the
    ''' PictureBox and its bitmap are sized.
    ''' </summary>
    Private Const cサイズ最小 As Integer = 180
    Private Const cサイズ最大 As Integer = 4000

    ''' <summary>
    ''' Declared WithEvents so the MouseDown, MouseMove and MouseUp handlers below attach to it. It
    ''' stays Nothing until Make_Del creates it, and most members return False or skip drawing while
    ''' it is Nothing.
    ''' </summary>
    Private WithEvents mPCB As PictureBox = Nothing
    ''' <summary>
    ''' Tells zzDrawMain what to redraw. Values of 2000 or more skip the grid and frame but still
    ''' redraw the buttons and run the panel check. Values from 1000 to 1999 return at once after
    ''' being reset to 0. After the entry check in zzDrawMain, 0 and the constant below are both
    ''' handled as a full relayout.
    ''' </summary>
    Private m描画呼び出し原因 As Integer
    Private Const c原因再計算と中心部の描画は不要 As Integer = 124
    Private m原因クリック_5_6_ボタン_DN As Integer = 1000
    Private m原因クリック_5_6_ボタン_UP As Integer = 2000
    ''' <summary>
    ''' When True, the next zzSetSizeDraw pass skips zzDrawMain once and clears the flag. zz選択枠をセット
    ''' sets it, while a new bitmap, zzmPCB_WndAllRefresh and the CurColor setter clear it.
    ''' </summary>
    Private m選択枠の設定原因 As Boolean = False
    ''' <summary>
    ''' Index 0 is the central color grid, and 1 to 4 are the strips above, right, below and left of
    ''' it. 5 to 8 are the corners clockwise from top-left: 5 and 6 act as buttons, while 7 and 8
    ''' are filled with CurColor.
    ''' </summary>
    Private mRects(8) As RECT
    ''' <summary>
    ''' Each strip array holds MainPich234 cubed cells at indexes 1 and up, so a MainPich234 of 4
    ''' uses all 64. Index 0 is never filled.
    ''' </summary>
    Private mRcGD上(64) As RECT
    Private mRcGD右(64) As RECT
    Private mRcGD下(64) As RECT
    Private mRcGD左(64) As RECT
    ''' <summary>
    ''' Background color painted over the whole image. The mouse code ignores pixels of this color,
    ''' and both color setters replace a requested color equal to it with white, so it can never
    ''' become a selection.
    ''' </summary>
    Private Const cLineColor As Integer = &HFEFEFE
    ''' <summary>
    ''' Holds the ColorChangeMode reported by the next raised event. Mouse code sets it just before
    ''' assigning a color property and restores 外部からの設定 right after, so any other assignment reports
    ''' that mode.
    ''' </summary>
    Private mChaneMode As Integer
    ''' <summary>
    ''' True only while a mouse-up is being processed. It makes the color setters raise their events
    ''' even when the color did not change.
    ''' </summary>
    Private mEventMouseUp As Boolean

    ''' <summary>
    ''' Image size seen by the last zzDrawMain call; a difference forces a full relayout.
    ''' </summary>
    Private mImgWD As Integer = 0
    Private mImgHT As Integer = 0
    Private m枠 As 五clsWakuwaku = Nothing


    ''' <summary>
    ''' The three events with Color arguments are raised when UseColorIO is True. The Integer events
    ''' below carry the same data as OLE color values and are raised otherwise.
    ''' </summary>
    Event OnMainColorChangedColorIO(ByVal rCurMainColor As Color, ByVal rCurColor As Color, ByVal rChangeMode As ColorChangeMode, ByVal rEventMouseUp As Boolean)
    Event OnColorChangedColorIO(ByVal rCurMainColor As Color, ByVal rCurColor As Color, ByVal rChangeMode As ColorChangeMode, ByVal rEventMouseUp As Boolean)
    Event OnPanelChangedColorIO(ByVal rPropertyNames As String, ByVal rCurMainColor As Color, ByVal rCurColor As Color)

    Event OnMainColorChanged(ByVal rCurMainColor As Integer, ByVal rCurColor As Integer, ByVal rChangeMode As ColorChangeMode, ByVal rEventMouseUp As Boolean)
    Event OnColorChanged(ByVal rCurMainColor As Integer, ByVal rCurColor As Integer, ByVal rChangeMode As ColorChangeMode, ByVal rEventMouseUp As Boolean)
    Event OnPanelChanged(ByVal rPropertyNames As String, ByVal rCurMainColor As Integer, ByVal rCurColor As Integer)

    Private mUseColorIO As Boolean = False

    ''' <summary>
    ''' Reported in the change events to say what caused the change.
    ''' </summary>
    Public Enum ColorChangeMode
        外部からの設定
        マウス移動あるいはキー入力
        パネルモード234チェンジ
        グラデーションチェンジ
    End Enum

    '2022/08/02 13:00:10()
    Friend Function Make_1_Del_2(rMake1Del2 As Integer, ByRef w色見本mLoading As Boolean, rParent As Windows.Forms.Control, rLeft As Integer, rTop As Integer, rWidth As Integer, rHeight As Integer, Optional rEnabled As Boolean = True, Optional rMainPich234 As Integer = 3, Optional rGradationBoxSize As Integer = 12, Optional rGradationPich As Integer = 2, Optional rFocusBoxLineColorGot As Integer = &HFF0000, Optional rFocusBoxLineColorLost As Integer = &HFF0000, Optional rFocusBoxLineWidth As Integer = 15, Optional rFrameWidth As Integer = 15, Optional rCurMainColor As Integer = &HC0C0C0) As Boolean
        ' w色見本mLoading is raised for the duration of the call and lowered after the Try block, so
        ' it also ends up False after an exception.
        Make_1_Del_2 = False
        w色見本mLoading = True
        Try
            ' 1 creates the picker and any other value deletes it. Creating when it already
            ' exists, or deleting when nothing exists, just returns True.
            Select Case rMake1Del2
                Case 1
                    If mPCB Is Nothing = True Then
                        ' These properties are assigned while mPCB is still Nothing, so their
                        ' setters only store values: zzmPCB_WndAllRefresh returns False early and
                        ' CurMainColor skips drawing and events. The first paint happens inside
                        ' Make_Del.
                        Me.Enabled = rEnabled
                        Me.MainPich234 = rMainPich234
                        Me.GradationBoxSize = rGradationBoxSize
                        Me.GradationPich = rGradationPich
                        Me.FocusBoxLineColorGot = rFocusBoxLineColorGot
                        Me.FocusBoxLineColorLost = rFocusBoxLineColorLost
                        Me.FocusBoxLineWidth = rFocusBoxLineWidth
                        Me.FrameWidth = rFrameWidth
                        Me.CurMainColor() = rCurMainColor
                        Make_1_Del_2 = Make_Del(1, rParent, rLeft, rTop, rWidth, rHeight)
                    Else
                        Make_1_Del_2 = True
                    End If
                Case Else
                    If mPCB Is Nothing = False Then
                        Make_1_Del_2 = Make_Del(2, Nothing, 0, 0, 0, 0)
                    Else
                        Make_1_Del_2 = True
                    End If
            End Select
        Catch ex As Exception
            MsgBox("ERROR in 五clsColorSet2307.Make_1_Del_2()" & gggCR2 & ex.ToString)
            Make_1_Del_2 = False
        End Try
        w色見本mLoading = False
    End Function
    Friend Sub Refresh()
        If mPCB Is Nothing = False Then
            mPCB.Refresh()
        End If
    End Sub
    ''' <summary>
    ''' Create branch builds the PictureBox and its frame object, then sizes and paints through
    ''' zzSetSizeDraw. If that fails, the frame and the PictureBox are torn down again and False is
    ''' returned. The delete branch releases the frame first, then disposes the PictureBox.
    ''' </summary>
    Friend Function Make_Del(Make1_Del2 As Integer, rParent As Windows.Forms.Control, rLeft As Integer, rTop As Integer, rWidth As Integer, rHeight As Integer) As Boolean
        Try
            Select Case Make1_Del2
                Case 1
                    If rParent Is Nothing = True Then
                        Return False
                    End If
                    mPCB = New PictureBox
                    If mPCB Is Nothing = True Then
                        Return False
                    End If
                    m枠 = New 五clsWakuwaku
                    ' The frame object is built around the new PictureBox and brought to the
                    ' front, so the selection frame stays visible over the painted image.
                    gggbol = m枠.aa_Make(mPCB, 1, Color.Red)
                    gggbol = m枠.aa_BringToFront()
                    With mPCB
                        .Parent = rParent
                        .BorderStyle = BorderStyle.None
                        .SizeMode = PictureBoxSizeMode.Normal
                        If Me.zzSetSizeDraw(1, rLeft, rTop, rWidth, rHeight) = False Then
                            'ERROR
                            gggbol = m枠.aa_Delete()
                            m枠 = Nothing
                            mPCB.Dispose()
                            mPCB = Nothing
                            Return False
                        Else
                        End If
                    End With
                    Make_Del = mPCB Is Nothing = False
                Case Else
                    If m枠 Is Nothing = False Then
                        gggbol = m枠.aa_Delete()
                        m枠 = Nothing
                    End If
                    If mPCB Is Nothing = False Then
                        mPCB.Dispose()
                        mPCB = Nothing
                    End If
                    Make_Del = True
            End Select

        Catch ex As Exception
            MsgBox("ERROR in 五clsColorSet2307.Make_Del()")
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Same sizing path as creation (mode 2). A new bitmap is only made when the bounded size
    ''' differs from the current image.
    ''' </summary>
    Friend Function ReSizeDraw(rLeft As Integer, rTop As Integer, rWidth As Integer, rHeight As Integer) As Boolean
        ReSizeDraw = zzSetSizeDraw(2, rLeft, rTop, rWidth, rHeight)
    End Function
    ''' <summary>
    ''' Mode 1 or 2 sizes the control and bitmap, and mode 3 only repaints. All modes then paint
    ''' through a GDI device context taken from the bitmap, and return what zzDrawMain returned.
    ''' </summary>
    Private Function zzSetSizeDraw(Make1_ReSize2_Draw3 As Integer, rLeft As Integer, rTop As Integer, rWidth As Integer, rHeight As Integer) As Boolean
        Static sImageCreateCount As Integer
        If mPCB Is Nothing = True Then
            Return False
        End If
        Select Case Make1_ReSize2_Draw3
            Case 1, 2
                ' Example: a requested width of 100 and height of 5000 are passed with the bounds
                ' 180 and 4000 before use.
                Dim w幅 As Integer = Ⅹ数値範囲Int(cサイズ最小, cサイズ最大, rWidth)
                Dim w高 As Integer = Ⅹ数値範囲Int(cサイズ最小, cサイズ最大, rHeight)
                ' The control is only moved or resized when the bounded width or height differs
                ' from its current size.
                If (mPCB.Width = w幅) = False Or (mPCB.Height = w高) = False Then
                    mPCB.SetBounds(Math.Max(0, rLeft), Math.Max(0, rTop), w幅, w高)
                End If
                Dim w幅高さが変わっている As Boolean = False
                If mPCB.Image Is Nothing = True Then
                    w幅高さが変わっている = True
                Else
                    w幅高さが変わっている = CBool((mPCB.Image.Width = w幅) = False Or (mPCB.Image.Height = w高) = False)
                End If
                ' Replacing the bitmap clears m選択枠の設定原因, so a new bitmap is always fully painted
                ' by zzDrawMain rather than skipped.
                If w幅高さが変わっている = True Then
                    If mPCB.Image Is Nothing = False Then
                        mPCB.Image.Dispose()
                        mPCB.Image = Nothing
                    End If
                    mPCB.Image = New Bitmap(w幅, w高)
                    m選択枠の設定原因 = False
                    sImageCreateCount += 1
                End If
            Case 3
            Case Else
        End Select
        If mPCB.Image Is Nothing = True Then
            Return False
        End If
        Dim w神IsOK As Boolean = False
        ' Image の書き込みが必要な行為 するしないはZZDRAWMAINが決定するが
        ' マスク付き もここで決まるので 白ペン書き込みOK&マスクOK
        Dim w色見心g As Graphics = Graphics.FromImage(mPCB.Image)
        If w色見心g Is Nothing = False Then
            Dim w色見心hdc As IntPtr
            ' zzDrawMain and the helpers it calls draw with GDI calls on this handle. ReleaseHdc
            ' must come before the Graphics is disposed and before the control is refreshed.
            w色見心hdc = w色見心g.GetHdc()
            If w色見心hdc = IntPtr.Zero Then
                'CLOSEしてから 描画でエラーが起きたらRet=Falseが返る
            Else
                If m選択枠の設定原因 = True Then
                    '選択枠の設定で書き込み中ではなかったので 書き込まない
                    m選択枠の設定原因 = False
                    w神IsOK = True
                Else
                    w神IsOK = Me.zzDrawMain(CInt(w色見心hdc))
                End If
                w色見心g.ReleaseHdc(w色見心hdc)
                mPCB.Refresh()
            End If
            w色見心g.Dispose()
        End If
        Return w神IsOK
    End Function
    ''' <summary>
    ''' Reports the size of the bitmap, not of the control, and returns False if either does not
    ''' exist yet.
    ''' </summary>
    Friend Function GetSize(ByRef wWidth As Integer, ByRef wHeight As Integer) As Boolean
        If mPCB Is Nothing = True Then
            Return False
        End If
        With mPCB
            If .Image Is Nothing = True Then
                Return False
            End If
            With .Image
                wWidth = .Width
                wHeight = .Height
            End With
        End With
        Return True
    End Function

    ''' <summary>
    ''' Converts both colors with ColorTranslator.ToOle and compares them with the Integer overload.
    ''' </summary>
    Friend Function 色1色2は現在モードでの誤差範囲内で同じ(色1 As Color, 色2 As Color) As Boolean
        Return 色1色2は現在モードでの誤差範囲内で同じ(ColorTranslator.ToOle(色1), ColorTranslator.ToOle(色2))
    End Function

    '2022/07/29 16:21:35()
    Friend Function 色1色2は現在モードでの誤差範囲内で同じ(色1 As Integer, 色2 As Integer) As Boolean
        ' Tolerance per channel shrinks as the grid gets finer. With MainPich234 of 2 it is
        ' 256/4/2 = 32, with 3 it is CInt(14.22) = 14, and with 4 it is 8. Two colors match only
        ' when all three channel differences are within it.
        Dim w23 As Integer = CInt(256 / (MainPich234 * MainPich234) / 2)
        Dim w色1R As Integer
        Dim w色1G As Integer
        Dim w色1B As Integer
        Dim w色2R As Integer
        Dim w色2G As Integer
        Dim w色2B As Integer
        gggint = -CInt(Ⅹ色RGB値(色1, w色1R, w色1G, w色1B))
        gggint = -CInt(Ⅹ色RGB値(色2, w色2R, w色2G, w色2B))
        色1色2は現在モードでの誤差範囲内で同じ = CBool(Math.Abs(w色1R - w色2R) <= w23 And Math.Abs(w色1G - w色2G) <= w23 And Math.Abs(w色1B - w色2B) <= w23)
    End Function

    Private Sub mPCB_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles mPCB.MouseDown
        ' Mode 1 is mouse down, 2 is move and 3 is up. All three handlers pass 0 as the value to
        ' return on failure.
        MouseEvent(1, e.X, e.Y, 0)
    End Sub

    Private Sub mPCB_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles mPCB.MouseMove
        MouseEvent(2, e.X, e.Y, 0)
        ' Refresh after each move so frame moves and repainted strips show while dragging.
        mPCB.Refresh()
    End Sub

    Private Sub mPCB_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles mPCB.MouseUp
        MouseEvent(3, e.X, e.Y, 0)
        mPCB.Refresh()
    End Sub

    ''' <summary>
    ''' Returns the picked color on down or move, the button index when a button is pressed, and 0
    ''' otherwise. The Static variables remember the press position and the pressed button across
    ''' the separate down, move and up calls.
    ''' </summary>
    Private Function MouseEvent(rDown1_Move2_Up3 As Integer, X As Integer, Y As Integer, ErrorRetColor As Integer) As Integer
        '戻り値は今の明るい1色名
        Static sMouseDown As Boolean
        Static sDownX As Integer
        Static sDownY As Integer
        Static sDownButton As Integer
        mEventMouseUp = False
        If rDown1_Move2_Up3 = 3257 Then
            Return CInt(IIf(sMouseDown, 2976, 0))
        End If
        ' A disabled picker drops any press in progress, so a later up event does nothing.
        If Enabled = False Then
            sMouseDown = False
            Return ErrorRetColor
        End If
        If mPCB Is Nothing = True Then
            Return ErrorRetColor
        End If
        Dim ColX As Integer
        Dim ColY As Integer
        ' %%%%%%%%%%  DOWN  %%%%%%%%%%
        If rDown1_Move2_Up3 = 1 Then
            sMouseDown = True
            sDownX = X
            sDownY = Y
            sDownButton = 0
            Dim wBtn As Integer
            For wBtn = 5 To 6
                If ⅩRect内にXY座標がある(X, Y, mRects(wBtn)) = True Then
                    sDownButton = wBtn
                    gggbol = Me.zzBtnDrawInImageすぐに(False, sDownButton)
                    Return wBtn
                End If
            Next
        End If

        ' %%%%%%%%%%  MOVE  %%%%%%%%%%
        If sMouseDown = True Then
            mEventMouseUp = False

            ' Color picking only happens while no button is held. The color is read from the
            ' screen pixel under the cursor through GetDC and GetPixel on the control handle.
            If sDownButton <= 0 Then
                Dim ccc As Integer
                ccc = -1
                Dim w画面dc As Integer
                w画面dc = GetDC(CInt(mPCB.Handle))
                If w画面dc <> 0 Then
                    ccc = GetPixel(w画面dc, X, Y)
                    gggint = ReleaseDC(CInt(mPCB.Handle), w画面dc)
                    w画面dc = 0
                End If
                ' Skipped for background pixels and for a GetPixel failure, which comes back
                ' negative. An up event inside the grid is also skipped here, because the click
                ' branch below picks grid colors from coordinates instead. Down and move return
                ' the picked value at once, while an up event continues to the click handling.
                If ccc <> cLineColor And ccc >= 0 And Not (rDown1_Move2_Up3 = 3 And ⅩRect内にXY座標がある(X, Y, mRects(0))) Then
                    ccc = MouseEvent_SUB(rDown1_Move2_Up3, X, Y, ccc)
                    If rDown1_Move2_Up3 <> 3 Then
                        Return ccc
                    End If
                End If
            End If
        End If

        If rDown1_Move2_Up3 = 3 Then
            '%%%%%%%%%%  UP  %%%%%%%%%%
            If sMouseDown = True Then
                Dim wNext As Integer
                mEventMouseUp = True
                ' A release within 3 pixels of the press in both axes counts as a click. Button 5
                ' cycles MainPich234 through 2, 3, 4 and back to 2, and button 6 cycles
                ' GradationPich through 1, 2, 3 and back to 1.
                If Math.Abs(sDownX - X) < 3 And Math.Abs(sDownY - Y) < 3 Then
                    If ⅩRect内にXY座標がある(X, Y, mRects(5)) = True Then
                        'パネルの選択色数ボタンを押した
                        wNext = MainPich234 + 1
                        If wNext > 4 Then
                            MainPich234 = 2
                        Else
                            MainPich234 = wNext
                        End If
                    ElseIf ⅩRect内にXY座標がある(X, Y, mRects(6)) = True Then
                        'グラデーション描画タイプボタンを押した
                        wNext = GradationPich + 1
                        ' The mode is set before GradationPich is assigned because that setter
                        ' reassigns CurMainColor. The events it raises then report a gradient
                        ' change, and mEventMouseUp being True makes them fire even though the
                        ' color is unchanged.
                        mChaneMode = ColorChangeMode.グラデーションチェンジ
                        If wNext > 3 Then
                            GradationPich = 1
                        Else
                            GradationPich = wNext
                        End If
                        mChaneMode = ColorChangeMode.外部からの設定
                    End If
                ElseIf sDownButton = 5 Or sDownButton = 6 Then
                    '=== UP 移動があった ===
                    gggbol = Me.zzBtnDrawInImageすぐに(True, sDownButton)
                End If
                '(1)グラデーション領域をクリック
                If ⅩRect内にXY座標がある(X, Y, mRects(0)) = True Then
                    ' On release inside the grid the color comes from the cursor position, not
                    ' from the screen pixel, and is then applied through MouseEvent_SUB.
                    Dim ccc As Integer = Me.zzColorValGetSetXY(1, 0, X, Y, ColX, ColY)
                    If ccc <> cLineColor And ccc >= 0 Then
                        gggint = MouseEvent_SUB(rDown1_Move2_Up3, X, Y, ccc)
                    End If
                End If
                mEventMouseUp = False
                mChaneMode = ColorChangeMode.外部からの設定
            End If
            ' Every up event clears the press state, even when no press was recorded.
            sMouseDown = False
            sDownX = X
            sDownY = Y
            sDownButton = 0
        End If
        Return 0

    End Function
    ''' <summary>
    ''' Applies a picked value. In the grid it recomputes the color from the coordinates, sets
    ''' CurMainColor and, through that setter, CurColor. In one of the four strips it sets only
    ''' CurColor to the pixel color, leaving the main color as it was.
    ''' </summary>
    Private Function MouseEvent_SUB(rDown1_Move2_Up3 As Integer, X As Integer, Y As Integer, ccc As Integer) As Integer
        If ccc <> cLineColor And ccc >= 0 Then
            Dim w明枠内 As Boolean
            Dim w暗枠内 As Boolean
            Dim ret As Integer = ccc
            w暗枠内 = ⅩRect内にXY座標がある(X, Y, mRects(0))
            w明枠内 = ⅩRect内にXY座標がある(X, Y, mRects(1)) Or ⅩRect内にXY座標がある(X, Y, mRects(2)) Or ⅩRect内にXY座標がある(X, Y, mRects(3)) Or ⅩRect内にXY座標がある(X, Y, mRects(4))
            If w暗枠内 Or w明枠内 Then
                If rDown1_Move2_Up3 = 3 Then
                    mEventMouseUp = True
                End If
                If w暗枠内 = True Then
                    '暗枠へのDNかMOVEは必ずMainColorの変更である
                    m描画呼び出し原因 = c原因再計算と中心部の描画は不要
                    Dim ColX As Integer
                    Dim ColY As Integer
                    ' zzColorValGetSetXY also returns the cell's top-left corner in ColX and ColY.
                    ' Those are passed as the positive X and Y of CurMainColor, so the setter
                    ' keeps the value instead of snapping it again.
                    ret = Me.zzColorValGetSetXY(1, ccc, X, Y, ColX, ColY)
                    mChaneMode = ColorChangeMode.マウス移動あるいはキー入力
                    CurMainColor(ColX, ColY) = ret
                    mChaneMode = ColorChangeMode.外部からの設定
                ElseIf w明枠内 Then
                    '明枠へのDNかMOVEは必ずカレント明色のセット
                    ret = ccc
                    mChaneMode = ColorChangeMode.マウス移動あるいはキー入力
                    CurColor = ccc
                    mChaneMode = ColorChangeMode.外部からの設定
                End If
                ' Reset after the setters have run so later redraws are not affected by the value
                ' set above.
                m描画呼び出し原因 = 0
            End If
            Return ret
        End If
        Return 0
    End Function

    Friend Property UseColorIO() As Boolean
        Get
            Return mUseColorIO
        End Get
        Set(value As Boolean)
            If mUseColorIO <> value Then
                mUseColorIO = value
            Else
            End If
        End Set
    End Property

    Dim mFocusNow As Boolean = True
    ''' <summary>
    ''' Chooses between the two focus line colors for the outer frame, and repaints on every
    ''' assignment.
    ''' </summary>
    Friend Property FocusNow As Boolean
        Get
            Return mFocusNow
        End Get
        Set(value As Boolean)
            mFocusNow = value
            gggbol = zzmPCB_WndAllRefresh()
        End Set
    End Property

    Dim mGradationBoxSize As Integer = 12
    Friend Property GradationBoxSize() As Integer
        Get
            Return mGradationBoxSize
        End Get
        Set(value As Integer)
            ' Bounded to 3 to 30. zzDrawMain reads it as a percentage of the free space on each
            ' side of the grid, left for the strips.
            mGradationBoxSize = Ⅹ数値範囲Int(3, 30, value)
            gggbol = zzmPCB_WndAllRefresh()
        End Set
    End Property

    Dim mGradationPich As Integer = 2
    Friend Property GradationPich() As Integer
        Get
            Return mGradationPich
        End Get
        Set(value As Integer)
            ' Bounded to 1 to 3. CurMainColor is reassigned to its own value to repaint the strips
            ' with the new step count; events fire only if mEventMouseUp is set.
            mGradationPich = Ⅹ数値範囲Int(1, 3, value)
            Me.CurMainColor(-1, -1) = Me.CurMainColor(-1, -1)
        End Set
    End Property
    Private mEnabled As Boolean = True
    Friend Property Enabled() As Boolean
        Get
            Return mEnabled
        End Get
        Set(value As Boolean)
            mEnabled = value
            gggbol = zzmPCB_WndAllRefresh()
        End Set
    End Property

    Dim mMainPich234 As Integer = 3
    Friend Property MainPich234() As Integer
        ' 2(8)..4(64)
        Get
            Return mMainPich234
        End Get
        Set(value As Integer)
            ' Bounded to 2 to 4. It sets the grid to (MainPich234 squared) cubed cells, for
            ' example 9 cubed = 729 for 3, and the strips to MainPich234 cubed cells each.
            mMainPich234 = Ⅹ数値範囲Int(2, 4, value)
            gggbol = zzmPCB_WndAllRefresh()
        End Set
    End Property

    Dim mFocusBoxLineWidth As Integer = 15
    Friend Property FocusBoxLineWidth() As Integer
        Get
            Return mFocusBoxLineWidth
        End Get
        Set(value As Integer)
            ' Bounded to 5 to 100 and read in thousandths of the shorter image side. For example,
            ' 15 on a 400-pixel image gives a 6-pixel focus frame.
            mFocusBoxLineWidth = Ⅹ数値範囲Int(5, 100, value)
            gggbol = zzmPCB_WndAllRefresh()
        End Set
    End Property

    Friend Property FocusBoxLineColorGotColorIO() As Color
        Get
            Return ColorTranslator.FromOle(mFocusBoxLineColorGot)
        End Get
        Set(value As Color)
            FocusBoxLineColorGot = ColorTranslator.ToOle(value)
        End Set
    End Property

    Dim mFocusBoxLineColorGot As Integer = RGB(255, 0, 0)
    Friend Property FocusBoxLineColorGot() As Integer
        Get
            Return mFocusBoxLineColorGot
        End Get
        Set(value As Integer)
            ' Both Integer focus colors go through Ⅹ色の値の検査修正値 before storing. The ColorIO variants
            ' convert with ColorTranslator and store through these setters.
            mFocusBoxLineColorGot = Ⅹ色の値の検査修正値(value)
            gggbol = zzmPCB_WndAllRefresh()
        End Set
    End Property

    Friend Property FocusBoxLineColorLostColorIO() As Color
        Get
            Return ColorTranslator.FromOle(mFocusBoxLineColorLost)
        End Get
        Set(value As Color)
            FocusBoxLineColorLost = ColorTranslator.ToOle(value)
        End Set
    End Property

    Dim mFocusBoxLineColorLost As Integer = RGB(0, 0, 255)
    Friend Property FocusBoxLineColorLost() As Integer
        Get
            Return mFocusBoxLineColorLost
        End Get
        Set(value As Integer)
            mFocusBoxLineColorLost = Ⅹ色の値の検査修正値(value)
            gggbol = zzmPCB_WndAllRefresh()
        End Set
    End Property

    Dim mFrameWidth As Integer = 15
    Friend Property FrameWidth() As Integer
        Get
            Return mFrameWidth
        End Get
        Set(value As Integer)
            mFrameWidth = Ⅹ数値範囲Int(5, 100, value)
            gggbol = zzmPCB_WndAllRefresh()
        End Set
    End Property

    Dim mCellPichX As Integer = 2
    Private Property CellPichX() As Integer
        Get
            Return mCellPichX
        End Get
        Set(value As Integer)
            ' Upper bound is CInt(4000 / MainPich234 cubed): 500 for 2, 148 for 3, and 62 for 4,
            ' since CInt rounds the 62.5 half to even. zzDrawMain assigns these pitches, and the
            ' mouse mapping divides by them.
            mCellPichX = Ⅹ数値範囲Int(2, CInt(4000 / (MainPich234 * MainPich234 * MainPich234)), value)
        End Set
    End Property
    Dim mCellPichY As Integer = 2
    Private Property CellPichY() As Integer
        Get
            Return mCellPichY
        End Get
        Set(value As Integer)
            mCellPichY = Ⅹ数値範囲Int(2, CInt(4000 / (MainPich234 * MainPich234 * MainPich234)), value)
        End Set
    End Property

    ''' <summary>
    ''' X and Y default to -1, which makes the CurMainColor setter snap the color to the grid.
    ''' </summary>
    Friend Property CurMainColorColorIO(Optional ByVal X As Integer = -1, Optional ByVal Y As Integer = -1) As Color
        Get
            Return ColorTranslator.FromOle(mCurMainColor)
        End Get
        Set(value As Color)
            CurMainColor(X, Y) = ColorTranslator.ToOle(value)
        End Set
    End Property
    Dim mCurMainColor As Integer = RGB(192, 192, 192)
    Friend Property CurMainColor(Optional ByVal X As Integer = -1, Optional ByVal Y As Integer = -1) As Integer
        Get
            Return mCurMainColor
        End Get
        Set
            Dim ccc As Integer
            ' Negative values are converted by Ⅹ色LONG値 and others by Ⅹ色の値の検査修正値. A result below 0
            ' leaves every field unchanged.
            If Value < 0 Then
                'LongValだよ
                ccc = Ⅹ色LONG値(Value)
            Else
                ccc = Ⅹ色の値の検査修正値(Value)
            End If
            If ccc = cLineColor Then
                ccc = RGB(255, 255, 255)
            End If
            If ccc >= 0 Then
                Dim old As Integer = mCurMainColor
                mCurMainColor = ccc
                ' Positive X and Y come from the mouse path, where the color is already a grid
                ' color. Any other call snaps the color through zzColorValGetSetXY mode 2. X and Y
                ' are ByVal, so the coordinates written there stay local.
                If X > 0 And Y > 0 Then
                Else
                    mCurMainColor = Me.zzColorValGetSetXY(2, mCurMainColor, 0, 0, X, Y)
                End If
                If mPCB Is Nothing = False Then
                    'PANELにDCがある状態→いますぐ表示を変更する
                    m描画呼び出し原因 = c原因再計算と中心部の描画は不要
                    Dim hhh As Integer = 0
                    gggbol = zzグラデ領域描画すぐに(hhh, True)
                    ' The event fires on a real change, or on any mouse-up even without one. Both
                    ' color arguments carry the main color.
                    If old <> mCurMainColor Or mEventMouseUp = True Then

                        If mUseColorIO = True Then
                            RaiseEvent OnMainColorChangedColorIO(ColorTranslator.FromOle(mCurMainColor), ColorTranslator.FromOle(mCurMainColor), CType(mChaneMode, ColorChangeMode), mEventMouseUp)
                        Else
                            RaiseEvent OnMainColorChanged(mCurMainColor, mCurMainColor, CType(mChaneMode, ColorChangeMode), mEventMouseUp)
                        End If
                    End If
                End If
                '#######################
                Me.CurColor() = mCurMainColor
                '#######################
            End If
        End Set
    End Property
    Dim mCurColor As Integer = RGB(192, 192, 192)

    Friend Property CurColorColorIO() As Color
        Get
            Return ColorTranslator.FromOle(mCurColor)
        End Get
        Set(value As Color)
            CurColor = ColorTranslator.ToOle(value)
        End Set
    End Property

    ''' <summary>
    ''' Uses the same value checks as CurMainColor but never snaps to the grid. The repaint refills
    ''' corner swatches 7 and 8 and the buttons with the new color.
    ''' </summary>
    Friend Property CurColor() As Integer
        Get
            Return mCurColor
        End Get
        Set(value As Integer)
            Dim ccc As Integer
            If value < 0 Then
                'LongValだよ
                ccc = Ⅹ色LONG値(value)
            Else
                ccc = Ⅹ色の値の検査修正値(value)
            End If
            If ccc = cLineColor Then
                ccc = RGB(255, 255, 255)
            End If
            If ccc >= 0 Then
                Dim old As Integer = mCurColor
                mCurColor = ccc
                If mPCB Is Nothing = False Then
                    'PANELにDCがある状態→いますぐ表示を変更する←処理に時間がかかる
                    m描画呼び出し原因 = c原因再計算と中心部の描画は不要
                    Dim hhh As Integer = 0
                    gggbol = zzグラデ領域描画すぐに(hhh, True)
                    ' Cleared after the repaint because zz選択枠をセット sets it, and it must not hold
                    ' over to skip the next full draw.
                    m選択枠の設定原因 = False
                    If old <> mCurColor Or Me.mEventMouseUp = True Then
                        ' ChangeEventを呼ぶ
                        If mUseColorIO = True Then
                            RaiseEvent OnColorChangedColorIO(ColorTranslator.FromOle(mCurMainColor), ColorTranslator.FromOle(mCurColor), CType(mChaneMode, ColorChangeMode), mEventMouseUp)
                        Else
                            RaiseEvent OnColorChanged(mCurMainColor, mCurColor, CType(mChaneMode, ColorChangeMode), mEventMouseUp)
                        End If
                    End If
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Full repaint through zzSetSizeDraw mode 3. It does nothing until both the control and its
    ''' bitmap exist, so property setters called before creation only store their values.
    ''' </summary>
    Private Function zzmPCB_WndAllRefresh() As Boolean
        Try
            If mPCB Is Nothing = True Then
                Return False
            End If
            If mPCB.Image Is Nothing = True Then
                Return False
            End If
            m選択枠の設定原因 = False
            Return zzSetSizeDraw(3, 0, 0, 0, 0)
        Catch ex As Exception
            qqqqq("ERROR in zzmPCB_WndAllRefresh()")
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Paints into the given device context: full layout and grid, then strips, frame and buttons,
    ''' then the panel-change check. sColorCache keeps the computed grid colors between calls so
    ''' later draws skip the channel arithmetic.
    ''' </summary>
    Private Function zzDrawMain(hDC As Integer) As Boolean
        Static sColorCache(10000) As Integer
        Static sPrevEnabled As Boolean
        Static sPrevGradationBoxSize As Integer
        Static sPrevGradationPich As Integer
        Static sPrevMainPich234 As Integer
        Static sPrevFrameWidth As Integer
        Static sPrevCellPichX As Integer
        Static sPrevCellPichY As Integer
        Dim rc As RECT
        Dim ExcDelta As RECT
        Dim iR As Integer, iG As Integer, iB As Integer

        If mPCB Is Nothing = True Then
            Return False
        End If
        If hDC = 0 Then
            Return False
        End If
        ' A resized image or the constant both become 0, so the full layout below runs for them.
        ' Only values of 1000 and above keep their meaning past this point.
        If mImgWD <> mPCB.Image.Width Or mImgHT <> mPCB.Image.Height Or m描画呼び出し原因 = c原因再計算と中心部の描画は不要 Then
            m描画呼び出し原因 = 0
        End If
        mImgWD = mPCB.Image.Width
        mImgHT = mPCB.Image.Height
        ' Example for a 400 by 400 image with both widths at 15: SX and SX346 are both max(2, 6000
        ' \ 1000) = 6.
        Dim SX As Integer = Math.Max(2, Math.Min(mImgWD, mImgHT) * Me.FocusBoxLineWidth \ 1000)
        Dim SX346 As Integer = Math.Max(2, Math.Min(mImgWD, mImgHT) * Me.FrameWidth \ 1000)
        Dim wEnabled As Boolean = Not (Me.Enabled)
        Dim wFrameColor As Integer
        Try
            If m描画呼び出し原因 >= m原因クリック_5_6_ボタン_UP Then
            ElseIf m描画呼び出し原因 >= m原因クリック_5_6_ボタン_DN Then
                m描画呼び出し原因 = 0
                Return True
            Else

                Select Case m描画呼び出し原因

                    Case c原因再計算と中心部の描画は不要
                        '何もしない

                    Case 0
                        'm描画呼び出し原因　は MoveWindow か SetSize か WindowTypeChange
                        Dim ColMainTypeValue As Integer = MainPich234 * MainPich234 * MainPich234
                        Dim ColCellDelta As Integer = mImgWD - (SX + SX) - (SX346 + SX346)
                        Dim RowCellDelta As Integer = mImgHT - (SX + SX) - (SX346 + SX346)
                        ' Continuing the example with MainPich234 3 and GradationBoxSize 12:
                        ' ColCellDelta = 400 - 12 - 12 = 376. Then 376 / 1.24 / 27 = 11.23, so
                        ' each cell is 11 pixels wide. That gives a grid of 27 * 11 = 297 pixels,
                        ' with strips of CInt(79 / 2) = 40 pixels on each side.
                        Dim ColLineBoxSize As Integer = CInt(Int(ColCellDelta / (1 + (2 * (Me.GradationBoxSize / 100))) / ColMainTypeValue))
                        Dim RowLineBoxSize As Integer = CInt(Int(RowCellDelta / (1 + (2 * (Me.GradationBoxSize / 100))) / ColMainTypeValue))
                        CellPichX = ColLineBoxSize
                        CellPichY = RowLineBoxSize
                        Dim XXCellTotal As Integer = ColMainTypeValue * ColLineBoxSize
                        Dim YYCellTotal As Integer = ColMainTypeValue * RowLineBoxSize
                        Dim ColLineBoxSizeFrom As Integer = Ⅹ数値範囲Int(8, 1000, CInt((ColCellDelta - XXCellTotal) / 2))
                        Dim RowLineBoxSizeFrom As Integer = Ⅹ数値範囲Int(8, 1000, CInt((RowCellDelta - YYCellTotal) / 2))


                        Dim gtgtgt1 As Integer = SX + SX346
                        ' In the example the grid runs from x 52 to 349, the right strip ends at
                        ' 389, and OutRect reaches 401.
                        Dim LUBX暗 As Integer = gtgtgt1 + ColLineBoxSizeFrom
                        Dim LUBX明 As Integer = LUBX暗 + XXCellTotal
                        Dim RBX As Integer = LUBX明 + ColLineBoxSizeFrom
                        Dim OutRect As Integer = RBX + SX346 + SX
                        Dim gtgtgt2 As Integer = SX + SX346
                        Dim LUBY暗 As Integer = gtgtgt2 + RowLineBoxSizeFrom
                        Dim LUBY明 As Integer = LUBY暗 + YYCellTotal
                        Dim RBY As Integer = LUBY明 + RowLineBoxSizeFrom
                        Dim OutRectY As Integer = RBY + SX346 + SX

                        ' SX の幅で描画する外枠を決定　中は明暗と選択色数パラメータによって決まる
                        gggint = SetRect(mRects(0), LUBX暗, LUBY暗, LUBX明, LUBY明)
                        gggint = (SetRect(mRects(5), gtgtgt1, gtgtgt2, LUBX暗 - 1, LUBY暗 - 1))
                        gggint = (SetRect(mRects(6), LUBX明 + 1, gtgtgt2, RBX, LUBY暗 - 1))
                        gggint = (SetRect(mRects(7), LUBX明 + 1, LUBY明 + 1, RBX, RBY))
                        gggint = (SetRect(mRects(8), gtgtgt1, LUBY明 + 1, LUBX暗 - 1, RBY))

                        'OK 明枠　上から時計回りで1..4
                        gggint = SetRect(mRects(1), LUBX暗, gtgtgt2, LUBX明, LUBY暗)
                        gggint = (SetRect(mRects(2), LUBX明, LUBY暗, RBX, LUBY明))
                        gggint = (SetRect(mRects(3), LUBX暗, LUBY明, LUBX明, RBY))
                        gggint = SetRect(mRects(4), gtgtgt1, LUBY暗, LUBX暗, LUBY明)

                        'OK 選択枠が決定された

                        'グラデーション領域のRect
                        Dim i As Integer
                        Dim w最後 As Integer
                        For i = 1 To ColMainTypeValue
                            ' Each strip cell takes one slice of its strip, ColMainTypeValue
                            ' slices in all. The last slice is first shortened by one pixel, and
                            ' the adjustment after the loop adds that pixel back.
                            w最後 = CInt(IIf(i = ColMainTypeValue, 1, 0))
                            With mRcGD上(i)
                                .lll = LUBX暗 + (i - 1) * ColLineBoxSize
                                .ttt = gtgtgt2
                                .rrr = .lll + ColLineBoxSize - w最後
                                .bbb = LUBY暗 - 1
                            End With
                            With mRcGD右(i)
                                .lll = LUBX明 + 1
                                .ttt = LUBY暗 + (i - 1) * RowLineBoxSize
                                .rrr = RBX
                                .bbb = .ttt + RowLineBoxSize - w最後
                            End With
                            With mRcGD下(i)
                                .lll = LUBX暗 + (i - 1) * ColLineBoxSize
                                .ttt = LUBY明 + 1
                                .rrr = .lll + ColLineBoxSize - w最後
                                .bbb = RBY
                            End With
                            With mRcGD左(i)
                                .lll = gtgtgt1
                                .ttt = LUBY暗 + (i - 1) * RowLineBoxSize
                                .rrr = LUBX暗 - 1
                                .bbb = .ttt + RowLineBoxSize - w最後
                            End With
                        Next
                        mRcGD上(ColMainTypeValue).rrr += 1
                        mRcGD右(ColMainTypeValue).bbb += 1
                        mRcGD下(ColMainTypeValue).rrr += 1
                        mRcGD左(ColMainTypeValue).bbb += 1

                        'OK 明るい色Rectが決定された
                        Dim colMain As Integer = MainPich234 * MainPich234
                        ' Channel step between grid levels: CShort(255 / 8) = 32 for MainPich234
                        ' 3. Levels above 255 are cut back to 255 in the loops.
                        Dim BkColorDelta As Short = CShort(255 / (colMain - 1))
                        Dim yzWIDTH As Integer = ColLineBoxSize * colMain
                        Dim yzHEIGHT As Integer = ColLineBoxSize
                        Dim yzWIDTH2 As Integer = RowLineBoxSize * colMain
                        Dim yzHEIGHT2 As Integer = RowLineBoxSize
                        Dim sss As Integer = colMain - 1

                        '背景
                        gggbol = ⅩRectDraw(hDC, ExcDelta, cLineColor, 0, 0, mImgWD, mImgHT, False)

                        Dim myy As Boolean = False
                        Dim TotalIFromX As Integer = 0
                        ' Cache bases: 0 enabled or 5000 disabled, plus 0, 100 or 900 for
                        ' MainPich234 2, 3 or 4. These hold 64, 729 and 4096 entries, so no block
                        ' overlaps the next, and the highest index, 9995, fits the 10000 bound.
                        ' After this, FirstRetB is reused as the green loop counter.
                        Dim FirstRetB As Integer = CInt(IIf(wEnabled = True, 5000, 0))
                        Select Case MainPich234
                            Case 2
                                TotalIFromX = (FirstRetB + 0)
                            Case 3
                                TotalIFromX = (FirstRetB + 100)
                            Case 4
                                TotalIFromX = (FirstRetB + 900)
                        End Select
                        ' The cache counts as filled when the block's second entry is nonzero. The
                        ' first entry is RGB(0,0,0) = 0 when enabled, so it cannot show this.
                        If (MainPich234 = 2 And sColorCache(FirstRetB + 0 + 1) > 0) Or (MainPich234 = 3 And sColorCache(FirstRetB + 100 + 1) > 0) Or (MainPich234 = 4 And sColorCache(FirstRetB + 900 + 1) > 0) Then
                            myy = False
                        Else
                            myy = True
                        End If
                        Dim R As Integer
                        Dim G1 As Integer
                        Dim B As Integer
                        Dim w右補正 As Integer
                        Dim w下補正 As Integer
                        For R = 0 To sss
                            If myy = True Then
                                iR = R * BkColorDelta
                                If iR > 255 Then
                                    iR = 255
                                End If
                                If iR < 0 Then
                                    iR = 0
                                End If
                                If wEnabled = True Then
                                    ' A disabled picker moves each channel halfway toward 255, for
                                    ' example 64 becomes 64 + 95 = 159.
                                    iR += (255 - iR) \ 2
                                End If
                            End If

                            ' Red chooses one of MainPich234 by MainPich234 blocks, laid out left
                            ' to right then top to bottom. Green moves along X inside a block and
                            ' blue along Y. zzColorValGetSetXY depends on this same arrangement.
                            G1 = R \ MainPich234
                            Dim yzWIDTH3 As Integer = yzWIDTH * (R - (G1 * MainPich234))
                            Dim yzHEIGHT3 As Integer = yzWIDTH2 * G1

                            For FirstRetB = 0 To sss
                                If myy = True Then
                                    iG = FirstRetB * BkColorDelta
                                    If iG > 255 Then
                                        iG = 255
                                    End If
                                    If iG < 0 Then
                                        iG = 0
                                    End If
                                    If wEnabled = True Then
                                        iG += (255 - iG) \ 2
                                    End If
                                End If
                                'OK ドットRectを set
                                Dim RcSRC_X As Integer = LUBX暗 + yzWIDTH3 + FirstRetB * ColLineBoxSize
                                Dim RcSRC_Right As Integer = RcSRC_X + yzHEIGHT
                                ' Cells other than the last column or row of a block are filled
                                ' one pixel further so neighbouring cells meet without gaps.
                                If FirstRetB <> sss Then
                                    w右補正 = 1
                                Else
                                    w右補正 = 0
                                End If

                                For B = 0 To sss
                                    If myy = True Then
                                        iB = B * BkColorDelta
                                        If iB > 255 Then
                                            iB = 255
                                        End If
                                        If iB < 0 Then
                                            iB = 0
                                        End If
                                        If wEnabled = True Then
                                            iB += (255 - iB) \ 2
                                        End If
                                    End If
                                    Dim RcSRC_Y As Integer = LUBY暗 + B * RowLineBoxSize + yzHEIGHT3
                                    Dim RcSRC_Buttom As Integer = RcSRC_Y + yzHEIGHT2
                                    If B <> sss Then
                                        w下補正 = 1
                                    Else
                                        w下補正 = 0
                                    End If
                                    Dim RRR As Integer
                                    If myy = True Then
                                        RRR = RGB(iR, iG, iB)
                                        sColorCache(TotalIFromX) = RRR
                                    Else
                                        RRR = sColorCache(TotalIFromX)
                                    End If
                                    ' Each cell is filled with its own GDI brush, which is
                                    ' selected, used, deselected and deleted right away.
                                    Dim xbrush As Integer = CreateSolidBrush(RRR)
                                    If xbrush <> 0 Then
                                        Dim xpenOld As Integer = SelectObject(hDC, xbrush)
                                        If xpenOld <> 0 Then
                                            gggint = SetRect(ExcDelta, RcSRC_X, RcSRC_Y, RcSRC_Right + w右補正, RcSRC_Buttom + w下補正)
                                            gggint = FillRect(hDC, ExcDelta, xbrush)
                                            gggint = SelectObject(hDC, xpenOld)
                                            xpenOld = 0
                                        End If
                                        gggint = DeleteObject(xbrush)
                                        xbrush = 0
                                    End If
                                    TotalIFromX += 1
                                Next
                            Next
                        Next
                End Select

                ' Strips, corner buttons and swatches are drawn onto the same device context, and
                ' the selection frame is placed after the grid is painted.
                gggbol = zzグラデ領域描画すぐに(hDC, True)

                If Me.Enabled Then
                    wFrameColor = CInt(IIf(Me.FocusNow, Me.FocusBoxLineColorGot, Me.FocusBoxLineColorLost))
                Else
                    wFrameColor = &HA0A0A0
                End If
                gggbol = ⅩFrameDraw(hDC, rc, wFrameColor, SX, 0, 0, mImgWD, mImgHT, wEnabled)
            End If

            Dim ii As Integer
            For ii = 5 To 6
                gggbol = zzBtnDraw(hDC, True, ii, Me.CurColor, wEnabled)
            Next
            Dim wQQQQ As String = ":"

            ' Builds a colon-separated list of the settings changed since the last draw, such as
            ' ":MainPich234:CellPichX:CellPichY:". OnPanelChanged is raised only when the list is
            ' not empty. On the first draw, every setting that differs from False or 0 is listed.
            If sPrevEnabled <> Me.Enabled Then wQQQQ &= "Enabled:"
            If sPrevGradationBoxSize <> Me.GradationBoxSize Then wQQQQ &= "GradationBoxSize:"
            If sPrevGradationPich <> Me.GradationPich Then wQQQQ &= "GradationPich:"
            If sPrevMainPich234 <> Me.MainPich234 Then wQQQQ &= "MainPich234:"
            If sPrevFrameWidth <> Me.FrameWidth Then wQQQQ &= "FrameWidth:"
            If sPrevCellPichX <> Me.CellPichX Then wQQQQ &= "CellPichX:"
            If sPrevCellPichY <> Me.CellPichY Then wQQQQ &= "CellPichY:"

            sPrevEnabled = Me.Enabled
            sPrevGradationBoxSize = Me.GradationBoxSize
            sPrevGradationPich = Me.GradationPich
            sPrevMainPich234 = Me.MainPich234
            sPrevFrameWidth = Me.FrameWidth
            sPrevCellPichX = Me.CellPichX
            sPrevCellPichY = Me.CellPichY

            If wQQQQ <> ":" Then
                If mUseColorIO = True Then
                    RaiseEvent OnPanelChangedColorIO(wQQQQ, ColorTranslator.FromOle(mCurMainColor), ColorTranslator.FromOle(mCurColor))
                Else
                    RaiseEvent OnPanelChanged(wQQQQ, mCurMainColor, mCurColor)
                End If
            End If
            m描画呼び出し原因 = 0
            Return True
        Catch ex As Exception
            MsgBox(ex.ToString)
            m描画呼び出し原因 = 0
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Snaps mCurMainColor to its grid cell and puts the 五clsWakuwaku frame around that cell. The
    ''' frame is yellow over colors whose second component is below 128 and red otherwise. Example
    ''' with a step of 32: RGB(40,40,70) becomes RGB(32,32,64).
    ''' </summary>
    Private Function zz選択枠をセット(ByRef from_zzDrawMain As Boolean) As Boolean
        Dim wR As Integer
        Dim wG As Integer
        Dim wB As Integer
        gggbol = Ⅹ色RGB値(Me.CurMainColor(-1, -1), wR, wG, wB)
        Dim wColor As Color
        If wG < 128 Then
            wColor = Color.Yellow
        Else
            wColor = Color.Red
        End If
        '2022/08/01 09:57:43()
        '枠クラスにセット
        m枠.CurColor() = wColor

        ' Passing True makes the next zzSetSizeDraw pass skip zzDrawMain once.
        m選択枠の設定原因 = from_zzDrawMain
        Dim ColX As Integer
        Dim ColY As Integer
        mCurMainColor = Me.zzColorValGetSetXY(2, mCurMainColor, 0, 0, ColX, ColY)
        Dim w枠幅 As Integer
        ' The frame is 1 pixel wide when either pitch is below 7, and 2 otherwise. It starts one
        ' pixel above and left of the cell and is 2 larger in each dimension.
        w枠幅 = CInt(IIf(CellPichX < 7 Or CellPichY < 7, 1, 2))
        '枠の位置サイズマイナス1だと 左上にプラス1off
        gggbol = m枠.aa_位置サイズ_Set(ColX - 1, ColY - 1, CellPichX + 2, CellPichY + 2, w枠幅)
        m枠.Visible = mEnabled
        Return True
    End Function

    ''' <summary>
    ''' Redraws the four gradient strips, both buttons and corner swatches 7 and 8, then places the
    ''' selection frame. When hdc is 0 it opens and releases its own context on the bitmap and sets
    ''' the caller's variable back to 0. Otherwise it draws on the context it was given.
    ''' </summary>
    Private Function zzグラデ領域描画すぐに(ByRef hdc As Integer, Up状態 As Boolean) As Boolean
        If mPCB Is Nothing = True Then
            Return False
        End If
        If mPCB.Image Is Nothing = True Then
            Return False
        End If

        zzグラデ領域描画すぐに = False

        Dim wHDCと画像盤のReleaseHDCが必要なof_flag As Boolean = False
        Dim w色見心g As Graphics = Nothing
        Dim wEnabled As Boolean = Not (Me.Enabled)
        Try

            '１(1) グラデーション色域描画
            Dim RowY As Integer
            If hdc = 0 Then
                wHDCと画像盤のReleaseHDCが必要なof_flag = True
                w色見心g = Graphics.FromImage(mPCB.Image)
                If w色見心g Is Nothing = False Then
                    hdc = CInt(w色見心g.GetHdc())
                Else
                End If
            Else
            End If
            If hdc <> 0 Then
                Dim colorAry(0) As Integer
                Dim CurCORは As Integer
                CurCORは = Me.CurMainColor(-1, -1)
                Dim WFORMAT As Integer
                WFORMAT = (MainPich234 * MainPich234) * MainPich234
                ' Example: 27 strip cells with GradationPich 2 give wPich = 27. A GradationPich of
                ' 1 gives 54 and 3 gives 18.
                Dim wPich As Integer = CInt(((2 * WFORMAT) / GradationPich))

                Dim i As Integer
                ' The four strips take gradients from ⅩColorGradationAryByColor for "RGB", "R",
                ' "G" and "B". They go on the top, right, bottom and left strips, in that order,
                ' each using MainPich234 cubed entries.
                If ⅩColorGradationAryByColor("RGB", CurCORは, wPich, colorAry, WFORMAT) = True Then
                    RowY = WFORMAT
                    For i = 1 To RowY
                        gggint = -CInt(ⅩRectDraw(hdc, mRcGD上(i), colorAry(i), 0, 0, 0, 0, wEnabled))
                    Next
                End If
                If ⅩColorGradationAryByColor("R", CurCORは, wPich, colorAry, WFORMAT) = True Then
                    RowY = WFORMAT
                    For i = 1 To RowY
                        gggint = -CInt(ⅩRectDraw(hdc, mRcGD右(i), colorAry(i), 0, 0, 0, 0, wEnabled))
                    Next
                End If
                If ⅩColorGradationAryByColor("G", CurCORは, wPich, colorAry, WFORMAT) = True Then
                    RowY = WFORMAT
                    For i = 1 To RowY
                        gggint = -CInt(ⅩRectDraw(hdc, mRcGD下(i), colorAry(i), 0, 0, 0, 0, wEnabled))
                    Next
                End If
                If ⅩColorGradationAryByColor("B", CurCORは, wPich, colorAry, WFORMAT) = True Then
                    RowY = WFORMAT
                    For i = 1 To RowY
                        gggint = -CInt(ⅩRectDraw(hdc, mRcGD左(i), colorAry(i), 0, 0, 0, 0, wEnabled))
                    Next
                End If

                For i = 5 To 6
                    gggbol = zzBtnDraw(hdc, Up状態, i, Me.CurColor, wEnabled)
                Next
                For i = 7 To 8
                    gggbol = ⅩRectDraw(hdc, mRects(i), Me.CurColor, 0, 0, 0, 0, wEnabled)
                Next
                zzグラデ領域描画すぐに = True
            End If
            If wHDCと画像盤のReleaseHDCが必要なof_flag = True Then
                If w色見心g Is Nothing = False Then
                    If hdc <> 0 Then
                        w色見心g.ReleaseHdc(CType(hdc, IntPtr))
                    End If
                    w色見心g.Flush()
                    w色見心g.Dispose()
                    hdc = 0
                End If
            End If

            Dim gg As Boolean = True
            gggbol = zz選択枠をセット(gg)
            mPCB.Refresh()
        Catch ex As Exception
            If w色見心g Is Nothing = False Then
                If hdc <> 0 Then
                    w色見心g.ReleaseHdc(CType(hdc, IntPtr))
                End If
                hdc = 0
            End If
            MsgBox(ex.Message)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Redraws one button straight into the bitmap and refreshes the control. MouseEvent uses it so
    ''' a press or release shows without a full repaint.
    ''' </summary>
    Private Function zzBtnDrawInImageすぐに(Up状態 As Boolean, ByVal ボタンID As Integer) As Boolean
        If mPCB.Image Is Nothing = True Then
            Return False
        End If
        Dim ret As Boolean = False
        Dim w色見心g As Graphics = Graphics.FromImage(mPCB.Image)
        If w色見心g Is Nothing = False Then
            Dim w色見心hdc As IntPtr
            w色見心hdc = w色見心g.GetHdc()
            If w色見心hdc = IntPtr.Zero Then
            Else
                ret = zzBtnDraw(CInt(w色見心hdc), Up状態, ボタンID, Me.CurColor, Not (Me.mEnabled))
                w色見心g.ReleaseHdc(w色見心hdc)
            End If
            ' これをしないと MainPCに反映される前に終わることがある
            w色見心g.Flush()
            w色見心g.Dispose()
        End If
        mPCB.Refresh()
        Return ret
    End Function

    ''' <summary>
    ''' Disabled buttons are only filled. Enabled ones are filled and outlined with a frame
    ''' min(width, height) \ 12 thick, at least 1, so a 40 by 30 button gets 2. A raised button
    ''' fills with MainColor and outlines in its ⅩColorXOR value, while a pressed one fills with
    ''' that ⅩColorXOR value.
    ''' </summary>
    Private Function zzBtnDraw(hdc As Integer, ByVal Up状態 As Boolean, ByVal ボタンID As Integer, ByVal MainColor As Integer, ByVal 色をぼかす As Boolean) As Boolean
        If hdc = 0 Then
            Return False
        End If
        Dim SX As Integer = Math.Max(1, Math.Min(ⅩRect幅(mRects(ボタンID)), ⅩRect高(mRects(ボタンID))) \ 12)
        Dim 外枠色 As Integer = CInt(IIf(Up状態 = True, MainColor, ⅩColorXOR(MainColor)))
        Dim 内部色 As Integer = ⅩColorXOR(外枠色)
        '内部色が色見本色の省色である =  色見本色がCOLORHITに含まれれば特別のみなし色に変わり RGBの見本色とは違う色になることがある
        'CR内部描画: 引数ボタンIDの外枠色の省色
        gggbol = ⅩRectDraw(CInt(hdc), mRects(ボタンID), 外枠色, 0, 0, 0, 0, 色をぼかす)
        If 色をぼかす = False Then
            'CR外部描画: 引数ボタンIDの内部外枠色
            gggbol = ⅩFrameDraw(CInt(hdc), mRects(ボタンID), 内部色, SX, 0, 0, 0, 0, 色をぼかす)
        End If
        Return True
    End Function
    '2022/08/01 08:29:22()
    Private Function zzColorValGetSetXY(op As Integer, ByRef rwColor As Integer, RX As Integer, RY As Integer, ByRef wdgX As Integer, ByRef wdgY As Integer) As Integer
        '中心値とX.Yを共有するためにX Yは0始まり
        Dim xR As Integer
        Dim xG As Integer
        Dim xB As Integer
        Dim nX As Integer
        Dim nY As Integer
        Dim RowY As Integer
        Dim BitDelta As Integer
        Dim XXX1 As Integer = RX - mRects(0).lll
        Dim YYY1 As Integer = RY - mRects(0).ttt
        Dim XInterval As Integer = CellPichX
        Dim YInterval As Integer = CellPichY
        '全体の色数
        RowY = MainPich234 * MainPich234
        BitDelta = CShort(255 / (RowY - 1))

        Select Case op
            Case 1
                'セット
                nX = (XXX1 Mod (RowY * XInterval)) \ XInterval
                'OK 明暗色の変化を表すR=赤
                xR = Ⅹ数値範囲Int(0, 255, nX * BitDelta)

                wdgX = (mRects(0).lll + (XXX1 \ XInterval * XInterval))
                'OK 明枠同様　座標をX軸方向に移動する
                wdgX = Ⅹ数値範囲Int(mRects(0).lll, mRects(0).rrr - XInterval, wdgX)
                nY = (YYY1 Mod (RowY * YInterval)) \ YInterval
                'OK 明暗色の変化を表すG=緑
                xG = Ⅹ数値範囲Int(0, 255, nY * BitDelta)
                wdgY = mRects(0).ttt + ((YYY1 \ YInterval * YInterval))
                wdgY = Ⅹ数値範囲Int(mRects(0).ttt, mRects(0).bbb - YInterval, wdgY)
                'OK 単位から転じて範囲内座標に

                nX = XXX1 \ (RowY * XInterval)
                nY = YYY1 \ (RowY * YInterval)
                Dim Inx As Integer = nX + nY * MainPich234
                xB = Ⅹ数値範囲Int(0, 255, Inx * BitDelta)
                ' The block index goes to the first RGB argument, the position across gives the
                ' second and the position down gives the third, matching the cell layout drawn in
                ' zzDrawMain.
                rwColor = RGB(xB, xR, xG)
                Return rwColor
            Case 2
                'GOT
                If Ⅹ色RGB値(rwColor, xB, xR, xG) = True Then
                    'GOT RECT内のカラー座標
                    nX = CShort(xB / BitDelta)
                    'GOT カラーCORY
                    nY = CInt(nX \ MainPich234)
                    wdgX = (RowY * (nX - (nY * MainPich234)))
                    wdgY = (RowY * nY)
                    xB = Ⅹ数値範囲Int(0, 255, BitDelta * nX)
                    'GOT カラーCORX

                    nX = CShort(xR / BitDelta)
                    wdgX += CInt(nX)
                    xR = Ⅹ数値範囲Int(0, 255, BitDelta * nX)
                    'GOT カラーCORY
                    nY = CShort(xG / BitDelta)
                    wdgY += CInt(nY)
                    xG = Ⅹ数値範囲Int(0, 255, BitDelta * nY)

                    wdgX = CInt(wdgX * XInterval)
                    wdgY = CInt(wdgY * YInterval)
                    ' Corners are bounded to the grid, with the upper limit one pitch short of the
                    ' grid edge plus one pixel.
                    wdgX = Ⅹ数値範囲Int(mRects(0).lll, mRects(0).rrr - XInterval + 1, mRects(0).lll + wdgX)
                    wdgY = Ⅹ数値範囲Int(mRects(0).ttt, mRects(0).bbb - YInterval + 1, mRects(0).ttt + wdgY)
                    Return RGB(xB, xR, xG)
                End If
                Return 0
            Case Else
        End Select
        Return -1
    End Function
End Class
