' Collects module-level helpers for string arrays, control text measurement, list boxes and
' images. Most array helpers use 1-based arrays: index 0 is left unused, and 0 also serves as "not
' found" or "nothing". The split routine feeds the path shortener, and the shortener measures text
' in pixels on a control with the text-size routines. The image helpers wrap GDI+ drawing, API
' BitBlt and StretchBlt between device-context handles, and a create/release pair for GDI bitmaps
' that must be called with 1 and then with 2 on the same variables. The public gggint collects
' ignored GDI return values.
Option Strict Off
Option Explicit On

Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices

Partial Module 五basCOMgame
    'System(システム)モジュール(関数 API など)
Public Const SRCCOPY As Int32 = &HCC0020

''' <summary>
''' Compares element by element over 0..UBound(ary1) and returns False as soon as the bounds or any
''' element differ. With CompNoCase both sides are upper-cased first, so {"a","b"} and {"A","B"}
''' match by default but differ at index 0 when CompNoCase is False. An exception from either array
''' also gives False.
''' </summary>
Public Function Ⅹ文配列全体の比較(ByRef ary1() As String, ByRef ary2() As String, Optional ByRef CompNoCase As Boolean = True) As Boolean
    '   省略可能 = 大文字と小文字を区別しない
    Dim q As Integer

    Try
        q = UBound(ary1)
        If q <> UBound(ary2) Then
            Ⅹ文配列全体の比較 = False
            Exit Function
        End If
        For i1 As Integer = 0 To q
            If (CompNoCase) Then
                If (UCase$(ary1(i1)) = UCase$(ary2(i1))) Then
                Else
                    Ⅹ文配列全体の比較 = False
                    Exit Function
                End If
            Else
                If (ary1(i1) = ary2(i1)) Then
                Else
                    Ⅹ文配列全体の比較 = False
                    Exit Function
                End If
            End If
        Next
        Ⅹ文配列全体の比較 = True
    Catch
        Ⅹ文配列全体の比較 = False
    End Try
End Function

