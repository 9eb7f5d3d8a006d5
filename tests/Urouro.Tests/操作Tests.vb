''' <summary>
''' Drives the game through menu clicks and checks the game state and menu checks that result.
''' Hidden handlers and fields are reached by reflection and fed made-up mouse, drag or file events.
''' Persistence tests open a second Urouro起動(True) after the first is disposed, so anything the
''' first set must survive between the two Using blocks, in that order. Dialogs a test opens are
''' found in Application.OpenForms and are closed before the launch is disposed.
''' </summary>
Public Class 操作Tests

    <Fact>
    Public Sub 基本モードと枚数とオプションは次の起動でも残る()
        Using u As New Urouro起動
            u.f.mn1gam基本モードDo_3.PerformClick()
            u.f.mn1gamカード枚数Do_2.PerformClick()
            u.f.mn3optオプション設定Dlg表示.PerformClick()
            Dim dlg = Application.OpenForms.OfType(Of frmDlgOptionUrouro)().Single()
            ' The option dialog starts with the card size at its default "ふつう".
            Assert.Equal("ふつう", dlg.lstカードのサイズ.Text)
            dlg.lstカードスピード.SelectedIndex = 0
            Assert.Equal(3, u.f.p基本モード)
            Assert.Equal(2, u.ゲーム.pカード枚数)
            Assert.Equal(0, u.ゲーム.pカードスピード)
        End Using
        Using u As New Urouro起動(True)
            Assert.Equal(3, u.f.p基本モード)
            Assert.True(u.f.mn1gam基本モードDo_3.Checked)
            Assert.Equal(2, u.ゲーム.pカード枚数)
            Assert.True(u.f.mn1gamカード枚数Do_2.Checked)
            Assert.Equal(0, u.ゲーム.pカードスピード)
        End Using
    End Sub

    <Fact>
    Public Sub おまかせは探すカードを当て_オートはタイマーで続ける()
        Using u As New Urouro起動
            u.ゲーム中に(Function()
                            u.f.mnuvvvおまかせ.PerformClick()
                            ' A count still at 100 means おまかせ took no card yet, and the lambda
                            ' returns False instead of failing.
                            If u.ゲーム.aa残りカード枚数() = 100 Then Return False
                            ' From 100 cards, one おまかせ click must take exactly one, leaving 99.
                            Assert.Equal(99, u.ゲーム.aa残りカード枚数())
                            u.f.mnuwwwオートモード開始.PerformClick()
                            Assert.True(u.f.timオートモード.Enabled)
                            u.f.btnオートモード停止.PerformClick()
                            Assert.False(u.f.timオートモード.Enabled)
                            Return True
                        End Function)
        End Using
    End Sub

    <Fact>
    Public Sub 背景画像の表示と切り替え間隔はメニューで変わる()
        Using u As New Urouro起動
            ' The flag is read first so the check holds whichever way the setting starts.
            Dim shown As Boolean = u.ゲーム.pゲーム背景画像を表示BOOL
            u.f.mn5ゲーム背景画像を表示する.PerformClick()
            Assert.NotEqual(shown, u.ゲーム.pゲーム背景画像を表示BOOL)
            u.f.mn5ゲーム背景画像の切り替え時間間隔Do_4.PerformClick()
            ' The fourth interval item sets 300.
            Assert.Equal(300, u.ゲーム.pゲーム背景画像の切り替え時間間隔)
            Assert.True(u.f.mn5ゲーム背景画像の切り替え時間間隔Do_4.Checked)
        End Using
    End Sub

    <Fact>
    Public Sub 最大化は画面いっぱいにし_二度目で元に戻す()
        Using u As New Urouro起動
            u.f.mnbbb最大化.PerformClick()
            ' The first click fills the primary screen's working area and turns the caption into
            ' the restore label.
            Assert.Equal(Screen.PrimaryScreen.WorkingArea.Size, u.f.Size)
            Assert.Equal("＞ 標準化 ＜", u.f.mnbbb最大化.Text)
            u.f.mnbbb最大化.PerformClick()
            ' The second click only has to leave the window narrower than the working area.
            Assert.True(u.f.Width < Screen.PrimaryScreen.WorkingArea.Width)
            Assert.Equal("＜ 最大化 ＞", u.f.mnbbb最大化.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ユーザーカードの形は保存され次の起動でも残る()
        ' A triangle in a 1000 by 1000 box: top left, top right and bottom middle.
        Dim pts() As 五basCOMgame.POINTAPI = {New 五basCOMgame.POINTAPI With {.X = 0, .Y = 0}, New 五basCOMgame.POINTAPI With {.X = 1000, .Y = 0},
                                             New 五basCOMgame.POINTAPI With {.X = 500, .Y = 1000}}
        Dim rec As String = ""
        Using u As New Urouro起動
            Assert.True(u.f.aaDlgCardRgnMakeIOEX(0, "さんかく", True, 1, 1, 1, 2, pts, 1000, 1000))
            ' Mode 1 reads user card record 1005 into rec, which is passed by reference.
            u.ゲーム.aaカード型データー読み書き(1005, rec, 1)
            Assert.Contains("さんかく", rec)
            ' The record ends with the point count 3, then X,Y of each point with a comma after
            ' every number: (0,0),(1000,0),(500,1000) gives "0,0,1000,0,500,1000,".
            Assert.EndsWith("<>3<>0,0,1000,0,500,1000,<>", rec)
        End Using
        Using u As New Urouro起動(True)
            Dim rec2 As String = ""
            u.ゲーム.aaカード型データー読み書き(1005, rec2, 1)
            ' The second launch must read back the record unchanged, character for character.
            Assert.Equal(rec, rec2)
        End Using
    End Sub

    <Fact>
    Public Sub サウンド設定に落としたファイルは次の起動でもリストにある()
        ' The sound is copied from the program folder to a temp path, so the dropped file is real
        ' and lies outside that folder.
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), "urouro_drop.wav")
        IO.File.Copy(五basゲーム専用共有.GMCOMアプリフォルダ("\") & "あたり.wav", file, True)
        Using u As New Urouro起動
            u.f.mn3optサウンド設定Dlg表示.PerformClick()
            Dim dlg = Application.OpenForms.OfType(Of 四frmDlgSound)().Single()
            ' A FileDrop payload with one path, offered and accepted as Copy.
            Dim e As New DragEventArgs(New DataObject(DataFormats.FileDrop, New String() {file}), 0, 10, 10, DragDropEffects.Copy, DragDropEffects.Copy)
            ' The drop handler is private, so it is invoked by reflection with the list as sender.
            GetType(四frmDlgSound).GetMethod("lst音_DragDrop", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(dlg, {dlg.lst音, e})
            Assert.Contains(file, dlg.lst音.Items.Cast(Of String)())
            dlg.Close()
        End Using
        Using u As New Urouro起動(True)
            u.f.mn3optサウンド設定Dlg表示.PerformClick()
            ' Reopening the dialog on the second launch must list the same full path.
            Assert.Contains(file, Application.OpenForms.OfType(Of 四frmDlgSound)().Single().lst音.Items.Cast(Of String)())
        End Using
    End Sub

    <Fact>
    Public Sub カード型設定を閉じた後もユーザーカードを保存できる()
        Using u As New Urouro起動
            u.f.mn3optゲーム用カード型を設定.PerformClick()
            ' Opening and closing the card type dialog first is the case under test; saving in the
            ' card editor must still write record 1005.
            Application.OpenForms.OfType(Of 四frmDlgUseCardSelect)().Single().Close()
            u.f.mn3optユーザーカードの編集.PerformClick()
            Dim dlg = Application.OpenForms.OfType(Of 四frmDlgUserCardMake)().Single()
            dlg.txtタイトル.Text = "ほし"
            dlg.btn保存.PerformClick()
            Dim rec As String = ""
            u.ゲーム.aaカード型データー読み書き(1005, rec, 1)
            Assert.Contains("ほし", rec)
        End Using
    End Sub

    <Fact>
    Public Sub ゲーム用ファイルの複数登録は読めないファイルを詰め_空きの数までを入れる()
        Using u As New Urouro起動
            複数登録で読めないファイルを詰め_空きの数までを入れる(u.ゲーム.DlgFileゲーム用)
        End Using
    End Sub

    <Fact>
    Public Sub 読めないリスト画像があっても画像ファイルのリストは使用中の画像を示す()
        読めないリスト画像で("ゲーム背景画像ファイルを設定",
                      Sub()
                          ' The helper has put an unreadable file in place of the saved list
                          ' picture for this dialog's caption and closes the error message it
                          ' brings.
                          Using u As New Urouro起動
                              u.f.mn5背景画像のファイルを設定.PerformClick()
                              Assert.True(u.ゲーム.DlgFileゲーム用.Visible)
                              Assert.True(使用中の画像に枠がある(u.ゲーム.DlgFileゲーム用))
                              u.ゲーム.DlgFileゲーム用.Close()
                          End Using
                      End Sub)
    End Sub

    <Fact>
    Public Sub 色の表を一度クリックすると色は一度だけ決まる()
        Using u As New Urouro起動
            u.f.mn3opt色とフォントの設定.PerformClick()
            Dim dlg = Application.OpenForms.OfType(Of frmDlgColorFontSet)().Single()
            Dim fl = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
            ' The colour sample object, its picture box and the first rectangle of its grid are
            ' all private and are read by reflection.
            Dim box = CType(GetType(frmDlgColorFontSet).GetProperty("o色見本", fl).GetValue(dlg), 五clsColorSetUa)
            Dim pcb = CType(GetType(五clsColorSetUa).GetProperty("mPCB", fl).GetValue(box), PictureBox)
            Dim grid As 五basCOMgame.RECT = CType(GetType(五clsColorSetUa).GetField("mRects", fl).GetValue(box), 五basCOMgame.RECT())(0)
            Dim picked As Integer = 0
            ' Only events with up set to True count as a choice made.
            AddHandler box.OnCboxMainColorChanged, Sub(main, cur, mode, up) If up Then picked += 1
            ' The click goes to the centre of the first cell; with lll 10 and rrr 30 the integer
            ' average is 20.
            Dim e As New MouseEventArgs(MouseButtons.Left, 1, (grid.lll + grid.rrr) \ 2, (grid.ttt + grid.bbb) \ 2, 0)
            GetType(Control).GetMethod("OnMouseDown", fl).Invoke(pcb, {e})
            ' Down and up at the same point make one click, which must raise exactly one final
            ' choice.
            GetType(Control).GetMethod("OnMouseUp", fl).Invoke(pcb, {e})
            Assert.Equal(1, picked)
            dlg.Close()
        End Using
    End Sub

    <Fact>
    Public Sub アイコンを一覧に落として置き換えを選ぶとその場所に入る()
        ' A 32 by 32 red icon is written to a temp file to be dropped into the list.
        Dim ico As String = IO.Path.Combine(IO.Path.GetTempPath(), "urouro_red.ico")
        Using b As New Bitmap(32, 32)
            Using g = Graphics.FromImage(b) : g.Clear(Color.Red) : End Using
            Using i = Icon.FromHandle(b.GetHicon()), st = IO.File.Create(ico)
                i.Save(st)
            End Using
        End Using
        Using u As New Urouro起動
            Dim placed As Color
            ' The menu click at the end opens the dialog and only returns once it is closed, so
            ' this tick does the work inside the dialog, and placed is read after the click
            ' returns.
            Dim t As New Timer With {.Interval = 300}
            AddHandler t.Tick, Sub()
                                   t.Stop()
                                   Dim dlg = u.f.アイコン設定Dlg
                                   Dim fl = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
                                   ' Index 0 stays empty; the icon is entry 1 of the list loaded
                                   ' from the temp folder.
                                   GetType(frmDlgIconList).GetMethod("zListNewSetDoEvent", fl).Invoke(dlg, {IO.Path.GetTempPath(), New String() {"", "urouro_red.ico"}})
                                   Dim cell As 五basCOMgame.RECT = CType(GetType(frmDlgIconList).GetField("mLists", fl).GetValue(dlg), 五basCOMgame.RECT())(3)
                                   ' Half of the difference between outer and client width is the
                                   ' frame width on each side.
                                   Dim border As Integer = (dlg.pctREF.Width - dlg.pctREF.ClientSize.Width) \ 2
                                   ' Offset from the dragged icon's centre to the centre of cell
                                   ' 3, in the dialog's coordinates.
                                   Dim dx As Integer = dlg.pctREF.Left + border + (cell.lll + cell.rrr) \ 2 - (dlg.picoCur.Left + dlg.picoCur.Width \ 2)
                                   Dim dy As Integer = dlg.pctREF.Top + border + (cell.ttt + cell.bbb) \ 2 - (dlg.picoCur.Top + dlg.picoCur.Height \ 2)
                                   Dim mouse = Sub(ev As String, x As Integer, y As Integer) GetType(frmDlgIconList).GetMethod("picoCur_" & ev, fl).Invoke(dlg, {dlg.picoCur, New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)})
                                   ' The drag starts at picoCur's own origin and ends after moving
                                   ' by the offset.
                                   mouse("MouseDown", 0, 0)
                                   mouse("MouseMove", dx, dy)
                                   mouse("MouseUp", dx, dy)
                                   mouse("MouseMove", dx + 2, dy + 2) ' on the way to the popup menu
                                   dlg.popicoこの位置のアイコンを置き換える.PerformClick()
                                   ' The pixel is read in image coordinates, so no frame or
                                   ' control position is added.
                                   placed = CType(dlg.pctREF.Image, Bitmap).GetPixel((cell.lll + cell.rrr) \ 2, (cell.ttt + cell.bbb) \ 2)
                                   dlg.Close()
                               End Sub
            t.Start()
            u.f.mn3optアイコンモードのアイコン設定.PerformClick()
            Assert.Equal(Color.Red.ToArgb(), placed.ToArgb())
        End Using
    End Sub

End Class
