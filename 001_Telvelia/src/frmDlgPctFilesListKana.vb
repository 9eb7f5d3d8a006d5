''' <summary>
''' Runs a modal dialog that shows a grid of image thumbnails and lets the user add images by file
''' dialog or drag-and-drop, remove one, or pick one to use. It keeps the drawn grid as a bitmap
''' file in the app folder and its settings as INI lines. The caption from aa初期設定オブジェ設定 must come
''' first, because the bitmap path, the INI section marker and the size-dialog checks all use it;
''' aaウインドウ初期化作成 then builds the grid from the sizes and names already in the fields, and
''' aaファイル画像DlgShow shows it. The shared state is mファイル群の名前配列, a 1-based list of paths kept packed
''' from slot 1 with "" as its end, and mFileRects, whose entry N is the rectangle of cell N;
''' m使用中リストIDX marks the image in use with a red frame and mCurList the clicked one with a blue
''' frame. Mouse work goes through 五clsPctFilesListDRAG, loading through 五clsPctFileOpenWithBuff,
''' and layout changes through 四frmDlgPctFilesListCHG, which calls back through events; changes to
''' the list set mBmp変更済み so that FormClosing writes the bitmap back.
''' </summary>
Public Class frmDlgPctFilesListKana
    ''' <summary>
    ''' Identifier handed to the app event source on every visibility change, so listeners can tell
    ''' which dialog appeared or vanished.
    ''' </summary>
    Private mDlgUserID As Integer = 0
    ''' <summary>
    ''' Background colour chosen by the caller, with -1 meaning none; the reset case of the INI
    ''' routine applies it once when it is 0 or more and then sets it back to -1.
    ''' </summary>
    Private mDlgUser指定背景色 As Integer = -1
    ''' <summary>
    ''' Cleared on the first aaファイル画像DlgShow, the only show that reselects the image in use.
    ''' </summary>
    Private mFirstShow As Boolean = True
    ''' <summary>
    ''' Re-entry guard for the progress window: True only while Application.DoEvents runs inside
    ''' stage 2, and any progress call arriving then returns False without touching the window.
    ''' </summary>
    Private mDoEventsCall As Boolean = False
    Private mDoLoopCount As Integer = 0  'サイズセット　DoEvents　ループカウント
    ''' <summary>
    ''' Menu height read in aa初期設定オブジェ設定; the grid picture is placed just below it and the file-name
    ''' label at this height plus cToplblFile.
    ''' </summary>
    Private mMenuHight As Integer


    'リスト関係
    Private Const cDlgWnd画像ファイル名 As String = "●DlgList.bmp"

    ''' <summary>
    ''' Minimum and maximum are the same, so the range these constants give Ⅹ数値範囲Int for a stored
    ''' image size limit admits only 400 by 400.
    ''' </summary>
    Private Const cBmpMinWD As Integer = 400
    Private Const cBmpMaxWD As Integer = 400
    Private Const cBmpMinHT As Integer = 400
    Private Const cBmpMaxHT As Integer = 400
    ''' <summary>
    ''' The column and row ranges allow at most 16 by 12 cells, which is 192; this value only picks
    ''' the wording of the message shown when more files are chosen than there is room for.
    ''' </summary>
    Private Const c画像庫最大画数 = 192

#Disable Warning BC42006 ' 非公開の型の共有構造を持つ公開フィールド...
    ''' <summary>
    ''' Created fresh each time the design menu runs and disposed after its modal call; while it is
    ''' open, its events ask this form for the current layout, draw a preview and hand back the
    ''' chosen layout.
    ''' </summary>
    Private WithEvents mDlgSetSize As 四frmDlgPctFilesListCHG
#Enable Warning BC42006 ' 非公開の型の共有構造を持つ公開フィールド...

    ''' <summary>
    ''' Handles mouse down, move, up and double-click on the grid, drag previews on pctDrag,
    ''' shifting of entries and placement of the red and blue frames.
    ''' </summary>
    Private ooFileListDrag操作 As New 五clsPctFilesListDRAG
    Public mImg現在のファイル As Image 'Drag中でなければファイル名に対応するImageの複製
    ''' <summary>
    ''' Progress window that exists only between stage 1 and stage 3 of
    ''' zzWNDバー_四frmDlgFileOpeningMsg_Op.
    ''' </summary>
    Private ooWNDバー As 四frmDlgFileOpeningMsg = Nothing
    ''' <summary>
    ''' Gap between the bottom of the menu and the top of the file-name label.
    ''' </summary>
    Private Const cToplblFile As Integer = 12
    Private Const cLeft As Integer = 15
    Private Const cTop As Integer = 45
    Private Const cRight As Integer = 15
    Private Const cBottom As Integer = 15
    ''' <summary>
    ''' Space added between cells; the cell pitch is the cell size plus this, e.g. 100 + 10 = 110.
    ''' </summary>
    Private Const cListSpaceXY As Integer = 10

    ''' <summary>
    ''' Side of each square cell in pixels; callers and INI values are held to 66 to 200.
    ''' </summary>
    Private mListItemWDHT As Integer = 100
    Private mListColX As Integer = 7
    Private mListLowY As Integer = 5
    ''' <summary>
    ''' Field initialisers run in order, so this starts at 7 * 5 = 35; it is recomputed whenever the
    ''' layout is rebuilt or the INI list size is read.
    ''' </summary>
    Private mListMax As Integer = mListColX * mListLowY
    Private mListPichXY As Integer = 110
    ''' <summary>
    ''' Index 0 is unused; entry N is the rectangle of cell N, laid out row by row, and the layout
    ''' routine resizes the array to mListMax + 1 entries.
    ''' </summary>
    Private mFileRects(0) As RECT
    Private mBmpMaxWD As Integer = 400
    Private mBmpMaxHT As Integer = 400
    ''' <summary>
    ''' Slot of the image in use; zzリストの選択画像を外す refuses to remove it, and the run items are disabled
    ''' when the clicked slot equals it.
    ''' </summary>
    Private m使用中リストIDX As Integer = 0
    ''' <summary>
    ''' Registered paths by slot, 1-based with index 0 unused; the first "" ends the list, which is
    ''' how zz現在の登録枚数 counts entries. Entries may also hold the four built-in names, and
    ''' zzRedim_mファイル群の名前配列 resizes the array to mListMax.
    ''' </summary>
    Private mファイル群の名前配列(200) As String

    ''' <summary>
    ''' Slot last clicked, shown with the blue frame; remove and run act on this slot.
    ''' </summary>
    Private mCurList As Integer = 0

    Private OLEDropFilesTopindex As Integer
    ''' <summary>
    ''' When True, the layout routine skips resizing the form to the grid; the routine clears the
    ''' flag itself before returning.
    ''' </summary>
    Private mOnAfterSizeDlg As Boolean = False

    Private mCurBoxWaku As New 五clsWakuwaku
    Private mCurClickWaku As New 五clsWakuwaku
    ''' <summary>
    ''' Set by changes to the list or its drawing; FormClosing saves the grid bitmap only when it is
    ''' True.
    ''' </summary>
    Private mBmp変更済み As Boolean = False
    ''' <summary>
    ''' Full path of the saved grid bitmap, built from the caption so each caption has its own file.
    ''' </summary>
    Private m画像リストBmpFullPath As String = ""

    ''' <summary>
    ''' Folder passed to the file dialog and opened from the folder menu; a drop sets it to the
    ''' folder of the first dropped file.
    ''' </summary>
    Private m画像ファイルフォルダ履歴 As String  'IniRead Write
    ''' <summary>
    ''' Output argument that receives the aspect ratio reported by the image opener.
    ''' </summary>
    Private pctCurBmp縦横比率 As Single = 1

#Disable Warning BC42006 ' 非公開の型の共有構造を持つ公開フィールド...
    ''' <summary>
    ''' Raised by the run command with the chosen path; a handler sets wChangeDone to True to accept
    ''' it, and only then does the red frame move to that image.
    ''' </summary>
    Public Event 画像ファイルの選択が実行された(ByVal rNewファイル As String, ByRef wChangeDone As Boolean)
    Public Event 画像ファイルの切替タイマー(ByVal rCurファイル As String, ByVal rNextファイル As String, ByRef wChangeDone As Boolean)
    Public Event 画像ファイルの切替タイマー一秒ごとの通知(ByRef wIs満期 As Boolean)
#Enable Warning BC42006 ' 非公開の型の共有構造を持つ公開フィールド...

#Disable Warning BC42006 ' 非公開の型の共有構造を持つ公開フィールド...
    ''' <summary>
    ''' Taken from the global gAppEventMaker in aaウインドウ初期化作成 and cleared on Dispose; used to
    ''' announce visibility changes.
    ''' </summary>
    Private WithEvents イベントgAppEventMaker As 五clsEventMaker