''' <summary>
''' Does a linear search from index 1, so element 0 is never examined and 0 can mean "not found".
''' Example: ary = {"", "x", "Y"} and rStr "y" with NoCase; the upper-cased "Y" matches at 2, so 2
''' is returned. An empty rStr returns 0 at once.
''' </summary>
Public Function Ⅹ文を配列から探す(ByRef ary() As String, ByRef rStr As String, Optional ByRef NoCase As Boolean = True, Optional ByRef max As Integer = 0) As Integer
    '   省略可能 = 大文字と小文字を区別しない
    Dim ustr As String

    If (rStr = "") Then Return 0
    'まず、ある？
    ustr = UCase$(rStr)
    '検索対象の最大値は？
    If max = 0 Then
        ' max is ByRef, so a variable the caller passed holding 0 comes back set to UBound(ary).
        max = UBound(ary)
    End If

    For iii As Integer = 1 To max
        If (NoCase) Then
            If (UCase$(ary(iii)) = ustr) Then
                Return iii
            End If
        Else
            If ary(iii) = rStr Then
                Return iii
            End If
        End If

    Next
    Return 0
End Function


''' <summary>
''' Joins rary(rStt..rStp) and puts rCut after every element, the last one included. It writes into
''' a space-filled buffer that grows in rBuffAddSize chunks, then cuts the buffer to the used
''' length. By default rStt is 1, so element 0 is skipped. On an exception it shows a message box
''' and returns "".
''' </summary>
Public Function Ⅹ文を配列から作成(ByRef rary() As String, Optional ByRef rCut As String = vbCrLf, Optional ByRef rStt As Integer = 1, Optional ByRef rStp As Integer = -1, Optional ByRef rBuffAddSize As Integer = 10000) As String
    Dim res As String            '   結果テンポラリー
    Dim rp As Integer            '   結果バッファ　ポインタ
    Dim talp As Integer          '   カット文字列を足した長さ
    Try
        '   有効範囲を確定する
        If rStt < LBound(rary) Then rStt = LBound(rary)
        ' A stop index that is below the start or past the end becomes UBound, so the default -1
        ' means "to the end". If rStt is past UBound, the loop never runs and "" is returned.
        If rStp < rStt Or rStp > UBound(rary) Then rStp = UBound(rary)
        ' rp is the 1-based position of the next free character, so rp - 1 is always the used
        ' length.
        rp = 1
        res = Space$(rBuffAddSize)

        Dim talc As Integer  '配列数分ループする　ループカウンタ
        For talc = rStt To rStp
            talp = Len(rary(talc)) + Len(rCut)
            ' Adds whole chunks until the next element plus delimiter fits; an element longer than
            ' one chunk causes several additions.
            Do While (rp + talp > Len(res))
                res += Space$(rBuffAddSize)
            Loop
            ' The Mid statement overwrites spaces in place and leaves the buffer length unchanged.
            Mid(res, rp, talp) = rary(talc) & rCut
            rp += talp
        Next
        ' Example: {"a","bc"} with "," moves rp from 1 to 3 to 6, and Left$ keeps 5 characters,
        ' giving "a,bc,".
        Return Left$(res, rp - 1)
    Catch
        MsgBox("ERROR in Ⅹ文を配列から作成()")
    End Try
    Return ""
End Function
''' <summary>
''' Splits with the 1-based routine and discards its count. It returns whatever Ⅹ文配列を壱ベースからゼロベースにする
''' returns for the filled array.
''' </summary>
Public Function Ⅹ文をカットして配列にする_ChgTo_BaseO(ByRef rStr As String, ByRef rCut As String, ByRef wAry() As String, Optional ByRef rTrimDo As Boolean = False) As Integer
    Ⅹ文をカットして配列にする(rStr, rCut, wAry, rTrimDo)
    Return Ⅹ文配列を壱ベースからゼロベースにする(wAry)
End Function
'カットした文字数が返る。カットした数が戻り値に返る。配列は１ベースであり戻り値は添字では無い
Public Function Ⅹ文をカットして配列にする(ByRef rStr As String, ByRef rCut As String, ByRef wAry() As String, Optional ByRef rTrimDo As Boolean = False) As Integer
    ' Fills wAry(1..n) with the fields between delimiters and returns n; wAry(0) stays empty.
    ' Example: "a,b,,c" with "," gives fields a, b, "", c and returns 4. A leading delimiter
    ' yields an empty first field. A trailing delimiter adds no empty last field: "a," gives only
    ' "a" and returns 1.
    Dim idx, rLen, rCutLen, widx, rCutPos, mxidx As Integer
    ' The caller's array is always replaced, so every early return leaves a single empty element.
    ReDim wAry(0)
    rLen = Len(rStr)
    rCutLen = Len(rCut)
    If rLen < 1 Or rCutLen < 1 Then Return 0
    ' The input is no longer than the delimiter yet contains it, so it equals the delimiter; for
    ' example "," split by "," returns 0.
    If (rLen <= rCutLen) Then
        If InStr(rStr, rCut) > 0 Then Return 0  '  全部なら、カットすら起きない
    End If
    Try
        mxidx = UBound(wAry)
        widx = 0
        idx = 1
        Do While (idx <= rLen)
            widx += 1
            ' Grows the array 50 slots at a time so it is not resized for every field; the final
            ' ReDim trims the extra slots.
            If (widx > mxidx) Then
                ReDim Preserve wAry(mxidx + 50)
                mxidx = UBound(wAry)
            End If

            ' InStr gives a 1-based position from idx, or 0. When found, the field is
            ' idx..rCutPos-1 and idx jumps past the whole delimiter.
            rCutPos = InStr(idx, rStr, rCut)
            If rCutPos >= idx Then
                If (rTrimDo) Then wAry(widx) = Trim(Mid$(rStr, idx, rCutPos - idx)) Else wAry(widx) = Mid$(rStr, idx, rCutPos - idx)
                idx = rCutPos + rCutLen
            ElseIf (rCutPos = 0) Then

                ' With no delimiter left, the rest of the string becomes the last field.
                If (rTrimDo) Then
                    wAry(widx) = Trim(Mid$(rStr, idx, rLen + 1 - idx))
                Else
                    wAry(widx) = Mid$(rStr, idx, rLen + 1 - idx)
                End If
                Exit Do
            End If
        Loop
        ' Trims the array so UBound equals the returned count.
        ReDim Preserve wAry(widx)
        Return widx

    Catch
        ' An exception returns 0, but wAry keeps the fields filled so far.
        Return 0
    End Try
End Function
''' <summary>
''' Returns the text before the first null character, as found in fixed-size API buffers; without a
''' null, w comes back unchanged.
''' </summary>
Public Function Ⅹ文最後の_Chr0_でカットする(ByRef w As String) As String
    Dim p As Integer
    p = InStr(1, w, vbNullChar)
    If p > 0 Then Return Left(w, p - 1) Else Return w
End Function

''' <summary>
''' Puts AddSpace inside both brackets: ("abc", " ") gives "【 abc 】".
''' </summary>
Public Function Ⅹカッコで囲む和文用(ByVal MainStr As String, ByVal AddSpace As String) As String
    Return "【" & AddSpace & MainStr & AddSpace & "】"
