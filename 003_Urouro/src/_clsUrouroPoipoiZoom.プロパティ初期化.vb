' Reads, writes and resets the card-count, card-size, speed, sound, background and vanishing-card
' settings of this class through one dispatcher keyed by an integer command. 17300 loads defaults,
' 17330 parses INI lines and 17340 writes them into a string array. Each setting's _RW function
' answers the same command set, so the three branches must list the settings in the same order.
' After its own block, the dispatcher passes the same command, array and position to DlgFileゲーム用
' and ooユラユラ so their settings follow in the same file. pカード枚数_RW shows the pattern: one state
' field (cy) bounded by cx..cz, mirrored into checked menu items.
Option Explicit On
Partial Public Class 五clsUrouroPoipoiZoom

    ''' <summary>
    ''' Lower bound of the card-count menu range; the loops in pカード枚数_RW visit da(cx) through
    ''' da(cz).
    ''' </summary>
    Private cx As Integer
    ''' <summary>
    ''' Current card-count menu index; pカード枚数_RW reads and writes it, and command 17370 maps it to a
    ''' card count.
    ''' </summary>
    Private cy As Integer
    ''' <summary>
    ''' Upper bound of the card-count menu range, paired with cx.
    ''' </summary>
    Private cz As Integer
    ''' <summary>
    ''' Menu items indexed cx..cz, so it must hold an item at every index in that range.
    ''' </summary>
    Private da() As ToolStripMenuItem

