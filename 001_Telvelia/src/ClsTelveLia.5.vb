' Holds the game settings for card count, background image display, card trail display, colors,
' background brightness and card speed. Each setting sits behind a dispatcher function that takes
' a numeric command, and the typed properties are thin wrappers around it. The codes are used the
' same way throughout: 17200 returns the setting name, 17300 loads defaults, 17305 returns the
' default, 17310 reads, 17320 writes with clamping, 17340 formats the value for the INI file
' through ⅩIniデーター文_RW and 17330 parses it back. Values live in Static locals of each dispatcher,
' so they hold meaningful data only after 17300 has run. Card count and colors also push changes
' to menu check marks, card brushes and redraws.
Option Strict On
Option Explicit On

Partial Public Class ClsTelveLia


#Region "ゲーム設定"


#Region "□ ゲーム設定"
#Region "カード枚数"

    '●カード枚数の型式



#Region "カード枚数 部品"

    ''' <summary>
    ''' Command 371 matches no case in either Select, so this only returns the current count as text
    ''' without touching state or the menu.
    ''' </summary>
    Friend Function mn1gameカード枚数指定Do_Enabled設定() As String
        Return p現在のカード枚数_RW(371)
    End Function

    ''' <summary>
    ''' cUser1形 is handled in the second Select, which re-marks each menu item as checked only if
    ''' its Tag equals the current count, then returns that count.
    ''' </summary>
    Friend Function mn1gameカード枚数指定DoNextUp() As String
        Return p現在のカード枚数_RW(cUser1形)
    End Function

    Friend ReadOnly Property p現在のカード枚数MenuIndex As Integer
        Get
            ' Returns the index of the checked menu item. If no item is checked it falls through
            ' and returns the card count itself, and if the menu array is not set up it returns 2.
            Return CInt(p現在のカード枚数_RW(1010365))
        End Get
    End Property

    Friend Property p現在のカード枚数 As Integer
        Get
            Return CInt(p現在のカード枚数_RW(17310))
        End Get
        Set(ByVal keys As Integer)
            ' The write clamps to 20..168 and then snaps to a menu size, so reading back can give
            ' a different number than the one set.
            p現在のカード枚数_RW(17320, CStr(keys))
        End Set
    End Property

    ''' <summary>
    ''' kx is the current count, la is the menu item array and ky..kz is its index range; 17300
    ''' fills all of them through frmMain.aaメニューオブジェ設定. s is ByRef because 17350 writes the resolved
    ''' index back into it.
    ''' </summary>
    Friend Function p現在のカード枚数_RW(ByRef プロパコマンド As Integer, _
    Optional ByRef s As String = "") As String 'プロパティ
        Static kx As Integer
        Static ky As Integer
        Static kz As Integer
        Static la() As ToolStripMenuItem
        Dim i As Integer
        Dim keys As Integer
        Dim t As Integer
        Select Case プロパコマンド
            Case 17200 : Return "p現在のカード枚数"
            Case 17300
                ' The default count of 50 is set before the menu array is fetched, and the second
                ' Select then checks the matching item.
                kx = 50
                frmMain.aaメニューオブジェ設定("p現在のカード枚数", la, ky, kz)
            Case 17310 : Return CStr(kx)
            Case 17320
                ' If the menu Tags were 52 and 104, a request of 60 would become 104, and a
                ' request of 10 would first be raised to 20 and then snap to 52. A request above
                ' every Tag keeps the clamped value.
                keys = Ⅹ数値範囲Int(20, 168, CInt(Val(s)))
                kx = keys
                '選択するカード枚数を、メニューのあるカード枚数に置き換える
                For i = ky To kz
                    ' Tag is read with Val, so a non-numeric Tag counts as 0 and can never be at
                    ' or above the clamped request.
                    t = CInt(Val(la(i).Tag))
                    If keys <= t Then
                        kx = t
                        Exit For
                    End If
                Next
            Case 17350
                ' An index of -1 means use the item that is currently checked; when nothing is
                ' checked, index 1 is used.
                If Val(s) = -1 Then
                    For i = ky To kz
                        If la(i).Checked Then
                            s = CStr(i)
                            Exit For
                        End If
                    Next
                    If Val(s) = -1 Then s = CStr(1)
                End If
                ' The index is clamped to ky..kz before la is indexed. Assigning through the
                ' property re-runs 17320, which snaps the value and updates the check marks.
                p現在のカード枚数 = CInt(Val(la(Ⅹ数値範囲Int(ky, kz, CInt(Val(s)))).Tag))
                With gmアプリ固有クラス
                    ' After the count changes, the mouse-event handler is called with both card
                    ' picture boxes and the cards are re-laid out and redrawn; then the card-type
                    ' timer is started and the dialog flag is cleared.
                    gggbol = .aaフォームマウスイベント処理(-123456789, 0, _
                                               frmMain.pctCard00, frmMain.pctCard01, False)
                    aaカードの配置と再描画(1, 0, False)
                End With
                frmMain.Timカード型変更.Enabled = True
                gmDlgゲームカード型を設定_は_ゲーム開始時には表示されている = False
            Case 17340 : Return ⅩIniデーター文_RW(17340, "p現在のカード枚数", CStr(kx))
            ' Loading goes through the property, so a value read from the INI is clamped and
            ' snapped just like a menu choice.
            Case 17330 : p現在のカード枚数 = CInt(Val(ⅩIniデーター文_RW(17330, "", s)))
            Case 1010365 'キー入力時にラジオボタンの操作を反映
                Try
                    For i = ky To kz
                        If la(i).Checked Then Return CStr(i)
                    Next
                Catch
                    ' An exception here, for example when la has not been filled yet, yields 2.
                    Return "2"
                End Try
        End Select
        Select Case プロパコマンド
            ' The Try swallows the error raised when la is still Nothing, so these commands work
            ' before the menu exists.
            Case cUser1形, 17300, 17320, 17330
                Try
                    For i = ky To kz
                        la(i).Checked = CBool(kx = Val(la(i).Tag))
                    Next
                Catch
                End Try
        End Select
        ' Writes, unknown codes and the fall-through from 1010365 all return the current count.
        Return CStr(kx)

    End Function

#End Region

#End Region
#Region "ゲーム背景画像を表示 Fun _RW(cpゲーム背景画像を表示Menuindex) Bol False"

    ''' <summary>
    ''' Adds the two labels from codes 100 and 101, so a list index equals the stored value, with 0
    ''' being する.
    ''' </summary>
    Friend Function pゲーム背景画像を表示_ListBox初期化(ByRef lst As ListBox) As Boolean
        With lst
            .Items.Clear()
            For i As Integer = 0 To 1
                .Items.Add(pゲーム背景画像を表示_RW(100 + i))
            Next
            .SelectedIndex = pゲーム背景画像を表示
        End With
        Return True
    End Function

    Friend ReadOnly Property pゲーム背景画像を表示DEF() As Integer
        Get
            Return CInt(pゲーム背景画像を表示_RW(17305))
        End Get
    End Property

    Friend Property pゲーム背景画像を表示BOOL() As Boolean
        Get
            ' The stored value 0 means true; the setter maps True back to 0.
            Return CInt(pゲーム背景画像を表示_RW(17310)) = 0
        End Get
        Set(ByVal keys As Boolean)
            pゲーム背景画像を表示_RW(17320, CStr(IIf(keys, "0", "1")))
        End Set
    End Property

    Friend Property pゲーム背景画像を表示() As Integer
        Get
            Return CInt(pゲーム背景画像を表示_RW(17310))
        End Get
        Set(ByVal keys As Integer)
            pゲーム背景画像を表示_RW(17320, CStr(keys))
        End Set
    End Property

    Private Function pゲーム背景画像を表示_RW(ByVal プロパコマンド As Integer, _
    Optional ByVal s As String = "") As String
        ' The labels are indexed by the command minus 100.
        Static kn() As String = New String() {"する", "しない"}
        Static kz As Integer
        Dim keys As Integer = kz
        Dim t As Integer
        Select Case プロパコマンド
            Case 100 To 101
                t = プロパコマンド - 100
                Return kn(t)
            Case 17200 : Return "pゲーム背景画像を表示"
            Case 17300
                ' The default is 0, matching what 17305 returns.
                kz = 0
            Case 17305
                Return CStr(0)
            Case 17310 : Return CStr(kz)
            Case 17320, 17350
                ' Input outside 0..1 is clamped, so "5" becomes 1, and a non-numeric string
                ' becomes 0 through Val.
                kz = Ⅹ数値範囲Int(0, 1, CInt(Val(s)))
            Case 17340 : Return ⅩIniデーター文_RW(17340, "pゲーム背景画像を表示", CStr(kz))
            Case 17330 : kz = Ⅹ数値範囲Int(0, 1, CInt(Val(ⅩIniデーター文_RW(17330, "", s))))
        End Select
        If keys <> kz Or プロパコマンド = 17330 Then
        End If
        Return CStr(kz)

    End Function

#End Region
#Region "カード移動の軌跡を残す"

    ''' <summary>
    ''' Same pattern as the background list: index 0 is 残す and matches the stored value.
    ''' </summary>
    Friend Function pカード移動の軌跡を残す_ListBox初期化(ByRef lst As ListBox) As Boolean
        With lst
            .Items.Clear()
            For i As Integer = 0 To 1
                .Items.Add(pカード移動の軌跡を残す_RW(100 + i))
            Next
            .SelectedIndex = pカード移動の軌跡を残す
        End With
        Return True
    End Function

    Friend ReadOnly Property pカード移動の軌跡を残すDEF() As Integer
        Get
            Return CInt(pカード移動の軌跡を残す_RW(17305))
        End Get
    End Property

    Friend Property pカード移動の軌跡を残すBOOL() As Boolean
        Get
            Return CInt(pカード移動の軌跡を残す_RW(17310)) = 0
        End Get
        Set(ByVal keys As Boolean)
            pカード移動の軌跡を残す_RW(17320, CStr(IIf(keys, "0", "1")))
        End Set
    End Property

    Friend Property pカード移動の軌跡を残す() As Integer
        Get
            Return CInt(pカード移動の軌跡を残す_RW(17310))
        End Get
        Set(ByVal keys As Integer)
            pカード移動の軌跡を残す_RW(17320, CStr(keys))
        End Set
    End Property

    Private Function pカード移動の軌跡を残す_RW(ByVal プロパコマンド As Integer, _
    Optional ByVal s As String = "") As String
        Static kn() As String = New String() {"残す", "残さない"}
        Static kz As Integer
        Dim keys As Integer = kz
        Dim t As Integer
        Select Case プロパコマンド
            Case 100 To 101
                t = プロパコマンド - 100
                Return kn(t)
            Case 17200 : Return "pカード移動の軌跡を残す"
            Case 17300
                ' The default is 1, the second label, so the BOOL property reads False until it is
                ' changed.
                kz = 1
            Case 17305
                Return CStr(1)
            Case 17310 : Return CStr(kz)
            Case 17320, 17350
                kz = Ⅹ数値範囲Int(0, 1, CInt(Val(s)))
            Case 17340 : Return ⅩIniデーター文_RW(17340, "pカード移動の軌跡を残す", CStr(kz))
            Case 17330 : kz = Ⅹ数値範囲Int(0, 1, CInt(Val(ⅩIniデーター文_RW(17330, "", s))))
        End Select
        Return CStr(kz)
    End Function

