Public Class ゲームTests

    <Fact>
    Public Sub カードは自分の穴に落とすと消え_ほかの場所では戻る()
        Using u As New Pitapeta起動
            u.f.mn1gameカード枚数指定Do_1.PerformClick()
            Dim g = u.ゲーム
            Assert.Equal(20, g.aa残りカード枚数())
            Dim i1, x1, y1, i2, x2, y2 As Integer
            Assert.True(g.カードを任意に選択し_そのカードの行き先の_リージョン内の_x1y1_x2y2_を提供します(i1, x1, y1, i2, x2, y2))
            Assert.Equal(i1 + 20, i2)
            u.ドラッグ(x1, y1, x1 + 3, y1 + 3)
            Assert.Equal(20, g.aa残りカード枚数())
            u.ドラッグ(x1, y1, x2, y2)
            Assert.Equal(19, g.aa残りカード枚数())
        End Using
    End Sub

    <Fact>
    Public Sub おまかせで全部はめると結果パネルが出てゲームが終わる()
        Using u As New Pitapeta起動
            u.ゲーム.pサウンドを鳴らす = False
            u.f.mn1gameカード枚数指定Do_1.PerformClick()
            For n As Integer = 1 To 20
                u.f.mnvvvおまかせ.PerformClick()
            Next
            Assert.Equal(0, u.ゲーム.aa残りカード枚数())
            Assert.False(五basゲーム専用共有.ppゲーム実行中)
            Assert.True(u.f.pnlゲーム結果.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub 設定は終了時に書かれ次の起動で読まれる()
        Using u As New Pitapeta起動
            u.f.mn1gameカード枚数指定Do_2.PerformClick()
            u.f.mn1gameゲーム画像の切り替え時間間隔Do_4.PerformClick()
            u.ゲーム.pゲームカードのサイズ = 0.9F
        End Using
        Using u As New Pitapeta起動(True)
            Assert.Equal(40, u.ゲーム.p現在のカード枚数)
            Assert.True(u.f.mn1gameカード枚数指定Do_2.Checked)
            Assert.Equal(300, u.ゲーム.pゲーム用ファイルの切り替え時間間隔)
            Assert.Equal(0.9F, u.ゲーム.pゲームカードのサイズ)
        End Using
    End Sub

End Class
