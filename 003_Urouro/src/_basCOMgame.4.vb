' Helper routines for file and folder paths, URL-like strings, file-name validation, text file
' reading and writing, "name=value" lines and string arrays. Most array helpers treat index 0 as a
' spare slot and keep data in indexes 1 to UBound. ⅩFileTextOpenSave reads a file into such an
' array and writes it back, and checks the path with ⅩFilePathOrTitleCheck before saving. The two
' integer constants choose between read and write in ⅩIniデーター文_RW. Separator handling is shared:
' conversion, appending and removal all go through Ⅹパスセパレータ変換.
Option Strict Off
Option Explicit On

Imports Microsoft.Win32
Imports System.Drawing
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports System.IO
Imports Microsoft.VisualBasic

Partial Module 五basCOMgame
    ''' <summary>
    ''' Mode codes passed as the first argument of ⅩIniデーター文_RW: RD parses a "name=value" line, WR
    ''' builds one.
    ''' </summary>
    Public Const gcoプロパiniRD As Integer = 17330
    Public Const gcoプロパiniWR As Integer = 17340
    Private r() As String

#Region "USER創作関数 ■■■ファイル・フォルダー・パス関連プロシジャー"
    ''' <summary>
    ''' Shows a not-found message and always returns False, so callers can write "Return ⅩFile…(f)".
    ''' The optional ByRef arguments get their default texts written back into the caller's
    ''' variables. An empty f shows the no-associated-executable message instead of the path.
    ''' </summary>
    Public Function ⅩFileRunOrFolderShowSUB_NoFileMsgShow_ReturnFalse(ByRef f As String, Optional ByRef NoFindMsgTitleStr As String = "", Optional ByRef NoFindMsgDispStr As String = "") As Boolean
        If NoFindMsgTitleStr = "" Then NoFindMsgTitleStr = "ファイルあるいはフォルダが見つかりません"
        If NoFindMsgDispStr = "" Then NoFindMsgDispStr = "ファイルあるいはフォルダが見つかりません" + vbCrLf + vbCrLf + "あるいはこのファイルは、隠しファイルかシステムファイルです。"
        MsgBox(IIf(f = "", "関連付け実行ファイルがありません。", ⅩDBQA(f) + vbCrLf + vbCrLf + NoFindMsgDispStr), MsgBoxStyle.Information, NoFindMsgTitleStr)
        Return False
    End Function
    ''' <summary>
    ''' GetDirectoryName returns Nothing for a root such as "C:\", and that becomes ""; any
    ''' exception also gives "". Example: "C:\a\b.txt" gives "C:\a".
    ''' </summary>
    Public Function Ⅹフルパス名からフォルダパス名あるいは親フォルダパス名を得る(ByRef pf As String) As String
        Try
            Dim sx As String = System.IO.Path.GetDirectoryName(pf)
            If sx Is Nothing Then Return ""
            Return sx
        Catch
        End Try
        Return ""
    End Function
    ''' <summary>
    ''' Swaps every "/" for "\" when the target is "\". With any other target, every "\" is replaced
    ''' by that target. Example: "a/b\c" with "\" gives "a\b\c". The return value is edited in place
    ''' with the Mid statement.
    ''' </summary>
    Public Function Ⅹパスセパレータ変換(ByRef rPathFile As String, ByRef rPathSepStr As String) As String
        Dim r, w As String, c As Short

        Ⅹパスセパレータ変換 = rPathFile
        w = If(rPathSepStr = "\", "/", "\")
        For c = 1 To Len(Ⅹパスセパレータ変換)
            r = Mid(Ⅹパスセパレータ変換, c, 1)
            If r = w Then Mid(Ⅹパスセパレータ変換, c, 1) = rPathSepStr
        Next c
    End Function
    ''' <summary>
    ''' Any separator argument other than "\" is treated as "/". Mixed separators are unified before
    ''' one separator is appended. Example: "C:/x" gives "C:\x\". An empty path stays empty.
    ''' </summary>
    Public Function Ⅹパスセパレータ付加(ByRef rPath As String, Optional ByRef rPathSep As String = "\") As String
        Dim ss As String = rPath

        If ss <> "" Then
            Dim ch As String = IIf(rPathSep = "\", "\", "/")
            ss = Ⅹパスセパレータ変換(ss, ch)
            If Right(ss, 1) <> ch Then ss = ss + ch
        End If
        Return ss
    End Function
    Public Function Ⅹパスセパレータ削除(ByRef pt As String) As String
        '***** 注意 2022'04'27更新 ******
        '***** ghost URL 対応  すなわち \で終端するURL対応のため、
        Ⅹパスセパレータ削除 = pt

        ' A path that mixes both separators is first made all-backslash, so it takes the file-path
        ' branch below.
        If InStr(pt, "\") > 0 And InStr(pt, "/") > 0 Then Ⅹパスセパレータ削除 = Ⅹパスセパレータ変換(pt, "\")
        If InStr(Ⅹパスセパレータ削除, "\") > 0 Then
            '                                                               ===== 渡しファイルパスの場合 =====
            If Right(Ⅹパスセパレータ削除, 1) = "\" And Right(Ⅹパスセパレータ削除, 2) <> ":\" Then
                '                                                       ええっ[c:\]か[d:\] ってフォルダはあるの？？？？スラッシュの前が【コロン】でほしい

                Ⅹパスセパレータ削除 = Left(Ⅹパスセパレータ削除, Len(Ⅹパスセパレータ削除) - 1)
            End If
        Else
            '                                                               ===== 引数ファイルパスではない場合、URLか、セパレータが最後についているパスである。=====

            If Right(Ⅹパスセパレータ削除, 1) = "/" And Right(Ⅹパスセパレータ削除, 2) <> ":/" Then
                '                                                                   ええっ[http://aaa/]か[http:/]ってフォルダはあるの？？？？スラッシュの前が【コロン】でほしいや

                Ⅹパスセパレータ削除 = Left(Ⅹパスセパレータ削除, Len(Ⅹパスセパレータ削除) - 1)
            End If
        End If
    End Function
    ''' <summary>
    ''' A bare name gets a directory separator in front before GetExtension is called. The dot is
    ''' removed unless WithDot is set, and Mid keeps at most 99 characters after it. Example:
    ''' "a\b.TXT" gives "TXT", or ".TXT" with WithDot. Invalid input gives "".
    ''' </summary>
    Public Function Ⅹファイル拡張子(ByRef fl As String, Optional ByRef WithDot As Boolean = False) As String
        Dim s0 As String
        Try
            s0 = fl
            If InStr(s0, Path.DirectorySeparatorChar) = 0 Then s0 = Path.DirectorySeparatorChar & s0
            Dim s1 As String = Path.GetExtension(s0)
            If s1 Is Nothing Then s1 = ""
            If WithDot = False AndAlso Len(s1) > 1 AndAlso Left(s1, 1) = "." Then s1 = Mid(s1, 2, 100)
            Return s1
        Catch ex As Exception
            Return ""
        End Try
    End Function
    Public Function ⅩIsStrHedURLPathHed(ByRef rStr As String) As Boolean
        ⅩIsStrHedURLPathHed = UCase(Left(rStr, 8)) = "HTTPS://" Or UCase(Left(rStr, 7)) = "HTTP://"
    End Function
    ''' <summary>
    ''' True when the string ends in "/" or in ".htm" or ".html", ignoring case.
    ''' </summary>
    Public Function ⅩIsStrEndURLPathEnd(ByRef rStr As String) As Boolean
        ⅩIsStrEndURLPathEnd = Right(rStr, 1) = "/" Or UCase(Right(rStr, 4)) = ".HTM" Or UCase(Right(rStr, 5)) = ".HTML"
    End Function
    Public Function ⅩIsStrURLPath(ByRef rStr As String) As Boolean
        ⅩIsStrURLPath = ⅩIsStrHedURLPathHed(rStr) And ⅩIsStrEndURLPathEnd(rStr)
    End Function
    ''' <summary>
    ''' Returns the trimmed input with its original separators when it passes, or "" when it fails.
    ''' The checks run on a copy with every "/" changed to "\". Example: "C:/data/x.txt" is checked
    ''' as "C:\data\x.txt" and returned unchanged. A bare name such as "x.txt" passes, but "a\b"
    ''' fails because any backslash requires the drive form.
    ''' </summary>
    Public Function ⅩFilePathOrTitleCheck(ByRef rPathFile As String) As String
        Dim r As Short, t, u As String
        Dim T1 As String = Trim(rPathFile)
        t = Ⅹパスセパレータ変換(T1, "\")
        If Len(t) < 1 Or Len(t) > 255 OrElse Left(t, 1) = "." OrElse Right(t, 1) = "." Then Return ""

        '##################################################################################################################################################
        '########【終端スラッシュ(またはバックスラッシュ)なし。 Trimは行っている。】フルパスチェック
        '##################################################################################################################################################

        '------[制御文字及び禁止文字チェック]--------------

        For r = 1 To Len(t)
            u = Mid(t, r, 1)
            ' The character code goes through Math.Abs before the test, so a negative code is
            ' never taken for a control character.
            If Math.Abs(Asc(u)) < 32 Then Return "" '########【制御文字チェック】
            If InStr("*?""<>|", u) > 0 Then Return "" '########【禁止文字チェック】
        Next r

        '##################################################################################################################################################
        '################################################フルパスチェック
        '------[ C:\まで ]--------------
        '2文字目は:
        '3文字目は\
        '以降 \\は無し
        '以降 : が無い

        If InStr(t, ":") > 0 Then
            '########【以下のコロンの数チェック】
            If InStr(t, ":\") <> 2 Then Return ""
            ' The colon is allowed only at position 2, as part of "X:\". A second colon anywhere
            ' after it fails.
            If InStr(3, t, ":") > 0 Then Return "" '########【コロンの数チェック】
        End If
        If InStr(t, "\") > 0 Then
            '########【以下のバックスラッシュの数チェック】
            If InStr(t, ":\") <> 2 Then Return ""
            ' A doubled backslash fails, so UNC paths such as "\\server\share" are rejected, along
            ' with empty path segments.
            If InStr(t, "\\") > 0 Then Return "" '########【バックスラッシュの数チェック】
        End If
        Return T1
    End Function

#End Region

#Region "USER創作関数 ■■■ファイル・フォルダー・名前・パス・URL関連 汎用関数プロシジャー"

    ''' <summary>
    ''' The caller's string is trimmed in place through ByRef. Characters listed in OKErrChrs are
    ''' changed to "0" in a copy only, so they escape both the dot and forbidden-character tests.
    ''' Example: OKErrChrs ":\" lets "C:\x.txt" pass, and "." in OKErrChrs allows a leading dot.
    ''' </summary>
    Public Function ⅩFileNameCheck(ByRef s As String, Optional ByRef OKErrChrs As String = "") As Boolean
        s = Trim(s)  ' このTrimは削除してはいけない 
        Dim S1 As String = s
        Dim nn, i1 As Short
        Dim s_1Moji As String

        nn = CShort(Len(S1))
        If nn < 1 Then Return False

        For i1 = 1 To nn
            s_1Moji = Mid(S1, i1, 1)
            If InStr(OKErrChrs, s_1Moji) > 0 Then Mid(S1, i1, 1) = "0"
        Next i1

        '########【先頭終端ドット chk】
        If Left(S1, 1) = "." Then Return False
        If Right(S1, 1) = "." Then Return False

        For i1 = 1 To nn
            s_1Moji = Mid(S1, i1, 1)
            If InStr("\/:*?""<>|", s_1Moji) > 0 Then Return False
            '########【禁止文字チェック】

            If Math.Abs(Asc(s_1Moji)) < 32 Then Return False
            '########【制御文字チェック】
        Next i1
        Return True
    End Function
    ''' <summary>
    ''' Returns 1 for an existing folder, 2 for an existing file, and 0 for neither. The folder test
    ''' comes first.
    ''' </summary>
    Public Function ⅩFolderOrFileIsValid(ByRef p As String) As Integer
        If Ⅹフォルダは存在(p) Then Return 1
        If Ⅹファイルは存在(p, "") Then Return 2
        Return 0
    End Function
    ''' <summary>
    ''' Semicolon-separated "*.ext" list, in the form file dialog filters use. It is also searched
    ''' as plain text by ⅩファイルはPictureBoxで読み込める画像.
    ''' </summary>
    Public Const gcoファイルはPictureBoxで読み込める画像の_FilePattern_20220509 = "*.bmp;*.jpg;*.jpeg;*.png;*.gif;*.ico;*.tif"
    Public Function ⅩファイルはPictureBoxで読み込める画像の_FilePattern() As String
        Return gcoファイルはPictureBoxで読み込める画像の_FilePattern_20220509
    End Function
    ''' <summary>
    ''' The lowercased extension with its dot is looked up as "*"+ext in the pattern. Example:
    ''' "x.JPG" gives "*.jpg", which is found.
    ''' </summary>
    Public Function ⅩファイルはPictureBoxで読み込める画像(ByRef rPath As String) As Boolean
        Dim s0 As String = LCase(Ⅹファイル拡張子(rPath, True))
        If s0 = "" Then Return False
        Return InStr(ⅩファイルはPictureBoxで読み込める画像の_FilePattern(), "*" & s0) > 0
    End Function
    ''' <summary>
    ''' Dot_Ext_LCase must be given lowercase with a dot, such as ".txt", because it is compared
    ''' with the lowercased dot extension.
    ''' </summary>
    Public Function Ⅹファイルは存在(ByRef rPathFile As String, Optional ByVal Dot_Ext_LCase As String = "") As Boolean
        If Dot_Ext_LCase <> "" Then
            If LCase(Ⅹファイル拡張子(rPathFile, True)) <> Dot_Ext_LCase Then Return False
        End If
        Return My.Computer.FileSystem.FileExists(rPathFile)
    End Function
    ''' <summary>
    ''' One trailing "\" or "/" is removed before DirectoryExists is called. An exception shows a
    ''' message box and returns False.
    ''' </summary>
    Public Function Ⅹフォルダは存在(ByRef rPath As String) As Boolean
        Try
            Dim s0 As String = rPath
            Select Case Right(rPath, 1)
                Case "\", "/"
                    s0 = Left(s0, Len(s0) - 1)
            End Select
            Return My.Computer.FileSystem.DirectoryExists(s0)
        Catch ex As Exception
            MsgBox("ERROR in aaa" + gggCR2 + ex.ToString)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' FileInfo resolves a relative path against the current directory and does not need the file
    ''' to exist. Exceptions show a message and return "".
    ''' </summary>
    Public Function Ⅹファイルの絶対パス(ByVal rPath As String) As String
        Try
            Return My.Computer.FileSystem.GetFileInfo(rPath).FullName
        Catch ex As Exception
            MsgBox(gggCR2 + ex.ToString)
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Mode 1 opens and mode 2 saves. Data 1 means the array is the source or target, and 2 means
    ''' the string. The result is an Integer, so Return True becomes -1 and Return False becomes 0.
    ''' A successful open returns the last used array index, while a save returns -1 on success and
    ''' 0 on failure.
    ''' </summary>
    Public Function ⅩFileTextOpenSave(ByRef rOpen_1_Save_2 As Integer, ByRef rData_配列_1_文字列_2 As Integer, ByRef rPathFile As String, ByRef rwAry() As String, Optional ByRef rwStr As String = "") As Integer
        Try
            Dim sd As String
            Dim c, nn, j As Integer
            Select Case rOpen_1_Save_2
                Case 1
                    '##################################################################################rOpen_1_Save_2
                    ReDim rwAry(0)

                    If Ⅹファイルは存在(rPathFile, "") = False Then Return False
                    ' Files under 2 bytes or over 20,000,000 bytes are refused, and the array is
                    ' left with only element 0.
                    If FileLen(rPathFile) < 2 Or FileLen(rPathFile) > 20000000 Then Return False
                    ' The file is read with the system default ANSI code page, not UTF-8, and the
                    ' same encoding is used when saving.
                    rwStr = My.Computer.FileSystem.ReadAllText(rPathFile, System.Text.Encoding.Default)
                    c = Ⅹ文をカットして配列にする(rwStr, vbCrLf, rwAry, False)

                    ' Trailing elements that are blank after Trim are dropped, then any trailing
                    ' elements equal to vbCrLf. Index 0 is never dropped.
                    Do While Trim(rwAry(c)) = "" And c > 0
                        c = c - 1
                    Loop
                    Do While rwAry(c) = vbCrLf And c > 0
                        c = c - 1
                    Loop
                    ReDim Preserve rwAry(c)

                    If rData_配列_1_文字列_2 = 2 Then
                        rwStr = Ⅹ文を配列から作成(rwAry, vbCrLf, 1, -1, 10000)
                    End If
                    Return c

                Case 2
                    '##################################################################################rOpen_1_Save_2
                    If rData_配列_1_文字列_2 = 1 Then
                        rwStr = Ⅹ文を配列から作成(rwAry, vbCrLf, 1, -1, 10000)
                    End If
                    ' The path must pass ⅩFilePathOrTitleCheck, so a relative path that contains a
                    ' backslash cannot be saved. An existing file is overwritten.
                    If ⅩFilePathOrTitleCheck(rPathFile) = "" Then Return False
                    My.Computer.FileSystem.WriteAllText(rPathFile, rwStr, False, System.Text.Encoding.Default)
                    Return True

                Case Else
                    '##################################################################################rOpen_1_Save_2
                    Return True
            End Select
        Catch
            ' Reset closes files opened with the VB file functions. A failed open also leaves the
            ' caller with a one-element array.
            Reset()
            If rOpen_1_Save_2 = 1 Then ReDim rwAry(0)
            Return False
        End Try
    End Function
    Public Function ⅩVBStrLeft(ByVal rStr As String, ByVal rStrlen As Integer) As String
        Return Left(rStr, rStrlen)
    End Function
    ''' <summary>
    ''' RX is a divisor. The Long/Long division gives a Double, which becomes Long with banker's
    ''' rounding. Example: 1500 with RX 1000 gives 1.5, then 2, then "2". 500 with RX 1000 gives
    ''' 0.5, which rounds to 0 and is raised to "1" because rNum is positive. Zero or negative
    ''' results give "0".
    ''' </summary>
    Public Function ⅩFormatEx(ByRef rNum As Long, Optional ByRef RX As Integer = 1) As String
        Try
            If RX = 1 Then
                If rNum < 1 Then Return "0"
                Return Format(rNum, "###,##0")
            End If
            Dim t1 As Long = rNum / RX
            If t1 = 0 And rNum > 0 Then t1 = 1
            If t1 < 1 Then Return "0"
            Return Format(t1, "###,##0")
        Catch
            MsgBox("ERROR in ⅩFormatEx()")
        End Try
        Return "0"
    End Function
    ''' <summary>
    ''' Leading characters that belong to rDelChars become spaces and are then removed by LTrim.
    ''' Example: "##abc" with "#" gives "abc" and True. LTrim also removes spaces that were already
    ''' there. Empty input returns False and leaves the string unchanged.
    ''' </summary>
    Public Function ⅩStrHedCharDel(ByRef wStr As String, ByRef rDelChars As String) As Boolean
        Dim r As Integer, sCHR As String
        ⅩStrHedCharDel = False
        If Len(rDelChars) < 1 Or Len(wStr) < 1 Then Return False

        For r = 1 To Len(wStr)
            sCHR = Mid(wStr, r, 1)
            If InStr(rDelChars, sCHR) <= 0 Then Exit For
            Mid(wStr, r, 1) = " "
            ⅩStrHedCharDel = True
        Next r
        wStr = LTrim(wStr)
    End Function
    ''' <summary>
    ''' Read mode: 値 is the whole line and must start with 名前, and the text after its first "=" is
    ''' returned. Example: ("Width", "Width=640") gives "640". Write mode returns "名前=値". Any other
    ''' mode, or no match, gives "".
    ''' </summary>
    Public Function ⅩIniデーター文_RW(ByVal gcoプロパiniRD_gcoプロパiniWR As Integer, Optional ByVal 名前 As String = "", Optional ByVal 値 As String = "") As String
        Select Case gcoプロパiniRD_gcoプロパiniWR
            Case gcoプロパiniRD
                If InStr(値, 名前) = 1 Then
                    Dim n As Long = InStr(値, "=")
                    If n > 0 Then Return Mid(値, CInt(n + 1))
                End If
            Case gcoプロパiniWR
                Return 名前 & "=" & 値
        End Select
        Return ""
    End Function
    ''' <summary>
    ''' Searches indexes 1 to UBound and skips index 0. It returns the first index whose element
    ''' starts with the prefix, or 0 when nothing matches or the prefix is empty. NoCase upper-cases
    ''' both sides.
    ''' </summary>
    Public Function Ⅹ文を先頭に持つ文を配列から探す(ByRef ary() As String, ByRef r先頭文 As String, Optional ByRef NoCase As Boolean = True) As Integer
        If r先頭文 = "" Then Return 0
        Dim i As Integer
        Dim st As String = UCase(r先頭文)
        For i = 1 To UBound(ary)
            If NoCase Then
                If InStr(UCase(ary(i)), st) = 1 Then Return i
            Else
                If InStr(ary(i), r先頭文) = 1 Then Return i
            End If
        Next i
        Return 0
    End Function
    ''' <summary>
    ''' Non-empty elements from index 1 are packed to the front in their order. With the
    ''' control-character flag, an element holding only control characters or spaces counts as
    ''' empty, but kept elements are not trimmed. Example: {_, "a", "", "b"} with DoRedim gives {_,
    ''' "a", "b"} and returns 2. Without DoRedim the size stays the same, the tail is cleared and
    ''' UBound is returned.
    ''' </summary>
    Public Function Ⅹ文配列の空の要素を削除する(ByRef ary() As String, ByRef DelWith_0_to_31_127 As Boolean, ByRef DoRedim As Boolean) As Integer
        Dim w(0) As String
        Dim i, si As Integer, ss As String
        ReDim w(UBound(ary))
        si = 0
        For i = 1 To UBound(ary)
            If DelWith_0_to_31_127 Then
                ss = ary(i)
                Ⅹ文内で_Chr_0_to_31_or_127_は空白にし_Trim_する(ss)
                If ss = "" Then ary(i) = ""
            End If
            If Len(ary(i)) > 0 Then
                si = si + 1
                w(si) = ary(i)
            End If
        Next
        If DoRedim Then
            ' ReDim without Preserve also clears element 0.
            ReDim ary(si)
        Else
            si = UBound(ary)
        End If
        For i = 1 To si
            ary(i) = w(i)
        Next
        Return si
    End Function
    ''' <summary>
    ''' Codes 0–31 and 127 become spaces: And binds tighter than Or here. Inner ones stay as spaces
    ''' and only the ends are trimmed. It always returns True.
    ''' </summary>
    Public Function Ⅹ文内で_Chr_0_to_31_or_127_は空白にし_Trim_する(ByRef wStr As String) As Boolean
        If wStr <> "" Then
            Dim i, j As Integer
            For i = 1 To Len(wStr)
                j = Asc(Mid(wStr, i, 1))
                If j < 32 And j >= 0 Or j = 127 Then Mid(wStr, i, 1) = " "
            Next i
            wStr = Trim(wStr)
        End If
        Return True
    End Function
    ''' <summary>
    ''' Drops element 0 and shifts the rest down by one. Example: {"", "a", "b"} gives {"a", "b"}
    ''' and returns the new UBound, 1. A one-element array is left unchanged and returns -1.
    ''' </summary>
    Public Function Ⅹ文配列を壱ベースからゼロベースにする(ByRef rwAry() As String) As Integer
        Try
            Dim q As Integer = UBound(rwAry)
            If q = 0 Then
                Return -1
            End If
            For i As Integer = 0 To q - 1
                rwAry(i) = rwAry(i + 1)
            Next
            q = q - 1

            ReDim Preserve rwAry(q) : Return q
        Catch ex As Exception
            ReDim Preserve rwAry(0) : Return -1
        End Try
    End Function
    ''' <summary>
    ''' Shifts every element up by one and puts "" in slot 0. Example: {"a", "b"} gives {"", "a",
    ''' "b"} and returns 2. A single empty element is treated as an empty list and returns 0.
    ''' </summary>
    Public Function Ⅹ文配列をゼロベースから壱ベースにする(ByRef rwAry() As String) As Integer
        '#############################b##############################################################################
        '################## 0ベースの配列を 壱ベースにする。
        '#############################b##############################################################################

        Try
            If UBound(rwAry) = 0 AndAlso rwAry(0) = "" Then Return 0
            Dim q As Integer = UBound(rwAry) + 1

            ReDim Preserve rwAry(q)
            For i As Integer = q To 1 Step -1
                rwAry(i) = rwAry(i - 1)
            Next
            rwAry(0) = ""
            Return q
        Catch ex As Exception

            ReDim Preserve rwAry(0) : Return 0
        End Try
    End Function
    ''' <summary>
    ''' Copies index by index up to the smaller UBound. The receiver keeps its size, and its
    ''' elements past the sender's end are untouched.
    ''' </summary>
    Public Function Ⅹ文配列のコピー_Not_ReDim_受け配列(ByRef 受け() As String, ByRef 送り() As String) As Boolean
        Try
            Dim jo As Integer = UBound(受け)
            Dim i As Integer
            For i = 0 To UBound(送り)

                If Not i <= jo Then Exit For
                受け(i) = 送り(i)

            Next i
            Return True
        Catch
        End Try
        Return False
    End Function
    ''' <summary>
    ''' The receiver is resized to the sender's bounds, and index 0 is copied too. With the flag, it
    ''' is cut just before the first empty element from index 1. Example: {"h", "a", "", "b"} gives
    ''' {"h", "a"}.
    ''' </summary>
    Public Function Ⅹ文配列のコピー(ByRef 受け() As String, ByRef 送り() As String, Optional 空白のデーター以後は削除してRedimする As Boolean = False) As Boolean
        '      ＣＯＰＹ
        Try
            ReDim 受け(UBound(送り))
            Dim i As Integer
            For i = 0 To UBound(送り)
                受け(i) = 送り(i)
            Next i

            If 空白のデーター以後は削除してRedimする Then
                For i = 1 To UBound(受け)
                    If 受け(i) = "" Then
                        ReDim Preserve 受け(i - 1)
                        Exit For
                    End If
                Next i
            End If

            Return True
        Catch
        End Try
        Return False
    End Function
#End Region

End Module
