' Manages the card-shape table mカード型データー基本設定, where slots 0–8 hold fixed named shapes and slots
' 9–16 hold user shapes whose outlines are kept on a 0–1000 grid. User outlines arrive either as
' packed "<>"-separated text records or as a drawn polygon normalised by aaカード作成データー設定, and can be
' written back out in the same record format. A user slot counts as customised only while potsUSER
' has more than one element; otherwise its default title is listed. The last function sizes one
' moving card from screen size, card-size settings and card count, rebuilds its GDI bitmap and
' regions, and precomputes a sine-based zoom table.
Partial Public Class 五clsUrouroPoipoiZoom

#Region "●ゲームカード共通"
    '●マウスをクリックすると、画面が真っ白になってウロウロズームの始まり！
    '　（横画面に分割、任意の数のウロウロ円弧描画で指双方にウロウロ移動）

#End Region

#Region "●カード型データー設定"
#End Region

    'ダイアログリストにUser型登録
    Friend Function aaユーザーカード作成後にカードを上書き保存(ByRef op As Integer,
                                                           Optional ByRef Title As String = "",
                                                           Optional ByRef DlgList As Windows.Forms.ListBox = Nothing,
                                                           Optional ByRef カード型 As Integer = 0, Optional ByRef カードWDHT As Integer = 0, Optional ByRef 枠幅実寸 As Integer = 0, Optional ByRef Rgn画 As Integer = 0, Optional ByRef Rgn枠 As Integer = 0, Optional ByRef wカード幅 As Integer = 0, Optional ByRef wカード高 As Integer = 0, Optional ByRef wRgn画DefUser As Integer = 0, Optional ByRef wRgn枠DefUser As Integer = 0, Optional ByRef wカード幅DefUser As Integer = 0, Optional ByRef wカード高DefUser As Integer = 0) As Integer

        Dim w As Integer

        ' op 2000 fills the dialog list, 2002 and 2022 build regions for the matching user slot,
        ' and any other op value does nothing.
        Select Case op
            Case 2000
                DlgList.Items.Clear()
                ' Only user slots 9–16 are listed, so list row 0 is slot 9; a slot whose potsUSER
                ' has upper bound 0, as op 1001 leaves it, shows its default title.
                For w = 9 To 16
                    With mカード型データー基本設定(w)
                        DlgList.Items.Add(IIf(UBound(.potsUSER) > 0, .メニュータイトル, .メニュータイトルDEF))
                    End With
                Next
                Exit Function

                'ユーザーカードリージョンを作る
            Case 2002, 2022
                Dim MyTitle As String = Title

                Dim w2 As Integer
                Dim bk As Boolean
                Dim CHK上書き As Boolean

                For w = 9 To 16
                    w2 = w
                    ' bk matches an empty Title to slot カード型, or a given Title to either the
                    ' default or the current title, while CHK上書き accepts only the current title;
                    ' And is evaluated before Or, so each side of Or is a complete condition.
                    With mカード型データー基本設定(w)
                        '貼り付けた後に上書き保存する場合
                        bk = MyTitle = "" And w = カード型 Or MyTitle <> "" And (MyTitle = .メニュータイトルDEF Or MyTitle = .メニュータイトル)
                        CHK上書き = MyTitle = "" And w = カード型 Or MyTitle <> "" And MyTitle = .メニュータイトル
                        'メニュータイトルで検索（同一のタイトルがあれば上書き）

                    End With

                    ' The first matching slot wins: op 2002 stops after building the slot's region
                    ' and size into Rgn画, Rgn枠 and wカード幅/高, while op 2022 also builds the True
                    ' variant into the DefUser outputs and hands the slot's default title back
                    ' through ByRef Title.
                    If op = 2002 And bk Or op = 2022 And CHK上書き Then
                        aaゲームカード型リージョンを作る(False, w2, カードWDHT, カードWDHT, Rgn画, Rgn枠, 0, 0, wカード幅, wカード高)
                        If op <> 2022 Then Exit Function
                        aaゲームカード型リージョンを作る(True, w2, カードWDHT, カードWDHT, wRgn画DefUser, wRgn枠DefUser, 0, 0, wカード幅DefUser, wカード高DefUser)

                        Title = mカード型データー基本設定(w).メニュータイトルDEF
                        Exit For
                    End If

                Next

        End Select


    End Function


    Friend Function aaカード作成データー設定(ByRef rOldカード型 As Integer, ByRef rメニュータイトル As String, ByRef rメニューに表示 As Boolean, ByRef r縦横比率 As Single, ByRef r基準の倍数値横 As Single, ByRef r基準の倍数値縦 As Single, ByRef rポリゴン要素数 As Integer, ByRef rポリゴン() As POINTAPI, ByRef rUserCardMakeBoxスケール基数WD As Integer, ByRef rUserCardMakeBoxスケール基数HT As Integer) As Boolean

        ' rOldカード型 counts user slots from zero (0 → slot 9, 7 → slot 16), and rポリゴン must hold
        ' rポリゴン要素数+1 points because indices 0 through rポリゴン要素数 are copied.
        Dim w As Integer = rOldカード型 + 9, W2 As Integer, i As Integer
        Dim WDMIN As Integer, HTMIN As Integer, WDMAX As Integer, HTMAX As Integer, WD As Integer, HT As Integer
        With mカード型データー基本設定(w)
            ' Titles longer than 16 characters are cut.
            .メニュータイトル = Left(rメニュータイトル, 16)

            '■ポリゴン座標取得
            W2 = rポリゴン要素数

            ReDim .potsUSER(W2)
            For i = 0 To W2 '※取得したポリゴンサイズはDEF.ポリゴンMAXにする
                .potsUSER(i).X = rポリゴン(i).X
                .potsUSER(i).Y = rポリゴン(i).Y
            Next i

            '■ポリゴン座標をセンタリングする
            ' USER作成BOXの左上座標を左上にする 

            '　念の為カード作成BOXよりポリコン座標が上下左右に大きい場合、座標内にもどす
            WDMIN = rUserCardMakeBoxスケール基数WD : WDMAX = 0
            ' Minimums start at the box scale and maximums at 0, so the measured box never starts
            ' beyond the make-box size or ends below 0.
            HTMIN = rUserCardMakeBoxスケール基数HT : HTMAX = 0
            For i = 0 To W2
                With .potsUSER(i)
                    If WDMIN > .X Then WDMIN = .X
                    If WDMAX < .X Then WDMAX = .X
                    If HTMIN > .Y Then HTMIN = .Y
                    If HTMAX < .Y Then HTMAX = .Y
                End With

            Next i

            ' 移動差分を求める
            WD = Math.Max(1, WDMAX - WDMIN)
            HT = Math.Max(1, HTMAX - HTMIN)

            ' A drawn outline with zero width or height is measured as 1 on that axis.
            .基準比率 = HT * r基準の倍数値縦 / (WD * r基準の倍数値横)
            Dim CONT_WD As Single, CONT_HT As Single
            ' The scale base cancels, leaving 1000/WD: X values spanning 100–600 give WD 500 and
            ' factor 2, so X 350 becomes 500 and the outline fills 0 to 1000 on each axis.
            CONT_WD = CSng(rUserCardMakeBoxスケール基数WD) / WD * 1000 / rUserCardMakeBoxスケール基数WD
            CONT_HT = CSng(rUserCardMakeBoxスケール基数HT) / HT * 1000 / rUserCardMakeBoxスケール基数HT

            'センタリングしてポリコン座標をコピーＸ
            For i = 0 To W2
                With .potsUSER(i)
                    ' Subtracting the minimum moves the outline's top-left to 0,0; the scaled
                    ' Single is stored back into the point, so it is rounded.
                    .X = CONT_WD * (.X - WDMIN)
                    .Y = CONT_HT * (.Y - HTMIN)
                End With
            Next i

            ' Only outlines with more than 50 points are passed through the shared outline
            ' routine; smaller ones are kept as drawn.
            If W2 > 50 Then
                'ユーザー描画用線分を参照できるような並び順に考えるべし
                五basゲーム専用共有.GMCOMⅩ画像の外枠の_POINT_配列を作成_縦線横線データーダブり削除(.potsUSER, True)
            End If

        End With

        'ユーザー作成ボックスは、このサイズで実行し、
        'ゲームカードを作る時は、ゲーム画面サイズで作られるので、
        'カード枚数が多いカードに関しては、ユーザー作成カードの枚数を減らしておけ！


        Return True

    End Function

