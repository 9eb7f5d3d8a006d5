' Turns a picture-box file list into a drag-and-drop reorderable list and reports clicks,
' double-clicks and right-clicks on its items. The MouseDown handler notes whether a left press
' landed on the current item. The first qualifying MouseMove copies that item's pixels into a
' separate drag box and shows it, and later moves slide the box. MouseUp treats a short press as a
' click that selects the item under the pointer. After a drag, it shifts names and item images
' between the start and drop slots, then replays a press and release to select the dropped item.
' One gesture filter with per-instance static state judges every event, and aaStartSet must run
' first to supply the list geometry.
Option Explicit On

Friend Class 五clsPctFilesListDRAG
    '外部から設定
    Public m最初のリスト選択時のファイルラベルの特別な背景色 As Integer = -1
    '------------------------------------------
    '主にドラッグ処理に使用するマウスイベントの処理
    Dim mDblClick As Boolean
    ''' <summary>
    ''' One-shot drag trigger: true only after a left press inside the current item's rect, and
    ''' consumed by the first qualifying move.
    ''' </summary>
    Dim mMoseDownInCurBox As Boolean
    ''' <summary>
    ''' Pointer offset inside the drag box (with OldY), captured when the drag starts so the box
    ''' keeps its grip point while following the mouse.
    ''' </summary>
    Dim OldX As Integer
    ''' <summary>
    ''' Drag source and drop slot use 1-based list indices, with 0 meaning none.
    ''' </summary>
    Dim mFileDragStartID As Integer
    Dim mFileDragDropID As Integer
    Dim OldY As Integer
    Dim cListColX, cListMax, cListItemWDHT As Integer
    Dim cFrameDrawDo As Boolean
    Dim c最初のリストも移動できる As Boolean
    Dim cファイル名配列を使用する As Boolean
    Dim cアイコンリストモード As Boolean
    ''' <summary>
    ''' Added to item rect coordinates only when the drag box is first placed; later moves keep the
    ''' box in step through OldX/OldY.
    ''' </summary>
    Dim mPct座標ズレX As Integer = 0
    Dim mPct座標ズレY As Integer = 0
    ''' <summary>
    ''' Copies the caller's geometry and options into the fields the other handlers read; it always
    ''' returns True.
    ''' </summary>
    Friend Function aaStartSet(ByRef rアイコンリストモード As Boolean, ByRef rListMax As Integer,
                          ByRef rListColX As Integer, ByRef rListItemWDHT As Integer, ByRef rFrameDrawDo As Boolean, ByRef rファイル名配列を使用する As Boolean, ByRef r最初のリストも移動できる As Boolean, ByVal rPct座標ズレX As Integer, ByVal rPct座標ズレY As Integer) As Boolean

        aaStartSet = False
        cアイコンリストモード = rアイコンリストモード
        cListMax = rListMax
        cListColX = rListColX
        cListItemWDHT = rListItemWDHT
        cFrameDrawDo = rFrameDrawDo
        cファイル名配列を使用する = rファイル名配列を使用する
        c最初のリストも移動できる = r最初のリストも移動できる
        mPct座標ズレX = rPct座標ズレX
        mPct座標ズレY = rPct座標ズレY
        aaStartSet = True
    End Function
    Friend Sub pctList_DblClick()
        mDblClick = True
    End Sub
    Friend Sub pctList_MouseDown(ByRef MouseButtonsButton As Integer,
                          ByRef X As Integer, ByRef Y As Integer, ByRef mFileRects() As RECT, ByRef rwCurList As Integer)
        'デフォルトの動作
        mDblClick = False
        ' Code 1300 records the press point and button in the gesture filter so the later move and
        ' up calls can be measured against it; the result is not used here.
        gggint = zzⅩマウスイベント検査2022(gcoMsDown_gcoMsMove_gcoMsUp:=1300, MouseButtonsButton:=MouseButtonsButton, X:=X, Y:=Y,
                          MoveShiftX:=1, MoveShiftY:=1, UpShiftX:=6, UpShiftY:=6)
        ' rwCurList must be a valid index into mFileRects, because its rect is read
        ' unconditionally.
        mMoseDownInCurBox = (MouseButtonsButton = MouseButtons.Left) And ⅩRect内にXY座標がある(X, Y, mFileRects(rwCurList))
        mFileDragStartID = 0
        mFileDragDropID = 0
    End Sub
    Friend Sub pctList_MouseMove(ByRef MouseButtonsButton As Integer, ByRef X As Integer, ByRef Y As Integer,
              ByRef pctList As PictureBox, ByRef pctDrag As PictureBox, ByRef mFileRects() As RECT,
              ByRef rwCurList As Integer)

        ' A button value of 0 means a hover move with nothing held, so there is no drag to start
        ' or continue.
        If MouseButtonsButton = 0 Then
            Exit Sub
        End If

        Dim idx As Integer
        'デフォルトの動作
        Dim Ⅹマウスイベント検査2022 = zzⅩマウスイベント検査2022(gcoMsDown_gcoMsMove_gcoMsUp:=1310, MouseButtonsButton:=MouseButtonsButton, X:=X, Y:=Y,
                          MoveShiftX:=1, MoveShiftY:=1, UpShiftX:=6, UpShiftY:=6)
        If Not Ⅹマウスイベント検査2022 Then
            Exit Sub
        End If
        If pctDrag Is Nothing Then
            Exit Sub
        End If
        ' Drag start: mMoseDownInCurBox is cleared at once, so each press starts at most one drag.
        If Not pctDrag.Visible Then
            If mMoseDownInCurBox Then
                mMoseDownInCurBox = False
                idx = rwCurList
                ' Item 1 stays pinned unless the option allowing it to move was set.
                If (idx > 1) Or c最初のリストも移動できる Then
                    Dim wSize As Integer
                    ' Icon mode example with cListItemWDHT = 64: a 74x74 box placed 6 px above the
                    ' item, with a 66x66 area taken from one pixel above-left of the item and
                    ' pasted at 4,4. The uncovered edges keep the fill colour.
                    If cアイコンリストモード Then
                        wSize = cListItemWDHT + 10
                        pctDrag.SetBounds(mPct座標ズレX + mFileRects(idx).lll, mPct座標ズレY + mFileRects(idx).ttt - 6, wSize, wSize)
                        gggbol = ⅩImage_サイズチェック_異なれば再作成_色で色りつぶす(pctDrag.Image, wSize, wSize, &HFF0060)
                        gggbol = ⅩImage_Image_Copy(pctDrag.Image, pctList.Image, 4, 4, cListItemWDHT + 2, cListItemWDHT + 2,
                            mFileRects(idx).lll - 1, mFileRects(idx).ttt - 1, -1, -1)
                    Else
                        ' List mode with cListItemWDHT = 64: a 75x75 box placed 5 px up and left
                        ' of the item, with the 65x65 item pasted at 5,5, leaving a 5 px
                        ' fill-coloured border.
                        wSize = cListItemWDHT + 11
                        pctDrag.SetBounds(mPct座標ズレX + (mFileRects(idx).lll - 5), mPct座標ズレY + (mFileRects(idx).ttt - 5), wSize, wSize)
                        gggbol = ⅩImage_サイズチェック_異なれば再作成_色で色りつぶす(pctDrag.Image, wSize, wSize, &HFF0060)
                        gggbol = ⅩImage_Image_Copy(pctDrag.Image, pctList.Image, 5, 5, cListItemWDHT + 1, cListItemWDHT + 1,
                                      mFileRects(idx).lll, mFileRects(idx).ttt, -1, -1)
                    End If
                    pctDrag.Visible = True
                    OldX = X - pctDrag.Left
                    OldY = Y - pctDrag.Top
                    pctDrag.Refresh()
                    pctDrag.BringToFront()
                    pctDrag.Cursor = Cursors.SizeAll

                    ' MouseUp's drop path needs this index to know which slot the dragged name
                    ' came from.
                    mFileDragStartID = idx
                    qqqqq("  pctDrag.Visible = True")
                    Exit Sub
                End If
            End If
            Exit Sub
        End If
        ' Only the location changes; the zero width and height are ignored because only X and Y
        ' are specified.
        pctDrag.SetBounds(X - OldX, Y - OldY, 0, 0, BoundsSpecified.X Or BoundsSpecified.Y)
    End Sub
    Friend Sub pctList_MouseUp(ByRef wRetIndexマウスポイント As Integer, ByRef MouseButtonsButton As Integer, ByRef X As Integer, ByRef Y As Integer,
             ByRef pctList As PictureBox, ByRef pctDrag As PictureBox, ByRef wakuClick As 五clsWakuwaku, ByRef mFileRects() As RECT, ByRef rwCurList As Integer, ByRef rwファイル名配列() As String,
                ByRef wBmp変更済み As Boolean,
                Optional ByRef rwCurUseIDX As Integer = 0, Optional ByRef wakuCurUse As 五clsWakuwaku = Nothing,
             Optional ByRef wMouseRightButtonUp As Boolean = False, Optional ByRef wDblClickAfterUp As Boolean = False, Optional ByRef wCurListChanged As Boolean = False,
             Optional ByRef wDragMoveDone As Boolean = False,
             Optional ByRef wシフトstt As Integer = 0, Optional ByRef wシフトstp As Integer = 0, Optional ByRef wシフトstepnum As Integer = 0,
             Optional ByRef LabelFileName As Label = Nothing, Optional ByRef 現在の選択が先頭リストインデックスでもTrueを返す As Boolean = False)
        Dim rb As Boolean = True
        Dim idx, i, wSize As Integer
        Dim mRc As RECT
        Dim filename As String = ""

        wMouseRightButtonUp = False
        wDblClickAfterUp = False
        wCurListChanged = False
        wDragMoveDone = False
        wRetIndexマウスポイント = 0
        'MouseUp で DblClick するので reset
        Dim Ⅹマウスイベント検査2022 As Boolean = mDblClick Or zzⅩマウスイベント検査2022(gcoMsDown_gcoMsMove_gcoMsUp:=1320, MouseButtonsButton:=MouseButtonsButton, X:=X, Y:=Y,
                          MoveShiftX:=6, MoveShiftY:=6, UpShiftX:=6, UpShiftY:=6)
        If Ⅹマウスイベント検査2022 = True Then
            'デフォルトの動作
            With mFileRects
                ' Click path: the first rect containing the point wins. An empty name slot still
                ' reports its index but selects nothing and leaves filename empty.
                idx = 1
                Do While idx <= cListMax
                    If ⅩRect内にXY座標がある(X, Y, mFileRects(idx)) Then
                        wRetIndexマウスポイント = idx
                        If rwファイル名配列(idx) = "" Then
                            Exit Do
                        End If

                        gggint = CopyRect(mRc, mFileRects(idx))
                        wSize = ⅩRect幅(mRc) + 11
                        If wakuClick IsNot Nothing Then
                            ' The click frame is drawn 5 px outside the item, with size equal to
                            ' the item width plus 11; its top is offset by pctList.Top.
                            gggbol = wakuClick.aa_位置サイズ_Set(mRc.lll - 5, pctList.Top + mRc.ttt - 5, wSize, wSize, 0)
                        End If
                        wCurListChanged = (rwCurList <> idx)

                        rwCurList = idx
                        filename = rwファイル名配列(idx)

                        Exit Do
                    End If
                    idx = idx + 1
                Loop
            End With
        ElseIf pctDrag.Visible Then
            'デフォルトの動作
            With mFileRects
                idx = 1
                Do While idx <= cListMax
                    If ⅩRect内にXY座標がある(X, Y, mFileRects(idx)) Then
                        wRetIndexマウスポイント = idx
                        ' Drag path: the drop target must be movable and hold a name, otherwise
                        ' the loop stops at the hit rect and nothing moves.
                        If (idx > 1 Or c最初のリストも移動できる) And rwファイル名配列(idx) <> "" Then
                            mFileDragDropID = idx

                            'リストスライド.
                            If (mFileDragStartID <> mFileDragDropID) And
                                rwファイル名配列(mFileDragStartID) <> "" And rwファイル名配列(mFileDragDropID) <> "" Then
                                ' The dragged name is saved first because the shift overwrites the
                                ' start slot. Example: dragging from 2 to 5 shifts slots 3..5 up
                                ' into 2..4; dragging from 5 to 2 shifts 4..2 down into 5..3.
                                ' Either way the saved item then fills the drop slot.
                                filename = rwファイル名配列(mFileDragStartID)
                                If mFileDragStartID < mFileDragDropID Then
                                    wシフトstt = mFileDragStartID
                                    wシフトstp = mFileDragDropID - 1
                                    wシフトstepnum = 1
                                Else
                                    wシフトstt = mFileDragStartID
                                    wシフトstp = mFileDragDropID + 1
                                    wシフトstepnum = -1
                                End If
                                gggint = aaファイルリストシフト移動(stt:=wシフトstt, stp:=wシフトstp, stepnum:=wシフトstepnum,
                                                                         pctList:=pctList,
                                                mFileRects:=mFileRects, rwファイル名配列:=rwファイル名配列,
                                                                         rwCurUseIDX:=rwCurUseIDX, wakuCurUse:=wakuCurUse)

                                i = mFileDragDropID
                                rwファイル名配列(i) = filename  'スライドで1つは上書きするから.
                                ' The dragged pixels are read back from 5,5 of the drag image,
                                ' which is where list mode pasted them.
                                gggbol = ⅩImage_Image_Copy(pctList.Image, pctDrag.Image, mFileRects(i).lll, mFileRects(i).ttt, cListItemWDHT + 1, cListItemWDHT + 1,
                                          5, 5, -1, -1)
                                pctList.Refresh()
                                ' rb is always True here, so a completed move always marks the
                                ' bitmap as changed.
                                wBmp変更済み = wBmp変更済み Or rb

                                'pctDrag, pctList, rwCurList は後で設定.
                                mMoseDownInCurBox = False
                                mFileDragStartID = 0
                                mFileDragDropID = 0
                                pctDrag.Visible = False
                                ' Drag state is cleared and the box hidden before the replay, so
                                ' the nested MouseUp takes the click path at the drop slot. It
                                ' then selects that slot, moves the click frame and sets the
                                ' label.
                                gggbol = aaマウスイベントを発生させて現在のリストを設定(idx:=i, pctList:=pctList, pctDrag:=pctDrag, wakuClick:=wakuClick,
                                               mFileRects:=mFileRects, rwCurList:=rwCurList, rwファイル名配列:=rwファイル名配列, wBmp変更済み:=wBmp変更済み,
                                                rwCurUseIDX:=rwCurUseIDX, wakuCurUse:=wakuCurUse, LabelFileName:=LabelFileName)
                                wDragMoveDone = True
                                Exit Do
                            End If
                        End If
                        Exit Do
                    End If
                    idx = idx + 1
                Loop
            End With
        End If

        ' Cleanup runs on every path: click, drop, cancelled drag or a release outside every rect.
        If pctDrag.Visible Then
            pctDrag.Visible = False
        End If
        pctList.Cursor = Cursors.Default
        OldX = 0
        OldY = 0

        If LabelFileName IsNot Nothing Then
            If m最初のリスト選択時のファイルラベルの特別な背景色 >= 0 Then
                LabelFileName.BackColor = ⅩColor構造体_from_色値(IIf(rwCurList = 1, m最初のリスト選択時のファイルラベルの特別な背景色, &HFFFFFF))
            End If
            LabelFileName.Text = filename
        End If
        ' Flags are reported only for an in-range current item, and for item 1 only when the
        ' caller asks. A double-click also needs a name chosen by this release and the pointer
        ' still inside the current item.
        If ((現在の選択が先頭リストインデックスでもTrueを返す Or rwCurList > 1) And rwCurList <= cListMax) Then
            Dim isRC内にXY座標がある As Boolean = ⅩRect内にXY座標がある(X, Y, mFileRects(rwCurList))
            If MouseButtonsButton = MouseButtons.Right Then
                wMouseRightButtonUp = True
            ElseIf filename <> "" And mDblClick And isRC内にXY座標がある Then
                wDblClickAfterUp = True
            End If
        End If
        ' Cleared so the next ordinary release is not read as the end of a double-click.
        mDblClick = False

    End Sub

    ''' <summary>
    ''' Each slot from stt toward stp takes the name and image from its neighbour one step further
    ''' on, so items move toward the start slot. The cur-use index is adjusted to follow its item.
    ''' </summary>
    Friend Function aaファイルリストシフト移動(ByRef stt As Integer, ByRef stp As Integer, ByRef stepnum As Integer,
                                    ByRef pctList As PictureBox,
          ByRef mFileRects() As RECT, ByRef rwファイル名配列() As String, Optional ByRef rwCurUseIDX As Integer = 0,
                                     Optional ByRef wakuCurUse As 五clsWakuwaku = Nothing) As Boolean
        Dim i As Integer
        Dim wCurUseIDX As Integer = rwCurUseIDX  '保存.
        Dim CurUseID As Integer
        Dim wID As Integer
        CurUseID = rwCurUseIDX  '保存.
        ' Example, stt 2, stp 4, step 1: a cur-use of 5 (the drop slot) becomes 4 and a cur-use of
        ' 2 (the dragged item) becomes 5. In both cases the value no longer equals CurUseID, so
        ' the loop leaves it alone.
        If stp + stepnum = rwCurUseIDX Then
            rwCurUseIDX = stp
        ElseIf stt = rwCurUseIDX Then
            rwCurUseIDX = stp + stepnum
        End If

        '実行部:
        For i = stt To stp Step stepnum
            ' Otherwise, a cur-use item inside the range moves one step with its neighbours, for
            ' example 3 becomes 2.
            If i = CurUseID And CurUseID = rwCurUseIDX Then
                rwCurUseIDX = rwCurUseIDX - stepnum  'カレントUSE番号をスライド.
            End If
            wID = i + stepnum
            ' Forward shifts must not read past the array end, and backward shifts must not read
            ' slot 0, which the list never uses.
            If (stepnum > 0 And wID <= UBound(rwファイル名配列)) Or (stepnum < 0 And wID > 0) Then
                rwファイル名配列(i) = rwファイル名配列(wID)
                gggbol = ⅩImage_Image_Copy(pctList.Image, pctList.Image, mFileRects(i).lll, mFileRects(i).ttt, cListItemWDHT, cListItemWDHT,
                                      mFileRects(wID).lll, mFileRects(wID).ttt, -1, -1)
            End If
        Next i

        ' The cur-use frame is repositioned only when its index actually changed.
        If wCurUseIDX <> rwCurUseIDX And wakuCurUse IsNot Nothing Then
            gggint = aaCurUseIDX_セル枠設定(pctList:=pctList, rc:=mFileRects(rwCurUseIDX), wakuCurUse:=wakuCurUse)
        End If


        Return True

    End Function

    ''' <summary>
    ''' Press and release are both replayed 5 px inside the item's top-left corner, so they hit the
    ''' same rect and fall within the 6 px click tolerance. The literal outputs passed in are
    ''' discarded.
    ''' </summary>
    Friend Function aaマウスイベントを発生させて現在のリストを設定(ByRef idx As Integer,
              ByRef pctList As PictureBox, ByRef pctDrag As PictureBox, ByRef wakuClick As 五clsWakuwaku,
              ByRef mFileRects() As RECT, ByRef rwCurList As Integer, ByRef rwファイル名配列() As String, ByRef wBmp変更済み As Boolean,
               Optional ByRef rwCurUseIDX As Integer = 0, Optional ByRef wakuCurUse As 五clsWakuwaku = Nothing,
             Optional ByRef LabelFileName As Label = Nothing) As Boolean

        pctDrag.Visible = False
        Const cDoCur_JustBefore As Integer = MouseButtons.Left
        pctList_MouseDown(cDoCur_JustBefore, X:=mFileRects(idx).lll + 5, Y:=mFileRects(idx).ttt + 5, mFileRects:=mFileRects, rwCurList:=rwCurList)
        pctList_MouseUp(0, MouseButtons.Left, X:=mFileRects(idx).lll + 5, Y:=mFileRects(idx).ttt + 5, pctList:=pctList, pctDrag:=pctDrag,
              wakuClick:=wakuClick,
              mFileRects:=mFileRects, rwCurList:=rwCurList, rwファイル名配列:=rwファイル名配列, wBmp変更済み:=wBmp変更済み,
                            rwCurUseIDX:=rwCurUseIDX, wakuCurUse:=wakuCurUse,
              wMouseRightButtonUp:=False, wDblClickAfterUp:=False, wCurListChanged:=False, LabelFileName:=LabelFileName)
        Return True
    End Function
    Friend Function aaCurUseIDX_セル枠設定(ByRef pctList As PictureBox, ByRef rc As RECT, ByRef wakuCurUse As 五clsWakuwaku) As Boolean
        Dim rb As Boolean = False
        Dim hwSize As Integer = ⅩRect幅(rc)
        Dim Myく As Integer
        Myく = (hwSize \ 16 \ 2) * 2 - 2
        Select Case hwSize
            Case 88, 125, 150
                Myく = Myく + 1
        End Select
        If wakuCurUse IsNot Nothing Then
            ' The frame is a square one pixel larger than the item width and sits at the item's
            ' corner in the parent's coordinates.
            gggbol = wakuCurUse.aa_位置サイズ_Set(rc.lll, pctList.Top + rc.ttt, hwSize + 1, hwSize + 1, 0)
        End If
        Return True
    End Function
    ''' <summary>
    ''' Static locals here are kept per instance, so every list handled by this object shares one
    ''' pending-press record.
    ''' </summary>
    Function zzⅩマウスイベント検査2022(ByRef gcoMsDown_gcoMsMove_gcoMsUp As Integer, ByRef MouseButtonsButton As Integer, ByRef X As Integer, ByRef Y As Integer,
    ByRef MoveShiftX As Integer, ByRef MoveShiftY As Integer, ByRef UpShiftX As Integer, ByRef UpShiftY As Integer,
    Optional ByRef wIsMoveDownToUp As Boolean = False) As Boolean
        Static m_mouse_down_called As Boolean
        Static m_mouse_down_X As Integer
        Static m_mouse_down_Y As Integer
        Static m_Last_pressed_MouseButtonsButton As Integer
        Static m_mouse_move_X As Integer
        Static m_mouse_move_Y As Integer
        Dim rb As Boolean = False

        wIsMoveDownToUp = False
        ' A press is recorded only when none is pending. A second press falls through to the reset
        ' and returns False, so the next press records afresh.
        If gcoMsDown_gcoMsMove_gcoMsUp = 1300 And Not m_mouse_down_called Then
            'Down
            m_mouse_down_called = True
            m_Last_pressed_MouseButtonsButton = MouseButtonsButton
            m_mouse_down_X = X
            m_mouse_down_Y = Y
            m_mouse_move_X = X
            m_mouse_move_Y = Y
            ' A press counts only at non-negative coordinates.
            rb = (X >= 0 And Y >= 0)
            GoTo Exit_Function
        ElseIf m_mouse_down_called And m_Last_pressed_MouseButtonsButton = MouseButtonsButton Then
            If gcoMsDown_gcoMsMove_gcoMsUp = 1310 Then
                ' Movement is measured from the previous move, not from the press, so a slow drag
                ' still passes with a 1 px threshold.
                rb = (Math.Abs(m_mouse_move_X - X) >= MoveShiftX Or Math.Abs(m_mouse_move_Y - Y) >= MoveShiftY)
                m_mouse_move_X = X
                m_mouse_move_Y = Y
                GoTo Exit_Function
            ElseIf gcoMsDown_gcoMsMove_gcoMsUp = 1320 Then
                ' Example with a tolerance of 6: press at (10,10) and release at (15,16) give
                ' differences 5 and 6, so this is a click and rb is True.
                wIsMoveDownToUp = Not ((Math.Abs(m_mouse_down_X - X) <= UpShiftX) And (Math.Abs(m_mouse_down_Y - Y) <= UpShiftY))
                rb = Not wIsMoveDownToUp
            End If
        End If
        'リセット
        m_mouse_down_called = False
        m_Last_pressed_MouseButtonsButton = -1
        m_mouse_down_X = -100000
        m_mouse_down_Y = -100000
        m_mouse_move_X = -100000
        m_mouse_move_Y = -100000
        Return rb

Exit_Function:
        Return rb
    End Function
End Class
