' Holds the state for moving and zooming cards: the card-shape indices, a movement array of 401
' entries with its draw order, resize ratios, and GDI handles for a memory DC, a bitmap and two
' fonts. aa初期設定オブジェ設定 runs first and runs once. It creates the picture-box bitmaps, the handles,
' the dialogs and the random-mode object, then loads card data. aaフォントGDI作成と破棄 owns the two font
' handles and can rebuild them from the main form's current font settings.
' aaDlgFileゲーム用_aaウインドウ初期化作成_After_Ini_Read depends on the dialog created during initialisation
' and returns an empty string if it is called before that.
Option Explicit On


Imports System.Drawing.Drawing2D

Imports System.Xml.XPath

Partial Public Class 五clsUrouroPoipoiZoom

    '********************************
    '現在の実行モード
    '0 ;ウロウロ     ,1 ; ポイポイ    ,2 ; ウロウロ ＆ ポイポイ
    '3 ;ウロウロポイポイ
    '********************************
    Private mUser_Uro1_Poi2 As Integer 'frmMain 表示画面とウロウロ処理ボタン処理を管理

    ''' <summary>
    ''' Assigned from the shared gAppEventMaker in aa初期設定オブジェ設定, so its events arrive only after
    ''' that call.
    ''' </summary>
    Private WithEvents イベントgAppEventMaker As 五clsEventMaker    'イベントクラス

    '移動機構
    Private WithEvents ooユラユラ As 五clsユラユラ


    'サイズ関連
    'マウス操作でユラユラするための分フォームのサイズ変更に連動するように変数に保存する
    Private mMvZm受け左 As Integer
    Private mMvZm受け上 As Integer
    Private mMvZm受け幅 As Integer
    Private mMvZm受け高 As Integer

    Private mMvZm送り左 As Integer
    Private mMvZm送り上 As Integer
    Private mMvZm送り幅 As Integer
    Private mMvZm送り高 As Integer

    '初めてのループか?（ループの開始直前にFrmのキーが押されたときにFalseになる）
    Private mループの最初の呼び出し As Boolean

    '＊＊＊＊＊＊＊＊＊＊＊
    '＊＊フォームVer12＊＊＊＊＊
    '＊＊＊＊＊＊＊＊＊＊＊
    Public WithEvents 標準サウンド設定Dlg As 四frmDlgSound
    Public WithEvents ウロウロオプション設定Dlg As frmDlgOptionUrouro
    Public WithEvents 背景画像ユラユラ設定Dlg As frmDlg背景画像ユラユラ

    Private m受け元幅 As Single
    Private m受け元左 As Single
    Private m受け元上 As Single
    Private m受け元高 As Single

    '画像の移動されている時 true
    Private mゲーム実行中_画像使用モード切替 As Boolean

    Private flgaa_inゲーム_画像使用モード切替 As Boolean 'aa_inで使用


    Public m画像の移動とズーム As Boolean

    ''' <summary>
    ''' Both images start as clones of the 2000x1200 main picture-box bitmap, so drawing on them
    ''' does not change the displayed image.
    ''' </summary>
    Private mImgウロウロ現在のサイズ As Image = Nothing
    Private mImgウロウロ原画のサイズ As Image = Nothing

    '＝＝＝カード型読み書き処理 ============
    Private Const cAddChkStr四角 As String = "■■■"
    Private Const cAddChkStr星星 As String = "★★★"
    Private Const cAddChkStr米米 As String = "※※※"

    Private Const cユーザー As String = "ユーザー"

    Private Const cUserCardスケール基数WD As Short = 1000
    Private Const cUserCardスケール基数HT As Short = 1000

    ''' <summary>
    ''' The upper bound of 16 gives one slot for each card-shape index from cカード型ALLmin (0) through
    ''' cカード型Allmax (16).
    ''' </summary>
    Private mカード型データー基本設定(16) As typeカード型

    Private Const 星 As String = "★"

    '********************************
    '★ ユーザーcd  設定データー
    '********************************
    Private m使用カード群 As String
    Private m使用カード群BKUP As String

    '*************************
    ' カード型
    '*************************

    ' 標準カード型
    Public Const cカード型ALLmin As Integer = 0

    ''' <summary>
    ''' Built-in shapes use 0 to 8, ending at cカード型APPmax. User shapes use 9 to 16, from
    ''' cカード型USERmin to cカード型Allmax.
    ''' </summary>
    Private Const c四角形 As Integer = 0
    Private Const c円形 As Integer = 1
    Private Const c六角形 As Integer = 2
    Private Const cひし形 As Integer = 3
    Private Const c四つ葉形 As Integer = 4
    Private Const cダルマ形 As Integer = 5
    Private Const c十字形 As Integer = 6
    Private Const cダイヤ形 As Integer = 7
    Private Const cハート形 As Integer = 8

    '拡張用（フォント置き換え形）
    Private Const cUser0形 As Integer = 9
    Private Const cUser1形 As Integer = 10
    Private Const cUser2形 As Integer = 11
    Private Const cUser3形 As Integer = 12
    Private Const cUser4形 As Integer = 13
    Private Const cUser5形 As Integer = 14
    Private Const cUser6形 As Integer = 15
    Private Const cUser7形 As Integer = 16

    Public Const cカード型APPmax = 8
    Public Const cカード型USERmin = 9
    Public Const cカード型Allmax = 16

    Private Const cヒットカード移動描画の品質確保の最小サイズ As Integer = 150

    Private Const cズームサイズ倍数MAX As Single = 1.5  '標準サイズに対して150%の大きさ

