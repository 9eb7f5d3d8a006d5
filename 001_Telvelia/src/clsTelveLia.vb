' Sets up the main game object, which holds the option, sound, card-shape and picture-file
' dialogs, the 168-entry card table, the working bitmaps and the card-shape settings. aa初期設定オブジェ設定
' must run first: it fills the card table, loads the card-shape data, allocates the off-screen and
' form bitmaps, and creates both file dialogs. The After_Ini_Read function depends on the
' card-file dialog created there: it builds that dialog's window and passes the current image
' through the selection handler.
Imports Telvelia.AppBas
Partial Public Class ClsTelveLia

#Region "Dlg表示"
	Public WithEvents DlgFileカード用 As frmDlgPctFilesListKana
	Public WithEvents DlgFileゲーム用 As 四frmDlgPctFilesList
	Public WithEvents オプション設定Dlg As frmDlgOptionKana
	Public WithEvents サウンド設定Dlg As frmDlgSoundKana
	Public WithEvents かなカナゲーム用カード型設定Dlg As 四frmDlgUseCardSelect
	Public WithEvents かなカナゲーム用カード型選択変更Dlg As frmDlgカード型カレント選択

#End Region
	Const c文字列 As String = "あアいイうウえエおオかカきキくクけケこコさサしシすスせセそソたタちチつツてテとトなナにニぬヌねネのノはハひヒふフへヘほホまマみミむムめメもモらラりリるルれレろロやヤゆユよヨわワをヲんンがガぎギぐグげゲごゴざザじジずズぜゼぞゾだダぢヂづヅでデどドばバびビぶブべベぼボぱパぴピぷプぺペぽポぁァぃィぅゥぇェぉォゃャゅュょョっッゎヮ～ーヵヵヶヶ"
	Private mImg現在のゲーム用 As System.Drawing.Image = Nothing
	Private mImg現在のゲーム用Gray As System.Drawing.Image = Nothing
	Private mImg現在サイズGray As System.Drawing.Image = Nothing
	Private WithEvents イベントgAppEventMaker As 五clsEventMaker
	Private Const c外枠幅実寸倍数 As Single = 0.008F
	Private mフォーム全領域 As 五basCOMgame.RECT
	Private mカード群領域 As 五basCOMgame.RECT
	Private mカードのサイズ高 As Integer
	Private mカードのサイズ幅 As Integer
	Private mフレームライン幅 As Integer
	Private mRGN外枠 As Integer
	Private mRGN描画 As Integer
	Private mBMPカード As System.Drawing.Image = Nothing
	''' <summary>
	''' Only indices 1 to 168 are filled by aa初期設定オブジェ設定, so index 0 is left unset because its loops
	''' start at 1.
	''' </summary>
	Dim mカード配列(168) As typeカードーデーター
	Private m描画検査配列(168) As Integer
	Private mヒットカード0 As Integer
	Private mヒットカード1 As Integer

