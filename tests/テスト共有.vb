''' <summary>Steps that the Telvelia and Urouro tests share (both programs build the picture list dialogs).</summary>
Public Module テスト共有

    ''' <summary>While the returned timer lives, each message box that opens is closed, as a user's OK would.</summary>
    Public Function メッセージを閉じ続ける() As Timer
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each m In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.GetType().Name = "MessageBoxForm").ToList()
                                   m.Close()
                               Next
                           End Sub
        t.Start()
        Return t
    End Function

    ''' <summary>
    ''' Adds, as the picture list's 複数ファイルを登録 menu does, an unreadable file and then one
    ''' picture more than the list has free cells; the pictures that fit must follow the list's last
    ''' entry with no gap, and the last cell stays free (the file that did not fit is left out).
    ''' </summary>
    Public Sub 複数登録で読めないファイルを詰め_空きの数までを入れる(ByVal dlg As Form)
        Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath(), dlg.GetType().Name)
        IO.Directory.CreateDirectory(dir)
        Dim fl = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        Dim names = Function() CType(dlg.GetType().GetField("mファイル群の名前配列", fl).GetValue(dlg), String())
        Dim max As Integer = CInt(dlg.GetType().GetField("mListMax", fl).GetValue(dlg))
        Dim used As Integer = names().Skip(1).TakeWhile(Function(n) n <> "").Count()
        Dim files As New List(Of String) From {"", IO.Path.Combine(dir, "bad.png")}
        IO.File.WriteAllText(files(1), "not a picture")
        For i As Integer = 1 To max - used + 1
            files.Add(IO.Path.Combine(dir, i & ".png"))
            Using b As New Bitmap(8, 8)
                b.Save(files(i + 1), Imaging.ImageFormat.Png)
            End Using
        Next
        Using メッセージを閉じ続ける()
            dlg.GetType().GetMethod("zz複数ファイル画像をリストに追加", fl).Invoke(dlg, {files.ToArray(), -1, -1})
        End Using
        Dim after() As String = names()
        For i As Integer = 1 To max - used - 1
            Assert.Equal(files(i + 1), after(used + i))
        Next
        Assert.Equal("", after(max))
    End Sub

    ''' <summary>
    ''' Runs r操作 with an unreadable file in place of the picture list that the dialog captioned
    ''' r題名 saved, closing the error message it brings, and removes that file afterwards.
    ''' </summary>
    Public Sub 読めないリスト画像で(ByVal r題名 As String, ByVal r操作 As Action)
        Dim bmp As String = 五basゲーム専用共有.GMCOMアプリフォルダ("\") & r題名 & "●DlgList.bmp"
        IO.File.WriteAllText(bmp, "not a bitmap")
        Try
            Using メッセージを閉じ続ける()
                r操作()
            End Using
        Finally
            IO.File.Delete(bmp)
        End Try
    End Sub

    ''' <summary>Whether the picture list dialog shows its red frame on the picture in use.</summary>
    Public Function 使用中の画像に枠がある(ByVal dlg As Form) As Boolean
        Return CType(dlg.GetType().GetField("mCurBoxWaku", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(dlg), 五clsWakuwaku).Visible
    End Function

End Module
