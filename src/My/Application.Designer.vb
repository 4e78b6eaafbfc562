Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.MzStartUpManager.Main
        End Sub
    End Class
End Namespace
