<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts Pitapeta's main window the way the program does (the default instance of frmMain,
''' whose Load runs the whole start), from default settings unless asked to keep them, and closes it.
''' </summary>
Public Class Pitapeta起動
    Implements IDisposable

    Public ReadOnly f As frmMain

    Public Sub New(Optional ByVal r設定を残す As Boolean = False)
        If Not r設定を残す Then IO.File.Delete(五basゲーム専用共有.GMCOMアプリフォルダ("\") & "ピタペタ.ini")
        五basゲーム専用共有.gAppEventMaker = Nothing
        f = Global.Pitapeta.My.MyProject.Forms.frmMain
        f.Show()
        Application.DoEvents()
    End Sub

    Public ReadOnly Property ゲーム As ClsPitapeta
        Get
            Return f.ooピタペタ
        End Get
    End Property

    ''' <summary>The user's drag on the game picture: button down at (x1, y1), one move, up at (x2, y2).</summary>
    Public Sub ドラッグ(ByVal x1 As Integer, ByVal y1 As Integer, ByVal x2 As Integer, ByVal y2 As Integer)
        f.pctメイン_マウスイベント_COM(False, 1, MouseButtons.Left, x1, y1, 0)
        f.pctメイン_マウスイベント_COM(False, 2, MouseButtons.Left, (x1 + x2) \ 2, (y1 + y2) \ 2, 0)
        f.pctメイン_マウスイベント_COM(False, 3, MouseButtons.Left, x2, y2, 0)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        f.Close()
        f.Dispose()
        Application.DoEvents()
    End Sub

End Class
