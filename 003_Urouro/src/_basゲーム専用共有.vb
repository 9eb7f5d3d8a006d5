''' <summary>
''' What the three games share at run time: the event hub, the settings file, the running state
''' and the start-up steps of a main window.
''' </summary>
Module 五basゲーム専用共有

    Public gAppEventMaker As 五clsEventMaker
    Public gggAppIniFile As 五clsAppIniFile
    Public gmComFileBmp As 五clsPctFileOpenWithBuff
    Public gmスイスイ共用クラス As 五clsスイスイ

    Public ghDC1 As Integer
    Public ghDC2 As Integer

    Public gmFlag_On_OLEDropFile As Boolean
    Public gmゲーム実行中_in_MouseEvent As Boolean
    Public gmゲーム実行中_in_MouseUp_処理中 As Boolean
    Public gm使用中のディスプレイ台数 As Integer = 1
    Public gmスイスイ再スタート原因 As Integer
    Public gmスイスイ再スタート_for_かなカナ As Boolean
    Public gmスイスイ画像を再設定すべし As Boolean
    Public gmDlgゲームカード型を設定_は_ゲーム開始時には表示されている As Boolean
    Public gmFlagアイコン設定Dlg_Load_Is_TMP As Boolean
    Public gmゲーム結果パネル表示が消去された As Boolean
    Public gmカードループ停止原因 As Integer
    Public gmカードショー複数モード As Boolean
    Public gm表示中_Dlgカードショー複数モード選択 As Boolean

    Public ppスイスイ実行中 As Boolean
    Public ppユラユラ実行中 As Boolean
    Public ppスイスイandユラユラ実行中 As Boolean
    Public ppカードショー実行中 As Boolean
    Public ppカードショーテスト実行中 As Boolean

    Private m終了する As Boolean
    Private mゲーム実行中 As Boolean
    Private mゲームクリア状態 As Boolean
    Private mゲーム結果パネル As Panel

    ''' <summary>Set when the program ends: every handler then does nothing.</summary>
    Public Property gmアプリ終了する() As Boolean
        Get
            Return m終了する
        End Get
        Set(value As Boolean)
            m終了する = value
        End Set
    End Property
    Public Property ppゲーム実行中() As Boolean
        Get
            Return mゲーム実行中
        End Get
        Set(value As Boolean)
            mゲーム実行中 = value
            If value Then mゲームクリア状態 = False
        End Set
    End Property
    ''' <summary>The window shows no game (cleared); a new game ends it.</summary>
    Public Property ppゲームクリア状態() As Boolean
        Get
            Return mゲームクリア状態
        End Get
        Set(value As Boolean)
            mゲームクリア状態 = value
        End Set
    End Property
    Public ReadOnly Property ppスイスイフラフラ_いずれかあるいは両方_を実行中() As Boolean
        Get
            Return ppスイスイ実行中 Or ppユラユラ実行中 Or ppスイスイandユラユラ実行中
        End Get
    End Property
    Public ReadOnly Property ppスイスイフラフラ_いずれも停止している() As Boolean
        Get
            Return Not ppスイスイフラフラ_いずれかあるいは両方_を実行中
        End Get
    End Property
    Public ReadOnly Property ppカードショー_or_カードショーテスト_を実行中() As Boolean
        Get
            Return ppカードショー実行中 Or ppカードショーテスト実行中
        End Get
    End Property

    ''' <summary>The default hit and miss sounds, shipped beside the program.</summary>
    Public ReadOnly Property gmサウンドあたり() As String
        Get
            Return GMCOMアプリフォルダ("\") & "あたり.wav"
        End Get
    End Property
    Public ReadOnly Property gmサウンドハズレ() As String
        Get
            Return GMCOMアプリフォルダ("\") & "ハズレ.wav"
        End Get
    End Property

    Public Enum gmフォーム名
        frm5A5A_23_背景画像にシェーディング = 5540
        frm5A5A_63 = 5584
    End Enum

    Public Enum gmEnumゲームDialog
        gmDlgフォーム名not_init_0 = 0
        gmDlgクリアならず_5543 = 5543
        gmDlgクリアならず_5545 = 5545
        gmDlgバトルならず_5560 = 5560
        gmDlg棚札を設置しますか_5586 = 5586
    End Enum

    ''' <summary>The program's folder; with a separator ("\" or "/") it ends in the system's one.</summary>
    Public Function GMCOMアプリフォルダ(ByVal rセパレータ As String) As String
        Dim f As String = IO.Path.GetDirectoryName(GetType(五basゲーム専用共有).Assembly.Location)
        If rセパレータ <> "" Then f &= IO.Path.DirectorySeparatorChar
        Return f
    End Function

    Public Function GMCOMアプリタイトル(ByVal r付加文字 As String) As String
        Return AppBas.appアプリタイトル & r付加文字
    End Function

    ''' <summary>
    ''' The first steps of a main window's Load: the event hub and the program's own DCs, the
    ''' picture loader, the title, the minimum size and the picture box under the menu.
    ''' </summary>
    Public Function GMCOMアプリMainForm初期化_Pack(ByRef wイベント As 五clsEventMaker, ByVal frm As Form, ByRef wLoading As Boolean,
            ByVal r最小サイズ As Integer, ByRef wMenuHight As Integer, ByVal menu As MenuStrip,
            ByVal c1 As Control, ByVal c2 As Control, ByVal c3 As Control, ByVal pct As PictureBox) As Boolean
        Try
            wLoading = True
            gmアプリ終了する = False
            If gAppEventMaker Is Nothing Then gAppEventMaker = New 五clsEventMaker
            wイベント = gAppEventMaker
            If gmComFileBmp Is Nothing Then
                gmComFileBmp = New 五clsPctFileOpenWithBuff
                ' Room for two full picture lists (192 pictures each): the game's and スイスイ's.
                gggbol = gmComFileBmp.aaStartSet(384)
            End If
            If Not 五basCOMgame.ⅩⅩⅩAppOwnHDC_make_del_in_AppMain_Form_Load_FormClose_もしエラーなら_End_する(1) Then Return False
            frm.Text = GMCOMアプリタイトル("")
            wMenuHight = If(menu Is Nothing, 0, menu.Height)
            frm.MinimumSize = frm.Size - frm.ClientSize + New Size(r最小サイズ, r最小サイズ \ 2 + wMenuHight)
            If pct IsNot Nothing Then pct.SetBounds(0, wMenuHight, frm.ClientSize.Width, frm.ClientSize.Height - wMenuHight)
            Return True
        Catch ex As Exception
            MsgBox("GMCOMアプリMainForm初期化_Pack()" & gggCR2 & ex.ToString)
            Return False
        End Try
    End Function

    ''' <summary>The last steps of a main window's Load: the result panel is kept for GMCOM_ゲーム結果パネル表示_切替.</summary>
    Public Function GMCOMアプリMainForm初期化_Pack_2222(ByVal menu As MenuStrip, ByVal mn最大化 As ToolStripMenuItem, ByVal pnlゲーム結果 As Panel) As Boolean
        mゲーム結果パネル = pnlゲーム結果
        If pnlゲーム結果 IsNot Nothing Then pnlゲーム結果.Visible = False
        Return True
    End Function

    ''' <summary>
    ''' Opens the settings file and drives the main window's properties through it: defaults
    ''' (17300), the window's place and saved lines, then the values read back (17330).
    ''' </summary>
    Public Function GMCOMアプリMainForm_AppIniFile操作(ByVal frm As frmMain, ByRef wIniReading As Boolean) As Boolean
        Try
            wIniReading = True
            gggAppIniFile = New 五clsAppIniFile(GMCOMアプリフォルダ("\") & GMCOMアプリタイトル(".ini"))
            Dim ini() As String = {""}
            gggbol = frm.aaプロパティ初期化_INI読出し書込み(17300, ini)
            ini = New String() {""}
            gggbol = frm.aaAppIniFileOp(0, ini)
            gggbol = frm.aaプロパティ初期化_INI読出し書込み(17330, ini)
            Return True
        Catch ex As Exception
            MsgBox("GMCOMアプリMainForm_AppIniFile操作()" & gggCR2 & ex.ToString)
            Return False
        Finally
            wIniReading = False
        End Try
    End Function

    ''' <summary>1 when the modeless dialog must be made; 2 when it stands and is brought to the front.</summary>
    Public Function GMCOM_ダイアログモードレス表示チェック(ByVal dlg As Form) As Integer
        If dlg Is Nothing OrElse dlg.IsDisposed Then Return 1
        If Not dlg.Visible Then dlg.Show()
        If dlg.WindowState = FormWindowState.Minimized Then dlg.WindowState = FormWindowState.Normal
        dlg.Activate()
        Return 2
    End Function

    ''' <summary>A dialog closes when another window's change finds the program ending.</summary>
    Public Function GMCOM_Dlgs他のウインドウの表示_非表示イベントで_rMe_ウインドウを消去しなさい(ByVal rMe_gmDlgID As Integer, ByVal r表示変更ウインドウID As Integer, ByVal r表示True消去False As Boolean) As Boolean
        Return gmアプリ終了する And rMe_gmDlgID <> r表示変更ウインドウID
    End Function

    ''' <summary>op 1 shows the result panel in the middle of the window, any other op hides it.</summary>
    Public Function GMCOM_ゲーム結果パネル表示_切替(ByVal op As Integer) As Boolean
        If mゲーム結果パネル Is Nothing Then Return False
        With mゲーム結果パネル
            If op = 1 Then
                Dim f As Control = .Parent
                If f IsNot Nothing Then .SetBounds((f.ClientSize.Width - .Width) \ 2, (f.ClientSize.Height - .Height) \ 2, 0, 0, BoundsSpecified.Location)
                .Visible = True
                .BringToFront()
            Else
                .Visible = False
            End If
        End With
        Return True
    End Function

    ''' <summary>
    ''' The zoom steps of a card flying off: op 1 fills 1..rMax, growing to rサイズ変化 with a swell
    ''' of r揺れ; op 3 gives the drawn size at step rIdx; op 2 clears.
    ''' </summary>
    Public Function GMCOMⅩユラユラデーター処理(ByVal op As Integer, ByRef wズーム() As Single, ByVal rMax As Integer, ByVal rIdx As Integer,
            ByVal r幅 As Integer, ByVal r高 As Integer, ByRef w描画幅 As Integer, ByRef w描画高 As Integer,
            ByVal r全画幅 As Integer, ByVal r全画高 As Integer, ByVal r揺れ As Single, ByVal rサイズ変化 As Single) As Boolean
        Select Case op
            Case 1
                If rMax < 1 Then Return False
                ReDim wズーム(rMax)
                For i As Integer = 1 To rMax
                    Dim t As Double = If(rMax = 1, 1, (i - 1) / (rMax - 1))
                    wズーム(i) = CSng((1 + (rサイズ変化 - 1) * t) * (1 + r揺れ * Math.Sin(Math.PI * t)))
                Next
            Case 2
                ReDim wズーム(0)
            Case 3
                If wズーム Is Nothing OrElse rIdx < 1 OrElse rIdx > UBound(wズーム) Then Return False
                w描画幅 = Math.Max(1, CInt(r幅 * wズーム(rIdx)))
                w描画高 = Math.Max(1, CInt(r高 * wズーム(rIdx)))
            Case Else
                Return False
        End Select
        Return True
    End Function

    ''' <summary>
    ''' Like GMCOMⅩユラユラデーター処理, but op 1 makes the zoom swing r周期 times along the path
    ''' between 0.5 and 1.5, by rサイズ変化 plus up to r揺れ of chance, from a random start.
    ''' </summary>
    Public Function GMCOMⅩユラユラデーター処理_05_to_15(ByVal op As Integer, ByRef wズーム() As Single, ByVal rMax As Integer, ByVal rIdx As Integer,
            ByVal r幅 As Integer, ByVal r高 As Integer, ByRef w描画幅 As Integer, ByRef w描画高 As Integer,
            ByVal r全画幅 As Integer, ByVal r全画高 As Integer, ByVal r揺れ As Single, ByVal rサイズ変化 As Single, ByVal r周期 As Integer) As Boolean
        If op <> 1 Then Return GMCOMⅩユラユラデーター処理(op, wズーム, rMax, rIdx, r幅, r高, w描画幅, w描画高, r全画幅, r全画高, r揺れ, rサイズ変化)
        If rMax < 1 Then Return False
        ReDim wズーム(rMax)
        Dim a As Double = rサイズ変化 + r揺れ * Rnd(), ph As Double = 2 * Math.PI * Rnd()
        For i As Integer = 1 To rMax
            wズーム(i) = CSng(Math.Max(0.5, Math.Min(1.5, 1 + a * Math.Sin(ph + 2 * Math.PI * r周期 * i / rMax))))
        Next
        Return True
    End Function

    ''' <summary>All cards zoom together: at step rCount the size swings by r振れ (0.5 to 1.5 times) once every r周期 steps.</summary>
    Public Function GMCOMⅩユラユラデーター処理_05_to_15_シンクロ(ByVal rCount As Integer, ByVal r幅 As Integer, ByVal r高 As Integer,
            ByRef w描画幅 As Integer, ByRef w描画高 As Integer, ByVal r周期 As Integer, ByVal r振れ As Single) As Boolean
        Dim z As Double = Math.Max(0.5, Math.Min(1.5, 1 + r振れ * Math.Sin(2 * Math.PI * rCount / Math.Max(1, r周期))))
        w描画幅 = Math.Max(1, CInt(r幅 * z))
        w描画高 = Math.Max(1, CInt(r高 * z))
        Return True
    End Function

    ''' <summary>The count and time menu shows only while neither スイスイ/ユラユラ nor a card show runs.</summary>
    Public Function GMCOM_ゲームデーターメニュー_VisibleSet(ByVal mn As ToolStripMenuItem) As Boolean
        mn.Visible = ppスイスイフラフラ_いずれも停止している And Not ppカードショー_or_カードショーテスト_を実行中
        Return mn.Visible
    End Function

    ''' <summary>
    ''' The settings pass over a list of p…_RW properties: 17300 sets each to its default, 17330
    ''' reads each from its "name=value" line (the name as its own 17340 line writes it), 17340
    ''' appends one line per property after CurIDX. False when the lines ran out.
    ''' </summary>
    Public Function GMCOMプロパティ一覧_INI読出し書込み(ByVal プロパコマンド As Integer, ByRef ini配列() As String, ByRef CurIDX As Integer, ByVal props() As Func(Of Integer, String, String)) As Boolean
        Select Case プロパコマンド
            Case 17300
                For Each p In props : p(17300, "") : Next
            Case 17330
                Dim names() As String = Array.ConvertAll(props, Function(p) Left(p(17340, ""), InStr(p(17340, ""), "=")))
                For i As Integer = 1 To UBound(ini配列)
                    For k As Integer = 0 To UBound(props)
                        If InStr(ini配列(i), names(k)) = 1 Then props(k)(17330, ini配列(i)) : Exit For
                    Next
                Next
            Case 17340
                For Each p In props
                    CurIDX += 1
                    If CurIDX > UBound(ini配列) Then Return False
                    ini配列(CurIDX) = p(17340, "")
                Next
        End Select
        Return True
    End Function

    ''' <summary>
    ''' Thins an outline: drops repeated points and the inner points of straight horizontal and
    ''' vertical runs; unless rClose, also a last point equal to the first. Returns the last index.
    ''' </summary>
    Public Function GMCOMⅩ画像の外枠の_POINT_配列を作成_縦線横線データーダブり削除(ByRef pts() As 五basCOMgame.POINTAPI, ByVal rClose As Boolean) As Integer
        If pts Is Nothing OrElse pts.Length < 3 Then Return If(pts Is Nothing, -1, UBound(pts))
        Dim w As New List(Of 五basCOMgame.POINTAPI)
        For Each p As 五basCOMgame.POINTAPI In pts
            If w.Count > 0 AndAlso w(w.Count - 1).X = p.X AndAlso w(w.Count - 1).Y = p.Y Then Continue For
            If w.Count > 1 Then
                Dim a As 五basCOMgame.POINTAPI = w(w.Count - 2), b As 五basCOMgame.POINTAPI = w(w.Count - 1)
                If (a.X = b.X AndAlso b.X = p.X) OrElse (a.Y = b.Y AndAlso b.Y = p.Y) Then w.RemoveAt(w.Count - 1)
            End If
            w.Add(p)
        Next
        If Not rClose AndAlso w.Count > 3 AndAlso w(0).X = w(w.Count - 1).X AndAlso w(0).Y = w(w.Count - 1).Y Then w.RemoveAt(w.Count - 1)
        pts = w.ToArray()
        Return UBound(pts)
    End Function

End Module
