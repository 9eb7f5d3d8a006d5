Option Explicit On
Option Infer Off

Partial Public Class frmMain
    Inherits Form

#Region "フィールド"
#Region "　イベント発生"

    Public WithEvents pctメイン As PictureBox

#End Region
#Region "　フィールド、プロパティー、導出型"

    Public WithEvents mn1gamカード枚数Do_1 As ToolStripMenuItem
    Public WithEvents mn1gamカード枚数Do_2 As ToolStripMenuItem
    Public WithEvents mn5ゲーム背景画像を表示する As ToolStripMenuItem
    Public WithEvents mn5ゲーム背景画像の切り替え時間間隔 As ToolStripMenuItem
    Public WithEvents mn5ゲーム背景画像の切り替え時間間隔Do_1 As ToolStripMenuItem
    Public WithEvents mn5ゲーム背景画像の切り替え時間間隔Do_2 As ToolStripMenuItem
    Public WithEvents mn5ゲーム背景画像の切り替え時間間隔Do_3 As ToolStripMenuItem
    Public WithEvents mn5ゲーム背景画像の切り替え時間間隔Do_4 As ToolStripMenuItem
    Public WithEvents mn5ゲーム背景画像の切り替え時間間隔Do_5 As ToolStripMenuItem
    Public WithEvents mn5ゲーム背景画像を次の画像に切り替え As ToolStripMenuItem
    Public WithEvents ゲーム用カード型設定Dlg As 四frmDlgUseCardSelect
    Public WithEvents 色とフォントの設定Dlg As frmDlgColorFontSet
    Private WithEvents イベントgAppEventMaker As 五clsEventMaker
#End Region

#End Region
#Region "メソッド"
#Region "    他のメソッドから呼び出されるもの"
#Region "       FormAppSaeSearch"

    ''' <summary>
    ''' Friend entry point so other classes in the assembly can reach the private routine;
    ''' rwIniDataStr is ByRef, so the callee may replace the caller's array.
    ''' </summary>
    Friend Function aaAppIniFileOp(
            Load_0_QueryUnload_1_Resize_2_DoIniSave_3 As Long,
            ByRef rwIniDataStr() As String
        ) As Boolean
        Return zzAppIniFileOp(Load_0_QueryUnload_1_Resize_2_DoIniSave_3, rwIniDataStr)
    End Function

#End Region
#Region "       ゲーム用カード型設定Dlg"

    Friend Sub frmDlgUseCardSelect_User_s_DisPose(
            ByVal rMe_gmDlgID As Integer
        )

        ' Only a dialog whose ID equals 5581 triggers the call with 2; any other ID is ignored.
        If rMe_gmDlgID = 5581 Then
            Call aaゲーム用カード型設定Dlg_Load_1_Disposed_2(2, Nothing)
        End If
    End Sub

#End Region
#End Region
#Region "    フォームのもの"

    Private Function zzAppIniFileOp(
            ByVal Load_0_QueryUnload_1_Resize_2_DoIniSave_3 As Long,
            ByRef rwIniDataStr() As String
        ) As Boolean
        ' With no settings object the function exits and returns the Boolean default, False.
        If gggAppIniFile Is Nothing Then Exit Function

        Try
            ' Mode values other than 0, 1 and 2 leave this False, so the function returns False
            ' for them.
            Dim areturn As Object = False
            With gggAppIniFile
                Select Case Load_0_QueryUnload_1_Resize_2_DoIniSave_3
                    Case 0, 1
                        ' The key is the form name plus a suffix, e.g. a form named frmMain uses
                        ' "frmMain0012".
                        areturn = .OpenSaveMain(
                                Load_0_QueryUnload_1_Resize_2_DoIniSave_3,
                                Me.Name & "0012", Me, 0 Or 32,
                                Nothing, 0, Nothing, 0,
                                Nothing, 0, Nothing, 0,
                                Nothing, 0, Nothing, 0,
                                Nothing, 0, Nothing, 0,
                                Nothing, 0, Nothing, 0
                                )

                        ' Passing the same mode lets one call either fill or store rwIniDataStr
                        ' under key Me.Name & "5522"; the converted result overwrites the shared
                        ' gggint.
                        gggint = CInt(.OpenSaveStrAry(
                                Load_0_QueryUnload_1_Resize_2_DoIniSave_3,
                                Me.Name & "5522", Me, rwIniDataStr
                                ))

                    Case 2

                        areturn = .FormSizeDataSetOnReSize(Me)

                End Select


                ' Mode 1 writes the file only after both OpenSave calls above, and gggint then
                ' holds the save result instead of the array call's.
                If Load_0_QueryUnload_1_Resize_2_DoIniSave_3 = 1 Then gggint = CInt(
                        .IniFileSaveDo()
                        )
            End With

            ' In mode 1 the result comes from OpenSaveMain, not from the save.
            Return CBool(areturn)

        Catch ex As Exception
            ' Any exception is shown to the user with its error text, and the function reports
            ' False.
            MsgBox(ErrorToString(), , Nothing)

            Return False
        End Try
    End Function

#End Region
#End Region

End Class
