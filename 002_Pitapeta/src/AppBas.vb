''' <summary>
''' Holds the ピタペタ program's game class instance and its window title.
''' </summary>
Module AppBas
    Public gmアプリ固有クラス As ClsPitapeta = Nothing
    Public Const appアプリタイトル As String = "ピタペタ"
End Module
