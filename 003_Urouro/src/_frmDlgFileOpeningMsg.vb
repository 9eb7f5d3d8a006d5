''' <summary>
''' Shows a modeless progress dialog over an owner form and sets a bar label's width to a fraction
''' of the width it had when shown. aaDlgShow must come before aa現在の処理割合; for example, 0.25 of a
''' 200-pixel width gives 50.
''' </summary>
Friend Class 四frmDlgFileOpeningMsg

    Private lblBAR_MaxWith As Integer

    Friend Function aaDlgShow(ByVal rOwner As System.Windows.Forms.Form) As Boolean
        Me.Show(rOwner)
        Me.Label1.Visible = True
        Me.lblBAR.Visible = True
        lblBAR_MaxWith = lblBAR.Width
        gggint = CInt(ⅩFormMove(1260, Me, False, 0, 0, 0, 0, 0, False, rOwner))
    End Function

    Friend Function aa現在の処理割合(ByRef r処理割合_0_to_1 As Single) As Boolean
        lblBAR.Width = lblBAR_MaxWith * r処理割合_0_to_1
        lblBAR.Refresh()
        Me.Refresh()
    End Function

End Class