End Function

''' <summary>
''' Wraps s in double quotes; quotes inside s are not doubled.
''' </summary>
Public Function ⅩDBQA(ByRef s As String) As String
    Return """" & s & """"
End Function
'Form、PicBox、Label などのコントロールに表示されている文字。長さをpxlで返す
Public Function Ⅹ文の高さと幅を返すpxl(ByRef rCont As Control, ByRef r文 As String, ByRef w幅pxl As Integer, ByRef w高pxl As Integer) As Boolean

    ' The outputs are zeroed first, so any False return leaves 0 and 0.
    w幅pxl = 0
    w高pxl = 0
    If rCont Is Nothing Or r文 = "" Then Return False
    '   文字が無いときに、取得関数にかけると、えらいことになる

    If Len(r文) > 0 Then
        Try
            Dim rg As Graphics = rCont.CreateGraphics()
            rg.PageUnit = GraphicsUnit.Pixel
            ' Measures with the control's own font, using a Graphics whose page unit is pixels.
            ' The Single sizes are then rounded to Integer.
            Dim strSize As SizeF = rg.MeasureString(r文, rCont.Font)
            '文字列の幅と高さをピクセル（Pixel）単位で取得
            w幅pxl = CType(strSize.Width, Integer)
            w高pxl = CType(strSize.Height, Integer)
            rg.Dispose()
            Return True
        Catch
        End Try
    End If
    Return False
End Function
'Form、PicBox、Label などのコントロールに表示されている文字。長さをpxlで返す
Public Function Ⅹ文の高さpxl(ByRef rCont As Control, ByRef r文 As String) As Integer
    Dim w, h As Integer
    ' Returns 0 whenever the shared measurement fails, for example for empty text.
    If Ⅹ文の高さと幅を返すpxl(rCont, r文, w, h) Then Return h Else Return 0
End Function
Public Function Ⅹ文の幅pxl(ByRef rCont As Control, ByRef r文 As String) As Integer
    '   Form、PicBox、Label などのコントロールに表示されている文字。長さをpxlで返す
    Dim w, h As Integer
    If Ⅹ文の高さと幅を返すpxl(rCont, r文, w, h) Then Return w Else Return 0
End Function
'ファイル名がコントロールに適合する幅におさまるか
Public Function ⅩPathStrCutDispSize(ByRef rCont As Control, ByRef MaxWD As Integer, ByRef ファイルフルパス As String, Optional ByRef CutEx As String = "") As String
    Dim nndxx As Integer
    Dim wstr2 As String
    If (rCont Is Nothing) Or (ファイルフルパス = "") Then Return ""

    Dim lim, nowc As Integer
    Dim wcutEx As String
    Dim wstraa() As String = {""}
    Try

        If Ⅹ文の幅pxl(rCont, ファイルフルパス) < MaxWD Then Return ファイルフルパス
        If CutEx = "" Then
            ' Without CutEx, the separator is "\" if present, else "／", else "/".
            wcutEx = IIf(InStr(ファイルフルパス, "\") > 0, "\", IIf(InStr(ファイルフルパス, "／") > 0, "／", "/"))
        Else
            'あるなら
            wcutEx = CutEx
        End If
        ReDim wstraa(0)
        lim = Ⅹ文をカットして配列にする(ファイルフルパス, wcutEx, wstraa)
        ' With two or fewer segments there is nothing to elide, so the full path is returned.
        If lim > 2 Then
            ' Starting at 3 means segment 2 is always replaced by "...", even on the first try.
            nndxx = 3   ' 1ベース　初めの3個を切り出す
            Do
                wstr2 = wstraa(1) & wcutEx & "..." & wcutEx
                For nowc = nndxx To lim
                    wstr2 = wstr2 & wstraa(nowc) & IIf(nowc < lim, wcutEx, "")
                Next
                ' Leaves the loop as soon as a candidate fits, so the longest fitting form is
                ' returned.
                If Ⅹ文の幅pxl(rCont, wstr2) < MaxWD Then GoTo OshaKaro1
                nndxx += 1
            Loop Until nndxx > lim

OshaKaro1:
            Return wstr2
        End If
        Return ファイルフルパス
    Catch

    End Try
    Return ""
End Function
'max値＋１しかリストに入らないように制限をかける　=>新規に入ったBOXの数を返す(１ベース)
#Region "aaggリストボックスコントロール手順"
''' <summary>
''' Clears the list, then adds entries from index 1 up that pass Ⅹファイルは存在 with ".wav" and are not
''' already listed. It stops once リスト最大限界数 entries were added, so a limit of 0 adds none, and it
''' returns the number added. FindString matches case-insensitively on item prefixes, so an entry is
''' also skipped when an existing item starts with it.
''' </summary>
Public Function aaggリストボックスに_WAVファイル配列リストを入れる(ByRef lt As ListBox, ByRef WAVファイル_1_Base() As String, リスト最大限界数 As Integer) As Integer
    Dim rsss As String = ""
    Dim newcount As Integer = 0
    lt.Items.Clear()
    For i2 As Integer = 1 To UBound(WAVファイル_1_Base)
        If newcount >= リスト最大限界数 Then Exit For   'リスト最大限界数に達すると抜ける
        rsss = WAVファイル_1_Base(i2)
        If Ⅹファイルは存在(rsss, ".wav") Then
            If lt.FindString(rsss) = -1 Then
                lt.Items.Add(rsss)
                newcount += 1
            End If
        End If
    Next
    Return newcount
End Function
#End Region
#Region "■■■リストボックス"
'戻り値は、リストボックスのリストの数
Public Function Ⅹリストボックスに_文配列からリストを入れる(ByRef lt As ListBox, ByRef ary() As String, ByRef ListBoxをクリアする As Boolean, Optional ByRef 開始IDX As Integer = -1, Optional ByRef 停止IDX As Integer = -1) As Integer
    ' Copies ary(start..stop) into the list and returns the list's total count, not the number
    ' added. The default range is 1..UBound. A start index given outside 1..UBound returns 0
    ' without touching the list. Other indexes pass through Ⅹ数値範囲Int with bounds 1 and maxIDX.
    Dim ciii As Integer
    Dim doIDX2, stIDX2 As Integer
    Dim maxIDX As Integer
    '配列の数を調べ、有効範囲を確定
    maxIDX = UBound(ary)
    If (開始IDX <> -1) And (開始IDX < 1 Or 開始IDX > maxIDX) Then Return 0
    If 開始IDX = -1 Then
        stIDX2 = 1
    Else
        stIDX2 = Ⅹ数値範囲Int(1, maxIDX, 開始IDX)
    End If
    If 停止IDX = -1 Then
        doIDX2 = UBound(ary)
    Else
        doIDX2 = Ⅹ数値範囲Int(1, maxIDX, 停止IDX)
    End If
    With lt.Items
        If (ListBoxをクリアする) Then .Clear()

        Dim ccc As Boolean = lt.Sorted
        ciii = 0
        For i2 As Integer = stIDX2 To doIDX2
            ' A sorted ListBox does not accept Insert, so Add is used there. Otherwise items are
            ' inserted from position 0 upward, putting the block above any kept items in array
            ' order. Example: a list with "z" and ary(1..2) = {"a","b"} becomes a, b, z and
            ' returns 3.
            If ccc Then
                .Add(ary(i2))   'sortedなら、「add」を使う
            Else
                .Insert(ciii, ary(i2))
                ciii += 1
            End If
        Next
        Ⅹリストボックスに_文配列からリストを入れる = .Count
    End With

End Function

''' <summary>
''' Fills ary(1..Count) with the items, each wrapped in AddFore and AddBack; ary(0) is left unset.
''' It returns UBound, which equals the item count. An empty list gives a one-element array and 0.
''' </summary>
Function Ⅹリストボックスから_文配列にリストを入れる(ByRef lt As ListBox, ByRef ary() As String, Optional ByRef AddFore As String = "", Optional ByRef AddBack As String = "") As Integer
    '   戻り値は、配列の数
    Dim rcount As Integer
    Dim ciii As Integer
    With lt.Items
        rcount = .Count                 '.count = 0 は起きない
        ReDim ary(rcount)
        If AddFore = "" And AddBack = "" Then
            For ciii = 0 To rcount - 1
                ary(ciii + 1) = .Item(ciii)
            Next
        Else
            For ciii = 0 To rcount - 1
                ary(ciii + 1) = AddFore & .Item(ciii) & AddBack
            Next
        End If
        Ⅹリストボックスから_文配列にリストを入れる = UBound(ary)
    End With
End Function
#End Region


''' <summary>
''' Fills the whole image with ccc. It returns False for Nothing or on an exception, such as
''' Graphics.FromImage refusing an indexed-format image.
''' </summary>
Public Function ⅩImageClear(ByVal img As Image, ByVal ccc As Color) As Boolean
    Dim test As Graphics
    Try
        If Not img Is Nothing Then
            test = Graphics.FromImage(img)
            If test Is Nothing Then Exit Function
            test.Clear(ccc)
            test.Dispose()
            Return True
        End If
    Catch ex As Exception
    End Try
    Return False
End Function
''' <summary>
''' Loads the file and (re)creates wUserImg at the loaded size. It stretch-copies the pixels in,
''' ignoring the result left in gggbol, then disposes the loaded image so the file is not held open.
''' Every path disposes the temporary image; an exception also shows a message box.
''' </summary>
Public Function ⅩImageFileOpen_Copy_Into_OtherImage(ByVal pf As String, ByRef wUserImg As Image) As Boolean
    'ファイルをイメージに開く
    Dim wImag As Image = Nothing

    Try
        wImag = Image.FromFile(pf)
        If (wImag IsNot Nothing) Then
            If ⅩImage_新規作成_再作成(wUserImg, wImag.Width, wImag.Height) Then
                gggbol = ⅩImage全域StrechCopy(wUserImg, wImag)
                '元を消す
                wImag.Dispose()
                Return True
            End If
        End If
        If (wImag IsNot Nothing) Then wImag.Dispose()
        Return False
    Catch
        If (wImag IsNot Nothing) Then wImag.Dispose()
        MsgBox("ERROR in aaウインドウ初期化作成()" & vbCrLf & ErrorToString)
        Return False
    End Try
