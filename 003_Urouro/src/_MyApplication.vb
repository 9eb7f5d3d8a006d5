Namespace My
    ''' <summary>The program starts through the Windows Forms application framework with frmMain's default instance as its main form.</summary>
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Urouro.My.Forms.frmMain
        End Sub
    End Class
End Namespace
