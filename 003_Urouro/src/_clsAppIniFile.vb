''' <summary>
''' The settings file (gggAppIniFile): a plain text file beside the program, one [section] per key.
''' A window's section holds Left, Top, Width, Height and WindowState; a string-array section holds
''' its lines as given ("name=value" lines of the properties). Everything is kept in memory and
''' written by IniFileSaveDo.
''' </summary>
Public Class 五clsAppIniFile

    Private ReadOnly mファイル As String
    Private ReadOnly mセクション As New Dictionary(Of String, List(Of String))
    Private ReadOnly m順序 As New List(Of String)
    Private ReadOnly m標準サイズ As New Dictionary(Of String, Rectangle)

    Public Sub New(ByVal rファイル As String)
        mファイル = rファイル
        If Not IO.File.Exists(mファイル) Then Exit Sub
        Dim cur As List(Of String) = Nothing
        For Each s As String In IO.File.ReadAllLines(mファイル, Text.Encoding.UTF8)
            If s.StartsWith("[") AndAlso s.EndsWith("]") Then
                cur = zzセクション(s.Substring(1, s.Length - 2))
            ElseIf cur IsNot Nothing Then
                cur.Add(If(s.StartsWith("\"), s.Substring(1), s))
            End If
        Next
    End Sub

    Public ReadOnly Property ファイル() As String
        Get
            Return mファイル
        End Get
    End Property

    Private Function zzセクション(ByVal key As String) As List(Of String)
        Dim l As List(Of String) = Nothing
        If Not mセクション.TryGetValue(key, l) Then
            l = New List(Of String)
            mセクション(key) = l
            m順序.Add(key)
        End If
        Return l
    End Function

    Private Function zz値(ByVal l As List(Of String), ByVal name As String, ByRef v As Integer) As Boolean
        For Each s As String In l
            If s.StartsWith(name & "=") Then Return Integer.TryParse(s.Substring(name.Length + 1), v)
        Next
        Return False
    End Function

    ''' <summary>Mode 0 puts the window where the section says (True when it did); 1 keeps its place and size.</summary>
    Public Function OpenSaveMain(ByVal Load_0_QueryUnload_1 As Long, ByVal key As String, ByVal f As Form, ByVal flags As Integer,
            ParamArray 他のオブジェ() As Object) As Boolean
        Return zzフォーム(Load_0_QueryUnload_1, key, f)
    End Function

    Private Function zzフォーム(ByVal op As Long, ByVal key As String, ByVal f As Form) As Boolean
        If f Is Nothing Then Return False
        Select Case op
            Case 0
                Dim l As List(Of String) = Nothing
                If Not mセクション.TryGetValue(key, l) Then Return False
                Dim x, y, w, h, st As Integer
                If Not (zz値(l, "Left", x) And zz値(l, "Top", y) And zz値(l, "Width", w) And zz値(l, "Height", h)) Then Return False
                Dim sizable As Boolean = f.FormBorderStyle = FormBorderStyle.Sizable Or f.FormBorderStyle = FormBorderStyle.SizableToolWindow
                If sizable Then f.SetBounds(x, y, w, h) Else f.SetBounds(x, y, 0, 0, BoundsSpecified.Location)
                m標準サイズ(f.Name) = f.Bounds
                gggint = ⅩFormMove(gcoフォームをスクリーン内に移動, f)
                If zz値(l, "WindowState", st) AndAlso st = FormWindowState.Maximized Then f.WindowState = FormWindowState.Maximized
                Return True
            Case 1
                FormSizeDataSetOnReSize(f)
                Dim r As Rectangle = f.Bounds
                m標準サイズ.TryGetValue(f.Name, r)
                Dim l As List(Of String) = zzセクション(key)
                l.Clear()
                l.Add("Left=" & r.Left) : l.Add("Top=" & r.Top) : l.Add("Width=" & r.Width) : l.Add("Height=" & r.Height)
                l.Add("WindowState=" & CInt(If(f.WindowState = FormWindowState.Maximized, FormWindowState.Maximized, FormWindowState.Normal)))
                Return True
        End Select
        Return False
    End Function

    ''' <summary>Mode 0 reads the section's lines into ary(1..n); 1 keeps ary(1..n). Returns n.</summary>
    Public Function OpenSaveStrAry(ByVal Load_0_QueryUnload_1 As Long, ByVal key As String, ByVal f As Form, ByRef ary() As String) As Integer
        Select Case Load_0_QueryUnload_1
            Case 0
                Dim l As List(Of String) = Nothing
                If Not mセクション.TryGetValue(key, l) Then ary = New String() {""} : Return 0
                ReDim ary(l.Count)
                ary(0) = ""
                l.CopyTo(ary, 1)
                Return l.Count
            Case 1
                Dim l As List(Of String) = zzセクション(key)
                l.Clear()
                If ary IsNot Nothing Then
                    For i As Integer = 1 To UBound(ary)
                        l.Add(If(ary(i), ""))
                    Next
                End If
                Return l.Count
        End Select
        Return 0
    End Function

    ''' <summary>Keeps the size of a window that is neither minimized nor maximized, for the next save.</summary>
    Public Function FormSizeDataSetOnReSize(ByVal f As Form) As Boolean
        If f Is Nothing OrElse f.WindowState <> FormWindowState.Normal Then Return False
        m標準サイズ(f.Name) = f.Bounds
        Return True
    End Function

    Public Function IniFileSaveDo() As Integer
        Try
            Dim w As New List(Of String)
            For Each key As String In m順序
                w.Add("[" & key & "]")
                For Each s As String In mセクション(key)
                    w.Add(If(s.StartsWith("[") Or s.StartsWith("\"), "\" & s, s))
                Next
            Next
            IO.File.WriteAllLines(mファイル, w, Text.Encoding.UTF8)
            Return w.Count
        Catch ex As Exception
            qqqqq("IniFileSaveDo() " & ex.Message)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' A dialog's place and size only: 0 load (True when a saved place was used), 1 keep and save
    ''' the file, 2 resize, 3 save the file.
    ''' </summary>
    Public Function aaAppIniFileOp_フォームサイズと位置だけ_共通処理(ByVal Load_0_QueryUnload_1_Resize_2_DoIniSave_3 As Integer, ByVal f As Form, ByVal key As String) As Boolean
        If f Is Nothing Then Return False
        Select Case Load_0_QueryUnload_1_Resize_2_DoIniSave_3
            Case 0
                Return zzフォーム(0, f.Name & key, f)
            Case 1
                Return zzフォーム(1, f.Name & key, f) And IniFileSaveDo() > 0
            Case 2
                Return FormSizeDataSetOnReSize(f)
            Case 3
                Return IniFileSaveDo() > 0
        End Select
        Return False
    End Function

End Class
