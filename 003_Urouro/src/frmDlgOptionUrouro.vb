' Runs the Urouro options dialog without keeping any setting logic of its own. It hands its
' thirteen list boxes, the two reset menu items and a start-data array by reference to whoever
' handles its events, and that handler fills, resets and reacts to them. ウロウロオプション設定DlgShow0 must
' be called after construction: it raises the initialization event, takes the dialog ID the
' handler returns, restores the window position and shows the form. Until then, and while code
' sets selections itself, mNew実行中 and mLoading stop the list handler from raising change events.
' Game menu items forward to frmMain, and handlers on the shared event maker keep the menus and
' the brightness list in step with the game and other windows.
Imports System.Runtime.InteropServices '  Dll() , COM用 API定義を使う場合 , 

Public Class frmDlgOptionUrouro

#Region "フォームオブジェクトや　モジュール変数クラス変数　変数とプロパティ"
    ''' <summary>
    ''' True from the field initializer and again in Sub New, and cleared only in DlgShow0, so
    ''' selection changes fired while the designer builds the lists are ignored.
    ''' </summary>
    Dim mNew実行中 As Boolean = True

    ''' <summary>
    ''' Used when announcing show and hide to the event maker and when judging whether another
    ''' window's show or hide concerns this one; DlgShow0 replaces it with the ID the initialization
    ''' handler returns.
    ''' </summary>
    Dim mMe_gmDlgID As Int32 = 0
    ''' <summary>
    ''' Set while code rather than the user changes selections; the SelectedIndexChanged handler
    ''' returns early while it is True.
    ''' </summary>
    Dim mLoading As Boolean = False
    ''' <summary>
    ''' Declared with upper bound 13, so it holds 14 elements, indexes 0 to 13. Every event gets it
    ''' by reference, so the handler can store starting values at initialization and read them again
    ''' for the restore-all event.
    ''' </summary>
    Dim mDlgStart初期データー13(13) As Int32  '   DlgStart情報を格納して置く

    Dim mflag背景の明るさ_変更された As Boolean = False

    ''' <summary>
    ''' Raised once from DlgShow0 with op code 0; unless the handler sets wIsOK to True the dialog
    ''' is not shown, and the wMe_gmDlgID it returns becomes this form's ID.
    ''' </summary>
    Public Event aaaコントロールの初期化をしてください(ByRef wIsOK As Boolean,
          ByRef wMe_gmDlgID As Int32, ByVal OpCode_All_0__or__SelectOnly_1_to_13 As Int32,
          ByRef wlst背景の明るさ As ListBox, ByRef wlst枠の太さ As ListBox, ByRef wlstカードのサイズ As ListBox,
          ByRef wlstカードスピード As ListBox, ByRef wlstスピード補正 As ListBox, ByRef wlstライン曲率 As ListBox,
          ByRef wlstカードサイズ大中小モード As ListBox, ByRef wlstカードをズーミング As ListBox, ByRef wlst消えるカードのスピード As ListBox, ByRef wlst消えるカードのズームサイズ As ListBox, ByRef mnuすべて元に戻す As ToolStripMenuItem,
               ByRef mnu規定値にリセット As ToolStripMenuItem, ByRef wlst残り枚数でカードサイズ変更 As ListBox,
          ByRef wlst消えるカードの背景模様 As ListBox, ByRef wlst消えるカードの背景サイズ As ListBox,
          ByRef wDlgStart初期データー13 As Int32())
    ''' <summary>
    ''' Raised from the reset-to-defaults menu item; wIsOK is not read after the event returns.
    ''' </summary>
    Public Event aaaコントロールに規定値を設定してください(ByRef wIsOK As Boolean,
                ByRef wMe_gmDlgID As Int32,
                        ByRef wlst背景の明るさ As ListBox,
              ByRef wlst枠の太さ As ListBox, ByRef wlstカードのサイズ As ListBox,
              ByRef wlstカードスピード As ListBox, ByRef wlstスピード補正 As ListBox, ByRef wlstライン曲率 As ListBox,
              ByRef wlstカードサイズ大中小モード As ListBox, ByRef wlstカードをズーミング As ListBox, ByRef wlst消えるカードのスピード As ListBox, ByRef wlst消えるカードのズームサイズ As ListBox, ByRef mnuすべて元に戻す As ToolStripMenuItem,
               ByRef mnu規定値にリセット As ToolStripMenuItem,
              ByRef wlst残り枚数でカードサイズ変更 As ListBox,
          ByRef wlst消えるカードの背景模様 As ListBox, ByRef wlst消えるカードの背景サイズ As ListBox,
          ByRef rDlgStart初期データー13 As Int32())
    ''' <summary>
    ''' [すべて元に戻す]でここに来る、初期設定
    ''' </summary>
    Public Event aaaコントロールに_DlgStart初期データー_を設定してください(ByRef wIsOK As Boolean,
                ByRef wMe_gmDlgID As Int32,
                        ByRef wlst背景の明るさ As ListBox,
              ByRef wlst枠の太さ As ListBox, ByRef wlstカードのサイズ As ListBox,
              ByRef wlstカードスピード As ListBox, ByRef wlstスピード補正 As ListBox, ByRef wlstライン曲率 As ListBox,
              ByRef wlstカードサイズ大中小モード As ListBox, ByRef wlstカードをズーミング As ListBox, ByRef wlst消えるカードのスピード As ListBox, ByRef wlst消えるカードのズームサイズ As ListBox, ByRef mnuすべて元に戻す As ToolStripMenuItem,
               ByRef mnu規定値にリセット As ToolStripMenuItem,
              ByRef wlst残り枚数でカードサイズ変更 As ListBox,
          ByRef wlst消えるカードの背景模様 As ListBox, ByRef wlst消えるカードの背景サイズ As ListBox,
          ByRef rDlgStart初期データー13 As Int32())
    ''' <summary>
    ''' Raised with the code of the list that changed; the sender sends codes 1 to 13, in the same
    ''' order as the r1 to r13 parameters.
    ''' </summary>
    Public Event aaaコントロールの選択状態が変更されました(ByRef wIsOK As Boolean,
             ByVal OpCode_1_to_12 As Int32,
               ByRef r1_lst背景の明るさ As ListBox, ByRef r2_lst枠の太さ As ListBox,
             ByRef r3_lstカードのサイズ As ListBox, ByRef r4_lstカードスピード As ListBox, ByRef r5_lstスピード補正 As ListBox, ByRef r6_lstライン曲率 As ListBox,
                         ByRef r7_lstカードサイズ大中小モード As ListBox, ByRef r8_lstカードをズーミング As ListBox, ByRef r9_lst消えるカードのスピード As ListBox, ByRef r10_lst消えるカードのズームサイズ As ListBox, ByRef mnuすべて元に戻す As ToolStripMenuItem, ByRef mnu規定値にリセット As ToolStripMenuItem, ByRef r11_lst残り枚数でカードサイズ変更 As ListBox,
          ByRef r12_lst消えるカードの背景模様 As ListBox, ByRef r13_lst消えるカードの背景サイズ As ListBox,
          ByRef rDlgStart初期データー13 As Int32())


