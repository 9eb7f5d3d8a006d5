' Paints an interactive colour picker into the bitmap of a PictureBox that it creates on a parent
' control, using GDI, and reports picks through three events. Construction runs Make_1_Del_2 and
' then Make_Del, which build the picture box and a four-label selection frame. Make_Del calls
' zzSetSizeDraw to size the bitmap, and zzSetSizeDraw has zzDrawMain lay out and paint a cell
' grid, four gradient strips, corner buttons and a border. The mouse handlers feed MouseEvent and
' MouseEvent_SUB, which hit-test the rectangles zzDrawMain stored and then assign CurMainColor or
' CurColor. Those setters repaint the strips through zzグラデ領域描画すぐに and raise the events, so hit
' tests only mean something after a first successful draw.
Option Explicit On

Imports System
Imports System.Drawing
Imports System.Windows.Forms

''' <summary>
''' Owns the picture box and the selection frame, and Dispose releases both. Most of the settings
''' below repaint the bitmap when they change, and most drawing helpers return early while the
''' picture box or its image is missing.
''' </summary>
Public Class 五clsColorSet2401 : Implements IDisposable

    ''' <summary>
    ''' Limits that zzSetSizeDraw applies to a requested width and height: a 50-pixel request
    ''' becomes 100 and a 5000-pixel one becomes 4000. cサイズ最小 also caps the two border-width
    ''' settings and seeds the frame class's position fields.
    ''' </summary>
    Private Const cサイズ最小 As Integer = 100
    Private Const cサイズ最大 As Integer = 4000

    ''' <summary>
    ''' Sent with every colour event as the cause of the change, read from mChaneMode. Only 外部からの設定
    ''' makes the CurColor setter also recentre the main colour; mouse picks and the gradation
    ''' button use the other values for the length of one assignment.
    ''' </summary>
    Public Enum ColorChangeMode

        外部からの設定 = 0
        マウス移動あるいはキー入力 = 1
        パネルモード234チェンジ = 2
        グラデーションチェンジ = 3

    End Enum

    '--------------------------------------------
    Public Event OnMainColorChanged(ByVal rCurMainColor As Integer, ByVal rCurColor As Integer, ByVal rChangeMode As ColorChangeMode, ByVal rEventMouseUp As Boolean)
    ''' <summary>
    ''' Raised by the CurColor setter when the colour changes or a mouse-up is being handled. Both
    ''' colours are Win32 integers with red in the low byte, as produced by ColorTranslator.ToWin32
    ''' and the RGB function.
    ''' </summary>
    Public Event OnColorChanged(ByVal rCurMainColor As Integer, ByVal rCurColor As Integer, ByVal rChangeMode As ColorChangeMode, ByVal rEventMouseUp As Boolean)
    ''' <summary>
    ''' Raised at the end of zzDrawMain with a colon-delimited list of the settings that differ from
    ''' the previous draw, for example ":MainPich234:CellPichX:CellPichY:" after button 5 is
    ''' clicked.
    ''' </summary>
    Public Event OnPanelChanged(ByVal rPropertyNames As String, ByVal rCurMainColor As Integer, ByVal rCurColor As Integer)
    '--------------------------------------------
    Private WithEvents mPCB As PictureBox = Nothing
    '--------------------------------------------

    Private m描画呼び出し原因 As Integer = 0
    ''' <summary>
    ''' m描画呼び出し原因 tells zzDrawMain how much to repaint. A value of 0 recomputes the layout and
    ''' paints everything. This value, 124, keeps the grid and strips untouched; only its difference
    ''' from 0 and its being below m原因クリック_5_6_ボタン_DN matter.
    ''' </summary>
    Private Const c原因再計算と中心部の描画は不要 As Integer = 1 * 2 * 2 * 31 '&H7C
    '--------------------------------------------

    Private m原因クリック_5_6_ボタン_DN As Integer = 1000
    ''' <summary>
    ''' In zzDrawMain, causes from the _DN value up to below this one skip all painting, and causes
    ''' at or above it repaint only buttons 5 and 6 and run the settings-change check.
    ''' </summary>
    Private m原因クリック_5_6_ボタン_UP As Integer = 2000

    ''' <summary>
    ''' Set True by zz選択枠をセット after each strip repaint; zzSetSizeDraw then skips one zzDrawMain and
    ''' clears it. Callers that need a real repaint (zzmPCB_WndAllRefresh and the CurColor setter)
    ''' clear it first.
    ''' </summary>
    Private m選択枠の設定原因 As Boolean = False

    '--------------------------------------------
    Private mRects(8) As RECT
    ''' <summary>
    ''' mRects, filled by zzDrawMain, holds the hit and paint areas: 0 the grid, 1 to 4 the top,
    ''' right, bottom and left strips, 5 and 6 the top-left and top-right buttons, and 7 and 8 the
    ''' bottom corner swatches. These four arrays hold one rectangle per strip cell at indices 1 to
    ''' MainPich234³, which is at most 64.
    ''' </summary>
    Private mRcGD上(64) As RECT
    Private mRcGD右(64) As RECT
    Private mRcGD下(64) As RECT
    Private mRcGD左(64) As RECT
    '--------------------------------------------

    Private Const cLineColor As Integer = &HFEFEFE
    ''' <summary>
    ''' Cause passed with the colour events. It is set just before a colour assignment made by the
    ''' mouse code and is put back to 外部からの設定 right after.
    ''' </summary>
    Private mChaneMode As Integer
    ''' <summary>
    ''' True while a mouse-up is being handled. It makes both colour setters raise their events even
    ''' when the value did not change, so a release always reports a final colour.
    ''' </summary>
    Private mEventMouseUp As Boolean
    '--------------------------------------------
    Private mImgWD As Integer = 0
    Private mImgHT As Integer = 0

    ''' <summary>
    ''' Four labels drawn as an outline around the grid cell that matches the main colour. Its bar
    ''' colour also serves as the text colour in CurColorAndTextSetIntoControl.
    ''' </summary>
    Private m枠 As my五clsWakuwaku = Nothing
    '--------------------------------------------
    Private disposed As Boolean = False

    ''' <summary>
    ''' Disposes the frame labels and then the picture box, once only; later calls do nothing.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Not disposed Then
            If Not (m枠 Is Nothing) Then m枠.Dispose()
            If Not (mPCB Is Nothing) Then mPCB.Dispose()
            disposed = True
            GC.SuppressFinalize(Me)
        End If
    End Sub

    ''' <summary>
    ''' Per mille of the bitmap's shorter side. At 250 × 250 the default 15 gives a 3-pixel outer
    ''' line (250 × 15 \ 1000), and zzDrawMain never uses less than 2.
    ''' </summary>
    Private mOutSideLineWidth As Integer = 15 '#
    Private mOutSideLineColor As Integer = &HFF0000   '#
    ''' <summary>
    ''' Strip depth as a percentage of the grid side on each edge. With 12, the grid gets 1 / (1 + 2
    ''' × 12 / 100) of the inner width before it is divided into cells.
    ''' </summary>
    Private mGradationBoxSize As Integer = 12          '#
    ''' <summary>
    ''' Steepness of the strip gradients, 1 to 3. zzグラデ領域描画すぐに divides twice the cell count by it,
    ''' so a higher value gives darker and lighter ends.
    ''' </summary>
    Private mGradationPich As Integer = 2 '初期値最強         '#
    Private mEnabled As Boolean = True              '#
    ''' <summary>
    ''' Levels per channel step in the grid, 2 to 4. The grid is MainPich234³ cells on each side,
    ''' arranged as MainPich234 × MainPich234 blocks.
    ''' </summary>
    Private mMainPich234 As Integer = 3               '#
    ''' <summary>
    ''' Per mille of the shorter side, like mOutSideLineWidth, giving the gap between the border and
    ''' the strips.
    ''' </summary>
    Private mFrameWidth As Integer = 15

    ''' <summary>
    ''' Cell size in pixels, written by zzDrawMain through the clamping properties. Hit testing and
    ''' the selection frame read it.
    ''' </summary>
    Private mCellPichX As Integer = 2
    Private mCellPichY As Integer = 2

    ''' <summary>
    ''' Main colour (centre of the strips) and current colour, both Win32 integers; the default is
    ''' light grey.
    ''' </summary>
    Private mCurMainColor As Integer = &HC0C0C0
    Private mCurColor As Integer = &HC0C0C0

    '---------------------------------------------------------------------------------------------------------------------

    '以後、Globar 変数
    Private gggCR2 As String = vbCrLf & vbCrLf
    ''' <summary>
    ''' Scratch fields that receive return values the code ignores.
    ''' </summary>
    Private gggbol As Boolean
    Private gggint As Integer
    Private gggsng As Single

    '---------------------------------------------------------------------------------------------------------------------

    Public Sub New(ByRef wflg_o色見本Loading As Boolean, rParent As Control)

        MyBase.New()

        ' Raises the caller's flag for the whole of construction, and places a 250 × 250 picker at
        ' the parent's origin with default settings.
        wflg_o色見本Loading = True
        gggbol = Make_1_Del_2(1, True, rParent, 0, 0, 250, 250)
        wflg_o色見本Loading = False

    End Sub

    Public Sub New(ByRef wflg_o色見本Loading As Boolean, rParent As Control,
                   ByVal rサイズ設定用ラベル As Label,
                   Optional rEnabled As Boolean = True,
                   Optional rMainPich234 As Integer = 3,
                   Optional rGradationBoxSize As Integer = 12,
                   Optional rGradationPich As Integer = 2,
                   Optional rOutSideLineColor As Integer = &HFF0000,
                   Optional rOutSideLineWidth As Integer = 15,
                   Optional rFrameWidth As Integer = 15,
                   Optional rCurMainColor As Integer = &HC0C0C0)

        MyBase.New()

        ' The label is only a layout placeholder: it is hidden and the picker is built over its
        ' bounds. With no label nothing is built and the caller's flag is left untouched.
        If rサイズ設定用ラベル Is Nothing Then Exit Sub

        wflg_o色見本Loading = True
        With rサイズ設定用ラベル
            .Visible = False
            gggbol = Make_1_Del_2(1, True, rParent, .Left, .Top, .Width, .Height, rEnabled, rMainPich234, rGradationBoxSize, rGradationPich, rOutSideLineColor, rOutSideLineWidth, rFrameWidth, rCurMainColor)
        End With
        wflg_o色見本Loading = False

    End Sub

    Public Sub New(ByRef wflg_o色見本Loading As Boolean, rParent As Control,
                   ByVal rLeft As Integer, ByVal rTop As Integer, rWidth As Integer, rHeight As Integer,
                   Optional rEnabled As Boolean = True,
                   Optional rMainPich234 As Integer = 3,
                   Optional rGradationBoxSize As Integer = 12,
                   Optional rGradationPich As Integer = 2,
                   Optional rOutSideLineColor As Integer = &HFF0000,
                   Optional rOutSideLineWidth As Integer = 15, Optional rFrameWidth As Integer = 15, Optional rCurMainColor As Integer = &HC0C0C0)
        MyBase.New()

        wflg_o色見本Loading = True
        ' Builds the picker at explicit bounds; zzSetSizeDraw still clamps the size and rounds it
        ' to even numbers.
        gggbol = Make_1_Del_2(1, True, rParent, rLeft, rTop, rWidth, rHeight, rEnabled, rMainPich234, rGradationBoxSize, rGradationPich, rOutSideLineColor, rOutSideLineWidth, rFrameWidth, rCurMainColor)
        wflg_o色見本Loading = False

    End Sub

    '####################################################################################################################

    Public Function Make_1_Del_2(ByVal rMake1Del2 As Integer, ByRef w色見本mLoading As Boolean, rParent As Control,
                                 ByVal rLeft As Integer, ByVal rTop As Integer, rWidth As Integer, rHeight As Integer,
                                 Optional rEnabled As Boolean = True,
                                 Optional rMainPich234 As Integer = 3,
                                 Optional rGradationBoxSize As Integer = 12,
                                 Optional rGradationPich As Integer = 2,
                                 Optional rOutSideLineColor As Integer = &HFF0000,
                                 Optional rOutSideLineWidth As Integer = 15,
                                 Optional rFrameWidth As Integer = 15, Optional rCurMainColor As Integer = &HC0C0C0) As Boolean
        ' A value of 1 builds the picker if it does not exist, and any other value tears it down.
        ' Finding it already in the requested state returns True. Exceptions are shown in a
        ' message box and give False.
        Make_1_Del_2 = False
        w色見本mLoading = True
        Try

            Select Case rMake1Del2

                Case 1
                    If (mPCB Is Nothing) Then

                        ' These run while mPCB is Nothing. The setters that need the picture box
                        ' are bypassed by writing mGradationBoxSize, mOutSideLineWidth and
                        ' mFrameWidth directly; zzSetSizeDraw reclamps those three later. The
                        ' other setters store their value, their repaint returns early, and
                        ' CurMainColor is stored without events.
                        Enabled = rEnabled ''#
                        MainPich234 = rMainPich234 ''#
                        mGradationBoxSize = rGradationBoxSize ''#
                        GradationPich = rGradationPich ''#
                        OutSideLineColor = rOutSideLineColor ''#
                        mOutSideLineWidth = rOutSideLineWidth ''#
                        mFrameWidth = rFrameWidth ''#
                        CurMainColor = rCurMainColor ''#
                        Make_1_Del_2 = Make_Del(1, rParent, rLeft, rTop, rWidth, rHeight)
                    Else
                        Make_1_Del_2 = True
                    End If
                Case Else
                    If (mPCB Is Nothing) Then
                        Make_1_Del_2 = True
                    Else
                        ' Tear-down goes through Make_Del, which disposes the frame and the
                        ' picture box and returns True.
                        Make_1_Del_2 = Make_Del(2, Nothing, 0, 0, 0, 0)
                    End If
            End Select

        Catch ex As Exception
            MsgBox("ERROR in Make_1_Del_2()" & gggCR2 & ex.ToString())
            Make_1_Del_2 = False
        End Try
        w色見本mLoading = False
    End Function

    Public Sub Refresh()
        If Not (mPCB Is Nothing) Then mPCB.Refresh()
    End Sub

    ''' <summary>
    ''' Mode 1 creates the picture box and frame and performs the first draw. It gives False when
    ''' rParent is Nothing or the first draw fails, and in that case both objects are disposed
    ''' again. Any other mode disposes both and returns True.
    ''' </summary>
    Public Function Make_Del(ByVal Make1_Del2 As Integer, rParent As Control, ByVal rLeft As Integer, ByVal rTop As Integer, rWidth As Integer, rHeight As Integer) As Boolean
        Make_Del = False
        Try

            Select Case Make1_Del2
                Case 1

                    If (rParent Is Nothing) Then Exit Function
                    mPCB = New PictureBox()
                    If (mPCB Is Nothing) Then Exit Function

                    ' The frame's labels are children of the picture box and are brought in front
                    ' of it so they show over the bitmap. Its requested line width of 1 is raised
                    ' to the frame class's minimum of 2.
                    m枠 = New my五clsWakuwaku
                    gggbol = m枠.aa_Make(mPCB, 1, Color.Red)
                    gggbol = m枠.aa_BringToFront()

                    With mPCB
                        .Parent = rParent
                        .BorderStyle = BorderStyle.None
                        .SizeMode = PictureBoxSizeMode.Normal
                        ' Sizing and first paint. A False result here (no bitmap, or zzDrawMain
                        ' failing) undoes the whole creation.
                        If zzSetSizeDraw(1, rLeft, rTop, rWidth, rHeight) = False Then
                            m枠.Dispose()
                            m枠 = Nothing
                            mPCB.Dispose()
                            mPCB = Nothing
                            Exit Function
                        End If
                    End With
                    Make_Del = Not (mPCB Is Nothing)
                Case Else
                    If (Not (m枠 Is Nothing)) Then m枠.Dispose()
                    m枠 = Nothing
                    If (Not (mPCB Is Nothing)) Then mPCB.Dispose()
                    mPCB = Nothing

                    Make_Del = True
            End Select
        Catch ex As Exception
            MsgBox("ERROR in Make_Del()")
            Make_Del = False
        End Try
    End Function

    ''' <summary>
    ''' Stretches the picker to fill the parent's client area from its current position, leaving
    ''' rRightSpace and rBottomSpace free. mPCB and its Parent must already exist, since they are
    ''' read without a check.
    ''' </summary>
    Public Function ReSizeDraw(ByVal rRightSpace As Integer, ByVal rBottomSpace As Integer) As Boolean

        With mPCB
            Return zzSetSizeDraw(2, .Left, .Top, .Parent.ClientRectangle.Width - .Left - rRightSpace, .Parent.ClientRectangle.Height - .Top - rBottomSpace)
        End With

    End Function

    ''' <summary>
    ''' Moves and resizes to explicit bounds. The position is applied only when the rounded size
    ''' actually changes.
    ''' </summary>
    Public Function ReSizeDraw(ByVal rLeft As Integer, ByVal rTop As Integer, ByVal rWidth As Integer, rHeight As Integer) As Boolean
        Return zzSetSizeDraw(2, rLeft, rTop, rWidth, rHeight)
    End Function

    ''' <summary>
    ''' Mode 1 or 2 clamps and applies a size and recreates the bitmap if its size differs; mode 3
    ''' only repaints. Afterwards it reapplies the size-dependent settings and paints through
    ''' zzDrawMain on the bitmap's device context. It returns True when that paint succeeds or is
    ''' skipped because m選択枠の設定原因 was set.
    ''' </summary>
    Private Function zzSetSizeDraw(ByVal Make1_ReSize2_Draw3 As Integer, ByVal rLeft As Integer, ByVal rTop As Integer, rWidth As Integer, rHeight As Integer) As Boolean
        Static cc1 As Integer
        ' Re-entrancy guard. The setters reapplied below call zzmPCB_WndAllRefresh, which comes
        ' back here and must return at once instead of starting a nested repaint.
        Static mEventFlg As Boolean

        Dim wWidth As Integer
        Dim wHeight As Integer

        If mPCB Is Nothing Then Return False
        If mEventFlg Then Return False

        Select Case Make1_ReSize2_Draw3
            Case 1, 2
                ' A request of 251 × 80 becomes 250 × 100: each side is clamped to 100..4000 and
                ' then rounded down to an even number.
                wWidth = Ⅹ数値範囲Int(cサイズ最小, cサイズ最大, rWidth)
                wHeight = Ⅹ数値範囲Int(cサイズ最小, cサイズ最大, rHeight)

                wWidth = (wWidth \ 2) * 2
                wHeight = (wHeight \ 2) * 2

                ' Left and top are applied only together with a size change, and negative values
                ' become 0.
                If (mPCB.Width <> wWidth) Or (mPCB.Height <> wHeight) Then
                    mPCB.SetBounds(Math.Max(0, rLeft), Math.Max(0, rTop), wWidth, wHeight)
                End If

                Dim wImageInit As Boolean = False
                If (mPCB.Image Is Nothing) Then
                    wImageInit = True
                Else
                    ' The bitmap is rebuilt whenever its size no longer matches, and the old one
                    ' is disposed first.
                    wImageInit = (mPCB.Image.Width <> wWidth) Or (mPCB.Image.Height <> wHeight)
                End If

                If wImageInit Then

                    If Not (mPCB.Image Is Nothing) Then
                        mPCB.Image.Dispose()
                        mPCB.Image = Nothing
                    End If
                    mPCB.Image = New System.Drawing.Bitmap(wWidth, wHeight)

                    ' A blank bitmap has no layout painted on it, so the skip flag and the draw
                    ' cause are reset to force a full zzDrawMain.
                    m選択枠の設定原因 = False
                    m描画呼び出し原因 = 0

                    cc1 += 1
                End If
            Case Else
        End Select

        If (mPCB.Image Is Nothing) Then Return False


        mEventFlg = True

        ' Makes the control exactly the bitmap's size, which also holds in mode 3 where no size
        ' was requested.
        mPCB.SetBounds(0, 0, mPCB.Image.Width, mPCB.Image.Height, BoundsSpecified.Size)

        ' These self-assignments rerun the setters so that their limits, which depend on the
        ' control size, are applied again; shrinking to 100 × 100 lowers the GradationBoxSize
        ' ceiling to 20. The repaint each setter asks for is swallowed by mEventFlg.
        GradationBoxSize = GradationBoxSize
        FrameWidth = FrameWidth
        OutSideLineWidth = OutSideLineWidth

        mEventFlg = False

        Dim wOK As Boolean = False

        Dim wGraphics As System.Drawing.Graphics = System.Drawing.Graphics.FromImage(mPCB.Image)

        If Not (wGraphics Is Nothing) Then

            ' GDI drawing needs a device context on the bitmap. The context is released before
            ' Refresh so the GDI output is in the bitmap when the control repaints it.
            Dim wHdc As IntPtr = wGraphics.GetHdc()

            If Not (wHdc = Nothing) Then

                If (m選択枠の設定原因) Then
                    m選択枠の設定原因 = False
                    wOK = True
                Else

                    wOK = zzDrawMain(wHdc)

                End If

                wGraphics.ReleaseHdc(wHdc)

                mPCB.Refresh()

            End If
            wGraphics.Dispose()

        End If


        Return wOK

    End Function

    ''' <summary>
    ''' Reports the bitmap size, which may differ from the requested size after clamping and even
    ''' rounding. Returns False before creation.
    ''' </summary>
    Public Function GetSize(ByRef wWidth As Integer, ByRef wHeight As Integer) As Boolean

        GetSize = False

        If (mPCB Is Nothing) Then Exit Function

        With mPCB

            If (.Image Is Nothing) Then Exit Function

            With .Image

                wWidth = .Width
                wHeight = .Height

                GetSize = True


            End With

        End With

    End Function

    ''' <summary>
    ''' Converts both Color values to Win32 integers and compares them with the integer overload.
    ''' </summary>
    Public Function 色1色2は現在モードでの誤差範囲内で同じ(ByVal 色1 As System.Drawing.Color, ByVal 色2 As System.Drawing.Color) As Boolean
        Dim 色1_INT As Integer = System.Drawing.ColorTranslator.ToWin32(色1)
        Dim 色2_INT As Integer = System.Drawing.ColorTranslator.ToWin32(色2)
        色1色2は現在モードでの誤差範囲内で同じ = 色1色2は現在モードでの誤差範囲内で同じ(色1_INT, 色2_INT)
    End Function

    Public Function 色1色2は現在モードでの誤差範囲内で同じ(ByVal 色1 As Integer, ByVal 色2 As Integer) As Boolean
        ' The tolerance is half the grid's step between levels: 256 / MainPich234² / 2 gives 32 at
        ' 2, 14 at 3 (14.2 rounded on assignment) and 8 at 4. Every channel must differ by no more
        ' than that.
        Dim 誤差R As Integer
        Dim R1, G1, B1 As Integer
        Dim R2, G2, B2 As Integer

        誤差R = 256 / (MainPich234 * MainPich234) / 2
        gggint = Ⅹ色RGB値(色1, R1, G1, B1)
        gggint = Ⅹ色RGB値(色2, R2, G2, B2)

        色1色2は現在モードでの誤差範囲内で同じ = (Math.Abs(R1 - R2) <= 誤差R) And (Math.Abs(G1 - G2) <= 誤差R) And (Math.Abs(B1 - B2) <= 誤差R)
        Exit Function

    End Function

    Public Function Color_to_INT(ByVal Color構造体 As Color) As Integer

        Color_to_INT = ColorTranslator.ToWin32(Color構造体)

    End Function

    Public Function Color_from_INT(ByVal IntVal色 As Integer) As Color

        Color_from_INT = ColorTranslator.FromWin32(IntVal色)

    End Function

    Public Function ColorIntValHexStr(ByVal ColorINT As Integer) As String

        ' Always eight hex digits between "&H" and "&": &HC0C0C0 gives "&H00C0C0C0&".
        ColorIntValHexStr = "&H" & Right("00000000" & Hex(ColorINT), 8) & "&"

    End Function

    ''' <summary>
    ''' Copies CurColor into a control's back colour. Optionally it also writes the colour as hex
    ''' text in the frame colour, which zz選択枠をセット chose as yellow or red from the main colour.
    ''' Errors are shown in a message box and give False.
    ''' </summary>
    Public Function CurColorAndTextSetIntoControl(ByRef wCont As Control, ByVal rSetTextColorIntVal As Boolean, ByVal rDoControlRefresh As Boolean) As Boolean

        Try

            With wCont
                Dim wColorInt As Integer = CurColor '##
                .BackColor = Color_from_INT(wColorInt)
                If rSetTextColorIntVal Then
                    .ForeColor = HitBoxLineColorNow
                    .Text = ColorIntValHexStr(wColorInt)
                End If
                If rDoControlRefresh Then .Refresh()
            End With

            CurColorAndTextSetIntoControl = True

        Catch ex As Exception
            MsgBox("ERROR in ucColorBox.CurColorAndTextSetIntoControl() " & vbCrLf & vbCrLf & ex.ToString())
            CurColorAndTextSetIntoControl = False
        End Try

    End Function

    ''' <summary>
    ''' Puts CurColor into either the back or the fore colour of a control and optionally refreshes
    ''' it.
    ''' </summary>
    Public Function CurColorSetIntoControlBackOrFore(ByRef wCont As Control, ByVal rSet_BackTrue_ForeFalse As Boolean, ByVal rDoControlRefresh As Boolean) As Boolean

        Try

            With wCont

                Dim wColor As Color = Color_from_INT(CurColor)
                If rSet_BackTrue_ForeFalse Then
                    .BackColor = wColor
                Else
                    .ForeColor = wColor
                End If
                If rDoControlRefresh Then .Refresh()
            End With

            CurColorSetIntoControlBackOrFore = True

        Catch ex As Exception
            MsgBox("ERROR in ucColorBox.CurColorSetIntoControlBackOrFore() " & vbCrLf & vbCrLf & ex.ToString())
            CurColorSetIntoControlBackOrFore = False
        End Try

    End Function

    '##############################################################################################１
    Private Sub mPCB_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles mPCB.MouseDown
        ' Codes 1, 2 and 3 tell MouseEvent which phase of the gesture this is; its return value is
        ' not used here.
        MouseEvent(1, e.X, e.Y, 0)

    End Sub
    '##############################################################################################２
    Private Sub mPCB_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles mPCB.MouseMove

        MouseEvent(2, e.X, e.Y, 0)
        ' Refreshing after each move shows strip, swatch and frame changes while the user drags.
        mPCB.Refresh()

    End Sub
    '##############################################################################################３
    Private Sub mPCB_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles mPCB.MouseUp

        MouseEvent(3, e.X, e.Y, 0)
        mPCB.Refresh()


    End Sub

    ''' <summary>
    ''' Tracks one press-drag-release gesture with static state. Presses on buttons 5 and 6 act as
    ''' clicks, while drags elsewhere pick colours from the painted pixels. A release inside the
    ''' grid commits the cell under the pointer. ErrorRetColor is returned when the picker is
    ''' disabled or has no picture box.
    ''' </summary>
    Private Function MouseEvent(ByVal rDown1_Move2_Up3 As Integer, ByVal X As Integer, ByVal Y As Integer, ByVal ErrorRetColor As Integer) As Integer
        Static mEventFlg As Boolean
        Static mDnEventXpos As Integer
        Static mDnEventYpos As Integer
        Static mDnEventEn As Integer

        mEventMouseUp = False
        ' Query call: passing this code returns 2976 while a press is in progress and 0 otherwise,
        ' changing nothing apart from the mEventMouseUp reset above.
        Const cFromZz As Integer = 3257 '&HCB9
        If (rDown1_Move2_Up3 = cFromZz) Then
            MouseEvent = IIf(mEventFlg, 2976, 0)
            Exit Function
        End If


        ' While disabled, any pending press is forgotten and nothing is picked.
        If Enabled = False Then mEventFlg = False : MouseEvent = ErrorRetColor : Exit Function
        If (mPCB Is Nothing) Then MouseEvent = ErrorRetColor : Exit Function

        Dim ccc As Integer
        Dim i As Integer
        Dim wRn As Integer
        Dim RX As Integer
        Dim RY As Integer

        If (rDown1_Move2_Up3 = 1) Then
            mEventFlg = True
            mDnEventXpos = X
            mDnEventYpos = Y
            mDnEventEn = 0

            ' A press on button 5 or 6 paints that button pressed and returns its index.
            ' mDnEventEn remembers it, so moves skip picking and the release can decide whether it
            ' was a click.
            For i = 5 To 6
                If ⅩRect内にXY座標がある(X, Y, mRects(i)) Then

                    mDnEventEn = i  'BtDn処理

                    gggbol = zzBtnDrawInImageすぐに(False, mDnEventEn)

                    MouseEvent = i
                    Exit Function

                End If
            Next


        End If

        If mEventFlg = True Then

            mEventMouseUp = False

            If (mDnEventEn <= 0) Then

                ccc = -1

                Dim Pic2 As Bitmap = mPCB.Image

                ' While dragging, the pointer can be outside the bitmap; such positions pick
                ' nothing, and the message goes to qqqqq, which discards it.
                If ((X < 0) Or (Y < 0) Or (X > Pic2.Width - 1) Or (Y > Pic2.Height - 1)) Then
                    qqqqq("ERROR in 五clsColorSet2401.MouseEvent()" & vbCrLf & "bm.GetPixel(X, Y) " & X & ", " & Y & vbCrLf & "bm.size(Width, Height) " & Pic2.Width & ", " & Pic2.Height)
                Else
                    Dim Clr2 As Color = Pic2.GetPixel(X, Y)

                    ccc = Color_to_INT(Clr2)

                    ' Background pixels never pick. A release inside the grid is left to the block
                    ' further down, which recomputes the cell colour from the position. Down and
                    ' move events return the picked colour at once.
                    If ((ccc <> cLineColor) And (ccc >= 0)) And Not (rDown1_Move2_Up3 = 3 And ⅩRect内にXY座標がある(X, Y, mRects(0))) Then

                        ccc = MouseEvent_SUB(rDown1_Move2_Up3, X, Y, ccc)
                        If (rDown1_Move2_Up3 = 3) = False Then MouseEvent = ccc : Exit Function


                    End If


                End If

            End If

        End If

        If (rDown1_Move2_Up3 = 3) Then

            If (mEventFlg = True) Then
                mEventMouseUp = True
                ' Under 3 pixels of travel on both axes counts as a click. On button 5 it cycles
                ' MainPich234 2→3→4→2, and on button 6 it cycles GradationPich 1→2→3→1. Either
                ' setter repaints, which also redraws the button in its raised state.
                If (Math.Abs(mDnEventXpos - X) < 3) And (Math.Abs(mDnEventYpos - Y) < 3) Then

                    If ⅩRect内にXY座標がある(X, Y, mRects(5)) Then


                        wRn = Me.MainPich234 + 1
                        If (wRn > 4) Then
                            Me.MainPich234 = 2
                        Else
                            Me.MainPich234 = wRn
                        End If

                    ElseIf ⅩRect内にXY座標がある(X, Y, mRects(6)) Then

                        wRn = Me.GradationPich + 1
                        ' The gradation cause is carried by the colour events that the
                        ' GradationPich setter raises through CurMainColor. Because it is not
                        ' 外部からの設定, it also keeps the CurColor setter from recentring.
                        mChaneMode = ColorChangeMode.グラデーションチェンジ '#3
                        If (wRn > 3) Then
                            Me.GradationPich = 1
                        Else
                            Me.GradationPich = wRn
                        End If
                        mChaneMode = ColorChangeMode.外部からの設定 'Off #0
                    End If

                Else
                    ' A drag that began on a button and ended elsewhere only restores the raised
                    ' look; no setting changes.
                    If (mDnEventEn = 5) Or (mDnEventEn = 6) Then
                        gggbol = zzBtnDrawInImageすぐに(True, mDnEventEn)
                    End If
                End If

                ' A release anywhere in the grid, after a click or a drag, commits the cell there
                ' with mEventMouseUp set, so the events fire even if the colour is unchanged.
                If ⅩRect内にXY座標がある(X, Y, mRects(0)) Then


                    ccc = zzColorValGetSetXY(1, 0, X, Y, RX, RY) '中心値

                    If (ccc <> cLineColor) And (ccc >= 0) Then

                        gggint = MouseEvent_SUB(rDown1_Move2_Up3, X, Y, ccc)
                    End If

                End If

                mEventMouseUp = False
                mChaneMode = ColorChangeMode.外部からの設定 'Off #0
            End If

            ' The press state is cleared on every release, so the next gesture starts fresh.
            mEventFlg = False
            mDnEventXpos = X
            mDnEventYpos = Y
            mDnEventEn = 0


        End If


        Exit Function


    End Function

    ''' <summary>
    ''' Applies one pick. In the grid, the position gives the cell colour, which becomes the main
    ''' colour. In a strip, the pixel colour becomes CurColor only, and the main colour stays
    ''' because the mode is not 外部からの設定. Returns the picked colour, ccc unchanged outside the grid
    ''' and strips, and 0 for background or negative input.
    ''' </summary>
    Private Function MouseEvent_SUB(ByVal rDown1_Move2_Up3 As Integer, ByVal X As Integer, ByVal Y As Integer, ByVal ccc As Integer) As Integer

        If ((ccc <> cLineColor) And (ccc >= 0)) Then

            Dim wRetColor As Integer = ccc
            Dim wPickFlg As Boolean = ⅩRect内にXY座標がある(X, Y, mRects(0))
            Dim wPanelFlg As Boolean = (ⅩRect内にXY座標がある(X, Y, mRects(1)) _
                                     Or ⅩRect内にXY座標がある(X, Y, mRects(2)) _
                                     Or ⅩRect内にXY座標がある(X, Y, mRects(3)) _
                                     Or ⅩRect内にXY座標がある(X, Y, mRects(4)))

            If wPickFlg Or wPanelFlg Then

                If (rDown1_Move2_Up3 = 3) Then mEventMouseUp = True

                Dim RX As Integer
                Dim RY As Integer
                If wPickFlg Then
                    m描画呼び出し原因 = c原因再計算と中心部の描画は不要

                    ' Snaps the pointer to its cell. With MainPich234 3, 7-pixel cells and the
                    ' grid at 30,30, the point 40,40 lies in column 1 and row 1 of block 0, giving
                    ' red 0, green 32 and blue 32.
                    wRetColor = zzColorValGetSetXY(1, ccc, X, Y, RX, RY) 'ピックアップ色
                    mChaneMode = ColorChangeMode.マウス移動あるいはキー入力 '#1
                    ' The colour is converted back through its grid position, so the main colour
                    ' equals a grid cell colour exactly.
                    CurMainColor = zzColorValGetSetXY(2, wRetColor, 0, 0, RX, RY) 'グラデーション中心色
                    mChaneMode = ColorChangeMode.外部からの設定 'Off #0
                ElseIf wPanelFlg Then
                    wRetColor = ccc
                    mChaneMode = ColorChangeMode.マウス移動あるいはキー入力 '#1
                    ' A strip cell's own pixel colour becomes the current colour; the strips keep
                    ' their centre.
                    CurColor = ccc 'Curカラー
                    mChaneMode = ColorChangeMode.外部からの設定 'Off #0
                End If

                m描画呼び出し原因 = 0

            End If

            MouseEvent_SUB = wRetColor
            Exit Function

        End If

    End Function

    '--------------------------------------------------------------------------------------------------------------------
    Public Property OutSideLineWidth() As Integer

        Get
            Return mOutSideLineWidth
        End Get

        Set(ByVal value As Integer)
            ' Does nothing before the picture box exists. The ceiling is a tenth of the shorter
            ' side, kept within 5 and 100: 250 × 250 allows 5..25 and 2000 × 2000 allows 5..100.
            ' It repaints only on change.
            If (mPCB Is Nothing) Then Exit Property
            Dim W2 As Integer = mOutSideLineWidth
            Dim W1 As Integer = Math.Min(cサイズ最小, Math.Max(5, Math.Min((mPCB.Width), mPCB.Height) \ 10))
            mOutSideLineWidth = (Ⅹ数値範囲Int(5, W1, value))

            If (W2 <> mOutSideLineWidth) Then
                gggbol = zzmPCB_WndAllRefresh()
            End If
        End Set
    End Property

    Public Property OutSideLineColor() As Integer

        Get
            Return mOutSideLineColor
        End Get

        Set(ByVal value As Integer)

            ' Negative values are clamped into the system-colour index range and larger ones to
            ' &HFFFFFF; the bitmap is repainted on every assignment.
            mOutSideLineColor = (Ⅹ色の値の検査修正値(value))
            gggbol = zzmPCB_WndAllRefresh()

        End Set
    End Property

    Public Property GradationBoxSize() As Integer

        Get
            Return mGradationBoxSize
        End Get

        Set(ByVal value As Integer)
            ' The range is 8 up to the smaller of 30 and a fifth of the shorter side: 250 × 250
            ' allows 8..30 and 100 × 100 allows 8..20.
            If (mPCB Is Nothing) Then Exit Property

            Dim wW2 As Integer = mGradationBoxSize
            Dim wW1 As Integer = Math.Min((mPCB.Width), mPCB.Height) \ 5

            mGradationBoxSize = (Ⅹ数値範囲Int(8, Math.Min(wW1, 30), value))

            If (wW2 <> mGradationBoxSize) Then
                gggbol = zzmPCB_WndAllRefresh()
            End If

        End Set
    End Property

    Public Property GradationPich() As Integer

        Get
            Return mGradationPich
        End Get

        Set(ByVal value As Integer)

            ' Clamped to 1..3. Reassigning CurMainColor repaints the strips with the new
            ' steepness. Colour events follow only if the colours differ or a mouse-up is being
            ' handled.
            mGradationPich = (Ⅹ数値範囲Int(1, 3, value))
            CurMainColor = CurMainColor

        End Set
    End Property

    Public Property Enabled() As Boolean

        Get

            Return mEnabled

        End Get

        Set(ByVal value As Boolean)

            ' A full repaint draws everything lightened halfway to white when disabled, and the
            ' selection frame is hidden.
            mEnabled = value
            gggbol = zzmPCB_WndAllRefresh()
        End Set
    End Property

    Public Property MainPich234() As Integer

        Get
            Return mMainPich234
        End Get

        Set(ByVal value As Integer)

            ' Clamped to 2..4. The full repaint rebuilds the grid with MainPich234³ cells per side
            ' and snaps the main colour to the new levels.
            mMainPich234 = (Ⅹ数値範囲Int(2, 4, value))
            gggbol = zzmPCB_WndAllRefresh()
        End Set
    End Property

    Public Property FrameWidth() As Integer

        Get
            Return mFrameWidth
        End Get

        Set(ByVal value As Integer)
            ' Uses the same limits as OutSideLineWidth, derived from the current control size.
            If (mPCB Is Nothing) Then Exit Property
            Dim W2 As Integer = mFrameWidth
            Dim W1 As Integer = Math.Min(cサイズ最小, Math.Max(5, Math.Min((mPCB.Width), mPCB.Height) \ 10))
            mFrameWidth = (Ⅹ数値範囲Int(5, W1, value))
            If (W2 <> mFrameWidth) Then
                gggbol = zzmPCB_WndAllRefresh()
            End If
        End Set
    End Property

    Private Property CellPichX() As Integer

        Get
            Return mCellPichX
        End Get

        Set(ByVal value As Integer)

            ' The upper bound is 4000 / MainPich234³: 500 at 2, 148 at 3 and 62 at 4 once rounded
            ' to Integer. The lower bound is 1.
            mCellPichX = (Ⅹ数値範囲Int(1, 4000 / (MainPich234 * MainPich234 * MainPich234), value))

        End Set
    End Property

    Private Property CellPichY() As Integer

        Get
            Return mCellPichY
        End Get

        Set(ByVal value As Integer)

            ' Same bounds as CellPichX, applied to the vertical cell size.
            mCellPichY = (Ⅹ数値範囲Int(1, 4000 / (MainPich234 * MainPich234 * MainPich234), value))

        End Set
    End Property

    ''' <summary>
    ''' The colour the strips are centred on, which the selection frame marks in the grid. Setting
    ''' it clamps the value, repaints the strips, and raises OnMainColorChanged on a change or
    ''' during a mouse-up. It then passes the stored value to CurColor. Without a picture box it
    ''' only stores the colours.
    ''' </summary>
    Public Property CurMainColor() As Integer

        Get
            Return mCurMainColor
        End Get

        Set(ByVal value As Integer)
            Dim rCurMainColor As Integer
            ' Negative values are treated as system colour indices and resolved through Ⅹ色LONG値;
            ' other values are capped at &HFFFFFF.
            If (value < 0) Then
                rCurMainColor = (Ⅹ色LONG値(value))
            Else
                rCurMainColor = (Ⅹ色の値の検査修正値(value))
            End If

            ' The background marker becomes white, so a chosen colour never matches the pixels
            ' that mouse picks skip.
            If (rCurMainColor = cLineColor) Then rCurMainColor = &HFFFFFF

            If (rCurMainColor >= 0) Then
                Dim P1 As Integer = mCurMainColor
                mCurMainColor = rCurMainColor
                If (mPCB IsNot Nothing) Then
                    m描画呼び出し原因 = c原因再計算と中心部の描画は不要
                    ' A literal 0 as device context makes the strip painter open and release its
                    ' own on the bitmap. Its call to zz選択枠をセット also snaps mCurMainColor to a grid
                    ' colour before the event below reports it.
                    gggbol = zzグラデ領域描画すぐに(0, True)
                    If (P1 <> mCurMainColor) Or (mEventMouseUp = True) Then
                        RaiseEvent OnMainColorChanged(mCurMainColor, mCurMainColor, mChaneMode, mEventMouseUp)
                    End If
                End If
                ' The current colour always follows a new main colour; the CurColor setter's guard
                ' stops this from recursing.
                CurColor = mCurMainColor
            End If
        End Set
    End Property

    ''' <summary>
    ''' The colour the user has chosen, also painted into buttons 5 and 6 and the two bottom
    ''' swatches. Events fire only while the picture box exists.
    ''' </summary>
    Public Property CurColor() As Integer

        Get
            Return mCurColor
        End Get

        Set(ByVal value As Integer)
            ' Blocks the nested assignment that the CurMainColor setter makes back into this
            ' setter while this setter is itself updating the main colour.
            Static mPcSetFlg As Boolean

            If (mPcSetFlg = True) Then Exit Property
            Dim rCurColor As Integer
            If (value < 0) Then
                rCurColor = (Ⅹ色LONG値(value))
            Else
                rCurColor = (Ⅹ色の値の検査修正値(value))
            End If

            If (rCurColor = cLineColor) Then rCurColor = &HFFFFFF

            If (rCurColor >= 0) Then
                Dim P1 As Integer = mCurColor
                mCurColor = rCurColor
                If (mPCB IsNot Nothing) Then
                    m描画呼び出し原因 = c原因再計算と中心部の描画は不要
                    gggbol = zzグラデ領域描画すぐに(0, True)
                    ' Cleared because the strip repaint just set it, so the next zzSetSizeDraw
                    ' paints for real.
                    m選択枠の設定原因 = False

                    'REF Event --------------------------------------------------------------
                    'グラデーション中心色メインカラー
                    If (P1 <> mCurColor) Or (mEventMouseUp = True) Then

                        ' A colour set from outside also becomes the main colour, recentring the
                        ' strips. mCurColor is then copied from mCurMainColor, which holds the
                        ' snapped grid value: at MainPich234 3, &H123456 becomes &H204060.
                        If (mChaneMode = ColorChangeMode.外部からの設定) Then
                            mPcSetFlg = True
                            CurMainColor = mCurColor 'グラデーション中心色メインカラー
                            mCurColor = mCurMainColor
                            mPcSetFlg = False
                        End If

                        RaiseEvent OnColorChanged(mCurMainColor, mCurColor, mChaneMode, mEventMouseUp)
                    End If
                End If
            End If
        End Set
    End Property

    '   ###戻り値取得専用
    Public ReadOnly Property HitBoxLineColorNow() As Color

        Get

            ' Colour of the selection frame bars. m枠 is read without a check, so this is valid
            ' only while the picker exists.
            Return m枠.CurColor

        End Get

    End Property

    '------------------------------------------------------------------------------------------------------------------------

    Private Function zzmPCB_WndAllRefresh() As Boolean

        Try
            If (mPCB Is Nothing) Then Return False
            If (mPCB.Image Is Nothing) Then Return False

            ' Clears the skip flag so zzSetSizeDraw in mode 3 really runs zzDrawMain, without any
            ' size or bitmap change.
            m選択枠の設定原因 = False
            Return zzSetSizeDraw(3, 0, 0, 0, 0)
        Catch ex As Exception
            qqqqq("ERROR in zzmPCB_WndAllRefresh()")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Paints the whole picker, or part of it depending on m描画呼び出し原因. It computes the layout into
    ''' mRects, mRcGD*, CellPichX and CellPichY, fills the background and grid, and calls
    ''' zzグラデ領域描画すぐに for the strips. It then draws the border and buttons and reports changed
    ''' settings through OnPanelChanged. Statics remember the previous settings and cache the grid
    ''' colours.
    ''' </summary>
    Private Function zzDrawMain(ByVal hDC As Integer) As Boolean

        Static bEnabled As Boolean
        Static bGradationBoxSize As Integer
        Static bGradationPich As Integer
        Static bMainPich234 As Integer
        Static bFrameWidth As Integer
        Static bCellPichX As Integer
        Static bCellPichY As Integer
        ' Grid colour cache indexed in drawing order. The base is 0, 100 or 900 for MainPich234 2,
        ' 3 or 4 (64, 729 or 4096 cells, so the ranges never overlap), plus 5000 for the lightened
        ' set used when disabled.
        Static mDrawColor(10000) As Integer
        Static cc1 As Integer

        If (mPCB Is Nothing) Then Exit Function
        If hDC = Nothing Then Exit Function

        '------------------------------------------------------------------------------------------------------------------------
        If mImgWD = mPCB.Image.Width Or mImgHT = mPCB.Image.Height Then
            m描画呼び出し原因 = 0
        End If
        mImgWD = mPCB.Image.Width
        mImgHT = mPCB.Image.Height

        ' The border and the frame gap are per mille of the shorter side, at least 2 pixels: 250 ×
        ' 250 with 15 gives 3 pixels each.
        Dim wLW As Integer = Math.Max(2, (Math.Min(mImgWD, mImgHT) * OutSideLineWidth) \ 1000)
        Dim wFW As Integer = Math.Max(2, (Math.Min(mImgWD, mImgHT) * FrameWidth) \ 1000)

        Dim dEnb As Boolean = (Enabled = False)
        Try
            Dim i As Integer
            Dim RRR As RECT
            Dim RRR0 As RECT
            ' Causes in the DN..UP range jump straight to the end. The strip-only cause skips the
            ' grid, strips and border, and 0 paints everything.
            If m描画呼び出し原因 < m原因クリック_5_6_ボタン_UP Then
                If m描画呼び出し原因 >= m原因クリック_5_6_ボタン_DN Then

                    GoTo GKGK
                ElseIf m描画呼び出し原因 = c原因再計算と中心部の描画は不要 Then
                ElseIf m描画呼び出し原因 = 0 Then

                    ' Worked layout at 250 × 250 with the defaults: Pich2 = 27 cells per side, an
                    ' inner width of 250 − 12 = 238, and cells of Int(238 / 1.24 / 27) = 7 pixels.
                    ' The grid is then 189 pixels, and the spare 49 leaves a 24-pixel margin on
                    ' each side of it.
                    Dim Pich2 As Integer = MainPich234 * MainPich234 * MainPich234

                    Dim wXW As Integer = mImgWD - wLW - wLW - wFW - wFW
                    Dim wYW As Integer = mImgHT - wLW - wLW - wFW - wFW

                    Dim wCellSz_X As Integer = Int(wXW / (1 + 2 * (GradationBoxSize / 100)) / Pich2)
                    Dim wCellSz_Y As Integer = Int(wYW / (1 + 2 * (GradationBoxSize / 100)) / Pich2)

                    CellPichX = wCellSz_X
                    CellPichY = wCellSz_Y

                    Dim wDrawW_X As Integer = Pich2 * wCellSz_X
                    Dim wDrawW_Y As Integer = Pich2 * wCellSz_Y

                    ' The strip depth on each side of the grid is half the spare width, at least 8
                    ' and at most 1000 pixels.
                    Dim wX1 As Integer = Ⅹ数値範囲Int(8, 1000, (wXW - wDrawW_X) / 2)
                    Dim wY1 As Integer = Ⅹ数値範囲Int(8, 1000, (wYW - wDrawW_Y) / 2)

                    ' Horizontal edges in order: the strip start at 6, the grid start at 30, the
                    ' grid end at 219 and the strip end at 244 in the example. The vertical edges
                    ' follow the same pattern.
                    Dim wL0 As Integer = wLW + wFW
                    Dim rectLeftRead_X_0 As Integer = wL0
                    Dim rectLeftDraw_X_1 As Integer = rectLeftRead_X_0 + wX1
                    Dim rectLeftGraD_X_2 As Integer = rectLeftDraw_X_1 + wDrawW_X
                    Dim rectRigtGraD_X_3 As Integer = mImgWD - wL0
                    Dim rectRigtDraw_X_4 As Integer = rectRigtGraD_X_3 + wL0

                    Dim rectTop_Y_0 As Integer = wL0
                    Dim rectTopDraw_Y_1 As Integer = rectTop_Y_0 + wY1
                    Dim rectTopGraD_Y2 As Integer = rectTopDraw_Y_1 + wDrawW_Y
                    Dim rectBtmGraD_Y3 As Integer = mImgHT - wL0
                    Dim rectBtmDraw_Y4 As Integer = rectBtmGraD_Y3 + wL0

                    gggint = SetRect(mRects(0), rectLeftDraw_X_1, rectTopDraw_Y_1, rectLeftGraD_X_2, rectTopGraD_Y2)

                    ' The corners between the strips become buttons 5 and 6 at the top and
                    ' swatches 7 and 8 at the bottom, each kept one pixel off the grid's
                    ' extension.
                    gggint = SetRect(mRects(5), rectLeftRead_X_0, rectTop_Y_0, rectLeftDraw_X_1 - 1, rectTopDraw_Y_1 - 1)
                    gggint = SetRect(mRects(6), rectLeftGraD_X_2 + 1, rectTop_Y_0, rectRigtGraD_X_3, rectTopDraw_Y_1 - 1)
                    gggint = SetRect(mRects(7), rectLeftGraD_X_2 + 1, rectTopGraD_Y2 + 1, rectRigtGraD_X_3, rectBtmGraD_Y3)
                    gggint = SetRect(mRects(8), rectLeftRead_X_0, rectTopGraD_Y2 + 1, rectLeftDraw_X_1 - 1, rectBtmGraD_Y3)

                    gggint = SetRect(mRects(1), rectLeftDraw_X_1, rectTop_Y_0, rectLeftGraD_X_2, rectTopDraw_Y_1)
                    gggint = SetRect(mRects(2), rectLeftGraD_X_2, rectTopDraw_Y_1, rectRigtGraD_X_3, rectTopGraD_Y2)

                    gggint = SetRect(mRects(3), rectLeftDraw_X_1, rectTopGraD_Y2, rectLeftGraD_X_2, rectBtmGraD_Y3)

                    gggint = SetRect(mRects(4), rectLeftRead_X_0, rectTopDraw_Y_1, rectLeftDraw_X_1, rectTopGraD_Y2)

                    '---------------------------------------------------------------------------------------------------------------------------

                    Dim wGD_W_LT As Integer
                    Dim wGD_HLR As Integer
                    ' One rectangle per strip cell, aligned with the grid columns or rows. The
                    ' last one is trimmed by a pixel here and widened back below, so every cell
                    ' ends up one grid cell wide.
                    For i = 1 To Pich2
                        Dim RHR As Integer = IIf(i = Pich2, 1, 0)

                        With mRcGD上(i)
                            .lll = rectLeftDraw_X_1 + (i - 1) * wCellSz_X
                            .ttt = (rectTop_Y_0)
                            .rrr = (.lll + wCellSz_X - RHR)
                            .bbb = (rectTopDraw_Y_1 - 1)
                        End With
                        With mRcGD右(i)
                            .lll = rectLeftGraD_X_2 + 1
                            .ttt = (rectTopDraw_Y_1 + (i - 1) * wCellSz_Y)
                            .rrr = (rectRigtGraD_X_3)
                            .bbb = (.ttt + wCellSz_Y - RHR)
                        End With
                        With mRcGD下(i)
                            .lll = rectLeftDraw_X_1 + (i - 1) * wCellSz_X
                            .ttt = (rectTopGraD_Y2 + 1)
                            .rrr = (.lll + wCellSz_X - RHR)
                            .bbb = (rectBtmGraD_Y3)
                        End With
                        With mRcGD左(i)
                            .lll = (rectLeftRead_X_0)
                            .ttt = rectTopDraw_Y_1 + (i - 1) * wCellSz_Y
                            .rrr = (rectLeftDraw_X_1 - 1)
                            .bbb = (.ttt + wCellSz_Y - RHR)
                        End With
                    Next
                    mRcGD上(Pich2).rrr += 1
                    mRcGD右(Pich2).bbb += 1
                    mRcGD下(Pich2).rrr += 1
                    mRcGD左(Pich2).bbb += 1

                    wGD_HLR = MainPich234 * MainPich234
                    ' Channel step between levels, 255 / (MainPich234² − 1): 85 at 2, 32 at 3
                    ' (31.875 rounded) and 17 at 4. Values that overshoot 255 are clamped in the
                    ' loops below.
                    Dim wc As Short = 255 / (wGD_HLR - 1)

                    wGD_W_LT = wCellSz_X * wGD_HLR
                    Dim wCellWD_LT As Integer = wCellSz_X


                    Dim wGD_H_TB As Integer = wCellSz_Y * wGD_HLR
                    Dim wCellWD_TB As Integer = wCellSz_Y

                    Dim wt = wGD_HLR - 1

                    ' Everything is first filled with the marker colour. Whatever later steps
                    ' leave uncovered keeps this colour, and mouse picks ignore it.
                    gggbol = ⅩRectDraw(hDC, RRR, cLineColor, 0, 0, mImgWD, mImgHT, False)

                    Dim wBtn0_4色がなかったのでビットマップから得る As Boolean = False
                    Dim wc4i As Integer = 0
                    Dim xAdd4btn As Integer = IIf(dEnb, 5000, 0)
                    Select Case MainPich234
                        Case 2
                            wc4i = xAdd4btn + 0
                        Case 3
                            wc4i = xAdd4btn + 100
                        Case 4
                            wc4i = xAdd4btn + 900
                    End Select

                    ' The cache counts as filled when its second entry is non-zero. The first
                    ' entry is black (0) in the enabled set, while the second holds a pure blue
                    ' level.
                    If (MainPich234 = 2 And mDrawColor(xAdd4btn + 0 + 1) > 0) Or (MainPich234 = 3 And mDrawColor(xAdd4btn + 100 + 1) > 0) Or (MainPich234 = 4 And mDrawColor(xAdd4btn + 900 + 1) > 0) Then
                        wBtn0_4色がなかったのでビットマップから得る = False
                    Else
                        wBtn0_4色がなかったのでビットマップから得る = True
                    End If

                    Dim RGB0, RGB1, RGB2 As Integer

                    ' The outer loop walks the MainPich234² blocks, whose index sets the red
                    ' level. Inside a block the column sets green and the row sets blue, with
                    ' blocks placed left to right and then top to bottom.
                    For xWY As Integer = 0 To wt

                        If wBtn0_4色がなかったのでビットマップから得る Then

                            RGB0 = xWY * wc
                            If RGB0 > 255 Then RGB0 = 255
                            If RGB0 < 0 Then RGB0 = 0

                            ' When disabled, each level moves halfway to 255 so the grid looks
                            ' faded; the faded colours are cached separately.
                            If dEnb Then RGB0 += ((255 - RGB0) \ 2)
                        End If

                        ' Block row and column: at MainPich234 3, block 4 sits in row 1, column 1,
                        ' so it starts one block width right and one block height down.
                        Dim wWD_LB_tb As Integer = xWY \ MainPich234

                        Dim Xlr0 As Integer = wGD_W_LT * (xWY - (wWD_LB_tb * MainPich234))
                        Dim Ybt0 As Integer = wGD_H_TB * wWD_LB_tb

                        For xWD As Integer = 0 To wt

                            If wBtn0_4色がなかったのでビットマップから得る Then
                                RGB1 = xWD * wc
                                If RGB1 > 255 Then RGB1 = 255
                                If RGB1 < 0 Then RGB1 = 0
                                If dEnb Then RGB1 += ((255 - RGB1) \ 2)
                            End If

                            Dim LeftPos_X0 As Integer = rectLeftDraw_X_1 + Xlr0 + xWD * wCellSz_X
                            Dim RightPos_X0 As Integer = LeftPos_X0 + wCellWD_LT
                            Dim RightSft0 As Integer
                            ' Every cell except the last in its block is filled one pixel wider
                            ' and taller. The extra pixel is painted over by the neighbouring cell
                            ' drawn later.
                            If xWD <> wt Then
                                RightSft0 = 1
                            Else
                                RightSft0 = 0
                            End If

                            For YWD As Integer = 0 To wt

                                If wBtn0_4色がなかったのでビットマップから得る Then

                                    RGB2 = (YWD * wc)
                                    If RGB2 > 255 Then RGB2 = 255
                                    If RGB2 < 0 Then RGB2 = 0

                                    If dEnb Then RGB2 += ((255 - RGB2) \ 2)

                                End If

                                Dim LeftPos_Y0 As Integer = rectTopDraw_Y_1 + YWD * wCellSz_Y + Ybt0
                                Dim DownPos_Y0 As Integer = LeftPos_Y0 + wCellWD_TB
                                Dim DownSft0 As Integer
                                If YWD <> wt Then
                                    DownSft0 = 1
                                Else
                                    DownSft0 = 0
                                End If

                                Dim RGBVAL0 As Integer
                                If wBtn0_4色がなかったのでビットマップから得る Then
                                    ' RGB puts red in the low byte, matching the Win32 colours
                                    ' that CreateSolidBrush expects.
                                    RGBVAL0 = RGB(RGB0, RGB1, RGB2)
                                    mDrawColor(wc4i) = RGBVAL0
                                Else
                                    RGBVAL0 = mDrawColor(wc4i)
                                End If

                                Dim hBr0 As Integer = CreateSolidBrush(RGBVAL0)

                                If hBr0 <> 0 Then

                                    Dim hBrpOld0 As Integer = SelectObject(hDC, hBr0)

                                    ' The brush is selected and restored around FillRect, and
                                    ' deleted even if the selection failed, so no GDI brush
                                    ' remains after each cell.
                                    If hBrpOld0 <> 0 Then

                                        gggint = SetRect(RRR, LeftPos_X0, LeftPos_Y0, RightPos_X0 + RightSft0, DownPos_Y0 + DownSft0)
                                        gggint = FillRect(hDC, RRR, hBr0)

                                        gggint = SelectObject(hDC, hBrpOld0)
                                        hBrpOld0 = Nothing
                                    End If
                                    gggint = DeleteObject(hBr0)
                                    hBr0 = Nothing
                                End If
                                ' Advances in the same order the cache was filled, so cached
                                ' colours line up with their cells.
                                wc4i += 1

                            Next YWD
                        Next xWD

                    Next xWY

                End If

                ' The strips are painted on this same device context, and the selection frame is
                ' then moved to the main colour's cell.
                gggbol = zzグラデ領域描画すぐに(hDC, True)

                Dim RColor0 As Integer
                If Enabled = True Then
                    RColor0 = OutSideLineColor
                Else
                    ' A disabled picker gets a grey border, which ⅩFrameDraw lightens further.
                    RColor0 = &HA0A0A0
                End If
                gggbol = ⅩFrameDraw(hDC, RRR0, RColor0, wLW, 0, 0, mImgWD, mImgHT, dEnb)

            End If
            ' Buttons 5 and 6 are always repainted raised in CurColor, even for the strip-only
            ' cause.
            For xi As Integer = 5 To 6
                gggbol = zzBtnDraw(hDC, True, xi, CurColor, dEnb)
            Next

            ' Compares the settings with the values from the previous draw. On the first draw
            ' every setting that differs from its zero default is listed.
            Dim NmList As String = ":"
            If bEnabled <> Enabled Then NmList &= "Enabled:"
            If bGradationBoxSize <> GradationBoxSize Then NmList &= "GradationBoxSize:"
            If bGradationPich <> GradationPich Then NmList &= "GradationPich:"
            If bMainPich234 <> MainPich234 Then NmList &= "MainPich234:"
            If bFrameWidth <> FrameWidth Then NmList &= "FrameWidth:"
            If bCellPichX <> CellPichX Then NmList &= "CellPichX:"
            If bCellPichY <> CellPichY Then NmList &= "CellPichY:"

            bEnabled = Enabled
            bGradationBoxSize = GradationBoxSize
            bGradationPich = GradationPich
            bMainPich234 = MainPich234
            bFrameWidth = FrameWidth
            bCellPichX = CellPichX
            bCellPichY = CellPichY

            If (NmList <> ":") Then '変更部品有り
                RaiseEvent OnPanelChanged(NmList, mCurMainColor, mCurColor)
            End If
' Reached directly for causes that skip painting. The cause is cleared so the next call paints in
' full unless something sets it again.
GKGK:
            m描画呼び出し原因 = 0
            cc1 += 1

            ' The counter message goes to qqqqq, which discards it.
            qqqqq(cc1 & "  zzDrawMain() out")

            Return True
        Catch ex As Exception
            MsgBox(ex.ToString)
            m描画呼び出し原因 = 0
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Places the four-bar frame around the grid cell of the main colour and colours it for
    ''' contrast. As a side effect it stores the snapped main colour in mCurMainColor without
    ''' raising events. The argument becomes the value of m選択枠の設定原因.
    ''' </summary>
    Private Function zz選択枠をセット(ByRef from_zzDrawMain As Boolean) As Boolean

        Dim MainColor As Integer = CurMainColor
        Dim R, G, B As Integer

        gggbol = Ⅹ色RGB値(MainColor, R, G, B)

        Dim wBarColor As Color

        ' Yellow for colours with green below 165 and red otherwise, so the default &HC0C0C0
        ' (green 192) gets a red frame.
        If (G < 165) Then
            wBarColor = Color.Yellow
        Else
            wBarColor = Color.Red
        End If

        m枠.CurColor = wBarColor

        m選択枠の設定原因 = from_zzDrawMain

        Dim X As Integer
        Dim Y As Integer

        ' Snaps the main colour to the grid and gets its cell's top-left corner. At MainPich234 3,
        ' &H123456 (red 86, green 52, blue 18) becomes levels 3, 2 and 1, which is &H204060, at
        ' cell offset 14, 70 from the grid origin.
        mCurMainColor = zzColorValGetSetXY(2, mCurMainColor, 0, 0, X, Y) '中心値

        ' Thin bars for cells under 7 pixels on either side and 2-pixel bars otherwise, so small
        ' cells stay visible inside the frame.
        Dim wLW As Integer = IIf(CellPichX < 7 Or CellPichY < 7, 1, 2)

        ' The frame starts one pixel outside the cell and is two pixels larger, so it surrounds
        ' the cell rather than covering it.
        gggbol = m枠.aa_位置サイズ_Set(X - 1, Y - 1, CellPichX + 2, CellPichY + 2, wLW)

        m枠.Visible = Enabled

        Return True

    End Function

    ''' <summary>
    ''' Repaints the four strips, buttons 5 and 6 and the bottom swatches, then moves the selection
    ''' frame. With hdc 0 it opens its own device context on the bitmap and releases it afterwards,
    ''' setting the caller's variable back to 0. It returns True when something was drawn.
    ''' </summary>
    Private Function zzグラデ領域描画すぐに(ByRef hdc As Integer, ByVal Up状態 As Boolean) As Boolean

        If (mPCB Is Nothing) Then Return False
        If (mPCB.Image Is Nothing) Then Return False

        zzグラデ領域描画すぐに = False

        Dim HDCflg As Boolean = False

        Dim wGraphicsA As Graphics = Nothing
        Dim wHdcSubSubForm As Boolean = False
        Dim dEnb As Boolean = (Enabled = False)
        Try

            If (hdc = Nothing) Then

                wHdcSubSubForm = True

                wGraphicsA = System.Drawing.Graphics.FromImage(mPCB.Image)
                If Not (wGraphicsA Is Nothing) Then
                    hdc = wGraphicsA.GetHdc()
                End If

            End If

            If (hdc = Nothing) = False Then

                '------------------------------------------------------------------------------------------------------------------------
                Dim Colors() As Integer ' グラデーション色を取得 点線枠の中
                Dim i As Integer
                Dim Pich2 As Integer
                Dim st0 As Integer

                ReDim Colors(0)

                Dim wCentralColor = CurMainColor

                Pich2 = MainPich234 * MainPich234 * MainPich234

                ' The gradient divisor is 2 × cells / GradationPich, rounded on assignment: 27
                ' cells give 27 at GradationPich 2 and 18 at 3. A smaller divisor gives darker and
                ' lighter ends.
                st0 = 2 * Pich2 / GradationPich

                ' The top strip varies all three channels. The right, bottom and left strips vary
                ' only red, green and blue respectively around the same centre.
                If (ⅩColorGradationAryByColor("RGB", wCentralColor, st0, Colors, Pich2) = True) Then

                    Dim wCount4 As Integer = Pich2
                    For i = 1 To wCount4
                        gggint = ⅩRectDraw(hdc, mRcGD上(i), Colors(i), 0, 0, 0, 0, dEnb)
                    Next

                End If

                '---------------------------------------------------------------------------------------------------------------------------

                If (ⅩColorGradationAryByColor("R", wCentralColor, st0, Colors, Pich2) = True) Then
                    Dim wCount4 As Integer = Pich2
                    For i = 1 To wCount4
                        gggint = ⅩRectDraw(hdc, mRcGD右(i), Colors(i), 0, 0, 0, 0, dEnb)
                    Next
                End If


                If (ⅩColorGradationAryByColor("G", wCentralColor, st0, Colors, Pich2) = True) Then
                    Dim wCount4 As Integer = Pich2
                    For i = 1 To wCount4
                        gggint = ⅩRectDraw(hdc, mRcGD下(i), Colors(i), 0, 0, 0, 0, dEnb)
                    Next
                End If

                If (ⅩColorGradationAryByColor("B", wCentralColor, st0, Colors, Pich2) = True) Then
                    Dim wCount4 As Integer = Pich2
                    For i = 1 To wCount4
                        gggint = ⅩRectDraw(hdc, mRcGD左(i), Colors(i), 0, 0, 0, 0, dEnb)
                    Next
                End If

                '枠でマウス誘導
                For i = 5 To 6
                    ' Buttons are drawn raised or pressed as requested. The bottom swatches show
                    ' CurColor so the current choice is visible beside the grid.
                    gggbol = zzBtnDraw(hdc, Up状態, i, CurColor, dEnb)
                Next

                For i = 7 To 8
                    gggbol = ⅩRectDraw(hdc, mRects(i), CurColor, 0, 0, 0, 0, dEnb)
                Next

                HDCflg = True

            End If

            ' Only a context opened here is released here; a context passed in by zzDrawMain stays
            ' with its owner.
            If wHdcSubSubForm AndAlso Not (wGraphicsA Is Nothing) Then

                If (hdc = Nothing) = False Then
                    wGraphicsA.ReleaseHdc(hdc)
                End If
                wGraphicsA.Flush()
                wGraphicsA.Dispose()
                hdc = Nothing

            End If

            gggbol = zz選択枠をセット(True)

            mPCB.Refresh()


            Return HDCflg

        Catch ex As Exception
            ' On failure, a context opened here is still released before the message is shown.
            If Not (wGraphicsA Is Nothing) Then
                If (hdc = Nothing) = False Then wGraphicsA.ReleaseHdc(hdc)
                wGraphicsA.Dispose()
                hdc = Nothing
            End If
            MsgBox(ex.Message)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Repaints one button at once on its own device context and refreshes the control, for the
    ''' press feedback in MouseEvent.
    ''' </summary>
    Private Function zzBtnDrawInImageすぐに(ByVal Up状態 As Boolean, ByVal ボタンID As Integer) As Boolean

        If mPCB.Image Is Nothing Then Exit Function

        Dim wBox As Boolean = False
        Dim wGraphics As Graphics = System.Drawing.Graphics.FromImage(mPCB.Image)

        If Not (wGraphics Is Nothing) Then
            Dim wHdc As IntPtr = wGraphics.GetHdc()

            If Not (wHdc = Nothing) Then

                wBox = zzBtnDraw(wHdc, Up状態, ボタンID, CurColor, (Enabled = False))

                wGraphics.ReleaseHdc(wHdc)
            End If
            wGraphics.Flush()
            wGraphics.Dispose()

        End If


        mPCB.Refresh()
        Return wBox

    End Function

    ''' <summary>
    ''' Fills a button with MainColor when raised, or with its inverse when pressed. When not faded
    ''' it adds an inner border in the inverse of the fill.
    ''' </summary>
    Private Function zzBtnDraw(ByVal hdc As Integer, ByVal Up状態 As Boolean, ByVal ボタンID As Integer,
                               ByVal MainColor As Integer, ByVal 色をぼかす As Boolean) As Boolean

        If hdc = Nothing Then Return False

        Dim ShaduowColor As Integer
        Dim CellColor As Integer
        Dim CellWidth As Integer
        ' The border is a twelfth of the button's smaller side, at least 1: a 23-pixel button gets
        ' 1 pixel and a 48-pixel one 4.
        CellWidth = Math.Max(1, Math.Min(ⅩRect幅(mRects(ボタンID)), ⅩRect高(mRects(ボタンID))) \ 12)

        CellColor = IIf(Up状態, MainColor, ⅩColorXOR(MainColor))

        ShaduowColor = ⅩColorXOR(CellColor)

        gggbol = ⅩRectDraw(hdc, mRects(ボタンID), CellColor, 0, 0, 0, 0, 色をぼかす)
        If 色をぼかす = False Then
            gggbol = ⅩFrameDraw(hdc, mRects(ボタンID), ShaduowColor, CellWidth, 0, 0, 0, 0, 色をぼかす)
        End If

        Return True

    End Function

    ''' <summary>
    ''' Op 1 turns the image point RX, RY into the colour of its grid cell and that cell's clamped
    ''' top-left. Op 2 snaps rwColor to the nearest grid levels, returns that colour and gives the
    ''' cell's image position. Any other op returns −1.
    ''' </summary>
    Private Function zzColorValGetSetXY(ByVal op As Integer, ByRef rwColor As Integer, ByVal RX As Integer, ByVal RY As Integer, ByRef wdgX As Integer, ByRef wdgY As Integer) As Integer

        Dim rR16 As Integer
        Dim rG16 As Integer
        Dim rB16 As Integer

        Dim rRRRDraw As Integer
        Dim rGGGDraw As Integer
        Dim rBBBDraw As Integer

        Dim wPointX As Integer = RX - mRects(0).lll
        Dim wPointY As Integer = RY - mRects(0).ttt

        Dim CellWidthX As Integer = CellPichX
        Dim CellWidthY As Integer = CellPichY

        Dim wPich2 = MainPich234 * MainPich234
        ' The same channel step as in zzDrawMain, so levels computed here match the painted cells.
        Dim wc As Integer = CShort(255 / (wPich2 - 1))

        Dim xR0, yR0 As Integer
        Select Case op
            Case 1

                ' The column inside the block gives green and the row gives blue. The block's
                ' column and row combine into the red level: column + row × MainPich234.
                xR0 = (wPointX Mod (wPich2 * CellWidthX)) \ CellWidthX
                rG16 = Ⅹ数値範囲Int(0, 255, (xR0 * wc))

                wdgX = mRects(0).lll + (wPointX \ CellWidthX) * CellWidthX
                wdgX = Ⅹ数値範囲Int(mRects(0).lll, (mRects(0).rrr - CellWidthX), wdgX)

                yR0 = (wPointY Mod (wPich2 * CellWidthY)) \ CellWidthY
                rB16 = Ⅹ数値範囲Int(0, 255, (yR0 * wc))

                wdgY = mRects(0).ttt + (wPointY \ CellWidthY) * CellWidthY
                wdgY = Ⅹ数値範囲Int(mRects(0).ttt, (mRects(0).bbb - CellWidthY), wdgY)

                rRRRDraw = wPointX \ (wPich2 * CellWidthX)

                rGGGDraw = wPointY \ (wPich2 * CellWidthY)
                rBBBDraw = rRRRDraw + (rGGGDraw * MainPich234)
                rR16 = Ⅹ数値範囲Int(0, 255, (rBBBDraw * wc))

                rwColor = RGB(rR16, rG16, rB16)
                Return rwColor

            Case 2
                'RGB 16色を得て カラー　ピックアップ
                If Ⅹ色RGB値(rwColor, rR16, rG16, rB16) = True Then

                    ' Each channel is divided by the step and rounded to its nearest level, the
                    ' red level giving the block. Cell coordinates are converted to pixels and
                    ' clamped inside the grid.
                    rRRRDraw = CShort(rR16 / wc)
                    rGGGDraw = rRRRDraw \ MainPich234

                    wdgX = wPich2 * (rRRRDraw - (rGGGDraw * MainPich234))
                    wdgY = (wPich2 * rGGGDraw)

                    rR16 = Ⅹ数値範囲Int(0, 255, wc * rRRRDraw)

                    rBBBDraw = CShort(rG16 / wc)
                    wdgX += rBBBDraw
                    rG16 = Ⅹ数値範囲Int(0, 255, wc * rBBBDraw)
                    rGGGDraw = CShort(rB16 / wc)
                    wdgY += rGGGDraw
                    rB16 = Ⅹ数値範囲Int(0, 255, wc * rGGGDraw)
                    wdgX *= CellWidthX
                    wdgY *= CellWidthY

                    wdgX = Ⅹ数値範囲Int(mRects(0).lll, (mRects(0).rrr - CellWidthX + 1), (mRects(0).lll + wdgX))
                    wdgY = Ⅹ数値範囲Int(mRects(0).ttt, (mRects(0).bbb - CellWidthY + 1), (mRects(0).ttt + wdgY))

                    Return RGB(rR16, rG16, rB16)

                End If
            Case Else

                Return -1
        End Select


    End Function

    ''' <summary>
    ''' Receives diagnostic text and discards it, always returning True.
    ''' </summary>
    Private Function qqqqq(ByVal s As String) As Boolean
        Return True
    End Function

    ''' <summary>
    ''' Clamps dcheck to the range, accepting the bounds in either order: (30, 8, 40) gives 30.
    ''' </summary>
    Private Function Ⅹ数値範囲Int(ByVal dmin As Integer, ByVal dmax As Integer, ByVal dcheck As Integer) As Integer

        Dim W1 As Integer
        Dim W2 As Integer

        If dmin < dmax Then W1 = dmin : W2 = dmax Else W1 = dmax : W2 = dmin

        Ⅹ数値範囲Int = dcheck
        If Ⅹ数値範囲Int > W2 Then Ⅹ数値範囲Int = W2
        If Ⅹ数値範囲Int < W1 Then Ⅹ数値範囲Int = W1

    End Function

    ''' <summary>
    ''' Builds a gradient of rグラデーション色配列IDX_1_to_max colours at indices 1 up to that count. The
    ''' middle index keeps the centre colour; earlier entries scale the chosen channels toward 0 and
    ''' later ones move them toward 255, by distance / Div. Channels not named in OpCodeRGB keep the
    ''' centre value.
    ''' </summary>
    Private Function ⅩColorGradationAryByColor(ByVal OpCodeRGB As String,
                                        ByVal r中心色 As Integer,
                                        ByVal Div As Integer,
                                        ByRef wグラデーション色配列() As Integer,
                                        ByVal rグラデーション色配列IDX_1_to_max As Integer) As Boolean


        ReDim wグラデーション色配列(rグラデーション色配列IDX_1_to_max)
        Dim W1, W2, W3 As Integer
        If Ⅹ色RGB値(r中心色, W1, W2, W3) = False Then ⅩColorGradationAryByColor = False : Exit Function

        ReDim wグラデーション色配列(rグラデーション色配列IDX_1_to_max)

        Dim wi0, wi1, wi2, wi3 As Integer

        ' Worked example with 27 cells, Div 27 and a channel of 192: cell 13 stays 192, cell 1
        ' gives 192 × (1 − 12/27), about 107, and cell 27 gives 192 + 63 × 14/27, about 225.
        Dim wMean As Integer = rグラデーション色配列IDX_1_to_max \ 2
        Dim Pライス As Boolean
        Dim wBS, wBU As Single
        Dim bU As Boolean
        Dim bkT As Boolean
        Dim b_R As Boolean

        b_R = (InStr(OpCodeRGB, "R") > 0)
        bU = (InStr(OpCodeRGB, "G") > 0)
        bkT = (InStr(OpCodeRGB, "B") > 0)

        For wi0 = 1 To rグラデーション色配列IDX_1_to_max
            Pライス = (wi0 <= wMean)
            wBS = CInt(IIf(Pライス, (wMean - wi0), (wi0 - wMean))) / Div
            wBU = (1.0F - wBS)
            If (b_R = True) Then wi1 = Ⅹ数値範囲Int(0, 255, IIf(Pライス, (W1 * wBU), (W1 + ((255 - W1) * wBS)))) Else wi1 = W1
            If (bU = True) Then wi2 = Ⅹ数値範囲Int(0, 255, IIf(Pライス, (W2 * wBU), (W2 + ((255 - W2) * wBS)))) Else wi2 = W2
            If (bkT = True) Then wi3 = Ⅹ数値範囲Int(0, 255, IIf(Pライス, (W3 * wBU), (W3 + ((255 - W3) * wBS)))) Else wi3 = W3
            wグラデーション色配列(wi0) = RGB(wi1, wi2, wi3)

        Next

        Return True

    End Function

    Private Function ⅩColor_to_INT(ByVal Color構造体 As Color) As Integer
        Return ColorTranslator.ToWin32(Color構造体)
    End Function

    Private Function ⅩColor_from_INT(ByVal 色 As Integer) As System.Drawing.Color
        Return ColorTranslator.FromWin32(色)
    End Function

    Private Function ⅩColor構造体_to_色値(ByVal Color構造体 As Color) As Integer
        Return System.Drawing.ColorTranslator.ToWin32(Color構造体)
    End Function

    Private Function ⅩColor構造体_from_色値(ByVal 色 As Integer) As Color
        Return System.Drawing.ColorTranslator.FromWin32(色)
    End Function

    ''' <summary>
    ''' Turns a negative index in the system-colour form back into a GetSysColor index:
    ''' Integer.MinValue + 5 gives index 5. The index is clamped to 0..24.
    ''' </summary>
    Private Function Ⅹ色システム色をLong値に変換(ByVal SysColorIndex As Integer) As Integer
        Return GetSysColor(Ⅹ数値範囲Int(0, 24, System.Math.Abs(Integer.MinValue - SysColorIndex)))
    End Function

    ''' <summary>
    ''' Inverts all three channels, for example &amp;HC0C0C0 to &amp;H3F3F3F; system indices are
    ''' resolved first.
    ''' </summary>
    Private Function ⅩColorXOR(ByVal rColor As Integer) As Integer
        Dim RetL As Integer = Ⅹ色LONG値(rColor)
        Return Ⅹ数値範囲Int(0, &HFFFFFF, (&HFFFFFF& Xor RetL))
    End Function

    ''' <summary>
    ''' Plain colours pass through, capped at &amp;HFFFFFF. Negative values are read as system
    ''' colour indices and replaced by the system colour.
    ''' </summary>
    Private Function Ⅹ色LONG値(ByVal ColorValOrIndex As Integer) As Integer
        Dim wRetVal As Integer = Ⅹ色の値の検査修正値(ColorValOrIndex)
        If wRetVal >= 0 And wRetVal <= &HFFFFFF Then
            Return wRetVal
        Else
            Return Ⅹ色システム色をLong値に変換(wRetVal)
        End If

    End Function

    ''' <summary>
    ''' Splits a Win32 colour into red (low byte), green and blue (high byte), resolving system
    ''' indices first.
    ''' </summary>
    Private Function Ⅹ色RGB値(ByVal ColorValOrIndex As Integer, ByRef wRR As Integer, ByRef wGG As Integer, ByRef wBB As Integer) As Boolean
        Dim wRGB = Ⅹ色LONG値(ColorValOrIndex)

        wBB = (wRGB And &HFF0000) \ &H10000
        wGG = (wRGB And &HFF00&) \ &H100
        wRR = (wRGB And &HFF&)

        Return True
    End Function

    ''' <summary>
    ''' Keeps negative values within the 25 system-colour indices from Integer.MinValue to
    ''' Integer.MinValue + 24; −1 becomes index 24. Positive values are capped at &amp;HFFFFFF.
    ''' </summary>
    Private Function Ⅹ色の値の検査修正値(ByVal ColorValOrIndex As Integer) As Integer

        If ColorValOrIndex < 0 Then
            If ColorValOrIndex > -2147483624 Then
                Return -2147483624
            ElseIf ColorValOrIndex < Integer.MinValue Then
                Return Integer.MinValue
            Else
                Return ColorValOrIndex
            End If

        Else
            If ColorValOrIndex > &HFFFFFF Then
                Return (&HFFFFFF)
            Else
                Return ColorValOrIndex
            End If
        End If

    End Function

    ''' <summary>
    ''' With rEnabled False it moves each channel halfway to 255: 0 becomes 127 and 64 becomes 159.
    ''' </summary>
    Private Function Ⅹ色をぼかすOnEnabledOff(ByVal rEnabled As Boolean, ByVal ColorValOrIndex As Integer) As Integer
        Dim wRR, wGG, wBB As Integer

        If rEnabled Then
            Ⅹ色をぼかすOnEnabledOff = Ⅹ色LONG値(ColorValOrIndex)
        Else
            gggint = Ⅹ色RGB値(ColorValOrIndex, wRR, wGG, wBB)
            Return RGB(wRR + (255 - wRR) \ 2, wGG + (255 - wGG) \ 2, wBB + (255 - wBB) \ 2)
        End If

    End Function

    ''' <summary>
    ''' Draws a border LineWD pixels thick as nested one-pixel outlines, shrinking the rectangle by
    ''' one pixel per pass. It stops early once the rectangle would collapse. Explicit bounds
    ''' override rc when they are all valid.
    ''' </summary>
    Private Function ⅩFrameDraw(ByVal hDC As Integer, ByRef rc As RECT, ByVal color As Integer, ByVal LineWD As Integer, ByVal left As Integer, ByVal Top As Integer, ByVal wd As Integer, ByVal ht As Integer, ByVal 色をぼかす_Enabled_Off As Boolean) As Boolean

        If hDC = Nothing Then Exit Function
        If LineWD < 1 Then Exit Function

        ⅩFrameDraw = False
        Dim wRC1 As RECT
        Dim hBRSH As Integer = 0
        Dim hBr1 As Integer = 0

        Try

            If (ⅩRectCopyOrMake(wRC1, rc, left, Top, wd, ht) = False) Then Exit Function

            If 色をぼかす_Enabled_Off Then color = Ⅹ色をぼかすOnEnabledOff(False, color)

            hBr1 = CreateSolidBrush(Ⅹ色LONG値(color))

            If hBr1 <> Nothing Then
                hBRSH = SelectObject(hDC, hBr1)
                If hBRSH <> 0 Then

                    Dim wWD As Integer = wRC1.rrr - wRC1.lll
                    Dim wht As Integer = wRC1.bbb - wRC1.ttt
                    Dim i As Integer

                    ' The pass count is the smaller of LineWD and half the shorter side: a 3-pixel
                    ' border on 250 × 250 makes three outlines.
                    For i = 0 To Math.Min(Math.Min(wWD, wht) \ 2, LineWD) - 1

                        ⅩFrameDraw = FrameRect(hDC, wRC1, hBr1)

                        gggint = InflateRect(wRC1, -1, -1)
                    Next

                    gggint = SelectObject(hDC, hBRSH)

                    hBRSH = Nothing
                End If
                gggint = DeleteObject(hBr1)
                hBr1 = Nothing
            End If

        Catch

            If hBRSH <> Nothing Then gggint = SelectObject(hDC, hBRSH)
            If hBr1 <> Nothing Then gggint = DeleteObject(hBr1)

        End Try
        Exit Function
    End Function

    Private Function ⅩRect幅(ByRef rc As RECT) As Integer
        Return (rc.rrr - rc.lll)
    End Function

    Private Function ⅩRect高(ByRef rc As RECT) As Integer
        Return (rc.bbb - rc.ttt)
    End Function

    Private Function ⅩRect内にXY座標がある(ByVal X As Integer, ByVal Y As Integer, ByRef rc As RECT) As Boolean
        Return (X >= rc.lll) And (X < rc.rrr) And (Y >= rc.ttt) And (Y < rc.bbb)
    End Function

    ''' <summary>
    ''' Uses the explicit bounds when left and top are at least 0 and both sizes are positive, and
    ''' otherwise copies rc. Returns True only for a non-empty result.
    ''' </summary>
    Private Function ⅩRectCopyOrMake(ByRef wRect As RECT, ByRef rc As RECT, ByVal left As Integer, ByVal Top As Integer, ByVal wd As Integer, ByVal ht As Integer) As Boolean

        gggint = SetRectEmpty(wRect)

        If (left >= 0) And (Top >= 0) And (wd > 0) And (ht > 0) Then
            Dim r0 As Integer = left + wd
            Dim b0 As Integer = Top + ht

            If (r0 > left) And (b0 > Top) Then
                gggint = SetRect(wRect, left, Top, r0, b0)
            End If

        Else
            gggint = CopyRect(wRect, rc)

        End If

        Return (IsRectEmpty(wRect) = 0)

    End Function

    ''' <summary>
    ''' Fills a rectangle with a solid brush, lightening the colour when faded. The brush is deleted
    ''' on both the success and the exception path.
    ''' </summary>
    Private Function ⅩRectDraw(ByVal hDC As Integer, ByRef rc As RECT, ByVal color As Integer, ByVal left As Integer, ByVal top As Integer, ByVal wd As Integer, ByVal ht As Integer, ByVal 色をぼかす_Enabled_Off As Boolean) As Boolean

        If hDC = Nothing Then Exit Function

        ⅩRectDraw = False

        Dim wRC1 As RECT
        Dim hBr1 As Integer = 0

        Try
            If (ⅩRectCopyOrMake(wRC1, rc, left, top, wd, ht) = False) Then Exit Function

            Dim wColor As Integer
            If 色をぼかす_Enabled_Off Then
                wColor = Ⅹ色をぼかすOnEnabledOff(False, color)
            Else
                wColor = color
            End If

            hBr1 = CreateSolidBrush(Ⅹ色LONG値(wColor))
            If hBr1 <> Nothing Then
                ⅩRectDraw = FillRect(hDC, wRC1, hBr1) <> 0      '#
                gggint = DeleteObject(hBr1)
            End If

            hBr1 = Nothing
        Catch
            If hBr1 <> Nothing Then gggint = DeleteObject(hBr1)
            qqqqq("ERROR  in  ⅩRectDraw()")
        End Try
        Exit Function
    End Function

    ''' <summary>
    ''' Win32 entry points for device-context drawing and rectangle arithmetic. Handles and colours
    ''' are passed as 32-bit Integer values.
    ''' </summary>
    <Runtime.InteropServices.DllImport("user32", CharSet:=Runtime.InteropServices.CharSet.Ansi, ExactSpelling:=True, SetLastError:=True)>
    Private Shared Function GetDC(ByVal hwnd As Integer) As Integer
    End Function

    <Runtime.InteropServices.DllImport("user32", CharSet:=Runtime.InteropServices.CharSet.Ansi, ExactSpelling:=True, SetLastError:=True)>
    Private Shared Function ReleaseDC(ByVal hwnd As Integer, ByVal hDC As Integer) As Integer
    End Function

    <Runtime.InteropServices.DllImport("user32", CharSet:=Runtime.InteropServices.CharSet.Ansi, ExactSpelling:=True, SetLastError:=True)>
    Private Shared Function SetRect(ByRef lpRect As RECT, ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer) As Integer
    End Function

    <Runtime.InteropServices.DllImport("user32", CharSet:=Runtime.InteropServices.CharSet.Ansi, ExactSpelling:=True, SetLastError:=True)>
    Private Shared Function CopyRect(ByRef lpDestRect As RECT, ByRef lpSourceRect As RECT) As Integer
    End Function

    <Runtime.InteropServices.DllImport("user32", CharSet:=Runtime.InteropServices.CharSet.Ansi, ExactSpelling:=True, SetLastError:=True)>
    Private Shared Function InflateRect(ByRef lpRect As RECT, ByVal x As Integer, ByVal y As Integer) As Integer
    End Function

    <Runtime.InteropServices.DllImport("user32", CharSet:=Runtime.InteropServices.CharSet.Ansi, ExactSpelling:=True, SetLastError:=True)>
    Private Shared Function IsRectEmpty(ByRef lpRect As RECT) As Integer
    End Function

    <Runtime.InteropServices.DllImport("user32", CharSet:=Runtime.InteropServices.CharSet.Ansi, ExactSpelling:=True, SetLastError:=True)>
    Private Shared Function SetRectEmpty(ByRef lpRect As RECT) As Integer
    End Function

    <Runtime.InteropServices.DllImport("user32", CharSet:=Runtime.InteropServices.CharSet.Ansi, ExactSpelling:=True, SetLastError:=True)>
    Private Shared Function FillRect(ByVal hDC As Integer, ByRef lpRect As RECT, ByVal hBrush As Integer) As Integer
    End Function

    <Runtime.InteropServices.DllImport("user32", CharSet:=Runtime.InteropServices.CharSet.Ansi, ExactSpelling:=True, SetLastError:=True)>
    Private Shared Function FrameRect(ByVal hDC As Integer, ByRef lpRect As RECT, ByVal hBrush As Integer) As Integer
    End Function

    <Runtime.InteropServices.DllImport("gdi32", CharSet:=Runtime.InteropServices.CharSet.Ansi, ExactSpelling:=True, SetLastError:=True)>
    Private Shared Function SelectObject(ByVal hDC As Integer, ByVal hObject As Integer) As Integer
    End Function

    <Runtime.InteropServices.DllImport("gdi32", CharSet:=Runtime.InteropServices.CharSet.Ansi, ExactSpelling:=True, SetLastError:=True)>
    Private Shared Function DeleteObject(ByVal hObject As Integer) As Integer
    End Function

    <Runtime.InteropServices.DllImport("gdi32", CharSet:=Runtime.InteropServices.CharSet.Ansi, ExactSpelling:=True, SetLastError:=True)>
    Private Shared Function CreateSolidBrush(ByVal crColor As Integer) As Integer
    End Function

    <Runtime.InteropServices.DllImport("user32", CharSet:=Runtime.InteropServices.CharSet.Ansi, ExactSpelling:=True, SetLastError:=True)>
    Private Shared Function GetSysColor(ByVal nIndex As Integer) As Integer
    End Function

    <Runtime.InteropServices.DllImport("gdi32", CharSet:=Runtime.InteropServices.CharSet.Ansi, ExactSpelling:=True, SetLastError:=True)>
    Private Shared Function GetPixel(ByVal hDC As Integer, ByVal X As Integer, ByVal Y As Integer) As Integer
    End Function

    ''' <summary>
    ''' Laid out sequentially so it can be passed by reference to the user32 rectangle functions.
    ''' SetRect fills the fields in the order x1, y1, x2, y2, and ⅩRect内にXY座標がある treats lll and ttt
    ''' as inclusive and rrr and bbb as exclusive.
    ''' </summary>
    <System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential)>
    Public Structure RECT
        Public lll As Integer
        Public ttt As Integer
        Public rrr As Integer
        Public bbb As Integer
    End Structure

    ''' <summary>
    ''' An outline made of four borderless labels (top, right, bottom, left) so it can sit over the
    ''' picture box without touching the bitmap.
    ''' </summary>
    Private Class my五clsWakuwaku : Implements IDisposable

        Private Const cOutSizeMin As Integer = 10
        Private Const cOutSizeMax As Integer = 4000
        Private Const cLineSizeMin As Integer = 2
        Private Const cLineSizeMax As Integer = 1000

        Private mBar(3) As Label

        Private mColor As Color = Color.Blue
        Private mLineWD As Integer = 3
        Private mWidth As Integer = cサイズ最小
        Private mHeight As Integer = cサイズ最小
        Private mLeft As Integer = cサイズ最小
        Private mTop As Integer = cサイズ最小

        Private disposed As Boolean = False

        Public Sub Dispose() Implements IDisposable.Dispose
            If Not disposed Then
                aa_Delete()
                disposed = True
                GC.SuppressFinalize(Me)
            End If
        End Sub

        ''' <summary>
        ''' Creates the four bars on rParent once; a second call returns False. The line width is
        ''' clamped to at least 2.
        ''' </summary>
        Friend Function aa_Make(ByVal rParent As Control, ByVal rLineWD As Integer, ByVal rLineColor As Color) As Boolean

            If (mBar(0) IsNot Nothing) Then Return False

            zzNewLabelMake(rParent, mBar(0), rLineColor)
            zzNewLabelMake(rParent, mBar(1), rLineColor)
            zzNewLabelMake(rParent, mBar(2), rLineColor)
            zzNewLabelMake(rParent, mBar(3), rLineColor)

            LineWidth = rLineWD
            CurColor = rLineColor

            Return True

        End Function

        Private Function aa_Delete() As Boolean

            If mBar(0) Is Nothing Then Return False

            mBar(0).Dispose() : mBar(0) = Nothing
            mBar(1).Dispose() : mBar(1) = Nothing
            mBar(2).Dispose() : mBar(2) = Nothing
            mBar(3).Dispose() : mBar(3) = Nothing

            Return True

        End Function

        Private Function zzNewLabelMake(ByVal rParent As Control, ByRef lbl As Label, ByVal rLineColor As Color) As Boolean
            lbl = New Label()
            With lbl
                .BorderStyle = BorderStyle.None
                .SetBounds(0, 0, 30, 30)
                .Text = ""
                .BackColor = rLineColor
                .AutoSize = False
                .Parent = rParent
            End With
            Return True
        End Function

        Friend Function aa_BringToFront() As Boolean

            If (mBar(3) Is Nothing) Then Return False

            For i As Integer = 0 To 3
                mBar(i).BringToFront()
            Next

            Return True

        End Function

        ''' <summary>
        ''' Places the bars around a box, falling back to mLineWD when the requested width is below
        ''' 1 or over half a side. Example: 43, 99, 9 × 9 with width 2 gives a top bar of 9 × 2 and
        ''' a right bar at x 50, with the bottom bar at y 106.
        ''' </summary>
        Friend Function aa_位置サイズ_Set(ByVal 左 As Integer, ByVal 上 As Integer, ByVal 幅 As Integer, ByVal 高 As Integer, ByVal r特別なライン幅 As Integer) As Boolean

            If (mBar(3) Is Nothing) Then Return False

            Dim wLineWD As Integer = r特別なライン幅
            If (wLineWD < 1) Or (wLineWD > 幅 \ 2) Or (wLineWD > 高 \ 2) Then wLineWD = mLineWD
            Dim w2 As Integer = wLineWD * 2
            Dim wW As Integer = IIf(幅 < w2, w2, 幅)
            Dim wH As Integer = IIf(高 < w2, w2, 高)
            Dim Left1 = 左
            Dim Top1 = 上

            Dim L2 As Integer = Left1
            Dim R2 As Integer = Left1 + wW - wLineWD
            Dim T2 As Integer = Top1
            Dim B2 As Integer = Top1 + wH - wLineWD

            Try
                mBar(0).SetBounds(L2, T2, wW, wLineWD)
                mBar(1).SetBounds(R2, T2, wLineWD, wH)
                mBar(2).SetBounds(L2, B2, wW, wLineWD)
                mBar(3).SetBounds(L2, T2, wLineWD, wH)
            Catch ex As Exception

            End Try

            Return True

        End Function


        ''' <summary>
        ''' Width comes from the top bar and height from the right bar, because each bar is only one
        ''' line thick in the other direction.
        ''' </summary>
        Friend Function aa_位置サイズ_Get(ByRef 左 As Integer, ByRef 上 As Integer, ByRef 幅 As Integer, ByRef 高 As Integer) As Boolean

            If (mBar(3) Is Nothing) Then Return False

            左 = mBar(0).Left
            上 = mBar(0).Top
            幅 = mBar(0).Width
            高 = mBar(1).Height

            Return True

        End Function

        Friend ReadOnly Property Left() As Integer
            Get
                Return mBar(0).Left
            End Get
        End Property
        Friend ReadOnly Property Top() As Integer
            Get
                Return mBar(0).Top
            End Get
        End Property
        Friend ReadOnly Property Width() As Integer
            Get
                Return mBar(0).Width
            End Get
        End Property
        Friend ReadOnly Property Height() As Integer
            Get
                Return mBar(1).Height
            End Get
        End Property

        ''' <summary>
        ''' Visibility is read from the left bar and set on all four together.
        ''' </summary>
        Friend Property Visible() As Boolean

            Get

                If Not (mBar(3) Is Nothing) Then
                    Return mBar(3).Visible
                Else
                    Return False
                End If

            End Get

            Set(ByVal value As Boolean)

                If Not (mBar(3) Is Nothing) Then
                    For i As Integer = 0 To 3
                        mBar(i).Visible = value
                    Next
                End If

            End Set

        End Property

        ''' <summary>
        ''' Default line width, used whenever aa_位置サイズ_Set receives a width it rejects; clamped to
        ''' 2..1000.
        ''' </summary>
        Friend Property LineWidth() As Integer

            Get
                Return mLineWD
            End Get

            Set(ByVal value As Integer)

                mLineWD = Math.Max(cLineSizeMin, Math.Min(cLineSizeMax, value))

            End Set

        End Property

        ''' <summary>
        ''' Recolours all four bars at once; before aa_Make it only stores the colour.
        ''' </summary>
        Friend Property CurColor() As Color
            Get
                Return mColor
            End Get

            Set(ByVal value As Color)

                mColor = value

                If Not (mBar(3) Is Nothing) Then
                    For i As Integer = 0 To 3
                        mBar(i).BackColor = mColor
                    Next
                End If

            End Set

        End Property


    End Class


End Class
