' Connects a modeless settings dialog for the swaying background image to settings held by this
' class and by ooユラユラ, and reacts to application events while a game runs. The dialog is created
' on demand, and its reference is cleared through a second operation code. The dialog then raises
' events asking this class to fill its list boxes, restore stored values or record a changed
' selection. Each of those handlers writes settings and then recomputes whether the reset button
' is enabled. Other handlers rerun the card move routine or set a re-create mode when card
' settings change during play, and supply or store the rectangles used for the swaying copy.
Imports Urouro.五basCOMgame

Partial Public Class 五clsUrouroPoipoiZoom

#Region "ウロウロ  <コマの初期化>"
#End Region

#Region "ウロウロ  <＜イベントハンドラー>"

#End Region

#Region "表示終了"
#End Region

#Region "ゲーム A[._.]A 背景画像ユラユラ関係"
    ''' <summary>
    ''' Op 1 opens the dialog and op 2 drops the field's reference; any other value does nothing.
    ''' When the application is ending, op 1 returns without creating anything. A new dialog is
    ''' built only when GMCOM_ダイアログモードレス表示チェック returns 1 for the current reference, so other results
    ''' leave the existing dialog alone. Errors are shown in a message box and not passed to the
    ''' caller.
    ''' </summary>
    Friend Sub aa背景画像ユラユラ設定Dlg_Load_1_Disposed_2(ByVal op As Integer, ByVal rOwner As Form)
        Try
            Select Case op
                Case 1
                    If gmアプリ終了する Then
                        Exit Sub
                    End If
                    ' Show(rOwner) makes the dialog an owned, modeless form, so it stays above its
                    ' owner and the owner's code keeps running.
                    If 1 = GMCOM_ダイアログモードレス表示チェック(背景画像ユラユラ設定Dlg) Then
                        背景画像ユラユラ設定Dlg = New frmDlg背景画像ユラユラ
                        背景画像ユラユラ設定Dlg.Owner = rOwner
                        背景画像ユラユラ設定Dlg.Show(rOwner)
                    End If
                Case 2
                    背景画像ユラユラ設定Dlg = Nothing
            End Select
        Catch
            ' With no argument, ErrorToString returns the message of the error that was just
            ' caught.
            MsgBox(ErrorToString)
        End Try
    End Sub


#End Region

#Region "  [ 背景画像ユラユラ"
    ''' <summary>
    ''' Op code 0 fills all eight list boxes, and 1 to 8 fills just one. This numbering differs from
    ''' the selection-change handler: here 3 fills wlst背景画像を表示 and 4 fills move mode, while in that
    ''' handler 3 updates move mode and 8 updates the display setting.
    ''' </summary>
    Private Sub 背景画像ユラユラ設定Dlg_aaaコントロールの初期化をしてください(ByRef wIsOK As Boolean,
              ByRef wMe_gmDlgID As Integer,
              ByVal OpCode_All_0__or__SelectOnly_1_to_8 As Integer,
              ByRef wlst背景画像の切り替え As ListBox,
              ByRef wlst背景画像の明るさ As ListBox,
              ByRef wlst移動モード As ListBox,
              ByRef wlstズーム比率 As ListBox,
              ByRef wlst移動比率 As ListBox,
              ByRef wlst変化スピード As ListBox,
              ByRef wlst変化スピード倍数 As ListBox,
              ByRef wlst背景画像を表示 As ListBox,
              ByRef wbtn規定値に戻す As Button) Handles 背景画像ユラユラ設定Dlg.aaaコントロールの初期化をしてください
        If gmアプリ終了する Then Exit Sub
        wIsOK = True
        ' The dialog gets its ID back through this ByRef argument.
        wMe_gmDlgID = 5584
        If OpCode_All_0__or__SelectOnly_1_to_8 = 0 Or OpCode_All_0__or__SelectOnly_1_to_8 = 1 Then gggint = pゲーム背景画像の切り替え時間間隔_ListBox初期化(wlst背景画像の切り替え)
        If OpCode_All_0__or__SelectOnly_1_to_8 = 0 Or OpCode_All_0__or__SelectOnly_1_to_8 = 2 Then gggint = pゲーム背景画像の明るさ_ListBox初期化(wlst背景画像の明るさ)
        If OpCode_All_0__or__SelectOnly_1_to_8 = 0 Or OpCode_All_0__or__SelectOnly_1_to_8 = 3 Then gggint = pゲーム背景画像を表示_ListBox初期化(wlst背景画像を表示)
        With ooユラユラ
            If OpCode_All_0__or__SelectOnly_1_to_8 = 0 Or OpCode_All_0__or__SelectOnly_1_to_8 = 4 Then gggint = .p画像の移動モード_ListBox初期化(wlst移動モード)
            If OpCode_All_0__or__SelectOnly_1_to_8 = 0 Or OpCode_All_0__or__SelectOnly_1_to_8 = 5 Then gggint = .p画像のズーム比率_ListBox初期化(wlstズーム比率)
            If OpCode_All_0__or__SelectOnly_1_to_8 = 0 Or OpCode_All_0__or__SelectOnly_1_to_8 = 6 Then gggint = .p画像の移動比率_ListBox初期化(wlst移動比率)
            If OpCode_All_0__or__SelectOnly_1_to_8 = 0 Or OpCode_All_0__or__SelectOnly_1_to_8 = 7 Then gggint = .p画像の変化スピード_ListBox初期化(wlst変化スピード)
            If OpCode_All_0__or__SelectOnly_1_to_8 = 0 Or OpCode_All_0__or__SelectOnly_1_to_8 = 8 Then gggint = .p画像の変化スピード特別倍数_ListBox初期化(wlst変化スピード倍数)
        End With
        ' Runs last, so the button state matches the lists after they are filled.
        zz背景画像ユラユラ設定Dlg_Enabled_Set(wbtn規定値に戻す)
    End Sub
    ''' <summary>
    ''' Each setting is stored first and its list index is read afterwards, because the ListIndex
    ''' properties are derived from the stored value. Most values come from an _RW call with 17305.
    ''' Brightness and display use their DEF constants.
    ''' </summary>
    Private Sub 背景画像ユラユラ設定Dlg_aaaコントロールに規定値を設定してください(ByRef wIsOK As Boolean,
              ByRef wMe_gmDlgID As Integer,
              ByRef wlst背景画像の切り替え As ListBox,
              ByRef wlst背景画像の明るさ As ListBox,
              ByRef wlst移動モード As ListBox,
              ByRef wlstズーム比率 As ListBox,
              ByRef wlst移動比率 As ListBox,
              ByRef wlst変化スピード As ListBox,
              ByRef wlst変化スピード倍数 As ListBox,
              ByRef wlst背景画像を表示 As ListBox,
              ByRef wbtn規定値に戻す As Button) Handles 背景画像ユラユラ設定Dlg.aaaコントロールに規定値を設定してください
        If gmアプリ終了する Then Exit Sub
        wIsOK = True
        ' Val turns the value returned by the read into a number before it is stored.
        pゲーム背景画像の切り替え時間間隔 = Val(pゲーム背景画像の切り替え時間間隔_RW(17305, "", Nothing))
        wlst背景画像の切り替え.SelectedIndex = pゲーム背景画像の切り替え時間間隔ListIndex
        '
        pゲーム背景画像の明るさ = pゲーム背景画像の明るさDEF
        wlst背景画像の明るさ.SelectedIndex = pゲーム背景画像の明るさListIndex_0_5
        '
        pゲーム背景画像を表示 = pゲーム背景画像を表示DEF
        ' The display setting's value is used directly as the list position, so its values must
        ' match the list's item positions.
        wlst背景画像を表示.SelectedIndex = pゲーム背景画像を表示
        '
        With ooユラユラ
            .p画像の移動モード = .p画像の移動モード_RW(17305, "", Nothing)
            wlst移動モード.SelectedIndex = .p画像の移動モード_ListIndex_0_2
            .p画像のズーム比率 = .p画像のズーム比率_RW(17305, "", Nothing)
            wlstズーム比率.SelectedIndex = .p画像のズーム比率_ListIndex_0_5
            .p画像の移動比率 = .p画像の移動比率_RW(17305, "", Nothing)
            wlst移動比率.SelectedIndex = .p画像の移動比率_ListIndex_0_5
            .p画像の変化スピード = .p画像の変化スピード_RW(17305, "", Nothing)
            wlst変化スピード.SelectedIndex = .p画像の変化スピード_ListIndex_0_4
            .p画像の変化スピード特別倍数 = .p画像の変化スピード特別倍数_RW(17305, "", Nothing)
            ' As with the display setting, the multiplier value itself is the list position.
            wlst変化スピード倍数.SelectedIndex = .p画像の変化スピード特別倍数
        End With
        zz背景画像ユラユラ設定Dlg_Enabled_Set(wbtn規定値に戻す)
    End Sub

    ''' <summary>
    ''' Copies the changed list's SelectedIndex into one setting. An op code outside 1 to 8 changes
    ''' nothing, but the button is still recomputed and wIsOK is still set. A list with no selection
    ''' passes -1 through unchanged.
    ''' </summary>
    Private Sub 背景画像ユラユラ設定Dlg_aaaコントロールの選択状態が変更されました(ByRef wIsOK As Boolean,
                ByVal OpCode_1_to_8 As Integer,
                ByRef r1_lst背景画像の切り替え As ListBox,
                ByRef r2_lst背景画像の明るさ As ListBox,
                ByRef r3_lst移動モード As ListBox,
                ByRef r4_lstズーム比率 As ListBox,
                ByRef r5_lst移動比率 As ListBox,
                ByRef r6_lst変化スピード As ListBox,
                ByRef r7_lst変化スピード倍数 As ListBox,
                ByRef r8_lst背景画像を表示 As ListBox,
                ByRef wbtn規定値に戻す As Button) Handles 背景画像ユラユラ設定Dlg.aaaコントロールの選択状態が変更されました
        ' Cases 7 and 8 store the index itself, and the other cases go through ListIndex
        ' properties.
        Select Case OpCode_1_to_8
            Case 1 : pゲーム背景画像の切り替え時間間隔ListIndex = r1_lst背景画像の切り替え.SelectedIndex
            Case 2 : pゲーム背景画像の明るさListIndex_0_5 = r2_lst背景画像の明るさ.SelectedIndex
            Case 3 : ooユラユラ.p画像の移動モード_ListIndex_0_2 = r3_lst移動モード.SelectedIndex
            Case 4 : ooユラユラ.p画像のズーム比率_ListIndex_0_5 = r4_lstズーム比率.SelectedIndex
            Case 5 : ooユラユラ.p画像の移動比率_ListIndex_0_5 = r5_lst移動比率.SelectedIndex
            Case 6 : ooユラユラ.p画像の変化スピード_ListIndex_0_4 = r6_lst変化スピード.SelectedIndex
            Case 7 : ooユラユラ.p画像の変化スピード特別倍数 = r7_lst変化スピード倍数.SelectedIndex
            Case 8 : pゲーム背景画像を表示 = r8_lst背景画像を表示.SelectedIndex
        End Select

        zz背景画像ユラユラ設定Dlg_Enabled_Set(wbtn規定値に戻す)
        wIsOK = True
    End Sub
    ''' <summary>
    ''' The button is enabled when any of the eight settings reads differently with 17310 than with
    ''' 17305. For example, if all eight pairs match, the And chain is True and Not turns it False,
    ''' so the button is disabled. One differing pair enables it. VB's And does not short-circuit,
    ''' so all sixteen reads run on every call.
    ''' </summary>
    Private Sub zz背景画像ユラユラ設定Dlg_Enabled_Set(ByRef wbtn規定値に戻す As Button)
        With ooユラユラ
            wbtn規定値に戻す.Enabled = Not (pゲーム背景画像の切り替え時間間隔_RW(17305, "", Nothing) = pゲーム背景画像の切り替え時間間隔_RW(17310, "", Nothing) _
                                    And pゲーム背景画像の明るさ_RW(17305, "", Nothing) = pゲーム背景画像の明るさ_RW(17310, "", Nothing) _
                                    And pゲーム背景画像を表示_RW(17305, "", Nothing) = pゲーム背景画像を表示_RW(17310, "", Nothing) _
                                    And .p画像の移動モード_RW(17305, "", Nothing) = .p画像の移動モード_RW(17310, "", Nothing) _
                                    And .p画像のズーム比率_RW(17305, "", Nothing) = .p画像のズーム比率_RW(17310, "", Nothing) _
                                    And .p画像の移動比率_RW(17305, "", Nothing) = .p画像の移動比率_RW(17310, "", Nothing) _
                                    And .p画像の変化スピード_RW(17305, "", Nothing) = .p画像の変化スピード_RW(17310, "", Nothing) _
                                    And .p画像の変化スピード特別倍数_RW(17305, "", Nothing) = .p画像の変化スピード特別倍数_RW(17310, "", Nothing))
        End With
    End Sub