#Region "使ってます"

    ''' <summary>
    ''' Delegates to the shared ini helper with this form and a fixed key string; returns False
    ''' without doing anything when the helper object does not exist, which DlgShow0 treats as no
    ''' saved position.
    ''' </summary>
    Private Function zzAppIniFileOp(ByVal Load_0_QueryUnload_1_Resize_2_DoIniSave_3 As Int64) As Boolean
        If gggAppIniFile Is Nothing Then Return False
        Return gggAppIniFile.aaAppIniFileOp_フォームサイズと位置だけ_共通処理(CInt(Load_0_QueryUnload_1_Resize_2_DoIniSave_3), Me, "2531")
    End Function
#End Region

#End Region
    Sub New()

        mNew実行中 = True

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub
    Friend Function ウロウロオプション設定DlgShow0(ByRef rゲーム実行中です As Boolean, ByVal rMe_gmDlgID As Int32, rMe_Text As String) As Boolean

        ' mNew実行中 is cleared before the initialization event, and mLoading takes over blocking
        ' change events until the form is ready.
        mMe_gmDlgID = rMe_gmDlgID : mNew実行中 = False

        mLoading = True
        ' The shared event maker is attached first, so its events reach this form's handlers from
        ' here on.
        Try

            イベントgAppEventMaker = gAppEventMaker

            gggbol = ⅩForm_OwnerSet_IconSet_TextSet(Me, rMe_Text, frmMain)

            Dim wIsOK As Boolean = False
            Dim wMe_gmDlgID As Int32
            ' Op code 0 asks the handler to fill every list; mLoading is True, so the selections
            ' it makes raise no change events.
            RaiseEvent aaaコントロールの初期化をしてください(wIsOK, wMe_gmDlgID, 0, lst背景の明るさ, lst枠の太さ, lstカードのサイズ, lstカードスピード, lstスピード補正, lstライン曲率, lstカードサイズ大中小モード, lstカードをズーミング,
                             lst消えるカードのスピード, lst消えるカードのズームサイズ, mnuすべて元に戻す, mnu規定値にリセット, lst残り枚数でカードサイズ変更, _
                              lst消えるカードの背景模様, lst消えるカードの背景サイズ, mDlgStart初期データー13)
            If wIsOK = False Then Return False

            ' The ID the handler wrote into wMe_gmDlgID replaces the one passed to this method.
            mMe_gmDlgID = wMe_gmDlgID
            mLoading = False

            ' Op 0 restores the saved size and position; when that returns False the form is
            ' placed by ⅩFormMove instead.
            If Not zzAppIniFileOp(0) Then gggint = CInt(ⅩFormMove(1220, Me))
            Show()
            ' After announcing the form as shown, the background-image handler is called next; it
            ' must run after Show because it returns early while the form is not visible, and it
            ' enables the brightness list only when the game background image is on.
            gggbol = イベントgAppEventMaker.MakeEventフォームの表示消去(mMe_gmDlgID, True)

            イベントgAppEventMaker_MakeEventゲーム背景画像の表示ONOFF(gmアプリ固有クラス.pゲーム背景画像を表示BOOL)

        Catch ex As Exception
            ⅩMsgBox_OK_情報("frmDlgColorFontSet_Load()" & gggCR2 & ex.ToString)
            ' Clearing mLoading here keeps a failed load from leaving list changes blocked.
            mLoading = False
            Return False
        End Try

        ' Reached only when no exception was caught.
        mLoading = False
        Return True
    End Function

    Private Sub frmDlgOptionUrouro_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

    End Sub

    ''' <summary>
    ''' Announces the form as hidden, then saves window state through ini ops 2 and 1 in that order,
    ''' which the helper's parameter name labels Resize and QueryUnload.
    ''' </summary>
    Private Sub frmDlgOptionUrouro_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        gggbol = イベントgAppEventMaker.MakeEventフォームの表示消去(mMe_gmDlgID, False)

        gggint = CInt(zzAppIniFileOp(2))
        gggint = CInt(zzAppIniFileOp(1))

    End Sub
    ''' <summary>
    ''' Dropping the event maker reference stops shared events from reaching this disposed form; op
    ''' 2 then reports the disposal to the app class.
    ''' </summary>
    Private Sub frmDlgOptionUrouro_Disposed(sender As Object, e As System.EventArgs) Handles Me.Disposed
        イベントgAppEventMaker = Nothing

        gmアプリ固有クラス.aaウロウロオプション設定Dlg_Load_1_Disposed_2(2, Nothing)

    End Sub

    Private Sub lst背景の明るさ_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles lst消えるカードの背景模様.SelectedIndexChanged, lst消えるカードの背景サイズ.SelectedIndexChanged, lst消えるカードのスピード.SelectedIndexChanged, lst消えるカードのズームサイズ.SelectedIndexChanged, lstカードスピード.SelectedIndexChanged, lstカードのサイズ.SelectedIndexChanged, lstカードサイズ大中小モード.SelectedIndexChanged, lstカードをズーミング.SelectedIndexChanged, lstスピード補正.SelectedIndexChanged, lstライン曲率.SelectedIndexChanged, lst残り枚数でカードサイズ変更.SelectedIndexChanged, lst背景の明るさ.SelectedIndexChanged, lst枠の太さ.SelectedIndexChanged
        If mLoading Or mNew実行中 Then Exit Sub

        ' The sender is matched by reference, for example a change in lstスピード補正 gives 5 and
        ' lst消えるカードの背景サイズ gives 13. IIf evaluates every branch, but each is only a reference
        ' comparison.
        Dim wOpCode_1dd As Integer = CInt(IIf(sender Is lst背景の明るさ, 1,
                                              IIf(sender Is lst枠の太さ, 2,
                                                  IIf(sender Is lstカードのサイズ, 3,
                                                      IIf(sender Is lstカードスピード, 4,
                                                          IIf(sender Is lstスピード補正, 5,
                                                          IIf(sender Is lstライン曲率, 6,
                                                          IIf(sender Is lstカードサイズ大中小モード, 7,
                                                      IIf(sender Is lstカードをズーミング, 8,
                                                          IIf(sender Is lst消えるカードのスピード, 9,
                                                          IIf(sender Is lst消えるカードのズームサイズ, 10,
                                                          IIf(sender Is lst残り枚数でカードサイズ変更, 11,
                                                          IIf(sender Is lst消えるカードの背景模様, 12,
                                                          IIf(sender Is lst消えるカードの背景サイズ, 13,
                                                          0))))))))))))))

        ' Senders that match no list give 0 and raise nothing.
        If wOpCode_1dd = 0 Then Exit Sub


        Dim wIsOK As Boolean = False
        ' Every list and both reset menu items go with the op code, so the handler receives the
        ' whole dialog rather than only the changed list.
        RaiseEvent aaaコントロールの選択状態が変更されました(wIsOK, wOpCode_1dd, lst背景の明るさ, lst枠の太さ, lstカードのサイズ, lstカードスピード, lstスピード補正, lstライン曲率, lstカードサイズ大中小モード, lstカードをズーミング, lst消えるカードのスピード, lst消えるカードのズームサイズ, mnuすべて元に戻す, mnu規定値にリセット, lst残り枚数でカードサイズ変更, _
                               lst消えるカードの背景模様, lst消えるカードの背景サイズ, mDlgStart初期データー13)

    End Sub

#Region "共通メニュー"
#Region "Ⅾルα0000_ゲームのメニュー処理"

    ''' <summary>
    ''' Game start and stop call frmMain's own click handlers with Nothing arguments.
    ''' </summary>
    Private Sub mn1gamゲームを開始_Click(sender As System.Object, e As System.EventArgs) Handles mn1gamゲームを開始.Click
        frmMain.mn1gamゲームを開始_Click(Nothing, Nothing)
    End Sub

    Private Sub mn1gamゲームストップ_Click(sender As System.Object, e As System.EventArgs) Handles mn1gamゲームストップ.Click
        frmMain.mn1gamゲームストップ_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Copies the check marks of frmMain's card-count items each time the menu opens, so this menu
    ''' shows frmMain's current choice.
    ''' </summary>
    Private Sub mn1gamゲーム_DropDownOpening(sender As Object, e As System.EventArgs) Handles mn1gamゲーム.DropDownOpening
        With frmMain
            mn1gamカード枚数Do_1.Checked = .mn1gamカード枚数Do_1.Checked
            mn1gamカード枚数Do_2.Checked = .mn1gamカード枚数Do_2.Checked
            mn1gamカード枚数Do_3.Checked = .mn1gamカード枚数Do_3.Checked
            mn1gamカード枚数Do_4.Checked = .mn1gamカード枚数Do_4.Checked
            mn1gamカード枚数Do_5.Checked = .mn1gamカード枚数Do_5.Checked
            mn1gamカード枚数Do_6.Checked = .mn1gamカード枚数Do_6.Checked
            mn1gamカード枚数Do_7.Checked = .mn1gamカード枚数Do_7.Checked
        End With
    End Sub

    ''' <summary>
    ''' One handler serves all seven items: the sender maps to 1 to 7 (Do_4 gives 4) and frmMain
    ''' applies it; nothing happens while the app is shutting down.
    ''' </summary>
    Private Sub mn1gamカード枚数Do_1_Click(sender As System.Object, e As System.EventArgs) Handles mn1gamカード枚数Do_1.Click, mn1gamカード枚数Do_2.Click, mn1gamカード枚数Do_3.Click, mn1gamカード枚数Do_4.Click, mn1gamカード枚数Do_5.Click, mn1gamカード枚数Do_6.Click, mn1gamカード枚数Do_7.Click
        If gmアプリ終了する Then Exit Sub

        Dim wOpCode_1_7ddd As Integer = CInt(IIf(sender Is mn1gamカード枚数Do_1, 1,
                                         IIf(sender Is mn1gamカード枚数Do_2, 2,
                                         IIf(sender Is mn1gamカード枚数Do_3, 3,
                                         IIf(sender Is mn1gamカード枚数Do_4, 4,
                                         IIf(sender Is mn1gamカード枚数Do_5, 5,
                                         IIf(sender Is mn1gamカード枚数Do_6, 6,
                                         IIf(sender Is mn1gamカード枚数Do_7, 7,
                                         0))))))))

        If wOpCode_1_7ddd = 0 Then Exit Sub

        frmMain.mn1gameカード枚数指定Do_ClickCOM(wOpCode_1_7ddd)

    End Sub



    Private Sub mn1gam背景画像のファイルを設定_Click(sender As System.Object, e As System.EventArgs) Handles mn1gam背景画像のファイルを設定.Click

        frmMain.mn5背景画像のファイルを設定_Click(Nothing, Nothing)

    End Sub

    Private Sub mn5背景画像の動かし方_Click(sender As System.Object, e As System.EventArgs) Handles mn5背景画像の動かし方.Click
        ' Op 1 with this form asks the app class to load the background sway dialog.
        gmアプリ固有クラス.aa背景画像ユラユラ設定Dlg_Load_1_Disposed_2(1, Me)

    End Sub

    Private Sub mn1gamこのアプリを終了_Click(sender As System.Object, e As System.EventArgs) Handles mn1gamこのアプリを終了.Click

        ' frmMain's exit runs only when the user confirms the prompt.
        If ⅩMsgBox_アプリ終了しますか("ウロウロ") Then frmMain.mn1gameこのアプリを終了_Click(Nothing, Nothing)

    End Sub
