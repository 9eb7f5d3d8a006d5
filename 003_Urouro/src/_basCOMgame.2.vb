' Shared window-form helpers: builds a cached list of installed font family names with double-byte
' names first and fills combo boxes from it, finds and selects combo items by text, draws centered
' text onto a GDI device context, and sizes, positions and restores forms against the union of all
' monitor areas. The rectangle from Ⅹスクリーンサイズ feeds ⅩGetScreenSizeNET, which ⅩFormMove and
' ⅩFormSizeSetByControlSize read; ⅩFormSizeChang最小サイズ以上に ends by calling ⅩFormMove so a grown form
' is pulled back on screen. Module flags such as mmmmmm_cならFormサイズ変更中 and the callers' ByRef flags
' are raised around SetBounds calls so other code can tell code-driven resizes from user ones. The
' move and fit-to-control helpers act only on forms that ⅩFormMoveable accepts.
Partial Module 五basCOMgame

    'フォントを探して選択

#Region "フォントリストアップ"
    ''' <summary>
    ''' Works on 1-based arrays with index 0 left empty. The full list is built once into the Static
    ''' sFonts and reused by later calls; each call copies it into wFonts, drops names listed in
    ''' r追加禁止フォント群文字列, optionally fills wCommbo, and returns the count left. Example: the exclusion
    ''' string "::Abc::::Def::" removes exactly Abc and Def, because each name is looked up wrapped
    ''' as "::name::".
    ''' </summary>
    Public Function Ⅹフォントリストアップ(ByRef wFonts() As String, Optional ByRef wCommbo As ComboBox = Nothing, Optional ByRef r追加禁止フォント群文字列 As String = "", Optional ByRef r配列からもフォント名を削除する As Boolean = False) As Integer
        '【Commbo指定なしなら第1引数にだけ使うこと】

        'パソコンに入っているフォントリストをComboにリストアップ
        '(なるべく 日本語専用のフォントをリストアップするようにがんばる)

        'COMBOは　.Dropdown 推奨(Textのみだとスクロールして選択可能フォントが見えないので)

        '<<prop_フォントリスト>>
        '■全パソコンに入っているフォント群
        '(なるべく 日本語専用のフォントをリストアップするようにがんばる)
        '既存の　.Fonts みたいなケチケチフォント選択ではない..
        Static sFonts() As String = {""}

        '②　[sFonts]で取得した[フル]リストを1行フォント数確認後一時保持配列へ移行
        '  　後[sFonts]をRE-DIMし[フィルター後]リストへと整形し最終的セットへ
        '  　(なるべく 半角コードが含まれるフォントは除外)
        '③ [元へ戻す]ように　[sFonts]へ[フィルター後の[フル]リスト＋[フィルター後]リスト]を整形し最終的セットへ
        Dim u As Integer '一時保持配列フォント数##
        Dim c As Integer 'ループカウンタ
        Dim a() As String = {""} '一時保持配列
        Dim n As Integer '長さ##
        Dim kFc As Integer '一時保持配列フォント数(Work-UBound)
        Dim s As String '検査対象フォント名(文字列)

        '[sFonts]へ[フィルター後の[フル]リスト＋[フィルター後]リスト]を整形
        ReDim wFonts(0)

        '(なるべく 日本語専用のフォントをリストアップするようにがんばる)
        'フォント数一時設定(全パソコンに入っているフォント群の数を確認)
        Try : c = UBound(sFonts) : Catch ex As Exception : qqqqq("ERROR  a = UBound(sFonts) ---> " & ex.Message) : c = 0 : ReDim sFonts(0 + c) : End Try

        '１度目？
        If UBound(sFonts) = 0 Then
            '②　[sFonts]で取得した[フル]リストを1行フォント数確認後一時保持配列へ移行
            '  　後[sFonts]をRE-DIMし[フィルター後]リストへと整形し最終的セットへ
            '  　(なるべく 半角コードが含まれるフォントは除外)

            '[Forms.Control].Font.Name で使用できるフォント名を Font.Nameをサポートする[sFonts]配列にセットする

            'フォント数一時設定(全パソコンに入っているフォント群の数を確認)
            kFc = Ⅹフォントリスト_パソコン内_を_文の配列へ(a) '元の最終Count
            ' Sized to the full family count and shrunk to the kept count after both passes. If no
            ' families were found kFc is 0, sFonts stays at UBound 0 and the next call enumerates
            ' again.
            ReDim sFonts(kFc) 'マルチスレッド時　準備中　の場合は文字列を初期にする場合
            u = 0
            ' First pass: names containing "@" are blanked and dropped; a name with any character
            ' whose Asc value is negative, as double-byte characters are under a Japanese code
            ' page, goes to the front of sFonts and is blanked in a. Exit For stops at the first
            ' such character so each name is added once.
            For c = 1 To kFc
                If a(c) <> "" Then
                    If InStr(a(c), "@") > 0 Then : a(c) = ""
                    Else
                        s = a(c)
                        For n = 1 To Len(s)
                            If Asc(Mid(s, n, 1)) < 0 Then
                                u += 1 : sFonts(u) = s : a(c) = "" : Exit For
                            End If
                        Next
                    End If
                End If
            Next
            ' Second pass appends the names still left, so the order is double-byte names, then
            ' the rest, each group in enumeration order. Example: a = {"", "Abc", "@あい", "あい"}
            ' gives sFonts = {"", "あい", "Abc"}.
            For c = 1 To kFc
                If a(c) <> "" Then : u += 1 : sFonts(u) = a(c) : End If
            Next
            ReDim Preserve sFonts(0 + u)
        End If

        'フォントリストUPDATE ▼▼▼▼▼▼

        'フォント数一時設定(全パソコンに入っているフォント群の数を確認)
        u = UBound(sFonts)

        'sFonts(u)を動的配列wFonts(z)としてコピー
        ReDim wFonts(u)
        ' Copied element by element into a new array, so filtering wFonts below leaves the cached
        ' sFonts as it was.
        For c = 1 To u : wFonts(c) = sFonts(c) : Next

        ' Runs when either the flag or a list is given; with the flag set but an empty list, InStr
        ' on "" returns 0 and every name is kept.
        If r配列からもフォント名を削除する Or r追加禁止フォント群文字列 <> "" Then
            ' The snapshot in a lets the loop compact wFonts in place, writing kept names from
            ' index 1 upward before the array is trimmed.
            ReDim a(u)
            For c = 1 To u : a(c) = wFonts(c) : Next
            u = 0
            For c = 1 To UBound(a)
                If InStr(r追加禁止フォント群文字列, "::" & a(c) & "::") = 0 Then
                    u += 1 : wFonts(u) = a(c)
                End If
            Next
            ReDim Preserve wFonts(0 + u)
        End If

        ' Items are added from index 1, so combo index k holds wFonts(k + 1); the first font is
        ' selected whenever any exist.
        If wCommbo Is Nothing Then
        Else
            With wCommbo
                .Items.Clear()
                For c = 1 To UBound(wFonts) : .Items.Add(wFonts(c)) : Next
                If .Items.Count > 0 Then : .SelectedIndex = 0 : End If
            End With
        End If

        ' Returns the number of names, not the array length, since slot 0 is unused.
        Return UBound(wFonts)

    End Function

    ''' <summary>
    ''' Family names are written to wFonts(1..Length), leaving slot 0 empty, and Length is returned;
    ''' any exception leaves a one-slot array and returns 0, which the list builder treats as no
    ''' fonts.
    ''' </summary>
    Public Function Ⅹフォントリスト_パソコン内_を_文の配列へ(ByRef wFonts() As String) As Integer
        Try
            Dim FC As New System.Drawing.Text.InstalledFontCollection '#Imports System.Drawing.Text

            'フォントファミリ配列を取得する
            Dim FontArray As FontFamily() = FC.Families
            Dim FontArrayIndex As Integer

            'フォントファミリ配列を列挙する
            ReDim wFonts(FontArray.Length)
            For FontArrayIndex = 0 To FontArray.Length - 1
                wFonts(FontArrayIndex + 1) = FontArray(FontArrayIndex).Name
            Next FontArrayIndex
            Return FontArray.Length
        Catch
            ReDim wFonts(0)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Passes on the index from the search helper and moves the selection only when it is 0 or
    ''' more; a Nothing combo gives -1 without searching.
    ''' </summary>
    Public Function Ⅹコンボボックスで文を探し存在すればそれを選択(ByRef cb As ComboBox, ByRef s As String, ByRef NoCase As Boolean) As Integer
        '文の一致するアイテムを選択します。
        If cb Is Nothing Then Return -1
        Dim res As Integer = Ⅹコンボボックスで文を探し存在すればそのインデックスを返す(cb, s, NoCase)
        If res >= 0 Then cb.SelectedIndex = res
        Return res
    End Function

    Public Function Ⅹコンボボックスで文を探し存在すればそのインデックスを返す(ByRef cb As ComboBox, ByRef s As String, ByRef NoCase As Boolean) As Integer
        '文の一致するインデックスを返します。
        Dim c As Integer
        ' An empty search text never matches; -1 means not found.
        If s = "" Or cb Is Nothing Then Return -1
        ' Case-insensitive mode compares UCase of both sides. The loop returns the first match, so
        ' duplicate items resolve to the lowest index.
        If NoCase Then
            Dim uu As String = UCase(s)
            For c = 0 To cb.Items.Count - 1
                If uu = UCase(cb.Items.Item(c)) Then Return c
            Next
        Else
            Dim uu As String = s
            For c = 0 To cb.Items.Count - 1
                If uu = cb.Items.Item(c) Then Return c
            Next
        End If
        Return -1
    End Function

