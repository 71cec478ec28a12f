''' -----------------------------------------------------------------------------
''' Project	 : DeviceInformation
''' Class	 : Program
''' 
''' -----------------------------------------------------------------------------
''' <summary>
''' Entry point of the application.
''' calls form 1 
''' </summary>
''' -----------------------------------------------------------------------------
NotInheritable Class Program
   Private Sub New()
   End Sub

   ''' <summary>
   ''' Windows Forms requires a single-threaded apartment.
   ''' </summary>
   <STAThread()> _
   Shared Sub Main()
      ' Both calls must come before any window is created; the second throws afterwards.
      Application.EnableVisualStyles()
      Application.SetCompatibleTextRenderingDefault(False)
      Application.Run(New Form1())
   End Sub
End Class 'Program
