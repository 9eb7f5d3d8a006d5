' Keeps the game and card display settings (current card-type ID, card brightness, moving-card
' zoom mode, font name, size, bold and size multiplier, and three dialog colours) and handles the
' image-switch events raised by the file dialogs. Each setting has a private backing field and one
' _RW function that switches on a KpropCmds code: return the property name, load the built-in
' default, read, validate and store, report the default, or hand the current value to ⅩIniデーター文_RW
' or take one back from it. The public properties and ListBox helpers only pick a code and convert
' the string that _RW returns. A field holds its default only after _RW has run with G読込時.
Partial Public Class ClsTelveLia

#Region "フィールドプロパティ ゲームで使用 "

    ''' <summary>
    ''' Card-type ID currently in use; it holds an ID taken from the in-use list, not a position in
    ''' that list.
    ''' </summary>
    Dim mm As Integer

    ''' <summary>
    ''' Reads the in-use card-type IDs into aA (1-based, count in ii) and keeps mm pointing at one
    ''' of them; each command below validates, selects or cycles mm against that list.
    ''' </summary>
    Private Function pゲームカード型使用中の現在のIDX_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "") As String
        Dim ss As String
        Dim ii As Integer
        Dim jj As Integer
        Dim aA() As Integer = {0}


        ' Only these four commands need the list; the others work on mm alone, or re-enter this
        ' function with G値を更新してから読込時, which fetches the list on that call.
        Select Case プロパコマンド
            Case KpropCmds.G読込時, KpropCmds.G値更新時, KpropCmds.G値を更新してから読込時, KpropCmds.G八循環更新時
                ii = pゲームカード型_使用中_カード型ID_Ary(aA)
                ' With an empty list the later aA(1) reads still find an element, so an empty list
                ' leaves mm or the result at 0.
                If ii = 0 Then ReDim aA(1) : aA(1) = 0 '2019/01/02 シャッフルプログラムバグ対応
        End Select

        Select Case プロパコマンド
            Case KpropCmds.G既定
                Return "pゲームカード型使用中の現在のIDX"
            ' A negative count gives 0; otherwise the first ID in the list becomes current.
            Case KpropCmds.G読込時
                If ii < 0 Then
                    mm = 0
                Else
                    mm = aA(1)
                End If
            ' Returns mm while it is still in the list; otherwise returns the first ID (or 0 for
            ' an empty list) without storing it in mm.
            Case KpropCmds.G値更新時
                For jj = 1 To ii
                    If aA(jj) = mm Then
                        Return CStr(mm)

                    End If
                Next jj
                If ii = 0 Then
                    Return CStr(0)
                End If
                Return CStr(aA(1))
            ' Accepts the requested ID only if it is in the list, otherwise falls back to the
            ' first. Example: list {3,5,7}, s="5" gives mm=5, s="4" gives mm=3.
            Case KpropCmds.G値を更新してから読込時
                Dim the_Val As Integer = CInt(Val(s))
                mm = 0
                For jj = 1 To ii
                    If aA(jj) = the_Val Then
                        mm = the_Val
                        Exit For
                    End If
                Next jj
                ' After the loop runs without Exit For, jj is ii+1, so this test means not found;
                ' with ii=0 the loop never runs and jj=1 also passes it.
                If jj > ii Then
                    mm = aA(1)
                End If

            ' Moves mm to the next ID in the list, wrapping from the last to the first. Example:
            ' list {3,5,7}, mm=7 gives 3.
            Case KpropCmds.G八循環更新時
                For jj = 1 To ii
                    If aA(jj) = mm Then
                        If jj = ii Then
                            jj = 1
                        Else
                            jj = jj + 1
                        End If
                        mm = aA(jj)
                        Return CStr(mm)
                    End If
                Next jj
                ' When mm is not in the list, the ID is parsed with Val from pゲームカード型使用中, starting
                ' at its second character.
                ss = pゲームカード型使用中 : mm = CInt(Val(Mid(ss, 2)))

                Return CStr(mm)

            ' Hands the property name and mm as text to ⅩIniデーター文_RW and returns its result.
            Case KpropCmds.Gⅹiniデーター文を更新してからの読み込みの読込時

                Return ⅩIniデーター文_RW(KpropCmds.Gⅹiniデーター文を更新してからの読み込みの読込時, "pゲームカード型使用中の現在のIDX", CStr(mm))

            ' The text ⅩIniデーター文_RW returns goes through this function's own G値を更新してから読込時, so it
            ' is checked against the in-use list before it becomes mm.
            Case KpropCmds.Gⅹiniデーター中から配列データーの中にいるかをVal数値変換で調べる文字返し
                gggstr = pゲームカード型使用中の現在のIDX_RW(KpropCmds.G値を更新してから読込時, ⅩIniデーター文_RW(KpropCmds.Gⅹiniデーター中から配列データーの中にいるかをVal数値変換で調べる文字返し, "", s))
        End Select
        Return CStr(mm)
    End Function

