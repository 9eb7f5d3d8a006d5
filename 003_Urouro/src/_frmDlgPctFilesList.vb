' Shows a list of image files as a grid of thumbnails drawn into one bitmap on pctFileList, and
' tells the owner form through events when a file is chosen or when the switch timer wants the
' next image. File paths live in the 1-based array mファイル群の名前配列, packed from slot 1 with "" after
' the last entry; mFileRects holds the cell rectangle for each slot, m使用中リストIDX marks the entry in
' use (red frame) and mCurList the clicked entry (blue frame). The owner calls aa初期設定オブジェ設定, then
' aaウインドウ初期化作成, then aaファイル画像DlgShow. Adding, removing and redesigning all edit the name array
' first and then redraw the affected cells. Settings go to an INI block through
' aaプロパティ初期化_INI読出し書込みsub, and the thumbnail bitmap is written to disk at closing when mBmp変更済み is
' set.
Option Explicit On
Option Strict Off
Public Class 四frmDlgPctFilesList

#Region "各種 設定"
    ''' <summary>
    ''' Stays 0 until aa初期設定オブジェ設定 runs; nearly every Select Case below handles only 5540 and 5541,
    ''' so any other value falls through most handlers with no effect.
    ''' </summary>
    Private mDlgUserID As Integer = 0
    ''' <summary>
    ''' -1 means no caller colour; a value of 0 or more is applied once in the 17300 branch of
    ''' aaプロパティ初期化_INI読出し書込みsub and then reset to -1.
    ''' </summary>
    Private mDlgUser指定背景色 As Integer = -1
    ''' <summary>
    ''' Cleared on the first aaファイル画像DlgShow, so the selection display for the current file runs
    ''' only on that first showing.
    ''' </summary>
    Private mFirstShow As Boolean = True
    ''' <summary>
    ''' Set only while zzWNDバー_四frmDlgFileOpeningMsg_Op pumps messages; any call that arrives during
    ''' that pump returns False at once instead of nesting.
    ''' </summary>
    Private mDoEventsCall As Boolean = False
    Private mDoLoopCount As Integer = 0
    Private mMenuHight As Integer
    ''' <summary>
    ''' Appended to the application folder path and the caption in aa初期設定オブジェ設定, so each caption
    ''' gets its own saved thumbnail bitmap.
    ''' </summary>
    Private Const cDlgWnd画像ファイル名 = "●DlgList.bmp"
    Private Const cBmpMinWD = 1000 '最大幅の変更可能最小値
    Private Const cBmpMaxWD = 3000 '最大幅の初期設定値
    Private Const cBmpMinHT = 1000 '最大高さの変更可能最小値
    Private Const cBmpMaxHT = 2000 '最大高さの初期設定値
    ''' <summary>
    ''' Equals 16 columns × 12 rows, the upper clamps in zzサイズセット_mListItemWDHT_mListColX_mListLowY;
    ''' here it only chooses the wording of the "list full" message.
    ''' </summary>
    Private Const c画像庫最大画数 = 192
#End Region

#Region "描画データー sBmpMaxWD, sBmpMaxHT, sListItemWDHT, sListColX, sListLowY と mListMax, mListPichXY, FileRects() の設定"

    ''' <summary>
    ''' Created fresh in mn00画像リストのデザイン変更 and disposed after its modal run; the four handlers below
    ''' answer its requests while it is open.
    ''' </summary>
    Private WithEvents mDlgSetSize As 四frmDlgPctFilesListCHG
    ''' <summary>
    ''' Each of the four handlers ignores requests whose user name differs from this form's caption,
    ''' which is the name passed to aa_DlgShow. The size limit is 95% of the primary screen, e.g.
    ''' 1920 × 1080 gives 1824 × 1026, and the two differences are the space the form uses around
    ''' pctFileList.
    ''' </summary>
    Private Sub mDlgSetSize_最大制限フォームサイズ_を知らせてください(ByRef rUserName As String, ByRef wフォーム最大制限WD As Integer, ByRef wフォーム最大制限HT As Integer, ByRef wフォームとPct差分WD As Integer, ByRef wフォームとPct差分HT As Integer) Handles mDlgSetSize.最大制限フォームサイズ_を知らせてください
        If rUserName <> Me.Text Then Exit Sub
        wフォーム最大制限WD = Screen.PrimaryScreen.Bounds.Width * 0.95
        wフォーム最大制限HT = Screen.PrimaryScreen.Bounds.Height * 0.95
        wフォームとPct差分WD = Me.Width - pctFileList.Width
        wフォームとPct差分HT = Me.Height - pctFileList.Height
    End Sub
    ''' <summary>
    ''' Hands the size dialog a copy of the current layout: mFileRects is converted to Rectangle
    ''' values (direction 0), and the caller's picture box and label get this form's bounds through
    ''' SetBounds.
    ''' </summary>
    Private Sub mDlgSetSize_画像リストのデーターをください(ByRef rUserName As String, ByRef rwFormWD As Integer, ByRef rwFormHT As Integer, ByRef rw使用中リストIDX As Integer, ByRef rw現在の登録枚数 As Integer, ByRef rwpctFileList As PictureBox, ByRef rwlblFile As Label, ByRef rwLRects() As Rectangle, ByRef rwListMax As Integer, ByRef rwListColX As Integer, ByRef rwListLowY As Integer, ByRef rwListPichXY As Integer, ByRef rwListItemWDHT As Integer, ByRef rwリストセル枠色 As Integer, ByRef rwリストの配色背景 As Integer) Handles mDlgSetSize.画像リストのデーターをください
        If rUserName <> Me.Text Then Exit Sub
        Dim wPCTWD As Integer = pctFileList.Top
        rwFormWD = Me.Width
        rwFormHT = Me.Height
        rw使用中リストIDX = m使用中リストIDX
        rw現在の登録枚数 = zz現在の登録枚数()
        gggbol = ⅩRect_RectAngle_交換_配列(0, mFileRects, rwLRects)
        rwListMax = mListMax
        rwListColX = mListColX
        rwListLowY = mListLowY
        rwListPichXY = mListPichXY
        rwListItemWDHT = mListItemWDHT
        rwリストセル枠色 = pリストの配色枠の色
        rwリストの配色背景 = pリストの配色背景
        With pctFileList : rwpctFileList.SetBounds(.Left, .Top, .Width, .Height) : End With
        With lblFile : rwlblFile.SetBounds(.Left, .Top, .Width, .Height) : End With
    End Sub
    ''' <summary>
    ''' Draws a preview on the caller's form by converting the caller's rectangles (direction 1)
    ''' into a local RECT array and running the same layout routine. Passing False as the last
    ''' argument keeps the red in-use frame on this form from being moved.
    ''' </summary>
    Private Sub mDlgSetSize_画像リストを呼び出し元に描画してください(ByRef rUserName As String, ByRef fm As Form, ByRef rw使用中リストIDX As Integer, ByRef rwpctFileList As PictureBox, ByRef rwlblFile As Label, ByRef rwLRects() As Rectangle, ByRef rwListMax As Integer, ByRef rwListColX As Integer, ByRef rwListLowY As Integer, ByRef rwListPichXY As Integer, ByRef rwListItemWDHT As Integer, ByRef rwリストセル枠色 As Integer, ByRef rwリストの配色背景 As Integer) Handles mDlgSetSize.画像リストを呼び出し元に描画してください
        If rUserName <> Me.Text Then Exit Sub

        Dim wSizeOverScreen As Integer

        Dim wRects(0) As RECT
        gggbol = ⅩRect_RectAngle_交換_配列(1, wRects, rwLRects)
        gggbol = zzサイズ設定とフォームリサイズ描画長方形枠(fm, rwpctFileList, rwlblFile, wRects, rwListMax, rwListColX, rwListLowY, rwListPichXY, rwListItemWDHT, rwリストセル枠色, rwリストの配色背景, wSizeOverScreen, False)
    End Sub
    ''' <summary>
    ''' Commits the size the dialog chose into this form's members. mListPichXY is not copied here;
    ''' the layout routine recomputes it from the item size. The name array is then resized to the
    ''' new mListMax, which drops entries beyond it.
    ''' </summary>
    Private Sub mDlgSetSize_新しいサイズが決定されました(ByRef rUserName As String, ByRef rwFormWD As Integer, ByRef rwFormHT As Integer, ByRef rw使用中リストIDX As Integer, ByRef rwpctFileList As PictureBox, ByRef rwlblFile As Label, ByRef rwLRects() As Rectangle, ByRef rwListMax As Integer, ByRef rwListColX As Integer, ByRef rwListLowY As Integer, ByRef rwListPichXY As Integer, ByRef rwListItemWDHT As Integer, ByRef rwリストセル枠色 As Integer, ByRef rwリストの配色背景 As Integer) Handles mDlgSetSize.新しいサイズが決定されました
        If rUserName <> Me.Text Then Exit Sub

        gggbol = ⅩRect_RectAngle_交換_配列(1, mFileRects, rwLRects)
        mListItemWDHT = rwListItemWDHT
        mListMax = rwListMax
        mListColX = rwListColX
        mListLowY = rwListLowY
        pリストの配色枠の色 = rwリストセル枠色
        pリストの配色背景 = rwリストの配色背景
        gggbol = zzRedim_mファイル群の名前配列(mListMax)
    End Sub

    ''' <summary>
    ''' Layout margins in pixels used by zzサイズ設定とフォームリサイズ描画長方形枠; cToplblFile also serves as the
    ''' 12-row upper clamp for mListLowY.
    ''' </summary>
    Private Const cToplblFile = 12
    Private Const cLeft = 15
    Private Const cTop = 45
    Private Const cRight = 15
    Private Const cBottom = 15
    Private Const cListSpaceXY = 10
    ''' <summary>
    ''' Defaults before INI or size-dialog values arrive: 7 × 5 = 35 cells and a pitch of 100 + 10 =
    ''' 110.
    ''' </summary>
    Private mListItemWDHT As Integer = 100
    Private mListColX As Integer = 7
    Private mListLowY As Integer = 5
    Private mListMax As Integer = mListColX * mListLowY
    Private mListPichXY As Integer = 110

    ''' <summary>
    ''' 1-based like the name array; slot 0 is never drawn, and the array is ReDim'd to mListMax on
    ''' every relayout.
    ''' </summary>
    Private mFileRects(0) As RECT
    ''' <summary>
    ''' When aaウインドウ初期化作成 passes 2000 and 1500 to zzサイズ設定とフォームリサイズ, they are clamped to 300..3000
    ''' and 200..2000 and stay 2000 and 1500; values read from the INI pass through 1000-minimum
    ''' clamps instead.
    ''' </summary>
    Private mBmpMaxWD As Integer = cBmpMaxHT
    Private mBmpMaxHT As Integer = 1500

    Private m使用中リストIDX As Integer = 0
    ''' <summary>
    ''' Index 0 is unused; the registered count is the index of the first "" minus one, so any gap
    ''' would hide every later entry. The 200 slots are replaced by zzRedim_mファイル群の名前配列.
    ''' </summary>
    Private mファイル群の名前配列(200) As String
    ''' <summary>
    ''' Clicked cell, separate from m使用中リストIDX; menus enable "execute" and "remove" only when the
    ''' two differ and mCurList &gt; 0.
    ''' </summary>
    Private mCurList As Integer = 0
    Private OLEDropFilesTopindex As Integer
    ''' <summary>
    ''' True only around the relayout in mn00画像リストのデザイン変更, so the layout routine skips fitting the
    ''' form to the picture box; the layout routine clears it after each call.
    ''' </summary>
    Private mOnAfterSizeDlg As Boolean = False


    ''' <summary>
    ''' The red frame marks the in-use cell and the blue frame marks the clicked cell; both are
    ''' created in aaウインドウ初期化作成 and deleted at closing.
    ''' </summary>
    Private mCurBoxWaku As New 五clsWakuwaku
    Private mCurClickWaku As New 五clsWakuwaku
    ''' <summary>
    ''' When True, FormClosing saves pctFileList.Image to m画像リストBmpFullPath; adds, removals,
    ''' redesigns and a missing saved bitmap set it.
    ''' </summary>
    Private mBmp変更済み As Boolean = False
    Private m画像リストBmpFullPath As String = ""
    Private m画像ファイルフォルダ履歴 As String

    Private pctCurBmp縦横比率 As Single = 1

#End Region

#Region "ドロップ処理など"
    Private ooFileListDrag操作 As New 五clsPctFilesListDRAG
#End Region

#Region "frmMain のメニュー処理でイメージファイルが選ばれた時の処理"
    Public mImg現在のファイル As Image
#End Region

