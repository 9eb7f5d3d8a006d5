''' <summary>The property command codes of the ring show (the numbers the other parts use).</summary>
Partial Public Class 五clsRingShow
    Private Const cプロパコマンドデフォルト As Integer = 17200   'プロパティ名
    Private Const cプロパ定義デフォルト As Integer = 17300       '初期化
    Private Const プロパデフォルト As Integer = 17305             '規定値
    Private Const cプロパ取得 As Integer = 17310
    Private Const cプロパ設定 As Integer = 17320
    Private Const cプロパＩＮＩ修復 As Integer = 17330           'INIの一行から読む
    Private Const cプロパＩＮＩ保存 As Integer = 17340           'INIの一行を作る
End Class