#Region "カードデーター読み書き"
    '1:カードデーター書き込みを行うとき(おそらく「ユーザーカードの作成」からタイトル名、カードポリゴンデーターを書き込む時)
    '    この新しいカードをリストに上書き保存し、現在書き込まれてるデーターを記録する
    '2:VB2008専用出力された該当のカードを選択した時、該当の作成済のカード型データーを使用してメソッドを初期化し
    '  このカードで繰り返しゲームを行いたいとき
    '3:デフォルトリスト初期化時に呼び出されるとき
    '   
    '4:現在のカードデーターを取得

    Friend Function aaカード型データー読み書き(ByRef op As Integer, ByRef rwカードデーター As String, Optional ByRef idx As Integer = 0) As Boolean

        Dim 座標IDX As Integer, i As Integer, w As Integer, 要素数 As Integer, wUB As Integer
        Dim wカードデーター As String = ""
        Dim ary() As String = {""}
        Dim aryXY() As String = {""}
        Dim wカード番号 As Integer
        Dim wタイトル As String

        ' 1001 initialises all 17 slots, 1004 parses one record into a user slot, and 1005 writes
        ' one user slot out as a record.
        Select Case op
            Case 1001
                ' Fixed shapes 0–8 get ratio 1 and one-element point arrays.
                For w = 0 To 8
                    With mカード型データー基本設定(w)
                        Select Case w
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
                        ReDim .potsUSER(0)
                    End With
                Next

                ' Each built-in record is parsed into potsUSER through op 1004 with idx equal to
                ' the slot number, copied into potsDEF, and potsUSER is then shrunk to one element
                ' so the slot starts uncustomised.
                For w = 9 To 16
                    Select Case w
                        Case 9 : wカードデーター = "●ユーザー０型<>ユーザー０型<>1<>9<>185,0,815,0,1000,152,1000,808,818,1000,188,1000,0,811,0,161,185,0,<>"
                        Case 10 : wカードデーター = "●ユーザー１型<>ユーザー１型<>1<>12<>0,117,247,0,919,0,919,660,1000,660,997,1000,0,1000,3,660,103,660,103,355,0,359,0,117,<>"
                        Case 11 : wカードデーター = "●ユーザー２型<>ユーザー２型<>1<>13<>0,129,194,0,860,0,1000,102,1000,517,871,694,1000,699,997,1000,5,1000,8,578,140,420,8,417,0,129,<>"
                        Case 12 : wカードデーター = "●ユーザー３型<>ユーザー３型<>1<>16<>0,102,215,0,831,0,1000,102,1000,422,895,483,1000,552,1000,877,831,997,215,1000,3,877,3,634,118,634,118,355,3,355,0,102,<>"
                        Case 13 : wカードデーター = "●ユーザー４型<>ユーザー４型<>1<>12<>236,0,896,0,896,483,997,485,1000,882,896,882,896,1000,470,1000,472,882,0,882,0,449,236,0,<>"
                        Case 14 : wカードデーター = "●ユーザー５型<>ユーザー５型<>1<>14<>117,0,989,0,989,342,883,342,1000,568,997,825,806,1000,177,998,0,821,6,566,154,524,154,380,0,373,117,0,<>"
                        Case 15 : wカードデーター = "●ユーザー６型<>ユーザー６型<>1<>13<>191,0,814,0,997,105,997,352,884,352,884,484,1000,597,1000,856,881,1000,172,1000,0,856,0,105,191,0,<>"
                        Case 16 : wカードデーター = "●ユーザー７型<>ユーザー７型<>1<>8<>5,0,997,0,1000,334,818,1000,3,1000,130,463,0,461,5,0,<>"
                    End Select
                    aaカード型データー読み書き(1004, wカードデーター, w)
                    With mカード型データー基本設定(w)
                        wUB = UBound(.potsUSER)
                        ReDim .potsDEF(wUB)
                        For i = 0 To wUB
                            .potsDEF(i).X = .potsUSER(i).X
                            .potsDEF(i).Y = .potsUSER(i).Y
                        Next
                        ReDim .potsUSER(0)
                    End With
                Next

            Case 1004
                ' idx below 9 is read as a one-based user index (1 → slot 9, 8 → slot 16), so idx
                ' 0 gives slot 8 and is rejected; 9–16 are taken as slot numbers directly.
                If idx < 9 Then
                    wカード番号 = 8 + idx
                Else
                    wカード番号 = idx
                End If
                If wカード番号 < 9 Or wカード番号 > 16 Then Return False

                ' Fields are read from index 1: default title, current title, ratio, then
                ' coordinates in field 5; field 4's point count is not read, the point count comes
                ' from the number of values, and a record that does not split into 5 leaves the
                ' slot unchanged yet still returns True.
                If 五basCOMgame.Ⅹ文をカットして配列にする(rwカードデーター, "<>", ary, False) = 5 Then
                    With mカード型データー基本設定(wカード番号)
                        .メニュータイトルDEF = ary(1)
                        .メニュータイトル = ary(2)
                        .基準比率 = Val(ary(3))
                        ReDim .potsUSER(0)
                        要素数 = 五basCOMgame.Ⅹ文をカットして配列にする(ary(5), ",", aryXY, False)
                        If 要素数 > 1 Then
                            ' Values pair up as X,Y from index 1: 18 values give 9 points, 座標IDX
                            ' ends at 8 and the array is trimmed to 0..8; with fewer than two
                            ' values potsUSER stays one element.
                            ReDim .potsUSER(要素数 \ 2)
                            座標IDX = -1
                            For i = 1 To 要素数 Step 2
                                座標IDX += 1
                                .potsUSER(座標IDX).X = CInt(Val(aryXY(i)))
                                .potsUSER(座標IDX).Y = CInt(Val(aryXY(i + 1)))
                            Next
                            ReDim Preserve .potsUSER(座標IDX)
                        End If
                        wタイトル = CStr(IIf(UBound(.potsUSER) > 1, .メニュータイトル, .メニュータイトルDEF))
                    End With
                End If

            Case 1005
                rwカードデーター = ""
                ' Unlike op 1004, idx here is always one-based: 1–8 map to slots 9–16.
                wカード番号 = 8 + idx
                If wカード番号 < 9 Or wカード番号 > 16 Then Return False

                With mカード型データー基本設定(wカード番号)
                    ' Output mirrors what op 1004 reads (default title, title, ratio, UBound+1 as
                    ' point count, "x,y," pairs, closing "<>"), so a written record can be fed
                    ' back in.
                    rwカードデーター = .メニュータイトルDEF & "<>" & .メニュータイトル & "<>" & CStr(.基準比率) & "<>" & CStr(UBound(.potsUSER) + 1) & "<>"
                    For i = 0 To UBound(.potsUSER)
                        rwカードデーター = rwカードデーター & CStr(.potsUSER(i).X) & "," & CStr(.potsUSER(i).Y) & ","
                    Next
                    rwカードデーター = rwカードデーター & "<>"
                End With

        End Select

        Return True

    End Function


    Private Function zz移動描画のサイズを設定してBMPとRGNデーターを作る(ByVal HDCTMP As Integer, ByRef SD As 円弧移動ウロウロ, ByRef r最初のデーター作成 As Boolean, _
            ByRef r全画幅 As Integer, ByRef r全画高 As Integer, ByRef rw現在のカード型 As Integer, ByRef r文字描画のRECT As RECT
      ) As Boolean

        'カード本体ののサイズ幅高は一定比率で小さくしないと、他のカードとの兼ね合いから
        'すぐにズームの数値が最大5になってしまう
        If mmゲームを停止する Then Return True
        Dim WD2 As Integer, HT2 As Integer

        Dim rR As Single, UX2 As Integer, UY2 As Integer

        ' Base size is 7% of the screen per unit of card size: width 1000 with size 3 gives rR
        ' 0.21 and UX2 210.
        rR = 0.07 * pゲームカードのサイズ
        UX2 = CInt(r全画幅 * rR) '全部がカード描画エリア
        UY2 = CInt(r全画高 * rR)

        ' A zero multiplier marks a fresh SD, so a random factor of 0.6 up to 1.3 is drawn once
        ' into 設定済み; afterwards 大中小倍数 is either that factor or 1, never 0, so the card keeps its
        ' size across rebuilds.
        If SD.大中小倍数 = 0 Then
            SD.大中小倍数設定済み = 0.6 + (Rnd() * 0.7)
        End If

        If pゲームカードのサイズ大中小BOOL Then
            SD.大中小倍数 = SD.大中小倍数設定済み
        Else
            SD.大中小倍数 = 1
        End If

        UX2 = CInt(UX2 * SD.大中小倍数)
        UY2 = CInt(UY2 * SD.大中小倍数)

        '枚数を配慮
        Const 最小枚数だんだんカードを小さくするカブる% = 7

        If p残り枚数でカードサイズ変更BOOL Then
            Dim w As Single = Math.Max(cUser1形, aa残りカード枚数())
            ' 7 / sqrt(w^0.75) equals 7 / w^0.375: 16 cards give about 2.47 and 100 cards about
            ' 1.25, so fewer cards draw larger; the remaining count is raised to at least cUser1形.
            rR = 最小枚数だんだんカードを小さくするカブる% / Math.Sqrt(Math.Pow(w, 3 / 4))
        Else
            rR = 最小枚数だんだんカードを小さくするカブる% / Math.Sqrt(Math.Pow(mmカード枚数, 3 / 4))
        End If
        UX2 = CInt(UX2 * rR)
        UY2 = CInt(UY2 * rR)


        ' Each side is capped at a fifth of the screen: continuing the example, 210 × 2.47 ≈ 519
        ' becomes 200 on a 1000-wide screen.
        UX2 = Math.Min(UX2, r全画幅 \ 5)
        UY2 = Math.Min(UY2, r全画高 \ 5)
        ' UX3/UY3 keep these capped sizes apart from UX2/UY2, which are passed by reference to the
        ' region routine.
        Dim UX3 As Integer = UX2, UY3 As Integer = UY2

        ' A new card type is taken only on the first build or when 再作成 is 4 or 8; otherwise SD
        ' keeps its type.
        If r最初のデーター作成 = True Or SD.再作成 = 4 Or SD.再作成 = 8 Then rw現在のカード型 = pゲームカード型使用中の現在のIDX_NextSet() : SD.カード型 = rw現在のカード型

        ' -1 means no background yet: a random colour is brightened, spread into a six-step
        ' gradation, and its last entry is used.
        If SD.背景色 = -1 Then
            Dim ワ(5) As Integer
            Dim w色 As Integer
            Dim w明るい色 As Integer
            w色 = 五basCOMgame.Ⅹ色RndColor(1)
            w明るい色 = 五basCOMgame.ⅩHalfColor明るい(w色, 0.7)
            五basCOMgame.Ⅹ色GradationColors5(w明るい色, ワ, 6)
            SD.背景色 = ワ(5)

        End If

        If r最初のデーター作成 Then SD.当り済み = False

        ' Old handles are released and zeroed before rebuilding so the previous bitmap and regions
        ' are not left behind.
        If SD.bmp Then DeleteObject(SD.bmp)
        If SD.RGN本体 Then DeleteObject(SD.RGN本体)
        If SD.RGN描画 Then DeleteObject(SD.RGN描画)
        If SD.RGN外枠 Then DeleteObject(SD.RGN外枠)


        SD.bmp = 0 : SD.RGN本体 = 0 : SD.RGN描画 = 0 : SD.RGN外枠 = 0

        ' The card is made square by averaging width and height.
        UX2 = (UX2 + UY2) \ 2 : UY2 = UX2
        gggbol = aaゲームカード型リージョンを作る(False, SD.カード型, UX2, UY2, SD.RGN本体, SD.RGN外枠, SD.カード型倍数, SD.枠幅実寸, WD2, HT2)

        '移動描画で使用する、外枠と内側の描画の為のリージョンを用意する
        SD.RGN描画 = CreateRectRgn(0, 0, 1, 1)
        ' Mode 5 is RGN_COPY, so the drawing region becomes a separate copy of the body region;
        ' CreateRectRgn is needed first because CombineRgn writes into an existing region.
        gggint = CombineRgn(SD.RGN描画, SD.RGN本体, SD.RGN本体, 5)

        UX3 = (UX3 + UY3) \ 2 : UY3 = UX3
        gggbol = zzmm移動描画用のBMPを描画(SD, r文字描画のRECT, HDCTMP, UX2, UY2, UX3, UY3)

        '簡単ズームbmp 作成----------------------------------------------------------------------------------------
        '自分がオリジナックの状態で作成　（全幅高）---------------	
        Dim zw As Integer, zwY As Integer, zwX As Integer, zwZOOM As Single
        Dim zRatio As Single

        If SD.ズーム倍数MAX = 0 Then
            ' Only the first build picks a table of roughly 90–390 steps, sizes the arrays to
            ' MAX+1 and picks a random start of at least 1; later rebuilds keep length and
            ' position but recompute the entries.
            zw = CInt(300 * (0.3 + Rnd()))         '図形離しての動作回数を決めるｆｏｒの重さを軽くするため

            SD.ズーム倍数MAX = zw
            ReDim SD.ズーム倍数bmpWD(zw)
            ReDim SD.ズーム倍数bmpHT(zw)
            ReDim SD.ズーム倍数offsetX(zw)
            ReDim SD.ズーム倍数offSetY(zw)
            ReDim SD.ズーム倍数(zw)
            SD.ズーム倍数IDX = Math.Max(1, zw * Rnd())

        End If

        zw = SD.ズーム倍数MAX
        ' 6.28 approximates one full sine period spread over the table.
        zRatio = 6.28 / zw

        For zw = 1 To SD.ズーム倍数MAX
            ' Zoom runs from 1/3 to 1: about a quarter of the way in sin is near 1 and zoom 1,
            ' about three quarters in it is 1/3, so ズームbmpWD 300 becomes 100 and the offset is
            ' half its difference from bmpWD, centring it.
            zwZOOM = (2 + Math.Sin(zRatio * zw)) / 3 'ズーム=2+Math.Sin(C)*(Δ/2)
            zwX = CInt(SD.ズームbmpWD * zwZOOM) '縮小
            zwY = CInt(SD.ズームbmpHT * zwZOOM) '縮小

            SD.ズーム倍数bmpWD(zw) = zwX '縮小補正
            SD.ズーム倍数bmpHT(zw) = zwY '縮小
            SD.ズーム倍数offsetX(zw) = CInt((SD.bmpWD - zwX) \ 2) '縮小補正
            SD.ズーム倍数offSetY(zw) = CInt((SD.bmpHT - zwY) \ 2) '縮小
            SD.ズーム倍数(zw) = zwZOOM
        Next

        ' The movement path is cleared and its index reset for the rebuilt card.
        ReDim SD.移動ARY(0)
        SD.移動IDX = 0

    End Function

#End Region


End Class
