''' <summary>
''' An empty public class with no members; only its type name exists.
''' </summary>
Public Class 共有ファイルのために名前だけ必要なダミークラス

End Class
