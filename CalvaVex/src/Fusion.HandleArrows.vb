' Builds the outline of one predefined shape into a GraphicsPath supplied by the caller. A numeric
' shape code picks the shape, which is scaled to the box given by x, y, width and height. The
' method opens a new figure and adds straight polygon lines, a smoothed closed curve or a call to
' SpeechBalloonPath, then closes the figure, so repeated calls can gather separate shapes in one
' path.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing
Imports System.Math
Partial Public Class Fusion

#Region "ShapeTools Functions"
#Region "OPPOSITE direction ARROWS"

    ''' <summary>
    ''' The shape code selects the branch, and all offsets are fractions of wOf and hOf, so each
    ''' shape scales with its bounding box.
    ''' </summary>
    Public Sub SH1370(ByVal IndexOf As Integer, ByVal PathOf As GraphicsPath, ByVal xOf As Single, ByVal yOf As Single, ByVal wOf As Single, ByVal hOf As Single)
        Dim arrowSlim As Single
        Dim arrowHeight As Single
        Dim height1 As Single
        Dim height2 As Single
        Dim part1 As Single
        Dim part2 As Single
        Dim part3 As Single
        Dim part4 As Single
        Dim part5 As Single
        Try
            arrowSlim = 2
            arrowHeight = 2
            height1 = 2
            height2 = 2
            With PathOf
                .StartFigure()
                ' Rectangle and Point take Integers, so the Single arguments are converted
                ' implicitly, rounding to the nearest whole value (ties to even), and outlines
                ' snap to whole pixels.
                Dim rect As New Rectangle(xOf, yOf, wOf, hOf)
                Dim slim As Single
                Dim fat As Single
                Select Case IndexOf
                    Case 1030
                        ' The body is a rectangle whose lower edge sits arrowHeight above the
                        ' bottom, with a slanted pointer below it; for wOf=100 and hOf=60,
                        ' part1=40 and arrowHeight=20, so the pointer runs from x+60 at y+40 down
                        ' to the tip at x+40, y+60.
                        part1 = wOf / 2.5
                        arrowHeight = hOf / 3
                        Dim points() As Point = {New Point(xOf, yOf), New Point(xOf + wOf, yOf), _
                           New Point(xOf + wOf, yOf + hOf - arrowHeight), New Point(xOf + wOf - part1, yOf + hOf - arrowHeight), _
                           New Point(xOf + part1, yOf + hOf), New Point(xOf + part1, yOf + hOf - arrowHeight), _
                           New Point(xOf, yOf + hOf - arrowHeight)}
                        .AddLines(points)
                    Case 1040
                        ' This is like 1030, but the tip lands at wOf/2 - part2/2; for wOf=100 and
                        ' hOf=60, part2=40 and height2=15, so the body ends at y+45 and the tip is
                        ' at x+30, y+60.
                        part2 = wOf / 2.5
                        height2 = hOf / 4
                        Dim points() As Point = {New Point(xOf, yOf), New Point(xOf + wOf, yOf), _
                           New Point(xOf + wOf, yOf + hOf - height2), New Point(xOf + wOf - part2, yOf + hOf - height2), _
                           New Point(xOf + wOf / 2 - part2 / 2, yOf + hOf), New Point(xOf + part2, yOf + hOf - height2), _
                           New Point(xOf, yOf + hOf - height2)}
                        .AddLines(points)
                    Case 1050
                        ' For wOf=120 and hOf=60 the points are (x+20,y+60), (x+30,y+50),
                        ' (x,y+30), (x+60,y), (x+120,y+30) and (x+90,y+50), with the tail point
                        ' listed first.
                        slim = wOf / 6
                        fat = wOf / 4
                        part1 = wOf / 2
                        arrowSlim = hOf / 6
                        height1 = hOf / 2
                        Dim points() As Point = {New Point(xOf + slim, yOf + hOf), New Point(xOf + fat, yOf + hOf - arrowSlim), _
                            New Point(xOf, yOf + height1), New Point(xOf + part1, yOf), _
                             New Point(xOf + wOf, yOf + height1), New Point(xOf + wOf - fat, yOf + hOf - arrowSlim)}
                        ' AddClosedCurve fits a closed cardinal spline through the points, so they
                        ' are passed through rather than used as corners, giving a rounded outline
                        ' with a tail at the bottom.
                        .AddClosedCurve(points)
                    Case 1060
                        slim = wOf / 6
                        fat = wOf / 4
                        part1 = wOf / 2
                        arrowSlim = hOf / 6
                        height1 = hOf / 2
                        ' This differs from 1050 only in the first point, which moves the tail tip
                        ' from the left side to the mirrored position on the right.
                        Dim points() As Point = {New Point(xOf + wOf - slim, yOf + hOf), New Point(xOf + fat, yOf + hOf - arrowSlim), _
                            New Point(xOf, yOf + height1), New Point(xOf + part1, yOf), _
                             New Point(xOf + wOf, yOf + height1), New Point(xOf + wOf - fat, yOf + hOf - arrowSlim)}
                        .AddClosedCurve(points)
                    Case 1070
                        slim = wOf / 6
                        fat = wOf / 4
                        part1 = wOf / 2
                        arrowSlim = hOf / 6
                        height1 = hOf / 2
                        ' Two top points at fat and wOf-fat replace the single centre peak of
                        ' 1050, flattening the top into a broad edge; 1080 is the same shape with
                        ' the tail on the right.
                        Dim points() As Point = {New Point(xOf + slim, yOf + hOf), New Point(xOf + fat, yOf + hOf - arrowSlim), _
                            New Point(xOf, yOf + height1), New Point(xOf + fat, yOf), New Point(xOf + wOf - fat, yOf), _
                             New Point(xOf + wOf, yOf + height1), New Point(xOf + wOf - fat, yOf + hOf - arrowSlim)}
                        .AddClosedCurve(points)
                    Case 1080
                        slim = wOf / 6
                        fat = wOf / 4
                        part1 = wOf / 2
                        arrowSlim = hOf / 6
                        height1 = hOf / 2
                        Dim points() As Point = {New Point(xOf + wOf - slim, yOf + hOf), New Point(xOf + fat, yOf + hOf - arrowSlim), _
                            New Point(xOf, yOf + height1), New Point(xOf + fat, yOf), New Point(xOf + wOf - fat, yOf), _
                             New Point(xOf + wOf, yOf + height1), New Point(xOf + wOf - fat, yOf + hOf - arrowSlim)}
                        .AddClosedCurve(points)
                    Case 1600
                        ' The balloon codes 1600 to 1650 pass equal pairs from 10 to 35 and 0 as
                        ' the last argument; the 1700 group passes a string instead, "1,90" for
                        ' 1700 and "0,90" for the rest.
                        SpeechBalloonPath(PathOf, xOf, yOf, wOf, hOf, 10, 10, 0)
                    Case 1610
                        SpeechBalloonPath(PathOf, xOf, yOf, wOf, hOf, 15, 15, 0)
                    Case 1620
                        SpeechBalloonPath(PathOf, xOf, yOf, wOf, hOf, 20, 20, 0)
                    Case 1630
                        SpeechBalloonPath(PathOf, xOf, yOf, wOf, hOf, 25, 25, 0)
                    Case 1640
                        SpeechBalloonPath(PathOf, xOf, yOf, wOf, hOf, 30, 30, 0)
                    Case 1650
                        SpeechBalloonPath(PathOf, xOf, yOf, wOf, hOf, 35, 35, 0)
                    Case 1700
                        SpeechBalloonPath(PathOf, xOf, yOf, wOf, hOf, 10, 10, "1,90")
                    Case 1710
                        SpeechBalloonPath(PathOf, xOf, yOf, wOf, hOf, 15, 15, "0,90")
                    Case 1720
                        SpeechBalloonPath(PathOf, xOf, yOf, wOf, hOf, 20, 20, "0,90")
                    Case 1730
                        SpeechBalloonPath(PathOf, xOf, yOf, wOf, hOf, 25, 25, "0,90")
                    Case 1740
                        SpeechBalloonPath(PathOf, xOf, yOf, wOf, hOf, 30, 30, "0,90")
                    Case 1750
                        SpeechBalloonPath(PathOf, xOf, yOf, wOf, hOf, 35, 35, "0,90")
                    Case Else
                        ' Any other code draws both diagonals of the box plus its rectangle, so an
                        ' unrecognised code still gives visible output.
                        .AddLine(xOf, yOf, xOf + wOf, yOf + hOf)
                        .AddLine(xOf, yOf + hOf, xOf + wOf, yOf)
                        .AddRectangle(rect)
                End Select
                ' This closes the current figure, joining the last polyline point back to the
                ' first for codes 1030 and 1040.
                .CloseFigure()
            End With
        Catch ex As Exception
        End Try
    End Sub


#End Region

#End Region
End Class
