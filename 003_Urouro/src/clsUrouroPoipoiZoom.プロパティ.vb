Partial Public Class 五clsUrouroPoipoiZoom
#Region "カードスピード"

    ''' <summary>
    ''' Speed and curvature reads and writes are passed on to this object, so it must be set before
    ''' either of those _RW functions runs with any command other than 17600.
    ''' </summary>
    Dim ooRandMode As 五clsRandModeZoom
    ''' <summary>
    ''' dz keeps the last speed value as a number, so the next call can tell whether it changed.
    ''' </summary>
    Dim dz As Integer

    ''' <summary>
    ''' Command 17600 fills lst with the five labels and returns the current list index. Every other
    ''' command is passed to ooRandMode.p移動スピード_RW. The numeric result goes into dz, and when
    ''' frmMain.aaCallCheck再作成モードの設定 accepts the new and old values, rebuild mode 6 is requested.
    ''' </summary>
    Friend Function pカードスピード_RW( _
                                            ByRef プロパコマンド As Integer, _
                                            Optional ByRef s As String = "", _
                                            Optional ByRef lst As ListBox = Nothing _
                                                ) As String

        ' The label order gives the list indices, from 0 for slowest to 4 for fastest.
        Static aList() As String = {"おそい", "少しおそい", "ふつう", "少しはやい", "はやい"}

        Select Case プロパコマンド
            Case Is = 17600
                'カードスピードリストの初期化
                Return 五basCOMgame.Ⅹリストボックスにリストをセット_Ret_Cstr_CurListIndex(lst, aList, pカードスピード)
        End Select

        ' The value from before the forwarded call is kept here so that the change check can
        ' compare it.
        Dim i As Integer = dz
        Dim str As String = ooRandMode.p移動スピード_RW(プロパコマンド, s)
        ' Val turns text that does not start with a number into 0, so that kind of result is
        ' stored as 0.
        dz = Val(str)
        If frmMain.aaCallCheck再作成モードの設定(dz, i, プロパコマンド) Then
            aa再作成モードの設定(6)
        End If

        Return str
    End Function


#End Region

