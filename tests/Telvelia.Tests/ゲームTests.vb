''' <summary>
''' Checks pairing in a 20-card Telvelia game: two card clicks pick a pair and a third click
''' anywhere settles it, removing both cards only when they match.
''' </summary>
Public Class ゲームTests

    <Fact>
    Public Sub ひらがなとそのカタカナは消え_違う組は残る()
        Using u As New Telvelia起動
            u.配る(1)
            Dim g = u.ゲーム
            Assert.Equal(20, g.aa残りカード枚数())
            ' Cards 1 and 4 are not a pair, so both stay and the count is still 20.
            u.カードをクリック(1) : u.カードをクリック(4) : u.次のクリック()
            Assert.Equal(20, g.aa残りカード枚数())
            ' Cards 1 and 2 match even when picked in reverse order: 20 becomes 18, and the game
            ' keeps running.
            u.カードをクリック(2) : u.カードをクリック(1) : u.次のクリック()
            Assert.Equal(18, g.aa残りカード枚数())
            Assert.True(五basゲーム専用共有.ppゲーム実行中)
        End Using
    End Sub

End Class

Public Class ゲーム終了Tests

    <Fact>
    Public Sub 最後の組で結果パネルが出て_止まったゲームのメニューになる()
        Using u As New Telvelia起動
            ' Choice 3 runs nothing at the game's end, so the window stays in its stopped-game
            ' state for the checks below.
            u.最後の組まで(3)
            Assert.Equal(0, u.ゲーム.aa残りカード枚数())
            Assert.True(u.f.pnlゲーム結果.Visible)
            Assert.False(五basゲーム専用共有.ppゲーム実行中)
            Assert.False(u.f.mn1gameゲームクリア.Enabled)
            Assert.True(u.f.mn500カードショー.Available And u.f.mn8suiyula.Available)
        End Using
    End Sub

    <Fact>
    Public Sub ゲーム終了時のカードショーはゲームの絵に隠れない()
        Using u As New Telvelia起動
            Dim shown As Boolean = False
            Dim t As New Timer With {.Interval = 1000}
            AddHandler t.Tick, Sub()
                                   If Not 五basゲーム専用共有.ppカードショー実行中 Then Return
                                   t.Stop()
                                   shown = Not u.f.pctメイン.Visible
                                   u.f.mn550カードショーループを停止.PerformClick()
                               End Sub
            t.Start()
            u.最後の組まで(1)
            t.Dispose()
            Assert.True(shown)
        End Using
    End Sub

End Class
