' Sets up and tears down the main game window. The constructor resets form state before building
' controls. Load then links the shared game module to this form, creates the card show and
' app-specific objects, reads the INI file and forces one resize pass. Closing hands settings to
' zzAppIniFileOp in mode 1, unless a card show or スイスイ loop is running, in which case it raises
' the quit flag and cancels. SizeChanged and Resize hide the picture box, then redraw at once or
' leave it to a timer, depending on which loops are running.
Partial Public Class frmMain

    Inherits System.Windows.Forms.Form

    Public WithEvents ooユラユラ As 五clsユラユラ
    Private WithEvents イベントgAppEventMaker As 五clsEventMaker


    ''' <summary>
    ''' mNew実行中 stays True from here until frmMain_Load clears it; helper objects and flags are
    ''' assigned before InitializeComponent builds the controls.
    ''' </summary>
    Public Sub New()
        mNew実行中 = True
        ooかなカナ = New ClsTelveLia()
        ooスイスイ = New 五clsスイスイ()
        ooユラユラ = New 五clsユラユラ()
        ooユーザカード作成 = Nothing
        TimEventOnStr = ""
        mIniReading = False
        mCallFromFormLoad = False
        mCall_In_frmMain_ResizeEnd = False
        mOldWndState = System.Windows.Forms.FormWindowState.Normal
        mVSpctCard00 = False
        mVSpctCard01 = False
        mDefカードイメージ = Nothing
        cカード標準高_ズームサイズ倍数設定用 = 100
        m輪の発散描画 = Nothing
        m輪の発散描画ダイアログ = Nothing
        m輪の発散描画実行中 = False
        InitializeComponent()
    End Sub


    ''' <summary>
    ''' Friend entry point so other code can reach the private INI routine with the same mode
    ''' numbers.
    ''' </summary>
    Friend Function aaAppIniFileOp(ByVal Load_0_QueryUnload_1_Resize_2_DoIniSave_3 As Long, ByRef rwIniDataStr As String()) As Boolean
        Return zzAppIniFileOp(Load_0_QueryUnload_1_Resize_2_DoIniSave_3, rwIniDataStr)
    End Function
    ''' <summary>
    ''' Returns False when no INI object exists, or after showing the error text if a call throws.
    ''' Mode 3 matches no Case, so rVal_Bool keeps its initial False and nothing is saved.
    ''' </summary>
    Private Function zzAppIniFileOp(ByVal Load_0_QueryUnload_1_Resize_2_DoIniSave_3 As Long, ByRef rwIniDataStr As String()) As Boolean

        If 五basゲーム専用共有.gggAppIniFile Is Nothing Then Return False

        Try

            Dim rVal_Bool As Object = False

            Select Case Load_0_QueryUnload_1_Resize_2_DoIniSave_3
            Case 0, 1
                ' Modes 0 and 1 pass the mode through: first the form entry under the key Me.Name
                ' & "0012", then the string array under Me.Name & "5522".
                rVal_Bool = 五basゲーム専用共有.gggAppIniFile.OpenSaveMain( _
                    Load_0_QueryUnload_1_Resize_2_DoIniSave_3, _
                    Me.Name & "0012", Me, 32, _
                    Nothing, 0, Nothing, 0, Nothing, 0, Nothing, 0, Nothing, 0, _
                    Nothing, 0, Nothing, 0, Nothing, 0, Nothing, 0, Nothing, 0)

                五basCOMgame.gggint = 五basゲーム専用共有.gggAppIniFile.OpenSaveStrAry( _
                    Load_0_QueryUnload_1_Resize_2_DoIniSave_3, Me.Name & "5522", Me, rwIniDataStr)

            Case 2
                rVal_Bool = 五basゲーム専用共有.gggAppIniFile.FormSizeDataSetOnReSize(Me)

            End Select


            ' Only mode 1 writes the file, after both entries above have been handed over.
            If Load_0_QueryUnload_1_Resize_2_DoIniSave_3 = 1 Then
                五basCOMgame.gggint = 五basゲーム専用共有.gggAppIniFile.IniFileSaveDo()
            End If

            Return rVal_Bool

        Catch

            MsgBox(ErrorToString())

        End Try

        Return False

    End Function

    ''' <summary>
    ''' Dialog IDs 5563 and 5564 send the disposed notice (argument 2) to the かなカナ object or the
    ''' card show; any other ID is ignored.
    ''' </summary>
    Friend Sub frmDlgUseCardSelect_User_s_DisPose(ByVal rMe_gmDlgID As Integer)

        If rMe_gmDlgID = 5563 Then
            ooかなカナ.aaかなカナゲーム用カード型設定Dlg_Load_1_Disposed_2(2, Nothing)
        ElseIf rMe_gmDlgID = 5564 Then
            gooClsCardShow.aaカードショー用カード型設定Dlg_Load_1_Disposed_2(2, Nothing)
        End If

    End Sub

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        mNew実行中 = False

        ' If the shared init pack fails, End stops the process before any object below is created.
        If Not 五basゲーム専用共有.GMCOMアプリMainForm初期化_Pack(イベントgAppEventMaker, Me, mmLoading, 600, mMenuHight, MainMenu1, Nothing, Nothing, Nothing, pctメイン) Then
            End
        End If

        Try

            五basCOMgame.gggbol = m輪の発散描画メイン(0, Nothing, Nothing, 1, True, -1, -1)

            ' The card show and app-specific objects must exist before their setup calls and
            ' before the INI step that follows.
            AppBas.gooClsCardShow = New ClsCardShow()
            AppBas.gmアプリ固有クラス = ooかなカナ
            五basゲーム専用共有.gmスイスイ共用クラス = ooスイスイ

            五basCOMgame.gggbol = AppBas.gmアプリ固有クラス.aa初期設定オブジェ設定()
            五basCOMgame.gggbol = ooスイスイ.aa初期設定()

            ' The window setup calls that come next run only after the INI read succeeds; a failed
            ' read ends the process.
            If Not 五basゲーム専用共有.GMCOMアプリMainForm_AppIniFile操作(Me, mIniReading) Then
                End
            End If

            五basCOMgame.gggstr = AppBas.gmアプリ固有クラス.aaDlgFileカード用_aaウインドウ初期化作成_After_Ini_Read()
            五basCOMgame.gggstr = AppBas.gmアプリ固有クラス.aaDlgFileゲーム用_aaウインドウ初期化作成_After_Ini_Read()
            五basCOMgame.gggstr = ooスイスイ.aaDlgFileスイスイ用_aaウインドウ初期化作成_After_Ini_Read()

            mmLoading = False

            五basCOMgame.gggbol = 五basCOMgame.ⅩForm_最小化状態なら_標準サイズに戻す(Me, mサイズセット禁止)

            ' The flag brackets a direct ResizeEnd call so it can tell this first layout came from
            ' Load.
            mCallFromFormLoad = True
            frmMain_ResizeEnd(Nothing, Nothing)
            mCallFromFormLoad = False

            ' Loads the cursor from a resource named "hand.CUR" found relative to this form's
            ' type.
            pctメイン.Cursor = New System.Windows.Forms.Cursor(Me.GetType(), "hand.CUR")

            五basCOMgame.gggbol = 五basCOMgame.ⅩForms_Controls_ドラッグドロップを可能にする(Me, pctメイン, Nothing, Nothing, Nothing)

            AppBas.gmアプリ固有クラス.aaゲームクリア(False)

            五basCOMgame.gggbol = 五basゲーム専用共有.GMCOMアプリMainForm初期化_Pack_2222(MainMenu1, mnbbb最大化, pnlゲーム結果)

            イベントgAppEventMaker_スイスイとユラユラ開始と停止()
            イベントgAppEventMaker_スイスイユラユラ画像表示ONOFF(ooスイスイ.pスイスイ背景画像を表示)

            五basCOMgame.gggbol = 五basCOMgame.ⅩForms_最大化_標準化_メニュー操作(0, Me, mnbbb最大化)

        Catch ex As Exception

            ' An exception raises the quit flag instead of ending at once.
            MsgBox(ErrorToString())
            五basゲーム専用共有.gmアプリ終了する = True

        End Try

    End Sub

    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        五basCOMgame.qqqqq("▼ frmMain_FormClosing ▼▼▼▼▼▼▼▼▼▼")
        ' Asked from inside a running card show or スイスイ loop: the loop ends first and closes the window after it.
        If (ppカードショー実行中 Or ppスイスイフラフラ_いずれかあるいは両方_を実行中) And Not gmアプリ終了する Then gmアプリ終了する = True : e.Cancel = True : Exit Sub

        ' Keeps the incoming Cancel value and restores it at the end, so the cleanup below does
        ' not change whether the close goes ahead.
        Dim cancel As Boolean = e.Cancel

        Me.Cursor = System.Windows.Forms.Cursors.Default

        AppBas.gmアプリ固有クラス.aaゲームクリア(False)

        ' A one-element array holding an empty string goes to the property routine with 17340. The
        ' same array is then passed to mode 1, which saves and flushes the file.
        Dim iniData As String() = {""}
        aaプロパティ初期化_INI読出し書込み(17340, iniData)

        五basゲーム専用共有.gmアプリ終了する = True

        五basCOMgame.gggint = zzAppIniFileOp(1, iniData)

        e.Cancel = cancel

    End Sub

    Private Sub frmMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        ' The default card image is disposed once and cleared, so a second FormClosed would not
        ' dispose it again.
        If mDefカードイメージ IsNot Nothing Then
            mDefカードイメージ.Dispose()
        End If
        mDefカードイメージ = Nothing

        五basCOMgame.gggbol = 五basCOMgame.ⅩⅩⅩAppOwnHDC_make_del_in_AppMain_Form_Load_FormClose_もしエラーなら_End_する(2)

    End Sub

    Private Sub frmMain_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        五basCOMgame.qqqqq("● frmMain_Disposed ●●●●●●●●●●●●●●●●●●")
    End Sub

    Private Sub frmMain_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged

        ' Static, so the value lasts across calls; it starts at the enum default, Normal.
        Static oldWindowState As System.Windows.Forms.FormWindowState

        ' Skips changes raised while ResizeEnd is running, and reacts only when the window state
        ' changes (for example Normal to Maximized), not on plain resizing.
        If Not mCall_In_frmMain_ResizeEnd AndAlso WindowState <> oldWindowState Then

            oldWindowState = WindowState

            If WindowState <> System.Windows.Forms.FormWindowState.Minimized Then

                ' While a スイスイ or ユラユラ loop runs, layout is redone at once. A card show only hides
                ' the picture. When idle, the picture is hidden and TimEventOn is started, tagged
                ' with this handler's name.
                If 五basゲーム専用共有.ppスイスイフラフラ_いずれかあるいは両方_を実行中 Then
                    frmMain_ResizeEnd(Nothing, Nothing)
                ElseIf 五basゲーム専用共有.ppカードショー_or_カードショーテスト_を実行中 Then
                    pctメイン.Visible = False
                Else
                    pctメイン.Visible = False
                    TimEventOnStr = "frmMain_SizeChanged"
                    TimEventOn.Enabled = True
                End If

            End If

        End If

    End Sub

    Private Sub frmMain_ResizeBegin(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ResizeBegin
    End Sub

    Private Sub frmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        ' During a drag resize with both loops stopped, the picture stays hidden until the resize
        ' finishes.
        If Not mCall_In_frmMain_ResizeEnd AndAlso 五basゲーム専用共有.ppスイスイフラフラ_いずれも停止している Then
            pctメイン.Visible = False
        End If

    End Sub

End Class