#End Region 'フォントをリストアップ


#Region "フォント描画"
    '====================================================================================================

    Public Function Ⅹフォント描画_FromGDI(ByVal GDIHDC As Int32, ByVal GDIFont As Int32, ByRef rc As RECT, ByVal テキスト As String, ByVal テキストカラー As Int32) As Boolean
        ' Stays False unless DrawString is reached; any exception is passed to qqqqq and also
        ' yields False.
        Dim res As Boolean = False

        Try


            ' Only the Graphics and Font objects created here are disposed; the handles themselves
            ' come from the caller.
            Dim GGGG As System.Drawing.Graphics = GraphicsFromHdc(GDIHDC)

            If Not GGGG Is Nothing Then
                Dim FFFF As System.Drawing.Font = FontFromHfont(GDIFont)

                If Not FFFF Is Nothing Then
                    Dim 文字色 As New System.Drawing.SolidBrush(ⅩColor構造体_from_色値(テキストカラー))

                    ' RECT edges become position and size: rc (10, 20, 110, 70) gives a 100 x 50
                    ' box at (10, 20), and the text is centered both ways within it.
                    Dim aRect As New System.Drawing.Rectangle(rc.lll, rc.ttt, rc.rrr - rc.lll, rc.bbb - rc.ttt)
                    Dim aFormat As New System.Drawing.StringFormat()
                    'コントロールの(したがってラベルの)中央に描画されるよう設定する
                    aFormat.Alignment = System.Drawing.StringAlignment.Center
                    aFormat.LineAlignment = System.Drawing.StringAlignment.Center

                    'テキストを描画する
                    'Graphics.FillRectangle() もしくは Graphics.FillRectangle()メソッドで予め背景を描画しておく必要がある
                    GGGG.DrawString(テキスト, FFFF, 文字色, aRect, aFormat)
                    res = True

                    '後始末
                    FFFF.Dispose()

                End If
                GGGG.Dispose()
            End If
        Catch ex As Exception
            qqqqq(ex.ToString & "")
        End Try

        Return res

    End Function

