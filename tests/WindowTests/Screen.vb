Imports System.IO
Imports System.Threading

''' <summary>
''' Drives a window program's form as its user does, against a device file that the test wrote.
''' </summary>
Public Module Screen

    Public Function UseDevice(ByVal text As String) As String
        Dim device As String = Path.GetTempFileName()
        File.WriteAllText(device, text & "slots=7" & vbLf & "com_ports=4" & vbLf)
        Environment.SetEnvironmentVariable("XPAC_DEVICE", device)
        Return device
    End Function

    Public Function Find(Of T As Control)(ByVal form As Form, ByVal name As String) As T
        Return CType(form.Controls.Find(name, True)(0), T)
    End Function

    Public Sub Click(ByVal form As Form, ByVal name As String)
        Find(Of Button)(form, name).PerformClick()
    End Sub

    ''' <summary>
    ''' Lets the form's timers and paints run for the given time.
    ''' </summary>
    Public Sub Pump(ByVal milliseconds As Integer)
        Dim until As DateTime = DateTime.Now.AddMilliseconds(milliseconds)
        While DateTime.Now < until
            Application.DoEvents()
            Thread.Sleep(20)
        End While
    End Sub

    Public Function Picture(ByVal control As Control) As Bitmap
        Dim bitmap As New Bitmap(control.Width, control.Height)
        control.DrawToBitmap(bitmap, New Rectangle(0, 0, control.Width, control.Height))
        Return bitmap
    End Function

    ''' <summary>
    ''' Answers the next message box with OK, from a timer that runs inside the box's modal loop.
    ''' </summary>
    Public Function AnswerOk() As System.Windows.Forms.Timer
        Dim timer As New System.Windows.Forms.Timer With {.Interval = 200}
        AddHandler timer.Tick, Sub()
                                   For Each box As Form In Application.OpenForms
                                       For Each ok As Button In box.Controls.OfType(Of Button)().Where(Function(b) b.Text = "OK")
                                           timer.Dispose()
                                           ok.PerformClick()
                                           Return
                                       Next
                                   Next
                               End Sub
        timer.Start()
        Return timer
    End Function

End Module
