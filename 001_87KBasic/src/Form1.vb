' Sends typed text as a command over a serial port and shows the reply. The Open, Send and Close
' buttons share one port handle, so Send needs Open first and Close releases it.
Imports XPacNET.XPac

Public Class Form1
    Dim hPort As IntPtr
    Private Sub btnOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpen.Click
        hPort = uart_Open("")
        ' A handle of -1 means the open failed, and the buttons stay unchanged so the user can
        ' retry.
        If (hPort = New IntPtr(-1)) Then
            Dim errorID As UInt32
            errorID = pac_GetLastError

            MessageBox.Show("open port error, error code " + Convert.ToString(errorID))
            Exit Sub
        End If

        btnClose.Enabled = True
        btnOpen.Enabled = False

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        uart_Close(hPort)
        btnClose.Enabled = False
        btnOpen.Enabled = True
    End Sub

    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click
        Dim ret As Boolean
        ' Upper bound 20 gives a 21-byte reply buffer.
        Dim byResult(20) As Byte

        ' Non-numeric or out-of-range slot text throws here; negative values fail in CByte.
        pac_ChangeSlot(CByte(Convert.ToSByte(cmbSlot.Text)))


        ret = uart_SendCmd(hPort, AnsiString(txtSend.Text), byResult)

        If (ret = False) Then
            MessageBox.Show("send error")
            Exit Sub
        End If


        txtRespone.Text = WideString(byResult)


    End Sub
End Class
