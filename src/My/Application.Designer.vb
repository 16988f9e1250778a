Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.MelviVik.Form1
        End Sub
    End Class
End Namespace
