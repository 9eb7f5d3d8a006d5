''' <summary>
''' A pop-up dialog that shows card types in a grid of cells and, when the cell list reports a
''' selected index, makes that type the current one and closes. On Load it asks its host for layout
''' settings through ウインドウの初期化データーをください, rejects out-of-range values, builds the cell list, sizes
''' the window around it centred on the mouse cursor, and reports itself shown through the app event
''' maker. The cell list asks for each card's drawing data through カードデーターをください, which the form
''' re-raises to its own host. Losing focus, the cancel button or a selection each close it, and
''' FormClosing reports it hidden.
''' </summary>
Public Class frmDlgカード型カレント選択
    Public Event ウインドウの初期化データーをください( _
            ByRef wIsOK As Boolean, ByRef wMe_gmDlgID As Integer, ByRef wダイアログテキスト As String, ByRef w使用目的メッセージ As String, ByRef wタテ個数 As Integer, ByRef w使用個数_0_to_max As Integer, ByRef wアプリ型_max As Integer _
            , ByRef wセル幅 As Integer, ByRef wセル高 As Integer, ByRef wCell間タテヨコ As Integer, ByRef w図形外縁枠幅 As Integer, ByRef w図形外縁枠色 As Integer, ByRef wリスト背景色 As Integer, ByRef w選択色 As Integer)

    Public Event カードデーターをください( _
            ByRef wIsOK As Boolean, rカード型IDX As Integer, rセル幅 As Integer, rセル高 As Integer, _
            ByRef wカードRGN_呼び出し元で削除する As Integer, ByRef wカードを使用している As Boolean)

    ''' <summary>
    ''' The dialog ID is kept from Load so FormClosing reports hiding under the same ID that was
    ''' used to report showing.
    ''' </summary>
    Private mMe_gmDlgID As Integer = 0, mアプリ型_max As Integer = 0

    Private WithEvents イベントgAppEventMaker As 五clsEventMaker

    Private WithEvents m口口口 As 五clsCellListBox

    Private Sub frmDlgカード型カレント選択_Load(sender As Object, e As EventArgs) Handles Me.Load
        '引数イニシャル

        Dim wIsOK As Boolean, wMe_gmDlgID As Integer
        Dim wダイアログテキスト As String = "", w使用目的メッセージ As String = ""
        wIsOK = False
        Dim wタテ個数 As Integer, w使用個数_0_to_max As Integer, wアプリ型_max As Integer, wセル幅 As Integer, wセル高 As Integer
        Dim wCell間タテヨコ As Integer, w図形外縁枠幅 As Integer, w図形外縁枠色 As Integer, wリスト背景色 As Integer, w選択色 As Integer
        ' The host must set wIsOK to True, otherwise every value stays at its default and Load
        ' goes to the error exit.
        RaiseEvent ウインドウの初期化データーをください(wIsOK, wMe_gmDlgID, wダイアログテキスト, w使用目的メッセージ, wタテ個数, w使用個数_0_to_max, wアプリ型_max, wセル幅, wセル高, _
                                                wCell間タテヨコ, w図形外縁枠幅, w図形外縁枠色, wリスト背景色, w選択色)

        '引数受け取り・検証？
        If Not wIsOK Then GoTo FuncEND
        ' Accepted ranges are 1 to 20 rows and 1 to 400 cells, and cell width and height of 20 to
        ' 400 pixels.
        If wタテ個数 < 1 Or w使用個数_0_to_max < 1 Or wタテ個数 > 20 Or w使用個数_0_to_max > 400 Then GoTo FuncEND
        If wセル幅 < 20 Or wセル高 < 20 Or wセル幅 > 400 Or wセル高 > 400 Then GoTo FuncEND

        イベントgAppEventMaker = gAppEventMaker
        mMe_gmDlgID = wMe_gmDlgID
        mアプリ型_max = wアプリ型_max

        '表示位置設定、表示
        Me.Owner = frmMain
        Dim wオーナー As Form = Me.Owner
        If Not wオーナー Is Nothing Then
            If Not wオーナー.Icon Is Nothing Then
                Me.Icon = wオーナー.Icon
            End If
        End If

        m口口口 = New 五clsCellListBox

        Dim w左上X As Integer = 0, w左上Y As Integer = 0
        Dim w余白 As Object = w使用個数_0_to_max + 1
        ' Columns are the ceiling of (count + 1) divided by rows; for example count 9 and 4 rows
        ' give 10 cells, 10 \ 4 = 2 with remainder 2, so 3 columns.
        Dim wヨコ As Object = (w余白 \ wタテ個数) + IIf((w余白 Mod wタテ個数) = 0, 0, 1)
        Dim wダイアウイン外縁_白枠背景幅 As Single = 0.05
        Dim wリスト外縁ヨコ幅 As New Integer, wリスト外縁タテ幅 As New Integer

        gggbol = m口口口.セルリスト作成と初期化(Me, BorderStyle.None, True, _
                                            wヨコ, wタテ個数, w余白, _
                                            w図形外縁枠幅, wセル幅, wセル高, wCell間タテヨコ, _
                                            wダイアウイン外縁_白枠背景幅, wリスト背景色, w選択色, w図形外縁枠色, _
                                            w左上X, w左上Y, _
                                            wリスト外縁ヨコ幅, wリスト外縁タテ幅)
        ' Window size is the list's outer size plus the frame, taken as the whole size minus the
        ' client size; height also adds the list's top Y.
        Dim wウインドウ本体_外枠を含めた_幅 As Integer = wリスト外縁ヨコ幅 + Me.Width - Me.ClientSize.Width
        Dim wウインドウ本体_外枠を含めた_高さ As Integer = w左上Y + wリスト外縁タテ幅 + Me.Height - Me.ClientSize.Height

        Dim wカーソル位置 As New POINTAPI
        gggint = GetCursorPos(wカーソル位置)
        ' Centres the window on the cursor, for example cursor X 800 and width 300 give a left
        ' edge of 650.
        Dim wノーマルカーソルX As Integer = wカーソル位置.X - (wウインドウ本体_外枠を含めた_幅 \ 2)
        Dim wノーマルカーソルY As Integer = wカーソル位置.Y - (wウインドウ本体_外枠を含めた_高さ \ 2)

        Call Me.SetBounds(wノーマルカーソルX, wノーマルカーソルY, wウインドウ本体_外枠を含めた_幅, wウインドウ本体_外枠を含めた_高さ)

        gggint = ⅩFormMove(1210, Me)

        Dim wutsunaoshiベース_四辺内側のサイズ As Integer = 50
        ' The cancel button is a 50-pixel square in the bottom-right corner of the list area.
        btnキャンセル.SetBounds(wリスト外縁ヨコ幅 - wutsunaoshiベース_四辺内側のサイズ, wリスト外縁タテ幅 - wutsunaoshiベース_四辺内側のサイズ, _
                                wutsunaoshiベース_四辺内側のサイズ, wutsunaoshiベース_四辺内側のサイズ)

        'すべてのセルにカードをセット　デフォルトのままである
        gggbol = m口口口.aaCardDrawAll(False)

        'カレント選択インデックスに合わせる
        gggbol = m口口口.セルの選択状態COPY_OldToNew1_NewToOld2(0, True, 1)

        ' Showing is reported only after layout is done.
        gggbol = イベントgAppEventMaker.MakeEventフォームの表示消去(mMe_gmDlgID, True)

        Exit Sub


' When this runs before the event maker is assigned, FormClosing finds it Nothing and skips the
' hide report.
FuncEND:
        ⅩMsgBox_OK_情報(Me.Name + "_Load() 内でエラーが発生しました。")
        Me.Close()

    End Sub

#Region "Deactivate"
    ''' <summary>
    ''' Closing on focus loss makes the dialog behave like a pop-up menu.
    ''' </summary>
    Private Sub frmDlgカード型カレント選択_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        Me.Close()
    End Sub

    Private Sub btnキャンセル_Click(sender As Object, e As EventArgs) Handles btnキャンセル.Click
        Me.Close()
    End Sub
