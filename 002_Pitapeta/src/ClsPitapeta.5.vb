' Holds a set of game options for the card game in Static locals, each behind one _RW function
' that dispatches on a command code. The codes cover the option's name, default setup, default
' value, current value, set, toggle, INI save and INI load. Properties and ListBox/CheckBox
' helpers wrap these functions, so UI and storage go through one path per option. Index-type
' options store a position plus a table of effective values that command 17500 reads, and that
' table stays zero until the ジェネラルプロパティー設定 command has run. The sound-file list keeps a 1-based
' array and a cursor that advances in a loop.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Public Class ClsPitapeta
	
	
	Friend Function pゲーム用ファイルの明るさ_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "") As String
		' Static locals in an instance method live per instance, so each ClsPitapeta keeps its own
		' brightness table and index between calls.
		Static nAry(5) As Single
		Static nIDX As Integer
		
		Const cnIDX_Deflt As Integer = 3 '既定値初期化にしか使わない
		Select Case プロパコマンド
			Case ジェネラルプロパティー名
				pゲーム用ファイルの明るさ_RW = "pゲーム用ファイルの明るさ"
				Exit Function
			Case ジェネラルプロパティー設定
				' Brightness factors rise by 0.2 per step, so the default index 3 maps to 1.2.
				nAry(0) = 0.6               'ｸﾞﾚｰドッ
				nAry(1) = 0.8               'ｸﾞﾚｰ
				nAry(2) = 1                 '普 通
				nAry(3) = 1.2               'ｸｯｷﾘﾍﾟｯｷﾘ
				nAry(4) = 1.4               'ｸｯｷﾘ
				nAry(5) = 1.6               'ﾊｯｷﾘ 
				
				nIDX = cnIDX_Deflt
			Case ジェネラルプロパティーDEF
				pゲーム用ファイルの明るさ_RW = CStr(cnIDX_Deflt)
				Exit Function
			Case ジェネラルプロパティー
				' Returns the stored index, not the factor; the factor comes only from command
				' 17500.
				pゲーム用ファイルの明るさ_RW = CStr(Ⅹ数値範囲Int(0, 5, nIDX))
				Exit Function
			Case ジェネラルプロパティーSET
				' SET and COPY behave the same. Val turns non-numeric text into 0, and the result
				' goes to Ⅹ数値範囲Int with bounds 0 and 5 before it is stored.
				nIDX = Ⅹ数値範囲Int(0, 5, CInt(Val(s)))
			Case ジェネラルプロパティーCOPY
				nIDX = Ⅹ数値範囲Int(0, 5, CInt(Val(s)))
			Case ジェネラルプロパティーINI設定
				' Saves through ⅩIniデーター文_RW under the option's name with the current index and
				' returns that call's result; the stored index is not changed.
				pゲーム用ファイルの明るさ_RW = ⅩIniデーター文_RW(ジェネラルプロパティーINI設定, "pゲーム用ファイルの明るさ", nIDX)
				Exit Function
			Case ジェネラルプロパティーINI
				' The INI text goes through Val, so an empty or non-numeric entry becomes index 0
				' rather than the default 3.
				nIDX = Ⅹ数値範囲Int(0, 5, CInt(Val(ⅩIniデーター文_RW(ジェネラルプロパティーINI, , s))))
			Case 17500
				' Looks up the table by the index in s instead of the stored one: s = "3" gives
				' "1.2" once the table is set up, and "0" before that.
				pゲーム用ファイルの明るさ_RW = CStr(nAry(Ⅹ数値範囲Int(0, 5, CInt(Val(s))))) '簡易版値取得
				Exit Function
		End Select
		
		' Commands that change the value, and any command not listed, end here and return the
		' stored index as text.
		pゲーム用ファイルの明るさ_RW = CStr(Ⅹ数値範囲Int(0, 5, nIDX))
	End Function
	
	
	
	
	'カードサイズ枠の太さListBoxに設定
	Friend Sub pカードサイズ枠の太さListBoxに設定(ByRef box As System.Windows.Forms.ListBox)
		If box Is Nothing = False Then
			' The lower bound is -1, so a ListBox with no items gets bounds -1 and -1, and in
			' WinForms -1 means no selection.
			box.SelectedIndex = Ⅹ数値範囲Int(-1, box.Items.Count - 1, pカードサイズ枠の太さ)
		End If
	End Sub
	'カードサイズ枠の太さListBoxから読出し
	Friend Sub pカードサイズ枠の太さListBoxから読出し(ByRef box As System.Windows.Forms.ListBox)
		If box Is Nothing = False Then
			' With nothing selected this passes -1, which the SET path sends to Ⅹ数値範囲Int with
			' bounds 0 and 4.
			pカードサイズ枠の太さ = box.SelectedIndex
		End If
	End Sub
	
	
	
	Friend Function pカードサイズ枠の太さ実効値(ByVal Idx As Integer) As Single
		' Reads the table entry for Idx without changing the stored index; for example Idx 0 gives
		' 0.02 after setup.
		pカードサイズ枠の太さ実効値 = CSng(pカードサイズ枠の太さ_RW(17500, CStr(Idx)))
	End Function
	
	'カードサイズ枠の太さ実効値(number(Idx)に計算された値)現在
	Friend Function pカードサイズ枠の太さ実効値_現在() As Single
		pカードサイズ枠の太さ実効値_現在 = CSng(pカードサイズ枠の太さ_RW(17500, CStr(pカードサイズ枠の太さ)))
	End Function
	
	Friend ReadOnly Property pカードサイズ枠の太さDEF() As Integer
		Get
			pカードサイズ枠の太さDEF = CInt(pカードサイズ枠の太さ_RW(ジェネラルプロパティーDEF))
		End Get
	End Property
	
	
	Friend Property pカードサイズ枠の太さ() As Integer
		Get
			' ジェネラルプロパティー代入 matches no Case in the _RW function, so it reaches the final line and
			' returns the stored index.
			pカードサイズ枠の太さ = CInt(pカードサイズ枠の太さ_RW(ジェネラルプロパティー代入))
		End Get
		Set(ByVal nSet As Integer)
			pカードサイズ枠の太さ_RW(ジェネラルプロパティーSET, CStr(nSet))
		End Set
	End Property
	
	Friend Function pカードサイズ枠の太さ_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "") As String
		Static nIDX As Integer
		
		Const cnIDX_Deflt As Integer = 2 '既定値初期化にしか使わない
		Static nAry(4) As Single 'プロパティー値
		
		Select Case プロパコマンド
			Case ジェネラルプロパティー名
				pカードサイズ枠の太さ_RW = "pカードサイズ枠の太さ"
				Exit Function
			Case ジェネラルプロパティー設定
				' Decimal literals are stored as Single; the default index 2 selects 0.04.
				nAry(0) = 0.02D
				nAry(1) = 0.03D
				nAry(2) = 0.04D            'ドが96DPIの場合で 仮に定義
				nAry(3) = 0.05D
				nAry(4) = 0.06D
				nIDX = cnIDX_Deflt
			Case ジェネラルプロパティーDEF
				pカードサイズ枠の太さ_RW = CStr(cnIDX_Deflt)
				Exit Function
			Case ジェネラルプロパティー
				pカードサイズ枠の太さ_RW = CStr(Ⅹ数値範囲Int(0, 4, nIDX))
				Exit Function
			Case ジェネラルプロパティーSET
				nIDX = Ⅹ数値範囲Int(0, 4, CInt(Val(s)))
			Case ジェネラルプロパティーCOPY
				nIDX = Ⅹ数値範囲Int(0, 4, CInt(Val(s)))
			Case ジェネラルプロパティーINI設定
				pカードサイズ枠の太さ_RW = ⅩIniデーター文_RW(ジェネラルプロパティーINI設定, "pカードサイズ枠の太さ", nIDX)
				Exit Function
			Case ジェネラルプロパティーINI
				nIDX = Ⅹ数値範囲Int(0, 4, CInt(Val(ⅩIniデーター文_RW(ジェネラルプロパティーINI, , s))))
			Case 17500
				pカードサイズ枠の太さ_RW = CStr(nAry(Ⅹ数値範囲Int(0, 4, CInt(Val(s)))))
				Exit Function
		End Select

		pカードサイズ枠の太さ_RW = CStr(Ⅹ数値範囲Int(0, 4, nIDX))
	End Function
	
	
	
	Friend Sub pカードスピードListBoxに設定(ByRef box As System.Windows.Forms.ListBox)
		If box Is Nothing = False Then
			box.SelectedIndex = Ⅹ数値範囲Int(-1, box.Items.Count - 1, pカードスピード)
		End If
	End Sub
	
	Friend Sub pカードスピードListBoxから読出し(ByRef box As System.Windows.Forms.ListBox)
		If box Is Nothing = False Then
			pカードスピード = box.SelectedIndex
		End If
	End Sub
	
	
	
	Friend Function pカードスピード実効値(ByVal Idx As Integer) As Integer
		pカードスピード実効値 = CInt(pカードスピード_RW(17500, CStr(Idx)))
	End Function
	
	Friend ReadOnly Property pカードスピードDEF() As Integer
		Get
			pカードスピードDEF = CInt(pカードスピード_RW(ジェネラルプロパティーDEF))
		End Get
	End Property
	
	
	Friend Property pカードスピード() As Integer
		Get
			pカードスピード = CInt(pカードスピード_RW(ジェネラルプロパティー代入))
		End Get
		Set(ByVal nSet As Integer)
			pカードスピード_RW(ジェネラルプロパティーSET, CStr(nSet))
		End Set
	End Property
	
	
	
	Friend Function pカードスピード_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "") As String
		Static nIDX As Integer
		
		' The default index 2 selects 30 from this table.
		Const cnIDX_Deflt As Integer = 2 '既定値初期化にしか使わない
		Static nAry(4) As Integer 'プロパティー値
		
		Select Case プロパコマンド
			Case ジェネラルプロパティー名
				pカードスピード_RW = "pカードスピード"
				Exit Function
			Case ジェネラルプロパティー設定
				nAry(0) = 50
				nAry(1) = 40
				nAry(2) = 30
				nAry(3) = 20
				' The fifth entry comes from the constant c星形 rather than a literal.
				nAry(4) = c星形
				nIDX = cnIDX_Deflt
			Case ジェネラルプロパティーDEF
				pカードスピード_RW = CStr(cnIDX_Deflt)
				Exit Function
			Case ジェネラルプロパティー
				pカードスピード_RW = CStr(Ⅹ数値範囲Int(0, 4, nIDX))
				Exit Function
			Case ジェネラルプロパティーSET
				nIDX = Ⅹ数値範囲Int(0, 4, CInt(Val(s)))
			Case ジェネラルプロパティーCOPY
				nIDX = Ⅹ数値範囲Int(0, 4, CInt(Val(s)))
			Case ジェネラルプロパティーINI設定
				pカードスピード_RW = ⅩIniデーター文_RW(ジェネラルプロパティーINI設定, "pカードスピード", nIDX)
				Exit Function
			Case ジェネラルプロパティーINI
				nIDX = Ⅹ数値範囲Int(0, 4, CInt(Val(ⅩIniデーター文_RW(ジェネラルプロパティーINI, , s))))
			Case 17500
				pカードスピード_RW = CStr(nAry(Ⅹ数値範囲Int(0, 4, CInt(Val(s)))))
				Exit Function
		End Select
		
		pカードスピード_RW = CStr(Ⅹ数値範囲Int(0, 4, nIDX))
	End Function
	
	
	
	
	Friend Sub pサウンドファイルを順次変更するCheckBoxに設定(ByRef box As System.Windows.Forms.CheckBox)
		If box Is Nothing = False Then
			box.Checked = pサウンドファイルを順次変更する
		End If
	End Sub
	
	Friend Sub pサウンドファイルを順次変更するCheckBoxから読出し(ByRef box As System.Windows.Forms.CheckBox)
		If box Is Nothing = False Then
			pサウンドファイルを順次変更する = box.Checked
		End If
	End Sub

	
	Friend Property pサウンドファイルを順次変更する() As Boolean
		Get
			pサウンドファイルを順次変更する = CBool(pサウンドファイルを順次変更する_RW(ジェネラルプロパティー代入))
		End Get
		Set(ByVal PassedData As Boolean)
			pサウンドファイルを順次変更する_RW(ジェネラルプロパティーSET, CStr(PassedData))
		End Set
	End Property
	
	
	Friend Function pサウンドファイルを順次変更する_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "") As String
		Static nSet As Boolean
		Select Case プロパコマンド
			Case ジェネラルプロパティー名
				pサウンドファイルを順次変更する_RW = "pサウンドファイルを順次変更する"
				Exit Function
			Case ジェネラルプロパティー設定
				nSet = True
			Case ジェネラルプロパティーDEF
				pサウンドファイルを順次変更する_RW = CStr(True)
				Exit Function
			Case ジェネラルプロパティー
				' Under Option Strict Off the Boolean converts implicitly to "True" or "False",
				' the same text as CStr.
				pサウンドファイルを順次変更する_RW = nSet
				Exit Function
			Case ジェネラルプロパティーSET
				' CBool accepts "True", "False" and numeric text; other text throws at run time.
				nSet = CBool(s)
			Case ジェネラルプロパティーTOGGLE
				nSet = Not nSet
			Case ジェネラルプロパティーINI設定
				pサウンドファイルを順次変更する_RW = ⅩIniデーター文_RW(ジェネラルプロパティーINI設定, "pサウンドファイルを順次変更する", nSet)
				Exit Function
			Case ジェネラルプロパティーINI
				nSet = CBool(ⅩIniデーター文_RW(ジェネラルプロパティーINI, , s))
		End Select
		pサウンドファイルを順次変更する_RW = CStr(nSet)
	End Function
	
	
	
	Friend Function pサウンドファイルの配列_Cur_NewSet(ByVal NewIDX As Integer) As Integer
		' NewIDX counts from zero. For example, with three files and NewIDX 0, the cursor becomes
		' 0, so the next NEXT call returns wAry(1).
		pサウンドファイルの配列_Cur_NewSet = CInt(Val(pサウンドファイルの配列_RW(ジェネラルプロパティーNEXT再設定, {""}, CStr(NewIDX))))
		
	End Function
	Private Function pサウンドファイルの配列_NEXT() As String
		pサウンドファイルの配列_NEXT = pサウンドファイルの配列_RW(ジェネラルプロパティーNEXT, {""}, "")
	End Function
	
	'このままlastで読進めれば.つまりプロパティー値が次の曲へと移る
	Friend Function pサウンドファイルの配列_RW(ByVal プロパコマンド As Integer, ByRef rwAry() As String, ByVal rAryDataStr As String) As String
		' Index 0 holds no file; entries run from 1 to UBound, and the cursor nIDX moves over
		' them.
		Static wAry() As String = {""}
		Static nIDX As Integer = 0
		
		Select Case プロパコマンド
			Case ジェネラルプロパティーコピー使用中データーへ
				If Ⅹ文配列のコピー(rwAry, wAry) = False Then
					pサウンドファイルの配列_RW = ""
					Exit Function
				End If
				' Returns UBound of the working list as text, which is the number of files it
				' holds.
				pサウンドファイルの配列_RW = CStr(UBound(wAry))
			Case ジェネラルプロパティー使用中データーからコピー
				If Ⅹ文配列のコピー(wAry, rwAry) = False Then
					pサウンドファイルの配列_RW = ""
					Exit Function
				End If
				pサウンドファイルの配列_RW = CStr(UBound(wAry))
			Case ジェネラルプロパティーDEFから取得
				' Joins the working list with the same "|**|" separator that the split at 296
				' uses, so a saved string can be read back.
				pサウンドファイルの配列_RW = Ⅹ文を配列から作成(wAry, "|**|")
			Case ジェネラルプロパティー分割して使用中データーへ
				' Fills the array the caller passes; the INI path at 314 passes wAry itself, so
				' the working list is replaced.
				pサウンドファイルの配列_RW = Ⅹ文をカットして配列にする(rAryDataStr, "|**|", rwAry)
				
			Case ジェネラルプロパティー名
				pサウンドファイルの配列_RW = "pサウンドファイルの配列"
				Exit Function
			Case ジェネラルプロパティー設定
				'既定値設定
				ReDim wAry(1)
				wAry(1) = pサウンドファイル
				pサウンドファイルの配列_RW = ""
			Case ジェネラルプロパティーINI設定
				Dim strAry As String = pサウンドファイルの配列_RW(ジェネラルプロパティーDEFから取得, wAry, "")
				pサウンドファイルの配列_RW = ⅩIniデーター文_RW(ジェネラルプロパティーINI設定, "pサウンドファイルの配列", strAry)
			Case ジェネラルプロパティーINI
				Dim str As String = ⅩIniデーター文_RW(ジェネラルプロパティーINI, , rAryDataStr)
				' InStr returns 0 when the text is not found, and the sum is compared with False
				' (0). So only text with neither ":\" nor "/" falls back to the default file;
				' "abc.wav" would be replaced.
				If InStr(str, ":\") + InStr(str, "/") = False Then
					str = pサウンドファイルDEF
				End If
				pサウンドファイルの配列_RW = pサウンドファイルの配列_RW(ジェネラルプロパティー分割して使用中データーへ, wAry, str)
			Case ジェネラルプロパティーNEXT
				' An empty list is first rebuilt from the current sound file, so the index at 323
				' is never 0.
				If UBound(wAry) < 1 Then
					pサウンドファイルの配列_RW(ジェネラルプロパティー設定, gggstrary, "")
				End If
				' Round-robin: with UBound 3, a cursor at 3 moves to 4 and wraps to 1.
				nIDX = nIDX + 1
				If nIDX > UBound(wAry) Then
					nIDX = 1
				End If
				pサウンドファイルの配列_RW = wAry(nIDX)
			Case ジェネラルプロパティーNEXT再設定
				If UBound(wAry) < 1 Then
					pサウンドファイルの配列_RW(ジェネラルプロパティー設定, gggstrary, "")
				End If
				' 1 + NewIDX goes to aagg数値範囲 with bounds 1 and UBound. Subtracting 1 lets the
				' following NEXT step land on the chosen entry.
				nIDX = aagg数値範囲(1, UBound(wAry), 1 + Val(rAryDataStr))
				nIDX = nIDX - 1
				pサウンドファイルの配列_RW = CStr(nIDX)
				
			Case Else
				pサウンドファイルの配列_RW = ""
				Exit Function
		End Select
		
	End Function
	
	
	
	Friend ReadOnly Property pサウンドファイルDEF() As String
		Get
			pサウンドファイルDEF = pサウンドファイル_RW(ジェネラルプロパティーDEF)
		End Get
	End Property
	
	Friend Property pサウンドファイル() As String
		Get
			pサウンドファイル = pサウンドファイル_RW(ジェネラルプロパティー代入)
		End Get
		Set(ByVal PassedData As String)
			pサウンドファイル_RW(ジェネラルプロパティーSET, PassedData)
		End Set
	End Property
	
	
	Friend Function pサウンドファイル_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "") As String
		Static wStr As String
		
		Select Case プロパコマンド
			Case ジェネラルプロパティー名
				pサウンドファイル_RW = "pサウンドファイル"
				Exit Function
			Case ジェネラルプロパティー設定
				wStr = gmサウンドあたり
			Case ジェネラルプロパティーDEF
				pサウンドファイル_RW = gmサウンドあたり
				Exit Function
			Case ジェネラルプロパティー
				' An empty stored path is replaced by gmサウンドあたり when read through this command,
				' and this path skips the file-existence check.
				If wStr = "" Then
					wStr = gmサウンドあたり
				End If
				pサウンドファイル_RW = wStr
				Exit Function
			Case ジェネラルプロパティーSET
				wStr = s
			Case ジェネラルプロパティーINI設定
				pサウンドファイル_RW = ⅩIniデーター文_RW(ジェネラルプロパティーINI設定, "pサウンドファイル", wStr)
				Exit Function
			Case ジェネラルプロパティーINI
				wStr = ⅩIniデーター文_RW(ジェネラルプロパティーINI, , s)
			
		End Select
		' For set, INI load, setup and unlisted commands such as the property getter's, a path
		' that does not exist as a file is replaced by gmサウンドあたり. Setting a missing file therefore
		' leaves the default in place.
		If Ⅹファイルは存在(wStr) = False Then
			wStr = gmサウンドあたり
		End If
		pサウンドファイル_RW = wStr
		
	End Function
	
	
	Friend Sub pサウンドを鳴らすCheckBoxに設定(ByRef box As System.Windows.Forms.CheckBox)
		If box Is Nothing = False Then
			box.Checked = pサウンドを鳴らす
		End If
	End Sub

	Friend Sub pサウンドを鳴らすCheckBoxから読出し(ByRef box As System.Windows.Forms.CheckBox)
		If box Is Nothing = False Then
			pサウンドを鳴らす = box.Checked
		End If
	End Sub
	
	
	Friend ReadOnly Property pサウンドを鳴らすDEF() As Boolean
		Get
			pサウンドを鳴らすDEF = CBool(pサウンドを鳴らす_RW(ジェネラルプロパティーDEF))
		End Get
	End Property
	
	
	Friend Property pサウンドを鳴らす() As Boolean
		Get
			pサウンドを鳴らす = CBool(pサウンドを鳴らす_RW(ジェネラルプロパティー代入))
		End Get
		Set(ByVal PassedData As Boolean)
			pサウンドを鳴らす_RW(ジェネラルプロパティーSET, CStr(PassedData))
		End Set
	End Property
	
	
	Friend Function pサウンドを鳴らす_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "") As String
		Static nSet As Boolean
		Select Case プロパコマンド
			Case ジェネラルプロパティー名
				pサウンドを鳴らす_RW = "pサウンドを鳴らす"
				Exit Function
			Case ジェネラルプロパティー設定
				nSet = True
			Case ジェネラルプロパティーDEF
				pサウンドを鳴らす_RW = CStr(True)
				Exit Function
			Case ジェネラルプロパティー
				pサウンドを鳴らす_RW = nSet
				Exit Function
			Case ジェネラルプロパティーSET
				nSet = CBool(s)
			Case ジェネラルプロパティーTOGGLE
				nSet = Not nSet
			Case ジェネラルプロパティーINI設定
				pサウンドを鳴らす_RW = ⅩIniデーター文_RW(ジェネラルプロパティーINI設定, "pサウンドを鳴らす", nSet)
				Exit Function
			Case ジェネラルプロパティーINI
				nSet = CBool(ⅩIniデーター文_RW(ジェネラルプロパティーINI, , s))
		End Select
		pサウンドを鳴らす_RW = CStr(nSet)
	End Function
	

	Public Sub mn1gameカードの重なりを減らす_Click()
		
		' Flips the option through ジェネラルプロパティートグル; the _RW function returns the new state, which
		' is discarded here.
		pカードの重なりを減らす_RW(ジェネラルプロパティートグル)
		
	End Sub
	
	
	Friend Property pカードの重なりを減らす() As Boolean
		Get
			pカードの重なりを減らす = CBool(pカードの重なりを減らす_RW(ジェネラルプロパティー代入))
		End Get
		Set(ByVal PassedData As Boolean)
			pカードの重なりを減らす_RW(ジェネラルプロパティーSET, CStr(PassedData))
		End Set
	End Property
	
	Friend Function mn1gameカードの重なりを減らす_CapSet_不明() As Boolean
		' Sets the menu caption with a blank overlap count.
		pカードの重なりを減らす_RW(カードの重なりを減らすCAP_不明)
	End Function
	Friend Function mn1gameカードの重なりを減らす_CapSet(ByRef n As Integer) As Boolean
		' Writes n into the menu caption as the overlap count.
		pカードの重なりを減らす_RW(カードの重なりを減らすCAP_SET, CStr(n))
	End Function
	
	
	Private Function pカードの重なりを減らす_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "") As String
		Static nSet As Boolean
		Select Case プロパコマンド
			Case ジェネラルプロパティー名
				pカードの重なりを減らす_RW = "pカードの重なりを減らす"
				Exit Function
			Case ジェネラルプロパティー設定
				nSet = True
			Case ジェネラルプロパティーDEF
				pカードの重なりを減らす_RW = CStr(True)
				Exit Function
			Case ジェネラルプロパティー
				pカードの重なりを減らす_RW = nSet
				Exit Function
			Case ジェネラルプロパティーSET
				nSet = CBool(s)
			Case ジェネラルプロパティーTOGGLE
				nSet = Not nSet
			Case ジェネラルプロパティーINI設定
				pカードの重なりを減らす_RW = ⅩIniデーター文_RW(ジェネラルプロパティーINI設定, "pカードの重なりを減らす", nSet)
				Exit Function
			Case ジェネラルプロパティーINI
				nSet = CBool(ⅩIniデーター文_RW(ジェネラルプロパティーINI, , s))
			Case カードの重なりを減らすCAP_不明
				' Both caption cases change only the menu text; nSet stays as it is.
				frmMain.mn1gameカードの重なりを減らす.Text = "カードの重なりを減らす　－　重なり数 " & "(      " & ")"
			Case カードの重なりを減らすCAP_SET
				frmMain.mn1gameカードの重なりを減らす.Text = "カードの重なりを減らす　－　重なり数 " & "( " & s & " )"
		End Select

		' After a set, INI load or toggle, the count in the caption is blanked and the menu check
		' mark follows nSet. The call at 505 re-enters this function with the caption command, and
		' the shared Static nSet is not touched there.
		Select Case プロパコマンド
			Case ジェネラルプロパティーSET, ジェネラルプロパティーINI, ジェネラルプロパティーTOGGLE
				mn1gameカードの重なりを減らす_CapSet_不明()
				frmMain.mn1gameカードの重なりを減らす.Checked = nSet
		End Select
		pカードの重なりを減らす_RW = CStr(nSet)
	End Function
	
	Friend Property pゲームカードのサイズ大中小ListIDX() As Integer
		Get
			' Maps True to list index 0 and False to 1.
			pゲームカードのサイズ大中小ListIDX = IIf(CBool(pゲームカードのサイズ大中小_RW(ジェネラルプロパティー代入)), 0, 1)
		End Get
		Set(ByVal nSet As Integer)
			' Index 0 stores True and any other index stores False. The IIf result is converted to
			' the String parameter under Option Strict Off.
			pゲームカードのサイズ大中小_RW(ジェネラルプロパティーSET, IIf(nSet = 0, True, False))
		End Set
	End Property
	
	
	Friend ReadOnly Property pゲームカードのサイズ大中小DEF() As Boolean
		Get
			pゲームカードのサイズ大中小DEF = CBool(pゲームカードのサイズ大中小_RW(ジェネラルプロパティーDEF))
		End Get
	End Property
	
	Friend Property pゲームカードのサイズ大中小() As Boolean
		Get
			pゲームカードのサイズ大中小 = CBool(pゲームカードのサイズ大中小_RW(ジェネラルプロパティー代入))
		End Get
		Set(ByVal PassedData As Boolean)
			pゲームカードのサイズ大中小_RW(ジェネラルプロパティーSET, CStr(PassedData))
		End Set
	End Property
	
	Private Function pゲームカードのサイズ大中小_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "") As String
		Static nSet As Boolean
		Select Case プロパコマンド
			Case ジェネラルプロパティー名
				pゲームカードのサイズ大中小_RW = "pゲームカードのサイズ大中小"
				Exit Function
			Case ジェネラルプロパティー設定
				nSet = True
			Case ジェネラルプロパティーDEF
				pゲームカードのサイズ大中小_RW = CStr(True)
				Exit Function
			Case ジェネラルプロパティー
				pゲームカードのサイズ大中小_RW = nSet
				Exit Function
			Case ジェネラルプロパティーSET
				nSet = CBool(s)
			Case ジェネラルプロパティーTOGGLE
				nSet = Not nSet
			Case ジェネラルプロパティーINI設定
				pゲームカードのサイズ大中小_RW = ⅩIniデーター文_RW(ジェネラルプロパティーINI設定, "pゲームカードのサイズ大中小", nSet)
				Exit Function
			Case ジェネラルプロパティーINI
				nSet = CBool(ⅩIniデーター文_RW(ジェネラルプロパティーINI, , s))
				
		End Select
		
		Select Case プロパコマンド
			Case ジェネラルプロパティーSET, ジェネラルプロパティートグル
				' While a game is running, changing the size lays out and redraws the cards at
				' once so the board matches the new setting.
				If ppゲーム実行中 = True Then
					Call aaカードの配置と再描画(3, 5, False)
				End If
		End Select
		pゲームカードのサイズ大中小_RW = CStr(nSet)
	End Function
	
	
	
	
	Friend ReadOnly Property pゲームカード型すべてのDEF() As String
		Get
			pゲームカード型すべてのDEF = pゲームカード型_RW(ジェネラルプロパティーDEF, "", "")
		End Get
	End Property
	'pゲームカード型_使用中の内容をカード型IDに分割して配列へ( Ary() )
	Friend Function pゲームカード型_使用中_カード型ID_Ary(ByRef wAryカード型ID() As Integer) As Integer
		
		' A leading ★ is removed before splitting on ★. Otherwise the split would yield an empty
		' first entry.
		Dim strMojiretu As String = pゲームカード型使用中
		If Left(strMojiretu, 1) = "★" Then
			strMojiretu = Mid(strMojiretu, 2)
		End If
		Dim ary() As String = {""}
		Dim wMax As Integer
		wMax = Ⅹ文をカットして配列にする(strMojiretu, "★", ary)
		' Entries 1..wMax receive the IDs and index 0 stays 0. For "★3★7", if the split places "3"
		' and "7" at 1 and 2, the IDs are 3 and 7 and 2 is returned.
		ReDim wAryカード型ID(wMax)
		Dim i As Integer
		For i = 1 To wMax
			wAryカード型ID(i) = CInt(Val(ary(i)))
		Next 
		pゲームカード型_使用中_カード型ID_Ary = wMax
	End Function
	
	Friend Function pゲームカード型_使用中です(ByRef rカード型IDX As Integer) As Boolean
		' The ID goes to pゲームカード型_RW as text with the ジェネラルプロパティー逆転確認 command, and the returned
		' text is read as a Boolean.
		pゲームカード型_使用中です = CBool(pゲームカード型_RW(ジェネラルプロパティー逆転確認, CStr(rカード型IDX), ""))
	End Function
	
End Class
