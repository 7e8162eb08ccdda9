' Builds one of several outline shapes (block arrows, chevrons, line arrows, darts, kites and
' curved variants) inside the box given by x, y, width and height, and adds it to a GraphicsPath
' that the caller supplies. SH1320 reads a comma-separated command, takes the shape code from
' field 0 and a divisor from field 5, and then a Select Case works out vertex coordinates as
' fractions of the box. Those points are added as a polygon, a polyline, an open cardinal spline
' or a closed spline. All of it sits between StartFigure and CloseFigure, so one path can gather
' several shapes and be filled or stroked once.
Imports System
Imports System.Convert
Imports System.Drawing
Imports System.Drawing.Color
Imports System.Drawing.Drawing2D

Partial Public Class Fusion

#Region "AdvancedShapes - october 2010"

        '*** SH1320 - Drawing Shapes...
        Public Sub SH1320(ByVal CommandOf As String, ByVal PathOf As System.Drawing.Drawing2D.GraphicsPath, _
                                                    ByVal xOf As Single, ByVal yOf As Single, ByVal wOf As Single, ByVal hOf As Single)
            ' Any exception is caught and the Sub returns without rethrowing. A command with fewer
            ' than seven fields, or a non-numeric code or divisor, fails before StartFigure, so
            ' the path is left unchanged. A failure later on leaves whatever segments were already
            ' added.
            Try
                ' Fields are split on commas with no trimming. Only index 0 (shape code), 5 and 6
                ' are read below, so the other fields in the layout listed on this line are not
                ' used in this method.
                Dim tb() As String = Split(CommandOf, ",") 'COMMAND,CENTER,CENTER,CENTER,CENTER,DIVX,DIVY,ANGLE,COLOR,ALPHA
                ' The string is converted to Integer implicitly, so "1030" works, but a blank or
                ' non-numeric field throws and ends the call through the Catch.
                Dim iCodeOf As Integer = tb(0) 'IMAGE
                ' These scratch values are shared by every case, and their names do not always
                ' match their use: in case 1040 height2 holds half the width, and in 1270 to 1320
                ' Angle is a horizontal notch depth. Read each case's assignments rather than the
                ' names.
                Dim width2, height2, Angle As Single
                Dim Divx, Divy As Integer
                Dim DivStep As Single
                Dim AngleF As Single
                Dim PointsOf() As Point

                ' DIVX sets the depth of the head, notch or kite shoulder in several cases: a box
                ' side is divided by it, so a larger value gives a smaller step.
                Divx = tb(5) 'DIVX
                Divy = tb(6) 'DIVY
                ' Clamping to at least 2 keeps every division by Divx at no more than half a side,
                ' so points stay inside the box. If the command gives 0 or 1, the step becomes
                ' half the side; for example, hOf 80 gives DivStep 40.
                If Divx < 2 Then Divx = 2
                If Divy < 2 Then Divy = 2

                ' *** test rectangle 
                PathOf.StartFigure()

                ' The Single arguments are converted to Integer here and in every New Point below,
                ' so coordinates are rounded to whole pixels; VB's implicit conversion rounds
                ' halves to the nearest even integer, so 2.5 becomes 2. rct is used only by the
                ' fallback case.
                Dim rct As New Rectangle(xOf, yOf, wOf, hOf)

                ' Each code draws its shape inside the box; any code not listed falls to Case
                ' Else, which draws a crossed box instead.
                Select Case iCodeOf

                    ' Left-pointing block arrow: the shaft fills the right half between a quarter
                    ' and three quarters of the height, and the head fills the left half. For x=0,
                    ' y=0, w=100, h=80: width2=50 and Angle=20, giving
                    ' (100,20),(50,20),(50,0),(0,40),(50,80),(50,60),(100,60).
                    Case 1030 '1A 4 cotes simp version1 X 
                        width2 = wOf / 2
                        Angle = hOf / 4
                        ReDim PointsOf(6)
                        PointsOf(0) = New Point(xOf + wOf, yOf + Angle)
                        PointsOf(1) = New Point(xOf + width2, yOf + Angle)
                        PointsOf(2) = New Point(xOf + width2, yOf)
                        PointsOf(3) = New Point(xOf + 0, yOf + (hOf / 2))
                        PointsOf(4) = New Point(xOf + width2, yOf + hOf)
                        PointsOf(5) = New Point(xOf + width2, yOf + hOf - Angle)
                        PointsOf(6) = New Point(xOf + wOf, yOf + hOf - Angle)

                        ' AddPolygon adds these seven points as a closed figure of its own, so the
                        ' last edge back to the first point does not depend on CloseFigure.
                        PathOf.AddPolygon(PointsOf)

                    ' Mirror of 1030, pointing right with the tip at the right edge, mid-height;
                    ' height2 here is half the width, not half the height.
                    Case 1040 '1B 4 cotes simp version2 X
                        height2 = wOf / 2
                        Angle = hOf / 4
                        ReDim PointsOf(6)
                        PointsOf(0) = New Point(xOf + 0, yOf + Angle)
                        PointsOf(1) = New Point(xOf + height2, yOf + Angle)
                        PointsOf(2) = New Point(xOf + height2, yOf)
                        PointsOf(3) = New Point(xOf + wOf, yOf + (hOf / 2))
                        PointsOf(4) = New Point(xOf + height2, yOf + hOf)
                        PointsOf(5) = New Point(xOf + height2, yOf + hOf - Angle)
                        PointsOf(6) = New Point(xOf + 0, yOf + hOf - Angle)

                        PathOf.AddPolygon(PointsOf)

                    ' Notched chevron pointing right. With w=100, h=80 the points are
                    ' (0,0),(50,0),(100,40),(50,80),(0,80),(50,40); the notch reaches in to the
                    ' middle of the box.
                    Case 1060 '1B 4 cotes simp mixte X -> Vlog5 multiple
                        width2 = wOf / 2
                        height2 = hOf / 2
                        ReDim PointsOf(5)
                        PointsOf(0) = New Point(xOf + 0, yOf)
                        PointsOf(1) = New Point(xOf + wOf - width2, yOf)
                        PointsOf(2) = New Point(xOf + wOf, yOf + height2)
                        PointsOf(3) = New Point(xOf + wOf - width2, yOf + hOf)
                        PointsOf(4) = New Point(xOf + 0, yOf + hOf)
                        PointsOf(5) = New Point(xOf + wOf - width2, yOf + hOf - height2)
                        ' AddLines leaves the figure open, and the CloseFigure after the Select
                        ' adds the last edge from the notch back to the top-left corner. The same
                        ' holds for every AddLines and AddCurve case below.
                        PathOf.AddLines(PointsOf)
                    ' Chevron pointing left with its notch on the right, the mirror of 1060. With
                    ' w=100, h=80: (100,0),(50,40),(100,80),(50,80),(0,40),(50,0).
                    Case 1050 '1B 4 cotes simp mixte X -> Vlog6 multiple 
                        width2 = wOf / 2
                        height2 = hOf / 2
                        ReDim PointsOf(5)
                        PointsOf(0) = New Point(xOf + wOf, yOf + 0)
                        PointsOf(1) = New Point(xOf + wOf - width2, yOf + hOf - height2)
                        PointsOf(2) = New Point(xOf + wOf, yOf + hOf)
                        PointsOf(3) = New Point(xOf + wOf - width2, yOf + hOf)
                        PointsOf(4) = New Point(xOf + 0, yOf + hOf - height2)
                        PointsOf(5) = New Point(xOf + wOf - width2, yOf + 0)
                        PathOf.AddLines(PointsOf)

                    ' Line arrow pointing left: a shaft runs along mid-height from the right edge,
                    ' then a triangular head whose back is DivStep in from the left. DivStep is
                    ' the height divided by Divx but is used as an x offset, so h=80 with Divx=4
                    ' gives a head 20 wide whatever wOf is. The last two points repeat the shaft
                    ' join, which adds a zero-length segment.
                    Case 1070
                        DivStep = hOf / Divx
                        height2 = hOf / 2
                        ReDim PointsOf(6)
                        PointsOf(0) = New Point(xOf + wOf, yOf + height2)
                        PointsOf(1) = New Point(xOf + DivStep, yOf + height2)
                        PointsOf(2) = New Point(xOf + DivStep, yOf + hOf)
                        PointsOf(3) = New Point(xOf, yOf + height2)
                        PointsOf(4) = New Point(xOf + DivStep, yOf)
                        PointsOf(5) = New Point(xOf + DivStep, yOf + height2)
                        PointsOf(6) = New Point(xOf + DivStep, yOf + height2)

                        PathOf.AddLines(PointsOf)

                    ' Mirror of 1070: the shaft starts at the left edge and the head is at the
                    ' right, its back at wOf - DivStep. Closing the figure runs back along the
                    ' shaft to the start.
                    Case 1080 '1B 3 cotes simp varia3 X 
                        DivStep = hOf / Divx
                        height2 = hOf / 2
                        ReDim PointsOf(5)
                        PointsOf(0) = New Point(xOf, yOf + height2)
                        PointsOf(1) = New Point(xOf + wOf - DivStep, yOf + height2)
                        PointsOf(2) = New Point(xOf + wOf - DivStep, yOf)
                        PointsOf(3) = New Point(xOf + wOf, yOf + height2)
                        PointsOf(4) = New Point(xOf + wOf - DivStep, yOf + hOf)
                        PointsOf(5) = New Point(xOf + wOf - DivStep, yOf + height2)


                        PathOf.AddLines(PointsOf)

                    ' Downward line arrow: the shaft runs down the vertical centre from the top,
                    ' and the head fills the bottom DivStep of the box. For w=100, h=80, Divx=4:
                    ' (50,60),(100,60),(50,80),(0,60),(50,60),(50,0); CloseFigure then draws back
                    ' down the shaft.
                    Case 1090 '1C 3 cotes simp varia mixte X
                        width2 = wOf / 2
                        DivStep = hOf / Divx
                        ReDim PointsOf(5)
                        PointsOf(0) = New Point(xOf + width2, yOf + hOf - DivStep)
                        PointsOf(1) = New Point(xOf + wOf, yOf + hOf - DivStep)
                        PointsOf(2) = New Point(xOf + width2, yOf + hOf)
                        PointsOf(3) = New Point(xOf, yOf + hOf - DivStep)
                        PointsOf(4) = New Point(xOf + width2, yOf + hOf - DivStep)
                        PointsOf(5) = New Point(xOf + width2, yOf + 0)
                        PathOf.AddLines(PointsOf)

                    ' Upward line arrow: the tip is at top centre and the head's base is DivStep
                    ' down. The shaft runs down the centre to the bottom and back before the left
                    ' barb, and CloseFigure joins the left barb to the tip.
                    Case 1100 '1C 3 cotes simp mixte X
                        width2 = wOf / 2
                        DivStep = hOf / Divx
                        ReDim PointsOf(5)
                        PointsOf(0) = New Point(xOf + width2, yOf)
                        PointsOf(1) = New Point(xOf + wOf, yOf + DivStep)
                        PointsOf(2) = New Point(xOf + width2, yOf + DivStep)
                        PointsOf(3) = New Point(xOf + width2, yOf + hOf)
                        PointsOf(4) = New Point(xOf + width2, yOf + DivStep)
                        PointsOf(5) = New Point(xOf, yOf + DivStep)
                        PathOf.AddLines(PointsOf)


                    ' Left-pointing dart: the tip is at the left middle, the two tails are at the
                    ' right corners and the notch is at the centre. The point list already ends
                    ' where it starts, so closing adds no further edge.
                    Case 1110 '1D 1triangle mixte X ->
                        width2 = wOf / 2
                        height2 = hOf / 2
                        ReDim PointsOf(4)
                        PointsOf(0) = New Point(xOf + wOf, yOf)
                        PointsOf(1) = New Point(xOf + width2, yOf + height2)
                        PointsOf(2) = New Point(xOf + wOf, yOf + hOf)
                        PointsOf(3) = New Point(xOf, yOf + height2)
                        PointsOf(4) = New Point(xOf + wOf, yOf)
                        PathOf.AddLines(PointsOf)

                    ' Right-pointing dart, the mirror of 1110, with its notch at the centre of the
                    ' box.
                    Case 1120 '1D 1triangle mixte X ->
                        width2 = wOf / 2
                        height2 = hOf / 2
                        ReDim PointsOf(4)
                        PointsOf(0) = New Point(xOf, yOf)
                        PointsOf(1) = New Point(xOf + wOf, yOf + height2)
                        PointsOf(2) = New Point(xOf, yOf + hOf)
                        PointsOf(3) = New Point(xOf + width2, yOf + height2)
                        PointsOf(4) = New Point(xOf, yOf)
                        PathOf.AddLines(PointsOf)

                    ' Downward dart: the tails are at the two top corners, the notch is at the
                    ' centre and the tip is at bottom centre.
                    Case 1130 '1E 1triangle simp trapez/rect mixte ->
                        width2 = wOf / 2
                        height2 = hOf / 2
                        ReDim PointsOf(4)
                        PointsOf(0) = New Point(xOf, yOf)
                        PointsOf(1) = New Point(xOf + width2, yOf + height2)
                        PointsOf(2) = New Point(xOf + wOf, yOf)
                        PointsOf(3) = New Point(xOf + width2, yOf + hOf)
                        PointsOf(4) = New Point(xOf, yOf)
                        PathOf.AddLines(PointsOf)

                    ' Upward dart: the tip is at top centre, the tails are at the two bottom
                    ' corners and the notch is at the centre.
                    Case 1140 '1F triangle varia (droit bas)
                        width2 = wOf / 2
                        height2 = hOf / 2
                        ReDim PointsOf(4)
                        PointsOf(0) = New Point(xOf + width2, yOf)
                        PointsOf(1) = New Point(xOf + wOf, yOf + hOf)
                        PointsOf(2) = New Point(xOf + width2, yOf + height2)
                        PointsOf(3) = New Point(xOf, yOf + hOf)
                        PointsOf(4) = New Point(xOf + width2, yOf)
                        PathOf.AddLines(PointsOf)

                    ' Same points as 1110, but passed to AddCurve, which fits a cardinal spline
                    ' through them, so the edges bow and the inner corners round off. The same
                    ' swap from lines to a spline makes 1160 from 1120 and 1170 from 1130.
                    Case 1150 '1F triangle varia (droit gauche)
                        width2 = wOf / 2
                        height2 = hOf / 2
                        ReDim PointsOf(4)
                        PointsOf(0) = New Point(xOf + wOf, yOf)
                        PointsOf(1) = New Point(xOf + width2, yOf + height2)
                        PointsOf(2) = New Point(xOf + wOf, yOf + hOf)
                        PointsOf(3) = New Point(xOf, yOf + height2)
                        PointsOf(4) = New Point(xOf + wOf, yOf)
                        PathOf.AddCurve(PointsOf)

                    Case 1160 '1G triangle varia (TRAPEZ DROIT) coupe haut Xxx
                        width2 = wOf / 2
                        height2 = hOf / 2
                        ReDim PointsOf(4)
                        PointsOf(0) = New Point(xOf, yOf)
                        PointsOf(1) = New Point(xOf + wOf, yOf + height2)
                        PointsOf(2) = New Point(xOf, yOf + hOf)
                        PointsOf(3) = New Point(xOf + width2, yOf + height2)
                        PointsOf(4) = New Point(xOf, yOf)
                        PathOf.AddCurve(PointsOf)

                    Case 1170 '1G triangle varia (TRAPEZ oblique) coupe gauot mixte X
                        width2 = wOf / 2
                        height2 = hOf / 2
                        ReDim PointsOf(4)
                        PointsOf(0) = New Point(xOf, yOf)
                        PointsOf(1) = New Point(xOf + width2, yOf + height2)
                        PointsOf(2) = New Point(xOf + wOf, yOf)
                        PointsOf(3) = New Point(xOf + width2, yOf + hOf)
                        PointsOf(4) = New Point(xOf, yOf)
                        PathOf.AddCurve(PointsOf)


                    ' The 1140 dart as a spline, but started from the bottom-left tail rather than
                    ' the tip. An open spline ends at its first and last point, so the corner
                    ' stays sharp at that tail rather than at the tip.
                    Case 1180 '1H triangle varia (TRAPEZ DROIT) coupe bas gotXgauot
                        width2 = wOf / 2
                        height2 = hOf / 2
                        ReDim PointsOf(4)
                        PointsOf(0) = New Point(xOf, yOf + hOf)
                        PointsOf(1) = New Point(xOf + width2, yOf)
                        PointsOf(2) = New Point(xOf + wOf, yOf + hOf)
                        PointsOf(3) = New Point(xOf + width2, yOf + hOf - height2)
                        PointsOf(4) = New Point(xOf, yOf + hOf)
                        PathOf.AddCurve(PointsOf)

                    ' Kite pointing left: the widest points lie width2 = wOf/Divx in from the
                    ' right edge, and the tip is at x=0. With w=100, h=80, Divx=4:
                    ' (75,0),(100,40),(75,80),(0,40). A larger Divx moves the wide points toward
                    ' the right edge.
                    Case 1190 '3 cotes simp mixte X 
                        width2 = wOf / Divx
                        height2 = hOf / 2
                        ReDim PointsOf(4)
                        PointsOf(0) = New Point(xOf + wOf - width2, yOf)
                        PointsOf(1) = New Point(xOf + wOf, yOf + height2)
                        PointsOf(2) = New Point(xOf + wOf - width2, yOf + hOf)
                        PointsOf(3) = New Point(xOf, yOf + height2)
                        PointsOf(4) = New Point(xOf + wOf - width2, yOf)
                        PathOf.AddLines(PointsOf)

                    ' Kite pointing right: the top and bottom points sit wOf/Divx in from the
                    ' left, so with w=100 and Divx=4 they are at x=25 and the tip at x=100.
                    Case 1200 '3 cotes simp mixte X 
                        width2 = wOf / Divx
                        height2 = hOf / 2
                        ReDim PointsOf(4)
                        PointsOf(0) = New Point(xOf, yOf + height2)
                        PointsOf(1) = New Point(xOf + width2, yOf)
                        PointsOf(2) = New Point(xOf + wOf, yOf + height2)
                        PointsOf(3) = New Point(xOf + width2, yOf + hOf)
                        PointsOf(4) = New Point(xOf, yOf + height2)
                        PathOf.AddLines(PointsOf)

                    ' Kite pointing down: the side points are hOf/Divx below the top. With h=80
                    ' and Divx=4 they are at y=20, and the tip is at y=80.
                    Case 1210 '3 cotes simp mixte X 
                        width2 = wOf / 2
                        height2 = hOf / Divx
                        ReDim PointsOf(4)
                        PointsOf(0) = New Point(xOf + width2, yOf)
                        PointsOf(1) = New Point(xOf + wOf, yOf + height2)
                        PointsOf(2) = New Point(xOf + width2, yOf + hOf)
                        PointsOf(3) = New Point(xOf, yOf + height2)
                        PointsOf(4) = New Point(xOf + width2, yOf)
                        PathOf.AddLines(PointsOf)

                    ' Kite pointing up: the side points are hOf/Divx above the bottom edge, at
                    ' y=60 for h=80 and Divx=4.
                    Case 1220 '3 cotes simp mixte X 
                        width2 = wOf / 2
                        height2 = hOf / Divx
                        ReDim PointsOf(4)
                        PointsOf(0) = New Point(xOf + width2, yOf)
                        PointsOf(1) = New Point(xOf + wOf, yOf + hOf - height2)
                        PointsOf(2) = New Point(xOf + width2, yOf + hOf)
                        PointsOf(3) = New Point(xOf, yOf + hOf - height2)
                        PointsOf(4) = New Point(xOf + width2, yOf)
                        PathOf.AddLines(PointsOf)

                    ' Codes 1230 to 1260 reuse the four kite point lists of 1190 to 1220 in the
                    ' same order, passed to AddCurve, so each kite becomes a rounded, leaf-like
                    ' outline.
                    Case 1230 '1B 3 cotes simp mixte X 
                        width2 = wOf / Divx
                        height2 = hOf / 2
                        ReDim PointsOf(4)
                        PointsOf(0) = New Point(xOf + wOf - width2, yOf)
                        PointsOf(1) = New Point(xOf + wOf, yOf + height2)
                        PointsOf(2) = New Point(xOf + wOf - width2, yOf + hOf)
                        PointsOf(3) = New Point(xOf, yOf + height2)
                        PointsOf(4) = New Point(xOf + wOf - width2, yOf)
                        PathOf.AddCurve(PointsOf)

                    ' Rounded version of the 1200 kite, pointing right.
                    Case 1240 '3 cotes simp mixte X 
                        width2 = wOf / Divx
                        height2 = hOf / 2
                        ReDim PointsOf(4)
                        PointsOf(0) = New Point(xOf, yOf + height2)
                        PointsOf(1) = New Point(xOf + width2, yOf)
                        PointsOf(2) = New Point(xOf + wOf, yOf + height2)
                        PointsOf(3) = New Point(xOf + width2, yOf + hOf)
                        PointsOf(4) = New Point(xOf, yOf + height2)

                        PathOf.AddCurve(PointsOf)

                    ' Rounded version of the 1210 kite, pointing down.
                    Case 1250 '3 cotes simp mixte X 
                        width2 = wOf / 2
                        height2 = hOf / Divx
                        ReDim PointsOf(4)
                        PointsOf(0) = New Point(xOf + width2, yOf)
                        PointsOf(1) = New Point(xOf + wOf, yOf + height2)
                        PointsOf(2) = New Point(xOf + width2, yOf + hOf)
                        PointsOf(3) = New Point(xOf, yOf + height2)
                        PointsOf(4) = New Point(xOf + width2, yOf)

                        PathOf.AddCurve(PointsOf)

                    ' Rounded version of the 1220 kite, pointing up.
                    Case 1260 '3 cotes simp mixte X ' curve1seg
                        width2 = wOf / 2
                        height2 = hOf / Divx
                        ReDim PointsOf(4)
                        PointsOf(0) = New Point(xOf + width2, yOf)
                        PointsOf(1) = New Point(xOf + wOf, yOf + hOf - height2)
                        PointsOf(2) = New Point(xOf + width2, yOf + hOf)
                        PointsOf(3) = New Point(xOf, yOf + hOf - height2)
                        PointsOf(4) = New Point(xOf + width2, yOf)

                        PathOf.AddCurve(PointsOf)

                    ' Left-pointing arrowhead with a notched back: the tip is at the left middle,
                    ' the sides bend through the half-width points at a quarter and three quarters
                    ' of the height, and the notch is Angle = wOf/Divx in from the right. With
                    ' w=100, h=80, Divx=4:
                    ' (100,0),(50,20),(0,40),(50,60),(100,80),(75,40),(75,40),(100,0).
                    Case 1270 '1C 1B 1D 4 cotes X
                        width2 = wOf / 2
                        Angle = wOf / Divx
                        height2 = hOf / 2
                        AngleF = hOf / 4
                        ReDim PointsOf(7)
                        PointsOf(0) = New Point(xOf + wOf, yOf)
                        PointsOf(1) = New Point(xOf + wOf - width2, yOf + AngleF)
                        PointsOf(2) = New Point(xOf + 0, yOf + height2)
                        PointsOf(3) = New Point(xOf + wOf - width2, yOf + hOf - AngleF)
                        PointsOf(4) = New Point(xOf + wOf, yOf + hOf)
                        ' hOf - height2 and height2 are the same value, so points 5 and 6 meet at
                        ' the notch, and the list ends back at its start.
                        PointsOf(5) = New Point(xOf + wOf - Angle, yOf + hOf - height2)
                        PointsOf(6) = New Point(xOf + wOf - Angle, yOf + height2)
                        PointsOf(7) = New Point(xOf + wOf, yOf)

                        PathOf.AddLines(PointsOf)

                    ' Mirror of 1270, pointing right, with the notch Angle in from the left edge.
                    Case 1280
                        width2 = wOf / 2
                        Angle = wOf / Divx
                        height2 = hOf / 2
                        AngleF = hOf / 4
                        ReDim PointsOf(7)
                        PointsOf(0) = New Point(xOf + 0, yOf)
                        PointsOf(1) = New Point(xOf + width2, yOf + AngleF)
                        PointsOf(2) = New Point(xOf + wOf, yOf + height2)
                        PointsOf(3) = New Point(xOf + width2, yOf + hOf - AngleF)
                        PointsOf(4) = New Point(xOf + 0, yOf + hOf)
                        PointsOf(5) = New Point(xOf + Angle, yOf + hOf - height2)
                        PointsOf(6) = New Point(xOf + Angle, yOf + height2)
                        PointsOf(7) = New Point(xOf + 0, yOf + 0)

                        PathOf.AddLines(PointsOf)

                    ' The first six points of 1270, up to the notch, are passed to AddClosedCurve.
                    ' It carries the spline from the last point back to the first, giving a
                    ' rounded left-pointing head as a figure that is already closed.
                    Case 1310 '1B-1C
                        width2 = wOf / 2
                        Angle = wOf / Divx
                        height2 = hOf / 2
                        AngleF = hOf / 4
                        ReDim PointsOf(5)
                        PointsOf(0) = New Point(xOf + wOf, yOf)
                        PointsOf(1) = New Point(xOf + wOf - width2, yOf + AngleF)
                        PointsOf(2) = New Point(xOf + 0, yOf + height2)
                        PointsOf(3) = New Point(xOf + wOf - width2, yOf + hOf - AngleF)
                        PointsOf(4) = New Point(xOf + wOf, yOf + hOf)
                        PointsOf(5) = New Point(xOf + wOf - Angle, yOf + hOf - height2)

                        PathOf.AddClosedCurve(PointsOf)

                    ' Mirror of 1310: the first six points of 1280 as a closed spline pointing
                    ' right.
                    Case 1320 '1B-1C
                        width2 = wOf / 2
                        Angle = wOf / Divx
                        height2 = hOf / 2
                        AngleF = hOf / 4
                        ReDim PointsOf(5)
                        PointsOf(0) = New Point(xOf + 0, yOf)
                        PointsOf(1) = New Point(xOf + width2, yOf + AngleF)
                        PointsOf(2) = New Point(xOf + wOf, yOf + height2)
                        PointsOf(3) = New Point(xOf + width2, yOf + hOf - AngleF)
                        PointsOf(4) = New Point(xOf + 0, yOf + hOf)
                        PointsOf(5) = New Point(xOf + Angle, yOf + hOf - height2)

                        PathOf.AddClosedCurve(PointsOf)


                    ' Four pieces are chained in one open figure: a line, a spline, another line
                    ' and a spline. Each piece starts at the previous piece's end point, so they
                    ' meet without gaps; moving one shared point means changing both pieces that
                    ' use it.
                    Case 1400 '1C-1D curve oblic mixteX

                        ' A Dim inside a Case block is scoped to that case, which is why 1410 can
                        ' declare the same names again.
                        Dim w2, h2, Angle2 As Single

                        w2 = wOf / 2
                        h2 = hOf / 2
                        ' Angle2 is a small vertical offset, a thirtieth of the height (3 for
                        ' h=90), that slightly tilts the top and bottom lines.
                        Angle2 = hOf / 30

                        ReDim PointsOf(1)
                        'line
                        PointsOf(0) = New Point(xOf + w2, yOf + Angle2)
                        PointsOf(1) = New Point(xOf + wOf, yOf + 0)
                        ' Top edge, from (w2, Angle2) up to the top-right corner.
                        PathOf.AddLines(PointsOf)
                        'curve
                        ReDim PointsOf(2)
                        PointsOf(0) = New Point(xOf + wOf, yOf + 0)
                        PointsOf(1) = New Point(xOf + wOf - w2, yOf + h2)
                        PointsOf(2) = New Point(xOf + wOf, yOf + hOf - Angle2)
                        ' Right side: a spline from the top-right corner through the box centre to
                        ' just above the bottom-right corner, so this side bows inward.
                        PathOf.AddCurve(PointsOf)
                        'line 
                        ReDim PointsOf(1)
                        PointsOf(0) = New Point(xOf + wOf, yOf + hOf - Angle2)
                        PointsOf(1) = New Point(xOf + w2, yOf + hOf)
                        ' Bottom edge, slanting from just above the bottom-right corner to the
                        ' bottom centre.
                        PathOf.AddLines(PointsOf)
                        'ligne 
                        ReDim PointsOf(2)
                        PointsOf(0) = New Point(xOf + w2, yOf + hOf)
                        PointsOf(1) = New Point(xOf, yOf + h2)
                        PointsOf(2) = New Point(xOf + w2, yOf + Angle2)
                        ' Left side: a spline through the left middle back to the first point, so
                        ' this side bows outward.
                        PathOf.AddCurve(PointsOf)

                    ' Counterpart of 1400 starting from the top-left corner: the right side bows
                    ' outward through (wOf, h2), and the left side bows inward through the centre.
                    Case 1410 '1C-1D curve oblic mixteX

                        Dim w2, h2, Angle2 As Single

                        w2 = wOf / 2
                        h2 = hOf / 2
                        Angle2 = hOf / 30

                        ReDim PointsOf(1)
                        'line
                        PointsOf(0) = New Point(xOf + 0, yOf + 0)
                        PointsOf(1) = New Point(xOf + w2, yOf + Angle2)
                        PathOf.AddLines(PointsOf)
                        'curve
                        ReDim PointsOf(2)
                        PointsOf(0) = New Point(xOf + w2, yOf + Angle2)
                        PointsOf(1) = New Point(xOf + wOf, yOf + h2)
                        PointsOf(2) = New Point(xOf + wOf - w2, yOf + hOf)
                        PathOf.AddCurve(PointsOf)
                        'line 
                        ReDim PointsOf(1)
                        PointsOf(0) = New Point(xOf + wOf - w2, yOf + hOf)
                        PointsOf(1) = New Point(xOf + 0, yOf + hOf - Angle2)
                        PathOf.AddLines(PointsOf)
                        'ligne 
                        ReDim PointsOf(2)
                        PointsOf(0) = New Point(xOf + 0, yOf + hOf - Angle2)
                        PointsOf(1) = New Point(xOf + w2, yOf + h2)
                        PointsOf(2) = New Point(xOf + 0, yOf + 0)
                        PathOf.AddCurve(PointsOf)

                    ' Fallback for any code not listed: both diagonals plus the outline of the
                    ' box.
                    Case Else
                        PathOf.AddLine(xOf, yOf, xOf + wOf, yOf + hOf)
                        ' The second diagonal is added to the same open figure, so the path joins
                        ' the end of the first diagonal to the start of this one, drawing a bottom
                        ' edge between them.
                        PathOf.AddLine(xOf, yOf + hOf, xOf + wOf, yOf)
                        ' AddRectangle adds the outline of rct as a separate closed figure.
                        PathOf.AddRectangle(rct)

                End Select

                ' Closes the figure opened by StartFigure, adding the edge from the last point to
                ' the first for the AddLines and AddCurve cases; without it those outlines stay
                ' open when stroked.
                PathOf.CloseFigure()

            Catch ex As Exception
            End Try
        End Sub


#End Region


End Class
