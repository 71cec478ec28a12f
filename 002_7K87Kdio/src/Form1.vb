' Opens a serial port through the XPac library, then reads digital inputs from and writes digital
' outputs to a remote I/O module at a user-given address. The handle returned on open is kept in a
' field and reused by read, write and close, so Open must succeed before the other buttons act on
' a real port.
Imports System.IO.Ports
Imports XPacNET.XPac
Public Class Form1
    ''' <summary>
    ''' Port handle from uart_Open; -1 marks a failed open.
    ''' </summary>
    Dim hPort As IntPtr


    Public Sub New()
        MyBase.New()
        
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Initialize serial ports and add serial port options
        Dim s As String
        Dim portName As String() = SerialPort.GetPortNames()
        Array.Sort(portName)
        For Each s In portName
            ' COM1 is skipped, so another port must exist for index 0 to be selectable below.
            If (s = "COM1") = False Then
                cmbPort.Items.Add(s)
            End If
        Next
        cmbPort.SelectedIndex = 0
        'Initialize button state
        btnClose.Enabled = False

    End Sub

    Private Sub btnOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpen.Click
        'Open COM port
        Dim comName As String = cmbPort.Text
        ' A bare number is accepted, so "3" becomes "COM3".
        If Not comName.StartsWith("COM") Then
            comName = "COM" + comName
        End If
        ' The open string joins name and baud rate with a comma, such as "COM3,9600".
        hPort = uart_Open(comName + "," + txtBaudRate.Text)
        If (hPort = -1) Then
            MessageBox.Show("open com error,error code " + CStr(pac_GetLastError()))
        Else
            btnOpen.Enabled = False
            btnClose.Enabled = True
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        'Close COM port
        uart_Close(hPort)
        btnOpen.Enabled = True
        btnClose.Enabled = False

    End Sub


    Private Sub btnRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRead.Click
        Dim Data As UInt32 = 0
        Dim ChStatus As UInt32 = 0
        Dim doChannel As Integer
        Dim diChannel As Integer
        Dim address As Integer
        'Retrieve user input
        diChannel = CInt(txtDIChannel.Text)
        doChannel = CInt(txtDOChannel.Text)
        address = CInt(txtAddress.Text)
        'Read digital input
        If (pac_ReadDIO(hPort, PAC_REMOTE_IO(address), diChannel, doChannel, Data, ChStatus) = False) Then
            MessageBox.Show("Read data error")
        Else
            txtDIValue.Text = Data

        End If
    End Sub

    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        'Retrieve user input
        Dim doChannel As Integer
        Dim address As Integer
        address = CInt(txtAddress.Text)
        doChannel = CInt(txtDOChannel.Text)
        'Write digital output
        Dim doValue As UInt32 = Convert.ToUInt32(txtDOValue.Text, 16)
        If (pac_WriteDO(hPort, PAC_REMOTE_IO(address), doChannel, doValue) = False) Then
            MessageBox.Show("Write data error")
        End If

    End Sub

End Class