#Region "移動ライン曲率"

    ''' <summary>
    ''' ec does the same job for curvature that dz does for speed.
    ''' </summary>
    Dim ec As Integer

    Friend Function p移動曲線の半径_ListBox初期化(ByRef lst As ListBox) As Integer
        Return p移動ライン曲率_RW(17600, , lst)
    End Function


    ''' <summary>
    ''' The forwarded store holds one more than the value this class exposes. The getters subtract 1
    ''' and the setter adds 1, so a stored 3 reads as 2.
    ''' </summary>
    Friend ReadOnly Property p移動ライン曲率DEF() As Integer 'Intデフォルト値
        Get
            Return CInt(p移動ライン曲率_RW(17305)) - 1
        End Get
    End Property

    Friend Property p移動ライン曲率() As Integer 'Int
        Get
            Return CInt(p移動ライン曲率_RW(17310)) - 1
        End Get
        Set(ByVal Value As Integer)
            ' Value + 1 is the counterpart of the - 1 in both getters, so a value set here reads
            ' back unchanged.
            p移動ライン曲率_RW(17320, Value + 1)
        End Set
    End Property

    Friend Function p移動ライン曲率_RW( _
                                    ByRef プロパコマンド As Integer, _
                                    Optional ByRef s As String = "", _
                                    Optional ByRef lst As ListBox = Nothing _
                                        ) As String

        ' The label order gives the list indices, from smallest to largest curvature.
        Static aList() As String = {"小さい", "少し小さい", "ふつう", "少し大きい", "大きい"}

        Select Case プロパコマンド
            Case Is = 17600
                Return 五basCOMgame.Ⅹリストボックスにリストをセット_Ret_Cstr_CurListIndex(lst, aList, p移動ライン曲率)
        End Select

        Dim i As Integer = ec
        Dim str As String = ooRandMode.p移動曲線の半径_RW(プロパコマンド, s)
        ec = Val(str)
        If frmMain.aaCallCheck再作成モードの設定(ec, i, プロパコマンド) Then
            aa再作成モードの設定(6)
        End If

        Return str
    End Function

#End Region

#Region "サウンドを鳴らす"

    '【サウンドを鳴らす】
    Friend Sub pサウンドを鳴らすCheckBoxに設定(ByRef box As CheckBox)
        ' A Nothing box is ignored, so callers may pass an unset control.
        If box Is Nothing Then Exit Sub
        box.Checked = pサウンドを鳴らす
    End Sub
    Friend Sub pサウンドを鳴らすCheckBoxから読出し(ByRef box As CheckBox)
        If box Is Nothing Then Exit Sub
        pサウンドを鳴らす = box.Checked
    End Sub

    Friend ReadOnly Property pサウンドを鳴らすDEF() As Boolean
        Get
            Return pサウンドを鳴らす_RW(17305)
        End Get
    End Property

    Friend Property pサウンドを鳴らす() As Boolean 'Bool
        Get
            Return pサウンドを鳴らす_RW(17310)
        End Get
        Set(ByVal Value As Boolean)
            pサウンドを鳴らす_RW(17320, Value)
        End Set
    End Property

    ''' <summary>
    ''' ed holds the sound on/off flag, and every command result is built from it.
    ''' </summary>
    Dim ed As Boolean

    ''' <summary>
    ''' Command 17300 resets the flag to True, 17305 returns the default "True", 17310 reads it,
    ''' 17320 sets it from s, 17350 flips it, and 17340 and 17330 pass it to the ini helper under
    ''' the property name. Any other command falls through and returns the current flag as text.
    ''' </summary>
    Friend Function pサウンドを鳴らす_RW( _
                        ByRef プロパコマンド As Integer, _
                        Optional ByRef s As String = "" _
                                    ) As String

        Select Case プロパコマンド
            Case Is = 17200
                Return ("pサウンドを鳴らす")   'プロパ名称
            Case 17300
                ed = True
            Case 17305
                Return (CType(True, String))   '初期設定値
            Case 17310
                Return (CType(ed, String))
            Case 17320
                ed = CBool(s)
            Case 17350
                ed = Not ed
            Case 17340
                Return 五basCOMgame.ⅩIniデーター文_RW(17340, "pサウンドを鳴らす", ed)
            Case 17330
                ' For restore, the value that the ini helper returns replaces the flag.
                ed = 五basCOMgame.ⅩIniデーター文_RW(17330, , s)
            Case Else
        End Select
        Return (CType(ed, String))
    End Function

#End Region

#Region "ゲームカード型"

    ''' <summary>
    ''' ee holds the in-use card type IDs as text with ★ around each ID, for example "★0★3★9★".
    ''' </summary>
    Dim ee As String

    '全てのカード型のDEF
    Friend ReadOnly Property pゲームカード型すべてのDEF() As String
        Get
            Return pゲームカード型_RW(17305) 'StringThumbnail型のデフォルト値
        End Get
    End Property
    ''' <summary>
    ''' The leading ★ is removed before the split. Entries 1 to n are read with Val, and entry 0 of
    ''' the returned array is not filled.
    ''' </summary>
    Friend Function pゲームカード型_使用中_カード型ID_Ary( _
                                ByRef wAryカード型ID() As Integer) As Integer
        Dim s As String = pゲームカード型使用中
        If Left$(s, 1) = "★" Then s = Mid(s, 2)
        Dim wAry() As String = {""}
        Dim n As Integer = 五basCOMgame.Ⅹ文をカットして配列にする(s, "★", wAry)
        ReDim wAryカード型ID(n)
        Dim i As Integer
        For i = 1 To n
            wAryカード型ID(i) = Val(wAry(i))
        Next

        Return (n)
    End Function

    ''' <summary>
    ''' The IDX is matched against the stored list as a whole number, and the "True" or "False" text
    ''' from command 30000 is turned into a Boolean.
    ''' </summary>
    Friend Function pゲームカード型_使用中です( _
                                 ByRef rカード型IDX As Integer _
                                           ) As Boolean
        Return pゲームカード型_RW(30000, rカード型IDX)
    End Function

    '【StringThumbnail】
    Friend Property pゲームカード型使用中() As String
        Get
            Return pゲームカード型_RW(17310)
        End Get
        Set(ByVal Value As String)
            pゲームカード型_RW(17320, Value)
        End Set
    End Property

    ''' <summary>
    ''' Command 31000 replaces a result shorter than two characters, or one without ★, with the full
    ''' default list. The stored text compared with "" therefore never ends up empty.
    ''' </summary>
    Friend Function pゲームカード型_使用変更( _
        ByRef rAryカード_使用するならTrue As Boolean() _
                                        ) As Boolean
        Return "" <> pゲームカード型_RW(31000, pゲームカード型_IndexStr_FromAry(rAryカード_使用するならTrue), "")
    End Function

    ''' <summary>
    ''' Each True index is followed by ★. Flags {True, False, True} give "★0★2★", and all False
    ''' gives just "★", which command 31000 then replaces with the default.
    ''' </summary>
    Friend Function pゲームカード型_IndexStr_FromAry( _
                            ByRef rAryカード_使用するならTrue As Boolean() _
                                                        ) As String
        Dim b As Integer
        Dim s As String = "★"
        For b = 0 To UBound(rAryカード_使用するならTrue)
            s += IIf(rAryカード_使用するならTrue(b), b & "★", "")
        Next
        Return s
    End Function

    ''' <summary>
    ''' Commands 17300 and 17305 build the list from 0 to 16, storing it or returning it. Command
    ''' 102020 returns IDs 0 to 8 and 102030 returns IDs 9 to 16. Commands 17320 and 31000 store s
    ''' with a fallback to the default, and 30000 tests membership. Any change to ee triggers the
    ''' rebuild check for mode 4 and the clear-when-stopped call.
    ''' </summary>
    Friend Function pゲームカード型_RW( _
                                         ByRef プロパコマンド As Integer, _
Optional ByRef s As String = "", _
Optional ByRef ユーザーカードタイトル As String = "" _
                                                ) As String


        Dim i As Integer
        Dim str As String = ""
        ' The previous list text is kept for the change check after the Select.
        Dim txtOldStr As String = ee

        Select Case プロパコマンド
            Case Is = 17200 : Return "pゲームカード型"  'プロパ名称
            Case 17300, 17305, 102020, 102030   'プロパSET, DEF
                Dim b As Boolean = プロパコマンド = 17300 Or プロパコマンド = 17305
                ' Command 102020 gives k = 0 and j = 8, which builds "★0★1★…★8★". Command 102030
                ' gives k = 9 and j = 16.
                Dim k As Integer = IIf(b, 0, IIf(プロパコマンド = 102020, 0, 9))
                Dim j As Integer = IIf(b, 16, IIf(プロパコマンド = 102020, 8, 16))
                str = "★"
                For i = k To j
                    str &= i & "★"
                Next
                If プロパコマンド = 17300 Then
                    ee = str
                Else
                    Return str   '初期設定値
                End If
            Case 17310  'プロパGET                 
                Return ee
            Case 17320
                ee = s
                ' Text that is too short or has no ★ falls back to the full 0 to 16 list.
                If Len(ee) < 2 Or InStr(ee, "★") = 0 Then ee = pゲームカード型すべてのDEF


            Case 17340  'プロパ保存                 
                Return 五basCOMgame.ⅩIniデーター文_RW(17340, "pゲームカード型", ee)
            Case 17330  'プロパ復元   
                五basCOMgame.gggstr = pゲームカード型_RW(17320, 五basCOMgame.ⅩIniデーター文_RW(17330, , s))
            Case 30000
                ' Putting ★ on both sides matches whole IDs only. With ee = "★3★10★" and s = "1",
                ' the search text "★1★" is not found.
                Return CStr(InStr("★" & ee, "★" & s & "★") > 0)
            Case 31000
                ee = s
                If Len(ee) < 2 Or InStr(ee, "★") = 0 Then ee = pゲームカード型_RW(17305)
        End Select

        ' The rebuild check and the screen call run only when the list text has changed.
        If txtOldStr <> ee Then

            With frmMain
                If .aaCallCheck再作成モードの設定(ee, txtOldStr) Then aa再作成モードの設定(4)
                .aaもしゲーム停止状態なら_画面クリア()
            End With
        End If
        Return ee

    End Function


    ''' <summary>
    ''' This steps to the next in-use ID after the current one and wraps around at the end of the
    ''' list.
    ''' </summary>
    Friend Function pゲームカード型使用中の現在のIDX_NextSet() As Integer
        Return pゲームカード型使用中の現在のIDX_RW(125478)
    End Function

    Friend Property pゲームカード型使用中の現在のIDX() As Integer
        Get
            Return pゲームカード型使用中の現在のIDX_RW(17310)
        End Get
        Set(ByVal Value As Integer)
            pゲームカード型使用中の現在のIDX_RW(17320, Value)
        End Set
    End Property

    ''' <summary>
    ''' ef holds the current card type ID. Reads and sets keep it to an ID from the in-use list.
    ''' </summary>
    Private ef As Integer

    Private Function pゲームカード型使用中の現在のIDX_RW( _
                                ByRef プロパコマンド As Integer, _
                        Optional ByRef s As String = "" _
                                                ) As String
        Dim ist As Integer
        ' Index 0 is never used, and in-use IDs start at index 1.
        Dim usedItemIndex(0) As Integer
        Dim usedItemIndexMax As Integer

        Dim usedItemIndexCurNo As Integer

        Select Case プロパコマンド
            Case 17300, 17310, 17320, 125478
                usedItemIndexMax = pゲームカード型_使用中_カード型ID_Ary(usedItemIndex)
                ' With no in-use IDs, a list holding only ID 1 is used instead. usedItemIndexMax
                ' stays 0, so the loops below do not run: command 17320 then picks 1, 17310
                ' returns 0 and 17300 sets 1.
                If usedItemIndexMax = 0 Then
                    ReDim usedItemIndex(1)
                    usedItemIndex(1) = 1
                End If
        End Select

        Select Case プロパコマンド
            Case Is = 17200 : Return "pゲームカード型使用中の現在のIDX"  'プロパ名称
            Case 17300
                ef = If(usedItemIndexMax < 0, 0, usedItemIndex(1))
            Case 17310
                ' When ef is no longer in the list, the first listed ID is returned, but ef itself
                ' is left as it was.
                For ist = 1 To usedItemIndexMax
                    If usedItemIndex(ist) = ef Then Return (ef)
                Next
                Return If(usedItemIndexMax = 0, 0, usedItemIndex(1))
            Case 17320
                usedItemIndexCurNo = Val(s)
                ef = 0
                ' If s is not found, the loop ends with ist = max + 1, so the first ID is chosen.
                ' With list {3, 9} and s = "5", ef becomes 3.
                For ist = 1 To usedItemIndexMax
                    If usedItemIndex(ist) = usedItemIndexCurNo Then
                        ef = usedItemIndexCurNo
                        Exit For
                    End If
                Next
                If ist > usedItemIndexMax Then ef = usedItemIndex(1)
            Case 125478
                ' This wraps from the last entry to the first. With list {3, 9, 12} and ef = 12,
                ' the next ID is 3.
                For ist = 1 To usedItemIndexMax
                    If usedItemIndex(ist) = ef Then
                        If ist = usedItemIndexMax Then
                            ist = 1
                        Else
                            ist += 1
                        End If
                        ef = usedItemIndex(ist)
                        Return (ef)
                    End If
                Next
                ' When ef is not in the list, Val reads the first ID after the leading ★. "★3★9★"
                ' becomes "3★9★", which gives 3.
                Dim ygstr As String = pゲームカード型使用中
                ef = Val(Mid(ygstr, 2))
                Return (ef)

            Case 17340  'プロパ保存                 
                Return 五basCOMgame.ⅩIniデーター文_RW(17340, "pゲームカード型使用中の現在のIDX", ef)

            Case 17330  'プロパ復元   
                五basCOMgame.gggstr = pゲームカード型使用中の現在のIDX_RW(17320, 五basCOMgame.ⅩIniデーター文_RW(17330, , s))

        End Select
        ' Commands that are not handled return the current ef as text.
        Return (CType(ef, String))
    End Function

#End Region


#Region "ゲーム背景画像を表示"


    Friend Function pゲーム背景画像を表示_ListBox初期化( _
                                                ByRef lst As ListBox) As Integer

        Return CInt(pゲーム背景画像を表示_RW(17600, , lst))

    End Function

    Friend ReadOnly Property pゲーム背景画像を表示DEF() As Integer
        Get
            Return CInt(pゲーム背景画像を表示_RW(17305))
        End Get
    End Property


    ''' <summary>
    ''' Stored value 0 means the image is shown, matching list entry "する". The getter treats 0 as
    ''' True, and the setter writes "0" for True.
    ''' </summary>
    Friend Property pゲーム背景画像を表示BOOL() As Boolean
        Get
            Return CInt(pゲーム背景画像を表示_RW(17310)) = 0
        End Get
        Set(ByVal Value As Boolean)
            pゲーム背景画像を表示_RW(17320, IIf(Value, "0", "1"))
            五basCOMgame.gggbol = 五basゲーム専用共有.gAppEventMaker.MakeEventゲーム背景画像の表示ONOFF(Value)
        End Set
    End Property

    Friend Property pゲーム背景画像を表示() As Integer
        Get
            Return CInt(pゲーム背景画像を表示_RW(17310))
        End Get
        Set(ByVal Value As Integer)
            pゲーム背景画像を表示_RW(17320, Value)
            五basCOMgame.gggbol = 五basゲーム専用共有.gAppEventMaker.MakeEventゲーム背景画像の表示ONOFF(Value = 0)
        End Set
    End Property

    ''' <summary>
    ''' eg holds the show setting and is kept at 0 or 1.
    ''' </summary>
    Dim eg As Integer
    ''' <summary>
    ''' These are filled by frmMain.aaメニューオブジェ設定 during command 17300, and the menu check mark reads
    ''' eh(ei).
    ''' </summary>
    Dim eh() As ToolStripMenuItem, ei As Integer, ej As Integer     'メニューオブジェ配列名、 インデックス, カレントインデックス

    Private Function pゲーム背景画像を表示_RW( _
                        ByVal プロパコマンド As Integer, _
                        Optional ByVal s As String = "", _
                        Optional ByRef lst As ListBox = Nothing _
                                                     ) As String


        Static ek() As String = {"する", "しない"}

        ' The old value is kept so that menu and background updates happen only on a change.
        Dim o As Integer = eg

        Select Case プロパコマンド
            Case Is = 17600
                'Listの初期化
                Return 五basCOMgame.Ⅹリストボックスにリストをセット_Ret_Cstr_CurListIndex(lst, ek, pゲーム背景画像を表示)
            Case Is = 17200 : Return "pゲーム背景画像を表示"  'プロパ名称
            Case 17300 : eg = 0
                frmMain.aaメニューオブジェ設定("pゲーム背景画像を表示", eh, ei, ej)
            Case 17305 : Return 0 '初期設定値   
            Case 17310 : Return eg
            ' Values are clamped to the range 0 to 1, so Val("5") is stored as 1.
            Case 17320, 17350 : eg = 五basCOMgame.Ⅹ数値範囲Int(0, 1, Val(s))
            Case 17340 : Return 五basCOMgame.ⅩIniデーター文_RW(17340, "pゲーム背景画像を表示", eg)
            Case 17330 : eg = 五basCOMgame.Ⅹ数値範囲Int(0, 1, Val(五basCOMgame.ⅩIniデーター文_RW(17330, "", s)))
        End Select

        ' A restore through command 17330 always reapplies the setting, even when the value has
        ' not changed.
        If o <> eg Or プロパコマンド = 17330 Then

            Select Case プロパコマンド
                Case 17300, 17320, 17330, 17350
                    Try
                        ' The item is checked when eg is 0. Any exception, such as eh not being
                        ' filled yet, is ignored.
                        eh(ei).Checked = eg = 0
                    Catch
                    End Try
            End Select
            aa背景の設定(True)
        End If


        Return (CType(eg, String))
    End Function

