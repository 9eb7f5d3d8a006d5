' Routes the main form's drag-and-drop and mouse input to the game and スイスイ objects, and wraps the
' ring-show drawing object together with its settings dialog. Mouse events from the main picture
' and the two card pictures all funnel into one checker. That checker ignores the event while
' another mode runs and passes only released clicks on to the game logic. The timer tick and the
' dialog's request both run the ring show through m輪の発散描画メイン by op code. The ring object's
' start/stop event sets Flag輪の発散描画実行中, which the mouse checker reads so that clicks are ignored
' during a ring show.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form
    '------------------------------------------------------------------------------------------------------------ System.Windows.Forms.DragDrop EVENT
    Private Sub zzMe_or_pctBmp_or_pctメイン_DragDrop_COM(
    ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        ' The dropped names and images come back in these arrays. The image list is then turned
        ' into a 1-based array before it is handed to a file list.
        Dim vファイル名s_wk As String() = {""}
        Dim vファイル画像s_wk As String() = {""}
        Dim psImg枚数_ドロップされた画像枚数_呼び元で保持する As Integer
        Dim wCヌメロ As Integer
        ⅩOLEDragDropファイルイベント(3, sender, e, vファイル名s_wk, vファイル画像s_wk, psImg枚数_ドロップされた画像枚数_呼び元で保持する, wCヌメロ)
        Ⅹ文配列をゼロベースから壱ベースにする(vファイル画像s_wk)
        ' The flag is raised only around the add call, so code reached from that call can tell the
        ' file came from a drop.
        gmFlag_On_OLEDropFile = True
        ' A drop on the form itself adds to the スイスイ file list; a drop on any other control goes
        ' to the game file list.
        If sender.Equals(Me) Then
            gggbol = ooスイスイ.DlgFileスイスイ用.aaファイル画像一枚をリストに追加_on_DRAG_DROP_in_frmMain(vファイル画像s_wk)
        Else
            gggbol = AppBas.gmアプリ固有クラス.DlgFileゲーム用.aaファイル画像一枚をリストに追加_on_DRAG_DROP_in_frmMain(vファイル画像s_wk)
        End If
        gmFlag_On_OLEDropFile = False
    End Sub
    Private Sub pctメイン_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pctメイン.MouseDown
        gggbol = pctメイン_pctCard00_01_Mouse_Down_Up_COM(1300, e.Button, e.X, e.Y, 0, 0, 0)
    End Sub
    Private Sub pctメイン_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pctメイン.MouseUp
        gggbol = pctメイン_pctCard00_01_Mouse_Down_Up_COM(1320, e.Button, e.X, e.Y, 0, 0, 0)
    End Sub
    Private Sub pctCard00_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pctCard00.MouseDown
        ' Card pictures add 123 or 124 to the button code to mark which card was hit. They also
        ' shift the point by the card's position so the checker sees main-picture coordinates: a
        ' click at (10, 5) on a card at Left 200, Top 100 becomes (210, 105).
        gggbol = pctメイン_pctCard00_01_Mouse_Down_Up_COM(1300, e.Button, e.X, e.Y, 123, pctCard00.Left, pctCard00.Top)
    End Sub
    Private Sub pctCard00_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pctCard00.MouseUp
        gggbol = pctメイン_pctCard00_01_Mouse_Down_Up_COM(1320, e.Button, e.X, e.Y, 123, pctCard00.Left, pctCard00.Top)
    End Sub
    Private Sub pctCard01_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pctCard01.MouseDown
        gggbol = pctメイン_pctCard00_01_Mouse_Down_Up_COM(1300, e.Button, e.X, e.Y, 124, pctCard01.Left, pctCard01.Top)
    End Sub
    Private Sub pctCard01_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pctCard01.MouseUp
        gggbol = pctメイン_pctCard00_01_Mouse_Down_Up_COM(1320, e.Button, e.X, e.Y, 124, pctCard01.Left, pctCard01.Top)
    End Sub
    ''' <summary>
    ''' op is 1300 for a press and 1320 for a release.
    ''' </summary>
    Private Function pctメイン_pctCard00_01_Mouse_Down_Up_COM(ByVal op As Integer, ByVal btn As Integer, ByVal x As Integer, ByVal y As Integer, ByVal Addbtn As Integer, ByVal Addx As Integer, ByVal Addy As Integer) As Boolean
        ' The click is ignored during a running ring show, shutdown, card show or スイスイ/フラフラ, or
        ' while an earlier mouse event is still being handled. It is also ignored when no game is
        ' running.
        If Flag輪の発散描画実行中 Then Return False
        If gmアプリ終了する Then Return False
        If ppゲーム実行中 = False Then Return False
        If gmゲーム実行中_in_MouseEvent Then Return False
        If gmゲーム実行中_in_MouseUp_処理中 Then Return False
        If ppスイスイフラフラ_いずれかあるいは両方_を実行中 Then Return False
        If ppカードショー実行中 Then Return False
        Dim prt As Integer = 3
        Dim br1 As Boolean = False
        Dim br2 As Boolean = False
        Dim zzフォームマウスイベント処理 As Boolean
        Dim btn2 As Integer = btn + Addbtn
        Dim x2 As Integer = x + Addx
        Dim y2 As Integer = y + Addy
        zzフォームマウスイベント処理 = Ⅹマウスイベント検査2022(op, btn2, x2, y2, prt, prt, prt, prt, br1)
        ' Only a release that passes Ⅹマウスイベント検査2022 reaches the game's click handling, which gets
        ' both card pictures.
        If zzフォームマウスイベント処理 And op = 1320 Then
            zzフォームマウスイベント処理 = AppBas.gmアプリ固有クラス.aaフォームマウスイベント処理(x2, y2, pctCard00, pctCard01, br2)
        End If
        Return zzフォームマウスイベント処理
    End Function
    Private Sub pnlゲーム結果_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pnlゲーム結果.Click, lblHed.Click, lblTime.Click, lblMaisuu.Click
        gggbol = GMCOM_ゲーム結果パネル表示_切替(2)
    End Sub
    Private Sub pnlゲーム結果_VisibleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pnlゲーム結果.VisibleChanged
        ' A hide during form construction is ignored. Otherwise hiding the result panel sets a
        ' flag for other code, and showing it sets nothing.
        If mNew実行中 Then Exit Sub
        If pnlゲーム結果.Visible Then Exit Sub
        gmゲーム結果パネル表示が消去された = True
    End Sub
    Private Sub mn3optリングショー設定Dlg表示_Click(
        ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mn3optリングショー設定Dlg表示.Click
        If gmアプリ終了する Then Exit Sub
        gggbol = リングショー設定Dlg表示()
    End Sub
    '------------------------------------------------------------------------------------------------------------ Methed
    Friend Function PctImgChanged_Del_BKUP_OldImage() As Boolean
        ' Both wrappers report True during shutdown and False when the ring object hasn't been
        ' created.
        If gmアプリ終了する Then Return True
        If m輪の発散描画 Is Nothing Then Return False
        Return m輪の発散描画.PctImgChanged_Del_BKUP_OldImage()
    End Function
    Friend Function RingDraw_Loop_Do_Stop() As Boolean
        If gmアプリ終了する Then Return True Else If m輪の発散描画 Is Nothing Then Return False
        Return m輪の発散描画.RingDraw_Loop_Do_Stop(timTimer)
    End Function
    Private WithEvents m輪の発散描画 As 五clsRingShow
    Private WithEvents m輪の発散描画ダイアログ As 四frmDlgRingShow
    Private Sub m輪の発散描画ダイアログ_Onリングショーを一回実行してください_X_Y_の位置に(ByVal XinPct As Integer, ByVal YinPct As Integer) Handles m輪の発散描画ダイアログ.Onリングショーを一回実行してください_X_Y_の位置に
        ' Runs the ring show once on pctメイン at the dialog's point, with colour mode 1 and the
        ' colour box in use.
        gggbol = m輪の発散描画メイン(100, pctメイン, timTimer, 1, True, XinPct, YinPct)
    End Sub
    Private Sub m輪の発散描画_Onリングの色ModeChanged(ByVal r指定の色使用 As Boolean) Handles m輪の発散描画.Onリングの色ModeChanged
    End Sub
    Friend Function リングショー設定Dlg表示() As Boolean
        If gmアプリ終了する Then Return False
        gggbol = m輪の発散描画メイン(8, , , 1, False, -1, -1)
    End Function
    Private Sub timTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timTimer.Tick
        ' Each tick of timTimer advances the ring animation through op 30.
        gggbol = m輪の発散描画メイン(30, pctメイン, timTimer, 1, True, -1, -1)
    End Sub
    Friend Function リングショーズームサイズ倍数設定_By_カード高(ByVal カード標準高 As Integer,
                                              ByVal カード現在高 As Integer) As Single
        If m輪の発散描画 Is Nothing Then Return 1.0F
        ' The zoom factor is the card's current height over its standard height, so 180 over 120
        ' gives 1.5. With no ring object, 1.0 is returned and nothing is set.
        m輪の発散描画.pズームサイズ倍数 = CType(カード現在高 / カード標準高, Single)
        Return m輪の発散描画.pズームサイズ倍数
    End Function
    ''' <summary>
    ''' The defaults of -10000 for the second and third points and -1 for their colours are the same
    ''' values that m輪の発散描画メイン passes when it starts a single ring.
    ''' </summary>
    Friend Function DoRingShowStart(ByVal pct As PictureBox, ByVal ColorMode_1_2_3 As Integer,
                                    ByVal tim As Timer, ByVal x1 As Integer, ByVal y1 As Integer,
                                    Optional ByVal ccc1 As Integer = -1,
                                    Optional ByVal x2 As Integer = -10000, Optional ByVal y2 As Integer = -10000, Optional ByVal ccc2 As Integer = -1,
                                    Optional ByVal x3 As Integer = -10000, Optional ByVal y3 As Integer = -10000, Optional ByVal ccc3 As Integer = -1) As Boolean
        Return m輪の発散描画.DoRingShowStart(pct, tim, ColorMode_1_2_3, x1, y1, ccc1, x2, y2, ccc2, x3, y3, ccc3)
    End Function
    Friend Function m輪の発散描画リングショーを一回実行_X_Y_の位置に(ByVal XinPct As Integer, ByVal YinPct As Integer) As Boolean
        If m輪の発散描画 Is Nothing Then Return False
        ' Does nothing unless the ring object exists and its pリングショーをする is set. When both hold, it
        ' takes the same path as the dialog's request.
        If Not m輪の発散描画.pリングショーをする Then Return False
        m輪の発散描画ダイアログ_Onリングショーを一回実行してください_X_Y_の位置に(XinPct, YinPct)
        Return True
    End Function
    Friend Property Flag輪の発散描画実行中() As Boolean
        Get
            Return m輪の発散描画実行中
        End Get
        Set(ByVal value As Boolean)
            m輪の発散描画実行中 = value
        End Set
    End Property
    ''' <summary>
    ''' Dispatches ring-show work by op: 0 creates the ring object, 30 forwards a timer tick, 100
    ''' starts one ring, 3 and 4 go to the app INI file, and 8 opens the settings dialog. Ops 1, 5,
    ''' 6 and 7 do nothing, and ops other than 0 and 8 have no effect while the ring object is
    ''' Nothing.
    ''' </summary>
    Private Function m輪の発散描画メイン(ByVal op As Integer,
            Optional ByVal pct As PictureBox = Nothing,
            Optional ByVal tim As Timer = Nothing,
            Optional ByVal 五clsRingShow_ColorMode As Integer = 1,
            Optional ByVal UseColorbox As Boolean = True,
            Optional ByVal x1 As Integer = -1, Optional ByVal y1 As Integer = -1) As Boolean
        Dim Dummy1() As String = {""}
        Select Case op
            Case 0
                If m輪の発散描画 Is Nothing Then m輪の発散描画 = New 五clsRingShow
            Case 30
                If m輪の発散描画 IsNot Nothing Then gggbol = m輪の発散描画.timTimer_Tick(pct, tim)
            Case 100
                ' A negative coordinate means the centre of the picture, so a 640 by 480 client
                ' area gives (320, 240) by integer division.
                If x1 < 0 Then x1 = pct.ClientRectangle.Width \ 2
                If y1 < 0 Then y1 = pct.ClientRectangle.Height \ 2
                If m輪の発散描画 IsNot Nothing Then gggbol = m輪の発散描画.DoRingShowStart(pct, tim, 五clsRingShow_ColorMode, x1, y1, -1, -10000, -10000, -1, -10000, -10000, -1)
            Case 1, 5, 6, 7
            Case 2
                If m輪の発散描画 Is Nothing Then Return False
                If UBound(Dummy1) <= 1 Then Return False
                Dim IdxDataプロパティ設定用 As Integer = 0
                gggbol = m輪の発散描画.aaプロパティ初期化_INI読出し書込みsub(17330, Dummy1, IdxDataプロパティ設定用)
            Case 3
                If m輪の発散描画 Is Nothing Then Return False
                ReDim Dummy1(0) : Dummy1(0) = "" : gggint = zzAppIniFileOp(2, Dummy1)
            Case 4
                If m輪の発散描画 Is Nothing Then Return False
                ' Ring settings are written into a 101-slot buffer. The buffer is then cut to the
                ' index the ring object returns and handed to zzAppIniFileOp with 1.
                ReDim Dummy1(100) : Dummy1(0) = ""
                Dim PropertyCtrl_IdxDataプロパティGET用 As Integer = 0
                gggbol = m輪の発散描画.aaプロパティ初期化_INI読出し書込みsub(17340, Dummy1, PropertyCtrl_IdxDataプロパティGET用)
                ReDim Preserve Dummy1(PropertyCtrl_IdxDataプロパティGET用) : gggint = zzAppIniFileOp(1, Dummy1)
            Case 8
                ' The dialog is made once and reused, and each showing hands it this form, the
                ' ring object and the colour-box choice again.
                If m輪の発散描画ダイアログ Is Nothing Then
                    m輪の発散描画ダイアログ = New 四frmDlgRingShow
                End If
                m輪の発散描画ダイアログ.SetObj_ObjRingShow(Me, m輪の発散描画, UseColorbox)
                m輪の発散描画ダイアログ.Visible = True
        End Select
    End Function
    Private Sub m輪の発散描画_On輪の発散描画_開始と停止(ByVal 開始_true_停止_false As Boolean) Handles m輪の発散描画.On輪の発散描画_開始と停止
        Flag輪の発散描画実行中 = 開始_true_停止_false
    End Sub
    '##############################################################################################################################################################################
End Class
