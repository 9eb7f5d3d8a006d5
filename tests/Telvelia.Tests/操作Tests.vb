''' <summary>
''' Exercises Telvelia's menus, dialogs, timers and file drops through the real main window. Clicks
''' that block until a loop or dialog is stopped (カードショー, スイスイ, the file dialog) are driven by a
''' WinForms Timer started first: its Tick runs inside that click's message loop, records the state,
''' then clicks the stop or close item so the click returns and the test can assert. Private drop
''' handlers are invoked by reflection with a built DragEventArgs. Settings tests open the window
''' twice, the second time keeping the ini.
''' </summary>
Public Class 操作Tests

    <Fact>
    Public Sub 背景に落とした画像がゲーム背景の画像になる()
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "telvelia_drop.png")
        ' A blank 64×48 PNG is written to the temp folder, so the drop names a real image file.
        Using b As New Bitmap(64, 48)
            b.Save(file, Imaging.ImageFormat.Png)
        End Using
        Using u As New Telvelia起動
            Dim data As New DataObject(DataFormats.FileDrop, New String() {file})
            Dim e As New DragEventArgs(data, 0, 10, 10, DragDropEffects.Copy, DragDropEffects.Copy)
            ' The form's drop handler is private; it gets pctメイン as sender, and the game must then
            ' report the dropped file as its current picture.
            GetType(frmMain).GetMethod("frmMain_DragDrop", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(u.f, {u.f.pctメイン, e})
            Assert.Equal(file, u.ゲーム.DlgFileゲーム用.p画像ファイル現在使用)
        End Using
    End Sub

    <Fact>
    Public Sub リングショー設定のテストで輪が描かれ始める()
        Using u As New Telvelia起動
            u.f.mn3optリングショー設定Dlg表示.PerformClick()
            Dim dlg = Application.OpenForms.OfType(Of 四frmDlgRingShow)().Single()
            ' The ring timer stays off until the dialog's テスト button starts the ring drawing.
            Assert.False(u.f.timTimer.Enabled)
            dlg.btnテスト.PerformClick()
            Assert.True(u.f.timTimer.Enabled)
            ' With the ring show unchecked and the running loop stopped, a second テスト must leave
            ' the timer off.
            dlg.chkリングショーをする.Checked = False
            u.f.RingDraw_Loop_Do_Stop()
            dlg.btnテスト.PerformClick()
            Assert.False(u.f.timTimer.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub カード型の切り替え時間が来ると次のカード型になる()
        Using u As New Telvelia起動
            u.配る(1)
            Dim g = u.ゲーム
            Dim before As Integer = g.pゲームカード型使用中の現在のIDX
            ' Dealing starts the card-type timer; the forced switch below stands in for waiting
            ' out its interval.
            Assert.True(u.f.Timカード型変更.Enabled)
            g.pゲームカード型の切り替え_次のカード型に_強制的に()
            Assert.NotEqual(before, g.pゲームカード型使用中の現在のIDX)
            ' Switching the card type keeps all 20 cards in play.
            Assert.Equal(20, g.aa残りカード枚数())
        End Using
    End Sub

    <Fact>
    Public Sub カードショーはループを停止するまで続き_その後もゲームができる()
        Using u As New Telvelia起動
            Dim running As Boolean = False
            Dim t As New Timer With {.Interval = 1500}
            ' Fires while mn535's loop is still running inside the blocking click, samples the
            ' flag, then stops the loop so that click returns.
            AddHandler t.Tick, Sub()
                                   t.Stop()
                                   running = 五basゲーム専用共有.ppカードショー実行中
                                   u.f.mn550カードショーループを停止.PerformClick()
                               End Sub
            t.Start()
            u.f.mn535ストップ.PerformClick()
            Assert.True(running)
            Assert.False(五basゲーム専用共有.ppカードショー実行中)
            ' After the show, a new 20-card deal still plays: cards 1 and 2 match, so 20 becomes
            ' 18.
            u.配る(1)
            Assert.True(五basゲーム専用共有.ppゲーム実行中)
            u.カードをクリック(1) : u.カードをクリック(2) : u.次のクリック()
            Assert.Equal(18, u.ゲーム.aa残りカード枚数())
        End Using
    End Sub

    <Fact>
    Public Sub スイスイは停止するまで動き_停止でゲームに戻る()
        Using u As New Telvelia起動
            Dim running As Boolean = False
            Dim t As New Timer With {.Interval = 800}
            AddHandler t.Tick, Sub()
                                   t.Stop()
                                   running = 五basゲーム専用共有.ppスイスイフラフラ_いずれかあるいは両方_を実行中
                                   u.f.mn8スイスイ停止.PerformClick()
                               End Sub
            t.Start()
            u.f.mn8スイスイ実行.PerformClick()
            Assert.True(running)
            Assert.True(五basゲーム専用共有.ppスイスイフラフラ_いずれも停止している)
        End Using
    End Sub

    <Fact>
    Public Sub スイスイ中の終了はループが止まってから閉じる()
        Using u As New Telvelia起動
            Dim openAfterExit As Boolean = False
            Dim t As New Timer With {.Interval = 800}
            ' Exit is clicked while スイスイ runs; the form must still be open right after that click
            ' and disposed only once the スイスイ click has returned.
            AddHandler t.Tick, Sub()
                                   t.Stop()
                                   u.f.mn8このアプリを終了.PerformClick()
                                   openAfterExit = Not u.f.IsDisposed
                               End Sub
            t.Start()
            u.f.mn8スイスイ実行.PerformClick()
            Assert.True(openAfterExit)
            Assert.True(u.f.IsDisposed)
        End Using
    End Sub

    <Fact>
    Public Sub カード用ファイルのダイアログを閉じるとメニューが使える()
        Using u As New Telvelia起動
            Dim t As New Timer With {.Interval = 300}
            AddHandler t.Tick, Sub()
                                   t.Stop()
                                   Application.OpenForms.OfType(Of frmDlgPctFilesListKana)().Single().mn900閉じる.PerformClick()
                               End Sub
            t.Start()
            u.f.mn1gameカード用ファイルを設定.PerformClick()
            ' The click returns when the Tick closes the dialog, and the main window must be
            ' usable again.
            Assert.True(u.f.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub 最大化から標準化すると絵がその大きさで戻る()
        Using u As New Telvelia起動
            ' The first click maximizes and the second restores; the image must then fill the
            ' client area below pctメイン, e.g. an 800×600 client with Top 24 gives 800×576.
            u.f.mnbbb最大化.PerformClick()
            u.f.mnbbb最大化.PerformClick()
            Assert.True(u.f.pctメイン.Visible)
            Assert.Equal(New Size(u.f.ClientSize.Width, u.f.ClientSize.Height - u.f.pctメイン.Top), u.f.pctメイン.Image.Size)
        End Using
    End Sub

    <Fact>
    Public Sub 設定は終了時に書かれ次の起動で読まれる()
        Using u As New Telvelia起動
            u.f.mn1gameヒント表示Do_4.PerformClick()
            u.f.mn3optゲーム用カード型の切り替え時間間隔Do_5.PerformClick()
            ' Hint item _4 sets pヒント表示 to 4 at once, before anything is saved.
            Assert.Equal(4, u.ゲーム.pヒント表示)
        End Using
        Using u As New Telvelia起動(True)
            Assert.Equal(4, u.ゲーム.pヒント表示)
            Assert.True(u.f.mn1gameヒント表示Do_4.Checked)
            ' Interval item _5 reads back as 120.
            Assert.Equal(120, u.ゲーム.pゲームカード型の切り替え時間間隔)
            Assert.True(u.f.mn3optゲーム用カード型の切り替え時間間隔Do_5.Checked)
        End Using
    End Sub

    <Fact>
    Public Sub サウンド設定に落としたファイルは次の起動でもリストにある()
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "telvelia_drop.wav")
        IO.File.Copy(五basゲーム専用共有.GMCOMアプリフォルダ("\") & "あたり.wav", file, True)
        Using u As New Telvelia起動
            u.f.mn3optサウンド設定Dlg表示.PerformClick()
            Dim dlg = Application.OpenForms.OfType(Of frmDlgSoundKana)().Single()
            Dim e As New DragEventArgs(New DataObject(DataFormats.FileDrop, New String() {file}), 0, 10, 10, DragDropEffects.Copy, DragDropEffects.Copy)
            GetType(frmDlgSoundKana).GetMethod("lst音_DragDrop", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(dlg, {dlg.lst音, e})
            Assert.Contains(file, dlg.lst音.Items.Cast(Of String)())
            dlg.Close()
        End Using
        Using u As New Telvelia起動(True)
            u.f.mn3optサウンド設定Dlg表示.PerformClick()
            Assert.Contains(file, Application.OpenForms.OfType(Of frmDlgSoundKana)().Single().lst音.Items.Cast(Of String)())
        End Using
    End Sub

    <Fact>
    Public Sub ユラユラのズームと移動は段階が上がるほど大きい()
        Using u As New Telvelia起動
            Dim y = u.f.ooユラユラ
            Dim zoom As New List(Of Integer), move As New List(Of Integer)
            For i As Integer = 1 To 6
                ' For each level 1 to 6, the two-argument call sets the level and the one-argument
                ' call reads back the ratio it produced.
                y.p画像のズーム比率_RW(17350, CStr(i)) : zoom.Add(CInt(y.p画像のズーム比率_RW(6987452)))
                y.p画像の移動比率_RW(17350, CStr(i)) : move.Add(CInt(y.p画像の移動比率_RW(6987452)))
            Next
            ' Comparing each list with its sorted copy accepts non-decreasing values: [1, 2, 2, 5]
            ' passes, [3, 1] fails.
            Assert.Equal(zoom.OrderBy(Function(v) v), zoom)
            Assert.Equal(move.OrderBy(Function(v) v), move)
        End Using
    End Sub

    <Fact>
    Public Sub 読めないリスト画像があってもカード用ファイルのリストは使用中の画像を示す()
        読めないリスト画像で("カード用ファイルを設定",
                      Sub()
                          Using u As New Telvelia起動
                              Dim framed As Boolean = False
                              Dim t As New Timer With {.Interval = 300}
                              AddHandler t.Tick, Sub()
                                                     t.Stop()
                                                     Dim dlg = Application.OpenForms.OfType(Of frmDlgPctFilesListKana)().Single()
                                                     framed = 使用中の画像に枠がある(dlg)
                                                     dlg.mn900閉じる.PerformClick()
                                                 End Sub
                              t.Start()
                              ' Blocks while the dialog is open; the Tick reads the frame state,
                              ' then closes the dialog so the click returns.
                              u.f.mn1gameカード用ファイルを設定.PerformClick()
                              Assert.True(framed)
                          End Using
                      End Sub)
    End Sub

    <Fact>
    Public Sub カード用ファイルの複数登録は読めないファイルを詰め_空きの数までを入れる()
        Using u As New Telvelia起動
            複数登録で読めないファイルを詰め_空きの数までを入れる(u.ゲーム.DlgFileカード用)
        End Using
    End Sub

End Class

Public Class カードショー順序Tests
    <Fact>
    Public Sub 複数モードの順番はOKで残りキャンセルで元に戻る()
        Using u As New Telvelia起動
            ' The default-instance dialog serves both runs, so the OK run starts from whatever
            ' order the Cancel run left.
            Dim dlg = Global.Telvelia.My.MyProject.Forms.frmDlgカードショー複数モード選択
            ' Arms a timer that, once DlgShow1 shows the dialog, deletes the first entry, moves
            ' the new first entry down one place, then clicks r.
            Dim 操作 = Sub(r As Button)
                           Dim t As New Timer With {.Interval = 300}
                           AddHandler t.Tick, Sub()
                                                  t.Stop()
                                                  dlg.lst実行順序.SelectedIndex = 0
                                                  dlg.btn削除.PerformClick()
                                                  dlg.lst実行順序.SelectedIndex = 0
                                                  dlg.btn下へ.PerformClick()
                                                  r.PerformClick()
                                              End Sub
                           t.Start()
                       End Sub
            操作(dlg.btnキャンセル)
            Assert.False(dlg.DlgShow1(u.f))
            ' Cancel returns False and leaves the order at "123456789".
            Assert.Equal("123456789", AppBas.gooClsCardShow.pカードショーモードの実行順序文字列)
            操作(dlg.btnOK)
            Assert.True(dlg.DlgShow1(u.f))
            ' OK keeps the edits: deleting "1" gives "23456789", and moving "2" below "3" gives
            ' "32456789".
            Assert.Equal("32456789", AppBas.gooClsCardShow.pカードショーモードの実行順序文字列)
        End Using
    End Sub
End Class
