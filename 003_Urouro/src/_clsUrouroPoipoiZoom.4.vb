' Holds several card display settings (size scale, zooming, size toggles, border thickness and
' speed correction), each kept in a private field and driven by one `_RW` dispatcher that branches
' on a `ﾌﾟﾛﾊﾟ.定数` command: fill a ListBox, return the ID, the default or the current value, set a
' value, or read and write its INI text. The wrapper properties turn the string each dispatcher
' returns into an Integer or a Boolean. Most set paths clamp the input first. A second `Select`
' then asks `frmMain` whether a rebuild mode must be set, and may clear the screen. The speed
' correction setting passes every command except list setup to `ooRandMode` and keeps a copy of
' the answer.
Partial Public Class 五clsUrouroPoipoiZoom

    ''' <summary>
    ''' Card size scale. The set paths keep it from 0.6 to 1, and the default is 0.8.
    ''' </summary>
    Dim m_pゲームカードのサイズ As Single
    ''' <summary>
    ''' `プロパコマンド` is ByRef, so when the group-change branch rewrites it to `設定`, the caller's
    ''' variable changes too.
    ''' </summary>
    Friend Function pゲームカードのサイズ_RW(ByRef プロパコマンド As Integer,
                Optional ByRef s As String = "",
                Optional ByRef lst As ListBox = Nothing) As String
        Dim old As Single, f As Single
        Dim index As Integer

        ' `old` is taken before any branch changes the field, so the second `Select` can compare
        ' the new value with the old one.
        old = m_pゲームカードのサイズ
        Select Case プロパコマンド
            Case ﾌﾟﾛﾊﾟ.定数.初期化
                ' The five labels line up with the five group indexes below, 0 to 4. The selected
                ' row comes from `pゲームカードのサイズListIndex_0_4`.
                Static ary As String() = {"小さい", "少し小さい", "ふつう", "少し大きい", "大きい"}
                Return Ⅹリストボックスにリストをセット_Ret_Cstr_CurListIndex(lst, ary, pゲームカードのサイズListIndex_0_4)
            Case ﾌﾟﾛﾊﾟ.定数.ID
                Return "pゲームカードのサイズ"
            Case ﾌﾟﾛﾊﾟ.定数.初期値
                ' This branch has no Return, so it falls through to the second `Select` and runs
                ' the rebuild check and the screen clear.
                m_pゲームカードのサイズ = 0.8 '標準
            Case ﾌﾟﾛﾊﾟ.定数.初期値定数
                Return CStr(0.8F)
            Case ﾌﾟﾛﾊﾟ.定数.取得
                Return CStr(m_pゲームカードのサイズ)
            Case ﾌﾟﾛﾊﾟ.定数.設定
                ' `Val` reads the number from `s`, and `Ⅹ数値範囲Sng` keeps it from 0.6 to 1.
                m_pゲームカードのサイズ = Ⅹ数値範囲Sng(0.6, 1, Val(s))
            Case ﾌﾟﾛﾊﾟ.定数.INI取得
                Return ⅩIniデーター文_RW(ﾌﾟﾛﾊﾟ.定数.INI取得, "pゲームカードのサイズ", CStr(m_pゲームカードのサイズ))
            Case ﾌﾟﾛﾊﾟ.定数.INI設定
                ' The INI text goes straight into `Ⅹ数値範囲Sng` without `Val`, so VB converts the
                ' string to a number on its own.
                m_pゲームカードのサイズ = Ⅹ数値範囲Sng(0.6, 1, ⅩIniデーター文_RW(ﾌﾟﾛﾊﾟ.定数.INI設定, , s))
            Case ﾌﾟﾛﾊﾟ.定数.グループ設定読込
                ' The stored scale maps to a list index by upper bounds. For example, 0.75 gives 2
                ' and 0.95 gives 4. A value of 0.7 stored into the Single field equals `0.7F`, so
                ' it gives 1.
                f = m_pゲームカードのサイズ
                '少し小さいならインデックスenumは1
                If f <= 0.6F Then
                    index = 0
                ElseIf f <= 0.7F Then
                    index = 1
                ElseIf f <= 0.8F Then
                    index = 2
                ElseIf f <= 0.9F Then
                    index = 3
                Else
                    index = 4
                End If
                Return CStr(index)
            Case ﾌﾟﾛﾊﾟ.定数.グループ設定変更反映
                ' The index is clamped from 0 to 4, then mapped to 0.6 + 0.1 × index. For example,
                ' "3" gives 0.9 and "9" is clamped to 4, which gives 1.0.
                index = Ⅹ数値範囲Int(0, 4, Val(s))
                Select Case index
                    Case Is <= 0
                        m_pゲームカードのサイズ = 0.6
                    Case 1
                        m_pゲームカードのサイズ = 0.7
                    Case 2
                        m_pゲームカードのサイズ = 0.8
                    Case 3
                        m_pゲームカードのサイズ = 0.9
                    Case Else
                        m_pゲームカードのサイズ = 1.0
                End Select
                ' If the value did not change, control jumps to the exit and skips the rebuild
                ' check and the screen clear. Otherwise the command becomes `設定`, so the second
                ' `Select` treats this like a normal set.
                If old = m_pゲームカードのサイズ Then GoTo Ret_Cstr
                プロパコマンド = ﾌﾟﾛﾊﾟ.定数.設定
            Case ﾌﾟﾛﾊﾟ.定数.グループ設定枚数
                Return CStr(2)
            ' `代入` and unknown commands change nothing here and do not reach the rebuild check.
            ' They only return the current value.
            Case ﾌﾟﾛﾊﾟ.定数.代入
            Case Else
        End Select
        ' Only initial-value, set, INI-set and a changed group index reach this step. Any
        ' exception is shown in a message box instead of being passed to the caller.
        Select Case プロパコマンド
            Case ﾌﾟﾛﾊﾟ.定数.初期値, ﾌﾟﾛﾊﾟ.定数.設定, ﾌﾟﾛﾊﾟ.定数.INI設定
                Try
                    With frmMain
                        If .aaCallCheck再作成モードの設定(Me.m_pゲームカードのサイズ, old, プロパコマンド) Then _
                            aa再作成モードの設定(再作成_pゲームカードのサイズ変更)
                        .aaもしゲーム停止状態なら_画面クリア()
                    End With
                Catch ex As Exception
                    MsgBox(ex.TargetSite)
                End Try
        End Select
' The shared exit returns the scale as text, whichever branch ran.
Ret_Cstr:
        Return CStr(m_pゲームカードのサイズ)
    End Function


    ''' <summary>
    ''' The string from the dispatcher is converted to the Integer return value by VB's implicit
    ''' conversion.
    ''' </summary>
    Friend Function pカードをズーミング_ListBox初期化(ByRef lst As ListBox) As Integer
        Return pカードをズーミング_RW(ﾌﾟﾛﾊﾟ.定数.初期化,, lst)
    End Function
    Friend ReadOnly Property pカードをズーミングDEF As Integer
        Get
            Return pカードをズーミング_RW(ﾌﾟﾛﾊﾟ.定数.初期値定数)
        End Get
    End Property
    ''' <summary>
    ''' True means a stored 0, the first list row. Setting True writes "0" and setting False writes
    ''' "1".
    ''' </summary>
    Friend Property pカードをズーミングBOOL As Boolean
        Get
            Return CInt(pカードをズーミング_RW(ﾌﾟﾛﾊﾟ.定数.取得)) = 0
        End Get
        Set(ByVal value As Boolean)
            pカードをズーミング_RW(ﾌﾟﾛﾊﾟ.定数.設定, IIf(value, CStr(0), CStr(1)))
        End Set
    End Property
    Friend Property pカードをズーミング() As Integer
        Get
            Return pカードをズーミング_RW(ﾌﾟﾛﾊﾟ.定数.取得)
        End Get
        Set(ByVal value As Integer)
            pカードをズーミング_RW(ﾌﾟﾛﾊﾟ.定数.設定, CStr(value))
        End Set
    End Property
    Dim m_pカードをズーミング As Integer

    ''' <summary>
    ''' The command here is ByVal, so this dispatcher never changes the caller's command variable.
    ''' </summary>
    Private Function pカードをズーミング_RW(ByVal プロパコマンド As Integer,
        Optional ByVal s As String = "",
        Optional ByRef lst As ListBox = Nothing) As String
        Dim tmp As Integer

        ' `tmp` keeps the value from before the call so the change test at the end can use it.
        tmp = m_pカードをズーミング
        Select Case プロパコマンド
            Case ﾌﾟﾛﾊﾟ.定数.初期化
                Static ary As String() = {"する", "しない"}
                ' The stored 0 or 1 is used as the list row directly.
                Return Ⅹリストボックスにリストをセット_Ret_Cstr_CurListIndex(lst, ary, m_pカードをズーミング)
            Case ﾌﾟﾛﾊﾟ.定数.ID
                Return "pカードをズーミング"
            Case ﾌﾟﾛﾊﾟ.定数.初期値
                ' Resetting to the default jumps straight to the exit, so it never requests a
                ' rebuild.
                m_pカードをズーミング = 0 '標準
                GoTo Ret_Cstr
            Case ﾌﾟﾛﾊﾟ.定数.初期値定数
                Return CStr(0)
            Case ﾌﾟﾛﾊﾟ.定数.取得
                Return CStr(m_pカードをズーミング)
            ' Set and `代入` share one path. Input is clamped to 0 or 1, so "5" becomes 1.
            Case ﾌﾟﾛﾊﾟ.定数.設定, ﾌﾟﾛﾊﾟ.定数.代入
                m_pカードをズーミング = Ⅹ数値範囲Int(0, 1, Val(s))
            Case ﾌﾟﾛﾊﾟ.定数.INI取得
                Return ⅩIniデーター文_RW(ﾌﾟﾛﾊﾟ.定数.INI取得, "pカードをズーミング", CStr(m_pカードをズーミング))
            Case ﾌﾟﾛﾊﾟ.定数.INI設定
                ' The INI text is parsed with `Val` and then clamped, so text that is not a number
                ' becomes 0 through `Val`.
                m_pカードをズーミング = Ⅹ数値範囲Int(0, 1, Val(ⅩIniデーター文_RW(ﾌﾟﾛﾊﾟ.定数.INI設定, , s)))
            Case Else
        End Select
        Select Case プロパコマンド
            Case ﾌﾟﾛﾊﾟ.定数.設定, ﾌﾟﾛﾊﾟ.定数.代入
                ' A rebuild is requested only when the value really changed and `ppゲーム実行中` is
                ' true. This setting does not clear the screen.
                If tmp <> m_pカードをズーミング Then
                    If ppゲーム実行中 Then aa再作成モードの設定(再作成_pカードをズーミングBOOL)
                End If
        End Select