End Function
''' <summary>
''' Wraps the GDI region handle in a Region and replaces the clip with it. It then draws through the
''' RECT overload and disposes the Region. The clip stays set on g受け after the call, and a zero
''' handle returns False.
''' </summary>
Public Function ⅩImageDrawByGraphics_With_Set_GDIrgn(ByVal g受け As Graphics, ByVal img送り元 As Image, ByVal GDIrgn As Int32, ByRef 受け As RECT, ByRef 送り As RECT) As Boolean
    Dim q As Region

    If (g受け Is Nothing) Then Return False
    If (img送り元 Is Nothing) Then Return False
    If (GDIrgn = 0) Then Return False
    q = Region.FromHrgn(GDIrgn)
    g受け.SetClip(q, Drawing2D.CombineMode.Replace)
    Dim tany As Boolean = ⅩImageDrawByGraphics(g受け, img送り元, 受け, 送り)
    q.Dispose()
    Return tany
End Function
''' <summary>
''' Treats lll, ttt, rrr and bbb as left, top, right and bottom edges. Example: 受け(10,20,110,70)
''' gives a 100x50 target at (10,20), and DrawImage scales the source rectangle to fill it.
''' </summary>
Public Function ⅩImageDrawByGraphics(ByVal g受け As Graphics, ByVal img送り元 As Image, ByRef 受け As RECT, ByRef 送り As RECT) As Boolean
    Dim rrc As Rectangle

    If (g受け Is Nothing) Then Return False
    If (img送り元 Is Nothing) Then Return False
    rrc.X = 受け.lll
    rrc.Y = 受け.ttt
    rrc.Width = 受け.rrr - 受け.lll
    rrc.Height = 受け.bbb - 受け.ttt
    g受け.DrawImage(img送り元, rrc, 送り.lll, 送り.ttt, 送り.rrr - 送り.lll, 送り.bbb - 送り.ttt, GraphicsUnit.Pixel)
    Return True
End Function
''' <summary>
''' Same as the RECT form, but both rectangles are given as x, y, width and height.
''' </summary>
Public Function ⅩImageDrawByGraphics(ByVal g受け As Graphics, ByVal img送り元 As Image, ByVal 受x As Integer, ByVal 受y As Integer, ByVal 受w As Integer, ByVal 受h As Integer, ByVal 送x As Integer, ByVal 送y As Integer, ByVal 送w As Integer, ByVal 送h As Integer) As Boolean
    Dim rrc As Rectangle

    If (g受け Is Nothing) Then Return False
    If (img送り元 Is Nothing) Then Return False
    rrc.X = 受x
    rrc.Y = 受y
    rrc.Width = 受w
    rrc.Height = 受h
    g受け.DrawImage(img送り元, rrc, 送x, 送y, 送w, 送h, GraphicsUnit.Pixel)
    Return True