#Region "ウォーターマーク"
    ''' <summary>
    ''' Exists only between stage 1 and stage 3 of zzWNDバー_四frmDlgFileOpeningMsg_Op.
    ''' </summary>
    Private ooWNDバー As 四frmDlgFileOpeningMsg = Nothing
#End Region

#Region "通知する Event"
    ''' <summary>
    ''' The handler must set wChangeDone to True for the choice to take effect; otherwise the in-use
    ''' index and red frame stay unchanged.
    ''' </summary>
    Public Event 画像ファイルの選択が実行された(ByVal rNewファイル As String, ByRef wChangeDone As Boolean)
    ''' <summary>
    ''' Raised by tim切り替えタイマー_Tick only after the per-second event below has reported that the
    ''' interval is due.
    ''' </summary>
    Public Event 画像ファイルの切替タイマー(rCurファイル As String, rNextファイル As String, ByRef wChangeDone As Boolean)
    Public Event 画像ファイルの切替タイマー一秒ごとの通知(ByRef wIs満期 As Boolean)
#End Region

#Region "クラスのイベント登録"
    Private WithEvents イベントgAppEventMaker As 五clsEventMaker

    ''' <summary>
    ''' Hides the dialog only when a show starts and the dialog is visible.
    ''' </summary>
    Private Sub イベントgAppEventMaker_カードショー開始と停止(r開始true停止false As Boolean) Handles イベントgAppEventMaker.カードショー開始と停止
        If Me.Visible Then
            If r開始true停止false Then mn900閉じる_Click(Nothing, Nothing)
        End If
    End Sub
    ''' <summary>
    ''' Each instance reacts only when the event owner equals its own ID. The timer runs only if on
    ''' is requested and the matching running flag is set; wRetVal tells the sender the request was
    ''' handled.
    ''' </summary>
    Private Sub イベントgAppEventMaker_画像切り替えタイマーのオンオフ(ByRef rEventOwner As Integer, ByRef rTimerOnOff As Boolean, ByRef wRetVal As Boolean) Handles イベントgAppEventMaker.画像切り替えタイマーのオンオフ
        Select Case mDlgUserID
            Case 5540
                If rEventOwner = 5540 Then
                    tim切り替えタイマー.Enabled = rTimerOnOff And ppゲーム実行中
                    wRetVal = True
                End If
            Case 5541
                If rEventOwner = 5541 Then
                    tim切り替えタイマー.Enabled = rTimerOnOff And ppスイスイフラフラ_いずれかあるいは両方_を実行中
                    wRetVal = True
                End If
        End Select
    End Sub
    Private Sub イベントgAppEventMaker_スイスイユラユラ画像表示ONOFF(r画像表示OnOff As Boolean) Handles イベントgAppEventMaker.スイスイユラユラ画像表示ONOFF
        If gmアプリ終了する Then Exit Sub
        Select Case mDlgUserID
            Case 5541
                mn8スイスイとユラユラを実行.Enabled = r画像表示OnOff
                mn8ユラユラ実行.Enabled = r画像表示OnOff
        End Select
    End Sub
    ''' <summary>
    ''' For 5540 a running show hides the dialog; for 5541 the editing menus stay enabled only while
    ''' both modes are stopped, and the common handler updates the run and stop items.
    ''' </summary>
    Private Sub イベントgAppEventMaker_スイスイとユラユラ開始と停止() Handles イベントgAppEventMaker.スイスイとユラユラ開始と停止
        Select Case mDlgUserID
            Case 5540
                If ppスイスイフラフラ_いずれかあるいは両方_を実行中 Then mn900閉じる_Click(Nothing, Nothing)
            Case 5541
                Dim wBool As Boolean = ppスイスイフラフラ_いずれも停止している
                mn00複数ファイルを登録.Enabled = wBool
                mn00選択画像を外す.Enabled = wBool
                mn00画像リストファイルの再設定.Enabled = wBool
                mn00画像リストのデザイン変更.Enabled = wBool
                mn500フォルダを開く.Enabled = wBool
                mn00pop複数ファイルを登録.Enabled = wBool
                mn00pop選択画像を外す.Enabled = wBool
                mn500popフォルダを開く.Enabled = wBool
                gggbol = イベントgAppEventMaker.スイスイとユラユラ開始と停止_共通処理("gmDlgFileスイスイ用", mn8スイスイとユラユラを実行, mn8スイスイとユラユラすべて停止, mn8スイスイ実行, mn8スイスイ停止, mn8ユラユラ実行, mn8ユラユラ停止, mn8スイスイとユラユラを表示, Nothing)
        End Select
    End Sub
    Private Sub イベントgAppEventMaker_タイマーのオンオフonスイスイonff(ByRef rEventOwner As Integer, ByRef rTimerオン As Boolean) Handles イベントgAppEventMaker.タイマーのオンオフonスイスイonff
        Select Case mDlgUserID
            Case 5540
                If rEventOwner = 5540 Then
                    tim切り替えタイマー.Enabled = rTimerオン And ppゲーム実行中
                End If
            Case 5541
                If rEventOwner = 5541 Then
                    tim切り替えタイマー.Enabled = rTimerオン And ppスイスイフラフラ_いずれかあるいは両方_を実行中
                End If
        End Select
    End Sub
    Private Sub イベントgAppEventMaker_ゲーム開始と停止(r開始True停止False As Boolean, ByRef wOptionRetStr As String) Handles イベントgAppEventMaker.ゲーム開始と停止
        Select Case mDlgUserID
            Case 5540
            Case 5541
                If r開始True停止False Then mn900閉じる_Click(Nothing, Nothing)
        End Select
    End Sub
    ''' <summary>
    ''' The exit check comes first, then the common rule that may hide this form. For 5541 the show
    ''' item is disabled while form 5542 or this form itself is reported as shown.
    ''' </summary>
    Private Sub イベントgAppEventMaker_フォームの表示と消去(rフォーム名ID As Integer, r表示True消去False As Boolean) Handles イベントgAppEventMaker.フォームの表示と消去
        If Not Me.Visible Then Exit Sub
        If gmアプリ終了する Then qqqqq("gmアプリ終了する Event_フォームの表示と消去()" & Me.Name) : Exit Sub
        If GMCOM_Dlgs他のウインドウの表示_非表示イベントで_rMe_ウインドウを消去しなさい(mDlgUserID, rフォーム名ID, r表示True消去False) Then mn900閉じる_Click(Nothing, Nothing) : Exit Sub
        If mDlgUserID = 5541 And rフォーム名ID = 5542 Then mn8スイスイとユラユラを表示.Enabled = Not r表示True消去False : Exit Sub
        If mDlgUserID = 5541 And rフォーム名ID = 5541 Then mn8スイスイとユラユラを表示.Enabled = Not r表示True消去False
    End Sub
    Private Sub イベントgAppEventMaker_ゲーム背景画像の表示ONOFF(r画像表示OnOff As Boolean) Handles イベントgAppEventMaker.ゲーム背景画像の表示ONOFF
        Select Case mDlgUserID
            Case 5540
                If Not r画像表示OnOff Then mn900閉じる_Click(Nothing, Nothing)
        End Select
    End Sub
#End Region

#Region "INI ACCESS 用"

    Private Const c画像サイズ設定最大制限値 As String = "画像サイズ設定最大制限値"
    Private Const cリストサイズデーター As String = "リストサイズデーター"
    Private Const c画像ファイルフォルダ履歴 As String = "画像ファイルフォルダ履歴"
    Private Const c使用中リストIDX As String = "使用中リストIDX"
    Private Const cファイル群の名前配列 As String = "ファイル群の名前配列"
#End Region


#Region "イベント"

    ''' <summary>
    ''' The argument follows the parameter name: 0 load, 1 query-unload, 2 resize, 3 save. Returns
    ''' False when no INI object exists, and callers then fall back to ⅩFormMove; the key "-" &amp;
    ''' caption keeps each caption's position separate.
    ''' </summary>
    Private Function zzAppIniFileOp(ByVal Load_0_QueryUnload_1_Resize_2_DoIniSave_3 As Long) As Boolean
        If gggAppIniFile Is Nothing Then
            Return False
        Else
            Return gggAppIniFile.aaAppIniFileOp_フォームサイズと位置だけ_共通処理(CInt(Load_0_QueryUnload_1_Resize_2_DoIniSave_3), Me, "-" & Me.Text)
        End If
    End Function

    ''' <summary>
    ''' Broadcasts every show or hide so other forms' フォームの表示と消去 handlers can react.
    ''' </summary>
    Private Sub 四frmDlgPctFilesList_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        gggbol = イベントgAppEventMaker.MakeEventフォームの表示消去(mDlgUserID, Me.Visible) 'イベント 登録
    End Sub

    ''' <summary>
    ''' Must run before aaウインドウ初期化作成: the caption set here names the bitmap file and filters the
    ''' size-dialog events, and mDlgUserID chooses menu visibility and texts. Always returns True.
    ''' </summary>
    Friend Function aa初期設定オブジェ設定(rDlgCap As String, rDlgUserID As Integer, r背景色 As Integer, r使用するmn8スイスイ用カード型を設定 As Boolean) As Boolean
        aa初期設定オブジェ設定 = True
        Dim wRetBool As Boolean = True
        Me.Text = rDlgCap
        m画像リストBmpFullPath = GMCOMアプリフォルダ("\") & rDlgCap & cDlgWnd画像ファイル名
        mDlgUserID = rDlgUserID
        Select Case mDlgUserID
            Case 5540
                mn8suiyula.Visible = False
                mn8スイスイ用カード型を設定.Visible = False
                mn000ファイルメニュー.Text = "ゲーム用ファイル (&F)"
                mn00選択画像で実行.Text = "選択画像でゲームを開始 (&P)"
            Case 5541
                mn8suiyula.Visible = True
                mn8スイスイ用カード型を設定.Visible = r使用するmn8スイスイ用カード型を設定 And wRetBool
                mn000ファイルメニュー.Text = "スイスイ用ファイル (&F)"
                mn00選択画像で実行.Text = "選択画像をカレントに設定 (&P)"
        End Select
        mn00pop選択画像で実行.Text = mn00選択画像で実行.Text
        mDlgUser指定背景色 = r背景色
        mMenuHight = Me.MainMenu1.Height

        ' Parks the delete-mode label at the top-left and hides it until mn00画像リスト削除モードにする shows
        ' it.
        With lbl削除モード : .SetBounds(0, 0, .Width, .Height) : .Visible = False : End With
        Me.pファイル選択でダイアログ閉じる = True
    End Function

    ''' <summary>
    ''' Builds the grid, restores the saved thumbnail bitmap if there is one, opens the starting
    ''' file and draws its cell, creates the two frames and places the form. Returns the path of the
    ''' file chosen as current, or the built-in image name.
    ''' </summary>
    Friend Function aaウインドウ初期化作成() As String
        イベントgAppEventMaker = gAppEventMaker 'イベント 登録
        ' A clone, so this form owns the image it later disposes in FormClosing.
        mImg現在のファイル = pctAppDef.Image.Clone
        Me.Icon = frmMain.Icon
        Me.Visible = False
        mBmp変更済み = False
        pctCurBmp縦横比率 = 1
        mCurList = 0
        If m画像ファイルフォルダ履歴 = "" Then
            m画像ファイルフォルダ履歴 = GMCOMアプリフォルダ("")
        End If

        ' Current members go through the clamps, e.g. item 100, columns 7 and rows 5 stay within
        ' 66..200, 6..16 and 4..12, giving 35 cells before any later change.
        gggbol = zzサイズ設定とフォームリサイズ(True, True, False, mBmpMaxWD, mBmpMaxHT, mListItemWDHT, mListColX, mListLowY)

        Dim wIsRead As Boolean = False
        ' Stretch-copying the saved bitmap restores every thumbnail without reopening each listed
        ' file.
        If Ⅹファイルは存在(m画像リストBmpFullPath, "") Then
            Try
                Dim wImg As Image = Image.FromFile(m画像リストBmpFullPath)
                If wImg IsNot Nothing Then
                    With pctFileList
                        If ⅩImage_新規作成_再作成(.Image, wImg.Width, wImg.Height) Then
                            gggbol = ⅩImage全域StrechCopy(.Image, wImg)
                            wImg.Dispose()
                            wIsRead = True
                        End If
                    End With
                End If
            Catch ex As Exception
                MsgBox("ERROR in aaウインドウ初期化作成()" & vbCrLf & ErrorToString())
            End Try
        End If

        ' Passing "" skips the given-path test, so the file at the in-use index is tried, then the
        ' built-in image.
        Dim wInitfile As String = zz画像ファイル名取得_エラーなら_規定の内蔵画像に設定__m使用中リストIDX_と_mCurList_を設定("")
        If "" <> aa画像ファイルオープン_into_ImageBox(wInitfile, mImg現在のファイル, pctCurBmp縦横比率) Then
            ' "@usecur@" makes the cell drawer reuse the image just loaded into mImg現在のファイル. When
            ' no saved bitmap was read, the change flag ensures the grid is written out at
            ' closing.
            Call zzリストの一セルに描画(pctFileList, "@usecur@", m使用中リストIDX, mFileRects, mListItemWDHT, True)
            If wIsRead = False Then mBmp変更済み = True
        End If
        With mCurBoxWaku
            gggbol = .aa_Make(Me, 3, Color.Red)
            gggbol = .aa_BringToFront()
            .LineWidth = 5 : .CurColor = Color.Red : .Visible = True
        End With
        With mCurClickWaku
            gggbol = .aa_Make(Me, 2, Color.Blue)
            gggbol = .aa_BringToFront()
            .LineWidth = 3 : .CurColor = Color.Blue : .Visible = True
        End With
        lblFile.BringToFront()

        ' Fallback placement used only when the INI object is missing.
        If Not zzAppIniFileOp(0) Then gggint = ⅩFormMove(1220, Me, False, 0, 0, 0, 0, 0, False, Nothing)

        ' Turns the switch timer off for this instance's own ID at start-up.
        Select Case mDlgUserID
            Case 5540
                gggbol = イベントgAppEventMaker.MakeEventタイマーのオンオフonスイスイonff(5540, False) 'Publicイベントを発生させる
            Case 5541
                gggbol = イベントgAppEventMaker.MakeEventタイマーのオンオフonスイスイonff(5541, False) 'Publicイベントを発生させる
        End Select
        aaウインドウ初期化作成 = wInitfile
    End Function

    ''' <summary>
    ''' Shows the dialog without a modal wait; a second call while visible just returns True. The
    ''' first showing selects and frames the current file.
    ''' </summary>
    Friend Function aaファイル画像DlgShow(rOwner As Form) As Boolean
        Try
            If Me.Visible Then GoTo Show完了
            Me.Owner = rOwner
            Me.Visible = True
            If Not zzAppIniFileOp(0) Then gggint = ⅩFormMove(1220, Me, False, 0, 0, 0, 0, 0, False, Nothing)
            gggint = zzAppIniFileOp(2)
            If mFirstShow Then mFirstShow = False : gggstr = aa画像ファイル新規設定後のリスト選択表示処理(p画像ファイル現在使用)

            lbl削除モード.BringToFront()
