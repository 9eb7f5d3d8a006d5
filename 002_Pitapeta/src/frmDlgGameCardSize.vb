''' <summary>
''' A dialog for changing card size while a game is running, with four list boxes and a menu, whose
''' settings logic is handled entirely by whoever handles its events. On load it raises an
''' initialization event so the handler can set up the lists, then records each list's
''' SelectedIndex. It passes those recorded values along with menu and enable events. List changes
''' and menu commands are turned into numeric codes and raised as events, after which the Enabled
''' state of two menu items is refreshed. Window size and position go through a shared ini helper,
''' and show and hide are announced through a shared event maker that can also make this dialog
''' close itself.
''' </summary>
Public Class frmDlgGameCardSize


#Region "Dlg ゲーム実行中の、カードサイズの変更"

  '
  '** Form
  '

  Private mMe_gmDlgID As Integer = gmEnumゲームDialog.gmDlgフォーム名not_init_0

  ''' <summary>
  ''' Stays True while the initialization event runs, so list changes made by the handler are not
  ''' raised back as user edits; if initialization fails it is never reset.
  ''' </summary>
  Private mDlgLoading As Boolean = False

  '
  '** プロパティー
  '

  Private mlstカードサイズ大中小モード As Integer
  ''' <summary>
  ''' These fields hold each list's SelectedIndex as recorded right after initialization and are
  ''' never updated afterwards.
  ''' </summary>
  Private mlst残り枚数でカードサイズ変更 As Integer
  ''' <summary>
  ''' The mode and remaining-count values are passed on only as "not zero" flags, while the size and
  ''' ratio values are passed as raw indexes.
  ''' </summary>
  Private mlstゲームカードのサイズListIndex_0_4 As Integer
  Private mlstゲームカードのサイズ変更比率ListIndex_0_4 As Integer


  ''' <summary>
  ''' Takes its value from the shared gAppEventMaker on load, is refetched on closing if it is
  ''' Nothing, and is cleared on dispose.
  ''' </summary>
  Private WithEvents イベントgAppEventMaker As 五clsEventMaker


  ''' <summary>
  ''' The handler must set wIsOK to True and may assign wMe_gmDlgID; otherwise the dialog shows a
  ''' message and closes.
  ''' </summary>
  Public Event ゲームカードサイズDlgの初期化をしてください(ByRef wIsOK As Boolean, ByRef wMe_gmDlgID As Integer,
                                                          ByRef wlstカードサイズ大中小モード As ListBox, ByRef wlst残り枚数でカードサイズ変更 As ListBox, ByRef wlstゲームカードのサイズ As ListBox, ByRef wlstゲームカードのサイズ変更比率 As ListBox)

  Public Event ゲームカードサイズDlgの_MenusEnabled_を設定してください(ByRef wmnuすべて元に戻す As ToolStripMenuItem, ByRef wmnu規定値にリセット As ToolStripMenuItem,
                                                                     ByVal rmlstカードサイズ大中小モード As Boolean, ByVal rmlst残り枚数でカードサイズ変更 As Boolean, ByVal rmlstゲームカードのサイズListIndex_0_4 As Integer, ByVal rmlstゲームカードのサイズ変更比率ListIndex_0_4 As Integer)
  Public Event ゲームカードサイズDlgの_ControlEvent_を処理してください(ByRef OpEvent_大中小1_残り枚数2_カードのサイズ3_変更比率4 As Integer, ByRef rlstカードサイズ大中小モード As ListBox, ByRef rlst残り枚数でカードサイズ変更 As ListBox, ByRef rlstゲームカードのサイズ As ListBox, ByRef rlstゲームカードのサイズ変更比率 As ListBox)

  ''' <summary>
  ''' The command code is 10 for revert all, 20 for reset to defaults, 1 to 5 for the card-count
  ''' items, and 99 for quitting the application.
  ''' </summary>
  Public Event ゲームカードサイズDlgの_MenuEvent_を処理してください(ByRef mnuすべて元に戻す10__mnu規定値にリセット20__mnuカード枚数指定Do_1_2_3_4_5__mnuこのアプリを終了99 As Integer, ByRef wlstカードサイズ大中小モード As ListBox, ByRef wlst残り枚数でカードサイズ変更 As ListBox, ByRef wlstゲームカードのサイズ As ListBox, ByRef wlstゲームカードのサイズ変更比率 As ListBox,
      ByVal rmlstカードサイズ大中小モード As Boolean, ByVal rmlst残り枚数でカードサイズ変更 As Boolean,
      ByVal rmlstゲームカードのサイズListIndex_0_4 As Integer, ByVal rmlstゲームカードのサイズ変更比率ListIndex_0_4 As Integer)