#End Region 'フィールドプロパティ ゲームで使用


#Region "フィールドプロパティ カード使用"


#Region "フィールドプロパティ カードの明るさ フィルター"


    ''' <summary>
    ''' Fills the box with the six brightness steps; the value itself is not changed.
    ''' </summary>
    Friend Function pカードの明るさ_ListBox初期化(ByRef lst As ListBox) As Boolean
        pカードの明るさ_RW(KpropCmds.Glst読込時, , lst)
        Return True
    End Function

    ''' <summary>
    ''' Direction 0 copies the box's selected index into the brightness; 1 selects the box item that
    ''' matches the current brightness, kept within the box's item range.
    ''' </summary>
    Friend Function pカードの明るさListBox操作(ByVal ListBoxTo倍数_0_倍数ToListBox_1 As Integer, ByRef [box] As ListBox) As Boolean
        If [box] Is Nothing Then Return False
        Select Case ListBoxTo倍数_0_倍数ToListBox_1
            Case 0 : pカードの明るさ = pカードの明るさ_RW(KpropCmds.Gⅹui値を設定してから読込時, CStr([box].SelectedIndex))
            Case 1 : [box].SelectedIndex = Ⅹ数値範囲Int(0, [box].Items.Count - 1, CInt(pカードの明るさ_RW(KpropCmds.Gコンボボックス項目インデックスを返す)))
        End Select
        Return True
    End Function
    ''' <summary>
    ''' Brightness backing field; every write path below stores one of the six table values.
    ''' </summary>
    Private mn As Single
    Friend ReadOnly Property pカードの明るさDEF() As Single
        Get
            Return CSng(pカードの明るさ_RW(KpropCmds.Gⅹui値を定義してから読込時))
        End Get
    End Property
    Friend Property pカードの明るさ() As Single
        Get
            Return CSng(pカードの明るさ_RW(KpropCmds.G値更新時))
        End Get
        Set(ByVal Value As Single)
            pカードの明るさ_RW(KpropCmds.G値を更新してから読込時, CStr(Value))
        End Set
    End Property

    ''' <summary>
    ''' Brightness steps are the six entries of まΚ; index 0 is labelled black and index 5 white in
    ''' the list.
    ''' </summary>
    Private Function pカードの明るさ_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "", Optional ByRef lst As ListBox = Nothing) As String
        Static まΚ() As Single = {0.0!, 0.3!, 0.7!, 0.8!, 0.9!, 1.0!} : Dim ss As String, gg As Integer
        gg = CInt(mn)
        Select Case プロパコマンド
            ' Rebuilds the list as "0.0" through "1.0" and selects index 4 (0.9).
            Case KpropCmds.Glst読込時
                With lst
                    .Items.Clear()
                    Dim ii As Integer
                    For ii = 0 To 5
                        .Items.Add(Format(まΚ(ii), "0.0") & IIf(ii = 0, "  ( 黒 )", IIf(ii = 5, "  ( 白 )", "")))
                    Next ii
                    .SelectedIndex = 4
                End With
            Case KpropCmds.G既定
                Return "pカードの明るさ"
            Case KpropCmds.G読込時
                mn = 0.8!
            Case KpropCmds.G値更新時
                Return CStr(mn)
            Case KpropCmds.G値を更新してから読込時 'メニュー表示 setterから呼ばれる。
                ' CType throws on text that is not numeric; Val is not used here.
                Dim R As Single = CType(s, Single)
                Dim ii As Integer
                For ii = 0 To 5
                    ' Rounds up to the first step not below R, e.g. 0.75 becomes 0.8 and 0.0 stays
                    ' 0.0; R above 1.0 matches nothing and leaves mn unchanged.
                    If R <= まΚ(ii) Then
                        mn = まΚ(ii)
                        Exit For
                    End If
                Next ii
            Case KpropCmds.Gⅹui値を定義してから読込時
                Return CStr(0.8!)
            Case KpropCmds.Gⅹiniデーター文を更新してからの読み込みの読込時
                Return ⅩIniデーター文_RW(KpropCmds.Gⅹiniデーター文を更新してからの読み込みの読込時, "pカードの明るさ", CStr(mn))
            ' The stored text is parsed with Val and goes through the property setter, so it is
            ' rounded up to a step like any other write.
            Case KpropCmds.Gⅹiniデーター中から配列データーの中にいるかをVal数値変換で調べる文字返し
                Dim R As Single = CSng(Val(ⅩIniデーター文_RW(KpropCmds.Gⅹiniデーター中から配列データーの中にいるかをVal数値変換で調べる文字返し, "", s)))
                pカードの明るさ = R
                mn = pカードの明るさ 'mn はpカードの明るさから計算
            ' Maps a list index (0–5 after the range call) straight to its step, e.g. 3 gives 0.8.
            Case KpropCmds.Gⅹui値を設定してから読込時
                Dim ii As Integer = Ⅹ数値範囲Int(0, 5, CInt(Val(s)))
                mn = まΚ(ii)
                Return CStr(mn)
            ' Reverse of the previous case: the first step at or above mn, e.g. 0.8 gives 3; falls
            ' back to 4 if nothing matches.
            Case KpropCmds.Gコンボボックス項目インデックスを返す
                Dim ii As Integer
                Dim Rtn As Integer = 4
                For ii = 0 To 5
                    If mn <= まΚ(ii) Then
                        Rtn = ii
                        Exit For
                    End If
                Next ii
                Return CStr(Rtn)


            Case Else
        End Select
        Return CStr(mn)
    End Function


