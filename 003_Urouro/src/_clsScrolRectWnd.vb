' Lays out equal-pitch cells in rows across a PictureBox that sits inside a Panel and scrolls
' vertically: a VScrollBar moves the PictureBox's Top. StartSizeSeting fixes the pitch and
' spacing. SetSize derives the column, row and visible-row counts and the PictureBox height from
' the item count, and VscbarSet turns the rows that do not fit into scroll range.
' Event_VscbarChange then maps the bar value to an offset. GetPostXY and HitTest convert between
' 1-based item indexes and content coordinates, so both depend on mCols, mRows and mMax from the
' last SetSize.
Option Explicit On

Public Class 五clsScrolRectWnd

    Const MeIDS As String = "五clsScrolRectWnd"

    ''' <summary>
    ''' A pitch is one cell plus one spacing, so each item is mPichX - mSpaceXY wide; the spacing
    ''' also forms the left and top margin.
    ''' </summary>
    Private mSpaceXY As Integer = 6  'マージン
    Private mPichX As Integer = 36
    Private mPichY As Integer = 36

    'mPichX = 実際の幅 + mSpaceXY
    'mPichY = 実際の高 + mSpaceXY

    Private mSizeY As Integer = 32 'DATAGRID 枠の高


    ''' <summary>
    ''' Item count from the last SetSize. Valid indexes run from 1 to mMax, and 0 makes every index
    ''' lookup fail.
    ''' </summary>
    Private mMax As Integer


    Private mCols As Integer  ' ウインドウの水平方向に現れる数
    Private mRows As Integer    ' backpct客体の水平方向のできるすべての数
    Private mRowsVisible As Integer  ' ウィンドウに垂直方向に現れる数
    Private mPPshowLoadHeight As Integer

    '########################################################################################
    '##
    '## 
    '## PPshow が PPshowBack に表示され、そのスクロールで上下しているものとして
    '##
    '##
    '########################################################################################

    Friend Function PichX() As Integer
        Return mPichX
    End Function

    Friend Function PichY() As Integer
        Return mPichY
    End Function

    Friend Function ItemWD() As Integer
        Return mPichX - mSpaceXY
    End Function

    Friend Function ItemHT() As Integer
        Return mPichY - mSpaceXY
    End Function

    Friend Function SpaceXY() As Integer
        Return mSpaceXY
    End Function

    Friend Function CurColCount() As Integer
        Return mCols
    End Function


    Friend Function ItemRectSizeRetRect(ByRef Index As Integer, ByRef rc As RECT) As Boolean

        Dim mlw As Integer
        Dim mlh As Integer
        Dim mrw As Integer
        Dim mrh As Integer

        If ItemRectSize(Index, mlw, mlh, mrw, mrh) Then
            SetRect(rc, mlw, mlh, mrw, mrh)
            Return True
        End If

        Return False

    End Function

    Friend Function ItemRectSize(ByRef Index As Integer, ByRef lll As Integer, ByRef ttt As Integer, ByRef rrr As Integer, ByRef bbb As Integer) As Boolean

        If GetPostXY(Index, lll, ttt) Then
            rrr = lll + mPichX - mSpaceXY
            bbb = ttt + mPichY - mSpaceXY
            Return True
        End If

        Return False

    End Function

    ''' <summary>
    ''' SizeX, SizeY and SpaceXY are late-bound Objects, and passing SizeX = -1 keeps the current
    ''' pitch. With the defaults 32, 32 and 4 the pitch becomes 36 by 36. mMax is reset to 0, so
    ''' positions and hit tests fail until SetSize runs.
    ''' </summary>
    Friend Function StartSizeSeting(ByRef pctBack As Panel, ByRef pctShow As PictureBox, ByRef vsbScroBar As VScrollBar,
                           Optional ByRef SizeX As Object = 32,
                           Optional ByRef SizeY As Object = 32,
                           Optional ByRef SpaceXY As Object = 4
                           ) As Boolean

        '------------------------------------
        '▽作業域幅調整
        Dim mReSizeH As Integer = Math.Max(40, pctBack.ClientRectangle.Height)
        Dim mReSizeW As Integer = Math.Max(40, pctBack.ClientRectangle.Width - vsbScroBar.Width)
        '水平スクロールなし
        pctShow.SetBounds(0, 0, mReSizeW, mReSizeH, BoundsSpecified.All)
        vsbScroBar.SetBounds(pctShow.Width, 0, vsbScroBar.Width, mReSizeH, BoundsSpecified.All)
        '△作業域幅調整
        '------------------------------------

        mRowsVisible = 2
        mPPshowLoadHeight = pctShow.Height

        If (SizeX <> -1) Then
            mSpaceXY = CInt(SpaceXY)
            mPichX = CInt(SizeX + SpaceXY)
            mPichY = CInt(SizeY + SpaceXY)
            mSizeY = CInt(SizeY)
        End If

        mMax = 0

        Return VscbarSet(pctBack, vsbScroBar, True)

    End Function

    Friend Function SetSize(ByRef pctBack As Panel,
                  ByRef pctShow As PictureBox,
                  ByRef vsbScroBar As VScrollBar,
                  ByRef max As Integer,
                  ByRef BarReset As Boolean,
                  Optional ByRef BarSizeSet As Boolean = True
                  ) As Boolean

        Try

            ' Counts the columns that fit after the left margin: a 400-wide PictureBox with
            ' spacing 4 and pitch 36 gives 396 \ 36 = 11. When at most one fits, mPichX is widened
            ' to the full width and keeps that value for later calls.
            mCols = (pctShow.ClientRectangle.Width - mSpaceXY) \ mPichX

            If mCols <= 1 Then
                mCols = 1
                mPichX = pctShow.ClientRectangle.Width - mSpaceXY
            End If

            mRowsVisible = (pctBack.ClientRectangle.Height - mSpaceXY) \ mPichY

            If max > 0 Then
                ' Rows are rounded up: 25 items in 11 columns gives 24 \ 11 + 1 = 3 rows and a
                ' height of 8 + 108 + 36 = 152, which leaves one spare pitch past the last row.
                ' The PictureBox is never made shorter than the Panel.
                mRows = (max - 1) \ mCols + 1
                mPPshowLoadHeight = mSpaceXY * 2 + mRows * mPichY + mPichY
            Else
                mRows = 0
                mPPshowLoadHeight = pctBack.ClientRectangle.Height
            End If

            pctShow.Height = Math.Max(pctBack.ClientRectangle.Height, mPPshowLoadHeight)

            mMax = max

            If BarSizeSet Then VscbarSet(pctBack, vsbScroBar, BarReset)

            Return True

        Catch ex As Exception

            MsgBox("ERROR in SetSize()" & vbCrLf & ex.ToString)

        End Try
        Return False

    End Function

    ''' <summary>
    ''' Moves one visible page. Up1Down2 = 1 goes up and any other value goes down, clamped to 0 and
    ''' to the highest value a user can reach. A disabled bar leaves through Exit Try and returns
    ''' False.
    ''' </summary>
    Friend Function VscbarPageUpDown(ByRef Up1Down2 As Integer,
                        ByRef vsbScroBar As VScrollBar
                        ) As Boolean


        Try

            With vsbScroBar

                If .Enabled = False Then Exit Try

                If Up1Down2 = 1 Then

                    .Value = Math.Max(0, .Value - mRowsVisible)

                Else

                    .Value = Math.Min(.Maximum - .LargeChange + 1, .Value + mRowsVisible)

                End If

            End With

            Return True

        Catch ex As Exception

            MsgBox("ERROR in VscbarPageUpDown()" & vbCrLf & ex.ToString)

        End Try
        Return False

    End Function

    Friend Function VscbarSet(ByRef pctBack As Panel,
            ByRef vsbScroBar As VScrollBar,
            ByRef BarReset As Boolean
            ) As Boolean

        Dim VscM As Integer
        Dim bln上下スクロールあり As Boolean

        Try

            With vsbScroBar
                .SetBounds(pctBack.ClientRectangle.Width - vsbScroBar.Width, 0, vsbScroBar.Width, Math.Max(50, pctBack.ClientRectangle.Height))
            End With

            ' Scroll units are rows, and VscM counts the rows that do not fit. Maximum is VscM
            ' plus LargeChange, so the highest reachable value, Maximum - LargeChange + 1, is VscM
            ' + 1. For 20 rows with 8 visible, that gives VscM 12, LargeChange 4, Maximum 16 and a
            ' top value of 13.
            If mPPshowLoadHeight > pctBack.ClientRectangle.Height Then
                VscM = Math.Max(mRows - mRowsVisible, 0)
            Else
                VscM = 0
            End If

            bln上下スクロールあり = (VscM > 0)


            With vsbScroBar

                .Enabled = bln上下スクロールあり

                If bln上下スクロールあり Then

                    Dim wVscbarLargeChange As Integer = mRowsVisible \ 2
                    .SmallChange = 1
                    .LargeChange = wVscbarLargeChange
                    .Minimum = 0
                    .Maximum = VscM + wVscbarLargeChange

                Else

                    .SmallChange = 0
                    .LargeChange = 0
                    .Minimum = 0
                    .Maximum = 0

                End If

                ' BarReset returns the view to the top only while the bar is active.
                If bln上下スクロールあり And BarReset And .Value > 0 Then .Value = 0

            End With

            Return True

        Catch ex As Exception
            MsgBox("ERROR in VscbarSet()" & vbCrLf & ex.ToString)

        End Try

        Return False

    End Function

    ''' <summary>
    ''' The box spans a full pitch and starts half a spacing before the item, so neighbouring boxes
    ''' meet without gaps.
    ''' </summary>
    Friend Function GetPostAndSize(ByRef rIndex As Integer,
            ByRef wleft As Integer,
            ByRef wTop As Integer,
            ByRef wWidth As Integer,
            ByRef wHeight As Integer,
            Optional ByRef UserColumn As Integer = 0
            ) As Boolean

        Dim x As Integer
        Dim y As Integer
        If GetPostXY(rIndex, x, y, UserColumn) Then

            wleft = x - mSpaceXY \ 2
            wTop = y - mSpaceXY \ 2
            wWidth = mPichX
            wHeight = mPichY

            Return True

        End If

        Return False

    End Function


    ''' <summary>
    ''' Coordinates are within the PictureBox, not the scrolled view. Index 13 with 11 columns,
    ''' pitch 36 and spacing 4 gives offset 12, which is row 1, column 1, so X = 36 + 4 = 40 and Y =
    ''' 40. A UserColumn above 0 replaces mCols.
    ''' </summary>
    Friend Function GetPostXY(ByRef Index As Integer,
                        ByRef X As Integer,
                        ByRef Y As Integer,
                        Optional ByRef UserColumn As Integer = 0
                        ) As Boolean

        Dim wCols As Integer

        If Index < 1 Or Index > mMax Then
            Return False
        Else

            If UserColumn > 0 Then
                wCols = UserColumn
            Else
                wCols = mCols
            End If

            Dim wTmpX As Integer = Index - 1
            Dim wTmpY As Integer = wTmpX \ wCols

            X = (wTmpX - wTmpY * wCols) * mPichX + mSpaceXY       'カラム
            Y = wTmpY * mPichY + mSpaceXY       '列

            Return True

        End If

    End Function


    ''' <summary>
    ''' Inverse of GetPostXY, and a point in the spacing after a cell maps to that cell. X = 40, Y =
    ''' 40 with 11 columns gives row 1, column 1, index 13. Points outside the grid, or in empty
    ''' cells past mMax on the last row, give 0.
    ''' </summary>
    Friend Function HitTest(ByRef X As Integer, ByRef Y As Integer,
                         Optional ByRef UserColumn As Integer = 0,
                         Optional ByRef UserRows As Integer = 0
                         ) As Integer


        Dim wCols As Integer
        If UserColumn > 0 Then
            wCols = UserColumn
        Else
            wCols = mCols
        End If

        Dim wRows As Integer
        If UserRows > 0 Then
            wRows = UserRows
        Else
            wRows = mRows
        End If

        If X >= mSpaceXY And X < mSpaceXY + mPichX * wCols And Y >= mSpaceXY And Y < mSpaceXY + mPichY * wRows Then
            '範囲内

            Dim wTmpY As Integer = (Y - mSpaceXY) \ mPichY
            Dim wTmpX As Integer = (X - mSpaceXY) \ mPichX

            Dim wIndex As Integer = wTmpY * wCols + wTmpX

            wIndex += 1

            If wIndex <= mMax Then Return wIndex

        End If

        Return 0

    End Function

    Friend Function Event_VscbarChange(ByRef pctShow As PictureBox,
                             ByRef vsbScroBar As VScrollBar
                             ) As Boolean

        Try

            'pctShow が pctBack に表示された状態で上下しているものとして

            With vsbScroBar

                ' The bar value counts rows, so a value of 3 with pitch 36 moves the PictureBox up
                ' by 108 pixels.
                Dim X As Integer = Math.Max(0, .Value * mPichY)

                pctShow.Top = -X

                ⅩSetFocusControl(pctShow)

            End With

            Return True

        Catch ex As Exception
            MsgBox(ErrorToString())
        End Try

        Return False

    End Function

End Class
