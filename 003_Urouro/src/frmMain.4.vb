' Keeps the form's menu-driven settings (base mode, an eight-flag mix-mode string, twelve color
' values with their GDI brushes, and the font name and bold flag) in Static variables inside
' private "_RW" dispatcher functions, each selected by a numeric command code. Public properties
' and functions are thin wrappers that pass a code: 17300 loads defaults, 17305 returns a default,
' 17310 reads, 17320 writes, 17330 loads from and 17340 saves to INI text through ⅩIniデーター文_RW.
' After a state-changing code, a second Select Case in each dispatcher updates the dependent
' state: menu check marks, a mode-changed event, brush handles or a rebuild request to gmアプリ固有クラス.
' The mix-mode string also rewrites the base-mode menu captions through command 125544.
Partial Public Class frmMain
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' The mix-mode string goes through command 125544, where character n decides whether menu item
	''' n carries a leading "＋". The result is discarded and True is always returned.
	''' </summary>
	Private Function p基本モードメニューテキストSET(ByVal ミックスモード As String) As Boolean
		p基本モード_RW(125544, ミックスモード)
		p基本モードメニューテキストSET = True
	End Function
	
	Private Function p基本モード_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "") As String
        ' These Statics persist across calls. The current value starts at 0 until command 17300
        ' runs, and the menu array stays at one element (UBound 0) until aaメニューオブジェ設定 has been
        ' given it.
        Static p基本モードRW用カレント値 As Integer
        Static clsメニューオブジェ(0) As ToolStripMenuItem
        Static clsメニューオブジェの下限番号 As Integer
        Static clsメニューオブジェの上限番号 As Integer
        Dim ループｃ As Integer
        Dim p基本モード_ As Integer

        ' Keeps the value from before this call so that the change event further down fires only
        ' on a real change.
        p基本モード_ = p基本モードRW用カレント値

        Select Case プロパコマンド
            Case 17200
                p基本モード_RW = "p基本モード"
                Exit Function

            Case 17300
                p基本モードRW用カレント値 = 1
                ' The static menu array and both bound variables are passed together with the
                ' property name. Every later step that checks marks or rewrites captions relies on
                ' them.
                aaメニューオブジェ設定("p基本モード", clsメニューオブジェ, clsメニューオブジェの下限番号, clsメニューオブジェの上限番号)

            Case 17305
                p基本モード_RW = 1
                Exit Function

            Case 17310
                p基本モード_RW = p基本モードRW用カレント値
                Exit Function

            Case 17320, 17350 '設定()
                ' Val turns non-numeric text into 0. Ⅹ数値範囲Int is given the menu index bounds as
                ' its limits, so the stored value is tied to the menu item indices.
                p基本モードRW用カレント値 = Ⅹ数値範囲Int(clsメニューオブジェの下限番号, clsメニューオブジェの上限番号, Val(s))

            Case 17340
                p基本モード_RW = ⅩIniデーター文_RW(17340, "p基本モード", CStr(p基本モードRW用カレント値))
                Exit Function

            Case 17330
                p基本モードRW用カレント値 = Ⅹ数値範囲Int(clsメニューオブジェの下限番号, clsメニューオブジェの上限番号, Val(ⅩIniデーター文_RW(17330, "", s)))

            Case 125544
                Dim i値 As Integer
                Dim strメニューテキスト As String
                Dim bl追加 As Boolean
                ' A one-element array means the menus were never set up, so no caption is touched
                ' and an empty string is returned.
                If UBound(clsメニューオブジェ) = 0 Then
                    p基本モード_RW = ""
                    Exit Function
                End If
                'メニュー変更
                Dim strs As Integer
                strs = Len(s)

                'メニュー[○＋○ナッたタイプ] Name="p基本モードIMS2"  Index="0"         Caption="＋食べ物"        Begin=""
                'メニュー[○＋○ナッたタイプ] Name="p基本モードIMS2"  Index="1"         Caption="バラカード"        Begin=""
                'メニュー[○＋○ナッたタイプ] Name="p基本モードIMS2"  Index="2"         Caption="＋人/乗り物"        Begin=""
                For ループｃ = 2 To strs
                    ' Index 1 of the string is never read because the loop starts at 2. The loop
                    ' also stops at the first index that is at or below the lower bound, or above
                    ' the upper bound. For example, with s = "01111111" and bounds 1 to 8, items 2
                    ' to 8 each get a "＋" prefix if they lack one.
                    If ループｃ <= clsメニューオブジェの下限番号 Then Exit For
                    If ループｃ > clsメニューオブジェの上限番号 Then Exit For
                    strメニューテキスト = clsメニューオブジェ(ループｃ).Text
                    ' Only the character "1" means add; any other character means remove.
                    bl追加 = Mid(s, ループｃ, 1) = "1"
                    i値 = InStr(strメニューテキスト, "＋")
                    If bl追加 And i値 = 0 Then
                        clsメニューオブジェ(ループｃ).Text = "＋" & strメニューテキスト
                    ElseIf (Not bl追加) And i値 > 0 And Len(strメニューテキスト) > 2 Then
                        clsメニューオブジェ(ループｃ).Text = Mid(strメニューテキスト, 2)
                    End If
                Next
        End Select


        '対応した内部値をアイテムメニュー得る
        Select Case プロパコマンド
            Case 17300, 17320, 17330, 17350 '設定()
                ' Check marks, the rebuild request and the event all need the menu array, so none
                ' of them happen before setup.
                If UBound(clsメニューオブジェ) <> 0 Then

                    For ループｃ = clsメニューオブジェの下限番号 To clsメニューオブジェの上限番号
                        ' Exactly the item whose index equals the current value is checked, and
                        ' all others are cleared.
                        clsメニューオブジェ(ループｃ).Checked = p基本モードRW用カレント値 = ループｃ
                    Next

                    If プロパコマンド = 17350 Then
                        ' Only command 17350 asks gmアプリ固有クラス for rebuild mode 2. Plain 17320
                        ' changes the value and the menus without that request.
                        gmアプリ固有クラス.aa再作成モードの設定(2)
                    End If
                    If p基本モード_ <> p基本モードRW用カレント値 Then
                        イベントgAppEventMaker.MakeEvent_p基本モードが変更されました(p基本モードRW用カレント値)
                    End If
                End If

        End Select



        ' Commands that reach this line, including 125544 after it rewrites captions, return the
        ' current value.
        p基本モード_RW = p基本モードRW用カレント値
	End Function
	
	Friend Function p基本モードのミックスモードを初期化() As String
        p基本モードのミックスモードを初期化 = p基本モードのミックスモード_RW(17300, gggintary)
    End Function
	
    Friend Property p基本モードのミックスモード() As String
        Get
            p基本モードのミックスモード = p基本モードのミックスモード_RW(17310, gggintary)
        End Get
        Set(value As String)
            p基本モードのミックスモード_RW(17320, gggintary, value)
        End Set
    End Property

    '何種類かのミックスモードを内部的に保つためにプロパーティーに配列を用意する
    Friend ReadOnly Property p基本モードのミックスモードのモード数() As Integer
        Get
            ' Reading this property re-dimensions gggintary through command 3 and returns how many
            ' of the eight flags are not "0".
            p基本モードのミックスモードのモード数 = p基本モードのミックスモードIDXS(gggintary)

        End Get
    End Property

    Friend Function p基本モードのミックスモードIDXS_GETARY(ByRef Indexs() As Integer) As Integer
        Return p基本モードのミックスモード_RW(3, Indexs)
    End Function

    Friend Property p基本モードのミックスモードIDXS(Indexs() As Integer) As Integer
        Get
            Return p基本モードのミックスモード_RW(3, Indexs)
        End Get
        Set(value As Integer)
            p基本モードのミックスモード_RW(4, Indexs)
        End Set
    End Property
    Friend Function p基本モードのミックスモード変更実行() As String
        p基本モードのミックスモード変更実行 = p基本モードのミックスモード_RW(976824, gggintary)
    End Function

    Private Function p基本モードのミックスモード_RW(ByRef プロパコマンド As Integer, ByRef Indexs() As Integer, Optional ByRef s As String = "") As String
        ' Holds the mix mode as eight characters, indexed 1 to 8, one per base-mode menu item. The
        ' default "01111111" leaves the first flag off.
        Static 変更前 As String = "01111111"
        Dim i_1 As Integer
        Dim st As Integer

        Select Case プロパコマンド
            Case 17200 : p基本モードのミックスモード_RW = "p基本モードのミックスモード" : Exit Function
            Case 17300
                変更前 = "01111111"
                gggbol = p基本モードメニューテキストSET(変更前)
            Case 17305
                p基本モードのミックスモード_RW = "01111111"
                Exit Function
            Case 17310
                p基本モードのミックスモード_RW = 変更前
                Exit Function
            Case 17340
                p基本モードのミックスモード_RW = ⅩIniデーター文_RW(17340, "p基本モードのミックスモード", 変更前)
                Exit Function
            Case 17330
                変更前 = ⅩVBStrLeft(ⅩIniデーター文_RW(17330, "", s) & "01111111", 8)
                gggbol = p基本モードメニューテキストSET(変更前)
            Case 3 '要素数
                ' Any string that is not exactly eight characters long is reset to the default
                ' before it is expanded.
                If Len(変更前) <> 8 Then 変更前 = "01111111"
                ' ReDim creates elements 0 to 8. Element 0 is left at 0, and elements 1 to 8
                ' mirror the flags.
                ReDim Indexs(8)
                st = 0
                For i_1 = 1 To 8
                    If Mid(変更前, i_1, 1) <> "0" Then
                        Indexs(i_1) = 1
                        st = st + 1
                    Else
                        Indexs(i_1) = 0
                    End If
                Next i_1
                ' For "01111111" the array becomes 0,1,1,1,1,1,1,1 and 7 is returned, converted to
                ' the function's String result.
                p基本モードのミックスモード_RW = st
                Exit Function
            Case 4
                ' The string is rebuilt only from an array with exactly nine elements (0 to 8). A
                ' nonzero element becomes "1" and zero becomes "0". The captions are refreshed in
                ' either case.
                If UBound(Indexs) = 8 Then
                    変更前 = ""
                    For i_1 = 1 To 8
                        変更前 = 変更前 & IIf(Indexs(i_1), "1", "0")
                    Next i_1
                End If
                gggbol = p基本モードメニューテキストSET(変更前)
            Case 976824
                ' Applying a mix mode forces base mode 1 before the character-data arrays are
                ' reset and rebuild mode 9 is requested.
                If p基本モード <> 1 Then p基本モード = 1
                With gmアプリ固有クラス
                    .aa文字データー基本配列の設定(False)
                    .aa文字データー使用配列の設定(.pカード枚数CURVAL, 0)
                    .aa再作成モードの設定(9)
                End With
        End Select
        p基本モードのミックスモード_RW = 変更前
    End Function

    Friend Property p配色データー背景色pct現在のカード() As Integer
        Get
            p配色データー背景色pct現在のカード = p配色データー_RW(17310, 2)
        End Get
        Set(value As Integer)
            p配色データー_RW(17320, 2, CStr(value)) '現在のカード背景
        End Set
    End Property
    Friend Property p配色データー背景色() As Integer
        Get
            p配色データー背景色 = p配色データー_RW(17310, 1)
        End Get
        Set(value As Integer)
            p配色データー_RW(17320, 1, CStr(value)) 'ウインドウ背景
        End Set
    End Property
    Friend Property p配色データー(ByVal TypeID As Integer) As Integer
        Get
            p配色データー = p配色データー_RW(17310, TypeID)
        End Get
        Set(ByVal Value As Integer)
            p配色データー_RW(17320, TypeID, CStr(Value))
        End Set
    End Property
    Friend Function p配色データーを全て設定(Optional ByRef rウインドウ背景 As Integer = 0, Optional ByRef r現在カード背景 As Integer = 0, Optional ByRef r文字色1 As Integer = 0, Optional ByRef r文字色2 As Integer = 0, Optional ByRef r文字色3 As Integer = 0, Optional ByRef r文字色4 As Integer = 0, Optional ByRef r文字色5 As Integer = 0, Optional ByRef r当りカード As Integer = 0, Optional ByRef r枠色1 As Integer = 0, Optional ByRef r枠色2 As Integer = 0, Optional ByRef r枠色3 As Integer = 0, Optional ByRef r枠色4 As Integer = 0) As String
        p配色データーを全て設定 = p配色データー_RW(222, 0, "", rウインドウ背景, r現在カード背景, r文字色1, r文字色2, r文字色3, r文字色4, r文字色5, r当りカード, r枠色1, r枠色2, r枠色3, r枠色4)
    End Function
    Friend Function p配色データーを全ての実体に設定(ByRef TypeID As Integer) As Boolean
        gggstr = p配色データー_RW(333, TypeID)
        p配色データーを全ての実体に設定 = True
    End Function
    Private Function p配色データー_RW(ByRef プロパコマンド As Integer, Optional ByRef TypeID As Integer = 0, Optional ByRef s As String = "", Optional ByRef rウインドウ背景 As Integer = 0, Optional ByRef r現在カード背景 As Integer = 0, Optional ByRef r文字色1 As Integer = 0, Optional ByRef r文字色2 As Integer = 0, Optional ByRef r文字色3 As Integer = 0, Optional ByRef r文字色4 As Integer = 0, Optional ByRef r文字色5 As Integer = 0, Optional ByRef r当りカード As Integer = 0, Optional ByRef r枠色1 As Integer = 0, Optional ByRef r枠色2 As Integer = 0, Optional ByRef r枠色3 As Integer = 0, Optional ByRef r枠色4 As Integer = 0) As String

        ' strKEY holds the twelve current color values in slots 1 to 12. intBRUSH holds the
        ' defaults, intBRUSH2 the last values already applied, and intカードブラシ the brush handles,
        ' which exist only for slots 8 to 12.
        Static strKEY(12) As Integer
        Static intBRUSH2(12) As Integer
        Static intBRUSH(12) As Integer
        Static intカードブラシ(12) As Integer

        Dim ループi As Integer
        Dim 値 As Integer
        Dim strIni As String
        Dim strAry() As String = {""}

        Select Case プロパコマンド
            Case 17200
                p配色データー_RW = "p配色データー"
                Exit Function
            Case 17300
                '----------------------------------------------------------------------------------------------------------------------
                intBRUSH(1) = &H99FFBB '/* 色リフレッシュ用ブラシの定義            ウインドウ背景 */
                intBRUSH(2) = &H881100      '全体の背景          '現在のカード背景'
                intBRUSH(3) = &HFF0000      '                    '文字色１
                intBRUSH(4) = &HFF          '                    '文字色２
                intBRUSH(5) = &H8000           'ずれる構造の時に、前面カード背景として使われる
                intBRUSH(6) = &H404040
                intBRUSH(7) = &HC000C0         '当りカード
                ' ToWin32 gives the Win32 color layout that CreateSolidBrush expects for the brush
                ' slots.
                intBRUSH(8) = System.Drawing.ColorTranslator.ToWin32(System.Drawing.Color.Red)
                intBRUSH(9) = &HC000
                intBRUSH(10) = &HFF8080 'インフォメーション

                '枠色                 '通常カード
                '                     'ワン枠
                '                     'ダブル枠
                '                     'トリプル枠
                intBRUSH(11) = &H80FF
                intBRUSH(12) = &HFF00FF
                For ループi = 1 To 12
                    strKEY(ループi) = intBRUSH(ループi)
                    ' The -1 marker makes every slot differ from strKEY, so the second Select Case
                    ' creates brushes for slots 8 to 12 right after loading the defaults.
                    intBRUSH2(ループi) = -1
                    intカードブラシ(ループi) = 0
                Next ループi

            Case 99
                For ループi = 8 To 12
                    ' Each handle is zeroed after deletion, so running this command twice does not
                    ' delete a handle again.
                    If intカードブラシ(ループi) <> 0 Then Call DeleteObject(intカードブラシ(ループi)) : intカードブラシ(ループi) = 0
                Next

            Case 222
                strKEY(1) = rウインドウ背景
                strKEY(2) = r現在カード背景
                strKEY(3) = r文字色1
                strKEY(4) = r文字色2
                strKEY(5) = r文字色3
                strKEY(6) = r文字色4
                strKEY(7) = r文字色5
                strKEY(8) = r当りカード
                strKEY(9) = r枠色1
                strKEY(10) = r枠色2
                strKEY(11) = r枠色3
                strKEY(12) = r枠色4

            Case 333
                'Urouro専用（今のところ）の命令
                Call ooウロウロ.aa配色データーを全ての実体に設定(strKEY, intカードブラシ, TypeID)
            Case 17340
                strIni = ""
                For ループi = 1 To 12
                    ' Writes all twelve values, each followed by a comma, including the last one.
                    strIni = strIni & strKEY(ループi) & ","
                Next
                p配色データー_RW = ⅩIniデーター文_RW(17340, "p配色データー", strIni)
                Exit Function
            Case 17330
                strIni = ⅩIniデーター文_RW(17330, "", s)
                ' Values are applied only when the split yields exactly twelve parts. Each one
                ' goes through the p配色データー property, and so through command 17320: it is checked
                ' by Ⅹ色の値の検査修正値, and a brush is rebuilt for each changed slot from 8 to 12.
                If 12 = Ⅹ文をカットして配列にする(strIni, ",", strAry, False) Then
                    p配色データー(1) = Val(strAry(1))
                    p配色データー(2) = Val(strAry(2))
                    p配色データー(3) = Val(strAry(3))
                    p配色データー(4) = Val(strAry(4))
                    p配色データー(5) = Val(strAry(5))
                    p配色データー(6) = Val(strAry(6))
                    p配色データー(7) = Val(strAry(7))
                    p配色データー(8) = Val(strAry(8))
                    p配色データー(9) = Val(strAry(9))
                    p配色データー(10) = Val(strAry(10))
                    p配色データー(11) = Val(strAry(11))
                    p配色データー(12) = Val(strAry(12))
                End If
            Case 17310
                ループi = Ⅹ数値範囲Int(1, 12, TypeID)
                p配色データー_RW = strKEY(ループi)
                Exit Function
            Case 17320
                ループi = Ⅹ数値範囲Int(1, 12, TypeID)
                値 = Ⅹ色の値の検査修正値(Val(s))
                ' An unchanged color returns early, which skips the brush loop below.
                If strKEY(ループi) = 値 Then '色に変わりがなかったら
                    p配色データー_RW = 値 : Exit Function
                End If
                strKEY(ループi) = 値

            Case 336998
                '※↓↓↓ゲームに関連しないモードダイアログ↓↓↓──────
                gggbol = 色とフォントの設定Dlg.色設定ダイアログShow0(ppゲーム実行中, 5582, "ウインドウと、カードの色と、フォントを、設定", intBRUSH, strKEY, pフォント名DEF, pフォント名, pフォント太字DEF, pフォント太字)
                '※↑↑↑ゲームに関連しないモードダイアログ↑↑↑──────

        End Select

        Select Case プロパコマンド
            Case 17320, 17300, 222
                For ループi = 1 To 12
                    ' Only changed slots are processed. Slots 1 to 7 are just recorded, while
                    ' slots 8 to 12 have their old brush deleted before a new solid brush replaces
                    ' it, so no handle is overwritten while still alive.
                    If (intBRUSH2(ループi) <> strKEY(ループi)) Then
                        intBRUSH2(ループi) = strKEY(ループi)
                        If 8 <= ループi Then
                            If intカードブラシ(ループi) <> 0 Then Call DeleteObject(intカードブラシ(ループi)) : intカードブラシ(ループi) = 0
                            intカードブラシ(ループi) = CreateSolidBrush(strKEY(ループi))
                        End If
                    End If
                Next ループi
        End Select

        ' Every command that reaches this line returns "0", not a color.
        p配色データー_RW = "0"
    End Function
    Friend Function pフォント名pフォント太字同時設定(ByRef フォント名 As String, ByRef フォント太字 As Boolean) As Boolean
        ' While the flag is True, both font dispatchers return before requesting rebuild mode 2.
        ' After both values are set the flag is cleared, and no rebuild request is made.
        mフォント名フォント太字同時設定 = True
        pフォント太字 = フォント太字
        pフォント名 = フォント名
        mフォント名フォント太字同時設定 = False
        pフォント名pフォント太字同時設定 = True

    End Function

    Friend Property pフォント名() As String
        Get
            pフォント名 = pフォント名_RW(17310)
        End Get
        Set(value As String)
            pフォント名_RW(17320, value)
            If ooウロウロ IsNot Nothing Then
                ' The GDI font step runs on every name assignment, including assignments made
                ' during the combined name-and-bold set.
                Call ooウロウロ.aaフォントGDI作成と破棄(4)
            End If
        End Set
    End Property
    Friend ReadOnly Property pフォント名DEF() As String
        Get
            pフォント名DEF = pフォント名_RW(17305)
        End Get
    End Property

    Private Function pフォント名_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "") As String
        Static p標準フォント名 As String
        Static p標準フォント名DEF As String
        Select Case プロパコマンド
            Case 17200 : pフォント名_RW = "pフォント名" : Exit Function
            Case 17300 'ロード時の初期化
                ' At load, the font of pct文字画像用 becomes both the current and the default name.
                p標準フォント名 = pct文字画像用.Font.Name
                p標準フォント名DEF = p標準フォント名
            Case 17305
                pフォント名_RW = p標準フォント名DEF
                Exit Function
            Case 17310
                pフォント名_RW = p標準フォント名
                Exit Function
            Case 17320 'Propertyフォント名
                p標準フォント名 = s
            Case 17340 : pフォント名_RW = ⅩIniデーター文_RW(17340, "pフォント名", p標準フォント名) : Exit Function
            Case 17330
                p標準フォント名 = ⅩIniデーター文_RW(17330, "", s)
        End Select
        ' Only the load, INI-load and write commands continue past this point. Any other code not
        ' already exited reaches the common return of the current name.
        Select Case プロパコマンド
            Case 17300, 17330
                '処理無し。
            Case 17320
                '処理無し。
            Case Else
                GoTo Lbl_return
        End Select
        If mフォント名フォント太字同時設定 = True Then pフォント名_RW = p標準フォント名 : Exit Function
        ' Loading from INI does not request a rebuild. Only a direct write asks for rebuild mode
        ' 2.
        If プロパコマンド = 17320 Then
            Call gmアプリ固有クラス.
                aa再作成モードの設定(2)
        End If
