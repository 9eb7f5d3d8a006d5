''' <summary>
''' Simulates dragging a card on the main form: it asks the form to choose a card and its
''' destination, then sends twenty event calls along a straight path to the form's mouse handler.
''' The auto-play flag stays set for the whole drag.
''' </summary>
Public Class 五clsAutoGameDo

    Friend Function MouseEventsStartOn(pct As PictureBox) As Boolean

        If pct Is Nothing Then Return False

        frmMain.mAutoGameDoing = True

        Dim sIDX1 As Integer, sIDX2 As Integer, s2x As Integer, s2y As Integer, s3x As Integer, s3y As Integer

        If frmMain.カードを任意に選択し_そのカードの行き先の_リージョン内の_x1y1_x2y2_を提供します(sIDX1, s2x, s2y, sIDX2, s3x, s3y) = False Then GoTo GotoError

        Try

            ' The step is a nineteenth of the distance, so moves 0 to 19 span it: 0 to 190 gives
            ' steps of 10. Because CInt rounds, the last move can fall short, but the final call
            ' uses s3x and s3y exactly.
            Dim cntx As Integer = CInt((s3x - s2x) / 19)
            Dim cnty As Integer = CInt((s3y - s2y) / 19)
            Dim Lx As Integer, Ly As Integer
            For i As Integer = 1 To 20
                ' Each step redraws and pauses so the drag is visible.
                frmMain.Refresh()
                Sleep(5)
                Dim m = i - 1
                Lx = s2x + (cntx * m)
                Ly = s2y + (cnty * m)
                If i = 1 Then gggbol = frmMain.pctメイン_マウスイベント_COM(True, 1, &H100000, s2x, s2y, 0)
                gggbol = frmMain.pctメイン_マウスイベント_COM(True, 2, &H100000, Lx, Ly, 0)
                If i = 20 Then gggbol = frmMain.pctメイン_マウスイベント_COM(True, 3, &H100000, s3x, s3y, 0)
            Next

            frmMain.mAutoGameDoing = False
            Return True
        Catch ex As Exception
            MsgBox(ex.ToString)
        End Try
' Reached when no card can be chosen or after an exception, so the flag is cleared on every exit.
GotoError:

        frmMain.mAutoGameDoing = False
        Return False

    End Function

End Class
