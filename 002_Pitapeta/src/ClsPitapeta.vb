' Manages the game's background image and the picture boxes on frmMain that show it, and picks a
' card pair for other code to use. aa初期設定オブジェ設定 must run first: it creates the working bitmaps,
' hooks the shared event maker and creates the file dialog, so the other methods find their
' objects in place. Loading a file fills mImg現在のゲーム用 and its brightness-adjusted copy
' mImg現在のゲーム用Gray. The drawing methods then crop these to the current client area. Static locals
' remember the last file and size so repeated calls can skip the rebuild, and DoeventCall keeps
' Application.DoEvents from re-entering them.
Option Explicit On
Option Strict On

Partial Public Class ClsPitapeta

    Private ooピタペタカード As New ClsPitapetaCard

    Public WithEvents DlgFileゲーム用 As 四frmDlgPctFilesList
    Public WithEvents 標準オプション設定Dlg As 四frmDlgOptionSTD
    Public WithEvents 標準サウンド設定Dlg As 四frmDlgSound
    Public WithEvents ゲームカードサイズDlg As frmDlgGameCardSize

    Private mImg現在のゲーム用 As Image = Nothing
    Private mImg現在のゲーム用Gray As Image = Nothing
    Private mImg現在サイズGray As Image = Nothing

    Private WithEvents イベントgAppEventMaker As 五clsEventMaker

    ''' <summary>
    ''' Shape IDs 0 to 19 are built-in shapes and 20 to 29 are user shapes, matching the ranges in
    ''' the public constants below and the 0 to 29 bounds of the shape arrays.
    ''' </summary>
    Private Const c長方形 As Integer = 0
    Private Const c正方形 As Integer = 1
    Private Const c楕円形 As Integer = 2
    Private Const c円形 As Integer = 3
    Private Const c六角形 As Integer = 4
    Private Const cひし形 As Integer = 5
    Private Const c三角形 As Integer = 6
    Private Const c十字形 As Integer = 7
    Private Const cだるま形 As Integer = 8
    Private Const cダイヤ形 As Integer = 9
    Private Const c星形 As Integer = 10
    Private Const cアレイ形 As Integer = 11
    Private Const cハート形 As Integer = 12
    Private Const c四つ葉形 As Integer = 13
    Private Const cおわん形 As Integer = 14
    Private Const cアトム形 As Integer = 15
    Private Const cさかな形 As Integer = 16
    Private Const c蝶形 As Integer = 17
    Private Const cシャトル形 As Integer = 18
    Private Const cUFO_形 As Integer = 19
    Private Const cUser0形 As Integer = 20
    Private Const cUser1形 As Integer = 21
    Private Const cUser2形 As Integer = 22
    Private Const cUser3形 As Integer = 23
    Private Const cUser4形 As Integer = 24
    Private Const cUser5形 As Integer = 25
    Private Const cUser6形 As Integer = 26
    Private Const cUser7形 As Integer = 27
    Private Const cUser8形 As Integer = 28
    Private Const cUser9形 As Integer = 29

    Public Const cカード型ALLmin As Integer = 0
    Public Const cカード型APPmax As Integer = 19
    Public Const cカード型USERmin As Integer = 20
    Public Const cカード型Allmax As Integer = 29

    Private Const 星 As String = "★"
    Private m使用カード群 As String

    Private m使用カード群BKUP As String
    Private Const cUserCardスケール基数WD As Integer = 1000
    Private Const cUserCardスケール基数HT As Integer = 1000
    Private mユーザー作成データー As typeカード型
    Private mカード型データー基本設定(29) As typeカード型
    Private mカード型データーユーザー(29) As typeカード型
    ''' <summary>
    ''' Holds card pairs: the partner of card i sits at i plus the current card count, so this array
    ''' needs room for about twice the count that m描画検査配列 can index.
    ''' </summary>
    Private mカード配列(400) As typeカードーデーター

    Private m描画検査配列(200) As Integer

    ''' <summary>
    ''' Set only while Application.DoEvents runs inside a rebuild, so drawing calls fired by those
    ''' queued messages return False instead of nesting.
    ''' </summary>
    Private DoeventCall As Boolean = False


    ''' <summary>
    ''' These accessors expose the shape-ID range constants to callers that use them as functions.
    ''' </summary>
    Public Function ppcカード型ALLmin() As Integer
        Return cカード型ALLmin
    End Function

    Public Function ppcカード型APPmax() As Integer
        Return cカード型APPmax
    End Function

    Public Function ppcカード型USERmin() As Integer
        Return cカード型USERmin
    End Function

    Public Function ppcカード型Allmax() As Integer
        Return cカード型Allmax
    End Function


    ''' <summary>
    ''' Scans m描画検査配列 from the last drawn card down to index 1 and takes the first card not yet
    ''' marked 当り削除ずみ. Index 0 means none was found. With 10 cards and card 7 picked, the partner is
    ''' card 17. It returns True only when both indices and all four coordinates are nonzero, so a
    ''' coordinate of 0 also counts as failure.
    ''' </summary>
    Friend Function カードを任意に選択し_そのカードの行き先の_リージョン内の_x1y1_x2y2_を提供します(ByRef wIDX1 As Integer, ByRef wx1 As Integer, ByRef wy1 As Integer,
                                ByRef wIDX2 As Integer, ByRef wx2 As Integer, ByRef wy2 As Integer) As Boolean
        wx1 = 0
        wy1 = 0
        wx2 = 0
        wy2 = 0
        Try
            Dim w選択IDX As Integer = 0
            For i As Integer = p現在のカード枚数 To 1 Step -1
                Dim w示したい項の配列番号 As Integer = m描画検査配列(i)
                If Not mカード配列(w示したい項の配列番号).当り削除ずみ Then
                    w選択IDX = w示したい項の配列番号
                    Exit For
                End If
            Next
            If w選択IDX = 0 Then Return False

            wIDX1 = w選択IDX
            If Not Ⅹリージョン内の_x_y_を返す(mカード配列(w選択IDX).リージョン, wx1, wy1) Then Return False

            wIDX2 = w選択IDX + p現在のカード枚数
            If Not Ⅹリージョン内の_x_y_を返す(mカード配列(wIDX2).リージョン, wx2, wy2) Then Return False

            Return wIDX1 <> 0 And wx1 <> 0 And wy1 <> 0 And wIDX2 <> 0 And wx2 <> 0 And wy2 <> 0
        Catch ex As Exception
            MsgBox(ex.ToString())
            Return False
        End Try
    End Function


    Friend Function aa初期設定オブジェ設定() As Boolean
        ' These fixed-size bitmaps only make sure each image exists before the first draw; the
        ' drawing methods later recreate the frmMain ones at client size.
        mImg現在のゲーム用 = New Bitmap(2000, 1200)
        mImg現在のゲーム用Gray = New Bitmap(2000, 1200)
        mImg現在サイズGray = New Bitmap(2000, 1200)
        frmMain.pctBmp.Image = New Bitmap(2000, 1200)
        frmMain.pctメイン.Image = New Bitmap(2000, 1200)
        frmMain.pctCard.Image = New Bitmap(1000, 500)
        frmMain.pctCardHit.Image = New Bitmap(1000, 500)

        イベントgAppEventMaker = gAppEventMaker

        DlgFileゲーム用 = New 四frmDlgPctFilesList

        ' The numeric arguments are passed through unexplained; the Boolean results here are
        ' parked in gggbol and not checked.
        gggbol = DlgFileゲーム用.aa初期設定オブジェ設定("ゲーム用ファイルを設定", 5540, 11206655, False)
        gggbol = frmMain.ゲームデーター表示(3, 0, 0)


        Return True
    End Function


    Friend Function aaDlgFileゲーム用_aaウインドウ初期化作成_After_Ini_Read() As String

        ' Returns an empty string if aa初期設定オブジェ設定 has not created the dialog yet.
        If DlgFileゲーム用 Is Nothing Then Return ""
        gggstr = DlgFileゲーム用.aaウインドウ初期化作成

        Return zzゲーム描画用ファイル新規設定(frmMain, DlgFileゲーム用.p画像ファイル現在使用)
    End Function

    Friend Function aaDlgFileゲーム用_aaウインドウ_Close() As Boolean

        If DlgFileゲーム用 Is Nothing Then Return False
        DlgFileゲーム用.Close()
        Return True
    End Function

    Friend Function aafrmMain_Paint() As Boolean

        ' Painting is skipped while ppスイスイフラフラ_いずれかあるいは両方_を実行中 is set, and also before the main
        ' image exists.
        If ppスイスイフラフラ_いずれかあるいは両方_を実行中 Then Return False

        If frmMain.pctメイン.Image Is Nothing Then Return False

        Return zzカード描画(0, 0, 0)

    End Function


    Private Function zzゲーム描画用ファイル新規設定(ByRef fom As frmMain, ByVal ファイル As String) As String

        Dim Img画像取込 As Image = Nothing
        ' zzファイル receives the file the dialog actually opened, and that name, not ファイル, goes to
        ' the list selection at the end.
        Dim zzファイル As String = DlgFileゲーム用.aa画像ファイルオープン_into_ImageBox_IfError_SetNextFile_自動的に(ファイル, Img画像取込, 0.0F, 0)

        ' Both fields are filled from the same loaded image before it is disposed; the gray one is
        ' then rebuilt from the colour one.
        gggbol = ⅩImage_Copy_or_Clone(mImg現在のゲーム用, Img画像取込)
        gggbol = ⅩImage_Copy_or_Clone(mImg現在のゲーム用Gray, Img画像取込)
        Img画像取込.Dispose()

        gggbol = zz描画用グレー_pctCurFileGray_Make(mImg現在のゲーム用, mImg現在のゲーム用Gray)

        pゲーム用ファイルの切り替え_カレントカウント = 0

        Return DlgFileゲーム用.aa画像ファイル新規設定後のリスト選択表示処理(zzファイル)

    End Function


    ''' <summary>
    ''' ByRef lets the caller's field receive the new clone. If the source is Nothing it returns
    ''' False and leaves the old gray image in place.
    ''' </summary>
    Private Function zz描画用グレー_pctCurFileGray_Make(ByRef Img元画 As Image, ByRef Imgグレイ As Image) As Boolean

        If Img元画 Is Nothing Then Return False

        If Imgグレイ IsNot Nothing Then Imgグレイ.Dispose()
        Imgグレイ = CType(Img元画.Clone, Image)

        ' The clone is brightened or darkened in place, using the effective value derived from the
        ' current brightness setting.
        Return ⅩBmpPctBox明るく暗くする_BitsByteAry(CType(Imgグレイ, Bitmap), pゲーム用ファイルの明るさ実効値(pゲーム用ファイルの明るさ))

    End Function

    ''' <summary>
    ''' Rebuilds the boxes only when the file or the clamped client size differs from the values
    ''' kept in the static locals; otherwise it returns True without drawing.
    ''' </summary>
    Friend Function aa描画用_pctBoxs_セットImage(ByRef f As frmMain, ByVal rNewファイル As String, ByVal pctグレイ使用 As Boolean) As Boolean
        Static si前回のゲーム用ファイル名 As String = ""

        Static is前回のpctメインの幅 As Integer
        Static is前回のpctメインの高さ As Integer

        If DoeventCall Then Return False
        With f

            If mImg現在のゲーム用 Is Nothing Then Return False

            With frmMain.pctCardHit
                If .Visible Then .Visible = False
            End With

            Dim oy As Integer = .mMenuHight
            ' Both sizes are clamped to at least 100, and the menu height is left out. For
            ' example, a client of 80 by 500 with a 30-pixel menu gives 100 by 470.
            Dim ow As Integer = Math.Max(100, .ClientSize.Width)
            Dim oh As Integer = Math.Max(100, .ClientSize.Height - .mMenuHight)
            ' An empty file name means the dialog's current file.
            Dim orNewCurマスターファイル名 As String = CStr(IIf(rNewファイル = "", DlgFileゲーム用.p画像ファイル現在使用, rNewファイル))

            If si前回のゲーム用ファイル名 <> orNewCurマスターファイル名 Or is前回のpctメインの幅 <> ow _
                    Or is前回のpctメインの高さ <> oh Then

                .pctメイン.SetBounds(0, oy, ow, oh)

                .pctBmp.SetBounds(0, oy, ow, oh)

                If Not ⅩImage_新規作成_再作成(.pctメイン.Image, ow, oh) Then Return False

                If Not ⅩImage_新規作成_再作成(.pctBmp.Image, ow, oh) Then Return False

                If Not ⅩImage_新規作成_再作成(mImg現在サイズGray, ow, oh) Then Return False

                Dim watx, waty, wsrcx, wsrcy As Integer

                watx = mImg現在のゲーム用.Width
                waty = mImg現在のゲーム用.Height

                ' watx and waty go in as the source size and come back, with wsrcx and wsrcy, as
                ' the crop region.
                gggbol = Ⅹサイズ計算_受けに合わせて_送りをトリミング(ow, oh, watx, waty, wsrcx, wsrcy, watx, waty)

                ' pctメイン shows either version, while pctBmp always gets colour and mImg現在サイズGray
                ' always gets gray, so the size-only method can reuse them.
                If pctグレイ使用 Then
                    gggbol = Ⅹ受けImage全域に_送Imageの選択領域を_Copy(.pctメイン.Image, mImg現在のゲーム用Gray, wsrcx, wsrcy, watx, waty)

                Else

                    gggbol = Ⅹ受けImage全域に_送Imageの選択領域を_Copy(.pctメイン.Image, mImg現在のゲーム用, wsrcx, wsrcy, watx, waty)
                End If

                gggbol = Ⅹ受けImage全域に_送Imageの選択領域を_Copy(.pctBmp.Image, mImg現在のゲーム用, wsrcx, wsrcy, watx, waty)
                gggbol = Ⅹ受けImage全域に_送Imageの選択領域を_Copy(mImg現在サイズGray, mImg現在のゲーム用Gray, wsrcx, wsrcy, watx, waty)

                is前回のpctメインの幅 = ow
                is前回のpctメインの高さ = oh

                ' An empty name is not stored, so a later call with a real name still counts as a
                ' change.
                If orNewCurマスターファイル名 <> "" Then si前回のゲーム用ファイル名 = orNewCurマスターファイル名
                DoeventCall = True
                Application.DoEvents()
                DoeventCall = False
            End If
        End With

        Return True

    End Function

    ''' <summary>
    ''' Keeps its own static size, separate from the full method. Because it starts at 0 and sizes
    ''' are at least 100, the first call always takes the full rebuild.
    ''' </summary>
    Friend Function aa描画用_pctBoxs_セットImage_サイズが変わっていなければ_pctメインだけ(ByRef f As frmMain, ByVal rNewファイル As String, ByVal pctグレイ使用 As Boolean) As Boolean
        Static si前回のpctメインの幅 As Integer
        Static is前回のpctメインの高さ As Integer

        If DoeventCall Then Return False
        With f

            If mImg現在のゲーム用 Is Nothing Then Return False

            With frmMain.pctCardHit
                If .Visible Then .Visible = False
            End With

            Dim ow As Integer = Math.Max(100, .ClientSize.Width)
            Dim oh As Integer = Math.Max(100, .ClientSize.Height - .mMenuHight)

            ' When the size is unchanged, pctメイン is refilled from the already-cropped gray image
            ' or from pctBmp, without going back to the source image.
            If si前回のpctメインの幅 = ow And is前回のpctメインの高さ = oh Then
                Dim wImg As Image
                If pctグレイ使用 Then
                    wImg = mImg現在サイズGray
                Else

                    wImg = .pctBmp.Image
                End If
                Dim watx, waty, wsrcx, wsrcy, wDestWidth, wDestHeight As Integer

                watx = wImg.Width
                waty = wImg.Height


                gggbol = Ⅹサイズ計算_受けに合わせて_送りをトリミング(ow, oh, watx, waty, wsrcx, wsrcy, wDestWidth, wDestHeight)
                gggbol = Ⅹ受けImage全域に_送Imageの選択領域を_Copy(.pctメイン.Image, wImg, wsrcx, wsrcy, wDestWidth, wDestHeight)
            Else
                si前回のpctメインの幅 = ow
                is前回のpctメインの高さ = oh
                Return aa描画用_pctBoxs_セットImage(f, rNewファイル, pctグレイ使用)

            End If

            si前回のpctメインの幅 = ow
            is前回のpctメインの高さ = oh

        End With
        Return True
    End Function

    Friend Function aa背景の明るさを変更する(ByRef lst背景の明るさ As System.Windows.Forms.ListBox) As Boolean

        pゲーム用ファイルの明るさListBoxから読出し(lst背景の明るさ)

        ' AndAlso skips the redraw when the gray image could not be rebuilt.
        Return zz描画用グレー_pctCurFileGray_Make(mImg現在のゲーム用, mImg現在のゲーム用Gray) AndAlso
            aa描画用_pctBoxs_セットImage(frmMain, "", True)
    End Function


    ''' <summary>
    ''' Unlike the other dialog wrappers, this one has no Nothing check, so the dialog must already
    ''' exist.
    ''' </summary>
    Friend Function aaファイル画像ゲーム用DlgShow(ByVal rOwner As System.Windows.Forms.Form) As Boolean

        Return DlgFileゲーム用.aaファイル画像DlgShow(rOwner)
    End Function

End Class
