''' <summary>
''' The rest of ClsTelveLia: the property command codes, the settings-file pass over all game
''' properties, the card-type lists and the working fields of the スイスイ cards and the fly-off.
''' </summary>
Partial Public Class ClsTelveLia

    ''' <summary>The command codes the p…_RW properties take (the numbers the other files use as literals).</summary>
    Friend Enum KpropCmds
        G既定 = 17200                       'プロパティ名
        G読込時 = 17300                     '初期化
        Gⅹui値を定義してから読込時 = 17305  '規定値
        G値更新時 = 17310                   '取得
        G値を更新してから読込時 = 17320     '設定
        Gⅹiniデーター中から配列データーの中にいるかをVal数値変換で調べる文字返し = 17330   'INIの一行から読む
        Gⅹiniデーター文を更新してからの読み込みの読込時 = 17340                           'INIの一行を作る
        Gコンボボックス選択項目操作時 = 17350   'メニュー・リストから設定
        Glst読込時 = 17600                  'リストボックスの初期化
        Gⅹui値を設定してから読込時 = 45860  'リストインデックスで設定
        Gコンボボックス項目インデックスを返す = 45869
        G八循環更新時 = 125478              '次の値へ循環
    End Enum

    Private mスイスイフォントハンドル As Integer
    Private mスイスイ画像枚数 As Integer
    Private mスイスイ描画回数 As Integer
    Private mスイスイ文字Index As Integer
    Private mスイスイ模様Index As Integer
    Private mスイスイ画像Index As Integer
    Private mスイスイ画像タイプ As Integer
    Private mスイスイ次のタイプ As Integer
    ''' <summary>Which of the three arc paths the next pair of hit cards flies along (0-2).</summary>
    Private cカード描画位置のリングカウンター As Integer
    ''' <summary>The side the next pair of hit cards leaves by: 0 top, 1 right, 2 bottom, 3 left.</summary>
    Private mMoveDistination As Integer

    ''' <summary>The ids of all card shapes, 0 to 16.</summary>
    Friend ReadOnly Property pゲームカード型() As Integer()
        Get
            Return zzカード型ID配列(pゲームカード型_RW(17305))
        End Get
    End Property
    ''' <summary>The ids of the program's own shapes, 0 to 8 (9 to 16 are the user's).</summary>
    Friend ReadOnly Property pアプリカード型() As Integer()
        Get
            Return zzカード型ID配列(pゲームカード型_RW(102020))
        End Get
    End Property
    Private Function zzカード型ID配列(ByVal s As String) As Integer()
        Return Array.ConvertAll(s.Trim("★"c).Split("★"c), Function(x) CInt(Val(x)))
    End Function

    ''' <summary>A running game is laid out again as asked; otherwise a new game is dealt.</summary>
    Private Function zz必ずゲームを実行する_あるいはゲーム状態を再描画(ByVal rNew1_WndReSize2_PropChange3 As Integer, ByVal rカードの変更だけ実行 As Integer, ByVal rグレーレベルの変更 As Boolean) As Boolean
        If ppゲーム実行中 Then Return aaカードの配置と再描画(rNew1_WndReSize2_PropChange3, rカードの変更だけ実行, rグレーレベルの変更)
        Return aaカードの配置と再描画(1, 0, False)
    End Function

    ''' <summary>The eight user shapes (slots 9-16), one record each, as aaカード型データー読み書き reads and writes them.</summary>
    Private Function pユーザーカードのデーター_RW(ByVal プロパコマンド As Integer, Optional ByVal s As String = "") As String
        Dim rec() As String = {""}
        Select Case プロパコマンド
            Case 17200 : Return "pユーザーカードのデーター"
            Case 17340
                ReDim rec(8)
                For i As Integer = 1 To 8
                    gggbol = aaカード型データー読み書き(1005, rec(i), i)
                Next
                Return ⅩIniデーター文_RW(17340, "pユーザーカードのデーター", Ⅹ文を配列から作成(rec, "|||", 1, 8))
            Case 17330
                Dim n As Integer = Ⅹ文をカットして配列にする(ⅩIniデーター文_RW(17330, "", s), "|||", rec, False)
                For i As Integer = 1 To Math.Min(8, n)
                    gggbol = aaカード型データー読み書き(1004, rec(i), i)
                Next
        End Select
        Return ""
    End Function

    ''' <summary>
    ''' The settings pass (17300 defaults, 17330 read, 17340 write) over every game property; the
    ''' two picture dialogs then do theirs.
    ''' </summary>
    Friend Function aaプロパティ初期化_INI読出し書込みsub(ByRef プロパコマンド As Integer, ByRef ini配列() As String, ByRef CurIDX As Integer) As Boolean
        Dim wAry() As String = {""}
        Dim props() As Func(Of Integer, String, String) = {
            Function(c, s) pゲームカード型_RW(c, s), Function(c, s) pゲームカード型使用中の現在のIDX_RW(c, s),
            Function(c, s) p現在のカード枚数_RW(c, s), Function(c, s) pヒント表示_RW(c, s),
            Function(c, s) pゲーム背景画像の切り替え時間間隔_RW(c, s), Function(c, s) pゲームカード型の切り替え時間間隔_RW(c, s),
            Function(c, s) pゲーム背景画像を表示_RW(c, s), Function(c, s) pカード移動の軌跡を残す_RW(c, s),
            Function(c, s) pゲーム配色_RW(c, s), Function(c, s) pゲーム背景の明るさ_RW(c, s),
            Function(c, s) pカードの明るさ_RW(c, s), Function(c, s) p移動カードのズーム変形_RW(c, s),
            Function(c, s) pフォント名_RW(c, s), Function(c, s) p現在のフォントサイズ_RW(c, s),
            Function(c, s) p現在のフォントボールド_RW(c, s), Function(c, s) p現在のフォントサイズ倍数_RW(c, s),
            Function(c, s) pかなカナゲーム用カード型を設定ダイアログの色_RW(c, 1, s), Function(c, s) pカードスピード_RW(c, s),
            Function(c, s) pサウンドあたりハズレ_RW(c, s), Function(c, s) pサウンドファイルの配列_RW(c, wAry, s),
            Function(c, s) pサウンドを鳴らす_RW(c, s), Function(c, s) pユーザーカードのデーター_RW(c, s)}
        If Not GMCOMプロパティ一覧_INI読出し書込み(プロパコマンド, ini配列, CurIDX, props) Then Return True
        gggbol = DlgFileカード用.aaプロパティ初期化_INI読出し書込みsub(プロパコマンド, ini配列, CurIDX)
        gggbol = DlgFileゲーム用.aaプロパティ初期化_INI読出し書込みsub(プロパコマンド, ini配列, CurIDX)
        Return True
    End Function

End Class
