' Reads the board's DIP switch through XPac.pac_GetDIPSwitch when the form loads and on each
' button click, shows the value in hex, and repaints panel1 as eight switches. The value is kept
' in dipValue, which the Paint handler tests bit by bit, so it must be read before the Refresh
' that triggers painting.
Imports XPacNET

Partial Public Class Form1
    Inherits Form
    Private Const ORIGIN_X As Integer = 10
    Private Const ORIGIN_Y As Integer = 10
    Private Const GAP_SLOT As Integer = 30
    Private Const UNIT_SLOT As Integer = GAP_SLOT
    Private Const GAP_LABEL_SLOT As Integer = GAP_SLOT \ 6
    Private dipValue As Integer

    Private numbers As Label() = New Label(7) {}
    Private [ON] As New Label()
    Public Sub New()
        InitializeComponent()
        [ON].Size = New Size(30, 15)
        [ON].Location = New Point(40, 20)
        [ON].Font = New Font(FontFamily.GenericMonospace, 12.0F, FontStyle.Bold)
        [ON].Text = "ON"
        [ON].ForeColor = Color.White
        [ON].BackColor = Color.Red
        panel1.Controls.Add([ON])
        For i As Integer = 0 To 7
            numbers(i) = New Label()
            numbers(i).Size = New Size(30, 15)
            ' Labels sit 60 pixels apart starting at x=40, matching the switch rectangles drawn in
            ' panel1_Paint, so label 1 sits over bit 0.
            numbers(i).Location = New Point(40 + (60 * i), 105)
            numbers(i).Font = New Font(FontFamily.GenericMonospace, 12.0F, FontStyle.Bold)
            numbers(i).Text = (i + 1).ToString()
            numbers(i).ForeColor = Color.White
            numbers(i).BackColor = Color.Red

            panel1.Controls.Add(numbers(i))
        Next
    End Sub

    Private Sub panel1_Paint(sender As Object, e As PaintEventArgs) Handles panel1.Paint
        Dim red As Brush = New SolidBrush(Color.Red)
        Dim white As Brush = New SolidBrush(Color.White)
        Dim black As New Pen(Color.Black, 5.0F)

        e.Graphics.FillRectangle(red, ORIGIN_X, ORIGIN_Y, 510, 120)
        For n As Integer = 0 To 7
            e.Graphics.FillRectangle(white, 40 + (60 * n), 40, 30, 60)
        Next

        For i As Integer = 0 To 7
            ' A set bit i outlines the upper half, nearer the ON label, and a clear bit the lower
            ' half; for example, dipValue &H05 marks switches 1 and 3 up.
            If ((dipValue >> i And &H1) = 1) Then
                e.Graphics.DrawRectangle(black, 40 + (60 * i), 40, 30, 30)

            Else
                e.Graphics.DrawRectangle(black, 40 + (60 * i), 70, 30, 30)
            End If
        Next
        red.Dispose()
        white.Dispose()
        black.Dispose()
    End Sub
    Private Sub button1_Click(sender As Object, e As EventArgs) Handles button1.Click
        dipValue = XPac.pac_GetDIPSwitch()
        ' Formats as uppercase hexadecimal without padding, so 10 shows as A.
        textBox1.Text = dipValue.ToString("X")

        panel1.Refresh()
    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        button1_Click(sender, e)
    End Sub
End Class
