' Holds game settings for the Pitapeta class: the automatic image-switch interval and its tick
' counter, the card count, three colours, two two-choice options and brightness. Each setting
' lives in private or Static storage inside an _RW function that takes a numeric command and an
' optional string, and returns a string. By use in the code, 17300 initialises, 17310 reads, 17320
' writes with clamping, 17340 and 17330 pass the value through ⅩIniデーター文_RW, and 17200 returns the
' setting's name. The properties are thin wrappers over these commands. Menu-bound cases depend on
' 17300 having filled the Static menu array first.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Math
Imports System.Drawing.Color

Imports 五basCOMgame
Imports 五basゲーム専用共有
Imports 五clsUndo汎用
Imports 五clsUndo汎用_V2

Partial Public Class ClsPitapeta

  ''' <summary>
  ''' Copies each field of oku into uke. The ReDim gives uke a fresh polygon array sized to oku's
  ''' upper bound, filled point by point, so oku.ポリゴン must already be allocated.
  ''' </summary>
  Private Function zzカード型タイプコピー(ByRef uke As typeカード型, ByRef oku As typeカード型) As Boolean
    uke.メニュータイトル = oku.メニュータイトル
    uke.メニューに表示 = oku.メニューに表示
    uke.縦横比率 = oku.縦横比率
    uke.基準の倍数値横 = oku.基準の倍数値横
    uke.基準の倍数値縦 = oku.基準の倍数値縦
    uke.ポリゴン要素数 = oku.ポリゴン要素数
    Dim i%
    ReDim uke.ポリゴン(UBound(oku.ポリゴン))
    For i = 0 To UBound(oku.ポリゴン)
      uke.ポリゴン(i).X = oku.ポリゴン(i).X
      uke.ポリゴン(i).Y = oku.ポリゴン(i).Y
    Next i
    Return True
  End Function

  ''' <summary>
  ''' Sets the exit flag and clears the game, then shows the message with the main form's title. End
  ''' then stops the process at once, so no caller code after this call runs.
  ''' </summary>
  Private Function zzErrorAppEnd() As Boolean
    gmアプリ終了する = True
    aaゲームクリア(False)
    gggint = MsgBox("リソース確保のエラーが発生しました。　このアプリを終了します。" & vbCrLf & vbCrLf & "必要であれば、このアプリを再起動してください。", , frmMain.Text)
    End
    Return False
  End Function

