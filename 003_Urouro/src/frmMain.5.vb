' Keeps two pieces of form state: where the current-card picture box sits, and the three colours
' the card-type selection dialog uses. Each lives in a Static variable behind a command-driven _RW
' function. The position is one integer that packs the box centre's X and Y as ten-thousandths of
' the client area, so it still fits after a resize. Command 121212 applies the stored value to
' pct現在のカード, and command 998877 reads the box back into it. Properties and dialog handlers go
' through those _RW functions, which also pass saved-settings text to and from
' 五basCOMgame.ⅩIniデーター文_RW. The rest creates the modeless card-type dialog, answers its requests
' and switches menu items when the game starts, stops or changes its background-image setting.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "現在のカードボックスの位置データー"

    ''' <summary>
    ''' Applies the stored packed position to the card box (command 121212), then reads the box back
    ''' into the stored value and returns it, so the result reflects any clamping done while placing
    ''' the box.
    ''' </summary>
    Friend Function p現在のカードボックスの位置を設定() As Integer
        Const COM_StandardSaveWindowDATASET = 121212
        Dim ret As Integer = CInt(p現在のカードボックスの位置データー_RW(COM_StandardSaveWindowDATASET))
        Return p現在のカードボックスの位置データーを読込()
    End Function

    ''' <summary>
    ''' Captures the card box's current location into the stored packed value and returns it; while
    ''' the form is minimized it returns 0 and leaves the stored value alone, because the client
    ''' area then has no usable size to divide by.
    ''' </summary>
    Friend Function p現在のカードボックスの位置データーを読込() As Integer

        If Me.WindowState = FormWindowState.Minimized Then
            Return 0
        Else
            Const COM_StandardLoadWindowDATASET = 998877
            Return p現在のカードボックスの位置データー_RW(COM_StandardLoadWindowDATASET)
        End If

    End Function

    ''' <summary>
    ''' Get returns the packed value as last stored, without looking at the box; Set stores the new
    ''' value and then moves the card box to match it.
    ''' </summary>
    Friend Property p現在のカードボックスの位置データー As Integer
        Get
            Const COMpropertyGET As Integer = 17310
            Return p現在のカードボックスの位置データー_RW(COMpropertyGET)
        End Get
        Set(value As Integer)
            Const COMpropertySet As Integer = 17320
            Dim ret = p現在のカードボックスの位置データー_RW(COMpropertySet, CStr(value))
            Const COM_StandardSaveWindowDATASET = 121212
            ret = p現在のカードボックスの位置データー_RW(COM_StandardSaveWindowDATASET)
        End Set
    End Property

    ''' <summary>
    ''' Single dispatcher for the position value: プロパコマンド picks the action, s carries text in for
    ''' Set and file loading, and any command that does not return earlier returns the stored packed
    ''' value as text.
    ''' </summary>
    Private Function p現在のカードボックスの位置データー_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "") As String
        ' Packed position: X ten-thousandths of the client width times 10000, plus Y
        ' ten-thousandths of the client height, kept across calls by Static. Example: 50005000
        ' splits into 5000 and 5000, the centre of the client area.
        Static s位置データー As Integer
        If True Then
            Const COMProperty_NAME As Integer = 17200
            Const COMProperty_DEF As Integer = 17300
            Const COMProperty_DEF_IDX As Integer = 17305

            Const COMpropertyGET As Integer = 17310
            Const COMpropertySet As Integer = 17320
            Const COMpropertyGETファイル記録用 As Integer = 17340
            Const COMpropertySetファイル書込み取得 As Integer = 17330        '17331～17339予約します。17340～17349予約します。

            Const COM_StandardSaveWindowDATASET = 121212
            Const COM_StandardLoadWindowDATASET = 998877

            Select Case プロパコマンド
                Case COM_StandardSaveWindowDATASET
                    If Me.WindowState = FormWindowState.Minimized Then
                        Return ""
                    Else
                        Dim double基本位置X = Me.ClientRectangle.Width
                        Dim double基本位置Y = Me.ClientRectangle.Height

                        ' Integer division and Mod split the packed value into its two fractions.
                        ' Example with an 800 x 600 client and 50005000: 5000 / 10000 * 800 = 400
                        ' and 5000 / 10000 * 600 = 300, the point where the box centre should go.
                        Dim dblX = CInt(CSng((s位置データー \ 10000) / 10000) * double基本位置X)
                        Dim dblY = CInt(CSng((s位置データー Mod 10000) / 10000) * double基本位置Y)

                        Dim defX As Integer
                        Dim defY As Integer

                        With pct現在のカード
                            ' Turns the centre into the top-left corner and keeps a 10-pixel
                            ' margin; the top limit also adds mMenuHight so the box stays below
                            ' the menu. Min runs after Max, so the right or bottom limit wins when
                            ' the client is too small for the box. Example with a 100 x 80 box:
                            ' left = 400 - 50 = 350, inside 10 to 800 - 10 - 100 = 690, so it
                            ' stays 350.
                            defX = CInt(dblX - (.Width * 0.5))
                            defX = Math.Max(defX, 10)
                            defX = Math.Min(defX, double基本位置X - 10 - .Width)

                            defY = CInt(dblY - (.Height * 0.5))
                            defY = Math.Max(defY, 10 + mMenuHight)
                            defY = Math.Min(defY, double基本位置Y - 10 - .Height)

                            ' Only the location changes; BoundsSpecified.Location leaves the box's
                            ' size as it is.
                            pct現在のカード.SetBounds(defX, defY, Nothing, Nothing, BoundsSpecified.Location)

                        End With

                        五basCOMgame.gggint = p現在のカードボックスの位置データーを読込()

                    End If
                Case COM_StandardLoadWindowDATASET
                    If Me.WindowState = FormWindowState.Minimized Then
                        Return ""
                    Else
                        Dim double基本位置X = Me.ClientRectangle.Width
                        Dim double基本位置Y = Me.ClientRectangle.Height

                        Dim defX As Integer
                        Dim defY As Integer
                        With pct現在のカード
                            ' A box already inside the form with the 10-pixel margin keeps its
                            ' position; otherwise it is clamped by the same limits used when
                            ' placing it.
                            If 五basCOMgame.Ⅹ子contは親contの領域内にある(Me, pct現在のカード, 10) = False Then
                                defX = Math.Max(.Left, 10)
                                defX = Math.Min(defX, double基本位置X - 10 - .Width)

                                defY = Math.Max(.Top, 10 + mMenuHight)
                                defY = Math.Min(defY, double基本位置Y - 10 - .Height)
                            Else
                                defX = .Left
                                defY = .Top
                            End If
                        End With
                        With pct現在のカード
                            ' Converts the box centre to ten-thousandths of the client size and
                            ' packs X above Y. Example: left 350, width 100, client width 800
                            ' gives (350 + 50) / 800 * 10000 = 5000; top 260, height 80, client
                            ' height 600 gives 10000 * 300 / 600 = 5000, so the stored value
                            ' becomes 50005000.
                            Dim dblX = CInt((defX + (.Width * 0.5)) / double基本位置X * 10000)
                            Dim dblY = CInt(10000 * (defY + (.Height * 0.5)) / double基本位置Y)
                            s位置データー = dblX * 10000 + dblY
                        End With
                    End If
                Case COMProperty_NAME
                    Return "p現在のカードボックスの位置データー"

                Case COMProperty_DEF
                    ' Default: both fractions are 5000, which centres the box.
                    s位置データー = 50005000

                Case COMProperty_DEF_IDX
                    Return CStr(50005000)

                Case COMpropertyGET
                    Return s位置データー

                Case COMpropertySet
                    ' The text is turned into an Integer by implicit conversion when stored.
                    s位置データー = s

                Case COMpropertyGETファイル記録用
                    ' Passes the setting name and current packed value to the shared INI text
                    ' routine and returns its result for writing to file.
                    Return 五basCOMgame.ⅩIniデーター文_RW(COMpropertyGETファイル記録用, "p現在のカードボックスの位置データー", CStr(s位置データー))


                Case COMpropertySetファイル書込み取得
                    ' Stores what the shared INI routine returns for the saved text s as the new
                    ' packed value; the box is not moved here.
                    s位置データー = 五basCOMgame.ⅩIniデーター文_RW(COMpropertySetファイル書込み取得, "", s)

            End Select
            Return s位置データー

        End If

    End Function


#End Region

#Region "カードの色を設定するプロパティー"

    ''' <summary>
    ''' Default colour for slot typIDX123, read without changing the current colours.
    ''' </summary>
    Friend ReadOnly Property pゲーム用カード型を設定ダイアログの色DEF(ByVal typIDX123 As Integer) As Integer
        Get
            Const COMpropertyDef_IDX As Integer = 17305
            Return CInt(pゲーム用カード型を設定ダイアログの色_RW(COMpropertyDef_IDX, typIDX123))
        End Get
    End Property

    ''' <summary>
    ''' Current colour for slot typIDX123; the handlers below use slot 1 as list background, 2 as
    ''' selection colour and 3 as shape frame colour.
    ''' </summary>
    Friend Property pゲーム用カード型を設定ダイアログの色(ByVal typIDX123 As Integer) As Integer
        Get
            Const COMpropertyGET As Integer = 17310
            Return CInt(pゲーム用カード型を設定ダイアログの色_RW(COMpropertyGET, typIDX123))
        End Get
        Set(value As Integer)
            Const COMpropertySet As Integer = 17320
            Dim ret As String
            ret = pゲーム用カード型を設定ダイアログの色_RW(COMpropertySet, typIDX123, CStr(value))
        End Set
    End Property

    ''' <summary>
    ''' Dispatcher for the three dialog colours. The arrays are used from index 1, and the requested
    ''' index goes through 五basCOMgame.Ⅹ数値範囲Int with bounds 1 and 3 before any access.
    ''' </summary>
    Friend Function pゲーム用カード型を設定ダイアログの色_RW(ByRef プロパコマンド As Integer, Optional typIDX123 As Integer = 1, Optional ByRef s As String = "") As String

        If True Then
            Const COMpropertyDef_NAME As Integer = 17200
            Const COMpropertyDef As Integer = 17300
            Const COMpropertyDef_IDX As Integer = 17305
            Const COMpropertyGET As Integer = 17310
            Const COMpropertySet As Integer = 17320
            Const COMpropertyGETファイル記録用 As Integer = 17340
            Const COMpropertySetファイル書込み取得 As Integer = 17330        '17331～17339予約します。17340～17349予約します。
            ' Default colours for slots 1 to 3; element 0 only keeps the array aligned with the
            ' 1-based slot numbers.
            Static DEF_VALUE() As Integer = New Integer() {Nothing, 5636095, 16711712, 21930}
            Static sカードの色(3) As Integer

            Dim defINDEX As Integer = 五basCOMgame.Ⅹ数値範囲Int(1, 3, typIDX123)

            Select Case プロパコマンド
                Case COMpropertyDef_NAME
                    Return "pゲーム用カード型を設定ダイアログの色"

                Case COMpropertyDef
                    For wIDX As Integer = 1 To 3
                        sカードの色(wIDX) = DEF_VALUE(wIDX)
                    Next

                Case COMpropertyDef_IDX
                    Return CStr(DEF_VALUE(defINDEX))

                Case COMpropertyGET
                    Return CStr(sカードの色(defINDEX))

                Case COMpropertySet
                    ' Val turns non-numeric text into 0, and the stored colour is the result of
                    ' Ⅹ色の値の検査修正値, not the raw input.
                    sカードの色(defINDEX) = 五basCOMgame.Ⅹ色の値の検査修正値(CInt(Val(s)))

                Case COMpropertyGETファイル記録用
                    ' Saved as three comma-separated numbers, slot 1 first, with a trailing comma.
                    Dim s文字列 As String _
                        = CStr(sカードの色(1)) & "," _
                        & CStr(sカードの色(2)) & "," _
                        & CStr(sカードの色(3)) & ","

                    Return 五basCOMgame.ⅩIniデーター文_RW(COMpropertyGETファイル記録用, "pゲーム用カード型を設定ダイアログの色", s文字列)

                Case COMpropertySetファイル書込み取得
                    Dim 四文字() As String = {""}
                    Dim s記録保存された文字列 As String = 五basCOMgame.ⅩIniデーター文_RW(COMpropertySetファイル書込み取得, "", s)

                    ' Colours are replaced only when the split helper reports 3 parts; any other
                    ' count leaves all three unchanged. Elements 1 to 3 are read, each through the
                    ' same colour check as Set.
                    If 五basCOMgame.Ⅹ文をカットして配列にする(s記録保存された文字列, ",", 四文字, False) = 3 Then
                        For wIDX As Integer = 1 To 3
                            sカードの色(wIDX) = 五basCOMgame.Ⅹ色の値の検査修正値(CInt(Val(四文字(wIDX))))
                        Next
                    End If

            End Select
            ' Commands with no earlier Return, such as Set, Def and file loading, report "0".
            Return "0"
        End If

    End Function

    ''' <summary>
    ''' Start, icon-option and help menus show only while stopped; stop, search-card change, おまかせ
    ''' and auto-mode menus show only while running.
    ''' </summary>
    Private Sub イベントgAppEventMaker_ゲーム開始と停止(ByVal r開始True停止False As Boolean, ByRef wOptionRetStr As String) Handles イベントgAppEventMaker.ゲーム開始と停止
        mn1gamゲームを開始.Visible = Not r開始True停止False
        mn1gamゲームストップ.Visible = r開始True停止False

        mn3optアイコンモードのアイコン設定.Visible = Not r開始True停止False      ' オプションメニュー
        mn9help.Visible = Not r開始True停止False      ' ヘルプメニュー

        mnaaa探すカードを変更.Visible = r開始True停止False
        mnuvvvおまかせ.Visible = r開始True停止False
        mnuwwwオートモード開始.Visible = r開始True停止False
        If r開始True停止False = False Then
            gggbol = zzオートモードOp(4)
        End If

    End Sub

    ''' <summary>
    ''' The three background-image menu items are enabled only when background display is on and
    ''' フォームの表示消去_設定と取得 queried with 5540 returns False; nothing changes once the app is closing.
    ''' </summary>
    Private Sub イベントgAppEventMaker_MakeEventゲーム背景画像の表示ONOFF(ByVal r画像表示OnOff As Boolean) Handles イベントgAppEventMaker.ゲーム背景画像の表示ONOFF
        If Not gmアプリ終了する Then
            Dim p背景画像を使うか使わないか時間間隔を読込 As Boolean = gmアプリ固有クラス.pゲーム背景画像を表示BOOL
            Dim p背景画像fileNAME As Boolean = Not gAppEventMaker.フォームの表示消去_設定と取得(0, 5540, False)
            mn5背景画像のファイルを設定.Enabled = p背景画像を使うか使わないか時間間隔を読込 And p背景画像fileNAME
            mn5ゲーム背景画像の切り替え時間間隔.Enabled = p背景画像を使うか使わないか時間間隔を読込 And p背景画像fileNAME
            mn5ゲーム背景画像を次の画像に切り替え.Enabled = p背景画像を使うか使わないか時間間隔を読込 And p背景画像fileNAME
        End If


    End Sub

