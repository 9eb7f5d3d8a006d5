Public Class ゲームTests

    <Fact>
    Public Sub 探すカードの中の点で当たり_カードの外では当たらない()
        Using u As New Urouro起動
            u.ゲーム中に(Sub()
                            Dim g = u.ゲーム
                            Dim x, y As Integer
                            Dim cur As Integer = g.aa現在のカードと_その中のポイント_X_Y(x, y)
                            Assert.True(cur > 0)
                            Assert.Equal(0, g.aaマウスイベント(-50, -50))
                            Assert.Equal(100, g.aa残りカード枚数())
                            Assert.Equal(cur, g.aaマウスイベント(x, y + u.f.mMenuHight))
                            Assert.Equal(99, g.aa残りカード枚数())
                        End Sub)
        End Using
    End Sub

End Class
