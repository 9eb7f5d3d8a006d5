''' <summary>
''' Hosts a grid of card-type cells in which the user picks which card types to use, then hands the
''' choice and menu commands back to its owner through events. Load raises events to get layout
''' values, sizes and colors, and to learn which menus to show, and it closes the form if any of
''' these fail or fall out of range. It then builds the cell list in m口口口, sizes and centers the
''' form around it, and announces itself through the shared event maker. The select buttons and the
''' apply menu change cells in m口口口, and zzEnabledSet keeps the enabled state of the controls in
''' step after each change. Handlers for broadcasts from the event maker close the form or refresh
''' its menus, depending on the dialog ID that Load stored.
''' </summary>
Public Class 四frmDlgUseCardSelect
    ''' <summary>
    ''' The handler must set wIsOK to True and fill every ByRef value, or Load shows an error and
    ''' closes the form.
    ''' </summary>
    Public Event ウインドウの初期化データーをください(ByRef wIsOK As Boolean, ByRef wMe_gmDlgID As Integer, ByRef wダイアログテキスト As String, ByRef w使用目的メッセージ As String, ByRef wタテ個数 As Integer, ByRef w使用個数_0_to_max As Integer, ByRef wアプリ型_max As Integer, ByRef wセル幅 As Integer, ByRef wセル高 As Integer, ByRef wCell間タテヨコ As Integer, ByRef w図形外縁枠幅 As Integer, ByRef w図形外縁枠色 As Integer, ByRef wリスト背景色 As Integer, ByRef w選択色 As Integer)
    Public Event カラーが変更されました(ByVal rIndex As Integer, ByVal rColor As Integer)
    Public Event カラーをすべて元に戻しなさい(ByVal rColor1stt As Integer, ByVal rColor2stt As Integer, ByVal rColor3stt As Integer, ByRef wリスト背景色 As Integer, ByRef w選択色 As Integer, ByRef w図形外縁枠色 As Integer)
    Public Event カラーを規定値にリセットしなさい(ByRef wリスト背景色 As Integer, ByRef w選択色 As Integer, ByRef w図形外縁枠色 As Integer)

    '=============================================================================================================
    Public Event カードデーターをください(ByRef wIsOK As Boolean, ByVal rカード型IDX As Integer, ByVal rセル幅 As Integer, ByVal rセル高 As Integer, ByRef wカードRGN_呼び出し元で削除する As Integer, ByRef wカードを使用している As Boolean)
    ''' <summary>
    ''' A handler that sets the last ByRef argument to True makes this form close itself.
    ''' </summary>
    Public Event 他のウインドウが表示あるいは非表示になりました(ByVal rMe_gmDlgID As Integer, ByVal r表示変更ウインドウID As Integer, ByVal r表示True消去False As Boolean, ByRef wRet_rMe_gmDlgIDウインドウを消去しなさい As Boolean)
    '=============================================================================================================
    Private mMe_gmDlgID As Integer = 0
    ''' <summary>
    ''' Highest cell index that counts as an app card type. Cells above it count as user types in
    ''' the select-all logic and in the selection checks.
    ''' </summary>
    Private mアプリ型_max As Integer = 0
    ''' <summary>
    ''' Set just before this dialog asks for a game start. The game start and stop handler reads it
    ''' once and clears it, so that start keeps the form open.
    ''' </summary>
    Private mこのDlgからゲームを開始した As Boolean = False
    '=============================================================================================================
    Public Event カード枚数とスイスイメニューを使用しますか(ByRef wIsOK As Boolean, ByRef wカード枚数メニューを使用する As Boolean, ByRef wスイスイメニューを使用する As Boolean)
    ''' <summary>
    ''' The array holds one selection flag per cell. The handler sets wIsOK to accept it, and only
    ''' then is the new state copied inside the list.
    ''' </summary>
    Public Event カード型の選択状態を変更して下さい(ByRef wIsOK As Boolean, ByRef rカード選択データー() As Boolean)
    ''' <summary>
    ''' The handler gets a command code, and the extra value is used only by code 220, where it
    ''' carries the chosen card count of 1 to 5.
    ''' </summary>
    Public Event カード型選択ダイアログからコマンド実行の要請(ByRef wIsOK As Boolean, ByRef rコマンド As Integer, ByRef r追加データー As Integer)
    ''' <summary>
    ''' The five count menu items are passed by reference so that the handler can set their Checked
    ''' state before the dropdown shows.
    ''' </summary>
    Public Event カード枚数指定Checked設定(ByRef wIsOK As Boolean, ByRef mnuカード枚数_1 As ToolStripMenuItem, ByRef mnuカード枚数_2 As ToolStripMenuItem, ByRef mnuカード枚数_3 As ToolStripMenuItem, ByRef mnuカード枚数_4 As ToolStripMenuItem, ByRef mnuカード枚数_5 As ToolStripMenuItem)
    Public Event メニューのEnabledデーターをください(ByRef w元に戻す As Boolean, ByRef w規定値にリセット As Boolean, ByVal rColor1stt As Integer, ByVal rColor2stt As Integer, ByVal rColor3stt As Integer)

    '----------------------------------------------------------------------------------------------------
    Private Function zzAppIniFileOp(ByVal Load_0_QueryUnload_1_Resize_2_DoIniSave_3 As Long) As Boolean
        If gggAppIniFile Is Nothing Then
            Return False
        Else
            Return gggAppIniFile.aaAppIniFileOp_フォームサイズと位置だけ_共通処理(CInt(Load_0_QueryUnload_1_Resize_2_DoIniSave_3), Me, Me.Text)
        End If
    End Function

    Private Sub 四frmDlgUseCardSelect_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Op 2 runs only while the form is still visible, and op 1 always runs after it.
        If Me.Visible Then gggint = CInt(zzAppIniFileOp(2))
        gggint = CInt(zzAppIniFileOp(1))

        ' Disposed clears this field, and a failed Load never sets it, so the global maker is
        ' taken again here before the hide broadcast.
        If イベントgAppEventMaker Is Nothing Then イベントgAppEventMaker = gAppEventMaker
        gggbol = イベントgAppEventMaker.MakeEventフォームの表示消去(mMe_gmDlgID, False)
    End Sub

    ''' <summary>
    ''' Clearing the WithEvents field detaches every broadcast handler. frmMain is then told which
    ''' dialog ID went away.
    ''' </summary>
    Private Sub 四frmDlgUseCardSelect_Disposed(sender As Object, e As System.EventArgs) Handles Me.Disposed
        qqqqq("四frmDlgUseCardSelect_Disposed")
        イベントgAppEventMaker = Nothing

        frmMain.frmDlgUseCardSelect_User_s_DisPose(mMe_gmDlgID)
    End Sub

    Private Sub 四frmDlgUseCardSelect_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Dim wIsOK As Boolean
        Dim wMe_gmDlgID As Integer

        Dim wダイアログテキスト As String
        Dim w使用目的メッセージ As String
        Dim wタテ個数 As Integer
        Dim w使用個数_0_to_max As Integer
        Dim wアプリ型_max As Integer
        Dim wセル幅 As Integer
        Dim wセル高 As Integer
        Dim wCell間タテヨコ As Integer
        Dim w図形外縁枠幅 As Integer
        Dim w図形外縁枠色 As Integer
        Dim wリスト背景色 As Integer
        Dim w選択色 As Integer

        wダイアログテキスト = ""
        w使用目的メッセージ = ""

        wIsOK = False
        RaiseEvent ウインドウの初期化データーをください(wIsOK, wMe_gmDlgID, wダイアログテキスト, w使用目的メッセージ, wタテ個数, w使用個数_0_to_max, wアプリ型_max, wセル幅, wセル高, wCell間タテヨコ, w図形外縁枠幅, w図形外縁枠色, wリスト背景色, w選択色)
        If wIsOK = False Then GoTo ErrEnd

        ' Allowed ranges are 1 to 20 rows and a top index of 1 to 400, so at least two cells. Any
        ' value outside these ranges goes to ErrEnd.
        If wタテ個数 < 1 Or _
            w使用個数_0_to_max < 1 Or wタテ個数 > 20 Or w使用個数_0_to_max > 400 Then GoTo ErrEnd

        ' Cell width and height must each be between 20 and 400.
        If wセル幅 < 20 Or wセル高 < 20 Or wセル幅 > 400 Or wセル高 > 400 Then GoTo ErrEnd

        Dim wカード枚数メニューを使用する As Boolean
        Dim wスイスイメニューを使用する As Boolean

        wIsOK = False
        RaiseEvent カード枚数とスイスイメニューを使用しますか(wIsOK, wカード枚数メニューを使用する, wスイスイメニューを使用する)
        If wIsOK = False Then GoTo ErrEnd
        '----------------------------------------------------------------------------------------------------------
        イベントgAppEventMaker = gAppEventMaker
        mMe_gmDlgID = wMe_gmDlgID
        mアプリ型_max = wアプリ型_max
        Me.Text = wダイアログテキスト
        lbl使用目的メッセージ.Text = w使用目的メッセージ

        mnuカード枚数.Visible = wカード枚数メニューを使用する
        mn8suiyula.Visible = wスイスイメニューを使用する

        Dim wHorz As Integer = Me.Left

        gggbol = zzAppIniFileOp(0)

        Dim wOwner As System.Windows.Forms.Form = Owner


        ' The owner's icon is copied only when both the owner and its icon exist.
        If wOwner Is Nothing = False AndAlso wOwner.Icon Is Nothing = False Then
            Me.Icon = wOwner.Icon
        End If


        '========================================================================================================

        '-----------------------------------------------------------
        m口口口 = New 五clsCellListBox()
        ' The fixed 20 margin and the 52 extra height below the cards go into the list layout and
        ' are reused for the button column and the form height.
        Dim wCards如何にかかわらず別途加える総セル幅と高 As Integer = 20
        Dim w一つのCardの下に加える高 As Integer = 52
        Dim wAllCels1stts As Object
        Dim w真ダテヨコ枚数1stt As Object

        ' The count is a top index, so one is added. For example, a top index of 9 with 4 rows
        ' gives 10 cells, 10 \ 4 = 2 plus 1 for the remainder of 2, which makes 3 columns.
        wAllCels1stts = w使用個数_0_to_max + 1
        w真ダテヨコ枚数1stt = (wAllCels1stts \ wタテ個数) + IIf(wAllCels1stts Mod wタテ個数 = 0, 0, 1)

        Dim w一つのCardの上に加える下の幅割合 As Single = 0.05
        Dim wAllYoko幅 As Integer
        Dim wAllTate高 As Integer

        ' The list returns its total width and height through the last two ByRef arguments, and
        ' the layout below is based on them.
        gggbol = m口口口.セルリスト作成と初期化(Me, BorderStyle.FixedSingle, True, w真ダテヨコ枚数1stt, wタテ個数, wAllCels1stts, w図形外縁枠幅, wセル幅, wセル高, wCell間タテヨコ, w一つのCardの上に加える下の幅割合, wリスト背景色, w選択色, w図形外縁枠色, wCards如何にかかわらず別途加える総セル幅と高, w一つのCardの下に加える高, _
            wAllYoko幅, wAllTate高)
        '-------------------------------------------------------------

        Dim wX20 As Integer = wCards如何にかかわらず別途加える総セル幅と高 + wAllYoko幅 + 20
        btnすべての選択を解除.Left = wX20
        btnすべて選択する.Left = wX20
        btnアプリ型だけすべて選択.Left = wX20
        btnユーザー型だけすべて選択.Left = wX20
        lbl使用目的メッセージ.Left = wX20


        ' Client-area content size plus the border and caption difference gives the outer size.
        ' Width is measured to the right edge of the widest button plus 20.
        Dim wFormWidth As Integer = btnユーザー型だけすべて選択.Right + 20 + Me.Width - Me.ClientSize.Width
        Dim wFormHight As Integer = w一つのCardの下に加える高 + wAllTate高 + 20 + Me.Height - Me.ClientSize.Height

        Dim wXleft As Integer = 100
        Dim wYTop As Integer = 100

        If wOwner Is Nothing = False Then
            With wOwner
                ' Centers the form on its owner. For example, owner Left 100 and Width 800 with a
                ' form width of 400 gives 100 + 400 - 200 = 300.
                wXleft = .Left + .Width \ 2 - wFormWidth \ 2
                wYTop = .Top + .Height \ 2 - wFormHight \ 2
            End With
        End If


        ' An unchanged Left means the ini load did not position the form, so it is centered on the
        ' owner. Otherwise only the size is set and the loaded position is kept.
        If wHorz = Me.Left Then
            Me.SetBounds(wXleft, wYTop, wFormWidth, wFormHight, System.Windows.Forms.BoundsSpecified.All)
        Else
            Me.SetBounds(0, 0, wFormWidth, wFormHight, System.Windows.Forms.BoundsSpecified.Size)
        End If
        '----------------------------------------------------------------------------------------------------------

        gggbol = m口口口.aaCardDrawAll(False)

        ' This is the same copy call that runs with a final argument of 2 once the caller accepts
        ' a selection, and it runs after the first full draw.
        gggbol = m口口口.セルの選択状態COPY_OldToNew1_NewToOld2(0, True, 1)

        gggbol = zzEnabledSet()
        ' The shown broadcast is sent only after layout and drawing have finished.
        gggbol = イベントgAppEventMaker.MakeEventフォームの表示消去(mMe_gmDlgID, True)
        Exit Sub

ErrEnd:
        ⅩMsgBox_OK_情報("四frmDlgUseCardSelect_Load() 内でエラーが発生しました。")
        ' Closing here still runs FormClosing, which sends a hide broadcast with whatever ID is
        ' stored.
        Me.Close()
    End Sub

    Private Sub btnすべての選択を解除_Click(sender As System.Object, e As System.EventArgs) Handles btnすべての選択を解除.Click
        gggbol = zzすべての選択_onoff(False, 0)
    End Sub

    Private Sub btnすべて選択する_Click(sender As System.Object, e As System.EventArgs) Handles btnすべて選択する.Click
        gggbol = zzすべての選択_onoff(True, 0)
    End Sub

    Private Sub btnアプリ型だけすべて選択_Click(sender As System.Object, e As System.EventArgs) Handles btnアプリ型だけすべて選択.Click
        gggbol = zzすべての選択_onoff(True, 1)
    End Sub

    Private Sub btnユーザー型だけすべて選択_Click(sender As System.Object, e As System.EventArgs) Handles btnユーザー型だけすべて選択.Click
        gggbol = zzすべての選択_onoff(True, 2)
    End Sub

    ''' <summary>
    ''' Mode 0 acts on all cells, 1 on app types and 2 on user types, and turning off always clears
    ''' every cell whatever the mode. Turning on mode 1 also clears user cells. For example, with an
    ''' app maximum of 4, cells 0 to 4 become selected and cells 5 and up become cleared.
    ''' </summary>
    Private Function zzすべての選択_onoff(ByVal OnTrue_OffFalse As Boolean, _
      ByVal ミックス0_アプリのみ1_ユーザーのみ2 As Integer) As Boolean
        Dim wAll_onoff As Boolean
        Dim w選択状態 As Boolean

        wAll_onoff = (ミックス0_アプリのみ1_ユーザーのみ2 = 0)
        Dim wアプリonno As Boolean = (ミックス0_アプリのみ1_ユーザーのみ2 = 1)
        Dim wユーザーonno As Boolean = (ミックス0_アプリのみ1_ユーザーのみ2 = 2)

        ' The loop bound is inclusive, so the top index is processed as well.
        For ii As Integer = 0 To m口口口.セル使用MAX
            If OnTrue_OffFalse = True Then
                If ii <= mアプリ型_max Then
                    w選択状態 = wAll_onoff Or wアプリonno
                Else
                    w選択状態 = wAll_onoff Or wユーザーonno
                End If
            Else
                w選択状態 = False
            End If

            gggbol = m口口口.セルの選択new状態SET(ii, w選択状態)

            ' Each cell is redrawn one at a time, and the whole control is refreshed once after
            ' the loop.
            gggbol = m口口口.aaCardDraw(ii, True, False)
        Next

        m口口口.Refresh()
        gggbol = zzEnabledSet()

        Return True
    End Function

    ''' <summary>
    ''' Each select button is enabled only when pressing it would change something. Apply needs both
    ''' a changed state and at least one selected cell.
    ''' </summary>
    Private Function zzEnabledSet() As Boolean
        Dim wアプリ型が全て選択されているならTrue As Boolean
        Dim wユーザー型が全て選択されているならTrue As Boolean
        Dim w一つでも選択されているならTrue As Boolean

        gggbol = m口口口.すべての選択状態チェック(mアプリ型_max, wアプリ型が全て選択されているならTrue, wユーザー型が全て選択されているならTrue, w一つでも選択されているならTrue)
        btnすべての選択を解除.Enabled = w一つでも選択されているならTrue
        ' Stays enabled unless both the app group and the user group are fully selected.
        btnすべて選択する.Enabled = Not (wアプリ型が全て選択されているならTrue And wユーザー型が全て選択されているならTrue)
        btnアプリ型だけすべて選択.Enabled = Not wアプリ型が全て選択されているならTrue
        btnユーザー型だけすべて選択.Enabled = Not wユーザー型が全て選択されているならTrue

        '-----------------------------------------------------------------------------------------
        mnu選択を適用.Enabled = (m口口口.選択状態は変更されている And w一つでも選択されているならTrue)
        ' The warning label follows the apply menu so that it shows only while unapplied changes
        ' exist.
        lbl選択を適用警告メッセージ.Enabled = mnu選択を適用.Enabled
        '-----------------------------------------------------------------------------------------

        Return True
    End Function

    ''' <summary>
    ''' The one-element array is filled from the list through GETALL before it is raised. The return
    ''' value reports whether the owner accepted the selection.
    ''' </summary>
    Private Function zzカード型の選択状態を呼び出し元にも設定() As Boolean
        Dim w選択状態(0) As Boolean

        gggint = CInt(m口口口.セルの選択new状態GETALL(w選択状態))

        Dim wIsOK As Boolean = False
        RaiseEvent カード型の選択状態を変更して下さい(wIsOK, w選択状態)
        If wIsOK = True Then
            ' Runs only when the owner accepts, and the buttons are refreshed in either case.
            gggint = CInt(m口口口.セルの選択状態COPY_OldToNew1_NewToOld2(0, True, 2))
        End If

        gggbol = zzEnabledSet()

        Return wIsOK
    End Function

    Private Sub mnu選択を適用_Click(sender As System.Object, e As System.EventArgs) Handles mnu選択を適用.Click
        ' Nothing below runs if the owner rejects the selection.
        If zzカード型の選択状態を呼び出し元にも設定() = False Then Exit Sub

        ' Dialog 5562 only records restart cause 20 while one of the running flags is set. Dialog
        ' 5561 asks for command 200 or 210 depending on whether a game is running, and 5581 always
        ' asks for 200. Other IDs do no more than apply.
        If (mMe_gmDlgID = 5562) Then
            If ppスイスイ実行中 Or ppスイスイandユラユラ実行中 Then
                gmスイスイ再スタート原因 = 20
            End If
        ElseIf mMe_gmDlgID = 5561 Then
            ' Set before the request so that the game start broadcast it triggers does not close
            ' this form.
            mこのDlgからゲームを開始した = True
            If ppゲーム実行中 = False Then
                Dim wIsOK As Boolean = False
                RaiseEvent カード型選択ダイアログからコマンド実行の要請(wIsOK, 200, 0)
            Else
                Dim wIsOK As Boolean = False
                RaiseEvent カード型選択ダイアログからコマンド実行の要請(wIsOK, 210, 0)
            End If
        ElseIf mMe_gmDlgID = 5581 Then
            Dim wIsOK As Boolean = False
            RaiseEvent カード型選択ダイアログからコマンド実行の要請(wIsOK, 200, 0)
        End If
    End Sub

    Private Sub mnuカード枚数_DropDownOpening(sender As System.Object, e As System.EventArgs) Handles mnuカード枚数.DropDownOpening
        ' The owner sets the Checked marks only while this menu is shown. The returned wIsOK is
        ' not read.
        If mnuカード枚数.Visible = True Then
            Dim wIsOK As Boolean
            RaiseEvent カード枚数指定Checked設定(wIsOK, mnuカード枚数指定Do_1, mnuカード枚数指定Do_2, mnuカード枚数指定Do_3, mnuカード枚数指定Do_4, mnuカード枚数指定Do_5)
        End If

    End Sub
    ''' <remarks>mnuカード枚数指定Do_1～5 の、このコードを発生する イベントを指定してあります</remarks>
    Private Sub mnuカード枚数指定Do_1_Click(sender As System.Object, e As System.EventArgs) Handles _
      mnuカード枚数指定Do_1.Click, mnuカード枚数指定Do_2.Click, mnuカード枚数指定Do_3.Click, mnuカード枚数指定Do_4.Click, mnuカード枚数指定Do_5.Click

        ' Maps the clicked item to a count of 1 to 5 by comparing sender references. Any other
        ' sender gives 0, and then nothing happens.
        Dim wカード枚数 As Integer = IIf(sender.Equals(Me.mnuカード枚数指定Do_1), 1, IIf(sender.Equals(Me.mnuカード枚数指定Do_2), 2, IIf(sender.Equals(Me.mnuカード枚数指定Do_3), 3, IIf(sender.Equals(Me.mnuカード枚数指定Do_4), 4, IIf(sender.Equals(Me.mnuカード枚数指定Do_5), 5, 0)))))

        Dim w選択変わった As Boolean

        If wカード枚数 <> 0 Then
            ' Cleared first so that every early exit below leaves the flag off.
            mこのDlgからゲームを開始した = False

            Dim wMsgTate As String = "ピタペタ　ゲーム用カード型　設定"
            '
            If m口口口.選択カード型の総数 = 0 Then
                MsgBox("カード型は一つ以上必要です" & gggCR2 & "リスト内で、カード型を選択してください。", MsgBoxStyle.OkOnly, wMsgTate)
                Exit Sub
            End If

            '
            If m口口口.選択状態は変更されている = True Then
                ' Cancel aborts. Yes applies the new state first and aborts if the owner rejects
                ' it. No goes on with the state that was last applied.
                Select Case MsgBox("ゲーム用のカード型の選択状態は、新しくなっています" & gggCR2 & _
                     "ゲーム用のカード型の選択状態を、適用しますか", MsgBoxStyle.YesNoCancel, _
                     wMsgTate)
                    Case MsgBoxResult.Cancel
                        Exit Sub
                    Case MsgBoxResult.Yes
                        If zzカード型の選択状態を呼び出し元にも設定() = False Then Exit Sub
                    Case MsgBoxResult.No

                End Select

            End If

            ' Set only once all checks have passed, just before command 220 is requested with the
            ' chosen count.
            mこのDlgからゲームを開始した = True

            w選択変わった = False
            RaiseEvent カード型選択ダイアログからコマンド実行の要請(w選択変わった, 220, wカード枚数)
            gggbol = zzEnabledSet()
        End If

    End Sub
    ''' <remarks>メニュー > このアプリを終了をクリックということは、ゲームを終了し、アプリの終了を意味する</remarks>
    Private Sub mnuこのアプリを終了_Click(sender As System.Object, e As System.EventArgs) Handles mnuこのアプリを終了.Click
        Dim w選択変わった As Boolean

        ' Command 100 is sent only after the user confirms the exit.
        If ⅩMsgBox_アプリ終了しますか("ウロウロ") Then

            RaiseEvent カード型選択ダイアログからコマンド実行の要請(w選択変わった, 100, 0)

        End If
    End Sub

    Private Sub mn8suiyula_Click(sender As System.Object, e As System.EventArgs) Handles mn8suiyula.Click

    End Sub

    Private Sub mn8スイスイとユラユラを実行_Click(sender As System.Object, e As System.EventArgs) Handles _
    mn8スイスイとユラユラを実行.Click, mn8スイスイとユラユラすべて停止.Click, mn8スイスイ実行.Click, mn8スイスイ停止.Click, mn8ユラユラ実行.Click, mn8ユラユラ停止.Click, mn8スイスイとユラユラを表示.Click, _
     mn8スイスイ画像を設定.Click, mn8このアプリを終了.Click

        ' Maps the clicked menu item to a command code by reference identity, giving 0 for any
        ' other sender.
        Dim wコマンド As Integer = IIf( _
            sender Is Me.mn8スイスイとユラユラを実行, _
                110, _
                IIf( _
                    sender Is Me.mn8スイスイとユラユラすべて停止, _
                    120, _
                    IIf( _
                        sender Is Me.mn8スイスイ実行, _
                        130, _
                        IIf( _
                            sender Is Me.mn8スイスイ停止, _
                            140, _
                            IIf( _
                                sender Is Me.mn8ユラユラ実行, _
                                150, _
                                IIf( _
                                    sender Is Me.mn8ユラユラ停止, _
                                    160, _
                                    IIf( _
                                        sender Is Me.mn8スイスイとユラユラを表示, _
                                        170, _
                                        IIf( _
                                            sender Is Me.mn8スイスイ画像を設定, _
                                            180, _
                                            IIf( _
                                                sender Is Me.mn8このアプリを終了, _
                                                100, _
                                                0)))))))))


        If wコマンド = 0 Then Exit Sub


        ' Code 100 needs the same exit confirmation as the other exit menu.
        If wコマンド = 100 Then
            If ⅩMsgBox_アプリ終了しますか("ウロウロ") = False Then
                Exit Sub
            End If
        End If

        Dim w選択変わった As Boolean
        RaiseEvent カード型選択ダイアログからコマンド実行の要請(w選択変わった, wコマンド, 0)


    End Sub

    Private Sub mnu閉じる_Click(sender As System.Object, e As System.EventArgs) Handles mnu閉じる.Click
        Me.Close()
    End Sub

    Private Sub mnu色の設定_Click(sender As System.Object, e As System.EventArgs) Handles mnu色の設定.Click
        ' The color dialog is not opened while the app is exiting.
        If gmアプリ終了する = False Then
            gggbol = m口口口.aa色の設定ダイアログShow(Me)
        End If

    End Sub

