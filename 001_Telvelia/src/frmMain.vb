' Declares the main window's designer-side members: its picture boxes, menu items, separators,
' labels, panel and timers, plus form-level state fields. The Dispose override releases the
' designer's component container before handing off to the base Form disposal. Every control is
' declared WithEvents, so handlers elsewhere in the class can bind to it through Handles clauses.
' The remaining fields keep state shared across the class's other members, including Boolean flags
' whose names refer to loading, INI reading, resizing and size setting, and references to other
' objects used by the form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' disposing is True only for an explicit Dispose call; on the finalizer path other managed
        ' objects must not be touched, so the container is released only here. The Nothing check
        ' covers a form whose designer never created a container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on both paths so the Form can release its window handle and child
        ' controls even when the container was skipped.
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' With WithEvents, assigning a new control to one of these fields detaches the handlers from
    ''' the old control and attaches them to the new one.
    ''' </summary>
    Friend WithEvents pctメイン As System.Windows.Forms.PictureBox
    Friend WithEvents pctCard00 As System.Windows.Forms.PictureBox
    Friend WithEvents pctCard01 As System.Windows.Forms.PictureBox
    Friend WithEvents mn3optオプション設定Dlg表示 As ToolStripMenuItem
    Friend WithEvents zz8643 As ToolStripSeparator
    Friend WithEvents mn8スイスイ画像を設定 As ToolStripMenuItem
    Friend WithEvents zz6639 As ToolStripSeparator
    Friend WithEvents mn8このアプリを終了 As ToolStripMenuItem
    Friend WithEvents mn8スイスイとユラユラすべて停止 As ToolStripMenuItem
    Friend WithEvents zz5572 As ToolStripSeparator
    Friend WithEvents mn8スイスイとユラユラを実行 As ToolStripMenuItem
    Friend WithEvents TimEventOn As Timer
    Friend WithEvents pctBack As PictureBox
    Friend WithEvents pctCardBmp As PictureBox
    Friend WithEvents pct作業用 As PictureBox
    Friend WithEvents pctCard As PictureBox
    Friend WithEvents Timカード型変更 As Timer
    ''' <summary>
    ''' These seven items, Do_1 to Do_7, are declared as separate fields, so each one can have its
    ''' own Handles clause or share one handler.
    ''' </summary>
    Friend WithEvents mn3optゲーム用カード型の切り替え時間間隔Do_1 As ToolStripMenuItem
    Friend WithEvents mn3optゲーム用カード型の切り替え時間間隔Do_2 As ToolStripMenuItem
    Friend WithEvents mn3optゲーム用カード型の切り替え時間間隔Do_3 As ToolStripMenuItem
    Friend WithEvents mn3optゲーム用カード型の切り替え時間間隔Do_4 As ToolStripMenuItem
    Friend WithEvents mn3optゲーム用カード型の切り替え時間間隔Do_5 As ToolStripMenuItem
    Friend WithEvents mn3optゲーム用カード型の切り替え時間間隔Do_6 As ToolStripMenuItem
    Friend WithEvents mn3optゲーム用カード型の切り替え時間間隔Do_7 As ToolStripMenuItem
    Friend WithEvents zz4455 As ToolStripSeparator
    Friend WithEvents mn9help使用方法Webブラウザ As ToolStripMenuItem
    Friend WithEvents zz5522 As ToolStripSeparator
    Friend WithEvents mn500カードショー As ToolStripMenuItem
    Friend WithEvents mn510カードショー実行とオプション設定 As ToolStripMenuItem
    Friend WithEvents mnu515セパレーター As ToolStripSeparator
    Friend WithEvents mn520カードショーはループで実行 As ToolStripMenuItem
    Friend WithEvents mn521カードショーは一回だけ実行 As ToolStripMenuItem
    Friend WithEvents mnu525セパレーター As ToolStripSeparator
    Friend WithEvents mn530カードショー実行複数の混合 As ToolStripMenuItem
    Friend WithEvents mn531ズーム As ToolStripMenuItem
    Friend WithEvents mn532ジャンプ As ToolStripMenuItem
    Friend WithEvents mn533スライド As ToolStripMenuItem
    Friend WithEvents mn534クルクル As ToolStripMenuItem
    Friend WithEvents mn535ストップ As ToolStripMenuItem
    Friend WithEvents mn536アチコチ As ToolStripMenuItem
    Friend WithEvents mn537ペタペタ As ToolStripMenuItem
    Friend WithEvents mn538スクスク As ToolStripMenuItem
    Friend WithEvents mn539フラフラ As ToolStripMenuItem
    Friend WithEvents zz8542 As ToolStripSeparator
    Friend WithEvents mn550カードショーループを停止 As ToolStripMenuItem
    Friend WithEvents zz4821 As ToolStripSeparator
    Friend WithEvents mn590このアプリを終了 As ToolStripMenuItem
    Friend WithEvents mn1game自動実行カードショー As ToolStripMenuItem
    Friend WithEvents mn1game自動実行何もしない As ToolStripMenuItem
    Friend WithEvents mn515カードショー用カード型を設定 As ToolStripMenuItem
    Friend WithEvents mn3optゲーム用カード型を切替 As ToolStripMenuItem
    Friend WithEvents pnlゲーム結果 As Panel
    Friend WithEvents lblHed As Label
    Friend WithEvents lblTime As Label
    Friend WithEvents lblMaisuu As Label
    Friend WithEvents mnbbb最大化 As ToolStripMenuItem
    Friend WithEvents mnttt時間枚数 As ToolStripMenuItem
    Friend WithEvents timゲーム時間 As Timer
    Friend WithEvents mn3optリングショー設定Dlg表示 As ToolStripMenuItem
    Friend WithEvents timTimer As Timer

    ''' <summary>
    ''' This flag is private, so only code inside frmMain can set or read it.
    ''' </summary>
    Private mNew実行中 As Boolean
    ''' <summary>
    ''' The Public fields from here on can be read and written by any code holding a reference to
    ''' the form, not only by this class.
    ''' </summary>
    Public ooかなカナ As ClsTelveLia
    Public ooスイスイ As Telvelia.五clsスイスイ
    Private ooユーザカード作成 As 四frmDlgUserCardMake
    Public mMenuHight As Integer
    Public mmLoading As Boolean
    Public TimEventOnStr As String
    Private mIniReading As Boolean
    Private mサイズセット禁止 As Boolean
    Private mCallFromFormLoad As Boolean
    Private mCall_In_frmMain_ResizeEnd As Boolean '2つ目からは、フレームワークの内部で分裂したスレッドからResizeEndイベントが呼ばれるから
    Private mOldWndState As System.Windows.Forms.FormWindowState
    Private mVSpctCard00 As Boolean
    Private mVSpctCard01 As Boolean
    Public mDefカードイメージ As Image
    ''' <summary>
    ''' Friend limits this value to code in the same assembly.
    ''' </summary>
    Friend cカード標準高_ズームサイズ倍数設定用 As Integer
    Private m輪の発散描画実行中 As Boolean

End Class