#End Region

    ''' <summary>
    ''' op 1 creates the card-type dialog and shows it modeless, owned by rOwner, only when the app
    ''' is not closing and GMCOM_ダイアログモードレス表示チェック returns 1; op 2 only drops the reference. Any
    ''' exception is shown in a message box instead of being raised.
    ''' </summary>
    Friend Sub aaゲーム用カード型設定Dlg_Load_1_Disposed_2(ByVal op As Integer, ByVal rOwner As Form)
        Try
            Select Case op
                Case 1
                    If gmアプリ終了する Then
                        Exit Sub
                    End If
                    If GMCOM_ダイアログモードレス表示チェック(ゲーム用カード型設定Dlg) = 1 Then
                        ゲーム用カード型設定Dlg = New 四frmDlgUseCardSelect
                        ゲーム用カード型設定Dlg.Owner = rOwner
                        ゲーム用カード型設定Dlg.Show(rOwner)
                    End If
                Case 2
                    ゲーム用カード型設定Dlg = Nothing
            End Select
        Catch
            MsgBox(ErrorToString)
        End Try

    End Sub

    ''' <summary>
    ''' Supplies the dialog layout: 16 card types in a grid 4 high, with 60 x 60 cells 20 apart,
    ''' plus the three colours read from the colour property.
    ''' </summary>
    Private Sub ゲーム用カード型設定Dlg_ウインドウの初期化データーをください(ByRef wIsOK As Boolean, ByRef wMe_gmDlgID As Integer, ByRef wダイアログテキスト As String, ByRef w使用目的メッセージ As String, ByRef wタテ個数 As Integer, ByRef w使用個数_0_to_max As Integer, ByRef wアプリ型_max As Integer, ByRef wセル幅 As Integer, ByRef wセル高 As Integer, ByRef wCell間タテヨコ As Integer, ByRef w図形外縁枠幅 As Integer, ByRef w図形外縁枠色 As Integer, ByRef wリスト背景色 As Integer, ByRef w選択色 As Integer) Handles ゲーム用カード型設定Dlg.ウインドウの初期化データーをください
        wIsOK = True
        wMe_gmDlgID = 5581
        wダイアログテキスト = "ゲームに使用するカード型の選択"
        w使用目的メッセージ = "ゲームに使用する" & vbNewLine & "カード型を選択します"
        wタテ個数 = 4
        w使用個数_0_to_max = 16
        wアプリ型_max = 8
        wセル幅 = 60
        wセル高 = 60
        wCell間タテヨコ = 20
        w図形外縁枠幅 = 1
        w図形外縁枠色 = pゲーム用カード型を設定ダイアログの色(3)
        w選択色 = pゲーム用カード型を設定ダイアログの色(2)
        wリスト背景色 = pゲーム用カード型を設定ダイアログの色(1)
    End Sub

    ''' <summary>
    ''' Only the region is wanted, so any bitmap handle made with it is deleted at once; the region
    ''' handle goes back to the dialog through the ByRef argument and is not deleted here.
    ''' </summary>
    Private Sub ゲーム用カード型設定Dlg_カードデーターをください(ByRef wIsOK As Boolean, ByVal rカード型IDX As Integer, ByVal rセル幅 As Integer, ByVal rセル高 As Integer, ByRef wカードRGN_呼び出し元で削除する As Integer, ByRef wカードを使用している As Boolean) Handles ゲーム用カード型設定Dlg.カードデーターをください
        wカードを使用している = ooウロウロ.pゲームカード型_使用中です(rカード型IDX)
        Dim カードの作成したHBITMAP As Integer = 0
        wIsOK = ooウロウロ.aaゲームカード型リージョンを作る(False, rカード型IDX, rセル幅, rセル高, wカードRGN_呼び出し元で削除する, カードの作成したHBITMAP, 0.0F, 0, 0, 0)

        If カードの作成したHBITMAP <> 0 Then DeleteObject(カードの作成したHBITMAP)
        カードの作成したHBITMAP = 0

    End Sub

    Private Sub ゲーム用カード型設定Dlg_カード型の選択状態を変更して下さい(ByRef wIsOK As Boolean, ByRef rカード選択データー() As Boolean) Handles ゲーム用カード型設定Dlg.カード型の選択状態を変更して下さい
        wIsOK = ooウロウロ.pゲームカード型_使用変更(rカード選択データー)

    End Sub

    ''' <summary>
    ''' Command 100 runs the exit menu handler; any other command starts the game if it is not
    ''' running and reports wIsOK as False.
    ''' </summary>
    Private Sub ゲーム用カード型設定Dlg_カード型選択ダイアログからコマンド実行の要請(ByRef wIsOK As Boolean, ByRef rコマンド As Integer, ByRef r追加データー As Integer) Handles ゲーム用カード型設定Dlg.カード型選択ダイアログからコマンド実行の要請
        wIsOK = True
        Select Case rコマンド
            Case 100
                mn1gameこのアプリを終了_Click(Nothing, Nothing)

            Case Else
                If ppゲーム実行中 = False Then
                    mn1gamゲームを開始_Click(Nothing, Nothing)
                End If
                wIsOK = False
        End Select

    End Sub

    ''' <summary>
    ''' Tells the dialog to show neither the card-count menu nor the スイスイ menu.
    ''' </summary>
    Private Sub ゲーム用カード型設定Dlg_カード枚数とスイスイメニューを使用しますか(ByRef wIsOK As Boolean, ByRef wカード枚数メニューを使用する As Boolean, ByRef wスイスイメニューを使用する As Boolean) Handles ゲーム用カード型設定Dlg.カード枚数とスイスイメニューを使用しますか
        wIsOK = True
        wカード枚数メニューを使用する = False
        wスイスイメニューを使用する = False
    End Sub

    Private Sub ゲーム用カード型設定Dlg_カード枚数指定Checked設定(ByRef wIsOK As Boolean, ByRef mnuカード枚数_1 As ToolStripMenuItem, ByRef mnuカード枚数_2 As ToolStripMenuItem, ByRef mnuカード枚数_3 As ToolStripMenuItem, ByRef mnuカード枚数_4 As ToolStripMenuItem, ByRef mnuカード枚数_5 As ToolStripMenuItem) Handles ゲーム用カード型設定Dlg.カード枚数指定Checked設定

    End Sub

    ''' <summary>
    ''' Goes through the property setter, so the dialog's colour is checked by Ⅹ色の値の検査修正値 before it
    ''' is stored.
    ''' </summary>
    Private Sub ゲーム用カード型設定Dlg_カラーが変更されました(ByVal rIndex As Integer, ByVal rColor As Integer) Handles ゲーム用カード型設定Dlg.カラーが変更されました
        pゲーム用カード型を設定ダイアログの色(rIndex) = rColor

    End Sub

    ''' <summary>
    ''' Restores the colours the dialog passes in, then hands back the stored values, which are the
    ''' checked versions of those inputs.
    ''' </summary>
    Private Sub ゲーム用カード型設定Dlg_カラーをすべて元に戻しなさい(ByVal rColor1stt As Integer, ByVal rColor2stt As Integer, ByVal rColor3stt As Integer, ByRef wリスト背景色 As Integer, ByRef w選択色 As Integer, ByRef w図形外縁枠色 As Integer) Handles ゲーム用カード型設定Dlg.カラーをすべて元に戻しなさい
        pゲーム用カード型を設定ダイアログの色(1) = rColor1stt
        pゲーム用カード型を設定ダイアログの色(2) = rColor2stt
        pゲーム用カード型を設定ダイアログの色(3) = rColor3stt
        wリスト背景色 = pゲーム用カード型を設定ダイアログの色(1)
        w選択色 = pゲーム用カード型を設定ダイアログの色(2)
        w図形外縁枠色 = pゲーム用カード型を設定ダイアログの色(3)
    End Sub

    ''' <summary>
    ''' Works like the restore handler, but takes the built-in defaults as the source.
    ''' </summary>
    Private Sub ゲーム用カード型設定Dlg_カラーを規定値にリセットしなさい(ByRef wリスト背景色 As Integer, ByRef w選択色 As Integer, ByRef w図形外縁枠色 As Integer) Handles ゲーム用カード型設定Dlg.カラーを規定値にリセットしなさい
        pゲーム用カード型を設定ダイアログの色(1) = pゲーム用カード型を設定ダイアログの色DEF(1)
        pゲーム用カード型を設定ダイアログの色(2) = pゲーム用カード型を設定ダイアログの色DEF(2)
        pゲーム用カード型を設定ダイアログの色(3) = pゲーム用カード型を設定ダイアログの色DEF(3)
        wリスト背景色 = pゲーム用カード型を設定ダイアログの色(1)
        w選択色 = pゲーム用カード型を設定ダイアログの色(2)
        w図形外縁枠色 = pゲーム用カード型を設定ダイアログの色(3)
    End Sub

    ''' <summary>
    ''' Restore is enabled when any current colour differs from the colours passed in; reset is
    ''' enabled when any current colour differs from its default.
    ''' </summary>
    Private Sub ゲーム用カード型設定Dlg_メニューのEnabledデーターをください(ByRef w元に戻す As Boolean, ByRef w規定値にリセット As Boolean, ByVal rColor1stt As Integer, ByVal rColor2stt As Integer, ByVal rColor3stt As Integer) Handles ゲーム用カード型設定Dlg.メニューのEnabledデーターをください
        w元に戻す = Not (pゲーム用カード型を設定ダイアログの色(1) = rColor1stt And pゲーム用カード型を設定ダイアログの色(2) = rColor2stt And pゲーム用カード型を設定ダイアログの色(3) = rColor3stt)
        w規定値にリセット = Not (pゲーム用カード型を設定ダイアログの色(1) = pゲーム用カード型を設定ダイアログの色DEF(1) And pゲーム用カード型を設定ダイアログの色(2) = pゲーム用カード型を設定ダイアログの色DEF(2) And pゲーム用カード型を設定ダイアログの色(3) = pゲーム用カード型を設定ダイアログの色DEF(3))
    End Sub

    ''' <summary>
    ''' Whether this dialog closes when another window is shown or hidden is decided by the shared
    ''' GMCOM_ routine from the two window IDs and the show flag.
    ''' </summary>
    Private Sub ゲーム用カード型設定Dlg_他のウインドウが表示あるいは非表示になりました(rMe_gmDlgID As Integer, r表示変更ウインドウID As Integer, r表示True消去False As Boolean, ByRef wRet_rMe_gmDlgIDウインドウを消去しなさい As Boolean) Handles ゲーム用カード型設定Dlg.他のウインドウが表示あるいは非表示になりました
        wRet_rMe_gmDlgIDウインドウを消去しなさい = GMCOM_Dlgs他のウインドウの表示_非表示イベントで_rMe_ウインドウを消去しなさい(rMe_gmDlgID, r表示変更ウインドウID, r表示True消去False)
    End Sub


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


End Class
