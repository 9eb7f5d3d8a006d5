''' <summary>
''' A modal dialog that lets the user pick a new grid layout (columns × rows), cell size and two
''' colours for an image list whose data and drawing stay with whoever handles its events. On Load
''' it raises two events whose ByRef arguments are filled with size limits and the current list
''' settings, then copies those settings into the OLD fields as a baseline. Each change made through
''' the 16×12 selector grid on pctSet, the six size labels or the colour picker updates the m fields
''' and calls zzNewSizeSet, which raises the drawing event and re-enables the menus only when a
''' value differs from the baseline. Applying raises 新しいサイズが決定されました with the final values and
''' closes, and aa_DlgShow then returns whether that path was taken. The selector grid keeps its
''' cell layout in Static locals, so op 0 must build it before op 1 or op 2 is used.
''' </summary>
Public Class 四frmDlgPctFilesListCHG

    Private mUserName As String = ""

    ''' <summary>
    ''' Filled by the data event; in the selector, any selectable cell whose column × row product is
    ''' below this value is painted as used and can no longer be chosen.
    ''' </summary>
    Private m使用中リストIDX As Integer               'このウインドウを操作(聞きに来た)時の、メインリストの位置（シートの枚数ｘ値）

    ''' <summary>
    ''' Compared with mListMax in zzNewSizeSet: a new layout smaller than this count sets the flag
    ''' that makes apply ask for confirmation.
    ''' </summary>
    Private m現在の登録枚数 As Integer                'このウインドウで操作されている画像リストの枚数(このウインドウのリスト数)

    ''' <summary>
    ''' Filled by the limits event in Load; apply compares the form's own Width and Height against
    ''' these two limits.
    ''' </summary>
    Private mフォーム最大制限WD As Integer            '現在のメインリストのフォーム最大制限の幅
    Private mフォーム最大制限HT As Integer            '　　　　　　　　　　　　　　　　　　高さ
    Private mフォームとPct差分WD As Integer           'フォーム幅とPCboxの幅の差 ( PCboxは、clientボックスにぴったりフィットしているので、メニュー等はClient外だから )
    Private mフォームとPct差分HT As Integer           ' フォーム高さとPCboxの高さの差

    Private mLoading As Integer = 0

    ''' <summary>
    ''' Reset to False in Load and on cancel; only the apply path sets it True, after both
    ''' confirmations pass, and aa_DlgShow returns it once ShowDialog ends.
    ''' </summary>
    Private mDlgRetunOK As Boolean = False              'メインフォームに、ウインドウズサイズ再設定してOKの返事

    Private mMenuHight As Integer

    ''' <summary>
    ''' Captured in Load before the panel is ever collapsed; btnSize_Click restores to it and treats
    ''' anything under half of it as collapsed.
    ''' </summary>
    Private mpnlSizeSetDefHeight As Integer             '格納用Panelのデフォールトの高さ

    ''' <summary>
    ''' Created in Load on pnlSizeSet with lblHit's colour, stretched by
    ''' zzSetCurSizeAndPos_Waku_Label from the first grid cell to the chosen one, and deleted on
    ''' closing.
    ''' </summary>
    Private mWaku As New 五clsWakuwaku

    ''' <summary>
    ''' Built by zzサイズラベルの操作 op 100 and emptied by op 101; indexes 0 to 5 match _lblSize_0 to
    ''' _lblSize_5.
    ''' </summary>
    Private mラベル() As Label                          'サイズ、IDX制御のためのLabelの集合


    ''' <summary>
    ''' After a grid click this becomes mListColX × mListLowY, e.g. 7 × 5 = 35.
    ''' </summary>
    Private mListMax As Integer                         '画像リストの要素数　（リストの現在数）

    Private mListColX As Integer                        '画像リストの列数（一行に並ぶシートの枚数）
    ''' <summary>
    ''' Taken from the numeric text of whichever size label is highlighted.
    ''' </summary>
    Private mListItemWDHT As Integer
    Private mListLowY As Integer
    Private mListPichXY As Integer


    Private mBmpMaxHT As Integer


    ''' <summary>
    ''' Snapshot of the values received in Load; zzIsChanged_SizeAndColor and zzIsChanged_Color
    ''' compare the live fields against these, and the colour undo copies two of them back.
    ''' </summary>
    Private mListMaxOLD As Integer
    Private mListColXOLD As Integer
    Private mListItemWDHTOLD As Integer
    Private mListLowYOLD As Integer
    Private mListPichXYOLD As Integer
    Private mBmpMaxHTOLD As Integer

    ''' <summary>
    ''' Colour values kept as integers so they can be exchanged directly with the colour picker's
    ''' CboxCurMainColor and its change event.
    ''' </summary>
    Private mリストセル枠色 As Integer

    Private mリストの配色背景 As Integer


    Private mリストセル枠色OLD As Integer

    Private mリストの配色背景OLD As Integer


    ''' <summary>
    ''' Recomputed by zzNewSizeSet as mListMax &lt; m現在の登録枚数.
    ''' </summary>
    Private m画像の数が_rFileRects_より多い As Boolean


    ''' <summary>
    ''' The handler is expected to fill the four limit values through the ByRef arguments; raised
    ''' once, in Load.
    ''' </summary>
    Public Event 最大制限フォームサイズ_を知らせてください(ByRef rUserName As String _
        , ByRef wフォーム最大制限WD As Integer _
        , ByRef wフォーム最大制限HT As Integer _
        , ByRef wフォームとPct差分WD As Integer _
        , ByRef wフォームとPct差分HT As Integer _
        )

    ''' <summary>
    ''' Raised once in Load; the handler fills the form size, list position, registered count and
    ''' every list setting, and can also replace the rectangle array since it is passed ByRef.
    ''' </summary>
    Public Event 画像リストのデーターをください(ByRef rUserName As String _
        , ByRef rwFormWD As Integer _
        , ByRef rwFormHT As Integer _
        , ByRef rw使用中リストIDX As Integer _
        , ByRef rw現在の登録枚数 As Integer _
        , ByRef rwpctFileList As PictureBox _
        , ByRef rwlblFile As Label _
        , ByRef rwLRects() As Rectangle _
        , ByRef rwListMax As Integer _
        , ByRef rwListColX As Integer _
        , ByRef rwListLowY As Integer _
        , ByRef rwListPichXY As Integer _
        , ByRef rwListItemWDHT As Integer _
        , ByRef rwリストセル枠色 As Integer _
        , ByRef rwリストの配色背景 As Integer _
        )


    ''' <summary>
    ''' Raised from zzNewSizeSet after every change, asking the handler to redraw the preview on
    ''' this form with the current settings.
    ''' </summary>
    Public Event 画像リストを呼び出し元に描画してください(ByRef rUserName As String _
        , ByRef fm As Form _
        , ByRef rw使用中リストIDX As Integer _
        , ByRef rwpctFileList As PictureBox _
        , ByRef rwlblFile As Label _
        , ByRef rwLRects() As Rectangle _
        , ByRef rwListMax As Integer _
        , ByRef rwListColX As Integer _
        , ByRef rwListLowY As Integer _
        , ByRef rwListPichXY As Integer _
        , ByRef rwListItemWDHT As Integer _
        , ByRef rwリストセル枠色 As Integer _
        , ByRef rwリストの配色背景 As Integer _
        )


    ''' <summary>
    ''' Raised only from the apply menu, carrying the form's current Width and Height together with
    ''' the chosen list settings.
    ''' </summary>
    Public Event 新しいサイズが決定されました(ByRef rUserName As String _
        , ByRef rwFormWD As Integer _
        , ByRef rwFormHT As Integer _
        , ByRef rw使用中リストIDX As Integer _
        , ByRef rwpctFileList As PictureBox _
        , ByRef rwlblFile As Label _
        , ByRef rwLRects() As Rectangle _
        , ByRef rwListMax As Integer _
        , ByRef rwListColX As Integer _
        , ByRef rwListLowY As Integer _
        , ByRef rwListPichXY As Integer _
        , ByRef rwListItemWDHT As Integer _
        , ByRef rwリストセル枠色 As Integer _
        , ByRef rwリストの配色背景 As Integer _
        )

    ''' <summary>
    ''' Starts with a single element and is passed ByRef to all three list events, so its length is
    ''' whatever the handlers leave in it.
    ''' </summary>
    Public mFileRects(0) As Rectangle               'ホンモノのサイズ--原版


    ''' <summary>
    ''' Created at the end of Load; WithEvents routes its colour changes to o色見本_OnCboxColorChanged.
    ''' </summary>
    Private WithEvents o色見本 As 五clsColorSetUa = Nothing
    ''' <summary>
    ''' Handed to the colour picker's constructor; while it is True both colour routines return at
    ''' once.
    ''' </summary>
    Private flg_o色見本Loading As Boolean = True

    ''' <summary>
    ''' Delegates saving or restoring the form's size and position to gggAppIniFile, keyed by
    ''' mUserName with a fixed suffix; returns False when gggAppIniFile is Nothing.
    ''' </summary>
    Private Function zzAppIniFileOp(Load_0_QueryUnload_1_Resize_2_DoIniSave_3 As Long) As Boolean

        If gggAppIniFile Is Nothing Then Return False

        Return gggAppIniFile.aaAppIniFileOp_フォームサイズと位置だけ_共通処理(CInt(Load_0_QueryUnload_1_Resize_2_DoIniSave_3) _
                        , Me _
                        , mUserName & "-2846" _
                        )

    End Function

    ''' <summary>
    ''' An empty user name returns False without showing the form; the name is stored before
    ''' ShowDialog because Load raises every event with it.
    ''' </summary>
    Public Function aa_DlgShow(ByRef rUserName As String) As Boolean

        If rUserName = vbNullString Then Return False

        mUserName = rUserName

        ' When the saved position cannot be restored, ⅩFormMove places the form instead.
        If zzAppIniFileOp(0) = False Then

            gggint = CInt(ⅩFormMove(1220, Me, False, 0, 0, 0, 0, 0, False, Nothing))

        End If

        ' ShowDialog blocks until one of the menu handlers calls Close, so the flag read next is
        ' final.
        Me.ShowDialog()

        Return mDlgRetunOK

    End Function

    ''' <summary>
    ''' Disposes the colour picker, saves size and position through op 1, then removes the selection
    ''' frame.
    ''' </summary>
    Private Sub 四frmDlgPctFilesIOListChg_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        o色見本.Dispose()

        gggint = CInt(zzAppIniFileOp(1))

        gggbol = mWaku.aa_Delete()

    End Sub

    Private Sub 四frmDlgPctFilesIOListChg_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' Held at -1 for the whole of Load and returned to 0 at its end.
        mLoading = -1

        mMenuHight = mnuMain.Height

        ' The menu lies inside the client area, so the preview picture box is shifted down by the
        ' menu's height.
        pctChgList.SetBounds(0, mMenuHight, 0, 0, BoundsSpecified.Location)

        Dim aPctSizeWD As Integer
        Dim aPctSizeHT As Integer


        Dim iIDX As Integer

        ' Op 100 fills mラベル first; op 1 further down needs the array.
        zzサイズラベルの操作(100, iIDX)

        RaiseEvent 最大制限フォームサイズ_を知らせてください(mUserName _
                    , mフォーム最大制限WD _
                    , mフォーム最大制限HT _
                    , mフォームとPct差分WD _
                    , mフォームとPct差分HT _
                    )
        ' The form size comes back in local variables and is applied only after the baseline
        ' snapshot is taken.
        RaiseEvent 画像リストのデーターをください(mUserName _
                    , aPctSizeWD _
                    , aPctSizeHT _
                    , m使用中リストIDX _
                    , m現在の登録枚数 _
                    , pctChgList _
                    , lblFileChg _
                    , mFileRects _
                    , mListMax _
                    , mListColX _
                    , mListLowY _
                    , mListPichXY _
                    , mListItemWDHT _
                    , mリストセル枠色 _
                    , mリストの配色背景 _
                    )


        ' Baseline for change detection: until a value differs from these, both change menus stay
        ' disabled.
        mListMaxOLD = mListMax

        mListColXOLD = mListColX
        mListItemWDHTOLD = mListItemWDHT
        mListLowYOLD = mListLowY
        mListPichXYOLD = mListPichXY
        mBmpMaxHTOLD = mBmpMaxHT
        mリストセル枠色OLD = mリストセル枠色
        mリストの配色背景OLD = mリストの配色背景


        Me.Icon = frmMain.Icon

        ' Only the size comes from the handler; the position set by the ini restore or ⅩFormMove
        ' is kept.
        Me.SetBounds(Me.Left, Me.Top, aPctSizeWD, aPctSizeHT)

        pnlSizeSet.SetBounds(0, mMenuHight, 0, 0, BoundsSpecified.Location)

        lblFileChg.BringToFront()
        lblFileChg.BackColor = Color.White


        pnlSizeSet.BringToFront()

        lblHit.BringToFront()

        ' The frame is drawn on pnlSizeSet with width 3 in lblHit's colour, so frame and hit label
        ' match.
        gggbol = mWaku.aa_Make(pnlSizeSet, 3, lblHit.BackColor)

        ' Provisional placement only; op 2 below moves the frame onto the current layout's cell.
        gggbol = mWaku.aa_位置サイズ_Set(100, 100, 200, 200, 0)

        gggbol = mWaku.aa_BringToFront()

        mpnlSizeSetDefHeight = pnlSizeSet.Height

        ' btnSize spans the panel's full client width and stays visible when the panel is
        ' collapsed.
        btnSize.SetBounds(0, 0, pnlSizeSet.ClientRectangle.Width, btnSize.Height, BoundsSpecified.All)

        ' Op 0 builds the selector grid and its Static state; op 2 then frames the cell matching
        ' the received column and row counts.
        zz画像リスト変更用グラフの描画とマウスチェック(0, 0, 0, 0, 0)

        zz画像リスト変更用グラフの描画とマウスチェック(2, mListColX, mListLowY, 0, 0)


        ' Op 1 highlights the size label whose text equals the received item size.
        Call zzサイズラベルの操作(1, mListItemWDHT)

        m画像の数が_rFileRects_より多い = False

        ' Draws the first preview and sets the flag, menus and count label from the received
        ' values.
        zzNewSizeSet()

        '配色見本の レインボーカラーコードボックスを作成する。

        o色見本 = New 五clsColorSetUa(flg_o色見本Loading, pnlSizeSet, 240, 19, 212, 200 _
                 , True _
                 , 五clsColorSetUa.EnmCboxMainPich.Pich3 _
                 , 五clsColorSetUa.EnmGradationBoxSize.GBS3 _
                 , 五clsColorSetUa.EnmCboxGradationType.g2 _
                 , 五clsColorSetUa.EnmFrameWidth.FRMW3 _
                 , 五clsColorSetUa.EnmOutSideLineWidth.OSLW3 _
                     , 16711680 _
                     , 12632256 _
                     )

        ' Shows the colour of whichever option, background or cell frame, is currently checked.
        Call o色見本opt背景色optセル枠色_ColorSelect()

        ' Forced off after setup, whatever the earlier calls left them as.
        mnuすべて適用して閉じる.Enabled = False
        mnu色を元に戻す.Enabled = False

        mDlgRetunOK = False

        mLoading = 0


    End Sub

    Private Sub pctSet_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles pctSet.MouseDown

        ' Records the press; MouseUp acts only when its own check with the matching code returns
        ' True.
        gggint = CInt(Ⅹマウスイベント検査2022(1300, CInt(e.Button), e.X, e.Y, 2, 2, 2, 2, False))

    End Sub

    Private Sub pctSet_MouseUp(sender As Object, e As MouseEventArgs) Handles pctSet.MouseUp

        Dim ix As Integer
        Dim iy As Integer

        If Ⅹマウスイベント検査2022(1320, CInt(e.Button), e.X, e.Y, 2, 2, 2, 2, False) = False Then Return

        ' Op 1 returns True only for a selectable cell and fills ix and iy; e.g. a click at (100,
        ' 60) gives column (94 \ 14) + 1 = 7 and row (56 \ 14) + 1 = 5, so the list becomes 35
        ' entries.
        If zz画像リスト変更用グラフの描画とマウスチェック(1, e.X, e.Y, ix, iy) Then

            mListColX = ix
            mListLowY = iy

            mListMax = mListColX * mListLowY                        '画像リストの要素数は、グラフの選択によって変化する

            zzNewSizeSet()

        End If

    End Sub

    ''' <summary>
    ''' Toggles the panel: e.g. with a default height of 300, a 23-pixel button and 2 pixels of
    ''' border, a click collapses it to 25; 25 is below 150, so the next click restores 300.
    ''' </summary>
    Private Sub btnSize_Click(sender As Object, e As EventArgs) Handles btnSize.Click

        With pnlSizeSet

            If .Height < mpnlSizeSetDefHeight \ 2 Then
                .Height = mpnlSizeSetDefHeight
            Else
                .Height = btnSize.Height + ((.Height) - .ClientRectangle.Height)
            End If


        End With

    End Sub

    Private Sub mnuすべて適用して閉じる_Click(sender As Object, e As EventArgs) Handles mnuすべて適用して閉じる.Click
        'メインのウインドウに、設定を戻して、ウインドウサイズも設定してフォームを閉じる

        mDlgRetunOK = False

        ' Both questions default to Cancel; cancelling leaves the dialog open with all settings
        ' kept.
        If m画像の数が_rFileRects_より多い = True Then
            If MsgBox("現在の設定で、画像ファイルリストを変更すると、" & gggCR2 _
                           & "リストに登録されている、ファイルデーターの一部が、" & gggCR2 _
                           & "消えてしまって、復活はできません。" & gggCR2 _
                           & "ユーザーの手作業による、再登録が必要になります。" & gggCR2 _
                           & "よろしいですか？" & gggCR2 _
                           , MsgBoxStyle.Exclamation Or MsgBoxStyle.OkCancel Or MsgBoxStyle.DefaultButton2 _
                           , "ファイルリストの変更") = MsgBoxResult.Cancel Then Exit Sub
        End If

        'まず、フォームの最大制限と、フォームの表示で、評価枚数分が表示できないのなら、
        'ここでユーザーの承諾を取る

        If Me.Width > mフォーム最大制限WD Or Me.Height > mフォーム最大制限HT Then
            If MsgBox("現在の設定で、画像ファイルリストを変更すると、" & gggCR2 _
                           & "呼び出し元のウインドウのサイズが、最大制限サイズを超えます。" & gggCR2 _
                           & "よろしいですか？" & gggCR2 _
                           , MsgBoxStyle.Exclamation Or MsgBoxStyle.OkCancel Or MsgBoxStyle.DefaultButton2 _
                           , "ファイルリストの変更") = MsgBoxResult.Cancel Then Exit Sub
        End If

        ' Reached only after both checks pass, so the caller sees True only when the event below
        ' was raised.
        mDlgRetunOK = True

        RaiseEvent 新しいサイズが決定されました(mUserName _
                   , Me.Width _
                   , Me.Height _
                   , m使用中リストIDX _
                   , pctChgList _
                   , lblFileChg _
                    , mFileRects _
                    , mListMax _
                    , mListColX _
                    , mListLowY _
                    , mListPichXY _
                    , mListItemWDHT _
                    , mリストセル枠色 _
                    , mリストの配色背景 _
                    )

        ' Op 101 drops the label references before the form closes.
        Call zzサイズラベルの操作(101, 0)

        Me.Close()

    End Sub

    Private Sub mnuすべてキャンセルして閉じる_Click(sender As Object, e As EventArgs) Handles mnuすべてキャンセルして閉じる.Click

        mDlgRetunOK = False

        ' Nothing is raised, so the handler receives none of the changes made here.
        Call zzサイズラベルの操作(101, 0)

        Me.Close()

    End Sub

    ''' <summary>
    ''' Restores only the two colours to their baseline; layout and item size stay as chosen.
    ''' </summary>
    Private Sub mnu色を元に戻す_Click(sender As Object, e As EventArgs) Handles mnu色を元に戻す.Click

        mリストセル枠色 = mリストセル枠色OLD

        mリストの配色背景 = mリストの配色背景OLD

        gggbol = zzNewSizeSet()

        Call o色見本opt背景色optセル枠色_ColorSelect()


    End Sub

    Private Sub _lblSize_0_Click(sender As Object, e As EventArgs) Handles _lblSize_5.Click, _lblSize_4.Click _
                                            , _lblSize_3.Click, _lblSize_1.Click, _lblSize_0.Click, _lblSize_2.Click

        Dim iIDX As Integer

        'クリックした位置を反映する.

        iIDX = CInt( _
            IIf(sender.Equals(_lblSize_0), 0 _
                                            , IIf(sender.Equals(_lblSize_1), 1 _
                                                            , IIf(sender.Equals(_lblSize_2), 2 _
                                                                            , IIf(sender.Equals(_lblSize_3), 3 _
                                                                                            , IIf(sender.Equals(_lblSize_4), 4 _
                                                                                                            , IIf(sender.Equals(_lblSize_5), 5 _
                                                                                                                            , -1)))))) _
                )

        If iIDX < 0 Then
            Debug.Print("_lblSize_(0) 何もしない")
            Exit Sub
        End If

        ' Highlights the clicked label and sets mListItemWDHT from its text before the preview is
        ' redrawn.
        zzサイズラベルの操作(0, iIDX)

        zzNewSizeSet()


    End Sub

    Private Sub optセル枠色_CheckedChanged(sender As Object, e As EventArgs) Handles optセル枠色.CheckedChanged

        Call o色見本opt背景色optセル枠色_ColorSelect()

    End Sub

    Private Sub opt背景色_CheckedChanged(sender As Object, e As EventArgs) Handles opt背景色.CheckedChanged

        Call o色見本opt背景色optセル枠色_ColorSelect()

    End Sub

    ''' <summary>
    ''' The picker shows the background colour when opt背景色 is checked, otherwise the cell frame
    ''' colour.
    ''' </summary>
    Private Sub o色見本opt背景色optセル枠色_ColorSelect()

        If flg_o色見本Loading = True Then Return

        If o色見本 Is Nothing Then Return

        o色見本.CboxCurMainColor = CInt(IIf(opt背景色.Checked = True _
                , mリストの配色背景 _
                , mリストセル枠色 _
                ))


    End Sub

    Private Sub o色見本_OnCboxColorChanged(ByVal rCurMainColor As Integer _
                                                               , ByVal rCurColor As Integer _
                                                                   , ByVal rChangeMode As 五clsColorSetUa.EnmColorChangeMode _
                                                                          , rEventMouseUp As Boolean _
                                                                                 ) Handles o色見本.OnCboxColorChanged

        If flg_o色見本Loading = True Then Return

        ' Negative colours are ignored.
        If rCurColor < 0 Then Return

        ' Only a mouse-up stores the colour and redraws the preview; changes reported without it
        ' leave the fields as they are.
        If rEventMouseUp = True Then


            If opt背景色.Checked = True Then
                mリストの配色背景 = rCurColor
            Else
                mリストセル枠色 = rCurColor
            End If
            gggbol = zzNewSizeSet()
        End If

    End Sub

    ''' <summary>
    ''' True when any of the eight size or colour values differs from the baseline; drives the apply
    ''' menu.
    ''' </summary>
    Private Function zzIsChanged_SizeAndColor() As Boolean

        zzIsChanged_SizeAndColor = Not ((mListMaxOLD = mListMax) _
          And (mListColXOLD = mListColX) _
          And (mListItemWDHTOLD = mListItemWDHT) _
           And (mListLowYOLD = mListLowY) _
            And (mListPichXYOLD = mListPichXY) _
          And (mBmpMaxHTOLD = mBmpMaxHT) _
            And (mリストセル枠色OLD = mリストセル枠色) _
          And (mリストの配色背景OLD = mリストの配色背景) _
          )

    End Function

    ''' <summary>
    ''' True when either colour differs from the baseline; drives the colour undo menu.
    ''' </summary>
    Private Function zzIsChanged_Color() As Boolean

        zzIsChanged_Color = Not ((mリストセル枠色OLD = mリストセル枠色) _
          And (mリストの配色背景OLD = mリストの配色背景) _
          )

    End Function


    ''' <summary>
    ''' Op 0 builds the 16×12 selector grid, op 1 hit-tests a click and on success moves the frame
    ''' and returns the column and row counts, op 2 frames the cell of the current layout, and op 3
    ''' converts a point into counts; the Static state lets ops 1 to 3 reuse what op 0 built.
    ''' </summary>
    Private Function zz画像リスト変更用グラフの描画とマウスチェック(ByVal op As Integer _
                                                           , ByVal X As Integer _
                                                           , ByVal Y As Integer _
                                                           , ByRef wListColX As Integer _
                                                           , ByRef wListLowY As Integer _
                                                           ) As Boolean
        '
        'フォームのサイズは変わらない
        'ピクチャーボックスのクリックした位置だけサイズを変更した黄緑の長方形枠を表示する前の設定を取り消して
        'クリックした位置に、黄緑の枠を表示する

        Static runRects(0) As RECT

        ' Arrays are 1-based by cell; runbBlock True means selectable, runNum is 0 for selectable,
        ' 1 for below the minimum layout and 2 for used by the current list position.
        Static runbBlock(0) As Boolean
        Static runNum(0) As Integer

        ' iWD_1件 holds the total cell count, 16 × 12 = 192.
        Static iListCol_計 As Integer
        Static iListLow_計 As Integer
        Static iWD_1件 As Integer
        Static Pch As Integer

        Static iHJskCol As Integer
        Static iHJskRow As Integer

        ' Bounding box of the whole grid, letting op 1 reject clicks outside it before scanning
        ' the cells.
        Static aX1 As Integer
        Static aY1 As Integer
        Static aX2 As Integer
        Static aY2 As Integer

        Dim bol As Boolean

        Dim pctLeft As Integer
        Dim pctTop As Integer

        Dim iHit_1段 As Integer


        ' Picture box offsets that turn cell coordinates into pnlSizeSet coordinates for lblHit
        ' and the frame.
        pctLeft = pctSet.Left
        pctTop = pctSet.Top

        bol = True

        Select Case op
            Case 0

                '新規作成

                iHit_1段 = btnSize.Height
                iListCol_計 = 16                                         '横１６件の標準数　設定
                iListLow_計 = 12                                         '奥行き１２件の標準数　設定
                iWD_1件 = iListCol_計 * iListLow_計

                Dim iRIDX_F As Integer

                ' ReDim to 192 gives indexes 0 to 192; cells use 1 to 192.
                ReDim runRects(iWD_1件)
                ReDim runbBlock(iWD_1件)
                ReDim runNum(iWD_1件)

                ' Width 14 × 16 + 1 + 6 = 231 and height 14 × 12 + 1 + 4 = 173: 14-pixel cells
                ' starting at (6, 4), plus one pixel for the last border.
                pctSet.SetBounds(0, iHit_1段, (14 * iListCol_計) + 1 + 6, (14 * iListLow_計) + 1 + 4)


                Dim wX As Integer
                Dim wY As Integer
                Dim wCol As Integer


                For iRIDX_F = 0 To iWD_1件 - 1

                    ' Zero-based index to column and row; e.g. index 37 is column 5, row 2, a cell
                    ' at (76, 32) stored in slot 38.
                    iHJskCol = iRIDX_F Mod iListCol_計
                    iHJskRow = iRIDX_F \ iListCol_計

                    wX = 6 + (iHJskCol * 14)
                    wY = 4 + (iHJskRow * 14)

                    wCol = iRIDX_F + 1

                    gggint = SetRect(runRects(wCol), wX, wY, wX + 14, wY + 14)

                    ' Selectable only when the 1-based column exceeds 5 and the row exceeds 3, so
                    ' the smallest layout that can be chosen is 6 × 4.
                    runbBlock(wCol) = ((iHJskCol + 1 > 5) And (iHJskRow + 1 > 3))
                    runNum(wCol) = CInt(IIf((runbBlock(wCol) = True), 0, 1))

                Next

                '背景に枠と色をつける

                Dim wPenBnk As New Pen(Color.Black, 1)


                If Not (wPenBnk Is Nothing) Then

                    For iRIDX_F = 1 To iWD_1件


                        ' Every fourth cell in a row (columns 4, 8, 12, 16) and the whole of rows
                        ' 4, 8 and 12 get a tint, marking the grid in blocks of four.
                        Pch = CInt(IIf(((iRIDX_F Mod 4 = 0) _
                                                Or ((iRIDX_F > 48) And (iRIDX_F <= 64)) _
                                                Or ((iRIDX_F > 112) And (iRIDX_F <= 128)) _
                                                Or ((iRIDX_F > 176) And (iRIDX_F <= 192)) _
                                            ), 15856113, ⅩColor構造体_to_色値(Color.White)))

                        ' Cells that cannot be chosen get a fixed fill instead of the tint.
                        Pch = CInt(IIf(runbBlock(iRIDX_F), Pch, 12632256))

                        gggbol = ⅩImageFillRect(pctSet.Image, Pch, runRects(iRIDX_F).lll, runRects(iRIDX_F).ttt, runRects(iRIDX_F).rrr - runRects(iRIDX_F).lll, runRects(iRIDX_F).bbb - runRects(iRIDX_F).ttt, False)

                        gggint = CInt(ⅩImage_描画長方形枠_線幅指定_ペン指定(pctSet.Image _
                                                                            , runRects(iRIDX_F) _
                                                                            , wPenBnk _
                                                                      ))

                    Next


                    For iRIDX_F = 0 To iWD_1件 - 1

                        iHJskCol = (iRIDX_F Mod iListCol_計) + 1
                        iHJskRow = (iRIDX_F \ iListCol_計) + 1

                        ' E.g. with a list position of 50, the cell at column 7, row 7 gives 49 <
                        ' 50 and is marked used, while column 8, row 7 gives 56 and stays
                        ' selectable.
                        If (iHJskCol * iHJskRow) < m使用中リストIDX Then

                            wCol = iRIDX_F + 1

                            If runbBlock(wCol) = True Then

                                '既存データーファイルで使用済みブロック色ぬり

                                gggbol = ⅩImageFillRect(pctSet.Image, 7368959, runRects(wCol).lll, runRects(wCol).ttt, runRects(wCol).rrr - runRects(wCol).lll, runRects(wCol).bbb - runRects(wCol).ttt, False)

                                gggint = CInt(ⅩImage_描画長方形枠_線幅指定_ペン指定(pctSet.Image _
                                                                            , runRects(wCol) _
                                                                            , wPenBnk _
                                                                      ))


                                ' Used cells become unselectable and get runNum 2, so op 1 shows
                                ' the list-position message for them.
                                runbBlock(wCol) = False
                                runNum(wCol) = 2

                            End If

                        End If

                    Next

                    wPenBnk.Dispose()

                End If

                ' Grid box from cell 1's top-left (6, 4) to cell 192's bottom-right (230, 172).
                aX1 = runRects(1).lll
                aY1 = runRects(1).ttt
                aX2 = (runRects(iWD_1件).rrr)
                aY2 = (runRects(iWD_1件).bbb)

                pctSet.Refresh()


                ' The hit label is sized to one cell; later calls only move it.
                lblHit.SetBounds(0, 0, 14, 14, BoundsSpecified.Size)


                bol = True

            Case 1

                ' Starts False so any click outside a selectable cell returns False.
                bol = False


                '呼び出し側　クリックした座標
                If X > aX1 And Y > aY1 Then
                    If X < aX2 And Y < aY2 Then


                        Dim ii As Integer
                        For ii = 1 To iWD_1件
                            With runRects(ii)
                                If X > .lll And Y > .ttt Then
                                    If X < .rrr And Y < .bbb Then


                                        If runbBlock(ii) = True Then

                                            'クリックした番地が有効なら (runbBlock(ii) = True) で

                                            bol = zzSetCurSizeAndPos_Waku_Label(runRects, ii, pctLeft, pctTop)

                                            If bol = False Then Exit For

                                            bol = zz画像リスト変更用グラフの描画とマウスチェック(3, X, Y, wListColX, wListLowY)

                                        Else
                                            ' runNum 2 means the cell is blocked by the current
                                            ' list position; otherwise it is below the 6 × 4
                                            ' minimum.
                                            If runNum(ii) = 2 Then
                                                MsgBox("現在表示している選択ファイルの位置が" & gggCR2 _
                                                & "新しいリストの最大位置を超えるので" & gggCR2 _
                                                & "現在のリスト数を少なくできません。" & gggCR2 _
                                                & "もっと多いリスト数を選択してください。" & gggCR2 _
                                                & "現在のリスト数を、少なくしたいのであれば、" & gggCR2 _
                                                & "[ 閉じる ] ボタンで、メインリストに戻り" & gggCR2 _
                                                & "現在の選択ファイルの位置を" & gggCR2 _
                                                & "小さい方向へ変更してください。" _
                                                , MsgBoxStyle.Exclamation, "現在の選択ファイルの位置！！")


                                            Else

                                                MsgBox("選択した位置では、新しいリストのサイズは" & gggCR2 _
                                                          & "高さあるいは幅の、最小制限サイズより小さくなります。" & gggCR2 _
                                                          & "高さあるいは幅の選択位置を、大きくしてください。" _
                                                          , MsgBoxStyle.Exclamation, "新しいリストのサイズ選択")

                                            End If


                                            bol = False

                                        End If
                                        Exit For

                                    End If
                                End If
                            End With
                        Next

                    End If
                End If


            Case 2

                Dim wCol As Integer

                ' Finds the cell whose 1-based column and row equal the current layout; if none
                ' matches, bol keeps its initial True and nothing moves.
                For wCol = 0 To iWD_1件 - 1

                    iHJskCol = (wCol Mod iListCol_計) + 1
                    iHJskRow = (wCol \ iListCol_計) + 1


                    If iHJskCol = mListColX And iHJskRow = mListLowY Then

                        bol = zzSetCurSizeAndPos_Waku_Label(runRects, wCol + 1, pctLeft, pctTop)

                        Exit For

                    End If


                Next
            Case 3

                ' Same 6/4 origin and 14-pixel pitch as op 0; e.g. (100, 60) gives column 7 and
                ' row 5.
                wListColX = CInt((X - 6) \ 14) + 1
                wListLowY = CInt((Y - 4) \ 14) + 1

                bol = True


        End Select

        zz画像リスト変更用グラフの描画とマウスチェック = bol

    End Function

    ''' <summary>
    ''' Places lblHit on the chosen cell and stretches the frame from cell 1 to it inclusive; e.g.
    ''' column 7, row 5 has right 104 and bottom 74, giving a frame 104 − 6 + 1 = 99 wide and 74 − 4
    ''' + 1 = 71 high.
    ''' </summary>
    Private Function zzSetCurSizeAndPos_Waku_Label(ByRef rc() As RECT _
                                                                  , ByVal CurIDX As Integer _
                                                                          , ByVal pctLeft As Integer _
                                                                          , ByVal pctTop As Integer) As Boolean

        With rc(CurIDX)

            lblHit.SetBounds(pctLeft + .lll, pctTop + .ttt, 0, 0, BoundsSpecified.Location)
            gggbol = mWaku.aa_位置サイズ_Set(pctLeft + rc(1).lll, pctTop + rc(1).ttt, .rrr - rc(1).lll + 1, .bbb - rc(1).ttt + 1, 0)

        End With

        zzSetCurSizeAndPos_Waku_Label = True

    End Function

    ''' <summary>
    ''' Op 0 highlights label IDX_or_WDHT and reads its size, op 1 finds the label whose text
    ''' matches a size and applies op 0, op 2 returns the highlighted label's size through
    ''' IDX_or_WDHT, op 100 builds the array and op 101 empties it.
    ''' </summary>
    Private Function zzサイズラベルの操作(ByRef op As Integer _
                                                        , ByRef IDX_or_WDHT As Integer) As Boolean


        Dim ii As Integer

        Dim rHitColor As Color = lblHit.BackColor

        Dim wStr As String

        Select Case op
            Case 0

                ' Exactly one label gets lblHit's colour with white text; the rest get white with
                ' black text, each property set only when it differs.
                For ii = 0 To 5
                    With mラベル(ii)
                        If ii = IDX_or_WDHT Then
                            If .BackColor <> rHitColor Then .BackColor = rHitColor
                            If .ForeColor <> Color.White Then .ForeColor = Color.White
                        Else
                            If .BackColor <> Color.White Then .BackColor = Color.White
                            If .ForeColor <> Color.Black Then .ForeColor = Color.Black
                        End If
                    End With
                Next

                With mラベル(IDX_or_WDHT)
                    mListItemWDHT = CInt(Ⅹ全角数字の値(.Text))
                End With


            Case 1

                ' Label captions use full-width digits, so the number is converted before
                ' matching; e.g. 48 becomes "４８".
                wStr = StrConv(IDX_or_WDHT, VbStrConv.Wide)

                ii = CInt(Ⅹラベル文字列一致インデックス(mラベル, wStr))

                zzサイズラベルの操作 = zzサイズラベルの操作(0, ii)
                Exit Function


            Case 2

                For ii = 0 To 5

                    ' The highlighted label is recognised by its background equalling lblHit's
                    ' colour; the first match wins.
                    If mラベル(ii).BackColor = rHitColor Then

                        With mラベル(ii)
                            IDX_or_WDHT = CInt(Ⅹ全角数字の値(.Text))
                        End With
                        Exit For

                    End If
                Next


            Case 100

                ReDim mラベル(5)
                mラベル(0) = _lblSize_0
                mラベル(1) = _lblSize_1
                mラベル(2) = _lblSize_2
                mラベル(3) = _lblSize_3
                mラベル(4) = _lblSize_4
                mラベル(5) = _lblSize_5


            Case 101
                For ii = 0 To UBound(mラベル)

                    mラベル(ii) = Nothing

                Next

        End Select

        zzサイズラベルの操作 = True

    End Function

    ''' <summary>
    ''' Asks the handler to redraw the preview, then refreshes the two menus, the shrink warning
    ''' flag and the count label from the current fields.
    ''' </summary>
    Private Function zzNewSizeSet() As Boolean

        '使用済みのリストの色をつける

        RaiseEvent 画像リストを呼び出し元に描画してください(mUserName _
                   , Me _
                   , m使用中リストIDX _
                   , pctChgList _
                   , lblFileChg _
                   , mFileRects _
                   , mListMax _
        , mListColX _
        , mListLowY _
                   , mListPichXY _
                   , mListItemWDHT _
                    , mリストセル枠色 _
                    , mリストの配色背景 _
                    )

        mnuすべて適用して閉じる.Enabled = zzIsChanged_SizeAndColor()
        mnu色を元に戻す.Enabled = zzIsChanged_Color()

        ' E.g. 40 registered images and a new 7 × 5 layout of 35 set the flag, so apply asks
        ' before dropping entries.
        m画像の数が_rFileRects_より多い = (mListMax < m現在の登録枚数)

        lbl画像リスト数チェック.Text = CStr(Ⅹ全角文字に数値を変換(mListColX)) _
            & "　個　×　" _
            & CStr(Ⅹ全角文字に数値を変換(mListLowY)) _
            & "　個　＝　" _
            & CStr(Ⅹ全角文字に数値を変換(mListMax)) _
            & "　個"

    End Function

End Class