#Region "シンプル・アド解禁「ゲーム用ファイルの自動切り替え」"

  ''' <summary>
  ''' True when the interval exceeds 1000. With the menu values, only 1000000 qualifies; 20, 60, 120
  ''' and 300 give False.
  ''' </summary>
  Friend Function pゲーム用ファイルの切り替え_タイムカウントオーバー() As Boolean
    Return pゲーム用ファイルの切り替え時間間隔_RW(67021)
  End Function

  ''' <summary>
  ''' Puts the counter above the largest allowed interval of 1000000, then calls the dialog's tick
  ''' handler directly with Nothing for sender and arguments.
  ''' </summary>
  Friend Function pゲーム用ファイルの切り替え_次の画像に_強制的に() As Boolean
    pゲーム用ファイルの切り替え_カレントカウント = 10000000
    DlgFileゲーム用.tim切り替えタイマー_Tick(Nothing, Nothing)
    Return True
  End Function

  ''' <summary>
  ''' Get advances the counter one step and reports whether it reached the interval. Set moves the
  ''' counter to the interval plus c星形; the assigned True or False is ignored.
  ''' </summary>
  Friend Property pゲーム用ファイルの切り替え_カレントカウント_満期() As Boolean
    Get
      Return pゲーム用ファイルの切り替え時間間隔_RW(20050)
    End Get
    Set(ByVal value As Boolean)
      Call pゲーム用ファイルの切り替え時間間隔_RW(200100, CStr(value))
    End Set
  End Property
  Friend Property pゲーム用ファイルの切り替え_カレントカウント() As Integer
    Get
      Return pゲーム用ファイルの切り替え時間間隔_RW(123400)
    End Get
    Set(ByVal value As Integer)
      Call pゲーム用ファイルの切り替え時間間隔_RW(123500, CStr(value))
    End Set
  End Property

  Friend Function aa_mn1gameゲーム画像の切り替え時間間隔Do_Click(ByRef Index As Integer) As String
    Return pゲーム用ファイルの切り替え時間間隔_RW(17350, CStr(Index))
  End Function
  Friend Property pゲーム用ファイルの切り替え時間間隔() As Integer
    Get
      Return pゲーム用ファイルの切り替え時間間隔_RW(17310)
    End Get
    Set(ByVal value As Integer)
      Call pゲーム用ファイルの切り替え時間間隔_RW(17320, CStr(value))
    End Set
  End Property
  ''' <summary>
  ''' Dispatcher for the switch timer. Statics keep the interval, the running count, the menu items
  ''' and their index range between calls. いま records the interval before the command, so the final
  ''' Select can tell whether it changed.
  ''' </summary>
  Friend Function pゲーム用ファイルの切り替え時間間隔_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "") As String
    Static c標準のデフォールト時間 As Integer
    Static 時間のカウント As Integer = 0
    Static mn1gameゲーム画像の切り替え時間間隔Do_() As ToolStripMenuItem
    Static iIndex先頭 As Integer
    Static iIndex末尾 As Integer
    Dim いま As Integer = c標準のデフォールト時間
    Dim aa As String
    Select Case プロパコマンド
      Case 67021
        Return CBool(c標準のデフォールト時間 > 1000)

      Case 123400
        Return CStr(時間のカウント)
      Case 123500
        時間のカウント = CInt(s)

      ' Example: with an interval of 60 and a count of 59, the count becomes 60, fin is True and
      ' the count resets to 0. The next 59 calls return False.
      Case 20050
        時間のカウント = 時間のカウント + 1
        Dim fin As Boolean = (時間のカウント >= c標準のデフォールト時間)
        If fin Then
          時間のカウント = 0
        End If
        Return CStr(fin)
      Case 200100
        時間のカウント = c標準のデフォールト時間 + c星形

      Case 17200 : Return "pゲーム用ファイルの切り替え時間間隔"

      ' Default interval is 60. aaメニューオブジェ設定 fills the menu array and the first and last index
      ' ByRef. Items 1 to 5 get Tags holding their interval values, which the check-mark loop
      ' below compares against.
      Case 17300
        c標準のデフォールト時間 = 60
        Call frmMain.aaメニューオブジェ設定("pゲーム用ファイルの切り替え時間間隔", mn1gameゲーム画像の切り替え時間間隔Do_, iIndex先頭, iIndex末尾)
        mn1gameゲーム画像の切り替え時間間隔Do_(1).Tag = "20"
        mn1gameゲーム画像の切り替え時間間隔Do_(2).Tag = "60"
        mn1gameゲーム画像の切り替え時間間隔Do_(3).Tag = "120"
        mn1gameゲーム画像の切り替え時間間隔Do_(4).Tag = "300"
        mn1gameゲーム画像の切り替え時間間隔Do_(5).Tag = "1000000"
        時間のカウント = 0
      Case 17310
        Return CStr(c標準のデフォールト時間)
      Case 17320
        ' Clamps to 20..1000000. For example, "5" becomes 20 and "0" or a non-number also becomes
        ' 20.
        c標準のデフォールト時間 = Ⅹ数値範囲Int(Val("20"), Val("1000000"), Val(s))

      Case 17350
        ' Maps a menu index to its interval; any index other than 1 to 4, including 0, selects
        ' 1000000.
        Select Case Val(s)
          Case 1
            c標準のデフォールト時間 = Val("20")
          Case 2
            c標準のデフォールト時間 = Val("60")
          Case 3
            c標準のデフォールト時間 = Val("120")
          Case 4
            c標準のデフォールト時間 = Val("300")
          Case Else 'case 5
            c標準のデフォールト時間 = Val("1000000")
        End Select
        c標準のデフォールト時間 = Ⅹ数値範囲Int(Val("20"), Val("1000000"), c標準のデフォールト時間)
        時間のカウント = 0

      Case 17340
        Return ⅩIniデーター文_RW(17340, "pゲーム用ファイルの切り替え時間間隔", CStr(c標準のデフォールト時間))
      Case 17330
        ' The loaded value is taken through Val without the 20..1000000 clamp used by 17320.
        c標準のデフォールト時間 = CInt(Val(ⅩIniデーター文_RW(17330, , s)))

    End Select

    ' Checks exactly the menu items whose Tag equals the interval. The Try absorbs failures, such
    ' as when the menu array was never filled.
    Select Case プロパコマンド
      Case 17300, 17320, 17330, 17350
        Try
          For i As Integer = iIndex先頭 To iIndex末尾
            mn1gameゲーム画像の切り替え時間間隔Do_(i).Checked = c標準のデフォールト時間 = Val(mn1gameゲーム画像の切り替え時間間隔Do_(i).Tag)
            If mn1gameゲーム画像の切り替え時間間隔Do_(i).Checked Then aa = mn1gameゲーム画像の切り替え時間間隔Do_(i).Text
          Next i
        Catch
        End Try
    End Select

    Select Case プロパコマンド
      Case 17320, 17350
        ' Raises the timer on/off event only on a real change. The timer is on for any interval
        ' below 1000000, so 1000000 acts as "off".
        If いま <> c標準のデフォールト時間 Then
          gggbol = イベントgAppEventMaker.MakeEvent画像切り替えタイマーのオンオフ(5540, c標準のデフォールト時間 < Val("1000000"), False)
        End If

    End Select
    ' Commands that did not return earlier fall through to here and return the interval. Integer
    ' properties accept that string by implicit conversion under Option Strict Off.
    Return CStr(c標準のデフォールト時間)

  End Function

#End Region

#Region "カードの枚数"


  Friend Function pカード枚数_現在の残り枚数() As Integer
    Return aa残りカード枚数()
  End Function


  Friend Function mn1gameカード枚数指定Do_Enabled設定() As String
    ' Command 371 matches no Case in the dispatcher, so this returns the current card count as
    ' text.
    Return p現在のカード枚数_RW(371)
  End Function

  Friend Function mn1gameカード枚数指定DoNextUp() As String
    Return p現在のカード枚数_RW(c星形)
  End Function

  Friend ReadOnly Property p現在のカード枚数MenuIndex() As Integer
    Get
      Return p現在のカード枚数_RW(1010365)
    End Get
  End Property


  Friend Property p現在のカード枚数() As Integer
    Get
      Return p現在のカード枚数_RW(17310)
    End Get
    Set(ByVal value As Integer)
      Call p現在のカード枚数_RW(17320, CStr(value))
    End Set
  End Property

  ''' <summary>
  ''' Dispatcher for the card count. Statics keep the count, the menu items, and ii and tagInt as
  ''' the first and last menu index filled by aaメニューオブジェ設定. The default is 81.
  ''' </summary>
  Friend Function p現在のカード枚数_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "") As String

    Static c初期値 As Integer
    Static mn1gameカード枚数指定Do_() As ToolStripMenuItem
    Static ii, tagInt As Integer
    Dim i, leCard数, TagドットX座標 As Integer
    Select Case プロパコマンド
      Case 17200 : Return "p現在のカード枚数"

      Case 17300
        c初期値 = 81
        Call frmMain.aaメニューオブジェ設定("p現在のカード枚数", mn1gameカード枚数指定Do_, ii, tagInt)

      Case 17310 : Return CStr(c初期値)
      Case 17320
        ' Clamps to 20..200, then rounds up to the first menu Tag at or above that value, scanning
        ' ii to tagInt in order. If no Tag is large enough, the clamped value is kept.
        leCard数 = Ⅹ数値範囲Int(20, 200, Val(s))
        c初期値 = leCard数
        For i = ii To tagInt
          TagドットX座標 = Val(mn1gameカード枚数指定Do_(i).Tag)
          If leCard数 <= TagドットX座標 Then
            c初期値 = TagドットX座標
            Exit For
          End If
        Next

      Case 17350
        ' An s of -1 means "use the currently checked item"; if none is checked, index 1 is used.
        ' The index is clamped to ii..tagInt.
        If Val(s) = -1 Then
          For i = ii To tagInt
            If mn1gameカード枚数指定Do_(i).Checked Then
              s = CStr(i)
              Exit For
            End If
          Next
          If Val(s) = -1 Then s = 1
        End If
        ' Assigning through the property runs 17320 again, so the Tag value is rounded and the
        ' check marks are synced. After that the cards are laid out and redrawn.
        p現在のカード枚数 = Val(mn1gameカード枚数指定Do_(Ⅹ数値範囲Int(ii, tagInt, Val(s))).Tag)
        Call aaカードの配置と再描画(1, 0, False)
        gmDlgゲームカード型を設定_は_ゲーム開始時には表示されている = False


      Case 17340
        Return ⅩIniデーター文_RW(17340, "p現在のカード枚数", CStr(c初期値))
      Case 17330
        p現在のカード枚数 = CInt(Val(ⅩIniデーター文_RW(17330, , s)))

      ' Returns the checked item's index, or "2" if the menu array cannot be read. With nothing
      ' checked, the code falls through and returns the count.
      Case 1010365
        Try
          For i = ii To tagInt
            If mn1gameカード枚数指定Do_(i).Checked Then
              Return CStr(i)
            End If
          Next
        Catch
          Return "2"
        End Try
    End Select

    Select Case プロパコマンド
      ' Re-syncs check marks so only items whose Tag equals the count are checked; command 10 also
      ' triggers this.
      Case 10, 17300, 17320, 17330
        Try
          For i = ii To tagInt
            mn1gameカード枚数指定Do_(i).Checked = c初期値 = Val(mn1gameカード枚数指定Do_(i).Tag)
          Next
        Catch
        End Try
    End Select
    Return CStr(c初期値)

  End Function

#End Region

#Region "色の設定"

  Friend ReadOnly Property pゲーム配色外枠DEF() As Integer
    Get
      Return pゲーム配色外枠_RW(17305)
    End Get
  End Property

  Friend Property pゲーム配色外枠() As Integer
    Get
      Return pゲーム配色外枠_RW(17310)
    End Get
    Set(ByVal value As Integer)
      Call pゲーム配色外枠_RW(17320, CStr(value))
    End Set
  End Property
  Private c外枠TRUE As Integer
  ''' <summary>
  ''' Outer frame colour. Set values pass through Ⅹ色の値の検査修正値, but values loaded with 17330 go
  ''' through CInt only. The default is 16711776.
  ''' </summary>
  Friend Function pゲーム配色外枠_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "") As String


    Select Case プロパコマンド
      Case 17200 : Return "pゲーム配色外枠"

      Case 17300
        c外枠TRUE = 16711776

      Case 17305 : Return CStr(16711776)
      Case 17310 : Return CStr(c外枠TRUE)

      Case 17320
        c外枠TRUE = Ⅹ色の値の検査修正値(Val(s))

      Case 17340
        Return ⅩIniデーター文_RW(17340, "pゲーム配色外枠", CStr(c外枠TRUE))
      Case 17330
        c外枠TRUE = CInt(ⅩIniデーター文_RW(17330, , s))
    End Select

    Select Case プロパコマンド
      Case 17320
        ' A new colour triggers a relayout only while the game runs and both motion modes are
        ' stopped.
        If ppスイスイフラフラ_いずれも停止している And ppゲーム実行中 Then
          Call aaカードの配置と再描画(3, 0, False)
        End If
    End Select
    Return ""
  End Function

  Friend ReadOnly Property pゲーム配色外枠ドラッグDEF() As Integer
    Get
      Return pゲーム配色外枠ドラッグ_RW(17305)
    End Get
  End Property

  Friend Property pゲーム配色外枠ドラッグ() As Integer
    Get
      Return pゲーム配色外枠ドラッグ_RW(17310)
    End Get
    Set(ByVal value As Integer)
      Call pゲーム配色外枠ドラッグ_RW(17320, CStr(value))
    End Set
  End Property
  Private c外枠_ドラッグ中 As Integer
  ''' <summary>
  ''' Frame colour used while dragging, default 65504. Unlike the outer frame, a change triggers no
  ''' redraw here.
  ''' </summary>
  Friend Function pゲーム配色外枠ドラッグ_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "") As String
    Select Case プロパコマンド
      Case 17200 : Return "pゲーム配色外枠ドラッグ"

      Case 17300
        c外枠_ドラッグ中 = 65504
      Case 17305 : Return CStr(65504)
      Case 17310 : Return CStr(c外枠_ドラッグ中)

      Case 17320
        c外枠_ドラッグ中 = Ⅹ色の値の検査修正値(Val(s))

      Case 17340
        Return ⅩIniデーター文_RW(17340, "pゲーム配色外枠ドラッグ", CStr(c外枠_ドラッグ中))
      Case 17330
        c外枠_ドラッグ中 = CInt(ⅩIniデーター文_RW(17330, , s))

    End Select

    Return ""
  End Function


  Friend ReadOnly Property pゲーム配色抜け背景DEF() As Integer
    Get
      Return pゲーム配色抜け背景_RW(17305)
    End Get
  End Property

  Friend Property pゲーム配色抜け背景() As Integer
    Get
      Return pゲーム配色抜け背景_RW(17310)
    End Get
    Set(ByVal value As Integer)
      Call pゲーム配色抜け背景_RW(17320, CStr(value))
    End Set
  End Property
  Private c抜け背景 As Integer
  ''' <summary>
  ''' Background colour shown through cut-outs, default 4227104. Init, set and load repaint the main
  ''' form while a game is running.
  ''' </summary>
  Friend Function pゲーム配色抜け背景_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "") As String


    Select Case プロパコマンド
      Case 17200 : Return "pゲーム配色抜け背景"

      Case 17300
        c抜け背景 = 4227104
      Case 17305 : Return CStr(4227104)
      Case 17310 : Return CStr(c抜け背景)

      Case 17320
        c抜け背景 = Ⅹ色の値の検査修正値(Val(s))

      Case 17340
        Return ⅩIniデーター文_RW(17340, "pゲーム配色抜け背景", CStr(c抜け背景))
      Case 17330
        c抜け背景 = CInt(ⅩIniデーター文_RW(17330, , s))
    End Select

    Select Case プロパコマンド
      Case 17300, 17320, 17330

        If ppゲーム実行中 Then
          ' Invalidate marks the form dirty and Refresh forces the repaint immediately instead of
          ' waiting for the message queue.
          frmMain.Invalidate()
          frmMain.Refresh()
        End If
    End Select
    Return ""
  End Function

  ''' <summary>
  ''' Fills the list with the two option labels, via commands 100 and 101, then selects the stored
  ''' index.
  ''' </summary>
  Friend Function pカード一致で反転する_ListBox初期化(ByRef lst As System.Windows.Forms.ListBox) As Boolean
    With lst
      .Items.Clear()

      For i As Integer = 0 To 1
        .Items.Add(pカード一致で反転する_RW(100 + i))
      Next i
      .SelectedIndex = pカード一致で反転する
    End With
    Return True
  End Function

  Friend ReadOnly Property pカード一致で反転するDEF() As Integer
    Get
      Return pカード一致で反転する_RW(17305)
    End Get
  End Property

  ''' <summary>
  ''' Index 0, which is the first label "する", maps to True and index 1 to False.
  ''' </summary>
  Friend Property pカード一致で反転するBOOL() As Boolean
    Get
      Return CInt(pカード一致で反転する_RW(17310)) = 0
    End Get
    Set(ByVal value As Boolean)
      Call pカード一致で反転する_RW(17320, CStr(IIf(value, "0", "1")))
    End Set
  End Property


  Friend Property pカード一致で反転する() As Integer
    Get
      Return pカード一致で反転する_RW(17310)
    End Get
    Set(ByVal value As Integer)
      Call pカード一致で反転する_RW(17320, CStr(value))
    End Set
  End Property
  ''' <summary>
  ''' The choice is stored as index 0 or 1; set, menu and load values are all clamped to that range.
  ''' Commands 100 and 101 return the label texts.
  ''' </summary>
  Private Function pカード一致で反転する_RW(ByVal プロパコマンド As Integer, Optional ByVal s As String = "") As String
    Static cIndexのデーター文() As String = {"する", "しない"}
    Static cIndex As Integer
    Select Case プロパコマンド
      Case 17200 : Return "pカード一致で反転する"

      Case 17300
        cIndex = 0
      Case 17305 : Return CStr(0)
      Case 17310
        Return CStr(cIndex)

      Case 100, 101
        Return cIndexのデーター文(プロパコマンド - 100)

      Case 17320, 17350
        cIndex = Ⅹ数値範囲Int(0, 1, Val(s))
      Case 17340
        Return ⅩIniデーター文_RW(17340, "pカード一致で反転する", CStr(cIndex))
      Case 17330
        cIndex = Ⅹ数値範囲Int(0, 1, Val(ⅩIniデーター文_RW(17330, , s)))
    End Select
    Return CStr(cIndex)
  End Function

  ''' <summary>
  ''' Same pattern as the match-flip list: two labels, then the stored index is selected.
  ''' </summary>
  Friend Function pカード移動の軌跡を残す_ListBox初期化(ByRef lst As System.Windows.Forms.ListBox) As Boolean
    With lst
      .Items.Clear()

      For i As Integer = 0 To 1
        .Items.Add(pカード移動の軌跡を残す_RW(100 + i))
      Next i
      .SelectedIndex = pカード移動の軌跡を残す
    End With
    Return True
  End Function

  Friend ReadOnly Property pカード移動の軌跡を残すDEF() As Integer
    Get
      Return pカード移動の軌跡を残す_RW(17305)
    End Get
  End Property

  ''' <summary>
  ''' Index 0, the first label "残す", maps to True.
  ''' </summary>
  Friend Property pカード移動の軌跡を残すBOOL() As Boolean
    Get
      Return CInt(pカード移動の軌跡を残す_RW(17310)) = 0
    End Get
    Set(ByVal value As Boolean)
      Call pカード移動の軌跡を残す_RW(17320, CStr(IIf(value, "0", "1")))
    End Set
  End Property


  Friend Property pカード移動の軌跡を残す() As Integer
    Get
      Return pカード移動の軌跡を残す_RW(17310)
    End Get
    Set(ByVal value As Integer)
      Call pカード移動の軌跡を残す_RW(17320, CStr(value))
    End Set
  End Property
  ''' <summary>
  ''' Same command scheme as the flip option, with its own Static index clamped to 0..1.
  ''' </summary>
  Private Function pカード移動の軌跡を残す_RW(ByVal プロパコマンド As Integer, Optional ByVal s As String = "") As String
    Static cIndexのデーター文カード移動の軌跡() As String = {"残す", "残さない"}
    Static cIndex As Integer
    Select Case プロパコマンド
      Case 17200 : Return "pカード移動の軌跡を残す"

      Case 17300
        cIndex = 0
      Case 17305 : Return CStr(0)
      Case 17310
        Return CStr(cIndex)

      Case 100, 101
        Return cIndexのデーター文カード移動の軌跡(プロパコマンド - 100)

      Case 17320, 17350
        cIndex = Ⅹ数値範囲Int(0, 1, Val(s))
      Case 17340
        Return ⅩIniデーター文_RW(17340, "pカード移動の軌跡を残す", CStr(cIndex))
      Case 17330
        cIndex = Ⅹ数値範囲Int(0, 1, Val(ⅩIniデーター文_RW(17330, , s)))
    End Select
    Return CStr(cIndex)
  End Function

  Friend Sub pゲーム用ファイルの明るさListBoxに設定(ByRef box As System.Windows.Forms.ListBox)
    If Not box Is Nothing Then
      ' Clamps to -1..Count-1, where -1 clears the selection. An empty list therefore always gets
      ' -1.
      box.SelectedIndex = Ⅹ数値範囲Int(-1, box.Items.Count - 1, pゲーム用ファイルの明るさ)
    End If
  End Sub

  Friend Sub pゲーム用ファイルの明るさListBoxから読出し(ByRef box As System.Windows.Forms.ListBox)
    If Not box Is Nothing Then
      ' A list with no selection stores -1.
      pゲーム用ファイルの明るさ = box.SelectedIndex
    End If
  End Sub

  Friend Function pゲーム用ファイルの明るさ実効値(ByVal Idx As Integer) As Single
    ' Command 17500 with the index returns the effective brightness as text, which is parsed to
    ' Single.
    Return CSng(pゲーム用ファイルの明るさ_RW(17500, CStr(Idx)))
  End Function
  Friend ReadOnly Property pゲーム用ファイルの明るさDEF() As Integer
    Get
      Return CInt(pゲーム用ファイルの明るさ_RW(17305))
    End Get
  End Property


  Friend Property pゲーム用ファイルの明るさ() As Integer
    Get
      Return pゲーム用ファイルの明るさ_RW(17310)
    End Get
    Set(ByVal value As Integer)
      Call pゲーム用ファイルの明るさ_RW(17320, CStr(value))
    End Set
  End Property

#End Region


End Class
