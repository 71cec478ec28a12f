' Drives a hardware watchdog through XPac, where one button enables it, one disables it and one
' refreshes it. A one-second timer displays a countdown that the form keeps itself, restarting it
' from WatchDogTime whenever the watchdog is enabled or refreshed.
Imports XPacNET

Public Class Form1

    Const WD_TYPE As Integer = 1
    Const WatchDogTime As UInteger = 10
    ''' <summary>
    ''' This is a local estimate only and is never read back from the watchdog.
    ''' </summary>
    Dim SecondsLeft As UInteger = WatchDogTime

    Public Sub New()
        InitializeComponent()
        timer1.Interval = 1000
    End Sub

    Private Sub button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles button1.Click
        XPac.pac_EnableWatchDog(WD_TYPE, WatchDogTime)
        SecondsLeft = WatchDogTime
        timer1.Enabled = True
    End Sub
    Private Sub button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles button2.Click
        XPac.pac_DisableWatchDog(WD_TYPE)
        timer1.Enabled = False
        label1.Text = "X"
    End Sub
    Private Sub button3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles button3.Click
        XPac.pac_RefreshWatchDog(WD_TYPE)
        SecondsLeft = WatchDogTime
    End Sub

    Private Sub timer1_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles timer1.Tick
        label1.Text = SecondsLeft.ToString
        ' The count stops at zero so the unsigned value cannot wrap. The label is set before the
        ' decrement, so the first tick shows 10.
        If SecondsLeft > 0 Then SecondsLeft = CType(SecondsLeft - 1, System.UInt32)
    End Sub

End Class