#Region "外部保存用　再作成Noに変数を再設定する。 新規作成も再作成Noをふる。"

    Public Const 再作成_ユーザーカード型のデザインが変更 As Integer = 759
    Public Const 再作成_p残り枚数でカードサイズ変更 As Integer = 1
    Public Const 再作成_pゲームカードのサイズ変更 As Integer = 392
    Public Const 再作成_On_frmMain_ResizeEnd As Integer = 569
    Public Const 再作成_pカードをズーミングBOOL As Integer = 9875
    Public Const 再作成_pカードサイズ枠の太さ As Integer = 391

    Public Const 再作成_pゲームカードのサイズ大中小 As Integer = 5
    Public Const 再作成_p基本モード As Integer = 2
    Public Const 再作成_pフォントサイズ_太字 As Integer = 2

    Public Const 再作成_p基本モードのミックスモード As Integer = 9
    Public Const 再作成_pカードスピード As Integer = 6
    Public Const 再作成_pゲームカード型 As Integer = 4

#End Region

    '********************************
    '　＊カード型
    '
    ' (0:四角    1:円        2:六角形    3:菱形        4:四つ葉 カード
    ' (5:だるま  6:十字形    7:ダイヤ    8:ハート
    '********************************

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''設定内容
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    'マックス400個
    Private mmSD(400) As 円弧移動ウロウロ
    '実行モードの設定
    Private mmSDIDX As Integer
    ''' <summary>
    ''' Has the same bounds as mmSD (0 to 400), so every movement entry has one draw-order slot.
    ''' </summary>
    Private mmSD描画順番(400) As Integer
    Private mmCurHitSDIDX As Integer = 0

    ''' <summary>
    ''' 68*6*2-1 = 815, which gives 816 character entries, numbered 0 to 815.
    ''' </summary>
    Private mmSD文字(68 * 6 * 2 - 1) As ソレコレData文字
    Private mmBrshヒット As Integer ' ヒット時　　描画する場合
    Private mmBrsh黒色線 As Integer

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''
    'カードの定義データー ＆　書式操作モード
    ' 文字色
    Private mm文字色(5) As Integer
    Private mm文字色Count As Integer

    '*********************************
    '† 　　　カード　ずらしシステム
    '*********************************

    Private mmゲームを停止する As Boolean
    Private mm現在のカード As Integer
    Private mmカード枚数 As Integer
    Private mm前回のカード枚数 As Integer
    Private mm現在の残り枚数 As Integer
    Private mm前回のカード文字コピースタート位置 As Integer

    Private mmウインドウ比率幅 As Single
    Private mmウインドウ比率高 As Single

    Private mm現在のウインドウ面積 As Double

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private mLists() As RECT
    Private mListMax As Integer

    '\'\'\'\'\'\'\'\'\'\'\'\'\'\'\
    'ウインドウリサイズ処理
    'ゲームカードサイズ　固定  変更
    '\'\'\'\'\'\'\'\'\'\'\'\'\'\'\
    Private mmリサイズ比率幅 As Single
    Private mmリサイズ比率高 As Single

    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private mまとめ描画HDC As Integer = 0
    Private m文字画像用BMP As Integer = 0
    Private m文字用フォントGDI文字用 As Integer = 0, m文字用フォントGDI数字用 As Integer = 0

    ''' <summary>
    ''' Returns 9, the first user-defined shape index.
    ''' </summary>
    Public Function ppcカード型USERmin() As Integer
        Return cカード型USERmin
    End Function

    ''' <summary>
    ''' Returns 16, the highest shape index and the upper bound of mカード型データー基本設定.
    ''' </summary>
    Public Function ppcカード型Allmax() As Integer
        Return cカード型Allmax
    End Function

    Public Sub New()

    End Sub

    ''' <summary>
    ''' op 1 creates the fonts, op 2 deletes them and op 4 recreates them. Any other value does
    ''' nothing and returns True.
    ''' </summary>
    Public Function aaフォントGDI作成と破棄(ByVal op As Integer) As Boolean
        Select Case op
            Case 1 '作成
                ' Existing handles are kept, so a second call with op 1 does not create another
                ' pair or leak the first.
                If m文字用フォントGDI文字用 <> Nothing Then
                    Return True
                End If
                Dim name As String = frmMain.pフォント名
                Dim style As FontStyle = IIf(frmMain.pフォント太字 = True, FontStyle.Bold, FontStyle.Regular)

                Dim f As Font
                Dim size As Single = 96 '大きさの既定値

                f = New Font(name, size, style)

                ' The character font is made at 96 points, before size is changed for the digit
                ' font.
                m文字用フォントGDI文字用 = HfontFromFont(f)  'Font.ToHFontメソッドの使用

                '文字の大きさ調整
                Dim f2 As Font

                'MS Pゴシック、MS P明朝は理由わからず、文字が小さい
                If InStr("MS ゴシック" & "--" & "MS Pゴシック" & "--" & " MS 明朝" & "--" & "MS P明朝" & "", name) > 0 Then
                    ' InStr looks for the font name inside the joined list. For example, "MS
                    ' Pゴシック" gives 96*1.1 = 105.6, and a name not in the list gives 96*0.6 = 57.6.
                    size = size * 1.1
                Else
                    size = size * 0.6
                End If
                f2 = New Font(name, size, style)
                m文字用フォントGDI数字用 = HfontFromFont(f2)  'Font.ToHFontメソッドの使用

            Case 2 '破棄
                ' The handles are reset to Nothing after deletion so that a later op 1 passes its
                ' check and creates new fonts.
                If m文字用フォントGDI文字用 <> Nothing Then DeleteObject(m文字用フォントGDI文字用)
                If m文字用フォントGDI数字用 <> Nothing Then DeleteObject(m文字用フォントGDI数字用)
                m文字用フォントGDI文字用 = Nothing
                m文字用フォントGDI数字用 = Nothing

            Case 4
                ' op 4 does nothing and returns False when no fonts exist. Otherwise it deletes
                ' the fonts and creates them again from frmMain's current font name and bold
                ' setting.
                If m文字用フォントGDI文字用 = Nothing Then Return False
                gggbol = aaフォントGDI作成と破棄(2)
                gggbol = aaフォントGDI作成と破棄(1)

        End Select

        Return True
    End Function

    ''' <summary>
    ''' rUser_Uro1_Poi2 is only read, and it sets the run mode stored in mUser_Uro1_Poi2.
    ''' </summary>
    Friend Function aa初期設定オブジェ設定(ByRef rUser_Uro1_Poi2 As Integer) As Boolean

        'MEMO
        '１）このルーチンの実行は、frmMain_Load から1回実行される
        mUser_Uro1_Poi2 = rUser_Uro1_Poi2
        With frmMain
            .pct文字画像用.Image = New Bitmap(300, 300)
            .pctメイン.Image = New Bitmap(2000, 1200)
            .pct現在のカード.Image = New Bitmap(1000, 1000)

            ' Cloning happens only after the new 2000x1200 bitmap is assigned, so both copies
            ' match that size.
            mImgウロウロ原画のサイズ = DirectCast(.pctメイン.Image.Clone(), Image)
            mImgウロウロ現在のサイズ = DirectCast(.pctメイン.Image.Clone(), Image)

        End With

        イベントgAppEventMaker = gAppEventMaker

        Dim hdc As Integer
        ' The window DC is released straight after use. Only the compatible memory DC is kept, and
        ' it is created only once.
        If mまとめ描画HDC = Nothing Then
            hdc = GetDC(frmMain.Handle)
            If hdc <> Nothing Then
                mまとめ描画HDC = CreateCompatibleDC(hdc)
                gggint = ReleaseDC(frmMain.Handle, hdc)
            End If
        End If

        ' Converts the 300x300 bitmap assigned above into an HBITMAP, so this step must stay after
        ' the picture-box setup.
        If m文字画像用BMP = Nothing Then
            Dim bmp As Bitmap = CType(frmMain.pct文字画像用.Image, Bitmap)
            m文字画像用BMP = HbitmapFromImage(bmp)
        End If


        ooユラユラ = New 五clsユラユラ


        DlgFileゲーム用 = New 四frmDlgPctFilesList
        gggbol = DlgFileゲーム用.aa初期設定オブジェ設定("ゲーム背景画像ファイルを設定", _
                                                5540, _
                                                &HAAFFFF, _
                                                False)
        With DlgFileゲーム用
            .mn00選択画像で実行.Text = "選択画像を背景に設定 (&P)"
            .mn00pop選択画像で実行.Text = "選択画像を背景に設定 (&P)"
            .pファイル選択でダイアログ閉じる = False
        End With

        ooRandMode = New 五clsRandModeZoom
        ' Passes UBound(mmSD), which is 400, so the random-mode object's array has the same index
        ' range as mmSD.
        ooRandMode.aa移動体群配列作成(UBound(mmSD))


        ' A ratio of 1 on both axes means no resize scaling until the window size changes.
        mmリサイズ比率幅 = 1
        mmリサイズ比率高 = 1

        ' Card data is loaded after the dialogs, the random-mode object and the ratios are ready.
        Call aaカード型データー読み書き(1001, "", 0)

        m画像の移動とズーム = False
        mゲーム実行中_画像使用モード切替 = False


        gggbol = frmMain.ゲームデーター表示(3, 0, 0)

        Return True
    End Function

    '初期設定オブジェ設定から呼び出される（一回のみ初期設定で実行）
    Friend Function aaDlgFileゲーム用_aaウインドウ初期化作成_After_Ini_Read() As String
        'DlgFileゲーム用は、初期設定オブジェ設定から設定される

        If DlgFileゲーム用 Is Nothing Then
            ' An empty string tells the caller that initialisation has not created the dialog yet.
            Return ""
        Else
            ' The dialog window is built before its current image file is read. That file is then
            ' set as the game background through zzゲーム描画用ファイル新規設定, whose result is returned.
            gggstr = DlgFileゲーム用.aaウインドウ初期化作成()

            Dim s As String = DlgFileゲーム用.p画像ファイル現在使用

            'ゲーム背景画像ファイルの設定
            Return zzゲーム描画用ファイル新規設定(s, False)
        End If

    End Function

End Class
