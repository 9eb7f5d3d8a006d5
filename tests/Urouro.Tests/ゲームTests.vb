''' <summary>
''' Tests Urouro's moving-card game. ゲーム中に starts the game loop from the menu and runs a check on a
''' timer inside that loop until the check returns True, so the assertions run while the cards move;
''' an exception raised in a check is thrown again after the loop returns.
''' </summary>
Public Class ゲームTests

    <Fact>
    Public Sub 探すカードの中の点で当たり_カードの外では当たらない()
        Using u As New Urouro起動
            u.ゲーム中に(Function()
                            Dim g = u.ゲーム
                            Dim x, y As Integer
                            Dim cur As Integer = g.aa現在のカードと_その中のポイント_X_Y(x, y)
                            Assert.True(cur > 0)
                            ' A point off the picture hits no card.
                            Assert.Equal(0, g.aaマウスイベント(-50, -50))
                            ' Another card may lie over that point; the cards move before the next try.
                            Dim hit As Integer = g.aaマウスイベント(x, y + u.f.mMenuHight)
                            If hit = 0 Then Return False
                            Assert.Equal(cur, hit)
                            ' One hit removes that card: 100 becomes 99.
                            Assert.Equal(99, g.aa残りカード枚数())
                            Return True
                        End Function)
        End Using
    End Sub

    <Fact>
    Public Sub 十字形カードの枠は縁だけで中は空く()
        Using u As New Urouro起動
            Dim body, frame As Integer
            Assert.True(u.ゲーム.aaゲームカード型リージョンを作る(False, 6, 120, 120, body, frame))
            ' For the 120×120 cross shape (type 6), (60, 1) on the top edge is in the frame, but
            ' the centre (60, 60) is not.
            Assert.NotEqual(0, 五basCOMgame.PtInRegion(frame, 60, 1))
            Assert.Equal(0, 五basCOMgame.PtInRegion(frame, 60, 60))
        End Using
    End Sub

End Class

Public Class ゲーム終了Tests

    <Fact>
    Public Sub 最後のカードを当てると結果パネルが出てゲームが終わる()
        Using u As New Urouro起動
            u.ゲーム.pサウンドを鳴らす = False
            u.f.mn1gamカード枚数Do_1.PerformClick()
            u.ゲーム中に(Function()
                            ' Never done: the game must end by itself once the last card has flown off.
                            u.f.mnuvvvおまかせ.PerformClick()
                            Return False
                        End Function, 50)
            Assert.True(u.f.pnlゲーム結果.Visible)
            ' Menu item _1 deals 10 cards; the panel must show all 10 gone.
            Assert.Contains("0 / 10 枚", u.f.lblMaisuu.Text)
            Assert.False(五basゲーム専用共有.ppゲーム実行中)
        End Using
    End Sub

End Class

Public Class ゲーム中の終了Tests

    <Fact>
    Public Sub ゲーム中の終了はゲームのループが戻ってから閉じる()
        Using u As New Urouro起動
            u.ゲーム中に(Function()
                            u.f.mn1gameこのアプリを終了.PerformClick()
                            ' Exit during the game leaves the form open while the check still
                            ' runs; it is disposed once ゲーム中に's loop returns.
                            Assert.False(u.f.IsDisposed)
                            Return True
                        End Function)
            Assert.True(u.f.IsDisposed)
        End Using
    End Sub

End Class

Public Class 動きTests

    <Fact>
    Public Sub カードより狭い場所に縮めても位置合わせが終わる()
        Dim m As New 五clsRandModeZoom
        Dim rw, rh As Single, x, y As Integer
        m.aa移動範囲のサイズ変更(400, 300, rw, rh)
        m.aa移動体群配列作成(1)
        m.aa移動体を一つ作成(1, 80, 80)
        ' The area shrinks to 20×60, smaller than the 80×80 card; the resize runs on a background
        ' thread, so a loop that never ends fails the 5-second Join rather than hanging the run.
        m.aa移動範囲のサイズ変更(20, 60, rw, rh)
        Dim t As New Threading.Thread(Sub() m.aa移動体のサイズ変更(1, rw, rh, 80, 80, x, y)) With {.IsBackground = True}
        t.Start()
        Assert.True(t.Join(5000))
    End Sub

End Class