End Function
''' <summary>
''' The destination is given as x, y, width and height, and the source is taken from a RECT as right
''' minus left and bottom minus top.
''' </summary>
Public Function ⅩImageDrawByGraphics(ByVal g受け As Graphics, ByVal img送り元 As Image, ByVal 受x As Integer, ByVal 受y As Integer, ByVal 受w As Integer, ByVal 受h As Integer, ByRef 送り As RECT) As Boolean
    Dim rrc As Rectangle

    If (g受け Is Nothing) Then Return False
    If (img送り元 Is Nothing) Then Return False
    rrc.X = 受x
    rrc.Y = 受y
    rrc.Width = 受w
    rrc.Height = 受h
    g受け.DrawImage(img送り元, rrc, 送り.lll, 送り.ttt, 送り.rrr - 送り.lll, 送り.bbb - 送り.ttt, GraphicsUnit.Pixel)
    Return True
End Function
''' <summary>
''' The destination comes from a RECT, and the source is given as x, y, width and height.
''' </summary>
Public Function ⅩImageDrawByGraphics(ByVal g受け As Graphics, ByVal img送り元 As Image, ByRef 受け As RECT, ByVal 送x As Integer, ByVal 送y As Integer, ByVal 送w As Integer, ByVal 送h As Integer) As Boolean
    Dim rrc As Rectangle

    If (g受け Is Nothing) Then Return False
    If (img送り元 Is Nothing) Then Return False
    rrc.X = 受け.lll
    rrc.Y = 受け.ttt
    rrc.Width = 受け.rrr - 受け.lll
    rrc.Height = 受け.bbb - 受け.ttt
    g受け.DrawImage(img送り元, rrc, 送x, 送y, 送w, 送h, GraphicsUnit.Pixel)
    Return True
End Function
''' <summary>
''' Copies between two device-context handles. It uses BitBlt when ow is below 1 or the sizes match;
''' otherwise it uses StretchBlt after setting stretch mode 3. Example: uw 200 and ow 100 stretch
''' the image to twice the width. A zero handle is logged through qqqqq and returns False.
''' </summary>
Public Function ⅩBitMapCopyDoDo(ByVal hDC受 As Int32, ByVal hDC送 As Int32, ByVal ux As Integer, ByVal uy As Integer, ByVal uw As Integer, ByVal uh As Integer, ByVal ox As Integer, ByVal oy As Integer, ByVal ow As Integer, ByVal oh As Integer) As Boolean
    '   ＢｉｔＢｌｔ
    If (hDC受 <> 0) And (hDC送 <> 0) Then
        If ow < 1 Or (uw = ow And uh = oh) Then
            '拡大なしコピー
            Return (BitBlt(hDC受, ux, uy, uw, uh, hDC送, ox, oy, SRCCOPY) <> 0)
        Else
            ' If the stretch mode cannot be set, no copy is made and False is returned.
            If SetStretchBltMode(hDC受, 3) = 0 Then GoTo BailOut
            Return StretchBlt(hDC受, ux, uy, uw, uh, hDC送, ox, oy, ow, oh, SRCCOPY) <> 0
        End If

    Else
        qqqqq("■ERROR in ⅩBitMapCopyDoDo() ---> NOT (hDC受 <> 0 And hDC送 <> 0)")

    End If