#End Region 'フィールドプロパティ カードの明るさ フィルター

#Region "フィールドプロパティ 移動カードのズーム変形"
    Friend Function p移動カードのズーム変形_ListBox初期化(ByRef lst As ListBox) As Boolean
        p移動カードのズーム変形_RW(KpropCmds.Glst読込時, , lst)
        Return True
    End Function
    Private ms As Integer
    Friend ReadOnly Property p移動カードのズーム変形DEF() As Integer
        Get
            Return CInt(p移動カードのズーム変形_RW(KpropCmds.Gⅹui値を定義してから読込時))
        End Get
    End Property
    Friend Property p移動カードのズーム変形() As Integer
        Get
            Return CInt(p移動カードのズーム変形_RW(KpropCmds.G値更新時))
        End Get
        Set(ByVal Value As Integer)
            p移動カードのズーム変形_RW(KpropCmds.G値を更新してから読込時, CStr(Value))
        End Set
    End Property

    ''' <summary>
    ''' Zoom mode is an index 0–3 into the four choices; 2 ("両方") is both the default and the
    ''' initially selected item.
    ''' </summary>
    Private Function p移動カードのズーム変形_RW(ByVal プロパコマンド As Integer, Optional ByVal s As String = "", Optional ByRef lst As ListBox = Nothing) As String
        Static ズーム方向選択肢処理 As String() = {"左右", "上下", "両方", "ミックス"} : Dim ss As String, ii As Integer, gg As Integer = CInt(ms)
        Select Case プロパコマンド
            Case KpropCmds.Glst読込時
                With lst
                    .Items.Clear()
                    For ii = 0 To 3
                        .Items.Add(ズーム方向選択肢処理(ii))
                    Next
                    .SelectedIndex = 2
                End With
            Case KpropCmds.G既定
                Return "p移動カードのズーム変形"
            Case KpropCmds.G読込時
                ms = 2
            Case KpropCmds.Gⅹui値を定義してから読込時
                Return CStr(2)
            Case KpropCmds.G値更新時
                Return CStr(ms)
            ' Setter and list selection share one path: the text is parsed with Val and passed
            ' with range 0–3 to Ⅹ数値範囲Int.
            Case KpropCmds.G値を更新してから読込時, KpropCmds.Gコンボボックス選択項目操作時
                ms = Ⅹ数値範囲Int(0, 3, CInt((Val(s))))
            Case KpropCmds.Gⅹiniデーター文を更新してからの読み込みの読込時
                Return ⅩIniデーター文_RW(KpropCmds.Gⅹiniデーター文を更新してからの読み込みの読込時, "p移動カードのズーム変形", CStr(ms))
            Case KpropCmds.Gⅹiniデーター中から配列データーの中にいるかをVal数値変換で調べる文字返し
                ms = Ⅹ数値範囲Int(0, 3, CInt(Val(ⅩIniデーター文_RW(KpropCmds.Gⅹiniデーター中から配列データーの中にいるかをVal数値変換で調べる文字返し, "", s))))
            Case Else
        End Select
        Return CStr(ms)
    End Function
