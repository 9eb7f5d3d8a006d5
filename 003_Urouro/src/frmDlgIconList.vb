' Runs a modal dialog for editing a 400-slot grid of 32-pixel icons drawn in pctREF, beside a
' browser (BoxICO over pico, scr and lbl) that shows icons read from chosen .ico or .exe files or
' from Shell32.dll. aaダイアログShow1 builds the slot rectangles, has frmMain fill pctREF with
' operation 2, sizes the controls and then blocks in ShowDialog. A grid slot is grabbed into
' pctDrag, or a browser icon into picoCur; zzPctDragIcoCur_COM drags that picture, snaps it to the
' slot under its centre on release and opens a popup menu whose move, replace and insert actions
' copy 32×32 pixel blocks inside pctREF.Image. mListCur, CurListIndex and mListDropPos carry the
' source and target slots from the mouse handlers to the menu handlers, and zzMousEventsFlagsClear
' resets them after each action.
Option Explicit On

Imports System.ComponentModel
Imports System.Drawing
Imports System.Runtime.InteropServices
Imports Urouro.五basCOMgame
Imports Urouro.五basゲーム専用共有' 共用

Public Class frmDlgIconList
    ''' <summary>
    ''' Dialog id given to the show/hide event, set by aaダイアログShow1 and sent again from FormClosing.
    ''' </summary>
    Private mMe_gmDlgID As Integer = 0
    Private mNew実行中 As Boolean = True
    ''' <summary>
    ''' Set True while aaダイアログShow1 prepares the controls and False once that setup ends.
    ''' </summary>
    Private mLoading As Boolean

    ''' <summary>
    ''' Slot count; arrays declared with this bound have 401 elements, and slots use indices 1 to
    ''' 400, leaving index 0 unused.
    ''' </summary>
    Private Const cListMax As Short = 400
    ''' <summary>
    ''' Slots per grid row, so the 400 slots form 20 rows of 20.
    ''' </summary>
    Private Const cListColX As Short = 20 ' 4*5 以上の数 で 8 以上

    Private Const cSpaceLRTBXY As Short = 6     '余白左=
    Private Const cListItemWDHT As Short = 32    '幅と高さ
    ''' <summary>
    ''' With the 32-pixel items this gives a slot pitch of 36 pixels in both directions.
    ''' </summary>
    Private Const cListSpaceXY As Short = 4     '項目間の間隔
    Private Const cMsMoveChkPixel As Short = 5
    Private Const gcBOX_KeyDown As Integer = 697852
    Private Const gcBOX_KeyUp As Integer = 238975
    ''' <summary>
    ''' Operation selectors for CurListIndexOp, compared only in its Select Case.
    ''' </summary>
    Private Const gcPropGet As Short = 11258  ' &H2BFA
    Private Const gcPropLet As Integer = 394587
    ''' <summary>
    ''' Owns the browser view: it draws file icons into pico, scrolls them with scr, tracks the
    ''' selected item and reports it in lbl.
    ''' </summary>
    Dim BoxICO As 五clsIconShowBox = New 五clsIconShowBox

    ''' <summary>
    ''' Offset of pctREF's client area in form coordinates, used to lay pctDrag exactly over a slot.
    ''' </summary>
    Dim mPct座標ズレX As Integer = 0
    Dim mPct座標ズレY As Integer = 0

    ''' <summary>
    ''' Slot rectangles in pctREF client pixels; for example slot 22 (column 1, row 1) is 42,42 to
    ''' 74,74.
    ''' </summary>
    Dim mLists(cListMax) As RECT
    ''' <summary>
    ''' Each slot rectangle grown by 2 pixels per side, so neighbouring boxes meet and every point
    ''' of the grid falls in some box; hit tests take the first match in index order.
    ''' </summary>
    Dim mListsChkBox(cListMax) As RECT
    Dim mListCur As Integer
    Dim mファイル名配列(cListMax) As String
    Dim m選択ファイル名 As String


    ''' <summary>
    ''' Folder handed to the file dialog as the last used location.
    ''' </summary>
    Dim mアイコンファイルフォルダ履歴 As String = ""

    ''フォームの表示消去が発生したことを通知するイベントの設定
    Private WithEvents イベントgAppEventMaker As 五clsEventMaker
    ''アプリケーション初期設定を、
    ''プログラムファイルがある場所にある「App.INI」TEXTファイルに
    ''書き込む方式をとる。
    Private Function zzAppIniFileOp(ByVal Load_0_QueryUnload_1_Resize_2_DoIniSave_3 As Long) As Boolean
        'AppIniFile を使用するかどうかはプログラム作成者が指定する。

        If gggAppIniFile Is Nothing Then Return False  'AppIniFileを使用しない指定の場合はRetrun False
        ' The op code and a key made of "-" and the form caption select what the shared INI helper
        ' loads or saves for this form's size and position.
        Return gggAppIniFile.aaAppIniFileOp_フォームサイズと位置だけ_共通処理(CInt(Load_0_QueryUnload_1_Resize_2_DoIniSave_3), Me, "-" & Me.Text)

    End Function
    Sub New()

        ' When the shared flag is set, it is cleared and the constructor returns before
        ' InitializeComponent, so that one instance gets no controls; the next New builds
        ' normally.
        If gmFlagアイコン設定Dlg_Load_Is_TMP = True Then
            gmFlagアイコン設定Dlg_Load_Is_TMP = False
            Exit Sub
        End If
        mNew実行中 = True
        ' この呼び出しは、Windows フォーム デザイナーで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub


    ''参照するフォームは必ず調べておく
    Friend Function aaダイアログShow1(ByVal rOwner As Form, ByVal rMe_gmDlgID As Integer, ByVal rMe_Text As String) As Boolean
        mMe_gmDlgID = rMe_gmDlgID
        mNew実行中 = False
        mLoading = True
        イベントgAppEventMaker = gAppEventMaker

        ' aaアイコンリストデーター初期設定 must run before any mouse handler, because every hit test and pixel
        ' copy reads mLists and mListsChkBox.
        Dim mListMax As Integer : gggbol = aaアイコンリストデーター初期設定(mListMax, mLists)


        ' Operation 2 is the call that gives pctREF the grid image edited by this dialog;
        ' operations 3 and 5 are sent later by the apply and reset buttons.
        frmMain.aaアイコンリスト画像操作(2, pctREF)


        ' Half the border difference is the border width, so this is the client-area origin of
        ' pctREF inside the form.
        mPct座標ズレX = pctREF.Left + (pctREF.Width - pctREF.ClientRectangle.Width) \ 2
        mPct座標ズレY = pctREF.Top + (pctREF.Height - pctREF.ClientRectangle.Height) \ 2

        ' picoCur and pctDrag each get a 50×50 image, large enough for a 32-pixel icon plus the
        ' margins used when it is copied back.
        gggbol = ⅩImage_新規作成_再作成(picoCur.Image, 50, 50)

        Dim bxo As Integer = pbak.Left + (pbak.Width - pbak.ClientRectangle.Width) \ 2
        Dim bxt As Integer = pbak.Top + (pbak.Height - pbak.ClientRectangle.Height) \ 2
        ' BoxICO lays out 32-pixel items with 4-pixel spacing inside pbak, offset by pbak's border
        ' width.
        BoxICO.StartSizeSeting(pbak, pico, scr, _
                            cListItemWDHT, cListItemWDHT, cListSpaceXY, _
                            bxo, bxt)
        gggbol = ⅩImageClear(pico.Image, pico.BackColor)
        gggbol = ⅩImage_新規作成_再作成(pctDrag.Image, 50, 50)
        With pctREF
            ' 32*23-8 = 728 = two 6-pixel margins + 20 items of 32 + 19 gaps of 4, the exact
            ' client width of the grid; adding the border gives a square control that fits all 400
            ' slots.
            Dim L As Integer = 32 * 23 - 8
            Dim d As Integer = L + (.Width - .ClientRectangle.Width)
            .SetBounds(.Left, .Top, d, d)
        End With


        ' Both edit buttons start in a state where reset is allowed and apply is not, until an
        ' edit enables apply.
        mListCur = 0
        mLoading = False
        btnアプリの規定に戻す.Enabled = True
        btn設定を有効にして閉じる.Enabled = False

        gggbol = zzMousEventsFlagsClear()
        ' A False result means no INI position was applied (including when no INI file is used),
        ' so the form is placed by ⅩFormMove instead.
        If zzAppIniFileOp(0) = False Then  'True　は　initファイルに異常があった可能性がある場合=True
            gggint = CInt(ⅩFormMove(1220, Me, False))

        End If
        gggbol = イベントgAppEventMaker.MakeEventフォームの表示消去(mMe_gmDlgID, True)
        gggbol = ⅩForm_OwnerSet_IconSet_TextSet(Me, rMe_Text, frmMain)

        ' Shown modally, so this call returns only after the form closes.
        Me.ShowDialog()
    End Function
    '================================================================================================
    ' 閉じる操作も優先的にコール
    Private Sub frmDlgIconList_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' The hide event is raised first, then the INI helper runs with op 2 (Resize) before op 1
        ' (QueryUnload) to save size and position.
        gggbol = イベントgAppEventMaker.MakeEventフォームの表示消去(mMe_gmDlgID, False)

        gggint = CInt(zzAppIniFileOp(2))
        gggint = CInt(zzAppIniFileOp(1))
        イベントgAppEventMaker = Nothing
    End Sub
    '==========================================================================================

    Friend Function aaアイコンリストデーター初期設定(ByRef wListMax As Integer, ByRef wLists() As RECT) As Boolean

        wListMax = cListMax
        ' When called from aaダイアログShow1, wLists is mLists passed ByRef, so this ReDim replaces
        ' mLists itself.
        ReDim wLists(wListMax)
        Dim mX, mY, mX3, mY3 As Integer
        For i As Integer = 0 To cListMax - 1
            ' i Mod 20 is the column and i \ 20 the row; for i = 21 both are 1, giving x = y = 6 +
            ' 36 = 42.
            mX = cSpaceLRTBXY + (i Mod cListColX) * (cListItemWDHT + cListSpaceXY)
            mY = cSpaceLRTBXY + (i \ cListColX) * (cListItemWDHT + cListSpaceXY)
            mX3 = i + 1
            ' Loop index i maps to slot i + 1, so slots run 1 to 400 and index 0 is never set.
            Call SetRect(mLists(mX3), mX, mY, mX + cListItemWDHT, mY + cListItemWDHT)
            Call CopyRect(wLists(mX3), mLists(mX3))
            '長方形構造体を値別コピー
            Call CopyRect(mListsChkBox(mX3), mLists(mX3))
            ' Inflating by half the 4-pixel gap closes the space between slots for hit testing.
            gggbol = InflateRect(mListsChkBox(mX3), cListSpaceXY \ 2, cListSpaceXY \ 2)

        Next
        ' Marks all 401 file-name entries, including index 0, as empty with "*".
        For i As Integer = 0 To 400
            mファイル名配列(i) = "*"
        Next
        m選択ファイル名 = ""
    End Function

    Private Sub btn新しくファイルを選択_Click(sender As Object, e As EventArgs) Handles btn新しくファイルを選択.Click
        Try
            Dim pf As New 五clsFileDlgPathMenu
            Dim wP As String = ""
            Dim wf() As String = {""}
            ' Mode 2 allows several files; wP receives the folder and wf the selected paths.
            If pf.ファイルダイアログ表示してファイルを選択(r一枚1_複数2:=2, _
                                        rDlgタイトル:="複数のアイコンファイルを読出し　　■■　選択ファイル群の数は、空きリストの数以下にしてください。■■", _
                                        rフィルタ:="アイコンファイル (*.ico)|*.ico|実行ファイル (*.exe)|*.exe", _
                                        rw前回使用フォルダ:=mアイコンファイルフォルダ履歴, _
                                        w選択フルパス:=wP, _
                                        w選択ファイルフルパス_0_Ubound:=wf _
                                       ) Then
                Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
                Ⅹ文配列をゼロベースから壱ベースにする(wf)
                ' The file array is passed after its conversion to one-based indexing, the layout
                ' zListNewSetDoEvent receives here and from btnWinIcon_Click.
                gggbol = zListNewSetDoEvent(wP, wf)
                Me.Cursor = System.Windows.Forms.Cursors.Default
            End If
        Catch ex As Exception
            MsgBox("btn新しくファイルを選択_Click() " & vbCrLf & ErrorToString)
        End Try
    End Sub

    Private Sub btnWinIcon_Click(sender As Object, e As EventArgs) Handles btnWinIcon.Click
        Dim wP As String = ⅩSysFolderSystem()
        Dim wf() As String = {""}
        ' ReDim without Preserve leaves both entries Nothing; only index 1 is filled, matching the
        ' one-based file list used by the browse path.
        ReDim wf(1)
        wf(1) = "Shell32.dll"

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        gggbol = zListNewSetDoEvent(wP, wf)
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub
    Private Function zListNewSetDoEvent(ByRef p As String, ByRef f() As String) As Boolean
        Try
            With BoxICO
                'ダイアログ表示 后にフォルダのファイルリストをコピー
                .IconsShow(Me, pctREF.Image, p, f, pbak, pico, scr, lbl)
                ' Selects the first loaded icon when the browser has any, which also shows
                ' picoCur.
                If ListCount > 0 Then CurListIndex = 1
            End With
            Return True
        Catch ex As Exception
            MsgBox("ERROR in zListNewSetDoEvent()" & gggCR2 & ex.ToString)
            Return False
        End Try
    End Function

#Region "スクロール　イベント"
    Private Sub scr_Scroll(sender As Object, e As ScrollEventArgs) Handles scr.Scroll
        Select Case e.Type
            Case ScrollEventType.EndScroll

                ' Only the final EndScroll event redraws here; ValueChanged redraws too, so a
                ' single scroll can run the redraw twice.
                scr_Change(e.NewValue)
        End Select
    End Sub
    ''' <summary>
    ''' BoxICO redraws the visible part of the icon list, then picoCur is moved to follow the
    ''' selected item.
    ''' </summary>
    Private Sub scr_ValueChanged(sender As Object, e As EventArgs) Handles scr.ValueChanged
        With BoxICO
            .Event_VscbarChange(pico, picoCur, scr)
        End With
        scr_Change_pctCurSet()
    End Sub
    Private Sub scr_Change(ByVal newScrollValue As Integer)
        With BoxICO
            .Event_VscbarChange(pico, picoCur, scr)
        End With
        scr_Change_pctCurSet()
    End Sub
    Private Sub scr_Change_pctCurSet()
        ' Keeps picoCur over the selected item by placing it at pico's top plus the item's offset
        ' reported by BoxICO.
        picoCur.Top = pico.Top + BoxICO.aa_mpico_picoCur_Y_Offset()
        With pbak
            Dim wY = (.Height - .ClientRectangle.Height) \ 2
            Dim wT As Integer = pbak.Top + wY
            Dim wB As Integer = pbak.Bottom - wY

            With picoCur
                ' Visible can only be cleared here; once scrolled out of pbak's client area,
                ' picoCur stays hidden until CurListIndexOp sets it from the selection again.
                .Visible = .Visible And (.Top >= wT) And (.Bottom <= wB)
            End With
        End With
    End Sub
#End Region    '================================================

#Region " ＯＫ  && キャンセル "
    Private Sub btnアプリの規定に戻す_Click(sender As Object, e As EventArgs) Handles btnアプリの規定に戻す.Click
        Dim Msg As String = "現在の変更されているアイコンリストを" & gggCR2 & "このアプリの既定のリストに戻しますか？"
        ' Both buttons are disabled after a reset because there is no longer an edit to apply or
        ' undo.
        If ⅩMsgBox_Yes_TRUE_No_FALSE("", Msg) Then
            frmMain.aaアイコンリスト画像操作(5, pctREF)
            btnアプリの規定に戻す.Enabled = False
            btn設定を有効にして閉じる.Enabled = False

        End If

    End Sub

    Private Sub btn設定を有効にして閉じる_Click(sender As Object, e As EventArgs) Handles btn設定を有効にして閉じる.Click
        ' Operation 3 hands the edited pctREF to frmMain; cancel closes without this call.
        frmMain.aaアイコンリスト画像操作(3, pctREF)
        Me.Close()
    End Sub
    Private Sub btnキャンセル_Click(sender As Object, e As EventArgs) Handles btnキャンセル.Click
        Me.Close()
    End Sub
#End Region

    Public ReadOnly Property ListCount As Integer
        Get
            Return BoxICO.ItemCount
        End Get
    End Property
    Public Property CurListIndex As Integer
        Get
            Return CurListIndexOp(gcPropGet)
        End Get
        Set(ByVal value As Integer)
            Call CurListIndexOp(gcPropLet, value)
        End Set
    End Property

    ''' <summary>
    ''' Get returns BoxICO's current index; Let rejects values below 0 or above ListCount by
    ''' returning 0, otherwise moves the selection and shows picoCur only for an index above 0.
    ''' </summary>
    Private Function CurListIndexOp(ByRef op As Integer, Optional ByRef v As Integer = 0) As Integer
        Try
            Select Case op
                Case gcPropGet
                    Return BoxICO.CurListIndex(, , , , True)
                Case gcPropLet
                    If (v < 0) Or (v > ListCount) Then Exit Function
                    With BoxICO
                        Dim wOnlineIndex As Integer = CurListIndex()
                        ' Setting the index through BoxICO also moves picoCur and updates lbl.
                        .CurListIndex(pico, picoCur, lbl, , True) = v
                        picoCur.Visible = (CurListIndex > 0)
                        Return v
                    End With
            End Select
        Catch ex As Exception
            MsgBox(ErrorToString())
            Return 0
        End Try

    End Function

    Public Function IconLabelCurrent() As String
        With BoxICO
            Return .FileLabelGetSet(1, , lbl)
        End With
    End Function

    Public Function FileFromIconLabelCurrent(ByRef wIconIndex As Integer) As String

        ' Mode 2 turns the current label into a file name and returns the icon's index in
        ' wIconIndex.
        Return ⅩIconFileNameIndexConv(2, IconLabelCurrent(), wIconIndex)

    End Function
    Private Function zzアイコンを追加するために最後尾を外す() As Boolean
        'D&D 、ポップメニュー　から使用されるメソッド
        '変数 mListDropPos に移動先の位置が指定済みであること
        If (CurListIndex > 0) Or (mListCur > 0) Then
            ' Without a drop slot nothing is shifted; with neither a grid nor a browser selection
            ' the function ends with the default False.
            If mListDropPos > 0 Then
                With Graphics.FromImage(pctREF.Image)
                    If Not .Equals(Nothing) Then
                        Dim d As Rectangle
                        ' Shifts slots one place toward the end, working from slot 400 down so
                        ' each source is read before it is overwritten; slot 400's icon is lost
                        ' and slot mListDropPos is left free for the copy that follows.
                        For i As Integer = 400 To mListDropPos + 1 Step -1
                            d.X = mLists(i).lll
                            d.Y = mLists(i).ttt
                            d.Width = cListItemWDHT
                            d.Height = cListItemWDHT
                            .DrawImage(pctREF.Image, d, _
                                       mLists(i - 1).lll, mLists(i - 1).ttt, cListItemWDHT, cListItemWDHT, GraphicsUnit.Pixel)
                        Next
                        .Dispose()
                        Return True
                    End If
                End With
            End If
            ' Returned when a selection exists but no drop slot was chosen.
            Return False
        End If
    End Function
    Private Function zzアイコンを現在位置にコピー(ByVal pct As PictureBox) As Boolean
        If (CurListIndex > 0) Or (mListCur > 0) Then
            If mListDropPos > 0 Then
                ' Copies the 32-pixel square at 5,5 of the dragged picture into the drop slot;
                ' pctREF_MouseDown puts the slot's icon at that spot, inside a 1-pixel border
                ' copied to 4,4.
                gggbol = ⅩImage_Image_Copy(pctREF.Image, pct.Image, _
                                             mLists(mListDropPos).lll, _
                                             mLists(mListDropPos).ttt, _
                                             cListItemWDHT, _
                                             cListItemWDHT, 5, 5, -1, -1)
                Return True
            End If
            Return False
        End If
    End Function
#Region "リスト位置を掴む "

    Private Sub pctREF_MouseDown(sender As Object, e As MouseEventArgs) Handles pctREF.MouseDown
        gggbol = zzMousEventsFlagsClear()
        Dim ig As Boolean

        gggbol = Ⅹマウスイベント検査2022(1300, e.Button, e.X, e.Y, 3, 3, 3, 3, ig)

        Dim mx As Integer = e.X
        Dim my As Integer = e.Y
        Dim I As Integer
        ' Finds the slot under the pointer through the inflated boxes; mListCur was reset to 0
        ' just above, so no hit leaves it 0.
        For I = 1 To 400
            If ⅩRect内にXY座標がある(mx, my, mListsChkBox(I)) Then
                mListCur = I
                Exit For
            End If
        Next
        ' A click outside every slot cancels the grab.
        If mListCur < 1 Then
            pctDrag.Visible = False
            Exit Sub
        End If
        pctDrag.Visible = True
        ' pctDrag is 42 pixels square (32 plus 5 on each side) and placed 5 pixels up and left of
        ' the slot, so the copy below lands exactly over the slot.
        Dim x As Integer = mPct座標ズレX + mLists(mListCur).lll
        Dim y As Integer = mPct座標ズレY + mLists(mListCur).ttt
        pctDrag.SetBounds(x - 5, y - 5, _
                          mLists(mListCur).rrr - mLists(mListCur).lll + 10, _
                          mLists(mListCur).bbb - mLists(mListCur).ttt + 10, _
                          BoundsSpecified.All)

        ' Copies the slot with a 1-pixel border (34×34 from one pixel before the slot's corner)
        ' into pctDrag at 4,4.
        gggbol = ⅩImage_Image_Copy(pctDrag.Image, _
                                   pctREF.Image, _
                                   4, 4, cListItemWDHT + 2, cListItemWDHT + 2, _
                                   mLists(mListCur).lll - 1, mLists(mListCur).ttt - 1, -1, -1)
    End Sub

    Private Sub pctREF_MouseMove(sender As Object, e As MouseEventArgs) Handles pctREF.MouseMove
        Dim ig As Boolean
        gggbol = Ⅹマウスイベント検査2022(1310, e.Button, e.X, e.Y, 3, 3, 3, 3, ig)
    End Sub

    Private Sub pctREF_MouseUp(sender As Object, e As MouseEventArgs) Handles pctREF.MouseUp
        Dim ig As Boolean
        gggbol = Ⅹマウスイベント検査2022(1320, e.Button, e.X, e.Y, 3, 3, 3, 3, ig)
    End Sub
#End Region '=====================Mouse Down Up Move==================================
#Region "ドラック中 のピクチャー"


    Private Sub pctDrag_MouseDown(sender As Object, e As MouseEventArgs) Handles pctDrag.MouseDown
        ' False marks pctDrag, which opens its popup only when dropped on a slot other than the
        ' one it came from.
        gggbol = zzPctDragIcoCur_COM(1, False, pctDrag, sender, e)
    End Sub
    Private Sub pctDrag_MouseMove(sender As Object, e As MouseEventArgs) Handles pctDrag.MouseMove
        gggbol = zzPctDragIcoCur_COM(2, False, pctDrag, sender, e)
    End Sub

    Private Sub pctDrag_MouseUp(sender As Object, e As MouseEventArgs) Handles pctDrag.MouseUp
        gggbol = zzPctDragIcoCur_COM(3, False, pctDrag, sender, e)
    End Sub
    Private Sub popdragこの位置にアイコンを移動_Click(sender As Object, e As EventArgs) Handles popdragこの位置にアイコンを移動.Click
        popdragポップメニュー処理_COM(1)
    End Sub

    Private Sub popdragこの位置のアイコンを置き換える_Click(sender As Object, e As EventArgs) Handles popdragこの位置のアイコンを置き換える.Click
        popdragポップメニュー処理_COM(2)
    End Sub
    Private Sub popdragこの位置にアイコンを追加して最後のアイテムを破棄_Click(sender As Object, e As EventArgs) Handles popdragこの位置にアイコンを追加して最後のアイテムを破棄.Click
        popdragポップメニュー処理_COM(3)
    End Sub

    Private Sub popdragキャンセル_Click(sender As Object, e As EventArgs) Handles popdragキャンセル.Click
        popdragポップメニュー処理_COM(4)
    End Sub
    Private Sub popdragポップメニュー処理_COM(index As Integer)
        'D&D 、ポップメニュー　から使用されるメソッド
        '変数 mListDropPos に移動先の位置が指定済みであること
        Select Case index
            Case 1  'mListCur の位置にアイコンを移動
                If (mListCur > 0) And (mListDropPos > 0) Then
                    If mListCur <> mListDropPos Then

                        ' Step is +1 when moving toward higher slots, else -1; the loop stops one
                        ' slot before the target.
                        Dim wAdd As Integer = CInt(IIf(mListDropPos > mListCur, 1, -1))

                        Dim wS As Integer = mListCur
                        Dim wE As Integer = mListDropPos - wAdd

                        With Graphics.FromImage(pctREF.Image)
                            If Not .Equals(Nothing) Then
                                Dim d As Rectangle
                                ' Each slot between source and target takes its neighbour's icon;
                                ' for source 3 and target 6 slots 3, 4 and 5 take 4, 5 and 6, then
                                ' the dragged icon is copied into 6, and a move from 6 to 3
                                ' mirrors this.
                                For I As Integer = wS To wE Step wAdd
                                    d.X = mLists(I).lll
                                    d.Y = mLists(I).ttt
                                    d.Width = cListItemWDHT
                                    d.Height = cListItemWDHT
                                    .DrawImage(pctREF.Image, d, _
                                               mLists(I + wAdd).lll, mLists(I + wAdd).ttt, cListItemWDHT, cListItemWDHT, GraphicsUnit.Pixel)
                                Next
                                .Dispose()
                            End If
                        End With
                    End If
                End If

            Case 3  'mListCur の位置にアイコンを追加して mListDropPos にアイコンを移動（最後のアイコンは消滅）
                ' Insert opens the target slot by shifting later slots; the source slot is not
                ' cleared, so the icon is copied rather than moved.
                gggbol = zzアイコンを追加するために最後尾を外す()


        End Select
        Select Case index
            Case 1, 2, 3
                ' Move, replace and insert all end by writing the dragged icon into mListDropPos,
                ' then enable both buttons as the grid has changed.
                Call zzアイコンを現在位置にコピー(pctDrag)
                btn設定を有効にして閉じる.Enabled = True
                btnアプリの規定に戻す.Enabled = True
        End Select
        ' Every choice, cancel included, hides the drag picture and resets the selection state.
        pctDrag.Visible = False
        gggbol = zzMousEventsFlagsClear()
    End Sub
    Private Sub PopMenupctDrag_Closed(sender As Object, e As ToolStripDropDownClosedEventArgs) Handles PopMenupctDrag.Closed
        ' Also hides pctDrag when the menu is dismissed without a choice.
        pctDrag.Visible = False
    End Sub

#End Region

#Region "ピコ　のイベント処理"

    Private Sub pico_MouseDown(sender As Object, e As MouseEventArgs) Handles pico.MouseDown
        gggbol = zzMousEventsFlagsClear()

        Dim wcon As Boolean
        gggbol = Ⅹマウスイベント検査2022(1300, e.Button, e.X, e.Y, 3, 3, 3, 3, wcon)

        ' The state was cleared first, so a click outside any browser item leaves the selection at
        ' whatever HitTest returns.
        CurListIndex = BoxICO.HitTest(e.X, e.Y)
        With BoxICO
            If CurListIndex > 0 Then

            End If
        End With
    End Sub

    Private Sub pico_MouseMove(sender As Object, e As MouseEventArgs) Handles pico.MouseMove
        Dim ig As Boolean
        gggbol = Ⅹマウスイベント検査2022(1310, e.Button, e.X, e.Y, 3, 3, 3, 3, ig)
    End Sub

    Private Sub pico_MouseUp(sender As Object, e As MouseEventArgs) Handles pico.MouseUp
        Dim ig As Boolean
        gggbol = Ⅹマウスイベント検査2022(1320, e.Button, e.X, e.Y, 3, 3, 3, 3, ig)

    End Sub
#End Region

    Private Sub picoCur_MouseDown(sender As Object, e As MouseEventArgs) Handles picoCur.MouseDown
        gggbol = zzPctDragIcoCur_COM(1, True, picoCur, sender, e)

    End Sub

    Private Sub picoCur_MouseMove(sender As Object, e As MouseEventArgs) Handles picoCur.MouseMove
        gggbol = zzPctDragIcoCur_COM(2, True, picoCur, sender, e)
    End Sub

    Private Sub picoCur_MouseUp(sender As Object, e As MouseEventArgs) Handles picoCur.MouseUp
        gggbol = zzPctDragIcoCur_COM(3, True, picoCur, sender, e)
    End Sub

#Region "  ピクチャーカーソル　ポップメニュー処理"
    Private Sub popicoこの位置のアイコンを置き換える_Click(sender As Object, e As EventArgs) Handles popicoこの位置のアイコンを置き換える.Click
        popicoポップメニュー処理_COM(1)
    End Sub
    Private Sub popicoこの位置にアイコンを追加して最後のアイテムを破棄_Click(sender As Object, e As EventArgs) Handles popicoこの位置にアイコンを追加して最後のアイテムを破棄.Click
        popicoポップメニュー処理_COM(2)
    End Sub
    Private Sub popicoキャンセル_Click(sender As Object, e As EventArgs) Handles popicoキャンセル.Click
        popicoポップメニュー処理_COM(3)
    End Sub
    Private Sub popicoポップメニュー処理_COM(index As Integer)
        Select Case index
            Case 1

            Case 2  'カーソル位置の前に割り込み
                '変数 mListDropPos に移動先の位置が指定済みであること

                gggbol = zzアイコンを追加するために最後尾を外す()

        End Select
        Select Case index
            Case 1, 2  '下段は「detragとコモンしていない場合 」
                ' Replace and insert share the copy from picoCur; cancel only hides it.
                gggbol = zzアイコンを現在位置にコピー(picoCur)
                btn設定を有効にして閉じる.Enabled = True
                btnアプリの規定に戻す.Enabled = True
        End Select
        picoCur.Visible = False
        gggbol = zzMousEventsFlagsClear()
    End Sub
    Private Sub PopMenupicoCur_Closed(sender As Object, e As ToolStripDropDownClosedEventArgs) Handles PopMenupicoCur.Closed
        picoCur.Visible = False
    End Sub
#End Region
    Dim mXXX, mYYY As Integer
    Dim mDown As Boolean = False
    Dim mDownX As Integer = -1
    Dim mDownY As Integer = -1
    Dim mP, mPP As New Point(0, 0)
    ''' <summary>
    ''' Target slot chosen on mouse-up; menu handlers read it, and it is reset on every mouse-down
    ''' and mouse-up.
    ''' </summary>
    Dim mListDropPos As Integer = 0
    Private Function zzPctDragIcoCur_COM(op As Integer, ISpicoCur As Boolean, pct As PictureBox, sender As Object, e As MouseEventArgs) As Boolean

        Dim rr As Boolean = True
        ' Clearing on down and up means a drop outside the grid leaves no stale target for a later
        ' menu action.
        If op <> 2 Then mListDropPos = 0
        Select Case op
            Case 1  'pctDrage.MouseDown

                mXXX = e.X
                mYYY = e.Y

                gggbol = Ⅹマウスイベント検査2022(1300, e.Button, mXXX, mYYY, 3, 3, 3, 3, False)
                mP.X = mXXX
                mP.Y = mYYY
                ' Stores the grab point in screen coordinates; drag moves are measured from it.
                mPP = Me.PointToScreen(mP)
                mDown = True
                mDownX = mPP.X
                mDownY = mPP.Y
                pct.BringToFront()
            Case 2  'pctDrage.MouseMove

                If mDown Then
                    mXXX = e.X
                    mYYY = e.Y
                    mP.X = mXXX
                    mP.Y = mYYY
                    mPP = Me.PointToScreen(mP)
                    ' e is relative to pct, which moves with the pointer, so this delta is the
                    ' pointer's drift from the grab point; after moving, the grab point is under
                    ' the pointer again, so mDownX and mDownY never need updating.
                    pct.SetBounds(pct.Left + mPP.X - mDownX, _
                                  pct.Top + mPP.Y - mDownY, 0, 0, BoundsSpecified.Location)
                End If
            Case 3  'pctDrage.MouseUp
                Try

                    If mDown Then
                        Dim mListPosCk As Integer = 0
                        Dim mListChkRect As RECT
                        Dim mXYm As Integer
                        Dim mListLeft, mListTop As Integer
                        With pctREF
                            ' The drop area is pctREF's client rectangle in form coordinates; the
                            ' same border value is used for X and Y.
                            mXYm = (.Width - .ClientRectangle.Width) \ 2
                            mListLeft = .Left + mXYm
                            mListTop = .Top + mXYm
                            gggbol = SetRect(mListChkRect, mListLeft, mListTop, .Right - mXYm, .Bottom - mXYm)
                        End With

                        'pctDrag　の中心XY座標を取得して、
                        'ドロップ場所が有効なX Y　かをチェックする。
                        Dim x, y As Integer
                        gggbol = ⅩControlCenterXY(pct, x, y)
                        If ⅩRect内にXY座標がある(x, y, mListChkRect) Then
                            ' Converts the picture's centre to pctREF client pixels so it can be
                            ' tested against mListsChkBox.
                            Dim mX As Integer = x - pctREF.Left - mXYm
                            Dim mY As Integer = y - pctREF.Top - mXYm
                            For i As Integer = 1 To 400
                                If ⅩRect内にXY座標がある(mX, mY, mListsChkBox(i)) Then
                                    mListPosCk = i
                                    Exit For
                                End If
                            Next
                            If mListPosCk > 0 Then
                                mListDropPos = mListPosCk

                                Dim dm As Integer = 3
                                ' The check box starts 2 pixels before the slot, so subtracting 3
                                ' more puts the picture 5 pixels before the slot, the same
                                ' placement pctREF_MouseDown uses.
                                pct.SetBounds(mListLeft + mListsChkBox(mListPosCk).lll - dm, mListTop + mListsChkBox(mListPosCk).ttt - dm, _
                                                    0, 0, BoundsSpecified.Location)
                                gggbol = ⅩControlCenterXY(pct, x, y)

                                If ISpicoCur Then
                                    PopMenupicoCur.Show(Me, x, y)
                                Else

                                    ' Dropping a grid icon back onto its own slot opens no menu.
                                    If mListPosCk <> mListCur Then
                                        PopMenupctDrag.Show(Me, x, y)
                                    End If
                                End If
                            Else
                                pct.Visible = False
                            End If
                        Else
                            pct.Visible = False
                        End If

                    End If
                Catch ex As Exception
                    rr = False
                    MsgBox("ERROR in picoCur_pctDrag_MouseUp() " & vbCrLf & ex.ToString)
                End Try
        End Select
        Return rr
    End Function

    Public Function zzMousEventsFlagsClear() As Boolean
        mDown = False
        mDownX = -1
        mDownY = -1
        mListCur = 0
        ' Setting the index to 0 through CurListIndexOp also hides picoCur.
        CurListIndex = 0
        Return True
    End Function

End Class
