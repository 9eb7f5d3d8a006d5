''' <summary>
''' Checks that a fresh launch shows the ウロウロ window, picture box and default menu checks: mode 1,
''' four cards.
''' </summary>
Public Class 起動Tests

    <Fact>
    Public Sub 起動するとメニューが設定どおりに並ぶ()
        Using u As New Urouro起動
            Assert.True(u.f.Visible)
            Assert.Equal("ウロウロ", u.f.Text)
            Assert.Equal("ゲーム (&G)", u.f.mn1game.Text)
            Assert.True(u.f.mn1gam基本モードDo_1.Checked)
            Assert.True(u.f.mn1gamカード枚数Do_4.Checked)
            Assert.True(u.f.pctメイン.Visible)
        End Using
    End Sub

End Class