#End Region

    Private Sub mnuすべて元に戻す_Click(sender As System.Object, e As System.EventArgs) Handles mnuすべて元に戻す.Click

        Dim wIsOK As Boolean = False
        ' The ID is passed as the literal 0, and a literal passed ByRef goes as a temporary, so
        ' the handler cannot change mMe_gmDlgID; the start data stored at initialization goes
        ' along for restoring the lists.
        RaiseEvent aaaコントロールに_DlgStart初期データー_を設定してください(wIsOK, 0, lst背景の明るさ, lst枠の太さ, lstカードのサイズ, lstカードスピード, lstスピード補正, lstライン曲率, lstカードサイズ大中小モード, lstカードをズーミング, lst消えるカードのスピード, lst消えるカードのズームサイズ, mnuすべて元に戻す, mnu規定値にリセット, lst残り枚数でカードサイズ変更,
                              lst消えるカードの背景模様, lst消えるカードの背景サイズ, mDlgStart初期データー13)

    End Sub
    Private Sub mnu規定値にリセット_Click(sender As System.Object, e As System.EventArgs) Handles mnu規定値にリセット.Click

        Dim wIsOK As Boolean = False
        ' Same shape as restore-all, but the handler applies default values; the start data array
        ' is passed as well.
        RaiseEvent aaaコントロールに規定値を設定してください(wIsOK, 0, lst背景の明るさ, lst枠の太さ, lstカードのサイズ, lstカードスピード, lstスピード補正, lstライン曲率, lstカードサイズ大中小モード, lstカードをズーミング, lst消えるカードのスピード, lst消えるカードのズームサイズ, mnuすべて元に戻す, mnu規定値にリセット, lst残り枚数でカードサイズ変更,
                              lst消えるカードの背景模様, lst消えるカードの背景サイズ, mDlgStart初期データー13)

    End Sub

    Private Sub mnu閉じる_Click(sender As System.Object, e As System.EventArgs) Handles mnu閉じる.Click

        Me.Close()

    End Sub