#End Region
#Region "色"

#Region "ゲーム色"

    ''' <summary>
    ''' Deletes both GDI brushes; the TypeID of 0 is ignored by this command.
    ''' </summary>
    Friend Function pゲーム配色のブラシ削除() As Integer
        Return CInt(pゲーム配色_RW(323241, CStr(0), 0))
    End Function

    Friend ReadOnly Property pゲーム配色ウインドDEF() As Integer
        Get
            Return CInt(pゲーム配色_RW(17305, , 1))
        End Get
    End Property
    Friend Property pゲーム配色ウインド() As Integer
        Get
            Return CInt(pゲーム配色_RW(17310, , 1))
        End Get
        Set(ByVal keys As Integer)
            pゲーム配色_RW(17320, CStr(keys), 1)
        End Set
    End Property

    Friend ReadOnly Property pゲーム配色ひらがなDEF() As Integer
        Get
            Return CInt(pゲーム配色_RW(17305, , 3))
        End Get
    End Property
    Friend Property pゲーム配色ひらがな() As Integer
        Get
            Return CInt(pゲーム配色_RW(17310, , 3))
        End Get
        Set(ByVal keys As Integer)
            pゲーム配色_RW(17320, CStr(keys), 3)
        End Set
    End Property

    Friend ReadOnly Property pゲーム配色カタカナDEF() As Integer
        Get
            Return CInt(pゲーム配色_RW(17305, , 4))
        End Get
    End Property
    Friend Property pゲーム配色カタカナ() As Integer
        Get
            Return CInt(pゲーム配色_RW(17310, , 4))
        End Get
        Set(ByVal keys As Integer)
            pゲーム配色_RW(17320, CStr(keys), 4)
        End Set
    End Property

    ''' <summary>
    ''' cls holds the current colors for TypeID 1..4 and clsDef holds the defaults. kn and kバックカラー
    ''' are GDI brush handles made from cls(3) and cls(4). b marks when those brushes must be
    ''' rebuilt. Only 17305, 17310, 17340 and 323241 return a value; every other command returns an
    ''' empty string.
    ''' </summary>
    Friend Function pゲーム配色_RW(ByRef プロパコマンド As Integer, _
    Optional ByRef s As String = "", Optional ByRef TypeID As Integer = 1) As String 'プロパティ
        Static cls(4) As Integer
        Static clsDef(4) As Integer
        Static kn As Integer = 0
        Static kバックカラー As Integer = 0
        Dim keys As Integer
        Dim b As Boolean = False
        Select Case プロパコマンド
            Case 17200 : Return "pゲーム配色"
            Case 17300
                clsDef(1) = &HFFA0 '&HFF00はNGなのか？
                clsDef(2) = &HFFFFFF
                clsDef(3) = &HFF
                clsDef(4) = &HFF0000
                For i As Integer = 1 To 4
                    cls(i) = clsDef(i)
                Next
                b = True
            Case 17305
                ' An out-of-range TypeID is clamped, so 7 reads type 4 and 0 reads type 1.
                keys = Ⅹ数値範囲Int(1, 4, TypeID)
                Return CStr(clsDef(keys))
            Case 17310
                keys = Ⅹ数値範囲Int(1, 4, TypeID)
                Return CStr(cls(keys))
            Case 17320
                keys = Ⅹ数値範囲Int(1, 4, TypeID)
                cls(keys) = Ⅹ色の値の検査修正値(CInt(Val(s)))
                ' Only types 3 and 4 feed the brushes, so only writes to them trigger a rebuild.
                b = (keys = 3) Or (keys = 4)
            Case 17340
                ' The output is tmp000 followed by the four color values as decimals, each
                ' followed by a comma.
                Dim dm As String = ("tmp000,")
                For i As Integer = 1 To 4
                    dm &= (CStr(cls(i)) & ",")
                Next
                Return ⅩIniデーター文_RW(17340, "pゲーム配色", dm)
            Case 17330
                Dim dt() As String = New String() {""}
                Dim dm As String = ⅩIniデーター文_RW(17330, "", s)
                ' Pieces 2..5 become colors 1..4 only when the split yields exactly five pieces.
                ' Otherwise the colors stay as they were, but the brushes are still rebuilt.
                If Ⅹ文をカットして配列にする(dm, ",", dt, False) = 5 Then
                    For i As Integer = 1 To 4
                        cls(i) = Ⅹ色の値の検査修正値(CInt(Val(dt(i + 1))))
                    Next
                End If
                b = True
            Case 323241
                If kn <> 0 Then Call DeleteObject(kn) 'ブラシハンドル削除
                If kバックカラー <> 0 Then Call DeleteObject(kバックカラー)
                Return "1"
        End Select

        '※中レベル以上、左上のカードは文字・背景色とも全く同じ色になる
        Select Case プロパコマンド
            Case 17300, 17320, 17330
                If b Then
                    Dim ptシステム色文字 As Integer = cls(3)
                    Dim ptBackColor As Integer = cls(4)
                    ' The old handle is deleted before a new brush is created, so GDI handles do
                    ' not pile up on each change.
                    If kn <> 0 Then Call DeleteObject(kn) 'ブラシハンドル削除
                    kn = CreateSolidBrush(ptシステム色文字)
                    If kバックカラー <> 0 Then Call DeleteObject(kバックカラー) 'ブラシハンドル削除
                    kバックカラー = CreateSolidBrush(ptBackColor)
                    ' Even-numbered cards 1..168 get cls(4) text with the kバックカラー frame, and
                    ' odd-numbered cards get cls(3) text with the kn frame.
                    For i As Integer = 1 To 168
                        Dim pp As Boolean = CBool(i Mod 2 = 0)
                        With mカード配列(i)
                            .文字色 = CInt(IIf(pp, ptBackColor, ptシステム色文字))
                            .枠ブラシ = CInt(IIf(pp, kバックカラー, kn))
                        End With
                    Next
                End If
                ' The redraw does not depend on b, so writing type 1 or 2 during a game still
                ' redraws the cards.
                If ppゲーム実行中 Then
                    Call aaカードの配置と再描画(3, 0, False)
                End If
        End Select
        Return ""
    End Function

    Friend Sub pゲーム背景の明るさListBoxに設定(ByRef box As ListBox)
        ' The lower bound of -1 lets an empty list end with no selection. A stored 5 in a
        ' three-item list selects index 2.
        If box IsNot Nothing Then box.SelectedIndex = ( _
        Ⅹ数値範囲Int(-1, box.Items.Count - 1, pゲーム背景の明るさ))
    End Sub

    Friend Sub pゲーム背景の明るさListBoxから読出し(ByRef box As ListBox)
        ' An unselected list gives -1, which the 17320 clamp stores as 0.
        If box IsNot Nothing Then pゲーム背景の明るさ = box.SelectedIndex
    End Sub

    ''' <summary>
    ''' Turns a list index into a brightness multiplier through command 17500.
    ''' </summary>
    Friend Function pゲーム背景の明るさ実効値(ByVal Idx As Integer) As Single
        Return CSng(pゲーム背景の明るさ_RW(17500, CStr(Idx)))
    End Function

    Friend ReadOnly Property pゲーム背景の明るさDEF() As Integer
        Get
            Return CInt(pゲーム背景の明るさ_RW(17305))
        End Get
    End Property
    Friend Property pゲーム背景の明るさ() As Integer
        Get
            Return CInt(pゲーム背景の明るさ_RW(17310))
        End Get
        Set(ByVal keys As Integer)
            pゲーム背景の明るさ_RW(17320, CStr(keys))
        End Set
    End Property

    Friend Function pゲーム背景の明るさ_RW(ByRef プロパコマンド As Integer, _
    Optional ByRef s As String = "") As String
        ' The multiplier table for indexes 0..5, filled by 17300.
        Static clsCol(5) As Single
        Static kz As Integer
        Select Case プロパコマンド
            Case 17200 : Return "pゲーム背景の明るさ"
            Case 17300
                clsCol(0) = 0.6!
                clsCol(1) = 0.8!
                clsCol(2) = 1.0!
                clsCol(3) = 1.2!
                clsCol(4) = 1.4!
                clsCol(5) = 1.6!
                ' The default index 3 maps to the multiplier 1.2.
                kz = 3
            Case 17305 : Return CStr(3)
            Case 17310 : Return CStr(Ⅹ数値範囲Int(0, 5, kz))
            Case 17320
                kz = Ⅹ数値範囲Int(0, 5, CInt(Val(s)))
            Case 17350
                kz = Ⅹ数値範囲Int(0, 5, CInt(Val(s)))
            Case 17340 : Return ⅩIniデーター文_RW(17340, "pゲーム背景の明るさ", CStr(kz))
            Case 17330 : kz = Ⅹ数値範囲Int(0, 5, CInt(Val(ⅩIniデーター文_RW(17330, "", s))))
            ' Input "9" clamps to 5 and gives 1.6, and "-2" clamps to 0 and gives 0.6.
            Case 17500 : Return CStr(clsCol(Ⅹ数値範囲Int(0, 5, CInt(Val(s)))))
        End Select
        ' Every path ending here clamps kz, so an index outside 0..5 never escapes the dispatcher.
        Return CStr(Ⅹ数値範囲Int(0, 5, kz))
    End Function

    ''' <summary>
    ''' Works the same way as the brightness list, with -1 allowed so an empty list ends with no
    ''' selection.
    ''' </summary>
    Friend Sub pカードスピードListBoxに設定(ByRef box As ListBox)
        If box IsNot Nothing Then box.SelectedIndex = ( _
        Ⅹ数値範囲Int(-1, box.Items.Count - 1, pカードスピード))
    End Sub

    Friend Sub pカードスピードListBoxから読出し(ByRef box As ListBox)
        If box IsNot Nothing Then pカードスピード = box.SelectedIndex
    End Sub

    ''' <summary>
    ''' Turns a speed list index into its effective value through command 17500 of pカードスピード_RW.
    ''' </summary>
    Friend Function pカードスピード実効値(ByVal Idx As Integer) As Integer
        Return CInt(pカードスピード_RW(17500, CStr(Idx)))
    End Function

    Friend ReadOnly Property pカードスピードDEF() As Integer
        Get
            Return CInt(pカードスピード_RW(17305))
        End Get
    End Property
    Friend Property pカードスピード() As Integer
        Get
            Return CInt(pカードスピード_RW(17310))
        End Get
        Set(ByVal keys As Integer)
            pカードスピード_RW(17320, CStr(keys))
        End Set
    End Property

#End Region

#End Region

#End Region '□ ゲーム設定

#End Region 'ゲーム設定

End Class