Ret_Cstr:
        Return CStr(m_pカードをズーミング)
    End Function
    Friend Function pゲームカードのサイズ大中小_ListBox初期化(ByRef lst As ListBox) As Integer
        Return pゲームカードのサイズ大中小_RW(ﾌﾟﾛﾊﾟ.定数.初期化,, lst)
    End Function
    Friend ReadOnly Property pゲームカードのサイズ大中小DEF As Integer
        Get
            Return pゲームカードのサイズ大中小_RW(ﾌﾟﾛﾊﾟ.定数.初期値定数)
        End Get
    End Property
    Friend Property pゲームカードのサイズ大中小BOOL As Boolean
        Get
            Return CInt(pゲームカードのサイズ大中小_RW(ﾌﾟﾛﾊﾟ.定数.取得)) = 0
        End Get
        Set(ByVal value As Boolean)
            pゲームカードのサイズ大中小_RW(ﾌﾟﾛﾊﾟ.定数.設定, IIf(value, CStr(0), CStr(1)))
        End Set
    End Property
    Friend Property pゲームカードのサイズ大中小() As Integer
        Get
            Return pゲームカードのサイズ大中小_RW(ﾌﾟﾛﾊﾟ.定数.取得)
        End Get
        Set(ByVal value As Integer)
            pゲームカードのサイズ大中小_RW(ﾌﾟﾛﾊﾟ.定数.設定, CStr(value))
        End Set
    End Property
    Dim m_pゲームカードのサイズ大中小 As Integer
    ''' <summary>
    ''' Same shape as the zoom dispatcher, but the set step always asks `frmMain` whether to
    ''' rebuild, even when the value is unchanged.
    ''' </summary>
    Private Function pゲームカードのサイズ大中小_RW(ByVal プロパコマンド As Integer,
        Optional ByRef s As String = "",
        Optional ByRef lst As ListBox = Nothing) As String
        Dim old As Integer

        old = m_pゲームカードのサイズ大中小
        Select Case プロパコマンド
            Case ﾌﾟﾛﾊﾟ.定数.初期化
                Static ary As String() = {"する", "しない"}
                Return Ⅹリストボックスにリストをセット_Ret_Cstr_CurListIndex(lst, ary, m_pゲームカードのサイズ大中小)
            Case ﾌﾟﾛﾊﾟ.定数.ID
                Return "pゲームカードのサイズ大中小"
            Case ﾌﾟﾛﾊﾟ.定数.初期値
                m_pゲームカードのサイズ大中小 = 0 '標準
                GoTo Ret_Cstr
            Case ﾌﾟﾛﾊﾟ.定数.初期値定数
                Return CStr(0)
            Case ﾌﾟﾛﾊﾟ.定数.取得
                Return CStr(m_pゲームカードのサイズ大中小)
            Case ﾌﾟﾛﾊﾟ.定数.設定, ﾌﾟﾛﾊﾟ.定数.代入
                m_pゲームカードのサイズ大中小 = Ⅹ数値範囲Int(0, 1, Val(s))
            Case ﾌﾟﾛﾊﾟ.定数.INI取得
                Return ⅩIniデーター文_RW(ﾌﾟﾛﾊﾟ.定数.INI取得,
                        "pゲームカードのサイズ大中小", CStr(m_pゲームカードのサイズ大中小))
            Case ﾌﾟﾛﾊﾟ.定数.INI設定
                m_pゲームカードのサイズ大中小 = Ⅹ数値範囲Int(0, 1, Val(ⅩIniデーター文_RW(ﾌﾟﾛﾊﾟ.定数.INI設定, , s)))
            Case Else
        End Select
        Select Case プロパコマンド
            Case ﾌﾟﾛﾊﾟ.定数.設定, ﾌﾟﾛﾊﾟ.定数.代入
                With frmMain
                    ' The parentheses turn the field and `old` into expressions, so VB passes
                    ' copies and the called method cannot write back into them even through ByRef
                    ' parameters.
                    If .aaCallCheck再作成モードの設定((Me.m_pゲームカードのサイズ大中小), (old), プロパコマンド) Then _
                        aa再作成モードの設定(5)
                    .aaもしゲーム停止状態なら_画面クリア()
                End With
        End Select
