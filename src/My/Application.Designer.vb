Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Hiberna.Hiberna
        End Sub
    End Class
End Namespace
