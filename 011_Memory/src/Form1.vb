' A form for writing and reading text in the controller's backplane SRAM or EEPROM through the
' XPac library. MEM_TYPE holds the selected memory: it starts as SRAM on load and is switched by
' the radio button. Load shows the size of each memory. The write button turns the text into ANSI
' bytes and writes it at a clamped start index. The read button reads the requested byte count
' from that index and shows the result as text.
Partial Public Class Form1

    Const PAC_MEM_SRAM As Integer = 0          '/* Backplane SRAM */
    Const PAC_MEM_EEPROM As Integer = 1        '/* EEPROM */

    Dim MEM_TYPE As Integer

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim SramSize As UInt32 = 0
        Dim EEpromSize As UInt32 = 0

        radioButton1.Checked = True
        MEM_TYPE = PAC_MEM_SRAM
        SramSize = XPacNET.XPac.pac_GetMemorySize(PAC_MEM_SRAM)
        EEpromSize = XPacNET.XPac.pac_GetMemorySize(PAC_MEM_EEPROM)
        label1.Text = "of size, " + SramSize.ToString() + " bytes"
        label2.Text = "of size, " + EEpromSize.ToString() + " bytes"

    End Sub


    Private Sub button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button1.Click

        Dim data As Byte() = New Byte(63) {}
        Dim wStr As String = tbWrite.Text
        data = XPacNET.XPac.AnsiString(wStr)
        Dim LensOfStr As UInt32 = Convert.ToUInt32(wStr.Length)

        Dim memSize As UInt32 = 0
        memSize = XPacNET.XPac.pac_GetMemorySize(MEM_TYPE)

        ' Button2 is the default button, so pressing Enter cancels the write.
        Dim messageBoxResult As DialogResult = MessageBox.Show("The data stored in memory may be erased!", "Warning!", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
        If (messageBoxResult = Windows.Forms.DialogResult.OK) Then

            Dim index As UInt32 = 0

            Try
                index = UInt32.Parse(tbIndex.Text)

                '/* To validate the start index of the memory */
                If index < 0 Then index = 0
                ' This clamps an index past the end to the last byte. For example, with memSize
                ' 1024, an index of 5000 becomes 1023. If memSize is 0, the subtraction overflows
                ' and the Catch resets the index to 0.
                If index > memSize - 1 Then index = memSize - 1

            Catch
                index = 0
                tbIndex.Text = "0"
            End Try

            ' The EEPROM is enabled only for this write and disabled again right after it.
            If MEM_TYPE = PAC_MEM_EEPROM Then
                XPacNET.XPac.pac_EnableEEPROM(True)
            End If

            ' The write length is the character count of the text.
            XPacNET.XPac.pac_WriteMemory(index, data, LensOfStr, MEM_TYPE)

            If MEM_TYPE = PAC_MEM_EEPROM Then
                XPacNET.XPac.pac_EnableEEPROM(False)
            End If

        End If

    End Sub

    Private Sub radioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radioButton1.CheckedChanged

        ' Any state other than radioButton1 checked selects EEPROM.
        If radioButton1.Checked Then
            MEM_TYPE = PAC_MEM_SRAM
        Else
            MEM_TYPE = PAC_MEM_EEPROM
        End If

    End Sub


    Private Sub button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button2.Click
        Dim bytes As UInt32 = 0
        Dim data As Byte() = New Byte(63) {}
        Dim index As UInt32 = 0
        Dim memSize As UInt32 = 0

        memSize = XPacNET.XPac.pac_GetMemorySize(MEM_TYPE)

        Try
            index = UInt32.Parse(tbIndex.Text)

            '/* To validate the start index of the memory */
            If index < 0 Then index = 0
            If index > memSize - 1 Then index = memSize - 1

        Catch
            index = 0
            tbIndex.Text = "0"
        End Try

        Try
            bytes = UInt32.Parse(tbByteNum.Text)
        Catch
            bytes = 1
            tbByteNum.Text = "1"
        End Try

        XPacNET.XPac.pac_ReadMemory(index, data, bytes, MEM_TYPE)
        tbRead.Text = XPacNET.XPac.WideString(data)

    End Sub

End Class