#Region "Form IniLoad"

  ''' <summary>
  ''' The op code is 0 for load, 1 for query unload, 2 for resize and 3 for save; it returns False
  ''' when no ini object exists.
  ''' </summary>
  Private Function zzAppIniFileOp(ByVal Load_0_QueryUnload_1_Resize_2_DoIniSave_3 As Long) As Boolean

    If gggAppIniFile Is Nothing Then Return False

    zzAppIniFileOp = gggAppIniFile.aaAppIniFileOp_フォームサイズと位置だけ_共通処理(CInt(Load_0_QueryUnload_1_Resize_2_DoIniSave_3), Me, "カードサイズオプション")
  End Function

#End Region

  '
  '** Event処理
  '
  Private Sub frmDlgGameCardSize_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    イベントgAppEventMaker = gAppEventMaker


    Dim wIsOK As Boolean

    ' Must be set before the event is raised, because the handler's selection changes fire
    ' SelectedIndexChanged immediately.
    mDlgLoading = True

    RaiseEvent ゲームカードサイズDlgの初期化をしてください(wIsOK, mMe_gmDlgID,
                                         lstカードサイズ大中小モード, lst残り枚数でカードサイズ変更, lstゲームカードのサイズ, lstゲームカードのサイズ変更比率)

    If wIsOK Then

      ' The snapshot is taken after the handler has chosen the initial selections.
      mlstカードサイズ大中小モード = lstカードサイズ大中小モード.SelectedIndex
      mlst残り枚数でカードサイズ変更 = lst残り枚数でカードサイズ変更.SelectedIndex

      mlstゲームカードのサイズListIndex_0_4 = lstゲームカードのサイズ.SelectedIndex
      mlstゲームカードのサイズ変更比率ListIndex_0_4 = lstゲームカードのサイズ変更比率.SelectedIndex

      gggbol = zzEnabledSet()


      mDlgLoading = False


      ' If no stored position can be applied, the form is placed with ⅩFormMove instead.
      If Not zzAppIniFileOp(0) Then

        gggint = ⅩFormMove(1220, Me, False, 0, 0, 0, 0, 0, False, Nothing)
      End If

      gggbol = ⅩForm_OwnerSet_IconSet_TextSet(Me, "", Me.Owner)

      ' Announces that this dialog is shown; its own handler below ignores notifications carrying
      ' its own ID.
      gggbol = イベントgAppEventMaker.MakeEventフォームの表示消去(mMe_gmDlgID, True)

    Else

      ⅩMsgBox_OK_情報("frmDlgGameCardSize_Load() 内でエラーが発生しました。")
      Me.Close()

    End If

  End Sub

  Private Sub mnu閉じる_Click(sender As Object, e As EventArgs) Handles mnu閉じる.Click

    Me.Close()
  End Sub

  Private Sub frmDlgGameCardSize_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing

    ' Size is recorded only while visible; the query-unload step always runs.
    If Me.Visible Then

      gggint = zzAppIniFileOp(2)
    End If

    gggint = zzAppIniFileOp(1)

    If イベントgAppEventMaker Is Nothing Then

      イベントgAppEventMaker = gAppEventMaker
    End If

    ' Announces that the dialog is gone, using the ID obtained during initialization.
    gggbol = イベントgAppEventMaker.MakeEventフォームの表示消去(mMe_gmDlgID, False)
  End Sub

  Private Sub frmDlgGameCardSize_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
  End Sub

  Private Sub frmDlgGameCardSize_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed

    qqqqq("frmDlgGameCardSize_Disposed")
    イベントgAppEventMaker = Nothing
    ' Reports disposal, code 2, to the application class.
    gmアプリ固有クラス.aaゲームカードサイズDlg_Load_1_Disposed_2(2, Nothing)
  End Sub

  Private Sub lstカードサイズ大中小モード_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstカードサイズ大中小モード.SelectedIndexChanged, lst残り枚数でカードサイズ変更.SelectedIndexChanged, lstゲームカードのサイズ.SelectedIndexChanged, lstゲームカードのサイズ変更比率.SelectedIndexChanged

    If gmアプリ終了する Then Exit Sub
    If mDlgLoading Then Exit Sub


    ' Maps the sender to a control code; for example, a change in lstゲームカードのサイズ gives 3, and an
    ' unknown sender gives 0 and is ignored.
    Dim ci As Integer = IIf(sender Is lstカードサイズ大中小モード, 1, IIf(sender Is lst残り枚数でカードサイズ変更, 2, IIf(sender Is lstゲームカードのサイズ, 3, IIf(sender Is lstゲームカードのサイズ変更比率, 4, 0))))
    If ci = 0 Then Exit Sub


    RaiseEvent ゲームカードサイズDlgの_ControlEvent_を処理してください(ci,
                                   lstカードサイズ大中小モード, lst残り枚数でカードサイズ変更, lstゲームカードのサイズ, lstゲームカードのサイズ変更比率)

    gggbol = zzEnabledSet()
  End Sub


  Private Sub mnuすべて元に戻す_Click(sender As Object, e As EventArgs) Handles mnuすべて元に戻す.Click, mnu規定値にリセット.Click,
                mnuカード枚数指定Do_1.Click, mnuカード枚数指定Do_2.Click, mnuカード枚数指定Do_3.Click, mnuカード枚数指定Do_4.Click, mnuカード枚数指定Do_5.Click, mnuこのアプリを終了.Click

    If gmアプリ終了する Then Exit Sub


    ' For example, mnuカード枚数指定Do_3 gives 3, and mnu規定値にリセット gives 20.
    Dim xme As Integer = IIf(sender Is mnuすべて元に戻す, 10, IIf(sender Is mnu規定値にリセット, 20,
                                 IIf(sender Is mnuカード枚数指定Do_1, 1, IIf(sender Is mnuカード枚数指定Do_2, 2, IIf(sender Is mnuカード枚数指定Do_3, 3, IIf(sender Is mnuカード枚数指定Do_4, 4, IIf(sender Is mnuカード枚数指定Do_5, 5, IIf(sender Is mnuこのアプリを終了, 99, 0))))))))

    If xme = 0 Then Exit Sub


    ' Quitting is forwarded only after the user confirms it.
    If xme = 99 Then

      If ⅩMsgBox_アプリ終了しますか() Then

        zzMenusOpCOM(99)
      End If

    Else

      zzMenusOpCOM(xme)
    End If

  End Sub

  Private Sub zzMenusOpCOM(ByRef mnuすべて元に戻す10__mnu規定値にリセット20__mnuカード枚数指定Do_1_2_3_4_5__mnuこのアプリを終了99 As Integer)

    If gmアプリ終了する Then Exit Sub
    ' Menu commands are also dropped while initialization is still running.
    If mDlgLoading Then Exit Sub


    RaiseEvent ゲームカードサイズDlgの_MenuEvent_を処理してください(mnuすべて元に戻す10__mnu規定値にリセット20__mnuカード枚数指定Do_1_2_3_4_5__mnuこのアプリを終了99,
                                   lstカードサイズ大中小モード, lst残り枚数でカードサイズ変更, lstゲームカードのサイズ, lstゲームカードのサイズ変更比率,
                                   mlstカードサイズ大中小モード <> 0, mlst残り枚数でカードサイズ変更 <> 0,
                                   mlstゲームカードのサイズListIndex_0_4, mlstゲームカードのサイズ変更比率ListIndex_0_4)

    ' Only revert and reset refresh the menu Enabled state; codes 1 to 5 and 99 do not.
    Select Case mnuすべて元に戻す10__mnu規定値にリセット20__mnuカード枚数指定Do_1_2_3_4_5__mnuこのアプリを終了99
      Case 10, 20

        gggbol = zzEnabledSet()
    End Select
  End Sub


  ''' <summary>
  ''' Sends the snapshot values, not the lists' current indexes, and always returns True.
  ''' </summary>
  Private Function zzEnabledSet() As Boolean

    RaiseEvent ゲームカードサイズDlgの_MenusEnabled_を設定してください(mnuすべて元に戻す, mnu規定値にリセット,
                             mlstカードサイズ大中小モード <> 0, mlst残り枚数でカードサイズ変更 <> 0, mlstゲームカードのサイズListIndex_0_4, mlstゲームカードのサイズ変更比率ListIndex_0_4)

    Return True
  End Function

  Private Sub イベントgAppEventMaker_スイスイとユラユラ開始と停止() Handles イベントgAppEventMaker.スイスイとユラユラ開始と停止
    If Not Me.Visible Then Exit Sub
    ' The dialog closes only when it is visible and the running flag is set.
    If Not ppスイスイフラフラ_いずれかあるいは両方_を実行中 Then Exit Sub

    Me.Close()
  End Sub

  Private Sub イベントgAppEventMaker_フォームの表示と消去(ByVal rフォーム名ID As Integer, r表示True消去False As Boolean) Handles イベントgAppEventMaker.フォームの表示と消去

    If gmアプリ終了する Then Exit Sub
    If Not Me.Visible Then Exit Sub

    If rフォーム名ID = mMe_gmDlgID Then Exit Sub

    ' Hide notifications are ignored; another dialog being shown closes this one unless it is one
    ' of the four listed IDs.
    If r表示True消去False Then
      Select Case rフォーム名ID
        Case gmEnumゲームDialog.gmDlgクリアならず_5543,
             gmEnumゲームDialog.gmDlgクリアならず_5545,
             gmEnumゲームDialog.gmDlgバトルならず_5560,
             gmEnumゲームDialog.gmDlg棚札を設置しますか_5586
          Exit Select
        Case Else

          Call mnu閉じる_Click(Nothing, Nothing)
      End Select
    End If

  End Sub

#End Region

End Class