#End Region 'フィールドプロパティ 移動カードのズーム変形

#Region "プロパティ フォント"
    Private mt As String
    Friend ReadOnly Property pフォント名DEF() As String
        Get
            Return pフォント名_RW(KpropCmds.Gⅹui値を定義してから読込時)
        End Get
    End Property
    Friend Property pフォント名() As String
        Get
            Return pフォント名_RW(KpropCmds.G値更新時)
        End Get
        Set(ByVal value As String)
            pフォント名_RW(KpropCmds.G値を更新してから読込時, value)
        End Set
    End Property
    ''' <summary>
    ''' Font name is stored as given, with no check against installed fonts; the default is "ＭＳ
    ''' ゴシック".
    ''' </summary>
    Private Function pフォント名_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "") As String

        Dim ss As String

        Select Case プロパコマンド
            Case KpropCmds.G既定 : Return "pフォント名"
            Case KpropCmds.G読込時 : mt = "ＭＳ ゴシック"
            Case KpropCmds.Gⅹui値を定義してから読込時 : Return "ＭＳ ゴシック"
            Case KpropCmds.G値更新時 : Return mt
            ' Stores any string, including an empty one.
            Case KpropCmds.Gコンボボックス選択項目操作時, KpropCmds.G値を更新してから読込時
                If mt <> s Then mt = s
            Case KpropCmds.Gⅹiniデーター文を更新してからの読み込みの読込時
                Return ⅩIniデーター文_RW(KpropCmds.Gⅹiniデーター文を更新してからの読み込みの読込時, "pフォント名", mt)
            Case KpropCmds.Gⅹiniデーター中から配列データーの中にいるかをVal数値変換で調べる文字返し
                mt = ⅩIniデーター文_RW(KpropCmds.Gⅹiniデーター中から配列データーの中にいるかをVal数値変換で調べる文字返し, "", s)
            Case Else
        End Select
        Return mt
    End Function
#End Region 'プロパティ フォント