#Enable Warning BC42006 ' 非公開の型の共有構造を持つ公開フィールド...

    ''' <summary>
    ''' Opens image files into copies held within mBmpMaxWD by mBmpMaxHT; created in New.
    ''' </summary>
    Private mCardFileBmp As Telvelia.五clsPctFileOpenWithBuff

    ''' <summary>
    ''' Key prefixes of the INI lines; on reading, a line belongs to a key when the key stands at
    ''' its very start.
    ''' </summary>
    Private Const c画像サイズ設定最大制限値 As String = "画像サイズ設定最大制限値"
    Private Const cリストサイズデーター As String = "リストサイズデーター"
    Private Const c画像ファイルフォルダ履歴 As String = "画像ファイルフォルダ履歴"
    Private Const c使用中リストIDX As String = "使用中リストIDX"
    Private Const cファイル群の名前配列 As String = "ファイル群の名前配列"

    ''' <summary>
    ''' Hands form size and position to the global INI object under the key "-" plus caption,
    ''' returning False when no INI object exists. Callers pass 0 before showing, falling back to
    ''' ⅩFormMove on False, 2 after sizing and on closing while visible, and 1 on closing.
    ''' </summary>
    Private Function zzAppIniFileOp(ByVal Load_0_QueryUnload_1_Resize_2_DoIniSave_3 As Long) As Boolean
        If gggAppIniFile Is Nothing Then Return False
        'Cool WnDLg
        Return gggAppIniFile.aaAppIniFileOp_フォームサイズと位置だけ_共通処理(CInt(Load_0_QueryUnload_1_Resize_2_DoIniSave_3), Me, "-" & Text)
    End Function


    ''' <summary>
    ''' Creates the designer controls, then the buffered image opener used by
    ''' aa画像ファイルオープン_into_ImageBox.
    ''' </summary>
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        mCardFileBmp = New Telvelia.五clsPctFileOpenWithBuff
        gggbol = mCardFileBmp.aaStartSet(200)
    End Sub

    ''' <summary>
    ''' Reports each show and hide to the app event source together with this dialog's ID.
    ''' </summary>
    Private Sub frmDlgOptionKana_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        gggbol = イベントgAppEventMaker.MakeEventフォームの表示消去(mDlgUserID, Me.Visible)
    End Sub

    ''' <summary>
    ''' The caption set here is the key for everything per dialog: the bitmap file name, the INI
    ''' section marker, the INI form-position key and the name the size dialog must echo back. Two
    ''' instances with the same caption would share one bitmap file and one INI section.
    ''' </summary>
    Friend Function aa初期設定オブジェ設定(ByVal rDlgCap As String,
                       ByVal rDlgUserID As Integer,
                       ByVal r背景色 As Integer,
                       ByVal r使用するmn8スイスイ用カード型の設定 As Boolean
                       ) As Boolean

        Me.Text = rDlgCap
        ' For a caption "Cards" the path is the app folder returned for "\" followed by
        ' "Cards●DlgList.bmp".
        m画像リストBmpFullPath = GMCOMアプリフォルダ("\") & rDlgCap & cDlgWnd画像ファイル名

        mDlgUserID = rDlgUserID
        ' The popup run item copies its label from the File menu item so both read the same.
        mn00pop選択画像で実行.Text = mn00選択画像で実行.Text
        mDlgUser指定背景色 = r背景色
        mMenuHight = MainMenu1.Height

        ' The delete-mode label sits at the form's top-left and stays hidden until delete mode is
        ' switched on.
        With Me.lbl削除モード
            .SetBounds(0, 0, .Width, .Height)
            .Visible = False
        End With

        Return True

    End Function

    ''' <summary>
    ''' Builds the grid from the sizes and names already held in the fields. It loads the saved grid
    ''' bitmap if there is one, otherwise draws the four built-in images, then sets up both frames,
    ''' positions the form and returns the path of the image in use.
    ''' </summary>
    Friend Function aaウインドウ初期化作成() As String

        イベントgAppEventMaker = gAppEventMaker

        ' Scratch image that each opened file is copied into before it is drawn into a cell.
        mImg現在のファイル = pctAppDef1.Image.Clone

        Me.Icon = frmMain.Icon


        Me.Visible = False
        mBmp変更済み = False

        Me.pctCurBmp縦横比率 = 1
        mCurList = 0
        ' Falls back to the app folder when INI gave no folder.
        If m画像ファイルフォルダ履歴 = "" Then m画像ファイルフォルダ履歴 = GMCOMアプリフォルダ("")
        Dim wReturn As String


        ' Passes the current fields as the new sizes, so values read from INI are clamped again,
        ' the cell rectangles are rebuilt and the name array is resized to the new mListMax.
        gggbol = zzサイズ設定とフォームリサイズ(True, True, False, mBmpMaxWD, mBmpMaxHT, mListItemWDHT, mListColX, mListLowY)
        Dim bmp読出し済み As Boolean = False

        ' A saved bitmap replaces the freshly drawn empty grid, so the image files need not be
        ' reopened at start.
        If Ⅹファイルは存在(m画像リストBmpFullPath, "") Then
            Try
                Dim tImg As Image = Image.FromFile(m画像リストBmpFullPath)
                If tImg Is Nothing = False Then
                    ' The picture's image is remade at the saved bitmap's size before the copy.
                    If ⅩImage_新規作成_再作成(pctFileList.Image, tImg.Width, tImg.Height) Then
                        gggbol = ⅩImage全域StrechCopy(pctFileList.Image, tImg)
                        ' Image.FromFile keeps the file locked until the image is disposed;
                        ' disposing here lets FormClosing save over the same path.
                        tImg.Dispose()
                        bmp読出し済み = True
                    End If
                End If
            Catch
                ' On any failure bmp読出し済み stays False, so the built-in grid below is drawn
                ' instead.
                MsgBox("ERROR in aaウインドウ初期化作成()" & vbCrLf & ErrorToString())
            End Try
        End If


        ' With no saved bitmap, slots 1 to 4 get the built-in names and are drawn, and the dirty
        ' flag makes the new bitmap be written on close.
        If bmp読出し済み = False Then
            mファイル群の名前配列(1) = p画像ファイル規定の内蔵画像1
            mファイル群の名前配列(2) = p画像ファイル規定の内蔵画像2
            mファイル群の名前配列(3) = p画像ファイル規定の内蔵画像3
            mファイル群の名前配列(4) = p画像ファイル規定の内蔵画像4
            ' m使用中リストIDX serves as the loop counter and ends at 5, which is why it is set back to
            ' 1 after the loop.
            For m使用中リストIDX = 1 To 4
                zzリストの一セルに描画(pctFileList, mファイル群の名前配列(m使用中リストIDX), m使用中リストIDX, mFileRects, mListItemWDHT, True)
            Next
            mBmp変更済み = True
            m使用中リストIDX = 1
            wReturn = mファイル群の名前配列(m使用中リストIDX)
        Else
            ' Checks the stored in-use name and corrects m使用中リストIDX and mCurList where needed; the
            ' result is the name to open.
            wReturn = zz画像ファイル名取得_エラーなら_規定の内蔵画像に設定__m使用中リストIDX_と_mCurList_を設定("")

            ' Redraws the in-use cell from the image just opened, since "@usecur@" makes the cell
            ' drawer use mImg現在のファイル without reopening it.
            If "" <> aa画像ファイルオープン_into_ImageBox(wReturn, mImg現在のファイル, pctCurBmp縦横比率) Then
                zzリストの一セルに描画(pctFileList, "@usecur@", m使用中リストIDX, mFileRects, mListItemWDHT, True)
                If bmp読出し済み = False Then mBmp変更済み = True
            End If

        End If

        ' A red 5-pixel frame marks the image in use.
        With mCurBoxWaku
            gggbol = .aa_Make(Me, 3, Color.Red)
            gggbol = .aa_BringToFront()
            .LineWidth = 5
            .CurColor = Color.Red
            .Visible = True
        End With
        ' A blue 3-pixel frame marks the clicked cell.
        With mCurClickWaku
            gggbol = .aa_Make(Me, 2, Color.Blue)
            gggbol = .aa_BringToFront()
            .LineWidth = 3
            .CurColor = Color.Blue
            .Visible = True
        End With
        lblFile.BringToFront()

        ' When the INI object cannot place the form, ⅩFormMove positions it instead.
        If zzAppIniFileOp(0) = False Then
            gggint = ⅩFormMove(1220, Me, False, 0, 0, 0, 0, 0, False, Nothing)
        End If

        Return wReturn

    End Function
    ''' <summary>
    ''' Shows the dialog modally and returns only after it closes. An already visible dialog returns
    ''' True at once, because calling ShowDialog on a visible form throws; any error is shown in a
    ''' message box and gives False.
    ''' </summary>
    Friend Function aaファイル画像DlgShow(ByVal rOwner As Form) As Boolean

        Try
            If Me.Visible Then Return True

            If (zzAppIniFileOp(0) = False) Then
                gggint = ⅩFormMove(1220, Me, False, 0, 0, 0, 0, 0, False, Nothing)
            End If
            ' Changes only the location, putting the grid just below the menu.
            pctFileList.SetBounds(0, mMenuHight, 0, 0, BoundsSpecified.Location)
            Me.mCurBoxWaku.Visible = True
            Me.mCurBoxWaku.aa_BringToFront()
            Me.mCurClickWaku.Visible = True
            Me.mCurClickWaku.aa_BringToFront()
            Me.pctDrag.Visible = False
            ' Turns on DragOver and DragDrop for the grid.
            pctFileList.AllowDrop = True
            ' Sizes the form to fit the grid picture.
            gggbol = ⅩFormSizeSetByControlSize(Me, pctFileList, 0, 0, True, False)
            lbl削除モード.BringToFront()
            gggint = zzAppIniFileOp(2)  'Cool WnDLg
            ' Only the first show reselects the image in use; p画像ファイル現在使用 gives built-in image 1
            ' when the in-use slot is out of range or its file is missing.
            If mFirstShow = True Then
                mFirstShow = False
                gggstr = aa画像ファイル新規設定後のリスト選択表示処理(p画像ファイル現在使用)
            End If
            ShowDialog(rOwner)
            Return True
        Catch
            MsgBox(ErrorToString())
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Leaves delete mode first so the popup menu is reattached, writes the grid bitmap when the
    ''' list changed, then stores the form's size and position.
    ''' </summary>
    Private Sub frmDlgPctFilesListKana_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        If lbl削除モード.Visible = True Then lbl削除モード_Click(Nothing, Nothing)

        If mBmp変更済み = True Then
            Try
                pctFileList.Refresh()
                pctFileList.Image.Save(m画像リストBmpFullPath)

            Catch ex As Exception
                MsgBox("四frmDlgPctFilesList_FormClosing()" & vbCrLf & ex.Message)
            End Try
            ' Cleared even when the save failed, so the error is reported once and the save is not
            ' retried on a later close.
            mBmp変更済み = False
        End If
        If Me.Visible Then
            gggint = zzAppIniFileOp(2)  'Cool WnDLg
        End If
        gggint = zzAppIniFileOp(1)  'Cool WnDLg

        Me.Visible = False
        lbl削除モード.Visible = False
    End Sub

    Private Sub frmDlgPctFilesListKana_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        qqqqq("frmDlgPctFilesListKana_FormClosed")
    End Sub

    Private Sub frmDlgPctFilesListKana_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        qqqqq("frmDlgPctFilesListKana_Disposed")
        イベントgAppEventMaker = Nothing
    End Sub
    ''' <summary>
    ''' Also called by the run command before it raises its event, so the dialog is already closed
    ''' when the handler runs.
    ''' </summary>
    Private Sub mn900閉じる_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mn900閉じる.Click

        Me.Close() ' ends ShowDialog through FormClosing; only hiding a modal dialog leaves its owner disabled under Mono

    End Sub
    ''' <summary>
    ''' Recomputes the items' enabled state when the File menu is clicked; delete mode can be
    ''' entered only when not already in it and when more than one image is registered.
    ''' </summary>
    Private Sub mn000ファイルメニュー_Click(sender As Object, e As EventArgs) Handles mn000ファイルメニュー.Click

        mn000画像用ファイル_Click_COM(mn00複数ファイルを登録, mn00選択画像で実行, mn00選択画像を外す)
        mn00画像リスト削除モードにする.Enabled = (lbl削除モード.Visible = False) And (zz現在の登録枚数() > 1)

    End Sub
    ''' <summary>
    ''' Shared by the File menu and the right-click path so both follow the same rules. Register
    ''' needs a free slot; run and remove need a clicked slot other than the in-use one, and remove
    ''' also refuses built-ins. Example: with slot 1 in use and slot 3 clicked holding a user file,
    ''' all three items are on; if slot 3 held a built-in, remove would be off.
    ''' </summary>
    Private Sub mn000画像用ファイル_Click_COM(ByRef wmnu複数ファイルを登録 As ToolStripMenuItem,
                                               ByRef wmnu00選択画像で実行 As ToolStripMenuItem,
                                               ByRef wmnu選択画像を外す As ToolStripMenuItem)

        wmnu複数ファイルを登録.Enabled = (zz現在の登録枚数() < mListMax)
        Dim wChk As Boolean = (mCurList <> m使用中リストIDX) And (mCurList > 0)
        wmnu00選択画像で実行.Enabled = wChk
        wmnu選択画像を外す.Enabled = wChk And (p画像ファイル規定の内蔵画像群のメンバー(mファイル群の名前配列(mCurList)) = False)

    End Sub

    ''' <summary>
    ''' Lets the user pick several image files, passing the stored folder to the dialog, and adds
    ''' them; the -1 drop point tells the adder to append after the last entry instead of inserting
    ''' at a cell.
    ''' </summary>
    Private Sub mn00複数ファイルを登録_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mn00複数ファイルを登録.Click

        Try
            Dim ooPath As 五clsFileDlgPathMenu = New 五clsFileDlgPathMenu
            Dim RetPath As String = "", RetPathFiles() As String = {""}
            If ooPath.ファイルダイアログ表示してファイルを選択(2,
                                                  "複数の画像ファイルを登録　　■■　選択ファイル群の数は、空きリストの数以下にしてください。■■",
                                                  ooPath.sフィルタ画像, m画像ファイルフォルダ履歴, RetPath, RetPathFiles) Then


                Ⅹ文配列をゼロベースから壱ベースにする(RetPathFiles)
                zz複数ファイル画像をリストに追加(RetPathFiles, -1, -1)

            End If

        Catch
            MsgBox(ErrorToString())
        End Try

    End Sub
    ''' <summary>
    ''' Closes the dialog, then offers the clicked slot's path to handlers of 画像ファイルの選択が実行された. The
    ''' app start flag is set whether or not a handler accepts; only an accepted change moves
    ''' m使用中リストIDX and the red frame.
    ''' </summary>
    Private Sub mn00選択画像で実行_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mn00選択画像で実行.Click

        mn900閉じる_Click(mn900閉じる, New EventArgs())


        Dim wChangeDone As Boolean = False
        Dim Cc選択画像で実行_IDX As Integer = mCurList
        Dim Cc選択画像で実行_Name As String = mファイル群の名前配列(Cc選択画像で実行_IDX)

        AppBas.appすぐにゲームを開始 = True
        RaiseEvent 画像ファイルの選択が実行された(Cc選択画像で実行_Name, wChangeDone)

        If wChangeDone = False Then Exit Sub
        ' The slot is looked up again by name rather than reusing the index.
        m使用中リストIDX = zz選択ファイル名からインデックス(Cc選択画像で実行_Name)
        gggint = ooFileListDrag操作.aaCurUseIDX_セル枠設定(pctFileList, mFileRects(m使用中リストIDX), mCurBoxWaku)
    End Sub

    Private Sub mn00選択画像を外す_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mn00選択画像を外す.Click
        zzリストの選択画像を外す()
    End Sub

    ''' <summary>
    ''' Removes entries whose files are missing or unreadable and redraws every cell behind a
    ''' progress window. The in-use image is kept by searching its name again, since removals shift
    ''' later entries down.
    ''' </summary>
    Private Sub mn00画像リストファイルの再設定_Click(sender As Object, e As EventArgs) Handles mn00画像リストファイルの再設定.Click
        Const cCRUD対象となるリストが変更された As Boolean = True

        ' When every entry is usable there is nothing to do, and an info box says so.
        If zz存在しないファイルが_mファイル群の名前配列内にあれば_TRUE_を返す() = False Then
            ⅩMsgBox_OK_情報("画像リストのファイル群は、すべて存在しています。" & gggCR2 &
                            "画像リストの再設定は不要です。")
            Return
        End If

        Dim i As Integer
        Dim stCurFile As String

        Dim wCCurUseIDX As Integer = m使用中リストIDX
        Dim wCCurUseName As String = mファイル群の名前配列(m使用中リストIDX)

        If zz存在しないファイルを_mファイル群の名前配列から削除(False) Then
            gggbol = zzWNDバー_四frmDlgFileOpeningMsg_Op(1)
            ' The loop runs to mListMax rather than the count, so cells emptied by the shift are
            ' painted over with the background.
            For i = 1 To mListMax
                stCurFile = mファイル群の名前配列(i)
                zzリストの一セルに描画(pctFileList, stCurFile, i, mFileRects, mListItemWDHT, False)
                gggbol = zzWNDバー_四frmDlgFileOpeningMsg_Op(2)
            Next

            mBmp変更済み = mBmp変更済み Or cCRUD対象となるリストが変更された

            ' If the in-use entry was itself removed, slot 1 becomes the in-use image.
            wCCurUseIDX = Ⅹ文を配列から探す(mファイル群の名前配列, wCCurUseName, True, 0)
            If wCCurUseIDX > 0 Then
                m使用中リストIDX = wCCurUseIDX
            Else
                m使用中リストIDX = 1
            End If

            ' The clicked slot follows the in-use slot, and the selection display is rebuilt from
            ' it.
            mCurList = m使用中リストIDX
            aa画像ファイル新規設定後のリスト選択表示処理(mファイル群の名前配列(m使用中リストIDX))
            gggbol = zzWNDバー_四frmDlgFileOpeningMsg_Op(3)
            Me.pctFileList.Refresh()
        End If

    End Sub

    ''' <summary>
    ''' Opens the layout dialog. On OK it removes unusable entries with a message for each, rebuilds
    ''' the grid with the layout that dialog committed through its event, redraws every cell and
    ''' restores the selection.
    ''' </summary>
    Private Sub mn00画像リストのデザイン変更_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mn00画像リストのデザイン変更.Click

        Const cCRUD対象となるリストが変更された As Boolean = True

        Dim wOkCancel As Boolean


        mDlgSetSize = New 四frmDlgPctFilesListCHG
        wOkCancel = mDlgSetSize.aa_DlgShow(Me.Text)
        ' The dialog's events have all fired by the time aa_DlgShow returns, so it is disposed at
        ' once.
        mDlgSetSize.Dispose()

        If wOkCancel = True Then
            Dim wOldListCurList As Integer = mCurList
            Dim mIdx As Integer
            Dim mIdxFiles As Integer
            Dim mCurName As String
            Dim mListSetMax As Integer

            Me.Cursor = Cursors.WaitCursor

            zz存在しないファイルを_mファイル群の名前配列から削除(True)

            ' Frames, grid and label are hidden during the rebuild so partial drawing is not seen.
            mCurBoxWaku.Visible = False
            mCurClickWaku.Visible = False
            pctFileList.Visible = False
            lblFile.Visible = False
            ' With the flag set, the layout routine skips its own form resize; the call after it
            ' sizes the form with zero offsets instead.
            mOnAfterSizeDlg = True
            ' No size reset and no image-limit change: the layout committed into the fields is
            ' used as it stands.
            gggbol = Me.zzサイズ設定とフォームリサイズ(False, False, True)
            mOnAfterSizeDlg = False
            gggbol = ⅩFormSizeSetByControlSize(Me, Me.pctFileList, 0, 0, True, False)

            pctFileList.Visible = True
            lblFile.Visible = True
            gggbol = zzWNDバー_四frmDlgFileOpeningMsg_Op(1)

            pctFileList.BackColor = ⅩColor構造体_from_色値(Me.pリストの配色背景)

            ' Bounded by both the rectangle count and mListMax so neither array is read past its
            ' end; names beyond the name array count as empty.
            mListSetMax = System.Math.Min(UBound(mFileRects), mListMax)
            mIdxFiles = UBound(mファイル群の名前配列)
            For mIdx = 1 To mListSetMax
                If mIdx > mIdxFiles Then
                    mCurName = ""
                Else
                    mCurName = mファイル群の名前配列(mIdx)
                End If

                ' Filled slots are redrawn from their files, while empty slots get only the
                ' default frame.
                If mCurName <> "" Then
                    zzリストの一セルに描画(pctFileList, mCurName, mIdx, mFileRects, mListItemWDHT, False)
                Else
                    zzリストの一セル枠を描画(pctFileList, mFileRects(mIdx), mIdx, -1, True)
                End If

                gggbol = zzWNDバー_四frmDlgFileOpeningMsg_Op(2)

            Next

            Dim mIDXNew As Integer
            ' A clicked slot outside the new grid falls back to 1, e.g. slot 40 in a grid of 6 by
            ' 4 = 24 cells.
            If wOldListCurList > mListMax Then
                mIDXNew = 1
            Else
                mIDXNew = wOldListCurList
            End If

            If mCurList > mListMax Then mCurList = 1
            If mCurList < 1 Then mCurList = 1

            ' Simulates a click on the chosen slot through the drag helper, which resets the blue
            ' frame, the label and the current slot.
            gggbol = ooFileListDrag操作.aaマウスイベントを発生させて現在のリストを設定(mIDXNew,
                                                                 pctFileList, pctDrag,
                                                                 mCurClickWaku, mFileRects, mCurList, mファイル群の名前配列, mBmp変更済み, m使用中リストIDX,
                                                                 mCurBoxWaku,
                                                                 lblFile
                                                                )

            gggbol = zzWNDバー_四frmDlgFileOpeningMsg_Op(3)

            mCurBoxWaku.Visible = True
            mCurClickWaku.Visible = True
            Me.Cursor = Cursors.Default
            Me.Refresh()

            mBmp変更済み = mBmp変更済み Or cCRUD対象となるリストが変更された
        End If

    End Sub


    ''' <summary>
    ''' In delete mode the popup menu is detached so a right-click shows no menu, and the label
    ''' shows the mode; clicking the label leaves it.
    ''' </summary>
    Private Sub mn00画像リスト削除モードにする_Click(sender As Object, e As EventArgs) Handles mn00画像リスト削除モードにする.Click
        Me.pctFileList.ContextMenuStrip = Nothing
        Me.lbl削除モード.Visible = True
    End Sub
    ''' <summary>
    ''' Reattaches ContextMenuStrip1, which the grid uses outside delete mode.
    ''' </summary>
    Private Sub lbl削除モード_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl削除モード.Click
        Me.lbl削除モード.Visible = False
        Me.pctFileList.ContextMenuStrip = Me.ContextMenuStrip1
    End Sub


    ''' <summary>
    ''' Opens the stored folder, or the app's own folder when the stored one no longer exists; the
    ''' fallback is kept in the field.
    ''' </summary>
    Private Sub mn500フォルダを開く_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mn500フォルダを開く.Click
        Try
            If My.Computer.FileSystem.DirectoryExists(m画像ファイルフォルダ履歴) = False Then
                m画像ファイルフォルダ履歴 = My.Application.Info.DirectoryPath
            End If
            gggint = ⅩFileRunOrFolderShow(Me.Handle.ToInt32, 0, m画像ファイルフォルダ履歴, "", "", "")
        Catch
            MsgBox(ErrorToString())
        End Try
    End Sub

    ''' <summary>
    ''' Enables the popup items for the cell under the pointer: the screen position is converted to
    ''' grid coordinates and tested against registered cells only. Run and remove need a filled cell
    ''' other than the in-use one.
    ''' </summary>
    Private Sub ContextMenuStrip1_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening

        mn00pop複数ファイルを登録.Enabled = (zz現在の登録枚数() < mListMax)

        Dim wMouseDownPoint As Point = System.Windows.Forms.Control.MousePosition
        Dim cp As System.Drawing.Point = pctFileList.PointToClient(wMouseDownPoint)

        Dim wREctIDX As Integer = zzマウスポイントの_mFileRect_Index(cp.X, cp.Y)
        Dim wChk As Boolean = (wREctIDX > 0) And (wREctIDX <> m使用中リストIDX)
        mn00pop選択画像で実行.Enabled = wChk
        mn00pop選択画像を外す.Enabled = wChk

    End Sub



    ''' <summary>
    ''' The popup items reuse the File menu handlers, which use neither sender nor arguments, so
    ''' Nothing is passed.
    ''' </summary>
    Private Sub mn00pop複数ファイルを登録_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mn00pop複数ファイルを登録.Click

        mn00複数ファイルを登録_Click(Nothing, Nothing)

    End Sub

    Private Sub mn500popフォルダを開く_Click(sender As Object, e As EventArgs) Handles mn500popフォルダを開く.Click

        mn500フォルダを開く_Click(Nothing, Nothing)

    End Sub

    ''' <summary>
    ''' Acts on mCurList, the slot recorded by the mouse handlers.
    ''' </summary>
    Private Sub mn00pop選択画像で実行_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mn00pop選択画像で実行.Click

        mn00選択画像で実行_Click(Nothing, Nothing)

    End Sub

    Private Sub mn00pop選択画像を外す_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mn00pop選択画像を外す.Click

        mn00選択画像を外す_Click(Nothing, Nothing)

    End Sub


    ''' <summary>
    ''' In delete mode the extension check is skipped; otherwise the helper compares the dragged
    ''' files with the listed image extensions.
    ''' </summary>
    Private Sub pctFileList_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles pctFileList.DragOver

        If lbl削除モード.Visible = True Then Return
        gggbol = ⅩOLEDragDropファイルイベント_Drag_Is_指定EXT_IN(e, "*bmp*jpg*jpeg*png*gif*ico*tif*")

    End Sub


    ''' <summary>
    ''' Takes the dropped paths and the drop point in grid coordinates, makes the list 1-based and
    ''' inserts the files at the drop cell; the global flag tells the adder that this is a drop.
    ''' </summary>
    Private Sub pctFileList_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles pctFileList.DragDrop

        If lbl削除モード.Visible = True Then Return

        Dim aaFilesFullPath() As String = {""}, mFiles() As String = {""}
        Dim X As Integer, Y As Integer

        ⅩOLEDragDropファイルイベント(3, pctFileList, e, aaFilesFullPath, mFiles, X, Y)
        Ⅹ文配列をゼロベースから壱ベースにする(mFiles)
        gmFlag_On_OLEDropFile = True
        zz複数ファイル画像をリストに追加(mFiles, X, Y)
        ' Cleared here as well as inside the adder.
        gmFlag_On_OLEDropFile = False


    End Sub
    ''' <summary>
    ''' Only forwarded; the decision to run on a double-click is made in MouseUp from the helper's
    ''' result.
    ''' </summary>
    Private Sub pctFileList_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles pctFileList.DoubleClick

        ooFileListDrag操作.pctList_DblClick()

    End Sub

    ''' <summary>
    ''' The helper receives the cell rectangles and the clicked slot to work out where the press
    ''' landed.
    ''' </summary>
    Private Sub pctFileList_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pctFileList.MouseDown
        ooFileListDrag操作.pctList_MouseDown(e.Button, e.X, e.Y, mFileRects, mCurList)
    End Sub

    ''' <summary>
    ''' Skipped in delete mode so no drag can start there.
    ''' </summary>
    Private Sub pctFileList_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pctFileList.MouseMove
        If lbl削除モード.Visible = True Then Return

        ooFileListDrag操作.pctList_MouseMove(e.Button, e.X, e.Y, pctFileList, pctDrag, mFileRects, mCurList)
    End Sub

    ''' <summary>
    ''' Lets the drag helper finish the click or drag. Then, in delete mode, it removes the clicked
    ''' image; otherwise it checks the new selection, rejecting a missing or unusable file and
    ''' restoring the previous slots. A right-click updates the popup items and a double-click runs
    ''' the clicked image.
    ''' </summary>
    Private Sub pctFileList_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pctFileList.MouseUp
        Dim wDoubleClick As Boolean, wRightClick As Boolean, wSelected As Boolean
        Dim wDragIDX As Integer
        ' The in-use slot, the clicked slot and the in-use name are captured before the helper
        ' runs, so they can be restored when the new selection is rejected.
        Dim wUseIDX As Integer = m使用中リストIDX
        Dim wCurList As Integer = mCurList
        Dim wCurFileName As String = mファイル群の名前配列(m使用中リストIDX)
        Dim mMouseUp_FileRectsのIndex_DoubleClick As Integer = 0



        ooFileListDrag操作.pctList_MouseUp(mMouseUp_FileRectsのIndex_DoubleClick,
                                        e.Button, e.X, e.Y, pctFileList, pctDrag,
                                        mCurClickWaku, mFileRects, mCurList, mファイル群の名前配列, mBmp変更済み, m使用中リストIDX, mCurBoxWaku,
                                        wRightClick, wDoubleClick, False, wSelected,
                                        0, 0, wDragIDX,
                                        lblFile, True
                                        )


        ' The index reported by the helper is range-checked before it indexes the names.
        If lbl削除モード.Visible = True AndAlso (mMouseUp_FileRectsのIndex_DoubleClick > 0 And mMouseUp_FileRectsのIndex_DoubleClick <= UBound(mファイル群の名前配列)) Then
            ' At least one image must remain, so removal happens only when more than one is
            ' registered.
            If mファイル群の名前配列(mMouseUp_FileRectsのIndex_DoubleClick) <> "" And zz現在の登録枚数() > 1 Then
                mn00選択画像を外す_Click(Nothing, Nothing)
            End If
            ' With one image left nothing more can be removed, so delete mode ends.
            If zz現在の登録枚数() = 1 Then
                lbl削除モード_Click(Nothing, Nothing)
            End If
        Else
            If mCurList > 0 And mCurList <= UBound(mファイル群の名前配列) Then
                Dim wnewFilefullpath As String = mファイル群の名前配列(mCurList)
                If zzアプリ規定の内蔵画像ではなく_読み込めないあるいは存在しない画像ファイル(wnewFilefullpath, False, "") Then
                    ⅩMsgBox_OK_注意("""" & wnewFilefullpath & """" & gggCR2 &
                                        "このファイルは存在していません。" & gggCR2 &
                                        "あるいは、このアプリでは使用できないファイルです。" & gggCR2 &
                                        "画像リストファイルの再設定　を実行してください。"
                                    )
                    m使用中リストIDX = wUseIDX
                    mCurList = wCurList
                    ' Rebuilds the selection display from the saved in-use name.
                    gggstr = aa画像ファイル新規設定後のリスト選択表示処理(wCurFileName)
                    Return
                End If
            End If

            If wRightClick Then
                mn000画像用ファイル_Click_COM(mn00pop複数ファイルを登録, mn00pop選択画像で実行, mn00pop選択画像を外す)
            ElseIf wDoubleClick Then
                ' The double-clicked slot becomes the in-use one before the run command offers it
                ' to event handlers.
                m使用中リストIDX = mCurList
                mn00選択画像で実行_Click(mn00選択画像で実行, New EventArgs())
            End If
        End If

    End Sub


    ''' <summary>
    ''' Names that stand for the pictures on pctAppDef1 to pctAppDef4 rather than for files; they
    ''' are stored in the list like paths and recognised by exact text.
    ''' </summary>
    Private ReadOnly Property p画像ファイル規定の内蔵画像1() As String
        Get
            Return "◆アプリ規定の内蔵画像-1◆"
        End Get
    End Property

    Private ReadOnly Property p画像ファイル規定の内蔵画像2() As String
        Get
            Return "◆アプリ規定の内蔵画像-2◆"
        End Get
    End Property

    Private ReadOnly Property p画像ファイル規定の内蔵画像3() As String
        Get
            Return "◆アプリ規定の内蔵画像-3◆"
        End Get
    End Property

    Private ReadOnly Property p画像ファイル規定の内蔵画像4() As String
        Get
            Return "◆アプリ規定の内蔵画像-4◆"
        End Get
    End Property

#Region "プロパティー INI処理"

    ''' <summary>
    ''' Stored form of the image size limit, "width,height,". Get hands that text with its key to
    ''' the INI helper; Set takes the text back and, when it splits into exactly two fields, passes
    ''' each through Ⅹ数値範囲Int with the cBmp limits.
    ''' </summary>
    Private Property pINI画像サイズ設定最大制限値() As String
        Get
            Dim wstr As String = mBmpMaxWD & "," & mBmpMaxHT & ","
            Return ⅩIniデーター文_RW(17340, c画像サイズ設定最大制限値, wstr)
        End Get
        Set(ByVal Value As String)
            Dim wStr As String = ⅩIniデーター文_RW(17330, c画像サイズ設定最大制限値, Value)
            Dim WsplitValueStr() As String = {""} : Dim stSplitF As String = ","
            If Ⅹ文をカットして配列にする(wStr, stSplitF, WsplitValueStr, False) = 2 Then
                mBmpMaxWD = Ⅹ数値範囲Int(cBmpMinWD, cBmpMaxWD, WsplitValueStr(1))
                mBmpMaxHT = Ⅹ数値範囲Int(cBmpMinHT, cBmpMaxHT, WsplitValueStr(2))
            End If
        End Set
    End Property


    ''' <summary>
    ''' Stored form of the grid layout, "cell,columns,rows,". Set accepts exactly three fields,
    ''' applies the same ranges as zzサイズセット_mListItemWDHT_mListColX_mListLowY and recomputes cell
    ''' count and pitch, e.g. 120,8,6 gives 48 cells at pitch 130.
    ''' </summary>
    Private Property pINIリストサイズデーター() As String
        Get
            Dim wstr As String = mListItemWDHT & "," & mListColX & "," & mListLowY & ","
            Return ⅩIniデーター文_RW(17340, cリストサイズデーター, wstr)
        End Get
        Set(ByVal Value As String)
            Dim wStr As String = ⅩIniデーター文_RW(17330, cリストサイズデーター, Value)
            Dim WsplitValueStr() As String = {""} : Dim stSplitF As String = ","
            If Ⅹ文をカットして配列にする(wStr, stSplitF, WsplitValueStr, False) = 3 Then
                mListItemWDHT = Ⅹ数値範囲Int(66, 200, WsplitValueStr(1))
                mListColX = Ⅹ数値範囲Int(6, 16, WsplitValueStr(2))
                mListLowY = Ⅹ数値範囲Int(4, 12, WsplitValueStr(3))
                mListMax = mListColX * mListLowY
                mListPichXY = mListItemWDHT + cListSpaceXY
            End If
        End Set
    End Property

    Private Property pINI画像ファイルフォルダ履歴() As String
        Get
            Return ⅩIniデーター文_RW(17340, c画像ファイルフォルダ履歴, m画像ファイルフォルダ履歴)
        End Get
        Set(ByVal Value As String)
            m画像ファイルフォルダ履歴 = ⅩIniデーター文_RW(17330, c画像ファイルフォルダ履歴, Value)
        End Set
    End Property


    Private Property pINI使用中リストIDX() As String
        Get
            Return ⅩIniデーター文_RW(17340, c使用中リストIDX, m使用中リストIDX)
        End Get
        Set(ByVal Value As String)
            ' The helper's text result is converted to Integer on assignment.
            m使用中リストIDX = ⅩIniデーター文_RW(17330, c使用中リストIDX, Value)
        End Set
    End Property

    ''' <summary>
    ''' The names travel as one text joined with "|||"; Set splits the text on the same marker and
    ''' copies the parts into the existing name array.
    ''' </summary>
    Private Property pINIファイル群の名前配列() As String
        Get
            Dim wCRUD文 As String = "",
                              wCRUD文Array() As String = {""}

            gggbol = Ⅹ文配列のコピー(wCRUD文Array, mファイル群の名前配列, True)
            wCRUD文 = Ⅹ文を配列から作成(wCRUD文Array, "|||", 1, -1, 10000)
            Return ⅩIniデーター文_RW(17340, cファイル群の名前配列, wCRUD文)
        End Get
        Set(ByVal Value As String)
            Dim wCRUD文 As String = ""

            wCRUD文 = ⅩIniデーター文_RW(17330, cファイル群の名前配列, Value)
            Dim wCRUD文Array() As String = {""}
            Ⅹ文をカットして配列にする(wCRUD文, "|||", wCRUD文Array, False)
            gggbol = Ⅹ文配列のコピー_Not_ReDim_受け配列(mファイル群の名前配列, wCRUD文Array)
        End Set


    End Property
#End Region


    ''' <summary>
    ''' Path of the in-use image when its slot is in range and the file exists; otherwise the name
    ''' of built-in image 1.
    ''' </summary>
    Friend ReadOnly Property p画像ファイル現在使用() As String
        Get
            Dim idx As Integer = m使用中リストIDX
            If (idx < 1) Or (idx > UBound(mファイル群の名前配列)) Then Return p画像ファイル規定の内蔵画像1
            Dim stRW As String = mファイル群の名前配列(idx)
            If Ⅹファイルは存在(stRW, "") Then Return stRW

            Return p画像ファイル規定の内蔵画像1
        End Get
    End Property
    Private ReadOnly Property p画像ファイル現在使用と同じ(ByVal rChkFile As String) As Boolean
        Get
            Dim idx As Integer = m使用中リストIDX
            If (idx < 1) Or (idx > UBound(mファイル群の名前配列)) Then Return False
            Return mファイル群の名前配列(idx) = rChkFile
        End Get
    End Property
    Private Function p画像ファイル現在使用_の_次のファイル名_エラーなら一番へ(ByVal wNewIndex As Integer) As String
        Dim idx As Integer = m使用中リストIDX + 1
        If (idx < 1) Or (idx > UBound(mファイル群の名前配列)) Then
            idx = 1
        ElseIf mファイル群の名前配列(idx) = "" Then
            idx = 1
        End If
        wNewIndex = idx
        Return mファイル群の名前配列(wNewIndex)
    End Function

    ''' <summary>
    ''' Exact text comparison with the four built-in names.
    ''' </summary>
    Private Function p画像ファイル規定の内蔵画像群のメンバー(ByVal fName As String) As Boolean
        Return fName = p画像ファイル規定の内蔵画像1 Or fName = p画像ファイル規定の内蔵画像2 Or fName = p画像ファイル規定の内蔵画像3 Or fName = p画像ファイル規定の内蔵画像4
    End Function


    ''' <summary>
    ''' Colour number kept in the Static variable of pリストの配色背景_RW; Set passes the value as text
    ''' through the colour check.
    ''' </summary>
    Friend Property pリストの配色背景() As Integer
        Get
            Return pリストの配色背景_RW(17310)
        End Get
        Set(ByVal value As Integer)
            pリストの配色背景_RW(17320, CStr(value))
        End Set
    End Property

    ''' <summary>
    ''' One routine per setting, chosen by command code. 17200 returns the setting's name, which the
    ''' INI reader uses as a line prefix; 17300 resets to the initial value and 17305 returns it;
    ''' 17310 reads and 17320 stores after Ⅹ色の値の検査修正値; 17340 and 17330 pass the value to and from
    ''' the INI helper. Any other code returns "".
    ''' </summary>
    Friend Function pリストの配色背景_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "") As String
        Const cpリストの配色背景_As_Propaty_Name As String = "pリストの配色背景"
        Const cpリストの配色背景_Initial_Value As Integer = &HD0FFD0
        ' A Static local in an instance method keeps its value per instance between calls; it
        ' stays 0 until it is reset or set.
        Static sリストの配色背景 As Integer

        Select Case プロパコマンド
            Case 17200
                Return cpリストの配色背景_As_Propaty_Name
            Case 17300
                sリストの配色背景 = cpリストの配色背景_Initial_Value
            Case 17305
                Return cpリストの配色背景_Initial_Value
            Case 17310
                Return sリストの配色背景
            Case 17320
                sリストの配色背景 = Ⅹ色の値の検査修正値(CInt(Val(s)))
            Case 17340
                Return ⅩIniデーター文_RW(17340, "pリストの配色背景", sリストの配色背景)
            Case 17330
                sリストの配色背景 = ⅩIniデーター文_RW(17330, "", s)
        End Select

        Return ""
    End Function

    Friend Property pリストの配色枠の色() As Integer
        Get
            Return pリストの配色枠の色_RW(17310)
        End Get
        Set(ByVal value As Integer)
            pリストの配色枠の色_RW(17320, CStr(value))
        End Set
    End Property

    ''' <summary>
    ''' Same command scheme as pリストの配色背景_RW, applied to the cell frame colour, with initial value 0.
    ''' </summary>
    Friend Function pリストの配色枠の色_RW(ByRef プロパコマンド As Integer, Optional ByRef s As String = "") As String
        Const cpリストの配色枠の色_As_Propaty_Name As String = "pリストの配色枠の色"
        Const cpリストの配色枠の色_Initial_Value As Integer = 0
        Static sリストの配色枠の色 As Integer

        Select Case プロパコマンド
            Case 17200
                Return cpリストの配色枠の色_As_Propaty_Name
            Case 17300
                sリストの配色枠の色 = cpリストの配色枠の色_Initial_Value
            Case 17305
                Return cpリストの配色枠の色_Initial_Value
            Case 17310
                Return sリストの配色枠の色
            Case 17320
                sリストの配色枠の色 = Ⅹ色の値の検査修正値(CInt(Val(s)))
            Case 17340
                Return ⅩIniデーター文_RW(17340, "pリストの配色枠の色", sリストの配色枠の色)
            Case 17330
                sリストの配色枠の色 = ⅩIniデーター文_RW(17330, "", s)
        End Select

        Return ""
    End Function


    ''' <summary>
    ''' Frames each of maxidx cells laid side by side in one row, using GDI on the Graphics' device
    ''' context. The frame is cellht \ 15 pixels thick, e.g. 6 for 100, and the region moves right
    ''' by cellwd after each cell; the region is deleted and the device context released before it
    ''' returns True.
    ''' </summary>
    Public Function aaスイスイ操作_MakeBmp_白い枠を描画(ByVal g As System.Drawing.Graphics, ByVal maxidx As Integer, ByVal cellwd As Integer, ByVal cellht As Integer) As Boolean

        If g Is Nothing Then Return False
        Dim intptr As Integer
        intptr = HdcFromGraphics(g)
        If intptr <> 0 Then
            Dim hRgn As Integer = CreateRectRgn(0, 0, cellwd, cellht)
            If hRgn <> 0 Then
                Dim wH As Integer = cellht \ 15

                ' Stock object 0 is the white brush in Win32.
                Dim ret As Integer = GetStockObject(0)
                Dim iDX As Integer
                For iDX = 0 To maxidx - 1
                    gggint = FrameRgn(intptr, hRgn, ret, wH, wH)
                    gggint = OffsetRgn(hRgn, cellwd, 0)
                Next
                gggint = DeleteObject(hRgn)
            End If
            g.ReleaseHdc()
        End If
        Return True

    End Function


    ''' <summary>
    ''' Builds the card image strips: a pattern strip of the four built-in pictures, a strip of 168
    ''' drawn character cells, and a strip of the user's images cut to 画像WD by bmpWH. A strip passed
    ''' in already made is kept; the registered count comes back through 現在のカード画像登録枚数.
    ''' </summary>
    Friend Function aaスイスイ操作_MakeBmp(ByVal bmpWH As Integer,
                        ByVal 画像WD As Integer,
                        ByRef mImgCardSui模様 As Image,
                        ByRef mImgCardSui文字 As Image,
                        ByRef mImgCardSui画像 As Image,
                        ByRef 現在のカード画像登録枚数 As Integer
                        ) As Boolean

        If mImgCardSui模様 Is Nothing Then
            mImgCardSui模様 = frmMain.pctCard00.Image.Clone
            ' The clone is remade four cells wide, e.g. 400 by 100 for bmpWH 100, and each
            ' built-in picture is scaled into its cell.
            gggbol = ⅩImage_新規作成_再作成(mImgCardSui模様, bmpWH * 4, bmpWH)
            Dim g As System.Drawing.Graphics = Graphics.FromImage(mImgCardSui模様)
            If g Is Nothing = False Then
                gggbol = ⅩImageDrawByGraphics(g, pctAppDef1.Image, (bmpWH * 0), 0, bmpWH, bmpWH, 0, 0, pctAppDef1.Image.Width, pctAppDef1.Image.Height)
                gggbol = ⅩImageDrawByGraphics(g, pctAppDef2.Image, (bmpWH * 1), 0, bmpWH, bmpWH, 0, 0, pctAppDef2.Image.Width, pctAppDef2.Image.Height)
                gggbol = ⅩImageDrawByGraphics(g, pctAppDef3.Image, (bmpWH * 2), 0, bmpWH, bmpWH, 0, 0, pctAppDef3.Image.Width, pctAppDef3.Image.Height)
                gggbol = ⅩImageDrawByGraphics(g, pctAppDef4.Image, (bmpWH * 3), 0, bmpWH, bmpWH, 0, 0, pctAppDef4.Image.Width, pctAppDef4.Image.Height)
                gggbol = aaスイスイ操作_MakeBmp_白い枠を描画(g, 4, bmpWH, bmpWH)
                g.Dispose()
            End If
        End If

        If mImgCardSui文字 Is Nothing Then
            mImgCardSui文字 = frmMain.pctCard00.Image.Clone
            gggbol = ⅩImage_新規作成_再作成(mImgCardSui文字, bmpWH * 168, bmpWH)
            ' The app class is called with stage 1 first, then stage 2 once per cell from 1 to 168
            ' on the strip's device context, then stage 3; the cells are drawn only when stage 1
            ' returns True.
            If AppBas.gmアプリ固有クラス.aaスイスイカード描画(1, 0, bmpWH, 0) Then
                Dim g As System.Drawing.Graphics = Graphics.FromImage(mImgCardSui文字)
                If g Is Nothing = False Then
                    Dim i As Integer, intPtr As Integer = GetDC(mImgCardSui文字)
                    If intPtr <> 0 Then
                        For i = 1 To 168
                            gggbol = AppBas.gmアプリ固有クラス.aaスイスイカード描画(2, intPtr, bmpWH, i)

                        Next
                        ReleaseDC(0, intPtr)
                    End If
                    g.Dispose()
                End If
                gggbol = AppBas.gmアプリ固有クラス.aaスイスイカード描画(3, 0, bmpWH, 0)
            End If
        End If


        If mImgCardSui画像 Is Nothing Then
            qqqqq("frmDlgPctFilesListKana.aaスイスイ操作_MakeBmp()  mImgCardSui画像 Is Nothing ")
            mImgCardSui画像 = frmMain.mDefカードイメージ.Clone
        End If
        現在のカード画像登録枚数 = zz現在の登録枚数()
        Dim カード画像登録枚数 As Integer = 現在のカード画像登録枚数 - 4
        If (カード画像登録枚数 = 0) Then
            カード画像登録枚数 = 1
        Else
            gggbol = ⅩImage_新規作成_再作成(mImgCardSui画像, 画像WD * カード画像登録枚数, bmpWH)
        End If

#Region "カード用画像のメモリー上での作成"
        ' ip is the x position of the next image and grows by 画像WD only when an image is drawn, so
        ' drawn images sit side by side without gaps.
        Dim ip As Integer = 0
        Dim mFNamae As String
        Dim f比率 As Single
        Dim mImgTmp As Image = CType(pctAppDef1.Image.Clone, Image)
        Dim g1 As Graphics = Graphics.FromImage(mImgCardSui画像)
        If g1 Is Nothing = False Then
            For i As Integer = 1 To 現在のカード画像登録枚数
                mFNamae = mファイル群の名前配列(i)
                If p画像ファイル規定の内蔵画像群のメンバー(mFNamae) = False Then
                    If "" <> aa画像ファイルオープン_into_ImageBox(mFNamae, mImgTmp, f比率) Then
                        Dim mXp As Integer, mYp As Integer, mW As Integer, mH As Integer
                        ' Ⅹサイズ計算_受けに合わせて_送りをトリミング gives the source rectangle mXp, mYp, mW, mH that
                        ' is drawn into the target cell; a False result skips the image.
                        If (Ⅹサイズ計算_受けに合わせて_送りをトリミング(画像WD, bmpWH, mImgTmp.Width, mImgTmp.Height, mXp, mYp, mW, mH)) Then
                            gggbol = ⅩImageDrawByGraphics(g1, mImgTmp, ip, 0, 画像WD, bmpWH, mXp, mYp, mW, mH)
                            ip = ip + 画像WD
                        End If
                    End If
                End If
            Next i
            gggbol = aaスイスイ操作_MakeBmp_白い枠を描画(g1, カード画像登録枚数, 画像WD, bmpWH)
            g1.Dispose()
        End If
#End Region


        Return True
    End Function

    ''' <summary>
    ''' Reads, writes or resets this dialog's settings in an array of INI lines, where a section is
    ''' bounded by two marker lines made from the caption and CurIDX is the array position. Code
    ''' 17300 resets to defaults, 17330 reads the lines between the first pair of markers, and 17340
    ''' writes the section after CurIDX.
    ''' </summary>
    Friend Function aaプロパティ初期化_INI読出し書込みsub(ByRef プロパコマンド As Integer,
                    ByRef ini配列() As String, ByRef CurIDX As Integer) As Boolean


        Dim CMAX As Integer = UBound(ini配列)
        ' The marker puts asterisk runs around the caption, so each caption gets its own section.
        Dim c選択画像_使用中 As String = "*********************" & Text & "*********************"
        Dim i As Integer, rw As String

        Select Case プロパコマンド
            ' Reset: built-ins go into slots 1 to 4, the folder becomes the app folder and the
            ' colours their initial values, then the caller's background colour applies if one was
            ' given.
            Case 17300
                mファイル群の名前配列(1) = p画像ファイル規定の内蔵画像1
                mファイル群の名前配列(2) = p画像ファイル規定の内蔵画像2
                mファイル群の名前配列(3) = p画像ファイル規定の内蔵画像3
                mファイル群の名前配列(4) = p画像ファイル規定の内蔵画像4

                m画像ファイルフォルダ履歴 = GMCOMアプリフォルダ("")

                pリストの配色枠の色_RW(プロパコマンド)

                pリストの配色背景_RW(プロパコマンド)
                If mDlgUser指定背景色 >= 0 Then
                    Me.pリストの配色背景 = mDlgUser指定背景色
                End If
                mDlgUser指定背景色 = -1

            Case 17330
                Dim winiUseCur As Integer
                ' If no marker is found, i ends at CMAX + 1, and a marker on the last line leaves
                ' nothing to read; in both cases parsing is skipped.
                For i = 1 To CMAX
                    If ini配列(i) = c選択画像_使用中 Then
                        Exit For
                    End If
                Next

                If i < CMAX Then
                    For winiUseCur = i + 1 To CMAX
                        rw = ini配列(winiUseCur)
                        ' The closing marker ends the read, and its position is returned in
                        ' CurIDX.
                        If rw = c選択画像_使用中 Then
                            CurIDX = winiUseCur
                            Exit For
                        ElseIf InStr(rw, cリストサイズデーター) = 1 Then
                            pINIリストサイズデーター = rw
                        ElseIf InStr(rw, c画像サイズ設定最大制限値) = 1 Then
                            pINI画像サイズ設定最大制限値 = rw
                        ElseIf InStr(rw, c使用中リストIDX) = 1 Then
                            pINI使用中リストIDX = rw
                        ElseIf InStr(rw, cファイル群の名前配列) = 1 Then
                            pINIファイル群の名前配列 = rw
                        ElseIf InStr(rw, c画像ファイルフォルダ履歴) = 1 Then
                            pINI画像ファイルフォルダ履歴 = rw
                        ElseIf InStr(rw, pリストの配色枠の色_RW(17200)) = 1 Then
                            pリストの配色枠の色_RW(プロパコマンド, rw)
                        ElseIf InStr(rw, pリストの配色背景_RW(17200)) = 1 Then
                            pリストの配色背景_RW(プロパコマンド, rw)
                        End If
                    Next
                End If

            Case 17340
                CurIDX += 1
                If CurIDX <= CMAX Then
                    ini配列(CurIDX) = c選択画像_使用中
                Else
                    Return True
                End If

                CurIDX += 1
                If CurIDX <= CMAX Then
                    ini配列(CurIDX) = pINIリストサイズデーター
                Else
                    Return True
                End If
                CurIDX += 1
                If CurIDX <= CMAX Then
                    ini配列(CurIDX) = pINI画像サイズ設定最大制限値
                Else
                    Return True
                End If
                CurIDX += 1
                If CurIDX <= CMAX Then
                    ini配列(CurIDX) = pINI使用中リストIDX
                Else
                    Return True
                End If

                CurIDX += 1
                If CurIDX <= CMAX Then
                    ini配列(CurIDX) = pINIファイル群の名前配列
                Else
                    Return True
                End If
                CurIDX += 1
                If CurIDX <= CMAX Then
                    ini配列(CurIDX) = pINI画像ファイルフォルダ履歴
                Else
                    Return True
                End If
                CurIDX += 1
                If CurIDX <= CMAX Then
                    ini配列(CurIDX) = pリストの配色枠の色_RW(17340)
                Else
                    Return True
                End If
                CurIDX += 1
                If CurIDX <= CMAX Then
                    ini配列(CurIDX) = pリストの配色背景_RW(17340)
                Else
                    Return True
                End If
                CurIDX += 1
                If CurIDX <= CMAX Then
                    ini配列(CurIDX) = c選択画像_使用中
                Else
                    Return True
                End If

        End Select



        Return True

    End Function
#Region "表示処理"


#Region "画像表示関連"
    ''' <summary>
    ''' Opens a file or built-in name into Img返す through the buffered opener, held within mBmpMaxWD
    ''' by mBmpMaxHT. An empty name is replaced, in the caller's variable too, by built-in image 1.
    ''' For a built-in name the opener also gets that name and the matching pctAppDef picture, for a
    ''' file "" and Nothing; callers treat an empty result as failure.
    ''' </summary>
    Friend Function aa画像ファイルオープン_into_ImageBox(ByRef ファイル As String, ByRef Img返す As Image, ByRef wPctCurBmp縦横比率 As Single) As String '返り値　画像のfullpath：Readできない
        Dim rImgName As String = ""

        Dim ImgTmp As Image = Nothing

        If ファイル = "" Then ファイル = p画像ファイル規定の内蔵画像1
        If p画像ファイル規定の内蔵画像群のメンバー(ファイル) Then
            Select Case ファイル
                Case p画像ファイル規定の内蔵画像2
                    rImgName = p画像ファイル規定の内蔵画像2
                    ImgTmp = pctAppDef2.Image
                Case p画像ファイル規定の内蔵画像3
                    rImgName = p画像ファイル規定の内蔵画像3
                    ImgTmp = pctAppDef3.Image
                Case p画像ファイル規定の内蔵画像4
                    rImgName = p画像ファイル規定の内蔵画像4
                    ImgTmp = pctAppDef4.Image
                Case Else
                    rImgName = p画像ファイル規定の内蔵画像1
                    ImgTmp = pctAppDef1.Image
            End Select
        End If

        Return mCardFileBmp.aa画像ファイルオープン_Ret_CopyImg(ファイル, Img返す, mBmpMaxWD, mBmpMaxHT, rImgName, ImgTmp, wPctCurBmp縦横比率)

    End Function




    ''' <summary>
    ''' Makes a path the current choice: it validates the path while setting the in-use and clicked
    ''' slots, simulates a click on the in-use slot and moves the red frame there, then returns the
    ''' in-use slot's name.
    ''' </summary>
    Friend Function aa画像ファイル新規設定後のリスト選択表示処理(ByVal rw画像ファイルNEW As String) As String


        zz画像ファイル名取得_エラーなら_規定の内蔵画像に設定__m使用中リストIDX_と_mCurList_を設定(rw画像ファイルNEW)
        ' The parentheses pass a copy of m使用中リストIDX, so the first argument stays fixed even though
        ' the field itself is passed again further on.
        gggbol = ooFileListDrag操作.aaマウスイベントを発生させて現在のリストを設定((m使用中リストIDX),
                                                             pctFileList, pctDrag,
                                                             mCurClickWaku, mFileRects, mCurList, mファイル群の名前配列, mBmp変更済み, m使用中リストIDX, mCurBoxWaku,
                                                             lblFile
                                                             )
        gggint = ooFileListDrag操作.aaCurUseIDX_セル枠設定(pctFileList, mFileRects(m使用中リストIDX), mCurBoxWaku)

        Return mファイル群の名前配列(m使用中リストIDX)

    End Function


    ''' <summary>
    ''' Progress window in three stages: 1 opens it and disables the form, 2 advances one step, 3
    ''' closes it and re-enables the form. Steps are divided by the registered count and capped at
    ''' 1, so redrawing all 35 cells with 10 registered reaches full after 10 steps; a count of 0
    ''' gives Single infinity, which the cap turns into 1.
    ''' </summary>
    Private Function zzWNDバー_四frmDlgFileOpeningMsg_Op(ByVal stt1_mid2_stp3 As Integer) As Boolean

        If mDoEventsCall Then Return False

        ' Static so the step count survives between stage calls.
        Static mDoneFileCnt As Integer = 0
        Dim mtotFileCnt As Integer

        mtotFileCnt = zz現在の登録枚数()
        Select Case stt1_mid2_stp3
            Case 1
                mDoneFileCnt = 0
                ooWNDバー = New 四frmDlgFileOpeningMsg
                If ooWNDバー Is Nothing = False Then
                    ooWNDバー.aaDlgShow(Me)
                    If Me.Visible Then
                        Me.Cursor = Cursors.WaitCursor
                        ' Disabling the form blocks clicks during the DoEvents calls of stage 2.
                        Me.Enabled = False
                        Me.Refresh()
                    End If
                End If

            Case 2
                mDoneFileCnt += 1

                If ooWNDバー Is Nothing = False Then
                    Dim wariai As Single = CSng(mDoneFileCnt) / CSng(mtotFileCnt)
                    If wariai > 1 Then wariai = 1
                    gggbol = ooWNDバー.aa現在の処理割合(wariai)
                    ooWNDバー.Refresh()
                    ' DoEvents lets the window repaint, and the guard makes any progress call made
                    ' meanwhile return at once.
                    mDoEventsCall = True
                    Application.DoEvents()
                    mDoEventsCall = False
                End If
            Case 3
                If ooWNDバー Is Nothing = False Then
                    ooWNDバー.Refresh()
                    ooWNDバー.Close()
                    ooWNDバー.Dispose()
                    ooWNDバー = Nothing
                End If
                If Me.Visible Then
                    Me.Cursor = Cursors.Default
                    Me.Enabled = True
                    Me.Refresh()
                End If
                mDoEventsCall = False
        End Select

        Return True
    End Function

#End Region

    ''' <summary>
    ''' Chooses the image to use: the given name if it is built-in or a readable existing file, else
    ''' the in-use slot's name if that passes, else built-in image 1. The chosen name's slot becomes
    ''' m使用中リストIDX, and a name not in the list is written into slot 1. mCurList moves to the in-use
    ''' slot when it is out of range or empty; e.g. a deleted file given while slot 3 holds a usable
    ''' file makes slot 3 the one in use.
    ''' </summary>
    Private Function zz画像ファイル名取得_エラーなら_規定の内蔵画像に設定__m使用中リストIDX_と_mCurList_を設定(ByVal filefullpath As String) As String

        Dim cur画像ファイル名 As String = ""
        Dim rw As String = filefullpath

        If p画像ファイル規定の内蔵画像群のメンバー(rw) Then
            cur画像ファイル名 = rw
        ElseIf ⅩファイルはPictureBoxで読み込める画像でファイルシステムに存在する(rw) Then
            cur画像ファイル名 = rw
        Else
            If m使用中リストIDX > 0 And m使用中リストIDX <= UBound(mファイル群の名前配列) Then
                rw = mファイル群の名前配列(m使用中リストIDX)
                If p画像ファイル規定の内蔵画像群のメンバー(rw) Then
                    cur画像ファイル名 = rw
                ElseIf ⅩファイルはPictureBoxで読み込める画像でファイルシステムに存在する(rw) Then
                    cur画像ファイル名 = rw
                Else
                    cur画像ファイル名 = ""
                End If
            End If
        End If
        If cur画像ファイル名 = "" Then cur画像ファイル名 = p画像ファイル規定の内蔵画像1
        m使用中リストIDX = zz選択ファイル名からインデックス(cur画像ファイル名)
        If m使用中リストIDX = 0 Then
            m使用中リストIDX = 1
            mファイル群の名前配列(1) = cur画像ファイル名
        End If

        If (mCurList < 1) Or (mCurList > UBound(mファイル群の名前配列)) Then
            mCurList = m使用中リストIDX
        ElseIf mファイル群の名前配列(mCurList) = "" Then
            mCurList = m使用中リストIDX
        End If

        Return cur画像ファイル名
    End Function

    ''' <summary>
    ''' Adds files to the list and returns how many were placed. Names already listed are dropped
    ''' and the rest trimmed to the free slots; then the files are appended or, for a drop, inserted
    ''' at the cell hit with later entries shifted. Each file is opened and drawn, unreadable ones
    ''' are reported, and the dirty flag is set when the list differs from a copy taken before.
    ''' </summary>
    Private Function zz複数ファイル画像をリストに追加(ByRef rFiles() As String, ByRef rDropX As Integer, ByRef rDropY As Integer) As Integer
        Dim mFiles() As String = {""}
        Dim i As Integer, NowCnt As Integer

        NowCnt = zz現在の登録枚数()
        ' Static re-entry guard, True while DoEvents runs between files, so an add started
        ' meanwhile returns 0.
        Static flgチェック中 As Boolean 'おいてけぼり回避
        Dim aaFilesBakup() As String = {""}

        Dim wD As Integer, wU As Integer, wChkBox As Integer, wSetIDX As Integer
        Dim wWaitMode As Boolean
        Dim wDoneCnt As Integer = 0

        If flgチェック中 Then Return 0

        ' A full list is refused with a message.
        If (NowCnt = mListMax) Then
            MsgBox("リスト内に追加できるスペースはありません。" & gggCR2 &
                    "リストの空きスペース数を増やしてください。", MsgBoxStyle.Information, "リストの空きスペース数を増やしてください。")

            Return 0

        Else

            Dim mDrapFilesCnt As Integer
            gggbol = Ⅹ文配列のコピー(mFiles, rFiles, True)
            mDrapFilesCnt = UBound(mFiles)

            ' Names already in the list are blanked and the blanks removed; wD is what remains.
            For i = 1 To UBound(mFiles)
                If Ⅹ文を配列から探す(mファイル群の名前配列, mFiles(i), True, 0) > 0 Then
                    mFiles(i) = ""
                End If
            Next
            wD = Ⅹ文配列の空の要素を削除する(mFiles, True, True)

            If (wD < mDrapFilesCnt) Then
                If (wD = 0) Then
                    MsgBox("選択したファイルのすべてが、リスト内に存在しています。", MsgBoxStyle.Information, "選択ファイルすべてが存在します")

                Else
                    MsgBox("選択ファイルの一部は、リスト内に存在しています。" & gggCR2 &
                            "それらのファイルは登録されません。", MsgBoxStyle.Information, "一部の選択ファイルが存在しています")
                End If
            End If

            If wD < 1 Then Return 0

            ' Free slots: with 5 of 35 registered and 40 files chosen, the first 30 are kept.
            wD = mListMax - NowCnt
            If wD < UBound(mFiles) Then
                ReDim Preserve mFiles(wD)
                MsgBox("選択ファイルの数が多いので、" & gggCR2 &
                       "現在のリストに全てのファイルは登録できません。" & gggCR2 &
                        IIf(mListMax < c画像庫最大画数, "リストのサイズを大きくできれば、さらに登録できます。", "リストは現在の登録数サイズ以上に拡張できません。"), MsgBoxStyle.Information, "一部の選択ファイルは登録できません"
                       )
            End If

            wU = 0
            ' A negative X means there is no drop point, so files go after the last entry.
            If rDropX < 0 Then
                wU = NowCnt + 1
                gmFlag_On_OLEDropFile = False
            Else
                For i = 1 To NowCnt
                    With mFileRects(i)
                        ' The hit test uses the cell pitch, so a drop in the gap right of or below
                        ' a cell counts for that cell.
                        If (rDropX >= .lll And rDropY >= .ttt And rDropX < .lll + mListPichXY And rDropY < .ttt + mListPichXY) Then
                            wU = i
                            Exit For
                        End If
                    End With
                Next
                gmFlag_On_OLEDropFile = True
            End If

            ' A drop outside the registered cells appends; a drop on slot 1 inserts at 2, so slot
            ' 1 keeps its entry.
            If (wU > NowCnt) Then
                wU = NowCnt + 1
            ElseIf (wU = 0) Then
                wU = NowCnt + 1
            ElseIf (wU = 1) Then
                wU = 2
            ElseIf wU > mListMax Then
                wU = mListMax
            End If
            OLEDropFilesTopindex = 0

            ' The red frame is hidden while a drop shifts entries and is shown again at the end.
            mCurBoxWaku.Visible = Not gmFlag_On_OLEDropFile

            ' The backup is compared at the end to decide the dirty flag; if the copy fails
            ' nothing is added.
            If Ⅹ文配列のコピー(aaFilesBakup, mファイル群の名前配列, False) Then

                If mFiles(1) <> "" Then
                    wD = UBound(mFiles)
                    Dim Fn As String = mFiles(1)
                    ' A single unusable file is not added; if its name is already listed, that
                    ' entry is selected and passed to zzリストの選択画像を外す.
                    If wD = 1 AndAlso zzアプリ規定の内蔵画像ではなく_読み込めないあるいは存在しない画像ファイル(Fn, True, "") Then

                        wChkBox = Ⅹ文を配列から探す(mファイル群の名前配列, Fn, True, 0)
                        If wChkBox > 0 Then
                            mCurList = wChkBox
                            Me.zzリストの選択画像を外す()
                        End If
                        mFiles(1) = ""
                    Else

                        wWaitMode = True
                        If wWaitMode Then
                            If Me.Visible Then Me.Enabled = False '閉じアイコンさえ認められない
                            Me.Cursor = Cursors.WaitCursor
                        End If

                        Dim wOLEDoDropUseIDX As Integer = m使用中リストIDX
                        ' The in-use name is kept so its slot can be found again after the shifts.
                        Dim wOLEDoDropBeforeIDX_Name As String = mファイル群の名前配列(m使用中リストIDX)
                        Dim wItemFind As Boolean = False
                        For i = 1 To wD
                            Dim wImgStr As String = mFiles(i)
                            If "" <> aa画像ファイルオープン_into_ImageBox(wImgStr, mImg現在のファイル, pctCurBmp縦横比率) Then
                                wSetIDX = 0
                                ' A single file that was not dropped goes right after the last
                                ' entry.
                                If (wD = 1) And Not gmFlag_On_OLEDropFile Then
                                    wSetIDX = NowCnt + 1
                                    mファイル群の名前配列(wSetIDX) = wImgStr
                                ElseIf gmFlag_On_OLEDropFile Then
                                    If wU = 0 Then wU = 1
                                    ' The drag helper shifts entries from slot wU toward the end
                                    ' to make room; the file then goes into wU, and the next
                                    ' dropped file follows it.
                                    ooFileListDrag操作.aaファイルリストシフト移動(mListMax,
                                                            wU, -1, pctFileList,
                                                            mFileRects, mファイル群の名前配列, m使用中リストIDX, mCurBoxWaku
                                                            )
                                    wSetIDX = wU
                                    mファイル群の名前配列(wU) = wImgStr
                                    If i = 1 Then
                                        m画像ファイルフォルダ履歴 = Ⅹフルパス名からフォルダパス名あるいは親フォルダパス名を得る(wImgStr)
                                        OLEDropFilesTopindex = wU
                                    End If
                                    wU = wU + 1
                                Else
                                    ' Several files without a drop point are appended one after
                                    ' another.
                                    wSetIDX = NowCnt + wDoneCnt + 1
                                    mファイル群の名前配列(wSetIDX) = wImgStr
                                End If
                                If wSetIDX > 0 Then
                                    ' "@usecur@" draws the image just opened without opening it
                                    ' again.
                                    zzリストの一セルに描画(pctFileList, "@usecur@", wSetIDX, mFileRects, mListItemWDHT, True)
                                End If
                                ' Adding several files stops once the last slot is filled.
                                If wD > 1 Then
                                    If mファイル群の名前配列(mListMax) <> "" Then
                                        Exit For
                                    End If
                                End If

                                If wWaitMode Then
                                    flgチェック中 = True
                                    Application.DoEvents()
                                    flgチェック中 = False
                                End If
                                wDoneCnt += 1

                            Else
                                wItemFind = True
                                mFiles(i) = ""
                            End If
                        Next

                        ' After a drop the in-use entry may have moved, so its slot is found by
                        ' name and the red frame moved there.
                        If gmFlag_On_OLEDropFile Then
                            If wOLEDoDropUseIDX <> m使用中リストIDX Then
                                m使用中リストIDX = zz選択ファイル名からインデックス(wOLEDoDropBeforeIDX_Name)
                                gggbol = ooFileListDrag操作.aaCurUseIDX_セル枠設定(pctFileList, mFileRects(m使用中リストIDX), mCurBoxWaku)
                            End If
                        End If

                        If wItemFind Then
                            MsgBox("ファイルの登録作業で、読み込めないファイルがありました。")
                        End If

                        If wWaitMode Then
                            If Me.Visible Then Me.Enabled = True
                            Me.Cursor = Cursors.Default
                        End If
                    End If
                End If
            End If
            ' Any difference from the backup marks the bitmap dirty, and the drop flags and guard
            ' are cleared before returning.
            mBmp変更済み = mBmp変更済み Or Not Ⅹ文配列全体の比較(aaFilesBakup, mファイル群の名前配列, True)
            OLEDropFilesTopindex = 0
            wU = 0
            gmFlag_On_OLEDropFile = False
            flgチェック中 = False
            mCurBoxWaku.Visible = Not gmFlag_On_OLEDropFile
            Return wDoneCnt
        End If
    End Function

    ''' <summary>
    ''' Draws one cell's frame: a colour of 0 or more gives a 1-pixel pen in that colour, while -1
    ''' uses the stored frame colour. With -1 and rこのダイアログから呼び出し True, the red frame also moves to
    ''' the cell when it is the in-use slot; the size dialog's preview passes False.
    ''' </summary>
    Private Function zzリストの一セル枠を描画(ByRef pct As PictureBox, ByRef rc As RECT, ByRef idx As Integer,
                                 ByRef rリストセル枠色 As Integer, ByRef rこのダイアログから呼び出し As Boolean) As Boolean

        If rリストセル枠色 >= 0 Then
            Dim wPen As New Pen(ⅩColor構造体_from_色値(rリストセル枠色), 1)
            gggint = ⅩImage_描画長方形枠_線幅指定_ペン指定(pct.Image, rc, wPen)
            wPen.Dispose()
        Else
            Dim wPen As New Pen(ⅩColor構造体_from_色値(pリストの配色枠の色))
            If wPen IsNot Nothing Then
                gggint = ⅩImage_描画長方形枠_線幅指定_ペン指定(pct.Image, rc, wPen)
                wPen.Dispose()
            End If
            If rこのダイアログから呼び出し AndAlso idx = m使用中リストIDX Then
                gggint = ooFileListDrag操作.aaCurUseIDX_セル枠設定(pct, rc, mCurBoxWaku)
            End If
        End If

    End Function

    Private Function zzリストの一セルに描画(ByRef pct As PictureBox, ByRef fff As String, ByRef idx As Integer,
                                 ByRef rects() As RECT, ByRef ItemWDHT As Integer, ByRef DoRefresh As Boolean) As Boolean

        Dim wW As Integer, wX As Integer, wY As Integer, wH As Integer
        Dim f比率 As Single

        If fff = "" Then
            With rects(idx)
                gggbol = ⅩImageFillRect(pct.Image, pリストの配色背景, .lll, .ttt, .rrr - .lll, .bbb - .ttt, False)
            End With
        Else
            If fff <> "@usecur@" Then
                aa画像ファイルオープン_into_ImageBox(fff, mImg現在のファイル, f比率)
            End If
            If mImg現在のファイル IsNot Nothing Then
                Dim wImg As Image = mImg現在のファイル
                ' With a 100-pixel cell, a 400 by 200 image is drawn 100 by 50 starting 26 pixels
                ' below the cell top; a 200 by 400 image is drawn 50 by 100 starting 26 pixels
                ' right of the cell's left edge.
                If wImg.Width >= wImg.Height Then
                    wX = rects(idx).lll
                    wW = ItemWDHT
                    wH = CInt(ItemWDHT * (wImg.Height / wImg.Width))
                    wY = rects(idx).ttt + (ItemWDHT - wH) \ 2 + 1
                Else
                    wW = CInt(ItemWDHT * (wImg.Width / wImg.Height))
                    wX = rects(idx).lll + (ItemWDHT - wW) \ 2 + 1
                    wY = rects(idx).ttt
                    wH = ItemWDHT
                End If
                With rects(idx)
                    gggbol = ⅩImageFillRect(pct.Image, pリストの配色背景, .lll, .ttt, .rrr - .lll, .bbb - .ttt, False)
                End With
                gggbol = ⅩImage_Image_Copy(pct.Image, mImg現在のファイル, wX, wY, wW, wH, 0, 0, wImg.Width, wImg.Height)
                wImg = Nothing
            End If
        End If

        zzリストの一セル枠を描画(pct, rects(idx), idx, -1, True)
        If DoRefresh Then pct.Refresh()

    End Function

    ' True が返されたら、現在の使用リストIDXは、変更されている
    Private Function zzリストの選択画像を外す() As Boolean


        Const cCRUD対象となるリストが変更された As Boolean = True

        If p画像ファイル規定の内蔵画像群のメンバー(mファイル群の名前配列(mCurList)) Then
            Beep()
            Return False
        End If

        If mCurList = m使用中リストIDX Then
            Beep()
            Return False
        End If


        Dim wcurImgIDX As Integer

        ooFileListDrag操作.aaファイルリストシフト移動(mCurList, mListMax - 1, 1, pctFileList,
                                                mFileRects, mファイル群の名前配列, m使用中リストIDX, mCurBoxWaku
                                                )
        mファイル群の名前配列(mListMax) = ""
        zzリストの一セルに描画(pctFileList, "", mListMax, mFileRects, mListItemWDHT, True)


        mBmp変更済み = mBmp変更済み Or cCRUD対象となるリストが変更された

        wcurImgIDX = mCurList
        Do While mファイル群の名前配列(wcurImgIDX) = "" And wcurImgIDX > 1
            wcurImgIDX = wcurImgIDX - 1
        Loop

        gggbol = ooFileListDrag操作.aaマウスイベントを発生させて現在のリストを設定(wcurImgIDX, pctFileList, pctDrag,
                                  mCurClickWaku, mFileRects, mCurList, mファイル群の名前配列, mBmp変更済み, m使用中リストIDX, mCurBoxWaku,
                                  lblFile)

        Return True

    End Function

    ''' <summary>
    ''' Lays out the grid on the given form: it sets the cell count and pitch, places the cells row
    ''' by row, sizes and clears the picture, draws every frame, fits the form unless
    ''' mOnAfterSizeDlg is set, and stretches the label across the first row. The size dialog's
    ''' preview calls it with that dialog's own form and controls.
    ''' </summary>
    Private Function zzサイズ設定とフォームリサイズ描画長方形枠(ByRef fm As Form,
                                 ByRef pct As PictureBox,
                                 ByRef lbl As Label,
                                 ByRef wFileRects() As RECT,
                                  ByRef wListMax As Integer,
                                 ByRef rListColX As Integer,
                                 ByRef rListLowY As Integer,
                                  ByRef wListPichXY As Integer,
                                 ByRef rListItemWDHT As Integer,
                                 ByRef rリストセル枠色 As Integer,
                                 ByRef rリストの配色背景 As Integer,
                                 ByRef wSizeOverScreen As Integer,
                                 ByRef rこのダイアログから呼び出し As Boolean
                                ) As Boolean

        wListMax = rListColX * rListLowY
        wListPichXY = rListItemWDHT + cListSpaceXY
        ReDim wFileRects(wListMax)

        Dim MaxX As Integer, mTopY As Integer
        Dim mIdx As Integer, mLeft As Integer
        Dim mTop As Integer
        mLeft = 5
        mTop = 35
        For mIdx = 0 To wListMax - 1
            ' Cell mIdx + 1 sits at 5 + column * pitch + 10 across and 35 + row * pitch + 10 down;
            ' with pitch 110 and 7 columns, cell 8 is at (15, 155).
            mLeft = 5 + (mIdx Mod rListColX) * wListPichXY + cListSpaceXY
            mTop = 35 + (mIdx \ rListColX) * wListPichXY + cListSpaceXY
            gggint = SetRect(wFileRects(mIdx + 1), mLeft, mTop, mLeft + rListItemWDHT, mTop + rListItemWDHT)
        Next

        ' The picture is the cells plus margins: 7 columns by 5 rows at pitch 110 give 15 + 770 -
        ' 10 + 17 = 792 by 45 + 550 - 10 + 17 = 602.
        MaxX = 15 + wListPichXY * rListColX - cListSpaceXY + 15 + 2  'フォース外枠が　15幅
        mTopY = 45 + wListPichXY * rListLowY - cListSpaceXY + 15 + 2  'フォース外枠が　15幅
        With pct
            .SetBounds(.Left, .Top, MaxX, mTopY)
            .Visible = True
        End With
        gggbol = ⅩPictreBox_Image_再作成(pct, MaxX, mTopY)
        gggbol = ⅩImageFillRect(pct.Image, rリストの配色背景, 0, 0, pct.Image.Width, pct.Image.Height, False)

        Dim wWidth As Integer = ⅩRect幅(wFileRects(1))
        Dim wHight As Integer = ⅩRect高(wFileRects(1))

        For mIdx = 1 To wListMax
            gggbol = ⅩImageFillRect(pct.Image, rリストの配色背景, wFileRects(mIdx).lll, wFileRects(mIdx).ttt, wWidth, wHight, False)
            zzリストの一セル枠を描画(pct, wFileRects(mIdx), mIdx, rリストセル枠色, rこのダイアログから呼び出し)
        Next

        ' The form is sized to the picture with the picture's left edge as margin; while the flag
        ' is set, the caller sizes the form instead.
        If mOnAfterSizeDlg = False Then
            mLeft = pct.Left
            wSizeOverScreen = ⅩFormSizeSetByControlSize(fm, pct, mLeft, mLeft, True, False)
        End If

        ' Cleared so the next layout resizes the form again.
        mOnAfterSizeDlg = False

        With lbl
            .Top = mMenuHight + cToplblFile
            .Left = cLeft
            ' The label ends at the right edge of the last cell in the first row.
            .Width = wFileRects(rListColX).rrr - .Left
        End With

        Return True

    End Function
    ''' <summary>
    ''' Stores cell size, columns and rows within 66 to 200, 6 to 16 and 4 to 12; the cell count is
    ''' computed later by the layout routine.
    ''' </summary>
    Private Function zzサイズセット_mListItemWDHT_mListColX_mListLowY(Optional ByRef rListItemWDHT As Integer = 100, Optional ByRef rListColX As Integer = 8, Optional ByRef rListLowY As Integer = 6) As Boolean

        mListItemWDHT = Ⅹ数値範囲Int(66, 200, rListItemWDHT)
        mListColX = Ⅹ数値範囲Int(6, 16, rListColX)
        mListLowY = Ⅹ数値範囲Int(4, 12, rListLowY)

        Return True

    End Function

    ''' <summary>
    ''' Optionally takes new sizes, rebuilds the layout, sets the image size limit, resizes the name
    ''' array to the new cell count and restarts the drag helper with the new geometry.
    ''' </summary>
    Private Function zzサイズ設定とフォームリサイズ(ByRef rサイズ設定をする As Boolean,
                                  ByRef rBmpMaxWDHTを設定をする As Boolean,
                                  ByRef rすでにImageデーターがある As Boolean,
                                  Optional ByRef rBmpMaxWD As Integer = 0,
                                  Optional ByRef rBmpMaxHT As Integer = 0,
                                  Optional ByRef rListItemWDHT As Integer = 100,
                                  Optional ByRef rListColX As Integer = 8,
                                  Optional ByRef rListLowY As Integer = 6
                                    ) As Boolean

        If rサイズ設定をする Then
            gggbol = zzサイズセット_mListItemWDHT_mListColX_mListLowY(rListItemWDHT, rListColX, rListLowY)
        End If

        Dim retSizeOverScreen As Integer

        gggbol = zzサイズ設定とフォームリサイズ描画長方形枠(Me, pctFileList, lblFile,
                                              mFileRects,
                                              mListMax,
                                              mListColX, mListLowY, mListPichXY, mListItemWDHT,
                                              pリストの配色枠の色, pリストの配色背景,
                                              retSizeOverScreen,
                                               True)

        If rBmpMaxWDHTを設定をする Then
            ' A zero width or height means the default 400; otherwise each is held between 40 and
            ' 400.
            If rBmpMaxWD = 0 Or rBmpMaxHT = 0 Then
                mBmpMaxWD = cBmpMaxWD
                mBmpMaxHT = cBmpMaxHT
            Else
                mBmpMaxWD = Ⅹ数値範囲Int(40, cBmpMaxWD, rBmpMaxWD)
                mBmpMaxHT = Ⅹ数値範囲Int(40, cBmpMaxHT, rBmpMaxHT)
            End If
        End If

        ' ReDim Preserve drops names beyond a smaller cell count.
        gggbol = zzRedim_mファイル群の名前配列(mListMax)

        gggint = ooFileListDrag操作.aaStartSet(False, mListMax, mListColX, mListItemWDHT, True, True, True, pctFileList.Left, pctFileList.Top)

        Return True

    End Function

    ''' <summary>
    ''' Resizes to max + 1 elements, keeping the existing names and giving new slots "".
    ''' </summary>
    Private Function zzRedim_mファイル群の名前配列(ByVal max As Integer) As Boolean

        ReDim Preserve mファイル群の名前配列(max)
        Dim i As Integer
        For i = 0 To max
            If mファイル群の名前配列(i) Is Nothing Then
                mファイル群の名前配列(i) = ""
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Number of slots filled before the first "": with 6 filled it returns 6, and with all 35
    ''' filled the loop ends at 36 and returns 35.
    ''' </summary>
    Private Function zz現在の登録枚数() As Integer
        Dim i As Integer
        For i = 1 To mListMax

            If mファイル群の名前配列(i) = "" Then Exit For
        Next
        Return i - 1
    End Function
    ''' <summary>
    ''' Stops at the first empty slot and returns True as soon as an entry is neither built-in nor a
    ''' readable existing file.
    ''' </summary>
    Private Function zz存在しないファイルが_mファイル群の名前配列内にあれば_TRUE_を返す() As Boolean

        Dim i As Integer, wCurFile As String

        For i = 1 To mListMax
            wCurFile = mファイル群の名前配列(i)
            If wCurFile = "" Then Exit For
            If zzアプリ規定の内蔵画像ではなく_読み込めないあるいは存在しない画像ファイル(wCurFile, False, "") Then
                Return True
            End If
        Next
        Return False
    End Function
    ''' <summary>
    ''' Removes every unusable entry by shifting later ones down and clearing the last slot, with
    ''' optional messages; returns True when any was removed.
    ''' </summary>
    Private Function zz存在しないファイルを_mファイル群の名前配列から削除(MsgBoxShow As Boolean) As Boolean

        Dim ret As Boolean = False
        Dim i As Integer, j As Integer, wCurFile As String

        For i = 1 To mListMax
            wCurFile = mファイル群の名前配列(i)
            If wCurFile = "" Then Exit For
            If zzアプリ規定の内蔵画像ではなく_読み込めないあるいは存在しない画像ファイル(wCurFile, MsgBoxShow, "") Then
                For j = i To mListMax - 1
                    mファイル群の名前配列(j) = mファイル群の名前配列(j + 1)
                Next
                mファイル群の名前配列(mListMax) = ""
                ' A clicked slot after the removed one moves down with its entry, e.g. removing
                ' slot 2 turns 5 into 4.
                If mCurList > i Then
                    mCurList = System.Math.Max(1, mCurList - 1)
                End If
                ' The same index is checked again, since it now holds the next entry.
                i = i - 1
                ret = True

            End If
        Next
        Return ret

    End Function

    ''' <summary>
    ''' True for a name that is not built-in and is not a readable image file that exists; with
    ''' MsgBoxShow a message names the file, followed by MsgLastAddStr.
    ''' </summary>
    Private Function zzアプリ規定の内蔵画像ではなく_読み込めないあるいは存在しない画像ファイル(ByRef f As String,
                                                                   ByRef MsgBoxShow As Boolean,
                                                                   ByRef MsgLastAddStr As String) As Boolean

        Dim ret As Boolean = Not p画像ファイル規定の内蔵画像群のメンバー(f) And
                       Not (ⅩファイルはPictureBoxで読み込める画像(f) And Ⅹファイルは存在(f, ""))
        If ret And MsgBoxShow Then
            MsgBox(ⅩDBQA(f) & gggCR2 & "このファイルタイプを使用できません。" & gggCR2 & "このファイルは、画像リストに登録できません。" & MsgLastAddStr, MsgBoxStyle.Exclamation, "ファイルを使用できません")
        End If
        Return ret

    End Function
    Private Function zz画像の数が_リスト数より多い(ByRef oldRects() As RECT, ByRef newRects() As RECT) As Boolean

        Dim ret As Boolean = False, mI As Integer

        Dim mMax As Integer = System.Math.Min(UBound(oldRects), UBound(mファイル群の名前配列))

        mI = UBound(newRects)
        If mI < mMax Then
            For mMax = 1 To mMax
                If mファイル群の名前配列(mMax) = "" Then Exit For
            Next
            mMax -= 1

            If mI < mMax Then

                ret = True
            End If

        End If

        Return ret

    End Function
    ''' <summary>
    ''' Slot of the exact name within 1 to mListMax, or 0; an empty name returns 0, so empty slots
    ''' never match.
    ''' </summary>
    Private Function zz選択ファイル名からインデックス(ByVal r選択ファイル名 As String) As Integer
        If r選択ファイル名 <> "" Then
            Dim i As Integer
            For i = 1 To mListMax
                If mファイル群の名前配列(i) = r選択ファイル名 Then
                    Return i
                End If
            Next
        End If
        Return 0
    End Function


    ''' <summary>
    ''' Slot of the registered cell that contains the point, or 0; the search stops at the first
    ''' empty slot.
    ''' </summary>
    Private Function zzマウスポイントの_mFileRect_Index(ByRef X As Integer, ByRef Y As Integer) As Integer
        Dim i As Integer
        For i = 1 To mListMax
            If mファイル群の名前配列(i) = "" Then Exit For
            If ⅩRect内にXY座標がある(X, Y, mFileRects(i)) Then
                Return i
            End If
        Next

        Return 0
    End Function


#End Region

    ''' <summary>
    ''' The layout dialog asks for size limits, and each handler here answers only when the name it
    ''' passes matches this caption. Limits are 95% of the primary screen, e.g. 1824 by 1026 on 1920
    ''' by 1080, and the differences give the room the form adds around the picture.
    ''' </summary>
    Private Sub mDlgSetSize_最大制限フォームサイズ_を知らせてください(ByRef rUserName As String,
                                                  ByRef wフォーム最大制限WD As Integer, ByRef wフォーム最大制限HT As Integer,
                                                    ByRef wフォームとPct差分WD As Integer, ByRef wフォームとPct差分HT As Integer
                                              ) Handles mDlgSetSize.最大制限フォームサイズ_を知らせてください

        If rUserName = Me.Text Then
            wフォーム最大制限WD = Screen.PrimaryScreen.Bounds.Width * 0.95
            wフォーム最大制限HT = Screen.PrimaryScreen.Bounds.Height * 0.95
            wフォームとPct差分WD = Me.Width - pctFileList.Width
            wフォームとPct差分HT = Me.Height - pctFileList.Height
        End If
    End Sub

    ''' <summary>
    ''' Hands the layout dialog the form size, in-use slot, count, cell rectangles as Rectangle
    ''' values, layout numbers and colours, and copies the grid's and label's bounds onto the
    ''' dialog's controls.
    ''' </summary>
    Private Sub mDlgSetSize_画像リストのデーターをください(ByRef rUserName As String, ByRef rwFormWD As Integer, ByRef rwFormHT As Integer,
                               ByRef rw使用中リストIDX As Integer, ByRef rw現在の登録枚数 As Integer, ByRef rwpctFileList As System.Windows.Forms.PictureBox, ByRef rwlblFile As Label, ByRef rwLRects() As System.Drawing.Rectangle,
                               ByRef rwListMax As Integer, ByRef rwListColX As Integer, ByRef rwListLowY As Integer, ByRef rwListPichXY As Integer, ByRef rwListItemWDHT As Integer,
                               ByRef rwリストセル枠色 As Integer, ByRef rwリストの配色背景 As Integer) Handles mDlgSetSize.画像リストのデーターをください
        If rUserName = Me.Text Then
            'かならず画像リストはOldの描画位置　上端初期表示位置でないと、クリックの場所とDlg描画がずれる
            Dim wtop As Integer = pctFileList.Top
            rwFormWD = Me.Width
            rwFormHT = Me.Height

            rw使用中リストIDX = m使用中リストIDX
            rw現在の登録枚数 = zz現在の登録枚数()

            gggbol = ⅩRect_RectAngle_交換_配列(0, mFileRects, rwLRects)

            rwListMax = mListMax
            rwListColX = mListColX
            rwListLowY = mListLowY
            rwListPichXY = mListPichXY
            rwListItemWDHT = mListItemWDHT
            rwリストセル枠色 = pリストの配色枠の色
            rwリストの配色背景 = Me.pリストの配色背景

            With pctFileList
                rwpctFileList.SetBounds(.Left, .Top, .Width, .Height)
            End With
            With lblFile
                rwlblFile.SetBounds(.Left, .Top, .Width, .Height)
            End With
        End If

    End Sub

    ''' <summary>
    ''' Draws the preview on the layout dialog's own form and controls from the values it passes,
    ''' converting its rectangles into a local RECT array; False stops the red frame of this form
    ''' from moving.
    ''' </summary>
    Private Sub mDlgSetSize_画像リストを呼び出し元に描画してください(ByRef rUserName As String, ByRef fm As Form,
                                  ByRef rw使用中リストIDX As Integer, ByRef rwpctFileList As PictureBox, ByRef rwlblFile As Label, ByRef rwLRects() As Rectangle,
                                  ByRef rwListMax As Integer, ByRef rwListColX As Integer, ByRef rwListLowY As Integer, ByRef rwListPichXY As Integer, ByRef rwListItemWDHT As Integer,
                                  ByRef rwリストセル枠色 As Integer, ByRef rwリストの配色背景 As Integer) Handles mDlgSetSize.画像リストを呼び出し元に描画してください
        Dim wClose As Integer
        If rUserName = Me.Text Then

            Dim rects() As RECT = New RECT(0) {}
            gggbol = ⅩRect_RectAngle_交換_配列(1, rects, rwLRects)

            gggbol = zzサイズ設定とフォームリサイズ描画長方形枠(fm, rwpctFileList, rwlblFile, rects,
                                          rwListMax, rwListColX, rwListLowY, rwListPichXY, rwListItemWDHT,
                                          rwリストセル枠色, rwリストの配色背景, wClose,
                                          False)
        End If
    End Sub

    ''' <summary>
    ''' Takes the layout chosen in the dialog into the fields and resizes the name array, dropping
    ''' names beyond a smaller count. mListPichXY is not copied; the design menu's rebuild
    ''' recomputes it from mListItemWDHT.
    ''' </summary>
    Private Sub mDlgSetSize_新しいサイズが決定されました(ByRef rUserName As String, ByRef rwFormWD As Integer, ByRef rwFormHT As Integer,
                                          ByRef rw使用中リストIDX As Integer, ByRef rwpctFileList As System.Windows.Forms.PictureBox, ByRef rwlblFile As Label, ByRef rwLRects() As System.Drawing.Rectangle,
                                          ByRef rwListMax As Integer, ByRef rwListColX As Integer, ByRef rwListLowY As Integer, ByRef rwListPichXY As Integer, ByRef rwListItemWDHT As Integer,
                                          ByRef rwリストセル枠色 As Integer, ByRef rwリストの配色背景 As Integer) Handles mDlgSetSize.新しいサイズが決定されました

        If rUserName = Me.Text Then

            gggbol = ⅩRect_RectAngle_交換_配列(1, mFileRects, rwLRects)
            mListItemWDHT = rwListItemWDHT
            mListMax = rwListMax
            mListColX = rwListColX
            mListLowY = rwListLowY
            Me.pリストの配色枠の色 = rwリストセル枠色
            Me.pリストの配色背景 = rwリストの配色背景
            gggbol = zzRedim_mファイル群の名前配列(mListMax)
        End If
    End Sub


    Private Sub イベントgAppEventMaker_カードショー開始と停止(ByVal r開始true停止false As Boolean) Handles イベントgAppEventMaker.カードショー開始と停止

    End Sub

    Private Sub イベントgAppEventMaker_画像切り替えタイマーのオンオフ(ByRef rEventOwner As Integer, ByRef rTimerOnOff As Boolean, ByRef wRetVal As Boolean) Handles イベントgAppEventMaker.画像切り替えタイマーのオンオフ

    End Sub

    Private Sub イベントgAppEventMaker_スイスイとユラユラ開始と停止() Handles イベントgAppEventMaker.スイスイとユラユラ開始と停止

    End Sub

    Private Sub イベントgAppEventMaker_タイマーのオンオフonスイスイonff(ByRef rEventOwner As Integer, ByRef rTimerオン As Boolean) Handles イベントgAppEventMaker.タイマーのオンオフonスイスイonff

    End Sub

    Private Sub イベントgAppEventMaker_ゲーム開始と停止(ByVal r開始True停止False As Boolean, ByRef wOptionRetStr As String) Handles イベントgAppEventMaker.ゲーム開始と停止

    End Sub

    Private Sub イベントgAppEventMaker_フォームの表示と消去(ByVal rフォーム名ID As Integer, ByVal r表示True消去False As Boolean) Handles イベントgAppEventMaker.フォームの表示と消去

    End Sub

End Class
