' Animates a field of card bitmaps drifting across the main form over a background picture, which
' can itself be panned and scaled, and stores the settings that shape that animation. aa初期設定
' prepares the image copies, the off-screen compose DC and the file dialog; aaスイスイとユラユラ実行の開始と停止
' then runs the drawing loop synchronously until a stop. Each frame it paints the background into
' mまとめ描画HDC, draws every card from its precomputed path and copies the result to the form. Every
' tenth frame it pumps messages so settings changes, timer ticks and close requests can act. The
' _RW property functions share one numeric command protocol for default, read, write and INI
' load/save. Their setters talk to the running loop only through the pp... running flags,
' gmスイスイ再スタート原因 and the per-card カード再作成 flag.
Option Strict Off
Option Explicit On

Public Class 五clsスイスイ

	''' <summary>
	''' One moving card: its allowed position range, its bitmap (mask in the left half, picture in
	''' the right half, each bmpWD wide) with the regions used to build it, and the precomputed list
	''' of positions it steps through, one per frame.
	''' </summary>
	Private Structure スイスイData
		''' <summary>
		''' Spans (-wx, -wy) to (full width, full height), so any top-left corner inside it leaves
		''' part of the card on screen; path start points are taken on its edges.
		''' </summary>
		Dim 全範囲 As RECT
		Dim 画rct As RECT
		Dim 枠幅実寸 As Integer '///スイスイカード枠太さ
		''' <summary>
		''' Set to 1 when the zoom mode is 1 and to 0 otherwise, both on a full rebuild and on an
		''' image-only update.
		''' </summary>
		Dim 外枠幅実寸 As Integer
		''' <summary>
		''' Index into PostXY of the point drawn this frame; the loop adds one before reading, so a
		''' path that starts at 1 first draws point 2.
		''' </summary>
		Dim PostXYIDX As Integer
		Dim PostXYmax As Integer
		''' <summary>
		''' Filled from index 1; element 0 is left unused, as in mSSDT.
		''' </summary>
		Dim PostXY() As POINTAPI
		''' <summary>
		''' GDI bitmap handle owned by this entry and freed by zz移動描画用のBMPとRGNを削除; 0 means none.
		''' </summary>
		Dim bmp As Integer
		Dim bmpWD As Integer
		Dim bmpHT As Integer
		Dim Rgn画 As Integer
		Dim Rgn枠 As Integer
		''' <summary>
		''' True makes the next zz新しい移動描画のデーターを作る call for this entry rebuild its size, regions and
		''' bitmap; false keeps them and only gives the card a new path.
		''' </summary>
		Dim カード再作成 As Boolean
		''' <summary>
		''' Filled by GMCOMⅩユラユラデーター処理_05_to_15 with mode 1 when a path is made, and read back per
		''' frame in zoom mode 3.
		''' </summary>
		Dim ユラユラ() As Single
	End Structure
	''' <summary>
	''' Cards are stored at 1..UBound; ReDim mSSDT(0) means no cards, which the frame loop treats as
	''' a signal to build them.
	''' </summary>
	Private mSSDT() As スイスイData
	''' <summary>
	''' True only while Application.DoEvents runs inside the frame loop, so a start request arriving
	''' from a message handled there is refused rather than nesting a second loop.
	''' </summary>
	Private mDoEventsCall As Boolean = False
	''' <summary>
	''' Frames drawn since the cards were last built; messages are pumped when it is a multiple of
	''' 10.
	''' </summary>
	Private mDoLoopCount As Integer
	Private mDebugCount As Integer

	Private mCount画像, mCount文字, mCount模様, mCounトータル As Integer

	Public WithEvents DlgFileスイスイ用 As 四frmDlgPctFilesList = Nothing
	Public WithEvents スイスイユラユラ設定Dlg As 四frmDlgスイスイユラユラ = Nothing
	Private WithEvents イベントgAppEventMaker As 五clsEventMaker

	''' <summary>
	''' Destination and source rectangles for the background StretchBlt from ghDC2 into the compose
	''' DC; reset to the whole image each outer pass and updated by the ユラユラ event handler.
	''' </summary>
	Private mMvZm受け左, mMvZm受け上, mMvZm受け幅, mMvZm受け高, mMvZm送り左, mMvZm送り上, mMvZm送り幅, mMvZm送り高 As Integer
	Private mループの最初の呼び出し As Boolean
	''' <summary>
	''' Background image scaled to the client area below the menu; its bitmap is what gets selected
	''' into both the compose DC and ghDC2.
	''' </summary>
	Private mImgスイスイ現在のサイズ As System.Drawing.Image = Nothing
	''' <summary>
	''' Unscaled source copy of the loaded picture; the scaled image is rebuilt from a trimmed
	''' region of it.
	''' </summary>
	Private mImgスイスイ原画のサイズ As System.Drawing.Image = Nothing
	''' <summary>
	''' Set when a card bitmap cannot be made; after the loop ends it leads to an error box and app
	''' exit.
	''' </summary>
	Private m移動描画用BMPの作成エラー As Boolean = False

	''' <summary>
	''' Off-screen memory DC compatible with the form; each frame is composed here and then copied
	''' to the form in one BitBlt. 0 means setup failed, and starting is then refused.
	''' </summary>
	Private mまとめ描画HDC As Integer = 0

	''' <summary>
	''' Must run before any start: both images are seeded with clones of pctCard's image so they are
	''' never Nothing when the loop first reads their sizes.
	''' </summary>
	Friend Function aa初期設定() As Boolean

		mImgスイスイ現在のサイズ = CType(frmMain.pctCard.Image.Clone, System.Drawing.Image) 'System.Drawing.Image.Clone.....GDI+
		mImgスイスイ原画のサイズ = CType(frmMain.pctCard.Image.Clone, System.Drawing.Image)

		イベントgAppEventMaker = gAppEventMaker

		' If GetDC returns 0 the compose DC is never made, so mまとめ描画HDC stays 0 and
		' aaスイスイとユラユラ実行の開始と停止 returns False.
		Dim hDC_frmMain As Integer = GetDC(CInt(frmMain.Handle))
		If hDC_frmMain <> 0 Then
			mまとめ描画HDC = CreateCompatibleDC(hDC_frmMain)
		End If

		DlgFileスイスイ用 = New 四frmDlgPctFilesList
		' The dialog gets the owner id 5541, the same id that the timer on/off handler at the end
		' of this class reacts to.
		gggbol = DlgFileスイスイ用.aa初期設定オブジェ設定("スイスイ用ファイルを設定", 5541, 16763594, gm使用するmn8スイスイ用カード型を設定)

		aa初期設定 = True
	End Function
	''' <summary>
	''' Returns "" when the dialog was never created; otherwise passes on the dialog's own window
	''' setup result.
	''' </summary>
	Friend Function aaDlgFileスイスイ用_aaウインドウ初期化作成_After_Ini_Read() As String
		If DlgFileスイスイ用 Is Nothing Then
			aaDlgFileスイスイ用_aaウインドウ初期化作成_After_Ini_Read = ""
		Else
			aaDlgFileスイスイ用_aaウインドウ初期化作成_After_Ini_Read = DlgFileスイスイ用.aaウインドウ初期化作成
		End If

	End Function

	''' <summary>
	''' Forwards a property name to the settings dialog so it can refresh the control bound to it;
	''' the dialog must already exist here.
	''' </summary>
	Friend Function aaスイスイユラユラ設定Dlg_aaBtnOptStateSet(ByRef PropName As String) As Boolean
		aaスイスイユラユラ設定Dlg_aaBtnOptStateSet = スイスイユラユラ設定Dlg.aaBtnOptStateSet(PropName)
	End Function
	Friend Function aaファイル画像スイスイ用DlgShow(ByVal rOwner As Form) As Boolean
		aaファイル画像スイスイ用DlgShow = DlgFileスイスイ用.aaファイル画像DlgShow(rOwner)
	End Function

	''' <summary>
	''' op 1 creates and shows the settings dialog modelessly when GMCOM_ダイアログモードレス表示チェック reports 1
	''' and the app is not closing; op 2 drops the reference once the dialog has been disposed, so
	''' later setters skip notifying it.
	''' </summary>
	Friend Sub aaスイスイユラユラ設定Dlg_Load_1_Disposed_2(ByVal op As Integer, ByVal rOwner As Form)
		Try
			Select Case op
				Case 1
					If gmアプリ終了する Then Exit Sub
					If GMCOM_ダイアログモードレス表示チェック(スイスイユラユラ設定Dlg) = 1 Then
						スイスイユラユラ設定Dlg = New 四frmDlgスイスイユラユラ
						スイスイユラユラ設定Dlg.Owner = rOwner
						スイスイユラユラ設定Dlg.Show()
					End If
				Case 2
					スイスイユラユラ設定Dlg = Nothing
			End Select
		Catch
			' Errors are shown in a message box and not passed on to the caller.
			MsgBox(ErrorToString)
		End Try
	End Sub

	''' <summary>
	''' Loads a picture file into both images, applies the brightness, and signals a running loop
	''' with restart cause 14. The Static values cache the last file, source size, brightness and
	''' client size, and a call matching all of them returns at once. The result is the file name on
	''' that cache hit; otherwise it is the Boolean from zz描画用_pctBoxs_セットImage turned into a
	''' string.
	''' </summary>
	Private Function zzスイスイ用ファイル新規設定(ByVal ファイル As String) As String
		With frmMain
			Static s移動前_ファイル As String
			Static s移動前_全画幅 As Integer
			Static s移動前_全画高 As Integer
			Static s移動前_明るさ As Single
			Static s移動前_画面幅 As Integer
			Static s移動前_画面高 As Integer
			If Not (mImgスイスイ原画のサイズ Is Nothing) Then
				' Every part of the cache must match; a change in window size or brightness alone
				' forces a reload even for the same file.
				If s移動前_ファイル = ファイル And s移動前_全画幅 = mImgスイスイ原画のサイズ.Width And s移動前_全画高 = mImgスイスイ原画のサイズ.Height And s移動前_明るさ = pスイスイ背景画像明るさ And s移動前_画面幅 = .ClientSize.Width And s移動前_画面高 = .ClientSize.Height Then
					zzスイスイ用ファイル新規設定 = ファイル
					Exit Function
				End If
			End If

			Dim imgTemp As System.Drawing.Image = Nothing
			Dim rNewファイル As String
			Dim rNext回転角度 As Single
			Dim rNextリスト選択IDX As Integer
			' The dialog may return a different file name than the one requested; that returned
			' name, not the argument, is used for the list selection below.
			rNewファイル = DlgFileスイスイ用.aa画像ファイルオープン_into_ImageBox_IfError_SetNextFile_自動的に(ファイル, imgTemp, rNext回転角度, rNextリスト選択IDX)

			gggbol = ⅩImage_Copy_or_Clone(mImgスイスイ現在のサイズ, imgTemp)
			gggbol = ⅩImage_Copy_or_Clone(mImgスイスイ原画のサイズ, imgTemp)

			' 色々いじる　まず必要サイズのグレー化
			gggbol = ⅩグレーImageMake(imgTemp, mImgスイスイ原画のサイズ, mImgスイスイ現在のサイズ, True, pスイスイ背景画像明るさ)

			' Cause 14 is seen by the frame loop at its next check and sends it back to the outer
			' SKIP label, which reloads the background bitmaps unless the background is hidden.
			gmスイスイ再スタート原因 = 14

			' imgTemp is disposed only after both copies and the gray conversion have finished
			' with it.
			imgTemp.Dispose()
			' Restarts the background switch counter so the new picture is kept for a full pitch.
			pスイスイ背景画像の切り替え_カレントカウント = 0
			DlgFileスイスイ用.aa画像ファイル新規設定後のリスト選択表示処理(rNewファイル)

			' The cache is stored only when a source image exists, so a failed load is retried on
			' the next call.
			If Not (mImgスイスイ原画のサイズ Is Nothing) Then
				s移動前_ファイル = ファイル
				s移動前_全画幅 = mImgスイスイ原画のサイズ.Width
				s移動前_全画高 = mImgスイスイ原画のサイズ.Height
				s移動前_明るさ = pスイスイ背景画像明るさ
				s移動前_画面幅 = .ClientSize.Width
				s移動前_画面高 = .ClientSize.Height
			End If

			' Scales the new source into the client-sized image; the original file argument is
			' passed, and an empty one falls back to the dialog's current file.
			zzスイスイ用ファイル新規設定 = zz描画用_pctBoxs_セットImage(frmMain, ファイル)
		End With

	End Function
	''' <summary>
	''' Rebuilds mImgスイスイ現在のサイズ at the receiving size and fills it with a region of the source image
	''' cut to fit. The Static file and size skip the work when nothing changed, unless
	''' gmスイスイ画像を再設定すべし forces it; that flag is cleared on every successful pass. Returns False only
	''' when there is no source image or the resize fails.
	''' </summary>
	Private Function zz描画用_pctBoxs_セットImage(ByRef fom As frmMain, ByVal rNewファイル As String) As Boolean
		Static sFromファイル As String = ""
		Static s受け画幅 As Integer
		Static s受け画高 As Integer
		With fom
			If mImgスイスイ原画のサイズ Is Nothing Then
				zz描画用_pctBoxs_セットImage = False
				Exit Function
			End If
			Dim rMenuHight As Integer = .mMenuHight
			' Each side is at least 100 pixels; for example a 80x600 client area with a 20-pixel
			' menu gives 100x580.
			Dim W_受け画面幅 As Integer = Math.Max(100, .ClientSize.Width)
			Dim W_受け画面高 As Integer = Math.Max(100, .ClientSize.Height - .mMenuHight)
			' An empty file name means the dialog's current file.
			Dim rNew As String = CStr(IIf(rNewファイル = "", DlgFileスイスイ用.p画像ファイル現在使用, rNewファイル))

			If (sFromファイル <> rNew Or s受け画幅 <> W_受け画面幅 Or s受け画高 <> W_受け画面高) Or gmスイスイ画像を再設定すべし Then

				If Not ⅩImage_新規作成_再作成(mImgスイスイ現在のサイズ, W_受け画面幅, W_受け画面高) Then
					zz描画用_pctBoxs_セットImage = False
					Exit Function
				End If

				Dim szOrg As System.Drawing.Size = mImgスイスイ原画のサイズ.Size
				Dim gSS全幅 As Integer = szOrg.Width
				Dim gSS全高 As Integer = szOrg.Height

				Dim IDX_mvZm全左 As Integer, IDX_mvZm全上 As Integer, mvZm全幅 As Integer, mvZm全高 As Integer
				' Works out the left, top, width and height of the part of the source that matches
				' the receiving area's shape, and that part is then stretched over the whole
				' receiving image.
				gggbol = Ⅹサイズ計算_受けに合わせて_送りをトリミング(W_受け画面幅, W_受け画面高, gSS全幅, gSS全高, IDX_mvZm全左, IDX_mvZm全上, mvZm全幅, mvZm全高)

				gggbol = Ⅹ受けImage全域に_送Imageの選択領域を_Copy(mImgスイスイ現在のサイズ, mImgスイスイ原画のサイズ, IDX_mvZm全左, IDX_mvZm全上, mvZm全幅, mvZm全高)

				' The cache is updated only after a successful copy, so a failed resize is retried
				' on the next call.
				s受け画幅 = W_受け画面幅
				s受け画高 = W_受け画面高

				sFromファイル = rNew
			End If
			gmスイスイ画像を再設定すべし = False
		End With
		zz描画用_pctBoxs_セットImage = True
	End Function
	''' <summary>
	''' Answers the ユラユラ step's request for sizes with the whole current image as both source and
	''' destination. wDoLoopStop is ORed, so an earlier stop request is kept, and it turns true
	''' whenever neither ユラユラ flag is set.
	''' </summary>
	Private Sub イベントgAppEventMaker_ユラユラサイズ再設定データー求む(ByRef wDoLoopStop As Boolean, ByRef w受け左 As Integer, ByRef w受け上 As Integer, ByRef w受け幅 As Integer, ByRef w受け高 As Integer, ByRef w送り幅 As Integer, ByRef w送り高 As Integer) Handles イベントgAppEventMaker.ユラユラサイズ再設定データー求む
		w受け左 = 0
		w受け上 = 0
		With mImgスイスイ現在のサイズ
			w受け幅 = .Width
			w受け高 = .Height
			w送り幅 = .Width
			w送り高 = .Height
		End With
		wDoLoopStop = wDoLoopStop Or Not (ppユラユラ実行中 Or ppスイスイandユラユラ実行中)
	End Sub

	''' <summary>
	''' Stores the rectangles produced by the ユラユラ step; the next background StretchBlt in the frame
	''' loop uses them.
	''' </summary>
	Private Sub イベントgAppEventMaker_ユラユラ移動コピー用データーができました(ByRef r受け左 As Integer, ByRef r受け上 As Integer, ByRef r受け幅 As Integer, ByRef r受け高 As Integer, ByRef r送り左 As Integer, ByRef r送り上 As Integer, ByRef r送り幅 As Integer, ByRef r送り高 As Integer) Handles イベントgAppEventMaker.ユラユラ移動コピー用データーができました
		mMvZm受け左 = r受け左
		mMvZm受け上 = r受け上
		mMvZm受け幅 = r受け幅
		mMvZm受け高 = r受け高
		mMvZm送り左 = r送り左
		mMvZm送り上 = r送り上
		mMvZm送り幅 = r送り幅
		mMvZm送り高 = r送り高
	End Sub

	''' <summary>
	''' With r実行true_停止false True and nothing running, this sets the running flag for op 1, 2 or 3
	''' and then runs the whole animation loop inside this call, returning only after a stop, an
	''' error or app exit. With True while something runs, it only sets the combined flag, which the
	''' running loop then picks up. With False it sets restart cause 16 or adjusts flags for the
	''' loop to act on.
	''' </summary>
	Friend Function aaスイスイとユラユラ実行の開始と停止(ByRef rスイスイop1_ユラユラop2_すべてop3 As Integer, ByVal r実行true_停止false As Boolean) As Boolean
		' Static so a later start can tell whether the client size, file or brightness changed
		' since the bitmaps were last built.
		Static wPctBoxサイズ_受け幅 As Integer
		Static wPctBoxサイズ_受け高 As Integer
		Static s_DlgファイルPath As String
		Static w_スイスイ背景画像明るさ As Single

		If r実行true_停止false Then
			If ppスイスイフラフラ_いずれも停止している Then
				Select Case Ⅹ数値範囲Int(1, 3, rスイスイop1_ユラユラop2_すべてop3)
					Case 1
						ppスイスイ実行中 = True
					Case 2
						ppユラユラ実行中 = True
					Case 3
						ppスイスイandユラユラ実行中 = True
				End Select

				' Refuses to nest a second loop when called from a message pumped by the running
				' loop.
				If mDoEventsCall Then
					qqqqq("mDoEventsCall")
					aaスイスイとユラユラ実行の開始と停止 = False
					Exit Function
				End If

				If frmMain.mmLoading Then
					aaスイスイとユラユラ実行の開始と停止 = False
					Exit Function
				End If

				' Without the compose DC no frame can be drawn.
				If mまとめ描画HDC = 0 Then
					aaスイスイとユラユラ実行の開始と停止 = False
					Exit Function
				End If

				Dim S最初からスタートでない As Boolean = False
				Dim rcまとめ描画 As RECT
				Dim rc交差 As RECT
				Dim rcカード As RECT
				Dim rc背景 As RECT
				Dim W_受け画面幅 As Integer, W_受け画面高 As Integer
				Dim mテーブル長BY_ガード As Integer
				' Index 0 is unused; Brush(1..4) hold the four solid brushes handed to the card
				' image operations.
				Dim Brush(4) As Integer
				Dim wマスク描画 As Boolean
				Dim X As Integer, Y As Integer
				Dim X表示 As Integer, Y表示 As Integer
				Dim Ptn As Integer
				Dim wIntersects As Boolean
				Dim w移動継続 As Boolean
				Dim mc As Integer
				Dim SSDTIDX As Integer
				Dim Ubound_ As Integer
				Dim wOld選択BMP As Integer
				Dim n As Integer
				Dim σスイスイズームモードDo As Integer
				Dim W_カードＩＮＤＥＸ幅 As Integer, W_カードＩＮＤＥＸ高 As Integer
				Dim wPostXYmax As Integer
				Dim A_HDC_pctCard As Integer
				Dim w再スタートFrag As Boolean
				Dim w移動描画用_hbm As Integer = 0
				Dim old移動描画用_hbm As Integer = 0
				Dim w移動描画用現在のイメージ_w_hbm As Integer = 0
				Dim old移動描画用現在のイメージ_w_hbm As Integer = 0

				'スイスイ移動スタート前に　スタート前のガードをする
				Dim cntrl As System.Windows.Forms.Control
				' Hides every PictureBox except pctメイン and every Panel except pnlゲーム結果, so the
				' controls do not cover frames painted straight onto the form's DC.
				For Each cntrl In frmMain.Controls
					If TypeOf cntrl Is System.Windows.Forms.PictureBox Then
						If cntrl IsNot frmMain.pctメイン Then
							cntrl.Visible = False
						End If
					ElseIf TypeOf cntrl Is System.Windows.Forms.Panel Then
						If cntrl IsNot frmMain.pnlゲーム結果 Then
							cntrl.Visible = False
						End If
					End If
				Next cntrl

				' Starts with no cards; the per-card arrays are built later inside the middle
				' loop.
				ReDim mSSDT(0)
				gggstr = イベントgAppEventMaker.MakeEventスイスイとユラユラ開始と停止()

				gggbol = イベントgAppEventMaker.MakeEventタイマーのオンオフonスイスイonff(5540, False)
				' Owner 5541's timer is turned on only when the background pitch is not the
				' no-switch value; see the handler at the end of this class.
				gggbol = イベントgAppEventMaker.MakeEventタイマーのオンオフonスイスイonff(5541, Not pスイスイ背景画像の切り替え_タイムカウントオーバー())

				mループの最初の呼び出し = True

				' Operation 100 is called once before the loop; operation 200 is called after each
				' brush rebuild and again after the loop ends.
				gggbol = gmアプリ固有クラス.aaスイスイ_ショーカード_イメージ操作(100, frmMain.pスイスイカードイメージ, False, 0, 0, 0, 0, Brush, 0, 0, 0, 0, 0, 0, 0)

				gggbol = frmMain.aaTimカード型変更_EnabledSet(True)

				' Outer loop: one pass per background setup. The SKIP label is jumped to for
				' restart causes 10, 14 and 22, so the background is reloaded and the card loop
				' entered again.
				Do
SKIP:
					' True only when a compose bitmap already exists and the restart came from a
					' new picture (14) or a brightness change (22); in that case the cards keep
					' their bitmaps and paths instead of being rebuilt.
					w再スタートFrag = old移動描画用_hbm <> 0 And (gmスイスイ再スタート原因 = 14 Or gmスイスイ再スタート原因 = 22)
					gmスイスイ再スタート原因 = 0

					gggstr = zzスイスイ用ファイル新規設定(DlgFileスイスイ用.p画像ファイル現在使用)

					' Resets the background copy to the whole image at 1:1, which is what remains
					' in use when ユラユラ is off.
					With mImgスイスイ現在のサイズ
						イベントgAppEventMaker_ユラユラ移動コピー用データーができました(0, 0, .Width, .Height, 0, 0, .Width, .Height)
					End With

					With frmMain
						W_受け画面幅 = .ClientSize.Width
						W_受け画面高 = .ClientSize.Height - .mMenuHight
						' Twice the square root of the area, used as 最大全長 to scale path wobble;
						' for 800x580 it is 2 x 681.2, stored as 1362.
						mテーブル長BY_ガード = Math.Sqrt(W_受け画面幅 * W_受け画面高) * 2
						gggint = SetRect(rcまとめ描画, 0, 0, W_受け画面幅, W_受け画面高)

						' Repaints the last composed frame at once while the bitmaps are rebuilt;
						' the test passes when either width or height is unchanged.
						If (wPctBoxサイズ_受け幅 = W_受け画面幅 Or wPctBoxサイズ_受け高 = W_受け画面高) AndAlso (w移動描画用_hbm <> 0 And mまとめ描画HDC <> 0) Then
							A_HDC_pctCard = GetDC(CInt(frmMain.Handle))
							If Not (A_HDC_pctCard = 0) Then
								gggint = BitBlt(A_HDC_pctCard, 0, .mMenuHight, .ClientSize.Width, .ClientSize.Height - .mMenuHight, mまとめ描画HDC, 0, 0, &HCC0020)
								gggint = ReleaseDC(CInt(frmMain.Handle), A_HDC_pctCard)
							End If
						End If
						' A new size, a missing background bitmap or a changed brightness rebuilds
						' both the compose bitmap and the ghDC2 background source from the freshly
						' scaled image.
						If wPctBoxサイズ_受け幅 <> W_受け画面幅 Or wPctBoxサイズ_受け高 <> W_受け画面高 Or w移動描画用現在のイメージ_w_hbm = 0 Or w_スイスイ背景画像明るさ <> pスイスイ背景画像明るさ Then

							gggbol = zz描画用BMP交換_mImgスイスイ現在のサイズ_をコピーして(mまとめ描画HDC, old移動描画用_hbm, w移動描画用_hbm)
							gggbol = zz描画用BMP交換_mImgスイスイ現在のサイズ_をコピーして(ghDC2, old移動描画用現在のイメージ_w_hbm, w移動描画用現在のイメージ_w_hbm)

							s_DlgファイルPath = DlgFileスイスイ用.p画像ファイル現在使用

						End If
						' A new file alone rebuilds only the ghDC2 source, as the compose bitmap
						' is fully overwritten each frame.
						If s_DlgファイルPath <> DlgFileスイスイ用.p画像ファイル現在使用 Then
							gggbol = zz描画用BMP交換_mImgスイスイ現在のサイズ_をコピーして(ghDC2, old移動描画用現在のイメージ_w_hbm, w移動描画用現在のイメージ_w_hbm)
							s_DlgファイルPath = DlgFileスイスイ用.p画像ファイル現在使用
						End If

						' Remembered for the next outer pass and for the next start.
						wPctBoxサイズ_受け幅 = W_受け画面幅
						wPctBoxサイズ_受け高 = W_受け画面高
						s_DlgファイルPath = DlgFileスイスイ用.p画像ファイル現在使用
						w_スイスイ背景画像明るさ = pスイスイ背景画像明るさ
					End With

					' Middle loop: one pass per card set. It is re-entered through SKIP2nd for the
					' kana restart flag and for restart cause 20 (card count changed).
					Do
SKIP2nd:
						' The card count comes from the setting mapped by pスイスイカード枚数_RW command 3:
						' 100, 200, 400 or 800.
						SSDTIDX = pスイスイカード枚数現在VAL()
						' The fast restart is kept only when the card count matches the count of
						' the last frame drawn.
						w再スタートFrag = w再スタートFrag And SSDTIDX = Ubound_
						With frmMain
							' The selector is the constant 3, so only Case 3 runs: the four
							' brushes are deleted and recreated on every middle pass.
							Select Case 3
								Case 1, 2
									For Ptn = 1 To 4
										Brush(Ptn) = 0
									Next Ptn
								Case 3
									For Ptn = 1 To 4
										If Brush(Ptn) <> 0 Then
											gggint = DeleteObject(Brush(Ptn))
										End If
										' Brush 1 uses the form's back color, brush 2 white, and
										' brushes 3 and 4 the app's two game colors.
										Brush(Ptn) = CreateSolidBrush(CInt(IIf(Ptn = 1, ⅩColor構造体_to_色値(.BackColor), IIf(Ptn = 2, ⅩColor構造体_to_色値(Color.White), IIf(Ptn = 3, gmアプリ固有クラス.pゲーム配色ひらがな, gmアプリ固有クラス.pゲーム配色カタカナ)))))
									Next Ptn
									gggbol = gmアプリ固有クラス.aaスイスイ_ショーカード_イメージ操作(200, frmMain.pスイスイカードイメージ, False, 0, 0, 0, 0, Brush, 0, 0, 0, 0, 0, 0, 0)
							End Select

							' With ユラユラ alone, no cards are built and the frame loop starts at
							' once; the cards are built from there if the combined mode is
							' switched on later.
							If Not (ppスイスイ実行中 Or ppスイスイandユラユラ実行中) Then
								GoTo SKIP_ループ開始
							End If
							' All cards are marked, but the image-only path clears the marks
							' again, so paths and bitmaps survive the restart.
							If w再スタートFrag Then
								gggint = CInt(zzカード再作成フラッグ設定() = True)
								If Not (zz新しい移動描画のデーターを作る(1, SSDTIDX, False, ghDC2, SSDTIDX, W_受け画面高, W_受け画面幅, mテーブル長BY_ガード, σスイスイズームモードDo, Brush, w再スタートFrag)) Then
									GoTo exitDO
								End If
							End If
' Also reached from the frame loop when cards are needed but mSSDT is still empty.
SKIP_再作成:
							If Not (w再スタートFrag) Then
								' Frees every card's GDI objects before the array is resized, so
								' no handle is lost.
								gggbol = zz移動描画用のBMPとRGNを削除_すべのメンバ()
								σスイスイズームモードDo = pスイスイズームモードDo
								' New entries start zeroed with カード再作成 False, which is why every
								' flag is set before the build call.
								ReDim mSSDT(SSDTIDX)
								Randomize()
								gggint = CInt(zzカード再作成フラッグ設定() = True)

								' 最初のデーター作成 True starts each card at a random point of its path,
								' so the screen is full at once instead of every card entering
								' from an edge.
								If Not (zz新しい移動描画のデーターを作る(1, SSDTIDX, True, ghDC2, SSDTIDX, W_受け画面高, W_受け画面幅, mテーブル長BY_ガード, σスイスイズームモードDo, Brush, w再スタートFrag)) Then
									GoTo exitDO
								End If
							End If
							mDoLoopCount = 0
SKIP_ループ開始:
							w再スタートFrag = False
							' After a kana restart the current restart cause is kept for this one
							' pass; otherwise it is cleared here.
							If S最初からスタートでない Then
								S最初からスタートでない = False
							Else
								gmスイスイ再スタート原因 = 0
							End If
							σスイスイズームモードDo = pスイスイズームモードDo
							mc = 1
							wマスク描画 = False
							' Frame loop: one iteration draws and shows one frame.
							Do
								' Records the card count used by this frame, compared against the
								' setting at the start of the next middle pass.
								Ubound_ = SSDTIDX
								σスイスイズームモードDo = pスイスイズームモードDo
								mc = mc + 1
								' Mode 3 is COLORONCOLOR, which drops pixels when shrinking
								' instead of blending them.
								gggint = SetStretchBltMode(mまとめ描画HDC, 3)

								If pスイスイ背景画像を表示 Then
									If ppユラユラ実行中 Or ppスイスイandユラユラ実行中 Then
										mループの最初の呼び出し = (SSDTIDX <> Ubound_)
										' Advances the background pan and zoom one step; the
										' rectangles it produces arrive through the event handler
										' above before the StretchBlt below.
										Call frmMain.ooユラユラ.aa描画の移動一ステップ(mループの最初の呼び出し, frmMain)
										mループの最初の呼び出し = False
										gggint = StretchBlt(mまとめ描画HDC, 0, 0, mMvZm受け幅, mMvZm受け高, ghDC2, mMvZm送り左, mMvZm送り上, mMvZm送り幅, mMvZm送り高, &HCC0020)
									Else
										gggint = BitBlt(mまとめ描画HDC, 0, 0, .ClientSize.Width, .ClientSize.Height - frmMain.mMenuHight, ghDC2, 0, 0, &HCC0020)
									End If
								Else
									' With the background hidden, the frame starts from a solid
									' fill in pスイスイ背景の色.
									gggbol = ⅩRectDraw(mまとめ描画HDC, rc背景, pスイスイ背景の色, 0, 0, .ClientSize.Width, .ClientSize.Height - frmMain.mMenuHight, False)
								End If

								If ppスイスイ実行中 Or ppスイスイandユラユラ実行中 Then
									' An empty card array here means the combined mode began after
									' a ユラユラ-only start, so the cards are built first.
									If UBound(mSSDT) = 0 Then
										GoTo SKIP_再作成
									End If
									For n = 1 To SSDTIDX
										With mSSDT(n)
											.PostXYIDX = .PostXYIDX + 1
											X = .PostXY(.PostXYIDX).X
											Y = .PostXY(.PostXYIDX).Y
											wIntersects = True
											' Each card bitmap is selected into ghDC1 only while
											' it is drawn; when selection fails the card is not
											' drawn but its path still advances.
											wOld選択BMP = SelectObject(ghDC1, .bmp)
											If wOld選択BMP <> 0 Then
												' Zoom mode 1 draws at the bitmap's own size; modes
												' 2 and 3 get a per-frame size and center it on the
												' path point. For example bmpWD 120 scaled to 90
												' gives an offset of (120 - 90) \ 2 = 15.
												If σスイスイズームモードDo <> 1 Then
													If σスイスイズームモードDo = 2 Then
														' Mode 2 works from the shared frame counter mc,
														' while mode 3 works from the card's own ユラユラ data
														' and its position in the path.
														gggint = CInt(GMCOMⅩユラユラデーター処理_05_to_15_シンクロ(mc, .bmpWD, .bmpHT, W_カードＩＮＤＥＸ幅, W_カードＩＮＤＥＸ高, 300, 0.5))
													ElseIf σスイスイズームモードDo = 3 Then
														gggint = CInt(GMCOMⅩユラユラデーター処理_05_to_15(3, .ユラユラ, wPostXYmax, .PostXYIDX, .bmpWD, .bmpHT, W_カードＩＮＤＥＸ幅, W_カードＩＮＤＥＸ高, 0, 0, 0, 0, 0))
													End If
													X表示 = X + (.bmpWD - W_カードＩＮＤＥＸ幅) \ 2
													Y表示 = Y + (.bmpHT - W_カードＩＮＤＥＸ高) \ 2
													gggint = SetRect(rcカード, X表示, Y表示, X表示 + W_カードＩＮＤＥＸ幅, Y表示 + W_カードＩＮＤＥＸ高)
													' Cards whose rectangle misses the compose area are
													' not drawn; wIntersects also feeds the path-end
													' test below.
													wIntersects = IntersectRect(rc交差, rcまとめ描画, rcカード) <> 0
													If wIntersects Then
														' With mask drawing the left half is combined with
														' SRCPAINT and the right half with SRCAND; otherwise
														' the right half alone is copied with SRCCOPY.
														If wマスク描画 Then
															gggint = StretchBlt(mまとめ描画HDC, X表示, Y表示, W_カードＩＮＤＥＸ幅, W_カードＩＮＤＥＸ高, ghDC1, 0, 0, .bmpWD, .bmpHT, &HEE0086)
															gggint = StretchBlt(mまとめ描画HDC, X表示, Y表示, W_カードＩＮＤＥＸ幅, W_カードＩＮＤＥＸ高, ghDC1, .bmpWD, 0, .bmpWD, .bmpHT, &H8800C6)
														Else
															gggint = StretchBlt(mまとめ描画HDC, X表示, Y表示, W_カードＩＮＤＥＸ幅, W_カードＩＮＤＥＸ高, ghDC1, .bmpWD, 0, .bmpWD, .bmpHT, &HCC0020)
														End If
													End If
												Else
													gggint = SetRect(rcカード, X, Y, X + .bmpWD, Y + .bmpHT)
													wIntersects = IntersectRect(rc交差, rcまとめ描画, rcカード) <> 0
													If wIntersects Then
														If wマスク描画 Then
															gggint = BitBlt(mまとめ描画HDC, X, Y, .bmpWD, .bmpHT, ghDC1, 0, 0, &HEE0086)
															gggint = BitBlt(mまとめ描画HDC, X, Y, .bmpWD, .bmpHT, ghDC1, .bmpWD, 0, &H8800C6)
														Else
															gggint = BitBlt(mまとめ描画HDC, X, Y, .bmpWD, .bmpHT, ghDC1, .bmpWD, 0, &HCC0020)
														End If
													End If
												End If
												' Puts back the DC's previous bitmap so the card
												' bitmap is not left selected, as GDI will not
												' delete a bitmap that is still selected into a DC.
												gggint = SelectObject(ghDC1, wOld選択BMP)
											End If

											' A card gets a new path at the end of its path, or
											' once it is past halfway and off screen. With
											' PostXYmax 200, being unseen at index 101 ends it,
											' while being unseen at 50 does not, since cards start
											' outside the screen.
											w移動継続 = .PostXYIDX < .PostXYmax
											If w移動継続 Then
												If Not wIntersects Then
													If .PostXYIDX > .PostXYmax \ 2 Then
														w移動継続 = False
													End If
												End If
											End If
											If Not w移動継続 Then
												' Rebuilds this one card with 最初のデーター作成 False, so it
												' enters from an edge at index 1.
												If Not (zz新しい移動描画のデーターを作る(n, n, False, ghDC2, SSDTIDX, W_受け画面高, W_受け画面幅, mテーブル長BY_ガード, σスイスイズームモードDo, Brush, w再スタートFrag)) Then
													GoTo exitDO
												End If
											End If
										End With
									Next n

								End If
								If frmMain.pctメイン.Visible Then
									frmMain.pctメイン.Visible = False
								End If

								' Copies the finished frame onto the form below the menu; the DC
								' is released right after.
								A_HDC_pctCard = GetDC(CInt(frmMain.Handle))
								If Not (A_HDC_pctCard = 0) Then
									gggint = BitBlt(A_HDC_pctCard, 0, frmMain.mMenuHight, .ClientSize.Width, .ClientSize.Height - frmMain.mMenuHight, mまとめ描画HDC, 0, 0, &HCC0020)
									gggint = ReleaseDC(CInt(frmMain.Handle), A_HDC_pctCard)
								End If
								mDoLoopCount = mDoLoopCount + 1
								' Messages are pumped only here, every 10 frames, so settings
								' changes, timers and close requests take effect at most 10 frames
								' late.
								If mDoLoopCount Mod 10 = 0 Then
									mDoEventsCall = True
									Application.DoEvents()
									mDoEventsCall = False
									If gmアプリ終了する Then
										GoTo exitDO
									End If
									' While the window is minimized, drawing stops; the loop
									' sleeps 500 ms between message pumps until the window is
									' restored or the app closes.
									Do While .WindowState = System.Windows.Forms.FormWindowState.Minimized
										Call Sleep(500)
										mDoEventsCall = True
										Application.DoEvents()
										mDoEventsCall = False
										If gmアプリ終了する Then
											GoTo exitDO
										End If
										If .WindowState = System.Windows.Forms.FormWindowState.Minimized Then
										Else
											Exit Do
										End If
									Loop

									' The kana restart rebuilds the brushes and cards for the
									' current count without clearing the restart cause.
									If gmスイスイ再スタート_for_かなカナ Then
										gmスイスイ再スタート_for_かなカナ = False
										S最初からスタートでない = True
										GoTo SKIP2nd
									End If
									' 0 keeps drawing; 10, 14 and 22 reload the background through
									' SKIP unless the background is hidden and the cause is not
									' 10; 12 is ignored; 20 rebuilds the cards; 15, 16 and any
									' other value leave the frame loop.
									Select Case gmスイスイ再スタート原因
										Case 0
											'次へ行きます
										Case 10, 14, 22
											' CInt(True) is -1, so 1 And -1 And -1 is 1 only when
											' the background is hidden and the cause is not 10; if
											' either is False the result is 0 and the jump is
											' taken.
											If (1 And CInt(Not (pスイスイ背景画像を表示)) And CInt(Not (gmスイスイ再スタート原因 = 10))) Then
												gmスイスイ再スタート原因 = 0
											Else
												GoTo SKIP
											End If
										Case 12
										Case 15, 16
											Exit Do
										Case 20
											GoTo SKIP2nd
										Case Else
											Exit Do
									End Select
								End If
							Loop
						End With
						' Leaving the frame loop ends the middle loop too, unless the kana restart
						' flag was set meanwhile.
						If Not gmスイスイ再スタート_for_かなカナ Then
							Exit Do
						End If
						gmスイスイ再スタート_for_かなカナ = False
						S最初からスタートでない = True
					Loop
					' The outer loop ends for cause 0, 16 or any other value; for 10, 14 and 22 it
					' runs again, except when the same hidden-background test as above clears the
					' cause.
					Select Case gmスイスイ再スタート原因
						Case 0
							Exit Do
						Case 16
							Exit Do
						Case 14, 10, 22
							If (1 And CInt(Not (pスイスイ背景画像を表示)) And CInt(Not (gmスイスイ再スタート原因 = 10))) Then
								gmスイスイ再スタート原因 = 0
								Exit Do
							End If
						Case Else
							Exit Do
					End Select
				Loop
' Cleanup for every exit: the DCs' original bitmaps are selected back before the loop's bitmaps
' are deleted.
exitDO:
				If old移動描画用_hbm Then
					SelectObject(mまとめ描画HDC, old移動描画用_hbm)
					old移動描画用_hbm = 0
				End If
				If w移動描画用_hbm Then
					gggint = DeleteObject(w移動描画用_hbm)
					w移動描画用_hbm = 0
				End If

				If old移動描画用現在のイメージ_w_hbm Then
					SelectObject(ghDC2, old移動描画用現在のイメージ_w_hbm)
					old移動描画用現在のイメージ_w_hbm = 0
				End If
				If w移動描画用現在のイメージ_w_hbm Then
					gggint = DeleteObject(w移動描画用現在のイメージ_w_hbm)
					w移動描画用現在のイメージ_w_hbm = 0
				End If

				mDoEventsCall = False
				gmスイスイ再スタート原因 = 0
				' Clearing all three flags is what makes the stop state visible to the setters and
				' event handlers.
				ppスイスイ実行中 = False : ppユラユラ実行中 = False : ppスイスイandユラユラ実行中 = False
				gggbol = zz移動描画用のBMPとRGNを削除_すべのメンバ()
				' The selector is the constant 3, so the brushes are always deleted and zeroed
				' here.
				Select Case 3
					Case 3
						For Ptn = 1 To 4
							If Brush(Ptn) <> 0 Then
								gggint = DeleteObject(Brush(Ptn))
								Brush(Ptn) = 0
							End If
						Next Ptn
				End Select
				' When the app is quitting the form is closed, and the timers and the card image
				' are left as they are.
				If gmアプリ終了する Then
					frmMain.Close()
					aaスイスイとユラユラ実行の開始と停止 = True
					Exit Function
				Else
					gggbol = frmMain.aaTimカード型変更_EnabledSet(False)
					gmアプリ固有クラス.aaゲームクリア(False)
					gggbol = イベントgAppEventMaker.MakeEventタイマーのオンオフonスイスイonff(5541, False)
					gggbol = イベントgAppEventMaker.MakeEventタイマーのオンオフonスイスイonff(5540, False)
					gggstr = イベントgAppEventMaker.MakeEventスイスイとユラユラ開始と停止()

					gggbol = gmアプリ固有クラス.aaスイスイ_ショーカード_イメージ操作(200, frmMain.pスイスイカードイメージ, False, 0, 0, 0, 0, Brush, 0, 0, 0, 0, 0, 0, 0)
					' A failed card bitmap ends the app after the message, since the loop cannot
					' go on drawing cards.
					If m移動描画用BMPの作成エラー Then
						MsgBox("■■■　重大なエラーが発生しました　■■■" & gggCR2 & _
						   "スイスイカード用の　ビットマップ　が作れなくなりました。" & gggCR2 & _
						   "このアプリをすぐに終了します。", , frmMain.Text)
						frmMain.mn1gameこのアプリを終了_Click(Nothing, Nothing)
					End If
					aaスイスイとユラユラ実行の開始と停止 = True
				End If
				Exit Function
			Else
				' Starting while a single mode runs sets the combined flag; the running frame loop
				' then draws both the background motion and the cards, building cards if there are
				' none yet.
				If ppスイスイ実行中 Or ppユラユラ実行中 Then
					ppスイスイandユラユラ実行中 = True
				ElseIf ppスイスイ実行中 Then
					If rスイスイop1_ユラユラop2_すべてop3 = 2 Then
						ppスイスイandユラユラ実行中 = True
					End If
				ElseIf ppユラユラ実行中 Then
					If rスイスイop1_ユラユラop2_すべてop3 = 1 Then
						ppスイスイandユラユラ実行中 = True
					End If
				End If
			End If
		Else
			' Stopping with op 3, or while a single mode runs, sets cause 16, which ends the loop
			' at its next check. When only the combined flag is set, stopping op 1 sets ppユラユラ実行中
			' and stopping op 2 sets ppスイスイ実行中, and the combined flag is left set.
			If Not (ppスイスイフラフラ_いずれも停止している) Then
				If rスイスイop1_ユラユラop2_すべてop3 = 3 Then
					gmスイスイ再スタート原因 = 16
				Else
					If ppスイスイ実行中 Or ppユラユラ実行中 Then
						gmスイスイ再スタート原因 = 16
					ElseIf ppスイスイandユラユラ実行中 Then
						If rスイスイop1_ユラユラop2_すべてop3 = 1 Then
							ppユラユラ実行中 = True
						ElseIf rスイスイop1_ユラユラop2_すべてop3 = 2 Then
							ppスイスイ実行中 = True
						End If
					End If
				End If
			End If
		End If

		' A full stop resets the card image with zeroed brushes; any other call raises the
		' start/stop event.
		If (rスイスイop1_ユラユラop2_すべてop3 = 3) And Not r実行true_停止false Then
			Dim Brush(4) As Integer
			gggbol = gmアプリ固有クラス.aaスイスイ_ショーカード_イメージ操作(200, frmMain.pスイスイカードイメージ, False, 0, 0, 0, 0, Brush, 0, 0, 0, 0, 0, 0, 0)
		Else
			gggstr = イベントgAppEventMaker.MakeEventスイスイとユラユラ開始と停止()
		End If

		aaスイスイとユラユラ実行の開始と停止 = True
	End Function
	''' <summary>
	''' Replaces the bitmap selected into rHDC with a new one built from the current scaled image.
	''' The DC's earlier bitmap is put back before the old one is deleted, because GDI will not
	''' delete a selected bitmap. Both handles are ByRef, so the caller keeps the original bitmap to
	''' restore at cleanup.
	''' </summary>
	Private Function zz描画用BMP交換_mImgスイスイ現在のサイズ_をコピーして(ByVal rHDC As Integer, ByRef rwOldBmp As Integer, ByRef rwCurUseingBmp As Integer) As Boolean

		If Not (rwOldBmp = 0) Then
			SelectObject(rHDC, rwOldBmp)
		End If
		If Not (rwCurUseingBmp = 0) Then
			gggint = DeleteObject(rwCurUseingBmp)
		End If
		rwCurUseingBmp = ⅩBmpMakeFromImage(mImgスイスイ現在のサイズ)
		rwOldBmp = SelectObject(rHDC, rwCurUseingBmp)
		gggint = SetStretchBltMode(rHDC, 3)

		zz描画用BMP交換_mImgスイスイ現在のサイズ_をコピーして = True
	End Function

	''' <summary>
	''' Frees every card's GDI objects and leaves the array empty; with no cards the loop body does
	''' not run.
	''' </summary>
	Private Function zz移動描画用のBMPとRGNを削除_すべのメンバ() As Boolean
		Dim ssdidx As Integer
		For ssdidx = 1 To UBound(mSSDT)
			gggbol = zz移動描画用のBMPとRGNを削除(ssdidx)
		Next ssdidx
		ReDim mSSDT(0)
		zz移動描画用のBMPとRGNを削除_すべのメンバ = True
	End Function

	''' <summary>
	''' Each handle is zeroed after deletion, so a second call on the same entry deletes nothing
	''' twice.
	''' </summary>
	Private Function zz移動描画用のBMPとRGNを削除(ByVal ssdidx As Integer) As Boolean
		With mSSDT(ssdidx)
			If .bmp Then
				gggint = DeleteObject(.bmp)
			End If
			.bmp = 0
			If (.Rgn画) Then
				gggint = DeleteObject(.Rgn画)
			End If
			.Rgn画 = 0
			If .Rgn枠 Then
				gggint = DeleteObject(.Rgn枠)
			End If
			.Rgn枠 = 0
		End With
		zz移動描画用のBMPとRGNを削除 = True

	End Function

	''' <summary>
	''' Builds cards stt..stp. Cards with カード再作成 set get a new size, regions and bitmap, and every
	''' card in the range gets a fresh straight path, optionally bent by a sine wobble. With 画像の変更だけ
	''' True only 外枠幅実寸 is refreshed and the rebuild flag cleared, which keeps paths and bitmaps.
	''' Returns False when a card bitmap could not be made.
	''' </summary>
	Private Function zz新しい移動描画のデーターを作る(ByVal stt As Integer, ByVal stp As Integer, ByRef 最初のデーター作成 As Boolean, ByRef HDCghDC2 As Integer, ByRef カード枚数 As Integer, ByRef 全画高 As Integer, ByRef 全画幅 As Integer, ByRef 最大全長 As Integer, ByRef ズームモード As Integer, ByRef Brush四本() As Integer, ByVal 画像の変更だけ As Boolean) As Boolean
		Dim g_rgn As RECT
		Dim H As Boolean
		Dim w枠幅比率 As Single
		Dim w_宥及 As Single
		Dim w_切 As Single
		Dim w_サイズ As Single
		Dim i As Integer
		Dim w戻り値 As Integer
		Dim wx As Integer
		Dim wy As Integer
		Dim wWork As Integer
		Dim ix As Integer, iy As Integer
		Dim wCount As Integer
		Dim k As Integer
		Dim 始点X As Single
		Dim 始点Y As Single
		Dim mvx As Single
		Dim mvy As Single
		Dim w振れ幅 As Single
		Dim Sabun As Single
		Dim wai画 As Boolean
		Dim W框ならA枠塗りでなし As Boolean = pスイスイ枠の色はランダム
		Dim wai As Boolean = pスイスイ大中小モード

		' カードと一緒で　模様図柄画面1枚ごと　の　移動用　イマージ　を作る

		m移動描画用BMPの作成エラー = False
		If Not 画像の変更だけ Then
			' The selector is the constant 3, so Case 3 applies: w_切 is 1.5 and the card size
			' setting is used as is.
			Select Case 3
				Case 1
					w_切 = 1 + 1
					H = True
					w_宥及 = 0.8
					w_サイズ = Math.Sqrt(pスイスイサイズ) * 3
					If w_サイズ > 8 Then
						w_サイズ = 8
					End If
				Case 2
					w_切 = 1 + 0.5
					H = False
					w_宥及 = 1 - 0.1
					w_サイズ = pスイスイサイズ
				Case 3
					w_切 = 1 + 0.5
					w_サイズ = pスイスイサイズ
				Case Else
					w_切 = 1
					w_サイズ = pスイスイサイズ
			End Select
			Dim g_SPEED As Integer = pスイスイスピード

			Dim ugoki_wide As Boolean = pスイスイフラフラモード

			Select Case 3
				Case 1, 2
					w枠幅比率 = pスイスイ枠サイズ * 0.0075
				Case 3
					' Operation 300 is the only call in this method that is handed w枠幅比率 and w_宥及
					' before they are used below.
					gggbol = gmアプリ固有クラス.aaスイスイ_ショーカード_イメージ操作(300, frmMain.pスイスイカードイメージ, H, w枠幅比率, w_宥及, i, w戻り値, Brush四本, 0, 0, 0, 0, 0, 0, 0)
			End Select

			' 1 in zoom mode 1 and 0 otherwise; stored as each card's 外枠幅実寸.
			Dim ww切れサイズdiv As Integer = CInt(IIf(Not (ズームモード = 1), 0, 1))

			' Three nested square roots of size cubed give size^0.375: size 1 gives 0.075, size 3
			' about 0.113, size 5 about 0.137.
			Dim Koubun As Single = 0.075 * Math.Sqrt( _
												Math.Sqrt( _
													Math.Sqrt((w_サイズ * w_サイズ * w_サイズ) _
														) _
													) _
												)
			For i = stt To stp

				With mSSDT(i)
					If .カード再作成 Then

						' Base card size is a fraction of the screen; an 800-wide screen at size 3
						' gives about 91.
						wx = 全画幅 * Koubun
						wy = 全画高 * Koubun
						' In the mixed-size mode each card is scaled by a random factor from 0.6
						' to 1.3.
						If wai Then
							Sabun = 0.6 + Rnd() * 0.7
							wx = wx * Sabun
							wy = wy * Sabun
						End If

						' The geometric mean is used only when H is set, to make the card square.
						wWork = Math.Sqrt(wx * wy) * 0.9
						If H Then
							wx = wWork : wy = wWork
						End If
						' 7 / count^0.4 makes cards smaller as their number grows: about 1.11 for
						' 100 cards, 0.64 for 400 and 0.48 for 800.
						Sabun = 7 / Math.Sqrt(CDbl(カード枚数) ^ 0.8)

						wx = wx * Sabun
						wy = wy * Sabun
						' No card is wider or taller than half the screen.
						wx = Math.Min(wx, 全画幅 \ 2)
						wy = Math.Min(wy, 全画高 \ 2)
						' Scales by w_宥及 and forces an even size; for example 61 becomes 60 and
						' 57.9 rounds to 58.
						wx = (CLng(wx * w_宥及) \ 2) * 2 : wy = (CLng(wy * w_宥及) \ 2) * 2

						gggint = SetRect(.全範囲, 0 - wx, 0 - wy, 全画幅, 全画高)
						.枠幅実寸 = Math.Max(3.0F, (wx + wy) * w枠幅比率)
						.外枠幅実寸 = ww切れサイズdiv

						' Frees the card's old bitmap and regions before new ones are made.
						gggbol = zz移動描画用のBMPとRGNを削除(i)

						With mSSDT(i)
							.外枠幅実寸 = ww切れサイズdiv
							' The selector is the constant 3, so the regions come from operation
							' 350 using the computed width and height.
							Select Case 3
								Case 1
									Call frmMain.pスイスイカード型リージョンを作る(0, wx, wy, .枠幅実寸, .Rgn画, .Rgn枠)
									If .Rgn画 Then
										gggint = GetRgnBox(.Rgn画, g_rgn)
										gggint = OffsetRgn(.Rgn画, 0 - g_rgn.lll, 0 - g_rgn.ttt)
										wx = ⅩRect幅(g_rgn) : wy = ⅩRect高(g_rgn)
									End If
									If .Rgn枠 Then
										gggint = GetRgnBox(.Rgn枠, g_rgn)
										gggint = OffsetRgn(.Rgn枠, 0 - g_rgn.lll, 0 - g_rgn.ttt)
									End If
								Case 2
									.Rgn画 = CreateRectRgn(0, 0, wx, wy)
									.Rgn枠 = 0
								Case 3
									gggbol = gmアプリ固有クラス.aaスイスイ_ショーカード_イメージ操作(350, frmMain.pスイスイカードイメージ, False, 0, 0 _
											, 0, 0 _
											, Brush四本 _
											, .外枠幅実寸, .枠幅実寸, wx, wy, .Rgn画, .Rgn枠, 0)
							End Select

							' Recomputed from wx and wy after the region step.
							gggint = SetRect(.全範囲, 0 - wx, 0 - wy, 全画幅, 全画高)

							.枠幅実寸 = Math.Max(3.0F, (wx + wy) * w枠幅比率)
							' The selector is the constant 3, so wai画 is False and .画rct is not
							' set here.
							Select Case 3
								Case 1, 2
									wai画 = True
								Case Else
									wai画 = False
							End Select

							' Without a DC no bitmap is made and カード再作成 stays set, so the card is
							' rebuilt on a later call.
							If Not (HDCghDC2 = 0) Then
								With mSSDT(i)
									If wai画 Then
										ix = (全画幅 - wx) * Rnd()
										iy = (全画高 - wy) * Rnd()
										gggint = SetRect(.画rct, ix, iy, ix + wx, iy + wy)
									End If
									If .bmp Then
										gggint = DeleteObject(.bmp)
										.bmp = 0
									End If
									If .Rgn画 Then
										gggint = GetRgnBox(.Rgn画, g_rgn)
										ix = ⅩRect幅(g_rgn) : iy = ⅩRect高(g_rgn)
										' The bitmap is sized to the picture region's box; the
										' mask is drawn into its left part and the regions are
										' then moved right by bmpWD, so operation 500 paints the
										' picture into the right half that the frame loop copies
										' from.
										wWork = ⅩBmpMakeMaskBackColorSet(HDCghDC2, ix, iy)
										If wWork Then
											.bmp = wWork : .bmpWD = ix : .bmpHT = iy
											gggint = CInt(ⅩBmpDrawMakeMask(HDCghDC2, .bmp, .Rgn画, 0, 0, True))
											gggint = OffsetRgn(.Rgn画, .bmpWD, 0)
											If .Rgn枠 Then gggint = OffsetRgn(.Rgn枠, .bmpWD, 0)
											gggbol = gmアプリ固有クラス.aaスイスイ_ショーカード_イメージ操作(500, frmMain.pスイスイカードイメージ, False, 0, 0 _
														, 0, 0 _
														, Brush四本 _
														, .外枠幅実寸, .枠幅実寸, 0, 0, .Rgn画, .Rgn枠, .bmp)
										Else
											' Exit For leaves the whole card loop, so the
											' remaining cards get no new path and the method
											' returns False.
											m移動描画用BMPの作成エラー = True : Exit For
										End If
									End If
									.カード再作成 = False
								End With
							End If
						End With
					End If
				End With
				With mSSDT(i)
					' Base speed is 0.3 in wide-wobble mode and 0.6 otherwise, after the 1.5
					' factor.
					w振れ幅 = IIf(ugoki_wide, 0.2, 0.4) * w_切
					' Pixels per frame; at speed 3 on an 800-wide screen with factor 0.6 it is
					' 0.54 to 1.08. The 0.1 floor keeps the division in the path length below from
					' dividing by zero.
					mvx = Math.Max(0.1, w振れ幅 * (1 + Rnd()) * g_SPEED * 全画幅 / 4000)
					mvy = Math.Max(0.1, w振れ幅 * (1 + Rnd()) * g_SPEED * 全画高 / 4000)
					If Rnd() < 0.5 Then
						mvx = -mvx
					End If
					If Rnd() < 0.5 Then
						mvy = -mvy
					End If
					' Half the cards start on the top or bottom edge, at a random point within
					' half the width from the side they move away from; the rest start on the left
					' or right edge in the same way.
					If Rnd() > 0.5 Then
						ix = CLng(Rnd() * ⅩRect幅(.全範囲)) \ 2
						If mvx > 0 Then
							始点X = .全範囲.lll + ix
						Else
							始点X = .全範囲.rrr - ix
						End If

						If mvy > 0 Then
							始点Y = .全範囲.ttt
						Else
							始点Y = .全範囲.bbb
						End If
					Else
						iy = CLng(Rnd() * ⅩRect高(.全範囲)) \ 2
						If mvy > 0 Then
							始点Y = .全範囲.ttt + iy
						Else
							始点Y = .全範囲.bbb - iy
						End If
						If mvx > 0 Then
							始点X = .全範囲.lll
						Else
							始点X = .全範囲.rrr
						End If
					End If
					' Ten more than the frames the card needs to cross its whole range on the
					' slower axis; for a 891-pixel range at 0.54 pixels per frame that is about
					' 1660.
					wCount = 10 + Math.Max(ⅩRect幅(.全範囲) / Math.Abs(mvx), ⅩRect高(.全範囲) / Math.Abs(mvy))
					' For scaled cards the path is 10% longer and the start is pushed one bitmap
					' size further out, so a card drawn larger than its bitmap still enters from
					' outside.
					If ズームモード <> 1 Then
						wCount = wCount * 1.1
						If 始点X < 0 Then
							始点X = 始点X - .bmpWD
						Else
							始点X = 始点X + .bmpWD
						End If
						If 始点Y < 0 Then
							始点Y = 始点Y - .bmpHT
						Else
							始点Y = 始点Y + .bmpHT
						End If
					End If
					If ugoki_wide Then
						wCount = wCount * 1.3
					End If
					' Indexes 0..wCount; 0 stays unused.
					ReDim .PostXY(wCount)

					.PostXY(1).X = 始点X
					.PostXY(1).Y = 始点Y
					For k = 2 To wCount
						wWork = k - 1
						.PostXY(k).X = 始点X + CInt(mvx * wWork)
						.PostXY(k).Y = 始点Y + CInt(mvy * wWork)
					Next k
					' After the loop k is wCount + 1, so it is clamped back and the Preserve keeps
					' the same length.
					If k > wCount Then k = wCount
					ReDim Preserve .PostXY(k)

					.PostXYmax = UBound(.PostXY)

					gggint = CInt(GMCOMⅩユラユラデーター処理_05_to_15(1, .ユラユラ, .PostXYmax, 0, 0, 0, 0, 0, 全画幅, 全画高, 0.2, 0.4, 2))
					' Wide-wobble mode bends the straight path with a sine of 2 to 5 periods. Its
					' amplitude grows with the square of the path length relative to 最大全長: a
					' 1000-pixel path with factor 0.15 and 最大全長 1362 swings about 110 pixels.
					If ugoki_wide Then
						Dim FSINθ As Single
						Dim FSIN振れ幅In_縮 As Single
						FSINθ = Ⅹ数値範囲Sng(2, 5, IIf(True, 3.5 + 3 * (Rnd() - 0.5), 3.5F))
						FSIN振れ幅In_縮 = Ⅹ数値範囲Sng(0.1, 0.2, IIf(True, 0.15F + 0.1F * (Rnd() - 0.5), 0.15F))

						wCount = .PostXYmax
						If wCount > 10 Then
							ix = .PostXY(wCount).X - .PostXY(1).X
							iy = .PostXY(wCount).Y - .PostXY(1).Y
							Dim w直線距離比_slash As Integer = Math.Sqrt(ix * ix + iy * iy)

							FSIN振れ幅In_縮 = w直線距離比_slash * FSIN振れ幅In_縮 * (w直線距離比_slash / 最大全長)

							Dim fsinMODE As Single
							' 6.28 per period spread over wCount points puts FSINθ whole periods
							' along the path.
							fsinMODE = 6.28 * FSINθ / wCount
							Dim 斜面離れ幅 As Single
							Dim 縦軸離れ幅 As Single
							縦軸離れ幅 = Math.Abs(.PostXY(wCount).X - .PostXY(1).X)
							Dim iy_p As Single = Math.Abs(.PostXY(wCount).Y - .PostXY(1).Y)
							斜面離れ幅 = Math.Sqrt(縦軸離れ幅 * 縦軸離れ幅 + iy_p * iy_p)

							' The sign choice keeps the offset perpendicular to the straight line
							' for either diagonal direction of travel.
							Dim w_坂道 As Boolean = (.PostXY(wCount).X >= .PostXY(1).X And .PostXY(1).Y >= .PostXY(wCount).Y) Or _
								(.PostXY(wCount).X < .PostXY(1).X And .PostXY(1).Y < .PostXY(wCount).Y)
							For k = 1 To wCount
								wWork = Math.Sin(fsinMODE * k) * FSIN振れ幅In_縮
								If w_坂道 Then
									.PostXY(k).X = .PostXY(k).X + wWork * iy_p / 斜面離れ幅
									.PostXY(k).Y = .PostXY(k).Y + wWork * 縦軸離れ幅 / 斜面離れ幅
								Else
									.PostXY(k).X = .PostXY(k).X - wWork * iy_p / 斜面離れ幅
									.PostXY(k).Y = .PostXY(k).Y + wWork * 縦軸離れ幅 / 斜面離れ幅
								End If
							Next k
						End If

					End If
					' A first build starts part-way along the path; a replacement card starts at
					' its entry point.
					If 最初のデーター作成 Then
						.PostXYIDX = .PostXYmax * Ⅹ数値範囲Sng(0.1, 0.9, Rnd())
					Else
						.PostXYIDX = 1
					End If
				End With
			Next i
			zz新しい移動描画のデーターを作る = Not m移動描画用BMPの作成エラー
			' ここから下は　画像の変更だけの入り口の入力が　来た場合
		Else
			' Image-only update: nothing is freed or drawn, only the edge width and rebuild flag
			' change.
			Try
				For i = stt To stp
					With mSSDT(i)
						.外枠幅実寸 = CInt(IIf(Not (ズームモード = 1), 0, 1))
						.カード再作成 = False
					End With
				Next i

				zz新しい移動描画のデーターを作る = True
			Catch ex As Exception
				MsgBox(ex.ToString)
				zz新しい移動描画のデーターを作る = False
			End Try
		End If
	End Function

	''' <summary>
	''' Marks every card for rebuild at its next pass through zz新しい移動描画のデーターを作る; when nothing is
	''' running it does nothing and returns False.
	''' </summary>
	Friend Function zzカード再作成フラッグ設定() As Boolean
		If ppスイスイフラフラ_いずれも停止している Then
			zzカード再作成フラッグ設定 = False

			Exit Function
		End If

		Dim i As Integer
		For i = 1 To UBound(mSSDT)
			mSSDT(i).カード再作成 = True
		Next i
	End Function

	''' <summary>
	''' Maps the 1..4 setting to a card count: 4 is 800, 3 is 400, 2 is 200, anything else 100.
	''' </summary>
	Friend Function pスイスイカード枚数現在VAL() As Integer
		pスイスイカード枚数現在VAL = pスイスイカード枚数_RW(3)
	End Function
	Friend Property pスイスイカード枚数() As Integer
		Get
			pスイスイカード枚数 = pスイスイカード枚数_RW(17310)
		End Get
		Set(ByVal Value As Integer)
			pスイスイカード枚数_RW(17320, CStr(Value))
		End Set
	End Property

	''' <summary>
	''' Command protocol shared by the _RW functions: 17200 returns the INI key name, 17300 sets the
	''' default, 17310 reads, 17320 and 17350 set from s, 17340 builds the INI line and 17330 parses
	''' one; command 3 here returns the mapped card count. Changes notify the settings dialog, and a
	''' change through 17320 or 17350 while cards run sets restart cause 20 so the loop rebuilds the
	''' cards.
	''' </summary>
	Friend Function pスイスイカード枚数_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = ("")) As String
		Static mスイスイカード枚数 As Integer

		Dim OLD値 As Integer = mスイスイカード枚数
		Dim w現在の枚数 As Integer
		Select Case プロパコマンド
			Case 17200
				pスイスイカード枚数_RW = "pスイスイカード枚数"
				Exit Function
			Case 17300
				mスイスイカード枚数 = 3
			Case 17310
				pスイスイカード枚数_RW = CStr(mスイスイカード枚数)
				Exit Function
			Case 17320, 17350
				mスイスイカード枚数 = Ⅹ数値範囲Int(1, 4, Val(s))
			Case 17340
				pスイスイカード枚数_RW = ⅩIniデーター文_RW(17340, "pスイスイカード枚数", CStr(mスイスイカード枚数))
				Exit Function
			Case 17330
				mスイスイカード枚数 = Ⅹ数値範囲Int(1, 4, CInt(ⅩIniデーター文_RW(17330, "", s)))
			Case 3
				Select Case mスイスイカード枚数
					Case 4
						w現在の枚数 = 800
					Case 3
						w現在の枚数 = 400
					Case 2
						w現在の枚数 = 200
					Case Else
						w現在の枚数 = 100
				End Select
				pスイスイカード枚数_RW = CStr(w現在の枚数)
				Exit Function
		End Select
		Select Case プロパコマンド
			Case 17300, 17320, 17330, 17350
				If Not (スイスイユラユラ設定Dlg Is Nothing) Then
					スイスイユラユラ設定Dlg.aaBtnOptStateSet("pスイスイカード枚数")
				End If
		End Select
		If (ppスイスイ実行中 Or ppスイスイandユラユラ実行中) And Not OLD値 = mスイスイカード枚数 Then
			Select Case プロパコマンド
				Case 17320, 17350
					gmスイスイ再スタート原因 = 20
			End Select
		End If
		pスイスイカード枚数_RW = CStr(mスイスイカード枚数)
	End Function

	''' <summary>
	''' Default is 2 and values stay within 1..3; a change while cards run marks every card for
	''' rebuild instead of restarting the loop.
	''' </summary>
	Friend Property pスイスイズームモードDo() As Integer
		Get
			pスイスイズームモードDo = pスイスイズームモードDo_RW(17310)
		End Get
		Set(ByVal Value As Integer)
			pスイスイズームモードDo_RW(17320, CStr(Value))
		End Set
	End Property

	Friend Function pスイスイズームモードDo_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = ("")) As String
		Static mスイスイズームモードDo As Integer

		Dim OLD値 As Integer = mスイスイズームモードDo
		Select Case プロパコマンド
			Case 17200
				pスイスイズームモードDo_RW = "pスイスイズームモードDo"
				Exit Function
			Case 17300
				mスイスイズームモードDo = 2
			Case 17310
				pスイスイズームモードDo_RW = CStr(mスイスイズームモードDo)
				Exit Function
			Case 17320, 17350
				mスイスイズームモードDo = Ⅹ数値範囲Int(1, 3, Val(s))
			Case 17340
				pスイスイズームモードDo_RW = ⅩIniデーター文_RW(17340, "pスイスイズームモードDo", CStr(mスイスイズームモードDo))
				Exit Function
			Case 17330
				mスイスイズームモードDo = Ⅹ数値範囲Int(1, 3, CInt(ⅩIniデーター文_RW(17330, "", s)))
		End Select
		Select Case プロパコマンド
			Case 17300, 17320, 17330, 17350
				If Not (スイスイユラユラ設定Dlg Is Nothing) Then
					スイスイユラユラ設定Dlg.aaBtnOptStateSet("pスイスイズームモードDo")
				End If
		End Select
		If (ppスイスイ実行中 Or ppスイスイandユラユラ実行中) And Not OLD値 = mスイスイズームモードDo Then
			Select Case プロパコマンド
				Case 17320, 17350
					gggint = CInt(zzカード再作成フラッグ設定() = True)
			End Select
		End If
		pスイスイズームモードDo_RW = CStr(mスイスイズームモードDo)
	End Function

	''' <summary>
	''' List index 0 stands for True and 1 for False.
	''' </summary>
	Friend Property pスイスイ大中小モードListBoxIndex() As Integer
		Get
			pスイスイ大中小モードListBoxIndex = IIf(CBool(pスイスイ大中小モード_RW(17310)), 0, 1)
		End Get
		Set(ByVal Value As Integer)
			pスイスイ大中小モード_RW(17320, CStr(IIf(Value = 0, True, False)))
		End Set
	End Property

	Friend Property pスイスイ大中小モード() As Boolean
		Get
			pスイスイ大中小モード = pスイスイ大中小モード_RW(17310)
		End Get
		Set(ByVal Value As Boolean)
			pスイスイ大中小モード_RW(17320, CStr(Value))
		End Set
	End Property

	Friend Function pスイスイ大中小モード_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = ("")) As String
		Static g_スイスイ大中小モード As Boolean
		Dim OLD_g_スイスイ大中小モード As Boolean

		pスイスイ大中小モード_RW = pスイスイ_RW_COM_BOOL("pスイスイ大中小モード", True, g_スイスイ大中小モード, OLD_g_スイスイ大中小モード, プロパコマンド, s, True)
	End Function

	Friend Property pスイスイフラフラモードListBoxIndex() As Integer
		Get
			pスイスイフラフラモードListBoxIndex = IIf(CBool(pスイスイフラフラモード_RW(17310)), 0, 1)
		End Get
		Set(ByVal Value As Integer)
			pスイスイフラフラモード_RW(17320, CStr(IIf(Value = 0, True, False)))
		End Set
	End Property

	Friend Property pスイスイフラフラモード() As Boolean
		Get
			pスイスイフラフラモード = pスイスイフラフラモード_RW(17310)
		End Get
		Set(ByVal Value As Boolean)
			pスイスイフラフラモード_RW(17320, CStr(Value))
		End Set
	End Property

	Friend Function pスイスイフラフラモード_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = ("")) As String
		Static g_スイスイフラフラモード As Boolean
		Dim OLD_g_スイスイフラフラモード As Boolean

		pスイスイフラフラモード_RW = pスイスイ_RW_COM_BOOL("pスイスイフラフラモード", True, g_スイスイフラフラモード, OLD_g_スイスイフラフラモード, プロパコマンド, s, True)
	End Function

	Friend Property pスイスイ枠の色はランダム() As Boolean
		Get
			pスイスイ枠の色はランダム = pスイスイ枠の色はランダム_RW(17310)
		End Get
		Set(ByVal Value As Boolean)
			pスイスイ枠の色はランダム_RW(17320, CStr(Value))
		End Set
	End Property

	Friend Function pスイスイ枠の色はランダム_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = ("")) As String
		Static g_スイスイ枠の色はランダム As Boolean
		Dim OLD_g_スイスイ枠の色はランダム As Boolean

		pスイスイ枠の色はランダム_RW = pスイスイ_RW_COM_BOOL("pスイスイ枠の色はランダム", True, g_スイスイ枠の色はランダム, OLD_g_スイスイ枠の色はランダム, プロパコマンド, s, False)
	End Function

	''' <summary>
	''' Shared body of the Boolean settings. 17350 toggles the value, and 17300, 17320, 17330 and
	''' 17350 notify the dialog, where any exception is ignored. A change through 17320 or 17350
	''' while cards run marks all cards for rebuild.
	''' </summary>
	Private Function pスイスイ_RW_COM_BOOL(ByRef PropName As String, ByRef 値DEF As Boolean, ByRef 値 As Boolean, ByRef 旧値 As Boolean, ByRef プロパコマンド As Integer, ByRef s As String, ByRef カードループ停止原因設定 As Boolean) As String

		旧値 = 値
		Select Case プロパコマンド
			Case 17200
				pスイスイ_RW_COM_BOOL = PropName
				Exit Function
			Case 17300
				値 = 値DEF
			Case 17310
				pスイスイ_RW_COM_BOOL = CStr(値)
				Exit Function
			Case 17320
				値 = CBool(s)
			Case 17350
				値 = Not (値)
			Case 17340
				pスイスイ_RW_COM_BOOL = ⅩIniデーター文_RW(17340, PropName, CStr(値))
				Exit Function
			Case 17330
				値 = CBool(ⅩIniデーター文_RW(17330, PropName, s))
		End Select
		Select Case プロパコマンド
			Case 17300, 17320, 17330, 17350
				Try
					If Not (スイスイユラユラ設定Dlg Is Nothing) Then
						スイスイユラユラ設定Dlg.aaBtnOptStateSet(PropName)
					End If
				Catch
				End Try
		End Select
		If (ppスイスイ実行中 Or ppスイスイandユラユラ実行中) And Not 旧値 = 値 Then
			Select Case プロパコマンド
				Case 17320, 17350
					gggint = CInt(zzカード再作成フラッグ設定() = True)
			End Select
		End If
		pスイスイ_RW_COM_BOOL = CStr(値)
	End Function

	''' <summary>
	''' List index 0..5 maps to brightness 0.6..1.6 in steps of 0.2.
	''' </summary>
	Friend Property pスイスイ背景画像明るさListIndex_0_5() As Integer
		Get
			pスイスイ背景画像明るさListIndex_0_5 = pスイスイ背景画像明るさ_RW(13895)
		End Get
		Set(ByVal Value As Integer)
			pスイスイ背景画像明るさ_RW(13889, CStr(Value))
		End Set
	End Property

	Friend Property pスイスイ背景画像明るさ() As Single
		Get
			pスイスイ背景画像明るさ = pスイスイ背景画像明るさ_RW(17310)
		End Get
		Set(ByVal Value As Single)
			pスイスイ背景画像明るさ_RW(17320, CStr(Value))
		End Set
	End Property

	''' <summary>
	''' Brightness of the background picture. Any change while running sets restart cause 22 and
	''' forces the scaled image to be rebuilt, so the loop reloads the background on its next check.
	''' </summary>
	Friend Function pスイスイ背景画像明るさ_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = ("")) As String
		Static g_スイスイ背景画像明るさ As Single

		Dim w前の選択 As Single = g_スイスイ背景画像明るさ
		Dim rIDxNewBtnLabelToucnStop As Integer
		Select Case プロパコマンド
			Case 17200
				pスイスイ背景画像明るさ_RW = "pスイスイ背景画像明るさ"
				Exit Function
			Case 17300
				g_スイスイ背景画像明るさ = 1.2
			Case 17310
				pスイスイ背景画像明るさ_RW = CStr(g_スイスイ背景画像明るさ)
				Exit Function
			Case 17320
				' Clamped to 0.6..1.6: "2" becomes 1.6 and "0.3" becomes 0.6.
				g_スイスイ背景画像明るさ = Math.Max(0.6, Math.Min(1.6, Val(s)))
			Case 17350
				' 17350 repeats the 17320 path, which already notifies, so 17350 is left out of
				' the notification below to avoid doing it twice.
				pスイスイ背景画像明るさ_RW(17320, s)
			Case 17340
				pスイスイ背景画像明るさ_RW = ⅩIniデーター文_RW(17340, "pスイスイ背景画像明るさ", CStr(g_スイスイ背景画像明るさ))
				Exit Function
			Case 17330
				g_スイスイ背景画像明るさ = Math.Max(0.6, Math.Min(1.6, CSng(ⅩIniデーター文_RW(17330, "", s))))
			Case 13895
				' Each value falls into the first band it fits; 1.1 gives index 3.
				Select Case g_スイスイ背景画像明るさ
					Case Is <= 0.6F
						rIDxNewBtnLabelToucnStop = 0
					Case Is <= 0.8F
						rIDxNewBtnLabelToucnStop = 1
					Case Is <= 1.0F
						rIDxNewBtnLabelToucnStop = 2
					Case Is <= 1.2F
						rIDxNewBtnLabelToucnStop = 3
					Case Is <= 1.4F
						rIDxNewBtnLabelToucnStop = 4
					Case Else
						rIDxNewBtnLabelToucnStop = 5
				End Select
				pスイスイ背景画像明るさ_RW = CStr(rIDxNewBtnLabelToucnStop)
				Exit Function
			Case 13889
				rIDxNewBtnLabelToucnStop = Ⅹ数値範囲Int(0, 5, Val(s))
				Select Case rIDxNewBtnLabelToucnStop
					Case Is <= 0 : g_スイスイ背景画像明るさ = 0.6
					Case 1 : g_スイスイ背景画像明るさ = 0.8
					Case 2 : g_スイスイ背景画像明るさ = 1.0
					Case 3 : g_スイスイ背景画像明るさ = 1.2
					Case 4 : g_スイスイ背景画像明るさ = 1.4
					Case Else : g_スイスイ背景画像明るさ = 1.6
				End Select
				' プロパコマンド is ByRef and is rewritten to 17320 so the notification below runs; when
				' a variable is passed, the caller's copy changes too.
				If w前の選択 <> g_スイスイ背景画像明るさ Then
					プロパコマンド = 17320
				End If
		End Select
		Select Case プロパコマンド
			Case 17300, 17320, 17330 ' 17350 は除外
				Try
					If Not (スイスイユラユラ設定Dlg Is Nothing) Then
						スイスイユラユラ設定Dlg.aaBtnOptStateSet("pスイスイ背景画像明るさ")
					End If
					' The restart is requested only while something runs; otherwise the new
					' brightness is picked up at the next start.
					If ppスイスイフラフラ_いずれかあるいは両方_を実行中 Then
						gmスイスイ再スタート原因 = 22
						gmスイスイ画像を再設定すべし = True
					End If
				Catch
				End Try
		End Select
		pスイスイ背景画像明るさ_RW = CStr(g_スイスイ背景画像明るさ)
	End Function

	''' <summary>
	''' List index 0 means the background picture is shown.
	''' </summary>
	Friend Function pスイスイ背景画像を表示_By_CurListBoxIndex(ByVal CurListBoxIndex As Integer) As Boolean
		pスイスイ背景画像を表示_By_CurListBoxIndex = CurListBoxIndex = 0
	End Function
	Friend Property pスイスイ背景画像を表示ListBoxIndex() As Integer
		Get
			pスイスイ背景画像を表示ListBoxIndex = IIf(CBool(pスイスイ背景画像を表示_RW(17310)), 0, 1)
		End Get
		Set(ByVal Value As Integer)
			Dim BooValue As Boolean = IIf(Value = 0, True, False)
			pスイスイ背景画像を表示_RW(17320, CStr(BooValue))
			' Also raises the display on/off event; its handler at the end of this class stops a
			' running ユラユラ when the picture is turned off.
			gggbol = gAppEventMaker.MakeEventスイスイユラユラ画像表示ONOFF(BooValue)
		End Set
	End Property

	Friend Property pスイスイ背景画像を表示() As Boolean
		Get
			pスイスイ背景画像を表示 = pスイスイ背景画像を表示_RW(17310)
		End Get
		Set(ByVal Value As Boolean)
			pスイスイ背景画像を表示_RW(17320, CStr(Value))

			gggbol = gAppEventMaker.MakeEventスイスイユラユラ画像表示ONOFF(Value)
		End Set
	End Property

	Friend Function pスイスイ背景画像を表示_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = ("")) As String
		Static g_スイスイ背景画像を表示 As Boolean
		Dim OLD_gスイスイ背景画像を表示 As Boolean

		pスイスイ背景画像を表示_RW = pスイスイ_RW_COM_BOOL("pスイスイ背景画像を表示", True, g_スイスイ背景画像を表示, OLD_gスイスイ背景画像を表示, プロパコマンド, s, False)
	End Function

	''' <summary>
	''' Fills the list with the pitch labels from command 32698; the string is split on its own last
	''' character, and every resulting entry is added. Returns False when no list is given.
	''' </summary>
	Friend Function pスイスイ背景画像リストボックス操作(ByRef lst As System.Windows.Forms.ListBox) As Boolean
		If lst Is Nothing Then Exit Function
		Dim i As Integer
		Dim v_outAry() As String = {""}
		Dim s5897 As String = pスイスイ背景画像の切り替えピッチ_RW(32698)
		Dim cntto As Integer = Ⅹ文をカットして配列にする(s5897, Right(s5897, 1), v_outAry, False)
		With lst.Items
			.Clear()
			For i = 1 To cntto
				.Add(v_outAry(i))
			Next i
		End With
		pスイスイ背景画像リストボックス操作 = True
	End Function

	''' <summary>
	''' True when the pitch is above 1000, i.e. set to 100000, the no-switch value.
	''' </summary>
	Friend Function pスイスイ背景画像の切り替え_タイムカウントオーバー() As Boolean
		pスイスイ背景画像の切り替え_タイムカウントオーバー = pスイスイ背景画像の切り替えピッチ_RW(67021)
	End Function
	Friend Function pスイスイ背景画像の自動切り替え_ChkStart_On_AppStart() As Boolean
		' No Case in pスイスイ背景画像の切り替えピッチ_RW matches 78950, so the call only returns the current
		' pitch.
		pスイスイ背景画像の切り替えピッチ_RW(78950)
		pスイスイ背景画像の自動切り替え_ChkStart_On_AppStart = True
	End Function

	''' <summary>
	''' Puts the counter far past any pitch so the next expiry check reports expired, then calls the
	''' dialog's tick handler directly.
	''' </summary>
	Friend Function pスイスイ背景画像の切り替え_次の画像に_強制的に() As Boolean
		pスイスイ背景画像の切り替え_カレントカウント = 10000000
		DlgFileスイスイ用.tim切り替えタイマー_Tick(Nothing, Nothing)
		pスイスイ背景画像の切り替え_次の画像に_強制的に = True
	End Function

	''' <summary>
	''' Reading this has a side effect: each read adds one to the counter and resets it when it
	''' reaches the pitch. Setting it, whatever the value, puts the counter past the pitch.
	''' </summary>
	Friend Property pスイスイ背景画像の切り替え_カレントカウント_満期() As Boolean
		Get
			pスイスイ背景画像の切り替え_カレントカウント_満期 = pスイスイ背景画像の切り替えピッチ_RW(20050)
		End Get
		Set(ByVal value As Boolean)
			pスイスイ背景画像の切り替えピッチ_RW(200100, CStr(value))
		End Set
	End Property

	Friend Property pスイスイ背景画像の切り替え_カレントカウント() As Integer
		Get
			pスイスイ背景画像の切り替え_カレントカウント = pスイスイ背景画像の切り替えピッチ_RW(123400)
		End Get
		Set(ByVal value As Integer)
			pスイスイ背景画像の切り替えピッチ_RW(123500, CStr(value))
		End Set
	End Property
	Friend Property pスイスイ背景画像の切り替えピッチMenuIndex() As Integer
		Get
			pスイスイ背景画像の切り替えピッチMenuIndex = pスイスイ背景画像の切り替えピッチ_RW(13895)
		End Get
		Set(ByVal value As Integer)
			pスイスイ背景画像の切り替えピッチ_RW(13889, CStr(value))
		End Set
	End Property
	Friend Property pスイスイ背景画像の切り替えピッチ() As Integer
		Get
			pスイスイ背景画像の切り替えピッチ = pスイスイ背景画像の切り替えピッチ_RW(17310)
		End Get
		Set(ByVal value As Integer)
			pスイスイ背景画像の切り替えピッチ_RW(17320, CStr(value))
		End Set
	End Property

	''' <summary>
	''' Background switch pitch and the counter checked against it. Writes snap upward to the next
	''' of 5, 10, 20, 60, 180 or 100000, where 100000 means no switching. Commands 13895 and 13889
	''' convert to and from menu index 1..6, and 20050 advances the counter.
	''' </summary>
	Friend Function pスイスイ背景画像の切り替えピッチ_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = ("")) As String
		Static m切り替えピッチ As Integer
		Static mカレントファイル_ピッチ_カウント As Integer = 0

		Const ConstMi As Integer = 5
		Const ConstMG As Integer = 10
		Const ConstTy As Integer = 20
		Const ConstTk As Integer = 60
		Const ConstTk3 As Integer = 180
		Dim OLD値 As Integer = m切り替えピッチ
		Dim rIDxNewBtnLabelToucnStop As Integer
		Select Case プロパコマンド
			Case 17200
				pスイスイ背景画像の切り替えピッチ_RW = "pスイスイ背景画像の切り替えピッチ"
				Exit Function
			Case 17300
				m切り替えピッチ = 60
			Case 17310
				pスイスイ背景画像の切り替えピッチ_RW = CStr(m切り替えピッチ)
				Exit Function
			Case 17320, 17350
				' For example 15 becomes 20, 0 becomes 5 and 200 becomes 100000.
				Select Case Val(s)
					Case Is <= 5
						m切り替えピッチ = 5
					Case Is <= 10 : m切り替えピッチ = 10
					Case Is <= 20 : m切り替えピッチ = 20
					Case Is <= 60 : m切り替えピッチ = 60
					Case Is <= 180 : m切り替えピッチ = 180
					Case Else : m切り替えピッチ = 100000
				End Select
			Case 17340
				pスイスイ背景画像の切り替えピッチ_RW = ⅩIniデーター文_RW(17340, "pスイスイ背景画像の切り替えピッチ", CStr(m切り替えピッチ))
				Exit Function
			Case 17330
				rIDxNewBtnLabelToucnStop = Ⅹ数値範囲Int(ConstMi, 100000, CInt(ⅩIniデーター文_RW(17330, "", s)))
				Select Case rIDxNewBtnLabelToucnStop
					Case Is <= ConstMi : m切り替えピッチ = ConstMi
					Case Is <= ConstMG : m切り替えピッチ = ConstMG
					Case Is <= ConstTy : m切り替えピッチ = ConstTy
					Case Is <= ConstTk : m切り替えピッチ = ConstTk
					Case Is <= ConstTk3 : m切り替えピッチ = ConstTk3
					Case Else : m切り替えピッチ = 100000
				End Select
			Case 123400
				pスイスイ背景画像の切り替えピッチ_RW = CStr(mカレントファイル_ピッチ_カウント)
				Exit Function
			Case 123500
				mカレントファイル_ピッチ_カウント = CInt(s)
			Case 20050
				mカレントファイル_ピッチ_カウント = mカレントファイル_ピッチ_カウント + 1
				' With pitch 5 the fifth call reports expired and resets the counter, so the
				' picture changes every fifth call.
				Dim b満期 As Boolean = (mカレントファイル_ピッチ_カウント >= m切り替えピッチ)
				If b満期 Then mカレントファイル_ピッチ_カウント = 0
				pスイスイ背景画像の切り替えピッチ_RW = CStr(b満期)
				Exit Function
			Case 200100
				' Ten past the pitch, so the next 20050 call reports expired.
				mカレントファイル_ピッチ_カウント = m切り替えピッチ + 10
			Case 13895
				Select Case Val(CStr(m切り替えピッチ))
					Case Is <= ConstMi : rIDxNewBtnLabelToucnStop = 1
					Case Is <= ConstMG : rIDxNewBtnLabelToucnStop = 2
					Case Is <= ConstTy : rIDxNewBtnLabelToucnStop = 3
					Case Is <= ConstTk : rIDxNewBtnLabelToucnStop = 4
					Case Is <= ConstTk3 : rIDxNewBtnLabelToucnStop = 5
					Case Else : rIDxNewBtnLabelToucnStop = 6
				End Select
				pスイスイ背景画像の切り替えピッチ_RW = CStr(rIDxNewBtnLabelToucnStop)
				Exit Function
			Case 13889
				rIDxNewBtnLabelToucnStop = Ⅹ数値範囲Int(1, 6, Val(s))
				Select Case rIDxNewBtnLabelToucnStop
					Case Is <= 1 : m切り替えピッチ = ConstMi
					Case 2 : m切り替えピッチ = ConstMG
					Case 3 : m切り替えピッチ = ConstTy
					Case 4 : m切り替えピッチ = ConstTk
					Case 5 : m切り替えピッチ = ConstTk3
					Case Else : m切り替えピッチ = 100000
				End Select
				' An unchanged index leaves the command as is; a changed one becomes 17320 so the
				' dialog is notified and the timer updated below.
				If OLD値 = m切り替えピッチ Then
				Else
					プロパコマンド = 17320
				End If
			Case 67021
				pスイスイ背景画像の切り替えピッチ_RW = CStr(m切り替えピッチ > 1000)
				Exit Function
			Case 32698
				pスイスイ背景画像の切り替えピッチ_RW = "５　　秒,１０　秒,２０　秒,１　　分,３　　分,切り替えしない,"
				Exit Function
		End Select
		Select Case プロパコマンド
			Case 17300, 17320, 17330, 17350
				If Not (スイスイユラユラ設定Dlg Is Nothing) Then
					スイスイユラユラ設定Dlg.aaBtnOptStateSet("pスイスイ背景画像の切り替えピッチ")
				End If
		End Select
		Select Case プロパコマンド
			Case 17320, 17350
				If OLD値 = m切り替えピッチ Then
				Else
					' A new pitch turns owner 5541's timer on unless the pitch is 100000.
					gggbol = イベントgAppEventMaker.MakeEvent画像切り替えタイマーのオンオフ(5541, m切り替えピッチ < 100000, False)
				End If
		End Select
		pスイスイ背景画像の切り替えピッチ_RW = CStr(m切り替えピッチ)
	End Function

	Friend Property pスイスイサイズ() As Integer
		Get
			pスイスイサイズ = pスイスイサイズ_RW(17310)
		End Get
		Set(ByVal Value As Integer)
			pスイスイサイズ_RW(17320, CStr(Value))
		End Set
	End Property

	Friend Function pスイスイサイズ_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = ("")) As String
		Static mスイスイサイズ As Integer
		Dim OLD_gスイスイサイズ As Integer

		pスイスイサイズ_RW = pスイスイ_RW_COM_INT("pスイスイサイズ", 3, mスイスイサイズ, OLD_gスイスイサイズ, 1, 5, プロパコマンド, s, True)
	End Function

	Friend Property pスイスイスピード() As Integer
		Get
			pスイスイスピード = pスイスイスピード_RW(17310)
		End Get
		Set(ByVal Value As Integer)
			pスイスイスピード_RW(17320, CStr(Value))
		End Set
	End Property

	Friend Function pスイスイスピード_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = ("")) As String
		Static mスイスイスピード As Integer
		Dim OLD_gスイスイスピード As Integer

		pスイスイスピード_RW = pスイスイ_RW_COM_INT("pスイスイスピード", 3, mスイスイスピード, OLD_gスイスイスピード, 1, 5, プロパコマンド, s, True)
	End Function

	Friend Property pスイスイ枠サイズ() As Integer
		Get
			pスイスイ枠サイズ = pスイスイ枠サイズ_RW(17310)
		End Get
		Set(ByVal Value As Integer)
			pスイスイ枠サイズ_RW(17320, CStr(Value))
		End Set
	End Property

	Friend Function pスイスイ枠サイズ_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = ("")) As String
		Static mスイスイ枠サイズ As Integer
		Dim OLD_gスイスイ枠サイズ As Integer

		pスイスイ枠サイズ_RW = pスイスイ_RW_COM_INT("pスイスイ枠サイズ", 3, mスイスイ枠サイズ, OLD_gスイスイ枠サイズ, 1, 5, プロパコマンド, s, True)
	End Function

	''' <summary>
	''' Shared body of the 1..5 integer settings; values are bounded by 下 and 上 and default to 値DEF.
	''' Only a 17320 change of pスイスイ枠サイズ or pスイスイサイズ, while cards run and カードループ停止原因設定 is True,
	''' marks the cards for rebuild; speed changes reach cards only when their next path is made.
	''' </summary>
	Private Function pスイスイ_RW_COM_INT(ByRef PropName As String, ByRef 値DEF As Integer, ByRef 値 As Integer, ByRef 旧値 As Integer, ByRef 下 As Integer, ByRef 上 As Integer, ByRef プロパコマンド As Integer, ByRef s As String, ByRef カードループ停止原因設定 As Boolean) As String

		旧値 = 値
		Select Case プロパコマンド
			Case 17200
				pスイスイ_RW_COM_INT = PropName
				Exit Function
			Case 17300
				値 = 値DEF
			Case 17310
				pスイスイ_RW_COM_INT = CStr(値)
				Exit Function
			Case 17320, 17350
				値 = Ⅹ数値範囲Int(下, 上, Val(s))
			Case 17340
				pスイスイ_RW_COM_INT = ⅩIniデーター文_RW(17340, PropName, CStr(値))
				Exit Function
			Case 17330
				値 = Ⅹ数値範囲Int(下, 上, Val(ⅩIniデーター文_RW(17330, PropName, s)))
		End Select
		Select Case プロパコマンド
			Case 17300, 17320, 17330, 17350
				If Not (スイスイユラユラ設定Dlg Is Nothing) Then
					スイスイユラユラ設定Dlg.aaBtnOptStateSet(PropName)
				End If
		End Select
		If カードループ停止原因設定 Then
			If (ppスイスイ実行中 Or ppスイスイandユラユラ実行中) Then
				Select Case プロパコマンド
					Case 17320
						Select Case PropName
							Case "pスイスイ枠サイズ", "pスイスイサイズ"
								gggint = CInt(zzカード再作成フラッグ設定() = True)
						End Select
				End Select
			End If
		End If
		pスイスイ_RW_COM_INT = CStr(値)
	End Function

	''' <summary>
	''' Default property indexed 1..4. Setting entry 2 while cards run marks every card for rebuild.
	''' </summary>
	Default Friend Property pスイスイカード枠の色(ByVal typIDX As Integer) As Integer
		Get
			pスイスイカード枠の色 = pスイスイカード枠の色_RW(17310, typIDX)
		End Get
		Set(ByVal Value As Integer)
			pスイスイカード枠の色_RW(17320, typIDX, CStr(Value))
			If typIDX = 2 Then
				If (ppスイスイ実行中 Or ppスイスイandユラユラ実行中) Then
					gggint = CInt(zzカード再作成フラッグ設定() = True)
				End If
			End If
		End Set
	End Property

	Friend Function pスイスイカード枠の色_RW(ByRef プロパコマンド As Integer, Optional ByVal typIDX As Integer = (0), Optional ByRef s As String = ("")) As String
		' Entry 0 is unused; this holds the defaults copied into mCurスイスイ枠の色 by 17300 and returned
		' by 17305.
		Static mスイスイ枠の色() As Integer = {0, 0, &HA04000, &HFF, &HFF0000}
		Static mCurスイスイ枠の色(4) As Integer

		' Any index is brought into 1..4 through Ⅹ数値範囲Int before use.
		Dim sCurスイスイ枠の色Idx As Integer = Ⅹ数値範囲Int(1, 4, Val(typIDX))
		Select Case プロパコマンド
			Case 17200
				pスイスイカード枠の色_RW = "pスイスイカード枠の色"
				Exit Function
			Case 17300
				Dim Dayo_i As Integer
				For Dayo_i = 1 To 4
					mCurスイスイ枠の色(Dayo_i) = mスイスイ枠の色(Dayo_i)
				Next Dayo_i
			Case 17305
				pスイスイカード枠の色_RW = CStr(mスイスイ枠の色(sCurスイスイ枠の色Idx))
				Exit Function
			Case 17310
				pスイスイカード枠の色_RW = CStr(mCurスイスイ枠の色(sCurスイスイ枠の色Idx))
				Exit Function
			Case 17320
				mCurスイスイ枠の色(sCurスイスイ枠の色Idx) = Ⅹ色の値の検査修正値(Val(s))
			Case 17340
				' All four colors go into one INI value as a comma list with a trailing comma.
				Dim SSWK As String = mCurスイスイ枠の色(1) & "," & mCurスイスイ枠の色(2) & "," & mCurスイスイ枠の色(3) & "," & mCurスイスイ枠の色(4) & ","
				pスイスイカード枠の色_RW = ⅩIniデーター文_RW(17340, "pスイスイカード枠の色", SSWK)
				Exit Function
			Case 17330
				Dim ini配列() As String = {""}
				Dim sr As String = ⅩIniデーター文_RW(17330, "", s)
				Dim g_c As String = ","
				' The INI value is used only when it splits into exactly four parts; otherwise the
				' current colors are kept.
				If Ⅹ文をカットして配列にする(sr, g_c, ini配列, False) = 4 Then
					Dim i As Integer
					For i = 1 To 4
						mCurスイスイ枠の色(i) = Ⅹ色の値の検査修正値(Val(ini配列(i)))
					Next i
				End If
		End Select
		' Commands that do not exit early return "0", not the stored color.
		pスイスイカード枠の色_RW = "0"
	End Function

	Friend Property pスイスイ背景の色() As Integer
		Get
			pスイスイ背景の色 = pスイスイ背景の色_RW(17310)
		End Get
		Set(ByVal Value As Integer)
			pスイスイ背景の色_RW(17320, CStr(Value))
		End Set
	End Property
	'移動描画の際の　背景の色
	Friend Function pスイスイ背景の色_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = ("")) As String
		Static mスイスイ背景の色 As Integer

		' Same command protocol; 17305 returns the default color and writes go through Ⅹ色の値の検査修正値,
		' while INI reads take the number as is.
		Select Case プロパコマンド
			Case 17200
				pスイスイ背景の色_RW = "pスイスイ背景の色"
				Exit Function
			Case 17300
				mスイスイ背景の色 = 16760783
			Case 17305
				pスイスイ背景の色_RW = CStr(16760783)
				Exit Function
			Case 17310
				pスイスイ背景の色_RW = CStr(mスイスイ背景の色)
				Exit Function
			Case 17320
				mスイスイ背景の色 = Ⅹ色の値の検査修正値(Val(s))
			Case 17340
				pスイスイ背景の色_RW = ⅩIniデーター文_RW(17340, "pスイスイ背景の色", CStr(mスイスイ背景の色))
				Exit Function
			Case 17330
				mスイスイ背景の色 = CInt(ⅩIniデーター文_RW(17330, "", s))
		End Select
		pスイスイ背景の色_RW = "0"
	End Function

	Friend Property pスイスイを自動実行() As Boolean
		Get
			pスイスイを自動実行 = pスイスイを自動実行_RW(17310)
		End Get
		Set(ByVal Value As Boolean)
			pスイスイを自動実行_RW(17320, CStr(Value))
		End Set
	End Property

	''' <summary>
	''' Auto-run flag mirrored in a menu item. 17300 also looks up that menu item once; each change
	''' then updates its check mark, and the update is skipped without error if the lookup has not
	''' run.
	''' </summary>
	Friend Function pスイスイを自動実行_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = ("")) As String
		Static mスイスイを自動実行 As Boolean
		Static eb_スイスイを自動実行 As Integer
		Static ec_スイスイを自動実行 As Integer
		Static ea_スイスイを自動実行() As System.Windows.Forms.ToolStripMenuItem

		Select Case プロパコマンド
			Case 17200
				pスイスイを自動実行_RW = "pスイスイを自動実行"
				Exit Function
			Case 17300
				mスイスイを自動実行 = True
				frmMain.aaメニューオブジェ設定("pスイスイを自動実行", ea_スイスイを自動実行, eb_スイスイを自動実行, ec_スイスイを自動実行)
			Case 17310
				pスイスイを自動実行_RW = CStr(mスイスイを自動実行)
				Exit Function
			Case 17320
				mスイスイを自動実行 = CBool(s)
			Case 17350
				mスイスイを自動実行 = Not (mスイスイを自動実行)
			Case 17340
				pスイスイを自動実行_RW = ⅩIniデーター文_RW(17340, "pスイスイを自動実行", CStr(mスイスイを自動実行))
				Exit Function
			Case 17330
				mスイスイを自動実行 = CBool(ⅩIniデーター文_RW(17330, "", s))
		End Select
		Select Case プロパコマンド
			Case 17300, 17320, 17330, 17350
				Try
					ea_スイスイを自動実行(eb_スイスイを自動実行).Checked = mスイスイを自動実行
				Catch
				End Try

		End Select
		pスイスイを自動実行_RW = CStr(mスイスイを自動実行)
	End Function

	''' <summary>
	''' True when the card image pitch is above 1000, i.e. set to 100000.
	''' </summary>
	Friend Function pスイスイカードイメージの自動切り替え間隔_is_無し間隔() As Boolean
		pスイスイカードイメージの自動切り替え間隔_is_無し間隔 = pスイスイカードイメージの切り替えピッチ_RW(67021)
	End Function
	Friend Function pスイスイカードイメージの自動切り替え_ChkStart_On_AppStart() As Boolean
		pスイスイカードイメージの切り替えピッチ_RW(78950)
		pスイスイカードイメージの自動切り替え_ChkStart_On_AppStart = True
	End Function

	''' <summary>
	''' Puts the card image counter past any pitch and then calls the dialog's tick handler
	''' directly.
	''' </summary>
	Friend Function pスイスイカードイメージの自動切り替え_次の画像に切り替え() As Boolean
		pスイスイカードイメージの切り替え_カレントカウント = 10000000
		DlgFileスイスイ用.tim切り替えタイマー_Tick(Nothing, Nothing)
		pスイスイカードイメージの自動切り替え_次の画像に切り替え = True
	End Function

	Friend Property pスイスイカードイメージの切り替え_カレントカウント_満期() As Boolean
		Get
			pスイスイカードイメージの切り替え_カレントカウント_満期 = pスイスイカードイメージの切り替えピッチ_RW(20050)
		End Get
		Set(ByVal value As Boolean)
			pスイスイカードイメージの切り替えピッチ_RW(200100, CStr(value))
		End Set
	End Property

	Friend Property pスイスイカードイメージの切り替え_カレントカウント() As Integer
		Get
			pスイスイカードイメージの切り替え_カレントカウント = pスイスイカードイメージの切り替えピッチ_RW(123400)
		End Get
		Set(ByVal value As Integer)
			pスイスイカードイメージの切り替えピッチ_RW(123500, CStr(value))
		End Set
	End Property
	Friend Property pスイスイカードイメージの切り替えピッチMenuIndex() As Integer
		Get
			pスイスイカードイメージの切り替えピッチMenuIndex = pスイスイカードイメージの切り替えピッチ_RW(13895)
		End Get
		Set(ByVal value As Integer)
			pスイスイカードイメージの切り替えピッチ_RW(13889, CStr(value))
		End Set
	End Property
	Friend Property pスイスイカードイメージの切り替えピッチ() As Integer
		Get
			pスイスイカードイメージの切り替えピッチ = pスイスイカードイメージの切り替えピッチ_RW(17310)
		End Get
		Set(ByVal value As Integer)
			pスイスイカードイメージの切り替えピッチ_RW(17320, CStr(value))
		End Set
	End Property

	''' <summary>
	''' Same pitch scheme as the background pitch, but a 17320 or 17350 write also restarts the
	''' counter, no timer event is raised, and 78950 is accepted with no effect.
	''' </summary>
	Friend Function pスイスイカードイメージの切り替えピッチ_RW(ByRef プロパコマンド As Integer _
													, Optional ByRef s As String = ("")) As String
		Static mカードイメージの切り替えピッチ As Integer
		Static mカードイメージのカレントファイル_ピッチ_カウント As Integer = 0

		Const constMi_syu As Integer = 5
		Const constMG_syu As Integer = 10
		Const constTy_syu As Integer = 20
		Const constTk60_syu As Integer = 60
		Const constTk180_syu As Integer = 180
		Dim OLD値 As Integer = mカードイメージの切り替えピッチ
		Dim rIDxNewBtnLabelToucnStop As Integer
		Select Case プロパコマンド
			Case 17200
				pスイスイカードイメージの切り替えピッチ_RW = "pスイスイカードイメージの切り替えピッチ"
				Exit Function
			Case 17300
				mカードイメージの切り替えピッチ = 60
			Case 17310
				pスイスイカードイメージの切り替えピッチ_RW = CStr(mカードイメージの切り替えピッチ)
				Exit Function
			Case 17320, 17350
				Select Case Val(s)
					Case Is <= 5
						mカードイメージの切り替えピッチ = 5
					Case Is <= 10 : mカードイメージの切り替えピッチ = 10
					Case Is <= 20 : mカードイメージの切り替えピッチ = 20
					Case Is <= 60 : mカードイメージの切り替えピッチ = 60
					Case Is <= 180 : mカードイメージの切り替えピッチ = 180
					Case Else : mカードイメージの切り替えピッチ = 100000
				End Select
				mカードイメージのカレントファイル_ピッチ_カウント = 0
			Case 17340
				pスイスイカードイメージの切り替えピッチ_RW = ⅩIniデーター文_RW(17340, "pスイスイカードイメージの切り替えピッチ", CStr(mカードイメージの切り替えピッチ))
				Exit Function
			Case 17330
				rIDxNewBtnLabelToucnStop = Ⅹ数値範囲Int(constMi_syu, 100000, CInt(ⅩIniデーター文_RW(17330, "", s)))
				Select Case rIDxNewBtnLabelToucnStop
					Case Is <= constMi_syu : mカードイメージの切り替えピッチ = constMi_syu
					Case Is <= constMG_syu : mカードイメージの切り替えピッチ = constMG_syu
					Case Is <= constTy_syu : mカードイメージの切り替えピッチ = constTy_syu
					Case Is <= constTk60_syu : mカードイメージの切り替えピッチ = constTk60_syu
					Case Is <= constTk180_syu : mカードイメージの切り替えピッチ = constTk180_syu
					Case Else : mカードイメージの切り替えピッチ = 100000
				End Select
			Case 123400
				pスイスイカードイメージの切り替えピッチ_RW = CStr(mカードイメージのカレントファイル_ピッチ_カウント)
				Exit Function
			Case 123500
				mカードイメージのカレントファイル_ピッチ_カウント = CInt(s)
			Case 20050
				mカードイメージのカレントファイル_ピッチ_カウント = mカードイメージのカレントファイル_ピッチ_カウント + 1
				Dim b満期 As Boolean = mカードイメージのカレントファイル_ピッチ_カウント >= mカードイメージの切り替えピッチ
				If b満期 Then mカードイメージのカレントファイル_ピッチ_カウント = 0
				pスイスイカードイメージの切り替えピッチ_RW = CStr(b満期)
				Exit Function
			Case 200100
				mカードイメージのカレントファイル_ピッチ_カウント = mカードイメージの切り替えピッチ + 10
			Case 13895
				Select Case Val(CStr(mカードイメージの切り替えピッチ))
					Case Is <= constMi_syu : rIDxNewBtnLabelToucnStop = 1
					Case Is <= constMG_syu : rIDxNewBtnLabelToucnStop = 2
					Case Is <= constTy_syu : rIDxNewBtnLabelToucnStop = 3
					Case Is <= constTk60_syu : rIDxNewBtnLabelToucnStop = 4
					Case Is <= constTk180_syu : rIDxNewBtnLabelToucnStop = 5
					Case Else : rIDxNewBtnLabelToucnStop = 6
				End Select
				pスイスイカードイメージの切り替えピッチ_RW = CStr(rIDxNewBtnLabelToucnStop)
				Exit Function
			Case 13889
				rIDxNewBtnLabelToucnStop = Ⅹ数値範囲Int(1, 6, Val(s))
				Select Case rIDxNewBtnLabelToucnStop
					Case Is <= 1 : mカードイメージの切り替えピッチ = constMi_syu
					Case 2 : mカードイメージの切り替えピッチ = constMG_syu
					Case 3 : mカードイメージの切り替えピッチ = constTy_syu
					Case 4 : mカードイメージの切り替えピッチ = constTk60_syu
					Case 5 : mカードイメージの切り替えピッチ = constTk180_syu
					Case Else : mカードイメージの切り替えピッチ = 100000
				End Select
				If OLD値 = mカードイメージの切り替えピッチ Then
				Else
					プロパコマンド = 17320
				End If
			Case 67021
				pスイスイカードイメージの切り替えピッチ_RW = CStr(mカードイメージの切り替えピッチ > 1000)
				Exit Function
			Case 78950
		End Select
		Select Case プロパコマンド
			Case 17300, 17320, 17330, 17350
				If Not (スイスイユラユラ設定Dlg Is Nothing) Then
					スイスイユラユラ設定Dlg.aaBtnOptStateSet("pスイスイカードイメージの切り替えピッチ")
				End If
		End Select

		pスイスイカードイメージの切り替えピッチ_RW = CStr(mカードイメージの切り替えピッチ)
	End Function

	''' <summary>
	''' 17300 resets every setting, then the dialog's too. 17330 looks in every line for each key
	''' followed by "=" at its start; the "=" keeps a key from matching a longer key with the same
	''' beginning, and the whole line is passed on for the value. 17340 writes a header, fifteen
	''' lines and a closing header from CurIDX + 1 on.
	''' </summary>
	Friend Function aaプロパティ初期化_INI読出し書込みsub(ByRef プロパコマンド As Integer, ByRef ini配列 As String(), ByRef CurIDX As Integer) As Boolean
		Dim UB As Integer = UBound(ini配列)
		Dim uLine As String
		Dim gmStr5200Ini_Header As String = "*********************スイスイデーター*********************"

		Select Case プロパコマンド
			Case 17300
				pスイスイカード枚数_RW(プロパコマンド)
				pスイスイズームモードDo_RW(プロパコマンド)
				pスイスイ大中小モード_RW(プロパコマンド)
				pスイスイフラフラモード_RW(プロパコマンド)
				pスイスイ枠の色はランダム_RW(プロパコマンド)
				pスイスイ背景画像を表示_RW(プロパコマンド)
				pスイスイ背景画像明るさ_RW(プロパコマンド)
				pスイスイ背景画像の切り替えピッチ_RW(プロパコマンド)
				pスイスイカードイメージの切り替えピッチ_RW(プロパコマンド)
				pスイスイサイズ_RW(プロパコマンド)
				pスイスイスピード_RW(プロパコマンド)
				pスイスイ枠サイズ_RW(プロパコマンド)
				pスイスイカード枠の色_RW(プロパコマンド, 0)
				pスイスイ背景の色_RW(プロパコマンド)
				pスイスイを自動実行_RW(プロパコマンド)

			Case 17330

				Dim gmカード枚数 As String = pスイスイカード枚数_RW(17200) & "="
				Dim gmズームモードDo As String = pスイスイズームモードDo_RW(17200) & "="
				Dim gm大中小モード As String = pスイスイ大中小モード_RW(17200) & "="
				Dim gmフラフラモード As String = pスイスイフラフラモード_RW(17200) & "="
				Dim gm枠の色はランダム As String = pスイスイ枠の色はランダム_RW(17200) & "="
				Dim gm背景画像を表示 As String = pスイスイ背景画像を表示_RW(17200) & "="
				Dim gm背景画像明るさ As String = pスイスイ背景画像明るさ_RW(17200) & "="
				Dim gm背景画像の切り替えピッチ As String = pスイスイ背景画像の切り替えピッチ_RW(17200) & "="
				Dim gmカードイメージの切り替えピッチ As String = pスイスイカードイメージの切り替えピッチ_RW(17200) & "="
				Dim gmサイズ As String = pスイスイサイズ_RW(17200) & "="
				Dim gmスピード As String = pスイスイスピード_RW(17200) & "="
				Dim gm枠サイズ As String = pスイスイ枠サイズ_RW(17200) & "="
				Dim gmカード枠の色 As String = pスイスイカード枠の色_RW(17200, 0) & "="
				Dim gm背景の色 As String = pスイスイ背景の色_RW(17200) & "="
				Dim gm自動実行 As String = pスイスイを自動実行_RW(17200) & "="

				For CurIDX = 1 To UBound(ini配列)
					uLine = ini配列(CurIDX)
					If InStr(uLine, gmカード枚数) = 1 Then
						pスイスイカード枚数_RW(プロパコマンド, uLine)
					ElseIf InStr(uLine, gmズームモードDo) = 1 Then
						pスイスイズームモードDo_RW(プロパコマンド, uLine)
					ElseIf InStr(uLine, gm大中小モード) = 1 Then
						pスイスイ大中小モード_RW(プロパコマンド, uLine)
					ElseIf InStr(uLine, gmフラフラモード) = 1 Then
						pスイスイフラフラモード_RW(プロパコマンド, uLine)
					ElseIf InStr(uLine, gm枠の色はランダム) = 1 Then
						pスイスイ枠の色はランダム_RW(プロパコマンド, uLine)
					ElseIf InStr(uLine, gm背景画像を表示) = 1 Then
						pスイスイ背景画像を表示_RW(プロパコマンド, uLine)
					ElseIf InStr(uLine, gm背景画像明るさ) = 1 Then
						pスイスイ背景画像明るさ_RW(プロパコマンド, uLine)
					ElseIf InStr(uLine, gm背景画像の切り替えピッチ) = 1 Then
						pスイスイ背景画像の切り替えピッチ_RW(プロパコマンド, uLine)
					ElseIf InStr(uLine, gmカードイメージの切り替えピッチ) = 1 Then
						pスイスイカードイメージの切り替えピッチ_RW(プロパコマンド, uLine)
					ElseIf InStr(uLine, gmサイズ) = 1 Then
						pスイスイサイズ_RW(プロパコマンド, uLine)
					ElseIf InStr(uLine, gmスピード) = 1 Then
						pスイスイスピード_RW(プロパコマンド, uLine)
					ElseIf InStr(uLine, gm枠サイズ) = 1 Then
						pスイスイ枠サイズ_RW(プロパコマンド, uLine)
					ElseIf InStr(uLine, gmカード枠の色) = 1 Then
						pスイスイカード枠の色_RW(プロパコマンド, 0, uLine)
					ElseIf InStr(uLine, gm背景の色) = 1 Then
						pスイスイ背景の色_RW(プロパコマンド, uLine)
					ElseIf InStr(uLine, gm自動実行) = 1 Then
						pスイスイを自動実行_RW(プロパコマンド, uLine)
					End If
				Next CurIDX

			Case 17340

				' Each write first checks that the slot exists; when the array is full the method
				' returns True at once, which also skips the dialog's own lines.
				CurIDX = CurIDX + 1
				If CurIDX <= UB Then
					ini配列(CurIDX) = gmStr5200Ini_Header
				Else
					aaプロパティ初期化_INI読出し書込みsub = True
					Exit Function
				End If
				CurIDX = CurIDX + 1
				If CurIDX <= UB Then
					ini配列(CurIDX) = pスイスイカード枚数_RW(プロパコマンド)
				Else
					aaプロパティ初期化_INI読出し書込みsub = True
					Exit Function
				End If
				CurIDX = CurIDX + 1
				If CurIDX <= UB Then
					ini配列(CurIDX) = pスイスイズームモードDo_RW(プロパコマンド)
				Else
					aaプロパティ初期化_INI読出し書込みsub = True
					Exit Function
				End If
				CurIDX = CurIDX + 1
				If CurIDX <= UB Then
					ini配列(CurIDX) = pスイスイ大中小モード_RW(プロパコマンド)
				Else
					aaプロパティ初期化_INI読出し書込みsub = True
					Exit Function
				End If
				CurIDX = CurIDX + 1
				If CurIDX <= UB Then
					ini配列(CurIDX) = pスイスイフラフラモード_RW(プロパコマンド)
				Else
					aaプロパティ初期化_INI読出し書込みsub = True
					Exit Function
				End If
				CurIDX = CurIDX + 1
				If CurIDX <= UB Then
					ini配列(CurIDX) = pスイスイ枠の色はランダム_RW(プロパコマンド)
				Else
					aaプロパティ初期化_INI読出し書込みsub = True
					Exit Function
				End If
				CurIDX = CurIDX + 1
				If CurIDX <= UB Then
					ini配列(CurIDX) = pスイスイ背景画像を表示_RW(プロパコマンド)
				Else
					aaプロパティ初期化_INI読出し書込みsub = True
					Exit Function
				End If
				CurIDX = CurIDX + 1
				If CurIDX <= UB Then
					ini配列(CurIDX) = pスイスイ背景画像明るさ_RW(プロパコマンド)
				Else
					aaプロパティ初期化_INI読出し書込みsub = True
					Exit Function
				End If
				CurIDX = CurIDX + 1
				If CurIDX <= UB Then
					ini配列(CurIDX) = pスイスイ背景画像の切り替えピッチ_RW(プロパコマンド)
				Else
					aaプロパティ初期化_INI読出し書込みsub = True
					Exit Function
				End If
				CurIDX = CurIDX + 1
				If CurIDX <= UB Then
					ini配列(CurIDX) = pスイスイカードイメージの切り替えピッチ_RW(プロパコマンド)
				Else
					aaプロパティ初期化_INI読出し書込みsub = True
					Exit Function
				End If
				CurIDX = CurIDX + 1
				If CurIDX <= UB Then
					ini配列(CurIDX) = pスイスイサイズ_RW(プロパコマンド)
				Else
					aaプロパティ初期化_INI読出し書込みsub = True
					Exit Function
				End If
				CurIDX = CurIDX + 1
				If CurIDX <= UB Then
					ini配列(CurIDX) = pスイスイスピード_RW(プロパコマンド)
				Else
					aaプロパティ初期化_INI読出し書込みsub = True
					Exit Function
				End If
				CurIDX = CurIDX + 1
				If CurIDX <= UB Then
					ini配列(CurIDX) = pスイスイ枠サイズ_RW(プロパコマンド)
				Else
					aaプロパティ初期化_INI読出し書込みsub = True
					Exit Function
				End If
				CurIDX = CurIDX + 1
				If CurIDX <= UB Then
					ini配列(CurIDX) = pスイスイカード枠の色_RW(プロパコマンド, 0)
				Else
					aaプロパティ初期化_INI読出し書込みsub = True
					Exit Function
				End If
				CurIDX = CurIDX + 1
				If CurIDX <= UB Then
					ini配列(CurIDX) = pスイスイ背景の色_RW(プロパコマンド)
				Else
					aaプロパティ初期化_INI読出し書込みsub = True
					Exit Function
				End If
				CurIDX = CurIDX + 1
				If CurIDX <= UB Then
					ini配列(CurIDX) = pスイスイを自動実行_RW(プロパコマンド)
				Else
					aaプロパティ初期化_INI読出し書込みsub = True
					Exit Function
				End If
				CurIDX = CurIDX + 1
				If CurIDX <= UB Then
					ini配列(CurIDX) = gmStr5200Ini_Header
				Else
					aaプロパティ初期化_INI読出し書込みsub = True
					Exit Function
				End If
		End Select
		' Every command that did not return early also lets the file dialog read or write its own
		' entries at the same CurIDX.
		gggbol = DlgFileスイスイ用.aaプロパティ初期化_INI読出し書込みsub(プロパコマンド, ini配列, CurIDX)

		aaプロパティ初期化_INI読出し書込みsub = True
	End Function

	Private Sub DlgFileスイスイ用_画像ファイルの切替タイマー(ByVal rCurファイル As String, ByVal rNextファイル As String, ByRef wChangeDone As Boolean) Handles DlgFileスイスイ用.画像ファイルの切替タイマー
		' The switch counts as done whenever the load returns a non-empty string.
		wChangeDone = "" <> zzスイスイ用ファイル新規設定(rNextファイル)
	End Sub

	Private Sub DlgFileスイスイ用_画像ファイルの切替タイマー一秒ごとの通知(ByRef wIs満期 As Boolean) Handles DlgFileスイスイ用.画像ファイルの切替タイマー一秒ごとの通知
		' Each one-second notice reads the expiry property, which also advances the counter.
		wIs満期 = pスイスイ背景画像の切り替え_カレントカウント_満期
	End Sub

	Private Sub DlgFileスイスイ用_画像ファイルの選択が実行された(ByVal rNewファイル As String, ByRef wChangeDone As Boolean) Handles DlgFileスイスイ用.画像ファイルの選択が実行された
		wChangeDone = "" <> zzスイスイ用ファイル新規設定(rNewファイル)
	End Sub

	Private Sub スイスイユラユラ設定Dlg_スイスイユラユラ設定Dlgの初期化をしてください(ByRef wIsOK As Boolean, ByRef wMe_gmDlgID As Integer) Handles スイスイユラユラ設定Dlg.スイスイユラユラ設定Dlgの初期化をしてください
		wIsOK = True
		' 5542 is the id the dialog reports as its own for the show/hide checks handled below.
		wMe_gmDlgID = 5542
	End Sub

	Private Sub スイスイユラユラ設定Dlg_他のウインドウが表示あるいは非表示になりました(ByVal rMe_gmDlgID As Integer, ByVal r表示変更ウインドウID As Integer, ByVal r表示True消去False As Boolean, ByRef wRet_rMe_gmDlgIDウインドウを消去しなさい As Boolean) Handles スイスイユラユラ設定Dlg.他のウインドウが表示あるいは非表示になりました
		wRet_rMe_gmDlgIDウインドウを消去しなさい = GMCOM_Dlgs他のウインドウの表示_非表示イベントで_rMe_ウインドウを消去しなさい(rMe_gmDlgID, r表示変更ウインドウID, r表示True消去False)
	End Sub

	''' <summary>
	''' Turning the background picture off while ユラユラ runs stops op 2.
	''' </summary>
	Private Sub イベントgAppEventMaker_スイスイユラユラ画像表示ONOFF(ByVal r画像表示OnOff As Boolean) Handles イベントgAppEventMaker.スイスイユラユラ画像表示ONOFF
		If ppユラユラ実行中 Or ppスイスイandユラユラ実行中 Then
			If Not r画像表示OnOff Then
				gggbol = aaスイスイとユラユラ実行の開始と停止(2, False)
			End If
		End If
	End Sub

	''' <summary>
	''' Only owner 5541 is handled: the file dialog's switch timer runs only while that dialog is
	''' hidden, the request is to turn it on, and the pitch is not the no-switch value.
	''' </summary>
	Private Sub イベントgAppEventMaker_タイマーのオンオフonスイスイonff(ByRef rEventOwner As Integer, ByRef rTimerオン As Boolean) Handles イベントgAppEventMaker.タイマーのオンオフonスイスイonff
		If rEventOwner = 5541 Then
			If Not (DlgFileスイスイ用 Is Nothing) Then
				Dim bEnabled As Boolean = Not DlgFileスイスイ用.Visible
				If rTimerオン Then
					bEnabled = bEnabled And Not pスイスイ背景画像の切り替え_タイムカウントオーバー()
				Else
					bEnabled = False
				End If
				DlgFileスイスイ用.tim切り替えタイマー.Enabled = bEnabled
			End If
		End If
	End Sub
End Class
