''' <summary>
''' The user card editor: the eight user shapes (card types 9-16) as polygons on the 1000 x 1000
''' scale of the games. Dragging a corner changes the shape; saving and resetting go through the
''' host's frmMain.aaDlgCardRgnMakeIO / aaDlgCardRgnMakeIOEX, and a change is told to the others
''' by ユーザーカード型のデザインが変更されました.
''' </summary>
Public Class 四frmDlgUserCardMake

    Private Const cDlgID As Integer = 5590
    Private Const cスケール As Integer = 1000
    Private Const c余白 As Integer = 10

    Private mNew実行中 As Boolean = True
    Private mLoading As Boolean
    Private mPts() As 五basCOMgame.POINTAPI = {}
    Private mつかんだ点 As Integer = -1
    Private m変更あり As Boolean
    Private WithEvents イベントgAppEventMaker As 五clsEventMaker

    Public Sub New()
        mNew実行中 = True
        InitializeComponent()
    End Sub

    Private Function zzAppIniFileOp(ByVal Load_0_QueryUnload_1_Resize_2_DoIniSave_3 As Long) As Boolean
        If gggAppIniFile Is Nothing Then Return False
        Return gggAppIniFile.aaAppIniFileOp_フォームサイズと位置だけ_共通処理(CInt(Load_0_QueryUnload_1_Resize_2_DoIniSave_3), Me, "5590")
    End Function

    Private Sub 四frmDlgUserCardMake_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        mNew実行中 = False
        mLoading = True
        イベントgAppEventMaker = gAppEventMaker
        gggbol = ⅩForm_OwnerSet_IconSet_TextSet(Me, "", frmMain)
        zzリストの作成(0)
        If Not zzAppIniFileOp(0) Then gggint = ⅩFormMove(1220, Me, False, 0, 0, 0, 0, 0, False, Nothing)
        mLoading = False
        zzスロット読込()
        gggbol = イベントgAppEventMaker.MakeEventフォームの表示消去(cDlgID, True)
    End Sub

    Private Sub 四frmDlgUserCardMake_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        gggbol = イベントgAppEventMaker.MakeEventフォームの表示消去(cDlgID, False)
        gggint = zzAppIniFileOp(1)
        イベントgAppEventMaker = Nothing
    End Sub

    Private Sub zzリストの作成(ByVal idx As Integer)
        mLoading = True
        gggint = frmMain.aaDlgCardRgnMakeIO(2000, "", lstユーザーカード)
        lstユーザーカード.SelectedIndex = Math.Min(idx, lstユーザーカード.Items.Count - 1)
        mLoading = False
    End Sub

    ''' <summary>
    ''' The selected shape: its user points when it has them, else the corners of its standard
    ''' outline, found along 16 rays from the middle of the standard region.
    ''' </summary>
    Private Sub zzスロット読込()
        Dim idx As Integer = lstユーザーカード.SelectedIndex
        If idx < 0 Then Exit Sub
        Dim rec As String = ""
        Dim fld() As String = {""}, xy() As String = {""}
        gggbol = gmアプリ固有クラス.aaカード型データー読み書き(1005, rec, idx + 1)
        txtタイトル.Text = CStr(lstユーザーカード.Items(idx))
        Dim n As Integer = 0
        If Ⅹ文をカットして配列にする(rec, "<>", fld, False) = 5 Then n = Ⅹ文をカットして配列にする(fld(5), ",", xy, False) \ 2
        If n >= 3 Then
            ReDim mPts(n - 1)
            For i As Integer = 0 To n - 1
                mPts(i).X = CInt(Val(xy(2 * i + 1))) : mPts(i).Y = CInt(Val(xy(2 * i + 2)))
            Next
        Else
            Dim rgnDef, rgnDef枠, wd, hd As Integer
            gggbol = gmアプリ固有クラス.aaゲームカード型リージョンを作る(True, idx + 9, cスケール, cスケール, rgnDef, rgnDef枠, 0, 0, wd, hd)
            ReDim mPts(15)
            For k As Integer = 0 To 15
                Dim a As Double = 2 * Math.PI * k / 16
                Dim r As Integer = 0
                Do While r < cスケール AndAlso PtInRegion(rgnDef, CInt(wd / 2 + (r + 1) * Math.Cos(a)), CInt(hd / 2 + (r + 1) * Math.Sin(a))) <> 0
                    r += 1
                Loop
                mPts(k).X = CInt((wd / 2 + r * Math.Cos(a)) * cスケール / Math.Max(1, wd))
                mPts(k).Y = CInt((hd / 2 + r * Math.Sin(a)) * cスケール / Math.Max(1, hd))
            Next
            For Each h2 As Integer In {rgnDef, rgnDef枠}
                If h2 <> 0 Then gggint = DeleteObject(h2)
            Next
        End If
        m変更あり = False
        zzEnabledSet()
        pctカード.Invalidate()
    End Sub

    Private Sub zzEnabledSet()
        btn保存.Enabled = m変更あり Or (lstユーザーカード.SelectedIndex >= 0 AndAlso txtタイトル.Text <> CStr(lstユーザーカード.Items(lstユーザーカード.SelectedIndex)))
    End Sub

    Private Function zz画面へ(ByVal p As 五basCOMgame.POINTAPI) As Point
        Dim s As Single = (pctカード.ClientSize.Width - 2 * c余白) / cスケール
        Return New Point(CInt(c余白 + p.X * s), CInt(c余白 + p.Y * s))
    End Function

    Private Sub pctカード_Paint(sender As Object, e As PaintEventArgs) Handles pctカード.Paint
        If mPts.Length < 3 Then Exit Sub
        Dim pp(mPts.Length - 1) As Point
        For i As Integer = 0 To mPts.Length - 1
            pp(i) = zz画面へ(mPts(i))
        Next
        e.Graphics.FillPolygon(Brushes.LightSkyBlue, pp)
        e.Graphics.DrawPolygon(Pens.Navy, pp)
        For Each p As Point In pp
            e.Graphics.FillRectangle(Brushes.White, p.X - 4, p.Y - 4, 8, 8)
            e.Graphics.DrawRectangle(Pens.Red, p.X - 4, p.Y - 4, 8, 8)
        Next
    End Sub

    Private Sub pctカード_MouseDown(sender As Object, e As MouseEventArgs) Handles pctカード.MouseDown
        mつかんだ点 = -1
        For i As Integer = 0 To mPts.Length - 1
            Dim p As Point = zz画面へ(mPts(i))
            If Math.Abs(p.X - e.X) <= 6 And Math.Abs(p.Y - e.Y) <= 6 Then mつかんだ点 = i : Exit For
        Next
    End Sub

    Private Sub pctカード_MouseMove(sender As Object, e As MouseEventArgs) Handles pctカード.MouseMove
        If mつかんだ点 < 0 Or e.Button <> MouseButtons.Left Then Exit Sub
        Dim s As Single = (pctカード.ClientSize.Width - 2 * c余白) / cスケール
        mPts(mつかんだ点).X = Ⅹ数値範囲Int(0, cスケール, CInt((e.X - c余白) / s))
        mPts(mつかんだ点).Y = Ⅹ数値範囲Int(0, cスケール, CInt((e.Y - c余白) / s))
        m変更あり = True
        zzEnabledSet()
        pctカード.Invalidate()
    End Sub

    Private Sub pctカード_MouseUp(sender As Object, e As MouseEventArgs) Handles pctカード.MouseUp
        mつかんだ点 = -1
    End Sub

    Private Sub lstユーザーカード_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstユーザーカード.SelectedIndexChanged
        If mNew実行中 Or mLoading Then Exit Sub
        zzスロット読込()
    End Sub

    Private Sub txtタイトル_TextChanged(sender As Object, e As EventArgs) Handles txtタイトル.TextChanged
        If mNew実行中 Or mLoading Then Exit Sub
        zzEnabledSet()
    End Sub

    ''' <summary>Stores the shape in the user slot and tells the game and the card type dialogs.</summary>
    Friend Sub btn保存_Click(sender As Object, e As EventArgs) Handles btn保存.Click
        Dim idx As Integer = lstユーザーカード.SelectedIndex
        If idx < 0 Or mPts.Length < 3 Then Exit Sub
        Dim title As String = If(txtタイトル.Text = "", CStr(lstユーザーカード.Items(idx)), txtタイトル.Text)
        Dim pts() As 五basCOMgame.POINTAPI = DirectCast(mPts.Clone(), 五basCOMgame.POINTAPI())
        gggbol = frmMain.aaDlgCardRgnMakeIOEX(idx, title, True, 1.0F, 1.0F, 1.0F, UBound(pts), pts, cスケール, cスケール)
        gggbol = イベントgAppEventMaker.MakeEventユーザーカード型のデザインが変更されました()
        zzリストの作成(idx)
        zzスロット読込()
    End Sub

    ''' <summary>Brings the selected slot back to its standard shape.</summary>
    Friend Sub btn標準に戻す_Click(sender As Object, e As EventArgs) Handles btn標準に戻す.Click
        Dim idx As Integer = lstユーザーカード.SelectedIndex
        If idx < 0 Then Exit Sub
        gggint = frmMain.aaDlgCardRgnMakeIO(10023, "", Nothing, idx + 9)
        gggbol = イベントgAppEventMaker.MakeEventユーザーカード型のデザインが変更されました()
        zzリストの作成(idx)
        zzスロット読込()
    End Sub

    Private Sub btn閉じる_Click(sender As Object, e As EventArgs) Handles btn閉じる.Click
        Me.Close()
    End Sub

End Class
