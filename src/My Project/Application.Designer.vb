Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.QUALEZA.frmMain
        End Sub
    End Class
End Namespace