#End Region 'フォント描画


#Region "フォームの最大化と標準化"
    ''' <summary>
    ''' Mode 1 (menu click) toggles by the menu caption: "＜ 最大化 ＞" means the form is standard, so it
    ''' is stretched over the union of all monitor work areas; otherwise it goes back to the first
    ''' screen's work area shrunk on each side. Any other mode only colors the item and sets its
    ''' caption from whether the form already matches the union size. WindowState is kept Normal, so
    ''' the large size is plain bounds.
    ''' </summary>
    Public Function ⅩForms_最大化_標準化_メニュー操作(ByVal FormLoad_0_MenuClick_1 As Integer, ByRef fom As Form, ByRef mmm As ToolStripMenuItem) As Boolean
        'メニューの表示に合わせてフォームを全スクリーンサイズと標準サイズで切り替える
        Try
            Dim wScreenRect As Rectangle
            If FormLoad_0_MenuClick_1 = 1 Then
                If InStr(mmm.Text, "＜ 最大化 ＞") > 0 Then
                    wScreenRect = Ⅹスクリーンサイズ(True)
                    fom.WindowState = FormWindowState.Normal
                    fom.SetBounds(wScreenRect.Left, wScreenRect.Top, wScreenRect.Width, wScreenRect.Height)
                    mmm.Text = "＞ 標準化 ＜"
                Else
                    Dim wFirstRect As Rectangle = Ⅹファーストディスプレイサイズ(True)
                    ' Negative Inflate shrinks every side by 5%: a 1920 x 1040 area at (0, 0)
                    ' becomes (96, 52, 1728, 936), a box 10% smaller centered in it.
                    wFirstRect.Inflate(CInt((0 - wFirstRect.Width) * 0.05), CInt((0 - wFirstRect.Height) * 0.05))
                    fom.WindowState = FormWindowState.Normal
                    fom.SetBounds(wFirstRect.Left, wFirstRect.Top, wFirstRect.Width, wFirstRect.Height)
                    mmm.Text = "＜ 最大化 ＞"
                End If
            Else
                mmm.ForeColor = Color.MediumBlue
                Dim wAllRect As Rectangle = Ⅹスクリーンサイズ(True)
                ' Counts as full size only when both width and height equal the union area
                ' exactly.
                If fom.WindowState = FormWindowState.Normal And fom.Width = wAllRect.Width And fom.Height = wAllRect.Height Then
                    mmm.Text = "＞ 標準化 ＜"
                Else
                    mmm.Text = "＜ 最大化 ＞"
                End If
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function
#End Region 'フォームの最大化と標準化


#Region "ドラッグアンドドロップ"
    ''' <summary>
    ''' Enables drop on up to five controls, skipping Nothing ones; always returns True.
    ''' </summary>
    Public Function ⅩForms_Controls_ドラッグドロップを可能にする(ByRef c0 As Control, ByRef c1 As Control, ByRef c2 As Control, ByRef c3 As Control, ByRef c4 As Control) As Boolean
        If c0 IsNot Nothing Then : c0.AllowDrop = True : End If
        If c1 IsNot Nothing Then : c1.AllowDrop = True : End If
        If c2 IsNot Nothing Then : c2.AllowDrop = True : End If
        If c3 IsNot Nothing Then : c3.AllowDrop = True : End If
        If c4 IsNot Nothing Then : c4.AllowDrop = True : End If
        Return True
    End Function

    ''' <summary>
    ''' The caller's flag, passed ByRef, is raised while WindowState changes so code reading it
    ''' during the restore can tell the change is code-driven. Returns False only for Nothing; a
    ''' form that is not minimized is left alone and still gives True.
    ''' </summary>
    Public Function ⅩForm_最小化状態なら_標準サイズに戻す(ByRef wForm As Form, ByRef wFlagサイズ操作禁止 As Boolean) As Boolean
        If wForm Is Nothing Then Return False
        With wForm
            If .WindowState = FormWindowState.Minimized Then
                wFlagサイズ操作禁止 = True
                .WindowState = FormWindowState.Normal
                wFlagサイズ操作禁止 = False
            End If
        End With
        Return True
    End Function

    ''' <summary>
    ''' Both forms are required; the owner's icon is copied only if it has one, and an empty text
    ''' keeps the current caption. Errors are shown in a message box and give False.
    ''' </summary>
    Public Function ⅩForm_OwnerSet_IconSet_TextSet(ByVal rMe As Form, ByVal rMeText As String, ByVal rOwnerForm As Form) As Boolean
        If rMe Is Nothing Then Return False
        If rOwnerForm Is Nothing Then Return False
        Try
            rMe.Owner = rOwnerForm
            If rOwnerForm.Icon IsNot Nothing Then
                rMe.Icon = rOwnerForm.Icon
            End If
            If rMeText <> "" Then
                rMe.Text = rMeText
            End If
            Return True
        Catch ex As Exception
            MsgBox("ERROR in ⅩForm_OwnerSet_IconSet_TextSet() " & ex.ToString)
            Return False
        End Try
    End Function

#End Region 'ドラッグアンドドロップ


#Region "フォームの大きさと位置の変更 画面内に移動のみ"
    '自動計算できるなら..したい
    Public Function ⅩFormSizeSetByControlSize(ByRef f As Form, ByRef c As Control, ByRef RightSpace As Integer, ByRef BottomSpace As Integer, Optional ByRef rサイズオーバーでも設定する As Boolean = False, Optional ByRef MsgBox_Show_WindowSizeOver As Boolean = False) As Integer

        '(戻り)
        '0 関数内で何か問題あり
        '1 既に設定済み
        '2 適切な大きさで設定
        '3 サイズオーバーだが設定
        '4 サイズオーバーで設定できず
        '9 スペース設定が 縮小の場合 fが最長

        If (mmmmmm_cならFormサイズ変更中) Then Return 0
        ' Rejects only when both spaces are negative; a single negative space is still used and
        ' pulls that edge inside the control.
        If RightSpace < 0 And BottomSpace < 0 Then Return 0

        ' Only forms accepted by ⅩFormMoveable are resized; with the in-progress flag above, a
        ' re-entrant call made while SetBounds runs returns 0 instead of resizing again.
        If Not ⅩFormMoveable(f) Then Return 0

        Try
            With f
                ' The control must sit on f; a Nothing control throws here and ends in the catch,
                ' returning 0.
                If f Is c.FindForm Then
                Else : Return 0
                End If

                Dim wF_Right As Integer
                Dim wF_Bottom As Integer
                Dim rRCT As RECT
                Dim wWidth As Integer
                Dim wHight As Integer
                Dim 左 As Integer = 0
                Dim 上 As Integer = 0
                Dim 右 As Integer = 0
                Dim 下 As Integer = 0

                If ⅩGetScreenSizeNET(rRCT, wWidth, wHight, 左, 上, 右, 下) = False Then Return 0
                ' Outer size is the border and title overhead plus the control's far edge plus the
                ' space. Example: Width 816 with client 800, c.Right 500 and RightSpace 10 give 16
                ' + 500 + 10 = 526.
                wF_Right = (.Width - .ClientRectangle.Width) + c.Right + RightSpace
                wF_Bottom = (.Height - .ClientRectangle.Height) + c.Bottom + BottomSpace
                ' Already at the target size: returns 1 without touching bounds.
                If (wF_Right = .Width) And (wF_Bottom = .Height) Then Return 1
                ' Up to 100 pixels beyond the combined work area still counts as fitting (result
                ' 2).
                If (wF_Right <= (wWidth + 100)) And (wF_Bottom <= (wHight + 100)) Then
                    mmmmmm_cならFormサイズ変更中 = True
                    .SetBounds(.Left, .Top, wF_Right, wF_Bottom)
                    mmmmmm_cならFormサイズ変更中 = False
                    ⅩFormSizeSetByControlSize = 2
                    'ControlSizeにsetBoundsするとスクリーン右まで広がる場合想定
                    If BottomSpace <> f.ClientRectangle.Height - c.Bottom Then
                        ' If the client height after resizing leaves a different gap under the
                        ' control than asked, one more pass runs; the module flag limits this to a
                        ' single nested call, whose result replaces 2.
                        If Not mmm大行_さにもう一個設定 Then
                            mmm大行_さにもう一個設定 = True
                            ⅩFormSizeSetByControlSize = ⅩFormSizeSetByControlSize(f, c, RightSpace, BottomSpace, rサイズオーバーでも設定する, MsgBox_Show_WindowSizeOver)
                            mmm大行_さにもう一個設定 = False
                        End If
                    End If
                ElseIf rサイズオーバーでも設定する Then
                    ' Oversize forced by the caller gives result 3; otherwise 4, with a message
                    ' only when requested.
                    mmmmmm_cならFormサイズ変更中 = True
                    .SetBounds(.Left, .Top, wF_Right, wF_Bottom)
                    mmmmmm_cならFormサイズ変更中 = False
                    ⅩFormSizeSetByControlSize = 3
                Else
                    ⅩFormSizeSetByControlSize = 4
                    If MsgBox_Show_WindowSizeOver Then
                        MsgBox("""" & f.Name & """" & "  Window Size Over !!")
                    End If
                End If
            End With
        Catch
            ' Resets the in-progress flag so a failure does not leave later calls returning 0 at
            ' the top.
            mmmmmm_cならFormサイズ変更中 = False
            MsgBox(ErrorToString)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' rMoveCancel, a Nothing form or a form ⅩFormMoveable rejects return False at once. Code 1200
    ''' sets size, position and window state from the pixel arguments; 1210, 1220, 1230, 1240 and
    ''' 1260 only move the form inside the combined work area; other codes change nothing and still
    ''' return True. Any exception gives False.
    ''' </summary>
    Public Function ⅩFormMove(ByRef gco指示 As Int32, _
                               ByRef f As Form _
                            , Optional ByRef rMoveCancel As Boolean = False _
                            , Optional ByRef rWndState As Int32 = 0 _
                            , Optional ByRef rPxlLeft As Int32 = 0 _
                            , Optional ByRef rPxlTop As Int32 = 0 _
                            , Optional ByRef rPxlWidth As Int32 = 0 _
                            , Optional ByRef rPxlHeight As Int32 = 0 _
                            , Optional ByRef rOldSizeUseOK As Boolean = False _
                            , Optional ByRef rOwnerForm As Form = Nothing _
                                ) As Boolean
        '(引数) ②ー１ rPxlWidth = 0 の場合は使用しない扱い
        'frmMove_Cent_Cul_指示(gco指示 As clsMove) 内参照

        If rMoveCancel Then Return False '引数
        If f Is Nothing Then Return False

        If Not ⅩFormMoveable(f) Then Return False

        Try


            Dim 画面幅 As Int32, 画面高 As Int32
            Dim rRCT As RECT
            Dim wScreenLeft As Int32
            Dim wScreenTop As Int32
            Dim wScreenRight As Int32
            Dim wScreenBottom As Int32

            ' The working extent is widened to at least the form's and the requested size, then
            ' capped at three times the primary screen, so a form or request larger than the work
            ' area is not cut down to it.
            gggint = ⅩGetScreenSizeNET(rRCT, 画面幅, 画面高, wScreenLeft, wScreenTop, wScreenRight, wScreenBottom)
            画面幅 = Math.Max(画面幅, f.Width) : 画面高 = Math.Max(画面高, f.Height)
            画面幅 = Math.Max(画面幅, rPxlWidth) : 画面高 = Math.Max(画面高, rPxlHeight)
            'Max代わり
            画面幅 = Math.Min(画面幅, System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width * 3)
            画面高 = Math.Min(画面高, System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height * 3)

            Dim 幅 As Integer, 高さ As Integer
            Dim Xxx As Int32, Yyy As Int32

            Select Case gco指示
                ' Without rOldSizeUseOK, a missing width or height (below 1) or any nonzero
                ' rWndState keeps the current size, limited to the working extent; otherwise the
                ' requested size goes through Ⅹ数値範囲Int with 100 and the working extent as bounds.
                Case 1200
                    '1200 フォームサイズ設定
                    '②ー１
                    '型写経　外部 or 内部のユーザー呼び出し 引数アリ
                    'UsedScreenArea内に設定なのだが、別モニター選択ver必要

                    If Not rOldSizeUseOK And (rPxlWidth < 1 Or rPxlHeight < 1 Or rWndState <> 0) Then
                        幅 = Math.Min(f.Width, 画面幅 - 0)
                        高さ = Math.Min(f.Height, 画面高 - 0)
                    Else
                        幅 = Ⅹ数値範囲Int(100, 画面幅 - 0, rPxlWidth)
                        高さ = Ⅹ数値範囲Int(100, 画面高 - 0, rPxlHeight)
                    End If

                    ' Negative positions are raised to 0 in the caller's own variables, since they
                    ' are ByRef.
                    If rPxlLeft < 0 Then rPxlLeft = 0
                    If rPxlTop < 0 Then rPxlTop = 0

                    ' Left is bounded by the screen left and the right edge minus the width, so
                    ' the form fits when it is narrower than the screen.
                    Xxx = Ⅹ数値範囲Int(wScreenLeft, wScreenRight - 幅, rPxlLeft)
                    Yyy = Ⅹ数値範囲Int(wScreenTop, wScreenBottom - 高さ, rPxlTop)

                    With f
                        ' Only resizable borders take the new size; other styles keep their size
                        ' and only move.
                        If .FormBorderStyle = FormBorderStyle.Sizable Or .FormBorderStyle = FormBorderStyle.SizableToolWindow Then
                            .SetBounds(Xxx, Yyy, 幅, 高さ)
                        Else
                            .SetBounds(Xxx, Yyy, .Width, .Height)
                        End If
                        'Windowの最大化や最小化を制御するプロパティ
                        Select Case .FormBorderStyle
                            Case FormBorderStyle.Sizable, FormBorderStyle.FixedSingle '境界 固定した細い境界 サイズ変更可能な3D境界
                                ' Only Sizable and FixedSingle forms get a state: Maximized and
                                ' Normal pass through, any other value becomes Minimized, e.g.
                                ' rWndState 7 minimizes.
                                .WindowState = IIf(rWndState = FormWindowState.Maximized, FormWindowState.Maximized, IIf(rWndState = FormWindowState.Normal, FormWindowState.Normal, FormWindowState.Minimized))
                        End Select
                    End With

                ' Move-only codes: a form as wide or as tall as the working extent returns False
                ' untouched.
                Case 1210, 1220, 1230, 1240, 1260
                    '1200 フォームサイズ設定
                    '②ー２
                    '1210 →現在位置(サイズFix)上桁を保つた抜かす フォームをスクリーン内に移動
                    '1220 GFFC→画面中央 中心に移動
                    '型写経　外部 or 内部のユーザー呼び出し 引数アリ ※gco指示に応じて変化は禁止で使用する

                    If f.Width >= 画面幅 Then Return False
                    If f.Height >= 画面高 Then Return False

                    Select Case gco指示
                        Case 1210 : Xxx = f.Left : Yyy = f.Top
                        ' Centers on the combined area; the Double result is rounded on
                        ' assignment, e.g. left 0, extent 1920 and form width 801 give 559.5,
                        ' stored as 560.
                        Case 1220 : Xxx = wScreenLeft + (画面幅 - f.Width) * 0.5 : Yyy = wScreenTop + (画面高 - f.Height) * 0.5
                        Case 1260
                            If rOwnerForm Is Nothing Then Return False
                            With rOwnerForm
                                ' Centers over the owner form, which must be supplied; the result
                                ' is bounded to the screen below.
                                Xxx = .Left + (.Width - f.Width) * 0.5 : Yyy = .Top + (.Height - f.Height) * 0.5
                            End With
                        ' 1230 and 1240 use the cursor: top-left at the cursor, or the form
                        ' centered on it when the code equals gcoフォーム中心をマウス位置中心に移動. If
                        ' GetCursorPos fails, both stay 0 before the bounding step.
                        Case Else : 'gco指示に応じて変化は禁止で使用する
                            'GetCursorPos
                            Dim P As POINTAPI
                            If GetCursorPos(P) Then
                                Xxx = P.X : Yyy = P.Y
                                If gco指示 = gcoフォーム中心をマウス位置中心に移動 Then
                                    Xxx -= f.Width / 2
                                    Yyy -= f.Height / 2
                                End If
                            End If
                    End Select

                    ' Bounds use the form's current size, since these codes never resize.
                    Xxx = Ⅹ数値範囲Int(wScreenLeft, wScreenRight - f.Width, Xxx) '※左上原点なので　HEIGHT引け
                    Yyy = Ⅹ数値範囲Int(wScreenTop, wScreenBottom - f.Height, Yyy) '※左上原点なので　HEIGHT引け

                    ' Moves only when the position changed, with Location specified so the size is
                    ' untouched.
                    If f.Left <> Xxx Or f.Top <> Yyy Then f.SetBounds(Xxx, Yyy, 0, 0, BoundsSpecified.Location)

            End Select
            Return True

        Catch
            Return False
        End Try

    End Function

    ''' <summary>
    ''' False for Nothing, an MDI child, any state other than Normal, or a borderless form without a
    ''' control box; a borderless form that has a control box still counts as moveable.
    ''' </summary>
    Public Function ⅩFormMoveable(ByRef f As Form) As Boolean
        '移動やサイズ変更をしてよいフォームか
        If f Is Nothing Then Return False
        Dim wNoFrame As Boolean = f.FormBorderStyle = FormBorderStyle.None And Not f.ControlBox
        If Not f.MdiParent Is Nothing Or f.WindowState <> FormWindowState.Normal Or wNoFrame Then
            Return False
        Else
            Return True
        End If
    End Function

#End Region 'フォームの大きさと位置の変更 画面内に移動のみ


#Region "フォームの大きさの変更"
    '[x] 1) フォームサイズが最小サイズ以上かチェック 
    '2) フォームサイズが全てのコントロールを包括するサイズかチェック
    '4) デスクトップサイズ以上ならデスクトップサイズ以内にする必要が有る

    '5)[x] デスクトップサイズをこえていない場合フォームの位置をスクリーン内におさめる
    '[x] 中でフォームサイズ変更の[ユーザー呼び出し中]フラグをon,off する
    Public Function ⅩFormSizeChang最小サイズ以上に_フラグ設定付(ByRef ユーザーの_mCall_In_frmMain_ResizeEnd As Boolean, ByRef f As Form, ByVal メニューバーHT As Integer, ByVal 最小ClientWD As Integer, ByVal 最小ClientHT As Integer, ByRef rwFlgココから呼び出した As Boolean) As Boolean

        ''【Form_ResizeEnd()から】あらかじめ面倒な判断C S等してから呼び出す

        '(機能)
        'Formの最小サイズ再設定
        'スクリーンサイズとフォーム境界線までの幅を計算し最小サイズ+αに設定する
        '[rwFlgココから呼び出した]フラグをon,off する
        'スクリーン最大で設定

        With f
            ' Only a Normal form is handled, with the caller's flag raised for the whole call; in
            ' any other state nothing runs and the result stays False.
            If .WindowState = FormWindowState.Normal Then
                ユーザーの_mCall_In_frmMain_ResizeEnd = True 'C S しないため
                ⅩFormSizeChang最小サイズ以上に_フラグ設定付 = ⅩFormSizeChang最小サイズ以上に(f, メニューバーHT, 最小ClientWD, 最小ClientHT, rwFlgココから呼び出した)
                ユーザーの_mCall_In_frmMain_ResizeEnd = False
            End If
        End With
    End Function

    ''' <summary>
    ''' Grows a Normal form to at least the minimum client size plus its border overhead and the
    ''' menu bar height, never shrinking it, then brings it inside the screen with ⅩFormMove.
    ''' Returns False for any other state.
    ''' </summary>
    Public Function ⅩFormSizeChang最小サイズ以上に(ByRef f As Form, ByVal メニューバーHT As Integer, ByVal 最小ClientWD As Integer, ByVal 最小ClientHT As Integer, ByRef rwFlgココから呼び出した As Boolean) As Boolean

        '() 1)フォームの(最小化でなければサイズ変更)
        'デスクトップサイズ以上ならデスクトップサイズ以内にする
        'フォームサイズが全てのコントロールを包括するサイズかチェック
        'ここからフォームサイズ変更した場合は rwFlgココから呼び出した フラグをon呼び出し元でチェック

        If f.WindowState = FormWindowState.Normal Then

            ' Example: minimum client 640 x 480, form 816 x 539 with client 800 x 500 and menu bar
            ' 24: the width target 656 is below 816 so width stays; the height target 480 + 39 +
            ' 24 = 543 exceeds 539, so the form grows to 543.
            Dim wWD As Integer = 最小ClientWD + (f.Width - f.ClientSize.Width)
            If f.Width >= wWD Then wWD = f.Width
            Dim wHT As Integer = 最小ClientHT + (f.Height - f.ClientSize.Height) + メニューバーHT
            If f.Height >= wHT Then wHT = f.Height

            If (f.Width < wWD) Or (f.Height < wHT) Then
                rwFlgココから呼び出した = True
                ' The caller's flag stays raised through both SetBounds calls and DoEvents, so
                ' events processed meanwhile can see this function caused them. The zero position
                ' arguments are ignored because only size is specified.
                f.SetBounds(0, 0, wWD, wHT, BoundsSpecified.Width + BoundsSpecified.Height)
                If (f.Width < wWD) Or (f.Height < wHT) Then f.SetBounds(0, 0, wWD, wHT, BoundsSpecified.Size)
                Application.DoEvents()
                rwFlgココから呼び出した = False
            End If

            '必要に応じてフォームの位置を移動
            gggint = ⅩFormMove(gcoフォームをスクリーン内に移動, f)

            ⅩFormSizeChang最小サイズ以上に = True
        Else
            Return False
        End If
    End Function

    '★mbrRECT.bottomで判別　0 はスクリーン全文が 0 の場合 判別で出来ないから
    '■排他的にC S内実行する   別々にC Sで動かすよりその間に wFormTop1.Topなどアウトだと思うよ.
    '■動かしている最中にCtrlのポジを保存しなくてもいいなら C S 必要ない.
    Public Function ⅩGetScreenSizeNET(ByRef wRECT As RECT, ByRef wWidth As Int32, ByRef wHight As Int32 _
                                     , ByRef wLeft As Int32, ByRef wTop As Int32, ByRef wRight As Int32, ByRef wBottom As Int32) As Boolean
        ' Returns False when Ⅹスクリーンサイズ yields an empty rectangle, its failure value; otherwise
        ' fills the RECT through SetRect and copies its edges, width and height to the outputs.
        Dim wScreenRect As Rectangle
        wScreenRect = Ⅹスクリーンサイズ(True)
        If wScreenRect = New Rectangle Then Return False
        gggint = SetRect(wRECT, wScreenRect.Left, wScreenRect.Top, wScreenRect.Right, wScreenRect.Bottom)
        'mbrRECT.bottomで判別　0 はスクリーン全文が 0 の場合 判別で出来ないから
        wWidth = wScreenRect.Width : wHight = wScreenRect.Height
        wLeft = wRECT.lll : wTop = wRECT.ttt : wRight = wRECT.rrr : wBottom = wRECT.bbb
        Return True
    End Function

    ''' <summary>
    ''' Union of every monitor's working area (taskbar excluded) or full bounds, so two 1920 x 1040
    ''' work areas side by side give (0, 0, 3840, 1040); gaps between unequal monitors fall inside
    ''' the union. Also stores the monitor count in gm使用中のディスプレイ台数. Any failure gives an empty
    ''' Rectangle, which ⅩGetScreenSizeNET reads as no screen.
    ''' </summary>
    Public Function Ⅹスクリーンサイズ(ByRef タスクバー除外 As Boolean) As Rectangle

        Try
            Dim ScreenArray() As Screen
            Dim DisplayUB As Integer
            Dim Scr As Integer
            Dim wRtn As Rectangle

            '★Size()
            ScreenArray = Screen.AllScreens
            DisplayUB = ScreenArray.GetUpperBound(0)
            gm使用中のディスプレイ台数 = DisplayUB + 1

            If タスクバー除外 Then
                wRtn = ScreenArray(0).WorkingArea
                For Scr = 0 To DisplayUB
                    wRtn = Rectangle.Union(wRtn, ScreenArray(Scr).WorkingArea)
                Next Scr
            Else
                wRtn = ScreenArray(0).Bounds
                For Scr = 0 To DisplayUB
                    wRtn = Rectangle.Union(wRtn, ScreenArray(Scr).Bounds)
                Next Scr
            End If

            Return wRtn
        Catch
            Return New Rectangle
        End Try
    End Function

    ''' <summary>
    ''' Uses only the first entry of Screen.AllScreens, which the standard size in
    ''' ⅩForms_最大化_標準化_メニュー操作 is based on; an empty Rectangle signals failure.
    ''' </summary>
    Public Function Ⅹファーストディスプレイサイズ(ByRef タスクバー除外 As Boolean) As Rectangle
        Try
            Dim ScreenArray() As Screen
            Dim DisplayUB As Integer

            '★Size()
            ScreenArray = Screen.AllScreens '★Size()
            DisplayUB = ScreenArray.GetUpperBound(0)

            If タスクバー除外 Then
                Return ScreenArray(0).WorkingArea
            Else
                Return ScreenArray(0).Bounds
            End If
        Catch
            Return New Rectangle
        End Try
    End Function
