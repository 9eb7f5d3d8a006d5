Public Class ゲームTests

    <Fact>
    Public Sub ひらがなとそのカタカナは消え_違う組は残る()
        Using u As New Telvelia起動
            u.配る(1)
            Dim g = u.ゲーム
            Assert.Equal(20, g.aa残りカード枚数())
            u.カードをクリック(1) : u.カードをクリック(4) : u.次のクリック()
            Assert.Equal(20, g.aa残りカード枚数())
            u.カードをクリック(2) : u.カードをクリック(1) : u.次のクリック()
            Assert.Equal(18, g.aa残りカード枚数())
            Assert.True(五basゲーム専用共有.ppゲーム実行中)
        End Using
    End Sub

End Class
Public Class ゲーム終了Tests
    <Fact>
    Public Sub 最後の組で結果パネルが出て_選んだ後の実行に進む()
        Using u As New Telvelia起動
            Dim g = u.ゲーム
            g.pサウンドを鳴らす = False
            g.pカードスピード = 4
            g.pカード移動の軌跡を残す = 0
            u.f.pゲーム終了時の自動実行モード = 3
            u.配る(1)
            Dim sw = Diagnostics.Stopwatch.StartNew()
            For n As Integer = 1 To 19 Step 2
                u.カードをクリック(n) : u.カードをクリック(n + 1) : u.次のクリック()
                Console.WriteLine("pair " & n & " " & sw.ElapsedMilliseconds)
            Next
            Assert.Equal(0, g.aa残りカード枚数())
            Assert.True(u.f.pnlゲーム結果.Visible)
        End Using
    End Sub
End Class
