''' <summary>
''' Implements a colour picker drawn into the bitmap of a WinForms PictureBox. The bitmap holds a
''' central grid of cells covering evenly spaced RGB levels, four gradation strips around the grid
''' built from the current main colour, two corner buttons that cycle the grid density and the
''' gradation type, and two corners filled with the current colour. The constructors or
''' UaColorBox_PictureBox_New create the bitmap and a 五clsWakuwaku selection frame, then zzMake
''' applies the settings. zzSetSizeDraw sizes the box and calls zzDrawMain through zzCboxReDrawDo;
''' zzDrawMain lays out mRects and the mRcGD arrays that the mouse code and zzColorValGetSetXY read
''' later. Mouse input reaches the CboxCurMainColor and CboxCurColor setters, which redraw and raise
''' the change events, steered by the shared fields mChaneMode, mEventMouseUp and m描画呼び出し原因.
''' </summary>
Public Class 五clsColorSetUa

    ''' <summary>
    ''' Lower bound for the box width and height, and also the base of the width enums below, so
    ''' OSLW3 = CInt(100 * 0.12) = 12.
    ''' </summary>
    Private Const cサイズ最小 As Integer = 100
    Private Const cサイズ最大 As Integer = 4000

    ''' <summary>
    ''' Default bounds used by the two-argument constructor: 20, 20 and 260 x 260, since 100 + 160 =
    ''' 260.
    ''' </summary>
    Private Const c既定Left As Integer = 20
    Private Const c既定Top As Integer = 20
    Private Const c既定Width As Integer = cサイズ最小 + 160
    Private Const c既定Height As Integer = cサイズ最小 + 160

    ''' <summary>
    ''' Box whose Image bitmap holds every drawn pixel; WithEvents routes its mouse events to the
    ''' handlers below. It is either created here or supplied by the caller, and zzBmpObjctsDel
    ''' disposes it in both cases.
    ''' </summary>
    Private WithEvents mPCB As PictureBox = Nothing
    '======その他内部変数
    Private m描画呼び出し原因 As Integer = 0
    ''' <summary>
    ''' Values for m描画呼び出し原因 as read by zzDrawMain: 0 recalculates the layout and grid, 124 keeps
    ''' the old layout but redraws strips and frame, 1000 to 1999 skip all drawing, and 2000 or more
    ''' skip straight to the buttons.
    ''' </summary>
    Private Const c原因再計算と中心部の描画は不要 As Integer = 124
    Private m原因クリック_5_6_ボタン_DN As Integer = 1000
    Private m原因クリック_5_6_ボタン_UP As Integer = 2000

    ''' <summary>
    ''' Set True by zz選択枠をセット after each strip redraw. zzCboxReDrawDo(False) consumes it by skipping
    ''' one full redraw. Size changes, zzmPCB_WndAllRefresh and the CboxCurColor setter clear it.
    ''' </summary>
    Private m選択枠の設定原因 As Boolean = False

    ''' <summary>
    ''' Hit and draw rectangles filled by zzDrawMain. Index 0 is the central grid; 1 to 4 are the
    ''' top, right, bottom and left gradation strips; 5 and 6 are the top-left and top-right
    ''' buttons; 7 and 8 are the bottom-right and bottom-left corners.
    ''' </summary>
    Private mRects(8) As RECT

    ''' <summary>
    ''' One rectangle per gradation step along each strip, used from index 1 to p^3, so Pich4 needs
    ''' index 64.
    ''' </summary>
    Private mRcGD上(64), mRcGD右(64), mRcGD下(64), mRcGD左(64) As RECT
    ''' <summary>
    ''' Background colour painted over the whole image before the cells. The mouse code ignores
    ''' pixels of this value, and the colour setters turn an incoming &amp;HFEFEFE into
    ''' &amp;HFFFFFF, so a picked colour cannot match it.
    ''' </summary>
    Private Const cLineColor As Integer = &HFEFEFE

    ''' <summary>
    ''' Change mode reported with the next change event. Internal code sets it just before assigning
    ''' a colour property and puts it back to 外部からの設定 right after.
    ''' </summary>
    Private mChaneMode As EnmColorChangeMode
    ''' <summary>
    ''' True while a mouse-up is being handled; it makes the colour setters raise their events even
    ''' when the value did not change.
    ''' </summary>
    Private mEventMouseUp As Boolean

    '==============================================================
    '=======メンバー変数
    Private mImgWD As Integer = 0
    ''' <summary>
    ''' Bitmap size seen by the last zzDrawMain call; the layout is computed from it.
    ''' </summary>
    Private mImgHT As Integer = 0
    ''' <summary>
    ''' Selection frame drawn over the grid cell of the main colour. It is built in zzBmpObjctsMake
    ''' and positioned by zz選択枠をセット.
    ''' </summary>
    Private m枠 As 五clsWakuwaku = Nothing

    Private mFlg描画禁止 As Boolean = False
    ''' <summary>
    ''' While True, zzDrawMain returns True at once without drawing, so several settings can be
    ''' changed before a single redraw.
    ''' </summary>
    Friend Property Flg描画禁止 As Boolean
        Get
            Return mFlg描画禁止
        End Get
        Set(ByVal value As Boolean)
            mFlg描画禁止 = value
        End Set
    End Property

    ''' <summary>
    ''' False until zzSetSizeDraw has sized the bitmap. While it is False, the colour setters only
    ''' store values, and zzmPCB_WndAllRefresh and zzDrawMain do nothing.
    ''' </summary>
    Private mDoneColorBoxLoad As Boolean = False

    ''' <summary>
    ''' Set by the first UaColorBox_SizeChanged call; zzDrawMain raises the setting-changed events
    ''' only after this.
    ''' </summary>
    Private mDoneFirstShown As Boolean = False


    Private mOutSideLineColor As Integer = &HFF0000
    Private mGradationType As Integer = EnmCboxGradationType.g2
    Private mEnabled As Boolean = True
    Private mMainPich234 As Integer = EnmCboxMainPich.Pich3
    Private mCurMainColor As Integer = &HC0C0C0
    Private mCurColor As Integer = &HC0C0C0
    Private mOutSideLineWidth As EnmOutSideLineWidth = EnmOutSideLineWidth.OSLW3
    Private mFrameWidth As EnmFrameWidth = EnmFrameWidth.FRMW3
    Private mGradationBoxSize As EnmGradationBoxSize = EnmGradationBoxSize.GBS3


    '－－－－－－－－－－－－－－－－－－－－－－－－
    Public Event OnCboxMainColorChanged(rCurMainColor As Integer, rCurColor As Integer, rChangeMode As EnmColorChangeMode, rEventMouseUp As Boolean)
    Public Event OnCboxColorChanged(rCurMainColor As Integer, rCurColor As Integer, rChangeMode As EnmColorChangeMode, rEventMouseUp As Boolean)
    Public Event OnCboxPanelMakeEnd_NextCall_ResizeEvent(rCurMainColor As Integer)

    Public Event OnCboxFirstShown(rCurMainColor As Integer)
    Public Event OnCboxEnabledChanged(CboxEnabled As Boolean)
    Public Event OnCboxGradationBoxSizeChanged(CboxGradationBoxSize As Integer)
    Public Event OnCboxGradationTypeChanged(CboxGradationType As EnmCboxGradationType)
    Public Event OnCboxMainPich234Changed(CboxMainPich234 As EnmCboxMainPich, rCurMainColor As Integer)

    ''' <summary>
    ''' Passed with the colour change events to tell the handler what caused the change.
    ''' </summary>
    Public Enum EnmColorChangeMode
        外部からの設定 = 0
        マウス移動あるいはキー入力 = 1
        パネルモード234チェンジ = 2
        グラデーションチェンジ = 3
        ccm枠の色 = 4                       '枠の色の変更
    End Enum


    '－－－－－－－－－－－－－－－－－－－－－－－－
    Public Enum EnmOutSideLineWidth
        ''' <summary>
        ''' Widths in thousandths of the smaller image side: zzDrawMain multiplies by min(width,
        ''' height) / 1000. The setter limits the value to 5..38, which are OSLW1 and OSLW6.
        ''' </summary>
        OSLW1 = CInt(cサイズ最小 * 0.05)
        OSLW2 = CInt(cサイズ最小 * 0.08)
        OSLW3 = CInt(cサイズ最小 * 0.12)
        OSLW4 = CInt(cサイズ最小 * 0.17)
        OSLW5 = CInt(cサイズ最小 * 0.25)
        OSLW6 = CInt(cサイズ最小 * 0.38)
    End Enum
    Public Enum EnmFrameWidth
        ''' <summary>
        ''' Same scale as EnmOutSideLineWidth, used for the band inside the outer line; the setter
        ''' also limits it to 5..38.
        ''' </summary>
        FRMW1 = CInt(cサイズ最小 * 0.05)
        FRMW2 = CInt(cサイズ最小 * 0.08)
        FRMW3 = CInt(cサイズ最小 * 0.12)
        FRMW4 = CInt(cサイズ最小 * 0.17)
        FRMW5 = CInt(cサイズ最小 * 0.25)
        FRMW6 = CInt(cサイズ最小 * 0.38)
    End Enum
    Public Enum EnmGradationBoxSize
        ''' <summary>
        ''' Strip depth in hundredths of the grid size. zzDrawMain divides the inner width by 1 + 2
        ''' * value / 100, so GBS3 (12) leaves 1 / 1.24 of it for the grid. The setter limits it to
        ''' 6..30.
        ''' </summary>
        GBS1 = CInt(cサイズ最小 * 0.06)
        GBS2 = CInt(cサイズ最小 * 0.09)
        GBS3 = CInt(cサイズ最小 * 0.12)
        GBS4 = CInt(cサイズ最小 * 0.16)
        GBS5 = CInt(cサイズ最小 * 0.22)
        GBS6 = CInt(cサイズ最小 * 0.3)
    End Enum

    ''' <summary>
    ''' Grid cell size in pixels, written by zzDrawMain and read by the mouse mapping and the
    ''' selection frame.
    ''' </summary>
    Private mCellPichX As Integer = 2
    Private mCellPichY As Integer = 2

    ''' <summary>
    ''' zzグラデ領域描画すぐに divides 2 * p^3 by this number to get the span it passes to
    ''' ⅩColorGradationAryByColor.
    ''' </summary>
    Public Enum EnmCboxGradationType
        g1 = 1
        g2 = 2
        g3 = 3
    End Enum
    ''' <summary>
    ''' The number of levels per colour channel is this value squared: Pich2 gives 4, Pich3 gives 9
    ''' and Pich4 gives 16. The grid has p^3 cells per side.
    ''' </summary>
    Public Enum EnmCboxMainPich
        Pich2 = 2
        Pich3 = 3
        Pich4 = 4
    End Enum

    '====================================================================================

    Friend Function UaColorBox_PictureBox_New(rPCB As PictureBox, rEnabled As Boolean, rMainPich234 As EnmCboxMainPich, rGradationBoxSize As EnmGradationBoxSize _
                                              , rGradationType As EnmCboxGradationType, rFrameWidth As EnmFrameWidth, rOutSideLineWidth As EnmOutSideLineWidth _
                                              , rOutSideLineColor As Integer, rCurMainColor As Integer) As Boolean

        ' Attaches to a caller-supplied PictureBox instead of creating one; it is used with the
        ' parameterless constructor, which leaves mPCB empty.
        If rPCB Is Nothing Then
            MsgBox("ERROR in " & Me.ToString & ".New()" & vbCrLf & "MyBase コントロール ( PictureBox ) の指定が必要です。")
            Return False
        End If

        ' Cleared so that the setters called from zzMake only store values until zzSetSizeDraw has
        ' sized the bitmap.
        mDoneColorBoxLoad = False

        With rPCB
            ' Sets mPCB to rPCB and gives it a bitmap of its client size. On failure mPCB ends up
            ' Nothing and rPCB is disposed.
            gggbol = zzBmpObjctsMake(.ClientRectangle.Width, .ClientRectangle.Height, rPCB)
        End With

        ' When the bitmap objects could not be made, the function falls out without a Return,
        ' which gives the Boolean default False.
        If mPCB IsNot Nothing Then
            gggbol = zzMake(True, mPCB.Left, mPCB.Top, mPCB.ClientRectangle.Width, mPCB.ClientRectangle.Height, rEnabled, rMainPich234, rGradationBoxSize, rGradationType, rFrameWidth, rOutSideLineWidth, rOutSideLineColor, rCurMainColor)

            ' Assigning the property to itself runs its setter now that loading is done, so the
            ' strips and the selection frame are drawn for the stored colour.
            CboxCurMainColor = CboxCurMainColor

            Return True
        End If

    End Function

    Friend Sub UaColorBox_SizeChanged()
        If mPCB IsNot Nothing Then
            With mPCB

                ' Mode 2 resizes to the current bounds: width and height are made even, the bitmap
                ' is recreated if its size differs, and then everything is redrawn.
                gggbol = zzSetSizeDraw(2, .Left, .Top, .ClientRectangle.Width, .ClientRectangle.Height)

                ' OnCboxFirstShown is raised once, on the first size change. From then on
                ' zzDrawMain reports setting changes.
                If mDoneFirstShown = False Then
                    mDoneFirstShown = True
                    RaiseEvent OnCboxFirstShown(CboxCurMainColor)
                End If

            End With
        End If
    End Sub


    ''' <summary>
    ''' Leaves mPCB empty, so UaColorBox_PictureBox_New must run before anything is drawn.
    ''' </summary>
    Public Sub New()

        mDoneColorBoxLoad = False

        mPCB = Nothing

    End Sub

    ''' <summary>
    ''' Builds a new PictureBox on rParent at the default 20, 20 and 260 x 260, using the field
    ''' defaults for every setting.
    ''' </summary>
    Public Sub New(ByRef wflg_o色見本Loading As Boolean, rParent As Control)

        gggbol = New_COM(wflg_o色見本Loading, rParent, c既定Left, c既定Top, c既定Width, c既定Height, mEnabled, mMainPich234, mGradationBoxSize, mGradationType, mFrameWidth, _
         mOutSideLineWidth, mOutSideLineColor, mCurMainColor)

    End Sub

    ''' <summary>
    ''' Uses a label as a placeholder: the label is hidden, and its Left, Top, Width and Height
    ''' become the box bounds.
    ''' </summary>
    Public Sub New(ByRef wflg_o色見本Loading As Boolean, rParent As Control, rサイズ設定用ラベル As Label _
                   , Optional rEnabled As Boolean = True _
                   , Optional rMainPich234 As EnmCboxMainPich = EnmCboxMainPich.Pich3 _
                   , Optional rGradationBoxSize As EnmGradationBoxSize = EnmGradationBoxSize.GBS3 _
                   , Optional rGradationType As EnmCboxGradationType = EnmCboxGradationType.g2 _
                   , Optional rFrameWidth As EnmFrameWidth = EnmFrameWidth.FRMW3 _
                   , Optional rOutSideLineWidth As EnmOutSideLineWidth = EnmOutSideLineWidth.OSLW3 _
                   , Optional rOutSideLineColor As Integer = &HFF0000 _
                   , Optional rCurMainColor As Integer = &HC0C0C0 _
                   )

        ' Without a label nothing is created, and mPCB stays Nothing.
        If rサイズ設定用ラベル Is Nothing Then
            MsgBox("ERROR in " & Me.ToString & ".New()" & vbCrLf & "サイズ設定用ラベル ( Label ) の指定が必要です。")
            Exit Sub
        End If

        With rサイズ設定用ラベル
            .Visible = False
            gggbol = New_COM(wflg_o色見本Loading, rParent, .Left, .Top, .Width, .Height, rEnabled, rMainPich234, rGradationBoxSize _
                             , rGradationType, rFrameWidth, rOutSideLineWidth, rOutSideLineColor, rCurMainColor)
        End With

    End Sub

    Public Sub New(ByRef wflg_o色見本Loading As Boolean, rParent As Control, rLeft As Integer, rTop As Integer, rWidth As Integer, rHeight As Integer _
                   , Optional rEnabled As Boolean = True _
                   , Optional rMainPich234 As EnmCboxMainPich = EnmCboxMainPich.Pich3 _
                   , Optional rGradationBoxSize As EnmGradationBoxSize = EnmGradationBoxSize.GBS3 _
                   , Optional rGradationType As EnmCboxGradationType = EnmCboxGradationType.g2 _
                   , Optional rFrameWidth As EnmFrameWidth = EnmFrameWidth.FRMW3 _
                   , Optional rOutSideLineWidth As EnmOutSideLineWidth = EnmOutSideLineWidth.OSLW3 _
                   , Optional rOutSideLineColor As Integer = &HFF0000 _
                   , Optional rCurMainColor As Integer = &HC0C0C0 _
                   )

        gggbol = New_COM(wflg_o色見本Loading, rParent, rLeft, rTop, rWidth, rHeight, rEnabled, rMainPich234, rGradationBoxSize _
                             , rGradationType, rFrameWidth, rOutSideLineWidth, rOutSideLineColor, rCurMainColor)

    End Sub

    ''' <summary>
    ''' Shared body of the constructors. It creates the PictureBox and bitmap, parents the box, runs
    ''' zzMake, then assigns the main colour once more so the first draw reflects it.
    ''' </summary>
    Private Function New_COM(ByRef wflg_o色見本Loading As Boolean, rParent As Control, rLeft As Integer, rTop As Integer, rWidth As Integer, rHeight As Integer, rEnabled As Boolean, rMainPich234 As EnmCboxMainPich, rGradationBoxSize As EnmGradationBoxSize _
                        , rGradationType As EnmCboxGradationType, rFrameWidth As EnmFrameWidth, rOutSideLineWidth As EnmOutSideLineWidth, rOutSideLineColor As Integer, rCurMainColor As Integer) As Boolean

        mDoneColorBoxLoad = False

        If rParent Is Nothing Then
            MsgBox("ERROR in " & Me.ToString & ".New(....)" & vbCrLf & "親コントロール ( rParent As Control ) の指定が必要です。")
            Return False
        End If

        ' With no PictureBox argument, zzBmpObjctsMake creates a new box.
        gggbol = zzBmpObjctsMake(rWidth, rHeight)


        If mPCB IsNot Nothing Then
            mPCB.Parent = rParent
        Else
            Return False
        End If

        ' Held True for the caller while zzMake runs, and lowered after the main colour is
        ' applied.
        wflg_o色見本Loading = True


        gggbol = zzMake(True, rLeft, rTop, rWidth, rHeight, rEnabled, rMainPich234, rGradationBoxSize, rGradationType, rFrameWidth, rOutSideLineWidth, rOutSideLineColor, rCurMainColor)
        ' Assigned again after zzMake, now that mDoneColorBoxLoad is True, so the setter draws the
        ' strips and the selection frame.
        CboxCurMainColor = rCurMainColor

        wflg_o色見本Loading = False

        Return True

    End Function

    ''' <summary>
    ''' Releases the selection frame and the PictureBox through zzBmpObjctsDel. mPCB is Nothing
    ''' afterwards, so a second call does nothing further.
    ''' </summary>
    Public Sub Dispose()
        If Not mPCB Is Nothing Then
            zzBmpObjctsDel()
        End If
        mPCB = Nothing
    End Sub

    Private Sub mPCB_Disposed(sender As Object, e As EventArgs) Handles mPCB.Disposed

    End Sub

    ''' <summary>
    ''' Applies every setting through its property, in this order, then sizes and draws with
    ''' zzSetSizeDraw mode 1. Because mDoneColorBoxLoad is still False, the property setters only
    ''' store values here; the single draw happens at the end.
    ''' </summary>
    Private Function zzMake(ByRef wflg_o色見本Loading As Boolean, rLeft As Integer, rTop As Integer, rWidth As Integer, rHeight As Integer _
                            , Optional rEnabled As Boolean = True _
                            , Optional rMainPich234 As EnmCboxMainPich = EnmCboxMainPich.Pich3 _
                            , Optional rGradationBoxSize As EnmGradationBoxSize = EnmGradationBoxSize.GBS3 _
                            , Optional rGradationType As EnmCboxGradationType = EnmCboxGradationType.g2 _
                            , Optional rFrameWidth As EnmFrameWidth = EnmFrameWidth.FRMW3 _
                            , Optional rOutSideLineWidth As EnmOutSideLineWidth = EnmOutSideLineWidth.OSLW3 _
                            , Optional rOutSideLineColor As Integer = &HFF0000 _
                            , Optional rCurMainColor As Integer = &HC0C0C0 _
                            ) As Boolean

        Dim Ret As Boolean = False

        wflg_o色見本Loading = True
        Try

            If mPCB Is Nothing Then

                Return False
            End If

            CboxEnabled = rEnabled
            CboxMainPich234 = rMainPich234
            CboxGradationBoxSize = rGradationBoxSize
            CboxGradationType = rGradationType
            CboxFrameWidth = rFrameWidth
            CboxOutSideLineWidth = rOutSideLineWidth
            CboxOutSideLineColor = rOutSideLineColor

            CboxCurMainColor = rCurMainColor


            ' If sizing fails, the frame and the PictureBox are released, leaving the object
            ' without a box.
            If zzSetSizeDraw(1, rLeft, rTop, rWidth, rHeight) = False Then

                gggbol = m枠.aa_Delete()
                m枠 = Nothing
                mPCB.Dispose()
                mPCB = Nothing
                Return False
            End If


            Ret = Not (mPCB Is Nothing)

        Catch ex As Exception
            MsgBox("ERROR in Make_1_Del_2()" + gggCR2 + ex.ToString)
            Ret = False
        End Try
        wflg_o色見本Loading = False
        Return Ret
    End Function


    '=================================================================================================
    '画像関連オブジェクト操作
    '=================================================================================================

    ''' <summary>
    ''' ColorBox
    ''' </summary>
    Private Function zzBmpObjctsMake(rWidth As Integer, rHeight As Integer, Optional PCB As PictureBox = Nothing) As Boolean

        ' Takes the caller's box if one is given, otherwise creates one. Either way this object
        ' now owns the box, since a failure below disposes it.
        mPCB = PCB


        If mPCB Is Nothing Then
            mPCB = New PictureBox()
        End If

        If mPCB IsNot Nothing Then

            With mPCB
                .BorderStyle = BorderStyle.None
                .SizeMode = PictureBoxSizeMode.Normal
                ' The bitmap matches the requested size here; zzSetSizeDraw later replaces it with
                ' an even-sized one if needed.
                .Image = New Bitmap(rWidth, rHeight)
                If .Image IsNot Nothing Then
                    m枠 = New 五clsWakuwaku
                    ' The 五clsWakuwaku frame is made on mPCB with 1 and red, then brought to the
                    ' front. If either call returns False, the whole setup is undone.
                    If m枠.aa_Make(mPCB, 1, Color.Red) Then
                        If m枠.aa_BringToFront() Then
                            Return True
                        End If
                    End If
                End If
            End With

        End If

        ' Any failure above releases both the frame and the box.
        gggbol = zzBmpObjctsDel()

        Return False

    End Function

    ''' <summary>
    ''' Deletes the frame before disposing the box it was made on. It returns True whether or not
    ''' there was anything to delete.
    ''' </summary>
    Private Function zzBmpObjctsDel() As Boolean
        If mPCB IsNot Nothing Then
            If m枠 IsNot Nothing Then
                gggbol = m枠.aa_Delete()
                m枠 = Nothing
            End If
            If mPCB IsNot Nothing Then
                mPCB.Dispose()
                mPCB = Nothing
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' Modes 1 (make) and 2 (resize) adjust the size, move the box and recreate the bitmap when its
    ''' size differs. Mode 3 and any other value skip straight to drawing. Every path that reaches
    ''' the end marks the box loaded and draws through zzCboxReDrawDo(False).
    ''' </summary>
    Private Function zzSetSizeDraw(Make1_ReSize2_Draw3 As Integer, rLeft As Integer, rTop As Integer, rWidth As Integer, rHeight As Integer) As Boolean
        Static カラーボックス内動作コマンド回数 As Integer

        If mPCB Is Nothing Then
            Return False
        End If

        Select Case Make1_ReSize2_Draw3
            Case 1, 2
                '幅と高さ を 範囲修正して2の倍数に
                Dim pichWD As Integer = 2 * (Ⅹ数値範囲Int(cサイズ最小, cサイズ最大, rWidth) \ 2)
                Dim pichHT As Integer = 2 * (Ⅹ数値範囲Int(cサイズ最小, cサイズ最大, rHeight) \ 2)

                With mPCB
                    ' Bounds are set only when the size differs; a negative left or top becomes 0.
                    If .Width <> pichWD Or .Height <> pichHT Then
                        .SetBounds(Math.Max(0, rLeft), Math.Max(0, rTop), pichWD, pichHT)
                    End If
                    If .Image IsNot Nothing Then
                        ' A bitmap of the wrong size is disposed and replaced, so the layout that
                        ' follows is computed from the new size.
                        If .Image.Width <> pichWD Or .Image.Height <> pichHT Then
                            .Image.Dispose()
                            .Image = Nothing
                        End If
                    End If
                    If .Image Is Nothing Then
                        .Image = New Bitmap(pichWD, pichHT)
                    End If

                    ' Clears the skip flag so the zzCboxReDrawDo(False) call below does a full
                    ' draw after a size change.
                    m選択枠の設定原因 = False
                    カラーボックス内動作コマンド回数 += 1

                End With

            Case 3
            Case Else
        End Select

        If mPCB.Image Is Nothing Then
            Return False
        End If


        ' Marks the box loaded before drawing. From here on the colour setters redraw and raise
        ' events.
        mDoneColorBoxLoad = True

        Return zzCboxReDrawDo(False)

    End Function

    ''' <summary>
    ''' Reports the bitmap size. It returns False and leaves the outputs untouched when there is no
    ''' box or no bitmap.
    ''' </summary>
    Private Function GetSize(ByRef wWidth As Integer, ByRef wHeight As Integer) As Boolean
        If mPCB Is Nothing Then
            Return False
        End If


        With mPCB
            If .Image Is Nothing Then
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
    ''' Stretches the box to fill its parent's client area minus the given right and bottom margins,
    ''' keeping its left and top. For example, a 400-wide parent, Left 20 and margin 10 request a
    ''' width of 370. mPCB and its Parent must exist.
    ''' </summary>
    Public Function CboxReSizeDraw(rRightSpace As Integer, rBottomSpace As Integer) As Boolean
        With mPCB
            Return zzSetSizeDraw(2, .Left, .Top, .Parent.ClientRectangle.Width - .Left - rRightSpace, .Parent.ClientRectangle.Height - .Top - rBottomSpace)
        End With
    End Function


    Public Function CboxReSizeDraw(rLeft As Integer, rTop As Integer, rWidth As Integer, rHeight As Integer) As Boolean
        Return zzSetSizeDraw(2, rLeft, rTop, rWidth, rHeight)
    End Function

    ''' <summary>
    ''' Forces a full redraw even when the selection-frame flag would otherwise skip one.
    ''' </summary>
    Public Function CboxReDraw() As Boolean
        Return zzCboxReDrawDo(True)
    End Function


    ''' <summary>
    ''' Opens a Graphics on the bitmap and a handle from GetDC. It then either consumes m選択枠の設定原因
    ''' without drawing (only when not forced) or runs zzDrawMain. The handle is released and the
    ''' box refreshed in both cases; with no handle the result stays False and nothing is refreshed.
    ''' </summary>
    Private Function zzCboxReDrawDo(DoDrawAllWays As Boolean) As Boolean
        zzCboxReDrawDo = False

        With mPCB
            Dim g As System.Drawing.Graphics = Graphics.FromImage(.Image)
            If g IsNot Nothing Then
                Dim hDC As IntPtr = GetDC(.Image)
                If hDC <> IntPtr.Zero Then
                    If DoDrawAllWays = False And m選択枠の設定原因 Then
                        m選択枠の設定原因 = False
                        zzCboxReDrawDo = True
                    Else
                        zzCboxReDrawDo = zzDrawMain(CInt(hDC))
                    End If
                    ReleaseDC(0, hDC)

                    .Refresh()

                End If
                g.Dispose()

            End If
        End With

    End Function

    Public Sub CboxRefresh()
        If mPCB IsNot Nothing Then
            mPCB.Refresh()
        End If
    End Sub

    '=================================================================================================
    Public Function Cbox色1色2は現在モードでの誤差範囲内で同じ(色1 As System.Drawing.Color, 色2 As System.Drawing.Color) As Boolean
        ' Converts both colours to Win32 integers and compares them with the integer overload.
        Dim col1 As Integer = System.Drawing.ColorTranslator.ToWin32(色1)
        Dim col2 As Integer = System.Drawing.ColorTranslator.ToWin32(色2)
        Return Cbox色1色2は現在モードでの誤差範囲内で同じ(col1, col2)
    End Function

    ''' <summary>
    ''' Two colours count as equal when each of the three components differs by at most half a level
    ''' step for the current density. The tolerance is 256 / (p * p) / 2: 32 for Pich2, 14 for Pich3
    ''' and 8 for Pich4.
    ''' </summary>
    Public Function Cbox色1色2は現在モードでの誤差範囲内で同じ(色1 As Integer, 色2 As Integer) As Boolean
        Dim ごさはんい As Integer
        ごさはんい = 256 / (CboxMainPich234 * CboxMainPich234) / 2

        Dim r1 As Integer, g1 As Integer, b1 As Integer, r2 As Integer, g2 As Integer, b2 As Integer
        gggint = Ⅹ色RGB値(色1, r1, g1, b1)
        gggint = Ⅹ色RGB値(色2, r2, g2, b2)

        Return Math.Abs(r1 - r2) <= ごさはんい And Math.Abs(g1 - g2) <= ごさはんい And Math.Abs(b1 - b2) <= ごさはんい

    End Function

    Public Function CboxColor_to_INT(Color構造体 As Color) As Integer
        Return System.Drawing.ColorTranslator.ToWin32(Color構造体)
    End Function

    Public Function CboxColor_from_INT(IntVal色 As Integer) As System.Drawing.Color
        Return System.Drawing.ColorTranslator.FromWin32(IntVal色)
    End Function

    ''' <summary>
    ''' Writes eight hex digits, zero-padded, between &amp;H and &amp;; for example &amp;HC0C0C0
    ''' gives &amp;H00C0C0C0&amp;.
    ''' </summary>
    Public Function CboxColorIntValHexStr(ColorINT As Integer) As String
        Return "&H" & Right("00000000" & Hex(ColorINT), 8) & "&"
    End Function

    ''' <summary>
    ''' Paints the control with the current colour. With rSetTextColorIntVal, the text shows the
    ''' colour's hex value in the selection frame colour, which zz選択枠をセット sets to yellow or red.
    ''' Exceptions are shown in a message box and return False.
    ''' </summary>
    Public Function CboxCurColorAndTextSetIntoControl(ByRef wCont As Control, rSetTextColorIntVal As Boolean, rDoControlRefresh As Boolean) As Boolean
        Try
            With wCont
                Dim IntCol As Integer = CboxCurColor
                .BackColor = CboxColor_from_INT(IntCol)
                If rSetTextColorIntVal Then

                    .ForeColor = CboxHitBoxLineColorNow
                    .Text = CboxColorIntValHexStr(IntCol)

                End If
                If rDoControlRefresh Then .Refresh()
            End With
            Return True
        Catch ex As Exception
            MsgBox("ERROR in UaColorBox.CurColorAndTextSetIntoControl() " & vbCrLf & vbCrLf & ex.ToString)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Puts the current colour into either BackColor or ForeColor; exceptions are reported and
    ''' return False.
    ''' </summary>
    Public Function CboxCurColorSetIntoControlBackOrFore(ByRef wCont As Control, rSet_BackTrue_ForeFalse As Boolean, rDoControlRefresh As Boolean) As Boolean
        Try
            With wCont
                Dim m As System.Drawing.Color = CboxColor_from_INT(CboxCurColor)
                If rSet_BackTrue_ForeFalse Then
                    .BackColor = m
                Else
                    .ForeColor = m
                End If

                If rDoControlRefresh Then .Refresh()
            End With
            Return True
        Catch ex As Exception
            MsgBox("ERROR in UaColorBox.CurColorSetIntoControlBackOrFore() " & vbCrLf & vbCrLf & ex.ToString)
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Moves and resizes the box with the same even-size rule as zzSetSizeDraw, but does not touch
    ''' the bitmap or redraw. Nothing happens while the box has no parent.
    ''' </summary>
    Public Sub CboxNewLocationSizeSet(rLeft As Integer, rTop As Integer, rWidth As Integer, rHight As Integer)
        If mPCB IsNot Nothing Then
            If mPCB.Parent IsNot Nothing Then

                '幅と高さ は 範囲修正して2の倍数に
                Dim pichWD As Integer = 2 * (Ⅹ数値範囲Int(cサイズ最小, cサイズ最大, rWidth) \ 2)
                Dim pichHT As Integer = 2 * (Ⅹ数値範囲Int(cサイズ最小, cサイズ最大, rHight) \ 2)
                Dim locLeft As Integer = rLeft
                Dim locTop As Integer = rTop

                mPCB.SetBounds(locLeft, locTop, pichWD, pichHT)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The three mouse handlers feed MouseEvent with 1, 2 or 3 for down, move and up.
    ''' </summary>
    Private Sub mPCB_MouseDown(sender As Object, e As MouseEventArgs) Handles mPCB.MouseDown
        MouseEvent(1, e.X, e.Y, 0)
    End Sub

    ''' <summary>
    ''' The refresh after each move shows whatever was redrawn into the bitmap.
    ''' </summary>
    Private Sub mPCB_MouseMove(sender As Object, e As MouseEventArgs) Handles mPCB.MouseMove
        MouseEvent(2, e.X, e.Y, 0)
        mPCB.Refresh()
    End Sub

    Private Sub mPCB_MouseUp(sender As Object, e As MouseEventArgs) Handles mPCB.MouseUp
        MouseEvent(3, e.X, e.Y, 0)
        mPCB.Refresh()
    End Sub

    ''' <summary>
    ''' Tracks one left-button gesture in static variables. Down starts the gesture and records its
    ''' position; move and up read the pixel under the pointer and pass its colour to
    ''' MouseEvent_SUB; up also ends the gesture, handling button clicks and a final grid pick.
    ''' ErrorRetColor is returned when the box is disabled or missing.
    ''' </summary>
    Private Function MouseEvent(rDown1_Move2_Up3 As Integer, X As Integer, Y As Integer, ErrorRetColor As Integer) As Integer
        Static カラーボックス内左クリック実行中 As Boolean
        Static カラーボックス内左クリックDown_X座標 As Integer
        Static カラーボックス内左クリックDown_Y座標 As Integer
        Static カラーボックス内左クリック実行されたエリア As Integer

        Dim i As Integer
        mEventMouseUp = False

        ' Code 3257 only queries the gesture state: it returns &HBA0 while a press is in progress
        ' and 0 otherwise, changing nothing.
        If rDown1_Move2_Up3 = 3257 Then

            i = IIf(カラーボックス内左クリック実行中, &HBA0, 0)
            Return i

        End If

        ' A disabled box cancels any gesture in progress.
        If Not CboxEnabled Then
            カラーボックス内左クリック実行中 = False
            Return ErrorRetColor
        End If

        If mPCB Is Nothing Then
            Return ErrorRetColor
        End If

        Dim c As Integer

        ' On press, the gesture is recorded. A press inside button 5 or 6 draws that button
        ' pressed and returns its index, and later moves then skip colour picking.
        If rDown1_Move2_Up3 = 1 Then

            カラーボックス内左クリック実行中 = True
            カラーボックス内左クリックDown_X座標 = X
            カラーボックス内左クリックDown_Y座標 = Y
            カラーボックス内左クリック実行されたエリア = 0

            For i = 5 To 6

                If ⅩRect内にXY座標がある(X, Y, mRects(i)) Then
                    カラーボックス内左クリック実行されたエリア = i
                    gggbol = zzBtnDrawInImageすぐに(False, カラーボックス内左クリック実行されたエリア)
                    Return i
                End If

            Next
        End If

        If カラーボックス内左クリック実行中 Then

            mEventMouseUp = False
            ' While a button is held, moves do nothing and a release goes straight to click
            ' handling.
            If カラーボックス内左クリック実行されたエリア > 0 Then GoTo sub4_Moving_to_Up
            c = -1

            With CType(mPCB.Image, Bitmap)
                ' A pointer outside the bitmap, or over the background line colour, skips the
                ' colour pick; on up it still reaches the click handling.
                If X < 0 Or Y < 0 Or X > .Width - 1 Or Y > .Height - 1 Then
                    GoTo sub4_Moving_to_Up
                End If
                Dim clr As System.Drawing.Color = .GetPixel(X, Y)
                c = Color_to_INT(clr)
                If c = cLineColor Or c < 0 Then GoTo sub4_Moving_to_Up
            End With

            ' A release inside the grid is picked once, below, from the cell position.
            If rDown1_Move2_Up3 = 3 AndAlso ⅩRect内にXY座標がある(X, Y, mRects(0)) Then GoTo sub4_Moving_to_Up
            ' Down and move return the picked colour here; up continues to the click handling.
            c = MouseEvent_SUB(rDown1_Move2_Up3, X, Y, c)
            If rDown1_Move2_Up3 <> 3 Then
                Return c
            End If

        End If