#End Region 'フォームの大きさの変更


#Region "Control.GetRegion().GetHrgn() から rgnを取得してフォーム適用"
    ''' <summary>
    ''' Copies the source region into a new one, shifts the copy by the offsets and sets it as the
    ''' window's region, leaving the source region itself unchanged. Any Win32 step returning 0 ends
    ''' with False.
    ''' </summary>
    Public Function ⅩSetWindowRgnDo(ByVal hwnd As Int64, ByVal RGNコピー元 As Int64, Optional ByVal OffsetX As Int64 = 0, Optional ByVal OffsetY As Int64 = 0) As Boolean
        ' The 1 x 1 region only serves as a destination; RGN_COPY replaces its shape with the
        ' source.
        Dim CopyRGN As Int64 = CreateRectRgn(0, 0, 1, 1)
        If CopyRGN = 0 Then Return False
        'RGNコピー元を コピー先にコピー
        If 0 = CombineRgn(CopyRGN, RGNコピー元, RGNコピー元, RGN_COPY) Then Return False
        'オフセットし移動
        If 0 = OffsetRgn(CopyRGN, OffsetX, OffsetY) Then Return False
        '++Formへ適用
        If 0 = SetWindowRgn(hwnd, 0&, False) Then Return False
        ' The window region is cleared first, then the shifted copy is applied; False as the
        ' redraw argument means no repaint is requested here.
        If 0 = SetWindowRgn(hwnd, CopyRGN, False) Then Return False
        gggint = DeleteObject(CopyRGN)
        Return True
    End Function
#End Region '++Formへ適用

#Region "lib"
    'lib

    Public Function ⅩSetFocusControl(ByRef c As Control) As Boolean
        'フォーカスを設定
        Try
            ' Selects only a visible, enabled control; skipping one still returns True, and only
            ' an exception gives False.
            If c Is Nothing = False Then
                If c.Visible Then
                    If c.Enabled Then
                        c.Select()
                        Return True
                    End If
                End If
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Checks the child's edges against the parent's client area with a margin: a positive margin
    ''' demands a gap, a negative one allows overhang. Example: client width 200, margin 5 and child
    ''' Right 196 fail because 196 &gt; 195.
    ''' </summary>
    Public Function Ⅹ子contは親contの領域内にある(ByVal 親 As Control, ByVal 子 As Control, ByVal 縁正負 As Int32) As Boolean
        '親領域から縁out以上にある場合バーずれ

        If (親 Is Nothing) Or (子 Is Nothing) Then Return False


        Return ((子.Left >= (0 + 縁正負)) And (子.Top >= (0 + 縁正負))) And _
               (子.Right <= (親.ClientRectangle.Width - 縁正負)) And _
               (子.Bottom <= (親.ClientRectangle.Height - 縁正負))
    End Function

    ''' <summary>
    ''' Midpoint of the horizontal edges, with addwd added before integer halving, so it shifts the
    ''' result by half of addwd; e.g. Left 10, Right 31, addwd 0 give 41 \ 2 = 20. Any exception
    ''' gives 0.
    ''' </summary>
    Public Function aaggControlCenterX(ByRef c As Control, Optional ByRef addwd As Integer = Nothing) As Integer
        Try
            Return (c.Left + c.Right + addwd) \ 2
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Same as the X version on Top and Bottom; addht shifts the result by half its value.
    ''' </summary>
    Public Function aaggControlCenterY(ByRef c As Control, Optional ByRef addht As Integer = Nothing) As Integer
        Try
            Return (c.Top + c.Bottom + addht) \ 2
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

#End Region 'lib

End Module