Show完了:
            aaファイル画像DlgShow = True
        Catch
            MsgBox(ErrorToString()) : aaファイル画像DlgShow = False
        End Try
    End Function

    Private Sub 四frmDlgPctFilesList_Disposed(sender As Object, e As System.EventArgs) Handles Me.Disposed
        qqqqq("四frmDlgPctFilesList_Disposed")
        イベントgAppEventMaker = Nothing
    End Sub

    Private Sub 四frmDlgPctFilesIOList_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        pctFileList.SetBounds(0, mMenuHight, 0, 0, BoundsSpecified.Location)
        mCurBoxWaku.Visible = True : mCurBoxWaku.aa_BringToFront()
        mCurClickWaku.Visible = True : mCurClickWaku.aa_BringToFront()
        pctDrag.Visible = False
        pctFileList.AllowDrop = True
        gggbol = ⅩFormSizeSetByControlSize(Me, pctFileList, 0, 0, True, False)
    End Sub

    ''' <summary>
    ''' A user close while the application keeps running is turned into a hide and cancelled. Only a
    ''' real close saves the bitmap and INI, disposes the current image and deletes both frames;
    ''' delete mode is ended first.
    ''' </summary>
    Private Sub 四frmDlgPctFilesIOList_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim wCancel As Boolean = e.Cancel
        Dim wReason As CloseReason = e.CloseReason

        If lbl削除モード.Visible Then lbl削除モード_Click(Nothing, Nothing)

        If Not gmアプリ終了する And (wReason = CloseReason.UserClosing Or wReason = CloseReason.None) Then
            mn900閉じる_Click(Nothing, Nothing)
            wCancel = True : GoTo FrmClosing_Done
        End If

        If mBmp変更済み Then
            Try
                pctFileList.Refresh()
                pctFileList.Image.Save(m画像リストBmpFullPath)
            Catch ex As Exception
                MsgBox("四frmDlgPctFilesList_FormClosing()" & vbCrLf & ex.Message)
            End Try
            mBmp変更済み = False
        End If

        If Me.Visible Then gggint = zzAppIniFileOp(2) 'Save
        gggint = zzAppIniFileOp(1) 'Save

        If mImg現在のファイル IsNot Nothing Then mImg現在のファイル.Dispose()
        gggbol = mCurBoxWaku.aa_Delete()
        gggbol = mCurClickWaku.aa_Delete()
FrmClosing_Done:
        e.Cancel = wCancel
    End Sub
    ''' <summary>
    ''' Saves size and INI data before hiding, so a hidden dialog keeps its last geometry.
    ''' </summary>
    Private Sub mn900閉じる_Click(sender As Object, e As EventArgs) Handles mn900閉じる.Click
        gggint = zzAppIniFileOp(2) 'Save
        gggint = zzAppIniFileOp(1) 'Save
        Me.Visible = False
        lbl削除モード.Visible = False
    End Sub
    Private Sub mn000ファイルメニュー_Click(sender As Object, e As EventArgs) Handles mn000ファイルメニュー.Click
        mn000画像用ファイル_Click_COM(mn00複数ファイルを登録, mn00選択画像で実行, mn00選択画像を外す)
        ' Delete mode is allowed only when both modes are stopped, delete mode is off and at least
        ' two files are registered, so the list never becomes empty.
        mn00画像リスト削除モードにする.Enabled = ppスイスイフラフラ_いずれも停止している And (Not lbl削除モード.Visible) And zz現在の登録枚数() > 1
    End Sub
    ''' <summary>
    ''' Shared by the main menu and the popup. "Register" needs a free slot; "execute" needs a
    ''' clicked cell other than the in-use one; "remove" also refuses the built-in image. For 5541
    ''' register and remove also need both modes stopped.
    ''' </summary>
    Private Sub mn000画像用ファイル_Click_COM(ByRef wmnu複数ファイルを登録 As ToolStripMenuItem, ByRef wmnu00選択画像で実行 As ToolStripMenuItem, ByRef wmnu選択画像を外す As ToolStripMenuItem)
        Select Case mDlgUserID
            Case 5540
                wmnu複数ファイルを登録.Enabled = zz現在の登録枚数() < mListMax
                Dim wBool As Boolean = (mCurList <> m使用中リストIDX) And mCurList > 0
                wmnu00選択画像で実行.Enabled = wBool
                wmnu選択画像を外す.Enabled = wBool And (mファイル群の名前配列(mCurList) <> p画像ファイル規定の内蔵画像)
            Case 5541
                wmnu複数ファイルを登録.Enabled = zz現在の登録枚数() < mListMax And ppスイスイフラフラ_いずれも停止している
                Dim wBool As Boolean = (mCurList <> m使用中リストIDX) And mCurList > 0
                wmnu00選択画像で実行.Enabled = wBool
                wmnu選択画像を外す.Enabled = wBool And (mファイル群の名前配列(mCurList) <> p画像ファイル規定の内蔵画像) And ppスイスイフラフラ_いずれも停止している
        End Select
    End Sub

    Private Sub mn00複数ファイルを登録_Click(sender As Object, e As EventArgs) Handles mn00複数ファイルを登録.Click
        Try
            Dim wClass As New 五clsFileDlgPathMenu
            Dim wInPath As String = ""
            Dim wOutFileName() As String = {""} 'File名は使わず FullPathを使う
            ' After the dialog returns, the paths are shifted to 1-based indexing, and -1
            ' coordinates tell zz複数ファイル画像をリストに追加 to append after the last entry.
            If wClass.ファイルダイアログ表示してファイルを選択(2, "複数の画像ファイルを登録　　■■　選択ファイル群の数は、空きリストの数以下にしてください。■■", wClass.sフィルタ画像, m画像ファイルフォルダ履歴, wInPath, wOutFileName) Then
                Ⅹ文配列をゼロベースから壱ベースにする(wOutFileName)
                zz複数ファイル画像をリストに追加(wOutFileName, -1, -1)
            End If
        Catch
            MsgBox(ErrorToString())
        End Try
    End Sub

    ''' <summary>
    ''' wChangeDone starts False, so nothing changes unless the event handler accepts. For 5540 the
    ''' dialog may hide first, since aa初期設定オブジェ設定 sets pファイル選択でダイアログ閉じる to True. After acceptance
    ''' the in-use index is re-found by name and the red frame moves to it.
    ''' </summary>
    Private Sub mn00選択画像で実行_Click(sender As Object, e As EventArgs) Handles mn00選択画像で実行.Click
        Const win_is_Itrms = False
        Select Case mDlgUserID
            Case 5540
                If pファイル選択でダイアログ閉じる Then mn900閉じる_Click(mn900閉じる, New System.EventArgs)
                Dim wChangeDone As Boolean = win_is_Itrms
                Dim wFileStr As String = mファイル群の名前配列(mCurList)
                RaiseEvent 画像ファイルの選択が実行された(wFileStr, wChangeDone)
                If Not wChangeDone Then Exit Sub
                m使用中リストIDX = zz選択ファイル名からインデックス(wFileStr)
                gggint = ooFileListDrag操作.aaCurUseIDX_セル枠設定(pctFileList, mFileRects(m使用中リストIDX), mCurBoxWaku)
            Case 5541
                Dim wChangeDone As Boolean = win_is_Itrms
                Dim wFileStr As String = mファイル群の名前配列(mCurList)
                RaiseEvent 画像ファイルの選択が実行された(wFileStr, wChangeDone)
                If Not wChangeDone Then Exit Sub
                m使用中リストIDX = zz選択ファイル名からインデックス(wFileStr)
                gggint = ooFileListDrag操作.aaCurUseIDX_セル枠設定(pctFileList, mFileRects(m使用中リストIDX), mCurBoxWaku)
        End Select
    End Sub

    Private Sub mn00選択画像を外す_Click(sender As Object, e As EventArgs) Handles mn00選択画像を外す.Click
        zzリストの選択画像を外す()
    End Sub

    ''' <summary>
    ''' Stage 1 shows the progress window and disables the main form and this one; stage 2 advances
    ''' a static counter and shows done / registered, capped at 1, e.g. 3 of 12 gives 0.25; stage 3
    ''' closes it and re-enables both. Stage 1 resets the counter.
    ''' </summary>
    Private Function zzWNDバー_四frmDlgFileOpeningMsg_Op(stt1_mid2_stp3 As Integer) As Boolean
        'Mid  ooWNDバー.ウォーターマークの値を 1増やす.Refresh()
        'Stp  ooWNDバー.Close(), Dispose() 破棄.
        '最後に ooWNDバー = Nothing
        If mDoEventsCall Then Return False
        Static Done_Cnt As Integer = 0
        Dim Max_Done_Cnt As Integer = zz現在の登録枚数()
        Select Case stt1_mid2_stp3
            Case 1 '初期化
                Done_Cnt = 0
                ooWNDバー = New 四frmDlgFileOpeningMsg
                If ooWNDバー IsNot Nothing Then
                    ooWNDバー.aaDlgShow(Me) : frmMain.Enabled = False
                    If Me.Visible Then
                        Me.Cursor = Cursors.WaitCursor
                        Me.Enabled = False
                        Me.Refresh()
                    End If
                End If
            Case 2
                Done_Cnt += 1
                If ooWNDバー IsNot Nothing Then
                    Dim d As Single = Done_Cnt / Max_Done_Cnt
                    If d > 1 Then d = 1
                    gggbol = ooWNDバー.aa現在の処理割合(d)
                    ooWNDバー.Refresh()
                    ' The flag makes any call that arrives during DoEvents return False instead of
                    ' re-entering.
                    mDoEventsCall = True
                    Application.DoEvents()
                    mDoEventsCall = False
                End If
            Case 3 '破棄する
                If ooWNDバー IsNot Nothing Then
                    ooWNDバー.Refresh()
                    ooWNDバー.Close()
                    ooWNDバー.Dispose()
                    ooWNDバー = Nothing
                End If
                frmMain.Enabled = True
                If Me.Visible Then
                    Me.Cursor = Cursors.Default
                    Me.Enabled = True
                    Me.Refresh()
                End If
                mDoEventsCall = False
        End Select
        Return True
    End Function

    ''' <summary>
    ''' Tries, in order: the given path if it is the built-in name or a loadable existing image; the
    ''' file at the in-use index under the same test; finally the built-in name. It then sets
    ''' m使用中リストIDX to the chosen file's slot and keeps mCurList only if it points to a filled slot.
    ''' </summary>
    Private Function zz画像ファイル名取得_エラーなら_規定の内蔵画像に設定__m使用中リストIDX_と_mCurList_を設定(ByVal filefullpath As String) As String

        zz画像ファイル名取得_エラーなら_規定の内蔵画像に設定__m使用中リストIDX_と_mCurList_を設定 = ""
        Dim wRetFile As String = ""

        Dim wInitfile As String = filefullpath
        Select Case wInitfile
            Case p画像ファイル規定の内蔵画像
                wRetFile = wInitfile
            Case Else
                If ⅩファイルはPictureBoxで読み込める画像でファイルシステムに存在する(wInitfile) Then
                    wRetFile = wInitfile
                Else
                    If m使用中リストIDX > 0 And m使用中リストIDX <= UBound(mファイル群の名前配列) Then
                        wInitfile = mファイル群の名前配列(m使用中リストIDX)
                        Select Case wInitfile
                            Case p画像ファイル規定の内蔵画像
                                wRetFile = wInitfile
                            Case Else
                                If ⅩファイルはPictureBoxで読み込める画像でファイルシステムに存在する(wInitfile) Then
                                    wRetFile = wInitfile
                                Else
                                    wRetFile = "" '規定の内蔵画像
                                End If
                        End Select
                    End If
                End If
        End Select

        If wRetFile = "" Then wRetFile = p画像ファイル規定の内蔵画像
        '最後に セットする
        m使用中リストIDX = zz選択ファイル名からインデックス(wRetFile)
        ' A name not found in the list overwrites slot 1, e.g. an empty list whose file is missing
        ' ends with slot 1 = built-in name and in-use index 1.
        If m使用中リストIDX = 0 Then m使用中リストIDX = 1 : mファイル群の名前配列(1) = wRetFile

        If mCurList < 1 Or mCurList > UBound(mファイル群の名前配列) Then
            mCurList = m使用中リストIDX
        Else
            If mファイル群の名前配列(mCurList) = "" Then mCurList = m使用中リストIDX
        End If

        Return wRetFile
    End Function

    ''' <summary>
    ''' Returns the number of files added. Negative rDropX appends after the last entry; otherwise
    ''' the drop point chooses a cell and later entries shift right. Steps: re-entry guard, full
    ''' check, removal of names already listed, trimming to free slots, choice of the insertion
    ''' index, snapshot of the list, opening and drawing each file, then marking the bitmap changed
    ''' only if the list differs from the snapshot.
    ''' </summary>
    Private Function zz複数ファイル画像をリストに追加(ByRef rFiles() As String, ByRef rDropX As Integer, ByRef rDropY As Integer) As Integer
        Static wInDoEvents As Boolean
        Dim iCOM As Integer
        Dim iDoble As Integer
        Dim iSpaceCnt As Integer
        Dim iOut As Integer
        Dim wCurRegCount As Integer = zz現在の登録枚数()

        zz複数ファイル画像をリストに追加 = 0
        If wInDoEvents Then Exit Function
        If wCurRegCount = mListMax Then
            MsgBox("リスト内に追加できるスペースはありません。" & gggCR2 & "リストの空きスペース数を増やしてください。", vbInformation, "リストの空きスペース数を増やしてください。") : Exit Function
        End If

        Dim wAdds() As String = {""}
        gggbol = Ⅹ文配列のコピー(wAdds, rFiles, True)
        iCOM = UBound(wAdds)

        ' Names already in the list are blanked and then removed, so iOut is the count left to
        ' add.
        For iDoble = 1 To UBound(wAdds) '同じ画像が、既に登録されていれば、ゼロにする
            If Ⅹ文を配列から探す(mファイル群の名前配列, wAdds(iDoble), True, 0) > 0 Then wAdds(iDoble) = ""
        Next
        iOut = Ⅹ文配列の空の要素を削除する(wAdds, True, True) 'すでにあるので、ゼロになっているファイル名を取り除く
        '空要素ファイル(すでに登録済み)が削除されたので、iOut は iCOM よりも小さくなっている
        If iOut < iCOM Then
            If iOut = 0 Then
                MsgBox("選択したファイルのすべてが、リスト内に存在しています。", MsgBoxStyle.Information, "選択ファイルすべてが存在します")
            Else
                MsgBox("選択ファイルの一部は、リスト内に存在しています。" & gggCR2 & "それらのファイルは登録されません。", MsgBoxStyle.Information, "一部の選択ファイルが存在しています")
            End If
        End If
        If iOut < 1 Then
            Exit Function
        Else
            '現在のリストに登録できる数 (空リストの数)
            iOut = mListMax - wCurRegCount
            If iOut < UBound(wAdds) Then
                '空きの数より選択されたファイル数が多い場合
                ReDim Preserve wAdds(iOut)
                Dim wErrWords As String = IIf(mListMax < c画像庫最大画数, "リストのサイズを大きくできれば、さらに登録できます。", "リストは現在の登録数サイズ以上に拡張できません。")
                MsgBox("選択ファイルの数が多いので、" & gggCR2 & "現在のリストに全てのファイルは登録できません。" & gggCR2 & wErrWords, MsgBoxStyle.Information, "一部の選択ファイルは登録できません")
            End If
        End If

        Dim wIdxS As Integer = 0
        ' Appending skips the hit test and clears the drop flag, which selects the append branch
        ' in the loop below.
        If rDropX < 0 Then wIdxS = wCurRegCount + 1 : gmFlag_On_OLEDropFile = False : GoTo IsSelected

        '一番近いところを検索
        For iDoble = 1 To wCurRegCount
            With mFileRects(iDoble)
                If rDropX >= .lll And rDropY >= .ttt And rDropX < .lll + mListPichXY And rDropY < .ttt + mListPichXY Then wIdxS = iDoble : Exit For
            End With
        Next
        gmFlag_On_OLEDropFile = True
IsSelected:
        ' No hit or a hit past the end inserts after the last entry; a hit on slot 1 becomes slot
        ' 2, so slot 1 is never pushed aside, e.g. a drop on cell 1 with 5 registered inserts at
        ' 2.
        If wIdxS > wCurRegCount Then
            wIdxS = wCurRegCount + 1
        ElseIf wIdxS = 0 Then
            wIdxS = wCurRegCount + 1
        ElseIf wIdxS = 1 Then
            wIdxS = 2
        ElseIf wIdxS > mListMax Then
            wIdxS = mListMax
        End If

        OLEDropFilesTopindex = 0
        mCurBoxWaku.Visible = Not gmFlag_On_OLEDropFile

        Dim wTmp() As String = {""}
        ' wTmp keeps a snapshot for the final comparison. An unusable single file is reported, is
        ' removed if it is found in the list, and adds nothing.
        If Ⅹ文配列のコピー(wTmp, mファイル群の名前配列, False) AndAlso wAdds(1) <> "" Then
            iOut = UBound(wAdds)
            If iOut = 1 Then
                Dim wFile As String = wAdds(1)
                If zzアプリ規定の内蔵画像ではなく_読み込めないあるいは存在しない画像ファイル(wFile, True, "") Then
                    iDoble = Ⅹ文を配列から探す(mファイル群の名前配列, wFile, True, 0)
                    If iDoble > 0 Then
                        mCurList = iDoble
                        zzリストの選択画像を外す()
                    End If
                    wAdds(1) = "" : GoTo 一枚を複製終了
                End If
            End If
            ' The main form and this form stay disabled with a wait cursor during the adds.
            Dim wCursor As Boolean = True
            If wCursor Then
                frmMain.Enabled = False : If Me.Visible Then Me.Enabled = False
                Me.Cursor = Cursors.WaitCursor
            End If

            Dim wOldID As Integer = m使用中リストIDX
            Dim wOldName As String = mファイル群の名前配列(m使用中リストIDX)
            Dim wAddFcus As Boolean = False

            ' Each accepted file is opened into mImg現在のファイル. A single append goes to count + 1; a
            ' drop shifts entries right from wIdxS and fills it, then moves wIdxS on; a multi-file
            ' append uses count + files added so far + 1, e.g. 4 registered and the third file
            ' goes to 7.
            For iDoble = 1 To iOut '複数 または 複数が複製

                '選択された新しい画像ファイルのオープン
                Dim wRetFile As String = wAdds(iDoble)
                If "" <> aa画像ファイルオープン_into_ImageBox(wRetFile, mImg現在のファイル, pctCurBmp縦横比率) Then
                    iSpaceCnt = 0
                    If iOut = 1 And Not gmFlag_On_OLEDropFile Then '1枚を挿入 ■1枚だけが選択されてる
                        iSpaceCnt = wCurRegCount + 1 : mファイル群の名前配列(iSpaceCnt) = wRetFile
                    ElseIf gmFlag_On_OLEDropFile Then '複数を挿入 ■複数ファイルが選択された■DragDropイベント中
                        If wIdxS = 0 Then wIdxS = 1
                        With ooFileListDrag操作
                            '空白追加を含めて　モデルをずらさないとおかしくなることがある。
                            .aaファイルリストシフト移動(mListMax, wIdxS, -1, pctFileList, mFileRects, mファイル群の名前配列, m使用中リストIDX, mCurBoxWaku)
                        End With
                        iSpaceCnt = wIdxS : mファイル群の名前配列(wIdxS) = wRetFile
                        If iDoble = 1 Then
                            m画像ファイルフォルダ履歴 = Ⅹフルパス名からフォルダパス名あるいは親フォルダパス名を得る(wRetFile)
                            OLEDropFilesTopindex = wIdxS
                        End If
                        wIdxS += 1
                    Else 'ずらさないで空き位置に追加 ■複数ファイルが選択された
                        iSpaceCnt = wCurRegCount + zz複数ファイル画像をリストに追加 + 1 : mファイル群の名前配列(iSpaceCnt) = wRetFile
                    End If
                    ' Reuses the image opened above, so each file is read only once.
                    If iSpaceCnt > 0 Then Call zzリストの一セルに描画(pctFileList, "@usecur@", iSpaceCnt, mFileRects, mListItemWDHT, True)

                    ' Stops once the last slot is filled in a multi-file add.
                    If iOut > 1 AndAlso mファイル群の名前配列(mListMax) <> "" Then Exit For

                    ' The static guard makes a nested call during DoEvents exit at once.
                    If wCursor Then wInDoEvents = True : Application.DoEvents() : wInDoEvents = False
                    zz複数ファイル画像をリストに追加 += 1
                Else
                    ' Files that fail to open are blanked and reported once after the loop.
                    wAddFcus = True : wAdds(iDoble) = ""
                End If
            Next

            ' Shifting can move the in-use entry, so its index is re-found by its old name and the
            ' red frame is moved with it.
            If gmFlag_On_OLEDropFile AndAlso wOldID <> m使用中リストIDX Then
                m使用中リストIDX = zz選択ファイル名からインデックス(wOldName) '一応
                gggbol = ooFileListDrag操作.aaCurUseIDX_セル枠設定(pctFileList, mFileRects(m使用中リストIDX), mCurBoxWaku)
            End If
            If wAddFcus Then
                MsgBox("ファイルの登録作業で、読み込めないファイルがありました。")
            End If

            If wCursor Then
                frmMain.Enabled = True : If Me.Visible Then Me.Enabled = True
                Me.Cursor = Cursors.Default
            End If
        End If
一枚を複製終了:
        ' The bitmap is marked changed only if the list differs from the snapshot.
        mBmp変更済み = mBmp変更済み Or (Not Ⅹ文配列全体の比較(wTmp, mファイル群の名前配列, True))

        OLEDropFilesTopindex = 0
        wIdxS = 0
        gmFlag_On_OLEDropFile = False
        wInDoEvents = False
        mCurBoxWaku.Visible = Not gmFlag_On_OLEDropFile
    End Function
    ''' <summary>
    ''' Returns True only when the file is in the list; it becomes the clicked entry and the execute
    ''' handler runs with it, so the owner's event decides whether it is used.
    ''' </summary>
    Private Function zzリストへのドラドロ後の_ゲームスタートorスイスイ画像変更(newfile As String) As Boolean
        qqqqq("call zzリストへのドラドロ後の_ゲームスタートorスイスイ画像変更()")
        'リストの中の その画像を選択してゲームを実行 mn00選択画像で実行_Click() 開始する
        Dim wFile As String = newfile
        Dim wIDX As Integer = zz選択ファイル名からインデックス(wFile)
        If wIDX > 0 Then
            mCurList = wIDX
            mn00選択画像で実行_Click(Nothing, Nothing)
            Return True
        End If
    End Function
    ''' <summary>
    ''' A colour of 0 or more draws a 1-pixel frame in that colour and leaves the red frame alone. A
    ''' negative colour uses pリストの配色枠の色 and, when called from this dialog for the in-use index, also
    ''' moves the red frame onto the cell.
    ''' </summary>
    Private Function zzリストの一セル枠を描画(ByRef pct As PictureBox, ByRef rc As RECT, ByRef idx As Integer, ByRef rリストセル枠色 As Integer, ByRef rこのダイアログから呼び出し As Boolean) As Boolean
        If rリストセル枠色 >= 0 Then
            Dim Drw_Pen As System.Drawing.Pen = New System.Drawing.Pen(ⅩColor構造体_from_色値(rリストセル枠色), 1)
            With pct : gggint = ⅩImage_描画長方形枠_線幅指定_ペン指定(.Image, rc, Drw_Pen) : End With
            Drw_Pen.Dispose()
        Else
            Dim Drw_Pen As System.Drawing.Pen = New System.Drawing.Pen(ⅩColor構造体_from_色値(pリストの配色枠の色))
            If Drw_Pen IsNot Nothing Then
                With pct : gggint = ⅩImage_描画長方形枠_線幅指定_ペン指定(.Image, rc, Drw_Pen) : End With
                Drw_Pen.Dispose()
            End If
            If rこのダイアログから呼び出し Then
                If idx = m使用中リストIDX Then
                    gggint = ooFileListDrag操作.aaCurUseIDX_セル枠設定(pct, rc, mCurBoxWaku)
                End If
            End If
        End If
    End Function

    Private Function zzリストの一セルに描画(ByRef pct As PictureBox, ByRef fff As String, ByRef idx As Integer, ByRef rects() As RECT, ByRef ItemWDHT As Integer, ByRef DoRefresh As Boolean) As Boolean

        If fff = "" Then
            With rects(idx)
                gggbol = ⅩImageFillRect(pct.Image, pリストの配色背景, .lll, .ttt, .rrr - .lll, .bbb - .ttt, False)
            End With
        Else
            Dim aspect As Single
            If fff <> "@usecur@" Then
                If "" <> aa画像ファイルオープン_into_ImageBox(fff, mImg現在のファイル, aspect) Then

                End If
            End If

            If mImg現在のファイル IsNot Nothing Then
                Dim xxWD As Integer
                Dim xxHT As Integer
                Dim ItmLeft As Integer
                Dim ItmTop As Integer
                With mImg現在のファイル
                    ' E.g. a 400 × 200 image in a 100 cell gives 100 × 50, drawn 26 pixels below
                    ' the cell top: (100 - 50) \ 2 + 1.
                    If .Width >= .Height Then
                        ItmLeft = rects(idx).lll
                        xxWD = ItemWDHT
                        xxHT = ItemWDHT * (.Height / .Width)
                        ItmTop = rects(idx).ttt + (ItemWDHT - xxHT) \ 2 + 1
                    Else
                        xxWD = ItemWDHT * (.Width / .Height)
                        ItmLeft = rects(idx).lll + (ItemWDHT - xxWD) \ 2 + 1
                        ItmTop = rects(idx).ttt
                        xxHT = ItemWDHT
                    End If

                    With rects(idx)
                        gggbol = ⅩImageFillRect(pct.Image, pリストの配色背景, .lll, .ttt, .rrr - .lll, .bbb - .ttt, False)
                    End With
                    gggbol = ⅩImage_Image_Copy(pct.Image, mImg現在のファイル, ItmLeft, ItmTop, xxWD, xxHT, 0, 0, .Width, .Height)
                End With
            End If

        End If

        Call zzリストの一セル枠を描画(pct, rects(idx), idx, -1, True)

        If DoRefresh Then pct.Refresh()
    End Function

    ''' <summary>
    ''' Refuses with a beep and False for the in-use entry or the built-in image. Otherwise entries
    ''' after mCurList shift left one place, the last slot and its cell are cleared, and the nearest
    ''' filled slot at or before mCurList is clicked through the drag helper.
    ''' </summary>
    Private Function zzリストの選択画像を外す() As Boolean
        Dim RefreshBox As Boolean = True
        If mCurList = m使用中リストIDX Then
            Beep() : Return False
        ElseIf mファイル群の名前配列(mCurList) = p画像ファイル規定の内蔵画像 Then
            Beep() : Return False
        Else
            With pctFileList : End With
            With ooFileListDrag操作
                .aaファイルリストシフト移動(mCurList, mListMax - 1, 1, pctFileList, mFileRects, mファイル群の名前配列, m使用中リストIDX, mCurBoxWaku)
            End With
            mファイル群の名前配列(mListMax) = ""
            Call zzリストの一セルに描画(pctFileList, "", mListMax, mFileRects, mListItemWDHT, True)
            mBmp変更済み = mBmp変更済み Or RefreshBox
            Dim i As Integer = mCurList
            ' E.g. removing entry 6 of 6 leaves slot 6 empty, so selection moves back to 5.
            Do While mファイル群の名前配列(i) = "" And i > 1 : i -= 1 : Loop
            With ooFileListDrag操作
                gggbol = .aaマウスイベントを発生させて現在のリストを設定(i, pctFileList, pctDrag, mCurClickWaku, mFileRects, mCurList, mファイル群の名前配列, mBmp変更済み, m使用中リストIDX, mCurBoxWaku, lblFile)
                zzリストの選択画像を外す = True
            End With
        End If
    End Function

    ''' <summary>
    ''' mListMax = columns × rows and pitch = item + 10. Zero-based cell i sits at x = 5 + (i Mod
    ''' cols) × pitch + 10 and y = 35 + (i \ cols) × pitch + 10. With item 100 and 7 × 5, cell 8 (i
    ''' = 7) lands at (15, 155), and the picture box is 15 + 770 - 10 + 15 + 2 = 792 wide and 45 +
    ''' 550 - 10 + 15 + 2 = 602 high.
    ''' </summary>
    Private Function zzサイズ設定とフォームリサイズ描画長方形枠(ByRef fm As Form, ByRef pct As PictureBox, ByRef lbl As Label, ByRef wFileRects() As RECT, ByRef wListMax As Integer, ByRef rListColX As Integer, ByRef rListLowY As Integer, ByRef wListPichXY As Integer, ByRef rListItemWDHT As Integer, ByRef rリストセル枠色 As Integer, ByRef rリストの配色背景 As Integer, ByRef wSizeOverScreen As Integer, ByRef rこのダイアログから呼び出し As Boolean) As Boolean
        wListMax = rListColX * rListLowY
        wListPichXY = rListItemWDHT + cListSpaceXY
        ReDim wFileRects(wListMax)

        Dim i As Integer
        Dim wX, wY, wL As Integer
        Dim xxRst = 5 : Dim xxRsy = 40 - 5
        Dim xxRed, xxRho, xxRht As Integer
        For i = 0 To wListMax - 1
            wX = xxRst + (i Mod rListColX) * wListPichXY + cListSpaceXY
            wY = xxRsy + (i \ rListColX) * wListPichXY + cListSpaceXY
            gggint = SetRect(wFileRects(i + 1), wX, wY, wX + rListItemWDHT, wY + rListItemWDHT)
        Next

        xxRed = cLeft + wListPichXY * rListColX - cListSpaceXY + cRight + 2
        xxRho = cTop + wListPichXY * rListLowY - cListSpaceXY + cBottom + 2

        With pct : .SetBounds(.Left, .Top, xxRed, xxRho) : .Visible = True : End With
        ' The picture box image is recreated at the new size and filled with the background, so
        ' all earlier thumbnails are erased; callers redraw the cells they need.
        gggbol = ⅩPictreBox_Image_再作成(pct, xxRed, xxRho)
        gggbol = ⅩImageFillRect(pct.Image, rリストの配色背景, 0, 0, pct.Image.Width, pct.Image.Height, False)
        wL = ⅩRect幅(wFileRects(1)) : xxRht = ⅩRect高(wFileRects(1))
        For i = 1 To wListMax
            gggbol = ⅩImageFillRect(pct.Image, rリストの配色背景, wFileRects(i).lll, wFileRects(i).ttt, wL, xxRht, False)
            Call zzリストの一セル枠を描画(pct, wFileRects(i), i, rリストセル枠色, rこのダイアログから呼び出し) '寸法内に収まった数だけ 枠を描画
        Next

        ' Skipped during the design-change relayout, whose caller resizes the form itself
        ' afterwards.
        If Not mOnAfterSizeDlg Then
            wX = pct.Left
            wSizeOverScreen = ⅩFormSizeSetByControlSize(fm, pct, wX, wX, True, False) 'ウインドウサイズオーバーは指定しない
        End If
        mOnAfterSizeDlg = False
        lbl.Top = mMenuHight + cToplblFile
        lbl.Left = cLeft
        ' The label stretches to the right edge of the last column.
        lbl.Width = wFileRects(rListColX).rrr - lbl.Left
        Return True
    End Function

    ''' <summary>
    ''' Clamps item size to 66..200, columns to 6..16 and rows to 4..12. mListMax and the pitch are
    ''' recomputed by the layout routine, not here.
    ''' </summary>
    Private Function zzサイズセット_mListItemWDHT_mListColX_mListLowY(Optional ByRef rListItemWDHT As Integer = 100, Optional ByRef rListColX As Integer = 8, Optional ByRef rListLowY As Integer = 6) As Boolean
        mListItemWDHT = Ⅹ数値範囲Int(66, 200, rListItemWDHT)
        mListColX = Ⅹ数値範囲Int(6, 16, rListColX)
        mListLowY = Ⅹ数値範囲Int(4, cToplblFile, rListLowY)
        Return True
    End Function
    ''' <summary>
    ''' Order matters: optional clamping, layout and bitmap recreation, optional image-size limits,
    ''' resizing of the name array to the new mListMax, then resetting the drag helper with the new
    ''' grid.
    ''' </summary>
    Private Function zzサイズ設定とフォームリサイズ(ByRef rサイズ設定をする As Boolean, ByRef rBmpMaxWDHTを設定をする As Boolean, ByRef rすでにImageデーターがある As Boolean, _
                                     Optional ByRef rBmpMaxWD As Integer = 0, Optional ByRef rBmpMaxHT As Integer = 0, Optional ByRef rListItemWDHT As Integer = 100, Optional ByRef rListColX As Integer = 8, Optional ByRef rListLowY As Integer = 6) As Boolean
        zzサイズ設定とフォームリサイズ = False

        If rサイズ設定をする Then gggbol = zzサイズセット_mListItemWDHT_mListColX_mListLowY(rListItemWDHT, rListColX, rListLowY)

        Dim wSizeOverScreen As Integer
        gggbol = zzサイズ設定とフォームリサイズ描画長方形枠(Me, pctFileList, lblFile, mFileRects, mListMax, mListColX, mListLowY, mListPichXY, mListItemWDHT, pリストの配色枠の色, pリストの配色背景, wSizeOverScreen, True)

        If rBmpMaxWDHTを設定をする Then
            ' A zero in either value restores 3000 × 2000; otherwise the values are clamped to
            ' 300..3000 and 200..2000.
            If rBmpMaxWD = 0 Or rBmpMaxHT = 0 Then
                mBmpMaxWD = cBmpMaxWD
                mBmpMaxHT = cBmpMaxHT
            Else
                mBmpMaxWD = Ⅹ数値範囲Int(300, cBmpMaxWD, rBmpMaxWD)
                mBmpMaxHT = Ⅹ数値範囲Int(200, cBmpMaxHT, rBmpMaxHT)
            End If
        End If

        gggbol = zzRedim_mファイル群の名前配列(mListMax)

        With ooFileListDrag操作 : gggint = .aaStartSet(False, mListMax, mListColX, mListItemWDHT, True, True, True, pctFileList.Left, pctFileList.Top) : End With

        Return True
    End Function

    ''' <summary>
    ''' Preserve keeps entries up to max and drops the rest; new slots are set to "" so the ""
    ''' end-marker tests still work.
    ''' </summary>
    Private Function zzRedim_mファイル群の名前配列(ByVal max As Integer) As Boolean
        ReDim Preserve mファイル群の名前配列(max)
        For i As Integer = 0 To max
            If mファイル群の名前配列(i) Is Nothing Then mファイル群の名前配列(i) = ""
        Next
        Return True
    End Function

    ''' <summary>
    ''' Returns the index of the first empty slot minus one; a full list leaves i at mListMax + 1,
    ''' so it returns mListMax.
    ''' </summary>
    Private Function zz現在の登録枚数() As Integer
        Dim i As Integer
        For i = 1 To mListMax
            If mファイル群の名前配列(i) = "" Then Exit For
        Next
        Return i - 1
    End Function

    ''' <summary>
    ''' Stops at the first empty slot, so only registered entries are checked.
    ''' </summary>
    Private Function zz存在しないファイルが_mファイル群の名前配列内にあれば_TRUE_を返す() As Boolean
        Dim i As Integer
        Dim wFile As String
        For i = 1 To mListMax
            wFile = mファイル群の名前配列(i)
            If wFile = "" Then Exit For
            If zzアプリ規定の内蔵画像ではなく_読み込めないあるいは存在しない画像ファイル(wFile, False, "") Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Each unusable entry is removed by shifting later entries left and clearing the last slot; i
    ''' is stepped back so the entry that moved into place is checked too. mCurList moves down when
    ''' it sat after a removed slot; the in-use index is left for callers to re-find by name.
    ''' </summary>
    Private Function zz存在しないファイルを_mファイル群の名前配列から削除(ByVal MsgBoxShow As Boolean) As Boolean
        Dim i As Integer
        Dim wFile As String
        zz存在しないファイルを_mファイル群の名前配列から削除 = False
        For i = 1 To mListMax
            wFile = mファイル群の名前配列(i)
            If wFile = "" Then Exit For
            If zzアプリ規定の内蔵画像ではなく_読み込めないあるいは存在しない画像ファイル(wFile, MsgBoxShow, "") Then

                Dim j As Integer
                For j = i To mListMax - 1
                    mファイル群の名前配列(j) = mファイル群の名前配列(j + 1)
                Next
                mファイル群の名前配列(mListMax) = ""
                If mCurList > i Then mCurList = Math.Max(1, mCurList - 1)
                i -= 1
                zz存在しないファイルを_mファイル群の名前配列から削除 = True
            End If
        Next
    End Function

    ''' <summary>
    ''' Returns False for the built-in name or for a loadable image that exists, and True otherwise,
    ''' showing the message only when asked.
    ''' </summary>
    Private Function zzアプリ規定の内蔵画像ではなく_読み込めないあるいは存在しない画像ファイル(ByRef f As String, ByRef MsgBoxShow As Boolean, ByRef MsgLastAddStr As String) As Boolean
        zzアプリ規定の内蔵画像ではなく_読み込めないあるいは存在しない画像ファイル = True
        If f <> p画像ファイル規定の内蔵画像 Then
            If ⅩファイルはPictureBoxで読み込める画像(f) Then
                If Ⅹファイルは存在(f, "") Then Return False
            End If
        Else
            Return False
        End If
        If MsgBoxShow Then
            MsgBox(ⅩDBQA(f) & gggCR2 & "このファイルタイプを使用できません。" & gggCR2 & "このファイルは、画像リストに登録できません。" & MsgLastAddStr, MsgBoxStyle.Exclamation, "ファイルを使用できません")
        End If

    End Function

    ''' <summary>
    ''' Counts registered entries only when the new rectangle array is shorter than the old one, and
    ''' reports True when that count exceeds the new upper bound.
    ''' </summary>
    Private Function zz画像の数が_リスト数より多い(ByRef oldRects() As RECT, ByRef newRects() As RECT) As Boolean
        zz画像の数が_リスト数より多い = False
        Dim iMin As Integer = Math.Min(UBound(oldRects), UBound(mファイル群の名前配列))
        Dim i As Integer
        If UBound(newRects) < iMin Then
            For i = 1 To iMin
                If mファイル群の名前配列(i) = "" Then Exit For
            Next
            i -= 1
            If UBound(newRects) < i Then Return True
        End If
    End Function

    ''' <summary>
    ''' Returns the first matching slot from 1; 0 means not found, and "" always gives 0.
    ''' </summary>
    Private Function zz選択ファイル名からインデックス(ByVal r選択ファイル名 As String) As Integer
        If r選択ファイル名 <> "" Then
            Dim i As Integer
            For i = 1 To mListMax
                If mファイル群の名前配列(i) = r選択ファイル名 Then Return i
            Next
        End If
        Return 0
    End Function

    ''' <summary>
    ''' Only registered cells are tested, so empty cells give 0.
    ''' </summary>
    Private Function zzマウスポイントの_mFileRect_Index(ByRef X As Integer, ByRef Y As Integer) As Integer
        Dim i As Integer
        For i = 1 To mListMax
            If mファイル群の名前配列(i) = "" Then Exit For
            If ⅩRect内にXY座標がある(X, Y, mFileRects(i)) Then Return i
        Next
        Return 0
    End Function
#End Region

#Region "画像リストの設定"

#Region "P r o p e r t y の設定"

    ''' <summary>
    ''' Get builds "width,height," and hands it to ⅩIniデーター文_RW with 17340; Set passes the INI line
    ''' in with 17330 and applies values only when the split yields exactly two fields, clamped to
    ''' 1000..3000 and 1000..2000.
    ''' </summary>
    Private Property pINI画像サイズ設定最大制限値() As String
        Get
            Dim wRW_Val As String = CStr(mBmpMaxWD) & "," & CStr(mBmpMaxHT) & ","
            Return ⅩIniデーター文_RW(17340, c画像サイズ設定最大制限値, wRW_Val)
        End Get
        Set(ByVal value As String)
            Dim wRW_value As String = ⅩIniデーター文_RW(17330, c画像サイズ設定最大制限値, value)
            Dim aAyy() As String = {""}
            Select Case Ⅹ文をカットして配列にする(wRW_value, ",", aAyy, False)
                Case 2
                    mBmpMaxWD = Ⅹ数値範囲Int(cBmpMinWD, cBmpMaxWD, CInt(aAyy(1)))
                    mBmpMaxHT = Ⅹ数値範囲Int(cBmpMinHT, cBmpMaxHT, CInt(aAyy(2)))
            End Select
        End Set

    End Property
    ''' <summary>
    ''' Set needs exactly three fields and recomputes mListMax and the pitch, e.g. "120,8,6" gives
    ''' 48 cells and a pitch of 130.
    ''' </summary>
    Private Property pINIリストサイズデーター() As String
        Get
            Dim wRW_Val As String = CStr(mListItemWDHT) & "," & CStr(mListColX) & "," & CStr(mListLowY) & ","
            Return ⅩIniデーター文_RW(17340, cリストサイズデーター, wRW_Val)
        End Get
        Set(ByVal value As String)
            Dim wRW_value As String = ⅩIniデーター文_RW(17330, cリストサイズデーター, value)
            Dim aAyy() As String = {""}
            Select Case Ⅹ文をカットして配列にする(wRW_value, ",", aAyy, False)
                Case 3
                    mListItemWDHT = Ⅹ数値範囲Int(66, 200, CInt(aAyy(1)))
                    mListColX = Ⅹ数値範囲Int(6, 16, CInt(aAyy(2)))
                    mListLowY = Ⅹ数値範囲Int(4, cToplblFile, CInt(aAyy(3)))
                    mListMax = mListColX * mListLowY
                    mListPichXY = mListItemWDHT + cListSpaceXY
            End Select
        End Set
    End Property
    Private Property pINI画像ファイルフォルダ履歴() As String
        Get
            Return ⅩIniデーター文_RW(17340, c画像ファイルフォルダ履歴, m画像ファイルフォルダ履歴)
        End Get
        Set(ByVal value As String)
            m画像ファイルフォルダ履歴 = ⅩIniデーター文_RW(17330, c画像ファイルフォルダ履歴, value)
        End Set
    End Property
    Private Property pINI使用中リストIDX() As String
        Get
            Return ⅩIniデーター文_RW(17340, c使用中リストIDX, CStr(m使用中リストIDX))
        End Get
        Set(ByVal value As String)
            m使用中リストIDX = CInt(ⅩIniデーター文_RW(17330, c使用中リストIDX, value))
        End Set
    End Property
    ''' <summary>
    ''' Entries from slot 1 are joined with "|||". Set splits the line and copies the parts into the
    ''' existing array without resizing it.
    ''' </summary>
    Private Property pINIファイル群の名前配列() As String
        Get
            Dim wFs As String = ""
            Dim aa() As String = {""}
            gggbol = Ⅹ文配列のコピー(aa, mファイル群の名前配列, True)
            wFs = Ⅹ文を配列から作成(aa, "|||", 1, -1, 10000)
            Return ⅩIniデーター文_RW(17340, cファイル群の名前配列, wFs)
        End Get
        Set(ByVal value As String)
            Dim wFs As String = ""
            wFs = ⅩIniデーター文_RW(17330, cファイル群の名前配列, value)
            Dim aa() As String = {""}
            Ⅹ文をカットして配列にする(wFs, "|||", aa, False)
            gggbol = Ⅹ文配列のコピー_Not_ReDim_受け配列(mファイル群の名前配列, aa)
        End Set
    End Property

    ''' <summary>
    ''' Does nothing while the main form is minimised or this dialog is visible, or for 5540 during
    ''' a mouse event. The owner sets the flag in the per-second event when the interval is due;
    ''' then the current file (built-in name if its slot is empty) and the next one are offered to
    ''' the owner.
    ''' </summary>
    Friend Sub tim切り替えタイマー_Tick(sender As Object, e As EventArgs) Handles tim切り替えタイマー.Tick
        Static sDoLoopCount As Integer
        If frmMain.WindowState = FormWindowState.Minimized OrElse Me.Visible Then Exit Sub
        If mDlgUserID = 5540 And gmゲーム実行中_in_MouseEvent Then Exit Sub
        Dim iswriteroop As Boolean = False
        RaiseEvent 画像ファイルの切替タイマー一秒ごとの通知(iswriteroop)
        If Not iswriteroop Then Exit Sub
        sDoLoopCount = 0

        Dim wCurFile As String = mファイル群の名前配列(m使用中リストIDX)
        If wCurFile = "" Then wCurFile = p画像ファイル規定の内蔵画像

        Dim wNewIndex As Integer
        Dim wNewFile As String = p画像ファイル現在使用_の_次のファイル名_エラーなら一番へ(wNewIndex)
        Dim wChangeDone As Boolean

        RaiseEvent 画像ファイルの切替タイマー(wCurFile, wNewFile, wChangeDone)
        If wChangeDone Then frmMain.Refresh()
    End Sub
    ''' <summary>
    ''' Falls back to the built-in name when the index is out of range or the listed file no longer
    ''' exists.
    ''' </summary>
    Friend ReadOnly Property p画像ファイル現在使用() As String
        Get
            Select Case m使用中リストIDX
                Case Is < 1, Is > UBound(mファイル群の名前配列) : Return p画像ファイル規定の内蔵画像
                Case Else : Dim wStr As String = mファイル群の名前配列(m使用中リストIDX) : If Ⅹファイルは存在(wStr, "") Then Return wStr
            End Select
            Return p画像ファイル規定の内蔵画像
        End Get
    End Property
    Private ReadOnly Property p画像ファイル現在使用と同じ(ByVal rChkFile As String) As Boolean
        Get
            Select Case m使用中リストIDX
                Case Is < 1, Is > UBound(mファイル群の名前配列) : Return False
                Case Else : Return mファイル群の名前配列(m使用中リストIDX) = rChkFile
            End Select
        End Get
    End Property
    ''' <summary>
    ''' Wraps to slot 1 when the next slot is empty or past the array, e.g. in-use 5 of 5 registered
    ''' gives 1.
    ''' </summary>
    Private Function p画像ファイル現在使用_の_次のファイル名_エラーなら一番へ(ByRef wNewIndex As Integer) As String
        Dim wTmp As Integer = m使用中リストIDX + 1
        Select Case wTmp
            Case Is < 1, Is > UBound(mファイル群の名前配列)
                wTmp = 1
            Case Else : If mファイル群の名前配列(wTmp) = "" Then wTmp = 1
        End Select
        wNewIndex = wTmp
        Return mファイル群の名前配列(wNewIndex)
    End Function
    ''' <summary>
    ''' A name not in the list gives 0 + 1, so slot 1 is returned.
    ''' </summary>
    Private Function p画像ファイル現在使用_の_次のファイル名_エラーなら一番へ(ByVal rFile As String, ByRef wNewIndex As Integer) As String
        Dim wTmp As Integer = 1 + zz選択ファイル名からインデックス(rFile)
        Select Case wTmp
            Case Is < 1, Is > UBound(mファイル群の名前配列)
                wTmp = 1
            Case Else : If mファイル群の名前配列(wTmp) = "" Then wTmp = 1
        End Select
        wNewIndex = wTmp
        Return mファイル群の名前配列(wNewIndex)
    End Function
    Private ReadOnly Property p画像ファイル規定の内蔵画像() As String
        Get
            Return "◆アプリ規定の内蔵画像◆"
        End Get
    End Property
    ''' <summary>
    ''' The value lives in a Static inside pリストの配色背景_RW; the property only routes reads and writes
    ''' through it.
    ''' </summary>
    Friend Property pリストの配色背景() As Integer
        Get
            Return CInt(pリストの配色背景_RW(17310))
        End Get
        Set(ByVal value As Integer)
            pリストの配色背景_RW(17320, CStr(value))
        End Set
    End Property
    ''' <summary>
    ''' 17200 returns the INI key, 17300 resets to the default, 17305 returns the default as text,
    ''' 17310 returns the current value, 17320 sets a checked value, 17340 builds the INI line and
    ''' 17330 parses one; the commands that only set return "".
    ''' </summary>
    Friend Function pリストの配色背景_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "") As String
        Static wリストの配色背景 As Integer
        Select Case プロパコマンド
            Case 17200
                Return "pリストの配色背景"
            Case 17300
                wリストの配色背景 = &HD0FFD0 '薄い緑色
            Case 17305
                Return CStr(&HD0FFD0)
            Case 17310
                Return CStr(wリストの配色背景)
            Case 17320
                wリストの配色背景 = Ⅹ色の値の検査修正値(CInt(Val(s)))
            Case 17340
                Return ⅩIniデーター文_RW(17340, "pリストの配色背景", CStr(wリストの配色背景))
            Case 17330
                wリストの配色背景 = CInt(ⅩIniデーター文_RW(17330, "", s))
        End Select
        Return "" '取得戻し値は  文字列
    End Function
    Friend Property pリストの配色枠の色() As Integer
        Get
            Return CInt(pリストの配色枠の色_RW(17310))
        End Get
        Set(ByVal value As Integer)
            pリストの配色枠の色_RW(17320, CStr(value))
        End Set
    End Property
    ''' <summary>
    ''' Same command scheme as pリストの配色背景_RW, with black as the default.
    ''' </summary>
    Friend Function pリストの配色枠の色_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "") As String
        Static wリストの配色枠の色 As Integer
        Select Case プロパコマンド
            Case 17200
                Return "pリストの配色枠の色"
            Case 17300
                wリストの配色枠の色 = &H0
            Case 17305
                Return CStr(&H0)
            Case 17310
                Return CStr(wリストの配色枠の色)
            Case 17320
                wリストの配色枠の色 = Ⅹ色の値の検査修正値(CInt(Val(s)))
            Case 17340
                Return ⅩIniデーター文_RW(17340, "pリストの配色枠の色", CStr(wリストの配色枠の色))
            Case 17330
                wリストの配色枠の色 = CInt(ⅩIniデーター文_RW(17330, "", s))
        End Select
        Return "" '取得戻し値は  文字列
    End Function

    Private pファイル選択でダイアログ閉じるVAL As Boolean
    Friend Property pファイル選択でダイアログ閉じる() As Boolean
        Get
            Return pファイル選択でダイアログ閉じるVAL
        End Get
        Set(ByVal value As Boolean)
            pファイル選択でダイアログ閉じるVAL = value
        End Set
    End Property
    ''' <summary>
    ''' 17300 sets defaults: slot 1 gets the built-in name and the caller's background colour is
    ''' applied once. 17330 finds the block opened by the caption's title line, applies each line by
    ''' its key prefix and sets CurIDX to the closing title line. 17340 writes nine lines after
    ''' CurIDX: title, seven values, title, returning True early when the array runs out.
    ''' </summary>
    Friend Function aaプロパティ初期化_INI読出し書込みsub(ByRef プロパコマンド As Integer, ByRef ini配列() As String, ByRef CurIDX As Integer) As Boolean
        Dim iMax As Integer = UBound(ini配列)
        Dim wStr As String, i As Integer
        Dim wGaid_TitleBar As String = "*********************" & Me.Text & "*********************"
        Select Case プロパコマンド
            Case 17300
                mファイル群の名前配列(1) = p画像ファイル規定の内蔵画像
                m画像ファイルフォルダ履歴 = GMCOMアプリフォルダ("")
                pリストの配色枠の色_RW(プロパコマンド)
                pリストの配色背景_RW(プロパコマンド)
                If mDlgUser指定背景色 >= 0 Then pリストの配色背景 = mDlgUser指定背景色
                mDlgUser指定背景色 = -1
            Case 17330
                For i = 1 To iMax
                    If ini配列(i) = wGaid_TitleBar Then Exit For
                Next
                If i < iMax Then
                    For j As Integer = i + 1 To iMax
                        wStr = ini配列(j)
                        If wStr = wGaid_TitleBar Then CurIDX = j : Exit For

                        ' A key must start the line; the first match wins through Continue For.
                        If InStr(wStr, cリストサイズデーター) = 1 Then pINIリストサイズデーター = wStr : Continue For
                        If InStr(wStr, c画像サイズ設定最大制限値) = 1 Then pINI画像サイズ設定最大制限値 = wStr : Continue For
                        If InStr(wStr, c使用中リストIDX) = 1 Then pINI使用中リストIDX = wStr : Continue For

                        If InStr(wStr, cファイル群の名前配列) = 1 Then pINIファイル群の名前配列 = wStr : Continue For

                        If InStr(wStr, c画像ファイルフォルダ履歴) = 1 Then pINI画像ファイルフォルダ履歴 = wStr : Continue For

                        If InStr(wStr, pリストの配色枠の色_RW(17200)) = 1 Then pリストの配色枠の色_RW(プロパコマンド, wStr) : Continue For
                        If InStr(wStr, pリストの配色背景_RW(17200)) = 1 Then pリストの配色背景_RW(プロパコマンド, wStr) : Continue For
                    Next
                End If
            Case 17340
                CurIDX += 1
                If CurIDX <= iMax Then ini配列(CurIDX) = wGaid_TitleBar Else Return True
                CurIDX += 1
                If CurIDX <= iMax Then ini配列(CurIDX) = pINIリストサイズデーター Else Return True
                CurIDX += 1
                If CurIDX <= iMax Then ini配列(CurIDX) = pINI画像サイズ設定最大制限値 Else Return True
                CurIDX += 1
                If CurIDX <= iMax Then ini配列(CurIDX) = pINI使用中リストIDX Else Return True
                CurIDX += 1
                If CurIDX <= iMax Then ini配列(CurIDX) = pINIファイル群の名前配列 Else Return True
                CurIDX += 1
                If CurIDX <= iMax Then ini配列(CurIDX) = pINI画像ファイルフォルダ履歴 Else Return True
                CurIDX += 1
                If CurIDX <= iMax Then ini配列(CurIDX) = pリストの配色枠の色_RW(17340) Else Return True
                CurIDX += 1
                If CurIDX <= iMax Then ini配列(CurIDX) = pリストの配色背景_RW(17340) Else Return True
                CurIDX += 1
                If CurIDX <= iMax Then ini配列(CurIDX) = wGaid_TitleBar Else Return True
        End Select
        aaプロパティ初期化_INI読出し書込みsub = True
    End Function

