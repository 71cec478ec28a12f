' Draws a rotary switch dial on a panel and keeps its arrow on the position reported by
' XPac.pac_GetRotaryID. The constructor places ten digit labels around the dial. Each timer tick
' polls the position and repaints only on a change. Painting fills the background and circle, then
' draws an arrow polygon that CalculateArrowPoints builds by rotating a unit arrow with rotate,
' scaling and centring it.
Imports XPacNET

Public Class Form1

#Region "Fields"

    Private Const ROTARY_SWITH_UNIT As Integer = 400
    Private Const ARROW_UNIT As Integer = 120
    Private Const CIRCLE_UNIT As Integer = 150
    Private Const NUMBER_UNIT As Integer = 175

    Private Const ORIGIN_X As Integer = 200
    Private Const ORIGIN_Y As Integer = 200

    ''' <summary>
    ''' The arrow outline is in unit coordinates, paired by index (seven points, matching
    ''' ARROW_POINT_NUM), with its tip at (1,0) so position 0 points right.
    ''' </summary>
    Private arrowPointsX() As Double = New Double() {1, 0, 0, -1, -1, 0, 0}
    Private arrowPointsY() As Double = New Double() {0, -1, -0.5, -0.5, 0.5, 0.5, 1}

    Private Const ARROW_POINT_NUM As Integer = 7

    Private lbNumbers(9) As Label

    ''' <summary>
    ''' The timer writes this and the paint handler reads it; starting at 0, the arrow shows 0 until
    ''' the first tick.
    ''' </summary>
    Private CurrentRotaryID As Int32 = 0
    Private previousRotaryID As Int32 = 0

#End Region 'Fields

#Region "Constructor"

    Public Sub New()

        InitializeComponent()

        For i As Integer = 0 To 9
            ' Each digit is a tenth of a turn, and screen Y grows downward, so digits run
            ' clockwise from 0 at the right; i=1 is 36°, giving a label at (342, 303).
            Dim radian As Double = (Math.PI * 2 / 10) * i
            lbNumbers(i) = New Label()
            Dim arrayX As Integer = System.Convert.ToInt32(Math.Cos(radian) * NUMBER_UNIT + ORIGIN_X)
            Dim arrayY As Integer = System.Convert.ToInt32(Math.Sin(radian) * NUMBER_UNIT + ORIGIN_Y)
            lbNumbers(i).Location = New Point(arrayX, arrayY)
            lbNumbers(i).Text = i.ToString()
            lbNumbers(i).Font = New Font(FontFamily.GenericSerif, 16, FontStyle.Bold)
            lbNumbers(i).ForeColor = Color.White
            lbNumbers(i).BackColor = Color.Black
            lbNumbers(i).Size = New Size(20, 20)
            panel1.Controls.Add(lbNumbers(i))
        Next

    End Sub

#End Region 'Constructor

#Region "Methods"

    ''' <summary>
    ''' Applies the 2D rotation by graduation tenths of a turn to each point and returns the results
    ''' interleaved as x0,y0,x1,y1; the segment only wraps the length*2 buffer.
    ''' </summary>
    Private Function rotate(ByVal x() As Double, ByVal y() As Double, ByVal length As Integer, ByVal graduation As Integer) As Double()

        Dim radian As Double = (Math.PI * 2 / 10) * graduation
        Dim ar As New ArraySegment(Of Double)(New Double(length * 2 - 1) {}, 0, length * 2)
        For i As Integer = 0 To length - 1
            ar.Array((2 * i)) = ((x(i) * Math.Cos(radian) _
                  - y(i) * Math.Sin(radian)))
            ar.Array((2 * i + 1)) = ((y(i) * Math.Cos(radian) _
                  + x(i) * Math.Sin(radian)))
        Next

        Return ar.Array
    End Function

    ''' <summary>
    ''' Turns the arrow to the switch position, scales it by ARROW_UNIT and moves it to the origin,
    ''' so that its tip points at the number the switch is on.
    ''' </summary>
    Private Function CalculateArrowPoints(ByVal id As Integer) As Point()
        Dim rotated() As Double = rotate(arrowPointsX, arrowPointsY, ARROW_POINT_NUM, id)
        Dim pnts(ARROW_POINT_NUM - 1) As Point
        For i As Integer = 0 To ARROW_POINT_NUM - 1
            ' For example, the tip (1,0) at position 0 lands at (320, 200), inside the circle of
            ' radius 150.
            pnts(i) = New Point(System.Convert.ToInt32(rotated(2 * i) * ARROW_UNIT + ORIGIN_X), _
                                System.Convert.ToInt32(rotated(2 * i + 1) * ARROW_UNIT + ORIGIN_Y))
        Next
        Return pnts
    End Function

    Private Sub panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panel1.Paint
        Dim brush_black As Brush = New SolidBrush(Color.Black)
        Dim brush_white As Brush = New SolidBrush(Color.White)
        Dim brush_gray As Brush = New SolidBrush(Color.Gray)
        Dim pnts(6) As Point

        ' Order matters: the black square clears the panel, then the white circle is drawn, and
        ' the arrow goes last so it sits on top.
        e.Graphics.FillRectangle(brush_black, 0, 0, ROTARY_SWITH_UNIT, ROTARY_SWITH_UNIT)
        e.Graphics.FillEllipse(brush_white, ORIGIN_X - CIRCLE_UNIT, ORIGIN_Y - CIRCLE_UNIT, CIRCLE_UNIT * 2, CIRCLE_UNIT * 2)

        pnts = CalculateArrowPoints(Me.CurrentRotaryID)

        e.Graphics.FillPolygon(brush_gray, pnts)
        brush_black.Dispose()
        brush_white.Dispose()
        brush_gray.Dispose()


    End Sub

#End Region 'Methods

    Private Sub timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timer1.Tick
        ' Keeping the old value lets the panel repaint only when the position changes; Refresh
        ' triggers Paint at once, which reads CurrentRotaryID.
        Me.previousRotaryID = Me.CurrentRotaryID
        Me.CurrentRotaryID = XPac.pac_GetRotaryID()
        If (Not (Me.CurrentRotaryID = Me.previousRotaryID)) Then
            Me.panel1.Refresh()
        End If
    End Sub

End Class
