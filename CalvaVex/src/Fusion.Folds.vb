' Builds outlines for folded, cylindrical, arrow and star shapes by adding lines, rectangles and
' ellipses to a GraphicsPath the caller passes in, fitted to a box given as x, y, width and
' height. SH1305 reads a shape number and two division counts from a comma-separated command
' string. It divides the box size by those counts to get marker offsets, then picks the geometry
' with a Select Case. The caller owns the path and keeps using it after the call, so the path is
' both input and output. Points are snapped to whole pixels by the Integer-based Point and
' Rectangle types.
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text


Partial Public Class Fusion

#Region "--shapes--"

    ''' <summary>
    ''' Adds one shape to PathOf inside the box (xOf, yOf, wOf, hOf) and returns nothing else. Index
    ''' 0 of the command is the shape number and indices 5 and 6 are the two division counts; the
    ''' fields between them are not read here.
    ''' </summary>
    Sub SH1305(ByVal CommandOf As String, ByVal PathOf As Drawing2D.GraphicsPath, ByVal xOf As Single, ByVal yOf As Single, ByVal wOf As Single, ByVal hOf As Single)
        ' Any exception, such as a command with fewer than seven fields or a field that is not
        ' numeric, goes to the empty Catch. The method then returns quietly, and PathOf keeps
        ' whatever segments were already added.
        Try
            'SH1305,shape#,bevel%,roundedCornerFactor#,bottomP#,nostroke?,divideCol#,divideRow#
            Dim shapeNum As Integer
            Dim shapeSTR() As String = Split(CommandOf, ",")
            ' The string fields are converted to Integer implicitly, so "4" becomes 4 and
            ' fractional text is rounded; text that cannot convert throws.
            shapeNum = shapeSTR(0)
            Dim divideCol As Integer = shapeSTR(5)
            Dim divideRow As Integer = shapeSTR(6)
            ' Counts below 2 are raised to 2, so no marker divides by zero or a negative number
            ' and no marker is more than half the box. For example, wOf 100 with divideRow 1 gives
            ' markerH1 50 rather than 100.
            If divideCol < 2 Then
                divideCol = 2
            End If
            If divideRow < 2 Then
                divideRow = 2
            End If
            'angular-rect
            PathOf.StartFigure()
            ' Rectangle and the Point values below take Integer coordinates, so each Single sum is
            ' rounded to a whole pixel when it is built.
            Dim blankRect As New Rectangle(xOf, yOf, wOf, hOf)
            Select Case shapeNum
                ' Here markerH1 is the width divided by divideRow and markerV1 is the height
                ' divided by divideCol. The points trace the outer outline with the top-left and
                ' bottom-right corners cut, then the inner edges of a front face and the diagonal
                ' to the top-right corner. With wOf 100, hOf 80 and both counts 4, markerH1 is 25
                ' and markerV1 is 20, giving
                ' (25,0),(100,0),(100,60),(75,80),(0,80),(0,20),(75,20),(100,0),(75,20),(75,80),(0,80),(0,20),(25,0)
                ' relative to the box.
                Case 1030 'RIGHT-FOLD
                    Dim markerH1 As Single = wOf / divideRow
                    Dim markerV1 As Single = hOf / divideCol
                    Dim pointsOf() As Point = {New Point(xOf + markerH1, yOf), New Point(xOf + wOf, yOf), New Point(xOf + wOf, yOf + hOf - markerV1), _
                        New Point(xOf + wOf - markerH1, yOf + hOf), New Point(xOf, yOf + hOf), New Point(xOf, yOf + markerV1), New Point(xOf + wOf - markerH1, yOf + markerV1), _
                        New Point(xOf + wOf, yOf), New Point(xOf + wOf - markerH1, yOf + markerV1), New Point(xOf + wOf - markerH1, yOf + hOf), New Point(xOf, yOf + hOf), New Point(xOf, yOf + markerV1), New Point(xOf + markerH1, yOf)}
                    PathOf.AddLines(pointsOf)
                ' First adds the front face (x, y+markerV1, w-markerH1, h-markerV1) as its own
                ' closed rectangle figure, then the same point list as case 1030. In the 100 by 80
                ' example with counts 4, that face is 75 wide and 60 high at (0,20).
                Case 1040 'CHAMFER
                    Dim markerH1 As Single = wOf / divideRow
                    Dim markerV1 As Single = hOf / divideCol
                    blankRect = New Rectangle(xOf, yOf + markerV1, wOf - markerH1, hOf - markerV1)
                    PathOf.AddRectangle(blankRect)

                    Dim pointsOf() As Point = {New Point(xOf + markerH1, yOf), New Point(xOf + wOf, yOf), New Point(xOf + wOf, yOf + hOf - markerV1), _
                        New Point(xOf + wOf - markerH1, yOf + hOf), New Point(xOf, yOf + hOf), New Point(xOf, yOf + markerV1), New Point(xOf + wOf - markerH1, yOf + markerV1), _
                        New Point(xOf + wOf, yOf), New Point(xOf + wOf - markerH1, yOf + markerV1), New Point(xOf + wOf - markerH1, yOf + hOf), New Point(xOf, yOf + hOf), New Point(xOf, yOf + markerV1), New Point(xOf + markerH1, yOf)}
                    PathOf.AddLines(pointsOf)
                ' Draws a cone with an elliptical top. The ellipse is markerV1 high, and both side
                ' lines start at markerV2, half that height, where the ellipse is widest; they
                ' meet at the bottom centre. With hOf 80 and divideCol 4, the ellipse spans 0 to
                ' 20 and the lines start at 10.
                Case 1050 'CYLINDER-UP
                    Dim markerV1 As Single = hOf / divideCol
                    Dim markerV2 As Single = hOf / (divideCol * 2)
                    PathOf.AddLine(xOf, yOf + markerV2, xOf + wOf / 2, yOf + hOf)
                    ' AddEllipse adds its own closed figure, so the two side lines are separate
                    ' from it, and CloseFigure only closes the last open figure.
                    PathOf.AddEllipse(xOf, yOf, wOf, markerV1)
                    PathOf.AddLine(xOf + wOf, yOf + markerV2, xOf + wOf / 2, yOf + hOf)
                ' Mirror of 1050: the apex is at the top centre and the ellipse is at the bottom.
                ' The ellipse is given a negative height, so its box runs upward from y+hOf by
                ' markerV1, and the side lines end at its widest point, hOf-markerV2.
                Case 1060 'CYLINDER-DOWN
                    Dim markerV1 As Single = hOf / divideCol
                    Dim markerV2 As Single = hOf / (divideCol * 2)
                    PathOf.AddLine(xOf + wOf / 2, yOf, xOf, yOf + hOf - markerV2)
                    PathOf.AddEllipse(xOf, yOf + hOf, wOf, -markerV1)
                    PathOf.AddLine(xOf + wOf / 2, yOf, xOf + wOf, yOf + hOf - markerV2)
                ' Two vertical sides between a top ellipse and a bottom ellipse. Here markerV2 is
                ' markerV1 divided by divideRow, so the sides meet the ellipses at their widest
                ' points only when divideRow is 2. With hOf 80, divideCol 4 and divideRow 4, the
                ' ellipses are 20 high and the sides run from 5 to 75.
                Case 1070 'CYLINDER-SIDE
                    Dim markerV1 As Single = hOf / divideCol
                    Dim markerV2 As Single = markerV1 / divideRow
                    PathOf.AddLine(xOf, yOf + markerV2, xOf, yOf + hOf - markerV2)
                    PathOf.AddEllipse(xOf, yOf, wOf, markerV1)
                    PathOf.AddLine(xOf + wOf, yOf + markerV2, xOf + wOf, yOf + hOf - markerV2)
                    PathOf.AddEllipse(xOf, yOf + hOf, wOf, -markerV1)
                ' Two panels split by a vertical line at x+markerH1, with the right panel's top
                ' and bottom edges sloping in by markerV2. Both panels share the fold point
                ' (x+markerH1, y+markerV1), which is joined to the right edge at markerV2 and to
                ' the left point (x, y+markerV2). The list ends at that left point, and
                ' CloseFigure adds the line back to (x+markerH1, y).
                Case 1080 'FOLD-IN-MIDDLE
                    Dim markerH1 As Single = wOf / divideRow
                    Dim markerV1 As Single = hOf / divideCol
                    Dim markerV2 As Single = hOf / (divideCol * 2)
                    Dim pointsOf() As Point = {New Point(xOf + markerH1, yOf), New Point(xOf + wOf, yOf + markerV2), _
                        New Point(xOf + wOf, yOf + hOf - markerV2), New Point(xOf + markerH1, yOf + hOf), _
                        New Point(xOf + markerH1, yOf + markerV1), New Point(xOf + wOf, yOf + markerV2), _
                        New Point(xOf + markerH1, yOf + markerV1), New Point(xOf + markerH1, yOf + hOf), _
                        New Point(xOf, yOf + markerV2), New Point(xOf + markerH1, yOf + markerV1), New Point(xOf, yOf + markerV2)}
                    PathOf.AddLines(pointsOf)
                ' Like 1080, but the left panel also gets a vertical edge down to y+hOf-markerV2.
                ' The list returns to (x+markerH1, y) itself, so the figure is already closed when
                ' CloseFigure runs.
                Case 1090 'FOLD-IN-MIDDLE-REV
                    Dim markerH1 As Single = wOf / divideRow
                    Dim markerV1 As Single = hOf / divideCol
                    Dim markerV2 As Single = hOf / (divideCol * 2)
                    Dim pointsOf() As Point = {New Point(xOf + markerH1, yOf), New Point(xOf + wOf, yOf + markerV2), _
                        New Point(xOf + wOf, yOf + hOf - markerV2), New Point(xOf + markerH1, yOf + hOf), _
                        New Point(xOf + markerH1, yOf + markerV1), New Point(xOf + wOf, yOf + markerV2), _
                        New Point(xOf + markerH1, yOf + markerV1), New Point(xOf + markerH1, yOf + hOf), _
                        New Point(xOf, yOf + hOf - markerV2), New Point(xOf, yOf + markerV2), New Point(xOf + markerH1, yOf + markerV1), _
                        New Point(xOf, yOf + markerV2), New Point(xOf + markerH1, yOf)}
                    PathOf.AddLines(pointsOf)
                ' Uses the same markers and point list as case 1030.
                Case 1100 'FOLD-IN-ANG-LT-RT
                    Dim markerH1 As Single = wOf / divideRow
                    Dim markerV1 As Single = hOf / divideCol
                    Dim pointsOf() As Point = {New Point(xOf + markerH1, yOf), New Point(xOf + wOf, yOf), New Point(xOf + wOf, yOf + hOf - markerV1), _
                        New Point(xOf + wOf - markerH1, yOf + hOf), New Point(xOf, yOf + hOf), New Point(xOf, yOf + markerV1), New Point(xOf + wOf - markerH1, yOf + markerV1), _
                        New Point(xOf + wOf, yOf), New Point(xOf + wOf - markerH1, yOf + markerV1), New Point(xOf + wOf - markerH1, yOf + hOf), _
                        New Point(xOf, yOf + hOf), New Point(xOf, yOf + markerV1), New Point(xOf + markerH1, yOf)}
                    PathOf.AddLines(pointsOf)
                ' Uses the same front rectangle and point list as case 1040.
                Case 1110 'FOLD-IN-ANG-LT-RT-CHAMFER
                    Dim markerH1 As Single = wOf / divideRow
                    Dim markerV1 As Single = hOf / divideCol
                    blankRect = New Rectangle(xOf, yOf + markerV1, wOf - markerH1, hOf - markerV1)
                    PathOf.AddRectangle(blankRect)

                    Dim pointsOf() As Point = {New Point(xOf + markerH1, yOf), New Point(xOf + wOf, yOf), New Point(xOf + wOf, yOf + hOf - markerV1), _
                        New Point(xOf + wOf - markerH1, yOf + hOf), New Point(xOf, yOf + hOf), New Point(xOf, yOf + markerV1), New Point(xOf + wOf - markerH1, yOf + markerV1), _
                        New Point(xOf + wOf, yOf), New Point(xOf + wOf - markerH1, yOf + markerV1), New Point(xOf + wOf - markerH1, yOf + hOf), _
                        New Point(xOf, yOf + hOf), New Point(xOf, yOf + markerV1), New Point(xOf + markerH1, yOf)}
                    PathOf.AddLines(pointsOf)
                ' The roles swap here: markerH1 uses divideCol, markerV2 uses divideRow, and
                ' markerV1 is a fixed fourteenth of the height. The right end is a blunt point
                ' between x+wOf-markerH1 and the right edge, and the left edge is inset by
                ' markerV2 at top and bottom. With wOf 100, hOf 84, divideCol 5 and divideRow 4,
                ' the points are (80,84),(100,78),(100,6),(80,0),(0,21),(0,63),(80,84).
                Case 1120 '"HOMEPLATE
                    Dim markerH1 As Single = wOf / divideCol
                    Dim markerV1 As Single = hOf / 14
                    Dim markerV2 As Single = hOf / divideRow
                    Dim pointsOf() As Point = {New Point(xOf + wOf - markerH1, yOf + hOf), New Point(xOf + wOf, yOf + hOf - markerV1), _
                            New Point(xOf + wOf, yOf + markerV1), New Point(xOf + wOf - markerH1, yOf), _
                            New Point(xOf, yOf + markerV2), _
                            New Point(xOf, yOf + hOf - markerV2), _
                            New Point(xOf + wOf - markerH1, yOf + hOf)}
                    PathOf.AddLines(pointsOf)
                ' Horizontal mirror of 1120: the blunt point is at the left edge and the inset
                ' edge is at the right.
                Case 1130 '"LEFT-ARROW
                    Dim markerH1 As Single = wOf / divideCol
                    Dim markerV1 As Single = hOf / 14
                    Dim markerV2 As Single = hOf / divideRow
                    Dim pointsOf() As Point = {New Point(xOf + markerH1, yOf + hOf), New Point(xOf, yOf + hOf - markerV1), _
                            New Point(xOf, yOf + markerV1), New Point(xOf + markerH1, yOf), _
                            New Point(xOf + wOf, yOf + markerV2), _
                            New Point(xOf + wOf, yOf + hOf - markerV2), _
                            New Point(xOf + markerH1, yOf + hOf)}
                    PathOf.AddLines(pointsOf)
                ' Same outline as 1120, plus a full-height line at x+wOf-markerH1. AddLine joins
                ' it to the open figure, so the path runs from the last point (x+wOf-markerH1,
                ' y+hOf) up to the top of that line and back down.
                Case 1140 '"ARROW-POINTS-RIGHT
                    Dim markerH1 As Single = wOf / divideCol
                    Dim markerV1 As Single = hOf / 14
                    Dim markerV2 As Single = hOf / divideRow
                    Dim pointsOf() As Point = {New Point(xOf + wOf - markerH1, yOf + hOf), New Point(xOf + wOf, yOf + hOf - markerV1), _
                            New Point(xOf + wOf, yOf + markerV1), New Point(xOf + wOf - markerH1, yOf), _
                            New Point(xOf, yOf + markerV2), _
                            New Point(xOf, yOf + hOf - markerV2), _
                            New Point(xOf + wOf - markerH1, yOf + hOf)}
                    PathOf.AddLines(pointsOf)
                    PathOf.AddLine(xOf + wOf - markerH1, yOf, xOf + wOf - markerH1, yOf + hOf)
                ' Mirror of 1140, with the dividing line at x+markerH1.
                Case 1150 '"ARROW-POINTS-LEFT
                    Dim markerH1 As Single = wOf / divideCol
                    Dim markerV1 As Single = hOf / 14
                    Dim markerV2 As Single = hOf / divideRow
                    Dim pointsOf() As Point = {New Point(xOf + markerH1, yOf + hOf), New Point(xOf, yOf + hOf - markerV1), _
                            New Point(xOf, yOf + markerV1), New Point(xOf + markerH1, yOf), _
                            New Point(xOf + wOf, yOf + markerV2), _
                            New Point(xOf + wOf, yOf + hOf - markerV2), _
                            New Point(xOf + markerH1, yOf + hOf)}
                    PathOf.AddLines(pointsOf)
                    PathOf.AddLine(xOf + markerH1, yOf, xOf + markerH1, yOf + hOf)
                ' Uses two horizontal markers, the width over divideRow and the width over
                ' divideCol, and fixed quarter and half heights. The list returns to (x+markerH1,
                ' y+hOf-markerV2) several times, so the lines to the lower left, the right edge
                ' and the top all fan out from it. With wOf 100, divideRow 4 and divideCol 5, that
                ' point is at x 25 and the inner top-left point is at x 20.
                Case 1160 'VERT-NOTCH
                    Dim markerH1 As Single = wOf / divideRow
                    Dim markerH2 As Single = wOf / divideCol
                    Dim markerV1 As Single = hOf / 2
                    Dim markerV2 As Single = hOf / 4
                    Dim pointsOf() As Point = {New Point(xOf + markerH1, yOf + hOf), New Point(xOf + markerH1, yOf + hOf - markerV2), _
                            New Point(xOf + markerH2, yOf + markerV2), _
                            New Point(xOf, yOf + hOf - markerV2), _
                            New Point(xOf, yOf + hOf), _
                            New Point(xOf + markerH1, yOf + hOf), _
                            New Point(xOf + wOf, yOf + hOf - markerV2), _
                            New Point(xOf + wOf, yOf + markerV1), _
                            New Point(xOf + markerH1, yOf + hOf - markerV2), _
                            New Point(xOf + wOf, yOf + markerV1), _
                            New Point(xOf + wOf - markerH2, yOf), _
                            New Point(xOf + markerH2, yOf + markerV2), _
                            New Point(xOf + markerH1, yOf + hOf - markerV2), _
                            New Point(xOf + markerH1, yOf + hOf)}
                    PathOf.AddLines(pointsOf)
                ' An outline through seven outer points, then spokes. The list returns to the hub
                ' (x+wOf/2, y+hOf/2.2) between visits to the top point, the right point and the
                ' bottom middle, so lines radiate from it. Only markerH2 and markerV1 depend on
                ' the division counts; the rest are fixed fractions of the box.
                Case 1170 'STAR-POINTS
                    Dim markerH1 As Single = wOf / 2
                    Dim markerH2 As Single = wOf / divideCol
                    Dim markerH3 As Single = wOf / 5
                    Dim markerH4 As Single = wOf / 20
                    Dim markerV1 As Single = hOf / divideRow
                    Dim markerV2 As Single = hOf / 40
                    Dim markerV3 As Single = hOf / 3
                    Dim markerV4 As Single = hOf / 2.2
                    Dim markerV5 As Single = hOf / 20

                    Dim pointsOf() As Point = {New Point(xOf + markerH1, yOf + hOf - markerV2), _
                            New Point(xOf + wOf - markerH4, yOf + hOf), _
                            New Point(xOf + wOf, yOf + markerV1), _
                            New Point(xOf + wOf - markerH2, yOf + markerV5), _
                            New Point(xOf + markerH3, yOf), _
                            New Point(xOf, yOf + markerV4), _
                            New Point(xOf, yOf + hOf), _
                            New Point(xOf + markerH1, yOf + hOf - markerV2), _
                            New Point(xOf + markerH1, yOf + markerV4), _
                            New Point(xOf + markerH3, yOf), _
                            New Point(xOf + markerH1, yOf + markerV4), _
                            New Point(xOf + wOf, yOf + markerV1), _
                            New Point(xOf + markerH1, yOf + markerV4), _
                            New Point(xOf + markerH1, yOf + hOf - markerV2)}
                    PathOf.AddLines(pointsOf)
                ' Any other shape number draws both diagonals of the box and its outline
                ' rectangle, so an unknown number still produces visible geometry.
                Case Else
                    PathOf.AddLine(xOf, yOf, xOf + wOf, yOf + hOf)
                    PathOf.AddLine(xOf, yOf + hOf, xOf + wOf, yOf)
                    PathOf.AddRectangle(blankRect)
            End Select

            ' Closes the last open figure by joining its end back to its start; figures added by
            ' AddRectangle and AddEllipse are already closed.
            PathOf.CloseFigure()
        Catch ex As Exception
        End Try
    End Sub



#End Region


End Class
