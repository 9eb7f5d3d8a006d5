' A modeless dialog lets the user choose which of seven basic modes, in slots 2 to 8, are mixed
' into the main form's mix-mode string. Load caches the seven checkboxes in an array, sets them
' from that string, restores or applies a default size and position, and reports the form as shown
' through the shared event maker. Closing reports it hidden, releases the array and saves size and
' position. Apply passes a 0/1 array to the main form, and the mode-changed event re-syncs the
' boxes whenever it is raised.
Option Explicit On

Imports Urouro.五basCOMgame
Imports Urouro.五basゲーム専用共有
Friend Class frmDlgModeSet
    Private mMe_gmDlgID As Integer = 0

#Region "フォームの一般処理-Dlg"
    ''' <summary>
    ''' Starts True and is cleared only in Load, so handlers fired earlier exit at once.
    ''' </summary>
    Private mNew実行中 As Boolean = True
    ''' <summary>
    ''' Suppresses checkbox click handling while Load sets the boxes from the mode string.
    ''' </summary>
    Private mLoading As Boolean
    ''' <summary>
    ''' Returns False when no ini object exists, so Load's comparison with 0 also falls back to
    ''' default placement.
    ''' </summary>
    Private Function zzAppIniFileOp(ByVal Load_0_QueryUnload_1_Resize_2_DoIniSave_3 As Long) As Boolean
        If gggAppIniFile Is Nothing Then Return False
        Return gggAppIniFile.aaAppIniFileOp_フォームサイズと位置だけ_共通処理(CInt(Load_0_QueryUnload_1_Resize_2_DoIniSave_3), Me, "-" & Me.Text)
    End Function
    Friend Function Public_DlgID_Set(ByVal rPublicID As Integer) As Integer
        mMe_gmDlgID = rPublicID
        Return mMe_gmDlgID
    End Function
    Private Sub frmDlgModeSet_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        mNew実行中 = False
        mLoading = True
        Try
            イベントgAppEventMaker = gAppEventMaker
            With frmMain
                Me.Owner = frmMain
                Me.Icon = .Icon
            End With
            ' Must run before the next line, because zCheckBoxsSet_EnabledSet returns early while
            ' slot 2 is empty.
            gggbol = zzSetObj(1)
            gggbol = zCheckBoxsSet_EnabledSet(frmMain.p基本モードのミックスモード)
            If zzAppIniFileOp(0) = 0 Then
                gggint = ⅩFormMove(1220, Me, False, 0, 0, 0, 0, 0, False, Nothing)
            End If
            mLoading = False
            gggbol = イベントgAppEventMaker.MakeEventフォームの表示消去(mMe_gmDlgID, True)
            Me.Show()
        Catch ex As Exception
            ⅩMsgBox_OK_情報("frmDlgModeSet_Load()" & gggCR2 & ex.ToString)
        End Try
        ' Repeated here so the flag is also cleared when Load fails partway.
        mLoading = False
    End Sub

    Private Sub frmDlgModeSet_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        gggbol = イベントgAppEventMaker.MakeEventフォームの表示消去(mMe_gmDlgID, False)
        ' After this, the mode-changed handler and zCheckBoxsSet_EnabledSet return early because
        ' slot 2 is Nothing.
        gggbol = zzSetObj(2)
        gggint = zzAppIniFileOp(2)
        gggint = zzAppIniFileOp(1)
    End Sub
    Private Sub frmDlgModeSet_Disposed(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Disposed
        qqqqq("frmDlgModeSet_Disposed")
        イベントgAppEventMaker = Nothing
        ' Argument 2 tells the main form this dialog has been disposed.
        frmMain.aaスイスイカード型設定Dlg_Load_1_Disposed_2(2, Nothing)
    End Sub
#End Region

#Region "基本-Dlg ==================================================================="
    ''' <summary>
    ''' Slots 0 and 1 stay empty; slots 2 to 8 match character positions 2 to 8 of the mode string.
    ''' </summary>
    Private mChk基本(8) As CheckBox
    Private Sub btnすべて選択_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnすべて選択.Click
        If mNew実行中 Then Exit Sub
        For Ⅰ As Integer = 2 To 8
            mChk基本(Ⅰ).Checked = True
        Next
        zzEnabledSet基本()
    End Sub
    Private Sub btn適用_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn適用.Click
        If mNew実行中 Then Exit Sub
        ' The first two entries are always 0 because this dialog has no boxes for them.
        Dim lModeAry(8) As Integer
        lModeAry(0) = 0
        lModeAry(1) = 0
        For Ⅰ As Integer = 2 To 8
            lModeAry(Ⅰ) = CInt(IIf(mChk基本(Ⅰ).Checked, 1, 0))
        Next
        With frmMain
            .p基本モードのQuestOrder_設定(lModeAry)
            gggstr = .p基本モードのミックスモード変更実行()
        End With
        zzEnabledSet基本()
    End Sub
    Private Sub btn閉じる_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn閉じる.Click
        Me.Close()
    End Sub
    Private Sub chk基本_2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles chk基本_2.Click, chk基本_3.Click, chk基本_4.Click, chk基本_5.Click, chk基本_6.Click, chk基本_7.Click, chk基本_8.Click
        If mNew実行中 Then Exit Sub
        If mLoading Then Exit Sub
        zzEnabledSet基本()
    End Sub
    Private Function zzSetObj(ByRef op As Integer) As Boolean
        If op = 1 Then
            mChk基本(2) = Me.chk基本_2
            mChk基本(3) = Me.chk基本_3
            mChk基本(4) = Me.chk基本_4
            mChk基本(5) = Me.chk基本_5
            mChk基本(6) = Me.chk基本_6
            mChk基本(7) = Me.chk基本_7
            mChk基本(8) = Me.chk基本_8
        Else
            mChk基本(2) = Nothing
            mChk基本(3) = Nothing
            mChk基本(4) = Nothing
            mChk基本(5) = Nothing
            mChk基本(6) = Nothing
            mChk基本(7) = Nothing
            mChk基本(8) = Nothing
        End If
        Return True
    End Function
    Private Function zCheckBoxsSet_EnabledSet(ByVal s As String) As Boolean

        If gmアプリ終了する Then Return False
        If mNew実行中 Then Return False
        If mChk基本(2) Is Nothing Then Return False
        ' Character i (1-based) sets box i and character 1 is ignored, so "01010101" checks boxes
        ' 2, 4, 6 and 8.
        If Len(s) < 8 Then Return False
        For Ⅰ As Integer = 2 To 8
            mChk基本(Ⅰ).Checked = (Mid(s, Ⅰ, 1) = "1")
        Next
        Return zzEnabledSet基本()
    End Function

    Private Function zzEnabledSet基本() As Boolean
        If mNew実行中 Then Return False
        Dim rStr As String = frmMain.p基本モードのミックスモード
        Dim s1 As String
        Dim s2 As String
        Dim lCheckONCount As Integer
        lCheckONCount = 0
        ' The leading "0" stands for position 1, so s2 has the same eight-character form as the
        ' main form's string.
        s2 = "0"
        For Ⅰ As Integer = 2 To 8
            If mChk基本(Ⅰ).CheckState = CheckState.Checked Then
                lCheckONCount = lCheckONCount + 1
                s1 = "1"
            Else
                s1 = "0"
            End If
            s2 = s2 & s1
        Next
        ' Select all is enabled only while at least one of the seven boxes is unchecked.
        btnすべて選択.Enabled = lCheckONCount < 7
        ' Apply needs at least two boxes checked and a change from the current string; with only
        ' boxes 2 and 5 checked, s2 is "01001000" and the count is 2.
        btn適用.Enabled = lCheckONCount > 1 And rStr <> s2
        Return True
    End Function
    Private WithEvents イベントgAppEventMaker As 五clsEventMaker
    Private Sub イベントgAppEventMaker_p基本モードのミックスモードが変更されました(ByVal r基本モードのミックスモード0XXXXXXX As String) Handles イベントgAppEventMaker.p基本モードのミックスモードが変更されました
        If mChk基本(2) Is Nothing Then Exit Sub
        gggbol = zCheckBoxsSet_EnabledSet(r基本モードのミックスモード0XXXXXXX)
    End Sub
    Private Sub イベントgAppEventMaker_フォームの表示と消去(ByVal rフォーム名ID As Integer, ByVal r表示True消去False As Boolean) Handles イベントgAppEventMaker.フォームの表示と消去
        ' Closes this dialog when the shared helper decides another window's show or hide event
        ' requires it.
        If Me.Visible AndAlso Not (gmアプリ終了する) AndAlso GMCOM_Dlgs他のウインドウの表示_非表示イベントで_rMe_ウインドウを消去しなさい(mMe_gmDlgID, rフォーム名ID, r表示True消去False) Then btn閉じる_Click(Nothing, Nothing)
    End Sub
#End Region

End Class
