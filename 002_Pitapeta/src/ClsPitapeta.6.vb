' Keeps card settings in Static locals of command-dispatched _RW functions: two sets of enabled
' card types (0–29) stored as ★-delimited index strings, the card size scale, the size-change
' ratio and the option to change card size as cards run out. Properties and helpers convert
' between these values and Boolean arrays, ListBox indexes and menu titles. Commands 17330 and
' 17340 move each value to and from the ini text through ⅩIniデーター文_RW. Scale changes and
' remaining-count milestones call aaカードの配置と再描画 while ppゲーム実行中 is set. The file also handles
' DlgFileゲーム用 events that swap the drawing image file and then redraw or re-deal the cards.
Imports System.Math

Partial Public Class ClsPitapeta

    ''' <summary>
    ''' Reads and writes the stored list through pゲームカード型_RW. Writing uses command 17320, so a value
    ''' shorter than two characters or without ★ is replaced by pゲームカード型すべてのDEF.
    ''' </summary>
    Friend Property pゲームカード型使用中() As String
        Get
            Return pゲームカード型_RW(17310)
        End Get
        Set(ByVal Value As String)
            pゲームカード型_RW(17320, Value, "")
        End Set
    End Property
    ''' <summary>
    ''' Replaces the stored list from a flag array using command 31000. That command falls back to
    ''' all 30 indexes when the built string holds no index, so the result is never empty and this
    ''' returns True.
    ''' </summary>
    Friend Function pゲームカード型_使用変更(ByRef rAryカード_使用するならTrue() As Boolean) As Boolean
        Return ("" <> pゲームカード型_RW(31000, pゲームカード型_IndexStr_FromAry(rAryカード_使用するならTrue)))
    End Function

    ''' <summary>
    ''' Turns flags into the ★-delimited form used by the _RW functions: {True, False, True} gives
    ''' "★0★2★", and all False gives just "★".
    ''' </summary>
    Friend Function pゲームカード型_IndexStr_FromAry(ByRef rAryカード_使用するならTrue() As Boolean) As String
        Dim i As Integer
        pゲームカード型_IndexStr_FromAry = "★"
        With rAryカード_使用するならTrue
            For i = 0 To UBound(rAryカード_使用するならTrue)
                pゲームカード型_IndexStr_FromAry += IIf(rAryカード_使用するならTrue(i), CStr(i) & "★", "")
            Next
        End With
    End Function

    ''' <summary>
    ''' Dispatches on a numeric command against the Static list Sゲームカード型. Commands that only change
    ''' state fall through and return the current list. Command 30000 returns its Boolean as the
    ''' text "True" or "False", which callers convert with CBool.
    ''' </summary>
    Friend Function pゲームカード型_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "",
                                                              Optional ByRef ユーザーカードタイトル As String = "") As String
        Static Sゲームカード型 As String

        Dim ii As Integer
        Dim d開始0 As Integer
        Dim d終端G As Integer    'カードデーター。
        pゲームカード型_RW = ""
        Select Case プロパコマンド

            Case 17200 : Return "pゲームカード型"

            Case 17300, 17305, 102020, 102030
                ' 17300 and 17305 span 0–29, 102020 spans 0–19 and 102030 spans 20–29. For
                ' example, 102030 yields "★20★21★…★29★".
                d開始0 = IIf(プロパコマンド = 17300 Or プロパコマンド = 17305, 0, IIf(プロパコマンド = 102020, 0, 20))

                d終端G = IIf(プロパコマンド = 17300 Or プロパコマンド = 17305, 29, IIf(プロパコマンド = 102020, 19, 29))
                pゲームカード型_RW = "★"

                For ii = d開始0 To d終端G
                    pゲームカード型_RW &= ii & "★"
                Next ii

                ' Only 17300 resets the stored list to all indexes. 17305 and the two range
                ' commands just return the built string, which 31000 uses as its fallback.
                If プロパコマンド = 17300 Then
                    Sゲームカード型 = pゲームカード型_RW
                Else : Return pゲームカード型_RW
                End If

            Case 17310 : Return Sゲームカード型

            Case 17320
                Sゲームカード型 = s
                ' A one-character value such as a bare "★" counts as invalid here.
                If Len(Sゲームカード型) < 2 Or InStr(Sゲームカード型, "★") = 0 Then
                    Sゲームカード型 = pゲームカード型すべてのDEF
                End If

            Case 17340 : Return ⅩIniデーター文_RW(17340, "pゲームカード型", Sゲームカード型)

            Case 17330
                ' Reads the ini value and stores it through 17320 so the same fallback applies;
                ' the result is kept in gggstr.
                gggstr = pゲームカード型_RW(17320, ⅩIniデーター文_RW(17330, "", s))

            Case 102040 '会話内容追加モード用
                ' The index is clamped to 0–29 before the lookup, so out-of-range or non-numeric
                ' text reads an end entry (Val of non-numeric text is 0).
                ii = Ⅹ数値範囲Int(0, 29, Val(s))
                Return mカード型データー基本設定(ii).メニュータイトル

            Case 202040
                '202040はユーザー定義カードタイトルの読み出し ⇒ FUNCタイトル名でカード名表示
                ii = Ⅹ数値範囲Int(20, 29, Val(s))
                Return mカード型データー基本設定(ii).メニュータイトル

            Case 202041
                '202041はユーザー定義カードタイトルの書き込み ⇒ 会話内容追加モードのときだけ使用
                ii = Ⅹ数値範囲Int(20, 29, Val(s))
                ' Only user-defined slots 20–29 can be renamed, and the title is cut to cさかな形
                ' characters.
                mカード型データー基本設定(ii).メニュータイトル = Left(ユーザーカードタイトル, cさかな形)

            Case 30000  '使用チェック
                ' Wrapping s in ★ on both sides matches whole indexes only: "1" finds "★1★" but
                ' not "★12★".
                Return (InStr("★" & Sゲームカード型, "★" & s & "★") > 0)

            Case 31000
                'ユーザー設定カード_型_Index、設定枚数読込み前提
                Sゲームカード型 = s
                ' Unlike 17320, this falls back to every index 0–29 through 17305 rather than to
                ' pゲームカード型すべてのDEF.
                If Len(Sゲームカード型) < 2 Or InStr(Sゲームカード型, "★") = 0 Then
                    Sゲームカード型 = pゲームカード型_RW(17305)
                End If
        End Select
        Return Sゲームカード型
    End Function


    ''' <summary>
    ''' Picks the next enabled スイスイ card type after the one used last, wrapping back to 0 past the
    ''' top index. It builds that type's regions with aaカード型リージョンを作る. Each call moves one step, so
    ''' successive calls rotate through the enabled types.
    ''' </summary>
    Friend Function pスイスイカード型リージョンを作る(ByVal op As Integer, ByRef 画幅 As Integer, ByRef 画高 As Integer, ByRef 枠幅実寸 As Integer, ByRef Rgn画 As Integer, ByRef Rgn枠 As Integer) As Boolean
        Static SカードIDX_力任せにサイズ変更用 As Integer = 0
        Dim i范囲上限Data As Integer
        Dim wAryすべて() As String = {""}
        Dim w使用中(0) As Boolean
        Dim w使用カード群BKUP As String = ""
        ' A negative op resets the cursor to -1 so the increment below starts the search at index
        ' 0.
        If op < 0 Then SカードIDX_力任せにサイズ変更用 = -1

        ' Mode 0 only reads: it resizes both arrays to 30 entries and fills the usage flags from
        ' the stored list.
        gggbol = pスイスイカード型_タイトル_使用状態(0, wAryすべて, w使用中, w使用カード群BKUP)

        i范囲上限Data = UBound(w使用中)


        SカードIDX_力任せにサイズ変更用 += 1

        If SカードIDX_力任せにサイズ変更用 > i范囲上限Data Then SカードIDX_力任せにサイズ変更用 = 0

        ' Skips disabled types. With types 3 and 7 enabled and the cursor at 3, the next call
        ' lands on 7 and the one after wraps back to 3.
        Do Until w使用中(SカードIDX_力任せにサイズ変更用)
            SカードIDX_力任せにサイズ変更用 += 1
            If SカードIDX_力任せにサイズ変更用 > i范囲上限Data Then SカードIDX_力任せにサイズ変更用 = 0
        Loop

        ' Integer division gives the mean of width and height as the size; for example, 200 wide
        ' and 151 high pass 175.
        Return aaカード型リージョンを作る(SカードIDX_力任せにサイズ変更用, (画幅 + 画高) \ 2, 枠幅実寸, Rgn画, Rgn枠, 画幅, 画高)
    End Function

    ''' <summary>
    ''' Asks command 30000 whether the index is in the stored スイスイ list and converts its
    ''' "True"/"False" text back to Boolean.
    ''' </summary>
    Friend Function pスイスイカード型_使用中です(ByRef rカード型IDX As Integer) As Boolean
        Return CBool(pスイスイカード型_RW(30000, CStr(rカード型IDX)))
    End Function

    ''' <summary>
    ''' Writing goes through command 17320, so an invalid value becomes the full 0–29 list from
    ''' 17305.
    ''' </summary>
    Friend Property pスイスイカード型使用中() As String
        Get
            Return pスイスイカード型_RW(17310)
        End Get
        Set(ByVal Value As String)
            pスイスイカード型_RW(17320, Value, "")
        End Set
    End Property
    ''' <summary>
    ''' Works like the ゲームカード型 version but on the スイスイ list; an all-False array stores all 30
    ''' indexes.
    ''' </summary>
    Friend Function pスイスイカード型_使用変更(ByRef rAryカード_使用するならTrue() As Boolean) As Boolean
        Return ("" <> pスイスイカード型_RW(31000, pスイスイカード型_IndexStr_FromAry(rAryカード_使用するならTrue)))
    End Function

    Friend Function pスイスイカード型_IndexStr_FromAry(ByRef rAryカード_使用するならTrue() As Boolean) As String
        Dim i As Integer
        pスイスイカード型_IndexStr_FromAry = "★"
        With rAryカード_使用するならTrue
            For i = 0 To UBound(rAryカード_使用するならTrue)
                pスイスイカード型_IndexStr_FromAry += IIf(rAryカード_使用するならTrue(i), CStr(i) & "★", "")
            Next
        End With
    End Function

    ''' <summary> モードレスに必要なデーター条件を返す 追加されました</summary>
    ''' <param name="Get0Set1">0 or 1</param>
    Friend Function pスイスイカード型_タイトル_使用状態(ByVal Get0Set1 As Integer, ByRef rwAryすべて() As String, ByRef rw使用中() As Boolean, ByRef rw使用カード群BKUP As String) As Boolean
        ' Mode 0 fills 30 titles and usage flags and returns the stored list in rw使用カード群BKUP. Mode
        ' 1 rebuilds the list from rw使用中 and stores it. Any other mode does nothing, and every
        ' path returns True.
        Select Case Get0Set1
            Case 0
                'Get

                m使用カード群BKUP = pスイスイカード型使用中
                Dim s使用カード群BKUP As String
                s使用カード群BKUP = m使用カード群BKUP

                ReDim rwAryすべて(29)
                ReDim rw使用中(29)

                Dim ii As Integer
                For ii = 0 To 29
                    rwAryすべて(ii) = mカード型データー基本設定(ii).メニュータイトル
                    ' The ★ on both sides keeps index 1 from matching inside ★11★ or ★21★.
                    rw使用中(ii) = InStr(s使用カード群BKUP, "★" & ii & "★") > 0
                Next
                rw使用カード群BKUP = m使用カード群BKUP

            Case 1
                'Set

                m使用カード群 = "★"
                Dim ii As Integer
                ' Uses the array's own bound rather than 29, so a shorter array leaves the higher
                ' indexes disabled.
                For ii = 0 To UBound(rw使用中)
                    If rw使用中(ii) Then m使用カード群 &= ii & "★"
                Next

                ' Stored through the property, so an all-False array (leaving just "★") turns into
                ' the full 0–29 list.
                pスイスイカード型使用中 = m使用カード群

            Case Else
        End Select

        Return True
    End Function


    ''' <summary>
    ''' Uses the same command scheme as pゲームカード型_RW over its own Static list, without the title
    ''' commands. Here 17320 falls back to 17305 instead of a separate default.
    ''' </summary>
    Friend Function pスイスイカード型_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "",
                                                              Optional ByRef ユーザーカードタイトル As String = "") As String
        Static Sゲームカード型 As String

        Dim ii As Integer
        Dim d開始0 As Integer
        Dim d終端G As Integer    'カードデーター。
        pスイスイカード型_RW = ""
        Select Case プロパコマンド

            Case 17200 : Return "pスイスイカード型"

            Case 17300, 17305, 102020, 102030
                d開始0 = IIf(プロパコマンド = 17300 Or プロパコマンド = 17305, 0, IIf(プロパコマンド = 102020, 0, 20))

                d終端G = IIf(プロパコマンド = 17300 Or プロパコマンド = 17305, 29, IIf(プロパコマンド = 102020, 19, 29))
                pスイスイカード型_RW = "★"

                For ii = d開始0 To d終端G
                    pスイスイカード型_RW &= ii & "★"
                Next ii

                If プロパコマンド = 17300 Then
                    Sゲームカード型 = pスイスイカード型_RW
                Else : Return pスイスイカード型_RW
                End If

            Case 17310
                Return Sゲームカード型

            Case 17320
                Sゲームカード型 = s
                If Len(Sゲームカード型) < 2 Or InStr(Sゲームカード型, "★") = 0 Then
                    Sゲームカード型 = pスイスイカード型_RW(17305)
                End If

            Case 17340
                Return ⅩIniデーター文_RW(17340, "pスイスイカード型", Sゲームカード型)

            Case 17330
                gggstr = pスイスイカード型_RW(17320, ⅩIniデーター文_RW(17330, "", s))

            Case 30000  '使用チェック
                Return (InStr("★" & Sゲームカード型, "★" & s & "★") > 0)

            Case 31000
                'ユーザー設定カード_型_Index、設定枚数読込み前提
                Sゲームカード型 = s
                If Len(Sゲームカード型) < 2 Or InStr(Sゲームカード型, "★") = 0 Then
                    Sゲームカード型 = pスイスイカード型_RW(17305)
                End If
        End Select
        Return Sゲームカード型
    End Function


    ''' <summary>
    ''' Shows the stored size index clamped to -1 through (item count − 1). A list with fewer items
    ''' selects its last item, and an empty list clears the selection.
    ''' </summary>
    Friend Sub pゲームカードのサイズListBoxに設定(ByRef box As ListBox)
        If box Is Nothing Then Exit Sub

        box.SelectedIndex = Ⅹ数値範囲Int(-1, box.Items.Count - 1, pゲームカードのサイズListIndex_0_4) '★返り値 Int
    End Sub

    Friend Sub pゲームカードのサイズListBoxから読出し(ByRef box As ListBox)
        If box Is Nothing Then Exit Sub

        ' A SelectedIndex of -1 (nothing chosen) is clamped by command 45860 to index 0, which is
        ' scale 0.7.
        pゲームカードのサイズListIndex_0_4 = box.SelectedIndex  '★返り値 String
    End Sub


    ''' <summary>
    ''' Default index 2 matches the 0.8 default scale set by command 17300.
    ''' </summary>
    Friend ReadOnly Property pゲームカードのサイズListIndex_0_4_DEF() As Integer
        Get
            Return pゲームカードのサイズ_RW(45200)
        End Get
    End Property

    Friend Property pゲームカードのサイズListIndex_0_4() As Integer
        Get
            Return pゲームカードのサイズ_RW(45869)
        End Get
        Set(ByVal value As Integer)
            pゲームカードのサイズ_RW(45860, CStr(value))
        End Set
    End Property

    Friend Property pゲームカードのサイズ() As Single
        Get
            Return pゲームカードのサイズ_RW(17310)
        End Get
        Set(ByVal value As Single)
            pゲームカードのサイズ_RW(17320, CStr(value))
        End Set
    End Property

    ''' <summary>
    ''' Holds the card scale as a Static Single in the range 0.7–0.9. Commands that set it from the
    ''' default, text or ini (17300, 17320, 17330) jump to L1, which redraws the cards while a game
    ''' is running. 45860 redraws only when the chosen step changes the scale.
    ''' </summary>
    Private Function pゲームカードのサイズ_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "") As String
        With Me
            Static Sカードサイズ As Single
            Dim Sカードサイズ_BKUP As Single
            Dim ii As Integer
            ' The earlier value lets 45860 tell whether a new index actually changes the scale.
            Sカードサイズ_BKUP = Sカードサイズ
            Select Case プロパコマンド
                Case 17200 : Return "pゲームカードのサイズ"

                Case 17300 : Sカードサイズ = 0.8 : GoTo L1
                Case 17310 : Return CStr(Sカードサイズ)

                Case 17320 : Sカードサイズ = Ⅹ数値範囲Sng(0.7F, 0.9F, Val(s)) : GoTo L1

                Case 17340 : Return ⅩIniデーター文_RW(17340, "pゲームカードのサイズ", CStr(Sカードサイズ))
                Case 17330 : Sカードサイズ = Ⅹ数値範囲Sng(0.7F, 0.9F, ⅩIniデーター文_RW(17330, "", s)) : GoTo L1

                ' 17350 reaches L1 but is not one of the redraw commands, so it only returns the
                ' current value.
                Case 17350 : GoTo L1

                Case 45869      'Index 0 - 4 Get       Get後、Set不可コマンド
                    ' Maps the scale back to a step by upper bounds: 0.78 gives 2 and 0.86 gives
                    ' 4.
                    Select Case Sカードサイズ
                        Case Is <= 0.7F : ii = 0
                        Case Is <= 0.75F : ii = 1
                        Case Is <= 0.8F : ii = 2
                        Case Is <= 0.85F : ii = 3
                        Case Else : ii = 4
                    End Select
                    Return CStr(ii)

                Case 45860   ' 45801Index 0 - 4 Set        Set後、Get不可コマンド
                    ' Index 3 sets 0.85. Indexes outside 0–4 are clamped first, so 9 sets 0.9.
                    ii = Ⅹ数値範囲Int(0, 4, Val(s))
                    Select Case ii
                        Case Is <= 0 : Sカードサイズ = 0.7
                        Case 1 : Sカードサイズ = 0.75
                        Case 2 : Sカードサイズ = 0.8
                        Case 3 : Sカードサイズ = 0.85
                        Case Else : Sカードサイズ = 0.9
                    End Select

                    ' An unchanged scale keeps command 45860, which L1 ignores. A changed scale
                    ' rewrites the command to 17320 so L1 redraws.
                    If Sカードサイズ_BKUP = Sカードサイズ _
                                Then GoTo L1
                    プロパコマンド = 17320
                    GoTo L1

                Case 45200:  'ここのIniには直接 数値を書き込まない
                    Return CStr(2)

                Case Else
' Reached by GoTo from the cases above and also by unknown commands, which just return the scale.
L1:
                    Select Case プロパコマンド
                        Case 17300, 17320, 17330
                            Try
                                ' Redraws only while a game is running. Any exception is shown in
                                ' a message box, and the new scale is kept.
                                If ppゲーム実行中 Then
                                    aaカードの配置と再描画(3, 2, False)
                                End If
                            Catch ex As Exception
                                MsgBox(ex.TargetSite)
                            End Try
                    End Select
            End Select

            Return CStr(Sカードサイズ)
        End With
    End Function


    Friend Sub pゲームカードのサイズ変更比率ListBoxに設定(ByRef box As ListBox)
        If box Is Nothing Then Exit Sub

        box.SelectedIndex = Ⅹ数値範囲Int(-1, box.Items.Count - 1, pゲームカードのサイズ変更比率ListIndex_0_4) '★返り値 Int
    End Sub

    Friend Sub pゲームカードのサイズ変更比率ListBoxから読出し(ByRef box As ListBox)
        If box Is Nothing Then Exit Sub

        pゲームカードのサイズ変更比率ListIndex_0_4 = box.SelectedIndex  '★返り値 String
    End Sub


    Friend ReadOnly Property pゲームカードのサイズ変更比率ListIndex_0_4_DEF() As Integer
        Get
            Return pゲームカードのサイズ変更比率_RW(45200)
        End Get
    End Property

    Friend Property pゲームカードのサイズ変更比率ListIndex_0_4() As Integer
        Get
            Return pゲームカードのサイズ変更比率_RW(45231)
        End Get
        Set(ByVal value As Integer)
            pゲームカードのサイズ変更比率_RW(45426, CStr(value))
        End Set
    End Property

    Friend Property pゲームカードのサイズ変更比率() As Integer
        Get
            Return pゲームカードのサイズ変更比率_RW(17310)
        End Get
        Set(ByVal value As Integer)
            pゲームカードのサイズ変更比率_RW(17320, CStr(value))
        End Set
    End Property

    ''' <summary>
    ''' Holds the size-change ratio 1–5 (default 3) as a Static Integer. List index i stands for
    ''' ratio i + 1, so default index 2 from 45200 is ratio 3. No command here redraws; 45426
    ''' returns early when the ratio is unchanged and otherwise only returns the new value.
    ''' </summary>
    Private Function pゲームカードのサイズ変更比率_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "") As String
        Static Sカードサイズ変更比率 As Integer
        Dim Sカードサイズ変更比率_BKUP As Integer
        Sカードサイズ変更比率_BKUP = Sカードサイズ変更比率
        Select Case プロパコマンド
            Case 17200 : Return "pゲームカードのサイズ変更比率"

            Case 17300 : Sカードサイズ変更比率 = 3
            Case 17310 : Return CStr(Sカードサイズ変更比率)

            Case 17320, 17350 : Sカードサイズ変更比率 = Ⅹ数値範囲Int(1, 5, Val(s))

            Case 17340 : Return ⅩIniデーター文_RW(17340, "pゲームカードのサイズ変更比率", CStr(Sカードサイズ変更比率))
            Case 17330 : Sカードサイズ変更比率 = Ⅹ数値範囲Int(1, 5, Val(ⅩIniデーター文_RW(17330, "", s)))

            Case 45231    'Index 0 - 4 Get       Get後、Set不可コマンド
                ' Ratio 3 reads back as index 2, and the clamp keeps the result in 0–4.
                Return CStr(Ⅹ数値範囲Int(0, 4, Sカードサイズ変更比率 - 1))

            Case 45426   ' 45801Index 0 - 4 Set        Set後、Get不可コマンド
                ' Index -1 from an empty selection gives Val + 1 = 0, which is clamped up to ratio
                ' 1.
                Sカードサイズ変更比率 = Ⅹ数値範囲Int(1, 5, Val(s) + 1)
                If Sカードサイズ変更比率_BKUP = Sカードサイズ変更比率 _
                Then Return CStr(Sカードサイズ変更比率)
                プロパコマンド = 17320
                GoTo L1
            Case 45200:
                Return CStr(2)   'ここのIniには直接 数値を書き込まない
        End Select
