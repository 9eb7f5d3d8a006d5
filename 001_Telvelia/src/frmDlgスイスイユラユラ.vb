' A settings dialog: each list, check box and radio button change is written into the shared
' object gmスイスイ共用クラス or into ooユラユラ, which Load takes from frmMain, and aaBtnOptStateSet copies
' those values back into the controls. Load first raises an initialisation event so the owner can
' approve the dialog and give its ID, then fills the lists, places the window, creates the colour
' sample o色見本 and announces that the form is shown. The flags mNew実行中, mLoading, mDlgLoading and
' mThisCall make the change handlers skip while the code itself is setting controls. Menu commands
' go to frmMain, and app-wide events from イベントgAppEventMaker enable menus or close the dialog.
Option Strict Off
Option Explicit On


Partial Public Class 四frmDlgスイスイユラユラ
	''' <summary>
	''' Starts True so every change handler that tests it returns while the controls are still being
	''' built before Load; Load clears it first.
	''' </summary>
	Dim mNew実行中 As Boolean = True
	''' <summary>
	''' Dialog ID filled in by the owner through the ByRef argument of the initialisation event; it
	''' is sent with every show/hide notification, and notices about this same ID are ignored.
	''' </summary>
	Dim mMe_gmDlgID As Integer = 0
	''' <summary>
	''' Stops o色見本_OnCboxColorChanged from acting until Load has finished setting up the colour
	''' sample and the lists.
	''' </summary>
	Dim mDlgLoading As Boolean = True
	''' <summary>
	''' The handler must set wIsOK to True and give the dialog ID. If it does not, Load reports an
	''' error and closes the form.
	''' </summary>
	Event スイスイユラユラ設定Dlgの初期化をしてください(ByRef wIsOK As Boolean, ByRef wMe_gmDlgID As Integer)
	''' <summary>
	''' Raised for each form shown or hidden anywhere in the app. If the handler sets the last ByRef
	''' argument to True, this dialog closes itself.
	''' </summary>
	Event 他のウインドウが表示あるいは非表示になりました(ByVal rMe_gmDlgID As Integer, ByVal r表示変更ウインドウID As Integer, ByVal r表示True消去False As Boolean, ByRef wRet_rMe_gmDlgIDウインドウを消去しなさい As Boolean)
	''' <summary>
	''' While True, list and check handlers do not write back to the shared settings, so code that
	''' fills controls does not feed its own values back.
	''' </summary>
	Dim mLoading As Boolean = True
	''' <summary>
	''' Chooses the colour layout. When True, the user picks either the background colour or the
	''' card frame colour. When False, only the background colour is shown. Load sets it to False.
	''' </summary>
	Dim mUserSTD As Boolean
	Dim mUserかなカナ As Boolean
	''' <summary>
	''' Passes the operation code named by the parameter (0 load, 1 query unload, 2 resize, 3 save)
	''' to the common ini helper for this form. Returns False when there is no ini object, so the
	''' caller can fall back to a default placement.
	''' </summary>
	Private Function zzAppIniFileOp(ByVal Load_0_QueryUnload_1_Resize_2_DoIniSave_3 As Long) As Boolean
		If gggAppIniFile Is Nothing Then
			zzAppIniFileOp = False
			Exit Function
		End If
		zzAppIniFileOp = gggAppIniFile.aaAppIniFileOp_フォームサイズと位置だけ_共通処理(Load_0_QueryUnload_1_Resize_2_DoIniSave_3, Me, "3840")
	End Function
	''' <summary>
	''' The order matters. The lists are filled while mLoading is True. aaBtnOptStateSet runs only
	''' after mLoading is False, because it sets and clears the flag itself. The colour sample is
	''' created before zzColorBox状態設定, which exits early while o色見本 is Nothing.
	''' </summary>
	Private Sub 四frmDlgスイスイユラユラ_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		イベントgAppEventMaker = gAppEventMaker
		mNew実行中 = False
		mDlgLoading = True
		Dim wIsOK As Boolean
		RaiseEvent スイスイユラユラ設定Dlgの初期化をしてください(wIsOK, mMe_gmDlgID)
		If wIsOK Then
			' From here on ooユラユラ is the same object frmMain uses, so changes made here act on it
			' directly and its change events reach this form.
			ooユラユラ = frmMain.ooユラユラ
			mLoading = True
			mUserSTD = False
			mUserかなカナ = True
			pnlかなカナ用.Visible = mUserかなカナ
			pnlかなカナ用.Top = 276
			lbl背景色かなカナ.Top = rdbtn背景色.Top
			gggbol = gmスイスイ共用クラス.pスイスイ背景画像リストボックス操作(lst背景画像の切り替え)
			' The list helper returns the index to select, so the list reflects the current
			' multiplier as soon as it is filled.
			lst変化スピード倍数.SelectedIndex = ooユラユラ.p画像の変化スピード特別倍数_ListBox初期化(lst変化スピード倍数)
			mLoading = False
			mDlgLoading = False
			' The empty string makes aaBtnOptStateSet refresh every control instead of one named
			' property.
			aaBtnOptStateSet("")
			mn8スイスイ用カード型を設定.Visible = gm使用するmn8スイスイ用カード型を設定
			zzAppIniFileOp(2)
			mDlgLoading = False
			' If the ini load reports False, meaning no saved placement was applied, ⅩFormMove
			' places the form instead.
			If zzAppIniFileOp(0) = False Then gggint = CInt(ⅩFormMove(1220, Me, False, 0, 0, 0, 0, 0, False, Nothing) = True)
			gggbol = ⅩForm_OwnerSet_IconSet_TextSet(Me, "", Owner)
			' Tells the other forms that this dialog is now shown. FormClosing sends the matching
			' False.
			gggbol = イベントgAppEventMaker.MakeEventフォームの表示消去(mMe_gmDlgID, True)
			o色見本 = New 五clsColorSetUa(flg_o色見本Loading, Me, 232, 52, 172, 172, True, 五clsColorSetUa.EnmCboxMainPich.Pich3 _
			   , 五clsColorSetUa.EnmGradationBoxSize.GBS3, 五clsColorSetUa.EnmCboxGradationType.g2, 五clsColorSetUa.EnmFrameWidth.FRMW3 _
			   , 五clsColorSetUa.EnmOutSideLineWidth.OSLW3, &HFF0000, 12632256)
			'チェック枠の色はランダムの再設定は、イベントgAppEventMaker_スイスイとユラユラ開始と停止();ここのzzColorBox状態設定で行われる
			イベントgAppEventMaker_スイスイとユラユラ開始と停止()
			' Runs after the start/stop handler so the colour boxes reflect the menu and list
			' state it may have just changed.
			gggbol = zzColorBox状態設定()
			lblカバー1.Visible = False
			lblカバー2.Visible = False
			lblカバー1.Left = 435
			lblカバー2.Left = 575
		Else
			ⅩMsgBox_OK_情報("四frmDlgスイスイユラユラ() 内でエラーが発生しました。")
			Me.Close()
		End If
	End Sub
	''' <summary>
	''' Replays the background-image list change once the form is visible and mLoading is False.
	''' This pushes the current selection into the shared settings and syncs the radio buttons and
	''' colour boxes.
	''' </summary>
	Private Sub 四frmDlgスイスイユラユラ_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
		lst背景画像を表示_SelectedIndexChanged(Nothing, Nothing)
	End Sub
	Private Sub mnu閉じる_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu閉じる.Click
		Me.Close()
	End Sub
	''' <summary>
	''' Disposes the colour sample and saves position and size, with the resize save done only while
	''' the window is still visible. It fetches the event maker again if Disposed already cleared
	''' it, so the hide notification is always sent.
	''' </summary>
	Private Sub 四frmDlgスイスイユラユラ_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
		If o色見本 IsNot Nothing Then o色見本.Dispose()
		If Me.Visible = True Then gggint = CInt(zzAppIniFileOp(2) = True)
		gggint = CInt(zzAppIniFileOp(1) = True)
		If イベントgAppEventMaker Is Nothing Then イベントgAppEventMaker = gAppEventMaker
		gggbol = イベントgAppEventMaker.MakeEventフォームの表示消去(mMe_gmDlgID, False)
	End Sub
	''' <summary>
	''' Setting the WithEvents field to Nothing detaches this form's handlers from the app event
	''' source. The shared class is then told, with code 2, that the dialog is gone.
	''' </summary>
	Private Sub 四frmDlgスイスイユラユラ_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed
		qqqqq("四frmDlgスイスイユラユラ_Disposed")
		イベントgAppEventMaker = Nothing
		gmスイスイ共用クラス.aaスイスイユラユラ設定Dlg_Load_1_Disposed_2(2, Nothing)
	End Sub
    Private Sub mn8suiyula_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mn8suiyula.Click
    End Sub
    Private Sub mn8スイスイとユラユラを実行_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mn8スイスイとユラユラを実行.Click
        frmMain.mn8スイスイとユラユラを実行_Click(Nothing, Nothing)
    End Sub
    Private Sub mn8スイスイとユラユラすべて停止_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mn8スイスイとユラユラすべて停止.Click
        frmMain.mn8スイスイとユラユラすべて停止_Click(Nothing, Nothing)
	End Sub
	Private Sub mn8スイスイ実行_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mn8スイスイ実行.Click
		frmMain.mn8スイスイ実行_Click(Nothing, New System.EventArgs())
	End Sub
	Private Sub mn8スイスイ停止_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mn8スイスイ停止.Click
		frmMain.mn8スイスイ停止_Click(Nothing, New System.EventArgs())
	End Sub
	Private Sub mn8ユラユラ実行_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mn8ユラユラ実行.Click
		frmMain.mn8ユラユラ実行_Click(Nothing, New System.EventArgs())
	End Sub
	Private Sub mn8ユラユラ停止_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mn8ユラユラ停止.Click
		frmMain.mn8ユラユラ停止_Click(Nothing, New System.EventArgs())
	End Sub
    Private Sub mn8スイスイ画像を設定_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mn8スイスイ画像を設定.Click
        frmMain.mn8スイスイ画像を設定_Click(Nothing, Nothing)
    End Sub
    Private Sub mn8スイスイ用カード型を設定_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mn8スイスイ用カード型を設定.Click
        frmMain.mn8スイスイ用カード型を設定_Click(Nothing, Nothing)
    End Sub
    Private Sub mn8このアプリを終了_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mn8このアプリを終了.Click
        ' Asks for confirmation first. Shutdown itself runs through frmMain's exit handler.
        If ⅩMsgBox_アプリ終了しますか("かなカナ") Then
            '「かなカナ」フォームが起動オブジェクトである。
            frmMain.mn1gameこのアプリを終了_Click(Nothing, Nothing) '「かなカナ」フォームのフォームクリック時処理へ。
        End If
    End Sub
    Private Sub mnu次の画像に切り替え_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnu次の画像に切り替え.Click
        If mLoading Then Exit Sub
        gggbol = gmスイスイ共用クラス.pスイスイ背景画像の切り替え_次の画像に_強制的に()

    End Sub
    ''' <summary>
    ''' The list index is stored as it is. The count, zoom, size, speed, frame and image-pitch lists
    ''' below are 1-based and add 1: for example index 2 stores 3.
    ''' </summary>
    Private Sub lst大中小モード_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lst大中小モード.SelectedIndexChanged
        If mNew実行中 Then Exit Sub
        If mLoading Then Exit Sub
        gmスイスイ共用クラス.pスイスイ大中小モードListBoxIndex = lst大中小モード.SelectedIndex
    End Sub
	Private Sub lstフラフラモード_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstフラフラモード.SelectedIndexChanged
		If mNew実行中 Then Exit Sub
		If mLoading Then Exit Sub
		gmスイスイ共用クラス.pスイスイフラフラモードListBoxIndex = lstフラフラモード.SelectedIndex
	End Sub
    Private Sub rdbtnカードの枠の色_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbtnカードの枠の色.CheckedChanged
        gggbol = rdbtnカードの枠の色_rdbtn背景色_chk枠の色はランダム_Changed()
    End Sub
    Private Sub rdbtn背景色_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbtn背景色.CheckedChanged
        gggbol = rdbtnカードの枠の色_rdbtn背景色_chk枠の色はランダム_Changed()
    End Sub
    Private Sub chk枠の色はランダム_CheckStateChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chk枠の色はランダム.CheckStateChanged
        gggbol = rdbtnカードの枠の色_rdbtn背景色_chk枠の色はランダム_Changed()
    End Sub
    ''' <summary>
    ''' Shared by the two radio buttons and the random-frame check box. It records whether the
    ''' random-frame setting changed, for example from False to True gives True, and then redraws
    ''' the colour boxes. It returns False when any guard exits early.
    ''' </summary>
    Private Function rdbtnカードの枠の色_rdbtn背景色_chk枠の色はランダム_Changed() As Boolean
        If mNew実行中 Then Exit Function
        If mLoading Then Exit Function
        If o色見本 Is Nothing Then Exit Function
        If flg_o色見本Loading Then Exit Function
        With gmスイスイ共用クラス
            Dim wBefore As Boolean
            wBefore = .pスイスイ枠の色はランダム
            .pスイスイ枠の色はランダム = chk枠の色はランダム.Checked
            mChgpスイスイ枠の色はランダム = (wBefore <> .pスイスイ枠の色はランダム)
        End With

        rdbtnカードの枠の色_rdbtn背景色_chk枠の色はランダム_Changed = zzColorBox状態設定()
    End Function
    Private Sub lstカード枚数_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstカード枚数.SelectedIndexChanged
        If mNew実行中 Then Exit Sub
        If mLoading Then Exit Sub
        ' Example: the third entry, index 2, sets the card count to 3. aaBtnOptStateSet reverses
        ' this with count - 1.
        gmスイスイ共用クラス.pスイスイカード枚数 = lstカード枚数.SelectedIndex + 1
    End Sub
    Private Sub lstズームモード_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstズームモード.SelectedIndexChanged
        If mNew実行中 Then Exit Sub
        If mLoading Then Exit Sub
        gmスイスイ共用クラス.pスイスイズームモードDo = lstズームモード.SelectedIndex + 1
    End Sub
    Private Sub lstカードサイズ_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstカードサイズ.SelectedIndexChanged
        If mNew実行中 Then Exit Sub
        If mLoading Then Exit Sub
        gmスイスイ共用クラス.pスイスイサイズ = lstカードサイズ.SelectedIndex + 1
    End Sub
    Private Sub lstカードスピード_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstカードスピード.SelectedIndexChanged
        If mNew実行中 Then Exit Sub
        If mLoading Then Exit Sub
        gmスイスイ共用クラス.pスイスイスピード = lstカードスピード.SelectedIndex + 1
    End Sub
    Private Sub lst枠の太さ_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lst枠の太さ.SelectedIndexChanged
        If mNew実行中 Then Exit Sub
        If mLoading Then Exit Sub
        gmスイスイ共用クラス.pスイスイ枠サイズ = lst枠の太さ.SelectedIndex + 1
    End Sub
	Private Sub lstカードイメージ_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstカードイメージ.SelectedIndexChanged
		If mNew実行中 Then Exit Sub
		If mLoading Then Exit Sub
		frmMain.pスイスイカードイメージ = lstカードイメージ.SelectedIndex
	End Sub
	Private Sub lstカードイメージ切替_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstカードイメージ切替.SelectedIndexChanged
		If mNew実行中 Then Exit Sub
		If mLoading Then Exit Sub
		gmスイスイ共用クラス.pスイスイカードイメージの切り替えピッチMenuIndex = lstカードイメージ切替.SelectedIndex + 1
	End Sub
    ''' <summary>
    ''' The change flags are set by the handlers that compare old and new values. zzColorBox状態設定
    ''' clears them after each redraw.
    ''' </summary>
    Dim mChgpスイスイ背景画像を表示 As Boolean 'スイスイを再生当時のp背景画像を表示より以下の変更
    Dim mKeyDown As Boolean
    Dim mChgpスイスイ枠の色はランダム As Boolean
    ''' <summary>
    ''' Stores the list index and then reads the derived Boolean back to see whether image display
    ''' changed. It selects the matching radio button, with card frame when images are shown. If
    ''' images are on and only スイスイ is running, it also starts ユラユラ through the menu handler.
    ''' </summary>
    Private Sub lst背景画像を表示_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lst背景画像を表示.SelectedIndexChanged
        If mNew実行中 Then Exit Sub
        If mLoading Then Exit Sub
        With gmスイスイ共用クラス
            Dim wBefore As Boolean
            wBefore = .pスイスイ背景画像を表示
            .pスイスイ背景画像を表示ListBoxIndex = lst背景画像を表示.SelectedIndex
            mChgpスイスイ背景画像を表示 = (wBefore <> .pスイスイ背景画像を表示)
            If gmスイスイ共用クラス.pスイスイ背景画像を表示 Then
                rdbtnカードの枠の色.Checked = True
            Else
                rdbtn背景色.Checked = True
            End If
            gggbol = zzColorBox状態設定()
            If .pスイスイ背景画像を表示 And ppスイスイ実行中 And Not ppスイスイandユラユラ実行中 Then
                mn8ユラユラ実行_Click(Nothing, Nothing)
            End If
        End With
    End Sub
    ''' <summary>
    ''' The setter runs with mLoading True, so any handler of this form reached meanwhile returns at
    ''' once. The flag is cleared again afterwards, even when no item is selected (index -1).
    ''' </summary>
    Private Sub lst背景画像の切り替え_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lst背景画像の切り替え.SelectedIndexChanged
        If mLoading Then Exit Sub
        If lst背景画像の切り替え.SelectedIndex >= 0 Then
            mLoading = True
            gmスイスイ共用クラス.pスイスイ背景画像の切り替えピッチMenuIndex = lst背景画像の切り替え.SelectedIndex + 1
        End If
        mLoading = False
    End Sub
    ''' <summary>
    ''' This list and its property are both 0-based, so no offset is applied. The property name
    ''' gives the range 0 to 5.
    ''' </summary>
    Private Sub lst背景画像の明るさ_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lst背景画像の明るさ.SelectedIndexChanged
        If mLoading Then Exit Sub
        If lst背景画像の明るさ.SelectedIndex >= 0 Then
            mLoading = True
            gmスイスイ共用クラス.pスイスイ背景画像明るさListIndex_0_5 = lst背景画像の明るさ.SelectedIndex
        End If
        mLoading = False
    End Sub
    Private Sub lst移動モード_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lst移動モード.SelectedIndexChanged
        ' This handler and the three that follow pass the list index + 1 to ooユラユラ. ooユラユラ reports
        ' changes back through the chg events further down.
        If Not mLoading And lst移動モード.SelectedIndex >= 0 Then ooユラユラ.p画像の移動モードDo_Click(lst移動モード.SelectedIndex + 1)
    End Sub
    Private Sub lstズーム比率_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstズーム比率.SelectedIndexChanged
        If Not mLoading And lstズーム比率.SelectedIndex >= 0 Then ooユラユラ.p画像のズーム比率Do_Click(lstズーム比率.SelectedIndex + 1)
    End Sub
    Private Sub lst移動比率_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lst移動比率.SelectedIndexChanged
        If Not mLoading And lst移動比率.SelectedIndex >= 0 Then ooユラユラ.p画像の移動比率Do_Click(lst移動比率.SelectedIndex + 1)
    End Sub
    Private Sub lst変化スピード_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lst変化スピード.SelectedIndexChanged
        If Not mLoading And lst変化スピード.SelectedIndex >= 0 Then ooユラユラ.p画像の変化スピードDo_Click(lst変化スピード.SelectedIndex + 1)
    End Sub
    Private Sub lst変化スピード倍数_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lst変化スピード倍数.SelectedIndexChanged
        ' Unlike its neighbours, aaBtnOptStateSet sets this list to the multiplier without
        ' subtracting 1, while this handler still adds 1 to the index.
        If Not mLoading And lst変化スピード倍数.SelectedIndex >= 0 Then ooユラユラ.lst変化スピード倍数Do_Click(lst変化スピード倍数.SelectedIndex + 1)
    End Sub
	Private WithEvents ooユラユラ As 五clsユラユラ = Nothing
	Dim mThisCall As Boolean = False
	Private WithEvents o色見本 As 五clsColorSetUa = Nothing
	''' <summary>
	''' Passed as the first argument when o色見本 is created. Each colour routine here returns while it
	''' is True.
	''' </summary>
	Dim flg_o色見本Loading As Boolean = True
	''' <summary>
	''' Acts only on mouse-up with a valid colour (0 or more). It paints the label picked by the
	''' radio button and stores the colour. With mUserSTD False, as Load sets it, the colour always
	''' goes to the background colour.
	''' </summary>
	Private Sub o色見本_OnCboxColorChanged(ByVal rCurMainColor As Integer, ByVal rCurColor As Integer, ByVal rChangeMode As 五clsColorSetUa.EnmColorChangeMode, ByVal rEventMouseUp As Boolean) Handles o色見本.OnCboxColorChanged
		If mDlgLoading Then Exit Sub
		If o色見本 Is Nothing Then Exit Sub
		If flg_o色見本Loading Then Exit Sub
		If rCurColor < 0 Then Exit Sub
        If rEventMouseUp Then
			If rdbtn背景色.Checked Then
				lbl背景色.BackColor = ⅩColor構造体_from_色値(rCurColor)
			Else
				lblカードの枠の色.BackColor = ⅩColor構造体_from_色値(rCurColor)
			End If
			lbl背景色.Refresh()
			lblカードの枠の色.Refresh()
			If rEventMouseUp Or rChangeMode > 五clsColorSetUa.EnmColorChangeMode.ccm枠の色 Then
                If mUserSTD Then
                    If rdbtn背景色.Checked Then
                        '背景の色
                        gmスイスイ共用クラス.pスイスイ背景の色 = rCurColor
                    Else
                        '枠の色
                        gmスイスイ共用クラス(2) = rCurColor
                    End If
                Else
                    gmスイスイ共用クラス.pスイスイ背景の色 = rCurColor
                End If
            End If
		End If
	End Sub
    ''' <summary>
    ''' はじめオプションには空文字列を渡すこと
    ''' </summary>
    Friend Function aaBtnOptStateSet(ByRef op As String) As Boolean
        ' If reading Visible throws, for example on a disposed form, the function returns False
        ' without touching any control.
        Try
            If Me.Visible = False Then
                aaBtnOptStateSet = False
                Exit Function
            End If
        Catch
            aaBtnOptStateSet = False
            Exit Function
        End Try

        ' Each line runs when op is empty or names that one property. For example op = "pスイスイスピード"
        ' with speed 3 sets only lstカードスピード to index 2. mLoading stays True meanwhile, so the list
        ' handlers do not write the values back.
        mLoading = True
        With gmスイスイ共用クラス
            If op = "" Or op = "pスイスイ大中小モード" Then lst大中小モード.SelectedIndex = .pスイスイ大中小モードListBoxIndex
            If op = "" Or op = "pスイスイフラフラモード" Then lstフラフラモード.SelectedIndex = .pスイスイフラフラモードListBoxIndex
            If op = "" Or op = "pスイスイ枠の色はランダム" Then chk枠の色はランダム.Checked = .pスイスイ枠の色はランダム
            If op = "" Or op = "pスイスイ背景画像を表示" Then lst背景画像を表示.SelectedIndex = .pスイスイ背景画像を表示ListBoxIndex
            If op = "" Or op = "pスイスイ背景画像の切り替えピッチ" Then lst背景画像の切り替え.SelectedIndex = .pスイスイ背景画像の切り替えピッチMenuIndex - 1
            If op = "" Or op = "pスイスイ背景画像明るさ" Then lst背景画像の明るさ.SelectedIndex = .pスイスイ背景画像明るさListIndex_0_5
            If op = "" Or op = "pスイスイカード枚数" Then lstカード枚数.SelectedIndex = .pスイスイカード枚数 - 1
            If op = "" Or op = "pスイスイズームモードDo" Then lstズームモード.SelectedIndex = .pスイスイズームモードDo - 1
            If op = "" Or op = "pスイスイサイズ" Then lstカードサイズ.SelectedIndex = .pスイスイサイズ - 1
            If op = "" Or op = "pスイスイスピード" Then lstカードスピード.SelectedIndex = .pスイスイスピード - 1
            If op = "" Or op = "pスイスイ枠サイズ" Then lst枠の太さ.SelectedIndex = .pスイスイ枠サイズ - 1
            If op = "" Or op = "pスイスイカードイメージの切り替えピッチ" Then lstカードイメージ切替.SelectedIndex = .pスイスイカードイメージの切り替えピッチMenuIndex - 1
            ' The card-image index is read from frmMain, not from the shared class, matching where
            ' its handler stores it.
            If op = "" Or op = "pスイスイカードイメージ" Then lstカードイメージ.SelectedIndex = frmMain.pスイスイカードイメージ
        End With
        With ooユラユラ
            ' The ooユラユラ values are 1-based here, except the speed multiplier, which is used as an
            ' index directly.
            If op = "" Or op = "p画像の移動モード" Then lst移動モード.SelectedIndex = .p画像の移動モード - 1
            If op = "" Or op = "p画像のズーム比率" Then lstズーム比率.SelectedIndex = .p画像のズーム比率 - 1
            If op = "" Or op = "p画像の移動比率" Then lst移動比率.SelectedIndex = .p画像の移動比率 - 1
            If op = "" Or op = "p画像の変化スピード" Then lst変化スピード.SelectedIndex = .p画像の変化スピード - 1
            If op = "" Or op = "p画像の変化スピード特別倍数" Then lst変化スピード倍数.SelectedIndex = .p画像の変化スピード特別倍数
        End With
        mLoading = False
        aaBtnOptStateSet = True

    End Function
    ''' <summary>
    ''' カードの背景色と枠の色と見本とカードのなか色見本のチェックボックスの設定
    ''' </summary>
    Private Function zzColorBox状態設定() As Boolean
        Try
			' The guard is needed because setting chk枠の色はランダム.Checked below fires
			' CheckStateChanged, which calls back into this function. Without mThisCall that path
			' would recurse.
			If mThisCall Then Exit Function
            If mNew実行中 Then Exit Function
            If mLoading Then Exit Function
            If o色見本 Is Nothing Then Exit Function
            If flg_o色見本Loading Then Exit Function
            Dim wCボックス見本のEnable As Boolean
            Dim wC枠の色Enable As Boolean

            With gmスイスイ共用クラス
                ' The background sample is usable only when the current list selection does not
                ' use a background image. The frame sample is usable only when the frame colour is
                ' not random. Disabled samples are painted in SystemColors.Control.
                wCボックス見本のEnable = Not zz背景画像の使用_CurSetting_In_Listbox
                wC枠の色Enable = Not .pスイスイ枠の色はランダム

                mThisCall = True
                lbl背景色.BackColor = ⅩColor構造体_from_色値(IIf(wCボックス見本のEnable, .pスイスイ背景の色, ⅩColor構造体_to_色値(System.Drawing.SystemColors.Control)))
                lbl背景色.Visible = wCボックス見本のEnable

                lblカードの枠の色.BackColor = ⅩColor構造体_from_色値(IIf(wC枠の色Enable, .pスイスイカード枠の色(2), ⅩColor構造体_to_色値(System.Drawing.SystemColors.Control)))
                If mUserSTD Then
                    rdbtnカードの枠の色.Visible = wC枠の色Enable
                    lblカードの枠の色.Visible = wC枠の色Enable
                    o色見本.CboxEnabled = wCボックス見本のEnable Or wC枠の色Enable
                    rdbtn背景色.Visible = True
                    lbl背景色かなカナ.Visible = False
                    rdbtn背景色.Visible = wCボックス見本のEnable
                    chk枠の色はランダム.Checked = .pスイスイ枠の色はランダム
                Else
                    rdbtn背景色.Visible = False
                    lbl背景色かなカナ.Visible = wCボックス見本のEnable
                    rdbtnカードの枠の色.Visible = False
                    lblカードの枠の色.Visible = False
                    o色見本.CboxEnabled = wCボックス見本のEnable
                    chk枠の色はランダム.Visible = False
                End If
				mThisCall = False

				' The main colour of o色見本 follows the same rules. With no usable box it gets the
				' system control colour. Otherwise it gets the colour of the checked radio button,
				' or the background colour when mUserSTD is False.
				If Not o色見本.CboxEnabled Then
					o色見本.CboxCurMainColor = ⅩColor構造体_to_色値(System.Drawing.SystemColors.Control)
				ElseIf mUserSTD Then
					If rdbtn背景色.Checked Then
						'背景の色
						o色見本.CboxCurMainColor = .pスイスイ背景の色
					ElseIf rdbtnカードの枠の色.Checked Then
						'枠の色
						o色見本.CboxCurMainColor = .pスイスイカード枠の色(2)
					End If
				Else
					o色見本.CboxCurMainColor = .pスイスイ背景の色
				End If

                ' Clears the change flags that the background-image and random-frame handlers set
                ' before calling here.
                mChgpスイスイ背景画像を表示 = False
                mChgpスイスイ枠の色はランダム = False

            End With
            zzColorBox状態設定 = True
        Catch
            MsgBox(ErrorToString())
            zzColorBox状態設定 = False
        End Try

    End Function
    ''' <summary>
    ''' Computes image use from the list's current index rather than a stored value. This keeps it
    ''' correct while the shared property and the list are briefly out of step.
    ''' </summary>
    Private Function zz背景画像の使用_CurSetting_In_Listbox() As Boolean
        With gmスイスイ共用クラス
            zz背景画像の使用_CurSetting_In_Listbox = .pスイスイ背景画像を表示_By_CurListBoxIndex(lst背景画像を表示.SelectedIndex)
        End With
    End Function
    ''' <summary>
    ''' The next four handlers sync a list when ooユラユラ reports a new value. The 1-based v becomes
    ''' index v - 1, and the list's bounds 0 and Items.Count - 1 go to Ⅹ数値範囲Int. mLoading stops the
    ''' list handler from sending the value back.
    ''' </summary>
    Private Sub ooユラユラ_p画像のズーム比率chg(ByRef プロパコマンド As Integer, ByRef v As Integer) Handles ooユラユラ.p画像のズーム比率chg
        mLoading = True
        lstズーム比率.SelectedIndex = Ⅹ数値範囲Int(0, lstズーム比率.Items.Count - 1, v - 1)
        mLoading = False
    End Sub
    Private Sub ooユラユラ_p画像の移動モードchg(ByRef プロパコマンド As Integer, ByRef v As Integer) Handles ooユラユラ.p画像の移動モードchg
        mLoading = True
        lst移動モード.SelectedIndex = Ⅹ数値範囲Int(0, lst移動モード.Items.Count - 1, v - 1)
        mLoading = False
    End Sub
    Private Sub ooユラユラ_p画像の移動比率chg(ByRef プロパコマンド As Integer, ByRef v As Integer) Handles ooユラユラ.p画像の移動比率chg
        mLoading = True
        lst移動比率.SelectedIndex = Ⅹ数値範囲Int(0, lst移動比率.Items.Count - 1, v - 1)
        mLoading = False
    End Sub
    Private Sub ooユラユラ_p画像の変化スピードchg(ByRef プロパコマンド As Integer, ByRef v As Integer) Handles ooユラユラ.p画像の変化スピードchg
        mLoading = True
        lst変化スピード.SelectedIndex = Ⅹ数値範囲Int(0, lst変化スピード.Items.Count - 1, v - 1)
        mLoading = False
    End Sub
	Private WithEvents イベントgAppEventMaker As 五clsEventMaker
	''' <summary>
	''' A card show that starts closes this dialog; a stop has no effect. The game start/stop
	''' handler below follows the same rule.
	''' </summary>
	Private Sub イベントgAppEventMaker_カードショー開始と停止(ByVal r開始true停止false As Boolean) Handles イベントgAppEventMaker.カードショー開始と停止
		If Me.Visible = False Then Exit Sub
		If r開始true停止false Then
			mnu閉じる_Click(Nothing, Nothing)
			Exit Sub
		End If
	End Sub
	''' <summary>
	''' The cover labels, the background radio button and its label become visible or enabled only
	''' when the list selection uses no background image. The run menus follow the image-display
	''' flag the event carries.
	''' </summary>
	Private Sub イベントgAppEventMaker_スイスイユラユラ画像表示ONOFF(ByVal r画像表示OnOff As Boolean) Handles イベントgAppEventMaker.スイスイユラユラ画像表示ONOFF
		If gmアプリ終了する Then Exit Sub
		If Me.Visible = False Then Exit Sub
		Dim wボタン表示 As Boolean
		wボタン表示 = Not zz背景画像の使用_CurSetting_In_Listbox()
		lblカバー1.Visible = wボタン表示
		lblカバー2.Visible = wボタン表示
		rdbtn背景色.Enabled = wボタン表示
		lbl背景色.Enabled = wボタン表示
		lbl背景色.BackColor = ⅩColor構造体_from_色値(IIf(wボタン表示, IIf(mUserSTD, gmスイスイ共用クラス.pスイスイ背景の色, gmスイスイ共用クラス(1)), ⅩColor構造体_to_色値(System.Drawing.SystemColors.Control)))
		mn8スイスイとユラユラを実行.Enabled = r画像表示OnOff
		mn8ユラユラ実行.Enabled = r画像表示OnOff
	End Sub
	''' <summary>
	''' Menu enabling is shared with other forms through the common handler. The next-image menu
	''' also needs one of the animations to be running and the 5541 state to be False. While ユラユラ
	''' runs, the image list is forced to index 0, and its change handler then updates the shared
	''' settings.
	''' </summary>
	Private Sub イベントgAppEventMaker_スイスイとユラユラ開始と停止() Handles イベントgAppEventMaker.スイスイとユラユラ開始と停止
		If gmアプリ終了する Then Exit Sub
		If Me.Visible = False Then Exit Sub
		gggbol = イベントgAppEventMaker.スイスイとユラユラ開始と停止_共通処理("gmDlgスイスイユラユラ", mn8スイスイとユラユラを実行, mn8スイスイとユラユラすべて停止, mn8スイスイ実行, mn8スイスイ停止, mn8ユラユラ実行, mn8ユラユラ停止, Nothing, mn8スイスイ画像を設定)

		mnu次の画像に切り替え.Enabled = ppスイスイフラフラ_いずれかあるいは両方_を実行中 And Not gAppEventMaker.フォームの表示消去_設定と取得(0, 5541, False)

		If ppユラユラ実行中 Or ppスイスイandユラユラ実行中 Then
			lst背景画像を表示.SelectedIndex = 0
			Exit Sub
		End If

		Exit Sub
	End Sub
	Private Sub イベントgAppEventMaker_ゲーム開始と停止(ByVal r開始True停止False As Boolean, ByRef wOptionRetStr As String) Handles イベントgAppEventMaker.ゲーム開始と停止
		If gmアプリ終了する Then Exit Sub
		If Me.Visible = False Then Exit Sub
		If r開始True停止False Then
			mnu閉じる_Click(Nothing, Nothing)
			Exit Sub
		End If

	End Sub
    ''' <summary>
    ''' The owner's close request is checked before the app-exit and visibility guards, so a close
    ''' still goes through when the app is ending or the form is hidden. Notices about this dialog's
    ''' own ID are then ignored. Only IDs 5541, 5542 and 5562 change any menus.
    ''' </summary>
    Private Sub イベントgAppEventMaker_フォームの表示と消去(ByVal rフォーム名ID As Integer, ByVal r表示True消去False As Boolean) Handles イベントgAppEventMaker.フォームの表示と消去
        Dim wRet_rMe_gmDlgIDウインドウを消去しなさい As Boolean
        RaiseEvent 他のウインドウが表示あるいは非表示になりました(mMe_gmDlgID, rフォーム名ID, r表示True消去False, wRet_rMe_gmDlgIDウインドウを消去しなさい)
        If wRet_rMe_gmDlgIDウインドウを消去しなさい Then
            mnu閉じる_Click(Nothing, Nothing)
            Exit Sub
        End If

        If gmアプリ終了する Then Exit Sub
        If Me.Visible = False Then Exit Sub
        If rフォーム名ID = mMe_gmDlgID Then Exit Sub
        Select Case rフォーム名ID
            Case 5542
                ' For 5542 only a show matters; a hide leaves the menus unchanged.
                If r表示True消去False = False Then
                    Exit Sub
                End If

                mnu次の画像に切り替え.Enabled = ppスイスイフラフラ_いずれかあるいは両方_を実行中
            Case 5541
                ' The image-setting menu is disabled while 5541 is shown. Next-image also needs an
                ' animation to be running, for example shown with running gives Enabled False.
                mn8スイスイ画像を設定.Enabled = Not r表示True消去False
                mnu次の画像に切り替え.Enabled = Not r表示True消去False And ppスイスイフラフラ_いずれかあるいは両方_を実行中
            Case 5562
                mn8スイスイ用カード型を設定.Enabled = Not r表示True消去False
        End Select

    End Sub

End Class