#End Region

#Region "ゲーム背景画像の明るさ"

    ''' <summary>
    ''' Brightness is exposed as one of six list indices that map to the factors 0.6 to 1.6.
    ''' </summary>
    Friend Property pゲーム背景画像の明るさListIndex_0_5() As Integer
        Get
            Return pゲーム背景画像の明るさ_RW(13895)
        End Get
        Set(ByVal Value As Integer)
            pゲーム背景画像の明るさ_RW(13889, Value)
        End Set
    End Property

    Friend Function pゲーム背景画像の明るさ_ListBox初期化(ByRef lst As ListBox) As Integer
        Return pゲーム背景画像の明るさ_RW(17600, , lst)
    End Function

    Friend ReadOnly Property pゲーム背景画像の明るさDEF() As Single
        Get
            Return CType(pゲーム背景画像の明るさ_RW(17305), Single)
        End Get
    End Property

    Friend Property pゲーム背景画像の明るさ() As Single
        Get
            Return CType(pゲーム背景画像の明るさ_RW(17310), Single)
        End Get
        Set(ByVal Value As Single)
            pゲーム背景画像の明るさ_RW(17320, Value)

        End Set
    End Property

    ''' <summary>
    ''' em holds the brightness factor, kept from 0.6 to 1.6, with 1.2 as the default.
    ''' </summary>
    Dim em As Single

    Friend Function pゲーム背景画像の明るさ_RW( _
                                    ByRef プロパコマンド As Integer, _
                                    Optional ByRef s As String = "", _
                                    Optional ByRef lst As ListBox = Nothing _
                                            ) As String

        Static en() As String = {"暗い", "すこし暗い", "ふつう", "すこし明るい", "かなり明るい", "明るい"}
        Dim i As Single = em
        Dim r As Integer
        Select Case プロパコマンド
            Case Is = 17600
                Return 五basCOMgame.Ⅹリストボックスにリストをセット_Ret_Cstr_CurListIndex(lst, en, pゲーム背景画像の明るさListIndex_0_5)
            Case Is = 17200 : Return "pゲーム背景画像の明るさ"  'プロパ名称
            Case 17300 : em = 1.2
            Case 17305 : Return 1.2F '初期設定値
            Case 17310 : Return em
            ' Input is clamped, so Val("2") is stored as 1.6 and Val("0") as 0.6.
            Case 17320 : em = Math.Max(0.6, Math.Min(1.6, Val(s)))
            Case 17350
                ' Command 17350 is sent through 17320 so that the same clamping applies.
                pゲーム背景画像の明るさ_RW(17320, s, Nothing)
            Case 17340 : Return 五basCOMgame.ⅩIniデーター文_RW(17340, "pゲーム背景画像の明るさ", CStr(em))
            Case 17330 : em = Math.Max(0.6, Math.Min(1.6, CSng(五basCOMgame.ⅩIniデーター文_RW(17330, , s))))
            Case 13895
                ' Each band includes its upper limit. em = 1.1 gives index 3, because it is above
                ' 1.0 and at or below 1.2.
                If (em) <= 0.6F Then
                    r = 0
                ElseIf (em) <= 0.8F Then
                    r = 1
                ElseIf (em) <= 1.0F Then
                    r = 2
                ElseIf (em) <= 1.2F Then
                    r = 3
                ElseIf (em) <= 1.4F Then
                    r = 4
                Else
                    r = 5
                End If
                Return CStr(r)
            Case 13889
                ' The index is clamped to the range 0 to 5 and then mapped in steps of 0.2, so
                ' index 3 gives 1.2.
                r = 五basCOMgame.Ⅹ数値範囲Int(0, 5, Val(s))
                Select Case r
                    Case Is <= 0 : em = 0.6
                    Case Is = 1 : em = 0.8
                    Case Is = 2 : em = 1.0
                    Case Is = 3 : em = 1.2
                    Case Is = 4 : em = 1.4
                    Case Else : em = 1.6
                End Select
                ' Changing the command to 17320 sends a changed index into the background refresh
                ' block below.
                If i <> em Then
                    プロパコマンド = 17320
                End If
        End Select
        Select Case プロパコマンド
            Case 17320, 17350
                ' While a game is running, only the resize flag is set. Otherwise the background
                ' is set up again at once.
                If 五basゲーム専用共有.ppゲーム実行中 Then
                    AppBas.gmウロウロポイポイ実行中_FormReSize = True
                Else
                    AppBas.gmアプリ固有クラス.aa背景の設定(True)
                End If
        End Select
        ' The change event carries both the new factor and its list index, and it is raised only
        ' when em changed.
        If i <> em Then 五basCOMgame.gggbol = 五basゲーム専用共有.gAppEventMaker.MakeEvent背景画像の明るさが変更された後の処理(em, pゲーム背景画像の明るさListIndex_0_5)
        Return (CType(em, String))
    End Function


#End Region

#Region "ゲーム背景画像の切り替え"

    Public WithEvents DlgFileゲーム用 As 四frmDlgPctFilesList

    Friend Function pゲーム背景画像の切り替え時間間隔_ListBox初期化(ByRef lst As ListBox) As Integer
        Return pゲーム背景画像の切り替え時間間隔_RW(17600, , lst)
    End Function

    ''' <summary>
    ''' The text that command 67021 returns is turned into a Boolean.
    ''' </summary>
    Friend Function pゲーム背景画像の切り替え_タイムカウントオーバー() As Boolean
        Return (CType(pゲーム背景画像の切り替え時間間隔_RW(67021), Boolean))
    End Function

    Friend Function pゲーム背景画像の切り替え_次の画像に_強制的に() As Boolean
        ' The count is raised to a large value first, and then the dialog's tick handler is called
        ' directly with Nothing for both arguments.
        pゲーム背景画像の切り替え_カレントカウント = 10000000
        DlgFileゲーム用.tim切り替えタイマー_Tick(Nothing, Nothing)
        Return True
    End Function


#End Region


End Class
