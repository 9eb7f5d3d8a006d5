' Keeps the dialog titles and filter strings, and wraps an OpenFileDialog so that callers get the
' chosen paths back in a zero-based array. The general routine passes the last-used folder in and
' out by reference, so passing the same variable on every call makes each dialog open where the
' previous selection was made. The single-image helper calls the general routine with the image
' title and the image filter.
Option Explicit On
Imports VB = Microsoft.VisualBasic
Public Class 五clsFileDlgPathMenu
    Public sファイルを開く As String = "ファイルを開く"
    Public sファイルを保存 As String = "ファイルを保存"

    Public s画像ファイルを開く As String = "画像ファイルを開く"
    Public s画像ファイルを保存 As String = "画像ファイルを保存"

    Public sテキストファイルを開く As String = "テキストファイルを開く"
    Public sテキストファイルを保存 As String = "テキストファイルを保存"

    ''' <summary>
    ''' Filter strings are "description|pattern" pairs joined by "|". The dialog rejects a malformed
    ''' one, and the selection routine then catches the error and uses sフィルタ標準 instead.
    ''' </summary>
    Public sフィルタ画像 As String =
    "画像ファイル (*.JPEG *.BMP *.PNG)|*.jpg;*.jpeg;*.bmp;*.png|すべてのファイル (*.*)|*.*"

    Public sフィルタ文書 As String =
    "テキストファイル (*.txt)|*.txt|すべてのファイル (*.*)|*.*"

    Public sフィルタ文書と画像 As String =
    "テキストファイル (*.txt)|*.txt|画像ファイル (*.JPEG *.BMP *.PNG)|*.jpg;*.jpeg;*.bmp;*.png|すべてのファイル (*.*)|*.*"

    Public sフィルタ標準 As String = "すべてのファイル (*.*)|*.*|テキスト (*.txt)|*.txt|ワードパッド (*.wri)|*.wri|ワード文書 (*.doc)|*.doc|実行ファイル (*.exe)|*.exe|HTMLファイル(*.html;*.htm)|*.html;*.htm|画像ファイル(*.bmp;*.gif;*.jpg)|*.bmp;*.gif;*.jpg"

    '============================================================
    ' フォルダパス付きファイル名を返す
    '============================================================
    Friend Function ファイルオープンダイアログを表示して_一枚の画像ファイル名を返す(ByRef rw前回使用フォルダ As String) As String
        Dim w選択フルパス As String = ""    '<OUT>
        Dim w選択ファイルフルパス_0_Ubound() As String = {""}
        Call ファイルダイアログ表示してファイルを選択(1, Me.s画像ファイルを開く,
                         Me.sフィルタ画像, rw前回使用フォルダ, w選択フルパス, w選択ファイルフルパス_0_Ubound)
        ' The array always has at least element 0, so indexing it is valid even after a cancel.
        ' Whether the path or an empty string comes back depends on the shared flag gggbol.
        Return VB.IIf(gggbol, w選択ファイルフルパス_0_Ubound(0), "")
    End Function


    '============================================================
    ' ファイルダイアログを表示してファイルを選択する
    ' 
    ' 引数
    '     r一枚1_複数2    ' 入力
    '     rDlgタイトル    ' 入力
    '     rフィルタ       ' 入力
    '     rw前回使用フォルダ     ' 入力出力
    '     w選択フルパス   ' 出力
    '     w選択ファイルフルパス_0_Ubound()     ' 出力　REDIM配列
    '
    ' 戻り値
    '     True    ' パスが選択された
    '     False   ' キャンセルされた
    '============================================================
    Friend Function ファイルダイアログ表示してファイルを選択(
                                        ByRef r一枚1_複数2 As Integer,
                                        ByRef rDlgタイトル As String, ByRef rフィルタ As String,
                                        ByRef rw前回使用フォルダ As String, ByRef w選択フルパス As String,
                                        ByRef w選択ファイルフルパス_0_Ubound() As String
                                        ) As Boolean
        ' The output starts as a single empty element, so a cancelled dialog still leaves a valid
        ' array.
        ReDim w選択ファイルフルパス_0_Ubound(0)
        Dim I11 As Integer
        ' Stays -1 unless the user confirms the dialog, so max >= 0 doubles as the OK/cancel
        ' result.
        Dim max As Integer = -1    ' 選択ファイルフルパス_0_Ubound(max)


        Dim fr As New OpenFileDialog
        '複数選択を許可する
        fr.Multiselect = (r一枚1_複数2 <> 1)    ' False:= ( 1枚=1 or <>2)
        'タイトル
        fr.Title = rDlgタイトル

        '初期表示するディレクトリ
        If rw前回使用フォルダ <> "" Then
            fr.InitialDirectory = rw前回使用フォルダ
            fr.RestoreDirectory = False
        Else
            fr.RestoreDirectory = True
        End If

        '表示されるファイルのフィルタ
        Try
            fr.Filter = rフィルタ
        Catch
            fr.Filter = sフィルタ標準
            qqqqq("ERROR OK in ファイルダイアログ表示してファイルを選択()  .Filter ERROR = " & rフィルタ)
        End Try

        If fr.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If fr.Multiselect Then  ' 配列
                max = UBound(fr.FileNames)
                ReDim w選択ファイルフルパス_0_Ubound(max)
                ' max is an upper bound, so the wait cursor appears only for 102 or more files.
                If max > 100 Then Cursor.Current = Cursors.WaitCursor  'カーソルを待機中にする
                For I11 = 0 To max
                    w選択ファイルフルパス_0_Ubound(I11) = fr.FileNames(I11)
                Next
                If max > 100 Then Cursor.Current = Cursors.Default     'カーソルを元に戻す
            Else   ' １枚
                max = 0
                ReDim w選択ファイルフルパス_0_Ubound(max)
                w選択ファイルフルパス_0_Ubound(max) = fr.FileName
            End If
            ' The remembered folder comes from the last selected path and w選択フルパス from the first.
            ' For example, three files give max = 2, so the folder is taken from element 2 and the
            ' function returns True.
            rw前回使用フォルダ = Ⅹフルパス名からフォルダパス名あるいは親フォルダパス名を得る(w選択ファイルフルパス_0_Ubound(max))
            w選択フルパス = Ⅹフルパス名からフォルダパス名あるいは親フォルダパス名を得る(w選択ファイルフルパス_0_Ubound(0))
        End If
        fr = Nothing
        Return (max >= 0)
    End Function
End Class
