' Manages user-defined card types, kept in the index range enumユーザー作成開始位置 to enumユーザー作成終端位置 of the
' arrays mカード型データー基本設定 and mカード型データーユーザー. Two op-code dispatchers compare these entries, list them
' in a ListBox, copy between entries, build preview regions, or redraw during a game. The reset
' dispatcher forwards its write case to the second dispatcher. Region sizes always follow one
' rule: half the given average size, times the entry's horizontal or vertical multiple, times two.
' Results and created region handles go back through ByRef parameters.
Option Strict Off
Option Explicit On
Partial Public Class ClsPitapeta

#Region "取扱カード型定数"
    'ユニークで無意味な重複しない値

#End Region


#Region "ユーザーカード保存削除"
    'pitaPeta.BasM_Control
    Friend Function aaユーザーカードを標準に戻すコマンド(ByRef op As Integer, Optional ByRef rw使用カード群 As String = "", Optional ByRef DlgList As ListBox = Nothing, Optional ByRef ショーカード型 As Integer = 0, Optional ByRef ショーカードWDHT As Integer = 0, Optional ByRef ショー枠幅実寸 As Integer = 0, Optional ByRef ショーRgn画 As Integer = 0, Optional ByRef ショーRgn枠 As Integer = 0, Optional ByRef wショーカード幅 As Integer = 0, Optional ByRef wショーカード高 As Integer = 0, Optional ByRef wRgn画DefUser As Integer = 0, Optional ByRef wRgn枠DefUser As Integer = 0, Optional ByRef wショーカード幅DefUser As Integer = 0, Optional ByRef wショーカード高DefUser As Integer = 0) As Integer
        Select Case op
            'pitaPeta.BasM_Control
            Case ppCommand.p_ユーザーカードのリセットを行う
                ' Counts user-range entries whose user data no longer equals the base setting. The
                ' count is the return value, so 0 means nothing differs.
                Dim si As Integer = 0
                For i As Integer = enumユーザー作成開始位置 To enumユーザー作成終端位置
                    '具体的変更点 比較文の後半を既定ユーザーとした
                    If False = zzカード型データーは等しい(mカード型データーユーザー(i), mカード型データー基本設定(i)) Then
                        si += 1
                    End If
                Next i
                aaユーザーカードを標準に戻すコマンド = si

            Case ppCommand.p_ユーザーカードのリセットを行う_SysMsg
                With DlgList
                    .Items.Clear()
                    For i As Integer = enumユーザー作成開始位置 To enumユーザー作成終端位置
                        '具体的変更点 比較文の後半を既定ユーザーとした
                        If False = zzカード型データーは等しい(mカード型データーユーザー(i), mカード型データー基本設定(i)) Then
                            ' Each item shows the offset from the start of the user range, not the
                            ' absolute index. For example, a start of 20 and i of 23 gives "3 : "
                            ' plus the base title. DlgList must be supplied for this case.
                            .Items.Add(CStr(i - enumユーザー作成開始位置) & " : " & mカード型データー基本設定(i).メニュータイトル)
                        End If
                    Next i
                End With

            Case ppCommand.p_ユーザーカードのリセットを行う_SelWrite
                ' Forwards every ByRef argument with op 2022, so any values the called function
                ' writes reach this caller. This function's own return value stays 0.
                aaユーザーカード作成後にカードを上書き保存(2022, rw使用カード群, DlgList, ショーカード型, ショーカードWDHT, ショー枠幅実寸, ショーRgn画, ショーRgn枠, wショーカード幅, wショーカード高, wRgn画DefUser, wRgn枠DefUser, wショーカード幅DefUser, wショーカード高DefUser)

            Case ppCommand.p_カード型ユーザー型_Read
                For i As Integer = enumユーザー作成開始位置 To enumユーザー作成終端位置
                    ' An entry matches by absolute index or, when a title is given, by menu title.
                    ' Only the first match is used, and ショーカード型 is rewritten to that absolute
                    ' index.
                    If (i = ショーカード型) Or ((rw使用カード群 <> "") And (rw使用カード群 = mカード型データー基本設定(i).メニュータイトル)) Then
                        zzカード型タイプコピー(mカード型データー基本設定(i), mカード型データーユーザー(i))
                        ショーカード型 = i
                        Exit For
                    End If
                Next i

            Case ppCommand.p_カード型ユーザー型_GameView, ppCommand.p_カード型ユーザー型_ReadAndGameView
                '現在進行中のゲームでユーザーデフォルトは特殊条件を満たす必要がある
                If Not ppゲーム実行中 Then
                    ' -1 means no game is running or the card type is not in use. Otherwise the
                    ' function returns 0.
                    Return -1
                Else
                    ' For ReadAndGameView, the incoming ショーカード型 is treated as an offset into the
                    ' user range and shifted to an absolute index. GameView uses it as given.
                    If Not pゲームカード型_使用中です(ショーカード型 + If(op = ppCommand.p_カード型ユーザー型_ReadAndGameView, enumユーザー作成開始位置, 0)) Then
                        Return -1
                    Else
                        'ぷかぷか表示中に「ユーザーデフォルト」を選択する場合があり
                        'ショーカード型は有効であるが設定変更が必要な場合を含み再描画
                        aaカードの配置と再描画(3, enumカードの表示位置指定.在位置, False)

                    End If
                End If
        End Select

    End Function

    'pitaPeta.BasM_Control
    ''' <summary>
    '''ユーザーカード作成後にカードを上書き保存 　p_ユーザーカードのリセットを行う_SelWriteの特殊ケース
    ''' </summary>
    Friend Function aaユーザーカード作成後にカードを上書き保存(ByRef op As Integer, Optional ByRef rw使用カード群 As String = "", Optional ByRef DlgList As ListBox = Nothing, Optional ByRef ショーカード型 As Integer = -1, Optional ByRef ショーカードWDHT As Integer = 0, Optional ByRef ショー枠幅実寸 As Integer = 0, Optional ByRef ショーRgn画 As Integer = 0, Optional ByRef ショーRgn枠 As Integer = 0, Optional ByRef wショーカード幅 As Integer = 0, Optional ByRef wショーカード高 As Integer = 0, Optional ByRef wRgn画DefUser As Integer = 0, Optional ByRef wRgn枠DefUser As Integer = 0, Optional ByRef wショーカード幅DefUser As Integer = 0, Optional ByRef wショーカード高DefUser As Integer = 0) As Integer
        Dim rect_ As RECT
        Select Case op
            Case ppCommand.p_ユーザーデフォルト_カードリスト初回表示
                With DlgList
                    .Items.Clear()
                    For i As Integer = enumユーザー作成開始位置 To enumユーザー作成終端位置
                        .Items.Add(mカード型データー基本設定(i).メニュータイトル)
                    Next i
                End With

            Case ppCommand.p_ユーザーデフォルト_カード選択時表示, ppCommand.p_ユーザーデフォルト_のプレビュー
                For i As Integer = enumユーザー作成開始位置 To enumユーザー作成終端位置
                    With mカード型データー基本設定(i)
                        If (i = ショーカード型) Or ((rw使用カード群 <> "") And (rw使用カード群 = .メニュータイトル)) Then
                            ' Integer division halves the size before doubling, so an odd size
                            ' loses a pixel. For example, ショーカードWDHT 101 gives 50, and a
                            ' horizontal multiple of 3 then gives a width of 300.
                            Dim w端ピクセル As Integer = ショーカードWDHT \ 2

                            wショーカード幅 = w端ピクセル * .基準の倍数値横 * 2
                            wショーカード高 = w端ピクセル * .基準の倍数値縦 * 2

                            gggint = SetRect(rect_, 0, 0, wショーカード幅, wショーカード高)

                            ooピタペタカード.aaカード型リージョン作成(.ポリゴン, ショーRgn画, ショーRgn枠, i, rect_, ショー枠幅実寸, 0, 1, 2, 3, 4, 5, 6, 7, 8, 9, c星形, cアレイ形, cハート形, c四つ葉形, cおわん形, cアトム形, cさかな形, c蝶形, cシャトル形, 19, 1000, 1000)

                            ' Preview also builds the user entry's region into the DefUser
                            ' outputs, using that entry's own multiples but the same ショー枠幅実寸 frame
                            ' width.
                            If op = ppCommand.p_ユーザーデフォルト_のプレビュー Then
                                With mカード型データーユーザー(i)
                                    wショーカード幅DefUser = w端ピクセル * .基準の倍数値横 * 2
                                    wショーカード高DefUser = w端ピクセル * .基準の倍数値縦 * 2
                                    gggint = SetRect(rect_, 0, 0, wショーカード幅DefUser, wショーカード高DefUser)
                                    '④ユーザー作成カードのデフォルト設定を作る
                                    ooピタペタカード.aaカード型リージョン作成(mカード型データーユーザー(i).ポリゴン, wRgn画DefUser, wRgn枠DefUser, i, rect_, ショー枠幅実寸, 0, 1, 2, 3, 4, 5, 6, 7, 8, 9, c星形, cアレイ形, cハート形, c四つ葉形, cおわん形, cアトム形, cさかな形, c蝶形, cシャトル形, 19, 1000, 1000)
                                End With
                            End If

                            If op = ppCommand.p_ユーザーデフォルト_のプレビュー Then
                                ' Preview returns the user entry's title through rw使用カード群,
                                ' replacing the caller's search value.
                                rw使用カード群 = mカード型データーユーザー(i).メニュータイトル

                            End If

                            Exit For
                        End If
                    End With
                Next i

            Case ppCommand.p_ユーザーカードのリセットを行う_SelSetMsg3
                ' Here ショーカード型 is an offset rather than an absolute index. Only the upper bound of
                ' the user range is checked before copying between the base entry and mユーザー作成データー.
                Dim ii As Integer = enumユーザー作成開始位置 + ショーカード型
                If ii <= enumユーザー作成終端位置 Then
                    zzカード型タイプコピー(mカード型データー基本設定(ii), mユーザー作成データー)

                End If

            Case ppCommand.p_カード新マーク_ハートなど
        End Select
    End Function

#End Region

    'ClsPitapeta.BasM_Control
    Friend Function aaカード型リージョンを作る_UserCardMake(ByVal rRgn枠も必要 As Boolean, ByRef rカード型ユーザー型IDX As Integer, ByRef r画幅高平均 As Integer, ByRef r枠幅実寸 As Integer, ByRef wRgn画 As Integer, ByRef wRgn枠 As Integer, ByRef w画幅 As Integer, ByRef w画高 As Integer) As Boolean
        ' Converts the user-range offset to an absolute index. The builder's Boolean result is
        ' stored in gggbol and not returned, so this function returns True in every case.
        gggbol = aaカード型リージョンを作る(enumユーザー作成開始位置 + rカード型ユーザー型IDX, r画幅高平均, r枠幅実寸, wRgn画, wRgn枠, w画幅, w画高)
        If Not rRgn枠も必要 Then
            ' When no frame region is wanted, its GDI handle is released with DeleteObject and set
            ' to 0, so the caller never keeps a deleted handle.
            If wRgn枠 <> 0 Then DeleteObject(wRgn枠)
            wRgn枠 = 0
        End If
        Return True
    End Function

    'pitaPeta.BasM_Control
    Friend Function aaカード型リージョンを作る(ByRef rカード型IDX As Integer, ByRef r画幅高平均 As Integer, ByRef r枠幅実寸 As Integer, ByRef wRgn画 As Integer, ByRef wRgn枠 As Integer, ByRef w画幅 As Integer, ByRef w画高 As Integer) As Boolean
        '①宣言部

        If rカード型IDX < 0 Then rカード型IDX = 0
        ' A negative index has just been clamped to 0 before this lookup. Because the parameter is
        ' ByRef, the caller's variable is clamped too.
        With mカード型データー基本設定(rカード型IDX)
            Dim w端ピクセル As Integer = r画幅高平均 \ 2
            w画幅 = w端ピクセル * .基準の倍数値横 * 2
            w画高 = w端ピクセル * .基準の倍数値縦 * 2
            Dim rect_ As RECT
            gggint = SetRect(rect_, 0, 0, w画幅, w画高)
            ' Returns the region builder's result. Width and height are still reported through w画幅
            ' and w画高 whatever that result is.
            Return ooピタペタカード.aaカード型リージョン作成(.ポリゴン, wRgn画, wRgn枠, rカード型IDX, rect_, r枠幅実寸, 0, 1, 2, 3, 4, 5, 6, 7, 8, 9, c星形, cアレイ形, cハート形, c四つ葉形, cおわん形, cアトム形, cさかな形, c蝶形, cシャトル形, 19, 1000, 1000)
        End With

    End Function
End Class