#Region "プロパティ　現在のフォントサイズ 内部フィールド"
    Private mu As Single
    Friend Property p現在のフォントサイズ() As Single
        Get
            Return CSng(p現在のフォントサイズ_RW(KpropCmds.G値更新時))
        End Get
        Set(ByVal Value As Single)
            p現在のフォントサイズ_RW(KpropCmds.G値を更新してから読込時, CStr(Value))
        End Set
    End Property
    ''' <summary>
    ''' Font size in points, 12 by default; there is no DEF property or list for this setting.
    ''' </summary>
    Private Function p現在のフォントサイズ_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "") As String
        Dim ss As String

        Select Case プロパコマンド
            Case KpropCmds.G既定 : Return "p現在のフォントサイズ"
            Case KpropCmds.G読込時 : mu = 12
            Case KpropCmds.G値更新時 : Return CStr(mu)
            Case KpropCmds.G値を更新してから読込時
                ' Only a changed value is written, limited to 8–144: "200" gives 144, "5" or ""
                ' (Val gives 0) gives 8.
                If mu <> Val(s) Then mu = CSng(Math.Max(8, Math.Min(144, Val(s))))
                Return CStr(mu)
            Case KpropCmds.Gⅹiniデーター文を更新してからの読み込みの読込時
                Return ⅩIniデーター文_RW(KpropCmds.Gⅹiniデーター文を更新してからの読み込みの読込時, "p現在のフォントサイズ", CStr(mu))
            ' The returned text is converted implicitly to Single and stored as is, without the
            ' 8–144 limit.
            Case KpropCmds.Gⅹiniデーター中から配列データーの中にいるかをVal数値変換で調べる文字返し
                mu = ⅩIniデーター文_RW(KpropCmds.Gⅹiniデーター中から配列データーの中にいるかをVal数値変換で調べる文字返し, "", s)
            Case Else
        End Select
        Return CStr(mu)
    End Function

#End Region 'プロパティ　現在のフォントサイズ 内部フィールド


#Region "プロパティ　現在のフォントボールド 内部フィールド"
    Private mv As Boolean
    Friend ReadOnly Property p現在のフォントボールドDEF() As Boolean
        Get
            Return CBool(p現在のフォントボールド_RW(KpropCmds.Gⅹui値を定義してから読込時))
        End Get
    End Property
    Friend Property p現在のフォントボールド() As Boolean
        Get
            Return CBool(p現在のフォントボールド_RW(KpropCmds.G値更新時))
        End Get
        Set(ByVal Value As Boolean)
            p現在のフォントボールド_RW(KpropCmds.G値を更新してから読込時, CStr(Value))
        End Set
    End Property
    ''' <summary>
    ''' Bold flag, True by default; the values travel as the strings CStr(Boolean) produces.
    ''' </summary>
    Private Function p現在のフォントボールド_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "") As String

        Dim ss As String

        Select Case プロパコマンド
            Case KpropCmds.G既定 : Return "p現在のフォントボールド"
            Case KpropCmds.G読込時 : mv = True
            Case KpropCmds.Gⅹui値を定義してから読込時 : Return CStr(True)
            Case KpropCmds.G値更新時 : Return CStr(mv)
            Case KpropCmds.G値を更新してから読込時
                ' CBool on text that is not a Boolean or a number throws; an unchanged value
                ' leaves the Select early.
                If mv = CBool(s) Then Exit Select
                mv = CBool(s)
            Case KpropCmds.Gⅹiniデーター文を更新してからの読み込みの読込時
                Return ⅩIniデーター文_RW(KpropCmds.Gⅹiniデーター文を更新してからの読み込みの読込時, "p現在のフォントボールド", CStr(mv))
            Case KpropCmds.Gⅹiniデーター中から配列データーの中にいるかをVal数値変換で調べる文字返し
                mv = CBool(ⅩIniデーター文_RW(KpropCmds.Gⅹiniデーター中から配列データーの中にいるかをVal数値変換で調べる文字返し, "", s))
            Case Else
        End Select
        Return CStr(mv)
    End Function
#End Region 'プロパティ　現在のフォントボールド 内部フィールド


