''' <summary>
''' A dialog for editing three colors: the background, the card and the card frame. It edits them
''' through a color picker object but stores no current colors itself; every read and write goes out
''' as an event the owner must handle. On load it asks the owner for the dialog ID, title text and
''' starting colors, and keeps the starting colors so "restore all" can send them back. After each
''' color change or menu action it asks the owner which menus to enable. Picker changes reach the
''' owner only on mouse-up.
''' </summary>
Public Class 四frmDlgカード選択ColorSet

    Private mMe_gmDlgID As Integer = 0
    ''' <summary>
    ''' Set True around the load-time menu setup so that target-change handling and picker events
    ''' are ignored.
    ''' </summary>
    Private mDlgLoading As Boolean = False
    ''' <summary>
    ''' These hold the starting colors from load. They are sent back unchanged by "restore all" and
    ''' passed along with each menu-enable request.
    ''' </summary>
    Private mColor1stt As Integer
    Private mColor2stt As Integer
    Private mColor3stt As Integer

    Public Event ウインドウの初期化データーをください(ByRef wIsOK As Boolean, ByRef wMe_gmDlgID As Integer, ByRef wダイアログテキスト As String,
                                          ByRef wColor1 As Integer, ByRef wColor2 As Integer, ByRef wColor3 As Integer)

    Public Event カラーが変更されました(rIndex As Integer, rColor As Integer)
    Public Event カラーをすべて元に戻しなさい(rColor1stt As Integer, rColor2stt As Integer, rColor3stt As Integer)
    Public Event カラーを規定値にリセットしなさい()
    Public Event メニューのEnabledデーターをください(ByRef w元に戻す As Boolean, ByRef w規定値にリセット As Boolean, rColor1stt As Integer, rColor2stt As Integer, rColor3stt As Integer)
    Public Event カラーの現在値をください(rIndex_1_2_3 As Integer, ByRef wColor As Integer)

    Private WithEvents o色見本 As 五clsColorSetUa = Nothing
    ''' <summary>
    ''' While this is True, o色見本Resize and the picker's color handler do nothing. It is also handed
    ''' to the picker's constructor.
    ''' </summary>
    Private flg_o色見本Loading As Boolean = True
    Private Const c色見本縁幅 As Integer = 25

    Private Function zzAppIniFileOp(ByVal Load_0_QueryUnload_1_Resize_2_DoIniSave_3 As Long) As Boolean

        ' Returning Nothing from a Boolean function yields False, so with no ini object the load
        ' code falls back to ⅩFormMove.
        If 五basゲーム専用共有.gggAppIniFile Is Nothing Then Return Nothing

        Return 五basゲーム専用共有.gggAppIniFile.aaAppIniFileOp_フォームサイズと位置だけ_共通処理(Load_0_QueryUnload_1_Resize_2_DoIniSave_3, Me, Me.Text)

    End Function

    Private Sub 四frmDlgカード選択ColorSet_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim wIsOK As Boolean
        Dim wDlgTxt As String = ""
        wIsOK = False

        ' If no handler sets wIsOK to True, the dialog shows an error and closes before any
        ' control is set up.
        RaiseEvent ウインドウの初期化データーをください(wIsOK, mMe_gmDlgID, wDlgTxt, mColor1stt, mColor2stt, mColor3stt)

        If wIsOK = False Then
            ⅩMsgBox_OK_情報("四frmDlgカード選択ColorSet_Load() 内でエラーが発生しました。")
            Me.Close()
            Exit Sub
        End If

        mDlgLoading = True
        gggbol = zzEnabledSet()
        mDlgLoading = False

        If Not zzAppIniFileOp(0) Then
            gggint = ⅩFormMove(1220, Me, False, 0, 0, 0, 0, 0, False, Nothing)
        End If

        gggbol = ⅩForm_OwnerSet_IconSet_TextSet(Me, wDlgTxt, Me.Owner)

        o色見本 = New 五clsColorSetUa(flg_o色見本Loading, Me, lblColorPos, True, 五clsColorSetUa.EnmCboxMainPich.Pich3,
                                      五clsColorSetUa.EnmGradationBoxSize.GBS3, 五clsColorSetUa.EnmCboxGradationType.g2,
                                      五clsColorSetUa.EnmFrameWidth.FRMW3, 五clsColorSetUa.EnmOutSideLineWidth.OSLW3, &HFF0000, &HC0C0C0)
        o色見本Resize()

        ' Once the picker exists, the current color of the selected target is pushed into it.
        mDlgLoading = False
        gggbol = zz色設定対象の変更イベント()

    End Sub

    Private Sub 四frmDlgカード選択ColorSet_Resize(sender As Object, e As EventArgs) Handles Me.Resize

        o色見本Resize()

    End Sub

    Private Sub 四frmDlgカード選択ColorSet_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        If o色見本 IsNot Nothing Then
            o色見本.Dispose()
        End If

        ' Mode 2 (resize) is recorded only while the form is visible, and mode 1 (query unload)
        ' runs after it.
        If Me.Visible Then
            gggint = zzAppIniFileOp(2)
        End If
        gggint = zzAppIniFileOp(1)

    End Sub

    Private Sub 四frmDlgカード選択ColorSet_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed

        qqqqq("四frmDlgカード選択ColorSet_Disposed")

    End Sub
    Private Sub mnuすべて元に戻す_Click(sender As Object, e As EventArgs) Handles mnuすべて元に戻す.Click
        RaiseEvent カラーをすべて元に戻しなさい(mColor1stt, mColor2stt, mColor3stt)
        gggbol = zzEnabledSet()
        gggbol = zzメニューイベントの後で()
    End Sub
    Private Sub mnu規定値にリセット_Click(sender As Object, e As EventArgs) Handles mnu規定値にリセット.Click
        RaiseEvent カラーを規定値にリセットしなさい()
        gggbol = zzEnabledSet()
        gggbol = zzメニューイベントの後で()
    End Sub
    Private Function zzメニューイベントの後で() As Boolean
        ' If the background option is already checked, CheckedChanged does not fire, so the
        ' refresh below is called explicitly.
        opt背景の色.Checked = True
        Return zz色設定対象の変更イベント()
    End Function

    Private Sub mnu閉じる_Click(sender As Object, e As EventArgs) Handles mnu閉じる.Click

        Me.Close()

    End Sub

    Private Sub opt背景の色_CheckedChanged(sender As Object, e As EventArgs) Handles opt背景の色.CheckedChanged, optカードの色.CheckedChanged, optカードの枠の色.CheckedChanged
        gggbol = zz色設定対象の変更イベント()
    End Sub

    Private Function zz色設定対象の変更イベント() As Boolean
        If mDlgLoading Then Return Nothing
        If o色見本 Is Nothing Then Return Nothing

        ' The checked option picks the target: background gives 1, card gives 2, and anything else
        ' gives 3, the frame.
        Dim wTargetIndex As Integer = IIf(opt背景の色.Checked, 1, IIf(optカードの色.Checked, 2, 3))
        ' The value -1 means no answer. If the owner leaves it unchanged, the picker is not
        ' touched and the function returns False.
        Dim wColor As Integer = -1
        RaiseEvent カラーの現在値をください(wTargetIndex, wColor)
        If wColor > -1 Then
            o色見本.CboxCurMainColor = wColor
            Return True
        End If
        Return Nothing

    End Function

    Private Sub o色見本Resize()
        If flg_o色見本Loading Then Exit Sub
        If o色見本 Is Nothing Then Exit Sub
        o色見本.CboxReSizeDraw(c色見本縁幅, c色見本縁幅)
    End Sub

    Private Sub o色見本_OnColorChanged(rCurMainColor As Integer, rCurColor As Integer, rChangeMode As 五clsColorSetUa.EnmColorChangeMode, rEventMouseUp As Boolean) Handles o色見本.OnCboxColorChanged
        If mDlgLoading Then Exit Sub
        If o色見本 Is Nothing Then Exit Sub
        If flg_o色見本Loading Then Exit Sub
        If rCurColor < 0 Then Exit Sub

        ' Only mouse-up changes are forwarded, so the owner gets one update per pick instead of
        ' one per drag step.
        If rEventMouseUp = False Then Exit Sub

        Dim wIndex As Integer = IIf(opt背景の色.Checked, 1, IIf(optカードの色.Checked, 2, 3))

        RaiseEvent カラーが変更されました(wIndex, rCurColor)
        gggbol = zzEnabledSet()

    End Sub
    Private Function zzEnabledSet() As Boolean

        Dim w元に戻す As Boolean
        Dim w規定値にリセット As Boolean
        ' The owner decides both menu states. The starting colors are passed for reference.
        RaiseEvent メニューのEnabledデーターをください(w元に戻す, w規定値にリセット, mColor1stt, mColor2stt, mColor3stt)

        mnuすべて元に戻す.Enabled = w元に戻す
        mnu規定値にリセット.Enabled = w規定値にリセット

        Return True
    End Function

End Class
