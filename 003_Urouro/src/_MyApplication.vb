Namespace My
    ''' <summary>The program starts through the Windows Forms application framework with frmMain's default instance as its main form.</summary>
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = MyProject.Forms.frmMain
        End Sub
    End Class
End Namespace
