''' <summary>
''' Holds program-wide state and constants, with no logic of its own. As members of a Module, the
''' flags and the object field can be used from anywhere in the project without qualification, and
''' each starts at False or Nothing until something assigns it. The constants supply the title, file
''' names, minimum sizes, a degrees-to-radians factor and character pools. Each pool is a base
''' string concatenated with itself several times.
''' </summary>
Module AppBas

    ''' <summary>
    ''' Starts as Nothing, so any use before assignment needs a Nothing check.
    ''' </summary>
    Public gmアプリ固有クラス As 五clsUrouroPoipoiZoom = Nothing

    ''' <summary>
    ''' Each flag is a single shared Boolean that begins False, and every reader sees whatever the
    ''' last writer set.
    ''' </summary>
    Public gmゲーム実行開始 As Boolean = False
    Public gmウロウロポイポイ実行中_FormReSize As Boolean = False
    Public gFormUnLoadDone As Boolean = False


    Public gmスイスイ実行中 As Boolean = False

    Public gmタイマー停止する As Boolean = False          '非表示にしたときなどに「停止する」をセットしておかないと
                                                           '次どこかでDoEventしたときにすぐにTimer_Tickイベントが発生しタイマー停止処理の邪魔をします。
    Public gmDoEventsゲームループ内で呼び出し中 As Boolean = False
    '（この実行中フラグを見ないとゲームループ内のDoEventsが呼び出されるたびにTimer_Tickの処理が再実行されてしまいます）

    Public gmデバッグ用の一時コードを有効にする As Boolean = False



    Public Const appアプリタイトル As String = "ウロウロ"
    Public Const appヘルプファイル As String = "UrouroHelp.html"
    Public Const appアイコンリスト画像ファイル As String = "アイコンリスト画像.bmp"
    Public Const appアイコンリスト画像ファイルDEF As String = "アイコンリスト画像DEF.bmp"

    Public Const appカード群領域最小サイズ As Integer = 700