Ret_Cstr:
        Return CStr(m_pゲームカードのサイズ大中小)
    End Function
    Friend Function p残り枚数でカードサイズ変更_ListBox初期化(ByRef lst As ListBox) As Integer
        Return p残り枚数でカードサイズ変更_RW(ﾌﾟﾛﾊﾟ.定数.初期化,, lst)
    End Function
    Friend ReadOnly Property p残り枚数でカードサイズ変更DEF As Integer
        Get
            Return p残り枚数でカードサイズ変更_RW(ﾌﾟﾛﾊﾟ.定数.初期値定数)
        End Get
    End Property
    Friend Property p残り枚数でカードサイズ変更BOOL As Boolean
        Get
            Return CInt(p残り枚数でカードサイズ変更_RW(ﾌﾟﾛﾊﾟ.定数.取得)) = 0
        End Get
        Set(ByVal value As Boolean)
            p残り枚数でカードサイズ変更_RW(ﾌﾟﾛﾊﾟ.定数.設定, IIf(value, CStr(0), CStr(1)))
        End Set
    End Property
    Friend Property p残り枚数でカードサイズ変更() As Integer
        Get
            Return p残り枚数でカードサイズ変更_RW(ﾌﾟﾛﾊﾟ.定数.取得)
        End Get
        Set(ByVal value As Integer)
            p残り枚数でカードサイズ変更_RW(ﾌﾟﾛﾊﾟ.定数.設定, CStr(value))
        End Set
    End Property
    Dim m_p残り枚数でカードサイズ変更 As Integer
    ''' <summary>
    ''' There is no second step here, so set and INI paths only store the clamped 0 or 1 and never
    ''' request a rebuild or a screen clear.
    ''' </summary>
    Private Function p残り枚数でカードサイズ変更_RW(ByVal プロパコマンド As Integer,
        Optional ByRef s As String = "",
        Optional ByRef lst As ListBox = Nothing) As String

        Select Case プロパコマンド
            Case ﾌﾟﾛﾊﾟ.定数.初期化
                Static ary As String() = {"する", "しない"}
                Return Ⅹリストボックスにリストをセット_Ret_Cstr_CurListIndex(lst, ary, m_p残り枚数でカードサイズ変更)
            Case ﾌﾟﾛﾊﾟ.定数.ID
                Return "p残り枚数でカードサイズ変更"
            Case ﾌﾟﾛﾊﾟ.定数.初期値
                m_p残り枚数でカードサイズ変更 = 0 '標準
                GoTo Ret_Cstr
            Case ﾌﾟﾛﾊﾟ.定数.初期値定数
                Return CStr(0)
            Case ﾌﾟﾛﾊﾟ.定数.取得
                Return CStr(m_p残り枚数でカードサイズ変更)
            Case ﾌﾟﾛﾊﾟ.定数.設定, ﾌﾟﾛﾊﾟ.定数.代入
                m_p残り枚数でカードサイズ変更 = Ⅹ数値範囲Int(0, 1, Val(s))
            Case ﾌﾟﾛﾊﾟ.定数.INI取得
                Return ⅩIniデーター文_RW(ﾌﾟﾛﾊﾟ.定数.INI取得, "p残り枚数でカードサイズ変更", CStr(m_p残り枚数でカードサイズ変更))
            Case ﾌﾟﾛﾊﾟ.定数.INI設定
                m_p残り枚数でカードサイズ変更 = Ⅹ数値範囲Int(0, 1, Val(ⅩIniデーター文_RW(ﾌﾟﾛﾊﾟ.定数.INI設定, , s)))
            Case Else
        End Select
