''' <summary>
''' Drives Pitapeta through its real main window, opened fresh for each test by Pitapeta起動 with the
''' ini deleted, by clicking menu items or feeding mouse events, and checks card counts, the
''' game-running flag, the result panel and menu checks. Tests of saved settings open the window
''' twice: the first Dispose closes the form, which writes the ini, and the second start passes True
''' so that file is read back.
''' </summary>
Public Class ゲームTests

    <Fact>
    Public Sub カードは自分の穴に落とすと消え_ほかの場所では戻る()
        Using u As New Pitapeta起動
            ' Menu item _1 deals 20 cards, as the next assertion shows.
            u.f.mn1gameカード枚数指定Do_1.PerformClick()
            Dim g = u.ゲーム
            Assert.Equal(20, g.aa残りカード枚数())
            Dim i1, x1, y1, i2, x2, y2 As Integer
            ' Returns the picked card's index with a point inside it (x1, y1), and its
            ' destination's index with a point inside that region (x2, y2).
            Assert.True(g.カードを任意に選択し_そのカードの行き先の_リージョン内の_x1y1_x2y2_を提供します(i1, x1, y1, i2, x2, y2))
            ' Destinations are numbered after the cards: with 20 cards, card 3 belongs to region
            ' 23.
            Assert.Equal(i1 + 20, i2)
            ' A 3-pixel drag ends outside the destination, so the card goes back and the count
            ' stays 20.
            u.ドラッグ(x1, y1, x1 + 3, y1 + 3)
            Assert.Equal(20, g.aa残りカード枚数())
            ' Releasing inside its own destination removes the card: 20 becomes 19.
            u.ドラッグ(x1, y1, x2, y2)
            Assert.Equal(19, g.aa残りカード枚数())
        End Using
    End Sub

    <Fact>
    Public Sub おまかせで全部はめると結果パネルが出てゲームが終わる()
        Using u As New Pitapeta起動
            u.ゲーム.pサウンドを鳴らす = False
            u.f.mn1gameカード枚数指定Do_1.PerformClick()
            ' One おまかせ click for each of the 20 dealt cards; the last placement ends the game.
            For n As Integer = 1 To 20
                u.f.mnvvvおまかせ.PerformClick()
            Next
            Assert.Equal(0, u.ゲーム.aa残りカード枚数())
            Assert.False(五basゲーム専用共有.ppゲーム実行中)
            Assert.True(u.f.pnlゲーム結果.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub 初めての起動で既定の枚数と重なりを減らすに印があり_次の起動でも同じ()
        Using u As New Pitapeta起動
            ' With no ini, the start falls back to 81 cards, item _3 checked and 重なりを減らす checked.
            Assert.Equal(81, u.ゲーム.p現在のカード枚数)
            Assert.True(u.f.mn1gameカード枚数指定Do_3.Checked)
            Assert.True(u.f.mn1gameカードの重なりを減らす.Checked)
        End Using
        Using u As New Pitapeta起動(True)
            Assert.Equal(81, u.ゲーム.p現在のカード枚数)
            Assert.True(u.f.mn1gameカード枚数指定Do_3.Checked)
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
            ' Item _2 reads back as 40 cards and interval item _4 as 300.
            Assert.Equal(40, u.ゲーム.p現在のカード枚数)
            Assert.True(u.f.mn1gameカード枚数指定Do_2.Checked)
            Assert.Equal(300, u.ゲーム.pゲーム用ファイルの切り替え時間間隔)
            Assert.Equal(0.9F, u.ゲーム.pゲームカードのサイズ)
        End Using
    End Sub

    <Fact>
    Public Sub サウンド設定に落としたファイルは次の起動でもリストにある()
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "pitapeta_drop.wav")
        IO.File.Copy(五basゲーム専用共有.GMCOMアプリフォルダ("\") & "あたり.wav", file, True)
        Using u As New Pitapeta起動
            u.f.mn3optサウンド設定Dlg表示.PerformClick()
            Dim dlg = Application.OpenForms.OfType(Of 四frmDlgSound)().Single()
            Dim e As New DragEventArgs(New DataObject(DataFormats.FileDrop, New String() {file}), 0, 10, 10, DragDropEffects.Copy, DragDropEffects.Copy)
            ' The list's drop handler is private, so it is invoked by reflection with the list as
            ' sender, as a real drop would call it.
            GetType(四frmDlgSound).GetMethod("lst音_DragDrop", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(dlg, {dlg.lst音, e})
            Assert.Contains(file, dlg.lst音.Items.Cast(Of String)())
            dlg.Close()
        End Using
        Using u As New Pitapeta起動(True)
            u.f.mn3optサウンド設定Dlg表示.PerformClick()
            Assert.Contains(file, Application.OpenForms.OfType(Of 四frmDlgSound)().Single().lst音.Items.Cast(Of String)())
        End Using
    End Sub

End Class
