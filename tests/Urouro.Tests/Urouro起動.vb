<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts Urouro's main window the way the program does (the default instance of frmMain, whose
''' Load runs the whole start), from default settings unless asked to keep them, and closes it.
''' </summary>
Public Class Urouro起動
    Implements IDisposable

    Public ReadOnly f As frmMain

    Public Sub New(Optional ByVal r設定を残す As Boolean = False)
        If Not r設定を残す Then IO.File.Delete(五basゲーム専用共有.GMCOMアプリフォルダ("\") & "ウロウロ.ini")
        五basゲーム専用共有.gAppEventMaker = Nothing
        五basゲーム専用共有.ppゲーム実行中 = False ' as in a new process (an exit during a game leaves it set)
        f = Global.Urouro.My.MyProject.Forms.frmMain
        f.Show()
        Application.DoEvents()
    End Sub

    Public ReadOnly Property ゲーム As 五clsUrouroPoipoiZoom
        Get
            Return f.ooウロウロ
        End Get
    End Property

    ''' <summary>
    ''' Starts a game from the menu and, while its loop runs, calls the check every r間隔 ms until
    ''' it returns True (at most 300 times; the cards move in between); then stops the game.
    ''' </summary>
    Public Sub ゲーム中に(ByVal r確認 As Func(Of Boolean), Optional ByVal r間隔 As Integer = 100)
        Dim err As Exception = Nothing
        Dim n As Integer = 0
        Dim t As New Timer With {.Interval = r間隔}
        AddHandler t.Tick, Sub()
                               t.Stop()
                               n += 1
                               Dim done As Boolean = True
                               Try
                                   done = r確認() OrElse n >= 300
                               Catch ex As Exception
                                   err = ex
                               End Try
                               If done Then ゲーム.aaゲームの停止() Else t.Start()
                           End Sub
        t.Start()
        f.mn1gamゲームを開始.PerformClick()
        t.Dispose()
        If err IsNot Nothing Then Throw New Exception(err.Message, err)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        f.Close()
        f.Dispose()
        Application.DoEvents()
    End Sub

End Class