Lbl_return:
        pフォント名_RW = p標準フォント名

    End Function

    Friend ReadOnly Property pフォント太字DEF() As Boolean
        Get
            Return pフォント太字_RW(17305)
        End Get
    End Property
    Friend Property pフォント太字() As Boolean
        Get
            ' The dispatcher returns the flag as text, and the assignment converts it back to
            ' Boolean.
            pフォント太字 = pフォント太字_RW(17310)
        End Get
        Set(value As Boolean)
            pフォント太字_RW(17320, CStr(value))
            If ooウロウロ IsNot Nothing Then
                Call ooウロウロ.aaフォントGDI作成と破棄(4)
            End If
        End Set
    End Property
    Private Function pフォント太字_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "") As String
        Static p標準フォント太字 As Boolean
        Static p標準フォント太字DEF As Boolean
        Select Case プロパコマンド
            Case 17200 : pフォント太字_RW = "pフォント太字" : Exit Function
            Case 17300
                p標準フォント太字 = True
                p標準フォント太字DEF = p標準フォント太字
            Case 17305
                pフォント太字_RW = CStr(p標準フォント太字DEF)
                Exit Function
            Case 17310
                pフォント太字_RW = CStr(p標準フォント太字)
                Exit Function
            Case 17320
                ' The text comes from CStr of a Boolean or from the INI. A string that is neither
                ' Boolean nor numeric text makes CBool throw.
                p標準フォント太字 = CBool(s)
            Case 17340 : pフォント太字_RW = ⅩIniデーター文_RW(17340, "pフォント太字", CStr(p標準フォント太字)) : Exit Function
            Case 17330
                p標準フォント太字 = CBool(ⅩIniデーター文_RW(17330, "", s))

        End Select
        ' Mirrors the font-name dispatcher: only codes 17300, 17330 and 17320 pass this point, and
        ' only 17320 requests rebuild mode 2 when no combined set is in progress.
        Select Case プロパコマンド
            Case 17300, 17330

            Case 17320

            Case Else
                GoTo Lbl_return
        End Select
        If mフォント名フォント太字同時設定 Then pフォント太字_RW = CStr(p標準フォント太字) : Exit Function
        If プロパコマンド = 17320 Then Call gmアプリ固有クラス.aa再作成モードの設定(2)

Lbl_return:
        pフォント太字_RW = CStr(p標準フォント太字)

    End Function


End Class