#Region "＜聖杯教典＞異なる文字のリスト"
    ''' <summary>
    ''' Built at compile time from concatenated literal lines, so the string's length equals the
    ''' number of kanji listed, each one UTF-16 code unit.
    ''' </summary>
    Public Const gc漢字文字 As String = "亜阿旭圧扱或" _
        & "安以伊位依囲医井亥壱芋允印因引吋右宇羽雨卯" _
        & "丑臼唄云営栄永英益悦円沿炎鉛於汚凹央往応押王" _
        & "沖牡乙音下化仮何佳加可河火花介会回快改灰界" _
        & "貝外柿各拡格核角学岳笠活叶株刈瓦刊完官干柑" _
        & "汗甘竿缶肝丸含岸岩企危岐忌机気汽祈記技吉詰" _
        & "却逆丘久仇休及吸宮弓朽求泣究旧牛去巨許魚京" _
        & "供共凶叫況狂狭仰局曲玉桐均巾斤芹近九句区苦" _
        & "具空串屈沓君訓卦刑兄啓型形径桂系茎蛍計芸欠" _
        & "決穴血訣月件倹犬研見元原幻弦玄言古呼固姑己" _
        & "戸故五互午呉吾乞交光公功勾口向后好孔孝工巧" _
        & "幸広弘抗攻杭校江洪甲紅考行郊項高号合克刻告国" _
        & "黒狛込此頃今困昆佐左砂詐坐再才災砕細在材阪咲" _
        & "作昨桜冊札皿三参山仕仔伺使司" _
        & "史四士姉子市志思指支旨枝止氏私糸肢至侍" _
        & "児字寺次治示耳宍七叱失芝写社者借勺尺若主守手" _
        & "朱首受呪囚収宗州拾秋舟住充十従汁辛祝出述旬巡処" _
        & "初所助女序升召小少尚庄床招昌松沼消症称笑紹" _
        & "肖上丈冗常条杖浄状色" _
        & "尻伸信心森申神" _
        & "臣芯身辛" _
        & "人仁刃尽自式図吹" _
        & "帥水炊杉寸世制姓征性成政星正牲生声西" _
        & "斉税席斥昔析石赤切拙接" _
        & "折設舌仙先千占川泉洗染前全" _
        & "狙租訴阻双壮宋早争相草荘装走送造促則" _
        & "即束足俗卒其存村他多太" _
        & "詑" _
        & "妥打体対待怠代台大卓宅托択拓沢託只叩但" _
        & "辰辿谷丹単坦担旦淡炭短団段" _
        & "男談知地池致竹秩茶中仲宙忠抽柱注虫註貯" _
        & "丁兆庁弔町超長沈珍追佃柘辻坪爪" _
        & "吊釣低貞呈定帝底廷弟訂釘" _
        & "待泥的笛哲典天店貼点伝田吐徒斗途土党冬凍刀宕" _
        & "投桃灯当痘答討豆逃同堂洞峠特独凸突届苫屯呑" _
        & "奈内乍凪汝二尼弐迩匂" _
        & "肉廿日乳入如任妊忍祢年念粘乃之悩" _
        & "巴杷波派芭俳拝敗杯背肺倍売陪伯拍柏泊白粕迫" _
        & "麦筈" _
        & "肌畑八発伐抜伴判半反板氾汎犯否妃彼批比皮肥非匹" _
        & "彦肘必紐百氷表評秒苗品浜不付夫布府怖浮父符負阜" _
        & "武部封伏服払仏物分粉文" _
        & "丙兵平並米頁別片辺返弁保歩" _
        & "戊母包呆宝放方朋法芳邦乏亡剖坊忘忙紡防吠北忘" _
        & "牧没本凡妹枚毎枕" _
        & "又末迄万味未巳妙民" _
        & "牟矛名命明迷免面茂" _
        & "妄毛耗木目勿戻門匁也冶夜弥矢厄役約訳油佑友有由" _
        & "祐予余与幼妖容洋用羊抑浴来洛" _
        & "乱卵利吏里立流侶了両料涼良力林令冷怜礼列劣" _
        & "呂労牢老六肋和枠"


    ''' <summary>
    ''' Private, so code outside this module reaches these symbols only through gc記号.
    ''' </summary>
    Private Const mm記号 As String = "○◇□△▽●◆■▲▼☆◎＠＃＄§￥" _
        & "★※＊＆〒㈱㈹" _
        & "＋－±×÷＝≠＜＞≦≧％／＼∥｜…∞∴♂♀" _
        & "①②③④⑤⑥⑦⑧⑨⑩⑪⑫⑬⑭⑮⑯⑰⑱⑲⑳" _
        & "㍉㌔㌢㍍㌘㌧㌃㌶㍗㌍㌫№㏍℡㎜㎝㎞㎎㎏㏄㎡℃" _
        & "→←↑↓㊤㊥㊦㊧㊨㍻㍾㍽㍼￠￡〓" _
        & "∈∋⊆⊇⊂⊃∪∩∧∨" _
        & "⇒⇔∀∃∠∟⊿⊥∂∇≡≒≪≫√∽∝∵∫∬∮" _
        & "Å‰♪"
    ''' <summary>
    ''' Six copies of the base list. A base of N symbols becomes 6N characters long, each symbol
    ''' appears six times, and the order repeats every N positions.
    ''' </summary>
    Public Const gc記号 As String = mm記号 & mm記号 & mm記号 & mm記号 & mm記号 & mm記号


    ''' <summary>
    ''' Mostly alternates each hiragana with its katakana, but ends with わをん in hiragana only.
    ''' </summary>
    Public Const mmカナかな As String = _
            "あアいイうウえエおオ" _
            & "かカきキくクけケこコ" _
            & "さサしシすスせセそソ" _
            & "たタちチつツてテとト" _
            & "なナにニぬヌねネのノ" _
            & "はハひヒふフへヘほホ" _
            & "まマみミむムめメもモ" _
            & "らラりリるルれレろロ" _
            & "やヤゆユよヨ" _
            & "わをん"
    ''' <summary>
    ''' Uses ten copies of the base list, unlike the six copies used by the other pools.
    ''' </summary>
    Public Const gcカナかな = mmカナかな & mmカナかな & mmカナかな & mmカナかな & mmカナかな _
            & mmカナかな & mmカナかな & mmカナかな & mmカナかな & mmカナかな

    ''' <summary>
    ''' Extends the kana list with small kana, voiced and semi-voiced forms, the long-vowel mark,
    ''' the wave dash and 『』.
    ''' </summary>
    Public Const mmがなガナ As String = _
            "あアいイうウえエおオ" _
            & "かカきキくクけケこコ" _
            & "さサしシすスせセそソ" _
            & "たタちチつツてテとト" _
            & "なナにニぬヌねネのノ" _
            & "はハひヒふフへヘほホ" _
            & "まマみミむムめメもモ" _
            & "らラりリるルれレろロ" _
            & "やヤゆユよヨ" _
            & "わワをヲんンー～" _
            & "ぁぃぅぇぉ" _
            & "がぎぐげござじずぜぞ" _
            & "だぢづどばびぶべぼ" _
            & "ぱぴぷぺぽゃゅょっ" _
            & "ァィゥェォ" _
            & "ガギグゲゴザジズゼゾ" _
            & "ダヂヅデドバビブベボ" _
            & "パピプペポャュョッ" _
            & "『』"
    Public Const gcがなガナ = mmがなガナ & mmがなガナ & mmがなガナ & mmがなガナ & mmがなガナ & mmがなガナ


    ''' <summary>
    ''' Full-width upper and lower case letter pairs, full-width digits, then Greek, Cyrillic and
    ''' Roman-numeral characters.
    ''' </summary>
    Public Const mm英字数字 As String = _
        "ＡａＢｂＣｃ" _
        & "ＤｄＥｅＦｆ" _
        & "ＧｇＨｈＩｉ" _
        & "ＪｊＫｋＬｌ" _
        & "ＭｍＮｎＯｏ" _
        & "ＰｐＱｑＲｒ" _
        & "ＳｓＴｔＵｕ" _
        & "ＶｖＷｗＸｘ" _
        & "ＹｙＺｚ" _
        & "０１２３４５６７８９" _
        & "？！αβγ" _
        & "δεζηθι" _
        & "κλμνξο" _
        & "πρστυφ" _
        & "χψωΔΘΛ" _
        & "ΞΠΣΦΨΩ" _
        & "БДЁЖИЛ" _
        & "ПЦШЪЫЭ" _
        & "ЮЯ" _
        & "ⅠⅡⅢ" _
        & "ⅣⅤⅥ" _
        & "ⅦⅧⅨ" _
        & "Ⅹ"
    Public Const gc英字数字 As String = mm英字数字 & mm英字数字 & mm英字数字 & mm英字数字 & mm英字数字 & mm英字数字

#End Region


    ''' <summary>
    ''' Relative paths joined with a backslash. gcHelpFile repeats the file name of appヘルプファイル as a
    ''' literal, so changing one does not change the other.
    ''' </summary>
    Public Const gcHelpFileFONTcss As String = "HelpHTML\" & "■ユーザーお好み書体設定■.css"
    Public Const gcHelpFile As String = "HelpHTML\" & "UrouroHelp.html"

    ''' <summary>
    ''' Multiplying degrees by this gives radians, for example 90 × 0.0174532777… ≈ 1.570795.
    ''' </summary>
    Public Const app角度からラジアンへの変換数 As Double = 0.017453277777777776

    Public Const gcForm最小サイズ幅 As Integer = 900
    Public Const gcForm最小サイズ高 As Integer = 600

End Module