sub4_Moving_to_Up:
        If rDown1_Move2_Up3 = 3 Then 'Click 

            If カラーボックス内左クリック実行中 Then

                ' Marks this pass as a mouse-up so the setters below fire even when the colour is
                ' unchanged.
                mEventMouseUp = True

                ' A release within 2 pixels of the press in both directions counts as a click.
                ' Button 5 cycles the density Pich2, Pich3, Pich4, Pich2; button 6 cycles g1, g2,
                ' g3, g1.
                If Math.Abs(カラーボックス内左クリックDown_X座標 - X) < 3 And Math.Abs(カラーボックス内左クリックDown_Y座標 - Y) < 3 Then

                    If ⅩRect内にXY座標がある(X, Y, mRects(5)) Then
                        i = CInt(CboxMainPich234) + 1
                        CboxMainPich234 = If(i > EnmCboxMainPich.Pich4, EnmCboxMainPich.Pich2, i)

                    ElseIf ⅩRect内にXY座標がある(X, Y, mRects(6)) Then
                        i = CInt(CboxGradationType) + 1
                        ' Mode グラデーションチェンジ during the setter stops CboxCurColor from copying the
                        ' current colour into the main colour.
                        mChaneMode = EnmColorChangeMode.グラデーションチェンジ
                        CboxGradationType = If(i > EnmCboxGradationType.g3, EnmCboxGradationType.g1, i)
                        mChaneMode = EnmColorChangeMode.外部からの設定

                    End If
                ElseIf カラーボックス内左クリック実行されたエリア = 5 Or カラーボックス内左クリック実行されたエリア = 6 Then
                    ' A press that started on a button and was released elsewhere only redraws the
                    ' button in the up state.
                    gggbol = zzBtnDrawInImageすぐに(True, カラーボックス内左クリック実行されたエリア)
                End If

                ' Op 1 turns the release position into the cell colour. The two ByRef outputs
                ' receive the cell corner, which is not used here.
                If ⅩRect内にXY座標がある(X, Y, mRects(0)) Then
                    Dim RetColor As Integer = 0
                    Dim Black値 As Integer = 0
                    Dim ColorVal As Integer = 0
                    c = zzColorValGetSetXY(1, RetColor, X, Y, Black値, ColorVal)
                    If c = cLineColor Or c < 0 Then
                    Else
                        gggint = MouseEvent_SUB(rDown1_Move2_Up3, X, Y, c)
                    End If
                End If

                ' Both fields are reset so that later programmatic changes report 外部からの設定 and fire
                ' only on real value changes.
                mEventMouseUp = False
                mChaneMode = EnmColorChangeMode.外部からの設定

            End If

            カラーボックス内左クリック実行中 = False
            カラーボックス内左クリックDown_X座標 = X
            カラーボックス内左クリックDown_Y座標 = Y
            カラーボックス内左クリック実行されたエリア = 0


        End If

    End Function

    ''' <summary>
    ''' Applies a picked colour according to where the pointer is. In the grid (mRects(0)) the cell
    ''' colour becomes the main colour; in a strip (mRects 1 to 4) the pixel colour becomes only the
    ''' current colour. It returns the applied colour, or the Integer default 0 for the line colour
    ''' or a negative value.
    ''' </summary>
    Private Function MouseEvent_SUB(rDown1_Move2_Up3 As Integer, X As Integer, Y As Integer, ccc As Integer) As Integer

        Dim Enaバッファーつき_枠 As Boolean
        Dim Enaバッファー無し_枠 As Boolean
        Dim ColorVal As Integer
        Dim Black値 As Integer

        If ccc <> cLineColor And ccc >= 0 Then
            Dim CColor As Integer
            CColor = ccc
            Enaバッファーつき_枠 = ⅩRect内にXY座標がある(X, Y, mRects(0))
            ' The grid is tested first, so a point on an edge shared with a strip counts as the
            ' grid.
            Enaバッファー無し_枠 = ⅩRect内にXY座標がある(X, Y, mRects(1)) Or ⅩRect内にXY座標がある(X, Y, mRects(2)) Or ⅩRect内にXY座標がある(X, Y, mRects(3)) Or ⅩRect内にXY座標がある(X, Y, mRects(4))
            If Enaバッファーつき_枠 Or Enaバッファー無し_枠 Then
                If rDown1_Move2_Up3 = 3 Then
                    mEventMouseUp = True
                End If

                If Enaバッファーつき_枠 Then

                    m描画呼び出し原因 = c原因再計算と中心部の描画は不要
                    ' Op 1 recomputes the colour from the cell position, then op 2 snaps it to a
                    ' grid level before it becomes the main colour. The main colour setter also
                    ' resets the current colour to it.
                    CColor = zzColorValGetSetXY(1, ccc, X, Y, Black値, ColorVal)
                    mChaneMode = EnmColorChangeMode.マウス移動あるいはキー入力
                    CboxCurMainColor = zzColorValGetSetXY(2, CColor, 0, 0, Black値, ColorVal)
                    mChaneMode = EnmColorChangeMode.外部からの設定

                ElseIf Enaバッファー無し_枠 Then

                    CColor = ccc
                    mChaneMode = EnmColorChangeMode.マウス移動あるいはキー入力
                    ' Only the current colour changes; mode マウス移動あるいはキー入力 keeps the main colour as
                    ' it is.
                    CboxCurColor = ccc
                    mChaneMode = EnmColorChangeMode.外部からの設定

                End If
                ' The cause is reset after either branch, so later draws recalculate normally.
                m描画呼び出し原因 = 0
            End If
            Return CColor
        End If

    End Function

    Private Function Color_to_INT(Color構造体 As System.Drawing.Color) As Integer
        Return System.Drawing.ColorTranslator.ToWin32(Color構造体)
    End Function

    Public ReadOnly Property CboxDoneColorBoxLoad As Boolean
        Get
            Return mDoneColorBoxLoad
        End Get
    End Property

    Public ReadOnly Property CboxDoneFirstShown As Boolean
        Get
            Return mDoneFirstShown
        End Get
    End Property


    ''' <summary>
    ''' Colour of the selection frame, set by zz選択枠をセット. The frame must exist.
    ''' </summary>
    Public ReadOnly Property CboxHitBoxLineColorNow As System.Drawing.Color
        Get
            Return m枠.CurColor
        End Get
    End Property

    Public Property CboxOutSideLineColor() As Integer
        Get
            Return mOutSideLineColor
        End Get
        Set(ByVal value As Integer)

            ' The value passes through Ⅹ色の値の検査修正値, then the whole box is redrawn.
            mOutSideLineColor = Ⅹ色の値の検査修正値(value)
            gggbol = zzmPCB_WndAllRefresh()
        End Set
    End Property

    Public Property CboxGradationType() As EnmCboxGradationType
        Get
            Return mGradationType
        End Get
        Set(ByVal value As EnmCboxGradationType)
            ' Bounded to 1..3 by Ⅹ数値範囲Int. The current colour is then reset to the main colour,
            ' which redraws the strips and may raise OnCboxColorChanged.
            mGradationType = Ⅹ数値範囲Int(1, 3, CInt(value))
            CboxCurColor = CboxCurMainColor
        End Set
    End Property

    Public Property CboxVisible() As Boolean
        Get
            If mPCB Is Nothing Then
                Return False
            Else
                Return mPCB.Visible
            End If
        End Get
        Set(ByVal value As Boolean)
            mEnabled = value
            If mPCB IsNot Nothing Then mPCB.Visible = value
        End Set
    End Property

    ''' <summary>
    ''' When disabled, the grid, strips and buttons are drawn lightened, the frame turns
    ''' &amp;HA0A0A0, the selection frame is hidden and MouseEvent ignores input.
    ''' </summary>
    Public Property CboxEnabled() As Boolean
        Get
            Return mEnabled
        End Get
        Set(ByVal value As Boolean)
            mEnabled = value
            If mPCB IsNot Nothing Then mPCB.Enabled = value
            gggbol = zzmPCB_WndAllRefresh()
        End Set
    End Property

    Public Property CboxMainPich234() As EnmCboxMainPich
        Get
            Return mMainPich234
        End Get
        Set(ByVal value As EnmCboxMainPich)
            ' Bounded to 2..4. A full redraw then recomputes the layout for the new density, and
            ' the current colour is reset to the main colour.
            mMainPich234 = Ⅹ数値範囲Int(2, 4, CInt(value))
            gggbol = zzmPCB_WndAllRefresh()
            CboxCurColor = CboxCurMainColor
        End Set
    End Property

    '====================================================================

    Public Property CboxCurMainColor() As Integer
        Get
            Return mCurMainColor
        End Get
        Set(ByVal rCurMainColor As Integer)
            ' Density seen at the last main colour update; a differing value reports the change as
            ' パネルモード234チェンジ.
            Static mPal234モード_凍結 As EnmCboxMainPich

            Dim ColorVal As Integer
            ' Negative values go through Ⅹ色LONG値 and others through Ⅹ色の値の検査修正値. A result still
            ' below 0 rejects the assignment.
            If rCurMainColor < 0 Then
                ColorVal = Ⅹ色LONG値(rCurMainColor)
            Else
                ColorVal = Ⅹ色の値の検査修正値(rCurMainColor)
            End If
            If ColorVal = cLineColor Then ColorVal = &HFFFFFF

            If ColorVal < 0 Then Exit Property

            Dim old As Integer = mCurMainColor
            mCurMainColor = ColorVal

            ' Before loading, only the value is stored.
            If Not mDoneColorBoxLoad Then Exit Property

            If mPCB IsNot Nothing Then
                ' Strips, buttons and corners are redrawn for the new main colour and the
                ' selection frame is moved. The 124 cause is held only during this call.
                m描画呼び出し原因 = c原因再計算と中心部の描画は不要
                gggbol = zzグラデ領域描画すぐに(0, True)
                m描画呼び出し原因 = 0

                If mPal234モード_凍結 <> CboxMainPich234 Then
                    mChaneMode = EnmColorChangeMode.パネルモード234チェンジ
                    mPal234モード_凍結 = CboxMainPich234
                End If

                ' Raised when the value changed or during a mouse-up, with the main colour in both
                ' colour arguments.
                If old <> mCurMainColor Or mEventMouseUp Then RaiseEvent OnCboxMainColorChanged(mCurMainColor, mCurMainColor, mChaneMode, mEventMouseUp)
            End If

            ' Every main colour assignment also resets the current colour to it.
            CboxCurColor = mCurMainColor
            Exit Property

        End Set
    End Property


    Public Property CboxCurColor() As Integer
        Get
            Return mCurColor
        End Get
        Set(ByVal rCurColor As Integer)
            ' Re-entry guard: while the current colour is pushed into the main colour below, the
            ' nested CboxCurColor assignment made by the main colour setter returns at once.
            Static mCurColorと主色同期_凍結 As Boolean
            Static mPal234モード_凍結 As EnmCboxMainPich

            If mCurColorと主色同期_凍結 Then Exit Property

            Dim ColorVal As Integer
            If rCurColor < 0 Then
                ColorVal = Ⅹ色LONG値(rCurColor)
            Else
                ColorVal = Ⅹ色の値の検査修正値(rCurColor)
            End If
            If ColorVal = cLineColor Then ColorVal = &HFFFFFF

            If ColorVal < 0 Then Exit Property

            Dim old As Integer = mCurColor
            mCurColor = ColorVal

            If Not mDoneColorBoxLoad Then Exit Property
            If mPCB Is Nothing Then Exit Property

            m描画呼び出し原因 = c原因再計算と中心部の描画は不要
            gggbol = zzグラデ領域描画すぐに(0, True)
            m描画呼び出し原因 = 0
            m選択枠の設定原因 = False

            If old <> mCurColor Or mEventMouseUp Then
                ' Any mode other than mouse/key input or gradation change, such as a value set
                ' from outside, makes the colour the new main colour. The current colour is then
                ' copied back from the main colour, which zz選択枠をセット snaps to the grid during the
                ' redraw.
                If mChaneMode <> EnmColorChangeMode.マウス移動あるいはキー入力 And mChaneMode <> EnmColorChangeMode.グラデーションチェンジ Then
                    mCurColorと主色同期_凍結 = True
                    CboxCurMainColor = mCurColor
                    mCurColor = mCurMainColor
                    mCurColorと主色同期_凍結 = False
                End If


                ' This density check keeps its own static, separate from the one in the main
                ' colour setter.
                If mPal234モード_凍結 <> CboxMainPich234 Then
                    mChaneMode = EnmColorChangeMode.パネルモード234チェンジ
                    mPal234モード_凍結 = CboxMainPich234
                End If

                RaiseEvent OnCboxColorChanged(mCurMainColor, mCurColor, mChaneMode, mEventMouseUp)

            End If
            Exit Property
        End Set
    End Property


    Public Property CboxOutSideLineWidth() As EnmOutSideLineWidth
        Get
            Return mOutSideLineWidth
        End Get
        Set(ByVal value As EnmOutSideLineWidth)
            If mPCB Is Nothing Then Exit Property
            Dim old As EnmOutSideLineWidth = mOutSideLineWidth
            ' Bounded to 5..38 (OSLW1 to OSLW6) and ignored while there is no box. The box is
            ' redrawn only when the value changed.
            mOutSideLineWidth = Math.Min(38, Math.Max(5, CInt(value)))
            If old <> mOutSideLineWidth Then gggbol = zzmPCB_WndAllRefresh()
        End Set
    End Property


    Public Property CboxFrameWidth() As EnmFrameWidth
        Get
            Return mFrameWidth
        End Get
        Set(ByVal value As EnmFrameWidth)
            If mPCB Is Nothing Then Exit Property
            Dim old As EnmFrameWidth = mFrameWidth
            ' Same 5..38 bounds as the outer line width.
            mFrameWidth = Math.Min(38, Math.Max(5, CInt(value)))
            If old <> mFrameWidth Then gggbol = zzmPCB_WndAllRefresh()
        End Set
    End Property

    Public Property CboxGradationBoxSize() As EnmGradationBoxSize
        Get
            Return mGradationBoxSize
        End Get
        Set(ByVal value As EnmGradationBoxSize)
            If mPCB Is Nothing Then Exit Property
            Dim old As EnmGradationBoxSize = mGradationBoxSize
            ' Bounded to 6..30, the GBS1 and GBS6 values.
            mGradationBoxSize = Math.Min(30, Math.Max(6, CInt(value)))
            If old <> mGradationBoxSize Then gggbol = zzmPCB_WndAllRefresh()
        End Set
    End Property


    Private Property CellPichX() As Integer
        Get
            Return mCellPichX
        End Get
        Set(ByVal value As Integer)
            ' Bounded between 1 and 4000 / p^3, which is about 148 for Pich3.
            mCellPichX = Ⅹ数値範囲Int(1, 4000 / (CboxMainPich234 * CboxMainPich234 * CboxMainPich234), value)
        End Set
    End Property

    Private Property CellPichY() As Integer
        Get
            Return mCellPichY
        End Get
        Set(ByVal value As Integer)
            mCellPichY = Ⅹ数値範囲Int(1, 4000 / (CboxMainPich234 * CboxMainPich234 * CboxMainPich234), value)
        End Set
    End Property

    ''' <summary>
    ''' Full redraw without resizing. It returns False before loading or without a bitmap; otherwise
    ''' it clears the skip flag and goes through zzSetSizeDraw mode 3.
    ''' </summary>
    Private Function zzmPCB_WndAllRefresh() As Boolean
        If Not mDoneColorBoxLoad Then Return False
        Try
            If mPCB Is Nothing Then
                Return False
            End If
            If mPCB.Image Is Nothing Then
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
    ''' Draws the whole box through hDC. It lays out the bands, grid, strips and buttons, fills each
    ''' grid cell with a GDI brush, then draws the strips, the outer frame and the buttons. Finally
    ''' it raises events for settings that differ from the values last reported. The statics guard
    ''' against re-entry, remember the reported settings, and cache the grid colours.
    ''' </summary>
    Private Function zzDrawMain(hDC As Integer) As Boolean
        Static Flg描画中 As Boolean = False
        Static 凍結_Flg描画禁止_Enabled_Changed As Boolean
        Static 凍結_Flg描画禁止_GradationBoxSize_Changed As Integer
        Static 凍結_Flg描画禁止_GradationType_Changed As Integer
        Static 凍結_Flg描画禁止_MainPich234_Changed As Integer
        ' Cache of grid colours. Pich2 uses entries 0 to 63, Pich3 uses 100 to 828 and Pich4 uses
        ' 900 to 4995; the dimmed sets add 5000, reaching up to 9995.
        Static gColorValueTbl(10000) As Integer

        ' Re-entry returns at once. Flg描画中 is raised while the fallback below changes settings
        ' whose setters would otherwise redraw.
        If Flg描画中 Then Return True
        If Flg描画禁止 Then Return True

        If Not mDoneColorBoxLoad Then Return False
        If mPCB Is Nothing Then Return False
        If hDC = 0 Then Return False


        If mImgWD = mPCB.Image.Width Or mImgHT = mPCB.Image.Height Then m描画呼び出し原因 = 0
        mImgWD = mPCB.Image.Width
        mImgHT = mPCB.Image.Height

        Try
            Dim NN As Integer = Math.Min(mImgWD, mImgHT)
            ' Example for a 260 x 260 bitmap with OSLW3 and FRMW3: 260 * 12 / 1000 = 3.12, so both
            ' bands are 3 pixels wide and FrameAllWD is 6.
            Dim FrameLineWD As Integer = Math.Max(2, NN * (CboxOutSideLineWidth / 1000))
            Dim FrameWD As Integer = Math.Max(2, NN * (CboxFrameWidth / 1000))
            Dim FrameAllWD As Integer = FrameLineWD + FrameWD
            Dim Enaモード As Boolean = (Not CboxEnabled)

            If m描画呼び出し原因 < m原因クリック_5_6_ボタン_UP Then
                If m描画呼び出し原因 >= m原因クリック_5_6_ボタン_DN Then GoTo sub4_Moving_to_描画終了

                Dim rx, ry, mainCol, xCol, yCol, 枠色 As Integer
                Dim vFrame As RECT

                If m描画呼び出し原因 <> c原因再計算と中心部の描画は不要 AndAlso m描画呼び出し原因 = 0 Then

                    ' Cells per grid side, p^3; for Pich3 that is 27.
                    Dim Pichsquared As Integer = CboxMainPich234 * CboxMainPich234 * CboxMainPich234
                    Dim GAI_WD As Integer = mImgWD - FrameAllWD - FrameAllWD
                    Dim GAI_HT As Integer = mImgHT - FrameAllWD - FrameAllWD

                    ' Cell pitch chosen so the grid and two strips fit. Continuing the example:
                    ' GAI_WD = 260 - 12 = 248, 248 / 1.24 = 200, and 200 / 27 = 7.4, giving
                    ' 7-pixel cells and a 189-pixel grid.
                    Dim wCellPichX As Integer = Int(GAI_WD / (1 + 2 * (CboxGradationBoxSize / 100)) / Pichsquared)
                    Dim wCellPichY As Integer = Int(GAI_HT / (1 + 2 * (CboxGradationBoxSize / 100)) / Pichsquared)
                    ' When cells would be under one pixel, the bands and strips drop to their
                    ' smallest settings and the pitch is recomputed. Flg描画中 makes the redraws
                    ' triggered by these setters return at once.
                    If wCellPichX < 1 Or wCellPichY < 1 Then
                        qqqqq(CStr(wCellPichX))
                        Flg描画中 = True
                        CboxOutSideLineWidth = EnmOutSideLineWidth.OSLW1
                        FrameLineWD = Math.Max(2, Math.Min(mImgWD, mImgHT) * CboxOutSideLineWidth \ 1000)
                        CboxFrameWidth = EnmFrameWidth.FRMW1
                        FrameWD = Math.Max(2, Math.Min(mImgWD, mImgHT) * CboxFrameWidth \ 1000)
                        FrameAllWD = FrameLineWD + FrameWD

                        GAI_WD = mImgWD - FrameAllWD - FrameAllWD
                        GAI_HT = mImgHT - FrameAllWD - FrameAllWD

                        CboxGradationBoxSize = EnmGradationBoxSize.GBS1
                        wCellPichX = Int(GAI_WD / (1 + 2 * (CboxGradationBoxSize / 100)) / Pichsquared)
                        wCellPichY = Int(GAI_HT / (1 + 2 * (CboxGradationBoxSize / 100)) / Pichsquared)
                        Flg描画中 = False
                        qqqqq(CStr(wCellPichX))
                    End If

                    Dim Pich_x_Cell As Integer = Pichsquared * wCellPichX
                    Dim Pich_x_CellY As Integer = Pichsquared * wCellPichY

                    ' Strip depth is half the leftover width, passed through Ⅹ数値範囲Int(8, 1000, …).
                    ' In the example, (248 - 189) / 2 = 29.5, which CInt rounds to 30.
                    Dim GDX_Space As Integer = Ⅹ数値範囲Int(8, 1000, CInt((GAI_WD - (Pich_x_Cell)) / 2))
                    Dim GDY_Space As Integer = Ⅹ数値範囲Int(8, 1000, CInt((GAI_HT - (Pich_x_CellY)) / 2))

                    FrameAllWD = FrameLineWD + FrameWD
                    ' In the example, the left strip runs from 6 to 36, the grid from 36 to 225,
                    ' and the right strip from 225 to 254.
                    Dim LeftFrameLeft As Integer = FrameAllWD
                    Dim LeftFrameRight As Integer = LeftFrameLeft + GDX_Space
                    Dim RightFrameLeft As Integer = LeftFrameRight + Pich_x_Cell
                    Dim RightFrameRight As Integer = mImgWD - FrameAllWD
                    Dim TopFrameTop As Integer = FrameAllWD
                    Dim TopFrameBottom As Integer = TopFrameTop + GDY_Space
                    Dim BottomFrameTop As Integer = TopFrameBottom + Pich_x_CellY
                    Dim BottomFrameBottom As Integer = mImgHT - FrameAllWD

                    ' If rounding left the right strip more than a pixel narrower than the left
                    ' one, the pitch shrinks one pixel at a time until it fits or reaches 1. In
                    ' the example 254 - 225 = 29 is not below 29, so nothing changes.
                    If RightFrameRight - RightFrameLeft < GDX_Space - 1 Then
                        Do While wCellPichX > 1
                            wCellPichX = wCellPichX - 1
                            Pich_x_Cell = Pichsquared * wCellPichX
                            GDX_Space = Ⅹ数値範囲Int(8, 1000, CInt((GAI_WD - (Pich_x_Cell)) / 2))
                            LeftFrameLeft = FrameAllWD
                            LeftFrameRight = LeftFrameLeft + GDX_Space
                            RightFrameLeft = LeftFrameRight + Pich_x_Cell
                            RightFrameRight = mImgWD - FrameAllWD
                            If RightFrameRight - RightFrameLeft >= GDX_Space Then Exit Do
                        Loop
                    End If

                    ' Same adjustment for the bottom strip against the top one.
                    If BottomFrameBottom - BottomFrameTop < GDY_Space - 1 Then
                        Do While wCellPichY > 1
                            wCellPichY = wCellPichY - 1
                            Pich_x_CellY = Pichsquared * wCellPichY
                            GDY_Space = Ⅹ数値範囲Int(8, 1000, CInt((GAI_HT - (Pich_x_CellY)) / 2))
                            TopFrameTop = FrameAllWD
                            TopFrameBottom = TopFrameTop + GDY_Space
                            BottomFrameTop = TopFrameBottom + Pich_x_CellY
                            BottomFrameBottom = mImgHT - FrameAllWD
                            If BottomFrameBottom - BottomFrameTop >= GDY_Space Then Exit Do
                        Loop
                    End If

                    CellPichX = wCellPichX
                    CellPichY = wCellPichY

                    ' Strips 1 to 4 share their inner edges with the grid, while the corner
                    ' rectangles 5 to 8 are inset by one pixel from the neighbouring strips.
                    gggint = SetRect(mRects(0), LeftFrameRight, TopFrameBottom, RightFrameLeft, BottomFrameTop)
                    gggint = SetRect(mRects(5), LeftFrameLeft, TopFrameTop, LeftFrameRight - 1, TopFrameBottom - 1)
                    gggint = SetRect(mRects(6), RightFrameLeft + 1, TopFrameTop, RightFrameRight, TopFrameBottom - 1)
                    gggint = SetRect(mRects(7), RightFrameLeft + 1, BottomFrameTop + 1, RightFrameRight, BottomFrameBottom)
                    gggint = SetRect(mRects(8), LeftFrameLeft, BottomFrameTop + 1, LeftFrameRight - 1, BottomFrameBottom)

                    gggint = SetRect(mRects(1), LeftFrameRight, TopFrameTop, RightFrameLeft, TopFrameBottom)
                    gggint = SetRect(mRects(2), RightFrameLeft, TopFrameBottom, RightFrameRight, BottomFrameTop)
                    gggint = SetRect(mRects(3), LeftFrameRight, BottomFrameTop, RightFrameLeft, BottomFrameBottom)
                    gggint = SetRect(mRects(4), LeftFrameLeft, TopFrameBottom, LeftFrameRight, BottomFrameTop)

                    Dim k As Integer
                    Dim LastAdj As Integer
                    ' Each strip is cut into p^3 steps, each one cell wide or tall, lined up with
                    ' the grid columns and rows.
                    For k = 1 To Pichsquared
                        LastAdj = IIf(k = Pichsquared, 1, 0)
                        With mRcGD上(k)
                            .lll = LeftFrameRight + (k - 1) * wCellPichX
                            .ttt = TopFrameTop
                            .rrr = .lll + wCellPichX - LastAdj
                            .bbb = TopFrameBottom - 1
                        End With
                        With mRcGD右(k)
                            .lll = RightFrameLeft + 1
                            .ttt = TopFrameBottom + (k - 1) * wCellPichY
                            .rrr = RightFrameRight
                            .bbb = .ttt + wCellPichY - LastAdj
                        End With
                        With mRcGD下(k)
                            .lll = LeftFrameRight + (k - 1) * wCellPichX
                            .ttt = BottomFrameTop + 1
                            .rrr = .lll + wCellPichX - LastAdj
                            .bbb = BottomFrameBottom
                        End With
                        With mRcGD左(k)
                            .lll = LeftFrameLeft
                            .ttt = TopFrameBottom + (k - 1) * wCellPichY
                            .rrr = LeftFrameRight - 1
                            .bbb = .ttt + wCellPichY - LastAdj
                        End With
                    Next
                    mRcGD上(Pichsquared).rrr = mRcGD上(Pichsquared).rrr + 1
                    mRcGD右(Pichsquared).bbb = mRcGD右(Pichsquared).bbb + 1
                    mRcGD下(Pichsquared).rrr = mRcGD下(Pichsquared).rrr + 1
                    mRcGD左(Pichsquared).bbb = mRcGD左(Pichsquared).bbb + 1

                    Dim Pich2 As Integer = CboxMainPich234 * CboxMainPich234
                    Dim i As Integer, j As Integer, cl As Integer
                    ' Level step per channel: CShort(255 / 8) = 32 for Pich3. Levels that reach
                    ' 256 are cut back to 255.
                    Dim sa As Short = CShort(255 / (Pich2 - 1))
                    Dim AllCell_x_PichX As Integer = wCellPichX * Pich2
                    Dim CellX As Integer = wCellPichX
                    Dim AllCell_y_PichY As Integer = wCellPichY * Pich2
                    Dim CellY As Integer = wCellPichY
                    Dim PichsquaredM1 As Integer = Pich2 - 1
                    Dim v As RECT
                    Dim cc As Integer
                    Dim hBrush As Integer
                    Dim backBrush As Integer

                    ' The whole image is first painted in cLineColor, which stays visible in any
                    ' gaps and tells the mouse code that a pixel is not a cell.
                    gggbol = ⅩRectDraw(hDC, v, cLineColor, 0, 0, mImgWD, mImgHT, False)

                    Dim FlgCBoxAllColorPreMake済 As Boolean = False
                    Dim GD_Offset As Integer = 0
                    ' The dimmed colours are cached separately, 5000 entries further on.
                    Dim HasColorColumnP2_3_4Index As Integer = If(Enaモード, 5000, 0)


                    Select Case CboxMainPich234
                        Case EnmCboxMainPich.Pich2
                            GD_Offset = HasColorColumnP2_3_4Index + 0

                        Case EnmCboxMainPich.Pich3
                            GD_Offset = HasColorColumnP2_3_4Index + cサイズ最小

                        Case EnmCboxMainPich.Pich4
                            GD_Offset = HasColorColumnP2_3_4Index + 900

                    End Select

                    ' Entry 1 of a set is nonzero once that set has been computed. In that case
                    ' the flag is set False and colours are read from the table; otherwise it is
                    ' True, and each colour is computed and stored.
                    If (CboxMainPich234 = EnmCboxMainPich.Pich2 And gColorValueTbl(HasColorColumnP2_3_4Index + 0 + 1) > 0) Or
                        (CboxMainPich234 = EnmCboxMainPich.Pich3 And gColorValueTbl(HasColorColumnP2_3_4Index + cサイズ最小 + 1) > 0) Or
                        (CboxMainPich234 = EnmCboxMainPich.Pich4 And gColorValueTbl(HasColorColumnP2_3_4Index + 900 + 1) > 0) Then

                        FlgCBoxAllColorPreMake済 = False

                    Else
                        FlgCBoxAllColorPreMake済 = True

                    End If

                    Dim EnmCBPich As Integer = CboxMainPich234

                    ' j selects the block and its first channel level. Blocks are laid out p per
                    ' row, so for Pich3 block 4 sits at column 1, row 1.
                    For j = 0 To PichsquaredM1
                        If FlgCBoxAllColorPreMake済 Then

                            mainCol = j * sa
                            If mainCol > 255 Then mainCol = 255
                            If mainCol < 0 Then mainCol = 0
                            If Enaモード Then
                                ' Dimmed mode moves each level halfway to 255; for example 0
                                ' becomes 127.
                                mainCol = mainCol + (255 - mainCol) \ 2
                            End If
                        End If

                        ' rx and ry are the pixel offsets of block j: column j mod p and row j \
                        ' p, each spanning p^2 cells.
                        i = j \ EnmCBPich
                        rx = AllCell_x_PichX * (j - i * EnmCBPich)
                        ry = AllCell_y_PichY * i

                        For i = 0 To PichsquaredM1

                            If FlgCBoxAllColorPreMake済 Then

                                xCol = i * sa
                                If xCol > 255 Then xCol = 255
                                If xCol < 0 Then xCol = 0

                                If Enaモード Then
                                    xCol = xCol + (255 - xCol) \ 2
                                End If
                            End If

                            Dim sX0 As Integer = LeftFrameRight + rx + (i * CellX)
                            Dim sX1 As Integer = sX0 + CellX
                            Dim clX如 As Integer

                            ' Every cell except the last in a block is filled one pixel wider and
                            ' taller, overlapping its neighbour.
                            If i <> PichsquaredM1 Then clX如 = 1 Else clX如 = 0

                            For cl = 0 To PichsquaredM1

                                If FlgCBoxAllColorPreMake済 Then
                                    yCol = cl * sa
                                    If yCol > 255 Then yCol = 255
                                    If yCol < 0 Then yCol = 0
                                    If Enaモード Then
                                        yCol = yCol + (255 - yCol) \ 2
                                    End If
                                End If

                                Dim sY0 As Integer
                                Dim sY1 As Integer
                                Dim clY如 As Integer

                                sY0 = TopFrameBottom + (cl * CellY) + ry
                                sY1 = sY0 + CellY
                                If cl <> PichsquaredM1 Then clY如 = 1 Else clY如 = 0

                                If FlgCBoxAllColorPreMake済 Then
                                    ' VB's RGB puts the first argument in the low byte, so the
                                    ' block level is red, the column level green and the row level
                                    ' blue. zzColorValGetSetXY decodes in the same order.
                                    cc = RGB(mainCol, xCol, yCol)
                                    gColorValueTbl(GD_Offset) = cc
                                Else
                                    cc = gColorValueTbl(GD_Offset)
                                End If
                                ' Each cell gets its own brush, which is selected for the fill,
                                ' deselected and deleted right after.
                                hBrush = CreateSolidBrush(cc)

                                If hBrush <> 0 Then
                                    backBrush = SelectObject(hDC, hBrush)
                                    If backBrush <> 0 Then

                                        gggint = SetRect(v, sX0, sY0, sX1 + clX如, sY1 + clY如)

                                        gggint = FillRect(hDC, v, hBrush)

                                        gggint = SelectObject(hDC, backBrush)

                                        backBrush = 0

                                    End If
                                    gggint = DeleteObject(hBrush)

                                    hBrush = 0

                                End If

                                ' GD_Offset advances once per cell in the same j, i, cl order when
                                ' storing and when reading, so a cached set lines up with the
                                ' cells.
                                GD_Offset = GD_Offset + 1
                            Next
                        Next
                    Next

                End If

                ' Strips, buttons and corners are drawn from the current colours; this call also
                ' places the selection frame.
                gggbol = zzグラデ領域描画すぐに(hDC, True)

                If Me.CboxEnabled Then
                    枠色 = CInt(CboxOutSideLineColor)
                Else
                    枠色 = &HA0A0A0
                End If

                ' Outer frame in the outside line colour, or &HA0A0A0 when disabled.
                gggbol = ⅩFrameDraw(hDC, vFrame, 枠色, FrameLineWD, 0, 0, mImgWD, mImgHT, Enaモード)
            End If

            Dim ii As Integer

            ' Buttons are redrawn in the up state on every draw, including causes of 2000 or more.
            For ii = 5 To 6

                gggbol = zzBtnDraw(hDC, True, ii, CboxCurColor, Enaモード)

            Next

            ' After the first show, each setting that differs from the value last reported raises
            ' its event. The statics start at 0 and False, so the first draw after showing reports
            ' every nonzero setting and an enabled box.
            If mDoneFirstShown Then
                If 凍結_Flg描画禁止_Enabled_Changed <> CboxEnabled Then
                    凍結_Flg描画禁止_Enabled_Changed = CboxEnabled
                    RaiseEvent OnCboxEnabledChanged(CboxEnabled)
                End If
                If 凍結_Flg描画禁止_GradationBoxSize_Changed <> CInt(CboxGradationBoxSize) Then
                    凍結_Flg描画禁止_GradationBoxSize_Changed = CInt(CboxGradationBoxSize)
                    RaiseEvent OnCboxGradationBoxSizeChanged(CboxGradationBoxSize)
                End If
                If 凍結_Flg描画禁止_GradationType_Changed <> CInt(CboxGradationType) Then
                    凍結_Flg描画禁止_GradationType_Changed = CInt(CboxGradationType)
                    RaiseEvent OnCboxGradationTypeChanged(CboxGradationType)
                End If
                If 凍結_Flg描画禁止_MainPich234_Changed <> CInt(CboxMainPich234) Then
                    凍結_Flg描画禁止_MainPich234_Changed = CInt(CboxMainPich234)
                    RaiseEvent OnCboxMainPich234Changed(CboxMainPich234, CboxCurMainColor)
                End If
            End If

