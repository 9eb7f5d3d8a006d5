' Shows an HTML help page in a WebBrowser control and lets the user change the font family and
' size that a CSS file applies to it. aaHelpWndShow stores the page and stylesheet paths in mURL
' and mCSS, navigates, restores the window layout through the ini helper, and shows the form. The
' style button reads the current BODY rules from the CSS file into two lists. The save button
' writes new BODY and TABLE rules back and refreshes the browser. mFontNameCurIDX and
' mFontSizeCurIDX hold the selections last read or saved, and zzEnabledSet compares against them
' so saving is enabled only after a change.
Option Explicit On


Public Class 四frmHelpWnd

    ''' <summary>
    ''' Rule prefixes looked for when reading the CSS file and written back when saving; each rule
    ''' ends with cfontENDCOM.
    ''' </summary>
    Private Const cfontfamilyHED0 As String = "BODY{font-family:"
    Private Const cfontfamilyHED1 As String = "TABLE{font-family:"
    Private Const cfontsizeHED0 As String = "BODY{font-size:"
    Private Const cfontsizeHED1 As String = "TABLE{font-size:"
    Private Const cfontENDCOM As String = ";}"
    ''' <summary>
    ''' Lengths used to cut the value out of a line such as BODY{font-family:X;} by position rather
    ''' than by searching.
    ''' </summary>
    Private mLenfontfamilyHED0 As Integer = Len(cfontfamilyHED0)
    Private mLenfontfamilyHED1 As Integer = Len(cfontfamilyHED1)
    Private mLenfontsizeHED0 As Integer = Len(cfontsizeHED0)
    Private mLenfontsizeHED1 As Integer = Len(cfontsizeHED1)
    Private mLenfontENDCOM As Integer = Len(cfontENDCOM)


    ''' <summary>
    ''' Set by aaHelpWndShow and checked again by btnスタイル_Click before the CSS file is read.
    ''' </summary>
    Private mURL As String = ""
    Private mCSS As String = ""
    ''' <summary>
    ''' True while aaHelpWndShow runs, so zzEnabledSet ignores list events raised during setup.
    ''' </summary>
    Private mLoading As Boolean = False
    ''' <summary>
    ''' Selections last loaded from or saved to the CSS file; they stay -1 until the style panel is
    ''' first opened.
    ''' </summary>
    Private mFontNameCurIDX As Integer = -1
    Private mFontSizeCurIDX As Integer = -1

#Region "アプリケーション設定ファイル（iniファイル）関係"

    ''' <summary>
    ''' Returns False without calling the ini helper when none exists; otherwise it passes the mode
    ''' number, this form and a fixed section key, and returns the helper's result.
    ''' </summary>
    Private Function zzAppIniFileOp(ByVal Load_0_QueryUnload_1_Resize_2_DoIniSave_3 As Long) As Boolean
        If gggAppIniFile Is Nothing Then Return False ' キャンセルしない

        Return gggAppIniFile.aaAppIniFileOp_フォームサイズと位置だけ_共通処理(CInt(Load_0_QueryUnload_1_Resize_2_DoIniSave_3), Me, "360254")

    End Function

#End Region

#Region "ヘルプウィンドウのオープン・　名前を使用している呼び出し"

    ' 名前を使用している呼び出し
    Friend Sub aaHelpWndShow(ByVal rOwner As Form, ByVal MeText As String, _
                             ByVal HTMpath As String, ByVal CSSpath As String)


        ' A missing page exits before mLoading is set, so the flag is never left True.
        If Ⅹファイルは存在(HTMpath, "") = False Then
            Call ⅩMsgBox_OK_情報(HTMpath & gggCR2 & "ヘルプファイルが存在しません。" & gggCR2 & "このコマンドは実行できません。")
            Exit Sub
        End If


        mLoading = True

        Try
            Me.Owner = rOwner
            Me.Icon = rOwner.Icon
            Text = GMCOMアプリタイトル("") & "　のヘルプ"
            mURL = HTMpath
            mCSS = CSSpath
            Call WebBrowser1.Navigate(mURL)

            ' A False result, from no ini helper or no saved values, falls back to the default
            ' layout from ⅩFormMove.
            If zzAppIniFileOp(0) = False Then
                ' iniファイルにセット値がなければレイアウト標準化。
                ' この引数で呼ばなければならないのは理由がある。 Shown イベントは使わない（散らかる）
                gggint = CInt(ⅩFormMove(1220, Me, False, 0, 0, 0, 0, 0, False, Nothing))
            End If

            Call Me.Show()
            ' The font panel and style button are raised in z-order after the form is shown.
            pnlFontSet.BringToFront()
            btnスタイル.Visible = True
            btnスタイル.BringToFront()


        Catch ex As Exception
            Call ⅩMsgBox_OK_情報("aaHelpWndShow()" & gggCR2 & ex.ToString)
        End Try

        mLoading = False


    End Sub

