''' <summary>
''' Pitapeta's main window: it hosts the game class ClsPitapeta (gmアプリ固有クラス), hands the mouse on
''' pctメイン to it, keeps the settings file, and holds the ring effect and the auto play.
''' </summary>
Partial Public Class frmMain

    ''' <summary>
    ''' The game object behind the window. It is created in New, so it exists before Load runs. Load
    ''' also publishes it as gmアプリ固有クラス before the setup and ini calls that follow.
    ''' </summary>
    Public ooピタペタ As ClsPitapeta
    ''' <summary>
    ''' New does not create this object. It is handed to GMCOMアプリMainForm初期化_Pack in Load, and its
    ''' two events are handled in the イベント region at the end of the class.
    ''' </summary>
    Private WithEvents イベントgAppEventMaker As 五clsEventMaker
    ''' <summary>
    ''' The ring effect draws on pctメイン, driven by timTimer. Its properties are stored in the same
    ''' ini lines as the game's, directly after them.
    ''' </summary>
    Private WithEvents m輪の発散描画 As 五clsRingShow
    ''' <summary>
    ''' Auto play, started only from the おまかせ menu item while a game runs.
    ''' </summary>
    Private ooAutoGameDo As 五clsAutoGameDo
    Public mMenuHight As Integer
    ''' <summary>
    ''' True from construction until Load has read the ini file. While it is set, Paint, SizeChanged
    ''' and the mouse do nothing.
    ''' </summary>
    Public mmLoading As Boolean = True
    ''' <summary>True while 五clsAutoGameDo drags a card; the user's mouse is ignored then.</summary>
    Public mAutoGameDoing As Boolean
    Friend cカード標準高_ズームサイズ倍数設定用 As Integer = 100
    ''' <summary>
    ''' Stays True until Load begins. This keeps Paint and SizeChanged, which can fire during
    ''' InitializeComponent, from touching the game before it is ready.
    ''' </summary>
    Private mNew実行中 As Boolean = True
    Private mIniReading As Boolean
    Private mサイズセット禁止 As Boolean

    Public Sub New()
        mNew実行中 = True
        InitializeComponent()
        ooピタペタ = New ClsPitapeta
        m輪の発散描画 = New 五clsRingShow
        ooAutoGameDo = New 五clsAutoGameDo
    End Sub

