''' <summary>
''' A card-show options dialog that copies the settings held by gooClsCardShow into its lists and
''' check boxes and writes each user change straight back to them. It also starts single-mode or
''' multi-mode card shows through frmMain. On Load it raises an initialization event to get its
''' dialog ID, fills every control through aaBtnOptStateSet and matches its buttons to the current
''' show state. The mLoading flag keeps the change handlers quiet while controls are set from code.
''' Events from the shared event maker switch controls on and off during a show and close the dialog
''' when a game starts, when the スイスイ/ユラユラ features run, or when the owner says so.
''' </summary>
Public Class frmDlgカードショーオプション

    ''' <summary>
    ''' Filled in through the ByRef argument of the initialization event. It is then passed in every
    ''' show/hide notification so that listeners can tell which dialog it is.
    ''' </summary>
    Private mMe_gmDlgID As Integer = 0
    ''' <summary>
    ''' Set to True while controls are being set from code. Every handler exits early while it is
    ''' True, so setting a selection from code does not write back into gooClsCardShow or start a
    ''' show.
    ''' </summary>
    Private mLoading As Boolean
    '----------------------------------------------
    Public Event ダイアログの初期化をしてください(ByRef wIsOK As Boolean, ByRef wMe_gmDlgID As Integer)
    Public Event 他のウインドウが表示あるいは非表示になりました(ByVal rMe_gmDlgID As Integer, ByVal r表示変更ウインドウID As Integer, ByVal r表示True消去False As Boolean, ByRef wRet_rMe_gmDlgIDウインドウを消去しなさい As Boolean) 'スイスイ退避表示用
    '----------------------------------------------
    'ゲームの進行などをすべて管理するクラス
    '----------------------------------------------
    Private WithEvents イベントgAppEventMaker As 五clsEventMaker
    '----------------------------------------------

    Private Function zzAppIniFileOp(ByVal Load_0_QueryUnload_1_Resize_2_DoIniSave_3 As Long) As Boolean
        ' With no ini object this returns False, and Load then treats the form as having no saved
        ' position.
        If gggAppIniFile Is Nothing Then Return False
        Return gggAppIniFile.aaAppIniFileOp_フォームサイズと位置だけ_共通処理(Load_0_QueryUnload_1_Resize_2_DoIniSave_3, Me, "96258136")
    End Function
    Private Sub frmDlgカードショーオプション_Disposed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Disposed
        qqqqq("frmDlgカードショーオプション_Disposed")
        イベントgAppEventMaker = Nothing
        ' Tells gooClsCardShow that the dialog is gone, using mode 2 of its Load/Disposed switch.
        gooClsCardShow.aaカードショーオプションDlg_Load_1_Disposed_2(2, Nothing)
    End Sub
    Private Sub frmDlgカードショーオプション_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

    End Sub

    Private Sub frmDlgカードショーオプション_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The resize state is saved only while the form is visible; the QueryUnload save runs on
        ' every close.
        If Visible Then gggint = (zzAppIniFileOp(2) = True)
        gggint = (zzAppIniFileOp(1) = True)
        ' Makes sure an event source exists before the hide notification is raised.
        If (イベントgAppEventMaker Is Nothing) Then イベントgAppEventMaker = gAppEventMaker
        ' Announces that this dialog's ID is being hidden, which reaches every フォームの表示と消去 handler,
        ' this form's own included.
        gggbol = (イベントgAppEventMaker.MakeEventフォームの表示消去(mMe_gmDlgID, False))

    End Sub
    Private Sub frmDlgカードショーオプション_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        イベントgAppEventMaker = gAppEventMaker
        mLoading = True
        Dim ret_OK As Boolean = False
        ' A subscriber must set ret_OK to True and supply the dialog ID; otherwise an error
        ' message is shown and the form closes before any control is filled.
        RaiseEvent ダイアログの初期化をしてください(ret_OK, mMe_gmDlgID)
        If (ret_OK = False) Then
            ⅩMsgBox_OK_情報("frmDlgOptionKana_Load() 内でエラーが発生しました。")
            Me.Close()
            Exit Sub
        End If

        Dim op As String = ""
        ' An empty op refreshes every control at once.
        gggbol = (aaBtnOptStateSet(op))

        イベントgAppEventMaker_カードショー開始と停止(ppカードショー実行中)

        mLoading = False
        gggbol = (ⅩForm_OwnerSet_IconSet_TextSet(Me, "", Me.Owner))

        ' With no saved position, ⅩFormMove places the form instead.
        If (zzAppIniFileOp(0) = False) Then gggint = (ⅩFormMove(1220, Me, False, 0, 0, 0, 0, 0, False, Nothing))
        ' Announces that this dialog is now shown.
        gggbol = (イベントgAppEventMaker.MakeEventフォームの表示消去(mMe_gmDlgID, True))

    End Sub

    Private Sub lstカードショー実行モード_SelectedIndexChanged(eventSender As Object, eventArgs As EventArgs) Handles lstカードショー実行モード.SelectedIndexChanged
        If mLoading = True Then Exit Sub
        With lstカードショー実行モード
            ' Index 0 means loop and any other index means no loop, the inverse of the mapping in
            ' aaBtnOptStateSet.
            gooClsCardShow.pカードショーはループで実行 = (.SelectedIndex = 0)
        End With
    End Sub

    Private Sub chkすべてのカード型を使用_CheckStateChanged(eventSender As Object, eventArgs As EventArgs) Handles chkすべてのカード型を使用.CheckStateChanged
        If mLoading = True Then Exit Sub
        With chkすべてのカード型を使用
            gooClsCardShow.pすべてのカード型を使用する = (.CheckState = CheckState.Checked)
        End With
    End Sub

    Private Sub chkモード変更時に画面クリア_CheckStateChanged(eventSender As Object, eventArgs As EventArgs) Handles chkモード変更時に画面クリア.CheckStateChanged
        If mLoading = True Then Exit Sub
        With chkモード変更時に画面クリア
            gooClsCardShow.pカードショーループのモード変更時クリア = (.CheckState = CheckState.Checked)
        End With
    End Sub

    Private Sub lstカードイメージ_SelectedIndexChanged(eventSender As Object, eventArgs As EventArgs) Handles lstカードイメージ.SelectedIndexChanged
        If mLoading = True Then Exit Sub
        With lstカードイメージ
            ' The image index is stored as it stands, unlike the other lists, which store values
            ' one higher than the index.
            gooClsCardShow.pショーカードイメージ = (.SelectedIndex)
        End With
    End Sub

    Private Sub lstカードサイズ_SelectedIndexChanged(eventSender As Object, eventArgs As EventArgs) Handles lstカードサイズ.SelectedIndexChanged
        If mLoading = True Then Exit Sub
        With lstカードサイズ
            ' Stored values start at 1, so index 0 is stored as 1 and index 2 as 3.
            gooClsCardShow.pカードサイズ大中小 = (.SelectedIndex + 1)
        End With
    End Sub

    Private Sub lstショーカードの明るさ_SelectedIndexChanged(eventSender As Object, eventArgs As EventArgs) Handles lstショーカードの明るさ.SelectedIndexChanged
        If mLoading = True Then Exit Sub
        With lstショーカードの明るさ
            gooClsCardShow.pショーカードの明るさ = (.SelectedIndex + 1)
        End With
    End Sub

    ''' <summary>
    ''' Unlike the other lists, this one reacts to Click rather than SelectedIndexChanged.
    ''' </summary>
    Private Sub lstモードごとの出現回数_Click(sender As Object, e As EventArgs) Handles lstモードごとの出現回数.Click
        If mLoading = True Then Exit Sub
        With lstモードごとの出現回数
            gooClsCardShow.pモードごとの出現回数 = (.SelectedIndex + 1)
        End With
    End Sub

    Private Sub lstカードの移動ステップ数_SelectedIndexChanged(eventSender As Object, eventArgs As EventArgs) Handles lstカードの移動ステップ数.SelectedIndexChanged
        If mLoading = True Then Exit Sub
        With lstカードの移動ステップ数
            gooClsCardShow.pカードの移動ステップ数 = (.SelectedIndex + 1)
        End With

    End Sub
    Private Sub lstショーカードのスピード_SelectedIndexChanged(eventSender As Object, eventArgs As EventArgs) Handles lstショーカードのスピード.SelectedIndexChanged
        If mLoading = True Then Exit Sub
        With lstショーカードのスピード
            gooClsCardShow.pショーカードのスピード = (.SelectedIndex + 1)
        End With
    End Sub

    'op ""というだけで全部初期化
    Friend Function aaBtnOptStateSet(ByRef op As String) As Boolean
        ' op names a single gooClsCardShow property through NameOf, so a caller can refresh one
        ' control, for example by passing NameOf(pカードサイズ大中小). Any error jumps to L0, shows the
        ' error text and returns False.
        On Error GoTo L0
        ' Keeps the change handlers from writing the values back while the controls are being set.
        mLoading = True
        With gooClsCardShow
            If op = "" Or op = NameOf(.pカードショーはループで実行) Then
                lstカードショー実行モード.SelectedIndex = IIf(.pカードショーはループで実行, 0, 1)
            End If

            If op = "" Or op = NameOf(.pすべてのカード型を使用する) Then
                chkすべてのカード型を使用.CheckState = IIf(.pすべてのカード型を使用する, CheckState.Checked, CheckState.Unchecked)
            End If
            If op = "" Or op = NameOf(.pカードショーループのモード変更時クリア) Then
                chkモード変更時に画面クリア.CheckState = IIf(.pカードショーループのモード変更時クリア, CheckState.Checked, CheckState.Unchecked)
            End If
            If op = "" Or op = NameOf(.pショーカードイメージ) Then
                lstカードイメージ.SelectedIndex = (.pショーカードイメージ)
            End If
            If op = "" Or op = NameOf(.pカードサイズ大中小) Then
                ' A stored value of 1 selects index 0; a value outside the list's range raises an
                ' error that is handled at L0.
                lstカードサイズ.SelectedIndex = (.pカードサイズ大中小 - 1)
            End If
            If op = "" Or op = NameOf(.pショーカードの明るさ) Then
                lstショーカードの明るさ.SelectedIndex = (.pショーカードの明るさ - 1)
            End If
            If op = "" Or op = NameOf(.pモードごとの出現回数) Then
                lstモードごとの出現回数.SelectedIndex = (.pモードごとの出現回数 - 1)
            End If
            If op = "" Or op = NameOf(.pカードの移動ステップ数) Then
                lstカードの移動ステップ数.SelectedIndex = (.pカードの移動ステップ数 - 1)
            End If
            If op = "" Or op = NameOf(.pショーカードのスピード) Then
                lstショーカードのスピード.SelectedIndex = (.pショーカードのスピード - 1)
            End If
        End With
        mLoading = False
        Return True
' Reached only through On Error, because the success path has already returned.
L0:
        MsgBox(ErrorToString)
        Return False
    End Function

    Private Sub btn複数モード実行_Click(sender As Object, e As EventArgs) Handles btn複数モード実行.Click
        If mLoading = True Then Exit Sub
        ' Mode 0 asks frmMain to run the multi-mode show.
        frmMain.aaカードショー実行(0)
    End Sub

    '複数モード実行中に、この[カードショーループを停止]ボタンを押したとき
    Private Sub btnカードショーループを停止_Click(sender As Object, e As EventArgs) Handles btnカードショーループを停止.Click
        If mLoading = True Then Exit Sub
        ' Writes 999 into the shared stop-cause variable; the loop stops only when the show code
        ' reads it.
        gmカードループ停止原因 = 999
    End Sub
    Private Sub btn閉じる_Click(sender As Object, e As EventArgs) Handles btn閉じる.Click
        If mLoading = True Then Exit Sub
        Me.Close()
    End Sub

    '単独設定したカードショー
    Private Sub btnズーム_Click(sender As Object, e As EventArgs) Handles btnズーム.Click, btnスライド.Click, btnジャンプ.Click, btnクルクル.Click, btnストップ.Click, btnフラフラ.Click, btnスクスク.Click, btnペタペタ.Click, btnアチコチ.Click
        If mLoading = True Then Exit Sub
        Dim shownum As Integer
        ' Maps the clicked button to show number 1 to 9. The numbers do not follow the order of
        ' the Handles list: btnジャンプ gives 2 and btnスライド gives 3. Any other sender gives 0, and
        ' then nothing runs.
        shownum = IIf(sender.Equals(btnズーム), 1,
                  IIf(sender.Equals(btnジャンプ), 2,
                  IIf(sender.Equals(btnスライド), 3,
                  IIf(sender.Equals(btnクルクル), 4,
                  IIf(sender.Equals(btnストップ), 5,
                  IIf(sender.Equals(btnアチコチ), 6,
                  IIf(sender.Equals(btnペタペタ), 7,
                  IIf(sender.Equals(btnスクスク), 8,
                  IIf(sender.Equals(btnフラフラ), 9, 0)))))))))
        If (shownum <> 0) Then
            frmMain.aaカードショー実行(shownum)
        End If
    End Sub

    Private Sub btn複数モード設定_Click(eventSender As Object, eventArgs As EventArgs) Handles btn複数モード設定.Click
        If mLoading = True Then Exit Sub
        ' A running test show is first signalled to stop, and the code waits one second before it
        ' opens the multi-mode picker.
        If ppカードショーテスト実行中 = True Then
            gmカードループ停止原因 = 999
            Sleep(1000)
        End If
        ' The picker opens with this form as its owner.
        gggbol = (frmDlgカードショー複数モード選択.DlgShow1(Me))
    End Sub


    Private Sub イベントgAppEventMaker_カードショー開始と停止(ByVal r開始true停止false As Boolean) Handles イベントgAppEventMaker.カードショー開始と停止
        ' While a show runs, the start controls are disabled and only the stop button is enabled;
        ' when it ends, the reverse holds.
        Dim rEnab As Boolean = (r開始true停止false = False)

        lstカードショー実行モード.Enabled = rEnab
        btn複数モード実行.Enabled = rEnab
        btn複数モード設定.Enabled = rEnab
        btnズーム.Enabled = rEnab
        btnジャンプ.Enabled = rEnab
        btnスライド.Enabled = rEnab
        btnクルクル.Enabled = rEnab
        btnストップ.Enabled = rEnab
        btnアチコチ.Enabled = rEnab
        btnペタペタ.Enabled = rEnab
        btnスクスク.Enabled = rEnab
        btnフラフラ.Enabled = rEnab
        btnカードショーループを停止.Enabled = (rEnab = False)
    End Sub

    Private Sub イベントgAppEventMaker_ゲーム開始と停止(ByVal r開始True停止False As Boolean, ByRef wOptionRetStr As String) Handles イベントgAppEventMaker.ゲーム開始と停止
        ' Closes only when a game starts and only if the dialog is visible; a game stopping leaves
        ' it open.
        If (Me.Visible And r開始True停止False) Then btn閉じる_Click(Nothing, Nothing)
    End Sub
    Private Sub イベントgAppEventMaker_スイスイとユラユラ開始と停止() Handles イベントgAppEventMaker.スイスイとユラユラ開始と停止
        ' Closes while visible if either or both of those features are running.
        If (Me.Visible And ppスイスイフラフラ_いずれかあるいは両方_を実行中) Then btn閉じる_Click(Nothing, Nothing)
    End Sub

    Private Sub イベントgAppEventMaker_フォームの表示と消去(ByVal rフォーム名ID As Integer, ByVal r表示True消去False As Boolean) Handles イベントgAppEventMaker.フォームの表示と消去

        Dim rRet_rMe_gmDlgIDウインドウを消去しなさいTrue As Boolean
        ' Passes every show/hide of any form on to this dialog's owner, which answers through the
        ' ByRef flag whether this dialog should close.
        RaiseEvent 他のウインドウが表示あるいは非表示になりました(mMe_gmDlgID, rフォーム名ID, r表示True消去False, rRet_rMe_gmDlgIDウインドウを消去しなさいTrue)

        '消去するウインドウを選択すべきか?
        If (rRet_rMe_gmDlgIDウインドウを消去しなさいTrue = True) Then
            btn閉じる_Click(Nothing, Nothing) '閉じる実行
        End If
    End Sub

End Class