BailOut:
    Return False
End Function
''' <summary>
''' Works in two phases. Mode 1 creates a Graphics, a DC and a bitmap handle, then selects the
''' bitmap into the DC. Mode 2 restores the old bitmap, deletes the handle, releases the DC and
''' disposes the Graphics, all on the same ByRef variables. Mode 2 checks nothing, so it should only
''' follow a successful mode 1.
''' </summary>
Public Function ⅩImageから_GDI用BMPを_作り選択_後で消す(ByVal 作り1_消す2 As Integer, ByRef img As Image, ByRef g As Graphics, ByRef GDIHDC As Int32, ByRef GDIbmp As Int32, ByRef oldbmp As Int32) As Boolean
    If 作り1_消す2 = 1 Then
        If (img Is Nothing) Then Return False

        '貼り付け先のGraphicsオブジェクトを作成
        Try
            g = Graphics.FromImage(img)
        Catch ex As Exception
            Return False
        End Try

        If Not g Is Nothing Then
            'PictureBoxのHDC取得
            GDIHDC = GetDC(img)
            If (GDIHDC <> 0) Then
                'マジックのGDIオブジェクト設定
                GDIbmp = HbitmapFromImage(img)
                If (GDIbmp <> 0) Then
                    'コピー元ビットマップの選択とデフォルトへの復帰
                    oldbmp = SelectObject(GDIHDC, GDIbmp)
                    ' This is the only True exit of mode 1; everything stays alive for mode 2. On
                    ' a failure below, the pieces made so far are undone.
                    If (oldbmp <> 0) Then Return True
                    gggint = DeleteObject(GDIbmp)
                End If
                ReleaseDC(0, GDIHDC)
            End If
            g.Dispose()
        End If
        Return False
    Else
        gggint = SelectObject(GDIHDC, oldbmp)
        gggint = DeleteObject(GDIbmp)
        ReleaseDC(0, GDIHDC)
        g.Dispose()
        Return True
    End If
