' Declares the main form's controls, timers and menu items as WithEvents fields, so handlers in
' other parts of this partial class can attach to them with Handles clauses. It also holds the
' flags and values shared across the class, and disposes the designer's component container when
' the form is disposed.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only the managed disposal path (disposing True) releases the container, because on the
        ' finalizer path managed objects may already be gone. The Nothing check covers a form
        ' whose container was never created.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call runs on both paths, so the form's own resources are released even when the
        ' container is skipped.
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods in other parts of this partial class bind to these controls' events
    ''' through Handles clauses.
    ''' </summary>
    Friend WithEvents pnlゲーム結果 As System.Windows.Forms.Panel
    Friend WithEvents lblHed As System.Windows.Forms.Label
    Friend WithEvents lblTime As System.Windows.Forms.Label
    Friend WithEvents lblMaisuu As System.Windows.Forms.Label
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mn3optアイコンモードのアイコン設定 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnbbb最大化 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnttt時間枚数 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents timゲーム時間 As System.Windows.Forms.Timer
    Friend WithEvents mnuvvvおまかせ As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuwwwオートモード開始 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pnlオートモード As System.Windows.Forms.Panel
    Friend WithEvents lblオートモードTimeSpan As System.Windows.Forms.Label
    Friend WithEvents btnオートモード遅く As System.Windows.Forms.Button
    Friend WithEvents btnオートモード早く As System.Windows.Forms.Button
    Friend WithEvents btnオートモード停止 As System.Windows.Forms.Button
    Friend WithEvents zz3625 As System.Windows.Forms.Label
    Friend WithEvents timオートモード As System.Windows.Forms.Timer

    Private mNew実行中 As Boolean

    Private Const cUser_Uro1_Poi2IDX As Short = 1 '←ゲーム用カードとかフォームのアイコンイメージとか

    Private mフォント名フォント太字同時設定 As Boolean  '()内をフォント名と太字同時に変更している場合TRUE

    Private mMsDnX As Integer
    Private mMsDnY As Integer

    Private tmpstr1() As String
    Private tmpstr2() As String

    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    'ゲームやる為に　グローバルにする
    Public ooウロウロ As 五clsUrouroPoipoiZoom
    Private ooユーザカード作成 As 四frmDlgUserCardMake
    Public mIniReading As Boolean
    Public mFormSizeSeting As Boolean
    Public mMenuHight As Integer  'ゲーム開始のときにフォームの大きさをセットするやり方が2つある
    Public mmLoading As Boolean

    Private mサイズセット禁止 As Boolean   ' fr Me_Resize()のときはセットしない。
    Public TimEventOnStr As String '外部コマンド

    Private mCallFromFormLoad As Boolean '最初の処理をFormLoadだけでするために使う
    Private mCall_In_frmMain_ResizeEnd As Boolean
    Private mOldWndState As FormWindowState
    Private mウインドウが最大最小モードが変更された As Boolean
    Private ミックスモード設定Dlg As frmDlgModeSet
    Public アイコン設定Dlg As frmDlgIconList
    Public mmpctICON_GDIBMP As Int32

    Private mMe_ResizeBegin_WD As Integer
    Private mMe_ResizeBegin_HT As Integer

    Private mICONImage As Image

    ''' <summary>
    ''' These three menu items are plain fields, not WithEvents, so any event handlers for them must
    ''' be attached with AddHandler rather than Handles.
    ''' </summary>
    Public mn9枚数と時間の表示 As ToolStripMenuItem
    Public mn9残り枚数 As ToolStripMenuItem
    Public mn9経過時間 As ToolStripMenuItem

    ''' <summary>
    ''' The three constants hold the distinct values 1, 2 and 3, and being Private they are usable
    ''' only within this class.
    ''' </summary>
    Private Const cリストの色背景 As Integer = 1
    Private Const cリストの色カード As Integer = 2
    Private Const cリストの色カード枠 As Integer = 3

End Class