#Region "含む文字数 Fontフィルター"

    ''' <summary>
    ''' Same two-way ListBox link as the brightness helper, but for the five size-multiplier steps.
    ''' </summary>
    Friend Function p現在のフォントサイズ倍数ListBox操作(ByVal ListBoxTo倍数_0_倍数ToListBox_1 As Integer, ByRef [box] As ListBox) As Boolean
        If [box] Is Nothing Then Return False
        Select Case ListBoxTo倍数_0_倍数ToListBox_1
            Case 0 : p現在のフォントサイズ倍数 = p現在のフォントサイズ倍数_RW(KpropCmds.Gⅹui値を設定してから読込時, CStr([box].SelectedIndex))
            Case 1 : [box].SelectedIndex = Ⅹ数値範囲Int(0, [box].Items.Count - 1, CInt(p現在のフォントサイズ倍数_RW(KpropCmds.Gコンボボックス項目インデックスを返す)))
        End Select
        Return True
    End Function
    Private mw As Single
    Friend ReadOnly Property p現在のフォントサイズ倍数DEF() As Single
        Get
            Return CSng(p現在のフォントサイズ倍数_RW(KpropCmds.Gⅹui値を定義してから読込時))
        End Get
    End Property
    Friend Property p現在のフォントサイズ倍数() As Single
        Get
            Return CSng(p現在のフォントサイズ倍数_RW(KpropCmds.G値更新時))
        End Get
        Set(ByVal Value As Single)
            p現在のフォントサイズ倍数_RW(KpropCmds.G値を更新してから読込時, CStr(Value))
        End Set
    End Property
    ''' <summary>
    ''' Multiplier with five list steps 0.7, 0.85, 1.0, 1.15, 1.3; default 1.0.
    ''' </summary>
    Private Function p現在のフォントサイズ倍数_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "") As String
        Dim ii As Integer
        Select Case プロパコマンド
            Case KpropCmds.G既定 : Return "p現在のフォントサイズ倍数"
            Case KpropCmds.G読込時 : mw = 1.0
            Case KpropCmds.Gⅹui値を定義してから読込時 : Return CStr(1.0)
            Case KpropCmds.G値更新時 : Return CStr(mw)
            Case KpropCmds.G値を更新してから読込時
                ' Direct writes are not snapped to a step; Ⅹ数値範囲Sng gets the bounds 0.7 and 1.3,
                ' so 0.9 can be stored as is.
                If mw <> Val(s) Then mw = Ⅹ数値範囲Sng(0.7!, 1.3!, CSng(Val(s)))
                Return CStr(mw)

            Case KpropCmds.Gⅹiniデーター文を更新してからの読み込みの読込時
                Return ⅩIniデーター文_RW(KpropCmds.Gⅹiniデーター文を更新してからの読み込みの読込時, "p現在のフォントサイズ倍数", CStr(mw))
            Case KpropCmds.Gⅹiniデーター中から配列データーの中にいるかをVal数値変換で調べる文字返し
                p現在のフォントサイズ倍数 = CType(ⅩIniデーター文_RW(KpropCmds.Gⅹiniデーター中から配列データーの中にいるかをVal数値変換で調べる文字返し, "", s), Single)
            ' List index 0–4 maps to a fixed step, e.g. 3 gives 1.15.
            Case KpropCmds.Gⅹui値を設定してから読込時
                ii = Ⅹ数値範囲Int(0, 4, CInt(Val(s)))
                Select Case ii
                    Case Is <= 0 : mw = 0.7!
                    Case 1 : mw = 0.85!
                    Case 2 : mw = 1.0!
                    Case 3 : mw = 1.15!
                    Case Else : mw = 1.3!
                End Select
                Return CStr(mw)
            ' Each step catches values up to itself, so a stored 0.9 shows as index 3 (1.15) and
            ' 1.0 as index 2.
            Case KpropCmds.Gコンボボックス項目インデックスを返す
                Select Case mw
                    Case Is <= 0.7! : ii = 0
                    Case Is <= 0.85! : ii = 1
                    Case Is <= 1.0! : ii = 2
                    Case Is <= 1.15! : ii = 3
                    Case Else : ii = 4
                End Select
                Return CStr(ii)
            Case Else
        End Select
        Return CStr(mw)
    End Function