End Function
''' <summary>
''' Casts to Bitmap and returns HbitmapFromImage's handle. A non-Bitmap image throws at the cast,
''' shows a message box and returns the default 0.
''' </summary>
Public Function ⅩBmpMakeFromImage(ByVal Img As Image) As Int32
    'GDI32などのAPIを使うときに、ビットマップハンドルを作って返す
    'BitBlt
    Try
        Dim bmp As Bitmap = CType(img, Bitmap)
        Return HbitmapFromImage(bmp)
    Catch ex As Exception
        MsgBox(ex.ToString)
    End Try
End Function
''' <summary>
''' Receives GDI return values that callers here never check.
''' </summary>
Public gggint As Int32
''' <summary>
''' Changes brightness on imgグレー. With DoNewCopy, both imgグレー and the copy target are first replaced
''' by clones of img元画, and the result is then stretch-copied into the target. Without it, imgグレー is
''' changed in place. imgグレー must not be Nothing even when it is about to be replaced. Under Option
''' Strict Off it is narrowed to Bitmap at the call.
''' </summary>
Public Function ⅩグレーImageMake(ByRef img元画 As Image, ByRef imgグレー As Image, ByRef imgグレーコピー先 As Image, ByVal DoNewCopy As Boolean, ByVal 明るく暗くする_2_to_1_to_0 As Single) As Boolean
    '画像をコピーして、明るくしたり、暗くしたり、拡大したり
    Dim winm As Boolean = False
    If (img元画 Is Nothing) Then Return False
    If (imgグレー Is Nothing) Then Return False

    If DoNewCopy Then
        If (imgグレーコピー先 Is Nothing) Then Return False
        If imgグレー IsNot Nothing Then imgグレー.Dispose()
        imgグレー = img元画.Clone()
        If (imgグレーコピー先 IsNot Nothing) Then imgグレーコピー先.Dispose()
        imgグレーコピー先 = img元画.Clone()

    End If
    winm = ⅩBmpPctBox明るく暗くする_BitsByteAry(imgグレー, 明るく暗くする_2_to_1_to_0)
    If DoNewCopy Then winm = ⅩImage全域StrechCopy(imgグレーコピー先, imgグレー)
    Return winm

End Function
''' <summary>
''' Locks the bitmap, copies its raw bytes out, rescales the first three bytes of each pixel and
''' copies them back. A factor below 1 darkens (channel * r \ 50). A factor of 1 or more lightens
''' toward 255, with r taken from factor - 1. Formats other than 24 or 32 bpp are left untouched but
''' still return True. A fourth (alpha) byte is never changed.
''' </summary>
Public Function ⅩBmpPctBox明るく暗くする_BitsByteAry(ByVal rwBmp As Bitmap, ByRef 明るく暗くする_2_to_1_to_0 As Single) As Boolean
    '   ---------------------------------
    '   byte配列を直接操作する方法    戻り値Boolean
    '   rwBmp          = 書き換えるビットマップ
    '   明るく暗くする_2_to_1_to_0 = 0〜1 = ダーク側  1〜2 = ライト側

    If (rwBmp Is Nothing) Then Return False
    Try
        '   ロック範囲を指定（ロックするのは描画するビットマップを指定する）
        Dim lockRect As New Rectangle(0, 0, rwBmp.Width, rwBmp.Height)
        '   Bitmapデータにアクセスをロック
        Dim bmpData As BitmapData = rwBmp.LockBits(lockRect, System.Drawing.Imaging.ImageLockMode.ReadWrite, rwBmp.PixelFormat)

        Dim a As System.IntPtr = bmpData.Scan0
        Dim bppdiv4 As Integer = 0

        With rwBmp
            Select Case .PixelFormat
                Case System.Drawing.Imaging.PixelFormat.Format24bppRgb
                    bppdiv4 = 3
                Case PixelFormat.Format32bppArgb, PixelFormat.Format32bppPArgb, PixelFormat.Format32bppRgb
                    bppdiv4 = 4
            End Select

            '   通常このルーチン、はり（System.intPtr)がNothingとなる場合は無いので、if条件
            If (bppdiv4 > 2) And (a <> IntPtr.Zero) Then
                ' Stride can be larger than Width * bytes per pixel because rows are padded;
                ' rowLen counts only the pixel bytes.
                Dim strd As Integer = bmpData.Stride
                Dim rowLen As Integer = rwBmp.Width * bppdiv4
                Dim rawLen As Integer = strd * rwBmp.Height
                Dim rbytAry((rawLen) - 1) As Byte

                '   Bitmapの画像データをコピーする
                System.Runtime.InteropServices.Marshal.Copy(a, rbytAry, 0, rawLen)

                '並べる。まず範囲外に行かないよう、補正する
                Dim nOK明るさ As Single
                Dim r As Integer
                Dim w2, w3, w4 As Integer
                Dim vw, vx, vy As Integer
                nOK明るさ = 明るく暗くする_2_to_1_to_0
                Dim dark_lite_OKmove_func As Boolean

                'クォータ計算
                Const qqmin As Single = 0.0
                Const qqmax As Single = 1.0
                dark_lite_OKmove_func = (nOK明るさ >= 1.0)
                ' Example: 0.5 gives r = 25, so 200 becomes 100. 1.5 gives r = 25, so 100 becomes
                ' 100 + 155 * 25 \ 50 = 177. 1.0 leaves pixels unchanged, 2.0 makes them white,
                ' and 0 makes them black.
                nOK明るさ = Ⅹ数値範囲Sng(qqmin, qqmax, IIf(nOK明るさ < 1.0, nOK明るさ, nOK明るさ - 1.0))
                '今度は整数にキャストする
                r = nOK明るさ * 50
                Dim i As Integer = 0
                Do
                    w2 = rbytAry(i)
                    w3 = rbytAry(i + 1)
                    w4 = rbytAry(i + 2)

                    If dark_lite_OKmove_func Then
                        vw = w2 + (255 - w2) * r \ 50
                        vx = w3 + (255 - w3) * r \ 50
                        vy = w4 + (255 - w4) * r \ 50
                    Else
                        vw = w2 * r \ 50
                        vx = w3 * r \ 50
                        vy = w4 * r \ 50
                    End If
                    If (vw < 0) Then vw = 0
                    If (vw > 255) Then vw = 255
                    If (vx < 0) Then vx = 0
                    If (vx > 255) Then vx = 255
                    If (vy < 0) Then vy = 0
                    If (vy > 255) Then vy = 255

                    rbytAry(i) = CType(vw, Byte)
                    rbytAry(i + 1) = CType(vx, Byte)
                    rbytAry(i + 2) = CType(vy, Byte)
                    i += bppdiv4
                    ' Skips a row's padding. Example: width 3 at 24 bpp gives rowLen 9 and stride
                    ' 12, so after the pixel at 6, i becomes 9 and jumps to 12.
                    If (i Mod strd) >= rowLen Then i += strd - (i Mod strd)
                    '場合によっては非常に大きな数が来てしまい、+1があふれる事があるのでUBOUNDが取れなくなる
                Loop Until i > (rbytAry.Length - 1)    ' Ⅹ文配列の終わりが (i + 1)より上なら抜ける

                '値を元に戻す
                System.Runtime.InteropServices.Marshal.Copy(rbytAry, 0, a, rawLen)

                ReDim rbytAry(0)
            End If

            'ロックを解除
            rwBmp.UnlockBits(bmpData)
            Return True
        End With
    Catch
        MsgBox(ErrorToString())
    End Try
    Return False
End Function

''' <summary>
''' Makes 受img show 送img's picture. A Nothing target gets a clone. A target of the same size is
''' copied into in place, so other references to it see the new pixels. Otherwise, or if that copy
''' fails, the old image is disposed and replaced by a clone. The result is False only when 送img is
''' Nothing.
''' </summary>
Public Function ⅩImage_Copy_or_Clone(ByRef 受img As Image, ByRef 送img As Image) As Boolean
    Dim bw As Boolean

    If 送img Is Nothing Then Return False
    If 受img Is Nothing Then
        '新規に複製作成
        受img = 送img.Clone
    Else
        bw = False
        If (送img.Width = 受img.Width) And (送img.Height = 受img.Height) Then bw = ⅩImage全域StrechCopy(受img, 送img) '   サイズ一致なら、そのままあるのに高速コピー
        If bw = False Then
            受img.Dispose()
            受img = 送img.Clone
        End If
    End If

    Return True
End Function
End Module