#End Region

    ''' <summary>
    ''' Gives the caller a copy of the list and the in-use index, and returns the copy's upper
    ''' bound.
    ''' </summary>
    Friend Function aa画像ファイルリストコピー(ByRef wwファイル群の名前配列() As String, ByRef ww使用中リストIDX As Integer) As Integer
        gggbol = Ⅹ文配列のコピー(wwファイル群の名前配列, mファイル群の名前配列, True)
        ww使用中リストIDX = m使用中リストIDX
        Return UBound(wwファイル群の名前配列)
    End Function


#Region "ボックス`のイメージ`を設定している場合 AddをONするメソッド"
    ''' <summary>
    ''' "" returned means the file could not be opened; callers test for that. The open is limited
    ''' to mBmpMaxWD × mBmpMaxHT, and pctAppDef.Image is passed along with it.
    ''' </summary>
    Friend Function aa画像ファイルオープン_into_ImageBox(ByRef ファイル As String, ByRef Img返す As Image, ByRef wPctCurBmp縦横比率 As Single) As String
        Dim wErr As String = ""
        If ファイル = "" Or ファイル = p画像ファイル規定の内蔵画像 Then wErr = p画像ファイル規定の内蔵画像
        Return gmComFileBmp.aa画像ファイルオープン_Ret_CopyImg(ファイル, Img返す, mBmpMaxWD, mBmpMaxHT, wErr, pctAppDef.Image, wPctCurBmp縦横比率)
    End Function
    ''' <summary>
    ''' On failure it warns and moves to the next listed name, wrapping to slot 1, until a file
    ''' opens; the in-use index then points at the file that opened.
    ''' </summary>
    Friend Function aa画像ファイルオープン_into_ImageBox_IfError_SetNextFile_自動的に(ByRef ファイル As String, ByRef Img返す As Image, ByRef wPctCurBmp縦横比率 As Single, ByRef ww使用中リストIDX As Integer) As String
        Dim wRetstr As String = ""
        Dim wNewFile As String = ファイル
        Dim wIDX As Integer
        Do
            wRetstr = aa画像ファイルオープン_into_ImageBox(wNewFile, Img返す, wPctCurBmp縦横比率)
            If wRetstr <> "" Then Exit Do
            ⅩMsgBox_OK_注意("""" & wNewFile & """" & gggCR2 & "このファイルは存在していません。" & gggCR2 & Ⅹカッコで囲む和文用(Me.Text, " ") & "  ダイアログで、" & gggCR2 & "画像リストファイルの再設定　を実行してください。" & gggCR2 & "★画像リストの次のファイルを使用します。")
            Dim wFile As String = wNewFile : wNewFile = p画像ファイル現在使用_の_次のファイル名_エラーなら一番へ(wFile, wIDX)
        Loop
        m使用中リストIDX = zz選択ファイル名からインデックス(wNewFile)
        ww使用中リストIDX = m使用中リストIDX
        Return wRetstr
    End Function
    ''' <summary>
    ''' Sets the in-use entry from the given file, clicks that cell through the drag helper so
    ''' mCurList and the blue frame follow, then moves the red frame. Returns the in-use name.
    ''' </summary>
    Friend Function aa画像ファイル新規設定後のリスト選択表示処理(ByVal rw画像ファイルNEW As String) As String
        zz画像ファイル名取得_エラーなら_規定の内蔵画像に設定__m使用中リストIDX_と_mCurList_を設定(rw画像ファイルNEW)
        'mCurList_を設定
        Dim wIDX As Integer = m使用中リストIDX
        gggbol = ooFileListDrag操作.aaマウスイベントを発生させて現在のリストを設定(wIDX, pctFileList, pctDrag, mCurClickWaku, mFileRects, mCurList, mファイル群の名前配列, mBmp変更済み, m使用中リストIDX, mCurBoxWaku, lblFile)
        'CurBoxWaku
        gggint = ooFileListDrag操作.aaCurUseIDX_セル枠設定(pctFileList, mFileRects(m使用中リストIDX), mCurBoxWaku)
        Return mファイル群の名前配列(m使用中リストIDX)
    End Function
    ''' <summary>
    ''' Takes the first usable dropped file not already listed; if there is none, it takes the first
    ''' dropped file that is listed. A new file is appended for 5540, or for 5541 dropped on the
    ''' cell after the in-use one, and exactly one must be added before it is executed.
    ''' </summary>
    Friend Function aaファイル画像一枚をリストに追加_on_DRAG_DROP_in_frmMain(ByRef rFiles() As String) As Boolean
        '複数ファイルの場合の最上位は frmMain 複数ファイルはリストへ、１枚ゲームスタートorスイスイ画像変更
        Dim wFile As String = ""
        Dim i As Integer
        Dim k As Integer
        For i = 1 To UBound(rFiles)
            If Not zzアプリ規定の内蔵画像ではなく_読み込めないあるいは存在しない画像ファイル(rFiles(i), True, "") Then
                If Ⅹ文を配列から探す(mファイル群の名前配列, rFiles(i), True, 0) = 0 Then wFile = rFiles(i) : Exit For
            End If
        Next
        If wFile = "" Then
            For i = 1 To UBound(rFiles)
                k = Ⅹ文を配列から探す(mファイル群の名前配列, rFiles(i), True, 0)
                If k > 0 Then wFile = mファイル群の名前配列(k) : Exit For
            Next
            If wFile = "" Then Return False
        Else
            Dim aa(1) As String '新しいリストの内容を返される
            aa(1) = wFile
            '選択されたファイルを　すでに登録されているファイルの次にセットすることをシュミレート
            Dim fst As Integer
            Dim lst As Integer
            If mDlgUserID = 5540 Then
                fst = -1 : lst = -1
            ElseIf mDlgUserID = 5541 Then
                i = m使用中リストIDX + 1 : If i > UBound(mファイル群の名前配列) Then i = 1
                ' The point 5 pixels inside the next cell makes the hit test pick it, e.g. in-use
                ' 3 inserts at 4, shifting the old 4 onward.
                fst = mFileRects(i).lll + 5 : lst = mFileRects(i).ttt + 5
            Else
                Return False
            End If
            If 1 <> zz複数ファイル画像をリストに追加(aa, fst, lst) Then Return False
        End If
        Return zzリストへのドラドロ後の_ゲームスタートorスイスイ画像変更(wFile)
    End Function
#End Region

#Region "クリック ドラッグ ドロップなど"
    ''' <summary>
    ''' Drags are ignored in delete mode, and only the listed image extensions are accepted.
    ''' </summary>
    Private Sub pctFileList_DragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles pctFileList.DragEnter
        If lbl削除モード.Visible Then Exit Sub
        Select Case mDlgUserID
            Case 5540, 5541
                gggbol = ⅩOLEDragDropファイルイベント_Drag_Is_指定EXT_IN(e, "*bmp*jpg*jpeg*png*gif*ico*tif*")
            Case Else : Exit Sub
        End Select
    End Sub
    Private Sub pctFileList_DragOver(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles pctFileList.DragOver
        If lbl削除モード.Visible Then Exit Sub
        Select Case mDlgUserID
            Case 5540, 5541
                gggbol = ⅩOLEDragDropファイルイベント_Drag_Is_指定EXT_IN(e, "*bmp*jpg*jpeg*png*gif*ico*tif*")
            Case Else : Exit Sub
        End Select
    End Sub
    ''' <summary>
    ''' The dropped paths are made 1-based, and the drop flag stays set for the whole add; when
    ''' anything was added, the first dropped name is looked up and executed.
    ''' </summary>
    Private Sub pctFileList_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles pctFileList.DragDrop
        Dim wDropX As Integer, wDropY As Integer
        If lbl削除モード.Visible Then Exit Sub

        Const iCOM = 3 'ファイル複数ファイル または DIRが選択された時　または 複数ファイルでも
        Dim aa() As String = {""} : Dim ab() As String = {""}
        Select Case mDlgUserID
            Case 5540, 5541 : ⅩOLEDragDropファイルイベント(iCOM, pctFileList, e, aa, ab, wDropX, wDropY) : Ⅹ文配列をゼロベースから壱ベースにする(ab)
            Case Else : Exit Sub
        End Select
        gmFlag_On_OLEDropFile = True
        If zz複数ファイル画像をリストに追加(ab, wDropX, wDropY) > 0 Then
            gggbol = zzリストへのドラドロ後の_ゲームスタートorスイスイ画像変更(ab(1))
        End If
        gmFlag_On_OLEDropFile = False
    End Sub
    Private Sub pctFileList_DoubleClick(sender As Object, e As System.EventArgs) Handles pctFileList.DoubleClick
        With ooFileListDrag操作 : .pctList_DblClick() : End With
    End Sub
    Private Sub pctFileList_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles pctFileList.MouseDown
        With ooFileListDrag操作 : .pctList_MouseDown(e.Button, e.X, e.Y, mFileRects, mCurList) : End With
    End Sub
    Private Sub pctFileList_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles pctFileList.MouseMove
        If lbl削除モード.Visible Then Exit Sub
        With ooFileListDrag操作 : .pctList_MouseMove(e.Button, e.X, e.Y, pctFileList, pctDrag, mFileRects, mCurList) : End With
    End Sub
    ''' <summary>
    ''' The in-use index, clicked index and in-use name are saved first because the drag helper may
    ''' change them. In delete mode a click removes the clicked entry while more than one remains
    ''' and leaves delete mode at one. Otherwise a missing file is either reported (if in use),
    ''' removed, or the saved state is restored; a copy result refreshes the popup items, and a
    ''' selection runs execute.
    ''' </summary>
    Private Sub pctFileList_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles pctFileList.MouseUp
        Dim wMouseUpIDX As Integer
        Dim wIsCopy As Boolean
        Dim wIsSelected As Boolean
        Dim wWasSelected As Boolean
        Dim wUseIDX As Integer

        'ドロドロ  による入れ替え中の キャッシュ
        Dim bkupUse = m使用中リストIDX
        Dim bkupCur = mCurList
        Dim bkupFile = mファイル群の名前配列(m使用中リストIDX)

        wMouseUpIDX = 0
        With ooFileListDrag操作
            .pctList_MouseUp(wMouseUpIDX, e.Button, e.X, e.Y, pctFileList, pctDrag, mCurClickWaku, mFileRects, mCurList, mファイル群の名前配列, mBmp変更済み, m使用中リストIDX, mCurBoxWaku, wIsCopy, wIsSelected, False, wWasSelected, 0, 0, wUseIDX, lblFile, True)
        End With

        '削除モードでクリックされたものを 外す
        If lbl削除モード.Visible AndAlso (wMouseUpIDX > 0 And wMouseUpIDX <= UBound(mファイル群の名前配列)) Then
            '図柄未登録でない時
            If mファイル群の名前配列(wMouseUpIDX) <> "" Then
                If zz現在の登録枚数() > 1 Then : mn00選択画像を外す_Click(Nothing, Nothing) : End If
            End If
            If zz現在の登録枚数() = 1 Then : lbl削除モード_Click(Nothing, Nothing) : End If
            Exit Sub
        End If

        '選択されたファイルが存在するか 無いか？
        If mCurList > 0 And mCurList <= UBound(mファイル群の名前配列) Then
            Dim wFile As String = mファイル群の名前配列(mCurList) '現在選択されているファイル
            Dim wErrStr As String = ""
            If zzアプリ規定の内蔵画像ではなく_読み込めないあるいは存在しない画像ファイル(wFile, False, wErrStr) Then '選択されたファイルが存在しない
                If ContextMenuStrip1.Visible Then ContextMenuStrip1.Close()
                If m使用中リストIDX = mCurList Then
                    ⅩMsgBox_OK_注意("""" & wFile & """" & gggCR2 & "このファイルの画像は使用されていますが。" & gggCR2 & "ファイルそのものは、移動あるいは削除されています。" & gggCR2 & "画像リストファイルの再設定　を実行してください。") : Exit Sub
                Else
                    If ⅩMsgBox_Yes_TRUE_No_FALSE("このファイルは存在しません", """" & wFile & """" & gggCR2 & "このファイルは存在しません。" & gggCR2 & "あるいは、現在の状態では使用できないファイルです。" & gggCR2 & "画像リストでの、このファイルの登録を削除しますか？") Then
                        gggbol = zzリストの選択画像を外す() '存在しないファイル
                    Else
                        m使用中リストIDX = bkupUse
                        mCurList = bkupCur
                        gggstr = aa画像ファイル新規設定後のリスト選択表示処理(bkupFile)
                    End If
                    Exit Sub

                End If

            End If

        End If
        If wIsCopy Then
            mn000画像用ファイル_Click_COM(mn00pop複数ファイルを登録, mn00pop選択画像で実行, mn00pop選択画像を外す)
            Exit Sub
        End If
        If wIsSelected Then
            m使用中リストIDX = mCurList
            mn00選択画像で実行_Click(mn00選択画像で実行, New System.EventArgs)
            Exit Sub
        End If
    End Sub
#End Region

#Region "mnuPOP_の前 mn の分割していないポップアップメニュー"

    ''' <summary>
    ''' Enables items for the cell under the mouse, converted to picture-box coordinates, not for
    ''' mCurList.
    ''' </summary>
    Private Sub ContextMenuStrip1_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
        Select Case mDlgUserID
            Case 5540
                mn00pop複数ファイルを登録.Enabled = zz現在の登録枚数() < mListMax
            Case 5541
                mn00pop複数ファイルを登録.Enabled = zz現在の登録枚数() < mListMax And ppスイスイフラフラ_いずれも停止している
        End Select
        Dim scrP As Point = Control.MousePosition
        Dim locP = pctFileList.PointToClient(scrP)
        Dim wIDX As Integer = zzマウスポイントの_mFileRect_Index(locP.X, locP.Y)
        Dim wBool As Boolean = wIDX > 0 And wIDX <> m使用中リストIDX
        mn00pop選択画像で実行.Enabled = wBool
        Select Case mDlgUserID
            Case 5540
                mn00pop選択画像を外す.Enabled = wBool
            Case 5541
                mn00pop選択画像を外す.Enabled = wBool And ppスイスイフラフラ_いずれも停止している
        End Select
    End Sub

    ''' <summary>
    ''' For 5541 these popup handlers refuse while either mode is running, even if the item was
    ''' enabled earlier.
    ''' </summary>
    Private Sub mn00pop複数ファイルを登録_Click(sender As Object, e As EventArgs) Handles mn00pop複数ファイルを登録.Click
        If mDlgUserID = 5541 And ppスイスイフラフラ_いずれかあるいは両方_を実行中 Then Return
        mn00複数ファイルを登録_Click(Nothing, Nothing)
    End Sub
    Private Sub mn500popフォルダを開く_Click(sender As Object, e As EventArgs) Handles mn500popフォルダを開く.Click
        If mDlgUserID = 5541 And ppスイスイフラフラ_いずれかあるいは両方_を実行中 Then Return
        mn500フォルダを開く_Click(Nothing, Nothing)
    End Sub
    Private Sub mn00pop選択画像で実行_Click(sender As Object, e As EventArgs) Handles mn00pop選択画像で実行.Click
        mn00選択画像で実行_Click(Nothing, Nothing)
    End Sub
    Private Sub mn00pop選択画像を外す_Click(sender As Object, e As EventArgs) Handles mn00pop選択画像を外す.Click
        If mDlgUserID = 5541 And ppスイスイフラフラ_いずれかあるいは両方_を実行中 Then Return
        mn00選択画像を外す_Click(Nothing, Nothing)
    End Sub


#End Region

#Region "frmMain とのやり取り mn8"

    Private Sub mn8suiyula_Click(sender As Object, e As EventArgs) Handles mn8suiyula.Click
    End Sub
    ''' <summary>
    ''' These items only forward to the matching frmMain handlers.
    ''' </summary>
    Private Sub mn8スイスイとユラユラを実行_Click(sender As Object, e As EventArgs) Handles mn8スイスイとユラユラを実行.Click
        frmMain.mn8スイスイとユラユラを実行_Click(Nothing, Nothing)
    End Sub
    Private Sub mn8スイスイとユラユラすべて停止_Click(sender As Object, e As EventArgs) Handles mn8スイスイとユラユラすべて停止.Click
        frmMain.mn8スイスイとユラユラすべて停止_Click(Nothing, Nothing)
    End Sub
    Private Sub mn8スイスイ実行_Click(sender As Object, e As EventArgs) Handles mn8スイスイ実行.Click
        frmMain.mn8スイスイ実行_Click(Nothing, New System.EventArgs)
    End Sub
    Private Sub mn8スイスイ停止_Click(sender As Object, e As EventArgs) Handles mn8スイスイ停止.Click
        frmMain.mn8スイスイ停止_Click(Nothing, New System.EventArgs)
    End Sub
    Private Sub mn8ユラユラ実行_Click(sender As Object, e As EventArgs) Handles mn8ユラユラ実行.Click
        frmMain.mn8ユラユラ実行_Click(Nothing, New System.EventArgs)
    End Sub
    Private Sub mn8ユラユラ停止_Click(sender As Object, e As EventArgs) Handles mn8ユラユラ停止.Click
        frmMain.mn8ユラユラ停止_Click(Nothing, New System.EventArgs)
    End Sub
    Private Sub mn8スイスイとユラユラを表示_Click(sender As Object, e As EventArgs) Handles mn8スイスイとユラユラを表示.Click
        Select Case mDlgUserID
            Case 5540
            Case 5541 : gggstr = gAppEventMaker.MakeEventDlgスイスイとユラユラを表示消去(True)
        End Select

    End Sub
    Private Sub mn8スイスイ用カード型を設定_Click(sender As Object, e As EventArgs) Handles mn8スイスイ用カード型を設定.Click
        Select Case mDlgUserID
            Case 5540
            Case 5541
                frmMain.mn8スイスイ用カード型を設定_Click(Nothing, Nothing)
        End Select
    End Sub


    Private Sub mn8このアプリを終了_Click(sender As Object, e As EventArgs) Handles mn8このアプリを終了.Click
        If ⅩMsgBox_アプリ終了しますか("ウロウロ") Then frmMain.mn1gameこのアプリを終了_Click(Nothing, Nothing)
    End Sub

#End Region

#Region "画像リストの Setting Box"

    ''' <summary>
    ''' Exits with a notice when every file exists. Otherwise missing entries are removed and every
    ''' cell is redrawn with progress; cleared tail slots are drawn empty. The in-use index is
    ''' re-found by its old name, falling back to 1, and the selection is shown again.
    ''' </summary>
    Private Sub mn00画像リストファイルの再設定_Click(sender As Object, e As EventArgs) Handles mn00画像リストファイルの再設定.Click
        Dim wModified As Boolean = True
        If Not zz存在しないファイルが_mファイル群の名前配列内にあれば_TRUE_を返す() Then
            ⅩMsgBox_OK_情報("画像リストのファイル群は、すべて存在しています。" & gggCR2 & "画像リストの再設定は不要です。")
            Exit Sub
        End If
        Dim i As Integer
        Dim wFile As String
        Dim wOldID As Integer = m使用中リストIDX
        Dim wOldName As String = mファイル群の名前配列(m使用中リストIDX)
        If zz存在しないファイルを_mファイル群の名前配列から削除(False) Then
            gggbol = zzWNDバー_四frmDlgFileOpeningMsg_Op(1)
            For i = 1 To mListMax
                wFile = mファイル群の名前配列(i)
                Call zzリストの一セルに描画(pctFileList, wFile, i, mFileRects, mListItemWDHT, False)
                gggbol = zzWNDバー_四frmDlgFileOpeningMsg_Op(2)
            Next
            mBmp変更済み = mBmp変更済み Or wModified
            wOldID = Ⅹ文を配列から探す(mファイル群の名前配列, wOldName, True, 0)
            If wOldID > 0 Then
                m使用中リストIDX = wOldID
            Else
                m使用中リストIDX = 1
            End If
            mCurList = m使用中リストIDX
            aa画像ファイル新規設定後のリスト選択表示処理(mファイル群の名前配列(m使用中リストIDX))
            gggbol = zzWNDバー_四frmDlgFileOpeningMsg_Op(3)
            pctFileList.Refresh()
        End If
    End Sub

    ''' <summary>
    ''' The size dialog runs modally, and its handlers above have already written the new layout
    ''' into the members when it returns True. Missing files are removed, the grid is laid out again
    ''' without fitting the form, the form is fitted afterwards, every cell is redrawn and a valid
    ''' selection is restored. The bitmap is always marked changed.
    ''' </summary>
    Private Sub mn00画像リストのデザイン変更_Click(sender As Object, e As EventArgs) Handles mn00画像リストのデザイン変更.Click
        Dim pctFile_変更前 As Boolean = True '変更の可能性有り
        Dim wIDX_変更後リストされる対象を選択する As Integer
        mDlgSetSize = New 四frmDlgPctFilesListCHG
        Dim wIsDecided As Boolean = mDlgSetSize.aa_DlgShow(Me.Text)
        mDlgSetSize.Dispose()
        If wIsDecided Then '新しいサイズが決定されました

            wIDX_変更後リストされる対象を選択する = mCurList

            Me.Cursor = Cursors.WaitCursor
            zz存在しないファイルを_mファイル群の名前配列から削除(True)
            mCurBoxWaku.Visible = False : mCurClickWaku.Visible = False
            pctFileList.Visible = False : lblFile.Visible = False
            mOnAfterSizeDlg = True
            gggbol = zzサイズ設定とフォームリサイズ(False, False, True, 0, 0, 100, 8, 6)
            mOnAfterSizeDlg = False
            gggbol = ⅩFormSizeSetByControlSize(Me, pctFileList, 0, 0, True, False) 'ウインドウサイズオーバーは指定しない 画像リストのサイズを拡大した場合 必要 縮小時は処理しないで可

            pctFileList.Visible = True : lblFile.Visible = True
            gggbol = zzWNDバー_四frmDlgFileOpeningMsg_Op(1)
            pctFileList.BackColor = ⅩColor構造体_from_色値(pリストの配色背景)
            '次のシーケンスの為の準備

            Dim i As Integer
            Dim Max_I As Integer
            Dim wFile As String
            ' Bounded by both the rectangle array and the capacity, so no cell is drawn outside
            ' the new grid.
            Dim wCntMax As Integer = Math.Min(UBound(mFileRects), mListMax)
            Dim wFileArrCnt As Integer = UBound(mファイル群の名前配列)
            For i = 1 To wCntMax
                If i > wFileArrCnt Then
                    wFile = ""
                Else
                    wFile = mファイル群の名前配列(i)
                End If
                If wFile <> "" Then
                    Call zzリストの一セルに描画(pctFileList, wFile, i, mFileRects, mListItemWDHT, False)
                Else
                    Call zzリストの一セル枠を描画(pctFileList, mFileRects(i), i, -1, True)
                End If
                gggbol = zzWNDバー_四frmDlgFileOpeningMsg_Op(2)
            Next

            ' A previous selection past the new capacity falls back to slot 1.
            If wIDX_変更後リストされる対象を選択する > mListMax Then
                Max_I = 1
            Else
                Max_I = wIDX_変更後リストされる対象を選択する
            End If

            If mCurList > mListMax Then mCurList = 1
            If mCurList < 1 Then mCurList = 1
            With ooFileListDrag操作
                gggbol = .aaマウスイベントを発生させて現在のリストを設定(Max_I, pctFileList, pctDrag, mCurClickWaku, mFileRects, mCurList, mファイル群の名前配列, mBmp変更済み, m使用中リストIDX, mCurBoxWaku, lblFile)
            End With
            gggbol = zzWNDバー_四frmDlgFileOpeningMsg_Op(3)
            mCurBoxWaku.Visible = True : mCurClickWaku.Visible = True
            Me.Cursor = Cursors.Default
            Me.Refresh() '全体を再描画
            mBmp変更済み = mBmp変更済み Or pctFile_変更前
        End If
    End Sub


#End Region

#Region "画像ファイルの設定 mn00"
    ''' <summary>
    ''' While the delete label shows, the popup menu is detached; clicking the label hides it and
    ''' reattaches the menu.
    ''' </summary>
    Private Sub mn00画像リスト削除モードにする_Click(sender As Object, e As EventArgs) Handles mn00画像リスト削除モードにする.Click
        pctFileList.ContextMenuStrip = Nothing
        lbl削除モード.Visible = True
    End Sub
    Private Sub lbl削除モード_Click(sender As Object, e As EventArgs) Handles lbl削除モード.Click
        lbl削除モード.Visible = False
        pctFileList.ContextMenuStrip = Me.ContextMenuStrip1
    End Sub

    Private Sub mn500フォルダを開く_Click(sender As Object, e As EventArgs) Handles mn500フォルダを開く.Click

        Try
            ' Falls back to the application directory when the remembered folder no longer exists.
            If Not My.Computer.FileSystem.DirectoryExists(m画像ファイルフォルダ履歴) Then m画像ファイルフォルダ履歴 = My.Application.Info.DirectoryPath
            gggint = ⅩFileRunOrFolderShow(Me.Handle.ToInt32, 0, m画像ファイルフォルダ履歴, "", "", "")
        Catch
            MsgBox(ErrorToString())
        End Try

    End Sub
#End Region

#End Region

End Class
