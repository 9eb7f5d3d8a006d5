' Runs a dialog for choosing the hit sound from a list of WAV paths. On Load it raises an init
' event to get its dialog ID, keeps the current settings of gmアプリ固有クラス as the baseline for "revert
' all", fills lst音, and shows the current file in lblあたり. The user can add files through the file
' dialog or by drag-drop, reorder and delete entries, and test-play them; the results are written
' back through zzSaveData or direct property sets. zzEnabledSet recomputes control states after
' most actions, while mNew実行中 and mDlgLoading keep handlers quiet during construction and
' programmatic changes. Showing and closing are broadcast through the shared event maker, whose
' events from other windows can ask this dialog to close.
Option Explicit On
Option Strict On
Imports VB = Microsoft.VisualBasic
Partial Public Class 四frmDlgSound
    ''' <summary>
    ''' Raised once in Load; the handler must set wIsOK to True and supply the dialog ID, otherwise
    ''' the dialog shows a message and closes.
    ''' </summary>
    Public Event 標準サウンド設定Dlgの初期化をしてください(ByRef wIsOK As Boolean, ByRef wMe_gmDlgID As Integer)
    ''' <summary>
    ''' Raised for every show/hide notice from the event maker; a handler that sets the last
    ''' argument to True makes this dialog close.
    ''' </summary>
    Public Event 他のウインドウが表示あるいは非表示になりました(ByVal rMe_gmDlgID As Integer, ByVal r表示変更ウインドウID As Integer, ByVal r表示True消去False As Boolean, ByRef wRet_rMe_gmDlgIDウインドウを消去しなさい As Boolean)
    ''' <summary>
    ''' Raised with the selected index after a mouse click in the list or an up/down move, and only
    ''' when an item is selected.
    ''' </summary>
    Public Event 標準サウンド設定Dlgの選択リストインデックスが意図的に変更されました(ByVal r新リストインデックス As Integer)

    ''' <summary>
    ''' True until Load runs, so handlers fired while InitializeComponent sets control states do
    ''' nothing.
    ''' </summary>
    Private mNew実行中 As Boolean = True
    Private mMe_gmDlgID As Integer = 0
    ''' <summary>
    ''' Set while Load fills the controls and while the list follows an externally started sound, so
    ''' selection and checkbox handlers skip their work.
    ''' </summary>
    Private mDlgLoading As Boolean = False
    ''' <summary>
    ''' Initial folder for the file dialog; it is updated to the folder of the last file added.
    ''' </summary>
    Private mサウンドフォルダ前回使用 As String = ""
    ''' <summary>
    ''' Baseline taken at Load; "revert all" restores it and zzEnabledSet compares against it.
    ''' </summary>
    Private mpサウンドファイル As String = ""
    Private mpサウンドファイルDEF As String = ""
    Private mpサウンドを鳴らす As Boolean

    Private WithEvents イベントgAppEventMaker As 五clsEventMaker

    ''' <summary>
    ''' Loads or saves only the form size and position through the shared ini object; it returns
    ''' False when no ini object exists, and Load then places the form with ⅩFormMove instead.
    ''' </summary>
    Private Function zzAppIniFileOp(ByVal Load_0_QueryUnload_1_Resize_2_DoIniSave_3 As Long) As Boolean
        If gggAppIniFile Is Nothing Then Return False
        Return gggAppIniFile.aaAppIniFileOp_フォームサイズと位置だけ_共通処理(CInt(Load_0_QueryUnload_1_Resize_2_DoIniSave_3), Me, "95781")
    End Function
    Public Sub New()

        mNew実行中 = True

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub
    Private Sub 四frmDlgSound_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        イベントgAppEventMaker = 五basゲーム専用共有.gAppEventMaker
        mNew実行中 = False
        mDlgLoading = True
        Dim wIsOK As Boolean
        ' Both arguments are ByRef, so the handler fills in the success flag and mMe_gmDlgID.
        RaiseEvent 標準サウンド設定Dlgの初期化をしてください(wIsOK, mMe_gmDlgID)
        If wIsOK = False Then
            ⅩMsgBox_OK_情報("四frmDlgSound_Load() 内でエラーが発生しました。")

            Call Me.Close()
            Exit Sub
        End If

        With gmアプリ固有クラス

            mpサウンドファイル = .pサウンドファイル
            mpサウンドファイルDEF = .pサウンドファイルDEF
            mpサウンドを鳴らす = .pサウンドを鳴らす
            .pサウンドを鳴らすCheckBoxに設定(Me.chk音を鳴らす)
            .pサウンドファイルを順次変更するCheckBoxに設定(Me.chkサウンドファイルを順次変更する)

            ' The returned count limits how many array entries are copied into lst音.
            Dim wsWavList() As String = {""}
            Dim wMax As Integer = CInt(.pサウンドファイルの配列_RW(17430, wsWavList, ""))
            gggint = aaggリストボックスに_WAVファイル配列リストを入れる(lst音, wsWavList, wMax)
            qqqqq("四frmDlgSound_Load WAVファイル配列リストmax = " & wMax)
        End With


        gggbol = zzEnabledSet()
        mDlgLoading = False

        ' Runs after mDlgLoading is cleared because zzFileSetIn_lbl音 returns early while it is
        ' set; it also adds the file to the list if missing and selects it.
        gggbol = zzFileSetIn_lbl音(gmアプリ固有クラス.pサウンドファイル)
        ' The baseline becomes whatever the label now shows, so "revert all" compares against the
        ' displayed value.
        mpサウンドファイル = lblあたり.Text

        If zzAppIniFileOp(0) = False Then
            gggint = CInt(ⅩFormMove(1220, Me, False, 0, 0, 0, 0, 0, False, Nothing))
        End If

        gggbol = ⅩForm_OwnerSet_IconSet_TextSet(Me, "", Me.Owner)

        ' Tells the other windows that this dialog is now shown.
        gggbol = イベントgAppEventMaker.MakeEventフォームの表示消去(mMe_gmDlgID, True)
        ' Drop is enabled last, after the list is filled.
        lst音.AllowDrop = True
    End Sub
    Private Sub mnu閉じる_Click(sender As Object, e As EventArgs) Handles mnu閉じる.Click
        Call Me.Close()
    End Sub

    Private Sub 四frmDlgSound_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' The size is saved only while the form is visible; the query-unload save runs in every
        ' case.
        If Me.Visible Then gggint = CInt(zzAppIniFileOp(2))
        gggint = CInt(zzAppIniFileOp(1))
        ' Makes sure a broadcaster exists before announcing the close.
        If イベントgAppEventMaker Is Nothing Then イベントgAppEventMaker = 五basゲーム専用共有.gAppEventMaker

        gggbol = イベントgAppEventMaker.MakeEventフォームの表示消去(mMe_gmDlgID, False)
    End Sub
    Private Sub 四frmDlgSound_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
    End Sub

    Private Sub 四frmDlgSound_Disposed(sender As Object, e As EventArgs) Handles MyBase.Disposed
        qqqqq("四frmDlgSound_Disposed")
        イベントgAppEventMaker = Nothing
        ' Tells the owning class that the dialog is disposed (code 2).
        gmアプリ固有クラス.mn3optサウンド設定Dlg_Load_1_Disposed_2(2, Nothing)
    End Sub
    Private Sub lst音_DragOver(sender As Object, e As DragEventArgs) Handles lst音.DragOver

        ' Accepts the drag only when the dragged files have the WAV extension.
        gggbol = ⅩOLEDragDropファイルイベント_Drag_Is_指定EXT_IN(e, "WAV")

    End Sub
    Private Sub lst音_DragDrop(sender As Object, e As DragEventArgs) Handles lst音.DragDrop
        Dim wsNames() As String = {""}, wsFullNames() As String = {""}, wCombo As Integer
        Dim wDropIndex As Integer
        ' Only the full paths are used; zzAdd_Wav_Files_Into_lst音 filters and deduplicates them.
        If CBool(ⅩOLEDragDropファイルイベント(3, Me.lst音, e, wsNames, wsFullNames, wDropIndex, wCombo)) Then
            Call zzAdd_Wav_Files_Into_lst音(wsFullNames)
        End If
    End Sub
    Private Sub lblあたり_DoubleClick(sender As Object, e As EventArgs) Handles lblあたり.DoubleClick
        ' FindString does a case-insensitive prefix match and returns the first match, or -1 if
        ' there is none.
        Dim wIndex As Integer = lst音.FindString(lblあたり.Text)
        If wIndex >= 0 Then
            lst音.SelectedIndex = wIndex
        End If
        ' Plays the label's file, but zzテスト演奏_COM returns without playing when the list has no
        ' selection.
        Call zzテスト演奏_COM(lblあたり.Text)
    End Sub
    Private Sub lst音_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lst音.SelectedIndexChanged
        If mNew実行中 Then Exit Sub
        If mDlgLoading Then Exit Sub
        gggbol = zzEnabledSet()
    End Sub
    Private Sub lst音_DoubleClick(sender As Object, e As EventArgs) Handles lst音.DoubleClick
        If mDlgLoading Then Exit Sub
        If lst音.SelectedItem Is Nothing Then Exit Sub

        Call btnテスト演奏_Click(Nothing, Nothing)
    End Sub
    ''' <summary>
    ''' Adds up to 100 new, existing .wav paths to the list and returns the last one added, or ""
    ''' after a message when none was added. Example: with 150 new files dropped, the first 100 are
    ''' added and the loop stops with a notice.
    ''' </summary>
    Private Function zzAdd_Wav_Files_Into_lst音(ByVal rFullNames() As String) As String
        Dim wFullName As String = "", wMemo As String = ""
        Dim wCount As Integer = 0
        For wIndex As Integer = 0 To UBound(rFullNames)
            ' Only added files are counted, so skipped duplicates and missing files do not use up
            ' the limit.
            If wCount >= 100 Then
                ⅩMsgBox_OK_情報("一度に追加できるファイル数は、１００枚までです。")
                Exit For
            End If
            wFullName = rFullNames(wIndex)
            If Ⅹファイルは存在(wFullName, ".wav") Then
                If lst音.FindString(wFullName) = -1 Then
                    lst音.Items.Add(wFullName)
                    wMemo = wFullName
                    wCount += 1
                End If
            End If
        Next

        ' After any addition, selects the last added path, remembers its folder and saves the
        ' list.
        If Not (wMemo = "") Then
            lst音.SelectedIndex = lst音.FindString(wMemo)
            mサウンドフォルダ前回使用 = Ⅹフルパス名からフォルダパス名あるいは親フォルダパス名を得る(wMemo)
            gggbol = zzSaveData()
            gggbol = zzEnabledSet()
            Return wMemo
        End If
        ⅩMsgBox_OK_情報("追加できる  .WAV  ファイルはありません。" & gggCR2 & "あるいは、既にリスト内に存在しています。")

        Return ""
    End Function
    Private Sub btn音_Click(sender As Object, e As EventArgs) Handles btn音.Click

        Dim wFD As New 五clsFileDlgPathMenu, wFileNameSelectedOK As String = ""
        Dim wFullNames() As String = {""}
        ' Mode 2 with wFullNames lets the user select several files in one dialog.
        If wFD.ファイルダイアログ表示してファイルを選択(2, "複数の　サウンドファイルを選択", "サウンドファイル (*.wav)|*.wav", mサウンドフォルダ前回使用, wFileNameSelectedOK, wFullNames) Then
            'パスファイル名選択OK
            zzAdd_Wav_Files_Into_lst音(wFullNames)
        End If

    End Sub
    Private Sub btnテスト演奏_Click(sender As Object, e As EventArgs) Handles btnテスト演奏.Click
        If mDlgLoading Then Exit Sub
        If lst音.SelectedItem Is Nothing Then Exit Sub

        Call zzテスト演奏_COM(lst音.SelectedItem.ToString)

    End Sub
    Private Sub btnあたり音設定_Click(sender As Object, e As EventArgs) Handles btnあたり音設定.Click
        gggbol = zzあたり音設定_ハズレ音設定_COM(lblあたり)
    End Sub
    ''' <summary>
    ''' Copies the selected path into the label if the file exists (any extension) and stores it in
    ''' the shared class.
    ''' </summary>
    Private Function zzあたり音設定_ハズレ音設定_COM(ByVal lbl As Label) As Boolean

        If mDlgLoading Then Return False
        If lst音.SelectedItem Is Nothing Then Return False

        Dim wFullName As String = lst音.SelectedItem.ToString
        If Ⅹファイルは存在(wFullName, "") Then
            lbl.Text = wFullName
            gmアプリ固有クラス.pサウンドファイル = lblあたり.Text
        Else
            ⅩMsgBox_OK_注意(wFullName & vbNewLine & "このファイルは、現在のシステムには存在しません")
        End If
        Return zzEnabledSet()
    End Function
    Private Sub btnリスト削除_Click(sender As Object, e As EventArgs) Handles btnリスト削除.Click
        If mDlgLoading Then Exit Sub
        If lst音.SelectedItem Is Nothing Then Exit Sub

        Try
            ' The entry currently shown in lblあたり is never removed, but the save and the control
            ' update run either way.
            If Not zz現在使用されている(lst音.SelectedItem.ToString) Then
                Dim wIndex As Integer = lst音.SelectedIndex
                lst音.Items.RemoveAt(wIndex)
                ' Keeps the selection in range. Example: with 3 items, removing index 2 selects
                ' index 1; removing the only item gives -1, which clears the selection.
                wIndex = Math.Min(lst音.Items.Count - 1, wIndex)
                lst音.SelectedIndex = wIndex
            End If
            gggbol = zzSaveData()
            gggbol = zzEnabledSet()
        Catch
        End Try
    End Sub
    Private Sub chk音を鳴らす_CheckStateChanged(sender As Object, e As EventArgs) Handles chk音を鳴らす.CheckStateChanged
        If mNew実行中 Then Exit Sub
        If mDlgLoading Then Exit Sub

        gmアプリ固有クラス.pサウンドを鳴らすCheckBoxから読出し(Me.chk音を鳴らす)
        gggbol = zzEnabledSet()

    End Sub

    Private Sub chkサウンドファイルを順次変更する_CheckedChanged(sender As Object, e As EventArgs) Handles chkサウンドファイルを順次変更する.CheckedChanged
        If mNew実行中 Then Exit Sub
        If mDlgLoading Then Exit Sub

        gmアプリ固有クラス.pサウンドファイルを順次変更するCheckBoxから読出し(Me.chkサウンドファイルを順次変更する)
        gggbol = zzEnabledSet()

    End Sub
    ''' <summary>
    ''' Swaps the selected entry with the next one; nothing happens when the last entry is selected.
    ''' With no selection in a non-empty list, the Items(-1) access throws and the empty Catch ends
    ''' the click.
    ''' </summary>
    Private Sub btnListDN_Click(sender As Object, e As EventArgs) Handles btnListDN.Click
        Try


            With lst音
                Dim wStart As Integer = .SelectedIndex
                If wStart >= .Items.Count - 1 Then Exit Sub
                Dim wS As String = .Items(wStart).ToString, wD As String = .Items(wStart + 1).ToString
                ' Example: with index 1 selected, items 1 and 2 trade places and the selection
                ' moves to 2.
                .Items(wStart) = wD : .Items(wStart + 1) = wS
                .SelectedIndex = wStart + 1
            End With
            gggbol = zzSaveData()
            Call lst音_SelectedIndex_意図的に変更()
            Call btnListDN.Focus()

        Catch ex As Exception
        End Try
    End Sub
    Private Sub btnListUP_Click(sender As Object, e As EventArgs) Handles btnListUP.Click
        Try


            With lst音
                Dim wStart As Integer = .SelectedIndex
                ' Exits when the top entry is selected or nothing is selected.
                If wStart <= 0 Then Exit Sub
                Dim wS As String = .Items(wStart).ToString, wD As String = .Items(wStart - 1).ToString
                .Items(wStart) = wD : .Items(wStart - 1) = wS
                .SelectedIndex = wStart - 1
            End With
            gggbol = zzSaveData()
            Call lst音_SelectedIndex_意図的に変更()
            Call btnListUP.Focus()
        Catch ex As Exception
        End Try
    End Sub
    Private Sub lst音_MouseClick(sender As Object, e As MouseEventArgs) Handles lst音.MouseClick
        ' Fires on every click, even when the index did not change.
        Call lst音_SelectedIndex_意図的に変更()
    End Sub
    Private Sub lst音_SelectedIndex_意図的に変更()
        qqqqq("lst音_MouseClick")

        Dim wIndex As Integer = lst音.SelectedIndex
        If wIndex < 0 Then Exit Sub

        RaiseEvent 標準サウンド設定Dlgの選択リストインデックスが意図的に変更されました(wIndex)

    End Sub
    Private Sub mnuすべて元に戻す_Click(sender As Object, e As EventArgs) Handles mnuすべて元に戻す.Click
        ' Setting Checked fires CheckStateChanged, which writes the sound-on flag back to the
        ' shared class.
        chk音を鳴らす.Checked = mpサウンドを鳴らす
        Dim wName As String = mpサウンドファイル
        gggbol = zzFileSetIn_lbl音(wName)

        gmアプリ固有クラス.pサウンドファイル = wName

    End Sub
    ''' <summary>
    ''' Restores the shared class defaults for the sound-on flag and the file.
    ''' </summary>
    Private Sub mnu規定値にリセット_Click(sender As Object, e As EventArgs) Handles mnu規定値にリセット.Click
        chk音を鳴らす.Checked = gmアプリ固有クラス.pサウンドを鳴らすDEF
        Dim wName As String = gmアプリ固有クラス.pサウンドファイルDEF
        gggbol = zzFileSetIn_lbl音(wName)

        gmアプリ固有クラス.pサウンドファイル = wName

    End Sub
    ''' <summary>
    ''' Writes both checkboxes, the label and the list order to the shared class; the list is
    ''' written only when the returned count is above zero.
    ''' </summary>
    Private Function zzSaveData() As Boolean

        Dim wsWaveList() As String = {""}
        With gmアプリ固有クラス
            .pサウンドを鳴らすCheckBoxから読出し(Me.chk音を鳴らす)
            .pサウンドファイルを順次変更するCheckBoxから読出し(Me.chkサウンドファイルを順次変更する)
            .pサウンドファイル = lblあたり.Text

            Dim wMax As Integer = Ⅹリストボックスから_文配列にリストを入れる(lst音, wsWaveList, "", "")
            If wMax > 0 Then Call .pサウンドファイルの配列_RW(17440, wsWaveList, "")
        End With
        Return True
    End Function
    Private Function zzテスト演奏_COM(ByVal ff As String) As Boolean

        If mNew実行中 Then Return False

        If mDlgLoading Then Return False

        If lst音.SelectedItem Is Nothing Then Return False
        Try
            Dim wCheck As Boolean = False

            ' Disables the controls because WaitToComplete blocks the UI thread until playback
            ' ends; Refresh repaints them before the block starts.
            mnuすべて元に戻す.Enabled = wCheck : mnu規定値にリセット.Enabled = wCheck
            btnテスト演奏.Enabled = wCheck : btn音.Enabled = wCheck : btnリスト削除.Enabled = wCheck : lst音.Enabled = wCheck
            Me.Cursor = Cursors.WaitCursor
            chk音を鳴らす.Enabled = wCheck : btnあたり音設定.Enabled = wCheck
            Me.Refresh() '.refresh()はすぐに反映するけどUpdateあballは反映の余裕を与える

            If Ⅹファイルは存在(ff, ".wav") Then
                ' A playback error is shown with the path and is not passed on.
                Try : My.Computer.Audio.Play(ff, AudioPlayMode.WaitToComplete) : Catch ex As Exception : MsgBox(ff & gggCR2 & ex.Message) : End Try
            Else
                MsgBox(ff & gggCR2 & "このファイルは存在しません")
            End If

            ' The menu items are not re-enabled here; zzEnabledSet at the end sets them from the
            ' current state.
            wCheck = True

            btnテスト演奏.Enabled = wCheck : btn音.Enabled = wCheck : btnリスト削除.Enabled = wCheck : lst音.Enabled = wCheck
            Me.Cursor = Cursors.Default
            chk音を鳴らす.Enabled = wCheck : btnあたり音設定.Enabled = wCheck
        Catch ex As Exception
        End Try

        Return zzEnabledSet()
    End Function
    ''' <summary>
    ''' Compares case-insensitively with the file shown in lblあたり.
    ''' </summary>
    Private Function zz現在使用されている(ByVal ff As String) As Boolean
        Dim fU As String = UCase(ff)

        If UCase(lblあたり.Text) = fU Then Return True

        Return False
    End Function
    ''' <summary>
    ''' Shows ff in the label; returns False during loading or when ff is empty. The previous label
    ''' file stays in the list unselected, and the new one is added if missing and then selected.
    ''' </summary>
    Private Function zzFileSetIn_lbl音(ByVal ff As String) As Boolean

        If mDlgLoading Then Return False

        If ff = "" Then Return False
        If lblあたり.Text <> "" Then
            gggbol = zzAddList_Into_lst音_もしなければ(lblあたり.Text, False)
        End If

        lblあたり.Text = ff

        gggbol = zzAddList_Into_lst音_もしなければ(lblあたり.Text, True)

        lst音.SelectedIndex = lst音.FindString(lblあたり.Text)
        lblあたり.Refresh() : lst音.Refresh()

        gggbol = zzEnabledSet()
        Return True
    End Function
    ''' <summary>
    ''' Only existing .wav files are added; the add is skipped when FindString already finds a
    ''' match.
    ''' </summary>
    Private Function zzAddList_Into_lst音_もしなければ(ByVal ff As String, ByVal DoSetIndex As Boolean) As Boolean
        If Ⅹファイルは存在(ff, ".wav") = False Then Return False

        If -1 = lst音.FindString(ff) Then
            lst音.Items.Add(ff)
        End If

        If DoSetIndex Then
            lst音.SelectedIndex = lst音.FindString(ff)
        End If

        Return True
    End Function
    ''' <summary>
    ''' Menu items are enabled only when the state differs from the baseline or from the defaults.
    ''' Delete is disabled for the file in use and for the default file; setting the hit sound is
    ''' disabled for the file in use.
    ''' </summary>
    Private Function zzEnabledSet() As Boolean
        If mNew実行中 Then Return False
        mnuすべて元に戻す.Enabled = (mpサウンドファイル <> lblあたり.Text) Or (mpサウンドを鳴らす <> chk音を鳴らす.Checked)
        mnu規定値にリセット.Enabled = (gmアプリ固有クラス.pサウンドファイルDEF <> lblあたり.Text) Or (gmアプリ固有クラス.pサウンドを鳴らすDEF <> chk音を鳴らす.Checked)

        If Not (lst音.SelectedItem Is Nothing) Then
            Dim fU As String = UCase(lst音.SelectedItem.ToString)

            Dim wCanCheck As Boolean = Not zz現在使用されている(fU)

            btnリスト削除.Enabled = wCanCheck And (fU <> UCase(mpサウンドファイルDEF))
            btnあたり音設定.Enabled = wCanCheck
            btnテスト演奏.Enabled = True
        Else
            btnリスト削除.Enabled = False
            btnあたり音設定.Enabled = False
            btnテスト演奏.Enabled = False
        End If
        ' The sequential-change option is enabled only while sound playback is enabled and
        ' checked.
        chkサウンドファイルを順次変更する.Enabled = chk音を鳴らす.Enabled And chk音を鳴らす.Checked

        Return True
    End Function
    ''' <summary>
    ''' The list selection follows the sound being played while the dialog is visible; mDlgLoading
    ''' keeps SelectedIndexChanged quiet, and a path not found clears the selection.
    ''' </summary>
    Private Sub イベントgAppEventMaker_サウンドファイルの実行を開始します(rサウンドファイル As String) Handles イベントgAppEventMaker.サウンドファイルの実行を開始します
        If Me.Visible = False Then Exit Sub

        mDlgLoading = True

        lst音.SelectedIndex = lst音.FindString(rサウンドファイル)

        mDlgLoading = False
    End Sub


    Private Sub イベントgAppEventMaker_スイスイとユラユラ開始と停止() Handles イベントgAppEventMaker.スイスイとユラユラ開始と停止
        ' Closes the dialog when either run starts while it is visible.
        If (ppスイスイフラフラ_いずれかあるいは両方_を実行中) And (Me.Visible) Then
            Call mnu閉じる_Click(Nothing, Nothing)
        End If
    End Sub


    Private Sub イベントgAppEventMaker_フォームの表示と消去(rフォーム名ID As Integer, r表示True消去False As Boolean) Handles イベントgAppEventMaker.フォームの表示と消去
        Dim wRet_rMe_gmDlgIDウインドウを消去しなさい As Boolean
        ' Forwards the notice with this dialog's ID; the listener decides through the ByRef flag
        ' whether this dialog should close.
        RaiseEvent 他のウインドウが表示あるいは非表示になりました(mMe_gmDlgID, rフォーム名ID, r表示True消去False, wRet_rMe_gmDlgIDウインドウを消去しなさい)
        If wRet_rMe_gmDlgIDウインドウを消去しなさい Then
            Call mnu閉じる_Click(Nothing, Nothing)
        End If

    End Sub
End Class
