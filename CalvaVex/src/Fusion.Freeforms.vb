' Adds one of a fixed set of outline shapes, scaled to the box given by xOf, yOf, wOf and hOf, to
' a GraphicsPath that the caller supplies; the only result is what ends up in PathOf. The first
' comma-separated field of the command string picks the shape. Fields 5 and 6 are parsed into the
' divisors m and n, which a few shapes use. Each shape's points are fractions of the width and
' height, offset from the box's top-left corner and rounded to whole Points. The points go to GDI+
' as straight lines, cardinal splines, Bézier segments, ellipses or a rectangle, between a
' StartFigure and a CloseFigure call. Any exception is caught and discarded, so the path keeps
' whatever was added before the failure.
Option Strict Off
Option Explicit On

Imports System
Imports System.Drawing
Imports Microsoft.VisualBasic
Imports System.Drawing.Drawing2D

Partial Public Class Fusion

    ''' <summary>
    ''' Appends one shape to PathOf, a path the caller owns and keeps drawing into. The shape fills
    ''' the box from (xOf, yOf) with size wOf by hOf, and CommandOf is a comma-separated string
    ''' whose field 0 holds the shape code. No value is returned and nothing else is changed.
    ''' Coordinates are rounded to integers, so very small boxes collapse points onto each other.
    ''' </summary>
    Public Sub SH1345(ByVal CommandOf As String, ByVal PathOf As Drawing2D.GraphicsPath, ByVal xOf As Single, ByVal yOf As Single, ByVal wOf As Single, ByVal hOf As Single)
        ' The Catch below is empty, so a bad command string, a null path or a GDI+ error ends the
        ' call with no signal to the caller. Any figures added before the failure stay in PathOf.
        Try

            Dim a As Integer
            Dim command As Integer
            ' Split always returns at least one element, so part(0) exists. Fields 5 and 6 need at
            ' least seven fields. With fewer, the exception comes before StartFigure and the path
            ' is left unchanged.
            Dim part As String() = Split(CommandOf, ",")
            ' With Option Strict Off, CInt turns text into a number, and text that is not numeric
            ' throws an InvalidCastException. That exception is caught below.
            command = CInt(part(0))
            ' m and n are read for every shape code, although only the 1430, 1440, 2100 to 2210
            ' and 2300 shapes divide by them.
            Dim m As Integer = CInt(part(5))
            Dim n As Integer = CInt(part(6))
            ' Raising m and n to at least 2 means no division by zero, and wOf / m never exceeds
            ' half the width. For example, with field 5 set to 0 and wOf = 100, m becomes 2,
            ' giving 50 rather than an infinite value.
            If m < 2 Then m = 2
            If n < 2 Then n = 2
            ' StartFigure keeps this shape from being joined by a connecting line to any open
            ' figure already in the caller's path.
            PathOf.StartFigure()
            a = 0
            ' CInt rounds a Single to the nearest whole number, and exact halves go to the even
            ' neighbour, so 10.5 becomes 10 and 11.5 becomes 12. Only Case Else reads this initial
            ' rect; the other shapes that use rect build their own first.
            Dim rect As New Rectangle(CInt(xOf), CInt(yOf), CInt(wOf), CInt(hOf))
            ' Any code that is not listed, including 0 from a field that is numeric but
            ' unexpected, falls through to Case Else.
            Select Case command
                Case 1000
                    ' The two ellipses are one third of the box in each direction, placed at the
                    ' top-left and bottom-left corners.
                    Dim w As Single = wOf / 3.0F
                    Dim h As Single = hOf / 3.0F
                    rect = New Rectangle(CInt(xOf), CInt(yOf), CInt(w), CInt(h))
                    PathOf.AddEllipse(rect)
                    ' The top edge of the second ellipse is yOf + hOf - h, so it touches the
                    ' bottom of the box. For example, hOf = 90 gives h = 30 and a top at yOf + 60.
                    rect = New Rectangle(CInt(xOf), CInt(yOf + hOf - h), CInt(w), CInt(h))
                    PathOf.AddEllipse(rect)
                    ' The polyline runs centre, lower-left point, top-right corner, back to the
                    ' centre, bottom-right corner, then upper-left point. With wOf = hOf = 90 and
                    ' the origin at 0, h / 1.2 = 25, and the points are (45,45), (30,65), (90,0),
                    ' (45,45), (90,90) and (30,25).
                    Dim p(5) As Point
                    p(0) = New Point(CInt(xOf + wOf / 2.0F), CInt(yOf + hOf / 2.0F))
                    p(1) = New Point(CInt(xOf + w), CInt(yOf + hOf - h / 1.2))
                    p(2) = New Point(CInt(xOf + wOf), CInt(yOf))
                    p(3) = New Point(CInt(xOf + wOf / 2.0F), CInt(yOf + hOf / 2.0F))
                    p(4) = New Point(CInt(xOf + wOf), CInt(yOf + hOf))
                    p(5) = New Point(CInt(xOf + w), CInt(yOf + h / 1.2))
                    ' The ellipses are closed figures of their own, so these lines form a separate
                    ' open figure. CloseFigure at the end joins (30,25) back to the centre.
                    PathOf.AddLines(p)
                ' The curve runs out along five points and back along the same five in reverse.
                ' p(4) and p(5) coincide at the right edge a quarter of the way down. With wOf =
                ' 100 and hOf = 80 the outward points are (0,40), (25,20), (50,40), (75,0) and
                ' (100,20).
                Case 1030
                    Dim w As Single = wOf / 2.0F
                    Dim w1 As Single = wOf / 4.0F
                    Dim w2 As Single = wOf / 6.0F
                    Dim h As Single = hOf / 2.0F
                    Dim h1 As Single = hOf / 4.0F
                    Dim h2 As Single = hOf / 6.0F
                    Dim p(9) As Point
                    p(0) = New Point(CInt(xOf), CInt(yOf + h))
                    p(1) = New Point(CInt(xOf + w1), CInt(yOf + h1))
                    p(2) = New Point(CInt(xOf + w), CInt(yOf + h))
                    p(3) = New Point(CInt(xOf + wOf - w1), CInt(yOf))
                    p(4) = New Point(CInt(xOf + wOf), CInt(yOf + h1))
                    p(5) = New Point(CInt(xOf + wOf), CInt(yOf + h1))
                    p(6) = New Point(CInt(xOf + wOf - w1), CInt(yOf))
                    p(7) = New Point(CInt(xOf + w), CInt(yOf + h))
                    p(8) = New Point(CInt(xOf + w1), CInt(yOf + h1))
                    p(9) = New Point(CInt(xOf), CInt(yOf + h))
                    ' AddCurve draws an open cardinal spline through every point. Because the list
                    ' ends on its start point, the closing segment added by CloseFigure has zero
                    ' length.
                    PathOf.AddCurve(p)
                ' Begins with the same out-and-back wave as 1030. A second wave that bends down to
                ' the bottom edge is appended after it.
                Case 1040
                    Dim w As Single = wOf / 2.0F
                    Dim w1 As Single = wOf / 4.0F
                    Dim w2 As Single = wOf / 6.0F
                    Dim h As Single = hOf / 2.0F
                    Dim h1 As Single = hOf / 4.0F
                    Dim h2 As Single = hOf / 6.0F
                    Dim p(9) As Point
                    p(0) = New Point(CInt(xOf), CInt(yOf + h))
                    p(1) = New Point(CInt(xOf + w1), CInt(yOf + h1))
                    p(2) = New Point(CInt(xOf + w), CInt(yOf + h))
                    p(3) = New Point(CInt(xOf + wOf - w1), CInt(yOf))
                    p(4) = New Point(CInt(xOf + wOf), CInt(yOf + h1))
                    p(5) = New Point(CInt(xOf + wOf), CInt(yOf + h1))
                    p(6) = New Point(CInt(xOf + wOf - w1), CInt(yOf))
                    p(7) = New Point(CInt(xOf + w), CInt(yOf + h))
                    p(8) = New Point(CInt(xOf + w1), CInt(yOf + h1))
                    p(9) = New Point(CInt(xOf), CInt(yOf + h))
                    PathOf.AddCurve(p)
                    Dim q(7) As Point
                    q(0) = New Point(CInt(xOf), CInt(yOf + h))
                    q(1) = New Point(CInt(xOf + w1), CInt(yOf + h1))
                    q(2) = New Point(CInt(xOf + w), CInt(yOf + h))
                    q(3) = New Point(CInt(xOf + wOf), CInt(yOf))
                    q(4) = New Point(CInt(xOf + wOf), CInt(yOf))
                    q(5) = New Point(CInt(xOf + w), CInt(yOf + h))
                    q(6) = New Point(CInt(xOf + w1), CInt(yOf + h1))
                    q(7) = New Point(CInt(xOf), CInt(yOf + h))
                    ' p1 repeats the left half of the wave, but points 3 to 6 use yOf + hOf, so
                    ' this strand reaches the bottom-right corner. With wOf = 100 and hOf = 80 it
                    ' passes (75,80) and (100,80).
                    Dim p1(9) As Point
                    p1(0) = New Point(CInt(xOf), CInt(yOf + h))
                    p1(1) = New Point(CInt(xOf + w1), CInt(yOf + h1))
                    p1(2) = New Point(CInt(xOf + w), CInt(yOf + h))
                    p1(3) = New Point(CInt(xOf + wOf - w1), CInt(yOf + hOf))
                    p1(4) = New Point(CInt(xOf + wOf), CInt(yOf + hOf))
                    p1(5) = New Point(CInt(xOf + wOf), CInt(yOf + hOf))
                    p1(6) = New Point(CInt(xOf + wOf - w1), CInt(yOf + hOf))
                    p1(7) = New Point(CInt(xOf + w), CInt(yOf + h))
                    p1(8) = New Point(CInt(xOf + w1), CInt(yOf + h1))
                    p1(9) = New Point(CInt(xOf), CInt(yOf + h))
                    ' p ends at (xOf, yOf + h) and p1 starts there too, so GDI+ adds no visible
                    ' connecting segment between the two curves in this figure.
                    PathOf.AddCurve(p1)
                ' Three strands leave the left-middle point: the wave to the top-right area, a
                ' strand straight to the top-right corner, and the wave down to the bottom-right
                ' corner.
                Case 1050
                    Dim w As Single = wOf / 2.0F
                    Dim w1 As Single = wOf / 4.0F
                    Dim w2 As Single = wOf / 6.0F
                    Dim h As Single = hOf / 2.0F
                    Dim h1 As Single = hOf / 4.0F
                    Dim h2 As Single = hOf / 6.0F
                    Dim p(9) As Point
                    p(0) = New Point(CInt(xOf), CInt(yOf + h))
                    p(1) = New Point(CInt(xOf + w1), CInt(yOf + h1))
                    p(2) = New Point(CInt(xOf + w), CInt(yOf + h))
                    p(3) = New Point(CInt(xOf + wOf - w1), CInt(yOf))
                    p(4) = New Point(CInt(xOf + wOf), CInt(yOf + h1))
                    p(5) = New Point(CInt(xOf + wOf), CInt(yOf + h1))
                    p(6) = New Point(CInt(xOf + wOf - w1), CInt(yOf))
                    p(7) = New Point(CInt(xOf + w), CInt(yOf + h))
                    p(8) = New Point(CInt(xOf + w1), CInt(yOf + h1))
                    p(9) = New Point(CInt(xOf), CInt(yOf + h))
                    PathOf.AddCurve(p)
                    Dim q(7) As Point
                    q(0) = New Point(CInt(xOf), CInt(yOf + h))
                    q(1) = New Point(CInt(xOf + w1), CInt(yOf + h1))
                    q(2) = New Point(CInt(xOf + w), CInt(yOf + h))
                    q(3) = New Point(CInt(xOf + wOf), CInt(yOf))
                    q(4) = New Point(CInt(xOf + wOf), CInt(yOf))
                    q(5) = New Point(CInt(xOf + w), CInt(yOf + h))
                    q(6) = New Point(CInt(xOf + w1), CInt(yOf + h1))
                    q(7) = New Point(CInt(xOf), CInt(yOf + h))
                    ' q bends through (xOf + wOf, yOf) twice before retracing. It starts and ends
                    ' on the left-middle point, as p and p1 do, so the three curves link without
                    ' extra segments.
                    PathOf.AddCurve(q)
                    Dim p1(9) As Point
                    p1(0) = New Point(CInt(xOf), CInt(yOf + h))
                    p1(1) = New Point(CInt(xOf + w1), CInt(yOf + h1))
                    p1(2) = New Point(CInt(xOf + w), CInt(yOf + h))
                    p1(3) = New Point(CInt(xOf + wOf - w1), CInt(yOf + hOf))
                    p1(4) = New Point(CInt(xOf + wOf), CInt(yOf + hOf))
                    p1(5) = New Point(CInt(xOf + wOf), CInt(yOf + hOf))
                    p1(6) = New Point(CInt(xOf + wOf - w1), CInt(yOf + hOf))
                    p1(7) = New Point(CInt(xOf + w), CInt(yOf + h))
                    p1(8) = New Point(CInt(xOf + w1), CInt(yOf + h1))
                    p1(9) = New Point(CInt(xOf), CInt(yOf + h))
                    PathOf.AddCurve(p1)
                ' This is a curve down into a bowl and back. h = hOf / 5, so the side points sit
                ' at 80% of the height. With wOf = hOf = 100 the outward points are (0,0),
                ' (25,80), (50,100), (75,80) and (100,0). xOf + wOf - w equals the horizontal
                ' centre, because w is half the width.
                Case 1060
                    Dim w As Single = wOf / 2.0F
                    Dim w1 As Single = wOf / 4.0F
                    Dim h As Single = hOf / 5.0F
                    Dim p(8) As Point
                    p(0) = New Point(CInt(xOf), CInt(yOf))
                    p(1) = New Point(CInt(xOf + w1), CInt(yOf + hOf - h))
                    p(2) = New Point(CInt(xOf + wOf - w), CInt(yOf + hOf))
                    p(3) = New Point(CInt(xOf + wOf - w1), CInt(yOf + hOf - h))
                    p(4) = New Point(CInt(xOf + wOf), CInt(yOf))
                    p(5) = New Point(CInt(xOf + wOf - w1), CInt(yOf + hOf - h))
                    p(6) = New Point(CInt(xOf + wOf - w), CInt(yOf + hOf))
                    p(7) = New Point(CInt(xOf + w1), CInt(yOf + hOf - h))
                    p(8) = New Point(CInt(xOf), CInt(yOf))
                    ' The point list is symmetric and ends where it began, so the spline retraces
                    ' itself and CloseFigure adds nothing visible.
                    PathOf.AddCurve(p)
                ' This is the same bowl as 1060, but h is half the height, so the side points rise
                ' to mid-height, (25,50) and (75,50) for a 100 by 100 box, and the bowl narrows
                ' toward its bottom.
                Case 1070
                    Dim w As Single = wOf / 2.0F
                    Dim w1 As Single = wOf / 4.0F
                    Dim h As Single = hOf / 2.0F
                    Dim p(8) As Point
                    p(0) = New Point(CInt(xOf), CInt(yOf))
                    p(1) = New Point(CInt(xOf + w1), CInt(yOf + hOf - h))
                    p(2) = New Point(CInt(xOf + wOf - w), CInt(yOf + hOf))
                    p(3) = New Point(CInt(xOf + wOf - w1), CInt(yOf + hOf - h))
                    p(4) = New Point(CInt(xOf + wOf), CInt(yOf))
                    p(5) = New Point(CInt(xOf + wOf - w1), CInt(yOf + hOf - h))
                    p(6) = New Point(CInt(xOf + wOf - w), CInt(yOf + hOf))
                    p(7) = New Point(CInt(xOf + w1), CInt(yOf + hOf - h))
                    p(8) = New Point(CInt(xOf), CInt(yOf))
                    PathOf.AddCurve(p)
                ' A straight zigzag, with its ends at mid-height, valleys on the bottom edge and a
                ' peak at the top centre. It is drawn out and back along the same segments. For a
                ' 100 by 80 box it runs (0,40), (25,80), (50,0), (75,80), (100,40).
                Case 1080
                    Dim w As Single = wOf / 2.0F
                    Dim w1 As Single = wOf / 4.0F
                    Dim h As Single = hOf / 2.0F
                    Dim p(8) As Point
                    p(0) = New Point(CInt(xOf), CInt(yOf + h))
                    p(1) = New Point(CInt(xOf + w1), CInt(yOf + hOf))
                    p(2) = New Point(CInt(xOf + w), CInt(yOf))
                    p(3) = New Point(CInt(xOf + wOf - w1), CInt(yOf + hOf))
                    p(4) = New Point(CInt(xOf + wOf), CInt(yOf + h))
                    p(5) = New Point(CInt(xOf + wOf - w1), CInt(yOf + hOf))
                    p(6) = New Point(CInt(xOf + w), CInt(yOf))
                    p(7) = New Point(CInt(xOf + w1), CInt(yOf + hOf))
                    p(8) = New Point(CInt(xOf), CInt(yOf + h))
                    ' AddLines joins consecutive points with straight segments, so the corners
                    ' stay sharp, unlike the spline shapes.
                    PathOf.AddLines(p)
                ' This is the same zigzag as 1080, except h is a quarter of the height, so the two
                ' end points sit at 25% of the height rather than at the middle.
                Case 1090
                    Dim w As Single = wOf / 2.0F
                    Dim w1 As Single = wOf / 4.0F
                    Dim h As Single = hOf / 4.0F
                    Dim p(8) As Point
                    p(0) = New Point(CInt(xOf), CInt(yOf + h))
                    p(1) = New Point(CInt(xOf + w1), CInt(yOf + hOf))
                    p(2) = New Point(CInt(xOf + w), CInt(yOf))
                    p(3) = New Point(CInt(xOf + wOf - w1), CInt(yOf + hOf))
                    p(4) = New Point(CInt(xOf + wOf), CInt(yOf + h))
                    p(5) = New Point(CInt(xOf + wOf - w1), CInt(yOf + hOf))
                    p(6) = New Point(CInt(xOf + w), CInt(yOf))
                    p(7) = New Point(CInt(xOf + w1), CInt(yOf + hOf))
                    p(8) = New Point(CInt(xOf), CInt(yOf + h))
                    PathOf.AddLines(p)
                ' A vertical stem at three quarters of the width, with an ellipse at its foot. For
                ' wOf = 80 and hOf = 120: w = 20, w1 = 40, h = 30 and h2 = 20. The stem runs at x
                ' = 60 from y = 100 up to 0.
                Case 1300
                    Dim w As Single = wOf / 4.0F
                    Dim w1 As Single = wOf / 2.0F
                    Dim h As Single = hOf / 4.0F
                    Dim h2 As Single = hOf / 6.0F
                    Dim p(1) As Point
                    p(0) = New Point(CInt(xOf + wOf - w), CInt(yOf + hOf - h + h / 3.0F))
                    p(1) = New Point(CInt(xOf + wOf - w), CInt(yOf))
                    PathOf.AddLines(p)
                    ' The ellipse box is (20, 90, 40, 20), so its right edge is x = 60 and its
                    ' vertical centre is y = 100. The stem's lower end therefore meets the ellipse
                    ' at the middle of its right side.
                    rect = New Rectangle(CInt(xOf + wOf - w - w1), CInt(yOf + hOf - h), CInt(w1), CInt(h2))
                    PathOf.AddEllipse(rect)
                ' This has the same stem and ellipse as 1300, but the stem is a closed curve. It
                ' runs up the stem, out to the top-right corner and back to the stem top, giving a
                ' rounded flag shape at the top.
                Case 1310
                    Dim w As Single = wOf / 4.0F
                    Dim w1 As Single = wOf / 2.0F
                    Dim h As Single = hOf / 4.0F
                    Dim h2 As Single = hOf / 6.0F
                    Dim p(3) As Point
                    p(0) = New Point(CInt(xOf + wOf - w), CInt(yOf + hOf - h + h / 3.0F))
                    p(1) = New Point(CInt(xOf + wOf - w), CInt(yOf))
                    p(2) = New Point(CInt(xOf + wOf), CInt(yOf))
                    p(3) = New Point(CInt(xOf + wOf - w), CInt(yOf))
                    ' AddClosedCurve treats the point list as a loop. The spline through (60,100),
                    ' (60,0), (80,0), (60,0) curves back to the first point, so the stem is drawn
                    ' as a thin closed shape, not a single line.
                    PathOf.AddClosedCurve(p)
                    rect = New Rectangle(CInt(xOf + wOf - w - w1), CInt(yOf + hOf - h), CInt(w1), CInt(h2))
                    PathOf.AddEllipse(rect)
                ' Two stems joined at the top, each standing on an ellipse. w and w1 are both a
                ' third of the width, so the left stem sits at the right edge of the left ellipse.
                Case 1320
                    Dim w As Single = wOf / 3.0F
                    Dim w1 As Single = wOf / 3.0F
                    Dim h As Single = hOf / 4.0F
                    Dim h2 As Single = hOf / 6.0F
                    Dim p(5) As Point
                    ' The top points are 2 units below yOf, a fixed offset that does not scale
                    ' with the box. With hOf = 120 the stems run from y = 100 up to y = 2.
                    p(0) = New Point(CInt(xOf + w), CInt(yOf + hOf - h + h / 3.0F))
                    p(1) = New Point(CInt(xOf + w), CInt(yOf + 2))
                    p(2) = New Point(CInt(xOf + wOf), CInt(yOf + 2))
                    p(3) = New Point(CInt(xOf + wOf), CInt(yOf + hOf - h + h / 3.0F))
                    p(4) = New Point(CInt(xOf + wOf), CInt(yOf + 2))
                    p(5) = New Point(CInt(xOf + w), CInt(yOf + 2))
                    ' The closed spline goes down the right stem (x = wOf) and back up before it
                    ' returns across the top. This gives the right stem and the cross-bar as one
                    ' thin loop.
                    PathOf.AddClosedCurve(p)
                    ' For wOf = 90 and hOf = 120 the ellipses are (0,90,30,20) and (60,90,30,20).
                    ' Their right edges, x = 30 and x = 90, line up with the two stems, and their
                    ' centres sit at the stems' lower ends, y = 100.
                    rect = New Rectangle(CInt(xOf), CInt(yOf + hOf - h), CInt(w1), CInt(h2))
                    PathOf.AddEllipse(rect)
                    rect = New Rectangle(CInt(xOf + wOf - w1), CInt(yOf + hOf - h), CInt(w1), CInt(h2))
                    PathOf.AddEllipse(rect)
                ' This is a smooth closed blob with a point at the top-right corner and a bottom
                ' point at the centre of the bottom edge. w1 = wOf / 3.5 is a Double division
                ' stored as a Single. For a 70 by 80 box the points are (35,80), (35,60), (0,40),
                ' (20,20), (70,0), (50,40) and (50,60).
                Case 1400
                    Dim w As Single = wOf / 2.0F
                    Dim w1 As Single = wOf / 3.5
                    Dim h As Single = hOf / 2.0F
                    Dim h1 As Single = hOf / 4.0F
                    Dim p(6) As Point
                    p(0) = New Point(CInt(xOf + w), CInt(yOf + hOf))
                    p(1) = New Point(CInt(xOf + w), CInt(yOf + hOf - h1))
                    p(2) = New Point(CInt(xOf), CInt(yOf + h))
                    p(3) = New Point(CInt(xOf + w1), CInt(yOf + h1))
                    p(4) = New Point(CInt(xOf + wOf), CInt(yOf))
                    p(5) = New Point(CInt(xOf + wOf - w1), CInt(yOf + h))
                    p(6) = New Point(CInt(xOf + wOf - w1), CInt(yOf + hOf - h1))
                    ' AddClosedCurve closes the spline from p(6) back to p(0) smoothly, so no
                    ' straight closing edge appears.
                    PathOf.AddClosedCurve(p)
                ' This differs from 1400 in that p(1) moves inward to w1, p(3) drops to h = hOf /
                ' 2.5 (40% of the height) and w1 is a third of the width. The left side becomes
                ' fuller and lower.
                Case 1410
                    Dim w As Single = wOf / 2.0F
                    Dim w1 As Single = wOf / 3.0F
                    Dim h As Single = hOf / 2.5
                    Dim h1 As Single = hOf / 4.0F
                    Dim p(6) As Point
                    p(0) = New Point(CInt(xOf + w), CInt(yOf + hOf))
                    p(1) = New Point(CInt(xOf + w1), CInt(yOf + hOf - h1))
                    p(2) = New Point(CInt(xOf), CInt(yOf + h))
                    p(3) = New Point(CInt(xOf + w1), CInt(yOf + h))
                    p(4) = New Point(CInt(xOf + wOf), CInt(yOf))
                    p(5) = New Point(CInt(xOf + wOf - w1), CInt(yOf + h))
                    p(6) = New Point(CInt(xOf + wOf - w1), CInt(yOf + hOf - h1))
                    PathOf.AddClosedCurve(p)
                ' This differs from 1400 only in w1 = wOf / 2.5. The inner points move toward the
                ' middle, which narrows the shape's waist.
                Case 1420
                    Dim w As Single = wOf / 2.0F
                    Dim w1 As Single = wOf / 2.5
                    Dim h As Single = hOf / 2.0F
                    Dim h1 As Single = hOf / 4.0F
                    Dim p(6) As Point
                    p(0) = New Point(CInt(xOf + w), CInt(yOf + hOf))
                    p(1) = New Point(CInt(xOf + w1), CInt(yOf + hOf - h1))
                    p(2) = New Point(CInt(xOf), CInt(yOf + h))
                    p(3) = New Point(CInt(xOf + w1), CInt(yOf + h1))
                    p(4) = New Point(CInt(xOf + wOf), CInt(yOf))
                    p(5) = New Point(CInt(xOf + wOf - w1), CInt(yOf + h))
                    p(6) = New Point(CInt(xOf + wOf - w1), CInt(yOf + hOf - h1))
                    PathOf.AddClosedCurve(p)
                ' A closed blob whose outline is steered by the divisors from the command. A
                ' larger m pushes the top point toward the right edge, and a larger n pulls p(1)
                ' toward the left edge. For wOf = 100, hOf = 50, m = 4 and n = 2 the points are
                ' (0,50), (50,25), (75,0), (100,50) and (50,48), since h1 = 50 / 25 = 2.
                Case 1430
                    Dim w As Single = wOf / m
                    Dim w1 As Single = wOf / n
                    Dim w2 As Single = wOf / 2.0F
                    Dim h As Single = hOf / 2.0F
                    Dim h1 As Single = hOf / 25
                    Dim p(4) As Point
                    p(0) = New Point(CInt(xOf), CInt(yOf + hOf))
                    p(1) = New Point(CInt(xOf + w1), CInt(yOf + h))
                    p(2) = New Point(CInt(xOf + wOf - w), CInt(yOf))
                    p(3) = New Point(CInt(xOf + wOf), CInt(yOf + hOf))
                    p(4) = New Point(CInt(xOf + w2), CInt(yOf + hOf - h1))
                    ' p(4) lies just above the bottom centre, so the closing spline between the
                    ' bottom corners bows slightly upward, not along the edge.
                    PathOf.AddClosedCurve(p)
                ' This mirrors 1430 left to right. With the same numbers, wOf = 100, hOf = 50, m =
                ' 4 and n = 2, the points are (25,0), (50,25), (100,50), (50,48) and (0,50). A
                ' larger m moves the top point toward the left edge.
                Case 1440
                    Dim w As Single = wOf / m
                    Dim w1 As Single = wOf / n
                    Dim w2 As Single = wOf / 2.0F
                    Dim h As Single = hOf / 2.0F
                    Dim h1 As Single = hOf / 25
                    Dim p(4) As Point
                    p(0) = New Point(CInt(xOf + w), CInt(yOf))
                    p(1) = New Point(CInt(xOf + wOf - w1), CInt(yOf + h))
                    p(2) = New Point(CInt(xOf + wOf), CInt(yOf + hOf))
                    p(3) = New Point(CInt(xOf + wOf - w2), CInt(yOf + hOf - h1))
                    p(4) = New Point(CInt(xOf), CInt(yOf + hOf))
                    PathOf.AddClosedCurve(p)
                ' A rounded peaked shape with its apex at the top centre, its left side from
                ' mid-height down to three quarters, and the bottom-right corner. For a 100 by 80
                ' box the points are (0,60), (0,40), (50,0), (100,40), (100,80) and (25,60).
                Case 1700
                    Dim w As Single = wOf / 2.0F
                    Dim w1 As Single = wOf / 4.0F
                    Dim h As Single = hOf / 2.0F
                    Dim h1 As Single = hOf / 4.0F
                    Dim p(5) As Point
                    p(0) = New Point(CInt(xOf), CInt(yOf + hOf - h1))
                    p(1) = New Point(CInt(xOf), CInt(yOf + h))
                    p(2) = New Point(CInt(xOf + w), CInt(yOf))
                    p(3) = New Point(CInt(xOf + wOf), CInt(yOf + h))
                    p(4) = New Point(CInt(xOf + wOf), CInt(yOf + hOf))
                    p(5) = New Point(CInt(xOf + w1), CInt(yOf + hOf - h1))
                    PathOf.AddClosedCurve(p)
                ' This is the 1700 outline with p(1) moved in by an eighth of the width and the
                ' lower-left points dropped to seven eighths of the height. With a 100 by 80 box:
                ' (0,70), (12.5→12,40), (50,0), (100,40), (100,80) and (33,70).
                Case 1710
                    Dim w As Single = wOf / 2.0F
                    Dim w1 As Single = wOf / 3.0F
                    Dim w2 As Single = wOf / 8.0F
                    Dim h As Single = hOf / 2.0F
                    Dim h1 As Single = hOf / 8.0F
                    Dim p(5) As Point
                    p(0) = New Point(CInt(xOf), CInt(yOf + hOf - h1))
                    p(1) = New Point(CInt(xOf + w2), CInt(yOf + h))
                    p(2) = New Point(CInt(xOf + w), CInt(yOf))
                    p(3) = New Point(CInt(xOf + wOf), CInt(yOf + h))
                    p(4) = New Point(CInt(xOf + wOf), CInt(yOf + hOf))
                    p(5) = New Point(CInt(xOf + w1), CInt(yOf + hOf - h1))
                    PathOf.AddClosedCurve(p)
                ' Same as 1700, but the left and right shoulders sit at a third of the height and
                ' the lower-left points at five sixths. This raises the peak's sides and lowers
                ' its base.
                Case 1720
                    Dim w As Single = wOf / 2.0F
                    Dim w1 As Single = wOf / 3.0F
                    Dim h As Single = hOf / 3.0F
                    Dim h1 As Single = hOf / 6.0F
                    Dim p(5) As Point
                    p(0) = New Point(CInt(xOf), CInt(yOf + hOf - h1))
                    p(1) = New Point(CInt(xOf), CInt(yOf + h))
                    p(2) = New Point(CInt(xOf + w), CInt(yOf))
                    p(3) = New Point(CInt(xOf + wOf), CInt(yOf + h))
                    p(4) = New Point(CInt(xOf + wOf), CInt(yOf + hOf))
                    p(5) = New Point(CInt(xOf + w1), CInt(yOf + hOf - h1))
                    PathOf.AddClosedCurve(p)
                ' An 18-point closed spline that goes clockwise around the box from the top
                ' centre, alternating between edge points and points pulled inward, which gives a
                ' lumpy outline. For a 120 by 120 box the first points are (60,0), (80,15),
                ' (90,12), (100,0) and (120,15). p(9) is (60,90) and p(16) is (30,0).
                Case 1750
                    Dim w As Single = wOf / 2.0F
                    Dim w1 As Single = wOf / 3.0F
                    Dim w2 As Single = wOf / 4.0F
                    Dim w3 As Single = wOf / 5.0F
                    Dim w4 As Single = wOf / 6.0F
                    Dim h As Single = hOf / 2.0F
                    Dim h1 As Single = hOf / 4.0F
                    Dim h2 As Single = hOf / 6.0F
                    Dim h3 As Single = hOf / 8.0F
                    Dim h4 As Single = hOf / 10
                    ' The order of points matters: reordering them would make the spline cross
                    ' itself. The right-side indices 1 to 9 use wOf minus a fraction, and the
                    ' left-side indices 10 to 17 use plain fractions.
                    Dim p(17) As Point
                    p(0) = New Point(CInt(xOf + w), CInt(yOf))
                    p(1) = New Point(CInt(xOf + wOf - w1), CInt(yOf + h3))
                    p(2) = New Point(CInt(xOf + wOf - w2), CInt(yOf + h4))
                    p(3) = New Point(CInt(xOf + wOf - w4), CInt(yOf))
                    p(4) = New Point(CInt(xOf + wOf), CInt(yOf + h3))
                    p(5) = New Point(CInt(xOf + wOf - w4), CInt(yOf + hOf - h))
                    p(6) = New Point(CInt(xOf + wOf - w3), CInt(yOf + hOf - h2))
                    p(7) = New Point(CInt(xOf + wOf - w2), CInt(yOf + hOf - h))
                    p(8) = New Point(CInt(xOf + wOf - w1), CInt(yOf + hOf))
                    p(9) = New Point(CInt(xOf + wOf - w), CInt(yOf + hOf - h1))
                    p(10) = New Point(CInt(xOf + w1), CInt(yOf + hOf))
                    p(11) = New Point(CInt(xOf + w2), CInt(yOf + hOf - h))
                    p(12) = New Point(CInt(xOf + w3), CInt(yOf + hOf))
                    p(13) = New Point(CInt(xOf + w4), CInt(yOf + hOf - h))
                    p(14) = New Point(CInt(xOf), CInt(yOf + h2))
                    p(15) = New Point(CInt(xOf + w3), CInt(yOf + h4))
                    p(16) = New Point(CInt(xOf + w2), CInt(yOf))
                    p(17) = New Point(CInt(xOf + w1), CInt(yOf + h2))
                    PathOf.AddClosedCurve(p)
                ' This has the same point pattern as 1750, but the width fractions are quarter,
                ' sixth, eighth and tenth, not third to sixth. The bumps therefore sit closer to
                ' the left and right edges. For wOf = 120, p(1) is at x = 90 and p(3) at x = 108.
                Case 1760
                    Dim w As Single = wOf / 2.0F
                    Dim w1 As Single = wOf / 4.0F
                    Dim w2 As Single = wOf / 6.0F
                    Dim w3 As Single = wOf / 8.0F
                    Dim w4 As Single = wOf / 10
                    Dim h As Single = hOf / 2.0F
                    Dim h1 As Single = hOf / 4.0F
                    Dim h2 As Single = hOf / 6.0F
                    Dim h3 As Single = hOf / 8.0F
                    Dim h4 As Single = hOf / 10
                    Dim p(17) As Point
                    p(0) = New Point(CInt(xOf + w), CInt(yOf))
                    p(1) = New Point(CInt(xOf + wOf - w1), CInt(yOf + h3))
                    p(2) = New Point(CInt(xOf + wOf - w2), CInt(yOf + h4))
                    p(3) = New Point(CInt(xOf + wOf - w4), CInt(yOf))
                    p(4) = New Point(CInt(xOf + wOf), CInt(yOf + h3))
                    p(5) = New Point(CInt(xOf + wOf - w4), CInt(yOf + hOf - h))
                    p(6) = New Point(CInt(xOf + wOf - w3), CInt(yOf + hOf - h2))
                    p(7) = New Point(CInt(xOf + wOf - w2), CInt(yOf + hOf - h))
                    p(8) = New Point(CInt(xOf + wOf - w1), CInt(yOf + hOf))
                    p(9) = New Point(CInt(xOf + wOf - w), CInt(yOf + hOf - h1))
                    p(10) = New Point(CInt(xOf + w1), CInt(yOf + hOf))
                    p(11) = New Point(CInt(xOf + w2), CInt(yOf + hOf - h))
                    p(12) = New Point(CInt(xOf + w3), CInt(yOf + hOf))
                    p(13) = New Point(CInt(xOf + w4), CInt(yOf + hOf - h))
                    p(14) = New Point(CInt(xOf), CInt(yOf + h2))
                    p(15) = New Point(CInt(xOf + w3), CInt(yOf + h4))
                    p(16) = New Point(CInt(xOf + w2), CInt(yOf))
                    p(17) = New Point(CInt(xOf + w1), CInt(yOf + h2))
                    PathOf.AddClosedCurve(p)
                ' This has the width fractions of 1750, but the height fractions run third to
                ' sixth. For hOf = 120, p(1) drops to y = 24 and p(9) rises to y = 80, so the
                ' bumps go deeper into the box.
                Case 1770
                    Dim w As Single = wOf / 2.0F
                    Dim w1 As Single = wOf / 3.0F
                    Dim w2 As Single = wOf / 4.0F
                    Dim w3 As Single = wOf / 5.0F
                    Dim w4 As Single = wOf / 6.0F
                    Dim h As Single = hOf / 2.0F
                    Dim h1 As Single = hOf / 3.0F
                    Dim h2 As Single = hOf / 4.0F
                    Dim h3 As Single = hOf / 5.0F
                    Dim h4 As Single = hOf / 6.0F
                    Dim p(17) As Point
                    p(0) = New Point(CInt(xOf + w), CInt(yOf))
                    p(1) = New Point(CInt(xOf + wOf - w1), CInt(yOf + h3))
                    p(2) = New Point(CInt(xOf + wOf - w2), CInt(yOf + h4))
                    p(3) = New Point(CInt(xOf + wOf - w4), CInt(yOf))
                    p(4) = New Point(CInt(xOf + wOf), CInt(yOf + h3))
                    p(5) = New Point(CInt(xOf + wOf - w4), CInt(yOf + hOf - h))
                    p(6) = New Point(CInt(xOf + wOf - w3), CInt(yOf + hOf - h2))
                    p(7) = New Point(CInt(xOf + wOf - w2), CInt(yOf + hOf - h))
                    p(8) = New Point(CInt(xOf + wOf - w1), CInt(yOf + hOf))
                    p(9) = New Point(CInt(xOf + wOf - w), CInt(yOf + hOf - h1))
                    p(10) = New Point(CInt(xOf + w1), CInt(yOf + hOf))
                    p(11) = New Point(CInt(xOf + w2), CInt(yOf + hOf - h))
                    p(12) = New Point(CInt(xOf + w3), CInt(yOf + hOf))
                    p(13) = New Point(CInt(xOf + w4), CInt(yOf + hOf - h))
                    p(14) = New Point(CInt(xOf), CInt(yOf + h2))
                    p(15) = New Point(CInt(xOf + w3), CInt(yOf + h4))
                    p(16) = New Point(CInt(xOf + w2), CInt(yOf))
                    p(17) = New Point(CInt(xOf + w1), CInt(yOf + h2))
                    PathOf.AddClosedCurve(p)
                ' Two cubic Bézier segments. AddBeziers takes a start point followed by groups of
                ' control, control, end, so these 7 points make 1 + 2 × 3. For a 70 by 40 box the
                ' first segment goes from (0,0) with controls (70,0) and (70,40) to (60,40). The
                ' second goes from there with controls (60,10) and (0,20) back to (0,0).
                Case 1800
                    Dim w1 As Single = wOf / 7.0F
                    Dim h1 As Single = hOf / 4.0F
                    Dim h As Single = hOf / 2.0F
                    Dim p(6) As Point
                    p(0) = New Point(CInt(xOf), CInt(yOf))
                    p(1) = New Point(CInt(xOf + wOf), CInt(yOf))
                    p(2) = New Point(CInt(xOf + wOf), CInt(yOf + hOf))
                    p(3) = New Point(CInt(xOf + wOf - w1), CInt(yOf + hOf))
                    p(4) = New Point(CInt(xOf + wOf - w1), CInt(yOf + h1))
                    p(5) = New Point(CInt(xOf), CInt(yOf + h))
                    p(6) = New Point(CInt(xOf), CInt(yOf))
                    ' The point count must stay at 3k + 1 for AddBeziers. Adding or removing a
                    ' single point would make GDI+ throw, and that exception is swallowed by the
                    ' Catch.
                    PathOf.AddBeziers(p)
                ' This is the 1800 shape with a thinner tail: w1 is a twelfth of the width and h1
                ' a sixth of the height, so the end of the first segment hugs the right edge.
                Case 1801
                    Dim w1 As Single = wOf / 12.0F
                    Dim h1 As Single = hOf / 6.0F
                    Dim h As Single = hOf / 2.0F
                    Dim p(6) As Point
                    p(0) = New Point(CInt(xOf), CInt(yOf))
                    p(1) = New Point(CInt(xOf + wOf), CInt(yOf))
                    p(2) = New Point(CInt(xOf + wOf), CInt(yOf + hOf))
                    p(3) = New Point(CInt(xOf + wOf - w1), CInt(yOf + hOf))
                    p(4) = New Point(CInt(xOf + wOf - w1), CInt(yOf + h1))
                    p(5) = New Point(CInt(xOf), CInt(yOf + h))
                    p(6) = New Point(CInt(xOf), CInt(yOf))
                    PathOf.AddBeziers(p)
                ' Like 1801, but w1 is a tenth of the width and the second segment's last control
                ' point is at a quarter of the height, not half. The return curve therefore stays
                ' nearer the top.
                Case 1802
                    Dim w1 As Single = wOf / 10.0F
                    Dim h1 As Single = hOf / 6.0F
                    Dim h As Single = hOf / 4.0F
                    Dim p(6) As Point
                    p(0) = New Point(CInt(xOf), CInt(yOf))
                    p(1) = New Point(CInt(xOf + wOf), CInt(yOf))
                    p(2) = New Point(CInt(xOf + wOf), CInt(yOf + hOf))
                    p(3) = New Point(CInt(xOf + wOf - w1), CInt(yOf + hOf))
                    p(4) = New Point(CInt(xOf + wOf - w1), CInt(yOf + h1))
                    p(5) = New Point(CInt(xOf), CInt(yOf + h))
                    p(6) = New Point(CInt(xOf), CInt(yOf))
                    PathOf.AddBeziers(p)
                ' This mirrors 1800 toward the left. The first segment ends at (w1, h1) with its
                ' second control point at half height on the right edge. The return segment's
                ' controls sit on the bottom edge at (w1, hOf) and (0, hOf).
                Case 1810
                    Dim w1 As Single = wOf / 7.0F
                    Dim h1 As Single = hOf / 4.0F
                    Dim h As Single = hOf / 2.0F
                    Dim p(6) As Point
                    p(0) = New Point(CInt(xOf), CInt(yOf))
                    p(1) = New Point(CInt(xOf + wOf), CInt(yOf))
                    p(2) = New Point(CInt(xOf + wOf), CInt(yOf + h))
                    p(3) = New Point(CInt(xOf + w1), CInt(yOf + h1))
                    p(4) = New Point(CInt(xOf + w1), CInt(yOf + hOf))
                    p(5) = New Point(CInt(xOf), CInt(yOf + hOf))
                    p(6) = New Point(CInt(xOf), CInt(yOf))
                    PathOf.AddBeziers(p)
                ' A straight-edged outline of 37 points that starts and ends at the top-left
                ' corner. Each side has four notches cut inward by w1, each h1 (a tenth of the
                ' height) tall and separated by h1. For hOf = 100 the notches span y = 10–20,
                ' 30–40, 50–60 and 70–80.
                Case 1900
                    Dim w1 As Single = wOf / 8.0F
                    Dim h1 As Single = hOf / 10
                    ' The lower notches are measured from the bottom, hOf - 5·h1 through hOf -
                    ' 2·h1. This equals 5·h1 to 8·h1 only because h1 is exactly hOf / 10, so
                    ' changing the 10 would move the lower and upper notches differently.
                    Dim p(36) As Point
                    p(0) = New Point(CInt(xOf), CInt(yOf))
                    p(1) = New Point(CInt(xOf + wOf), CInt(yOf))
                    p(2) = New Point(CInt(xOf + wOf), CInt(yOf + h1))
                    p(3) = New Point(CInt(xOf + wOf - w1), CInt(yOf + h1))
                    p(4) = New Point(CInt(xOf + wOf - w1), CInt(yOf + (h1 * 2.0F)))
                    p(5) = New Point(CInt(xOf + wOf), CInt(yOf + (h1 * 2.0F)))
                    p(6) = New Point(CInt(xOf + wOf), CInt(yOf + (h1 * 3.0F)))
                    p(7) = New Point(CInt(xOf + wOf - w1), CInt(yOf + (h1 * 3.0F)))
                    p(8) = New Point(CInt(xOf + wOf - w1), CInt(yOf + (h1 * 4.0F)))
                    p(9) = New Point(CInt(xOf + wOf), CInt(yOf + (h1 * 4.0F)))
                    p(10) = New Point(CInt(xOf + wOf), CInt(yOf + hOf - (h1 * 5.0F)))
                    p(11) = New Point(CInt(xOf + wOf - w1), CInt(yOf + hOf - (h1 * 5.0F)))
                    p(12) = New Point(CInt(xOf + wOf - w1), CInt(yOf + hOf - (h1 * 4.0F)))
                    p(13) = New Point(CInt(xOf + wOf), CInt(yOf + hOf - (h1 * 4.0F)))
                    p(14) = New Point(CInt(xOf + wOf), CInt(yOf + hOf - (h1 * 3.0F)))
                    p(15) = New Point(CInt(xOf + wOf - w1), CInt(yOf + hOf - (h1 * 3.0F)))
                    p(16) = New Point(CInt(xOf + wOf - w1), CInt(yOf + hOf - (h1 * 2.0F)))
                    p(17) = New Point(CInt(xOf + wOf), CInt(yOf + hOf - (h1 * 2.0F)))
                    p(18) = New Point(CInt(xOf + wOf), CInt(yOf + hOf))
                    p(19) = New Point(CInt(xOf), CInt(yOf + hOf))
                    p(20) = New Point(CInt(xOf), CInt(yOf + hOf - (h1 * 2.0F)))
                    p(21) = New Point(CInt(xOf + w1), CInt(yOf + hOf - (h1 * 2.0F)))
                    p(22) = New Point(CInt(xOf + w1), CInt(yOf + hOf - (h1 * 3.0F)))
                    p(23) = New Point(CInt(xOf), CInt(yOf + hOf - (h1 * 3.0F)))
                    p(24) = New Point(CInt(xOf), CInt(yOf + hOf - (h1 * 4.0F)))
                    p(25) = New Point(CInt(xOf + w1), CInt(yOf + hOf - (h1 * 4.0F)))
                    p(26) = New Point(CInt(xOf + w1), CInt(yOf + hOf - (h1 * 5.0F)))
                    p(27) = New Point(CInt(xOf), CInt(yOf + hOf - (h1 * 5.0F)))
                    p(28) = New Point(CInt(xOf), CInt(yOf + (h1 * 4.0F)))
                    p(29) = New Point(CInt(xOf + w1), CInt(yOf + (h1 * 4.0F)))
                    p(30) = New Point(CInt(xOf + w1), CInt(yOf + (h1 * 3.0F)))
                    p(31) = New Point(CInt(xOf), CInt(yOf + (h1 * 3.0F)))
                    p(32) = New Point(CInt(xOf), CInt(yOf + (h1 * 2.0F)))
                    p(33) = New Point(CInt(xOf + w1), CInt(yOf + (h1 * 2.0F)))
                    p(34) = New Point(CInt(xOf + w1), CInt(yOf + h1))
                    p(35) = New Point(CInt(xOf), CInt(yOf + h1))
                    p(36) = New Point(CInt(xOf), CInt(yOf))
                    ' The last point repeats the first, so the outline is already closed when
                    ' CloseFigure runs.
                    PathOf.AddLines(p)
                ' This is the 1900 outline with notches a quarter of the width deep, not an
                ' eighth. For wOf = 80 the inner edges sit at x = 20 and x = 60.
                Case 1910
                    Dim w1 As Single = wOf / 4.0F
                    Dim h1 As Single = hOf / 10
                    Dim p(36) As Point
                    p(0) = New Point(CInt(xOf), CInt(yOf))
                    p(1) = New Point(CInt(xOf + wOf), CInt(yOf))
                    p(2) = New Point(CInt(xOf + wOf), CInt(yOf + h1))
                    p(3) = New Point(CInt(xOf + wOf - w1), CInt(yOf + h1))
                    p(4) = New Point(CInt(xOf + wOf - w1), CInt(yOf + (h1 * 2.0F)))
                    p(5) = New Point(CInt(xOf + wOf), CInt(yOf + (h1 * 2.0F)))
                    p(6) = New Point(CInt(xOf + wOf), CInt(yOf + (h1 * 3.0F)))
                    p(7) = New Point(CInt(xOf + wOf - w1), CInt(yOf + (h1 * 3.0F)))
                    p(8) = New Point(CInt(xOf + wOf - w1), CInt(yOf + (h1 * 4.0F)))
                    p(9) = New Point(CInt(xOf + wOf), CInt(yOf + (h1 * 4.0F)))
                    p(10) = New Point(CInt(xOf + wOf), CInt(yOf + hOf - (h1 * 5.0F)))
                    p(11) = New Point(CInt(xOf + wOf - w1), CInt(yOf + hOf - (h1 * 5.0F)))
                    p(12) = New Point(CInt(xOf + wOf - w1), CInt(yOf + hOf - (h1 * 4.0F)))
                    p(13) = New Point(CInt(xOf + wOf), CInt(yOf + hOf - (h1 * 4.0F)))
                    p(14) = New Point(CInt(xOf + wOf), CInt(yOf + hOf - (h1 * 3.0F)))
                    p(15) = New Point(CInt(xOf + wOf - w1), CInt(yOf + hOf - (h1 * 3.0F)))
                    p(16) = New Point(CInt(xOf + wOf - w1), CInt(yOf + hOf - (h1 * 2.0F)))
                    p(17) = New Point(CInt(xOf + wOf), CInt(yOf + hOf - (h1 * 2.0F)))
                    p(18) = New Point(CInt(xOf + wOf), CInt(yOf + hOf))
                    p(19) = New Point(CInt(xOf), CInt(yOf + hOf))
                    p(20) = New Point(CInt(xOf), CInt(yOf + hOf - (h1 * 2.0F)))
                    p(21) = New Point(CInt(xOf + w1), CInt(yOf + hOf - (h1 * 2.0F)))
                    p(22) = New Point(CInt(xOf + w1), CInt(yOf + hOf - (h1 * 3.0F)))
                    p(23) = New Point(CInt(xOf), CInt(yOf + hOf - (h1 * 3.0F)))
                    p(24) = New Point(CInt(xOf), CInt(yOf + hOf - (h1 * 4.0F)))
                    p(25) = New Point(CInt(xOf + w1), CInt(yOf + hOf - (h1 * 4.0F)))
                    p(26) = New Point(CInt(xOf + w1), CInt(yOf + hOf - (h1 * 5.0F)))
                    p(27) = New Point(CInt(xOf), CInt(yOf + hOf - (h1 * 5.0F)))
                    p(28) = New Point(CInt(xOf), CInt(yOf + (h1 * 4.0F)))
                    p(29) = New Point(CInt(xOf + w1), CInt(yOf + (h1 * 4.0F)))
                    p(30) = New Point(CInt(xOf + w1), CInt(yOf + (h1 * 3.0F)))
                    p(31) = New Point(CInt(xOf), CInt(yOf + (h1 * 3.0F)))
                    p(32) = New Point(CInt(xOf), CInt(yOf + (h1 * 2.0F)))
                    p(33) = New Point(CInt(xOf + w1), CInt(yOf + (h1 * 2.0F)))
                    p(34) = New Point(CInt(xOf + w1), CInt(yOf + h1))
                    p(35) = New Point(CInt(xOf), CInt(yOf + h1))
                    p(36) = New Point(CInt(xOf), CInt(yOf))
                    PathOf.AddLines(p)
                ' A closed spline that sweeps from the bottom-left corner along the bottom, up the
                ' right side to the top-right corner, and down the right edge. For a 120 by 120
                ' box the points are (0,120), (30,108), (90,108), (100,90), (108,100), (105,60),
                ' (114,20), (120,0) and (120,120).
                Case 2000
                    Dim w1 As Single = wOf / 6.0F
                    Dim w2 As Single = wOf / 8.0F
                    Dim w3 As Single = wOf / 10
                    Dim w4 As Single = wOf / 4.0F
                    Dim w5 As Single = wOf / 20
                    Dim w6 As Single = wOf / 2.0F
                    Dim h As Single = hOf / 2.0F
                    Dim h1 As Single = hOf / 4.0F
                    Dim h2 As Single = hOf / 6.0F
                    Dim h3 As Single = hOf / 10
                    Dim p(8) As Point
                    p(0) = New Point(CInt(xOf), CInt(yOf + hOf))
                    p(1) = New Point(CInt(xOf + w4), CInt(yOf + hOf - h3))
                    p(2) = New Point(CInt(xOf + wOf - w4), CInt(yOf + hOf - h3))
                    p(3) = New Point(CInt(xOf + wOf - w1), CInt(yOf + hOf - h1))
                    p(4) = New Point(CInt(xOf + wOf - w3), CInt(yOf + hOf - h2))
                    p(5) = New Point(CInt(xOf + wOf - w2), CInt(yOf + hOf - h))
                    p(6) = New Point(CInt(xOf + wOf - w5), CInt(yOf + h2))
                    p(7) = New Point(CInt(xOf + wOf), CInt(yOf))
                    p(8) = New Point(CInt(xOf + wOf), CInt(yOf + hOf))
                    PathOf.AddClosedCurve(p)
                ' This is the same path as 2000 with different width fractions. w4 is half the
                ' width, so p(1) and p(2) coincide at (60,108) in a 120-wide box. The bottom run
                ' then bends through a single point.
                Case 2010
                    Dim w1 As Single = wOf / 4.0F
                    Dim w2 As Single = wOf / 6.0F
                    Dim w3 As Single = wOf / 8.0F
                    Dim w4 As Single = wOf / 2.0F
                    Dim w5 As Single = wOf / 10
                    Dim w6 As Single = wOf / 2.0F
                    Dim h As Single = hOf / 2.0F
                    Dim h1 As Single = hOf / 4.0F
                    Dim h2 As Single = hOf / 6.0F
                    Dim h3 As Single = hOf / 10
                    Dim p(8) As Point
                    p(0) = New Point(CInt(xOf), CInt(yOf + hOf))
                    p(1) = New Point(CInt(xOf + w4), CInt(yOf + hOf - h3))
                    p(2) = New Point(CInt(xOf + wOf - w4), CInt(yOf + hOf - h3))
                    p(3) = New Point(CInt(xOf + wOf - w1), CInt(yOf + hOf - h1))
                    p(4) = New Point(CInt(xOf + wOf - w3), CInt(yOf + hOf - h2))
                    p(5) = New Point(CInt(xOf + wOf - w2), CInt(yOf + hOf - h))
                    p(6) = New Point(CInt(xOf + wOf - w5), CInt(yOf + h2))
                    p(7) = New Point(CInt(xOf + wOf), CInt(yOf))
                    p(8) = New Point(CInt(xOf + wOf), CInt(yOf + hOf))
                    PathOf.AddClosedCurve(p)
                ' An arch across the top from left mid-height to right mid-height, then a straight
                ' return along the bottom with two feet and a central notch. m controls how far in
                ' the feet sit. For a 100 by 80 box with m = 4 the points are (0,40), (25,20),
                ' (50,0), (75,20), (100,40), (75,80), (50,60), (25,80) and (0,40).
                Case 2100
                    Dim w As Single = wOf / 2.0F
                    Dim w1 As Single = wOf / 4.0F
                    Dim w2 As Single = wOf / m
                    Dim h As Single = hOf / 2.0F
                    Dim h1 As Single = hOf / 4.0F
                    Dim p(8) As Point
                    p(0) = New Point(CInt(xOf), CInt(yOf + h))
                    p(1) = New Point(CInt(xOf + w1), CInt(yOf + h1))
                    p(2) = New Point(CInt(xOf + w), CInt(yOf))
                    p(3) = New Point(CInt(xOf + wOf - w1), CInt(yOf + h1))
                    p(4) = New Point(CInt(xOf + wOf), CInt(yOf + h))
                    p(5) = New Point(CInt(xOf + wOf - w2), CInt(yOf + hOf))
                    p(6) = New Point(CInt(xOf + w), CInt(yOf + hOf - h1))
                    p(7) = New Point(CInt(xOf + w2), CInt(yOf + hOf))
                    p(8) = New Point(CInt(xOf), CInt(yOf + h))
                    ' With m = 2, both feet land on the bottom centre (50,80), so the notch
                    ' collapses into a spike.
                    PathOf.AddLines(p)
                ' Same as 2100, but the arch ends sit at a quarter of the height and its shoulders
                ' at an eighth. For a 100 by 80 box the arch runs (0,20), (25,10), (50,0),
                ' (75,10), (100,20).
                Case 2110
                    Dim w As Single = wOf / 2.0F
                    Dim w1 As Single = wOf / 4.0F
                    Dim w2 As Single = wOf / m
                    Dim h As Single = hOf / 4.0F
                    Dim h1 As Single = hOf / 8.0F
                    Dim p(8) As Point
                    p(0) = New Point(CInt(xOf), CInt(yOf + h))
                    p(1) = New Point(CInt(xOf + w1), CInt(yOf + h1))
                    p(2) = New Point(CInt(xOf + w), CInt(yOf))
                    p(3) = New Point(CInt(xOf + wOf - w1), CInt(yOf + h1))
                    p(4) = New Point(CInt(xOf + wOf), CInt(yOf + h))
                    p(5) = New Point(CInt(xOf + wOf - w2), CInt(yOf + hOf))
                    p(6) = New Point(CInt(xOf + w), CInt(yOf + hOf - h1))
                    p(7) = New Point(CInt(xOf + w2), CInt(yOf + hOf))
                    p(8) = New Point(CInt(xOf), CInt(yOf + h))
                    PathOf.AddLines(p)
                ' These are the first eight points of 2100 without the repeated start point, drawn
                ' as a closed spline. The arch and feet become rounded, and the closing curve from
                ' (w2, hOf) back to (0, h) is smoothed as well.
                Case 2120
                    Dim w As Single = wOf / 2.0F
                    Dim w1 As Single = wOf / 4.0F
                    Dim w2 As Single = wOf / m
                    Dim h As Single = hOf / 2.0F
                    Dim h1 As Single = hOf / 4.0F
                    Dim p(7) As Point
                    p(0) = New Point(CInt(xOf), CInt(yOf + h))
                    p(1) = New Point(CInt(xOf + w1), CInt(yOf + h1))
                    p(2) = New Point(CInt(xOf + w), CInt(yOf))
                    p(3) = New Point(CInt(xOf + wOf - w1), CInt(yOf + h1))
                    p(4) = New Point(CInt(xOf + wOf), CInt(yOf + h))
                    p(5) = New Point(CInt(xOf + wOf - w2), CInt(yOf + hOf))
                    p(6) = New Point(CInt(xOf + w), CInt(yOf + hOf - h1))
                    p(7) = New Point(CInt(xOf + w2), CInt(yOf + hOf))
                    PathOf.AddClosedCurve(p)
                ' These are the points of 2110 drawn as a closed spline, so this is the rounded
                ' version of the low arch with feet.
                Case 2130
                    Dim w As Single = wOf / 2.0F
                    Dim w1 As Single = wOf / 4.0F
                    Dim w2 As Single = wOf / m
                    Dim h As Single = hOf / 4.0F
                    Dim h1 As Single = hOf / 8.0F
                    Dim p(7) As Point
                    p(0) = New Point(CInt(xOf), CInt(yOf + h))
                    p(1) = New Point(CInt(xOf + w1), CInt(yOf + h1))
                    p(2) = New Point(CInt(xOf + w), CInt(yOf))
                    p(3) = New Point(CInt(xOf + wOf - w1), CInt(yOf + h1))
                    p(4) = New Point(CInt(xOf + wOf), CInt(yOf + h))
                    p(5) = New Point(CInt(xOf + wOf - w2), CInt(yOf + hOf))
                    p(6) = New Point(CInt(xOf + w), CInt(yOf + hOf - h1))
                    p(7) = New Point(CInt(xOf + w2), CInt(yOf + hOf))
                    PathOf.AddClosedCurve(p)
                ' A crown-like outline made of straight lines: two V notches down to mid-height
                ' along the top, feet at wOf / m from each side, and a point at the centre. For a
                ' 100 by 80 box with m = 4: (0,0), (25,40), (50,0), (75,40), (100,0), (75,80),
                ' (50,40), (25,80) and (0,0).
                Case 2200
                    Dim w As Single = wOf / 2.0F
                    Dim w1 As Single = wOf / 4.0F
                    Dim w2 As Single = wOf / m
                    Dim h As Single = hOf / 2.0F
                    Dim h1 As Single = hOf / 4.0F
                    Dim p(8) As Point
                    p(0) = New Point(CInt(xOf), CInt(yOf))
                    p(1) = New Point(CInt(xOf + w1), CInt(yOf + h))
                    p(2) = New Point(CInt(xOf + w), CInt(yOf))
                    p(3) = New Point(CInt(xOf + wOf - w1), CInt(yOf + h))
                    p(4) = New Point(CInt(xOf + wOf), CInt(yOf))
                    p(5) = New Point(CInt(xOf + wOf - w2), CInt(yOf + hOf))
                    p(6) = New Point(CInt(xOf + wOf - w), CInt(yOf + hOf - h))
                    p(7) = New Point(CInt(xOf + w2), CInt(yOf + hOf))
                    p(8) = New Point(CInt(xOf), CInt(yOf))
                    PathOf.AddLines(p)
                ' These are the 2200 points without the repeated start, as a closed spline. The
                ' top notches and the feet are all rounded off.
                Case 2210
                    Dim w As Single = wOf / 2.0F
                    Dim w1 As Single = wOf / 4.0F
                    Dim w2 As Single = wOf / m
                    Dim h As Single = hOf / 2.0F
                    Dim h1 As Single = hOf / 4.0F
                    Dim p(7) As Point
                    p(0) = New Point(CInt(xOf), CInt(yOf))
                    p(1) = New Point(CInt(xOf + w1), CInt(yOf + h))
                    p(2) = New Point(CInt(xOf + w), CInt(yOf))
                    p(3) = New Point(CInt(xOf + wOf - w1), CInt(yOf + h))
                    p(4) = New Point(CInt(xOf + wOf), CInt(yOf))
                    p(5) = New Point(CInt(xOf + wOf - w2), CInt(yOf + hOf))
                    p(6) = New Point(CInt(xOf + wOf - w), CInt(yOf + hOf - h))
                    p(7) = New Point(CInt(xOf + w2), CInt(yOf + hOf))
                    PathOf.AddClosedCurve(p)
                ' m and n both act here. w1 = wOf / m sets how far in the spline's inner points
                ' sit, and h1 = hOf / n sets their height. With m = 4 and n = 4 in a 100 by 80
                ' box: w1 = 25 and h1 = 20.
                Case 2300
                    Dim w1 As Single = wOf / m
                    Dim h1 As Single = hOf / n
                    Dim p(3) As Point
                    p(0) = New Point(CInt(xOf + wOf), CInt(yOf + hOf))
                    p(1) = New Point(CInt(xOf + wOf - w1), CInt(yOf + h1))
                    p(2) = New Point(CInt(xOf + w1), CInt(yOf + hOf - h1))
                    p(3) = New Point(CInt(xOf), CInt(yOf + hOf - h1))
                    ' AddLine takes Single coordinates, so these top and right edges are not
                    ' rounded as the Point values are.
                    PathOf.AddLine(xOf, yOf, xOf + wOf, yOf)
                    PathOf.AddLine(xOf + wOf, yOf, xOf + wOf, yOf + hOf)
                    ' The spline starts at the bottom-right corner, where the right edge ended, so
                    ' it continues the outline without a gap. With the numbers above it runs
                    ' (100,80), (75,20), (25,60) and (0,60).
                    PathOf.AddCurve(p)
                    ' The spline ends at (0,60), but this line starts at (0,20). GDI+ joins the
                    ' two with a segment down the left edge, then the line rises to the top-left
                    ' corner, which closes the outline.
                    PathOf.AddLine(xOf, yOf + h1, xOf, yOf)
                Case Else
                    ' The second line does not start where the first ended, so GDI+ joins them
                    ' with a segment along the bottom edge. AddRectangle then adds its own closed
                    ' figure around the box, as rect holds it (in whole units).
                    PathOf.AddLine(xOf, yOf, xOf + wOf, yOf + hOf)
                    PathOf.AddLine(xOf, yOf + hOf, xOf + wOf, yOf)
                    PathOf.AddRectangle(rect)
            End Select
            ' CloseFigure closes only the current figure, the last one started. Earlier ellipses
            ' and rectangles are already closed. For shapes whose point list returns to its start,
            ' this adds no visible segment.
            PathOf.CloseFigure()
        Catch ex As Exception
        End Try
    End Sub

End Class