#Region "フォーム"
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        mNew実行中 = False
        ' If the shared setup fails, End stops the whole program at once, so no Closing handler
        ' runs and nothing is saved.
        If Not GMCOMアプリMainForm初期化_Pack(イベントgAppEventMaker, Me, mmLoading, 600, mMenuHight, MainMenu1, Nothing, Nothing, Nothing, pctメイン) Then
            End
        End If
        Try
            ' Assigned before the setup and ini steps below, so anything they reach through the
            ' global sees this same instance.
            gmアプリ固有クラス = ooピタペタ
            gggbol = ooピタペタ.aa初期設定オブジェ設定()
            ' A failed ini read also ends the program before the window is shown.
            If Not GMCOMアプリMainForm_AppIniFile操作(Me, mIniReading) Then
                End
            End If
            ' This runs only after the ini file has been read on the line above.
            gggstr = ooピタペタ.aaDlgFileゲーム用_aaウインドウ初期化作成_After_Ini_Read()
            ' Loading ends here. From now on Paint and SizeChanged work, and the mouse works once
            ' a game runs.
            mmLoading = False
            gggbol = ⅩForm_最小化状態なら_標準サイズに戻す(Me, mサイズセット禁止)
            gggbol = ooピタペタ.aa描画用_pctBoxs_セットImage(Me, "", False)
            gggbol = ⅩForms_Controls_ドラッグドロップを可能にする(Me, pctメイン, Nothing, Nothing, Nothing)
            gggbol = GMCOMアプリMainForm初期化_Pack_2222(MainMenu1, mnbbb最大化, pnlゲーム結果)
            イベントgAppEventMaker_ゲーム開始と停止(False, "")
            gggbol = ⅩForms_最大化_標準化_メニュー操作(0, Me, mnbbb最大化)
        Catch ex As Exception
            ' Any failure in the steps above is reported. It then sets gmアプリ終了する, which makes
            ' SizeChanged, the mouse and several menu handlers return early from then on.
            MsgBox(ErrorToString())
            gmアプリ終了する = True
        End Try
    End Sub

    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Nothing is cleared or saved when there is no game object or no ini file object.
        If ooピタペタ Is Nothing OrElse gggAppIniFile Is Nothing Then Exit Sub
        gggbol = ooピタペタ.aaゲームクリア(False)
        ' This one-element array is replaced inside the property routine. Command 17340 redims it
        ' to 1001 slots, the game and ring routines fill it, and it is then cut to the lines
        ' written.
        Dim iniData As String() = {""}
        gggbol = aaプロパティ初期化_INI読出し書込み(17340, iniData)
        ' Set before saving, so a size change during closing no longer stores a size or lays out
        ' cards.
        gmアプリ終了する = True
        ' Op 1 writes the form's place and size plus these lines, and then saves the file to disk.
        gggint = zzAppIniFileOp(1, iniData)
        gggbol = ooピタペタ.aaDlgFileゲーム用_aaウインドウ_Close()
    End Sub

    Private Sub frmMain_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles MyBase.FormClosed
        gggbol = ⅩⅩⅩAppOwnHDC_make_del_in_AppMain_Form_Load_FormClose_もしエラーなら_End_する(2)
    End Sub

    Private Sub frmMain_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles Me.Paint
        If mNew実行中 Or mmLoading Then Exit Sub
        gggbol = ooピタペタ.aafrmMain_Paint()
    End Sub

    ''' <summary>A new window size lays the cards out again (or only sizes the picture between games).</summary>
    Private Sub frmMain_SizeChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.SizeChanged
        ' Minimized windows are skipped, so a minimized size is never stored as the form's size.
        If mNew実行中 Or mmLoading Or gmアプリ終了する Then Exit Sub
        If WindowState = FormWindowState.Minimized Then Exit Sub
        ' Op 2 only records the new size in the ini object; the file is not saved here.
        gggint = zzAppIniFileOp(2, Nothing)
        ' During a game the cards are laid out again with mode 2, the window-resize mode.
        ' Otherwise only the picture is sized to the window.
        If ppゲーム実行中 Then
            gggbol = ooピタペタ.aaカードの配置と再描画(2, 0, False)
        Else
            gggbol = ooピタペタ.aa描画用_pctBoxs_セットImage(Me, "", False)
        End If
    End Sub

    Private Sub frmMain_DragOver(ByVal sender As Object, ByVal e As DragEventArgs) Handles Me.DragOver, pctメイン.DragOver
        Dim n() As String = {""}, f() As String = {""}, x As Integer, y As Integer
        ' DragOver passes mode 2 to the same helper that DragDrop calls with mode 3. The name and
        ' file arrays start with one element each.
        gggbol = ⅩOLEDragDropファイルイベント(2, sender, e, n, f, x, y)
    End Sub

    ''' <summary>Picture files dropped on the window go to the game's picture list; one of them is shown.</summary>
    Private Sub frmMain_DragDrop(ByVal sender As Object, ByVal e As DragEventArgs) Handles Me.DragDrop, pctメイン.DragDrop
        Dim n() As String = {""}, f() As String = {""}, x As Integer, y As Integer
        gggbol = ⅩOLEDragDropファイルイベント(3, sender, e, n, f, x, y)
        Ⅹ文配列をゼロベースから壱ベースにする(f)
        ' The flag is on only while the dropped files are added, and is turned off right after.
        gmFlag_On_OLEDropFile = True
        gggbol = ooピタペタ.DlgFileゲーム用.aaファイル画像一枚をリストに追加_on_DRAG_DROP_in_frmMain(f)
        gmFlag_On_OLEDropFile = False
    End Sub

    Private Sub pctメイン_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles pctメイン.MouseDown
        ' Down, move and up map to ops 1, 2 and 3, and all come from the user (rAuto False).
        gggbol = pctメイン_マウスイベント_COM(False, 1, e.Button, e.X, e.Y, 0)
    End Sub
    Private Sub pctメイン_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles pctメイン.MouseMove
        gggbol = pctメイン_マウスイベント_COM(False, 2, e.Button, e.X, e.Y, 0)
    End Sub
    Private Sub pctメイン_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles pctメイン.MouseUp
        gggbol = pctメイン_マウスイベント_COM(False, 3, e.Button, e.X, e.Y, 0)
    End Sub

    ''' <summary>
    ''' The mouse on pctメイン (op 1 down, 2 move, 3 up, at x, y of pctメイン), from the user or, with
    ''' rAuto, from the auto play; the user's mouse is ignored while the auto play drags.
    ''' </summary>
    Friend Function pctメイン_マウスイベント_COM(ByVal rAuto As Boolean, ByVal op As Integer, ByVal btn As Integer, ByVal x As Integer, ByVal y As Integer, ByVal rDelta As Integer) As Boolean
        ' Nothing reaches the game while closing, while loading, or when no game runs.
        If gmアプリ終了する Or mmLoading Or Not ppゲーム実行中 Then Return False
        ' Only one source is accepted at a time. While mAutoGameDoing is True, only calls with
        ' rAuto True pass; otherwise only the user's calls pass. Example: a user MouseDown (rAuto
        ' False) during auto play returns False here.
        If mAutoGameDoing <> rAuto Then Return False
        Return ooピタペタ.aaマウスイベント(op, btn, x, y)
    End Function

    Friend Function カードを任意に選択し_そのカードの行き先の_リージョン内の_x1y1_x2y2_を提供します(ByRef wIDX1 As Integer, ByRef wx1 As Integer, ByRef wy1 As Integer, ByRef wIDX2 As Integer, ByRef wx2 As Integer, ByRef wy2 As Integer) As Boolean
        ' The card index and the drag start and target points come back through the ByRef
        ' arguments, filled by the game object.
        Return ooピタペタ.カードを任意に選択し_そのカードの行き先の_リージョン内の_x1y1_x2y2_を提供します(wIDX1, wx1, wy1, wIDX2, wx2, wy2)
    End Function

    Private Sub timゲーム時間_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles timゲーム時間.Tick
        ' Each tick refreshes the count and time in mode 1, passing the start count and the
        ' remaining cards.
        gggbol = ゲームデーター表示(1, ooピタペタ.p現在のカード枚数, ooピタペタ.pカード枚数_現在の残り枚数())
    End Sub

    ''' <summary>Mode 0 start, 1 running, 2 end (shows the result panel), 3 reset: the count and time in the menu and the panel.</summary>
    Friend Function ゲームデーター表示(ByVal r開始_0_途中_1_終了_2_初期化_3 As Integer, ByVal mスタートカード枚数 As Integer, ByVal m現在の残りカード枚数 As Integer) As Boolean
        ' Mode 1 leaves the result panel alone. Mode 2 switches the panel with 1, while modes 0
        ' and 3 switch it with 2, the same value a click on the panel passes.
        If r開始_0_途中_1_終了_2_初期化_3 <> 1 Then
            gggbol = GMCOM_ゲーム結果パネル表示_切替(If(r開始_0_途中_1_終了_2_初期化_3 = 2, 1, 2))
        End If
        Return Ⅹゲーム枚数_経過時間_表示処理(r開始_0_途中_1_終了_2_初期化_3, timゲーム時間, mスタートカード枚数, m現在の残りカード枚数, mnttt時間枚数, lblMaisuu, lblTime)
    End Function

    Private Sub pnlゲーム結果_Click(ByVal sender As Object, ByVal e As EventArgs) Handles pnlゲーム結果.Click, lblHed.Click, lblTime.Click, lblMaisuu.Click
        gggbol = GMCOM_ゲーム結果パネル表示_切替(2)
    End Sub
#End Region

#Region "設定ファイル"
    ''' <summary>
    ''' A Friend entry point for other code, forwarding to the private routine below unchanged.
    ''' </summary>
    Friend Function aaAppIniFileOp(ByVal Load_0_QueryUnload_1_Resize_2_DoIniSave_3 As Long, ByRef rwIniDataStr As String()) As Boolean
        Return zzAppIniFileOp(Load_0_QueryUnload_1_Resize_2_DoIniSave_3, rwIniDataStr)
    End Function

    ''' <summary>0 load, 1 closing (and save), 2 resize: the form's place and size and the property lines.</summary>
    Private Function zzAppIniFileOp(ByVal Load_0_QueryUnload_1_Resize_2_DoIniSave_3 As Long, ByRef rwIniDataStr As String()) As Boolean
        If gggAppIniFile Is Nothing Then Return False
        ' Op 3 and any other value match no Case below and return False.
        Dim op As Integer = CInt(Load_0_QueryUnload_1_Resize_2_DoIniSave_3)
        Select Case op
            Case 0, 1
                ' Ops 0 and 1 use the same calls: the form's place and size under the form name
                ' plus "0012", and the string lines under the form name plus "5522".
                gggbol = gggAppIniFile.OpenSaveMain(op, Me.Name & "0012", Me, 32, Nothing, 0, Nothing, 0, Nothing, 0, Nothing, 0, Nothing, 0, Nothing, 0, Nothing, 0, Nothing, 0, Nothing, 0, Nothing, 0)
                gggint = gggAppIniFile.OpenSaveStrAry(op, Me.Name & "5522", Me, rwIniDataStr)
                ' Only op 1 writes the file to disk.
                If op = 1 Then gggint = gggAppIniFile.IniFileSaveDo()
                Return True
            Case 2
                Return gggAppIniFile.FormSizeDataSetOnReSize(Me)
        End Select
        Return False
    End Function

    ''' <summary>17300 defaults, 17330 reads the lines, 17340 writes them: the game's properties and the ring effect's.</summary>
    Friend Function aaプロパティ初期化_INI読出し書込み(ByRef プロパコマンド As Integer, ByRef ini配列() As String) As Boolean
        ' Idx is a cursor shared by both routines. The game fills lines from 0, and the ring
        ' effect continues where the game stopped. Swapping the two calls would shift every saved
        ' line.
        Dim Idx As Integer = 0
        If プロパコマンド = 17340 Then ReDim ini配列(1000)
        gggbol = ooピタペタ.aaプロパティ初期化_INI読出し書込みsub(プロパコマンド, ini配列, Idx)
        gggbol = m輪の発散描画.aaプロパティ初期化_INI読出し書込みsub(プロパコマンド, ini配列, Idx)
        ' The array is cut to indexes 0 through Idx. Example: if the routines leave Idx at 40, the
        ' array keeps 41 lines.
        If プロパコマンド = 17340 Then ReDim Preserve ini配列(Idx)
        Return True
    End Function

    ''' <summary>The menu items of a property, 1-based, for the properties that check them.</summary>
    Friend Function aaメニューオブジェ設定(ByRef プロパ As String, ByRef メヌ() As ToolStripMenuItem, ByRef 下 As Integer, ByRef 上 As Integer) As Boolean
        ' Index 0 is Nothing, so a menu item's number equals its array index. For both properties
        ' 下 is 1 and 上 is 5. An unknown property returns False and leaves メヌ unchanged.
        Select Case プロパ
            Case "p現在のカード枚数"
                メヌ = {Nothing, mn1gameカード枚数指定Do_1, mn1gameカード枚数指定Do_2, mn1gameカード枚数指定Do_3, mn1gameカード枚数指定Do_4, mn1gameカード枚数指定Do_5}
            Case "pゲーム用ファイルの切り替え時間間隔"
                メヌ = {Nothing, mn1gameゲーム画像の切り替え時間間隔Do_1, mn1gameゲーム画像の切り替え時間間隔Do_2, mn1gameゲーム画像の切り替え時間間隔Do_3, mn1gameゲーム画像の切り替え時間間隔Do_4, mn1gameゲーム画像の切り替え時間間隔Do_5}
            Case Else
                Return False
        End Select
        下 = 1 : 上 = UBound(メヌ)
        Return True
    End Function

    Friend Function aa_もしゲーム実行中ならば再描画(ByVal rNew1_WndReSize2_PropChange3 As Integer, ByVal rカードの変更だけ実行 As Integer, ByVal rグレーレベルの変更 As Boolean) As Boolean
        ' Outside a game nothing is redrawn, and False is returned.
        If Not ppゲーム実行中 Then Return False
        Return ooピタペタ.aaカードの配置と再描画(rNew1_WndReSize2_PropChange3, rカードの変更だけ実行, rグレーレベルの変更)
    End Function
#End Region

#Region "リング"
    Private Sub timTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles timTimer.Tick
        ' Each tick of timTimer advances the rings on pctメイン.
        gggbol = m輪の発散描画.timTimer_Tick(pctメイン, timTimer)
    End Sub
    Friend Function DoRingShowStart(ByVal x1 As Integer, ByVal y1 As Integer, ByVal ccc1 As Integer) As Boolean
        Return m輪の発散描画.DoRingShowStart(pctメイン, timTimer, 3, x1, y1, ccc1)
    End Function
    Friend Function リングショーズームサイズ倍数設定_By_カード高(ByVal カード標準高 As Integer, ByVal カード現在高 As Integer) As Single
        ' The zoom is the current card height over the standard height. Example: standard 100 and
        ' current 150 give 1.5. A standard height of 0 gives Infinity, or NaN when both are 0, and
        ' no exception.
        m輪の発散描画.pズームサイズ倍数 = CSng(カード現在高 / カード標準高)
        Return m輪の発散描画.pズームサイズ倍数
    End Function
    Friend Function RingDraw_Loop_Do_Stop() As Boolean
        Return m輪の発散描画.RingDraw_Loop_Do_Stop(timTimer)
    End Function
    Friend Function PctImgChanged_Del_BKUP_OldImage() As Boolean
        Return m輪の発散描画.PctImgChanged_Del_BKUP_OldImage()
    End Function
#End Region

#Region "メニュー"
    Private Sub mn1gameカード枚数指定Do_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mn1gameカード枚数指定Do_1.Click, mn1gameカード枚数指定Do_2.Click, mn1gameカード枚数指定Do_3.Click, mn1gameカード枚数指定Do_4.Click, mn1gameカード枚数指定Do_5.Click
        ' Nothing sits at index 0, so item 1 yields 1. A sender not in the list yields -1.
        mn1gameカード枚数指定Do_ClickCOM(Array.IndexOf({Nothing, mn1gameカード枚数指定Do_1, mn1gameカード枚数指定Do_2, mn1gameカード枚数指定Do_3, mn1gameカード枚数指定Do_4, mn1gameカード枚数指定Do_5}, sender))
    End Sub

    ''' <summary>Deals menu item Index (1-5: 20 to 200 cards); -1 deals the checked one again.</summary>
    Friend Sub mn1gameカード枚数指定Do_ClickCOM(ByVal Index As Integer)
        ' The card count cannot change during auto play or while closing.
        If gmアプリ終了する Or mAutoGameDoing Then Exit Sub
        ' The index is passed as text, using command 17350.
        gggstr = ooピタペタ.p現在のカード枚数_RW(17350, CStr(Index))
    End Sub

    Private Sub mn1gameカードの重なりを減らす_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mn1gameカードの重なりを減らす.Click
        ooピタペタ.mn1gameカードの重なりを減らす_Click()
    End Sub

    Private Sub mn1gameゲーム用ファイルを設定_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mn1gameゲーム用ファイルを設定.Click
        If gmアプリ終了する Then Exit Sub
        gggbol = ooピタペタ.aaファイル画像ゲーム用DlgShow(Me)
    End Sub

    Private Sub mn1gameゲーム画像の切り替え時間間隔Do_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mn1gameゲーム画像の切り替え時間間隔Do_1.Click, mn1gameゲーム画像の切り替え時間間隔Do_2.Click, mn1gameゲーム画像の切り替え時間間隔Do_3.Click, mn1gameゲーム画像の切り替え時間間隔Do_4.Click, mn1gameゲーム画像の切り替え時間間隔Do_5.Click
        ' Uses the same lookup as the card-count items, so item n passes n and an unknown sender
        ' passes -1.
        gggstr = ooピタペタ.aa_mn1gameゲーム画像の切り替え時間間隔Do_Click(Array.IndexOf({Nothing, mn1gameゲーム画像の切り替え時間間隔Do_1, mn1gameゲーム画像の切り替え時間間隔Do_2, mn1gameゲーム画像の切り替え時間間隔Do_3, mn1gameゲーム画像の切り替え時間間隔Do_4, mn1gameゲーム画像の切り替え時間間隔Do_5}, sender))
    End Sub

    Private Sub mn1gameゲーム画像を次の画像に切り替え_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mn1gameゲーム画像を次の画像に切り替え.Click
        gggbol = ooピタペタ.pゲーム用ファイルの切り替え_次の画像に_強制的に()
    End Sub

    Friend Sub mn1gameこのアプリを終了_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mn1gameこのアプリを終了.Click
        ' Close raises FormClosing, which clears the game and saves the ini file.
        Me.Close()
    End Sub

    Private Sub mn3optオプション設定Dlg表示_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mn3optオプション設定Dlg表示.Click
        ooピタペタ.mn3optオプション設定Dlg_Load_1_Disposed_2(1, Me)
    End Sub

    Private Sub mn3optカードサイズ設定Dlg表示_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mn3optカードサイズ設定Dlg表示.Click
        ooピタペタ.aaゲームカードサイズDlg_Load_1_Disposed_2(1, Me)
    End Sub

    Private Sub mn3optサウンド設定Dlg表示_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mn3optサウンド設定Dlg表示.Click
        ooピタペタ.mn3optサウンド設定Dlg_Load_1_Disposed_2(1, Me)
    End Sub

    ''' <summary>おまかせ: the program drags the top card onto its place.</summary>
    Private Sub mnvvvおまかせ_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnvvvおまかせ.Click
        If gmアプリ終了する Or mAutoGameDoing Or Not ppゲーム実行中 Then Exit Sub
        ' Starts only when a game runs and no auto play is already dragging. The drags go to
        ' pctメイン.
        gggbol = ooAutoGameDo.MouseEventsStartOn(pctメイン)
    End Sub

    Private Sub mnbbb最大化_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnbbb最大化.Click
        ' Mode 1 toggles the window size from the menu, where Load passes mode 0.
        gggbol = ⅩForms_最大化_標準化_メニュー操作(1, Me, mnbbb最大化)
    End Sub

    ''' <summary>The shared picture dialog calls these; Pitapeta has no スイスイ or ユラユラ.</summary>
    Friend Sub mn8スイスイとユラユラを実行_Click(sender As Object, e As EventArgs)
    End Sub
    Friend Sub mn8スイスイとユラユラすべて停止_Click(sender As Object, e As EventArgs)
    End Sub
    Friend Sub mn8スイスイ実行_Click(sender As Object, e As EventArgs)
    End Sub
    Friend Sub mn8スイスイ停止_Click(sender As Object, e As EventArgs)
    End Sub
    Friend Sub mn8ユラユラ実行_Click(sender As Object, e As EventArgs)
    End Sub
    Friend Sub mn8ユラユラ停止_Click(sender As Object, e As EventArgs)
    End Sub
    Friend Sub mn8スイスイ用カード型を設定_Click(sender As Object, e As EventArgs)
    End Sub
#End Region

#Region "イベント"
    ''' <summary>While a game runs, 次の画像に切り替え and おまかせ are open; a stopped game closes them.</summary>
    Private Sub イベントgAppEventMaker_ゲーム開始と停止(ByVal r開始True停止False As Boolean, ByRef wOptionRetStr As String) Handles イベントgAppEventMaker.ゲーム開始と停止
        ' Both items follow the running state: enabled on start and disabled on stop.
        mn1gameゲーム画像を次の画像に切り替え.Enabled = r開始True停止False
        mnvvvおまかせ.Enabled = r開始True停止False
    End Sub

    ''' <summary>A shown dialog closes its menu item; closing it opens the item again.</summary>
    Private Sub イベントgAppEventMaker_フォームの表示と消去(ByVal rフォーム名ID As Integer, ByVal r表示True消去False As Boolean) Handles イベントgAppEventMaker.フォームの表示と消去
        ' No menu state changes once closing has begun.
        If gmアプリ終了する Then Exit Sub
        ' Each of the four dialog IDs disables its own menu item while that dialog is shown, so it
        ' cannot be opened a second time. Other IDs are ignored.
        Select Case rフォーム名ID
            Case 5540 : mn1gameゲーム用ファイルを設定.Enabled = Not r表示True消去False
            Case 5531 : mn3optオプション設定Dlg表示.Enabled = Not r表示True消去False
            Case 5532 : mn3optカードサイズ設定Dlg表示.Enabled = Not r表示True消去False
            Case 5533 : mn3optサウンド設定Dlg表示.Enabled = Not r表示True消去False
        End Select
    End Sub
#End Region

End Class
