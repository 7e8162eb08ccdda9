' Adds one outline shape to a caller-supplied GraphicsPath, chosen by an integer code and scaled
' to the box given by a left, top, width and height. Codes in the first group trace a smooth
' closed curve through four to six points on or inside the box, and some of them add a straight
' stroke. Codes in the second group chain mirrored pairs of cubic Bezier curves, repeating them
' with a horizontal control offset that shifts on each pass. Any other code draws a rectangle with
' crossed diagonals. The single method starts a new figure before drawing and closes all figures
' at the end, and it catches and discards every exception.
Option Strict Off
Option Explicit On
Imports System
Imports Microsoft.VisualBasic
Imports System.Math
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Partial Public Class Fusion
    ''' <summary>
    ''' IndexOf selects the shape. xOf and yOf give the top-left corner, and wOf and hOf give the
    ''' extent. Every point is a fraction of wOf or hOf added to the corner. Nothing is returned:
    ''' the figures are appended to PathOf, which the caller owns and later strokes or fills. No
    ''' size is checked, so a negative width or height simply mirrors the points across the corner,
    ''' and a zero size collapses them onto it.
    ''' </summary>
    Public Sub SH1310(ByVal IndexOf As Integer, ByVal PathOf As GraphicsPath, ByVal xOf As Single, ByVal yOf As Single, ByVal wOf As Single, ByVal hOf As Single)
        ' Any exception is caught below and discarded, such as a null PathOf or a coordinate too
        ' large to narrow to Integer. The path keeps whatever segments were added before the
        ' failure, and the caller is not told.
        Try
            ' Starting a figure here stops the first curve or line of this shape from being
            ' joined, by a connecting line, to an open figure the path may already hold.
            PathOf.StartFigure()
            Dim I As Long, OutR1 As Single, OutR2 As Single, InR1 As Single, InR2 As Single, InR3 As Single
            Dim InW1 As Single, InW2 As Single
            ' InOffsetX moves the first control point of each left Bezier rightward and the
            ' matching control of each right Bezier leftward. Being an Integer, it rounds each
            ' product assigned to it, halves to even: with wOf = 101, OutR1 = 50.5 becomes 50. It
            ' starts at 0, so the first pass of every loop is unshifted.
            Dim InOffsetX As Integer = 0
            ' Option Strict Off lets the Single arguments narrow to Integer here, and VB rounds
            ' halves to even, so a width of 10.5 becomes 10 and 11.5 becomes 12. Only the fallback
            ' shape reads this rectangle.
            Dim ShapeBounds As Rectangle = New Rectangle(xOf, yOf, wOf, hOf)
            ' Point holds integers, so each sum such as xOf + OutR1 is rounded as a whole when a
            ' Point is built. Small boxes therefore lose proportions: with wOf = 10, wOf / 3 lands
            ' on 3 rather than 3.33.
            Dim polygonPoints() As System.Drawing.Point
            ' The outer Select picks the drawing family and the inner one the proportions. Every
            ' code in an outer list has its own inner case, so a new code must be listed in both
            ' places.
            Select Case IndexOf
                ' Closed-spline family: each case places four to six points and passes them to
                ' AddClosedCurve. That call draws a smooth closed curve through every point and
                ' back to the first, with the default tension.
                Case 1030, 1040, 1050, 1060, 1070, 1080, 1220, 1230, 1240
                    Select Case IndexOf
                        ' Points sit at the midpoints of the four sides, giving a rounded diamond.
                        ' For a box at 0,0 sized 80 by 40 they are (0,20), (40,0), (80,20) and
                        ' (40,40). The stroke runs down the middle from (40,10) to (40,34),
                        ' because 40 - 10 + 4 = 34.
                        Case 1030 : OutR1 = wOf / 2.0 : OutR2 = hOf / 2.0 : InR1 = hOf / 4.0 : InR2 = hOf / 10.0
                            ReDim polygonPoints(3)
                            polygonPoints(0) = New System.Drawing.Point(xOf + 0, yOf + OutR2)
                            polygonPoints(1) = New System.Drawing.Point(xOf + OutR1, yOf + 0)
                            polygonPoints(2) = New System.Drawing.Point(xOf + wOf, yOf + OutR2)
                            polygonPoints(3) = New System.Drawing.Point(xOf + wOf - OutR1, yOf + hOf)
                            PathOf.AddClosedCurve(polygonPoints)
                            ' The closed curve is already a closed figure, so this stroke is added
                            ' after it and is not connected to the outline.
                            PathOf.AddLine(xOf + OutR1, yOf + InR1, xOf + OutR1, yOf + hOf - InR1 + InR2)
                        ' Thirds instead of halves skew the outline: the top point sits a third
                        ' across and the bottom point two thirds across. The stroke becomes a
                        ' diagonal from (xOf + wOf/3, yOf + hOf/4) to (xOf + 2wOf/3, yOf +
                        ' 0.85hOf).
                        Case 1040 : OutR1 = wOf / 3.0 : OutR2 = hOf / 3.0 : InR1 = hOf / 4.0 : InR2 = hOf / 10.0
                            ReDim polygonPoints(3)
                            polygonPoints(0) = New System.Drawing.Point(xOf + 0, yOf + OutR2)
                            polygonPoints(1) = New System.Drawing.Point(xOf + OutR1, yOf + 0)
                            polygonPoints(2) = New System.Drawing.Point(xOf + wOf, yOf + OutR2)
                            polygonPoints(3) = New System.Drawing.Point(xOf + wOf - OutR1, yOf + hOf)
                            PathOf.AddClosedCurve(polygonPoints)
                            PathOf.AddLine(xOf + OutR1, yOf + InR1, xOf + OutR1 + OutR1, yOf + hOf - InR1 + InR2)
                        ' Quarter-width offsets put the top point at wOf/4 and the bottom at
                        ' 3wOf/4, with the side points a third of the way down. The diagonal now
                        ' runs from hOf/3 to hOf - hOf/3 + hOf/10: for hOf = 60, from y 20 down to
                        ' 46.
                        Case 1050 : OutR1 = wOf / 4.0 : OutR2 = hOf / 3.0 : InR1 = hOf / 3.0 : InR2 = hOf / 10.0
                            ReDim polygonPoints(3)
                            polygonPoints(0) = New System.Drawing.Point(xOf + 0, yOf + OutR2)
                            polygonPoints(1) = New System.Drawing.Point(xOf + OutR1, yOf + 0)
                            polygonPoints(2) = New System.Drawing.Point(xOf + wOf, yOf + OutR2)
                            polygonPoints(3) = New System.Drawing.Point(xOf + wOf - OutR1, yOf + hOf)
                            PathOf.AddClosedCurve(polygonPoints)
                            PathOf.AddLine(xOf + OutR1, yOf + InR1, xOf + OutR1 + OutR1, yOf + hOf - InR1 + InR2)
                        ' Same stroke as 1050, but the left and right points rise to a quarter of
                        ' the height.
                        Case 1060 : OutR1 = wOf / 4.0 : OutR2 = hOf / 4.0 : InR1 = hOf / 3.0 : InR2 = hOf / 10.0
                            ReDim polygonPoints(3)
                            polygonPoints(0) = New System.Drawing.Point(xOf + 0, yOf + OutR2)
                            polygonPoints(1) = New System.Drawing.Point(xOf + OutR1, yOf + 0)
                            polygonPoints(2) = New System.Drawing.Point(xOf + wOf, yOf + OutR2)
                            polygonPoints(3) = New System.Drawing.Point(xOf + wOf - OutR1, yOf + hOf)
                            PathOf.AddClosedCurve(polygonPoints)
                            PathOf.AddLine(xOf + OutR1, yOf + InR1, xOf + OutR1 + OutR1, yOf + hOf - InR1 + InR2)
                        ' Dividing by 1.2 puts the side points at five sixths of the height. The
                        ' stroke ends at hOf - hOf/3 + hOf/6, also five sixths, so it finishes
                        ' level with them: for hOf = 60, both are at 50.
                        Case 1070 : OutR1 = wOf / 4.0 : OutR2 = hOf / 1.2 : InR1 = hOf / 3.0 : InR2 = hOf / 6.0
                            ReDim polygonPoints(3)
                            polygonPoints(0) = New System.Drawing.Point(xOf + 0, yOf + OutR2)
                            polygonPoints(1) = New System.Drawing.Point(xOf + OutR1, yOf + 0)
                            polygonPoints(2) = New System.Drawing.Point(xOf + wOf, yOf + OutR2)
                            polygonPoints(3) = New System.Drawing.Point(xOf + wOf - OutR1, yOf + hOf)
                            PathOf.AddClosedCurve(polygonPoints)
                            PathOf.AddLine(xOf + OutR1, yOf + InR1, xOf + OutR1 + OutR1, yOf + hOf - InR1 + InR2)
                        ' Side points sit at a fifth of the height, and only the spline outline is
                        ' added, with no stroke.
                        Case 1080 : OutR1 = wOf / 3.0 : OutR2 = hOf / 5.0 : InR1 = hOf / 4.0 : InR2 = hOf / 10.0
                            ReDim polygonPoints(3)
                            polygonPoints(0) = New System.Drawing.Point(xOf + 0, yOf + OutR2)
                            polygonPoints(1) = New System.Drawing.Point(xOf + OutR1, yOf + 0)
                            polygonPoints(2) = New System.Drawing.Point(xOf + wOf, yOf + OutR2)
                            polygonPoints(3) = New System.Drawing.Point(xOf + wOf - OutR1, yOf + hOf)
                            PathOf.AddClosedCurve(polygonPoints)
                        ' Six points in turn: the left edge a third down, top center, three
                        ' quarters across at mid-height, bottom center, the left edge at
                        ' mid-height, and then an inner point a quarter across. The inner point
                        ' makes the curve fold back inward before it closes. For a 100 by 60 box
                        ' they are (0,20), (50,0), (75,30), (50,60), (0,30) and (25,20).
                        Case 1220 : OutR1 = wOf / 2.0 : InW1 = wOf / 4.0 : InW2 = wOf / 4.0 : OutR2 = hOf / 2.0 : InR1 = hOf / 3.0 : InR2 = hOf / 5.0
                            ReDim polygonPoints(5)
                            polygonPoints(0) = New System.Drawing.Point(xOf + 0, yOf + InR1)
                            polygonPoints(1) = New System.Drawing.Point(xOf + OutR1, yOf + 0)
                            polygonPoints(2) = New System.Drawing.Point(xOf + wOf - InW2, yOf + OutR2)
                            polygonPoints(3) = New System.Drawing.Point(xOf + OutR1, yOf + hOf)
                            polygonPoints(4) = New System.Drawing.Point(xOf + 0, yOf + OutR2)
                            polygonPoints(5) = New System.Drawing.Point(xOf + InW1, yOf + InR1)
                            PathOf.AddClosedCurve(polygonPoints)
                            ' A vertical center stroke from a fifth of the height down to two
                            ' thirds: for hOf = 60, from y 12 to 40.
                            PathOf.AddLine(xOf + OutR1, yOf + InR2, xOf + OutR1, yOf + hOf - InR1)
                        ' The same six points as 1220, without the center stroke.
                        Case 1230 : OutR1 = wOf / 2.0 : InW1 = wOf / 4.0 : InW2 = wOf / 4.0 : OutR2 = hOf / 2.0 : InR1 = hOf / 3.0 : InR2 = hOf / 5.0
                            ReDim polygonPoints(5)
                            polygonPoints(0) = New System.Drawing.Point(xOf + 0, yOf + InR1)
                            polygonPoints(1) = New System.Drawing.Point(xOf + OutR1, yOf + 0)
                            polygonPoints(2) = New System.Drawing.Point(xOf + wOf - InW2, yOf + OutR2)
                            polygonPoints(3) = New System.Drawing.Point(xOf + OutR1, yOf + hOf)
                            polygonPoints(4) = New System.Drawing.Point(xOf + 0, yOf + OutR2)
                            polygonPoints(5) = New System.Drawing.Point(xOf + InW1, yOf + InR1)
                            PathOf.AddClosedCurve(polygonPoints)
                        ' Leaves out the inner sixth point, so the spline closes from the
                        ' left-edge midpoint directly to the first point.
                        Case 1240 : OutR1 = wOf / 2.0 : InW1 = wOf / 4.0 : InW2 = wOf / 4.0 : OutR2 = hOf / 2.0 : InR1 = hOf / 3.0 : InR2 = hOf / 5.0
                            ReDim polygonPoints(4)
                            polygonPoints(0) = New System.Drawing.Point(xOf + 0, yOf + InR1)
                            polygonPoints(1) = New System.Drawing.Point(xOf + OutR1, yOf + 0)
                            polygonPoints(2) = New System.Drawing.Point(xOf + wOf - InW2, yOf + OutR2)
                            polygonPoints(3) = New System.Drawing.Point(xOf + OutR1, yOf + hOf)
                            polygonPoints(4) = New System.Drawing.Point(xOf + 0, yOf + OutR2)
                            PathOf.AddClosedCurve(polygonPoints)
                    End Select
                ' Bezier family: each pass adds two cubic curves of four points each (start, two
                ' controls, end). The left curve climbs from a bottom anchor to a top anchor with
                ' its controls pulled toward the left edge. The right curve mirrors it, running
                ' down along the right edge. The figure stays open, so GDI+ links each curve's
                ' start to the previous end with a straight line, and the passes chain into one
                ' outline.
                Case 1300, 1310, 1320, 1330, 1340, 1350, 1360, 1370, 1380, 1390, 1400, 1410, 1420, 1430
                    Select Case IndexOf
                        ' Anchors sit at the horizontal center, first controls a third of the way
                        ' down and second controls halfway. For a 100 by 60 box the left curve is
                        ' (50,60), (0,20), (0,30), (50,0) and the right is (50,0), (100,30),
                        ' (100,20), (50,60). The curves therefore meet at the top and bottom
                        ' centers with zero-length links.
                        Case 1300
                            OutR1 = wOf / 2.0 : InR1 = hOf / 3.0 : InR2 = hOf / 2.0
                            ' The offset is updated after drawing, so the passes use 0, 0 and
                            ' OutR1. The unshifted lens is drawn twice, overlapping. The third
                            ' pass moves both shifted controls to the center, so each curve leaves
                            ' or reaches its bottom anchor heading straight up or down.
                            For I = 0 To 2
                                ReDim polygonPoints(3)
                                polygonPoints(0) = New System.Drawing.Point(xOf + OutR1, yOf + hOf)
                                polygonPoints(1) = New System.Drawing.Point(xOf + InOffsetX, yOf + InR1)
                                polygonPoints(2) = New System.Drawing.Point(xOf + 0, yOf + InR2)
                                polygonPoints(3) = New System.Drawing.Point(xOf + OutR1, yOf + 0)
                                ' With exactly four points, AddBeziers adds one cubic curve. The
                                ' point count must be one plus a multiple of three, or the call
                                ' throws, and the Catch would swallow that.
                                PathOf.AddBeziers(polygonPoints)
                                ' Right-hand mirror: every x is measured back from xOf + wOf and
                                ' the point order is reversed, so this curve runs top to bottom
                                ' and continues the chain.
                                ReDim polygonPoints(3)
                                polygonPoints(0) = New System.Drawing.Point(xOf + wOf - OutR1, yOf + 0)
                                polygonPoints(1) = New System.Drawing.Point(xOf + wOf - 0, yOf + InR2)
                                polygonPoints(2) = New System.Drawing.Point(xOf + wOf - InOffsetX, yOf + InR1)
                                polygonPoints(3) = New System.Drawing.Point(xOf + wOf - OutR1, yOf + hOf)
                                PathOf.AddBeziers(polygonPoints)
                                ' The next pass's offset comes from this pass's counter, so it
                                ' lags one step behind I: with wOf = 100, a 0 To 2 loop draws with
                                ' offsets 0, 0 and 50.
                                InOffsetX = OutR1 * I
                            Next
                        ' Starting the loop at 1 gives only two passes, at offsets 0 and OutR1:
                        ' one plain lens and one with centered controls.
                        Case 1310
                            OutR1 = wOf / 2.0 : InR1 = hOf / 3.0 : InR2 = hOf / 2.0
                            For I = 1 To 2
                                ReDim polygonPoints(3)
                                polygonPoints(0) = New System.Drawing.Point(xOf + OutR1, yOf + hOf)
                                polygonPoints(1) = New System.Drawing.Point(xOf + InOffsetX, yOf + InR1)
                                polygonPoints(2) = New System.Drawing.Point(xOf + 0, yOf + InR2)
                                polygonPoints(3) = New System.Drawing.Point(xOf + OutR1, yOf + 0)
                                PathOf.AddBeziers(polygonPoints)
                                ReDim polygonPoints(3)
                                polygonPoints(0) = New System.Drawing.Point(xOf + wOf - OutR1, yOf + 0)
                                polygonPoints(1) = New System.Drawing.Point(xOf + wOf - 0, yOf + InR2)
                                polygonPoints(2) = New System.Drawing.Point(xOf + wOf - InOffsetX, yOf + InR1)
                                polygonPoints(3) = New System.Drawing.Point(xOf + wOf - OutR1, yOf + hOf)
                                PathOf.AddBeziers(polygonPoints)
                                InOffsetX = OutR1 * I
                            Next
                        Case 1320
                            OutR1 = wOf / 2.0 : InR1 = hOf / 3.0 : InR2 = hOf / 2.0
                            ' A fourth pass uses offset 2 * OutR1, the full width. For wOf = 100
                            ' the left curve's first control moves to x 100 and the right curve's
                            ' matching control to x 0. Each curve then swings toward the far edge
                            ' before returning, which turns its bulge into an S.
                            For I = 0 To 3
                                ReDim polygonPoints(3)
                                polygonPoints(0) = New System.Drawing.Point(xOf + OutR1, yOf + hOf)
                                polygonPoints(1) = New System.Drawing.Point(xOf + InOffsetX, yOf + InR1)
                                polygonPoints(2) = New System.Drawing.Point(xOf + 0, yOf + InR2)
                                polygonPoints(3) = New System.Drawing.Point(xOf + OutR1, yOf + 0)
                                PathOf.AddBeziers(polygonPoints)
                                ReDim polygonPoints(3)
                                polygonPoints(0) = New System.Drawing.Point(xOf + wOf - OutR1, yOf + 0)
                                polygonPoints(1) = New System.Drawing.Point(xOf + wOf - 0, yOf + InR2)
                                polygonPoints(2) = New System.Drawing.Point(xOf + wOf - InOffsetX, yOf + InR1)
                                polygonPoints(3) = New System.Drawing.Point(xOf + wOf - OutR1, yOf + hOf)
                                PathOf.AddBeziers(polygonPoints)
                                InOffsetX = OutR1 * I
                            Next
                        ' Second controls rise to a fifth of the height. The 0 To 2 loop is
                        ' followed by a 1 To 2 loop, giving five passes with offsets 0, 0, OutR1,
                        ' 0 and OutR1.
                        Case 1330
                            OutR1 = wOf / 2.0 : InR1 = hOf / 3.0 : InR2 = hOf / 5.0
                            For I = 0 To 2
                                ReDim polygonPoints(3)
                                polygonPoints(0) = New System.Drawing.Point(xOf + OutR1, yOf + hOf)
                                polygonPoints(1) = New System.Drawing.Point(xOf + InOffsetX, yOf + InR1)
                                polygonPoints(2) = New System.Drawing.Point(xOf + 0, yOf + InR2)
                                polygonPoints(3) = New System.Drawing.Point(xOf + OutR1, yOf + 0)
                                PathOf.AddBeziers(polygonPoints)
                                ReDim polygonPoints(3)
                                polygonPoints(0) = New System.Drawing.Point(xOf + wOf - OutR1, yOf + 0)
                                polygonPoints(1) = New System.Drawing.Point(xOf + wOf - 0, yOf + InR2)
                                polygonPoints(2) = New System.Drawing.Point(xOf + wOf - InOffsetX, yOf + InR1)
                                polygonPoints(3) = New System.Drawing.Point(xOf + wOf - OutR1, yOf + hOf)
                                PathOf.AddBeziers(polygonPoints)
                                InOffsetX = OutR1 * I
                            Next
                            ' Resetting restarts the lag so the second loop begins unshifted.
                            ' Without the reset, its first pass would use the 2 * OutR1 left by
                            ' the first loop.
                            InOffsetX = 0
                            For I = 1 To 2
                                ReDim polygonPoints(3)
                                polygonPoints(0) = New System.Drawing.Point(xOf + OutR1, yOf + hOf)
                                polygonPoints(1) = New System.Drawing.Point(xOf + InOffsetX, yOf + InR1)
                                polygonPoints(2) = New System.Drawing.Point(xOf + 0, yOf + InR2)
                                polygonPoints(3) = New System.Drawing.Point(xOf + OutR1, yOf + 0)
                                PathOf.AddBeziers(polygonPoints)
                                ReDim polygonPoints(3)
                                polygonPoints(0) = New System.Drawing.Point(xOf + wOf - OutR1, yOf + 0)
                                polygonPoints(1) = New System.Drawing.Point(xOf + wOf - 0, yOf + InR2)
                                polygonPoints(2) = New System.Drawing.Point(xOf + wOf - InOffsetX, yOf + InR1)
                                polygonPoints(3) = New System.Drawing.Point(xOf + wOf - OutR1, yOf + hOf)
                                PathOf.AddBeziers(polygonPoints)
                                InOffsetX = OutR1 * I
                            Next
                        ' Same proportions as 1330 but only the first loop: offsets 0, 0 and
                        ' OutR1.
                        Case 1340
                            OutR1 = wOf / 2.0 : InR1 = hOf / 3.0 : InR2 = hOf / 5.0
                            For I = 0 To 2
                                ReDim polygonPoints(3)
                                polygonPoints(0) = New System.Drawing.Point(xOf + OutR1, yOf + hOf)
                                polygonPoints(1) = New System.Drawing.Point(xOf + InOffsetX, yOf + InR1)
                                polygonPoints(2) = New System.Drawing.Point(xOf + 0, yOf + InR2)
                                polygonPoints(3) = New System.Drawing.Point(xOf + OutR1, yOf + 0)
                                PathOf.AddBeziers(polygonPoints)
                                ReDim polygonPoints(3)
                                polygonPoints(0) = New System.Drawing.Point(xOf + wOf - OutR1, yOf + 0)
                                polygonPoints(1) = New System.Drawing.Point(xOf + wOf - 0, yOf + InR2)
                                polygonPoints(2) = New System.Drawing.Point(xOf + wOf - InOffsetX, yOf + InR1)
                                polygonPoints(3) = New System.Drawing.Point(xOf + wOf - OutR1, yOf + hOf)
                                PathOf.AddBeziers(polygonPoints)
                                InOffsetX = OutR1 * I
                            Next
                        ' Same proportions as 1330, with passes at offsets 0 and OutR1.
                        Case 1350
                            OutR1 = wOf / 2.0 : InR1 = hOf / 3.0 : InR2 = hOf / 5.0
                            For I = 1 To 2
                                ReDim polygonPoints(3)
                                polygonPoints(0) = New System.Drawing.Point(xOf + OutR1, yOf + hOf)
                                polygonPoints(1) = New System.Drawing.Point(xOf + InOffsetX, yOf + InR1)
                                polygonPoints(2) = New System.Drawing.Point(xOf + 0, yOf + InR2)
                                polygonPoints(3) = New System.Drawing.Point(xOf + OutR1, yOf + 0)
                                PathOf.AddBeziers(polygonPoints)
                                ReDim polygonPoints(3)
                                polygonPoints(0) = New System.Drawing.Point(xOf + wOf - OutR1, yOf + 0)
                                polygonPoints(1) = New System.Drawing.Point(xOf + wOf - 0, yOf + InR2)
                                polygonPoints(2) = New System.Drawing.Point(xOf + wOf - InOffsetX, yOf + InR1)
                                polygonPoints(3) = New System.Drawing.Point(xOf + wOf - OutR1, yOf + hOf)
                                PathOf.AddBeziers(polygonPoints)
                                InOffsetX = OutR1 * I
                            Next
                        ' No loop: a single lens whose offset is written as literal zeros, so
                        ' InOffsetX is not read here.
                        Case 1360
                            OutR1 = wOf / 2.0 : InR1 = hOf / 3.0 : InR2 = hOf / 5.0
                            ReDim polygonPoints(3)
                            polygonPoints(0) = New System.Drawing.Point(xOf + OutR1, yOf + hOf)
                            polygonPoints(1) = New System.Drawing.Point(xOf + 0, yOf + InR1)
                            polygonPoints(2) = New System.Drawing.Point(xOf + 0, yOf + InR2)
                            polygonPoints(3) = New System.Drawing.Point(xOf + OutR1, yOf + 0)
                            PathOf.AddBeziers(polygonPoints)
                            ReDim polygonPoints(3)
                            polygonPoints(0) = New System.Drawing.Point(xOf + wOf - OutR1, yOf + 0)
                            polygonPoints(1) = New System.Drawing.Point(xOf + wOf - 0, yOf + InR2)
                            polygonPoints(2) = New System.Drawing.Point(xOf + wOf - 0, yOf + InR1)
                            polygonPoints(3) = New System.Drawing.Point(xOf + wOf - OutR1, yOf + hOf)
                            PathOf.AddBeziers(polygonPoints)
                        Case 1370
                            ' The anchors move off center: InR1 is now 0.4 of the width, so the
                            ' left curve's anchors are at xOf + 0.4wOf and the right curve's at
                            ' xOf + 0.6wOf. For wOf = 100 the left curve ends at (40,0) and the
                            ' right starts at (60,0). The automatic links therefore add straight
                            ' 20-unit segments across the top and bottom.
                            InR1 = wOf / 2.5 : InR2 = hOf / 3.0 : InR3 = hOf / 5.0
                            ' The offsets step by InR1: for wOf = 100 this loop uses 0, 0 and 40,
                            ' and the loop after the reset uses 0 and 40.
                            For I = 0 To 2
                                ReDim polygonPoints(3)
                                polygonPoints(0) = New System.Drawing.Point(xOf + InR1, yOf + hOf)
                                polygonPoints(1) = New System.Drawing.Point(xOf + InOffsetX, yOf + InR2)
                                polygonPoints(2) = New System.Drawing.Point(xOf + 0, yOf + InR3)
                                polygonPoints(3) = New System.Drawing.Point(xOf + InR1, yOf + 0)
                                PathOf.AddBeziers(polygonPoints)
                                ReDim polygonPoints(3)
                                polygonPoints(0) = New System.Drawing.Point(xOf + wOf - InR1, yOf + 0)
                                polygonPoints(1) = New System.Drawing.Point(xOf + wOf - 0, yOf + InR3)
                                polygonPoints(2) = New System.Drawing.Point(xOf + wOf - InOffsetX, yOf + InR2)
                                polygonPoints(3) = New System.Drawing.Point(xOf + wOf - InR1, yOf + hOf)
                                PathOf.AddBeziers(polygonPoints)
                                InOffsetX = InR1 * I
                            Next
                            ' Reset so the second loop starts unshifted instead of at 2 * InR1,
                            ' which is 80 for wOf = 100.
                            InOffsetX = 0
                            For I = 1 To 2
                                ReDim polygonPoints(3)
                                polygonPoints(0) = New System.Drawing.Point(xOf + InR1, yOf + hOf)
                                polygonPoints(1) = New System.Drawing.Point(xOf + InOffsetX, yOf + InR2)
                                polygonPoints(2) = New System.Drawing.Point(xOf + 0, yOf + InR3)
                                polygonPoints(3) = New System.Drawing.Point(xOf + InR1, yOf + 0)
                                PathOf.AddBeziers(polygonPoints)
                                ReDim polygonPoints(3)
                                polygonPoints(0) = New System.Drawing.Point(xOf + wOf - InR1, yOf + 0)
                                polygonPoints(1) = New System.Drawing.Point(xOf + wOf - 0, yOf + InR3)
                                polygonPoints(2) = New System.Drawing.Point(xOf + wOf - InOffsetX, yOf + InR2)
                                polygonPoints(3) = New System.Drawing.Point(xOf + wOf - InR1, yOf + hOf)
                                PathOf.AddBeziers(polygonPoints)
                                InOffsetX = InR1 * I
                            Next
                        ' 1370 proportions, first loop only: offsets 0, 0 and InR1.
                        Case 1380
                            InR1 = wOf / 2.5 : InR2 = hOf / 3.0 : InR3 = hOf / 5.0
                            For I = 0 To 2
                                ReDim polygonPoints(3)
                                polygonPoints(0) = New System.Drawing.Point(xOf + InR1, yOf + hOf)
                                polygonPoints(1) = New System.Drawing.Point(xOf + InOffsetX, yOf + InR2)
                                polygonPoints(2) = New System.Drawing.Point(xOf + 0, yOf + InR3)
                                polygonPoints(3) = New System.Drawing.Point(xOf + InR1, yOf + 0)
                                PathOf.AddBeziers(polygonPoints)
                                ReDim polygonPoints(3)
                                polygonPoints(0) = New System.Drawing.Point(xOf + wOf - InR1, yOf + 0)
                                polygonPoints(1) = New System.Drawing.Point(xOf + wOf - 0, yOf + InR3)
                                polygonPoints(2) = New System.Drawing.Point(xOf + wOf - InOffsetX, yOf + InR2)
                                polygonPoints(3) = New System.Drawing.Point(xOf + wOf - InR1, yOf + hOf)
                                PathOf.AddBeziers(polygonPoints)
                                InOffsetX = InR1 * I
                            Next
                        ' 1370 proportions, with passes at offsets 0 and InR1.
                        Case 1390
                            InR1 = wOf / 2.5 : InR2 = hOf / 3.0 : InR3 = hOf / 5.0
                            For I = 1 To 2
                                ReDim polygonPoints(3)
                                polygonPoints(0) = New System.Drawing.Point(xOf + InR1, yOf + hOf)
                                polygonPoints(1) = New System.Drawing.Point(xOf + InOffsetX, yOf + InR2)
                                polygonPoints(2) = New System.Drawing.Point(xOf + 0, yOf + InR3)
                                polygonPoints(3) = New System.Drawing.Point(xOf + InR1, yOf + 0)
                                PathOf.AddBeziers(polygonPoints)
                                ReDim polygonPoints(3)
                                polygonPoints(0) = New System.Drawing.Point(xOf + wOf - InR1, yOf + 0)
                                polygonPoints(1) = New System.Drawing.Point(xOf + wOf - 0, yOf + InR3)
                                polygonPoints(2) = New System.Drawing.Point(xOf + wOf - InOffsetX, yOf + InR2)
                                polygonPoints(3) = New System.Drawing.Point(xOf + wOf - InR1, yOf + hOf)
                                PathOf.AddBeziers(polygonPoints)
                                InOffsetX = InR1 * I
                            Next
                        Case 1400
                            InR1 = wOf / 2.5 : InR2 = hOf / 3.0 : InR3 = hOf / 5.0
                            ' Running 1 To 3 gives offsets 0, InR1 and 2 * InR1. With wOf = 100
                            ' the last pass puts the left control at x 80 and the right one at x
                            ' 20, beyond the opposite curve's anchors at 60 and 40.
                            For I = 1 To 3
                                ReDim polygonPoints(3)
                                polygonPoints(0) = New System.Drawing.Point(xOf + InR1, yOf + hOf)
                                polygonPoints(1) = New System.Drawing.Point(xOf + InOffsetX, yOf + InR2)
                                polygonPoints(2) = New System.Drawing.Point(xOf + 0, yOf + InR3)
                                polygonPoints(3) = New System.Drawing.Point(xOf + InR1, yOf + 0)
                                PathOf.AddBeziers(polygonPoints)
                                ReDim polygonPoints(3)
                                polygonPoints(0) = New System.Drawing.Point(xOf + wOf - InR1, yOf + 0)
                                polygonPoints(1) = New System.Drawing.Point(xOf + wOf - 0, yOf + InR3)
                                polygonPoints(2) = New System.Drawing.Point(xOf + wOf - InOffsetX, yOf + InR2)
                                polygonPoints(3) = New System.Drawing.Point(xOf + wOf - InR1, yOf + hOf)
                                PathOf.AddBeziers(polygonPoints)
                                InOffsetX = InR1 * I
                            Next
                        Case 1410
                            ' Anchors return to the center. First controls now sit halfway down
                            ' and second controls a third down, the reverse of the 1300 order. The
                            ' passes use 0, 0 and half the width, then 0 and half the width after
                            ' the reset.
                            InR1 = wOf / 2.0 : InR2 = hOf / 2.0 : InR3 = hOf / 3.0
                            For I = 0 To 2
                                ReDim polygonPoints(3)
                                polygonPoints(0) = New System.Drawing.Point(xOf + InR1, yOf + hOf)
                                polygonPoints(1) = New System.Drawing.Point(xOf + InOffsetX, yOf + InR2)
                                polygonPoints(2) = New System.Drawing.Point(xOf + 0, yOf + InR3)
                                polygonPoints(3) = New System.Drawing.Point(xOf + InR1, yOf + 0)
                                PathOf.AddBeziers(polygonPoints)
                                ReDim polygonPoints(3)
                                polygonPoints(0) = New System.Drawing.Point(xOf + wOf - InR1, yOf + 0)
                                polygonPoints(1) = New System.Drawing.Point(xOf + wOf - 0, yOf + InR3)
                                polygonPoints(2) = New System.Drawing.Point(xOf + wOf - InOffsetX, yOf + InR2)
                                polygonPoints(3) = New System.Drawing.Point(xOf + wOf - InR1, yOf + hOf)
                                PathOf.AddBeziers(polygonPoints)
                                InOffsetX = InR1 * I
                            Next
                            ' Reset so the second loop again begins with the unshifted lens.
                            InOffsetX = 0
                            For I = 1 To 2
                                ReDim polygonPoints(3)
                                polygonPoints(0) = New System.Drawing.Point(xOf + InR1, yOf + hOf)
                                polygonPoints(1) = New System.Drawing.Point(xOf + InOffsetX, yOf + InR2)
                                polygonPoints(2) = New System.Drawing.Point(xOf + 0, yOf + InR3)
                                polygonPoints(3) = New System.Drawing.Point(xOf + InR1, yOf + 0)
                                PathOf.AddBeziers(polygonPoints)
                                ReDim polygonPoints(3)
                                polygonPoints(0) = New System.Drawing.Point(xOf + wOf - InR1, yOf + 0)
                                polygonPoints(1) = New System.Drawing.Point(xOf + wOf - 0, yOf + InR3)
                                polygonPoints(2) = New System.Drawing.Point(xOf + wOf - InOffsetX, yOf + InR2)
                                polygonPoints(3) = New System.Drawing.Point(xOf + wOf - InR1, yOf + hOf)
                                PathOf.AddBeziers(polygonPoints)
                                InOffsetX = InR1 * I
                            Next
                        ' 1410 proportions, first loop only: offsets 0, 0 and InR1.
                        Case 1420
                            InR1 = wOf / 2.0 : InR2 = hOf / 2.0 : InR3 = hOf / 3.0
                            For I = 0 To 2
                                ReDim polygonPoints(3)
                                polygonPoints(0) = New System.Drawing.Point(xOf + InR1, yOf + hOf)
                                polygonPoints(1) = New System.Drawing.Point(xOf + InOffsetX, yOf + InR2)
                                polygonPoints(2) = New System.Drawing.Point(xOf + 0, yOf + InR3)
                                polygonPoints(3) = New System.Drawing.Point(xOf + InR1, yOf + 0)
                                PathOf.AddBeziers(polygonPoints)
                                ReDim polygonPoints(3)
                                polygonPoints(0) = New System.Drawing.Point(xOf + wOf - InR1, yOf + 0)
                                polygonPoints(1) = New System.Drawing.Point(xOf + wOf - 0, yOf + InR3)
                                polygonPoints(2) = New System.Drawing.Point(xOf + wOf - InOffsetX, yOf + InR2)
                                polygonPoints(3) = New System.Drawing.Point(xOf + wOf - InR1, yOf + hOf)
                                PathOf.AddBeziers(polygonPoints)
                                InOffsetX = InR1 * I
                            Next
                        Case 1430
                            ' Centered anchors, first controls halfway down and second controls a
                            ' fifth down, with passes at offsets 0 and InR1.
                            InR1 = wOf / 2.0 : InR2 = hOf / 2.0 : InR3 = hOf / 5.0
                            For I = 1 To 2
                                ReDim polygonPoints(3)
                                polygonPoints(0) = New System.Drawing.Point(xOf + InR1, yOf + hOf)
                                polygonPoints(1) = New System.Drawing.Point(xOf + InOffsetX, yOf + InR2)
                                polygonPoints(2) = New System.Drawing.Point(xOf + 0, yOf + InR3)
                                polygonPoints(3) = New System.Drawing.Point(xOf + InR1, yOf + 0)
                                PathOf.AddBeziers(polygonPoints)
                                ReDim polygonPoints(3)
                                polygonPoints(0) = New System.Drawing.Point(xOf + wOf - InR1, yOf + 0)
                                polygonPoints(1) = New System.Drawing.Point(xOf + wOf - 0, yOf + InR3)
                                polygonPoints(2) = New System.Drawing.Point(xOf + wOf - InOffsetX, yOf + InR2)
                                polygonPoints(3) = New System.Drawing.Point(xOf + wOf - InR1, yOf + hOf)
                                PathOf.AddBeziers(polygonPoints)
                                InOffsetX = InR1 * I
                            Next
                    End Select
                ' Any code not listed above, including zero or negative codes, falls back to a
                ' crossed box.
                Case Else
                    ' Both diagonals join the open figure started above. GDI+ links the first
                    ' one's end at the bottom-right to the second one's start at the bottom-left,
                    ' so the figure runs top-left, bottom-right, bottom-left, top-right.
                    PathOf.AddLine(xOf, yOf, xOf + wOf, yOf + hOf)
                    PathOf.AddLine(xOf, yOf + hOf, xOf + wOf, yOf)
                    ' The rectangle is its own closed figure built from the rounded integer
                    ' bounds. The diagonals use the unrounded Singles, so their ends can miss the
                    ' corners by up to half a unit.
                    PathOf.AddRectangle(ShapeBounds)
            End Select
            ' Closes every open figure in PathOf, not only this shape's. For the Bezier family
            ' this adds a segment from the last curve's end back to the first curve's start. For
            ' the fallback it adds the top edge from (xOf + wOf, yOf) back to (xOf, yOf). Figures
            ' the caller left open are closed as well.
            PathOf.CloseAllFigures()
        Catch ex As Exception
        End Try
    End Sub
End Class
