Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global._87K_ai.Form1
        End Sub
    End Class
End Namespace
