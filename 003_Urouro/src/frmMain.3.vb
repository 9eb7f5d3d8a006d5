' Runs the main form's auto-play speed panel, lets the user drag the current-card picture box,
' refreshes the card-count and elapsed-time display, and loads, edits and saves the icon-list
' image. It also builds the menu item arrays for settings and reads and writes those settings as
' INI lines, passing card-shape and user-card work on to ooウロウロ. Several steps share form state:
' the drag anchor mMsDnX/mMsDnY, the icon image mICONImage with its GDI handle mmpctICON_GDIBMP,
' and static locals that persist between calls. Dragging depends on the MouseDown, MouseMove,
' MouseUp order. The icon image relies on op 1 at form load and op 4 at teardown.
Imports VB = Microsoft.VisualBasic
Imports Urouro.AppBas
Imports Urouro.五clsUrouroPoipoiZoom
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The op code chooses the action. The static jv is an index into the interval table and is
    ''' kept between calls, so speed changes accumulate across button presses. Always returns True.
    ''' </summary>
    Private Function zzオートモードOp(ByVal op As Int32) As Boolean
        '自動進行モードパネルコントロール
        '0==自動モードパネル表示
        '1==スピードアップ＿ボタン
        '2==スピードダウン＿ボタン
        '3==おまかせ＿ボタン  スピードの初期化
        '-1==初期化/モード終了
        '9==自動モードパネル非表示 モード終了ではない
        Static jt() As Integer = {400, 600, 900, 1400, 2000, 3000, 4500, 6000}
        Static jv As Integer

        With timオートモード
            Dim ii As Integer
            ii = .Interval

            Select Case op

                Case 0
                    pnlオートモード.Visible = True
                    timオートモード.Enabled = True
                    ' Op 0 shows the panel and starts the timer, then runs the same おまかせ handler
                    ' that op 3 runs.
                    mnuvvvおまかせ_Click(Nothing, Nothing)

                Case 1 '速く
                    ' Op 1 moves jv one step up toward index 7, a longer interval. Op 2 moves it
                    ' one step down toward 0, a shorter one. Neither can leave the table's range.
                    If jv < 7 Then
                        jv = jv + 1
                    End If

                Case 2 '遅く
                    If jv > 0 Then
                        jv = jv - 1
                    End If

                Case 3
                    mnuvvvおまかせ_Click(Nothing, Nothing)

                ' Ops -1, 4 and 9 all hide the panel and stop the timer. Only -1 resets jv to 3
                ' and moves the panel back to x = 0 just below the main menu. Ops 4 and 9 keep the
                ' current jv.
                Case -1, 4, 9
                    pnlオートモード.Visible = False
                    timオートモード.Enabled = False
                    If op = -1 Then
                        jv = 3
                        pnlオートモード.SetBounds(0, MainMenu1.Height, 0, 0, BoundsSpecified.Location)
                    End If

            End Select
            ' Only ops 0, 1 and 2 write jv into the timer interval and the label. The early button
            ' is disabled at index 0 and the late button at index 7, which stops presses at either
            ' end of the table.
            Select Case op
                Case 0, 1, 2
                    .Interval = jt(jv)
                    lblオートモードTimeSpan.Text = Format(.Interval / 1000, "0.0") & " 秒"

                    btnオートモード早く.Enabled = jv > 0
                    btnオートモード遅く.Enabled = jv < 7
            End Select
        End With
        Dim b As Boolean
        ' The start and おまかせ menu items are shown only while a game is running and the auto panel
        ' is hidden.
        b = (ppゲーム実行中 And Not pnlオートモード.Visible)
        mnuwwwオートモード開始.Visible = b
        mnuvvvおまかせ.Visible = b

        Return True
    End Function

    Private Sub pct現在のカード_DoubleClick(
          ByVal sender As Object, _
          ByVal e As System.EventArgs) _
          Handles pct現在のカード.DoubleClick

        mnaaa探すカードを変更_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Records where the press landed, in the box's own client coordinates. MouseMove uses this
    ''' point as the drag anchor until MouseUp resets it.
    ''' </summary>
    Private Sub pct現在のカード_MouseDown(
          ByVal sender As Object, _
          ByVal e As System.Windows.Forms.MouseEventArgs) _
          Handles pct現在のカード.MouseDown
        Dim gpbMS As Short
        Dim gpKys As Short
        gpbMS = e.Button \ &H100000
        gpKys = ModifierKeys \ &H10000

        Dim gpX As Single
        Dim gpY As Single
        gpX = e.X
        gpY = e.Y

        mMsDnX = gpX
        mMsDnY = gpY

    End Sub

    Private Sub pct現在のカード_MouseMove(
          ByVal sender As Object, _
          ByVal e As System.Windows.Forms.MouseEventArgs) _
          Handles pct現在のカード.MouseMove
        Dim gpbMS As Short
        Dim gpKys As Short
        gpbMS = e.Button \ &H100000
        gpKys = ModifierKeys \ &H10000

        Dim gpX As Single
        Dim gpY As Single
        gpX = e.X
        gpY = e.Y
        ' Dragging happens only while both anchor values are positive. MouseUp sets them to -1, so
        ' moving the pointer without a press does nothing. A press exactly on the top or left edge
        ' (0) also starts no drag.
        If mMsDnX > 0 And mMsDnY > 0 Then
            With pct現在のカード
                ' e.X and e.Y are relative to the box, so the box is moved by how far the pointer
                ' has drifted from the anchor. For example, Left = 100, a press at x = 10 and a
                ' move to x = 25 give Left = 115, which keeps the pointer on the same spot of the
                ' card.
                .SetBounds(.Left + gpX - mMsDnX, .Top + gpY - mMsDnY, 0, 0, BoundsSpecified.Location)
            End With
        End If

    End Sub

    Private Sub pct現在のカード_MouseUp(
          ByVal sender As Object, _
          ByVal e As System.Windows.Forms.MouseEventArgs) _
          Handles pct現在のカード.MouseUp
        Dim gpbMS As Short
        Dim gpKys As Short
        gpbMS = e.Button \ &H100000
        gpKys = ModifierKeys \ &H10000

        Dim gpX As Single
        Dim gpY As Single
        gpX = e.X
        gpY = e.Y

        ' Clearing the anchor ends the drag. The stored position data is then read and applied, in
        ' that order, so the box's final place comes from those two calls rather than only from
        ' the drag.
        mMsDnX = -1
        mMsDnY = -1

        五basCOMgame.gggint = p現在のカードボックスの位置データーを読込()
        '設定によってカード位置の更新
        五basCOMgame.gggint = p現在のカードボックスの位置を設定()
    End Sub

    Private Sub timゲーム時間_Tick(
          ByVal sender As Object, _
          ByVal e As System.EventArgs) _
          Handles timゲーム時間.Tick
        ' Each tick redraws the counters in mode 1 (in progress), using the starting card count
        ' and the count still remaining.
        With gmアプリ固有クラス
            五basCOMgame.gggbol = ゲームデーター表示(1, .pカード枚数CURVAL, .pカード枚数_現在の残り枚数())
        End With
    End Sub

    ''' <summary>
    ''' Mode 1 only updates the counters. Every other mode also switches the result panel first: end
    ''' (2) passes 1, while start (0) and init (3) pass 2. The Boolean returned comes from the
    ''' shared display routine, which receives the timer and both labels.
    ''' </summary>
    Friend Function ゲームデーター表示(ByVal r開始_0_途中_1_終了_2_初期化_3 As Int32, _
                                    ByVal mスタートカード枚数 As Int32, _
                                   ByVal m現在の残りカード枚数 As Int32) As Boolean

        Dim b終了 As Boolean
        b終了 = (r開始_0_途中_1_終了_2_初期化_3 = 2)
        If r開始_0_途中_1_終了_2_初期化_3 <> 1 Then
            五basCOMgame.gggbol = GMCOM_ゲーム結果パネル表示_切替(CInt(IIf(b終了, 1, 2)))
        End If
        Return 五basCOMgame.Ⅹゲーム枚数_経過時間_表示処理(r開始_0_途中_1_終了_2_初期化_3, timゲーム時間, _
                           mスタートカード枚数, m現在の残りカード枚数, _
                           mnttt時間枚数, lblMaisuu, lblTime)


    End Function

    ''' <summary>
    ''' Clicking the result panel or any of its three labels requests panel state 2, the same state
    ''' used at game start and init.
    ''' </summary>
    Private Sub pnlゲーム結果_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
     Handles pnlゲーム結果.Click, lblHed.Click, lblTime.Click, lblMaisuu.Click
        五basCOMgame.gggbol = GMCOM_ゲーム結果パネル表示_切替(2)
    End Sub

    ''' <summary>
    ''' Acts only in the game-clear state. It hides the main picture and sets the form colour from
    ''' the background colour setting. Invalidate followed by Refresh makes the repaint happen at
    ''' once instead of waiting for the message loop. No Return is reached, so the result is False.
    ''' </summary>
    Friend Function frmMain_Refresh_BackColor() As Boolean

        If ppゲームクリア状態 Then
            If pctメイン.Visible = True Then
                pctメイン.Visible = False
            End If
            Me.BackColor = ⅩColor構造体_from_色値(p配色データー背景色)
            Me.Invalidate()
            Me.Refresh()
        End If

    End Function


    ''' <summary>
    ''' Each overload reports True only when the value has changed, the command is 17320 (the code
    ''' the p基本モード setter sends), and the form is not loading. This keeps re-creation from being
    ''' triggered while settings are being loaded.
    ''' </summary>
    Friend Function aaCallCheck再作成モードの設定(ByRef 値 As Int32, ByRef old値 As Int32, ByRef プロパコマンド As Int32) As Boolean

        Return (old値 <> 値 And プロパコマンド = 17320 And mmLoading = False)

    End Function
    Friend Function aaCallCheck再作成モードの設定(ByRef 値 As Single, ByRef old値 As Single, ByRef プロパコマンド As Int32) As Boolean

        Return (old値 <> 値 And プロパコマンド = 17320 And mmLoading = False)

    End Function
    Friend Function aaCallCheck再作成モードの設定(ByRef 値 As String, ByRef old値 As String, ByRef プロパコマンド As Int32) As Boolean

        Return (old値 <> 値 And プロパコマンド = 17320 And mmLoading = False)

    End Function
    ''' <summary>
    ''' This string overload leaves out the command check, so any change outside loading counts.
    ''' </summary>
    Friend Function aaCallCheck再作成モードの設定(ByRef 値 As String, ByRef old値 As String) As Boolean

        Return (old値 <> 値 And mmLoading = False)

    End Function

    Friend Function aaもしゲーム停止状態なら_画面クリア() As Boolean


    End Function


    Friend Function aa再作成モードの設定(ByRef r再作成 As Int32) As Boolean
        Return gmアプリ固有クラス.aa再作成モードの設定(r再作成)
    End Function


    ''' <summary>
    ''' Dispatches on op. Ops 2000, 2002 and 2009 overwrite-save a user card, and ops 10020 to 10023
    ''' restore the standard size. Any other op matches no case and returns 0. Every argument is
    ''' passed ByRef, so values the helper writes back reach the caller's variables.
    ''' </summary>
    Friend Function aaDlgCardRgnMakeIO(ByRef op As Int32, _
                        Optional ByRef rw使用カード群 As String = "", _
                        Optional ByRef DlgList As ListBox = Nothing, _
                        Optional ByRef カード型 As Int32 = 0, _
                        Optional ByRef カードWDHT As Int32 = 0, _
                        Optional ByRef 枠幅実寸 As Int32 = 0, _
                        Optional ByRef Rgn画 As Int32 = 0, _
                        Optional ByRef Rgn枠 As Int32 = 0, _
                        Optional ByRef wカード幅 As Int32 = 0, _
                        Optional ByRef wカード高 As Int32 = 0, _
                        Optional ByRef wRgn画DefUser As Int32 = 0, _
                        Optional ByRef wRgn枠DefUser As Int32 = 0, _
                        Optional ByRef wカード幅DefUser As Int32 = 0, _
                        Optional ByRef wカード高DefUser As Int32 = 0 _
                       ) As Int32

        Select Case op

            Case 2000, 2002, 2009
                'ユーザーカード作成後にカードを上書き保存作成モード
                Return ooウロウロ.aaユーザーカード作成後にカードを上書き保存(op, rw使用カード群, DlgList, カード型, カードWDHT, _
                                          枠幅実寸, Rgn画, Rgn枠, wカード幅, wカード高, wRgn画DefUser, wRgn枠DefUser, wカード幅DefUser, wカード高DefUser)

            Case 10020, 10021, 10022, 10023
                'カードを標準サイズに戻す モード
                Return ooウロウロ.aaユーザーカードを標準に戻すコマンド(op, rw使用カード群, DlgList, カード型, カードWDHT, 枠幅実寸, Rgn画, Rgn枠, _
                                           wカード幅, wカード高, wRgn画DefUser, wRgn枠DefUser, wカード幅DefUser, wカード高DefUser)

        End Select


    End Function


    Friend Function aaDlgCardRgnMakeIOEX(ByRef rOldカード型 As Int32, _
                              ByRef rメニュータイトル As String, _
                              ByRef rメニューに表示 As Boolean, _
                              ByRef r縦横比率 As Single, _
                              ByRef r基準の倍数値横 As Single, _
                              ByRef r基準の倍数値縦 As Single, _
                              ByRef rポリゴン要素数 As Int32, _
                              ByRef rポリゴン() As 五basCOMgame.POINTAPI, _
                              ByRef rUserCardMakeBoxスケール基数WD As Int32, _
                              ByRef rUserCardMakeBoxスケール基数HT As Int32) As Boolean

    ' Passes every ByRef argument, including the polygon point array, straight through, so the
    ' caller sees whatever the helper writes back.
    Return ooウロウロ.aaカード作成データー設定(rOldカード型, _
                              rメニュータイトル, _
                              rメニューに表示, _
                              r縦横比率, _
                              r基準の倍数値横, _
                              r基準の倍数値縦, _
                              rポリゴン要素数, _
                              rポリゴン, _
                              rUserCardMakeBoxスケール基数WD, _
                              rUserCardMakeBoxスケール基数HT)

    End Function


    ''' <summary>
    ''' The static jsW flag records whether mICONImage has been changed since it was loaded. Ops 3
    ''' and 5 set it, and ops 1 and 4 clear it. Op 4 writes the image back to the bitmap file only
    ''' when jsW is set.
    ''' </summary>
    Friend Function aaアイコンリスト画像操作(ByRef op As Int32, ByRef pct As PictureBox) As Boolean
        'op == 1　がフォームLoad
        Static jsW As Boolean

        Select Case op
            Case 1
                jsW = False
                Dim mf As String
                mf = GMCOMアプリフォルダ("\") & "アイコンリスト画像.bmp"

                If Ⅹファイルは存在(mf) Then
                    五basCOMgame.gggbol = ⅩImageFileOpen_Copy_Into_OtherImage(mf, mICONImage)
                Else
                    MsgBox("画像ファイル　" & mf & "が存在しません" & gggCR2 _
                 & "アイコンを使用するモードでエラーが発生します")
                    ' Without the file, the main picture's image is cloned so that mICONImage is
                    ' never left empty for the later ops and the GDI handle below.
                    mICONImage = pctメイン.Image.Clone
                End If
                Dim bmc As Bitmap
                bmc = mICONImage
                mmpctICON_GDIBMP = HbitmapFromImage(bmc)

            Case 2
                五basCOMgame.gggbol = ⅩImage_Copy_or_Clone(pct.Image, mICONImage)

                pct.Refresh()

            Case 3
                jsW = True
                五basCOMgame.gggbol = ⅩImage_Copy_or_Clone(mICONImage, pct.Image)

                ' The old GDI bitmap is deleted before a new handle is made from the current
                ' image, so op 3 holds only one handle at a time.
                If mmpctICON_GDIBMP <> 0 Then
                    DeleteObject(mmpctICON_GDIBMP)
                End If
                mmpctICON_GDIBMP = 0

                Dim b As Bitmap
                b = mICONImage
                mmpctICON_GDIBMP = HbitmapFromImage(b)

            Case 4
                ' Teardown: the GDI handle is released and zeroed first. If the image exists, it
                ' is saved only when edited, then disposed and set to Nothing.
                If mmpctICON_GDIBMP <> 0 Then
                    DeleteObject(mmpctICON_GDIBMP)
                End If
                mmpctICON_GDIBMP = 0

                If mICONImage Is Nothing Then
                Else
                    Dim mf As String
                    mf = GMCOMアプリフォルダ("\") & "アイコンリスト画像.bmp"

                    If jsW Then
                        ' A failed save only shows a message box. The image is still disposed
                        ' afterwards.
                        Try
                            mICONImage.Save(mf)
                        Catch ex As Exception
                            MsgBox("ERROR   mICONImage.Save(f)")
                        End Try
                    Else
                    End If
                    mICONImage.Dispose()
                    mICONImage = Nothing
                End If
                jsW = False
            Case 5
                jsW = False
                Dim mf As String

                ' Op 5 reloads the application's default bitmap in place of the user's file.
                mf = GMCOMアプリフォルダ("\") & "アイコンリスト画像DEF.bmp"

                If Ⅹファイルは存在(mf) Then
                    五basCOMgame.gggbol = ⅩImageFileOpen_Copy_Into_OtherImage(mf, mICONImage)
                Else
                    MsgBox("アプリ規定の画像ファイル　" & mf & "が存在しません")
                    ' This is the only path that returns False, taken when the default file is
                    ' missing. Every other path returns True.
                    Return False
                End If
                Dim bmc As Bitmap
                bmc = mICONImage
                mmpctICON_GDIBMP = HbitmapFromImage(bmc)
                Dim i As Int32
                i = 2

                五basCOMgame.gggbol = aaアイコンリスト画像操作(i, pct)

                jsW = True

        End Select

        Return True

    End Function


    Friend Function aaメニューオブジェ設定(ByRef プロパ As String, _
                                            ByRef メヌ() As ToolStripMenuItem, _
                                            ByRef 下 As Int32, _
                                            ByRef 上 As Int32) As Boolean
        ' Fills メヌ with the menu items for the named setting. 下 and 上 receive the bounds the
        ' caller should loop over, starting at 1. An unknown name leaves メヌ, 下 and 上 as they were,
        ' and the function still returns True.
        Select Case プロパ
            Case "pカード枚数"
                五basCOMgame.gggint = Ⅹメニュー配列作成_1_20(メヌ, mn1gamカード枚数Do_1, _
                                                       mn1gamカード枚数Do_2, _
                                                       mn1gamカード枚数Do_3, _
                                                       mn1gamカード枚数Do_4, _
                                                       mn1gamカード枚数Do_5, _
                                                       mn1gamカード枚数Do_6, _
                                                       mn1gamカード枚数Do_7, _
                                                       , , , , , , _
                                                       , , , , , , _
                                                       )
                下 = 1
                上 = UBound(メヌ, 1)
            Case "p基本モード"

                五basCOMgame.gggint = Ⅹメニュー配列作成_1_20(メヌ, _
                                               mn1gam基本モードDo_1, _
                                               mn1gam基本モードDo_2, _
                                               mn1gam基本モードDo_3, _
                                               mn1gam基本モードDo_4, _
                                               mn1gam基本モードDo_5, _
                                               mn1gam基本モードDo_6, _
                                               mn1gam基本モードDo_7, _
                                               mn1gam基本モードDo_8, _
                                               , , , , , , _
                                               , , , , , _
                                               )
                下 = 1
                上 = UBound(メヌ, 1)
            Case "pゲーム背景画像の切り替え時間間隔"

                五basCOMgame.gggint = Ⅹメニュー配列作成_1_20(メヌ, _
                                               mn5ゲーム背景画像の切り替え時間間隔Do_1 _
                                               , mn5ゲーム背景画像の切り替え時間間隔Do_2 _
                                               , mn5ゲーム背景画像の切り替え時間間隔Do_3 _
                                               , mn5ゲーム背景画像の切り替え時間間隔Do_4 _
                                               , mn5ゲーム背景画像の切り替え時間間隔Do_5, _
                                               , , , , , , , _
                                               , , , , , , , _
                                               )
                下 = 1
                上 = UBound(メヌ, 1)
            ' A single-item setting: index 0 is left unused so that the caller's loop from 1 to 1
            ' matches the other cases.
            Case "pゲーム背景画像を表示"
                下 = 1
                上 = 1
                ReDim メヌ(上)
                メヌ(1) = mn5ゲーム背景画像を表示する

        End Select
        Return True

    End Function

    Friend Function aaプロパティ初期化_INI読出し書込み _
                       (ByRef プロパコマンド As Int32, _
                        ByRef ini配列() As String) As Boolean

        Dim Ai As Int32
        Dim s定義済み As String
        Dim iMax As Int32
        Dim mr As String

        mr = "*********************プロパティ in frmMain*********************"

        iMax = 1000
        ' Command 17300 calls each property routine with that command. Command 17330 reads
        ' settings from ini配列, and 17340 writes them into ini配列 as lines.
        Select Case プロパコマンド
            Case 17300
                p基本モードのミックスモード_RW(プロパコマンド, gggintary)
                p基本モード_RW(プロパコマンド)

                pフォント名_RW(プロパコマンド)
                pフォント太字_RW(プロパコマンド)
                p配色データー_RW(プロパコマンド)
                p現在のカードボックスの位置データー_RW(プロパコマンド)
                pゲーム用カード型を設定ダイアログの色_RW(プロパコマンド, 1)

            Case 17330
                Dim sS0 As String
                Dim sS1 As String
                Dim sS2 As String
                Dim sS3 As String
                Dim sS4 As String
                Dim sS5 As String
                Dim sS6 As String
                Dim i As Int32
                ' Each property routine, asked with 17200, gives its key name. Adding "=" means a
                ' key that is a prefix of a longer key cannot match the longer key's lines.
                sS0 = p基本モードのミックスモード_RW(17200, gggintary) & "="
                sS1 = p基本モード_RW(17200) & "="

                sS2 = pフォント名_RW(17200) & "="
                sS3 = pフォント太字_RW(17200) & "="
                sS4 = p配色データー_RW(17200) & "="
                sS5 = p現在のカードボックスの位置データー_RW(17200) & "="
                sS6 = pゲーム用カード型を設定ダイアログの色_RW(17200, 1) & "="
                i = UBound(ini配列 _
                        )
                ' Index 0 is skipped. A line is handled only when it starts with a key followed by
                ' "=" (InStr = 1). The ElseIf chain gives each line to the first matching key
                ' only.
                For Ai = 1 To i
                    s定義済み = ini配列(Ai)

                    If InStr(s定義済み, sS0) = 1 Then
                        p基本モードのミックスモード_RW(プロパコマンド, gggintary, s定義済み)
                    ElseIf InStr(s定義済み, sS1) = 1 Then
                        p基本モード_RW(プロパコマンド, s定義済み)

                    ElseIf InStr(s定義済み, sS2) = 1 Then
                        pフォント名_RW(プロパコマンド, s定義済み)
                    ElseIf InStr(s定義済み, sS3) = 1 Then
                        pフォント太字_RW(プロパコマンド, s定義済み)

                    ElseIf InStr(s定義済み, sS4) = 1 Then
                        p配色データー_RW(プロパコマンド, _
                                             , s定義済み)


                    ElseIf InStr(s定義済み, sS5) = 1 Then
                        p現在のカードボックスの位置データー_RW(プロパコマンド, s定義済み)

                    ElseIf InStr(s定義済み, sS6) = 1 Then
                        pゲーム用カード型を設定ダイアログの色_RW(プロパコマンド, 1, s定義済み)

                    End If
                Next Ai


            Case 17340
                'キーとしてのプロパティ名の抽出

                ReDim ini配列(iMax)
                Ai = 0
                Ai = Ai + 1
                If Ai > iMax Then GoTo ini読込配列を圧縮
                ini配列(Ai) = "" '>クリップボードＣＯＰＹよばれるとき
                Ai = Ai + 1
                If Ai > iMax Then GoTo ini読込配列を圧縮
                ini配列(Ai) = "Use In aaプロパティ初期化_INI読出し書込み()" '>クリップボードＣＯＰＹよばれるとき
                Ai = Ai + 1
                If Ai > iMax Then GoTo ini読込配列を圧縮
                ini配列(Ai) = "■■■■■■■■■■■■■■■■■■■■■ DataStart ■■■■■■■■■■■■■■■■■■■■■"

                Ai = Ai + 1
                If Ai <= iMax Then
                    ' mr is written before and after this form's own settings, as a visible
                    ' separator in the output.
                    ini配列(Ai) = mr
                Else
                    aaプロパティ初期化_INI読出し書込み = True
                    Exit Function
                End If

                Ai = Ai + 1
                If Ai <= iMax Then

                    ini配列(Ai) = p基本モードのミックスモード_RW(プロパコマンド, gggintary)
                Else
                    aaプロパティ初期化_INI読出し書込み = True
                    Exit Function
                End If

                Ai = Ai + 1
                If Ai <= iMax Then

                    ini配列(Ai) = p基本モード_RW(プロパコマンド)

                Else
                    aaプロパティ初期化_INI読出し書込み = True
                    Exit Function
                End If

                Ai = Ai + 1
                If Ai <= iMax Then

                    ini配列(Ai) = pフォント名_RW(プロパコマンド)

                Else
                    aaプロパティ初期化_INI読出し書込み = True
                    Exit Function
                End If

                Ai = Ai + 1
                If Ai <= iMax Then

                    ini配列(Ai) = pフォント太字_RW(プロパコマンド)

                Else
                    aaプロパティ初期化_INI読出し書込み = True
                    Exit Function
                End If

                Ai = Ai + 1
                If Ai <= iMax Then

                    ini配列(Ai) = p配色データー_RW(プロパコマンド)

                Else
                    aaプロパティ初期化_INI読出し書込み = True
                    Exit Function
                End If

                Ai = Ai + 1
                If Ai <= iMax Then

                    ini配列(Ai) = p現在のカードボックスの位置データー_RW(プロパコマンド)

                Else
                    aaプロパティ初期化_INI読出し書込み = True
                    Exit Function
                End If

                Ai = Ai + 1
                If Ai <= iMax Then

                    ini配列(Ai) = pゲーム用カード型を設定ダイアログの色_RW(プロパコマンド, 1)

                Else
                    aaプロパティ初期化_INI読出し書込み = True
                    Exit Function
                End If

                Ai = Ai + 1
                If Ai <= iMax Then
                    ini配列(Ai) = mr
                Else
                    aaプロパティ初期化_INI読出し書込み = True
                    Exit Function
                End If

        End Select
        五basCOMgame.gggbol = ooウロウロ.aaプロパティ初期化_INI読出し書込みsub(プロパコマンド, ini配列, Ai)

        ' The DataEnd marker and a trailing blank line close the block, and the array is then cut
        ' to exactly Ai entries.
        If プロパコマンド = 17340 Then
            Ai = Ai + 1
            If Ai <= iMax Then
                ini配列(Ai) = "■■■■■■■■■■■■■■■■■■■■■ DataEnd ■■■■■■■■■■■■■■■■■■■■■"
            End If

            Ai = Ai + 1
            If Ai <= iMax Then
                ini配列(Ai) = ""
            End If

            ReDim Preserve ini配列(Ai)
        End If
' Reached both by the GoTo on overflow and by normal flow. The array is resized to Ai whatever the
' command, so the read commands also return the array resized.
ini読込配列を圧縮:
        ReDim Preserve ini配列(Ai)
        aaプロパティ初期化_INI読出し書込み = True
    End Function

    ''' <summary>
    ''' Reading sends command 17310 to the shared routine, and writing sends 17320 with the value as
    ''' a string. 17320 is the command the re-creation checks above look for.
    ''' </summary>
    Friend Property p基本モード() As Int32
        Get
            Return p基本モード_RW(17310, "")
        End Get
        Set(ByVal Value As Int32)
            p基本モード_RW(17320, CStr(Value))
        End Set
    End Property

End Class