#Region " イベントgAppEventMaker "

    Private WithEvents イベントgAppEventMaker As 五clsEventMaker

    ''' <summary>
    ''' Returns early while exiting, while hidden, or while the global flag is set. Dialog 5581
    ''' ignores the broadcast. Every other dialog closes on stop, and on start it closes unless the
    ''' flag from this dialog is set, which is cleared on the way out.
    ''' </summary>
    Private Sub イベントgAppEventMaker_ゲーム開始と停止(ByVal r開始True停止False As Boolean, ByRef wOptionRetStr As String) Handles イベントgAppEventMaker.ゲーム開始と停止
        If gmアプリ終了する Then Exit Sub

        If Me.Visible = False Then Exit Sub

        If gmDlgゲームカード型を設定_は_ゲーム開始時には表示されている Then Exit Sub

        Select Case mMe_gmDlgID
            Case 5581
            Case Else
                If r開始True停止False Then
                    If mこのDlgからゲームを開始した = True Then
                        mこのDlgからゲームを開始した = False
                        'カード枚数指定から直接ゲーム開始 -> ウインド表示の時は
                        '通常ダイアログを開いたが、ちょっと待ってゲーム開始している状態だった。
                        ' ※「×ボタン１０秒間隔法」とか、「メニューの中のみで制御開始法」のときは、
                        'カードVIEWを非表示にしないで、ダイアログを処理...の時の状態
                        Exit Sub
                    End If
                    mnu閉じる_Click(Nothing, Nothing)
                Else
                    mnu閉じる_Click(Nothing, Nothing)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Dialogs 5561 to 5563 close when a card show starts, and they ignore a stop.
    ''' </summary>
    Private Sub イベントgAppEventMaker_カードショー開始と停止(ByVal r開始true停止false As Boolean) Handles イベントgAppEventMaker.カードショー開始と停止
        If gmアプリ終了する Then Exit Sub
        If Me.Visible = False Then Exit Sub

        Select Case mMe_gmDlgID
            Case 5561, 5562, 5563
                If r開始true停止false Then
                    mnu閉じる_Click(Nothing, Nothing)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Dialogs 5561, 5563 and 5564 close while either motion is running. Dialog 5562 instead has
    ''' the shared helper update its eight motion menu items.
    ''' </summary>
    Private Sub イベントgAppEventMaker_スイスイとユラユラ開始と停止() Handles イベントgAppEventMaker.スイスイとユラユラ開始と停止
        If gmアプリ終了する Then Exit Sub
        If Me.Visible = False Then Exit Sub

        Select Case mMe_gmDlgID
            Case 5561
                If ppスイスイフラフラ_いずれかあるいは両方_を実行中 Then
                    mnu閉じる_Click(Nothing, Nothing)
                End If
            Case 5562
                gggbol = イベントgAppEventMaker.スイスイとユラユラ開始と停止_共通処理("gmDlgスイスイカード型を設定", mn8スイスイとユラユラを実行, mn8スイスイとユラユラすべて停止, mn8スイスイ実行, mn8スイスイ停止, mn8ユラユラ実行, mn8ユラユラ停止, mn8スイスイとユラユラを表示, mn8スイスイ画像を設定)

            Case 5563, 5564
                If ppスイスイフラフラ_いずれかあるいは両方_を実行中 Then
                    mnu閉じる_Click(Nothing, Nothing)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' The owner decides through the ByRef flag whether this form should close. If it stays open,
    ''' dialog 5562 refreshes its motion menus by calling that handler directly.
    ''' </summary>
    Private Sub イベントgAppEventMaker_フォームの表示と消去(ByVal rフォーム名ID As Integer, ByVal r表示True消去False As Boolean) Handles イベントgAppEventMaker.フォームの表示と消去
        Dim w消去しなさい As Boolean
        RaiseEvent 他のウインドウが表示あるいは非表示になりました(mMe_gmDlgID, rフォーム名ID, r表示True消去False, w消去しなさい)
        If w消去しなさい Then
            mnu閉じる_Click(Nothing, Nothing)
        Else
            Select Case mMe_gmDlgID
                Case 5562
                    イベントgAppEventMaker_スイスイとユラユラ開始と停止()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Redraws every cell so that changed user designs show at once.
    ''' </summary>
    Private Sub イベントgAppEventMaker_ユーザーカード型のデザインが変更されました() Handles イベントgAppEventMaker.ユーザーカード型のデザインが変更されました
        gggbol = m口口口.aaCardDrawAll(False)
    End Sub
#End Region

#Region " m口口口 "
    ''' <summary>
    ''' Created in Load, and its events are relayed unchanged to the owner. The ByRef arguments let
    ''' the owner's answers flow back to the list.
    ''' </summary>
    Private WithEvents m口口口 As 五clsCellListBox

    Private Sub m口口口_カードデーターをください(ByRef wIsOK As Boolean, ByVal rカード型IDX As Integer, ByVal rセル幅 As Integer, ByVal rセル高 As Integer, ByRef wカードRGN_呼び出し元で削除する As Integer, ByRef wカードを使用している As Boolean) Handles m口口口.カードデーターをください
        RaiseEvent カードデーターをください(wIsOK, rカード型IDX, rセル幅, rセル高, wカードRGN_呼び出し元で削除する, wカードを使用している)
    End Sub

    ''' <summary>
    ''' Any change to a cell's selection updates the buttons and the apply menu.
    ''' </summary>
    Private Sub m口口口_選択インデックスが変わりました(ByVal rIndex As Integer) Handles m口口口.選択インデックスが変わりました
        gggbol = zzEnabledSet()
    End Sub

    Private Sub m口口口_カラーが変更されました(ByVal rIndex As Integer, ByVal rColor As Integer) Handles m口口口.カラーが変更されました
        RaiseEvent カラーが変更されました(rIndex, rColor)
    End Sub

    Private Sub m口口口_カラーをすべて元に戻しなさい(ByVal rColor1stt As Integer, ByVal rColor2stt As Integer, _
     ByVal rColor3stt As Integer, ByRef wリスト背景色 As Integer, ByRef w選択色 As Integer, _
     ByRef w図形外縁枠色 As Integer) Handles m口口口.カラーをすべて元に戻しなさい

        RaiseEvent カラーをすべて元に戻しなさい(rColor1stt, rColor2stt, rColor3stt, wリスト背景色, w選択色, w図形外縁枠色)
    End Sub


    Private Sub m口口口_カラーを規定値にリセットしなさい(ByRef wリスト背景色 As Integer, ByRef w選択色 As Integer, ByRef w図形外縁枠色 As Integer) Handles m口口口.カラーを規定値にリセットしなさい
        RaiseEvent カラーを規定値にリセットしなさい(wリスト背景色, w選択色, w図形外縁枠色)
    End Sub

    Private Sub m口口口_メニューのEnabledデーターをください(ByRef w元に戻す As Boolean, ByRef w規定値にリセット As Boolean, ByVal rColor1stt As Integer, ByVal rColor2stt As Integer, ByVal rColor3stt As Integer) Handles m口口口.メニューのEnabledデーターをください
        RaiseEvent メニューのEnabledデーターをください(w元に戻す, w規定値にリセット, rColor1stt, rColor2stt, rColor3stt)
    End Sub
#End Region


End Class
