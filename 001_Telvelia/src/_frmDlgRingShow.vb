''' <summary>
''' Settings of the ring show (五clsRingShow): on/off, the six lists and the colour box. The lists
''' and the colour box are filled by the ring show itself when the dialog loads.
''' </summary>
Public Class 四frmDlgRingShow
    Public Event Onリングショーを一回実行してください_X_Y_の位置に(ByVal XinPct As Integer, ByVal YinPct As Integer)

    Private mRingShow As 五clsRingShow = Nothing
    Private mLoading As Boolean = True

    ''' <summary>Called before every showing; the colour box is offered only when useColorBox.</summary>
    Friend Sub SetObj_ObjRingShow(ByVal owner As Form, ByVal ringShow As 五clsRingShow, ByVal useColorBox As Boolean)
        If Me.Owner Is Nothing AndAlso owner IsNot Nothing Then
            Me.Owner = owner
            Me.Icon = owner.Icon
        End If
        mRingShow = ringShow
        pnl色見本.Visible = useColorBox
    End Sub

    Private Sub 四frmDlgRingShow_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        mLoading = True
        gggbol = mRingShow.On四frmDlgRingShowLoad(pnl色見本, lblColorboxSize,
                    lst中心サイズ, lbl中心サイズ, lstリングの間隔, lblリングの間隔, lstリングの数, lblリングの数,
                    lstリングの太さ, lblリングの太さ, lstリングの速さ, lblリングの速さ, lstリングの色, lblリングの色, lblリングの色smp)
        gggbol = mRingShow.SetAllPropsCUR(lst中心サイズ, lstリングの間隔, lstリングの数, lstリングの太さ, lstリングの速さ, lstリングの色, lblリングの色smp)
        chkリングショーをする.Checked = mRingShow.pリングショーをする
        mLoading = False
    End Sub

    ''' <summary>Closing by the user only hides the dialog; the main form shows it again.</summary>
    Private Sub 四frmDlgRingShow_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason <> CloseReason.UserClosing Then Return
        e.Cancel = True
        Me.Visible = False
    End Sub

    Private Sub chkリングショーをする_CheckedChanged(sender As Object, e As EventArgs) Handles chkリングショーをする.CheckedChanged
        If mLoading Then Return
        mRingShow.pリングショーをする = chkリングショーをする.Checked
    End Sub

    Private Sub lst中心サイズ_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lst中心サイズ.SelectedIndexChanged
        gggbol = mRingShow.lst中心サイズ_SelectedIndexChanged(lst中心サイズ)
    End Sub
    Private Sub lstリングの間隔_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstリングの間隔.SelectedIndexChanged
        gggbol = mRingShow.lstリングの間隔_SelectedIndexChanged(lstリングの間隔)
    End Sub
    Private Sub lstリングの数_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstリングの数.SelectedIndexChanged
        gggbol = mRingShow.lstリングの数_SelectedIndexChanged(lstリングの数)
    End Sub
    Private Sub lstリングの太さ_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstリングの太さ.SelectedIndexChanged
        gggbol = mRingShow.lstリングの太さ_SelectedIndexChanged(lstリングの太さ)
    End Sub
    Private Sub lstリングの速さ_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstリングの速さ.SelectedIndexChanged
        gggbol = mRingShow.lstリングの速さ_SelectedIndexChanged(lstリングの速さ)
    End Sub
    Private Sub lstリングの色_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstリングの色.SelectedIndexChanged
        gggbol = mRingShow.lstリングの色_SelectedIndexChanged(lstリングの色)
    End Sub

    ''' <summary>-1, -1 asks for the centre of the game picture.</summary>
    Private Sub btnテスト_Click(sender As Object, e As EventArgs) Handles btnテスト.Click
        RaiseEvent Onリングショーを一回実行してください_X_Y_の位置に(-1, -1)
    End Sub
    Private Sub btn規定値_Click(sender As Object, e As EventArgs) Handles btn規定値.Click
        gggbol = mRingShow.SetAllPropsDEF(lst中心サイズ, lstリングの間隔, lstリングの数, lstリングの太さ, lstリングの速さ, lstリングの色, lblリングの色smp)
    End Sub
    Private Sub btn閉じる_Click(sender As Object, e As EventArgs) Handles btn閉じる.Click
        Me.Visible = False
    End Sub
End Class
