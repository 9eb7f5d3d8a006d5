' Declares the main form's menu items and separators as public WithEvents fields, so methods of
' this class can handle their events through Handles clauses.
Option Explicit On
Option Strict On

Imports System.Drawing.Color
Imports System.Math

Partial Public Class frmMain
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Assigning a new instance to a WithEvents field moves any Handles bindings from the old
        ''' object to the new one.
        ''' </summary>
        Public WithEvents mn9help As ToolStripMenuItem
        Public WithEvents mn9helpバージョン情報 As ToolStripMenuItem
        Public WithEvents mn1gameカード用ファイルを設定 As ToolStripMenuItem
        Public WithEvents zz3289 As ToolStripSeparator
        Public WithEvents mn3optゲーム用カード型の切り替えグループ設定 As ToolStripMenuItem
        Public WithEvents zz4478 As ToolStripSeparator
        Public WithEvents mn3optユーザーカードの編集 As ToolStripMenuItem
        Public WithEvents mn3optゲーム用カード型の切り替え時間間隔 As ToolStripMenuItem
        Public WithEvents mn9help使用方法アプリ専用 As ToolStripMenuItem
End Class
