''' <summary>
''' Entry point that enables visual styles and runs Form1 on an STA thread.
''' </summary>
Friend NotInheritable Class Program
    Private Sub New()
    End Sub

    <STAThread()> _
    Shared Sub Main()
        Application.EnableVisualStyles()
        Application.SetCompatibleTextRenderingDefault(False)

        Application.Run(New Form1())
    End Sub
End Class
