' Keeps the game's option settings in Static locals inside _RW functions that act on a numeric
' command: 17200 returns the setting's name, 17300 loads defaults, 17305 returns a default, 17310
' reads, 17320 writes, and 17340 and 17330 pass the value to and from ⅩIniデーター文_RW for saving. The
' wrapper properties only forward to these functions, so all state lives in the functions, and
' values read before 17300 runs are still the zero or empty defaults. The hint setting also marks
' cards in mカード配列 and updates menu check marks, and the card-type setting keeps the in-use type
' IDs as a ★-delimited string.
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports Microsoft.Office.Interop
Imports System.Drawing.Printing
Imports System.Printing
Imports Microsoft.Win32
Imports System.ComponentModel
Imports System.Net.NetworkInformation

Partial Public Class ClsTelveLia

  Friend Function pカードスピード_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "") As String
    ' Speed table indexed 0 to 4. It is filled only by command 17300, so 17500 returns 0 for every
    ' index until then.
    Static mカードスピードary(4) As Integer
    Static ml As Integer
    Select Case プロパコマンド
      Case 17200 : Return "pカードスピード"
      Case 17300
        mカードスピードary(0) = 50 : mカードスピードary(1) = 40 : mカードスピードary(2) = 30 : mカードスピードary(3) = 20 : mカードスピードary(4) = 10
        ' ml is an index into the table, not a speed. The default index 2 maps to a speed of 30.
        ml = 2
      Case 17305 : Return 2
      Case 17310 : Return Ⅹ数値範囲Int(0, 4, ml)
      Case 17320 : ml = Ⅹ数値範囲Int(0, 4, Val(s))
      Case 17350 : ml = Ⅹ数値範囲Int(0, 4, Val(s))
      Case 17340 : Return ⅩIniデーター文_RW(17340, "pカードスピード", ml)
      Case 17330 : ml = Ⅹ数値範囲Int(0, 4, Val(ⅩIniデーター文_RW(17330, , s)))
      ' Translates an index passed as text into its speed value; for example, s = "4" gives
      ' mカードスピードary(4) = 10. Out-of-range text goes through Ⅹ数値範囲Int(0, 4, ...) before it is used
      ' as an index.
      Case 17500 : Return mカードスピードary(Ⅹ数値範囲Int(0, 4, Val(s)))
    End Select
    Return Ⅹ数値範囲Int(0, 4, ml)
  End Function

  Friend ReadOnly Property pサウンドあたりDEF() As String  ' As String
    Get
      Return pサウンドあたりハズレ_RW(17305, , 1)
    End Get
  End Property
  Friend ReadOnly Property pサウンドハズレDEF() As String  ' As String
    Get
      Return pサウンドあたりハズレ_RW(17305, , 0)
    End Get
  End Property
  Friend Property pサウンドあたり() As String  ' As String
    Get
      Return pサウンドあたりハズレ_RW(17310, , 1)
    End Get
    Set(ByVal 値 As String)
      pサウンドあたりハズレ_RW(17320, 値, 1)
    End Set
  End Property
  Friend Property pサウンドハズレ() As String  ' As String
    Get
      Return pサウンドあたりハズレ_RW(17310, , 0)
    End Get
    Set(ByVal 値 As String)
      pサウンドあたりハズレ_RW(17320, 値, 0)
    End Set
  End Property

  ''' <summary>
  ''' rあたり_1ハズレ_0 selects the hit sound when it is 1 and the miss sound for any other value. ms and
  ''' mms hold the defaults from 五basゲーム専用共有, while msサウンドあたり and mmsサウンドハズレ hold the current
  ''' choices.
  ''' </summary>
  Friend Function pサウンドあたりハズレ_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "", Optional rあたり_1ハズレ_0 As Integer = 0) As String
    Static msep As String = "||||"
    Static ms As String = ""
    Static msサウンドあたり As String
    Static mms As String = ""
    Static mmsサウンドハズレ As String
    Dim rtstr As String
    Select Case プロパコマンド
      Case 17200 : Return "pサウンドあたりハズレ"
      Case 17300
        ms = 五basゲーム専用共有.gmサウンドあたり
        mms = 五basゲーム専用共有.gmサウンドハズレ
        msサウンドあたり = ms
        mmsサウンドハズレ = mms
      Case 17305
        ' An empty ms is treated as not loaded yet, so reading the default or the current value
        ' first loads both pairs through 17300.
        If ms = "" Then rtstr = pサウンドあたりハズレ_RW(17300, , 0)
        If rあたり_1ハズレ_0 = 1 Then Return ms Else Return mms
      Case 17310
        If ms = "" Then rtstr = pサウンドあたりハズレ_RW(17300, , 0)
        If rあたり_1ハズレ_0 = 1 Then Return msサウンドあたり Else Return mmsサウンドハズレ
      Case 17320
        ' A path is stored only when Ⅹファイルは存在 accepts it. Otherwise the command returns "" and the
        ' previous choice stays.
        If Ⅹファイルは存在(s) = False Then Return ""
        If rあたり_1ハズレ_0 = 1 Then msサウンドあたり = s Else mmsサウンドハズレ = s
      Case 17340
        ' Saved order is miss first, then hit, joined by "||||". 17330 depends on this same order
        ' when it splits the text.
        Dim tstr As String = mmsサウンドハズレ & msep & msサウンドあたり
        Return ⅩIniデーター文_RW(17340, "pサウンドあたりハズレ", tstr)
      Case 17330
        Dim t23ini As String = ⅩIniデーター文_RW(17330, , s)
        ' Splits at the first separator. For "a.wav||||b.wav", dif = 6, so Left gives "a.wav" as
        ' the miss sound and Mid from 6 + 4 = 10 gives "b.wav" as the hit sound. Text without the
        ' separator leaves both sounds unchanged.
        Dim dif As Object = InStr(t23ini, msep)
        If dif > 0 Then
          rtstr = Left(t23ini, dif - 1)        'はずれ
          If Ⅹファイルは存在(rtstr) = True Then mmsサウンドハズレ = rtstr
          rtstr = Mid(t23ini, dif + Len(msep))         'あたり
          If Ⅹファイルは存在(rtstr) = True Then msサウンドあたり = rtstr
        End If
    End Select
    Return ms
  End Function       'プロパティ定型文

  Friend Function pサウンドファイルの配列_RW(ByVal プロパコマンド As Integer, ByRef rwAry() As String, ByVal rAryDataStr As String) As String
    ' Holds a sound-file list with element 0 unused. 17300 fills 1 with the hit default and 2 with
    ' the miss default.
    Static mgAry() As String = {""}
    Select Case プロパコマンド
      Case 17430
        If Ⅹ文配列のコピー(rwAry, mgAry) = False Then Return ""
        Return UBound(mgAry)
      Case 17440
        If Ⅹ文配列のコピー(mgAry, rwAry) = False Then Return ""
        Return UBound(mgAry)
      Case 17450 : Return Ⅹ文を配列から作成(mgAry, "|**|")
      Case 17460
        ' Text that contains neither ":\" nor "/" is treated as holding no paths. The list is then
        ' reset to the two defaults, and those defaults are split into rwAry instead.
        If InStr(rAryDataStr, ":\") + InStr(rAryDataStr, "/") = 0 Then  '簡易チェック
          pサウンドファイルの配列_RW(17300, gggstrary, "")
          rAryDataStr = Ⅹ文を配列から作成(mgAry, "|**|")
        End If
        Return Ⅹ文をカットして配列にする(rAryDataStr, "|**|", rwAry)
      Case 17200 : Return "pサウンドファイルの配列"
      Case 17300
        ReDim mgAry(2)
        mgAry(1) = pサウンドあたりDEF : mgAry(2) = pサウンドハズレDEF
      Case 17340
        Dim tstr As String = pサウンドファイルの配列_RW(17450, mgAry, "")
        Return ⅩIniデーター文_RW(17340, "pサウンドファイルの配列", tstr)
      Case 17330
        Dim t23ini As String = ⅩIniデーター文_RW(17330, , rAryDataStr)
        ' Passes mgAry as rwAry, so the text loaded from the ini is split straight into the stored
        ' list.
        Return pサウンドファイルの配列_RW(17460, mgAry, t23ini)


    End Select    'プロパティ定型文
    pサウンドファイルの配列_RW = ""
  End Function

  Friend ReadOnly Property pサウンドを鳴らすDEF() As Boolean
    Get
      Return pサウンドを鳴らす_RW(17305)
    End Get
  End Property
  Friend Property pサウンドを鳴らす() As Boolean
    Get

      Return pサウンドを鳴らす_RW(17310)
    End Get
    Set(ByVal 値 As Boolean)
      pサウンドを鳴らす_RW(17320, 値)
    End Set
  End Property

  ''' <summary>
  ''' The flag is returned through a String result. The Boolean properties rely on implicit
  ''' conversion both ways, and s is converted the same way on 17320 and 17330.
  ''' </summary>
  Friend Function pサウンドを鳴らす_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "") As String
    Static bSoundPlay As Boolean
    Select Case プロパコマンド
      Case 17200 : Return "pサウンドを鳴らす"
      Case 17300 : bSoundPlay = True
      Case 17305 : Return True
      Case 17310 : Return bSoundPlay
      Case 17320 : bSoundPlay = s
      ' Unlike the other settings, 17350 here toggles the flag and ignores s.
      Case 17350 : bSoundPlay = Not bSoundPlay
      Case 17340 : Return ⅩIniデーター文_RW(17340, "pサウンドを鳴らす", bSoundPlay)
      Case 17330 : bSoundPlay = ⅩIniデーター文_RW(17330, , s)
    End Select    'プロパティ定型文
    Return bSoundPlay
  End Function

  Friend Function pヒント表示の再設定を実行() As Integer
    Return pヒント表示_RW(689574)
  End Function
  Friend Property pヒント表示() As Integer
    Get
      Return pヒント表示_RW(17310)
    End Get
    Set(ByVal 値 As Integer)
      pヒント表示_RW(17320, 値)
    End Set
  End Property
  ''' <summary>
  ''' mヒント表示 is a mode from 1 to 4 (default 2). Mode 1 gives no card a hint, mode 4 gives every card
  ''' one, and modes 2 and 3 give hints to a random quarter or half of the cards. 689574 only
  ''' re-deals the hints for the current mode.
  ''' </summary>
  Friend Function pヒント表示_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "") As String
    Static mヒント表示 As Integer
    Static mm1stIndex_Mn_ヒント As Integer
    Static mmLastIndex_Mn_ヒント As Integer
    Static mMnuヒント() As ToolStripMenuItem
    ' The mode before this call is kept so that menu checks and the redraw happen only when the
    ' mode actually changes.
    Dim iihhh As Integer = mヒント表示
    Select Case プロパコマンド
      Case 17200 : Return "pヒント表示"
      Case 17300
        mヒント表示 = 2
        frmMain.aaメニューオブジェ設定("pヒント表示", mMnuヒント, mm1stIndex_Mn_ヒント, mmLastIndex_Mn_ヒント)
      Case 17310
        Return mヒント表示
      Case 17320
        mヒント表示 = Ⅹ数値範囲Int(1, 4, Val(s))
      Case 17350 : mヒント表示 = Ⅹ数値範囲Int(1, 4, Val(s))
      Case 17340 : Return ⅩIniデーター文_RW(17340, "pヒント表示", mヒント表示)
      Case 17330 : mヒント表示 = Ⅹ数値範囲Int(1, 4, Val(ⅩIniデーター文_RW(17330, , s)))
      Case 689574
    End Select    'プロパティ定型文

    Select Case プロパコマンド          'ヒントの設定
      Case 17300, 17320, 17330, 17350, 689574
        Dim iiMax As Integer = p現在のカード枚数
        If iiMax > 0 Then
          Select Case mヒント表示
            Case 1, 4
              For ii1 As Integer = 1 To iiMax
                mカード配列(ii1).ヒント文字 = (mヒント表示 = 4)
              Next
            Case 2, 3
              For ii1 As Integer = 1 To iiMax
                mカード配列(ii1).ヒント文字 = False
              Next
              ' For example, with 20 cards, mode 2 marks 20 \ 4 = 5 cards and mode 3 marks 20 \ 2
              ' = 10.
              Dim ii5 As Integer = iiMax \ IIf(mヒント表示 = 2, 4, 2)
              Dim iiIndex As Integer
              Dim jj3 As Boolean = False
              Dim ii As Integer = 0
              Randomize()
              Do Until ii >= ii5
                iiIndex = Ⅹ数値範囲Int(1, iiMax, iiMax * Rnd())
                If mカード配列(iiIndex).ヒント文字 = False Then
                  ' Cards are paired as (1,2), (3,4) and so on. A card is marked only if its
                  ' partner is unmarked, so each pair holds at most one hint.
                  If iiIndex Mod 2 = 1 Then jj3 = Not mカード配列(iiIndex + 1).ヒント文字 Else jj3 = Not mカード配列(iiIndex - 1).ヒント文字
                  If jj3 = True Then
                    mカード配列(iiIndex).ヒント文字 = True
                    ii = ii + 1
                  End If
                End If
              Loop
          End Select
        End If
    End Select
    If iihhh <> mヒント表示 Then
      Select Case プロパコマンド
        Case 17300, 17320, 17330, 17350
          Try
            ' Menu item ii is checked only when ii equals the mode. Errors, such as menus not yet
            ' set up by 17300, are swallowed.
            For ii As Integer = mm1stIndex_Mn_ヒント To mmLastIndex_Mn_ヒント
              mMnuヒント(ii).Checked = (mヒント表示 = ii)
            Next
          Catch

          End Try
      End Select
      Select Case プロパコマンド
        Case 17320, 17350
          Try
            ' The redraw runs only for user changes through 17320 or 17350, and only when the form
            ' is not loading and a game is running.
            If frmMain.mmLoading = False And ppゲーム実行中 = True Then
              aaカードの配置と再描画(3, 0, False)
            End If
          Catch

          End Try
      End Select
    End If
    Return mヒント表示

  End Function

  '=============== << ゲームカード型 >> =============== 
  Friend ReadOnly Property pゲームカード型すべてのDEF() As String
    Get

      Return pゲームカード型_RW(17305)


    End Get
  End Property
  ''' <summary>
  ''' Strips the leading ★ and splits the in-use string. IDs are read from index 1 up to the
  ''' returned count; for example, "★2★5★" gives a count of 2 with IDs 2 and 5.
  ''' </summary>
  Friend Function pゲームカード型_使用中_カード型ID_Ary(ByRef wAryカード型ID() As Integer) As Integer
    Dim tstr As String = pゲームカード型使用中
    If Left(tstr, 1) = "★" Then tstr = Mid(tstr, 2)
    Dim aryStr() As String = {""}
    Dim ii As Integer = Ⅹ文をカットして配列にする(tstr, "★", aryStr)
    ReDim wAryカード型ID(ii)
    For i1 As Integer = 1 To ii
      wAryカード型ID(i1) = Val(aryStr(i1))
    Next
    Return ii
  End Function
  Friend Function pゲームカード型_使用中です(ByRef rカード型IDX As Integer) As Boolean
    Return pゲームカード型_RW(30000, CStr(rカード型IDX))
  End Function
  Friend Property pゲームカード型使用中() As String
    Get

      Return pゲームカード型_RW(17310)


    End Get
    Set(ByVal 値 As String)

      pゲームカード型_RW(17320, 値)

    End Set
  End Property
  Friend Function pゲームカード型_使用変更_追加(ByVal r追加Index As Integer) As Integer  '追加してサーチしてセットしたIndexを返す
    If pゲームカード型_使用中です(r追加Index) = True Then Return r追加Index

    ' The new ID is inserted before the first larger ID. For example, with 1, 3 and 5 in use,
    ' adding 4 shifts 5 right into the -1 slot, giving 1, 3, 4, 5. If no ID is larger, the -1 at
    ' the end takes the new ID.
    Dim wAryカード型ID(0) As Integer
    Dim ii As Integer = pゲームカード型_使用中_カード型ID_Ary(wAryカード型ID)
    ii = ii + 1
    ReDim Preserve wAryカード型ID(ii)
    wAryカード型ID(ii) = -1
    Dim i1 As Integer, i2 As Integer
    For i1 = 1 To ii - 1
      If wAryカード型ID(i1) > r追加Index Then
        For i2 = ii To i1 + 1 Step -1
          wAryカード型ID(i2) = wAryカード型ID(i2 - 1)
        Next
        wAryカード型ID(i1) = r追加Index
        Exit For
      End If
    Next
    If wAryカード型ID(ii) = -1 Then wAryカード型ID(ii) = r追加Index

    ' Turns the IDs into flags 0 to 16 and rebuilds the string from those flags, so an ID outside
    ' 0 to 16 would index past bolAryカード.
    Dim bolAryカード(16) As Boolean
    For i1 = 0 To UBound(bolAryカード)
      bolAryカード(i1) = False
    Next
    For i1 = 1 To UBound(wAryカード型ID)
      i2 = wAryカード型ID(i1)
      bolAryカード(i2) = True
    Next
    gggbol = pゲームカード型_使用変更(bolAryカード)
    qqqqq(pゲームカード型_IndexStr_FromAry(bolAryカード))
    Return r追加Index
  End Function
  Friend Function pゲームカード型_使用変更(ByRef rAryカード_使用するならTrue() As Boolean) As Boolean
    Dim tstr As String = ""
    ' Result is True when the stored string after command 31000 is not empty.
    Return tstr <> pゲームカード型_RW(31000, pゲームカード型_IndexStr_FromAry(rAryカード_使用するならTrue))
  End Function

  ''' <summary>
  ''' Produces the ★ form from flags; for example, True, False, True gives "★0★2★". All False gives
  ''' just "★", which 31000 replaces with every type.
  ''' </summary>
  Friend Function pゲームカード型_IndexStr_FromAry(ByRef rAryカード_使用するならTrue() As Boolean) As String
    Dim tstr As String = "★"
    Dim i1 As Integer
    For i1 = 0 To UBound(rAryカード_使用するならTrue)
      tstr = tstr + IIf(rAryカード_使用するならTrue(i1), i1 & "★", "")
    Next
    Return tstr
  End Function
  Friend Function pゲームカード型_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "", Optional ByRef ユーザーカードタイトル As String = "") As String
    Static ml使用中 As String
    Dim rtstr As String = ""

    Select Case プロパコマンド
      Case 17200 : Return "pゲームカード型"
      Case 17300, 17305, 102020, 102030
        ' Range per command: 17300 and 17305 give 0 to 16, 102020 gives 0 to 8, and 102030 gives 9
        ' to 16. Only 17300 stores the result; the others return it.
        Dim j1 As Integer = IIf(プロパコマンド = 17300 Or プロパコマンド = 17305, 0, IIf(プロパコマンド = 102020, 0, 9))
        Dim j2 As Integer = IIf(プロパコマンド = 17300 Or プロパコマンド = 17305, 16, IIf(プロパコマンド = 102020, 8, 16))
        rtstr = "★"
        Dim tt1 As Integer
        For tt1 = j1 To j2
          rtstr = rtstr & tt1 & "★"
        Next
        If プロパコマンド = 17300 Then ml使用中 = rtstr Else Return rtstr
      Case 17310 : Return ml使用中
      Case 17320
        ml使用中 = s
        ' Text shorter than two characters, or without ★, falls back to all types 0 to 16.
        If Len(ml使用中) < 2 Or InStr(ml使用中, "★") = 0 Then ml使用中 = pゲームカード型すべてのDEF
        rtstr = "★" & pゲームカード型使用中の現在のIDX & "★"
        ' If the current type is no longer in the set, the first listed ID becomes current; for
        ' "★3★5★", Val("3★5★") gives 3.
        If InStr(ml使用中, rtstr) = 0 Then pゲームカード型使用中の現在のIDX = Val(Mid(ml使用中, 2))  '次の対象 or実行前で使えない値のアップ
      Case 17340 : Return ⅩIniデーター文_RW(17340, "pゲームカード型", ml使用中)
      Case 17330
        gggstr = pゲームカード型_RW(17320, ⅩIniデーター文_RW(17330, , s))
      Case 102040
        Dim ii As Integer = Ⅹ数値範囲Int(0, 16, Val(s))
        Return mカード型データー基本設定(ii).メニュータイトル
      Case 202040
        ' Titles in 9 to 16 can be read and written here, and written titles are cut to 16
        ' characters.
        Dim ii As Integer = Ⅹ数値範囲Int(9, 16, Val(s))
        Return mカード型データー基本設定(ii).メニュータイトル
      Case 202041
        Dim ii As Integer = Ⅹ数値範囲Int(9, 16, Val(s))
        mカード型データー基本設定(ii).メニュータイトル = Left(ユーザーカードタイトル, 16)
      ' A ★ is prepended so a stored string without a leading ★ still matches its first ID.
      Case 30000 : Return InStr("★" & ml使用中, "★" & s & "★") > 0
      Case 31000
        ml使用中 = s
        ' Same fallback as 17320, but the current type index is left untouched.
        If Len(ml使用中) < 2 Or InStr(ml使用中, "★") = 0 Then ml使用中 = pゲームカード型_RW(17305)
      Case Else
    End Select    'プロパティ定型文
    Return ml使用中

  End Function

  Friend Function pゲームカード型使用中の現在のIDX_NextSet() As Integer
    Return pゲームカード型使用中の現在のIDX_RW(125478)
  End Function

  Friend Property pゲームカード型使用中の現在のIDX() As Integer

    Get

      Return pゲームカード型使用中の現在のIDX_RW(17310)


    End Get
    Set(ByVal 値 As Integer)

      pゲームカード型使用中の現在のIDX_RW(17320, 値)

    End Set
  End Property
End Class