Ret_Cstr:
        Return CStr(m_p残り枚数でカードサイズ変更)
    End Function
    ''' <summary>
    ''' The border width in pixels is the card's width plus its height, times the current thickness
    ''' factor. For example, a 100 × 140 card at default index 2 gives 240 × 0.026 = 6.24, which
    ''' `CInt` rounds to 6.
    ''' </summary>
    Friend Function pカードサイズ枠の太さ_描画用実寸_現在(ByVal カードBMP_WD As Integer, 'ゲーム画面上でのカード実寸
                                             ByVal カードBMP_HT As Integer) As Integer 'ゲーム画面上でのカード実寸

        Return CInt((カードBMP_WD + カードBMP_HT) * pカードサイズ枠の太さ実効値_現在)
    End Function


    Friend Function pカードサイズ枠の太さ_ListBox初期化(ByRef lst As ListBox) As Integer
        Return pカードサイズ枠の太さ_RW(ﾌﾟﾛﾊﾟ.定数.初期化,, lst)
    End Function
    Friend Sub pカードサイズ枠の太さListBoxに設定(ByRef box As ListBox)
        If box IsNot Nothing Then
            ' An empty list gives the range -1 to -1, so its SelectedIndex is set to -1.
            box.SelectedIndex = Ⅹ数値範囲Int(-1, box.Items.Count - 1, pカードサイズ枠の太さ) '未設定「-1」を許容する！
        End If
    End Sub
    Friend Sub pカードサイズ枠の太さListBoxから読出し(ByRef box As ListBox)
        If box IsNot Nothing Then
            ' A SelectedIndex of -1 (nothing selected) goes through the setter, which clamps it to
            ' 0.
            pカードサイズ枠の太さ = box.SelectedIndex
        End If
    End Sub
    ''' <summary>
    ''' Looks up the factor for any index without changing the stored setting. The index is clamped
    ''' from 0 to 4 inside the dispatcher, and the returned text becomes a Single.
    ''' </summary>
    Friend Function pカードサイズ枠の太さ実効値(ByVal Idx As Integer) As Single
        Return pカードサイズ枠の太さ_RW(ﾌﾟﾛﾊﾟ.定数.グループ設定直接値取得, CStr(Idx))
    End Function
    Friend Function pカードサイズ枠の太さ実効値_現在() As Single
        Return pカードサイズ枠の太さ_RW(ﾌﾟﾛﾊﾟ.定数.グループ設定直接値取得, CStr(pカードサイズ枠の太さ))
    End Function
    Friend ReadOnly Property pカードサイズ枠の太さDEF As Integer
        Get
            Return pカードサイズ枠の太さ_RW(ﾌﾟﾛﾊﾟ.定数.初期値定数)
        End Get
    End Property
    Friend Property pカードサイズ枠の太さ() As Integer
        Get
            Return pカードサイズ枠の太さ_RW(ﾌﾟﾛﾊﾟ.定数.取得)
        End Get
        Set(ByVal value As Integer)
            pカードサイズ枠の太さ_RW(ﾌﾟﾛﾊﾟ.定数.設定, CStr(value))
        End Set
    End Property
    Dim m_pカードサイズ枠の太さ As Integer
    Friend Function pカードサイズ枠の太さ_RW(ByRef プロパコマンド As Integer,
                Optional ByRef s As String = "",
                Optional ByRef lst As ListBox = Nothing) As String
        ' One thickness factor for each of the five labels below, by the same index.
        Static ary As Single() = {0.018, 0.022, 0.026, 0.030, 0.034}
        Dim old As Integer

        old = m_pカードサイズ枠の太さ
        Select Case プロパコマンド
            Case ﾌﾟﾛﾊﾟ.定数.初期化
                Static ラベル As String() = {"細い", "少し細い", "ふつう", "少し太い", "太い"}
                Return Ⅹリストボックスにリストをセット_Ret_Cstr_CurListIndex(lst, ラベル, pカードサイズ枠の太さ)
            Case ﾌﾟﾛﾊﾟ.定数.ID
                Return "pカードサイズ枠の太さ"
            Case ﾌﾟﾛﾊﾟ.定数.初期値
                m_pカードサイズ枠の太さ = 2 '標準
                GoTo Ret_Cstr
            Case ﾌﾟﾛﾊﾟ.定数.初期値定数
                Return CStr(2)
            Case ﾌﾟﾛﾊﾟ.定数.取得
                ' The get path clamps again, so the result stays from 0 to 4 even if the field was
                ' written some other way.
                Return CStr(Ⅹ数値範囲Int(0, 4, m_pカードサイズ枠の太さ))
            Case ﾌﾟﾛﾊﾟ.定数.設定
                m_pカードサイズ枠の太さ = Ⅹ数値範囲Int(0, 4, Val(s))
            Case ﾌﾟﾛﾊﾟ.定数.代入
                m_pカードサイズ枠の太さ = Ⅹ数値範囲Int(0, 4, Val(s))
            Case ﾌﾟﾛﾊﾟ.定数.INI取得
                Return ⅩIniデーター文_RW(ﾌﾟﾛﾊﾟ.定数.INI取得, "pカードサイズ枠の太さ", CStr(m_pカードサイズ枠の太さ))
            Case ﾌﾟﾛﾊﾟ.定数.INI設定
                m_pカードサイズ枠の太さ = Ⅹ数値範囲Int(0, 4, Val(ⅩIniデーター文_RW(ﾌﾟﾛﾊﾟ.定数.INI設定, , s)))
            Case ﾌﾟﾛﾊﾟ.定数.グループ設定直接値取得
                ' The direct lookup returns before the second `Select`, so it never triggers a
                ' rebuild or a screen clear.
                Return CStr(ary(Ⅹ数値範囲Int(0, 4, Val(s))))
            Case Else
        End Select
        Select Case プロパコマンド
            Case ﾌﾟﾛﾊﾟ.定数.設定, ﾌﾟﾛﾊﾟ.定数.代入
                With frmMain
                    ' Only set and `代入` reach the rebuild check. INI load and the default reset
                    ' skip it.
                    If .aaCallCheck再作成モードの設定(Me.m_pカードサイズ枠の太さ, old, プロパコマンド) Then
                        aa再作成モードの設定(再作成_pカードサイズ枠の太さ)
                    End If
                    .aaもしゲーム停止状態なら_画面クリア()
                End With
        End Select
Ret_Cstr:
        ' The exit also clamps from 0 to 4, so every path that ends here returns a valid index.
        Return CStr(Ⅹ数値範囲Int(0, 4, Me.m_pカードサイズ枠の太さ))
    End Function


    Friend Function pカードスピードCPU性能差の補正_ListBox初期化(ByRef lst As ListBox) As Integer
        Return pカードスピードCPU性能差の補正_RW(ﾌﾟﾛﾊﾟ.定数.初期化,, lst)
    End Function
    ''' <summary>
    ''' The public value is the stored number minus 1, and the setter adds 1 back. Setting 0 stores
    ''' "1".
    ''' </summary>
    Friend ReadOnly Property pカードスピードCPU性能差の補正DEF As Integer
        Get
            Return CInt(pカードスピードCPU性能差の補正_RW(ﾌﾟﾛﾊﾟ.定数.初期値定数)) - 1
        End Get
    End Property
    Friend Property pカードスピードCPU性能差の補正() As Integer
        Get
            Return CInt(pカードスピードCPU性能差の補正_RW(ﾌﾟﾛﾊﾟ.定数.取得)) - 1
        End Get
        Set(ByVal value As Integer)
            pカードスピードCPU性能差の補正_RW(ﾌﾟﾛﾊﾟ.定数.設定, CStr(value + 1))
        End Set
    End Property
    Dim m_pカードスピードCPU性能差の補正 As Integer
    Friend Function pカードスピードCPU性能差の補正_RW(ByRef プロパコマンド As Integer,
                Optional ByRef s As String = "",
                Optional ByRef lst As ListBox = Nothing) As String

        Select Case プロパコマンド
            Case ﾌﾟﾛﾊﾟ.定数.初期化
                Static ary As String() = {"0.25　倍", "0.50　倍", "1.00　倍", "2.00　倍", "4.00　倍"}
                Return Ⅹリストボックスにリストをセット_Ret_Cstr_CurListIndex(lst, ary, pカードスピードCPU性能差の補正)
            Case Else
                ' Every command except list setup goes to `ooRandMode`'s `p移動スピードCPU性能差の補正_RW`
                ' with the same command and text. This class keeps only a numeric copy of the
                ' answer in its field, uses it for the rebuild check with code 6, and does no
                ' screen clear.
                Dim tmp As Integer = m_pカードスピードCPU性能差の補正
                Dim m As 五clsRandModeZoom = ooRandMode
                Dim ss As String = m.p移動スピードCPU性能差の補正_RW(プロパコマンド, s, Nothing, Nothing, Nothing, Nothing, Nothing)
                m_pカードスピードCPU性能差の補正 = Val(ss)
                With frmMain
                    If .aaCallCheck再作成モードの設定(Me.m_pカードスピードCPU性能差の補正, tmp, プロパコマンド) Then
                        aa再作成モードの設定(6) '一発でいい
                    End If
                End With
                ' The caller gets the delegate's own string, not the local field converted back to
                ' text.
                Return ss
        End Select
    End Function


    Friend Function pカードスピード_ListBox初期化(ByRef lst As ListBox) As Integer
        Return pカードスピード_RW(ﾌﾟﾛﾊﾟ.定数.初期化,, lst)
    End Function
    Friend ReadOnly Property pカードスピードDEF As Integer
        Get
            Return CInt(pカードスピード_RW(ﾌﾟﾛﾊﾟ.定数.初期値定数)) - 1
        End Get
    End Property
    ''' <summary>
    ''' Like the speed correction property, this shifts by one: the getter subtracts 1 and the
    ''' setter writes `value + 1`.
    ''' </summary>
    Friend Property pカードスピード() As Integer
        Get
            Return CInt(pカードスピード_RW(ﾌﾟﾛﾊﾟ.定数.取得)) - 1
        End Get
        Set(ByVal value As Integer)
            pカードスピード_RW(ﾌﾟﾛﾊﾟ.定数.設定, CStr(value + 1))
        End Set
    End Property
    ''' <summary>
    ''' Backing field for the card speed setting.
    ''' </summary>
    Dim m_pカードスピード As Integer

End Class
