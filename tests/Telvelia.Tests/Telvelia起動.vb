<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts Telvelia's main window the way the program does (the default instance of frmMain,
''' whose Load runs the whole start), from default settings unless asked to keep them, and closes it.
''' </summary>
Public Class Telvelia起動
    Implements IDisposable

    Public ReadOnly f As frmMain

    Public Sub New(Optional ByVal r設定を残す As Boolean = False)
        If Not r設定を残す Then IO.File.Delete(五basゲーム専用共有.GMCOMアプリフォルダ("\") & "かなカナ.ini")
        五basゲーム専用共有.gAppEventMaker = Nothing
        f = Global.Telvelia.My.MyProject.Forms.frmMain
        f.Show()
        Application.DoEvents()
    End Sub

    Public ReadOnly Property ゲーム As ClsTelveLia
        Get
            Return f.ooかなカナ
        End Get
    End Property

    ''' <summary>Deals menu item i (1: 20 cards, ... 6: 168) as the game menu does.</summary>
    Public Sub 配る(ByVal i As Integer)
        CType(f.mn1game.DropDownItems("mn1gameカード枚数指定Do_" & i), ToolStripMenuItem).PerformClick()
    End Sub

    ''' <summary>Clicks card n on the game picture as the mouse handler hands a click on (a point only n covers on top).</summary>
    Public Sub カードをクリック(ByVal n As Integer)
        Dim p As Point = カードの点(n)
        Assert.True(ゲーム.aaフォームマウスイベント処理(p.X, p.Y, f.pctCard00, f.pctCard01, False))
    End Sub

    ''' <summary>A click anywhere: after two picks it settles the pair (removed if they match).</summary>
    Public Sub 次のクリック()
        Assert.True(ゲーム.aaフォームマウスイベント処理(1, 1, f.pctCard00, f.pctCard01, False))
    End Sub

    ''' <summary>
    ''' Plays a 20-card game to its end with the given 自動実行 choice (1 card show, 2 スイスイ, 3 nothing),
    ''' then lets the events run until the game's end has been handed on (TimEventOn) and returns.
    ''' </summary>
    Public Sub 最後の組まで(ByVal r自動実行 As Integer)
        ゲーム.pサウンドを鳴らす = False
        ゲーム.pカードスピード = 4
        ゲーム.pカード移動の軌跡を残す = 0
        f.pゲーム終了時の自動実行モード = r自動実行
        配る(1)
        For n As Integer = 1 To 19 Step 2
            カードをクリック(n) : カードをクリック(n + 1) : 次のクリック()
        Next
        Dim sw = Diagnostics.Stopwatch.StartNew()
        Do
            Application.DoEvents()
        Loop While f.TimEventOn.Enabled AndAlso sw.ElapsedMilliseconds < 5000
    End Sub

    ''' <summary>A point inside card n that no card drawn after it covers (read from the game's private card table).</summary>
    Private Function カードの点(ByVal n As Integer) As Point
        Dim fl = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        Dim cards As Array = CType(GetType(ClsTelveLia).GetField("mカード配列", fl).GetValue(ゲーム), Array)
        Dim order() As Integer = CType(GetType(ClsTelveLia).GetField("m描画検査配列", fl).GetValue(ゲーム), Integer())
        Dim rgn = Function(i As Integer) CInt(cards.GetValue(i).GetType().GetField("RGN本体").GetValue(cards.GetValue(i)))
        Dim gone = Function(i As Integer) CBool(cards.GetValue(i).GetType().GetField("当り削除ずみ").GetValue(cards.GetValue(i)))
        Dim k As Integer = Array.IndexOf(order, n, 1)
        Dim later = order.Skip(k + 1).Take(ゲーム.p現在のカード枚数 - k).Where(Function(i) Not gone(i)).ToList()
        Dim r As 五basCOMgame.RECT
        五basCOMgame.GetRgnBox(rgn(n), r)
        For y As Integer = r.ttt To r.bbb Step 3
            For x As Integer = r.lll To r.rrr Step 3
                If 五basCOMgame.PtInRegion(rgn(n), x, y) <> 0 AndAlso Not later.Any(Function(i) 五basCOMgame.PtInRegion(rgn(i), x, y) <> 0) Then Return New Point(x, y)
            Next
        Next
        Throw New Exception("card " & n & " is covered")
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        f.Close()
        f.Dispose()
        Application.DoEvents()
    End Sub

End Class
