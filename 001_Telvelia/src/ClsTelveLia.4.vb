' Keeps the card shape table mカード型データー基本設定, where slots 0 to 8 hold the built-in shapes and slots
' 9 to 16 hold user outlines on a 0 to 1000 grid. The user slots are filled from embedded default
' strings, rebuilt from drawn polygons, written to and parsed from "<>"-delimited text, and listed
' or turned into regions for a dialog. Op 2000 counts a user slot as set only while its potsUSER
' has more than one element. Op 1001 must therefore run first: it copies the defaults into potsDEF
' and shrinks potsUSER back to one element. Two command-coded timers follow, one for background
' images and one for card shapes, each keeping its interval, menu checks and tick count in Static
' locals of one dispatch function.
Partial Public Class ClsTelveLia
    ''' <summary>
    ''' Used twice below: as the first entry (10) of the card-shape interval table, and as the
    ''' margin added to a tick counter when expiry is forced, so the count ends up past the
    ''' interval.
    ''' </summary>
    Const cUser1形 As Integer = 1 * 10    'ユーザー定義の開始値
#Region "Cyc_メインプログラム"
    Friend Function aaユーザーカード作成後にカードを上書き保存(ByRef op As Int32,
                                      Optional ByRef Title As String = "",
                                      Optional ByRef DlgList As ListBox = Nothing,
                                      Optional ByRef カード型 As Int32 = 0,
                                      Optional ByRef カードWDHT As Int32 = 0,
                                      Optional ByRef 枠幅実寸 As Int32 = 0,
                                      Optional ByRef Rgn画 As Int32 = 0,
                                      Optional ByRef Rgn枠 As Int32 = 0,
                                      Optional ByRef wカード幅 As Int32 = 0,
                                      Optional ByRef wカード高 As Int32 = 0,
                                      Optional ByRef wRgn画DefUser As Int32 = 0,
                                      Optional ByRef wRgn枠DefUser As Int32 = 0,
                                      Optional ByRef wカード幅DefUser As Int32 = 0,
                                      Optional ByRef wカード高DefUser As Int32 = 0) As Int32
        Dim カードNO As Int32, Idx As Int32

        ' Only ops 2000, 2002 and 2022 do anything, and no value is ever assigned to the function
        ' result.
        Select Case op
            Case 2000
                DlgList.Items.Clear()
                ' Slots 9 to 16 are the eight user shapes, so the list gets exactly eight entries
                ' in slot order.
                For Idx = 9 To 16
                    With mカード型データー基本設定(Idx)
                        'ユーザー設定済みならそのタイトルをメニューに追加する
                        DlgList.Items.Add(IIf(UBound(.potsUSER) > 0, .メニュータイトル, .メニュータイトルDEF))
                    End With
                Next Idx
                Exit Function
            ' Both ops search the user slots. 2002 accepts a match on either the default or the
            ' user title. 2022 accepts only the user title and also builds the default-user
            ' region.
            Case 2002, 2022
                Dim strTitle As String = Title
                For Idx = 9 To 16
                    カードNO = Idx
                    With mカード型データー基本設定(Idx)
                        ' With an empty Title the slot is chosen by index, so カード型 must already be
                        ' a slot number 9 to 16, not 0 to 7.
                        Dim bln成功選択 As Boolean = (strTitle = "" And Idx = カード型) Or
                                                    (strTitle <> "" And (strTitle = .メニュータイトルDEF Or strTitle = .メニュータイトル))
                        Dim bln成功 As Boolean = (strTitle = "" And Idx = カード型) Or (strTitle <> "" And strTitle = .メニュータイトル)

                        If (op = 2002 And bln成功選択) Or (op = 2022 And bln成功) Then
                            '選択の変更を行う
                            aaゲームカード型リージョンを作る(False, カードNO, カードWDHT, カードWDHT,
                                                Rgn画, Rgn枠, 0, 0, wカード幅, wカード高)
                            ' For 2002 the search stops after the first region is built. Only 2022
                            ' goes on to the second build, which writes to the DefUser outputs.
                            If op <> 2022 Then Exit For
                            '外枠選択 枠の色の選択を行う
                            aaゲームカード型リージョンを作る(True, カードNO, カードWDHT, カードWDHT,
                                    wRgn画DefUser, wRgn枠DefUser, 0, 0, wカード幅DefUser, wカード高DefUser)
                            ' After 2022, the caller's Title is replaced with the matched slot's
                            ' default title.
                            Title = mカード型データー基本設定(Idx).メニュータイトルDEF
                            Exit For
                        End If
                    End With
                Next Idx
                Exit Function
        End Select
    End Function
#End Region
#Region "Cyc_書き方"
    Friend Function aaカード作成データー設定(
                            ByRef rOldカード型 As Int32,
                            ByRef rメニュータイトル As String,
                            ByRef rメニューに表示 As Boolean,
                            ByRef r縦横比率 As Single,
                            ByRef r基準の倍数値横 As Single,
                            ByRef r基準の倍数値縦 As Single,
                            ByRef rポリゴン要素数 As Int32,
                            ByRef rポリゴン() As POINTAPI,
                            ByRef rUserCardMakeBoxスケール基数WD As Integer,
                            ByRef rUserCardMakeBoxスケール基数HT As Integer) As Boolean
        ' rOldカード型 is zero-based here, so 0 to 7 maps to slots 9 to 16.
        With mカード型データー基本設定(rOldカード型 + 9)
            .メニュータイトル = Microsoft.VisualBasic.Left(rメニュータイトル, 16) 'ハンドル から タイトル
            Dim i As Int32, 横幅 As Int32, 少さいXサイズ As Int32, 少さいYサイズ As Int32
            Dim 大きいXサイズ As Int32, 大きいYサイズ As Int32, WD As Int32
            Dim HT As Int32, 倍率X As Single, 倍率Y As Single

            WD = rポリゴン要素数  'グリッド座標の指定
            ' rポリゴン要素数 is the upper bound, not the count, so rポリゴン must hold at least rポリゴン要素数 + 1
            ' points.
            ReDim .potsUSER(WD)
            For i = 0 To WD       'USERカード ポリゴン要素数指定を受けたあと代入
                .potsUSER(i).X = rポリゴン(i).X
                .potsUSER(i).Y = rポリゴン(i).Y
            Next i
            少さいXサイズ = rUserCardMakeBoxスケール基数WD : 大きいXサイズ = 0
            少さいYサイズ = rUserCardMakeBoxスケール基数HT : 大きいYサイズ = 0
            For i = 0 To WD   'USERカード 元のサイズバウンデング作成
                With .potsUSER(i)
                    If 少さいXサイズ > .X Then 少さいXサイズ = .X
                    If 大きいXサイズ < .X Then 大きいXサイズ = .X
                    If 少さいYサイズ > .Y Then 少さいYサイズ = .Y
                    If 大きいYサイズ < .Y Then 大きいYサイズ = .Y
                End With
            Next i

            HT = 大きいYサイズ - 少さいYサイズ : 横幅 = 大きいXサイズ - 少さいXサイズ
            'Width縦横比率を求める
            .基準比率 = (HT * r基準の倍数値縦) / (横幅 * r基準の倍数値横)
            倍率X = rUserCardMakeBoxスケール基数WD / CSng(横幅) * 1000 / rUserCardMakeBoxスケール基数WD
            倍率Y = rUserCardMakeBoxスケール基数HT / CSng(HT) * 1000 / rUserCardMakeBoxスケール基数HT
            ' Shifting by the minimum and scaling maps each axis onto 0 to 1000, the same grid the
            ' embedded default outlines use.
            For i = 0 To WD 'USERカード 座標を0～1000のスケールに合わせる
                With .potsUSER(i)
                    .X = 倍率X * (.X - 少さいXサイズ)
                    .Y = 倍率Y * (.Y - 少さいYサイズ)
                End With
            Next
            ' Duplicate removal on horizontal and vertical runs is applied only to outlines with
            ' more than 50 points.
            If WD > 50 Then
                GMCOMⅩ画像の外枠の_POINT_配列を作成_縦線横線データーダブり削除(.potsUSER, True)
            End If
            Return True
        End With
    End Function

    Friend Function aaカード型データー読み書き(ByRef op As Int32, ByRef rwカードデーター As String, Optional ByRef idx As Int32 = 0) As Boolean
        Dim i As Int32, 型Idx As Int32, 最大 As Int32, WD As Int32
        Dim カード枚数 As Int32
        Dim strBuf As String = ""
        Dim 基数項目名() As String = {""}
        Dim 各頂点_POINTAPI() As String = {""}
        Select Case op
            Case 1001
                ' Slots 0 to 8 get their fixed shape names, ratio 1 and single-element point
                ' arrays. Their outlines are not taken from this table.
                For i = 0 To 8
                    With mカード型データー基本設定(i)
                        Select Case i
                            Case 0 : .メニュータイトルDEF = "四角形"
                            Case 1 : .メニュータイトルDEF = "円形"
                            Case 2 : .メニュータイトルDEF = "六角形"
                            Case 3 : .メニュータイトルDEF = "ひし形"
                            Case 4 : .メニュータイトルDEF = "四つ葉形"
                            Case 5 : .メニュータイトルDEF = "ダルマ形"
                            Case 6 : .メニュータイトルDEF = "十字形"
                            Case 7 : .メニュータイトルDEF = "ダイヤ形"
                            Case 8 : .メニュータイトルDEF = "ハート形"
                        End Select
                        .メニュータイトル = .メニュータイトルDEF
                        .基準比率 = 1
                        ReDim .potsDEF(0)
                        ReDim .potsUSER(0)    '読み込み読み書きでエレイが動的に作られている場合のみ消去
                    End With
                Next i
                ' Each embedded string is parsed through op 1004 into potsUSER. Every outline ends
                ' on its starting point.
                For 型Idx = 9 To 16
                    Select Case 型Idx
                        Case 9
                            strBuf = "●ユーザー０型<>ユーザー０型<>1<>9<>185,0,815,0,1000,152,1000,808,818,1000,188,1000,0,811,0,161,185,0,<>"
                        Case 10
                            strBuf = "●ユーザー１型<>ユーザー１型<>1<>12<>0,117,247,0,919,0,919,660,1000,660,997,1000,0,1000,3,660,103,660,103,355,0,359,0,117,<>"
                        Case 11
                            strBuf = "●ユーザー２型<>ユーザー２型<>1<>13<>0,129,194,0,860,0,1000,102,1000,517,871,694,1000,699,997,1000,5,1000,8,578,140,420,8,417,0,129,<>"
                        Case 12
                            strBuf = "●ユーザー３型<>ユーザー３型<>1<>16<>0,102,215,0,831,0,1000,102,1000,422,895,483,1000,552,1000,877,831,997,215,1000,3,877,3,634,118,634,118,355,3,355,0,102,<>"
                        Case 13
                            strBuf = "●ユーザー４型<>ユーザー４型<>1<>12<>236,0,896,0,896,483,997,485,1000,882,896,882,896,1000,470,1000,472,882,0,882,0,449,236,0,<>"
                        Case 14
                            strBuf = "●ユーザー５型<>ユーザー５型<>1<>14<>117,0,989,0,989,342,883,342,1000,568,997,825,806,1000,177,998,0,821,6,566,154,524,154,380,0,373,117,0,<>"
                        Case 15
                            strBuf = "●ユーザー６型<>ユーザー６型<>1<>13<>191,0,814,0,997,105,997,352,884,352,884,484,1000,597,1000,856,881,1000,172,1000,0,856,0,105,191,0,<>"
                        Case 16
                            strBuf = "●ユーザー７型<>ユーザー７型<>1<>8<>5,0,997,0,1000,334,818,1000,3,1000,130,463,0,461,5,0,<>"
                    End Select
                    Call aaカード型データー読み書き(1004, strBuf, 型Idx)
                    With mカード型データー基本設定(型Idx)
                        最大 = UBound(.potsUSER)
                        ' The parsed points are kept in potsDEF as the reset shape. potsUSER is
                        ' then cut back to one element, so op 2000 shows the default title until
                        ' the user defines the shape.
                        ReDim .potsDEF(最大) : For i = 0 To 最大   'リセット時元のハンドル サイズの取り出し
                            .potsDEF(i).X = .potsUSER(i).X : .potsDEF(i).Y = .potsUSER(i).Y
                        Next i
                        ReDim .potsUSER(0)
                    End With
                Next 型Idx
            Case 1004
                ' idx 1 to 8 maps to slots 9 to 16, and idx 9 to 16 is used directly. idx 0 maps
                ' to 8 and is rejected by the range check.
                If idx < 9 Then 型Idx = 8 + idx Else 型Idx = idx

                If 型Idx < 9 Or 型Idx > 16 Then Return False
                ' The fields are read in the order op 1005 writes them: default title, title,
                ' ratio, count, coordinates. The count field (4) is not read; the point count
                ' comes from the coordinate list.
                If 5 = Ⅹ文をカットして配列にする(rwカードデーター, "<>", 基数項目名, False) Then
                    With mカード型データー基本設定(型Idx)
                        .メニュータイトルDEF = 基数項目名(1)
                        .メニュータイトル = 基数項目名(2)              'ゲームカード型メニュー(２)タイトル名
                        .基準比率 = Val(基数項目名(3))
                        ' The old outline is cleared first. If the list has one value or none, the
                        ' slot is left at one element, meaning not user-defined.
                        ReDim .potsUSER(0)
                        カード枚数 = Ⅹ文をカットして配列にする(基数項目名(5), ",", 各頂点_POINTAPI, False)     'カードの形座標
                        If カード枚数 > 1 Then
                            ' Pairs are read from index 1 as X, Y. For example, 18 values give 9
                            ' points: the array is sized to 9, WD ends at 8, and Preserve trims it
                            ' to 0 to 8.
                            ReDim .potsUSER(カード枚数 \ 2)
                            WD = -1 : For i = 1 To カード枚数 Step 2
                                WD = WD + 1
                                .potsUSER(WD).X = Val(各頂点_POINTAPI(i))
                                .potsUSER(WD).Y = Val(各頂点_POINTAPI(i + 1))
                            Next i
                            ReDim Preserve .potsUSER(WD)
                        End If
                    End With
                End If
            Case 1005
                rwカードデーター = ""
                型Idx = 8 + idx
                If 型Idx < 9 Or 型Idx > 16 Then Return False
                With mカード型データー基本設定(型Idx)
                    ' The count written is UBound + 1, so a slot that is not user-defined is
                    ' written as a single point.
                    rwカードデーター = .メニュータイトルDEF & "<>" &   'ファイル名
                                    .メニュータイトル & "<>" &   'ゲームカード型メニュー(２)タイトル名
                                    .基準比率 & "<>" &
                                    UBound(.potsUSER) + 1 & "<>"   'カードの形座標
                    最大 = UBound(.potsUSER)
                    For i = 0 To 最大
                        rwカードデーター = rwカードデーター & .potsUSER(i).X & "," & .potsUSER(i).Y & ","
                    Next i
                    ' The closing "<>" follows the trailing comma of the last pair, giving the
                    ' same shape as the embedded strings without their leading marker.
                    rwカードデーター = rwカードデーター & "<>"
                End With
        End Select
        Return True
    End Function
#End Region
#Region "Cycパブリック:カード型バック画像と切り 替えたカード型の時間間隔（秒数） Int32"
    Friend Function pゲーム背景画像の切り替え_タイムカウントオーバー() As Boolean
        ' Command 67021 reports whether the interval is above 1000. Among the menu values, that is
        ' true only for the 1000000 entry.
        Return CBool(pゲーム背景画像の切り替え時間間隔_RW(67021))
    End Function

    ''' <summary>
    ''' 背景画像の切り替えカウントが満期かどうか
    ''' </summary>
    ''' <value></value>
    ''' <returns>満期なら True（カウントは 0 に戻る）</returns>
    ''' <remarks></remarks>
    Friend Property pゲーム背景画像の切り替え_カレントカウント_満期() As Boolean
        Get
            ' Each read adds one to the shared tick count, and the count goes back to 0 when the
            ' result is True, so this getter must be read once per tick.
            Return CBool(pゲーム背景画像の切り替え時間間隔_RW(20050))
        End Get
        Set(ByVal value As Boolean) '回数を強制最大にして終わることを知らせる
            ' The assigned value is not used. Any assignment sets the count to interval + 10, so
            ' the next read reports expiry.
            Call pゲーム背景画像の切り替え時間間隔_RW(200100, CStr(value))
        End Set
    End Property

    Friend Function pゲーム背景画像の切り替え_次の画像に_強制的に() As Boolean
        ' 10000000 is above the largest allowed interval of 1000000. The tick handler is then
        ' called directly instead of waiting for the timer.
        pゲーム背景画像の切り替え_カレントカウント = 10000000  'タイマー中のときに強制終了
        DlgFileゲーム用.tim切り替えタイマー_Tick(Nothing, Nothing)
        Return True
    End Function

    Friend Property pゲーム背景画像の切り替え_カレントカウント() As Int32
        Get
            Return CInt(pゲーム背景画像の切り替え時間間隔_RW(123400))
        End Get
        Set(ByVal value As Int32)
            Call pゲーム背景画像の切り替え時間間隔_RW(123500, CStr(value))
        End Set
    End Property

    Friend Function aa_mn1gameゲーム画像の切り替え時間間隔Do_Click(ByRef Index As Int32) As String
        ' Index is the one-based menu position: 1 to 4 pick 20, 60, 120 or 300, and anything else
        ' picks 1000000.
        Return pゲーム背景画像の切り替え時間間隔_RW(17350, CStr(Index))
    End Function

    Friend Property pゲーム背景画像の切り替え時間間隔() As Int32
        Get
            Return CInt(pゲーム背景画像の切り替え時間間隔_RW(17310))
        End Get
        Set(ByVal value As Int32)
            Call pゲーム背景画像の切り替え時間間隔_RW(17320, CStr(value))
        End Set
    End Property

    Friend Function pゲーム背景画像の切り替え時間間隔_RW(ByRef プロパコマンド As Int32, Optional ByRef s As String = "") As String   'RW共通 1行用
        ' These Static locals hold the state of every property above. They are zero or Nothing
        ' until command 17300 runs, so that command must come first.
        Static 切り替え間隔 As Int32
        Static メニュー開始 As Int32
        Static メニュー終了 As Int32
        Static メニュー項目() As ToolStripMenuItem
        Static カレントカウント As Int32 = 0

        ' The interval before this call is saved so that a timer on/off event is raised only when
        ' 17320 or 17350 actually change it.
        Dim ii As Int32 = 切り替え間隔
        Select Case プロパコマンド
            Case 17200
                Return "pゲーム背景画像の切り替え時間間隔"
            Case 17300
                切り替え間隔 = 60 : Call frmMain.aaメニューオブジェ設定("pゲーム背景画像の切り替え時間間隔", メニュー項目, メニュー開始, メニュー終了)
                メニュー項目(1).Tag = "20" : メニュー項目(2).Tag = "60" : メニュー項目(3).Tag = "120" : メニュー項目(4).Tag = "300" : メニュー項目(5).Tag = "1000000"
                カレントカウント = 0 '非表示のカレントカウントを0にする
            Case 17310
                Return 切り替え間隔
            Case 17320
                切り替え間隔 = Ⅹ数値範囲Int(Val("20"), Val("1000000"), Val(s))
            Case 17350
                Select Case Val(s)
                    Case 1 : 切り替え間隔 = Val("20")
                    Case 2 : 切り替え間隔 = Val("60")
                    Case 3 : 切り替え間隔 = Val("120")
                    Case 4 : 切り替え間隔 = Val("300")
                    Case Else : 切り替え間隔 = Val("1000000")
                End Select
                切り替え間隔 = Ⅹ数値範囲Int(Val("20"), Val("1000000"), 切り替え間隔) : カレントカウント = 0 '非表示のカレントカウントを0にする
            Case 17340
                Return ⅩIniデーター文_RW(17340, "pゲーム背景画像の切り替え時間間隔", 切り替え間隔)
            Case 17330
                切り替え間隔 = Val(ⅩIniデーター文_RW(17330, "", s))
            Case 67021
                Return (切り替え間隔 > 1000)
            Case 123400
                Return カレントカウント
            Case 123500
                カレントカウント = CInt(s)
            Case 200100
                カレントカウント = 切り替え間隔 + cUser1形
            Case 20050
                カレントカウント = カレントカウント + 1 : Dim B As Boolean = (カレントカウント >= 切り替え間隔) : If B Then カレントカウント = 0
                Return B
        End Select
        Select Case プロパコマンド
            Case 17300, 17320, 17330, 17350
                ' The menu checks are redrawn for each command that can change the interval. A
                ' failure is ignored, for example while the menu array is still Nothing before
                ' 17300.
                Try
                    For km1 As Int32 = メニュー開始 To メニュー終了
                        メニュー項目(km1).Checked = 切り替え間隔 = Val(メニュー項目(km1).Tag)
                    Next km1
                Catch ex As Exception
                End Try
        End Select

        Select Case プロパコマンド
            Case 17320, 17350
                If ii <> 切り替え間隔 Then
                    ' The timer runs for any interval below 1000000, and 1000000 turns it off.
                    gggbol = イベントgAppEventMaker.MakeEvent画像切り替えタイマーのオンオフ(5540, 切り替え間隔 < Val("1000000"), False)
                End If
        End Select
        ' Commands without an early Return give the interval back as a string.
        Return 切り替え間隔
    End Function
#End Region
#Region "Cycパブリック:カード型の切り替え時間間隔（ファイル数） Int32"
    Friend Function pタイマーでのカード型自動切り替え間隔_is_無し間隔() As Boolean
        ' The Boolean from command 67021 comes back as "True" or "False" text, which is converted
        ' back to Boolean here.
        Return pゲームカード型の切り替え時間間隔_RW(67021)
    End Function

    ''' <summary>デフォルトの時間間隔</summary>
    ''' <value></value>
    ''' <returns>デフォルト( ゲームカード型 デフォルト時間間隔 )</returns>
    ''' <remarks></remarks>
    Friend ReadOnly Property pゲームカード型の切り替え時間間隔DEF() As Int32
        Get
            Return pゲームカード型の切り替え時間間隔_RW(17305)
        End Get
    End Property

    ''' <summary>選択されている( ゲームカード型 時間間隔 )</summary>
    ''' <value></value>
    ''' <returns>選択されている( ゲームカード型 時間間隔 )</returns>
    ''' <remarks></remarks>
    Friend Property pゲームカード型の切り替え時間間隔() As Int32
        Get
            Return pゲームカード型の切り替え時間間隔_RW(17310)
        End Get
        Set(ByVal value As Int32)
            Call pゲームカード型の切り替え時間間隔_RW(17320, CStr(value))
        End Set
    End Property

    Friend Function pゲームカード型の切り替え_次のカード型に_強制的に() As Boolean
        ' 10000000 is above every entry of the interval table, whose largest is 100000.
        pゲームカード型の切り替え_カレントカウント = 10000000  'タイマー中のときに強制終了
        frmMain.Timカード型変更_Tick(Nothing, Nothing)
        Return True
    End Function

    Friend Property pゲームカード型の切り替え_カレントカウント() As Int32 '(Int32回数)
        Get
            Return pゲームカード型の切り替え時間間隔_RW(123400)
        End Get
        Set(ByVal 回数 As Int32)
            Call pゲームカード型の切り替え時間間隔_RW(123500, CStr(回数))
        End Set
    End Property

    Friend Property pゲームカード型の切り替え_カレントカウント_満期() As Boolean
        Get
            Return pゲームカード型の切り替え時間間隔_RW(20050)
        End Get
        Set(ByVal 満期になっているか As Boolean)
            Call pゲームカード型の切り替え時間間隔_RW(200100, CStr(満期になっているか))
        End Set
    End Property

    Friend Function aa_mn3optゲームカード型の切り替え時間間隔Do_Click(ByRef Index As Int32) As String
        Return pゲームカード型の切り替え時間間隔_RW(17350, CStr(Index))
    End Function

    Friend Function pゲームカード型の切り替え時間間隔_RW(ByRef プロパコマンド As Int32, Optional ByRef s As String = "") As String
        ' Until command 17300 fills it, the table is all zero, and every 20050 check then counts
        ' as expired.
        Static カレントカウント As Int32 = 0
        Static 選択Idx As Int32
        Static 間隔表(6) As Int32
        Static メニュー名表(6) As String
        Select Case プロパコマンド
            Case 17200 : Return "pゲームカード型の切り替え時間間隔"
            Case 17300
                'フォームの起動時に1度だけのメニュー名表示設定
                間隔表(0) = cUser1形
                間隔表(1) = 20 : 間隔表(2) = 30 : 間隔表(3) = 60 : 間隔表(4) = 120 : 間隔表(5) = 180 : 間隔表(6) = 100000
                メニュー名表(0) = "１０　秒" : メニュー名表(1) = "２０　秒" : メニュー名表(2) = "３０　秒" : メニュー名表(3) = "１　　分" : メニュー名表(4) = "２　　分" : メニュー名表(5) = "３　　分" : メニュー名表(6) = "切替しない"
                選択Idx = 2
            Case 17305
                Return 間隔表(2)
            Case 17310
                Return 間隔表(選択Idx)
            Case 17320
                ' The first entry at or above the value is chosen, and the value itself is
                ' returned. For example, 45 selects 60 and returns "45". A match returns before
                ' the menu checks are redrawn.
                Dim iii As Int32 = Val(s)
                For i As Int32 = 0 To 6
                    If iii <= 間隔表(i) Then 選択Idx = i : Return iii
                Next i : カレントカウント = 0
            Case 17350
                選択Idx = Ⅹ数値範囲Int(0, UBound(間隔表), CInt(s) - 1)
                カレントカウント = 0
            Case 17340
                Return ⅩIniデーター文_RW(17340, "pゲームカード型の切り替え時間間隔", 間隔表(選択Idx))
            Case 17330
                ' The loaded text goes through 17320, so a saved value is matched to the nearest
                ' table entry at or above it.
                gggstr = pゲームカード型の切り替え時間間隔_RW(17320, ⅩIniデーター文_RW(17330, "", s))
            Case 67021
                ' Entry 6 is the "切替しない" choice.
                Return 選択Idx = 6
            Case 20050
                カレントカウント = カレントカウント + 1 : Dim B As Boolean = (カレントカウント >= 間隔表(選択Idx)) : If B Then カレントカウント = 0
                Return B
            Case 200100
                カレントカウント = 間隔表(選択Idx) + cUser1形
            Case 123400 : Return カレントカウント
            ' The text is converted implicitly, so s must be numeric.
            Case 123500 : カレントカウント = s
        End Select
        Select Case プロパコマンド
            Case 17300, 17320, 17330, 17350
                ' The menu check is set by index on the main form, and an exception there is
                ' ignored.
                Try : gggint = frmMain.mn3optゲーム用カード型の切り替え時間間隔Do_MenuCheckSet(選択Idx) : Catch ex As Exception : End Try
        End Select
        Return 間隔表(選択Idx)
    End Function
#End Region
#Region "Cycパブリック:カレントカードに戻す前に消すカード枚数として使用"
    Friend Function pカード枚数_現在の残り枚数() As Int32
        Return aa残りカード枚数()
    End Function
#End Region
End Class
