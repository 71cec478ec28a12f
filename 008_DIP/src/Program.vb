Friend NotInheritable Class Program
    Private Sub New()
    End Sub
    ''' <summary>
    ''' The main entry point for the application.
    ''' </summary>
    <STAThread> _
    Public Shared Sub Main()
        Application.EnableVisualStyles()
        ' Must run before the first window is created, so it precedes Application.Run.
        Application.SetCompatibleTextRenderingDefault(False)
        Application.Run(New Form1())
    End Sub
End Class
