Imports System.Runtime.InteropServices      'To import from pocket_pc 

Partial Public Class Form1
    Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Every value is read only once, at load, so the battery levels shown never refresh while the
    ''' form stays open.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.tbSerialNum.Text = XPacNET.XPac.pac_GetSerialNumber() ' Gives the serial number 

        Me.tbSDKVer.Text = XPacNET.XPac.pac_GetXPacSDKVersion() 'Gives the SDK version

        Me.tbBackplaneID.Text = XPacNET.XPac.pac_GetBackplaneID() 'Gives the Backplane id

        ' Indexes 1 and 2 match the two battery labels.
        Me.tbBattery1Lev.Text = XPacNET.XPac.pac_GetBatteryLevel(1).ToString 'gives the battery1 level

        Me.tbBattery2Lev.Text = XPacNET.XPac.pac_GetBatteryLevel(2).ToString 'gives the battery2 level

    End Sub 'Form1_Load
End Class 'Form1
