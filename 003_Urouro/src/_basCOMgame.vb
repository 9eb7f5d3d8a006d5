' Shared helpers for a Windows Forms program. They copy a clipboard image into a PictureBox, build
' application path and title strings, clamp and step numbers, convert fonts to and from a
' colon-separated string, and copy fonts or colours between controls. The clipboard copy relies on
' Ⅹサイズ計算_受けに合わせて_送りをトリミング to choose a centred source rectangle that matches the target shape. The
' font string round trip runs aaggFontStrChange, then aaggFontDataStrIO, then
' aaggFontStyle_FontProp_ExChange, then Ⅹコントロールフォント変更. Results that callers ignore are stored in
' the shared gggbol, and gggCR2 is placed between the header and the exception text in error
' boxes.
Imports System.Runtime.InteropServices.Marshal
Imports System.Runtime.InteropServices
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.Math

Partial Module 五basCOMgame

  ''' <summary>
  ''' Receives Boolean results that the calling code discards; several functions here overwrite it,
  ''' so it holds no lasting meaning.
  ''' </summary>
  Public gggbol As Boolean

  ''' <summary>
  ''' Date format used for the date shown in brackets after the version number in the window title.
  ''' </summary>
  Public Const gggYearDayFormat = "yyyy/MM/dd"

  Public gggCR2 As String

  ''' <summary>
  ''' With positive stretch sizes the whole clipboard image is stretched to exactly that size.
  ''' Otherwise the size comes from the ratio and the maximum, and the source is cropped to the same
  ''' shape. Returns True only when an image was placed in the PictureBox.
  ''' </summary>
  Function ⅩクリップボードからpctImageへコピー(ByRef pct As PictureBox, 縦横比率minmax As Single, _
                                          指定縦横最大サイズpxel As Integer, _
                                          指定幅_StrechCopy_Use As Integer, 指定高_StrechCopy_Use As Integer) As Boolean
    Dim rImg As Image = Nothing
    Dim imgW, imgH As Integer
    Dim ltmpX, ltmpY, lWid, lHi As Integer

    ' The ratio and maximum-size limits are checked only when the stretch width is below 1, so a
    ' positive stretch width bypasses them.
    If pct Is Nothing Or (指定幅_StrechCopy_Use < 1 And (縦横比率minmax < 0.001 Or 縦横比率minmax > 1000 Or 指定縦横最大サイズpxel < 10 Or 指定縦横最大サイズpxel > 100000)) Then
      ⅩMsgBox_OK_情報("●ⅩクリップボードからpctImageへコピー() で引数の設定エラー発生●")
      Return False
    End If

    Try
      rImg = Clipboard.GetImage()
      If rImg Is Nothing Then
        ⅩMsgBox_OK_情報("クリップボードに画像イメージはありません")
        Return False
      End If

      With pct
        ' The previous image is disposed before it is replaced, so its GDI resources are released
        ' instead of waiting for collection.
        If .Image IsNot Nothing Then .Image.Dispose()

        ' The stretch path needs both sizes to be positive; the whole clipboard image is copied
        ' into them and the aspect ratio is not kept.
        If 指定幅_StrechCopy_Use > 0 And 指定高_StrechCopy_Use > 0 Then
          imgW = 指定幅_StrechCopy_Use
          imgH = 指定高_StrechCopy_Use
          .Image = New Bitmap(imgW, imgH)
          gggbol = Ⅹ受けImage全域に_送Imageの選択領域を_Copy(.Image, rImg, 0, 0, rImg.Width, rImg.Height)
        Else
          ' A ratio above 1 fixes the height at the maximum, e.g. maximum 400 and ratio 2 give 200
          ' x 400. Otherwise the width is fixed and the height is maximum * ratio, so ratio 1
          ' gives 400 x 400.
          If 縦横比率minmax > 1 Then
            imgH = 指定縦横最大サイズpxel
            imgW = CInt(指定縦横最大サイズpxel / 縦横比率minmax)
          Else
            imgW = 指定縦横最大サイズpxel
            imgH = CInt(指定縦横最大サイズpxel * 縦横比率minmax)
          End If
          ' This gives a centred crop of the clipboard image with the target's proportions, so the
          ' later copy fills the new bitmap without distortion.
          gggbol = Ⅹサイズ計算_受けに合わせて_送りをトリミング(imgW, imgH, rImg.Width, rImg.Height, ltmpX, ltmpY, lWid, lHi)
          .Image = New Bitmap(imgW, imgH)
          gggbol = Ⅹ受けImage全域に_送Imageの選択領域を_Copy(.Image, rImg, ltmpX, ltmpY, lWid, lHi)
        End If
        ' Only the size is changed; because BoundsSpecified.Size is passed, the control keeps its
        ' location.
        pct.SetBounds(0, 0, imgW, imgH, BoundsSpecified.Size)
      End With
      Return True
    Catch ex As Exception
      ⅩMsgBox_OK_情報("●ⅩクリップボードからpctImageへコピー() でエラー発生●")
    Finally
      ' The clipboard image is disposed on every path, including early returns and exceptions; the
      ' PictureBox keeps only the new Bitmap.
      If rImg IsNot Nothing Then rImg.Dispose()
    End Try
    ' Reached only after an exception, once the error message has been shown.
    Return False
  End Function

  Function ⅩControlNameStr(ByRef c As Control) As String
    If c Is Nothing Then Return ""
    Return c.Name
  End Function

  Function ⅩAppフォルダ名() As String
    Return My.Application.Info.DirectoryPath
  End Function

  Function ⅩAppタイトル名() As String
    Return ⅩApp関連タイトル名("")
  End Function

  Function ⅩApp関連タイトル名(ByRef rドット付拡張子 As String) As String
    Return My.Application.Info.AssemblyName & rドット付拡張子
  End Function

  Function ⅩAppEXEタイトル名_EXE_付() As String
    Return ⅩApp関連タイトル名(".EXE")
  End Function

  Function ⅩAppEXEのフルパスファイル名() As String
    ' Assumes the executable's file name equals the assembly name plus ".EXE" inside the
    ' application folder.
    Return Ⅹパスセパレータ付加(ⅩAppフォルダ名(), "\") & ⅩAppEXEタイトル名_EXE_付()
  End Function

  ''' <summary>
  ''' A fixed path that is returned without checking that the file exists.
  ''' </summary>
  Function Ⅹワードパッドのフルパスファイル名_In_WinXP() As String
    Return "c:\Program Files\Windows NT\Accessories\wordpad.exe"
  End Function

  Function ⅩExplorerのフルパスファイル名() As String
    Return Ⅹパスセパレータ付加(ⅩSysFolderWindows(), "\") & "Explorer.exe"
  End Function

  Function ⅩAppTmpFileHTML() As String
    ' Path of an HTML file in the application folder, named after the assembly with the extension
    ' ".HTM".
    Return Ⅹパスセパレータ付加(ⅩAppフォルダ名(), "\") & ⅩApp関連タイトル名(".HTM")
  End Function

  Function Ⅹアプリメインウインドタイトル作成(ByRef アプリタイトル As String) As String
    Return アプリタイトル & "　Ver " & Ⅹアプリデーター文字列_バージョンとコンパイル日付()
  End Function

  Function Ⅹアプリデーター文字列_バージョンとコンパイル日付() As String
    Dim ltmp As String
    Dim s As String

    ltmp = ⅩAppEXEのフルパスファイル名()

    If Ⅹファイルは存在(ltmp, "") Then
      s = Format(FileDateTime(ltmp), gggYearDayFormat)
    Else
      s = Format(Now, gggYearDayFormat)
    End If

    Return Format(My.Application.Info.Version.Major, "") & "." & Format(My.Application.Info.Version.Minor, "") & "." & Format(My.Application.Info.Version.Revision, "") & "　(" & s & ")"

  End Function


  ' ふさわしい値が範囲内にあるかをチェックする
  Function aagg数値範囲(dmin As Integer, dmax As Integer, dcheck As Integer) As Integer
    Dim lmin, lmax As Integer

    ' The bounds may be given in either order; they are sorted first, so aagg数値範囲(10, 1, 15)
    ' returns 10 and aagg数値範囲(1, 10, -3) returns 1.
    If dmin < dmax Then
      lmin = dmin
      lmax = dmax
    Else
      lmin = dmax
      lmax = dmin
    End If

    aagg数値範囲 = dcheck
    If aagg数値範囲 > lmax Then aagg数値範囲 = lmax
    If aagg数値範囲 < lmin Then aagg数値範囲 = lmin
  End Function

  ''' <summary>
  ''' Single overload with the same sort-then-clamp logic; Visual Basic chooses the overload from
  ''' the argument types.
  ''' </summary>
  Function aagg数値範囲(dmin As Single, dmax As Single, dcheck As Single) As Single
    Dim lmin, lmax As Single

    If dmin < dmax Then
      lmin = dmin
      lmax = dmax
    Else
      lmin = dmax
      lmax = dmin
    End If

    aagg数値範囲 = dcheck
    If aagg数値範囲 > lmax Then aagg数値範囲 = lmax
    If aagg数値範囲 < lmin Then aagg数値範囲 = lmin
  End Function

  ''' <summary>
  ''' Long overload of the same clamp, for values outside the Integer range.
  ''' </summary>
  Function aagg数値範囲(dmin As Long, dmax As Long, dcheck As Long) As Long
    Dim lmin, lmax As Long

    If dmin < dmax Then
      lmin = dmin
      lmax = dmax
    Else
      lmin = dmax
      lmax = dmin
    End If

    aagg数値範囲 = dcheck
    If aagg数値範囲 > lmax Then aagg数値範囲 = lmax
    If aagg数値範囲 < lmin Then aagg数値範囲 = lmin
  End Function

  ''' <summary>
  ''' Double overload of the same clamp.
  ''' </summary>
  Function aagg数値範囲(dmin As Double, dmax As Double, dcheck As Double) As Double
    Dim lmin, lmax As Double

    If dmin < dmax Then
      lmin = dmin
      lmax = dmax
    Else
      lmin = dmax
      lmax = dmin
    End If

    aagg数値範囲 = dcheck
    If aagg数値範囲 > lmax Then aagg数値範囲 = lmax
    If aagg数値範囲 < lmin Then aagg数値範囲 = lmin
  End Function


  ''' <summary>
  ''' Going above the maximum wraps to the minimum rather than carrying the excess: current 9, step
  ''' 2, minimum 0, maximum 10 gives 11, which becomes 0. A negative step is never checked against
  ''' the minimum.
  ''' </summary>
  Function Ⅹカウントアップ(ByRef rw現在の値 As Integer, _
                               一回のアップ数 As Integer, _
                               最低数 As Integer, 最高数 As Integer) As Integer
    rw現在の値 += 一回のアップ数
    If rw現在の値 > 最高数 Then rw現在の値 = 最低数
    Return rw現在の値
  End Function

  ''' <summary>
  ''' Only burns CPU time. x is reset to 10000 whenever it falls below 10, so repeated roots never
  ''' settle, and the loop count is returned unchanged.
  ''' </summary>
  Function Ⅹ数値計算時間稼ぎ(ByVal 繰り返し回数 As Integer) As Integer
    Dim i As Integer
    Dim x As Double = 10000
    For i = 1 To 繰り返し回数
      x = (x ^ 0.99999) ^ 0.99999
      If x < 10 Then x = 10000
    Next
    Return 繰り返し回数
  End Function

  ''' <summary>
  ''' The search starts at index 1, so element 0 is never compared; 0 means "not found".
  ''' </summary>
  Function Ⅹ数値の配列内のインデックス(ByRef nFind As Integer, ByRef IntAry() As Integer) As Integer
    Dim i As Integer
    For i = 1 To UBound(IntAry)
      If nFind = IntAry(i) Then Return i
    Next
    Return 0
  End Function

  '渋い方法で参照渡し版
  Function ⅩBitsAnd(ByRef rMainVal As Integer, ByRef rChkVal As Integer) As Boolean
    ⅩBitsAnd = (rMainVal And rChkVal) = rChkVal
  End Function

  ''' <summary>
  ''' Integer clamp with bounds in either order, the same as the Integer aagg数値範囲.
  ''' </summary>
  Function Ⅹ数値範囲Int(dmin As Integer, dmax As Integer, dcheck As Integer) As Integer
    Dim lmin, lmax As Integer

    If dmin < dmax Then
      lmin = dmin
      lmax = dmax
    Else
      lmin = dmax
      lmax = dmin
    End If

    Ⅹ数値範囲Int = dcheck
    If Ⅹ数値範囲Int > lmax Then Ⅹ数値範囲Int = lmax
    If Ⅹ数値範囲Int < lmin Then Ⅹ数値範囲Int = lmin
  End Function


  ''' <summary>
  ''' The arguments are ByRef only by declaration; none is modified, so callers' values stay
  ''' unchanged.
  ''' </summary>
  Function Ⅹ数値範囲Sng(ByRef dmin As Single, ByRef dmax As Single, ByRef dcheck As Single) As Single
    Dim lmin, lmax As Single

    If dmin < dmax Then
      lmin = dmin
      lmax = dmax
    Else
      lmin = dmax
      lmax = dmin
    End If

    Ⅹ数値範囲Sng = dcheck
    If Ⅹ数値範囲Sng > lmax Then Ⅹ数値範囲Sng = lmax
    If Ⅹ数値範囲Sng < lmin Then Ⅹ数値範囲Sng = lmin
  End Function

  ''' <summary>
  ''' Finds the largest centred part of the source that has the receiver's height-to-width ratio.
  ''' For a 400x200 target (r 0.5) and an 800x600 source (rr 0.75), r &lt; rr, so the result is
  ''' width 800, height 400, top (600-400)\2 = 100. For a 200x400 target (r 2), the else branch
  ''' gives height 600, width 300, left (800-300)\2 = 250.
  ''' </summary>
  Function Ⅹサイズ計算_受けに合わせて_送りをトリミング(ByVal 受け幅 As Integer, ByVal 受け高 As Integer,
                                       ByVal 送り幅 As Integer, ByVal 送り高 As Integer,
                                       ByRef wLeft As Integer, ByRef wTop As Integer,
                                       ByRef wWidth As Integer, ByRef wHeight As Integer) As Boolean
    Dim r, rr As Single

    ' The outputs are set before validation, so a False return still leaves the whole source
    ' rectangle in them.
    wLeft = 0 : wTop = 0    ' コピー元（送り）のスタート位置
    wWidth = 送り幅 : wHeight = 送り高  ' コピー元（送り）の幅高さ  これで大きめにコピーされる

    If 受け幅 < 1 Or 受け高 < 1 Or 送り幅 < 1 Or 送り高 < 1 Then Return False

    r = 受け高 / 受け幅
    rr = 送り高 / 送り幅   '大きめにコピーされるのを元のほうの送り枚サイズに戻すときに使う
    ' When the target is flatter than the source, the full width is kept and height is trimmed;
    ' otherwise the full height is kept and width is trimmed.
    If r < rr Then
      wWidth = 送り幅 ' 大きめ値が設定されている
      wLeft = 0
      wHeight = Int(wWidth * r)
      wTop = (送り高 - wHeight) \ 2  'これで中央寄せ
    Else
      wHeight = 送り高
      wTop = 0
      wWidth = Int(wHeight / r)
      wLeft = (送り幅 - wWidth) \ 2  'これで中央寄せ
    End If
    Return True
  End Function

  ''' <summary>
  ''' The count grows with the square root of the distance. From (0,0) to (300,400) the distance is
  ''' 500, its square root is about 22.36, and with speed 2 CInt gives 45, which is then clamped to
  ''' the given minimum and maximum.
  ''' </summary>
  Function Ⅹ画面内での移動用配列の要素数の設定_平方根で(ByRef rx1 As Integer, ByRef ry1 As Integer,
                                  ByRef rx2 As Integer, ByRef ry2 As Integer, ByRef rスピード倍数_01_to_10 As Single,
                                  ByRef r要素min As Integer, ByRef r要素max As Integer) As Integer
    Dim dw As Integer = rx2 - rx1
    Dim dh As Integer = ry2 - ry1
    Dim d As Double = System.Math.Sqrt(dw * dw + dh * dh)
    Return Ⅹ数値範囲Int(r要素min, r要素max, CInt(System.Math.Sqrt(d) * rスピード倍数_01_to_10))
  End Function

  '============================================================

  Function aaggFontStrChange(ToFont_0_ToString_1 As Integer, ByRef rwCont As Control, ByRef rwDataStr As String, rSizeMin As Integer, rSizeMax As Integer) As Boolean
    ' Mode 0 parses rwDataStr and applies it to the control; any other mode reads the control's
    ' font and writes the string. This is the default font name used when nothing else is given.
    Dim wname As String = "メイリオ"
    Dim wsize As Integer
    Dim wbold, witalic, wunderline, wstrikeout As Boolean
    Dim wstyle As FontStyle = FontStyle.Regular

    If rwCont Is Nothing Then Return False
    Try
      ' aaggFontDataStrIO returns True in mode 0 even for a malformed string, so that string
      ' yields the default font rather than a False result.
      If ToFont_0_ToString_1 = 0 Then
        If Not aaggFontDataStrIO(ToFont_0_ToString_1, rwDataStr, wname, wsize, wbold, witalic, wunderline, wstrikeout, rSizeMin, rSizeMax) Then Return False
        ' wstyle starts as Regular; the flags are combined into it to produce the style passed to
        ' the control.
        gggbol = aaggFontStyle_FontProp_ExChange(1, wstyle, wbold, witalic, wunderline, wstrikeout)
        Return Ⅹコントロールフォント変更(rwCont, wname, wsize, wstyle)
      End If
      ' コントロールからのデータ入手
      wname = rwCont.Font.Name
      ' CInt rounds fractional point sizes, using banker's rounding, so a 10.5-point font is
      ' stored as 10.
      wsize = CInt(rwCont.Font.Size)
      wstyle = rwCont.Font.Style
      gggbol = aaggFontStyle_FontProp_ExChange(0, wstyle, wbold, witalic, wunderline, wstrikeout)
      Return aaggFontDataStrIO(ToFont_0_ToString_1, rwDataStr, wname, wsize, wbold, witalic, wunderline, wstrikeout, rSizeMin, rSizeMax)
    Catch ex As Exception

    End Try
    ' Exceptions are swallowed without a message and reported only as False.
    Return False
  End Function

  ''' <summary>
  ''' The string format is "name:size:bold:italic:underline:strikeout"; parsing reads the six pieces
  ''' from indices 1 to 6.
  ''' </summary>
  Function aaggFontDataStrIO(ToDataVal_0_ToString_1 As Integer,
                             ByRef rwDataStr As String,
                             ByRef rw名前 As String, ByRef rwサイズ As Integer,
                             ByRef rw太字 As Boolean, ByRef rw斜体 As Boolean, ByRef rw下線 As Boolean, ByRef rw取消線 As Boolean, rSizeMin As Integer, rSizeMax As Integer) As Boolean

    Dim s_hensuu() As String
    Dim y As Integer
    Dim tmp As String
    Dim cutStr As String = ":"

    ' The outputs are reset to メイリオ, 9 points and plain before parsing, so any string that does
    ' not split into exactly six pieces leaves these defaults.
    If ToDataVal_0_ToString_1 = 0 Then
      rw名前 = "メイリオ"
      rwサイズ = 9
      rw太字 = False
      rw斜体 = False
      rw下線 = False
      rw取消線 = False
      ReDim s_hensuu(0)
      If 6 = Ⅹ文をカットして配列にする(rwDataStr, cutStr, s_hensuu, False) Then
        rw名前 = s_hensuu(1)
        ' Val returns 0 for non-numeric text, which the clamp then raises to rSizeMin.
        rwサイズ = Ⅹ数値範囲Int(rSizeMin, rSizeMax, CInt(Val(s_hensuu(2))))
        rw太字 = aaggBoolFromStr(s_hensuu(3))
        rw斜体 = aaggBoolFromStr(s_hensuu(4))
        rw下線 = aaggBoolFromStr(s_hensuu(5))
        rw取消線 = aaggBoolFromStr(s_hensuu(6))
      End If
      Return True
    End If

    ' 受けデータに
    tmp = IIf(rw名前 = "", "メイリオ", rw名前)
    ' An empty name is written as メイリオ, and the size is clamped before it is written, so saved
    ' strings always parse back within the range.
    y = Ⅹ数値範囲Int(rSizeMin, rSizeMax, rwサイズ)
    rwDataStr = tmp & cutStr & y & cutStr & aaggBoolToStr(rw太字) & cutStr & aaggBoolToStr(rw斜体) & cutStr & aaggBoolToStr(rw下線) & cutStr & aaggBoolToStr(rw取消線)
    Return True
  End Function

  ''' <summary>
  ''' Mode 0 splits a FontStyle into four flags. Any other mode builds the style from the flags.
  ''' </summary>
  Function aaggFontStyle_FontProp_ExChange(opStyle_Get_0_Set_1 As Integer, ByRef rwStyle As FontStyle,
                                           ByRef rwBold As Boolean,
                                           ByRef rwItalic As Boolean,
                                           ByRef rwUnderline As Boolean,
                                           ByRef rwStrikeout As Boolean) As Boolean

    ' In the set branch, each step either ORs in its own flag or rebuilds the style from the other
    ' three flags. Checked case by case, the final style is exactly the union of the True flags;
    ' bold and underline True gives Bold Or Underline.
    If opStyle_Get_0_Set_1 = 0 Then
      ' FontStyle から各フラグ取得
      rwBold = (rwStyle And FontStyle.Bold) = FontStyle.Bold
      rwItalic = (rwStyle And FontStyle.Italic) = FontStyle.Italic
      rwUnderline = (rwStyle And FontStyle.Underline) = FontStyle.Underline
      rwStrikeout = (rwStyle And FontStyle.Strikeout) = FontStyle.Strikeout
    Else
      ' 各フラグから FontStyle 作成
      If rwBold = True Then
        rwStyle = rwStyle Or FontStyle.Bold
      Else
        rwStyle = CInt(IIf(rwItalic = True, FontStyle.Italic, 0) Or IIf(rwUnderline = True, FontStyle.Underline, 0) Or IIf(rwStrikeout = True, FontStyle.Strikeout, 0))
      End If

      If rwItalic = True Then
        rwStyle = rwStyle Or FontStyle.Italic
      Else
        rwStyle = CInt(IIf(rwBold = True, FontStyle.Bold, 0) Or IIf(rwUnderline = True, FontStyle.Underline, 0) Or IIf(rwStrikeout = True, FontStyle.Strikeout, 0))
      End If

      If rwUnderline = True Then
        rwStyle = rwStyle Or FontStyle.Underline
      Else
        rwStyle = CInt(IIf(rwBold = True, FontStyle.Bold, 0) Or IIf(rwItalic = True, FontStyle.Italic, 0) Or IIf(rwStrikeout = True, FontStyle.Strikeout, 0))
      End If

      If rwStrikeout = True Then
        rwStyle = rwStyle Or FontStyle.Strikeout
      Else
        rwStyle = CInt(IIf(rwBold = True, FontStyle.Bold, 0) Or IIf(rwItalic = True, FontStyle.Italic, 0) Or IIf(rwUnderline = True, FontStyle.Underline, 0))
      End If
    End If

    Return True

  End Function

  ''' <summary>
  ''' Receivers are handled in order, and the first one that fails stops the chain; for 受2 onward
  ''' this includes a receiver that is Nothing. Only a failure on 受1 returns False; a stop at a
  ''' later receiver still returns True.
  ''' </summary>
  Function ⅩObjColorFontCopy(送 As Control,
                             受1 As Control,
        Optional 受2 As Control = Nothing,
        Optional 受3 As Control = Nothing,
        Optional 受4 As Control = Nothing,
        Optional 受5 As Control = Nothing,
        Optional 受6 As Control = Nothing,
        Optional 受7 As Control = Nothing,
        Optional 受8 As Control = Nothing,
        Optional 受9 As Control = Nothing,
        Optional 受10 As Control = Nothing) As Boolean

    If Not ⅩObjColorFontCopy_sub(送, 受1) Then Return False
    If Not ⅩObjColorFontCopy_sub(送, 受2) Then Return True
    If Not ⅩObjColorFontCopy_sub(送, 受3) Then Return True
    If Not ⅩObjColorFontCopy_sub(送, 受4) Then Return True
    If Not ⅩObjColorFontCopy_sub(送, 受5) Then Return True
    If Not ⅩObjColorFontCopy_sub(送, 受6) Then Return True
    If Not ⅩObjColorFontCopy_sub(送, 受7) Then Return True
    If Not ⅩObjColorFontCopy_sub(送, 受8) Then Return True
    If Not ⅩObjColorFontCopy_sub(送, 受9) Then Return True
    Call ⅩObjColorFontCopy_sub(送, 受10)
    Return True
  End Function
  ''' <summary>
  ''' A receiver that is Nothing returns False with no message; any exception, for example from a
  ''' sender that is Nothing, shows a message box and also returns False.
  ''' </summary>
  Function ⅩObjColorFontCopy_sub(送 As Control, 受 As Control) As Boolean
    '*参照:  👺7 実行時にフォントのプロパティを設定する
    If 受 Is Nothing Then Return False
    Try
      受.Font = 送.Font      ' ByVal font As Font
      受.ForeColor = 送.ForeColor
      受.BackColor = 送.BackColor
      Return True
    Catch ex As Exception
      MsgBox("ERROR in ⅩObjColorFontCopy_sub()" & gggCR2 & ex.ToString)
    End Try
    Return False
  End Function

  'フォントサイズの変更関数
  Function ⅩFontSizeChange(cont As Control, rNewSize As Single, Optional rSizeMin As Single = 8, Optional rSizeMax As Single = 72) As Single

    ' Returns the size actually applied, so a request for 100 with the default limits sets 72 and
    ' returns 72; 0 means nothing was changed.
    If cont Is Nothing Then Return 0
    Try
      ' 設定範囲のチェック
      Dim rChkResult As Single = Ⅹ数値範囲Sng(rSizeMin, rSizeMax, rNewSize)
      ' 設定Font
      With cont
        ' The name, style and unit are kept, and only the size is replaced.
        .Font = New Font(.Font.Name, rChkResult, .Font.Style, .Font.Unit)
      End With
      Return rChkResult

    Catch ex As Exception
      qqqqq("ERROR in ⅩFontSizeChange()" & gggCR2 & ex.ToString)
    End Try
    Return 0
  End Function

  '=====================================================================
  'コントロールの太字　設・解　関数
  '=====================================================================
  '太字の表示を切り替える
  Function Ⅹコントロールフォント変更_Bold(ByRef Cont As Control, bold As Boolean) As Boolean

    Try
      With Cont
        ' The font is rebuilt only when bold must change. Switching bold on replaces the style
        ' with Bold alone, and switching it off gives Regular, so italic and underline are lost
        ' either way; Refresh always runs.
        If bold <> .Font.Bold Then
          If bold = True Then
            .Font = New Font(.Font, FontStyle.Bold)
          Else
            .Font = New Font(.Font, FontStyle.Regular)
          End If
        End If
        .Refresh()
      End With
      Return True

    Catch ex As Exception
      MsgBox("ERROR in Ⅹコントロールフォント変更_Bold()" & gggCR2 & ex.ToString)
    End Try
    Return False
  End Function

  Function Ⅹコントロールフォント変更(ByRef Cont As Control, フォント名 As String, フォントサイズ As Single) As Boolean

    Try
      ' Bold, italic and underline carry over from the current font, but strikeout is masked out.
      Dim fntStyle As FontStyle = Cont.Font.Style And (FontStyle.Bold Or FontStyle.Italic Or FontStyle.Underline)
      Dim fnt As New Font(フォント名, フォントサイズ, fntStyle)
      Cont.Font = fnt
      Cont.Refresh()
      Return True

    Catch ex As Exception
      MsgBox("ERROR!!!  Ⅹコントロールフォント変更()" & gggCR2 & ex.ToString)
    End Try
    Return False
  End Function

  ''' <summary>
  ''' Overload that takes an explicit style; aaggFontStrChange uses it so that the parsed strikeout
  ''' flag is kept.
  ''' </summary>
  Function Ⅹコントロールフォント変更(ByRef Cont As Control, フォント名 As String, フォントサイズ As Single, フォントFontStyle As FontStyle) As Boolean

    Try
      Dim fnt As New Font(フォント名, フォントサイズ, フォントFontStyle)
      Cont.Font = fnt
      Cont.Refresh()
      Return True

    Catch ex As Exception
      MsgBox("ERROR!!!  Ⅹコントロールフォント変更()" & gggCR2 & ex.ToString)
    End Try
    Return False
  End Function

  Function Ⅹフォントコンボ簡易リスト作成(ByRef wFonts() As String,
                                  Optional ByRef wCommbo As ComboBox = Nothing,
                                  Optional ByRef r選択フォント名 As String = "",
                                  Optional ByRef r非表示フォント名追加リスト As String = "",
                                  Optional ByRef r配列からもフォント名を削除する As Boolean = False) As Integer
    ' Names are separated by "::", and the caller's extra names are appended before the final
    ' separator.
    Dim a削除フォントリスト As String = "::削除フォントリスト " &
        "= ::::Modern::VisualUI::Roman::Script::Courier::MS Serif::MS Sans Serif::Marlett::Arial::Arabic Transparent::Arial Baltic::" &
        "Arial CE::Arial CYR::Arial Greek::Arial TUR::Arial Black::Calibri::Calibri Light::Cambria::Cambria Math::Candara::" &
        "Comic Sans MS::Consolas::Constantia::Corbel::Courier New::Courier New Baltic::Courier New CE::Courier New CYR::" &
        "Courier New Greek::Courier New TUR::Ebrima::Franklin Gothic Medium::Gabriola::Gadugi::Georgia::Impact::" &
        "Javanese Text::Leelawadee UI::Leelawadee UI Semilight::Lucida Console::Lucida Sans Unicode::Malgun Gothic::" &
        "Malgun Gothic Semilight::Microsoft Himalaya::Microsoft JhengHei::Microsoft JhengHei UI::Microsoft JhengHei Light::" &
        "Microsoft JhengHei UI Light::Microsoft New Tai Lue::Microsoft PhagsPa::Microsoft Sans Serif::Microsoft Tai Le::" &
        "Microsoft YaHei::Microsoft YaHei UI::Microsoft YaHei Light::Microsoft YaHei UI Light::Microsoft Yi Baiti::" &
        "MingLiU -ExtB::PMingLiU -ExtB::MingLiU_HKSCS -ExtB::Mongolian Baiti::MV Boli::Myanmar Text::Nirmala UI::" &
        "Nirmala UI Semilight::Palatino Linotype::Segoe MDL2 Assets::Segoe Print::Segoe Script::Segoe UI::Segoe UI Black::" &
        "Segoe UI Emoji::Segoe UI Historic::Segoe UI Light::Segoe UI Semibold::Segoe UI Semilight::Segoe UI Symbol::" &
        "SimSun::NSimSun::SimSun -ExtB::Sitka Small::Sitka Text::Sitka Subheading::Sitka Heading::Sitka Display::" &
        "Sitka Banner::Sylfaen::Symbol::Tahoma::Times New Roman::Times New Roman Baltic::Times New Roman CE::" &
        "Times New Roman CYR::Times New Roman Greek::Times New Roman TUR::Trebuchet MS::Verdana::Webdings::Wingdings::" &
        "Abadi MT Condensed::Wingdings 2::Wingdings 3::MingLiU-ExtB::PMingLiU-ExtB::MingLiU_HKSCS-ExtB::SimSun-ExtB::" &
        "Bahnschrift Light::Bahnschrift SemiLight::Bahnschrift::Bahnschrift SemiBold::Bahndensed::" &
        "Bahnschrift SemiBold SemiConden::Bahnschrift Light Condensed::Bahnschrift SemiLight Condensed::Nina::" &
        "Bahnschrift Light SemiCondensed::Bahnschrift SemiLight SemiConde::Bahnschrift SemiCondensed::" &
        "Bahnschrift Condensed::Bahnschrift SemiBold Condensed::Candara Light::Corbel Light::" &
        "Ink Free::HoloLens MDL2 Assets::::" & r非表示フォント名追加リスト & "::"
    Dim y As Integer = 0
    ' When fonts are listed and a combo box is given, the requested font is selected, or the first
    ' item when the search returns a negative value, and that index is returned.
    If Ⅹフォントリストアップ(wFonts, wCommbo, a削除フォントリスト, r配列からもフォント名を削除する) > 0 Then
      If wCommbo IsNot Nothing Then
        If Ⅹコンボボックスで文を探し存在すればそれを選択(wCommbo, r選択フォント名, True) < 0 Then
          wCommbo.SelectedIndex = 0
        End If
        Return wCommbo.SelectedIndex
      End If
      y = -1
    Else
      y = -1
    End If
    ' -1 is returned when no fonts are listed, and also when fonts are listed but no combo box was
    ' given.
    Return y
  End Function

End Module
