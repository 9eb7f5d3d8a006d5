' Helpers for a Windows Forms card game. They read the cursor position through Win32 calls,
' classify mouse down/move/up sequences into clicks and drags, and filter or collect files dropped
' by drag-and-drop. They also fill list boxes, track and display elapsed game time and card
' counts, play sounds, and open files, folders or URLs through ShellExecute or Shell. Several
' functions keep Static locals that persist across calls and are shared by every caller: the
' gesture state, and the two game start times. The time functions therefore need a start call
' (mode 0) before the progress calls (mode 1) give meaningful spans.
Partial Module 五basCOMgame

    ''' <summary>
    ''' Gets the cursor position in screen coordinates and, when a control is given, converts it to
    ''' that control's client coordinates. wPOS ends in client coordinates, or in screen coordinates
    ''' when the control is Nothing. Returns False when either API call reports zero or an exception
    ''' occurs, and wPOS may then hold partial results.
    ''' </summary>
    Public Function Ⅹ現在のマウスポイント(
               ByRef コントロール As Control,
               ByRef wPPP As POINTAPI,
               ByRef wPOS As Point
                           ) As Boolean
        Try
            If GetCursorPos(wPPP) = 0 Then Return False
            wPOS.X = wPPP.X
            wPOS.Y = wPPP.Y
            If コントロール IsNot Nothing Then
                ' ScreenToClient rewrites wPPP in place, so after this call wPPP no longer holds
                ' screen coordinates for the caller.
                If ScreenToClient(コントロール.Handle, wPPP) = 0 Then Return False
                wPOS.X = wPPP.X
                wPOS.Y = wPPP.Y
            End If
            Return True
        Catch ex As Exception
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Classifies one gesture at a time from a stream of down, move and up events, using Static
    ''' state shared by every caller. Down records the start and returns True only for non-negative
    ''' coordinates. Move with the same button returns True when the step passes a threshold. Up
    ''' returns True for a click and sets wIsMoveDownToUp for a drag. Every other case resets the
    ''' state and returns False.
    ''' </summary>
    Public Function Ⅹマウスイベント検査2022(ByRef gcoMsDown_gcoMsMove_gcoMsUp As Integer,
                                         ByRef MouseButtonsButton As Integer,
                                         ByRef X As Integer, ByRef Y As Integer,
                                         ByRef MoveShiftX As Integer, ByRef MoveShiftY As Integer,
                                         ByRef UpShiftX As Integer, ByRef UpShiftY As Integer,
                                         Optional ByRef wIsMoveDownToUp As Boolean = False
                                         ) As Boolean

        Static stcIsDown As Boolean
        Static stcDownX, stcDownY, stcButton, stcMoveX, stcMoveY As Integer

        Dim Ret As Boolean = False
        wIsMoveDownToUp = False
        ' A second Down while already down skips this branch. It reaches the ElseIf, matches
        ' neither Move nor Up, and falls through to the reset, so it returns False and ends the
        ' gesture.
        If gcoMsDown = gcoMsDown_gcoMsMove_gcoMsUp And Not stcIsDown Then
            stcIsDown = True
            stcButton = MouseButtonsButton
            stcDownX = X : stcDownY = Y : stcMoveX = X : stcMoveY = Y
            Ret = X >= 0 And Y >= 0
            Return Ret
        ElseIf stcIsDown And stcButton = MouseButtonsButton Then
            If gcoMsMove = gcoMsDown_gcoMsMove_gcoMsUp Then
                ' The reference point moves on every Move event, so the threshold applies to each
                ' step, not to total travel. Example: MoveShiftX=3, last X=10, new X=12 gives 2<3
                ' and False, yet the next step is measured from 12.
                Ret = (Math.Abs(stcMoveX - X) >= MoveShiftX Or
                       Math.Abs(stcMoveY - Y) >= MoveShiftY)
                stcMoveX = X : stcMoveY = Y
                Return Ret
            ElseIf gcoMsUp = gcoMsDown_gcoMsMove_gcoMsUp Then
                ' Example: down at (100,100), up at (103,98), UpShiftX=UpShiftY=5: both
                ' differences are within 5, so wIsMoveDownToUp=False and the result is True (a
                ' click).
                wIsMoveDownToUp = Not (Math.Abs(stcDownX - X) <= UpShiftX And
                   Math.Abs(stcDownY - Y) <= UpShiftY)
                Ret = Not wIsMoveDownToUp
            End If
        End If
        ' Reached after Up, after an event with a different button, after Move/Up with no prior
        ' Down, and after an unknown event code. The -100000 sentinels keep stale coordinates out
        ' of the next gesture.
        stcIsDown = False : stcButton = -1 : stcDownX = -100000 : stcDownY = -100000 : stcMoveX = -100000 : stcMoveY = -100000
        Return Ret

    End Function

    ''' <summary>
    ''' Decides during drag-over whether the drop is acceptable. The result is True, with the Copy
    ''' effect, as soon as one dropped path passes FileExists and, when 拡張子集 is non-empty, its
    ''' uppercased extension wrapped in asterisks is found in the asterisk-wrapped set. Folders are
    ''' never accepted.
    ''' </summary>
    Public Function ⅩOLEDragDropファイルイベント_Drag_Is_指定EXT_IN(ByVal e As DragEventArgs,
                                                                  ByVal 拡張子集 As String
                                                                  ) As Boolean
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            Try
                ' The implicit conversion from IDataObject to DataObject throws if the data is
                ' another type. That lands in the empty Catch, and the effect becomes None.
                Dim filedropdata As DataObject = e.Data
                If filedropdata.ContainsFileDropList() Then
                    Dim fileNames As New Specialized.StringCollection : fileNames.AddRange(CType(filedropdata.GetData(DataFormats.FileDrop), String()))
                    If fileNames IsNot Nothing Then
                        Dim fileName As String, extOne As String
                        ' Wrapping both the set and each extension in "*" makes InStr match whole
                        ' entries. Example: 拡張子集 "JPG*PNG" becomes "*JPG*PNG*", and "*PNG*" is
                        ' found in it.
                        Dim exts As String = IIf(Len(拡張子集) > 0, "*" & UCase(拡張子集) & "*", "")
                        For i As Integer = 0 To fileNames.Count - 1
                            fileName = fileNames(i)
                            If My.Computer.FileSystem.FileExists(fileName) Then
                                '1ファイルでも存在すればOK
                                If Len(exts) = 0 Then
                                    e.Effect = DragDropEffects.Copy
                                    Return True
                                Else
                                    extOne = "*" & UCase(Ⅹファイル拡張子(fileName)) & "*"
                                    If InStr(exts, extOne) > 0 Then
                                        e.Effect = DragDropEffects.Copy
                                        Return True
                                    End If
                                End If
                            End If
                        Next
                    End If
                End If
            Catch ex As Exception
            End Try
        End If
        ' Reached when nothing matched, when no file list was present, or after any exception.
        e.Effect = DragDropEffects.None
        Return False

    End Function

    ''' <summary>
    ''' Handles drag enter/over (1 or 2) and drop (3) for UkeCont. Enter and over set the effect and
    ''' return True. Drop splits the dropped paths into existing folders and existing files, skips
    ''' paths that are neither, and reports the drop point in UkeCont's client coordinates. Any
    ''' other code leaves the effect as it is and returns the default False.
    ''' </summary>
    Public Function ⅩOLEDragDropファイルイベント(
                          ByVal DragEnter1_Over2_Drop3 As Integer,
                          ByVal UkeCont As Control,
                          ByVal e As DragEventArgs,
                          ByRef wFolders_0_Ubound() As String,
                          ByRef wFiles_0_Ubound() As String,
                          ByRef wDrpX_inControl As Integer,
                          ByRef wDrpY_inControl As Integer
                          ) As Boolean

        If UkeCont Is Nothing Then
            e.Effect = DragDropEffects.None
            Return False
        End If
        Select Case DragEnter1_Over2_Drop3
            Case 1, 2
                If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                    e.Effect = DragDropEffects.Copy
                Else
                    e.Effect = DragDropEffects.None
                End If
                Return True

            Case 3
                ' Both arrays always keep element 0, so callers and the final test can read (0)
                ' safely. Because the counters start at -1, the first folder or file found
                ' overwrites the empty slot 0.
                ReDim wFolders_0_Ubound(0)
                wFolders_0_Ubound(0) = ""
                ReDim wFiles_0_Ubound(0)
                wFiles_0_Ubound(0) = ""
                wDrpX_inControl = 0
                wDrpY_inControl = 0

                If e.Data.GetDataPresent(DataFormats.FileDrop) Then
                    e.Effect = DragDropEffects.Copy
                    Try
                        Dim filedropdata As DataObject = e.Data
                        If filedropdata.ContainsFileDropList() Then
                            Dim fileNames As New Specialized.StringCollection : fileNames.AddRange(CType(filedropdata.GetData(DataFormats.FileDrop), String()))
                            If fileNames IsNot Nothing Then
                                Dim fileName As String, fs As Integer = -1, ff As Integer = -1
                                For i As Integer = 0 To fileNames.Count - 1
                                    fileName = fileNames(i)
                                    If My.Computer.FileSystem.DirectoryExists(fileName) Then
                                        fs += 1
                                        ReDim Preserve wFolders_0_Ubound(fs)
                                        wFolders_0_Ubound(fs) = fileName
                                    ElseIf My.Computer.FileSystem.FileExists(fileName) Then
                                        ff += 1
                                        ReDim Preserve wFiles_0_Ubound(ff)
                                        wFiles_0_Ubound(ff) = fileName
                                    End If
                                Next

                                ' DragEventArgs X/Y are screen coordinates, so PointToClient turns
                                ' them into coordinates inside UkeCont.
                                Dim p As Point = New Point(e.X, e.Y)
                                Dim filterPoint As Point = UkeCont.PointToClient(p)
                                wDrpX_inControl = filterPoint.X
                                wDrpY_inControl = filterPoint.Y
                            End If
                        End If

                    Catch ex As Exception
                        ' If the failure happens before the coordinates are set, they stay 0, and
                        ' any paths already collected stay in the arrays.
                        qqqqq("ERROR in ⅩOLEDragDropファイルイベント() ")
                    End Try
                Else
                    e.Effect = DragDropEffects.None
                End If

                ' Example: a drop of one folder only leaves wFolders(0)=path and wFiles(0)="", so
                ' the result is True. A drop with no existing paths gives False.
                Return Not (wFolders_0_Ubound(0) = "" And wFiles_0_Ubound(0) = "")

        End Select

    End Function


    ''' <summary>
    ''' Encodes a Boolean as "1" or "0", the form that aaggBoolFromStr reads back.
    ''' </summary>
    Public Function aaggBoolToStr(ByRef b As Boolean
                        ) As String
        If b Then
            Return "1"
        End If
        Return "0"
    End Function

    Public Function aaggBoolFromStr(ByRef s As String
                        ) As Boolean
        ' Val parses the leading number, so "1" and "2" give True, while "0", "" and "abc" give
        ' False.
        Return Not Val(s) = 0
    End Function

    ''' <summary>
    ''' Replaces the list contents and selects the requested index after clamping it to the valid
    ''' range. The declared return type is String, so the chosen index comes back as text, for
    ''' example "-1". There is no handler, so a Nothing array raises to the caller.
    ''' </summary>
    Public Function Ⅹリストボックスにリストをセット_Ret_Cstr_CurListIndex(
                     ByRef lst As ListBox,
                     ByVal r設定するリスト文字列() As String,
                     ByVal r設定するCurIndex As Integer
                     ) As String
        With lst
            .Items.Clear()
            Dim i As Integer
            ' An empty array (UBound -1) skips the loop and leaves the list empty.
            For i = 0 To UBound(r設定するリスト文字列)
                .Items.Add(r設定するリスト文字列(i))
            Next

            ' Example: 3 items and a requested index of 7 gives Min(7,2)=2. A requested index of
            ' -5 gives Max(-1,-5)=-1, which clears the selection.
            i = Math.Max(-1, Math.Min(r設定するCurIndex, .Items.Count - 1))
            .SelectedIndex = i
            Return i
        End With
    End Function


    Public Function Ⅹ全角文字に数値を変換(
          ByRef r数値 As Double
                     ) As String
        ' StrConv with vbWide turns the number's text into full-width characters, for example 12.5
        ' into "１２．５".
        Return StrConv(r数値, vbWide)
    End Function
    Public Function Ⅹ全角数字の値(
          ByRef r全角数字文字列 As String
                     ) As Double
        ' Narrows full-width digits back to ASCII before Val, so "１２３" gives 123. Val stops at the
        ' first non-numeric character and gives 0 when there is no leading number.
        Return Val(StrConv(r全角数字文字列, vbNarrow))
    End Function

    ''' <summary>
    ''' Returns the index of the first label whose Text equals the string, or -1. The scan stops at
    ''' the first Nothing element, so labels after a gap are never checked. A Nothing array is
    ''' caught and also gives -1.
    ''' </summary>
    Public Function Ⅹラベル文字列一致インデックス(
                     ByRef ラベル() As Windows.Forms.Label,
                     ByRef 文字列 As String
                     ) As Integer
        Try
            Dim i As Integer
            For i = 0 To UBound(ラベル)
                If ラベル(i) Is Nothing Then Exit For
                If ラベル(i).Text = 文字列 Then Return i
            Next
        Catch ex As Exception
        End Try
        Return -1
    End Function


    Public Function Ⅹカーソルファイルロード(
                   ByVal owner As Control,
                   ByVal filecur As String,
                   ByVal errmsgShow As Boolean
                   ) As Boolean

        Try
            ' The Cursor constructor reads the file. A missing or invalid file throws, which leads
            ' to the False result and the optional message.
            owner.Cursor = New System.Windows.Forms.Cursor(filecur)
            Return True
        Catch ex As Exception
            If errmsgShow Then
                MsgBox("カーソルファイル　" & vbCrLf & vbCrLf & filecur & "　を、" & _
                                                     vbCrLf & vbCrLf & _
                  "このアプリと同じフォルダに入れてください。")
            End If
        End Try
        Return False

    End Function

    ''' <summary>
    ''' Plays a sound file up to 100 times. Returns False without playing when Ⅹファイルは存在 rejects the
    ''' path. A count of zero or less plays nothing but still returns True. The catch shows its
    ''' message whatever ShowMsgBox says.
    ''' </summary>
    Public Function Ⅹサウンドを鳴らす(
                      ByVal サウンドファイル As String,
                      ByVal 繰り返し数 As Integer,
                      ByVal サウンド終了まで待つ As Boolean,
                      ByVal ShowMsgBox As Boolean
                      ) As Boolean

        Dim i As Integer
        Try
            If Not Ⅹファイルは存在(サウンドファイル) Then
                If ShowMsgBox Then
                    MsgBox(サウンドファイル & gggCR2 & _
                       "サウンドファイルがありません。" & gggCR2 & _
                       "サウンドファイルを再設定してください。")
                End If
                Return False
            End If

            For i = 1 To 繰り返し数
                If i > 100 Then Exit For
                ' Every repetition before the last blocks until finished, so the plays run one
                ' after another. Only the final one may run in the background. Example: count 3
                ' with no waiting: i=1 and 2 wait (i<3), and i=3 is Background. The Min caps the
                ' last index at 100 for larger counts.
                My.Computer.Audio.Play(サウンドファイル, IIf(サウンド終了まで待つ Or i < Math.Min(繰り返し数, 100), AudioPlayMode.WaitToComplete, AudioPlayMode.Background))
            Next
            Return True
        Catch ex As Exception
            MsgBox(サウンドファイル & gggCR2 & _
                   "サウンドファイルの実行で、エラーが発生しました。")
        End Try
        Return False

    End Function

    ''' <summary>
    ''' Updates the card-count and elapsed-time texts for mode 0 (start), 1 (tick), 2 (end) or 3
    ''' (init). The start time is a Static shared by every call, whatever timer or labels are
    ''' passed. Mode 0 enables the 1-second timer, and mode 3 only resets it. Any other mode leaves
    ''' ts at zero.
    ''' </summary>
    Public Function Ⅹゲーム枚数_経過時間_表示処理(
                    ByVal r開始_0_途中_1_終了_2_初期化_3 As Integer,
                    ByVal rTimer As Timer,
                    ByVal mスタートカード枚数 As Integer,
                    ByVal m現在の残りカード枚数 As Integer,
                    ByRef mn枚数と時間の表示 As ToolStripMenuItem,
                    ByRef lblカード残り枚数 As Label,
                    ByRef lbl経過時間 As Label
                    ) As Boolean
        Static gtm時間比較用スタート As Date
        If rTimer Is Nothing Then Return False
        Try
            Dim mgee枚数残り As String = _
                                 m現在の残りカード枚数 & _
                                 " / " & mスタートカード枚数 & " 枚"
            Dim ts As TimeSpan
            Select Case r開始_0_途中_1_終了_2_初期化_3
                Case 0, 3
                    rTimer.Interval = 1000
                    rTimer.Enabled = (r開始_0_途中_1_終了_2_初期化_3 = 0)
                    gtm時間比較用スタート = Date.Now
                    ' Subtracting the time from itself gives a zero TimeSpan, so start and init
                    ' show 00:00:00.
                    ts = gtm時間比較用スタート - gtm時間比較用スタート
                Case 1
                    ts = Date.Now - gtm時間比較用スタート
                Case 2
                    ts = Date.Now - gtm時間比較用スタート
                    rTimer.Enabled = False
            End Select

            If mn枚数と時間の表示 IsNot Nothing Then
                ' The menu item shows a fixed caption after end or init. The labels below are
                ' updated in every mode.
                If r開始_0_途中_1_終了_2_初期化_3 = 2 Or r開始_0_途中_1_終了_2_初期化_3 = 3 Then
                    mn枚数と時間の表示.Text = "[ 枚数と時間 ]"
                Else
                    ' Only the Hours component is shown, so whole days drop out of the display: 25
                    ' hours elapsed appears as 01:00:00.
                    mn枚数と時間の表示.Text = mgee枚数残り & _
                                             "  " & _
                                             Format(ts.Hours, "00") & ":" & _
                                             Format(ts.Minutes, "00") & ":" & _
                                             Format(ts.Seconds, "00")
                End If
            End If
            If lblカード残り枚数 IsNot Nothing Then _
                          lblカード残り枚数.Text = "カード枚数　　　" & mgee枚数残り
            If lbl経過時間 IsNot Nothing Then _
                          lbl経過時間.Text = "ゲーム時間　　　" & _
                                             Format(ts.Hours, "00") & " 時間 " & _
                                             Format(ts.Minutes, "00") & " 分 " & _
                                             Format(ts.Seconds, "00") & " 秒"

            Return True
        Catch ex As Exception
            MsgBox("ERROR  in  Ⅹゲーム枚数_経過時間_表示処理()" & vbCrLf & ex.ToString)
        End Try
        Return False

    End Function


    ''' <summary>
    ''' Sets menu texts for mode 0 (form load), 1 (menu drop), 2 (start/reset), 3 (hide) and 4. The
    ''' starting card count is kept in a Static and captured only by mode 2. Modes 2 and 4 start and
    ''' read the shared timer in Ⅹタイム経過チェック. Always returns True, and the text setter's result is
    ''' stored in gggbol.
    ''' </summary>
    Public Function Ⅹゲーム枚数_経過時間_メニュー文字列設定(
    ByVal op_FormLoad0_MenuDrop1_StartReSet2_MenuHide3 As Integer,
    ByRef mn枚数と時間の表示_Main As ToolStripMenuItem,
    ByRef m残り枚数 As ToolStripMenuItem,
    ByRef m経過時間 As ToolStripMenuItem,
    ByVal m残りカード枚数 As String,
    ByVal フォーマット_hms_ms_s As String
    ) As Boolean

        Static stcゲーム開始枚数 As Integer
        Select Case op_FormLoad0_MenuDrop1_StartReSet2_MenuHide3
            Case 0
                mn枚数と時間の表示_Main.Visible = False
                gggbol = zzⅩゲーム枚数_経過時間_文字列設定(0, m残り枚数, m経過時間, "000", "00:00", stcゲーム開始枚数)
            Case 1
                Dim mgeeゲーム時間 As String = Ⅹタイム経過チェック文字列_時間_分_秒(1, フォーマット_hms_ms_s)
                gggbol = zzⅩゲーム枚数_経過時間_文字列設定(0, m残り枚数, m経過時間, m残りカード枚数, mgeeゲーム時間, stcゲーム開始枚数)
            Case 2
                mn枚数と時間の表示_Main.Visible = True
                ' Passing 0 resets the shared start time in Ⅹタイム経過チェック. The string returned here
                ' is not used.
                Dim mゲーム経過時間 As String = Ⅹタイム経過チェック文字列_時間_分_秒(0, フォーマット_hms_ms_s)
                ' The string count is converted implicitly to Integer, so non-numeric text throws
                ' here, and there is no handler.
                stcゲーム開始枚数 = m残りカード枚数
            Case 3
                mn枚数と時間の表示_Main.Visible = False
            Case 4
                Dim mゲーム経過時間 As String = Ⅹタイム経過チェック文字列_時間_分_秒(1, フォーマット_hms_ms_s)
                gggbol = zzⅩゲーム枚数_経過時間_文字列設定(1, m残り枚数, m経過時間, m残りカード枚数, mゲーム経過時間, stcゲーム開始枚数)
        End Select
        Return True

    End Function

    ''' <summary>
    ''' Writes the remaining/starting card counts and the elapsed time into two menu items. Op 0
    ''' always shows remaining over start. Op 1 switches to usage wording and shows only the
    ''' starting count when remaining is exactly "0". Any other op changes nothing.
    ''' </summary>
    Public Function zzⅩゲーム枚数_経過時間_文字列設定(
   ByVal op As Integer,
   ByRef m残り枚数 As ToolStripMenuItem,
   ByRef m経過時間 As ToolStripMenuItem,
   ByVal m残りカード枚数 As String,
   ByVal mゲーム経過時間 As String,
   ByVal stcゲーム開始枚数 As Integer
    ) As Boolean
        Select Case op
            Case 0
                m残り枚数.Text = "ゲーム　残り枚数　　" & m残りカード枚数 & _
                                " 枚　／　" & stcゲーム開始枚数 & " 枚"
                m経過時間.Text = "ゲーム　経過時間　　" & mゲーム経過時間
            Case 1
                ' This is a string comparison, so "00" or " 0" does not count as zero.
                If m残りカード枚数 = "0" Then
                    m残り枚数.Text = "ゲーム開始枚数　　" & stcゲーム開始枚数 & " 枚"
                    m経過時間.Text = "ゲーム使用時間　　" & mゲーム経過時間
                Else
                    m残り枚数.Text = "ゲーム残り枚数　　" & m残りカード枚数 & _
                                   " 枚　／　" & stcゲーム開始枚数 & " 枚"
                    m経過時間.Text = "ゲーム使用時間　　" & mゲーム経過時間
                End If
        End Select
        Return True

    End Function

    ''' <summary>
    ''' Formats the shared elapsed time as hours-minutes-seconds, minutes-seconds or seconds. Each
    ''' form shows only its components, so "ms" for 1h05m10s gives "05 分 10 秒". An unknown format
    ''' returns an error text, but a start call (0) has already reset the timer by then.
    ''' </summary>
    Public Function Ⅹタイム経過チェック文字列_時間_分_秒(
    ByVal rスタート_0_現在_1 As Integer,
    ByVal フォーマット_HMS_MS_S As String
                               ) As String
        Dim ts As TimeSpan = Ⅹタイム経過チェック(rスタート_0_現在_1)
        Select Case フォーマット_HMS_MS_S
            Case "hms"
                Return _
                Format(ts.Hours, "00") & " 時間 " & _
                Format(ts.Minutes, "00") & " 分 " & _
                Format(ts.Seconds, "00") & " 秒"
            Case "ms"
                Return _
                Format(ts.Minutes, "00") & " 分 " & _
                Format(ts.Seconds, "00") & " 秒"
            Case "s"
                Return _
                Format(ts.Seconds, "00") & " 秒"
        End Select
        Return "ERROR in Ⅹタイム経過チェック文字列_時間_分_秒()"

    End Function

    ''' <summary>
    ''' Keeps one Static start time for every caller. Passing 0 restarts it and returns zero, and
    ''' any other value returns the time since the last start. Before the first start, the Static
    ''' holds the default Date, so the span is very large.
    ''' </summary>
    Public Function Ⅹタイム経過チェック(
                      ByVal rスタート_0_現在_1 As Integer
                      ) As TimeSpan
        Static gtm経過時間チェック As Date
        If rスタート_0_現在_1 = 0 Then
            gtm経過時間チェック = Date.Now
            Return gtm経過時間チェック - gtm経過時間チェック
        Else
            Return Date.Now - gtm経過時間チェック
        End If

    End Function


    ''' <summary>
    ''' Like Ⅹタイム経過チェック, but the caller owns the start time in DTM, so several timers can run
    ''' independently.
    ''' </summary>
    Public Function Ⅹタイム_経過時間_秒数(
                      ByVal rスタート_0_現在_1 As Integer,
                      ByRef DTM As Date
                      ) As Integer
        If rスタート_0_現在_1 = 0 Then
            DTM = Date.Now
            Return 0
        Else
            ' TotalSeconds is a Double converted to Integer with banker's rounding: 2.5 s gives 2
            ' and 3.5 s gives 4.
            Return (Date.Now - DTM).TotalSeconds
        End If

    End Function


    Public Function ⅩファイルはPictureBoxで読み込める画像でファイルシステムに存在する(
                    ByRef rPath As String
                    ) As Boolean
        ' The existence check runs first, so the image check only sees paths that passed it.
        If Ⅹファイルは存在(rPath) Then
            Return ⅩファイルはPictureBoxで読み込める画像(rPath)
        End If
        Return False
    End Function

    Public Function Ⅹフルパス名からファイル名あるいは最後のフォルダ名を得る(
                    ByRef pf As String,
                    Optional ByRef DelExt As Boolean = False
                    ) As String
        '.... No folder name "1.jpg" only. Yes folder name   "ABC\1.png"
        Try
            ' Path.GetFileName returns the last path segment, so "C:\A\B" gives "B" and "C:\A\B\"
            ' gives "". With DelExt, only the last extension is removed: "a.tar.gz" becomes
            ' "a.tar".
            Dim wf As String = System.IO.Path.GetFileName(pf)
            If wf Is Nothing Then Return ""
            If DelExt = True Then wf = System.IO.Path.GetFileNameWithoutExtension(wf)
            Return wf
        Catch ex As Exception
        End Try
        Return ""

    End Function

    ''' <summary>
    ''' Asks Win32 FindExecutable for the program associated with rFile. The result is lowercased
    ''' and cut at the first null. It returns "" when the call returns 32 or less, when an exception
    ''' occurs, or when the associated file ends in .bat, .com or .dll.
    ''' </summary>
    Public Function ⅩAppFindExeFile(
                    ByRef rFile As String
                    ) As String

        Try
            ' FindExecutable writes into this preallocated buffer, and the unused tail stays as
            ' Chr(0) until it is cut.
            Dim wF As String = New String(Chr(0), 255)
            Dim r As Integer = FindExecutable(rFile, System.IO.Path.GetDirectoryName(rFile), wF)
            If r > 32 Then
                wF = LCase(Ⅹ文最後の_Chr0_でカットする(wF))
                Dim hantei = Right(wF, 4)
                If hantei = ".bat" Or hantei = ".com" Or hantei = ".dll" Then
                    Return ""
                End If
            Else
                wF = ""
            End If
            Return wF
        Catch ex As Exception
        End Try
        Return ""

    End Function

    Public Function ⅩFileRunOrFolderShow(
           ByRef hwnd As Integer,
           ByRef opIndex As Short,
           ByRef DocFile As String,
           Optional ByRef UserEditer As String = "",
           Optional ByRef NoFindMsgTitleStr As String = "",
           Optional ByRef NoFindMsgDispStr As String = ""
           ) As Boolean

        Try
            Dim f, mgeeDocFile As String
            mgeeDocFile = DocFile
            If opIndex = 4 And Ⅹファイルは存在(mgeeDocFile) Then
                If ShellExecute(hwnd, "open",
                                ⅩExplorerのフルパスファイル名(),
                                "/e, /select, " & mgeeDocFile, "", 5) <= 32 Then
                    Return False
                End If
                Return True

            ElseIf Ⅹフォルダは存在(mgeeDocFile) Then
                If ShellExecute(hwnd, "open",
                                ⅩExplorerのフルパスファイル名(),
                                "/e, " & mgeeDocFile, "", 5) <= 32 Then
                    Return False
                End If
                Return True

            ElseIf Ⅹファイルは存在(mgeeDocFile) Then
                Select Case opIndex
                    Case 0
                        If "exe" = LCase(Ⅹファイル拡張子(mgeeDocFile)) Then
                            If ShellExecute(hwnd, "open",
                                     mgeeDocFile, "", "", 5) <= 32 Then
                                Return False
                            End If
                            Return True

                        Else
                            ' If opening by association fails, the associated executable is looked
                            ' up and launched through Shell with the document as its argument.
                            If ShellExecute(hwnd, "open",
                                    mgeeDocFile, "", "", 5) <= 32 Then
                                f = ⅩAppFindExeFile(mgeeDocFile)
                                Return ⅩFileRunOrFolderShowSUB_RunBy_VB_Shell(f, mgeeDocFile, NoFindMsgTitleStr, NoFindMsgDispStr)
                            End If
                            Return True
                        End If

                    Case 1, 2, 3, 5
                        f = ""

                        Select Case opIndex
                            Case 1
                                f = UserEditer
                            Case 2
                                f = Ⅹワードパッドのフルパスファイル名_In_WinXP()
                            Case 3
                                f = Ⅹパスセパレータ付加(ⅩSysFolderWindows(), "\") & "notepad.exe"
                            Case 5
                                f = "c:\WINDOWS\system32\mspaint.exe"
                        End Select

                        ' With option 1, an empty UserEditer ends here without any message.
                        If f = "" Then Return False
                        Return ⅩFileRunOrFolderShowSUB_RunBy_VB_Shell(f, mgeeDocFile, NoFindMsgTitleStr, NoFindMsgDispStr)

                    Case Else
                        Return False
                End Select

            ElseIf ⅩIsStrURLPath(mgeeDocFile) Then
                If ShellExecute(hwnd, "open",
                                mgeeDocFile, "", "", 5) <= 32 Then
                    Return False
                End If
                Return True

            ElseIf InStr(LCase(mgeeDocFile), "file:///") = 1 Then
                If ShellExecute(hwnd, "open",
                                mgeeDocFile, "", "", 5) <= 32 Then
                    Return False
                End If
                Return True

            End If

            Return ⅩFileRunOrFolderShowSUB_NoFileMsgShow_ReturnFalse(mgeeDocFile, NoFindMsgTitleStr, NoFindMsgDispStr)

        Catch ex As Exception
            MsgBox("ERROR in ⅩFileRunOrFolderShow()" & gggCR2 & _
                   ErrorToString())
        End Try
        Return False

    End Function

    ''' <summary>
    ''' Launches program f with d as its argument through Shell. When f is empty or Ⅹファイルは存在 rejects
    ''' it, it returns the not-found helper's result instead. Because d is ByRef, the quoting below
    ''' changes the caller's variable. In ⅩFileRunOrFolderShow that variable is the local copy
    ''' mgeeDocFile, so DocFile is unchanged.
    ''' </summary>
    Public Function ⅩFileRunOrFolderShowSUB_RunBy_VB_Shell(
                     ByRef f As String,
                     ByRef d As String,
                     Optional ByRef NoFindMsgTitleStr As String = "",
                     Optional ByRef NoFindMsgDispStr As String = ""
                     ) As Boolean
        If f = "" Then Return ⅩFileRunOrFolderShowSUB_NoFileMsgShow_ReturnFalse(f, NoFindMsgTitleStr, NoFindMsgDispStr)
        If Ⅹファイルは存在(f) = False Then Return ⅩFileRunOrFolderShowSUB_NoFileMsgShow_ReturnFalse(f, NoFindMsgTitleStr, NoFindMsgDispStr)

        ' A path with spaces is passed to ⅩDBQA so Shell keeps it as one argument. Paths that
        ' already contain a double quote are left as they are.
        If InStr(d, " ") > 0 And InStr(d, Chr(34)) = 0 Then d = ⅩDBQA(d)
        ' Shell returns a process ID and raises an exception when the launch fails, so the result
        ' is True whenever Shell returns.
        Return Not (CStr(Shell(f & " " & d, AppWinStyle.NormalFocus)) = "")

    End Function


End Module
