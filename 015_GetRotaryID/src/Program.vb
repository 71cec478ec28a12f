''' <summary>
''' Starts the application with visual styles on an STA thread, running Form1.
''' </summary>
Friend NotInheritable Class Program

    Private Sub New()
    End Sub

    <STAThread()> _
    Public Shared Sub Main()
        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)
        Application.Run(New Form1())
    End Sub

End Class