sub4_Moving_to_描画終了:

            ' The cause is consumed by each draw, whether it succeeded or failed.
            m描画呼び出し原因 = 0

            Return True

        Catch ex As Exception
            MsgBox(ex.ToString)

            m描画呼び出し原因 = 0


            Return False

        End Try

    End Function

    ''' <summary>
    ''' Positions the 五clsWakuwaku frame around the grid cell of the main colour. The frame is
    ''' yellow when the second component is below 165 and red otherwise. It sits one pixel outside
    ''' the cell, with pen width 1 for cells under 7 pixels and 2 otherwise.
    ''' </summary>
    Private Function zz選択枠をセット(ByRef from_zzDrawMain As Boolean) As Boolean

        Dim R As Integer
        Dim G As Integer
        Dim b As Integer

        gggbol = Ⅹ色RGB値(CboxCurMainColor, R, G, b)

        Dim FrameColor As System.Drawing.Color
        If G < 165 Then
            FrameColor = Color.Yellow
        Else
            FrameColor = Color.Red
        End If

        m枠.CurColor = FrameColor

        ' Sets the flag that lets the next zzCboxReDrawDo(False) skip its full redraw.
        m選択枠の設定原因 = from_zzDrawMain



        Dim Black値 As Integer
        Dim ColorVal As Integer
        ' Replaces the main colour with its grid-snapped form by writing mCurMainColor directly,
        ' bypassing the setter and its events.
        mCurMainColor = zzColorValGetSetXY(2, mCurMainColor, 0, 0, Black値, ColorVal)

        Dim WidthPen As Integer = If(CellPichX < 7 Or CellPichY < 7, 1, 2)

        gggbol = m枠.aa_位置サイズ_Set(Black値 - 1, ColorVal - 1, CellPichX + 2, CellPichY + 2, WidthPen)
        m枠.Visible = Me.CboxEnabled

        Return True

    End Function

    ''' <summary>
    ''' Redraws the four strips from the main colour and the two buttons and two corners in the
    ''' current colour, then repositions the selection frame and refreshes. With hdc = 0 it opens
    ''' and releases its own handle and resets hdc to 0; with a caller's handle it draws into that
    ''' and leaves it open.
    ''' </summary>
    Private Function zzグラデ領域描画すぐに(ByRef hdc As Integer, Up状態 As Boolean) As Boolean
        If mPCB Is Nothing Then Return False

        If mPCB.Image Is Nothing Then Return False


        Dim FlgReturn As Boolean = False
        Dim MakeHDC As Boolean = False
        Dim g As System.Drawing.Graphics = Nothing
        Dim Enaモード As Boolean = (Not CboxEnabled)

        Try


            If hdc = 0 Then
                MakeHDC = True
                g = Graphics.FromImage(mPCB.Image)
                If g IsNot Nothing Then hdc = GetDC(mPCB.Image)
            End If

            If hdc <> 0 Then
                Dim mainCol(0) As Integer
                Dim i As Integer
                Dim MainColor As Integer = CboxCurMainColor

                Dim P2x2 As Integer = CboxMainPich234 * CboxMainPich234
                ' Span passed to each strip: 2 * p^3 / type, which is 54, 27 or 18 for Pich3 with
                ' g1, g2 or g3. Each strip requests p^3 steps.
                Dim Pich_x_GradType As Integer = ((2 * (P2x2 * CboxMainPich234)) / CInt(CboxGradationType))

                ' The top strip uses mode "RGB", the right "R", the bottom "G" and the left "B". A
                ' strip is left as is when ⅩColorGradationAryByColor returns False.
                If ⅩColorGradationAryByColor("RGB", MainColor, Pich_x_GradType, mainCol, P2x2 * CboxMainPich234) Then

                    For i = 1 To P2x2 * CboxMainPich234
                        gggint = ⅩRectDraw(hdc, mRcGD上(i), mainCol(i), 0, 0, 0, 0, Enaモード)
                    Next
                End If

                If ⅩColorGradationAryByColor("R", MainColor, Pich_x_GradType, mainCol, P2x2 * CboxMainPich234) Then
                    For i = 1 To P2x2 * CboxMainPich234
                        gggint = ⅩRectDraw(hdc, mRcGD右(i), mainCol(i), 0, 0, 0, 0, Enaモード)
                    Next
                End If

                If ⅩColorGradationAryByColor("G", MainColor, Pich_x_GradType, mainCol, P2x2 * CboxMainPich234) Then
                    For i = 1 To P2x2 * CboxMainPich234
                        gggint = ⅩRectDraw(hdc, mRcGD下(i), mainCol(i), 0, 0, 0, 0, Enaモード)
                    Next
                End If

                If ⅩColorGradationAryByColor("B", MainColor, Pich_x_GradType, mainCol, P2x2 * CboxMainPich234) Then
                    For i = 1 To P2x2 * CboxMainPich234
                        gggint = ⅩRectDraw(hdc, mRcGD左(i), mainCol(i), 0, 0, 0, 0, Enaモード)
                    Next
                End If


                For i = 5 To 6
                    gggbol = zzBtnDraw(hdc, Up状態, i, CboxCurColor, Enaモード)
                Next

                For i = 7 To 8
                    gggbol = ⅩRectDraw(hdc, mRects(i), CboxCurColor, 0, 0, 0, 0, Enaモード)
                Next

                FlgReturn = True


            End If

            If MakeHDC Then
                If g IsNot Nothing Then
                    If hdc <> 0 Then
                        ReleaseDC(0, hdc)
                    End If
                    g.Flush()
                    g.Dispose()

                    hdc = 0

                End If
            End If

            gggbol = zz選択枠をセット(True)


            mPCB.Refresh()

            Return FlgReturn


        Catch ex As Exception

            If g IsNot Nothing Then
                If hdc <> 0 Then
                    ReleaseDC(0, hdc)
                End If
                g.Dispose()
                hdc = 0
            End If

            MsgBox(ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Redraws one button, up or pressed, on its own handle and refreshes the box; it gives press
    ''' feedback outside a full draw.
    ''' </summary>
    Private Function zzBtnDrawInImageすぐに(Up状態 As Boolean, ボタンID As Integer) As Boolean

        If mPCB.Image Is Nothing Then Return False

        Dim FlgReturn As Boolean = False
        Dim g As System.Drawing.Graphics = Graphics.FromImage(mPCB.Image)
        If g IsNot Nothing Then
            Dim hdc As IntPtr = GetDC(mPCB.Image)
            If hdc <> IntPtr.Zero Then
                FlgReturn = zzBtnDraw(CInt(hdc), Up状態, ボタンID, CboxCurColor, Not CboxEnabled)

                ReleaseDC(0, hdc)

            End If
            g.Flush()
            g.Dispose()
        End If

        mPCB.Refresh()


        Return FlgReturn

    End Function


    ''' <summary>
    ''' Fills the button with the current colour when up, or with its ⅩColorXOR form when pressed,
    ''' and outlines it with the XOR of that fill. The outline width is the smaller side \ 12, at
    ''' least 1; for example 2 for a 30 x 29 button. Dimmed buttons get no outline.
    ''' </summary>
    Private Function zzBtnDraw(hdc As Integer, Up状態 As Boolean, ボタンID As Integer, MainColor As Integer, 色をぼかす As Boolean) As Boolean

        If hdc = 0 Then Return False

        Dim sFrameLineWD As Integer
        sFrameLineWD = Math.Max(1, Math.Min(ⅩRect幅(mRects(ボタンID)), ⅩRect高(mRects(ボタンID))) \ 12)


        Dim sMainCol As Integer
        Dim sFrCol As Integer

        sMainCol = IIf(Up状態, MainColor, ⅩColorXOR(MainColor))
        sFrCol = ⅩColorXOR(sMainCol)
        gggbol = ⅩRectDraw(hdc, mRects(ボタンID), sMainCol, 0, 0, 0, 0, 色をぼかす)
        If 色をぼかす = False Then
            gggbol = ⅩFrameDraw(hdc, mRects(ボタンID), sFrCol, sFrameLineWD, 0, 0, 0, 0, 色をぼかす)
        End If

        Return True

    End Function

    ''' <summary>
    ''' Converts between grid positions and colours. Op 1 maps the point (RX, RY) to its cell
    ''' colour, returned in rwColor and as the result, with wdgX and wdgY set to the cell corner. Op
    ''' 2 maps rwColor to its nearest grid colour, returns it and sets that cell's corner. Other ops
    ''' return -1.
    ''' </summary>
    Private Function zzColorValGetSetXY(op As Integer, ByRef rwColor As Integer, RX As Integer, RY As Integer, ByRef wdgX As Integer, ByRef wdgY As Integer) As Integer

        Dim zzIx_P_X As Integer
        Dim zzIx_P_Y As Integer

        Dim Black値 As Integer
        Dim ColorVal As Integer
        Dim Ix As Integer
        Dim Iy As Integer
        Dim Gradiation As Integer
        Dim main As Integer

        zzIx_P_X = RX - mRects(0).lll
        zzIx_P_Y = RY - mRects(0).ttt

        Dim CellX As Integer = CellPichX
        Dim CellY As Integer = CellPichY

        ' Here Pichsquared is p squared, the number of levels per channel, unlike the p^3 of the
        ' same name in zzDrawMain.
        Dim Pichsquared As Integer = CboxMainPich234 * CboxMainPich234
        Dim sa As Short = CShort(255 / (Pichsquared - 1))


        Select Case op


            Case 1
                ' Example with Pich3 (step 32, 7-pixel cells, 63-pixel blocks) and a point 100
                ' right of and 40 below the grid corner. The in-block column (100 mod 63) \ 7 = 5
                ' gives 160, and row 5 also gives 160. Block column 100 \ 63 = 1 and row 40 \ 63 =
                ' 0 give main level 1, so the colour is RGB(32, 160, 160).
                Ix = (zzIx_P_X Mod (Pichsquared * CellX)) \ CellX
                Black値 = Ⅹ数値範囲Int(0, 255, Ix * sa)

                ' Cell corner: 100 \ 7 = 14 cells, so wdgX is the grid left plus 98. Both corners
                ' then pass through Ⅹ数値範囲Int with the grid edges.
                wdgX = mRects(0).lll + (zzIx_P_X \ CellX) * CellX
                wdgX = Ⅹ数値範囲Int(mRects(0).lll, mRects(0).rrr - CellX, wdgX)


                Iy = (zzIx_P_Y Mod (Pichsquared * CellY)) \ CellY
                ColorVal = Ⅹ数値範囲Int(0, 255, Iy * sa)

                wdgY = mRects(0).ttt + (zzIx_P_Y \ CellY) * CellY
                wdgY = Ⅹ数値範囲Int(mRects(0).ttt, mRects(0).bbb - CellY, wdgY)

                Dim wI As Integer
                Dim wZ As Integer

                wI = zzIx_P_X \ (Pichsquared * CellX)
                wZ = zzIx_P_Y \ (Pichsquared * CellY)

                Gradiation = wI + wZ * CboxMainPich234

                main = Ⅹ数値範囲Int(0, 255, Gradiation * sa)

                rwColor = RGB(main, Black値, ColorVal)
                Return rwColor


            Case 2


                ' Op 2 reverses op 1. For RGB(32, 160, 160), red level 1 gives block column 1 and
                ' row 0, so wdgX = 9 + 5 = 14 and wdgY = 0 + 5 = 5 cells, i.e. 98 and 35 pixels
                ' from the grid corner. CShort rounds each component to the nearest level, so 255
                ' / 32 ≈ 7.97 becomes level 8.
                If Ⅹ色RGB値(rwColor, main, Black値, ColorVal) Then
                    Iy = CShort(main / sa)
                    Gradiation = CInt(Iy \ CboxMainPich234)
                    wdgX = Pichsquared * (Iy - Gradiation * CboxMainPich234)
                    wdgY = Pichsquared * Gradiation

                    main = Ⅹ数値範囲Int(0, 255, sa * Iy)
                    Ix = CShort(Black値 / sa)
                    wdgX = wdgX + Ix
                    Black値 = Ⅹ数値範囲Int(0, 255, sa * (Ix))
                    Iy = CShort(ColorVal / sa)
                    wdgY = wdgY + Iy
                    ColorVal = Ⅹ数値範囲Int(0, 255, sa * (Iy))

                    wdgX = wdgX * CellX
                    wdgY = wdgY * CellY
                    wdgX = Ⅹ数値範囲Int(mRects(0).lll, mRects(0).rrr - CellX + 1, mRects(0).lll + wdgX)
                    wdgY = Ⅹ数値範囲Int(mRects(0).ttt, mRects(0).bbb - CellY + 1, mRects(0).ttt + wdgY)

                    Return RGB(main, Black値, ColorVal)
                End If

                ' Returns 0 when the colour could not be split into components.
                Return 0


            Case Else
                Return -1

        End Select

    End Function


End Class