#End Region

    Private Sub frmDlgカード型カレント選択_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If Not イベントgAppEventMaker Is Nothing Then
            gggbol = イベントgAppEventMaker.MakeEventフォームの表示消去(Me.mMe_gmDlgID, False)
        End If
        イベントgAppEventMaker = Nothing
    End Sub

    Private Sub m口口口_カードデーターをください(ByRef wIsOK As Boolean, rカード型IDX As Integer, rセル幅 As Integer, rセル高 As Integer, _
                                      ByRef wカードRGN_呼び出し元で削除する As Integer, ByRef wカードを使用している As Boolean) Handles m口口口.カードデーターをください
        ' ByRef results set by the host flow back to the cell list through this pass-through.
        RaiseEvent カードデーターをください(wIsOK, rカード型IDX, rセル幅, rセル高, wカードRGN_呼び出し元で削除する, wカードを使用している)

    End Sub

    Private Sub m口口口_選択インデックスが変わりました(rIndex As Integer) Handles m口口口.選択インデックスが変わりました

        ' A negative index means no cell is selected, so nothing changes.
        If rIndex < 0 Then
            Exit Sub
        End If
        ' Marks the type as in use, makes it current, redraws the card layout, resets the switch
        ' count, then closes.
        With gmアプリ固有クラス
            gggstr = .pゲームカード型_使用変更_追加(rIndex)

            .pゲームカード型使用中の現在のIDX = rIndex

            gggbol = .aaカードの配置と再描画(3, 1, False)
            .pゲームカード型の切り替え_カレントカウント = 0

            'カレント型セル選択したら閉じる
            Call Me.Close()

        End With

    End Sub


End Class