#Region "カード型データ設定"
	Const cUserCardスケール基数WD As Short = 1000
	Const cUserCardスケール基数HT As Short = 1000

	''' <summary>
	''' The upper bound of 16 matches cカード型Allmax, which gives one slot for each shape code from
	''' c四角形 (0) to cUser7形 (16).
	''' </summary>
	Private mカード型データー基本設定(16) As typeカード型
	Private Const 星 As String = "★"
	Private m使用カード群 As String
	Private m使用カード群BKUP As String

	Const c四角形 As Integer = 0
	Const c円形 As Integer = 1
	Const c六角形 As Integer = 2
	Const cひし形 As Integer = 3
	Const c四つ葉形 As Integer = 4
	Const cダルマ形 As Integer = 5
	Const c十字形 As Integer = 6
	Const cダイヤ形 As Integer = 7
	Const cハート形 As Integer = 8
	''' <summary>
	''' Codes 9 to 16 are the user shapes, and the built-in shapes end at cハート形 (8).
	''' </summary>
	Const cUser0形 As Integer = 9
	Const cUser4形 As Integer = 13
	Const cUser5形 As Integer = 14
	Const cUser6形 As Integer = 15
	Const cUser7形 As Integer = 16

	Public Const cカード型ALLmin As Integer = c四角形
	Public Const cカード型APPmax As Integer = cハート形
	Public Const cカード型USERmin As Integer = cUser0形
	Public Const cカード型Allmax As Integer = cUser7形

	Public Function ppcカード型USERmin() As Integer
		Return cUser0形
	End Function

	Public Function ppcカード型Allmax() As Integer
		Return cUser7形
	End Function


#End Region

	Private DoeventCall As Boolean = False
	Private mImgCardSui模様 As System.Drawing.Image = Nothing
	Private mImgCardSui文字 As System.Drawing.Image = Nothing
	Private mImgCardSui画像 As System.Drawing.Image = Nothing
	Private mHBMPCardSui模様 As Integer = 0
	Private mHBMPCardSui文字 As Integer = 0
	Private mHBMPCardSui画像 As Integer = 0
	Private Const cリストの色背景 As Integer = 1
	Private Const cリストの色カード As Integer = 2
	Private Const cリストの色カード枠 As Integer = 3

	Friend Function aa初期設定オブジェ設定() As Boolean
		Dim i As Integer
		For i = 1 To 168
			' Mid is 1-based, so card i takes the i-th character of c文字列; for example, card 2 gets
			' the second character.
			mカード配列(i).文字 = Mid(c文字列, i, 1)
		Next i
		' Stepping by 2 pairs the cards as (1,2), (3,4) and so on up to (167,168), and each pair
		' shares one random background colour.
		For i = 1 To 168 Step 2
			mカード配列(i).背景色 = Ⅹ色RndColor(1)
			mカード配列(i + 1).背景色 = mカード配列(i).背景色
		Next i
		aaカード型データー読み書き(1001, "", 0)
		mImg現在のゲーム用 = New System.Drawing.Bitmap(2000, 1200)
		mImg現在のゲーム用Gray = New System.Drawing.Bitmap(2000, 1200)
		mImg現在サイズGray = New System.Drawing.Bitmap(2000, 1200)

		With frmMain
			.pctBack.Image = New System.Drawing.Bitmap(2000, 1200)
			.pctメイン.Image = New System.Drawing.Bitmap(2000, 1200)
			.pct作業用.Image = New System.Drawing.Bitmap(2000, 1200)
			.pctCard.Image = New System.Drawing.Bitmap(CInt(1000), CInt(500))
			.pctCardBmp.Image = New System.Drawing.Bitmap(CInt(1000), CInt(500))
			' Clone gives mDefカードイメージ, pctCard00 and pctCard01 separate 1000×500 bitmaps, so
			' drawing on one leaves the others unchanged.
			.mDefカードイメージ = CType(.pctCard.Image.Clone(), System.Drawing.Image)
			.pctCard00.Image = CType(.pctCard.Image.Clone(), System.Drawing.Image)
			.pctCard01.Image = CType(.pctCard.Image.Clone(), System.Drawing.Image)
		End With
		イベントgAppEventMaker = gAppEventMaker


		DlgFileカード用 = New frmDlgPctFilesListKana
		gggbol = DlgFileカード用.aa初期設定オブジェ設定("カード用ファイルを設定", 5570, 12632256, False)

		DlgFileゲーム用 = New 四frmDlgPctFilesList
		gggbol = DlgFileゲーム用.aa初期設定オブジェ設定("ゲーム背景画像ファイルを設定", 5540, 11206655, False)

		Return True
	End Function
	Friend Function aaDlgFileカード用_aaウインドウ初期化作成_After_Ini_Read() As String
		' Returns an empty string if called before aa初期設定オブジェ設定 has created the dialog.
		If DlgFileカード用 Is Nothing Then Return ""
		gggstr = DlgFileカード用.aaウインドウ初期化作成()
		Dim appImage As String = DlgFileカード用.p画像ファイル現在使用
		appすぐにゲームを開始 = False
		Dim 登録成功 As Boolean
		DlgFileカード用_画像ファイルの選択が実行された(appImage, 登録成功)
		' The path is returned only when 登録成功 is True after the handler runs; otherwise an empty
		' string is returned.
		If 登録成功 Then Return appImage
		Return ""
	End Function

End Class
