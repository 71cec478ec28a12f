Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global._7K87K_di.Form1
        End Sub
    End Class
End Namespace