#End Region '含む文字数 Fontフィルター

#End Region 'フィールドプロパティ カード使用

#Region " プロパティ　ゲームカード型を設定ダイアログの色"

    ''' <summary>
    ''' As the class's Default property, obj(n) returns the default colour for card type n, not the
    ''' current one.
    ''' </summary>
    Default Friend ReadOnly Property pかなカナゲーム用カード型を設定ダイアログの色DEF(ByVal typIDX123 As Integer) As Integer
        Get
            Return CInt(pかなカナゲーム用カード型を設定ダイアログの色_RW(KpropCmds.Gⅹui値を定義してから読込時, typIDX123))
        End Get
    End Property
    Friend Property pかなカナゲーム用カード型を設定ダイアログの色(ByVal typIDX123 As Integer) As Integer
        Get
            Return CInt(pかなカナゲーム用カード型を設定ダイアログの色_RW(KpropCmds.G値更新時, typIDX123))
        End Get
        Set(ByVal Value As Integer)
            pかなカナゲーム用カード型を設定ダイアログの色_RW(KpropCmds.G値を更新してから読込時, typIDX123, CStr(Value))
        End Set
    End Property

    ''' <summary>
    ''' Colours for card types 1–3; typIDX123 is passed with range 1–3 to Ⅹ数値範囲Int, and most
    ''' commands return "0".
    ''' </summary>
    Friend Function pかなカナゲーム用カード型を設定ダイアログの色_RW(ByRef プロパコマンド As Integer, Optional ByVal typIDX123 As Integer = 1, Optional ByRef s As String = "") As String
        ' Index 0 is a placeholder so that type numbers 1–3 index the table directly.
        Static カード型のデフォルトカラー() As Integer = {0, &H55FFFF, &HFF0020, &H55AA}
        ' Static array: the three current colours persist between calls, one set per class
        ' instance.
        Static mz(3) As Integer

        Dim ii As Integer
        Dim rtn As String

        ii = Ⅹ数値範囲Int(1, 3, typIDX123)
        Select Case プロパコマンド
            Case KpropCmds.G既定
                Return "pかなカナゲーム用カード型を設定ダイアログの色"
            ' Resets all three types, reusing ii as the loop counter instead of the selected type.
            Case KpropCmds.G読込時
                For ii = 1 To 3
                    mz(ii) = カード型のデフォルトカラー(ii)
                Next ii
            Case KpropCmds.Gⅹui値を定義してから読込時
                Return カード型のデフォルトカラー(ii)
            Case KpropCmds.G値更新時
                Return CStr(mz(ii))
            Case KpropCmds.G値を更新してから読込時 : mz(ii) = Ⅹ色の値の検査修正値(CInt(Val(s)))

            Case KpropCmds.Gⅹiniデーター文を更新してからの読み込みの読込時
                ' Saved as three comma-separated values with a trailing comma, e.g. "1,2,3,".
                Dim w As String = mz(1) & "," & mz(2) & "," & mz(3) & ","
                Return ⅩIniデーター文_RW(KpropCmds.Gⅹiniデーター文を更新してからの読み込みの読込時, "pかなカナゲーム用カード型を設定ダイアログの色", w)

            Case KpropCmds.Gⅹiniデーター中から配列データーの中にいるかをVal数値変換で調べる文字返し
                Dim aA As String() = {""}
                Dim sB As String = ⅩIniデーター文_RW(KpropCmds.Gⅹiniデーター中から配列データーの中にいるかをVal数値変換で調べる文字返し, "", s)
                Dim sD As String = ","
                ' Colours are replaced only when the split yields exactly three items, read from
                ' aA(1) to aA(3); otherwise all three stay unchanged.
                If Ⅹ文をカットして配列にする(sB, sD, aA, False) = 3 Then
                    For ii = 1 To 3
                        mz(ii) = Ⅹ色の値の検査修正値(CInt(Val(aA(ii))))
                    Next ii
                End If
        End Select
        Return "0"
    End Function 'pゲームカード型を設定ダイアログの色