#End Region


#Region "イベント受信用 処理"


#Region "イベント受信用 処理"
    Dim WithEvents イベントgAppEventMaker As 五clsEventMaker
    ''' <summary>
    ''' Shows only the stop item while the game runs and only the start item while it is stopped.
    ''' </summary>
    Private Sub イベントgAppEventMaker_ゲーム開始と停止(ByVal r開始True停止False As Boolean, ByRef wOptionRetStr As String) Handles イベントgAppEventMaker.ゲーム開始と停止

        If gmアプリ終了する Then Exit Sub
        If Me.Visible = False Then Exit Sub

        mn1gamゲームを開始.Visible = Not (r開始True停止False)
        mn1gamゲームストップ.Visible = (r開始True停止False)

    End Sub
    ''' <summary>
    ''' The brightness list is enabled exactly when the background image is on.
    ''' </summary>
    Private Sub イベントgAppEventMaker_MakeEventゲーム背景画像の表示ONOFF(r画像表示OnOff As Boolean) Handles イベントgAppEventMaker.ゲーム背景画像の表示ONOFF
        If gmアプリ終了する Then Exit Sub
        If Me.Visible = False Then Exit Sub

        lst背景の明るさ.Enabled = r画像表示OnOff

    End Sub
    ''' <summary>
    ''' If the shared helper decides this dialog must close because of another window's change, it
    ''' closes. Otherwise a notice with this form's own ID refreshes the start and stop items from
    ''' ppゲーム実行中, and the shading form appearing disables the background file item.
    ''' </summary>
    Private Sub イベントgAppEventMaker_フォームの表示と消去(ByVal rフォーム名ID As Int32, ByVal r表示True消去False As Boolean) Handles イベントgAppEventMaker.フォームの表示と消去

        If gmアプリ終了する Then Exit Sub
        If Me.Visible = False Then Exit Sub

        If GMCOM_Dlgs他のウインドウの表示_非表示イベントで_rMe_ウインドウを消去しなさい(mMe_gmDlgID, rフォーム名ID, r表示True消去False) Then
            mnu閉じる_Click(Nothing, Nothing)
        Else
            If rフォーム名ID = mMe_gmDlgID Then
                イベントgAppEventMaker_ゲーム開始と停止(ppゲーム実行中, "")
            ElseIf rフォーム名ID = gmフォーム名.frm5A5A_23_背景画像にシェーディング Then

                mn1gam背景画像のファイルを設定.Enabled = Not r表示True消去False

            End If 'rフォーム名ID = mMe_gmDlgID
        End If

        ' Recomputed from the event maker's recorded state of the shading form, so this setting
        ' wins over the one made above.
        mn1gam背景画像のファイルを設定.Enabled = Not イベントgAppEventMaker.フォームの表示消去_設定と取得(0, gmフォーム名.frm5A5A_23_背景画像にシェーディング, False)

        ' The same rule for the frm5A5A_63 window: the sway item is enabled only when that query
        ' returns False.
        mn5背景画像の動かし方.Enabled = Not イベントgAppEventMaker.フォームの表示消去_設定と取得(0, gmフォーム名.frm5A5A_63, False)

    End Sub

    Private Sub イベントgAppEventMaker_背景画像の明るさが変更された後の処理(ByVal r明るさ実効値 As Single, ByVal rListIndex As Int32, ByRef w処理しました As Boolean) Handles イベントgAppEventMaker.背景画像の明るさが変更された後の処理
        ' mLoading is raised around the assignment so the change handler returns early and does
        ' not send the value back as a user change; w処理しました tells the sender the index was
        ' applied.
        mLoading = True

        lst背景の明るさ.SelectedIndex = rListIndex

        mLoading = False
        w処理しました = True

    End Sub


#End Region
#End Region

End Class
