' Keeps the game's option settings: the background-image switch interval and its tick counter, the
' sound file, the flag for changing sound files in turn, the sound-file playlist, and the
' vanishing-card speed and size. Each setting lives in Static locals of its own *_RW dispatcher,
' which picks a branch by an integer command code. In the shared scheme, 17200 returns the setting
' name, 17300 resets to default, 17305 returns the default, 17310 reads, 17320 writes, 17340 and
' 17330 write and read through ⅩIniデーター文_RW, and 17600 fills a ListBox. The properties and small
' functions are thin wrappers that choose a code. Static locals in an instance method are kept per
' instance, so every wrapper on one object sees the same state.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Public Class 五clsUrouroPoipoiZoom



    '-------------------------------------------------------------------------------
    '名称    : pゲーム背景画像の切り替え_カレントカウント_満期 [as Boolean]
    '機能    : ゲーム背景画像にしている画像の自動切り替えタイマーの背景画像の切り替え
    '      　: 処理を抜けるとをカウントが０だったら
    '         　: カレントカウント＝次に０にするまでの時間間隔まわす
    '入力    :
    '出力    : 
    '備考    :
    '-------------------------------------------------------------------------------
    Friend Property pゲーム背景画像の切り替え_カレントカウント_満期() As Boolean
        Get
            ' Reading this property changes state. Each read runs 20050, which adds one to the
            ' shared count and returns True once the count reaches the interval, then starts the
            ' count again from 0. With an interval of 60, every 60th read is True.
            Return CBool(pゲーム背景画像の切り替え時間間隔_RW(20050))
        End Get
        Set(ByVal Value As Boolean)
            ' CStr(Value) goes in as s, but the 200100 branch reads only li時間間隔 and cUser1形 and
            ' sets the count to their sum, whatever Value is.
            Call pゲーム背景画像の切り替え時間間隔_RW(200100, CStr(Value))
        End Set
    End Property


    '-------------------------------------------------------------------------------
    '名称    : pゲーム背景画像の切り替え_カレントカウント [as Integer]
    '機能    : ゲーム背景画像にしている画像の自動切り替えタイマーの背景画像の切り替え
    '      　: カレントカウント
    '入力    :
    '出力    : 
    '備考    :
    '-------------------------------------------------------------------------------
    Friend Property pゲーム背景画像の切り替え_カレントカウント() As Integer
        Get
            ' This is the running count (最大タイマー間隔 in the dispatcher), not the interval.
            Return CInt(pゲーム背景画像の切り替え時間間隔_RW(123400))
        End Get
        Set(ByVal Value As Integer)
            ' Under Option Strict Off, 123500 assigns the string s straight to the Integer count,
            ' then falls through and returns the interval rather than the count.
            Call pゲーム背景画像の切り替え時間間隔_RW(123500, CStr(Value))
        End Set
    End Property


    '-------------------------------------------------------------------------------
    '名称    : mnゲーム背景画像の切り替え時間間隔Do_COM_Click [as STring]
    '機能    : 
    '入力    : 
    '出力    : 
    '備考    : > 編集時に追加ここまで <
    '-------------------------------------------------------------------------------
    Friend Function mn5ゲーム背景画像の切り替え時間間隔Do_COM_Click(ByRef Index As Integer) As String
        ' Index is the 1-based menu position. Positions 1 to 4 give 20, 60, 120 and 300, and any
        ' other number gives 1000000, the "切替しない" entry. The change resets the count and can raise
        ' the timer on/off event.
        mn5ゲーム背景画像の切り替え時間間隔Do_COM_Click = pゲーム背景画像の切り替え時間間隔_RW(17350, CStr(Index))
    End Function

    '-------------------------------------------------------------------------------
    '名称    : pゲーム背景画像の切り替え時間間隔ListIndex()
    '機能    : ListboxのListIndexとの連携（プロパティ）
    '詳細    : 数値で設定･選択されている現在値に対するListのIndex
    '
    '入力    : ListIndex：プロパティ：入力時数値、返り時数値
    '
    '
    '戻り値  : [AS integer]　ListIndex現在値
    '       　  
    '
    '
    '備考    : 
    '履歴    : 05/05/09 (木) 13:27 作成
    '-------------------------------------------------------------------------------
    Friend Property pゲーム背景画像の切り替え時間間隔ListIndex() As Integer

        Get
            ' The list index is not stored; 66554 works it out from the current interval each time
            ' it is read.
            Return CInt(pゲーム背景画像の切り替え時間間隔_RW(66554))
        End Get
        Set(ByVal Value As Integer)
            ' 66555 adds one to turn the zero-based list index into a menu position, so list index
            ' 2 becomes position 3, which is 120.
            Call pゲーム背景画像の切り替え時間間隔_RW(66555, CStr(Value))
        End Set
    End Property


    '-------------------------------------------------------------------------------
    '名称    : pゲーム背景画像の切り替え時間間隔 [as Integer] 
    '機能    : 
    '入力    : 
    '出力    : 
    '備考    : > 編集時に追加ここまで <
    '-------------------------------------------------------------------------------
    Friend Property pゲーム背景画像の切り替え時間間隔() As Integer
        Get
            Return CInt(pゲーム背景画像の切り替え時間間隔_RW(17310))
        End Get
        Set(ByVal Value As Integer)
            ' 17320 limits the value to 20..1000000 through Ⅹ数値範囲Int. Unlike 17350, it leaves the
            ' count as it is.
            Call pゲーム背景画像の切り替え時間間隔_RW(17320, CStr(Value))
        End Set
    End Property

    ''' <summary>
    ''' Single dispatcher for the interval setting and its counter. Branches that Exit Function
    ''' return at once. The rest fall through to the menu check update, then the change event, then
    ''' the shared return of the interval as a string.
    ''' </summary>
    Friend Function pゲーム背景画像の切り替え時間間隔_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "", Optional ByRef lst As ListBox = Nothing) As String
        ' Despite its name, this holds the running count that 20050 compares with li時間間隔.
        Static 最大タイマー間隔 As Integer = 0
        Dim st時間間隔 As String
        Dim li前回の時間間隔 As Integer
        Dim lｉ As Integer
        Static li時間間隔 As Integer
        Static Idx最小 As Integer
        Static Idx最大 As Integer
        ' Filled only by the 17300 branch. Until then the loop that sets Checked fails, and the
        ' Try block swallows the error.
        Static i秒() As ToolStripMenuItem

        st時間間隔 = ""
        ' Taken before any branch can change the interval, so the event test further down can tell
        ' whether this call changed it.
        li前回の時間間隔 = li時間間隔
        Select Case プロパコマンド
            Case 17600
                Static str秒() As String = New String() {"２０　秒", "１　　分", "２　　分", "５　　分", "切替しない"}
                ' The five labels line up with the indexes 0 to 4 that 66554 produces.
                pゲーム背景画像の切り替え時間間隔_RW = Ⅹリストボックスにリストをセット_Ret_Cstr_CurListIndex(lst, str秒, Me.pゲーム背景画像の切り替え時間間隔ListIndex)
                Exit Function
            Case 66554
                '時間配列インデックス（元のproperty:ゲーム背景画像の切り替え時間間隔に対する）
                Select Case li時間間隔
                    ' Any interval of 20 or below maps to index 0. 1000000 and any value not on
                    ' the menu, such as 45 read from the INI, map to 4.
                    Case Is <= 20
                        pゲーム背景画像の切り替え時間間隔_RW = CStr(0)
                    Case 60
                        pゲーム背景画像の切り替え時間間隔_RW = CStr(1)
                    Case 120
                        pゲーム背景画像の切り替え時間間隔_RW = CStr(2)
                    Case 300
                        pゲーム背景画像の切り替え時間間隔_RW = CStr(3)
                    Case Else
                        pゲーム背景画像の切り替え時間間隔_RW = CStr(4)
                End Select
                Exit Function
            Case 66555
                ' Val of a non-numeric string is 0, which becomes position 1, which is 20.
                st時間間隔 = CStr(Val(s) + 1)
                pゲーム背景画像の切り替え時間間隔_RW = Me.pゲーム背景画像の切り替え時間間隔_RW(17350, st時間間隔)
                Exit Function
            Case 67021
                ' True for the 1000000 "no switching" entry and for any other interval above 1000.
                pゲーム背景画像の切り替え時間間隔_RW = CStr(1000 < li時間間隔)
                Exit Function

            Case 123400
                pゲーム背景画像の切り替え時間間隔_RW = CStr(最大タイマー間隔)
                Exit Function
            Case 123500
                最大タイマー間隔 = s
            Case 20050
                最大タイマー間隔 += 1
                ' The test is done after adding one. With an interval of 20, the 20th call returns
                ' True and sets the count back to 0, and calls 21 to 40 repeat the cycle.
                Dim bl満期 As Boolean = 最大タイマー間隔 >= li時間間隔
                If bl満期 Then
                    最大タイマー間隔 = 0
                End If
                pゲーム背景画像の切り替え時間間隔_RW = CStr(bl満期)
                Exit Function

            ' Falls through without returning, so the caller gets the interval as a string.
            Case 200100
                最大タイマー間隔 = li時間間隔 + cUser1形
            Case 17200
                pゲーム背景画像の切り替え時間間隔_RW = "pゲーム背景画像の切り替え時間間隔"
                Exit Function


            Case 17300
                ' 60 matches the default that 17305 returns.
                li時間間隔 = 60

                ' Passes the menu array and its index bounds to frmMain.aaメニューオブジェ設定; the Checked
                ' loop further down walks the menu items between those bounds.
                Call frmMain.aaメニューオブジェ設定("pゲーム背景画像の切り替え時間間隔", i秒, Idx最小, Idx最大)

                ' Each Tag must equal the value 17350 stores, because the Checked loop compares
                ' Val(Tag) with the interval.
                i秒(1).Tag = "20"
                i秒(2).Tag = "60"
                i秒(3).Tag = "120"
                i秒(4).Tag = "300"
                i秒(5).Tag = "1000000"

                最大タイマー間隔 = 0
            Case 17305

                pゲーム背景画像の切り替え時間間隔_RW = CStr(60)
                Exit Function
            Case 17310
                pゲーム背景画像の切り替え時間間隔_RW = CStr(li時間間隔)
                Exit Function
            Case 17320
                ' Unlike 17350, this does not reset the count.
                li時間間隔 = Ⅹ数値範囲Int(Val("20"), Val("1000000"), Val(s))
            Case 17350
                ' Text that is not numeric makes Val return 0, which falls to Case Else and
                ' 1000000.
                Select Case Val(s)

                    Case 1 : li時間間隔 = Val("20")
                    Case 2 : li時間間隔 = Val("60")
                    Case 3 : li時間間隔 = Val("120")
                    Case 4 : li時間間隔 = Val("300")
                    Case Else : li時間間隔 = Val("1000000")
                End Select

                li時間間隔 = Ⅹ数値範囲Int(Val("20"), Val("1000000"), li時間間隔)

                最大タイマー間隔 = 0

            Case 17340
                pゲーム背景画像の切り替え時間間隔_RW = ⅩIniデーター文_RW(17340, "pゲーム背景画像の切り替え時間間隔", CStr(li時間間隔))
                Exit Function
            Case 17330
                ' The INI value goes through Val without limits. A value that is not on the menu
                ' leaves every item unchecked, and 17330 never raises the change event.
                li時間間隔 = Val(ⅩIniデーター文_RW(17330, "", s))
        End Select
        Select Case プロパコマンド
            ' After these codes, only the menu item whose Tag equals the interval is checked, and
            ' none is checked when nothing matches.
            Case 17300, 17320, 17330, 17350
                'メニューオブジェクト
                Try
                    For lｉ = Idx最小 To Idx最大
                        i秒(lｉ).Checked = li時間間隔 = Val(i秒(lｉ).Tag)
                    Next lｉ
                Catch

                End Try
        End Select
        Select Case プロパコマンド
            Case 17320, 17350
                ' The event fires only for 17320 and 17350, and only when the value really
                ' changed. Its second argument turns the switch timer on for any interval below
                ' 1000000.
                If li前回の時間間隔 <> li時間間隔 _
                Then
                    gggbol = イベントgAppEventMaker.MakeEvent画像切り替えタイマーのオンオフ( _
                                5540, _
                                li時間間隔 < Val("1000000"), _
                                False)
                End If


        End Select
        ' Shared return for every branch that did not exit earlier.
        pゲーム背景画像の切り替え時間間隔_RW = CStr(li時間間隔)

    End Function

    '------------------------------------------------------------------------------------------
    '名称    : pサウンドファイルDEF As String
    '機能    : サウンドファイル
    '入力    : 
    '        : 
    '出力    : 
    '備考    : 
    '------------------------------------------------------------------------------------------
    Friend ReadOnly Property pサウンドファイルDEF() As String
        Get
            ' The default is always 五basゲーム専用共有.gmサウンドあたり, whatever has been stored.
            Return Me.pサウンドファイル_RW(プロパコマンド:=17305)
        End Get
    End Property

    Friend Property pサウンドファイル() As String
        Get
            '----------------------------------------------------------------------
            Return Me.pサウンドファイル_RW(17310)

        End Get
        Set(ByVal Value As String)
            Call Me.pサウンドファイル_RW(17320, Value)
        End Set
    End Property

    Friend Function pサウンドファイル_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "") As String

        ' str stays empty until 17300, 17320 or 17330 sets it.
        Static str As String
        '----------------------------------------------------------------------
        Select Case プロパコマンド
            Case 17200 : pサウンドファイル_RW = "pサウンドファイル" : Exit Function
            Case 17300 : str = 五basゲーム専用共有.gmサウンドあたり
            Case 17305 : pサウンドファイル_RW = 五basゲーム専用共有.gmサウンドあたり : Exit Function
            ' A read falls back to the default only when str is empty. It returns at once, so it
            ' skips the file-exists check below.
            Case 17310 : If str = "" Then str = 五basゲーム専用共有.gmサウンドあたり
                pサウンドファイル_RW = str
                Exit Function
            Case 17320 : str = s
            Case 17340 : pサウンドファイル_RW = ⅩIniデーター文_RW(17340, "pサウンドファイル", str)
                Exit Function
            Case 17330 : str = ⅩIniデーター文_RW(17330, "", s)
        End Select
        ' For every branch that falls through (17300, 17320, 17330 and unknown codes), a path that
        ' Ⅹファイルは存在 rejects is replaced by the default file.
        If Ⅹファイルは存在(str) = False Then
            str = 五basゲーム専用共有.gmサウンドあたり
        End If
        pサウンドファイル_RW = str
    End Function

    '------------------------------------------------------------------------------------------
    '名称    : pxxx()
    '機能    : CheckBoxとプロパティの接続 [p訪問済み文字を変更する]を設定して表示する。
    '入力    : boxCheck: ref CheckBox
    '        : 
    '出力    : 
    '備考    : 
    '------------------------------------------------------------------------------------------
    Friend Sub pサウンドファイルを順次変更するCheckBoxに設定(ByRef box As CheckBox)
        ' Does nothing for a missing box.
        If box Is Nothing Then Exit Sub
        box.Checked = Me.pサウンドファイルを順次変更する
    End Sub

    '------------------------------------------------------------------------------------------
    '名称    : pxxx()
    '機能    : ChechBoxからプロパティ[p訪問済み文字を変更する]へ設定する
    '入力    : boxCheck: ref CheckBox
    '        : 
    '出力    : 
    '備考    : 
    '------------------------------------------------------------------------------------------
    Friend Sub pサウンドファイルを順次変更するCheckBoxから読出し(ByRef box As CheckBox)
        ' Does nothing for a missing box.
        If box Is Nothing Then Exit Sub
        Me.pサウンドファイルを順次変更する = box.Checked
    End Sub


    '------------------------------------------------------------------------------------------
    '名称    : Boolean
    '機能    : サウンドファイルを順次変更する
    'サウンドファイを順次変更する場合は、pイベントサウンドの再生/停止のStopSoundしてはいけない
    '入力    : 
    '出力    : 
    '備考    : 
    '------------------------------------------------------------------------------------------
    Friend Property pサウンドファイルを順次変更する() As Boolean
        Get
            Return CBool(Me.pサウンドファイルを順次変更する_RW(17310))
        End Get
        Set(ByVal Value As Boolean)
            Call Me.pサウンドファイルを順次変更する_RW(17320, CStr(Value))
        End Set
    End Property

    Friend Function pサウンドファイルを順次変更する_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "") As String

        Static _サウンドファイルを順次変更する As Boolean
        '----------------------------------------------------------------------
        Select Case プロパコマンド
            Case 17200 : pサウンドファイルを順次変更する_RW = "pサウンドファイルを順次変更する" : Exit Function
            ' The reset value True matches what 17305 returns.
            Case 17300 : _サウンドファイルを順次変更する = True
            Case 17305 : pサウンドファイルを順次変更する_RW = CStr(True) : Exit Function
            Case 17310 : pサウンドファイルを順次変更する_RW = CStr(_サウンドファイルを順次変更する)
                Exit Function
            ' CBool accepts "True", "False" or numeric text; any other text throws
            ' InvalidCastException.
            Case 17320 : _サウンドファイルを順次変更する = CBool(s)
            ' Toggles the flag, and s is ignored.
            Case 17350 : _サウンドファイルを順次変更する = Not _サウンドファイルを順次変更する
            Case 17340 : pサウンドファイルを順次変更する_RW = ⅩIniデーター文_RW(17340, "pサウンドファイルを順次変更する", CStr(_サウンドファイルを順次変更する)) : Exit Function
            Case 17330 : _サウンドファイルを順次変更する = CBool(ⅩIniデーター文_RW(17330, "", s))
        End Select
        pサウンドファイルを順次変更する_RW = CStr(_サウンドファイルを順次変更する)
    End Function

    Friend Function pサウンドファイルの配列_Cur_NewSet(ByVal NewIDX As Integer) As Integer
        ' Returns the zero-based position that 102040 settles on.
        pサウンドファイルの配列_Cur_NewSet = Val(Me.pサウンドファイルの配列_RW(102040, New String() {""}, CStr(NewIDX)))
    End Function
    Private Function pサウンドファイルの配列_NEXT() As String
        ' Each call moves the playlist cursor forward and returns the next file.
        pサウンドファイルの配列_NEXT = Me.pサウンドファイルの配列_RW(102030, New String() {""}, "")
    End Function

    ''パラメータ
    ''cmd:コマンド。
    ''ary:配列変数
    ''s:文字列。
    Friend Function pサウンドファイルの配列_RW(ByVal プロパコマンド As Integer, _
                                                ByRef rwAry() As String, _
                                                ByVal rAryDataStr As String) As String


        ' The list is used from index 1 up, and slot 0 is unused. The starting {""} has UBound 0,
        ' which 102030 and 102040 treat as an empty list.
        Static _ary() As String = {""}
        ' Cursor to the entry last returned by 102030.
        Static _i As Integer = 0
        Dim str変換 As String
        Dim strFile As String


        Select Case プロパコマンド

            Case 17430
                ' When Ⅹ文配列のコピー returns False, the call returns an empty string instead of a
                ' count.
                If Not Ⅹ文配列のコピー(rwAry, _ary) Then
                    pサウンドファイルの配列_RW = ""

                    Exit Function
                End If
                pサウンドファイルの配列_RW = UBound(_ary)
            Case 17440
                If Not Ⅹ文配列のコピー(_ary, rwAry) Then
                    pサウンドファイルの配列_RW = ""

                    Exit Function
                End If
                pサウンドファイルの配列_RW = UBound(_ary)
            Case 17450
                ' Joins the list with the "|**|" separator, which 17460 splits on.
                pサウンドファイルの配列_RW = Ⅹ文を配列から作成(_ary, "|**|")
            Case 17460
                pサウンドファイルの配列_RW = Ⅹ文をカットして配列にする(rAryDataStr, "|**|", rwAry)
            Case 17200
                pサウンドファイルの配列_RW = "pサウンドファイルの配列"
            Case 17300

                ' Resets the list to one entry, the current pサウンドファイル, at index 1.
                ReDim _ary(1)
                _ary(1) = pサウンドファイル
                pサウンドファイルの配列_RW = ""
            Case 17340
                ' Builds the text through the 17450 branch of this same function before writing it
                ' to the INI.
                str変換 = pサウンドファイルの配列_RW(17450, _ary, "")
                pサウンドファイルの配列_RW = ⅩIniデーター文_RW(17340, "pサウンドファイルの配列", str変換)
            Case 17330
                strFile = ⅩIniデーター文_RW(17330, "", rAryDataStr)
                ' InStr returns 0 when the text is not found, so the sum is 0 only when neither
                ' ":\" nor "/" appears. A bare "a.wav" is then replaced by the default file.
                If InStr(strFile, ":\") + InStr(strFile, "/") = 0 Then
                    strFile = pサウンドファイルDEF
                End If

                ' Passes _ary as the ByRef target, so the split fills the stored list itself.
                pサウンドファイルの配列_RW = pサウンドファイルの配列_RW(17460, _ary, strFile)
            Case 102030
                If UBound(_ary) < 1 Then
                    ' An empty list is first reset to the current sound file. The 17300 branch
                    ' does not read gggstrary.
                    Call pサウンドファイルの配列_RW(17300, gggstrary, "")
                End If

                ' Wraps around: with UBound 3 and _i at 3, _i becomes 4, then 1, so _ary(1) comes
                ' back.
                _i += 1 '' 次にデータをとっておく
                '' 終わりなら 最初にもどす
                If UBound(_ary) < _i Then _i = 1

                pサウンドファイルの配列_RW = _ary(_i)
            Case 102040
                If UBound(_ary) < 1 Then
                    Call pサウンドファイルの配列_RW(17300, gggstrary, "")
                End If

                ' The value passed is 1 plus NewIDX, bounded by 1 and UBound. For NewIDX 0 that is
                ' 1, and _i then drops to 0, so the next 102030 call returns _ary(1).
                _i = aagg数値範囲(1, UBound(_ary), 1 + Val(rAryDataStr))

                _i -= 1 '' 次にデータをとっておく

                ' Returns the cursor after it has been stepped back by one, which is NewIDX when
                ' NewIDX is within the list.
                pサウンドファイルの配列_RW = CStr(_i)

            Case Else
                pサウンドファイルの配列_RW = ""
        End Select
    End Function

    '-------------------------------------------------------------------------------
    '名称    : Integer
    '機能    : 
    '入力    : 
    '出力    : 
    '備考    : > 編集時に追加ここまで <
    '-------------------------------------------------------------------------------
    Friend Function p消えるカードのスピード_ListBox初期化(ByRef lst As ListBox) As Integer
        ' Fills lst with the five speed labels and selects the stored index.
        p消えるカードのスピード_ListBox初期化 = p消えるカードのスピード_RW(17600, "", lst)
    End Function

    '-------------------------------------------------------------------------------
    '名称    : p消えるカードのスピード_実効値 [as Integer] 
    '機能    : 
    '入力    : 
    '出力    : 
    '備考    : > 編集時に追加ここまで <
    '-------------------------------------------------------------------------------
    Friend ReadOnly Property p消えるカードのスピード_実効値() As Integer
        Get
            ' Turns the stored index 0..4 into its value in table t.
            Return p消えるカードのスピード_RW(17370)
        End Get
    End Property


    '-------------------------------------------------------------------------------
    '名称    : p消えるカードのスピードDEF [as Integer] 
    '機能    : 
    '入力    : 
    '出力    : 
    '備考    : > 編集時に追加ここまで <
    '-------------------------------------------------------------------------------
    Friend ReadOnly Property p消えるカードのスピードDEF() As Integer
        Get
            Return p消えるカードのスピード_RW(17305)
        End Get
    End Property

    '-------------------------------------------------------------------------------
    '名称    : p消えるカードのスピード [as Integer] 
    '機能    : 
    '入力    : 
    '出力    : 
    '備考    : > 編集時に追加ここまで <
    '-------------------------------------------------------------------------------
    Friend Property p消えるカードのスピード() As Integer
        Get
            Return p消えるカードのスピード_RW(17310)
        End Get
        Set(ByVal Value As Integer)
            Call p消えるカードのスピード_RW(17320, Value)
        End Set
    End Property


    '-------------------------------------------------------------------------------
    '名称    : Integer
    '機能    : 
    '入力    : 
    '出力    : 
    '備考    : > 編集時に追加ここまで <
    '-------------------------------------------------------------------------------
    Private Function p消えるカードのスピード_RW(ByVal プロパコマンド As Integer, Optional ByVal s As String = "", Optional ByRef lst As ListBox = Nothing) As String
        ' Indexes 0 to 4 pair with the labels from "おそい" to "はやい", so the larger number goes with
        ' the slower label.
        Static t() As Integer = New Integer(4) {600, 500, 400, 300, 200}
        ' Starts at 0 until 17300 or a write sets it.
        Static int設定値 As Integer

        Select Case プロパコマンド
            Case 17600
                Static strスピード() As String = New String() {"おそい", "少しおそい", "ふつう", "少しはやい", "はやい"}
                p消えるカードのスピード_RW = Ⅹリストボックスにリストをセット_Ret_Cstr_CurListIndex(lst, strスピード, int設定値)
                Exit Function
            Case 17200 : p消えるカードのスピード_RW = "p消えるカードのスピード" : Exit Function
            Case 17300 : int設定値 = 2
            ' 2 is "ふつう", which 17370 turns into 400.
            Case 17305 : p消えるカードのスピード_RW = 2 : Exit Function
            Case 17310 : p消えるカードのスピード_RW = int設定値 : Exit Function
            Case 17320, 17350
                ' Here 17350 does the same as 17320: Val(s) limited to 0..4.
                int設定値 = Ⅹ数値範囲Int(0, 4, Val(s))
            Case 17340 : p消えるカードのスピード_RW = ⅩIniデーター文_RW(17340, "p消えるカードのスピード", CStr(int設定値)) : Exit Function
            Case 17330
                ' The INI value is limited to 0..4 in the same way.
                int設定値 = Ⅹ数値範囲Int(0, 4, Val(ⅩIniデーター文_RW(17330, "", s)))
            ' Limits the index again before using it in the table.
            Case 17370 : p消えるカードのスピード_RW = CStr(t(Ⅹ数値範囲Int(0, 4, int設定値))) : Exit Function

        End Select
        ' Returns the index, not the table value.
        p消えるカードのスピード_RW = CStr(int設定値)

    End Function

    '-------------------------------------------------------------------------------
    '名称    : Integer 
    '機能    : 
    '入力    : 
    '出力    : 
    '備考    : > 編集時に追加ここまで <
    '-------------------------------------------------------------------------------
    Friend Function p消えるカードのサイズ変化_ListBox初期化(ByRef lst As ListBox) As Integer
        ' Fills lst with the five size labels and selects the stored index.
        p消えるカードのサイズ変化_ListBox初期化 = p消えるカードのサイズ変化_RW(17600, "", lst)
    End Function

    '-------------------------------------------------------------------------------
    '名称    : p消えるカードのサイズ変化_実効値 [as Single] 
    '機能    : 
    '入力    : 
    '出力    : 
    '備考    : > 編集時に追加ここまで <
    '-------------------------------------------------------------------------------
    Friend ReadOnly Property p消えるカードのサイズ変化_実効値() As Single
        Get
            ' Returns the table value converted from text: index 2 gives 1.7.
            Return p消えるカードのサイズ変化_RW(17370)
        End Get
    End Property

    '-------------------------------------------------------------------------------
    '名称    : p消えるカードのサイズ変化DEF() As Integer
    '機能    : 
    '入力    : 
    '出力    : 
    '備考    : > 編集時に追加ここまで <
    '-------------------------------------------------------------------------------
    Friend ReadOnly Property p消えるカードのサイズ変化DEF() As Integer
        Get
            Return p消えるカードのサイズ変化_RW(17305)

        End Get
    End Property

    '-------------------------------------------------------------------------------
    '名称    : p消えるカードのサイズ変化() as Integer
    '機能    : 
    '入力    : 
    '出力    : 
    '備考    : > 編集時に追加ここまで <
    '-------------------------------------------------------------------------------
    Friend Property p消えるカードのサイズ変化() As Integer
        Get
            Return p消えるカードのサイズ変化_RW(17310)
        End Get
        Set(ByVal Value As Integer)
            Call p消えるカードのサイズ変化_RW(17320, Value)
        End Set
    End Property


    '-------------------------------------------------------------------------------
    '名称    : Integer
    '機能    : 
    '入力    :
    '出力    : 
    '備考    : > 編集時に追加ここまで <
    '-------------------------------------------------------------------------------
    Private Function p消えるカードのサイズ変化_RW(ByVal プロパコマンド As Integer, Optional ByVal s As String = "", Optional ByRef lst As ListBox = Nothing) As String
        ' Indexes 0 to 4 pair with the labels from "小さい" to "大きい". The default index 2 gives 1.7.
        Static t() As Single = New Single(4) {1.2, 1.4, 1.7, 2.1, 2.6}
        Static int設定値 As Integer

        Select Case プロパコマンド
            Case 17600
                Static strサイズ() As String = New String() {"小さい", "少し小さい", "ふつう", "少し大きい", "大きい"}
                p消えるカードのサイズ変化_RW = Ⅹリストボックスにリストをセット_Ret_Cstr_CurListIndex(lst, strサイズ, int設定値)
                Exit Function
            Case 17200 : p消えるカードのサイズ変化_RW = "p消えるカードのサイズ変化" : Exit Function
            Case 17300 : int設定値 = 2
            Case 17305 : p消えるカードのサイズ変化_RW = 2 : Exit Function
            Case 17310 : p消えるカードのサイズ変化_RW = int設定値 : Exit Function
            Case 17320, 17350
                ' Here 17350 does the same as 17320, limiting to 0..4.
                int設定値 = Ⅹ数値範囲Int(0, 4, Val(s))
            Case 17340 : p消えるカードのサイズ変化_RW = ⅩIniデーター文_RW(17340, "p消えるカードのサイズ変化", CStr(int設定値)) : Exit Function
            Case 17330
                int設定値 = Ⅹ数値範囲Int(0, 4, Val(ⅩIniデーター文_RW(17330, "", s)))

            ' Limits the index again before using it in the table.
            Case 17370 : p消えるカードのサイズ変化_RW = CStr(t(Ⅹ数値範囲Int(0, 4, int設定値))) : Exit Function

        End Select
        p消えるカードのサイズ変化_RW = CStr(int設定値)
    End Function

    ''' <summary>
    ''' Passes command 17600 and lst on to p消えるカードの背景模様_RW, the same code the other settings use to
    ''' fill a list.
    ''' </summary>
    Friend Function p消えるカードの背景模様_ListBox初期化(ByRef lst As ListBox) As Integer
        p消えるカードの背景模様_ListBox初期化 = p消えるカードの背景模様_RW(17600, "", lst)
    End Function


    '-------------------------------------------------------------------------------
    '名称    : Integer
    '機能    : 
    '入力    : 
    '出力    : 
    '備考    : > 編集時に追加ここまで <
    '-------------------------------------------------------------------------------
    Friend ReadOnly Property p消えるカードの背景模様DEF() As Integer
        Get
            Return p消えるカードの背景模様_RW(17305, "", Nothing)
        End Get
    End Property


    '-------------------------------------------------------------------------------
    '名称    : Integer
    '機能    : 
    '入力    : 
    '出力    : 
    '備考    : > 編集時に追加ここまで <
    '-------------------------------------------------------------------------------
    Friend Property p消えるカードの背景模様() As Integer
        Get
            ' Reads through command 17310; the setter below writes through 17320.
            Return p消えるカードの背景模様_RW(17310, "", Nothing)
        End Get
        Set(ByVal Value As Integer)
            Call p消えるカードの背景模様_RW(17320, CStr(Value), Nothing)
        End Set
    End Property


End Class
