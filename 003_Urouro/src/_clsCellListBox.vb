''' <summary>
''' Lays out a grid of equally sized cells inside a PictureBox it creates, and draws a card shape in
''' each cell. The owner supplies each shape as a GDI region through an event, and the shape is
''' filled with either the selection color or the background color, then framed. セルリスト作成と初期化 must
''' run first: it checks the sizes, builds the cell array, creates the PictureBox and sets the
''' colors, and every other member indexes that array. Each cell keeps two selection flags, 選択new
''' and 選択old; clicks toggle 選択new, and callers compare the flags, copy one into the other or reset
''' both. Events from the color dialog are passed outward, and the answers update the three colors
''' and redraw every in-use cell.
''' </summary>
Public Class 五clsCellListBox
    ''' <summary>
    ''' Upper limit for the frame width argument. It also caps the PictureBox border thickness that
    ''' is added to the control size.
    ''' </summary>
    Private Const c図形外縁枠幅 As Integer = 10
    ''' <summary>
    ''' セル is the drawing rectangle, already inset for the gap between cells. MouseChk領域 is a
    ''' smaller copy of it used for click hit-testing.
    ''' </summary>
    Private Structure セル配列要素
        Dim セル As Rectangle
        Dim MouseChk領域 As Rectangle
        Dim 使用中 As Boolean
        Dim 選択old As Boolean
        Dim 選択new As Boolean
    End Structure

    Private mCell幅 As Int32
    Private mCell高 As Int32
    Private mCell数ヨコ As Int32
    Private mCell数タテ As Int32
    Private mCell間タテヨコ As Int32
    ''' <summary>
    ''' Holds one element until セルリスト作成と初期化 runs ReDim with one element per grid position.
    ''' </summary>
    Private mセル配列(0) As セル配列要素
    Private mセル配列MAX As Int32 = 0
    ''' <summary>
    ''' Last in-use index, which is min(r使用個数_1_to_max, cell count) - 1. Every selection loop and
    ''' every bounds check stops here rather than at mセル配列MAX.
    ''' </summary>
    Private mセル使用MAX As Int32 = 0

    ''' <summary>
    ''' Colors are Win32 COLORREF values (0x00BBGGRR) passed to CreateSolidBrush, so the defaults
    ''' are white background, red selection and black frame.
    ''' </summary>
    Private mリスト背景色 As Int32 = 16777215
    Private m選択色 As Int32 = 255
    Private m図形外縁枠色 As Int32 = 0
    Private m図形外縁枠幅 As Int32 = 1
    Private WithEvents 団団 As PictureBox

    Public Event 選択インデックスが変わりました(rIndex As Int32)
    ''' <summary>
    ''' The handler sets wIsOK and returns a region handle shaped for a cell of the given size.
    ''' aaCardDraw deletes that region after drawing. The last ByRef Boolean is stored as the cell's
    ''' 選択old.
    ''' </summary>
    Public Event カードデーターをください(ByRef wIsOK As Boolean,
                                           rカード型IDX As Int32, rセル幅 As Int32, rセル高 As Int32,
                                     ByRef wカードRGN_呼び出し元で削除する As Int32,
                                     ByRef wカードを使用している As Boolean)

    ''' <summary>
    ''' Created only in aa色の設定ダイアログShow. The handlers below return early while it is Nothing.
    ''' </summary>
    Private WithEvents 色設定Dlg As 四frmDlgカード選択ColorSet = Nothing
    Public Event カラーが変更されました(rIndex As Int32, rColor As Int32)
    Public Event カラーをすべて元に戻しなさい(rColor1stt As Int32, rColor2stt As Int32, rColor3stt As Int32, ByRef wリスト背景色 As Integer, ByRef w選択色 As Integer, ByRef w図形外縁枠色 As Integer)
    Public Event カラーを規定値にリセットしなさい(ByRef wリスト背景色 As Integer, ByRef w選択色 As Integer, ByRef w図形外縁枠色 As Integer)
    Public Event メニューのEnabledデーターをください(ByRef w元に戻す As Boolean, ByRef w規定値にリセット As Boolean, rColor1stt As Int32, rColor2stt As Int32, rColor3stt As Int32)

    Friend Function セルリスト作成と初期化(
                        rParent As Windows.Forms.Control, rBorderStyle_Value As BorderStyle,
                        rタテtrueヨコfalse As Boolean, rCell数ヨコ As Int32, rCell数タテ As Int32, r使用個数_1_to_max As Int32, r図形外縁枠幅 As Int32,
                        rCell幅 As Int32, rCell高 As Int32, rCell間タテヨコ As Int32, rMouseChkInSide_0_to_03 As Single,
                        rリスト背景色 As Int32, r選択色 As Int32, r図形外縁枠色 As Int32,
                        r団団Left As Int32, r団団Top As Int32, ByRef w団団Width As Int32, ByRef w団団Height As Int32) As Boolean

        ' Half the gap is the inset applied to each cell. With a gap of 6, each cell gets 3, and
        ' an odd gap loses its remainder.
        Dim H_V_間隔 As Int32 = rCell間タテヨコ \ 2
        ' Any value outside these ranges rejects the whole layout and leaves the earlier state
        ' untouched. For example, a cell width of 20 with a gap of 14 gives H_V_間隔 = 7, which
        ' exceeds 20 \ 3 = 6.
        If rCell数ヨコ < 1 Or rCell数ヨコ > 100 Or rCell数タテ < 1 Or rCell数タテ > 100 Or
            r使用個数_1_to_max < 1 Or r使用個数_1_to_max > 1000 Or
            r図形外縁枠幅 < 0 Or r図形外縁枠幅 > c図形外縁枠幅 Or
            rCell幅 < 20 Or rCell幅 > 200 Or rCell高 < 20 Or rCell高 > 200 Or
            H_V_間隔 < 0 Or H_V_間隔 > rCell幅 \ 3 Or H_V_間隔 > rCell高 \ 3 Then
            五basCOMgame.ⅩMsgBox_OK_情報("五clsCellListBox.SetAllSize() サイズ設定でエラーが発生")
            Return False
        End If

        mCell数ヨコ = rCell数ヨコ
        mCell数タテ = rCell数タテ
        mCell幅 = rCell幅
        mCell高 = rCell高
        mCell間タテヨコ = rCell間タテヨコ
        ' For 5 columns by 4 rows the last index is 19. Positions beyond the in-use count exist
        ' but are never drawn or hit-tested.
        mセル配列MAX = rCell数ヨコ * rCell数タテ - 1
        ReDim mセル配列(mセル配列MAX)

        m図形外縁枠幅 = Math.Max(0, Math.Min(c図形外縁枠幅, r図形外縁枠幅))

        ' The hit margin is clamped to 0 to 0.3 of the cell size. With a 60-pixel cell and 0.2,
        ' each side of the hit area shrinks by 12 pixels.
        Dim Yohaba As Single = CType(Math.Max(0.0, Math.Min(rMouseChkInSide_0_to_03, 0.3)), Single)
        Dim chkX幅 As Int32 = CInt(Yohaba * mCell幅)
        Dim chkY高 As Int32 = CInt(Yohaba * mCell高)
        Dim index As Int32, i As Int32, j As Int32

        For index = 0 To mセル配列MAX

            ' When True, cells are numbered down the columns; otherwise across the rows. With 4
            ' rows, index 6 is column 1, row 2. With 5 columns, index 6 is row 1, column 1.
            If rタテtrueヨコfalse Then
                j = index \ mCell数タテ
                i = index - mCell数タテ * j
            Else
                i = index \ mCell数ヨコ
                j = index - mCell数ヨコ * i
            End If

            With mセル配列(index)
                With .セル
                    .X = j * mCell幅
                    .Y = i * mCell高
                    .Width = mCell幅
                    .Height = mCell高

                    ' Offset moves the cell by h, and Inflate(-h) moves it by h again and narrows
                    ' it by 2h. For a width of 60, h = 3 and column 0, the cell spans x 6 to 60.
                    .Offset(H_V_間隔, H_V_間隔)
                    .Inflate(-H_V_間隔, -H_V_間隔)
                End With
                With .MouseChk領域
                    .Location = mセル配列(index).セル.Location
                    .Size = mセル配列(index).セル.Size

                    ' The hit area is shrunk on both sides. Clicks near a cell edge or in the gap
                    ' therefore match no cell.
                    .Inflate(-chkX幅, -chkY高)
                End With
                ' Index 0 is always in use because r使用個数_1_to_max is at least 1, so mセル使用MAX is at
                ' least 0 after initialisation.
                .使用中 = (index < r使用個数_1_to_max)
                If .使用中 Then mセル使用MAX = index
                .選択old = False
                .選択new = False
            End With
        Next index

        ' In both numbering orders the last index is the bottom-right cell. Its Right edge plus 2h
        ' gives the image size: 5 columns of 60 with h = 3 give 306.
        With mセル配列(mセル配列MAX)
            w団団Width = .セル.Right + H_V_間隔 + H_V_間隔
            w団団Height = .セル.Bottom + H_V_間隔 + H_V_間隔
        End With

        団団 = New PictureBox
        With 団団
            .Parent = rParent
            .BorderStyle = rBorderStyle_Value
            .Left = r団団Left
            .Top = r団団Top
            .Visible = True

            ' The border thickness is taken from the width difference and added to both
            ' dimensions, so the client area can hold the whole image.
            Dim n As Int32 = Math.Max(0, Math.Min(c図形外縁枠幅, .Width - .ClientSize.Width))

            ' Both drawing methods paint into 団団.Image, so the image has to be set up here at the
            ' computed size.
            gggbol = ⅩImage_新規作成_再作成(.Image, w団団Width, w団団Height)
            .SetBounds(.Left, .Top, w団団Width + n, w団団Height + n, BoundsSpecified.All)
        End With

        ' All three colors pass through ColorsSET, where negative values keep the current colors.
        gggbol = ColorsSET(rリスト背景色, r選択色, r図形外縁枠色)

        Return True
    End Function

    ''' <summary>
    ''' Returns False without showing anything once the application is closing. ShowDialog blocks
    ''' while the dialog's events are handled by the handlers below, and the dialog is disposed
    ''' after it closes.
    ''' </summary>
    Friend Function aa色の設定ダイアログShow(rOwner As windows.Forms.Form) As Boolean
        If gmアプリ終了する Then Return False
        Me.色設定Dlg = New 四frmDlgカード選択ColorSet
        With 色設定Dlg
            .Owner = rOwner
            .ShowDialog()
            .Dispose()
        End With
        aa色の設定ダイアログShow = True

    End Function

    Friend Function ColorsSET(rリスト背景色 As Int32, r選択色 As Int32, r図形外縁枠色 As Int32) As Boolean
        ' A negative argument leaves that color unchanged. 色設定Dlg_カラーが変更されました relies on this to
        ' update a single color.
        If rリスト背景色 >= 0 Then mリスト背景色 = Ⅹ色の値の検査修正値(rリスト背景色)
        If r選択色 >= 0 Then m選択色 = Ⅹ色の値の検査修正値(r選択色)
        If r図形外縁枠色 >= 0 Then m図形外縁枠色 = Ⅹ色の値の検査修正値(r図形外縁枠色)
        Return True
    End Function

    Friend Function ColorsGET(ByRef wリスト背景色 As Int32, ByRef w選択色 As Int32, ByRef w図形外縁枠色 As Int32) As Boolean
        wリスト背景色 = mリスト背景色
        w選択色 = m選択色
        w図形外縁枠色 = m図形外縁枠色
        Return True
    End Function

    ''' <summary>
    ''' Only in-use cells are tested, in index order, and the first hit wins. Returns -1 when the
    ''' point is in no hit area. The 選択new flag is toggled only when asked.
    ''' </summary>
    Friend Function MouseClick_ret_Index_0_to_usingmax(e As System.Windows.Forms.MouseEventArgs,
                                                        選択newを反転する As Boolean) As Int32
        Dim x As Int32 = e.X
        Dim y As Int32 = e.Y

        For i As Int32 = 0 To mセル使用MAX
            With mセル配列(i)
                If .MouseChk領域.Contains(x, y) Then
                    If 選択newを反転する Then gggbol = セルの選択new状態反転(i)
                    Return i
                End If
            End With
        Next i
        Return -1
    End Function

    ''' <summary>
    ''' Moves the region so its bounding box is centred on the cell. OffsetRgn shifts relative to
    ''' the current position, so this only centres correctly when the region's box starts at 0,0.
    ''' Example: a region 40 wide and a cell 54 wide at Left 6 give offX = -14, so the shift is 6 +
    ''' 7 = 13, and the shape spans 13 to 53.
    ''' </summary>
    Friend Function RgnOffSet_Indexセルの中心に(ByRef rgn As Int32, Index As Int32) As Boolean
        Dim R1 As RECT
        gggint = GetRgnBox(rgn, R1)
        Dim offX As Int32, offY As Int32
        With mセル配列(Index).セル
            offX = ⅩRect幅(R1) - .Width
            offY = ⅩRect高(R1) - .Height

            If offX <> 0 Then
                offX = .Left - offX \ 2
            Else
                offX = .Left
            End If
            If offY <> 0 Then
                offY = .Top - offY \ 2
            Else
                offY = .Top
            End If

            gggint = OffsetRgn(rgn, offX, offY)
        End With
    End Function

    ''' <summary>
    ''' Returns False for a zero region. Otherwise it fills the region with the color for the chosen
    ''' flag, then frames it using m図形外縁枠幅 for both the horizontal and vertical thickness.
    ''' </summary>
    Friend Function DrawRgn(img As Image, rgn As Int32, rカード型IDX As Int32, rNew選択使用 As Boolean) As Boolean
        If rgn = 0 Then Return False

        Dim 選択old As Boolean, 選択new As Boolean
        gggbol = セルの選択newold状態GET(rカード型IDX, 選択old, 選択new)

        ' The selection color is used if the chosen flag (選択new when rNew選択使用, otherwise 選択old) is
        ' set; if not, the background color is used.
        Dim 色 As Int32 = CType(IIf(CType(IIf(rNew選択使用, 選択new, 選択old), Boolean), m選択色, mリスト背景色), Int32)
        Dim gr As Graphics = Graphics.FromImage(img)
        Dim hDC, hBRUSH As Int32
        If gr IsNot Nothing Then
            hDC = GetDC(img)
            If hDC Then
                hBRUSH = CreateSolidBrush(色)       'ブラシ

                If hBRUSH Then
                    gggint = FillRgn(hDC, rgn, hBRUSH)
                    gggint = DeleteObject(hBRUSH)

                    ' The frame is drawn after the fill so the border lies on top of it. Each
                    ' brush is deleted right after its single use.
                    hBRUSH = CreateSolidBrush(m図形外縁枠色)       'ブラシ
                    If hBRUSH Then
                        gggint = FrameRgn(hDC,
                                           rgn, hBRUSH,
                                           m図形外縁枠幅, m図形外縁枠幅)
                        gggint = DeleteObject(hBRUSH)
                    End If
                End If

                ReleaseDC(0, hDC)
            End If
            gr.Dispose()
        End If

        Return True
    End Function

    ''' <summary>
    ''' Cells 0 to mアプリ型_max form the application group, and the rest form the user group. A group
    ''' with no cells stays "all selected". The loop exits early once both groups have an unselected
    ''' cell and some cell is selected, because no output can change after that.
    ''' </summary>
    Friend Function すべての選択状態チェック(mアプリ型_max As Int32, ByRef wアプリはすべて選択 As Boolean, ByRef wユーザーはすべて選択 As Boolean, ByRef wいずれかが選択 As Boolean) As Boolean
        wアプリはすべて選択 = True
        wユーザーはすべて選択 = True
        wいずれかが選択 = False

        For i As Int32 = 0 To mセル使用MAX
            With mセル配列(i)
                If .選択new Then
                    wいずれかが選択 = True
                Else
                    If i <= mアプリ型_max Then
                        wアプリはすべて選択 = False
                    Else
                        wユーザーはすべて選択 = False
                    End If
                End If
                If Not wアプリはすべて選択 And Not wユーザーはすべて選択 And wいずれかが選択 Then Return True
            End With
        Next i
        Return True
    End Function

    ''' <summary>
    ''' True as soon as any in-use cell's 選択new differs from its 選択old.
    ''' </summary>
    Friend Function 選択状態は変更されている() As Boolean
        For i As Int32 = 0 To mセル使用MAX
            With mセル配列(i)
                If .選択new <> .選択old Then Return True
            End With
        Next i
        Return False
    End Function

    Friend Function 選択カード型の総数() As Int32
        Dim sum As Int32 = 0
        For i As Int32 = 0 To mセル使用MAX
            With mセル配列(i)
                If .選択new Then sum += 1
            End With
        Next i
        Return sum
    End Function

    ''' <summary>
    ''' All cells share one size, so cell 0 stands for all of them. A width below 1 means
    ''' initialisation has not run, and the outputs are then left untouched.
    ''' </summary>
    Friend Function セルのサイズ(ByRef wWD As Int32, ByRef wHT As Int32) As Boolean
        With mセル配列(0).セル
            If .Width < 1 Then
                セルのサイズ = False

            Else
                wWD = .Width
                wHT = .Height

                セルのサイズ = True
            End If
        End With

    End Function

    Friend Function セルの選択new状態GETALL(ByRef w選択newall() As Boolean) As Boolean
        ' The output array is resized to exactly the in-use cell count.
        ReDim w選択newall(mセル使用MAX)
        For i As Int32 = 0 To mセル使用MAX
            w選択newall(i) = mセル配列(i).選択new
        Next i
        Return True
    End Function

    ''' <summary>
    ''' Sets both flags for every in-use cell and selects only OnlyOne. Passing an out-of-range
    ''' index such as -1 clears every cell.
    ''' </summary>
    Friend Function セルの選択newold状態SET_AllOFF_OnlyOneSelectIF(OnlyOne As Int32) As Boolean
        Dim b As Boolean
        For i As Int32 = 0 To mセル使用MAX
            b = (i = OnlyOne)
            With mセル配列(i)
                .選択old = b
                .選択new = b
            End With
        Next i
        Return True
    End Function

    Friend Function セルの選択newold状態GET(Index As Int32, ByRef w選択old As Boolean, ByRef w選択new As Boolean) As Boolean
        If Index < 0 Or Index > mセル使用MAX Then Return False
        With mセル配列(Index)
            w選択old = .選択old
            w選択new = .選択new
        End With
        Return True
    End Function

    ''' <summary>
    ''' Mode 1 copies 選択old into 選択new; any other value copies 選択new into 選択old. When SetAll is
    ''' True, Index is ignored and every in-use cell is copied.
    ''' </summary>
    Friend Function セルの選択状態COPY_OldToNew1_NewToOld2(Index As Int32, SetAll As boolean, old_to_new_1__new_to_old_2 As int32) As Boolean
        If Not SetAll And (Index < 0 Or Index > mセル使用MAX) Then Return False

        Dim i As Int32, ｆ As Int32, ｔ As Int32
        If SetAll Then
            ｆ = 0
            ｔ = mセル使用MAX
        Else
            ｆ = Index
            ｔ = Index
        End If
        For i = ｆ To ｔ
            With mセル配列(i)
                If old_to_new_1__new_to_old_2 = 1 Then
                    .選択new = .選択old
                Else
                    .選択old = .選択new
                End If
            End With
        Next i
        Return True
    End Function

    Friend Function セルの選択new状態反転(Index As Int32) As Boolean
        If Index < 0 Or Index > mセル使用MAX Then Return False
        With mセル配列(Index)
            .選択new = Not .選択new
        End With
        Return True
    End Function

    Friend Function セルの選択new状態SET(Index As Int32, 選択val As Boolean) As Boolean
        If Index < 0 Or Index > mセル使用MAX Then Return False
        mセル配列(Index).選択new = 選択val
        Return True
    End Function

    Friend Function セルの選択old状態SET(Index As Int32, 選択val As Boolean) As Boolean
        If Index < 0 Or Index > mセル使用MAX Then Return False
        mセル配列(Index).選択old = 選択val
        Return True
    End Function

    Friend Function セル使用MAX() As Int32
        Return mセル使用MAX
    End Function

    Friend Sub Refresh()
        団団.Refresh()
    End Sub

    ''' <summary>
    ''' The clicked cell is toggled and redrawn from its 選択new flag. The event is raised even for
    ''' -1, which means the click hit no cell.
    ''' </summary>
    Private Sub 団団_MouseClick(sender As Object, e As MouseEventArgs) Handles 団団.MouseClick
        Dim ret As Int32 = MouseClick_ret_Index_0_to_usingmax(e, True)

        If ret >= 0 Then gggbol = aaCardDraw(ret, True, True)
        RaiseEvent 選択インデックスが変わりました(ret)

    End Sub

    ''' <summary>
    ''' Clears the whole image to the background color, draws every in-use cell without refreshing,
    ''' then refreshes once.
    ''' </summary>
    Friend Function aaCardDrawAll(rNew選択使用 As Boolean) As Boolean

        Dim cTop As Int32, cSelc As Int32, cLine As Int32
        gggbol = ColorsGET(cTop, cSelc, cLine)
        gggbol = ⅩImageFillRect(団団.Image, cTop, 0, 0, 団団.Image.Width, 団団.Image.Height, False)

        For index As Int32 = 0 To セル使用MAX()
            gggbol = aaCardDraw(index, rNew選択使用, False)
        Next index

        団団.Refresh()

        Return True
    End Function

    ''' <summary>
    ''' Fetches the cell size, asks the owner for a region, centres it, stores the owner's flag as
    ''' 選択old, draws, and deletes the region. Fails before initialisation, or when the owner does
    ''' not answer.
    ''' </summary>
    Friend Function aaCardDraw(rカード型IDX As Int32, rNew選択使用 As Boolean, Do_pctカードリスト_Refresh As Boolean) As Boolean

        Dim CardRgn As Int32 = 0
        Dim 選択old As Boolean = False
        Dim セル幅 As Int32, セル高 As Int32

        If Not セルのサイズ(セル幅, セル高) Then Return False

        Dim IsOk As Boolean = False
        RaiseEvent カードデーターをください(IsOk, rカード型IDX, セル幅, セル高, CardRgn, 選択old)
        If Not IsOk Then Return False

        If CardRgn = 0 Then Return False

        gggbol = RgnOffSet_Indexセルの中心に(CardRgn, rカード型IDX)
        gggbol = セルの選択old状態SET(rカード型IDX, 選択old)
        gggbol = DrawRgn(団団.Image, CardRgn, rカード型IDX, rNew選択使用)

        DeleteObject(CardRgn)
        CardRgn = 0

        ' When drawing from 選択old, 選択new is copied from it so both flags match what was drawn.
        If Not rNew選択使用 Then
            gggint = セルの選択状態COPY_OldToNew1_NewToOld2(rカード型IDX, False, 1)
        End If

        If Do_pctカードリスト_Refresh Then 団団.Refresh()

        Return True

    End Function

    '*************************************************************************************************
    '************************* ｛カード選択ColorSet｝用 Sub & Func ************************************
    '*************************************************************************************************

    Private Sub 色設定Dlg_ウインドウの初期化データーをください(ByRef wIsOK As Boolean, ByRef wMe_gmDlgID As Int32, ByRef wダイアログテキスト As String, ByRef wColor1 As Int32, ByRef wColor2 As Int32, ByRef wColor3 As Int32) Handles 色設定Dlg.ウインドウの初期化データーをください
        If 色設定Dlg Is Nothing Then Return
        wIsOK = True
        wMe_gmDlgID = 5566
        wダイアログテキスト = 色設定Dlg.Text
        ' The three colors are handed over in the order background, selection, frame;
        ' 色設定Dlg_カラーの現在値をください uses the same order for indexes 1 to 3.
        gggbol = ColorsGET(wColor1, wColor2, wColor3)
    End Sub

    Private Sub 色設定Dlg_カラーが変更されました(rIndex As Int32, rColor As Int32) Handles 色設定Dlg.カラーが変更されました
        If 色設定Dlg Is Nothing Then Return
        RaiseEvent カラーが変更されました(rIndex, rColor)

        ' Only the changed color is set. rIndex = 2 gives ColorsSET(-1, rColor, -1), which keeps
        ' the other two colors.
        gggbol = ColorsSET(CType(IIf(rIndex = 1, rColor, -1), Int32),
                      CType(IIf(rIndex = 2, rColor, -1), Int32),
                      CType(IIf(rIndex = 3, rColor, -1), Int32))
        gggbol = aaCardDrawAll(True)

    End Sub

    Private Sub 色設定Dlg_カラーの現在値をください(rIndex_1_2_3 As Int32, ByRef wColor As Int32) Handles 色設定Dlg.カラーの現在値をください
        Dim cTop As Int32, cSelc As Int32, cLine As Int32
        gggbol = ColorsGET(cTop, cSelc, cLine)
        Select Case rIndex_1_2_3
            Case 1
                wColor = cTop
            Case 2
                wColor = cSelc
            Case 3
                wColor = cLine
            ' Any index outside 1 to 3 returns -1.
            Case Else : wColor = -1
        End Select
    End Sub
    Private Sub 色設定Dlg_カラーをすべて元に戻しなさい(rColor1stt As Int32, rColor2stt As Int32, rColor3stt As Int32) Handles 色設定Dlg.カラーをすべて元に戻しなさい
        If 色設定Dlg Is Nothing Then Return

        ' These locals start at 0, so if no handler assigns them, all three colors are set to 0
        ' rather than kept.
        Dim cTop As Int32, cSelc As Int32, cLine As Int32

        RaiseEvent カラーをすべて元に戻しなさい(rColor1stt, rColor2stt, rColor3stt,
                                                cTop, cSelc, cLine)

        gggbol = ColorsSET(cTop, cSelc, cLine)
        gggbol = aaCardDrawAll(True)

    End Sub

    Private Sub 色設定Dlg_カラーを規定値にリセットしなさい() Handles 色設定Dlg.カラーを規定値にリセットしなさい
        If 色設定Dlg Is Nothing Then Return
        Dim cTop As Int32, cSelc As Int32, cLine As Int32
        RaiseEvent カラーを規定値にリセットしなさい(cTop, cSelc, cLine)

        gggbol = ColorsSET(cTop, cSelc, cLine)
        gggbol = aaCardDrawAll(True)
    End Sub

    Private Sub 色設定Dlg_メニューのEnabledデーターをください(ByRef w元に戻す As Boolean, ByRef w規定値にリセット As Boolean,
                                                         rColor1stt As Int32, rColor2stt As Int32, rColor3stt As Int32) Handles 色設定Dlg.メニューのEnabledデーターをください
        If 色設定Dlg Is Nothing Then Return
        ' The menu-enabled flags are decided entirely by the owner's handler and passed back to
        ' the dialog through the ByRef arguments.
        RaiseEvent メニューのEnabledデーターをください(w元に戻す, w規定値にリセット, rColor1stt, rColor2stt, rColor3stt)
    End Sub

End Class
