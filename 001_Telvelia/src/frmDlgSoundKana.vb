''' <summary>
''' A modal-style settings dialog for two sound files (the あたり and ハズレ sounds) and an on/off flag,
''' edited against a list of WAV paths. The hosting code supplies and receives all data through the
''' declared events: Load asks it to initialise and fill the controls, each edit pushes a partial
''' update, and FormClosing pushes the full settings and the list back. The values read just after
''' loading are kept in the mp fields so "undo all" can restore them, and zzEnabledSet compares the
''' current, snapshot and default values to enable the menus and buttons. mLoading is raised around
''' programmatic changes so the control handlers do nothing during them. A shared event source
''' closes the dialog when shows start or other windows ask for it.
''' </summary>
Public Class frmDlgSoundKana

    ''' <summary>
    ''' Identifier filled in by the initialisation event handler and passed back with every
    ''' show/hide notification.
    ''' </summary>
    Private mMe_gmDlgID As Integer = 0
    ''' <summary>
    ''' The handler must set wIsOK to True, or Load shows an error and closes the form.
    ''' </summary>
    Public Event ダイアログの初期化をしてください(ByRef wIsOK As Boolean, ByRef wMe_gmDlgID As Integer)
    ''' <summary>
    ''' A handler sets the last ByRef argument to True to make this dialog close itself.
    ''' </summary>
    Public Event 他のウインドウが表示あるいは非表示になりました(ByVal rMe_gmDlgID As Integer, ByVal r表示変更ウインドウID As Integer, ByVal r表示True消去False As Boolean, ByRef wRet_rMe_gmDlgIDウインドウを消去しなさい As Boolean)
    ''' <summary>
    ''' Each setting comes back as a current and a default value; callers that only need current
    ''' values pass throw-away literals in the DEF slots.
    ''' </summary>
    Public Event 現在のプロパティデーターをください(ByRef wサウンドを鳴らす As Boolean, ByRef wサウンドを鳴らすDEF As Boolean, ByRef wサウンドあたり As String, ByRef wサウンドあたりDEF As String, ByRef wサウンドハズレ As String, ByRef wサウンドハズレDEF As String)
    ''' <summary>
    ''' The code string tells the handler which values to take: "111" for all three, "100" for the
    ''' flag alone, "010" or "001" for one sound path.
    ''' </summary>
    Public Event 新しいプロパティデーターを設定しなさい(ByVal r設定code_000 As String, ByVal rサウンドを鳴らす As Boolean, ByVal rサウンドあたり As String, ByVal rサウンドハズレ As String)
    Public Event 現在のサウンドファイルリストをください(ByRef wFileAry() As String)
    Public Event 新しいサウンドファイルリストを設定しなさい(ByRef rFileAry() As String)

    ''' <summary>
    ''' Returns False when no ini object exists, so Load can fall back to its own placement;
    ''' otherwise delegates with this form and a fixed key.
    ''' </summary>
    Private Function zzAppIniFileOp(ByVal Load_0_QueryUnload_1_Resize_2_DoIniSave_3 As Long) As Boolean

        If gggAppIniFile Is Nothing Then

            zzAppIniFileOp = False

        Else

            zzAppIniFileOp = gggAppIniFile.aaAppIniFileOp_フォームサイズと位置だけ_共通処理(Load_0_QueryUnload_1_Resize_2_DoIniSave_3, Me, "95781")

        End If

        Exit Function

    End Function

    Private Sub mnu閉じる_Click(sender As Object, e As EventArgs) Handles mnu閉じる.Click
        Me.Close()
    End Sub

    Private Sub frmDlgSoundKana_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        Dim FileAry() As String

        ' Closing commits the current flag and both label paths at once, then the whole list as it
        ' is ordered in the list box.
        RaiseEvent 新しいプロパティデーターを設定しなさい("111", chk音を鳴らす.Checked, lblあたり.Text, lblハズレ.Text)

        FileAry = {""}

        gggint = Ⅹリストボックスから_文配列にリストを入れる(lst音, FileAry, "", "")

        RaiseEvent 新しいサウンドファイルリストを設定しなさい(FileAry)

        ' Code 2 is passed only while the form is still visible; code 1 always follows.
        If Me.Visible Then gggint = Me.zzAppIniFileOp(2)

        gggint = Me.zzAppIniFileOp(1)

        ' The event source may already be cleared, so it is taken again to send the hide
        ' notification.
        If イベントgAppEventMaker Is Nothing Then イベントgAppEventMaker = gAppEventMaker

        gggbol = イベントgAppEventMaker.MakeEventフォームの表示消去(mMe_gmDlgID, False)


    End Sub

    Private Sub frmDlgSoundKana_Disposed(sender As Object, e As EventArgs) Handles Me.Disposed

        ' The Disposed handler drops the event subscription and tells the app-specific class, with
        ' code 2, that the dialog is gone.
        qqqqq("frmDlgSoundKana_Disposed")
        イベントgAppEventMaker = Nothing

        gmアプリ固有クラス.aaサウンド設定Dlg_Load_1_Disposed_2(2, Nothing)

    End Sub

    ''' <summary>
    ''' True while controls are being filled or changed by code, which makes the list, check box and
    ''' button handlers skip their work.
    ''' </summary>
    Private mLoading As Boolean = False
    ''' <summary>
    ''' Folder of the last added file, given to the file dialog as its starting place.
    ''' </summary>
    Private mサウンドフォルダ前回使用 As String = ""
    ''' <summary>
    ''' The mp fields hold the values read right after loading and serve as the "undo all" target.
    ''' </summary>
    Private mpサウンドあたり As String = ""
    Private mpサウンドハズレ As String = ""
    Private mpサウンドを鳴らす As Boolean

    Private Sub frmDlgSoundKana_Load(sender As Object, e As EventArgs) Handles Me.Load

        イベントgAppEventMaker = gAppEventMaker

        ' Set before the initialisation event so that filling the controls cannot trigger update
        ' events.
        mLoading = True

        Dim IsOK As Boolean = False

        RaiseEvent ダイアログの初期化をしてください(IsOK, mMe_gmDlgID)

        If IsOK Then

            Call zzコントロールすべてにデーター設定()

            ' Snapshot taken after the controls are filled from the same source, so the snapshot
            ' and the shown values match.
            RaiseEvent 現在のプロパティデーターをください(mpサウンドを鳴らす, False, mpサウンドあたり, "", mpサウンドハズレ, "")

            ' Selecting the first item, or clearing the selection on an empty list, gives
            ' zzEnabledSet a defined state.
            If lst音.Items.Count > 0 Then
                lst音.SelectedIndex = 0
            Else
                lst音.SelectedIndex = -1
            End If

            mLoading = False

            gggbol = zzEnabledSet()

            gggbol = ⅩForm_OwnerSet_IconSet_TextSet(Me, "", Me.Owner)

            ' When no saved size and position can be applied, the form is placed by ⅩFormMove
            ' instead.
            If Not zzAppIniFileOp(0) Then gggint = ⅩFormMove(1220, Me, False, 0, 0, 0, 0, 0, False, Nothing)

            gggbol = イベントgAppEventMaker.MakeEventフォームの表示消去(mMe_gmDlgID, True)

            lst音.AllowDrop = True

        Else

            Call ⅩMsgBox_OK_情報("frmDlgGameCardSize_Load() 内でエラーが発生しました。")
            Me.Close()

        End If

    End Sub

    ''' <summary>
    ''' The drag is accepted or refused by file extension.
    ''' </summary>
    Private Sub lst音_DragOver(sender As Object, e As DragEventArgs) Handles lst音.DragOver
        gggbol = ⅩOLEDragDropファイルイベント_Drag_Is_指定EXT_IN(e, "WAV")
    End Sub

    Private Sub lst音_DragDrop(sender As Object, e As DragEventArgs) Handles lst音.DragDrop

        Dim a_Ws_ファイル() As String = {""}
        Dim a_Ws_3_ファイル複数() As String = {""}
        Dim w_iSelectedWAVcount As Integer
        Dim w_iFileNoMax As Integer
        Dim isDragDrop As Boolean = False

        isDragDrop = ⅩOLEDragDropファイルイベント(3, lst音, e, a_Ws_ファイル, a_Ws_3_ファイル複数, w_iSelectedWAVcount, w_iFileNoMax)

        ' Only the multi-file result array is added; the single-file output is not used here.
        If isDragDrop Then Call zzAdd_Wav_Files_Into_lst音(a_Ws_3_ファイル複数)

    End Sub

    Private Sub lst音_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lst音.SelectedIndexChanged
        If mLoading Then
        Else
            gggbol = zzEnabledSet()
        End If
    End Sub

    Private Sub lst音_DoubleClick(sender As Object, e As EventArgs) Handles lst音.DoubleClick
        If mLoading Then
        Else
            If lst音.SelectedItem Is Nothing = False Then
                Call btnテスト演奏_Click(Nothing, Nothing)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Adds each existing .wav path that is not yet listed, stops after 100 additions, selects the
    ''' last one added and returns it, or "" with a message when nothing was added.
    ''' </summary>
    Private Function zzAdd_Wav_Files_Into_lst音(ByVal rFullNames() As String) As String

        Dim w_i As Integer
        Dim w_FullName As String = ""
        Dim LastFullName As String = ""
        Dim i_File_Count As Integer = 0

        For w_i = 0 To UBound(rFullNames)
            ' Only files actually added count toward the limit; skipped missing or duplicate paths
            ' do not.
            If i_File_Count >= 100 Then
                Call ⅩMsgBox_OK_情報("一度に追加できるファイル数は、１００枚までです。")
                Exit For
            Else
                w_FullName = rFullNames(w_i)
                If Ⅹファイルは存在(w_FullName, ".wav") Then
                    ' ListBox.FindString matches any item that begins with the text, ignoring
                    ' case, so a path counts as present when an item starts with it.
                    If -1 = lst音.FindString(w_FullName) Then
                        lst音.Items.Add(w_FullName)
                        LastFullName = w_FullName
                        i_File_Count = i_File_Count + 1
                    End If
                End If
            End If
        Next

        If LastFullName = "" Then
            Call ⅩMsgBox_OK_情報("追加できる  .WAV  ファイルはありません。" & gggCR2 & "あるいは、既にリスト内に存在しています。")
            zzAdd_Wav_Files_Into_lst音 = ""
        Else
            lst音.SelectedIndex = lst音.FindString(LastFullName)
            ' Remembered so the next file dialog opens in the folder the last file came from.
            mサウンドフォルダ前回使用 = Ⅹフルパス名からフォルダパス名あるいは親フォルダパス名を得る(LastFullName)
            gggbol = zzEnabledSet()
            zzAdd_Wav_Files_Into_lst音 = LastFullName
        End If

    End Function

    Private Sub btn音_Click(sender As Object, e As EventArgs) Handles btn音.Click

        Dim w_InitialDirectory As String = ""
        Dim cFileDlg As 五clsFileDlgPathMenu

        Dim w_FullNames() As String

        cFileDlg = New 五clsFileDlgPathMenu
        w_InitialDirectory = ""
        w_FullNames = {""}

        ' Mode 2 with a multi-select title; w_FullNames receives the chosen paths, which go
        ' through the same add routine as dropped files.
        If cFileDlg.ファイルダイアログ表示してファイルを選択(2, _
                                                 "複数の　サウンドファイルを選択", _
                                                 "サウンドファイル (*.wav)|*.wav", _
                                                 mサウンドフォルダ前回使用, _
                                                 w_InitialDirectory, _
                                                 w_FullNames) Then
            Call zzAdd_Wav_Files_Into_lst音(w_FullNames)
        End If

    End Sub


    Private Sub btnテスト演奏_Click(sender As Object, e As EventArgs) Handles btnテスト演奏.Click
        If mLoading Then
        Else
            If lst音.SelectedItem Is Nothing = False Then Call zzテスト演奏_COM(lst音.SelectedItem.ToString)
        End If
    End Sub

    ''' <summary>
    ''' An item is removed only when neither label uses it, and the selection then moves to the
    ''' nearest remaining item.
    ''' </summary>
    Private Sub btnリスト削除_Click(sender As Object, e As EventArgs) Handles btnリスト削除.Click

        Dim index As Integer

        If mLoading Then
        Else
            If lst音.SelectedItem Is Nothing = False Then
                Try
                    If zz現在使用されている(lst音.SelectedItem.ToString) = False Then
                        index = lst音.SelectedIndex
                        lst音.Items.RemoveAt(index)
                        ' Example: with three items, removing index 2 leaves two, so the selection
                        ' becomes Min(1, 2) = 1; removing the only item gives Min(-1, 0) = -1,
                        ' which clears the selection.
                        index = Math.Min(lst音.Items.Count - 1, index)
                        lst音.SelectedIndex = index
                    End If
                    gggbol = zzEnabledSet()
                Catch

                End Try
            End If
        End If

    End Sub

    Private Sub btnあたり音設定_Click(sender As Object, e As EventArgs) Handles btnあたり音設定.Click
        gggbol = zzあたり音設定_ハズレ音設定_COM(lblあたり)
    End Sub

    Private Sub btnハズレ音設定_Click(sender As Object, e As EventArgs) Handles btnハズレ音設定.Click
        gggbol = zzあたり音設定_ハズレ音設定_COM(lblハズレ)
    End Sub

    ''' <summary>
    ''' Copies the selected list path into the given label, warns when the file does not exist on
    ''' this system, and still sends the path as the new value.
    ''' </summary>
    Private Function zzあたり音設定_ハズレ音設定_COM(ByVal lbl As Label) As Boolean

        Dim d_New_Data_00X As String
        Dim a_New_Data As String

        If mLoading Then

            Return False

        Else
            If lst音.SelectedItem Is Nothing = True Then

                Return False

            Else

                a_New_Data = lst音.SelectedItem.ToString

                If Ⅹファイルは存在(a_New_Data, "") Then

                    lbl.Text = a_New_Data

                Else
                    Call ⅩMsgBox_OK_注意(a_New_Data & vbCrLf & "このファイルは、現在のシステムには存在しません")
                End If

                ' The same path fills both sound slots; the code string alone decides which one
                ' the handler should take.
                d_New_Data_00X = IIf(lbl Is lblあたり, "010", "001")
                RaiseEvent 新しいプロパティデーターを設定しなさい(d_New_Data_00X, True, a_New_Data, a_New_Data)


                Return zzEnabledSet()


            End If

        End If

    End Function

    Private Sub lblあたり_DoubleClick(sender As Object, e As EventArgs) Handles lblあたり.DoubleClick

        ' FindString returns -1 when no item starts with the label text, and the selection is then
        ' left as it is.
        Dim index As Integer = lst音.FindString(lblあたり.Text)

        If index >= 0 Then
            lst音.SelectedIndex = index
        End If

        ' Playback needs a selected list item, so nothing plays when the list has no selection.
        Call zzテスト演奏_COM(lblあたり.Text)

    End Sub

    Private Sub lblハズレ_DoubleClick(sender As Object, e As EventArgs) Handles lblハズレ.DoubleClick

        Dim index As Integer = lst音.FindString(lblハズレ.Text)

        If index >= 0 Then
            lst音.SelectedIndex = index
        End If

        Call zzテスト演奏_COM(lblハズレ.Text)

    End Sub

    Private Sub chk音を鳴らす_CheckStateChanged(sender As Object, e As EventArgs) Handles chk音を鳴らす.CheckStateChanged

        If mLoading Then

        Else

            Dim 音を鳴らす As Boolean = chk音を鳴らす.Checked

            ' Only the flag changes here; the empty path arguments travel with code "100".
            RaiseEvent 新しいプロパティデーターを設定しなさい("100", 音を鳴らす, "", "")

            gggbol = zzEnabledSet()

        End If

    End Sub

    ''' <summary>
    ''' Swaps the selected item with the next one and moves the selection with it; at the last item
    ''' nothing happens.
    ''' </summary>
    Private Sub btnListDN_Click(sender As Object, e As EventArgs) Handles btnListDN.Click

        Dim index As Integer
        Dim wsItemM As String
        Dim wsItemP As String

        Try
            With Me.lst音
                index = .SelectedIndex
                If index >= .Items.Count - 1 Then

                    Exit Sub

                Else

                    wsItemM = .Items(index).ToString

                    wsItemP = .Items(index + 1).ToString

                    ' Example: for items A, B, C with B selected (index 1), B and C change places
                    ' and index 2 (B) is selected.
                    .Items(index) = wsItemP

                    .Items(index + 1) = wsItemM

                    .SelectedIndex = index + 1

                End If
            End With

            btnListDN.Focus()

        Catch ex As Exception

        End Try

    End Sub

    Private Sub btnListUP_Click(sender As Object, e As EventArgs) Handles btnListUP.Click

        Dim index As Integer
        Dim wsItemM As String
        Dim wsItemP As String

        Try
            With Me.lst音
                index = .SelectedIndex
                ' Covers both the first item and a cleared selection, so neither can move up.
                If index <= 0 Then

                    Exit Sub

                Else

                    wsItemM = .Items(index).ToString

                    wsItemP = .Items(index - 1).ToString

                    .Items(index) = wsItemP

                    .Items(index - 1) = wsItemM

                    .SelectedIndex = index - 1

                End If
            End With

            btnListUP.Focus()

        Catch ex As Exception

        End Try

    End Sub

    Private Sub mnuすべて元に戻す_Click(sender As Object, e As EventArgs) Handles mnuすべて元に戻す.Click
        gggbol = zzResEtData(True)
    End Sub

    Private Sub mnu規定値にリセット_Click(sender As Object, e As EventArgs) Handles mnu規定値にリセット.Click
        gggbol = zzResEtData(False)
    End Sub

    ''' <summary>
    ''' Plays the given file to the end while most controls are disabled, then resets the enabled
    ''' states from the data.
    ''' </summary>
    Private Function zzテスト演奏_COM(ByVal ff As String) As Boolean

        If mLoading Then

            Return False

        Else
            If lst音.SelectedItem Is Nothing Then

                Return False

            Else

                Try
                    Dim bFalse_True As Boolean

                    bFalse_True = False
                    mnuすべて元に戻す.Enabled = bFalse_True
                    mnu規定値にリセット.Enabled = bFalse_True
                    btnテスト演奏.Enabled = bFalse_True
                    btn音.Enabled = bFalse_True
                    btnリスト削除.Enabled = bFalse_True
                    lst音.Enabled = bFalse_True
                    Me.Cursor = Cursors.WaitCursor
                    chk音を鳴らす.Enabled = bFalse_True
                    btnあたり音設定.Enabled = bFalse_True
                    btnハズレ音設定.Enabled = bFalse_True
                    Me.Refresh()

                    If Ⅹファイルは存在(ff, "") Then
                        ' WaitToComplete blocks the UI thread until the sound ends, which is why
                        ' the controls are disabled and the wait cursor shown first.
                        Try : My.Computer.Audio.Play(ff, AudioPlayMode.WaitToComplete) : Catch ex As Exception : MsgBox(ff & gggCR2 & ex.Message) : End Try
                    Else
                        MsgBox(ff & gggCR2 & "このファイルは存在しません")
                    End If

                    ' The two menu items are not re-enabled here; zzEnabledSet below sets them
                    ' from the data instead.
                    bFalse_True = True
                    btnテスト演奏.Enabled = bFalse_True
                    btn音.Enabled = bFalse_True
                    btnリスト削除.Enabled = bFalse_True
                    lst音.Enabled = bFalse_True
                    Me.Cursor = Cursors.Default
                    chk音を鳴らす.Enabled = bFalse_True
                    btnあたり音設定.Enabled = bFalse_True
                    btnハズレ音設定.Enabled = bFalse_True

                Catch

                End Try

            End If


            Return zzEnabledSet()

        End If

    End Function

    ''' <summary>
    ''' Case-insensitive check whether the path equals either label's path.
    ''' </summary>
    Private Function zz現在使用されている(ByVal ff As String) As Boolean

        Dim ff_Ucase As String
        Dim あたり As Boolean
        Dim ハズレ As Boolean

        ff_Ucase = UCase(ff)

        あたり = UCase(Me.lblあたり.Text) = ff_Ucase
        ハズレ = UCase(Me.lblハズレ.Text) = ff_Ucase

        Return あたり Or ハズレ

    End Function

    ''' <summary>
    ''' Fills the check box, both labels and the list from the host's current data; it does not set
    ''' mLoading itself, so callers wrap it.
    ''' </summary>
    Private Function zzコントロールすべてにデーター設定() As Boolean

        Dim w_サウンドを鳴らす As Boolean
        Dim w_サウンドを鳴らすDEF As Boolean
        Dim w_サウンドあたり As String = ""
        Dim w_サウンドあたりDEF As String = ""
        Dim w_サウンドハズレ As String = ""
        Dim w_サウンドハズレDEF As String = ""
        Dim a_FileList() As String
        Dim FileAryMax As Integer

        RaiseEvent 現在のプロパティデーターをください(w_サウンドを鳴らす, w_サウンドを鳴らすDEF, w_サウンドあたり, w_サウンドあたりDEF, w_サウンドハズレ, w_サウンドハズレDEF)

        chk音を鳴らす.Checked = w_サウンドを鳴らす

        Me.lblあたり.Text = w_サウンドあたり

        Me.lblハズレ.Text = w_サウンドハズレ

        a_FileList = {""}
        RaiseEvent 現在のサウンドファイルリストをください(a_FileList)

        FileAryMax = UBound(a_FileList)

        gggint = aaggリストボックスに_WAVファイル配列リストを入れる(lst音, a_FileList, FileAryMax)


        qqqqq("四frmDlgSound_Load WAVファイル配列リストmax = " & FileAryMax)

        Return True

    End Function

    ''' <summary>
    ''' True restores the snapshot taken at load, False the host's default values; the host is
    ''' updated first and the controls are then refilled from it.
    ''' </summary>
    Private Function zzResEtData(ByVal 元に戻す_True_規定値にリセット_False As Boolean) As Boolean

        Dim w_元に戻す_True_規定値にリセット_False As Boolean = 元に戻す_True_規定値にリセット_False
        Dim w_サウンドを鳴らす As Boolean
        Dim w_サウンドを鳴らすDEF As Boolean
        Dim w_サウンドあたり As String = ""
        Dim w_サウンドあたりDEF As String = ""
        Dim w_サウンドハズレ As String = ""
        Dim w_サウンドハズレDEF As String = ""

        ' Keeps the check box handler from sending its own "100" update while the controls are
        ' refilled.
        mLoading = True

        RaiseEvent 現在のプロパティデーターをください(w_サウンドを鳴らす, w_サウンドを鳴らすDEF, w_サウンドあたり, w_サウンドあたりDEF, w_サウンドハズレ, w_サウンドハズレDEF)

        ' IIf evaluates both branches, and all three values are sent with "111".
        RaiseEvent 新しいプロパティデーターを設定しなさい("111", _
                                                      IIf(w_元に戻す_True_規定値にリセット_False, mpサウンドを鳴らす, w_サウンドを鳴らすDEF), _
                                                      IIf(w_元に戻す_True_規定値にリセット_False, mpサウンドあたり, w_サウンドあたりDEF), _
                                                      IIf(w_元に戻す_True_規定値にリセット_False, mpサウンドハズレ, w_サウンドハズレDEF))

        gggbol = Me.zzコントロールすべてにデーター設定()
        gggbol = Me.zzEnabledSet

        mLoading = False

    End Function

    Private Function zzEnabledSet() As Boolean

        Dim w_サウンドを鳴らす As Boolean
        Dim w_サウンドを鳴らすDEF As Boolean
        Dim w_サウンドあたり As String = ""
        Dim w_サウンドあたりDEF As String = ""
        Dim w_サウンドハズレ As String = ""
        Dim w_サウンドハズレDEF As String = ""
        Dim ff As String

        RaiseEvent 現在のプロパティデーターをください(w_サウンドを鳴らす, w_サウンドを鳴らすDEF, w_サウンドあたり, w_サウンドあたりDEF, w_サウンドハズレ, w_サウンドハズレDEF)

        ' Enabled only if some current value differs from the load snapshot; for example,
        ' unchecking the flag after load enables it.
        mnuすべて元に戻す.Enabled = Not (mpサウンドを鳴らす = w_サウンドを鳴らす And mpサウンドあたり = w_サウンドあたり And mpサウンドハズレ = w_サウンドハズレ)

        ' Enabled only if some current value differs from its default.
        mnu規定値にリセット.Enabled = Not (w_サウンドを鳴らす = w_サウンドを鳴らすDEF And w_サウンドあたり = w_サウンドあたりDEF And w_サウンドハズレ = w_サウンドハズレDEF)

        If lst音.SelectedItem Is Nothing = False Then

            ff = UCase(lst音.SelectedItem.ToString)
            ' A list item can be removed only if neither label uses it and it is neither default
            ' path; all comparisons are upper-cased.
            btnリスト削除.Enabled = Not zz現在使用されている(ff) And ff <> UCase(w_サウンドあたりDEF) And ff <> UCase(w_サウンドハズレDEF)

            btnあたり音設定.Enabled = UCase(Me.lblあたり.Text) <> ff
            btnハズレ音設定.Enabled = UCase(Me.lblハズレ.Text) <> ff
            btnテスト演奏.Enabled = True

        Else

            btnリスト削除.Enabled = False
            btnあたり音設定.Enabled = False
            btnハズレ音設定.Enabled = False
            btnテスト演奏.Enabled = False

        End If

        Return True

    End Function


    ''' <summary>
    ''' A show starting while the dialog is visible closes the dialog.
    ''' </summary>
    Private Sub イベントgAppEventMaker_カードショー開始と停止(ByVal r開始true停止false As Boolean) Handles イベントgAppEventMaker.カードショー開始と停止
        If Me.Visible Then
            If r開始true停止false Then Call mnu閉じる_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub イベントgAppEventMaker_スイスイとユラユラ開始と停止() Handles イベントgAppEventMaker.スイスイとユラユラ開始と停止
        ' The dialog closes only when either of those modes is running and the dialog is visible.
        If ppスイスイフラフラ_いずれかあるいは両方_を実行中 And Me.Visible Then
            Call mnu閉じる_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub イベントgAppEventMaker_フォームの表示と消去(ByVal rフォーム名ID As Integer, _
                                                                ByVal r表示True消去False As Boolean) Handles イベントgAppEventMaker.フォームの表示と消去
        Dim w_消去時にisOK As Boolean

        ' The host decides, given both window IDs and the change, whether this dialog should
        ' close.
        RaiseEvent 他のウインドウが表示あるいは非表示になりました(mMe_gmDlgID, rフォーム名ID, r表示True消去False, w_消去時にisOK)

        If w_消去時にisOK Then Call mnu閉じる_Click(Nothing, Nothing)
    End Sub

    Private Sub イベントgAppEventMaker_サウンドファイルの実行を開始します(ByVal rサウンドファイル As String) Handles イベントgAppEventMaker.サウンドファイルの実行を開始します

        If Me.Visible Then

            ' The selection is changed under mLoading so SelectedIndexChanged does not recompute
            ' enabled states; an unlisted file gives -1 and clears the selection.
            mLoading = True

            lst音.SelectedIndex = lst音.FindString(rサウンドファイル)

            mLoading = False

        End If
    End Sub

#Region "Avoid Warnings"

    ''' <summary>
    ''' Set from gAppEventMaker in Load and cleared in Disposed; its events drive the closing and
    ''' selection handlers above.
    ''' </summary>
    Private WithEvents イベントgAppEventMaker As 五clsEventMaker

#End Region

End Class
