''' <summary>
''' Dialog for editing the twelve colours of a colour scheme and the font name and bold style,
''' pushing each change straight to frmMain so it shows at once. 色設定ダイアログShow0 copies the caller's
''' default and current values into three parallel sets (defaults, values at open, working values),
''' builds the colour picker and the red selection frame, and shows the form. Clicking a sample
''' label selects a slot and loads its colour into the picker, and picker events write back into
''' that slot. Every change re-runs zz入出力の許可禁止を設定, which enables each revert button only while the
''' working values differ from the values at open or from the defaults. mNew実行中 and mLoading block
''' the event handlers until setup has run and while controls are being filled by code.
''' </summary>
Public Class frmDlgColorFontSet

        ''' <summary>
        ''' Passed to the show/hide events so other dialogs can tell this form apart, and used to
        ''' decide when this form must close.
        ''' </summary>
        Private mMe_gmDlgID As Integer = 0
        '%%%% ダイアログをdialogに指定したものは、
        '最初に、フォームの中のものをIniから読み込みして、
        '後でフォームの中のものをIniファイルに書き出す。
        Private mNew実行中 As Boolean = True 'これでイベントを回避させる。
        ''' <summary>
        ''' While True, the handlers and helpers return at once, so controls set by code do not feed
        ''' back into the working values.
        ''' </summary>
        Private mLoading As Boolean
        ''' <summary>
        ''' Sized 0 to 12, but only slots 1 to 12 are used, the same as the colour arrays below;
        ''' zzSetObj fills and clears it.
        ''' </summary>
        Private m色サンプル(12) As Label
        ''' <summary>
        ''' Slot 1 to 12 that picker changes are written to, set by the sample label click handler.
        ''' </summary>
        Private mCurIDX As Integer
        ''' <summary>
        ''' Red frame drawn around the selected sample label.
        ''' </summary>
        Private mWaku As 五clsWakuwaku

        ''' <summary>
        ''' Defaults, values at open and working values; the revert buttons copy the first two into
        ''' mNewColor.
        ''' </summary>
        Private mDEFColor(12) As Integer
        Private mOldColor(12) As Integer
        Private mNewColor(12) As Integer
        Private mOldFont As String
        Private mDefFont As String
        Private mNewFont As String

        Private mOldBold As Boolean

        Private mDefBold As Boolean
        Private mNewBold As Boolean
        '--------------------------------------
        Private mUserピタペタ As Boolean
        Private mKeyDown As Boolean
        '##################################################################

        '#################################################################
        Private WithEvents イベントgAppEventMaker As 五clsEventMaker
        '#################################################################
        Private WithEvents o色見本 As 五clsColorSetUa = Nothing
        ''' <summary>
        ''' Passed to the 五clsColorSetUa constructor; the colour-change handler ignores events while
        ''' it is True.
        ''' </summary>
        Private flg_o色見本Loading As Boolean = True

    ''' <summary>
    ''' The number picks the operation (0 load, 1 query unload, 2 resize, 3 save); the form text
    ''' prefixed with "-" goes along with it. Returns False when no ini file object exists.
    ''' </summary>
    Private Function zzAppIniFileOp(ByVal Load_0_QueryUnload_1_Resize_2_DoIniSave_3 As Long) As Boolean
        If gggAppIniFile Is Nothing Then Return False
        Return gggAppIniFile.aaAppIniFileOp_フォームサイズと位置だけ_共通処理(CInt(Load_0_QueryUnload_1_Resize_2_DoIniSave_3), Me, "-" & Me.Text)
    End Function
    ''' <summary>
    ''' Entry point instead of Load: must run before the form is usable, because it clears mNew実行中
    ''' and wires the labels. The ByRef arrays are only read, at indexes 1 to 12, so each must have
    ''' at least 13 elements.
    ''' </summary>
    Friend Function 色設定ダイアログShow0(ByRef rゲーム実行中です As Boolean _
                        , ByVal rMe_gmDlgID As Integer, ByVal rMe_Text As String _
                        , ByRef rDEFColor() As Integer, ByRef rCurColor() As Integer _
                        , ByRef rDEFFont As String, ByRef rOldFont As String, ByRef rDEFBold As Boolean, ByRef rOldBold As Boolean) As Boolean
        mMe_gmDlgID = rMe_gmDlgID
        mNew実行中 = False
        mLoading = True
        mKeyDown = False
        Try
            イベントgAppEventMaker = gAppEventMaker
            Dim i As Integer
            gggbol = zzSetObj(1)

            If mWaku Is Nothing Then
                mWaku = New 五clsWakuwaku
                mWaku.aa_Make(Me, 2, System.Drawing.Color.Red)
                mWaku.aa_BringToFront()
            End If

            ' Cleared before the picker and the font list are set up, so zzフォント関連操作(1) and
            ' zzラベルにすべての色を設定 do not return early on their guard.
            mLoading = False

            Me.o色見本 = New 五clsColorSetUa(flg_o色見本Loading, Me _
                                             , Me.lblColorBoxTMP, True _
                                             , 五clsColorSetUa.EnmCboxMainPich.Pich3 _
                                             , 五clsColorSetUa.EnmGradationBoxSize.GBS3 _
                                             , 五clsColorSetUa.EnmCboxGradationType.g2 _
                                             , 五clsColorSetUa.EnmFrameWidth.FRMW3 _
                                             , 五clsColorSetUa.EnmOutSideLineWidth.OSLW3 _
                                             , &HFF0000, &HC0C0C0)


            ' All three colour sets start equal, so both colour revert buttons begin disabled
            ' unless the current colours already differ from the defaults.
            For i = 1 To 12
                mDEFColor(i) = rDEFColor(i)
            Next i
            For i = 1 To 12
                mOldColor(i) = rCurColor(i)
            Next i
            For i = 1 To 12
                mNewColor(i) = mOldColor(i)
            Next i
            mDefFont = rDEFFont
            mOldFont = rOldFont
            mNewFont = mOldFont
            mDefBold = rDEFBold
            mOldBold = rOldBold

            mNewBold = mOldBold
            ' Fills the font list if it is empty and selects frmMain's current font and bold
            ' state.
            gggbol = zzフォント関連操作(1, False)


            gggbol = zzラベルにすべての色を設定()

            ' When no saved size and position can be loaded, the form is placed by ⅩFormMove
            ' instead.
            If zzAppIniFileOp(0) = False Then
                gggint = CInt(ⅩFormMove(1220, Me, False, 0, 0, 0, 0, 0, False, Nothing))
            End If
            ' Announces that this dialog is shown, so other dialogs listening on the shared event
            ' maker can react.
            gggbol = イベントgAppEventMaker.MakeEventフォームの表示消去(mMe_gmDlgID, True)

            gggbol = ⅩForm_OwnerSet_IconSet_TextSet(Me, rMe_Text, frmMain)
            Me.Show()
            ' A Nothing sender maps to slot 1, so slot 1 starts selected and framed.
            Call lbl配色セット_1_Click(Nothing, Nothing)
        Catch ex As Exception
            Call ⅩMsgBox_OK_情報("frmDlgColorFontSet_Load()" & gggCR2 & ex.ToString)
        End Try
        ' Reached even after the catch, so an exception during setup still leaves the handlers
        ' active.
        mLoading = False
        Return True
    End Function

    ''' <summary>
    ''' Teardown order: release the picker, announce the hide, drop the label references, then store
    ''' size and position through the resize and query-unload operations before deleting the frame.
    ''' </summary>
    Private Sub frmDlgColorFontSet_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        o色見本.Dispose()

        gggbol = イベントgAppEventMaker.MakeEventフォームの表示消去(mMe_gmDlgID, False)
        gggbol = zzSetObj(2)
        gggint = CInt(zzAppIniFileOp(2) = True)
        gggint = CInt(zzAppIniFileOp(1) = True)
        gggbol = mWaku.aa_Delete()
        mWaku = Nothing
    End Sub

    Private Sub frmDlgColorFontSet_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed
        qqqqq("frmDlgColorFontSet_Disposed")
        イベントgAppEventMaker = Nothing
        ' Tells frmMain that this dialog is gone (operation 2).
        frmMain.aa色とフォントの設定Dlg_Load_1_Disposed_2(2, Nothing)
    End Sub

    Private Sub lbl配色セット_1_Click(sender As Object, e As EventArgs) Handles lbl配色セット_2.Click, lbl配色セット_1.Click, lbl配色セット_9.Click, lbl配色セット_8.Click, lbl配色セット_6.Click, lbl配色セット_5.Click, lbl配色セット_4.Click, lbl配色セット_3.Click, lbl配色セット_12.Click, lbl配色セット_11.Click, lbl配色セット_10.Click, lbl配色セット_7.Click
        If (mLoading Or mNew実行中) Then Return
        If gmアプリ終了する Then Return
        Dim i As Integer
        ' Maps the clicked label to its slot 1 to 12; any other sender, including Nothing, yields
        ' 0, which the next line turns into 1.
        i = CInt(IIf(sender Is lbl配色セット_1, 1, IIf(sender Is lbl配色セット_2, 2, IIf(sender Is lbl配色セット_3, 3, IIf(sender Is lbl配色セット_4, 4, IIf(sender Is lbl配色セット_5, 5, IIf(sender Is lbl配色セット_6, 6, IIf(sender Is lbl配色セット_7, 7, IIf(sender Is lbl配色セット_8, 8, IIf(sender Is lbl配色セット_9, 9, IIf(sender Is lbl配色セット_10, 10, IIf(sender Is lbl配色セット_11, 11, IIf(sender Is lbl配色セット_12, 12, 0)))))))))))))
        If i = 0 Then i = 1
        mCurIDX = i
        With m色サンプル(i)
            ' Frame hugs the label with a 4-pixel margin: a 20x20 label at (100,50) gets a frame
            ' at (96,46) sized 27x27.
            mWaku.aa_位置サイズ_Set(.Left - 4, .Top - 4, .Width + 7, .Height + 7, 2)
        End With
        If Not o色見本 Is Nothing Then
            o色見本.CboxCurMainColor = mNewColor(i)
        End If
    End Sub

    Private Sub chk太字_CheckStateChanged(sender As Object, e As EventArgs) Handles chk太字.CheckStateChanged
        If (mLoading Or mNew実行中) Then Return
        mNewBold = chk太字.Checked
        ' Bold is sent to frmMain at once; the font name follows the same path through
        ' zzフォント関連操作(2).
        frmMain.pフォント太字 = mNewBold
        Call zz入出力の許可禁止を設定()
    End Sub

    Private Sub lstフォント名_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstフォント名.SelectedIndexChanged
        If (mLoading Or mNew実行中) Then Return
        gggbol = zzフォント関連操作(2, False)
    End Sub

    Private Sub btn閉じる_Click(sender As Object, e As EventArgs) Handles btn閉じる.Click

        Me.Close()
    End Sub

    Private Sub btnすべて元の状態に戻す_Click(sender As Object, e As EventArgs) Handles btnすべて元の状態に戻す.Click _
        , btnアプリの初期設定に戻す.Click, btn元のフォントに戻す.Click, btn初期設定のフォントに戻す.Click
        If (mLoading Or mNew実行中) Then Return
        If gmアプリ終了する Then Return
        Dim i As Integer
        ' Codes 2 and 3 revert colours to the values at open or the defaults; 12 and 13 do the
        ' same for font and bold. A sender matching no button yields 0, so only the button states
        ' are refreshed.
        i = CInt(IIf(sender Is btnすべて元の状態に戻す, 2 _
            , IIf(sender Is btnアプリの初期設定に戻す, 3 _
            , IIf(sender Is btn元のフォントに戻す, 12 _
            , IIf(sender Is btn初期設定のフォントに戻す, 13, 0)))))
        Try
            Dim j As Integer
            Select Case i
                Case 2
                    '色元に戻す
                    For j = 1 To 12
                        mNewColor(j) = mOldColor(j)
                    Next j
                Case 3
                    '色初期設定に戻す
                    For j = 1 To 12
                        mNewColor(j) = mDEFColor(j)
                    Next j
            End Select
            If i = 2 Or i = 3 Then
                Call zzラベルにすべての色を設定()
                ' The whole scheme goes to frmMain, is applied to all items (argument 0) and
                ' rebuild mode 2 is set.
                frmMain.p配色データーを全て設定(mNewColor(1), mNewColor(2), mNewColor(3), mNewColor(4), mNewColor(5), mNewColor(6), mNewColor(7), mNewColor(8), mNewColor(9), mNewColor(10), mNewColor(11), mNewColor(12))
                frmMain.p配色データーを全ての実体に設定(0)
                frmMain.aa再作成モードの設定(2)
            End If
            Select Case i
                Case 12
                    '色スタイル元に戻す
                    mNewFont = mOldFont
                    mNewBold = mOldBold
                Case 13
                    '色スタイル初期設定
                    mNewFont = mDefFont
                    mNewBold = mDefBold
            End Select

            If i = 12 Or i = 13 Then
                frmMain.pフォント名pフォント太字同時設定(mNewFont, mNewBold)
                ' Re-syncs the list and checkbox to frmMain's new font; it raises mLoading while
                ' doing so, so their change handlers do not fire back.
                gggbol = zzフォント関連操作(1, True)
                frmMain.aa再作成モードの設定(2)
            End If

            Call zz入出力の許可禁止を設定()
            qqqqq("Call " & sender.ToString & "_Click() ")
        Catch ex As Exception
            MsgBox("ERROR in " & sender.ToString & "_Click() " & ex.ToString)
        End Try
    End Sub

    Private Sub o色見本_OnColorChanged(ByVal rCurMainColor As Integer, ByVal rCurColor As Integer, ByVal rChangeMode As 五clsColorSetUa.EnmColorChangeMode, ByVal rEventMouseUp As Boolean) Handles o色見本.OnCboxColorChanged
        If mLoading Then Return
        If flg_o色見本Loading Then Return
        ' Negative colour values are ignored.
        If rCurColor < 0 Then

            Return
        End If
        ' While dragging only the label previews the colour; the working value and frmMain change
        ' only when the mouse button is released.
        m色サンプル(mCurIDX).BackColor = Drawing.ColorTranslator.FromWin32(rCurColor)
        If rEventMouseUp = False Then Return
        mNewColor(mCurIDX) = rCurColor
        m色サンプル(mCurIDX).BackColor = Drawing.ColorTranslator.FromWin32(mNewColor(mCurIDX))
        frmMain.p配色データー(mCurIDX) = mNewColor(mCurIDX)
        ' Only the item for the current slot is refreshed, unlike the full revert, which passes 0.
        frmMain.p配色データーを全ての実体に設定(mCurIDX)
        frmMain.aa再作成モードの設定(2)
        Call zz入出力の許可禁止を設定()
        gggbol = frmMain.frmMain_Refresh_BackColor()

    End Sub
    Private Function zzラベルにすべての色を設定() As Boolean
        If (mLoading Or mNew実行中) Then Return False
        Dim i As Integer
        For i = 1 To 12
            m色サンプル(i).BackColor = System.Drawing.ColorTranslator.FromWin32(mNewColor(i))
        Next
        Call zz入出力の許可禁止を設定()
        ' Also resets the selection and frame to slot 1.
        Call lbl配色セット_1_Click(Nothing, Nothing)
        Return True
    End Function
    Public Function zz入出力の許可禁止を設定() As Boolean
        If (mLoading Or mNew実行中) Then Return False
        If o色見本 Is Nothing Then Return False
        Dim i As Integer
        Dim mb變更がある As Boolean = False
        For i = 1 To 12
            ' Colours are compared within the picker's tolerance for its current mode, not
            ' exactly; the loop stops at the first slot that differs.
            mb變更がある = Not o色見本.Cbox色1色2は現在モードでの誤差範囲内で同じ(mNewColor(i), mOldColor(i))
            If mb變更がある Then Exit For
        Next
        btnすべて元の状態に戻す.Enabled = mb變更がある '色の変更があって、
        '
        mb變更がある = False
        For i = 1 To 12
            mb變更がある = Not o色見本.Cbox色1色2は現在モードでの誤差範囲内で同じ(mNewColor(i), mDEFColor(i))
            If mb變更がある Then Exit For
        Next
        btnアプリの初期設定に戻す.Enabled = mb變更がある '色の変更があって、

        ' Font and bold are compared exactly.
        btn元のフォントに戻す.Enabled = (mNewFont <> mOldFont) Or (mNewBold <> mOldBold)
        btn初期設定のフォントに戻す.Enabled = (mNewFont <> mDefFont) Or (mNewBold <> mDefBold)
    End Function
    ''' <summary>
    ''' 1 points the sample slots at the twelve labels; any other value clears them, as done on
    ''' close.
    ''' </summary>
    Private Function zzSetObj(ByRef op As Integer) As Boolean
        Dim i As Integer
        If op = 1 Then
            m色サンプル(1) = lbl配色セット_1
            m色サンプル(2) = lbl配色セット_2
            m色サンプル(3) = lbl配色セット_3
            m色サンプル(4) = lbl配色セット_4
            m色サンプル(5) = lbl配色セット_5
            m色サンプル(6) = lbl配色セット_6
            m色サンプル(7) = lbl配色セット_7
            m色サンプル(8) = lbl配色セット_8
            m色サンプル(9) = lbl配色セット_9
            m色サンプル(10) = lbl配色セット_10
            m色サンプル(11) = lbl配色セット_11
            m色サンプル(12) = lbl配色セット_12
        Else
            For i = 1 To UBound(m色サンプル)
                m色サンプル(i) = Nothing
            Next
        End If
        Return True
    End Function
    Private Function zzフォント関連操作(op As Integer, mLoadingを無視する As Boolean) As Boolean
        If (mLoading Or mNew実行中) Then Return False
        Select Case op
            Case 1 '初期処理
                Try
                    Dim mFont As String
                    ' The font list is built only once, when it is empty; later calls just
                    ' reselect.
                    If lstフォント名.Items.Count = 0 Then
                        lstフォント名.Items.Clear()
                        Dim mFontNames() As String = New String() {""}
                        Call Ⅹフォントコンボ簡易リスト作成(mFontNames, Nothing, "", "", True)
                        gggint = Ⅹリストボックスに_文配列からリストを入れる(lstフォント名, mFontNames, True, -1, -1)
                    End If
                    mFont = frmMain.pフォント名
                    mLoading = True
                    ' FindString selects the first entry that starts with the name, or -1 (no
                    ' selection) when none does.
                    lstフォント名.SelectedIndex = lstフォント名.FindString(mFont)
                    chk太字.Checked = frmMain.pフォント太字
                    mLoading = False
                Catch ex As Exception
                    Call ⅩMsgBox_OK_情報("btnスタイル_Click()" & gggCR2 & ex.ToString)
                End Try
            Case 2
                ' Reads the chosen item and sends it to frmMain straight away.
                mNewFont = lstフォント名.SelectedItem.ToString()
                frmMain.pフォント名 = mNewFont
                Call zz入出力の許可禁止を設定()
        End Select
        Return True
    End Function

    Private Sub イベントgAppEventMaker_フォームの表示と消去(rフォーム名ID As Integer, r表示True消去False As Boolean) Handles イベントgAppEventMaker.フォームの表示と消去
        If Me.Visible = False Then Return
        If gmアプリ終了する Then Return
        ' The shared rule decides whether showing or hiding another window must close this one; if
        ' so it closes the same way as the close button.
        If GMCOM_Dlgs他のウインドウの表示_非表示イベントで_rMe_ウインドウを消去しなさい(mMe_gmDlgID, rフォーム名ID, r表示True消去False) = False Then Return
        btn閉じる_Click(Nothing, Nothing)
    End Sub

End Class
