Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.LUME_20R_software.Form1
        End Sub
    End Class
End Namespace
