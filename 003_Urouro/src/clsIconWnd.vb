' Shows the icons found in a list of files as a scrollable grid and tracks which one is selected.
' mIcoData holds one file name and icon index per grid cell, counted from 1 with slot 0 unused;
' cell layout, hit testing and scrolling are handed to the 目IconWnd helper. StartSizeSeting fixes
' the cell size and offsets, and IconsShow fills the list and paints every icon into the display
' picture box. HitTest maps a point to a list index, and the CurListIndex setter moves a bordered
' cursor box over that cell and copies the cell image into it. A selected index of 0 means nothing
' is selected.
Option Explicit On
Imports VB = Microsoft.VisualBasic
Public Class 五clsIconShowBox

    ' 目IconWnd.GetPostAndSize(Of Index, x, y, width, height, Column)
    Const MeIDS As String = "五clsIconShowBox"

    Private 目IconWnd As 五clsScrolRectWnd

    Private Structure ICONFILEDATA
        Dim f As String
        Dim I As Integer
    End Structure
    ''' <summary>
    ''' One entry per grid cell, used from index 1. IconsShow_SUB_addiconfile grows it in steps of
    ''' 50, and IconsShow trims it back to the real count.
    ''' </summary>
    Private mIcoData() As ICONFILEDATA
    Private mCurfile As String
    Private mCurIconIndex As Integer
    Private mCurPath As String
    ''' <summary>
    ''' Number of icons actually drawn. It can be lower than UBound(mIcoData) when some entries fail
    ''' to paint.
    ''' </summary>
    Private mShowingMax As Integer
    Private mCurListIndex As Integer
    ''' <summary>
    ''' Added to the cell position when the cursor box is placed; set through StartSizeSeting.
    ''' </summary>
    Private mPct座標ズレX As Integer = 0
    Private mPct座標ズレY As Integer = 0
    ''' <summary>
    ''' Distance from the top of the display box to the top of the cursor box, recorded each time
    ''' the cursor is placed and read back by aa_mpico_picoCur_Y_Offset.
    ''' </summary>
    Private mpico_picoCur_Y_Offset As Integer = 0


    Public Sub New()
        ReDim mIcoData(0)
        mShowingMax = 0
        Call IcoCurClear()
        目IconWnd = New 五clsScrolRectWnd
    End Sub

    ' =================================================================
    '   カーソル部分のイメージをConSet位置にコピー
    ' =================================================================
    Friend Function CurIconCopy(ByRef pctShow As PictureBox, ByRef uke As PictureBox, ByRef ukeX As Integer, ByRef ukeY As Integer) As Boolean
        ' Both images are needed because the selected cell is copied out of pctShow.Image into
        ' uke.Image.
        If (pctShow.Image Is Nothing) Or (uke.Image Is Nothing) Then
            qqqqq("ERROR in CurIconCopy() pct.Image Nothing !!")
            Return False
        End If
        Dim x0 As Integer, x1 As Integer, y0 As Integer, y1 As Integer
        Dim siz拡x As Integer, siz拡y As Integer
        ' Only a real selection (index above 0) with a known cell rectangle is copied. The copy
        ' size is the rectangle's width and height; for example, corners (40,10)-(72,42) give a 32
        ' by 32 block placed at (ukeX, ukeY).
        If CurListIndex() > 0 Then
            If 目IconWnd.ItemRectSize(CurListIndex(), x0, y0, x1, y1) Then
                siz拡x = x1 - x0
                siz拡y = y1 - y0
                Return ⅩImage_Image_Copy(uke.Image, pctShow.Image, ukeX, ukeY, siz拡x, siz拡y, x0, y0, siz拡x, siz拡y)
            End If
        End If
        Return False
    End Function

    Friend Function CurColCount() As Integer
        Return 目IconWnd.CurColCount
    End Function

    ' =================================================================
    ' ファイル名をラベルにセット&ラベルから得る
    ' =================================================================
    Friend Function FileLabelGetSet(ByRef Get1_Set2 As Integer, Optional ByRef rPathWithIndex As String = "", Optional ByRef rwlblFile As Label = Nothing) As String
        ' Get1_Set2 = 1 reads and 2 writes. Any other value, or any exception such as no label
        ' being passed, ends with an empty string.
        Try
            Select Case Get1_Set2
                Case 1
                    If rwlblFile.Text <> "" Then
                        ' Tag holds the full string while Text may be shortened, so reading
                        ' returns the untruncated value.
                        Return rwlblFile.Tag
                    Else
                        Return ""
                    End If
                Case 2
                    If rPathWithIndex = "" Then
                        rwlblFile.Text = ""
                        rwlblFile.Tag = ""
                        Return ""
                    ElseIf rPathWithIndex = "*" Then
                        Dim cc As Integer = Me.CurListIndex
                        If cc < 1 Then Return ""
                        rPathWithIndex = ⅩIconFileNameIndexConv(1, mCurPath & mIcoData(cc).f, mIcoData(cc).I)
                    End If
                    ' ⅩPathStrCutDispSize shortens the text to fit 98 percent of the label width.
                    Dim w横幅 As Single = CSng(rwlblFile.Width * 0.98)
                    Dim t As String = ⅩPathStrCutDispSize(rwlblFile, w横幅, rPathWithIndex, "")
                    Dim s As String = t
                    rwlblFile.Text = s
                    rwlblFile.Tag = rPathWithIndex
                    Return s
            End Select
        Catch ec As Exception
            MsgBox(ec.ToString)
        End Try
        Return ""
    End Function

    '================================================
    ' For Get
    ' CurListIndex = 0 while no icon is selected
    '【使用法】 tempInt = CurIconWin.CurListIndex
    '-----------------------------------
    ' For Set
    '【使用法】 CurIconWin.CurListIndex(pico,picoCur,lblFile, btnOK) = index
    '================================================
    Friend Property CurListIndex(Optional ByVal rpico As PictureBox = Nothing,
                                 Optional ByVal rpicoCur As PictureBox = Nothing,
                                 Optional ByVal lblFile As Label = Nothing,
                                 Optional ByVal btnOK As Button = Nothing,
                                 Optional ByVal btnOKenAdd As Boolean = True) As Integer
        Get
            CurListIndex = mCurListIndex
        End Get

        Set(ByVal value As Integer)
            Dim curX As Integer, curY As Integer
            Dim wid As Integer, hei As Integer

            mCurListIndex = value
            ' The setter needs rpico and rpicoCur: the cursor box is first moved or hidden, then
            ' its image is cleared and refilled.
            Call SetCurBox(rpico, rpicoCur)
            If (目IconWnd.GetPostAndSize(mCurListIndex, curX, curY, wid, hei, 0)) Then
                Dim graph As Graphics = Graphics.FromImage(rpicoCur.Image)
                If Not graph Is Nothing Then
                    graph.Clear(rpicoCur.BackColor)
                    graph.Dispose()
                End If
                ' noLine is the border width on each side. With a 38-pixel cursor box and a
                ' 32-pixel cell it is 3, so a 30 by 30 block from (curX+1, curY+1) lands at (4,
                ' 4), leaving out a one-pixel edge of the cell.
                Dim noLine As Integer = CInt(rpicoCur.Width - wid) \ 2
                gggbol = ⅩImage_Image_Copy(rpicoCur.Image, rpico.Image, noLine + 1, noLine + 1, wid - 2, hei - 2, curX + 1, curY + 1, wid - 2, hei - 2)
            End If
        End Set
    End Property

    Friend ReadOnly Property ItemCount() As Integer
        Get
            Return mShowingMax
        End Get
    End Property

    Friend Function GetListIndex(Optional ByRef rIconLabelStr As String = "",
                           Optional ByRef rFile As String = "", Optional ByRef rIconIndex As Integer = 0) As Integer
        Try
            Dim wI As Integer
            Dim s1 As String = UCase(rIconLabelStr)
            Dim s2 As String = UCase(rFile)
            ' Comparisons ignore case and the first match is returned. A non-empty label string
            ' takes precedence over the file name and index; when both are empty, the loop returns
            ' 0 on its first pass.
            For wI = 1 To UBound(mIcoData)
                If (s1 <> "") Then
                    If (s1 = UCase(ⅩIconFileNameIndexConv(1, mCurPath & mIcoData(wI).f, mIcoData(wI).I))) Then
                        Return wI
                    Else
                        Continue For
                    End If
                ElseIf s2 <> "" Then
                    If (s2 = UCase(mCurPath & mIcoData(wI).f)) And (rIconIndex = mIcoData(wI).I) Then
                        Return wI
                    Else
                        Continue For
                    End If
                End If
                Return (0)
            Next
            Return (0)
        Catch ex As Exception
            MsgBox(ex.ToString)
            Return (0)
        End Try
    End Function

    Friend Function HitTest(ByRef X As Single, ByRef Y As Single) As Integer
        ' CInt rounds to the nearest integer, and .5 goes to the even neighbour. After the hit
        ' test, wX and wY are written back into X and Y.
        Dim wX As Integer = CInt(X), wY As Integer = CInt(Y)
        Dim max As Integer = 目IconWnd.HitTest(wX, wY, 0, 0)
        Y = wY
        X = wX
        Return max
    End Function

    Friend Function SetCurBox(ByRef rpico As PictureBox, ByRef rpicoCur As PictureBox) As Boolean
        gggbol = zzSetCurBox(rpico, rpicoCur, mCurListIndex)
    End Function

    Private Function zzSetCurBox(ByRef rpico As PictureBox, ByRef rpicoCur As PictureBox, ByRef rListIndex As Integer, Optional ByRef UserColumn As Integer = 0) As Boolean
        Dim w幅 As Integer, curY As Integer, curX As Integer
        Dim w高 As Integer, w枠 As Integer
        ' Index 0 hides the cursor box, and so does an index whose cell position is unknown.
        If rListIndex = 0 Then
            ' カーソルウインドウを非表示
            rpicoCur.Visible = False
        ElseIf 目IconWnd.GetPostAndSize(rListIndex, curX, curY, w幅, w高, UserColumn) Then
            ' カーソルウインドウを表示
            w枠 = 3
            ' The box is the cell widened by a 3-pixel frame on each side and made square from the
            ' width. For example, a 32-wide cell at (40, 10) with zero offsets and rpico.Top 20
            ' gives bounds (37, 27, 38, 38) and a recorded Y offset of 7.
            w幅 += (w枠 * 2)
            rpicoCur.SetBounds(mPct座標ズレX + curX - w枠, mPct座標ズレY + curY + rpico.Top - w枠, w幅, w幅, BoundsSpecified.All)
            mpico_picoCur_Y_Offset = rpicoCur.Top - rpico.Top
            rpicoCur.Visible = True
        Else
            rpicoCur.Visible = False
        End If
        Return True
    End Function

    Friend Function StartSizeSeting(ByRef pctBack As Panel, ByRef pctShow As PictureBox, ByRef vsbScroBar As VScrollBar,
                                    Optional ByRef SizeX As Integer = 32, Optional ByRef SizeY As Integer = 32,
                                    Optional ByRef SpaceXY As Integer = 4, Optional ByRef rPct座標ズレX As Integer = 0, Optional ByRef rPct座標ズレY As Integer = 0) As Boolean
        ' Also empties the list and clears the selection, so the icons must be loaded again
        ' afterwards.
        mPct座標ズレX = rPct座標ズレX : mPct座標ズレY = rPct座標ズレY
        Call 目IconWnd.StartSizeSeting(pctBack, pctShow, vsbScroBar, SizeX, SizeY, SpaceXY)
        ReDim mIcoData(0)
        mShowingMax = 0
        Call IcoCurClear()
        Return True
    End Function

    Friend Function IconsShow(ByRef Parent As Control, ByRef コピー元イメージ As Image, ByRef path As String, ByRef files() As String, ByRef pctBack As Panel, ByRef pctShow As PictureBox, ByRef vsbScroBar As VScrollBar,
                      Optional ByRef lblFile As Label = Nothing,
                      Optional ByRef btnOK As Button = Nothing,
                      Optional ByRef Over1000Msg As String = "",
                      Optional ByRef OverMsgTitle As String = "") As Integer
        Try
            ' files is read from index 1, so element 0 is ignored and an array holding only
            ' element 0 counts as empty.
            Dim wMin As Integer, max As Integer = UBound(files)
            Dim s1, s2 As String, wI, wIcoI, wJ As Integer
            If (path <> "") And (max > 0) Then
                wMin = 1
                ' Mode 1 empties the list but keeps the grid layout, unlike the mode 0 reset in
                ' the Else branch.
                Call zzIcoListAllClearReset(wMin, pctBack, pctShow, vsbScroBar, lblFile, btnOK)
                wI = 0
                mCurPath = Ⅹパスセパレータ付加(path, "\")
                For wMin = 1 To max
                    s1 = files(wMin)
                    ' Entries with a folder part are reduced to their last path element before
                    ' being joined to mCurPath.
                    If InStr(s1, "\") > 0 Then
                        s1 = Ⅹフルパス名からファイル名あるいは最後のフォルダ名を得る(files(wMin), False)
                    End If
                    ' The ".ico" test is case-sensitive. Such a file adds one entry with icon
                    ' index 0. Any other name, including ".ICO", adds one entry per icon counted
                    ' in it: a file holding 5 icons adds indices 0 to 4, and a missing file adds
                    ' none.
                    If Right(s1, 4) = ".ico" Then
                        wIcoI = 0
                        gggbol = IconsShow_SUB_addiconfile(wI, s1, wIcoI)
                    Else
                        s2 = mCurPath & s1
                        For wJ = 1 To zzggⅩIconCountInFile(s2)
                            wIcoI = wJ - 1
                            gggbol = IconsShow_SUB_addiconfile(wI, s1, wIcoI)
                        Next
                    End If
                Next
                ' More than 1000 entries are cut to 1000, with a warning only when Over1000Msg is
                ' given.
                If wI > 1000 Then
                    If Over1000Msg <> "" Then
                        MsgBox(Over1000Msg, MsgBoxStyle.Exclamation, OverMsgTitle)
                    End If
                    wI = Math.Min(1000, wI)
                End If
                ' Drops the spare capacity, so UBound(mIcoData) equals the entry count passed on
                ' to drawing.
                ReDim Preserve mIcoData(wI)
                mShowingMax = zzFrameSizeSetIconDraw(Parent, コピー元イメージ, pctBack, pctShow, vsbScroBar)
            Else
                Call zzIcoListAllClearReset(0, pctBack, pctShow, vsbScroBar, lblFile, btnOK)
            End If
            pctShow.Refresh()
            Return mShowingMax
        Catch ex As Exception
            MsgBox(ex.ToString)
            ' After an exception the previous count is returned.
            Return mShowingMax
        End Try
    End Function

    Private Function IconsShow_SUB_addiconfile(ByRef max As Integer, ByVal IcoFile As String, ByVal IcoIndex As Integer) As Boolean
        ' max is the caller's running count and also the slot written, so the first entry lands at
        ' index 1.
        max += 1
        If max > UBound(mIcoData) Then ReDim Preserve mIcoData(UBound(mIcoData) + 50)
        mIcoData(max).f = IcoFile
        mIcoData(max).I = IcoIndex
        Return True
    End Function

    Private Function zzFrameSizeSetIconDraw(ByRef Parent As Control, ByRef コピー元イメージ As Image, ByRef pctBack As Panel, ByRef pctShow As PictureBox, ByRef vsbScroBar As VScrollBar) As Integer
        Dim wI As Integer, wDrawOkN As Integer = 0
        Dim wMax As Integer
        Try
            wMax = UBound(mIcoData)
            ' Drawing happens only when both the grid sizing and the image recreation succeed;
            ' otherwise the returned count stays 0.
            If 目IconWnd.SetSize(pctBack, pctShow, vsbScroBar, wMax, True, True) Then
                Dim wFrameAreaWidth As Integer = pctShow.ClientRectangle.Width
                Dim wFrameheight As Integer = pctShow.ClientRectangle.Height
                ' The display image is recreated at the client size of pctShow and then cleared to
                ' white before the icons are painted.
                If ⅩPictreBox_Image_再作成_OrderImage_指定(pctShow, wFrameAreaWidth, wFrameheight, コピー元イメージ) Then
                    Dim g As Graphics = Graphics.FromImage(pctShow.Image)
                    If g IsNot Nothing Then
                        g.Clear(Color.White)
                        Dim wX As Integer, wY As Integer
                        For wI = 1 To wMax
                            If 目IconWnd.GetPostXY(wI, wX, wY, 0) Then
                                If IconPaint_32_16(g, mCurPath & mIcoData(wI).f, mIcoData(wI).I, True, wX, wY) Then
                                    wDrawOkN += 1
                                Else
                                    ' An icon that fails to paint keeps its slot but loses its
                                    ' file name, gets index -1, and is not counted in the return
                                    ' value.
                                    mIcoData(wI).f = ""
                                    mIcoData(wI).I = -1
                                End If
                            End If
                        Next
                        g.Dispose()
                    End If
                End If
            End If
        Catch ex As Exception
            MsgBox("ERROR in zzFrameSizeSetIconDraw() " & vbCrLf & ex.ToString)
        End Try
        Return (wDrawOkN)
    End Function

    Private Function zzIcoListAllClearReset(ByRef op As Integer, ByRef pctBack As Panel, ByRef pctShow As PictureBox, ByRef vsbScroBar As VScrollBar,
                                            ByRef lblFile As Label, ByRef btnOK As Button) As Boolean
        ' An already empty list returns at once, so the label and button are left unchanged in
        ' that case.
        If UBound(mIcoData) = 0 Then Return False
        ReDim mIcoData(0)
        mShowingMax = 0
        mCurfile = ""
        mCurIconIndex = 0
        mCurPath = ""
        mShowingMax = 0
        mCurListIndex = 0
        gggbol = ⅩPictureBox_Cls(pctShow)
        Call IcoCurClear(lblFile, btnOK)
        ' op 0 also resets the grid layout and the scroll bar.
        If op = 0 Then
            Call 目IconWnd.StartSizeSeting(pctBack, pctShow, vsbScroBar, -1, -1, 4)
            Call 目IconWnd.VscbarSet(pctBack, vsbScroBar, True)
        End If
        Return True
    End Function

    Friend Function aa_mpico_picoCur_Y_Offset() As Integer
        Return mpico_picoCur_Y_Offset
    End Function
    Friend Function Event_VscbarChange(ByRef rpico As PictureBox, ByRef rpicoCur As PictureBox, ByRef vsbScroBar As VScrollBar) As Boolean
        Return 目IconWnd.Event_VscbarChange(rpico, vsbScroBar)
    End Function

    Friend Function VscbarSet(ByRef pctBack As Panel, ByRef vsbScroBar As VScrollBar, ByRef BarReset As Boolean) As Boolean
        Return 目IconWnd.VscbarSet(pctBack, vsbScroBar, BarReset)
    End Function

    Friend Function IcoCurClear(Optional ByRef lblFile As Label = Nothing, Optional ByRef btnOK As Button = Nothing) As Boolean
        mCurListIndex = 0
        mCurfile = ""
        mCurIconIndex = -1
        If Not lblFile Is Nothing Then Call FileLabelGetSet(2, "", lblFile)
        If Not btnOK Is Nothing Then btnOK.Enabled = False
        Return True
    End Function

    Friend Function CurIconData(ByRef wIconFileFullName As String, ByRef wIconFilePath As String, ByRef wIconFileTitle As String, ByRef wIconFileIndex As Integer) As Boolean
        ' Returns False while mCurfile is empty or mCurIconIndex is negative, which is the state
        ' IcoCurClear sets.
        If mCurfile = "" Or mCurIconIndex < 0 Then Return False
        wIconFileFullName = mCurPath & mCurfile
        ' wIconFilePath gets mCurPath without its trailing separator, while the full name keeps
        ' it.
        wIconFilePath = Ⅹパスセパレータ削除(mCurPath)
        wIconFileTitle = mCurfile
        wIconFileIndex = mCurIconIndex
        Return True
    End Function
    Public Function zzggⅩIconCountInFile(ByRef rIconFile As String) As Integer
        ' A missing file counts as 0 icons.
        If Ⅹファイルは存在(rIconFile, "") = False Then Return (0)
        Try
            Dim smallIcons() As Integer = New Integer(0) {}
            Dim largeIcons() As Integer = New Integer(0) {}

            ' With index -1, ExtractIconEx extracts nothing and returns the number of icons in the
            ' file; any exception gives 0.
            Return ExtractIconEx(rIconFile, -1, largeIcons, smallIcons, 1)
        Catch ex As Exception
            Return (0)
        End Try
    End Function
End Class
