' Declares the main form's menu strip and all its menu items and separators as public WithEvents
' fields. Handlers elsewhere in the partial class can therefore attach with Handles clauses. Each
' field holds Nothing until something assigns it.
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports System
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form
#Region " Windows フォーム デザイナによって生成されたコード "

    ''' <summary>
    ''' Renaming or removing any of these fields breaks every Handles clause that names it, so these
    ''' declarations and their handlers must change together.
    ''' </summary>
    Public WithEvents MainMenu1 As MenuStrip
    Public WithEvents mn1game As ToolStripMenuItem
    Public WithEvents mn1gameゲームクリア As ToolStripMenuItem
    ''' <summary>
    ''' Separators are declared WithEvents like the items, but they only divide the menu entries
    ''' into groups.
    ''' </summary>
    Public WithEvents zz6520 As ToolStripSeparator
    Public WithEvents mn1gameゲーム背景画像ファイルを設定 As ToolStripMenuItem
    Public WithEvents zz7520 As ToolStripSeparator
    Public WithEvents mn1gameゲーム背景画像の切り替え時間間隔 As ToolStripMenuItem
    ''' <summary>
    ''' Each numbered Do_ item is its own field, so each needs its own handler or a shared handler
    ''' that lists all of them in its Handles clause.
    ''' </summary>
    Public WithEvents mn1gameゲーム背景画像の切り替え時間間隔Do_1 As ToolStripMenuItem
    Public WithEvents mn1gameゲーム背景画像の切り替え時間間隔Do_2 As ToolStripMenuItem
    Public WithEvents mn1gameゲーム背景画像の切り替え時間間隔Do_3 As ToolStripMenuItem
    Public WithEvents mn1gameゲーム背景画像の切り替え時間間隔Do_4 As ToolStripMenuItem
    Public WithEvents mn1gameゲーム背景画像の切り替え時間間隔Do_5 As ToolStripMenuItem
    Public WithEvents mn1gameゲーム背景画像を次の画像に切り替え As ToolStripMenuItem
    Public WithEvents zz5684 As ToolStripSeparator
    Public WithEvents mn1gameカード枚数指定Do_1 As ToolStripMenuItem
    Public WithEvents mn1gameカード枚数指定Do_2 As ToolStripMenuItem
    Public WithEvents mn1gameカード枚数指定Do_3 As ToolStripMenuItem
    Public WithEvents mn1gameカード枚数指定Do_4 As ToolStripMenuItem
    Public WithEvents mn1gameカード枚数指定Do_5 As ToolStripMenuItem
    Public WithEvents mn1gameカード枚数指定Do_6 As ToolStripMenuItem
    Public WithEvents zz3333 As ToolStripSeparator
    Public WithEvents mn1gameヒント表示Do_1 As ToolStripMenuItem
    Public WithEvents mn1gameヒント表示Do_2 As ToolStripMenuItem
    Public WithEvents mn1gameヒント表示Do_3 As ToolStripMenuItem
    Public WithEvents mn1gameヒント表示Do_4 As ToolStripMenuItem
    Public WithEvents zz3332 As ToolStripSeparator
    Public WithEvents mn1game自動実行スイスイ As ToolStripMenuItem
    Public WithEvents zz9963 As ToolStripSeparator
    Public WithEvents mn1gameこのアプリを終了 As ToolStripMenuItem
    Public WithEvents mn3opt As ToolStripMenuItem
    Public WithEvents mn3optサウンド設定Dlg表示 As ToolStripMenuItem
    Public WithEvents mn8suiyula As ToolStripMenuItem
    ''' <summary>
    ''' Being Public, these fields can be reached from other forms and modules as well as from this
    ''' class.
    ''' </summary>
    Public WithEvents mn8スイスイ実行 As ToolStripMenuItem
    Public WithEvents mn8スイスイ停止 As ToolStripMenuItem
    Public WithEvents mn8ユラユラ実行 As ToolStripMenuItem
    Public WithEvents mn8ユラユラ停止 As ToolStripMenuItem
    Public WithEvents zz9761 As ToolStripSeparator
    Public WithEvents mn8スイスイとユラユラを表示 As ToolStripMenuItem
#End Region
End Class
