''' <summary>
''' Declares an empty public class with no members, supplying only a type name.
''' </summary>
Public Class 五clsスイスイ

End Class
