''' <summary>
''' The command codes that every p…_RW property of Urouro takes (the same numbers the other
''' games use as literals).
''' </summary>
Friend Class ﾌﾟﾛﾊﾟ
    Friend Enum 定数
        ID = 17200                      'プロパティ名
        初期値 = 17300                  '初期化
        初期値定数 = 17305              '規定値
        取得 = 17310
        設定 = 17320
        INI設定 = 17330                 'INIの一行から読む
        INI取得 = 17340                 'INIの一行を作る
        代入 = 17350                    'メニューから設定
        グループ設定直接値取得 = 17370  '実効値
        初期化 = 17600                  'リストボックスの初期化
        グループ設定枚数 = 45200        '規定のリストインデックス
        グループ設定変更反映 = 45860    'リストインデックスで設定
        グループ設定読込 = 45869        'リストインデックスを取得
    End Enum
End Class
