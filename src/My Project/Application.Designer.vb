Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.JalbeTec.frmACShowroom
        End Sub
    End Class
End Namespace