#End Region 'プロパティ　ゲームカード型を設定ダイアログの色


#Region "イベント受信 内部関数"
#Region "DlgFileゲーム用_画像ファイルの選択が実行された"
    ''' <summary>
    ''' Applies the next background image when the dialog's switch timer fires; wChangeDone tells
    ''' the dialog whether the switch happened.
    ''' </summary>
    Private Sub DlgFileゲーム用_画像ファイルの切替タイマー(ByVal rCurファイル As String, ByVal rNextファイル As String, ByRef wChangeDone As Boolean) Handles DlgFileゲーム用.画像ファイルの切替タイマー
        qqqqq("DlgFileゲーム用_画像ファイルの切替タイマー()")
        ' Stays False when the handler leaves early because background display is off.
        wChangeDone = False
        If pゲーム背景画像を表示BOOL = False Then Exit Sub
        gggstr = zzゲーム描画用ファイル新規設定(frmMain, rNextファイル)
        gggbol = aa描画用_pctBoxs_セットImage(frmMain, rNextファイル, ppゲーム実行中, False)

        ' During a game the image is also applied to the running board: the old image backup is
        ' released, the ring-draw loop is stopped and the cards are laid out and redrawn.
        If ppゲーム実行中 = True Then

            gggbol = frmMain.PctImgChanged_Del_BKUP_OldImage()
            gggbol = frmMain.RingDraw_Loop_Do_Stop()
            gggbol = aaカードの配置と再描画(3, 0, False)
        End If

        wChangeDone = True

    End Sub

    ''' <summary>
    ''' Reports to the dialog each second whether the switch count has expired.
    ''' </summary>
    Private Sub DlgFileゲーム用_画像ファイルの切替タイマー一秒ごとの通知(ByRef wIs満期 As Boolean) Handles DlgFileゲーム用.画像ファイルの切替タイマー一秒ごとの通知
        wIs満期 = pゲーム背景画像の切り替え_カレントカウント_満期
    End Sub

    ''' <summary>
    ''' Picking a file always turns background display on, so the timer handler called below does
    ''' not exit early.
    ''' </summary>
    Private Sub DlgFileゲーム用_画像ファイルの選択が実行された(ByVal rNewファイル As String, ByRef wChangeDone As Boolean) Handles DlgFileゲーム用.画像ファイルの選択が実行された
        If pゲーム背景画像を表示BOOL = False Then pゲーム背景画像を表示BOOL = True
        ' During a game the timer path applies the file and redraws the board, then this handler
        ' stops.
        If ppゲーム実行中 = True Then DlgFileゲーム用_画像ファイルの切替タイマー("", rNewファイル, wChangeDone) : Exit Sub

        gggstr = zzゲーム描画用ファイル新規設定(frmMain, rNewファイル)
        gggbol = aa描画用_pctBoxs_セットImage(frmMain, rNewファイル, ppゲーム実行中, False)
        ' Outside a game the file is set and the card-count command is run with -1 instead of the
        ' in-game redraw.
        frmMain.mn1gameカード枚数指定Do_ClickCOM(-1)
        wChangeDone = True
    End Sub

    ''' <summary>
    ''' Card-dialog timer events are received but do nothing, so their ByRef flags keep the values
    ''' the dialog passed in.
    ''' </summary>
    Private Sub DlgFileカード用_画像ファイルの切替タイマー(ByVal rCurファイル As String, ByVal rNextファイル As String, ByRef wChangeDone As Boolean) Handles DlgFileカード用.画像ファイルの切替タイマー
    End Sub

    Private Sub DlgFileカード用_画像ファイルの切替タイマー一秒ごとの通知(ByRef wIs満期 As Boolean) Handles DlgFileカード用.画像ファイルの切替タイマー一秒ごとの通知
    End Sub


#End Region 'DlgFileゲーム用_画像ファイルの選択が実行された
#End Region 'イベント受信 内部関数


End Class