#End Region

#Region "フォームの Closing,  Disposed  イベントのハンドラ"

    ' 786 ************************************************************************************************
    ' * フォームの Closing イベントのハンドラ
    ' ********************************************************************************************* 786 *
    Private Sub frmHelpWnd_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Both results are discarded; mode 2 always runs before mode 1 on close.
        gggint = CInt(zzAppIniFileOp(2))
        gggint = CInt(zzAppIniFileOp(1))

    End Sub

#End Region

#Region " フォームの Disposed  イベントのハンドラ"

    ' *************************************************************************************** 96 *
    '   フォームの Disposed イベントのハンドラ
    ' *************************************************************************************************
    Private Sub frmHelpWnd_Disposed(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Disposed

        qqqqq("frmHelpWnd_Disposed")

    End Sub

#End Region

#Region "btnスタイル_Click()"

    Private Sub btnスタイル_Click(sender As Object, e As EventArgs) Handles btnスタイル.Click

        ' The button toggles: a click while the panel is open only hides it.
        If pnlFontSet.Visible = True Then
            btnこのパネルを閉じる_Click(Nothing, Nothing)
            Exit Sub
        End If

        Try

            If (Ⅹファイルは存在(mURL, "") = False) Or (Ⅹファイルは存在(mCSS, "") = False) Then
                Call ⅩMsgBox_OK_情報(mURL & gggCR2 &
                                     mCSS & gggCR2 &
                                     "いずれかのファイルが存在しません。" & gggCR2 &
                                     "このコマンドは実行できません。")
                Exit Sub
            End If

            Dim i As Integer
            Dim zCR As Integer
            Dim zEN As Integer


            ' 初期化。まずフォントリスト（リストボックス，コンボボックス）へのセット。
            If lstフォント名.Items.Count = 0 Then
                Dim saFont() As String = {""}
                ' The font name list is filled only on the first opening; later openings reuse it.
                zCR = Ⅹフォントコンボ簡易リスト作成(saFont, Nothing, "", "", True)
                gggint = Ⅹリストボックスに_文配列からリストを入れる(lstフォント名, saFont, True, -1, -1)
            End If

            Dim saFL() As String = {""}
            Dim zCāttrib As Integer
            Dim zLine As String
            Dim zLine置換 As String
            Dim zLineサイズ置換 As String
            ' Entries 1 to zCāttrib - 1 are treated as the file's lines, with index 0 unused,
            ' matching the 1-based array written by btn新しく設定_Click.
            zCāttrib = ⅩFileTextOpenSave(1, 1, mCSS, saFL, "")


            For i = 1 To zCāttrib - 1
                zLine = saFL(i)
                zCR = InStr(zLine, cfontfamilyHED0)
                zEN = InStr(zLine, cfontENDCOM)

                ' Only the first matching line is used. The value is cut by length, so the prefix
                ' must start the line and ;} must end it: BODY{font-family:serif;} gives serif.
                ' FindString selects the first item starting with it, or -1 when none matches.
                If (zCR > 0) And (zEN > zCR) Then
                    zLine置換 = Mid$(zLine, 1 + mLenfontfamilyHED0)
                    zLine置換 = Strings.Left(zLine置換, Len(zLine置換) - mLenfontENDCOM)
                    lstフォント名.SelectedIndex = lstフォント名.FindString(zLine置換)
                    Exit For
                End If
            Next


            For i = 1 To zCāttrib - 1
                zLine = saFL(i)
                zCR = InStr(zLine, cfontsizeHED0)
                zEN = InStr(zLine, cfontENDCOM)

                If (zCR > 0) And (zEN > zCR) Then
                    zLineサイズ置換 = Mid$(zLine, 1 + mLenfontsizeHED0)
                    zLineサイズ置換 = Strings.Left(zLineサイズ置換, Len(zLineサイズ置換) - mLenfontENDCOM)
                    ' The size list holds full-width text. BODY{font-size:90%;} gives 90%, Val
                    ' stops at % and returns 90, and the search text becomes ９０％.
                    zLineサイズ置換 = StrConv(CStr(Val(zLineサイズ置換)), VbStrConv.Wide, 0) & "％"
                    lstフォントサイズ.SelectedIndex = lstフォントサイズ.FindString(zLineサイズ置換)
                    qqqqq(zLineサイズ置換)
                    Exit For
                End If
            Next

            ' とにかくパネル表示
            pnlFontSet.Visible = True
            ' Baselines are taken after both selections, so the save button starts disabled even
            ' though the list events above compared against the old baselines.
            mFontNameCurIDX = lstフォント名.SelectedIndex
            mFontSizeCurIDX = lstフォントサイズ.SelectedIndex

            gggbol = zzEnabledSet() ' エラーの意味がない
        Catch ex As Exception
            Call ⅩMsgBox_OK_情報("btnスタイル_Click()" & gggCR2 & ex.ToString)
        End Try


    End Sub

#End Region

#Region "btnこのパネルを閉じる_Click()"

    Private Sub btnこのパネルを閉じる_Click(sender As Object, e As EventArgs) Handles btnこのパネルを閉じる.Click

        pnlFontSet.Visible = False

    End Sub

#End Region

#Region "btn新しく設定_Click()"

    Private Sub btn新しく設定_Click(sender As Object, e As EventArgs) Handles btn新しく設定.Click
        Try
            Dim saFL() As String = {""}

            ReDim saFL(4)
            ' The stylesheet is written as four 1-based lines with index 0 unused; BODY and TABLE
            ' get the same font family.
            Dim zl As String = CStr(lstフォント名.Items(lstフォント名.SelectedIndex))
            saFL(1) = cfontfamilyHED0 & zl & cfontENDCOM
            saFL(2) = cfontfamilyHED1 & zl & cfontENDCOM

            ' Full-width list text such as ９０％ is narrowed to 90%, and Val then takes 90.
            zl = StrConv(CStr(lstフォントサイズ.Items(lstフォントサイズ.SelectedIndex)), VbStrConv.Narrow, 0)
            Dim zi As Integer = CInt(Val(zl))
            zl = StrConv(CStr(zi), VbStrConv.Narrow, 0) & "%"
            saFL(3) = cfontsizeHED0 & zl & cfontENDCOM
            ' The TABLE size moves halfway toward 100% with integer division: 90 gives 90 + 10\2 =
            ' 95, 120 gives 120 + (-20)\2 = 110, and 75 gives 75 + 25\2 = 87.
            zi = zi + (100 - zi) \ 2
            zl = StrConv(CStr(zi), VbStrConv.Narrow, 0) & "%"
            saFL(4) = cfontsizeHED1 & zl & cfontENDCOM

            ' Mode 2 writes saFL to the CSS file, and mode 1 in btnスタイル_Click reads it back.
            gggint = ⅩFileTextOpenSave(2, 1, mCSS, saFL, "")

            ' The saved selections become the new baseline, which disables the save button until
            ' the next change.
            mFontNameCurIDX = lstフォント名.SelectedIndex
            mFontSizeCurIDX = lstフォントサイズ.SelectedIndex

            gggbol = zzEnabledSet()

            WebBrowser1.Refresh()

        Catch ex As Exception
            Call ⅩMsgBox_OK_情報("btn新しく設定_Click()" & gggCR2 & ex.ToString)
        End Try

    End Sub

#End Region

#Region "lstフォント名_SelectedIndexChanged(), lstフォントサイズ_SelectedIndexChanged()"

    Private Sub lstフォント名_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstフォント名.SelectedIndexChanged

        Dim zi As Integer

        zi = lstフォント名.SelectedIndex


        ' SelectedIndex is -1 when FindString matched nothing, and in that case the sample is left
        ' as it is.
        If zi >= 0 Then
            Dim g As System.Drawing.Font = txtサンプル.Font
            ' The sample keeps its size. The style argument is CInt of a Boolean Or, so it is -1
            ' when any of bold, italic or underline is set and 0 otherwise.
            gggbol = Ⅹコントロールフォント変更(txtサンプル,
                                              CStr(lstフォント名.Items(zi)),
                                              g.Size,
                                              CInt(g.Bold Or g.Italic Or g.Underline))
            g = Nothing

            gggbol = zzEnabledSet()
        End If

    End Sub

    Private Sub lstフォントサイズ_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstフォントサイズ.SelectedIndexChanged
        gggbol = zzEnabledSet()
    End Sub

    ' 変更あればenable
    Private Function zzEnabledSet() As Boolean
        ' Returns False and leaves the button untouched while mLoading is set; otherwise it
        ' returns True.
        zzEnabledSet = False

        If mLoading = True Then Exit Function

        ' Example: with a baseline of font 3 and size 2, selecting size 4 enables saving, and
        ' going back to size 2 disables it again.
        btn新しく設定.Enabled = (mFontNameCurIDX <> lstフォント名.SelectedIndex) Or (mFontSizeCurIDX <> lstフォントサイズ.SelectedIndex)

        zzEnabledSet = True

    End Function

#End Region

End Class
