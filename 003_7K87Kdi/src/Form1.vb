' Windows form that lists serial ports, opens one through the XPac library at a typed baud rate,
' and reads a digital input from a remote I/O module over it. The handle returned on open is kept
' in hPort and shared by the read and close handlers. The Open and Close buttons are toggled so
' that only one is enabled at a time, starting with Close disabled.
Imports System
Imports System.IO.Ports
Imports XPacNET.XPac

Public Class Form1
    ''' <summary>
    ''' Port handle from uart_Open, overwritten on each successful or failed open.
    ''' </summary>
    Private hPort As IntPtr

    Public Sub New()

        ' *** Sort ports using Array.Sort     ***
        ' *** Exclude COM1 from Combo Box    ***
        Me.InitializeComponent()
        Dim stringArray = SerialPort.GetPortNames()
        Array.Sort(stringArray)
        For Each port As String In stringArray
            If (port <> "COM1") Then
                Me.cmbPort.Items.Add(port)
            End If
        Next

        Me.cmbPort.SelectedIndex = 0
        Me.btnClose.Enabled = False
    End Sub

    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click
        Dim value As UInteger = 0
        Dim addr As Integer = CType(txtAddress.Text, Integer)
        Dim channel As Integer = CType(txtChannel.Text, Integer)

        ' PAC_REMOTE_IO converts the typed module address for pac_ReadDI, which fills value; a
        ' False result leaves the previous reading on screen.
        Dim result As Boolean = pac_ReadDI(hPort, PAC_REMOTE_IO(addr), channel, value)
        If Not result Then
            MessageBox.Show("read Data error")
            Return
        End If
        ' X2 pads to at least two uppercase hex digits, so 5 shows as 05 and 300 as 12C.
        txtRead.Text = value.ToString("X2")
    End Sub

    Private Sub btnOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpen.Click
        ' The text is built as port, comma, baud; the designer entries "1" to "5" get the COM
        ' prefix that the detected ports already carry: "1" and "9600" give "COM1,9600".
        hPort = uart_Open(If(cmbPort.Text.StartsWith("COM"), "", "COM") + cmbPort.Text + "," + txtBuadRate.Text)
        ' A handle of -1 marks a failed open, and the library's last error code is then shown.
        If hPort = New IntPtr(-1) Then
            MessageBox.Show("open com error,error code " & CStr(pac_GetLastError()))
            Return
        End If
        Me.btnOpen.Enabled = False
        Me.btnClose.Enabled = True
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        uart_Close(hPort)
        Me.btnOpen.Enabled = True
        Me.btnClose.Enabled = False
    End Sub
End Class