#Region "プロパティ 初期化　INI読出し下記並び順"
    'このメソッドとプロパティの順序はシンクロする
    'とくにユーザーカード及び_RWメソッドを使うカード関係
    Friend Function aaプロパティ初期化_INI読出し書込みsub(ByRef プロパコマンド As Integer, ByRef ini配列() As String, ByRef CurIDX As Integer) As Boolean
        ' Written as the first and last line of the 17340 block, so this section is framed by the
        ' same marker on both sides.
        Const c共通開始 As String = "*********************ポイウロデーター*********************"  '******
        ' Writes in 17340 stop once CurIDX would pass this last valid index.
        Dim maxIDX As Integer = UBound(ini配列)
        Select Case プロパコマンド
            ' Defaults are applied in this order; the card-count default must be set before the
            ' card-size settings.
            Case 17300   '※カード枚数_Xプロパ初期化など共通処理_カードサイズ変更より先に初期化しとく
                pユーザーカードのデーター_RW(プロパコマンド)
                pカード枚数_RW(プロパコマンド)
                pゲームカードのサイズ_RW(プロパコマンド)
                p残り枚数でカードサイズ変更_RW(プロパコマンド)
                pカードをズーミング_RW(プロパコマンド)
                pゲームカードのサイズ大中小_RW(プロパコマンド)
                pカードサイズ枠の太さ_RW(プロパコマンド)
                pカードスピードCPU性能差の補正_RW(プロパコマンド)
                pカードスピード_RW(プロパコマンド)
                p移動ライン曲率_RW(プロパコマンド)
                pサウンドを鳴らす_RW(プロパコマンド)
                pゲームカード型_RW(プロパコマンド) '※画像ファイル・音楽ファイル読み込み前に
                pゲームカード型使用中の現在のIDX_RW(プロパコマンド)
                pゲーム背景画像を表示_RW(プロパコマンド)
                pゲーム背景画像の明るさ_RW(プロパコマンド)
                pゲーム背景画像の切り替え時間間隔_RW(プロパコマンド)
                pサウンドファイル_RW(プロパコマンド)
                ' The sound-file array is handled through the shared gggstrary rather than a field
                ' of this class.
                pサウンドファイルの配列_RW(プロパコマンド, gggstrary, "") 'ゲーム中に設定の為
                pサウンドファイルを順次変更する_RW(プロパコマンド)

                p消えるカードのスピード_RW(プロパコマンド)
                p消えるカードのサイズ変化_RW(プロパコマンド)
                p消えるカードの背景模様_RW(プロパコマンド)
                p消えるカードの背景サイズ_RW(プロパコマンド)
            ' Reading mirrors the 17300 list: each setting's key is fetched with command 17200,
            ' and "=" is appended so only an exact "key=" at the start of a line matches.
            Case 17330  'case 17300 と 範囲を合わせる
                Dim c1 As String = pユーザーカードのデーター_RW(17200) & "="
                Dim c2 As String = pカード枚数_RW(17200) & "="
                Dim c3 As String = pゲームカードのサイズ_RW(17200) & "="
                Dim c4 As String = p残り枚数でカードサイズ変更_RW(17200) & "="
                Dim c5 As String = pカードをズーミング_RW(17200) & "="
                Dim c6 As String = pゲームカードのサイズ大中小_RW(17200) & "="
                Dim c7 As String = pカードサイズ枠の太さ_RW(17200) & "="
                Dim c8 As String = pカードスピードCPU性能差の補正_RW(17200) & "="
                Dim c9 As String = pカードスピード_RW(17200) & "="
                Dim c10 As String = p移動ライン曲率_RW(17200) & "="
                Dim c11 As String = pサウンドを鳴らす_RW(17200) & "="
                Dim c12 As String = pゲームカード型_RW(17200) & "="
                Dim c13 As String = pゲームカード型使用中の現在のIDX_RW(17200) & "="
                Dim c14 As String = pゲーム背景画像を表示_RW(17200) & "="
                Dim c15 As String = pゲーム背景画像の明るさ_RW(17200) & "="
                Dim c16 As String = pゲーム背景画像の切り替え時間間隔_RW(17200) & "="
                Dim c17 As String = pサウンドファイル_RW(17200) & "="
                Dim c18 As String = pサウンドファイルの配列_RW(17200, gggstrary, "") & "="
                Dim c19 As String = pサウンドファイルを順次変更する_RW(17200) & "="

                Dim c20 As String = p消えるカードのスピード_RW(17200) & "="
                Dim c21 As String = p消えるカードのサイズ変化_RW(17200) & "="
                Dim c22 As String = p消えるカードの背景模様_RW(17200) & "="
                Dim c23 As String = p消えるカードの背景サイズ_RW(17200) & "="

                ' Every line from index 1 to the end is scanned, so keys can appear in any order;
                ' index 0 is skipped. CurIDX is the loop variable, so it ends at UBound + 1 when
                ' passed on below.
                For CurIDX = 1 To UBound(ini配列)    'いちいちINIファイル書かずに色んな操作行った幅オブジェクト数ednasode
                    Dim bb1 As String = ini配列(CurIDX)
                    ' InStr returning 1 means the line starts with the key prefix; only the first
                    ' matching branch handles a line.
                    If InStr(bb1, c1) = 1 Then
                        pユーザーカードのデーター_RW(プロパコマンド, bb1)
                    ElseIf InStr(bb1, c2) = 1 Then
                        pカード枚数_RW(プロパコマンド, bb1)
                    ElseIf InStr(bb1, c3) = 1 Then
                        ' The trailing "=" separates this key from pゲームカードのサイズ大中小: "pゲームカードのサイズ="
                        ' is not a prefix of "pゲームカードのサイズ大中小=...", so each line reaches one
                        ' setter.
                        pゲームカードのサイズ_RW(プロパコマンド, bb1)
                    ElseIf InStr(bb1, c4) = 1 Then
                        p残り枚数でカードサイズ変更_RW(プロパコマンド, bb1)
                    ElseIf InStr(bb1, c5) = 1 Then
                        pカードをズーミング_RW(プロパコマンド, bb1)
                    ElseIf InStr(bb1, c6) = 1 Then
                        pゲームカードのサイズ大中小_RW(プロパコマンド, bb1)
                    ElseIf InStr(bb1, c7) = 1 Then
                        pカードサイズ枠の太さ_RW(プロパコマンド, bb1)
                    ElseIf InStr(bb1, c8) = 1 Then
                        pカードスピードCPU性能差の補正_RW(プロパコマンド, bb1)
                    ElseIf InStr(bb1, c9) = 1 Then
                        pカードスピード_RW(プロパコマンド, bb1)
                    ElseIf InStr(bb1, c10) = 1 Then
                        p移動ライン曲率_RW(プロパコマンド, bb1)
                    ElseIf InStr(bb1, c11) = 1 Then
                        pサウンドを鳴らす_RW(プロパコマンド, bb1)
                    ElseIf InStr(bb1, c12) = 1 Then
                        pゲームカード型_RW(プロパコマンド, bb1) '※画像ファイル・音楽ファイル読み込み前に
                    ElseIf InStr(bb1, c13) = 1 Then
                        pゲームカード型使用中の現在のIDX_RW(プロパコマンド, bb1)
                    ElseIf InStr(bb1, c14) = 1 Then
                        pゲーム背景画像を表示_RW(プロパコマンド, bb1)
                    ElseIf InStr(bb1, c15) = 1 Then
                        pゲーム背景画像の明るさ_RW(プロパコマンド, bb1)
                    ElseIf InStr(bb1, c16) = 1 Then
                        pゲーム背景画像の切り替え時間間隔_RW(プロパコマンド, bb1)
                    ElseIf InStr(bb1, c17) = 1 Then
                        pサウンドファイル_RW(プロパコマンド, bb1)
                    ElseIf InStr(bb1, c18) = 1 Then
                        pサウンドファイルの配列_RW(プロパコマンド, gggstrary, bb1)  'ゲーム中に設定の為
                    ElseIf InStr(bb1, c19) = 1 Then
                        pサウンドファイルを順次変更する_RW(プロパコマンド, bb1)

                    ElseIf InStr(bb1, c20) = 1 Then
                        p消えるカードのスピード_RW(プロパコマンド, bb1)
                    ElseIf InStr(bb1, c21) = 1 Then
                        p消えるカードのサイズ変化_RW(プロパコマンド, bb1)
                    ElseIf InStr(bb1, c22) = 1 Then
                        p消えるカードの背景模様_RW(プロパコマンド, bb1)
                    ElseIf InStr(bb1, c23) = 1 Then
                        p消えるカードの背景サイズ_RW(プロパコマンド, bb1)
                    End If
                Next
            ' Writing pre-increments CurIDX, so the first line goes at CurIDX + 1 and CurIDX ends
            ' on the last line written. If the array fills up, True is returned at once, leaving
            ' later settings and both delegated blocks unwritten.
            Case 17340
                CurIDX += 1
                If CurIDX <= maxIDX Then ini配列(CurIDX) = c共通開始 Else Return True
                CurIDX += 1
                If CurIDX <= maxIDX Then ini配列(CurIDX) = pユーザーカードのデーター_RW(プロパコマンド) Else Return True
                CurIDX += 1
                If CurIDX <= maxIDX Then ini配列(CurIDX) = pカード枚数_RW(プロパコマンド) Else Return True
                CurIDX += 1
                If CurIDX <= maxIDX Then ini配列(CurIDX) = pゲームカードのサイズ_RW(プロパコマンド) Else Return True
                CurIDX += 1
                If CurIDX <= maxIDX Then ini配列(CurIDX) = p残り枚数でカードサイズ変更_RW(プロパコマンド) Else Return True
                CurIDX += 1
                If CurIDX <= maxIDX Then ini配列(CurIDX) = pカードをズーミング_RW(プロパコマンド) Else Return True
                CurIDX += 1
                If CurIDX <= maxIDX Then ini配列(CurIDX) = pゲームカードのサイズ大中小_RW(プロパコマンド) Else Return True
                CurIDX += 1
                If CurIDX <= maxIDX Then ini配列(CurIDX) = pカードサイズ枠の太さ_RW(プロパコマンド) Else Return True
                CurIDX += 1
                If CurIDX <= maxIDX Then ini配列(CurIDX) = pカードスピードCPU性能差の補正_RW(プロパコマンド) Else Return True
                CurIDX += 1
                If CurIDX <= maxIDX Then ini配列(CurIDX) = pカードスピード_RW(プロパコマンド) Else Return True
                CurIDX += 1
                If CurIDX <= maxIDX Then ini配列(CurIDX) = p移動ライン曲率_RW(プロパコマンド) Else Return True
                CurIDX += 1
                If CurIDX <= maxIDX Then ini配列(CurIDX) = pサウンドを鳴らす_RW(プロパコマンド) Else Return True
                CurIDX += 1
                If CurIDX <= maxIDX Then ini配列(CurIDX) = pゲームカード型_RW(プロパコマンド) Else Return True '※画像ファイル・音楽ファイル読み込み前に
                CurIDX += 1
                If CurIDX <= maxIDX Then ini配列(CurIDX) = pゲームカード型使用中の現在のIDX_RW(プロパコマンド) Else Return True
                CurIDX += 1
                If CurIDX <= maxIDX Then ini配列(CurIDX) = pゲーム背景画像を表示_RW(プロパコマンド) Else Return True
                CurIDX += 1
                If CurIDX <= maxIDX Then ini配列(CurIDX) = pゲーム背景画像の明るさ_RW(プロパコマンド) Else Return True
                CurIDX += 1
                If CurIDX <= maxIDX Then ini配列(CurIDX) = pゲーム背景画像の切り替え時間間隔_RW(プロパコマンド) Else Return True
                CurIDX += 1
                If CurIDX <= maxIDX Then ini配列(CurIDX) = pサウンドファイル_RW(プロパコマンド) Else Return True
                CurIDX += 1
                If CurIDX <= maxIDX Then ini配列(CurIDX) = pサウンドファイルの配列_RW(プロパコマンド, gggstrary, "") Else Return True  'ゲーム中に設定の為
                CurIDX += 1
                If CurIDX <= maxIDX Then ini配列(CurIDX) = pサウンドファイルを順次変更する_RW(プロパコマンド) Else Return True

                CurIDX += 1
                If CurIDX <= maxIDX Then ini配列(CurIDX) = p消えるカードのスピード_RW(プロパコマンド) Else Return True
                CurIDX += 1
                If CurIDX <= maxIDX Then ini配列(CurIDX) = p消えるカードのサイズ変化_RW(プロパコマンド) Else Return True
                CurIDX += 1
                If CurIDX <= maxIDX Then ini配列(CurIDX) = p消えるカードの背景模様_RW(プロパコマンド) Else Return True
                CurIDX += 1
                If CurIDX <= maxIDX Then ini配列(CurIDX) = p消えるカードの背景サイズ_RW(プロパコマンド) Else Return True

                CurIDX += 1
                If CurIDX <= maxIDX Then ini配列(CurIDX) = c共通開始 Else Return True
        End Select

        'フォームクラスのボタンファイル共通新規云々の操作必要なら実行 (五frmThis.aaコマンドボタン操作() )
        gggbol = DlgFileゲーム用.aaプロパティ初期化_INI読出し書込みsub(プロパコマンド, ini配列, CurIDX)
        'ユラユラさせる
        gggbol = ooユラユラ.aaプロパティ初期化_INI読出し書込みsub(プロパコマンド, ini配列, CurIDX)
        ' The delegated calls above get the command, array and CurIDX by reference and write their
        ' results to gggbol; this function returns True on every path.
        Return True
    End Function

    ''' <summary>
    ''' Returns the remaining-card counter held elsewhere in the class, not the configured count.
    ''' </summary>
    Friend Function pカード枚数_現在の残り枚数() As Integer
        Return mm現在の残り枚数
    End Function
    ''' <summary>
    ''' Get returns the menu index (command 17310), not the card count; Set stores a new index
    ''' through command 17320.
    ''' </summary>
    Friend Property pカード枚数 As Integer
        Get
            Return pカード枚数_RW(17310)
        End Get
        Set(value As Integer)
            pカード枚数_RW(17320, CStr(value))
        End Set
    End Property
    ''' <summary>
    ''' Converts the stored menu index to the actual number of cards through command 17370.
    ''' </summary>
    Friend ReadOnly Property pカード枚数CURVAL As Integer
        Get
            Return pカード枚数_RW(17370)
        End Get
    End Property
    Friend Function pカード枚数_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "") As String
        ' Keeps the index from before this call so the rebuild check below can compare old and new
        ' values.
        Dim WkZure As Integer = cy
        Select Case プロパコマンド
            Case 17200
                Return "pカード枚数"
            Case 17300
                ' Default index 4, which 17370 maps to 100 cards; command 17305 returns the same
                ' default.
                cy = 4  '※コンピュータ側はv中過去変数にて置換
                ' Builds the card-count menu, passing da, cx and cz before the loop below indexes
                ' da from cx to cz.
                My.Forms.frmMain.aaメニューオブジェ設定("pカード枚数", da, cx, cz)
            Case 17305
                Return CStr(4)
            Case 17310
                Return CStr(cy)
            Case 17320, 17350
                ' Val turns text such as "3" into 3 and non-numeric text into 0, and the result is
                ' passed to Ⅹ数値範囲Int with cx and cz as bounds.
                cy = Ⅹ数値範囲Int(cx, cz, Val(s))
            Case 17340
                Return ⅩIniデーター文_RW(17340, "pカード枚数", CStr(cy))
            Case 17330
                ' An INI line is first passed through ⅩIniデーター文_RW in 17330 mode, then handled
                ' like a direct set.
                cy = Ⅹ数値範囲Int(cx, cz, Val(ⅩIniデーター文_RW(17330, "", s)))
            Case 17370
                ' Maps index to card count, e.g. cy = 3 gives "50" and cy = 7 gives "400"; any
                ' index outside 1..7, such as 0, gives "200".
                Select Case cy
                    Case 1 : Return "10"
                    Case 2 : Return "25"
                    Case 3 : Return "50"
                    Case 4 : Return "100"
                    Case 5 : Return "200"
                    Case 6 : Return "300"
                    Case 7 : Return "400"
                    Case Else : Return "200"    '未定義なら
                End Select
        End Select

        Select Case プロパコマンド
            ' Runs after every command that can change cy: load default, set, INI read and 17350.
            Case 17300, 17320, 17330, 17350
                'cx初期0 は 1 左右 と 後 其の内に隠し新しい固有画像ファイル追加の為 →    cz数設定前提は左空枚数最大枚数再設定前提
                Dim i As Integer
                For i = cx To cz
                    ' Only the item whose index equals cy stays checked, e.g. cy = 3 checks da(3)
                    ' and unchecks the rest.
                    da(i).Checked = (cy = i)
                Next
                Dim m As frmMain = My.Forms.frmMain
                ' The form decides from the new and old index whether rebuilding is needed; only
                ' then are form and card sizes recomputed.
                If m.aaCallCheck再作成モードの設定(cy, WkZure, プロパコマンド) Then
                    aaフォームサイズ_カードサイズ_データー設定()
                End If
                ' Called after every change, whether or not a rebuild happened.
                m.aaもしゲーム停止状態なら_画面クリア()
        End Select

        ' Commands that return nothing above, including 17300 and the set and read commands, end
        ' here and return the index as text.
        Return cy
    End Function
    ''' <summary>
    ''' Command 17600 fills the given ListBox with the card-size choices.
    ''' </summary>
    Friend Function pゲームカードのサイズ_ListBox初期化(ByRef lst As ListBox) As Integer
        Return pゲームカードのサイズ_RW(17600, , lst)
    End Function
    Friend Sub pゲームカードのサイズListBoxに設定(ByRef box As ListBox)
        ' The stored index is bounded to -1..Count-1 before assignment; -1 leaves the box with no
        ' selection.
        If box Is Nothing = False Then box.SelectedIndex = Ⅹ数値範囲Int(-1, box.Items.Count - 1, Me.pゲームカードのサイズListIndex_0_4)
    End Sub
    Friend Sub pゲームカードのサイズListBoxから読出し(ByRef box As ListBox)
        ' SelectedIndex is stored as given, so -1 from an empty selection goes to the setter
        ' unchanged.
        If box Is Nothing = False Then pゲームカードのサイズListIndex_0_4 = box.SelectedIndex
    End Sub

    Friend ReadOnly Property pゲームカードのサイズListIndex_0_4_DEF() As Integer
        Get
            ' Command 45200 gives the default list index, separate from the default size in
            ' pゲームカードのサイズDEF.
            Return pゲームカードのサイズ_RW(45200)
        End Get
    End Property
    Friend Property pゲームカードのサイズListIndex_0_4() As Integer
        Get
            ' Reads with 45869 and writes with 45860; these commands handle the list index, not
            ' the size value.
            Return pゲームカードのサイズ_RW(45869)
        End Get
        Set(ByVal value As Integer)
            pゲームカードのサイズ_RW(45860, CStr(value))
        End Set
    End Property
    '選択のリストインデックス
    Friend ReadOnly Property pゲームカードのサイズDEF() As Single
        Get
            ' Command 17305 returns the default size; the String result is converted to Single on
            ' return.
            Return pゲームカードのサイズ_RW(17305)
        End Get
    End Property
    Friend Property pゲームカードのサイズ() As Single
        Get
            Return pゲームカードのサイズ_RW(17310)
        End Get
        Set(ByVal value As Single)
            ' The value is converted to text and stored through command 17320, the same path a
            ' direct set uses.
            pゲームカードのサイズ_RW(17320, CStr(value))
        End Set
    End Property
#End Region


End Class