#End Region

#Region "  <＜イベントハンドラー"
    ''' <summary>
    ''' Card changes take effect only during a game: this handler and the next three make the same
    ''' call to zz当りカードの移動操作 with 2000 and mmSD(0). Outside a game they do nothing.
    ''' </summary>
    Private Sub イベントgAppEventMaker_pカード型が変更されました(ByVal カード型 As Long) Handles イベントgAppEventMaker.pカード型が変更されました
        If ppゲーム実行中 Then
            gggint = zz当りカードの移動操作(2000, mmSD(0), 0, 0, 0, 0, 0)
        End If
    End Sub

    Private Sub イベントgAppEventMaker_pカード枚数が変更されました(ByVal カード枚数 As Long) Handles イベントgAppEventMaker.pカード枚数が変更されました
        If ppゲーム実行中 Then
            gggint = zz当りカードの移動操作(2000, mmSD(0), 0, 0, 0, 0, 0)
        End If
    End Sub

    Private Sub イベントgAppEventMaker_p基本モードが変更されました(ByVal 基本モード As Long) Handles イベントgAppEventMaker.p基本モードが変更されました
        If ppゲーム実行中 Then
            gggint = zz当りカードの移動操作(2000, mmSD(0), 0, 0, 0, 0, 0)
        End If
    End Sub

    Private Sub イベントgAppEventMaker_p基本モードのミックスモードが変更されました(ByVal r基本モードのミックスモード0XXXXXXX As String) Handles イベントgAppEventMaker.p基本モードのミックスモードが変更されました
        If ppゲーム実行中 Then
            gggint = zz当りカードの移動操作(2000, mmSD(0), 0, 0, 0, 0, 0)
        End If
    End Sub

    ''' <summary>
    ''' A design change sets a re-create mode and does not call the move routine directly.
    ''' </summary>
    Private Sub イベントgAppEventMaker_ユーザーカード型のデザインが変更されました() Handles イベントgAppEventMaker.ユーザーカード型のデザインが変更されました
        If ppゲーム実行中 Then
            aa再作成モードの設定(再作成_ユーザーカード型のデザインが変更)
        End If
    End Sub

    ''' <summary>
    ''' The source origin is 0,0, and source and destination both take the current image size, so
    ''' the copy is one to one. wDoLoopStop is only ever ORed, so a True set elsewhere is kept, and
    ''' True is added when no game is running.
    ''' </summary>
    Private Sub イベントgAppEventMaker_ユラユラサイズ再設定データー求む(ByRef wDoLoopStop As Boolean,
                ByRef w受け左 As Integer,
                ByRef w受け上 As Integer,
                ByRef w受け幅 As Integer,
                ByRef w受け高 As Integer,
                ByRef w送り幅 As Integer,
                ByRef w送り高 As Integer) Handles イベントgAppEventMaker.ユラユラサイズ再設定データー求む
        w受け左 = 0
        w受け上 = 0
        With mImgウロウロ現在のサイズ
            w受け幅 = .Width
            w受け高 = .Height
            w送り幅 = .Width
            w送り高 = .Height
        End With
        wDoLoopStop = wDoLoopStop Or Not ppゲーム実行中
    End Sub

    ''' <summary>
    ''' Stores the eight received coordinates unchanged in the mMvZm fields, without checking them.
    ''' </summary>
    Private Sub イベントgAppEventMaker_ユラユラ移動コピー用データーができました(ByRef r受け左 As Integer,
                ByRef r受け上 As Integer,
                ByRef r受け幅 As Integer,
                ByRef r受け高 As Integer,
                ByRef r送り左 As Integer,
                ByRef r送り上 As Integer,
                ByRef r送り幅 As Integer,
                ByRef r送り高 As Integer) Handles イベントgAppEventMaker.ユラユラ移動コピー用データーができました
        mMvZm受け左 = r受け左
        mMvZm受け上 = r受け上
        mMvZm受け幅 = r受け幅
        mMvZm受け高 = r受け高
        mMvZm送り左 = r送り左
        mMvZm送り上 = r送り上
        mMvZm送り幅 = r送り幅
        mMvZm送り高 = r送り高
    End Sub
#End Region

    ''' <summary>
    ''' POINTSINGLE 座標を表す
    ''' </summary>
    Private Structure POINTSINGLE
        Public X As Single
        Public Y As Single
    End Structure

    ''' <summary>
    ''' Keeps a default and a user copy side by side, both for the menu title and for the point
    ''' array.
    ''' </summary>
    Private Structure typeカード型
        Dim メニュータイトルDEF As String
        Dim メニュータイトル As String
        Dim 基準比率 As Single 'mXXX_SIZEの値
        Dim potsDEF As POINTAPI()
        Dim potsUSER As POINTAPI()
    End Structure

    ''' <summary>
    ''' Holds nine strings that mirror the text fields declared in 円弧移動ウロウロ.
    ''' </summary>
    Private Structure ソレコレData文字
        Dim ミックス As String
        Dim 文字がな As String
        Dim 文字カナ As String
        Dim 文字漢字 As String
        Dim 文字英字 As String
        Dim ナンバー As String
        Dim 記号 As String
        Dim アイコン As String
        Dim いろイロ As String
    End Structure

    ''' <summary>
    ''' The bitmap, region and brush fields are plain Integers. Copying this structure copies the
    ''' handle numbers, not the Windows objects they refer to.
    ''' </summary>
    Private Structure 円弧移動ウロウロ
        Dim 再作成 As Integer
        ''' <summary>カードが当たったらTrue</summary>
        Dim 当り済み As Boolean
        ''' <summary>カードの型</summary>
        Dim カード型 As Integer
        ''' <summary>カード型の比率基本設定</summary>
        Dim カード型倍数 As Single
        ''' <summary>大中小倍数</summary>
        Dim 大中小倍数 As Single
        ''' <summary>大中小倍数設定済み</summary>
        Dim 大中小倍数設定済み As Single
        Dim bmp As Integer
        ''' <summary>bmp幅</summary>
        Dim bmpWD As Integer
        ''' <summary>bmp高さ</summary>
        Dim bmpHT As Integer
        ''' <summary>WindowsObject(RGN)ハンドル</summary>
        Dim RGN本体 As Integer
        ''' <summary>WindowsObject(RGN)ハンドル</summary>
        Dim RGN描画 As Integer
        ''' <summary>WindowsObject(RGN)ハンドル</summary>
        Dim RGN外枠 As Integer
        Dim ズーム倍数MAX As Integer
        Dim ズーム倍数IDX As Integer 'ズームレベル
        ''' <summary>
        ''' Arrays declared without a size in a structure stay Nothing until they are ReDim'd, so
        ''' these must be sized before anything indexes them.
        ''' </summary>
        Dim ズーム倍数bmpWD() As Integer
        Dim ズーム倍数bmpHT() As Integer
        Dim ズーム倍数offsetX() As Integer
        Dim ズーム倍数offSetY() As Integer
        Dim ズームbmp As Integer
        Dim ズームbmpWD As Integer
        Dim ズームbmpHT As Integer
        Dim ズーム倍数() As Single 'ズーム倍数(IDX)
        '
        ''' <summary>背景色</summary>
        Dim 背景色 As Integer
        ''' <summary>文字色</summary>
        Dim 文字色 As Integer
        ''' <summary>ブラシハンドル</summary>
        Dim Brsh枠 As Integer
        Dim 枠幅実寸 As Integer
        '
        Dim ミックス As String
        Dim 文字がな As String
        Dim 文字カナ As String
        Dim 文字漢字 As String
        Dim 文字英字 As String
        Dim ナンバー As String
        Dim 記号 As String
        Dim アイコン As String
        Dim いろイロ As String
        '
        Dim 移動IDX As Integer
        ''' <summary>
        ''' The same applies to 移動ARY and 移動ズーム: each needs a ReDim before 移動IDX or any other index
        ''' is used on it.
        ''' </summary>
        Dim 移動ARY() As POINTAPI
        Dim 移動ズーム() As Single
        '
        ''' <summary>移動円カラー</summary>
        Dim 移動円カラー As Integer
        Dim 移動bmp As Integer
        Dim 移動bmpWD As Integer
        Dim 移動bmpHT As Integer
        ''' <summary>WindowsObject(RGN)ハンドル</summary>
        Dim 移動RGN描画 As Integer
        ''' <summary>WindowsObject(RGN)ハンドル</summary>
        Dim 移動RGN外枠 As Integer
        ''' <summary>移動消えるカードの背景サイズ</summary>
        Dim 移動消えるカードの背景サイズ As Single
        ''' <summary>移動消えるカードの背景タイプ</summary>
        Dim 移動消えるカードの背景タイプ As Integer
    End Structure

End Class
