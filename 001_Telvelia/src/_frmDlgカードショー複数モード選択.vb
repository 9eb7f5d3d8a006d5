''' <summary>
''' Edits the order in which the several-modes card show runs its modes (ClsCardShow's
''' pカードショーモードの実行順序文字列, e.g. "123456789"), and can test-run it.
''' </summary>
Public Class frmDlgカードショー複数モード選択

    Private ReadOnly mModes() As String = {"", "1  ズーム", "2  ジャンプ", "3  スライド", "4  クルクル", "5  ストップ", "6  アチコチ", "7  ペタペタ", "8  スクスク", "9  フラフラ"}

    ''' <summary>Shows the dialog modally; True when the edited order was kept with OK.</summary>
    Friend Function DlgShow1(ByVal rOwner As Form) As Boolean
        Dim w元の順序 As String = gooClsCardShow.pカードショーモードの実行順序文字列
        gggint = gooClsCardShow.カードショーモードの実行順序文字列からListBoxセット(lst実行順序, mModes)
        lst候補.Items.Clear()
        For i As Integer = 1 To UBound(mModes)
            lst候補.Items.Add(mModes(i))
        Next
        ffShowTestStop()
        gm表示中_Dlgカードショー複数モード選択 = True
        Dim ok As Boolean = (ShowDialog(rOwner) = DialogResult.OK)
        gm表示中_Dlgカードショー複数モード選択 = False
        If Not ok Then gooClsCardShow.pカードショーモードの実行順序文字列 = w元の順序
        Return ok
    End Function

    ''' <summary>Called when a card show ends while the dialog is shown: the test is over.</summary>
    Friend Sub ffShowTestStop()
        ppカードショーテスト実行中 = False
        btnテスト.Text = "テスト実行 (&T)"
    End Sub

    Private Sub btn追加_Click(sender As Object, e As EventArgs) Handles btn追加.Click
        If lst候補.SelectedIndex < 0 Or lst実行順序.Items.Count >= 9 Then Exit Sub
        lst実行順序.SelectedIndex = lst実行順序.Items.Add(lst候補.SelectedItem)
    End Sub

    Private Sub btn削除_Click(sender As Object, e As EventArgs) Handles btn削除.Click
        Dim i As Integer = lst実行順序.SelectedIndex
        If i < 0 Or lst実行順序.Items.Count < 2 Then Exit Sub
        lst実行順序.Items.RemoveAt(i)
        lst実行順序.SelectedIndex = Math.Min(i, lst実行順序.Items.Count - 1)
    End Sub

    Private Sub btn上へ_Click(sender As Object, e As EventArgs) Handles btn上へ.Click, btn下へ.Click
        Dim i As Integer = lst実行順序.SelectedIndex
        Dim j As Integer = i + If(sender Is btn上へ, -1, 1)
        If i < 0 Or j < 0 Or j >= lst実行順序.Items.Count Then Exit Sub
        Dim item As Object = lst実行順序.Items(i)
        lst実行順序.Items.RemoveAt(i)
        lst実行順序.Items.Insert(j, item)
        lst実行順序.SelectedIndex = j
    End Sub

    ''' <summary>Runs the several-modes show in the listed order; pressed again, stops it.</summary>
    Private Sub btnテスト_Click(sender As Object, e As EventArgs) Handles btnテスト.Click
        If ppカードショーテスト実行中 Then
            gmカードループ停止原因 = 999
            Exit Sub
        End If
        If ppカードショー実行中 Or ppスイスイフラフラ_いずれかあるいは両方_を実行中 Then Exit Sub
        gggstr = gooClsCardShow.カードショーモードの実行順序文字列をListBoxから作り_if_SetNewプロパ_セットプロパティ(lst実行順序, True)
        ppカードショーテスト実行中 = True
        btnテスト.Text = "テスト停止 (&T)"
        gggbol = gooClsCardShow.aaカードショー開始と停止(0)
    End Sub

    ''' <summary>A running test stops when the dialog closes.</summary>
    Private Sub frmDlgカードショー複数モード選択_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If ppカードショーテスト実行中 Then gmカードループ停止原因 = 999
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        gggstr = gooClsCardShow.カードショーモードの実行順序文字列をListBoxから作り_if_SetNewプロパ_セットプロパティ(lst実行順序, True)
        DialogResult = DialogResult.OK
    End Sub
End Class
