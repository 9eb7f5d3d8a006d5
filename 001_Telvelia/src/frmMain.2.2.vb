' Keeps two game settings of the main form, the end-of-game auto-run mode and the スイスイ card image
' index, and ties them to menus, INI data and start/stop events. Each setting goes through one _RW
' function keyed by a numeric command: 17200 gives its name, 17300 resets it, 17305 gives its
' default, 17310 reads it, 17320 writes it, 17330 parses an INI line and 17340 builds an INI line.
' aaプロパティ初期化_INI読出し書込み runs those commands for both settings. It then passes the same command,
' array and running index on to five other objects, so all their settings share one INI block.
' Handlers for gAppEventMaker events switch menu visibility and enabling when a game or card show
' starts or stops.
Partial Public Class frmMain

    '##############################################################################################################################################################################
    Private nl As ToolStripMenuItem
    ''' <summary>
    ''' Fills メヌ with the menu items that belong to the named property and reports the usable index
    ''' range in 下 and 上. Other property names leave all three ByRef arguments untouched and still
    ''' return True. The item lists are padded with Nothing up to the twenty slots Ⅹメニュー配列作成_1_20
    ''' takes, and 上 is read back from the array after that call.
    ''' </summary>
    Friend Function aaメニューオブジェ設定(ByRef プロパ As String, ByRef メヌ() As ToolStripMenuItem, ByRef 下 As Integer, ByRef 上 As Integer) As Boolean
        Select Case プロパ
            Case "pゲーム背景画像の切り替え時間間隔" : Ⅹメニュー配列作成_1_20(メヌ, mn1gameゲーム背景画像の切り替え時間間隔Do_1, mn1gameゲーム背景画像の切り替え時間間隔Do_2, mn1gameゲーム背景画像の切り替え時間間隔Do_3, mn1gameゲーム背景画像の切り替え時間間隔Do_4, mn1gameゲーム背景画像の切り替え時間間隔Do_5, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) : 下 = 1 : 上 = UBound(メヌ)
            Case "p現在のカード枚数"
                Ⅹメニュー配列作成_1_20(メヌ, mn1gameカード枚数指定Do_1, mn1gameカード枚数指定Do_2, mn1gameカード枚数指定Do_3, mn1gameカード枚数指定Do_4, mn1gameカード枚数指定Do_5, mn1gameカード枚数指定Do_6, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) : 下 = 1 : 上 = UBound(メヌ)
            Case "pヒント表示"
                Ⅹメニュー配列作成_1_20(メヌ, mn1gameヒント表示Do_1, mn1gameヒント表示Do_2, mn1gameヒント表示Do_3, mn1gameヒント表示Do_4, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing, Nothing) : 下 = 1 : 上 = UBound(メヌ)
            Case "pスイスイを自動実行"
                ' pスイスイを自動実行 gets a fresh placeholder item on each call, and the previous one is
                ' disposed first. The array is sized 0 to 1 with only slot 1 filled, matching 下 =
                ' 1 and 上 = 1.
                If nl IsNot Nothing Then nl.Dispose()
                nl = New ToolStripMenuItem : 下 = 1 : 上 = 1 : ReDim メヌ(下) : メヌ(下) = nl
        End Select
        Return True
    End Function
    ''' <summary>
    ''' Runs one INI command across every setting block: 17300 resets to defaults, 17330 loads
    ''' values from ini配列 and 17340 writes them into a fresh ini配列. Idx is the running write
    ''' position that the sub-objects below continue from, so their lines follow this form's lines.
    ''' </summary>
    Friend Function aaプロパティ初期化_INI読出し書込み(ByRef プロパコマンド As Integer, ByRef ini配列() As String) As Boolean
        Dim Idx As Integer
        Dim Idx最大 As Integer = 1000 : Dim vData As String
        Select Case プロパコマンド
            Case 17300
                pゲーム終了時の自動実行モード_RW(プロパコマンド) : pスイスイカードイメージ_RW(プロパコマンド)
            Case 17330
                Dim SearchxItem0 As String = pゲーム終了時の自動実行モード_RW(17200) & "="
                Dim SearchxItem1 As String = pスイスイカードイメージ_RW(17200) & "="
                ' Scanning starts at index 1, so slot 0 is never read. A line matches when it
                ' begins with the property name followed by "=", for example "pスイスイカードイメージ=2".
                For Idx = 1 To UBound(ini配列) : vData = ini配列(Idx)
                    If InStr(vData, SearchxItem0) = 1 Then
                        pゲーム終了時の自動実行モード_RW(プロパコマンド, vData)
                    ElseIf InStr(vData, SearchxItem1) = 1 Then
                        pスイスイカードイメージ_RW(プロパコマンド, vData)
                    End If
                Next Idx
            Case 17340
                ' The buffer holds up to Idx最大 lines, and each step checks that bound first and
                ' jumps to the trim at I17400 when it is passed. After the two setting lines Idx
                ' is 5: a blank line at 1, a marker line at 2, DataStart at 3, then the two values
                ' at 4 and 5.
                ReDim ini配列(Idx最大) : Idx = 0
T17340_101:     Idx += 1 : If Idx > Idx最大 Then GoTo I17400
                ini配列(Idx) = ""
T17340_201:     Idx += 1 : If Idx > Idx最大 Then GoTo I17400
                ini配列(Idx) = "Use In aaプロパティ初期化_INI読出し書込み()"
T17340_301:     Idx += 1 : If Idx > Idx最大 Then GoTo I17400
                ini配列(Idx) = "■■■■■■■■■■■■■■■■■■■■■ DataStart ■■■■■■■■■■■■■■■■■■■■■"
T17340_401:     Idx += 1 : If Idx <= Idx最大 Then ini配列(Idx) = pゲーム終了時の自動実行モード_RW(プロパコマンド) Else Return True
T17340_501:     Idx += 1 : If Idx <= Idx最大 Then ini配列(Idx) = pスイスイカードイメージ_RW(プロパコマンド) Else Return True
        End Select
        ' All five sub-objects get the same command and advance Idx as they append, so the order
        ' of these calls fixes the order of their blocks in the written INI.
        gggbol = AppBas.gmアプリ固有クラス.aaプロパティ初期化_INI読出し書込みsub(プロパコマンド, ini配列, Idx)
        gggbol = ooスイスイ.aaプロパティ初期化_INI読出し書込みsub(プロパコマンド, ini配列, Idx)
        gggbol = ooユラユラ.aaプロパティ初期化_INI読出し書込みsub(プロパコマンド, ini配列, Idx)
        gggbol = AppBas.gooClsCardShow.aaプロパティ初期化_INI読出し書込みsub(プロパコマンド, ini配列, Idx)
        gggbol = m輪の発散描画.aaプロパティ初期化_INI読出し書込みsub(プロパコマンド, ini配列, Idx)
        ' Only the write command closes the block, with DataEnd and a blank line, and then trims
        ' the array to the last line written.
        If プロパコマンド = 17340 Then
I1731_501:  Idx += 1 : If Idx <= Idx最大 Then ini配列(Idx) = "■■■■■■■■■■■■■■■■■■■■■ DataEnd ■■■■■■■■■■■■■■■■■■■■■"
I1731_601:  Idx += 1 : If Idx <= Idx最大 Then ini配列(Idx) = ""
            ReDim Preserve ini配列(Idx)
        End If
I17400:
        ReDim Preserve ini配列(Idx) : Return True
    End Function
    ''' <summary>
    ''' The three dummy parameters only give this function a shared signature and are never read. It
    ''' redraws the cards while a game is running, and clears the game when both スイスイ and フラフラ are
    ''' stopped. In that second case, or when neither holds, it returns False, the default value.
    ''' </summary>
    Friend Function aa_もしゲーム実行中ならば再描画(
        ByVal 共有のためのダミー１ As Integer, _
        ByRef 共有のためのダミー２ As Boolean, _
        ByRef 共有のためのダミー３ As Boolean) As Boolean
        If ppゲーム実行中 Then
            Return AppBas.gmアプリ固有クラス.aaカードの配置と再描画(3, 0, False)
        ElseIf ppスイスイフラフラ_いずれも停止している Then
            AppBas.gmアプリ固有クラス.aaゲームクリア(False)
        End If
    End Function
    '#############################################################################################################################################################################
    '■pゲーム終了時の自動実行モード 17300 17305 17310 17320          
    Friend Property pゲーム終了時の自動実行モード() As Integer
        Get
            ' Val turns the string returned for 17310 back into a number.
            Return Val(pゲーム終了時の自動実行モード_RW(17310))
        End Get
        Set(ByVal value As Integer)
            pゲーム終了時の自動実行モード_RW(17320, CStr(value))
        End Set
    End Property
    Private nn As Integer, nm As Integer, no As Integer
    ''' <summary>
    ''' nn holds the current mode and nm to no its allowed range, which the reset command sets to 1
    ''' to 3.
    ''' </summary>
    Friend Function pゲーム終了時の自動実行モード_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "") As String
        Select Case プロパコマンド
            Case 17200
                Return "pゲーム終了時の自動実行モード"
            Case 17300
                nn = 1 : nm = 1 : no = 3
            Case 17305
                Return 1
            Case 17310
                Return nn
            Case 17320
                ' Incoming text goes through Ⅹ数値範囲Int with the bounds nm and no before it is
                ' stored.
                nn = Ⅹ数値範囲Int(nm, no, Val(s))
            Case 17340
                Return ⅩIniデーター文_RW(17340, "pゲーム終了時の自動実行モード", nn)
            Case 17330
                nn = Ⅹ数値範囲Int(nm, no, ⅩIniデーター文_RW(17330, "", s))
        End Select
        Select Case プロパコマンド
            Case 17300, 17320, 17330
                ' After any command that can change nn, the three menu checks are kept in step: 1
                ' checks カードショー, 2 checks スイスイ and 3 checks 何もしない. A value in range therefore
                ' ticks exactly one of them.
                Me.mn1game自動実行カードショー.Checked = nn = 1 : Me.mn1game自動実行スイスイ.Checked = nn = 2 : Me.mn1game自動実行何もしない.Checked = nn = 3
        End Select
        Return nn
    End Function
    Friend Function pスイスイカードイメージの切り替えIDX_NextSet() As Integer
        ' The setter maps values above 3 to 0, so stepping from 3 gives 4, which is stored as 0,
        ' and the index cycles 0, 1, 2, 3, 0.
        Me.pスイスイカードイメージ += 1 : Return Me.pスイスイカードイメージ
    End Function
    Friend Property pスイスイカードイメージ() As Integer
        Get
            Return pスイスイカードイメージ_RW(17310)
        End Get
        Set(ByVal value As Integer)
            pスイスイカードイメージ_RW(17320, CStr(value))
        End Set
    End Property
    Private np As Integer
    Friend Function pスイスイカードイメージ_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "") As String
        ' The value from before the command is kept, so the side effects below fire only on a real
        ' change.
        Dim np0 As Integer = np
        Select Case プロパコマンド
            Case 17200
                Return "pスイスイカードイメージ"
            Case 17300
                np = 0
            Case 17305
                Return 0
            Case 17310
                Return np
            Case 17320
                ' CType throws on text that isn't a number. Values above 3 become 0 rather than
                ' staying at 3, which gives the wrap that the NextSet function relies on.
                Dim na0 As Integer = CType(s, Integer)
                If na0 > 3 Then na0 = 0
                np = Ⅹ数値範囲Int(0, 3, na0)
            Case 17340
                Return ⅩIniデーター文_RW(17340, "pスイスイカードイメージ", np)
            Case 17330
                np = Ⅹ数値範囲Int(0, 3, ⅩIniデーター文_RW(17330, "", s))
        End Select
        If プロパコマンド = 17320 AndAlso np0 <> np Then
            ' On a change, the settings dialog's option buttons are refreshed only if form 5542 is
            ' shown. A running スイスイ, alone or with ユラユラ, is flagged to restart with the new image.
            If gAppEventMaker.フォームの表示消去_設定と取得(0, 5542, False) Then ooスイスイ.aaスイスイユラユラ設定Dlg_aaBtnOptStateSet("pスイスイカードイメージ")
            If ppスイスイ実行中 Or ppスイスイandユラユラ実行中 Then gmスイスイ再スタート_for_かなカナ = True
        End If
        Return np
    End Function
    ''##############################################################################################################################################################################################################################
    Private Sub イベントgAppEventMaker_Dlgスイスイとユラユラを表示消去(ByVal r表示True消去False As Boolean) Handles イベントgAppEventMaker.Dlgスイスイとユラユラを表示消去
        ' Opens the dialog through its menu handler only when asked to show it and it isn't shown
        ' yet; a hide request does nothing here.
        If Not gAppEventMaker.フォームの表示消去_設定と取得(0, 5542, False) And r表示True消去False Then mn8スイスイとユラユラを表示_Click(Nothing, Nothing)
    End Sub
    Private Sub イベントgAppEventMaker_カードショー開始と停止(ByVal r開始true停止false As Boolean) Handles イベントgAppEventMaker.カードショー開始と停止
        ' While a card show runs, the game, option and スイスイ menus and the card-show choices are
        ' hidden. The card-show menu itself stays visible, and the stop item is enabled only
        ' during the show.
        Dim r停止False As Boolean = Not r開始true停止false
        'mn1game
        Me.mn1game.Visible = r停止False
        'mn3opt
        Me.mn3opt.Visible = r停止False
        'mn500card
        Me.mn500カードショー.Visible = True
        'mn8
        Me.mn8suiyula.Visible = r停止False
        'mn9 
        Me.mn9helpバージョン情報.Enabled = r停止False : Me.mnu515セパレーター.Visible = r停止False : Me.mn520カードショーはループで実行.Visible = r停止False : Me.mn521カードショーは一回だけ実行.Visible = r停止False : Me.mnu525セパレーター.Visible = r停止False : Me.mn530カードショー実行複数の混合.Visible = r停止False : Me.mn531ズーム.Visible = r停止False : Me.mn532ジャンプ.Visible = r停止False : Me.mn533スライド.Visible = r停止False : Me.mn534クルクル.Visible = r停止False : Me.mn535ストップ.Visible = r停止False : Me.mn536アチコチ.Visible = r停止False : Me.mn537ペタペタ.Visible = r停止False : Me.mn538スクスク.Visible = r停止False : Me.mn539フラフラ.Visible = r停止False : Me.mn550カードショーループを停止.Enabled = Not r停止False
        'mnttt
        gggbol = GMCOM_ゲームデーターメニュー_VisibleSet(mnttt時間枚数)
    End Sub
    Private Sub イベントgAppEventMaker_ゲーム開始と停止(ByVal r開始True停止False As Boolean, ByRef wOptionRetStr As String) Handles イベントgAppEventMaker.ゲーム開始と停止
        If r開始True停止False Then
            ' Starting a game first stops any running スイスイ or ユラユラ. The game-only items are
            ' enabled just while a game runs, and the card-show and スイスイ menus are hidden for that
            ' time.
            If ppスイスイフラフラ_いずれかあるいは両方_を実行中 Then ooスイスイ.aaスイスイとユラユラ実行の開始と停止(3, False)
        End If
        Me.mn1gameゲームクリア.Enabled = r開始True停止False : Me.mn1gameゲーム背景画像を次の画像に切り替え.Enabled = r開始True停止False : Me.mn3optゲーム用カード型を切替.Enabled = r開始True停止False
        Me.mn500カードショー.Visible = Not r開始True停止False : Me.mn8suiyula.Visible = Not r開始True停止False
    End Sub
End Class