L1:
        Return CStr(Sカードサイズ変更比率)
    End Function

    ''' <summary>
    ''' Index 0 means the option is on and 1 means it is off.
    ''' </summary>
    Friend Property p残り枚数でカードサイズ変更ListIDX() As Integer
        Get
            Return IIf(p残り枚数でカードサイズ変更_RW(17310), 0, 1)
        End Get
        Set(ByVal value As Integer)
            ' The Boolean is passed where a String is expected, so it becomes "True" or "False"
            ' for CBool in command 17320.
            p残り枚数でカードサイズ変更_RW(17320, IIf(value = 0, True, False))
        End Set
    End Property


    Friend ReadOnly Property p残り枚数でカードサイズ変更DEF() As Boolean
        Get
            Return CBool(p残り枚数でカードサイズ変更_RW(17305))
        End Get
    End Property

    Friend Property p残り枚数でカードサイズ変更() As Boolean
        Get
            Return CBool(p残り枚数でカードサイズ変更_RW(17310))
        End Get
        Set(ByVal Value As Boolean)
            p残り枚数でカードサイズ変更_RW(17320, CStr(Value))
        End Set
    End Property

    ''' <summary>
    ''' True only when the option is on and the remaining count, which must differ from p現在のカード枚数
    ''' and be at least 20, hits one of the listed milestones.
    ''' </summary>
    Friend Function p残り枚数でカードサイズ変更の再描画が予定() As Boolean
        Return CBool(p残り枚数でカードサイズ変更_RW(1100))
    End Function

    ''' <summary>
    ''' Recomputes the size multiplier and redraws when 1100 reports a milestone; returns whether it
    ''' did.
    ''' </summary>
    Friend Function p残り枚数でカードサイズ変更の検査と再描画() As Boolean
        'prセット後 再描画 On Change
        Return CBool(p残り枚数でカードサイズ変更_RW(1000))
    End Function

    Friend Function p残り枚数でカードサイズ変更の倍数のリセット() As Boolean
        p残り枚数でカードサイズ変更_RW(4000)
    End Function

    Friend Function p残り枚数でカードサイズ変更の倍数() As Single
        Return CSng(p残り枚数でカードサイズ変更_RW(2000))
    End Function

    ''' <summary>
    ''' The Static flag and multiplier are shared by the wrappers above. Most commands return the
    ''' flag as text, while 1000, 1100 and 2000 return their own results.
    ''' </summary>
    Private Function p残り枚数でカードサイズ変更_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "") As String
        Static Sカードサイズ変更 As Boolean
        Static Sカードサイズ倍数 As Single

        Dim 残りカード数 As Integer
        Dim 再描画予定 As Boolean
        Select Case プロパコマンド
            Case 17300
                Sカードサイズ変更 = True
                Sカードサイズ倍数 = 1
            Case 17305 : Return True
            Case 17310 : Return CStr(Sカードサイズ変更)

            Case 17320 : Sカードサイズ変更 = CBool(s)
            Case 17350 : Sカードサイズ変更 = Not Sカードサイズ変更

            Case 17340 : Return ⅩIniデーター文_RW(17340, "p残り枚数でカードサイズ変更", CStr(Sカードサイズ変更))

            Case 17330 : Sカードサイズ変更 = CBool(ⅩIniデーター文_RW(17330, "", s))

            Case 1000
                If p残り枚数でカードサイズ変更の再描画が予定() Then
                    ' Takes the fourth root of the start count over the remaining count, minus 1:
                    ' 80 cards with 20 left gives √√4 − 1 ≈ 0.414. 1100 has just seen at least 20
                    ' remaining.
                    Sカードサイズ倍数 = CSng(Sqrt(Sqrt(CDbl(p現在のカード枚数) / aa残りカード枚数())) - 1)

                    ' Scales that by ratio × 0.2: with the default ratio 3, the multiplier is 1 +
                    ' 0.414 × 0.6 ≈ 1.25.
                    Sカードサイズ倍数 = CSng(1 + Sカードサイズ倍数 * (pゲームカードのサイズ変更比率 * 0.4 * (1 / 2)))

                    If ppゲーム実行中 Then
                        aaカードの配置と再描画(2, 0, False)
                    End If
                    Return CStr(True)
                Else
                    Return CStr(False)
                End If

            Case 1100
                再描画予定 = False
                If Sカードサイズ変更 Then
                    残りカード数 = aa残りカード枚数()

                    If 残りカード数 <> p現在のカード枚数 _
                       AndAlso 残りカード数 >= 20 Then

                        ' Milestones step by 10 up to 80 and by 20 from 100 to 180.
                        Select Case 残りカード数
                            Case 20, 30, 40, 50, 60, 70, 80, 100, 120, 140, 160, 180
                                再描画予定 = True
                        End Select
                    End If
                End If
                Return CStr(再描画予定)

            Case 2000 : Return CStr(Sカードサイズ倍数)

            ' Resets the multiplier to 1 without changing the on/off flag.
            Case 4000 : Sカードサイズ倍数 = 1
        End Select
        Return CStr(Sカードサイズ変更)
    End Function

    ''' <summary>
    ''' Swaps to the next image file: registers it and loads it into the picture boxes. While a game
    ''' is running, it also drops the old backup image, stops the ring drawing loop and redraws the
    ''' cards. wChangeDone tells the dialog the swap happened.
    ''' </summary>
    Private Sub DlgFileゲーム用_画像ファイルの切替タイマー(ByVal rCurファイル As String, ByVal rNextファイル As String, ByRef wChangeDone As Boolean) Handles DlgFileゲーム用.画像ファイルの切替タイマー
        gggstr = zzゲーム描画用ファイル新規設定(frmMain, rNextファイル)

        gggbol = aa描画用_pctBoxs_セットImage(frmMain, rNextファイル, ppゲーム実行中)

        If ppゲーム実行中 Then
            '進行中
            gggbol = frmMain.PctImgChanged_Del_BKUP_OldImage()
            gggbol = frmMain.RingDraw_Loop_Do_Stop()
            gggbol = aaカードの配置と再描画(3, 0, False)
        End If

        wChangeDone = True
    End Sub

    ''' <summary>
    ''' Lets the dialog's one-second tick ask whether the switching countdown has expired.
    ''' </summary>
    Private Sub DlgFileゲーム用_画像ファイルの切替タイマー一秒ごとの通知(ByRef wIs満期 As Boolean) Handles DlgFileゲーム用.画像ファイルの切替タイマー一秒ごとの通知
        wIs満期 = pゲーム用ファイルの切り替え_カレントカウント_満期
    End Sub

    ''' <summary>
    ''' During a game, a manual choice reuses the timer path with no current file. Otherwise it sets
    ''' the image and runs the card-count menu command with -1, then reports the change as done.
    ''' </summary>
    Private Sub DlgFileゲーム用_画像ファイルの選択が実行された(ByVal rNewファイル As String, ByRef wChangeDone As Boolean) Handles DlgFileゲーム用.画像ファイルの選択が実行された
        If ppゲーム実行中 Then
            DlgFileゲーム用_画像ファイルの切替タイマー("", rNewファイル, wChangeDone)
            Exit Sub
        End If

        gggstr = zzゲーム描画用ファイル新規設定(frmMain, rNewファイル)

        gggbol = aa描画用_pctBoxs_セットImage(frmMain, rNewファイル, ppゲーム実行中)

        frmMain.mn1gameカード枚数指定Do_ClickCOM(-1)

        wChangeDone = True
    End Sub

End Class
