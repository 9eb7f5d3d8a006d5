''' <summary>
''' The one event hub of a program (gAppEventMaker): every form and game class holds it WithEvents,
''' raises through its MakeEvent… functions and keeps the shown state of each dialog by its ID.
''' </summary>
Public Class 五clsEventMaker

    Public Event フォームの表示と消去(ByVal rフォーム名ID As Integer, ByVal r表示True消去False As Boolean)
    Public Event ゲーム開始と停止(ByVal r開始True停止False As Boolean, ByRef wOptionRetStr As String)
    Public Event カードショー開始と停止(ByVal r開始true停止false As Boolean)
    Public Event スイスイとユラユラ開始と停止()
    Public Event スイスイユラユラ画像表示ONOFF(ByVal r画像表示OnOff As Boolean)
    Public Event タイマーのオンオフonスイスイonff(ByRef rEventOwner As Integer, ByRef rTimerオン As Boolean)
    Public Event 画像切り替えタイマーのオンオフ(ByRef rEventOwner As Integer, ByRef rTimerOnOff As Boolean, ByRef wRetVal As Boolean)
    Public Event サウンドファイルの実行を開始します(ByVal rサウンドファイル As String)
    Public Event ゲーム背景画像の表示ONOFF(ByVal r画像表示OnOff As Boolean)
    Public Event 背景画像の明るさが変更された後の処理(ByVal r明るさ実効値 As Single, ByVal rListIndex As Integer, ByRef w処理しました As Boolean)
    Public Event p基本モードが変更されました(ByVal 基本モード As Long)
    Public Event pカード型が変更されました(ByVal カード型 As Long)
    Public Event pカード枚数が変更されました(ByVal カード枚数 As Long)
    Public Event p基本モードのミックスモードが変更されました(ByVal r基本モードのミックスモード0XXXXXXX As String)
    Public Event ユラユラサイズ再設定データー求む(ByRef wDoLoopStop As Boolean, ByRef w受け左 As Integer, ByRef w受け上 As Integer, ByRef w受け幅 As Integer, ByRef w受け高 As Integer, ByRef w送り幅 As Integer, ByRef w送り高 As Integer)
    Public Event ユラユラ移動コピー用データーができました(ByRef r受け左 As Integer, ByRef r受け上 As Integer, ByRef r受け幅 As Integer, ByRef r受け高 As Integer, ByRef r送り左 As Integer, ByRef r送り上 As Integer, ByRef r送り幅 As Integer, ByRef r送り高 As Integer)
    Public Event Dlgスイスイとユラユラを表示消去(ByVal r表示True消去False As Boolean)
    Public Event ユーザーカード型のデザインが変更されました()

    Private m表示中 As New Dictionary(Of Integer, Boolean)

    ''' <summary>
    ''' op 0 reads the shown state of dialog rフォーム名ID (False when never shown); any other op
    ''' stores r表示True消去False for it. Returns the state.
    ''' </summary>
    Public Function フォームの表示消去_設定と取得(ByVal op As Integer, ByVal rフォーム名ID As Integer, ByVal r表示True消去False As Boolean) As Boolean
        If op <> 0 Then m表示中(rフォーム名ID) = r表示True消去False
        Dim b As Boolean = False
        m表示中.TryGetValue(rフォーム名ID, b)
        Return b
    End Function

    Public Function MakeEventフォームの表示消去(ByVal rフォーム名ID As Integer, ByVal r表示True消去False As Boolean) As Boolean
        フォームの表示消去_設定と取得(1, rフォーム名ID, r表示True消去False)
        RaiseEvent フォームの表示と消去(rフォーム名ID, r表示True消去False)
        Return True
    End Function

    Public Function MakeEventゲーム開始と停止(ByVal r開始True停止False As Boolean, ByVal rOptionStr As String) As String
        RaiseEvent ゲーム開始と停止(r開始True停止False, rOptionStr)
        Return rOptionStr
    End Function

    Public Function MakeEventカードショー開始と停止(ByVal r開始true停止false As Boolean) As Boolean
        RaiseEvent カードショー開始と停止(r開始true停止false)
        Return True
    End Function

    Public Function MakeEventスイスイとユラユラ開始と停止() As String
        RaiseEvent スイスイとユラユラ開始と停止()
        Return ""
    End Function

    Public Function MakeEventスイスイユラユラ画像表示ONOFF(ByVal r画像表示OnOff As Boolean) As Boolean
        RaiseEvent スイスイユラユラ画像表示ONOFF(r画像表示OnOff)
        Return True
    End Function

    Public Function MakeEventタイマーのオンオフonスイスイonff(ByVal rEventOwner As Integer, ByVal rTimerオン As Boolean) As Boolean
        RaiseEvent タイマーのオンオフonスイスイonff(rEventOwner, rTimerオン)
        Return rTimerオン
    End Function

    ''' <summary>Returns True when a dialog of that owner took the timer over.</summary>
    Public Function MakeEvent画像切り替えタイマーのオンオフ(ByVal rEventOwner As Integer, ByVal rTimerOnOff As Boolean, ByVal wRetVal As Boolean) As Boolean
        RaiseEvent 画像切り替えタイマーのオンオフ(rEventOwner, rTimerOnOff, wRetVal)
        Return wRetVal
    End Function

    Public Function MakeEventサウンドファイルの実行を開始します(ByVal rサウンドファイル As String) As Boolean
        RaiseEvent サウンドファイルの実行を開始します(rサウンドファイル)
        Return True
    End Function

    Public Function MakeEventゲーム背景画像の表示ONOFF(ByVal r画像表示OnOff As Boolean) As Boolean
        RaiseEvent ゲーム背景画像の表示ONOFF(r画像表示OnOff)
        Return True
    End Function

    ''' <summary>Returns True when a handler did the redraw.</summary>
    Public Function MakeEvent背景画像の明るさが変更された後の処理(ByVal r明るさ実効値 As Single, ByVal rListIndex As Integer) As Boolean
        Dim w処理しました As Boolean = False
        RaiseEvent 背景画像の明るさが変更された後の処理(r明るさ実効値, rListIndex, w処理しました)
        Return w処理しました
    End Function

    Public Function MakeEvent_p基本モードが変更されました(ByVal 基本モード As Long) As Boolean
        RaiseEvent p基本モードが変更されました(基本モード)
        Return True
    End Function

    Public Function MakeEventpカード型が変更されました(ByVal カード型 As Long) As Boolean
        RaiseEvent pカード型が変更されました(カード型)
        Return True
    End Function

    Public Function MakeEventpカード枚数が変更されました(ByVal カード枚数 As Long) As Boolean
        RaiseEvent pカード枚数が変更されました(カード枚数)
        Return True
    End Function

    Public Function MakeEventp基本モードのミックスモードが変更されました(ByVal rミックスモード As String) As Boolean
        RaiseEvent p基本モードのミックスモードが変更されました(rミックスモード)
        Return True
    End Function

    ''' <summary>The handlers fill in the sizes; returns False when one of them asks the loop to stop.</summary>
    Public Function MakeEventユラユラサイズ再設定データー求む(ByRef wDoLoopStop As Boolean, ByRef w受け左 As Integer, ByRef w受け上 As Integer, ByRef w受け幅 As Integer, ByRef w受け高 As Integer, ByRef w送り幅 As Integer, ByRef w送り高 As Integer) As Boolean
        RaiseEvent ユラユラサイズ再設定データー求む(wDoLoopStop, w受け左, w受け上, w受け幅, w受け高, w送り幅, w送り高)
        Return Not wDoLoopStop
    End Function

    Public Function MakeEventユラユラ移動コピー用データーができました(ByRef r受け左 As Integer, ByRef r受け上 As Integer, ByRef r受け幅 As Integer, ByRef r受け高 As Integer, ByRef r送り左 As Integer, ByRef r送り上 As Integer, ByRef r送り幅 As Integer, ByRef r送り高 As Integer) As Boolean
        RaiseEvent ユラユラ移動コピー用データーができました(r受け左, r受け上, r受け幅, r受け高, r送り左, r送り上, r送り幅, r送り高)
        Return True
    End Function

    Public Function MakeEventDlgスイスイとユラユラを表示消去(ByVal r表示True消去False As Boolean) As Boolean
        RaiseEvent Dlgスイスイとユラユラを表示消去(r表示True消去False)
        Return True
    End Function

    Public Function MakeEventユーザーカード型のデザインが変更されました() As Boolean
        RaiseEvent ユーザーカード型のデザインが変更されました()
        Return True
    End Function

    ''' <summary>
    ''' Sets the eight スイスイ/ユラユラ menu entries of one window (any may be Nothing) from the running
    ''' state: the run entries while nothing of theirs runs, the stop entries (shown only then) while it runs, the
    ''' dialog entry while its dialog (5542) is hidden, the picture entry while both are stopped.
    ''' </summary>
    Public Function スイスイとユラユラ開始と停止_共通処理(ByVal rフォーム名 As String,
            ByVal mnスイスイとユラユラを実行 As ToolStripMenuItem, ByVal mnスイスイとユラユラすべて停止 As ToolStripMenuItem,
            ByVal mnスイスイ実行 As ToolStripMenuItem, ByVal mnスイスイ停止 As ToolStripMenuItem,
            ByVal mnユラユラ実行 As ToolStripMenuItem, ByVal mnユラユラ停止 As ToolStripMenuItem,
            ByVal mnスイスイとユラユラを表示 As ToolStripMenuItem, ByVal mnスイスイ画像を設定 As ToolStripMenuItem) As Boolean
        Dim b停止 As Boolean = ppスイスイフラフラ_いずれも停止している
        Dim bスイスイ As Boolean = ppスイスイ実行中 Or ppスイスイandユラユラ実行中
        Dim bユラユラ As Boolean = ppユラユラ実行中 Or ppスイスイandユラユラ実行中
        If mnスイスイとユラユラを実行 IsNot Nothing Then mnスイスイとユラユラを実行.Enabled = Not ppスイスイandユラユラ実行中
        If mnスイスイとユラユラすべて停止 IsNot Nothing Then mnスイスイとユラユラすべて停止.Enabled = Not b停止 : mnスイスイとユラユラすべて停止.Visible = Not b停止
        If mnスイスイ実行 IsNot Nothing Then mnスイスイ実行.Enabled = Not bスイスイ
        If mnスイスイ停止 IsNot Nothing Then mnスイスイ停止.Enabled = bスイスイ : mnスイスイ停止.Visible = bスイスイ
        If mnユラユラ実行 IsNot Nothing Then mnユラユラ実行.Enabled = Not bユラユラ
        If mnユラユラ停止 IsNot Nothing Then mnユラユラ停止.Enabled = bユラユラ : mnユラユラ停止.Visible = bユラユラ
        If mnスイスイとユラユラを表示 IsNot Nothing Then mnスイスイとユラユラを表示.Enabled = Not フォームの表示消去_設定と取得(0, 5542, False)
        If mnスイスイ画像を設定 IsNot Nothing Then mnスイスイ画像を設定.Enabled = b停止
        Return True
    End Function

End Class
