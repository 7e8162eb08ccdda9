' Appends the outline of one predefined shape, chosen by a numeric code, to a GraphicsPath that
' the caller supplies, sized to fit a box given by its left, top, width and height. The single
' method splits a comma-separated command string, reads the shape code and six numeric settings,
' and then runs one branch of a large Select Case. Each branch turns fractions of the box width
' and height into whole-pixel points and adds them as straight lines, arcs, cardinal splines or
' Bézier runs. All branches share one StartFigure/CloseFigure pair on the caller's path, so the
' new geometry is appended after whatever the path already held. Every exception is caught and
' dropped inside the method, so a malformed command leaves the path holding only what was added
' before the failure.
#Region "Imports"
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Text
Imports System.Runtime.InteropServices
Imports CalvaVex.Fusion
#End Region

Partial Public Class Fusion

#Region "Function"
#Region "AllShape"
#Region "Close"
    ''' <summary>
    ''' Adds one shape to PathOf and returns nothing; the caller reads the result from the path it
    ''' passed in. CommandOf must hold at least seven comma-separated fields: field 0 is the shape
    ''' code, fields 1 to 4 are read with Val, and fields 5 and 6 are integers that two of the
    ''' shapes divide by. Every coordinate is an offset from (xOf, yOf), made from wOf or hOf
    ''' divided by a constant and rounded to a whole pixel by CInt, so the shape scales with the
    ''' box. CInt rounds halves to even, so 12.5 becomes 12 and 87.5 becomes 88. The worked examples
    ''' below use a 100 by 100 box at the origin.
    ''' </summary>
    Public Sub SH1325(ByVal CommandOf As String, ByVal PathOf As System.Drawing.Drawing2D.GraphicsPath, ByVal xOf As Single, ByVal yOf As Single, ByVal wOf As Single, ByVal hOf As Single)
        ' Any failure in the body jumps to the empty Catch, and the method then returns normally
        ' without reaching CloseFigure. Such failures include a command with fewer than seven
        ' fields, a shape code CInt cannot convert, or a point array that GDI+ rejects.
        Try
            Dim FullShape As Integer
            Dim Scalex As Single
            Dim Scalexx As Single
            Dim StarNumOf As Integer
            Dim StarEdgeOf As Integer
            Dim ScaleFrom As Single
            Dim ScaleTo As Single
            ' A count of -1 keeps every field, so "1030,0,0,0,0,5,3" yields seven entries. Indices
            ' 0 to 6 are all read below, so a string with fewer fields throws
            ' IndexOutOfRangeException into the Catch before anything is added to the path.
            Dim Commands() As String = Split(CommandOf, ",", -1)
            ' CInt converts the text and rounds halves to even, so "1030" selects Case 1030 and
            ' "1030.5" also selects Case 1030. Text that is not numeric throws
            ' InvalidCastException, which the Catch absorbs.
            FullShape = CInt(Commands(0))
            ' Fields 5 and 6 are converted for every shape, but only Cases 1070 and 1317 use them,
            ' as divisors. A value such as "3.5" is rounded by CInt to 4.
            StarNumOf = CInt(Commands(5))
            StarEdgeOf = CInt(Commands(6))

            ' Both counts are raised to at least 2 because Cases 1070 and 1317 divide a box side
            ' by them. A zero would make a Single division give infinity, which CInt cannot turn
            ' into a Point coordinate, and a negative value would place points outside the box.
            ' With a field of 1 or 0, Case 1070 therefore works with wOf / 2 and hOf / 4.
            If StarNumOf < 2 Then StarNumOf = 2
            If StarEdgeOf < 2 Then StarEdgeOf = 2

            ' Val reads the leading number of a field and stops at the first character it cannot
            ' parse, so "0.5" gives 1.5 after the added one and "2px" gives 3. A field of 0
            ' produces 1. Val does not throw on text, unlike the CInt calls above.
            Scalex = Val(Commands(1)) + 1
            Scalexx = Val(Commands(2)) + 1
            ScaleFrom = Val(Commands(3)) + 1
            ScaleTo = Val(Commands(4)) + 1

            ' Opens a fresh figure so the first segment of the chosen shape is not joined to the
            ' last point of any figure already in the caller's path. The CloseFigure call after
            ' the Select Case pairs with this call.
            PathOf.StartFigure()

            ' Whole-pixel rectangle of the full box, rounded with CInt. Only the Case Else branch
            ' adds it to the path.
            Dim rec As New Rectangle(CInt(xOf), CInt(yOf), CInt(wOf), CInt(hOf))
            ' Screen coordinates grow to the right and downward from (xOf, yOf). Segments from
            ' AddLines, AddCurve, AddBeziers and AddArc stay in the open figure, and GDI+ joins
            ' each one to the previous end point with a straight line. AddPolygon, AddClosedCurve
            ' and AddRectangle add figures that are already closed. AddBeziers needs 3n + 1
            ' points, where every third point after the first is an end point and the others are
            ' control points. AddCurve and AddClosedCurve pass a cardinal spline through every
            ' point.
            Select Case FullShape
                ' Four-point kite: top centre, right side at a quarter of the height, bottom
                ' centre, left side at a quarter of the height. In a 100 by 100 box the points are
                ' (50,0), (100,25), (50,100) and (0,25). CloseFigure supplies the last side, from
                ' (0,25) back to (50,0).
                Case 1030
                    Dim st As Single = (wOf / 2)
                    Dim bt As Single = (hOf / 4)
                    Dim curvePoints() As Point = {New Point(CInt(xOf + st), CInt(yOf)), _
                    New Point(CInt(xOf + wOf), CInt(yOf + bt)), _
                    New Point(CInt(xOf + st), CInt(yOf + hOf)), _
                    New Point(CInt(xOf), CInt(yOf + bt))}

                    PathOf.AddLines(curvePoints)

                ' Same right, bottom and left points as Case 1030, but the apex is cut flat. The
                ' top edge runs from st / 2 to wOf - st / 2, which is from one quarter to three
                ' quarters of the width. In a 100 by 100 box the points are (25,0), (75,0),
                ' (100,25), (50,100) and (0,25).
                Case 1040 'Rombus
                    Dim st As Single = (wOf / 2)
                    Dim bt As Single = (hOf / 4)
                    Dim curvePoints() As Point = {New Point(CInt(xOf + st - (st / 2)), CInt(yOf)), _
                    New Point(CInt(xOf + wOf - (st / 2)), CInt(yOf)), _
                    New Point(CInt(xOf + wOf), CInt(yOf + bt)), _
                       New Point(CInt(xOf + st), CInt(yOf + hOf)), _
                       New Point(CInt(xOf), CInt(yOf + bt))}
                    PathOf.AddLines(curvePoints)

                ' Two elliptical lobes side by side above a bottom point. Each lobe sits in a
                ' half-width ellipse that is hOf / 1.8 tall. Angles in AddArc are measured in
                ' degrees clockwise from the positive x axis, with y pointing down. The left arc
                ' starts at 130 degrees (lower left) and sweeps 220 degrees over the top to 350
                ' degrees. The right arc starts at 190 degrees and ends at 50 degrees (lower
                ' right). GDI+ joins the two arcs with a short straight segment near the top
                ' centre.
                Case 1050
                    Dim st As Single = (wOf / 2)
                    Dim kc As Single = (wOf / 13.1)
                    Dim bt3 As Single = (hOf / 1.8)
                    Dim bt4 As Single = (hOf / 2.1)

                    PathOf.AddArc(xOf, yOf, st, bt3, 130, 220)
                    PathOf.AddArc(xOf + wOf - st, yOf, st, bt3, 190, 220)

                    ' Straight sides from the outer lobes down to the bottom centre. In a 100 by
                    ' 100 box, kc is about 7.6 and bt4 about 47.6, so the right side runs from
                    ' (92,48) to (50,100) and the left side from (50,100) to (8,48). CloseFigure
                    ' then returns from (8,48) to the start of the left arc. xOf + wOf - st and
                    ' xOf + st are the same point, so the two arrays meet at the bottom without a
                    ' gap.
                    Dim CurvePoints1() As Point = {New Point(CInt(xOf + wOf - kc), CInt(yOf + bt4)), New Point(CInt(xOf + wOf - st), CInt(yOf + hOf))}
                    Dim CurvePoints2() As Point = {New Point(CInt(xOf + st), CInt(yOf + hOf)), New Point(CInt(xOf + kc), CInt(yOf + bt4))}
                    PathOf.AddLines(CurvePoints1)
                    PathOf.AddLines(CurvePoints2)

                ' Same two lobes as Case 1050, but each side is a three-point cardinal spline
                ' instead of a straight line, so the flanks bow outward. In a 100 by 100 box, kc2
                ' is about 35.7 and bt5 is 25. The right spline passes through (92,48), (64,75)
                ' and (50,100), and the left one through (50,100), (36,75) and (8,48).
                Case 1051
                    Dim st As Single = (wOf / 2)
                    Dim kc As Single = (wOf / 13.1)
                    Dim kc2 As Single = (wOf / 2.8)
                    Dim bt3 As Single = (hOf / 1.8)
                    Dim bt4 As Single = (hOf / 2.1)
                    Dim bt5 As Single = (hOf / 4)

                    PathOf.AddArc(xOf, yOf, st, bt3, 130, 220)
                    PathOf.AddArc(xOf + wOf - st, yOf, st, bt3, 190, 220)

                    Dim CurvePoints1() As Point = {New Point(CInt(xOf + wOf - kc), CInt(yOf + bt4)), _
                                            New Point(CInt(xOf + wOf - kc2), CInt(yOf + hOf - bt5)), _
                                            New Point(CInt(xOf + wOf - st), CInt(yOf + hOf))}

                    Dim CurvePoints2() As Point = {New Point(CInt(xOf + st), CInt(yOf + hOf)), _
                                            New Point(CInt(xOf + kc2), CInt(yOf + hOf - bt5)), _
                                            New Point(CInt(xOf + kc), CInt(yOf + bt4))}

                    PathOf.AddCurve(CurvePoints1)
                    PathOf.AddCurve(CurvePoints2)

                ' Straight-edged star with five outer tips: (50,0) at the top, (100,36) and (0,36)
                ' at the sides, and (86,97) and (14,97) at the bottom, for a 100 by 100 box.
                ' Between the tips lie the inner corners (36,36), (64,36), (75,60), (50,78) and
                ' (25,60). The eleventh point repeats the first, so the outline is complete before
                ' CloseFigure is called.
                Case 1060  'Star1
                    Dim st As Single = (wOf / 2)
                    Dim kc As Single = (wOf / 2.8)
                    Dim bt As Single = (wOf / 4)
                    Dim id As Single = (wOf / 7)
                    Dim bt3 As Single = (hOf / 1.5)
                    Dim bt4 As Single = (hOf / 2.8)
                    Dim bt5 As Single = (hOf / 2.5)
                    Dim bt6 As Single = (hOf / 4.5)
                    Dim Chs As Single = hOf / 30

                    ' For 100 by 100, bt4 = 35.7 rounds to 36, wOf - id = 85.7 rounds to 86, and
                    ' hOf - Chs = 96.7 rounds to 97. The small Chs offset lifts the two lower tips
                    ' slightly above the box's bottom edge.
                    Dim curvePoints() As Point = {New Point(CInt(xOf), CInt(yOf + bt4)), _
                                                New Point(CInt(xOf + kc), CInt(yOf + bt4)), _
                                                New Point(CInt(xOf + st), CInt(yOf)), _
                                                New Point(CInt(xOf + wOf - kc), CInt(yOf + bt4)), _
                                                New Point(CInt(xOf + wOf), CInt(yOf + bt4)), _
                                                New Point(CInt(xOf + wOf - bt), CInt(yOf + hOf - bt5)), _
                                                New Point(CInt(xOf + wOf - id), CInt(yOf + hOf - Chs)), _
                                                New Point(CInt(xOf + st), CInt(yOf + hOf - bt6)), _
                                                New Point(CInt(xOf + id), CInt(yOf + hOf - Chs)), _
                                                New Point(CInt(xOf + bt), CInt(yOf + hOf - bt5)), _
                                                New Point(CInt(xOf), CInt(yOf + bt4))}
                    PathOf.AddLines(curvePoints)

                ' The first ten points of Case 1060, with no repeated start point, passed to
                ' AddClosedCurve. The spline runs through every tip and inner corner and closes on
                ' its own, so the star gets rounded, slightly bulging edges instead of straight
                ' ones. Adding the eleventh point back would put two coincident points in the
                ' closed spline.
                Case 1061  'Star2
                    Dim st As Single = (wOf / 2)
                    Dim kc As Single = (wOf / 2.8)
                    Dim bt As Single = (wOf / 4)
                    Dim id As Single = (wOf / 7)
                    Dim bt3 As Single = (hOf / 1.5)
                    Dim bt4 As Single = (hOf / 2.8)
                    Dim bt5 As Single = (hOf / 2.5)
                    Dim bt6 As Single = (hOf / 4.5)
                    Dim Chs As Single = hOf / 30

                    Dim curvePoints() As Point = {New Point(CInt(xOf), CInt(yOf + bt4)), _
                                                New Point(CInt(xOf + kc), CInt(yOf + bt4)), _
                                                New Point(CInt(xOf + st), CInt(yOf)), _
                                                New Point(CInt(xOf + wOf - kc), CInt(yOf + bt4)), _
                                                New Point(CInt(xOf + wOf), CInt(yOf + bt4)), _
                                                New Point(CInt(xOf + wOf - bt), CInt(yOf + hOf - bt5)), _
                                                New Point(CInt(xOf + wOf - id), CInt(yOf + hOf - Chs)), _
                                                New Point(CInt(xOf + st), CInt(yOf + hOf - bt6)), _
                                                New Point(CInt(xOf + id), CInt(yOf + hOf - Chs)), _
                                                New Point(CInt(xOf + bt), CInt(yOf + hOf - bt5))}
                    PathOf.AddClosedCurve(curvePoints)
                ' Same closed spline as Case 1061, except that id is wOf / 5 instead of wOf / 7.
                ' In a 100 by 100 box this moves the two lower tips inward, from x = 86 and 14 to
                ' x = 80 and 20.
                Case 1062 ' Star3
                    Dim st As Single = (wOf / 2)
                    Dim kc As Single = (wOf / 2.8)
                    Dim bt As Single = (wOf / 4)
                    Dim id As Single = (wOf / 5)
                    Dim bt3 As Single = (hOf / 1.5)
                    Dim bt4 As Single = (hOf / 2.8)
                    Dim bt5 As Single = (hOf / 2.5)
                    Dim bt6 As Single = (hOf / 4.5)
                    Dim Chs As Single = hOf / 30

                    Dim curvePoints() As Point = {New Point(CInt(xOf), CInt(yOf + bt4)), _
                                                New Point(CInt(xOf + kc), CInt(yOf + bt4)), _
                                                New Point(CInt(xOf + st), CInt(yOf)), _
                                                New Point(CInt(xOf + wOf - kc), CInt(yOf + bt4)), _
                                                New Point(CInt(xOf + wOf), CInt(yOf + bt4)), _
                                                New Point(CInt(xOf + wOf - bt), CInt(yOf + hOf - bt5)), _
                                                New Point(CInt(xOf + wOf - id), CInt(yOf + hOf - Chs)), _
                                                New Point(CInt(xOf + st), CInt(yOf + hOf - bt6)), _
                                                New Point(CInt(xOf + id), CInt(yOf + hOf - Chs)), _
                                                New Point(CInt(xOf + bt), CInt(yOf + hOf - bt5))}
                    PathOf.AddClosedCurve(curvePoints)

                ' Outline shaped by fields 5 and 6. In a 100 by 100 box, the top-left corner is
                ' clipped from (0,3) to (4,0), and a flat top runs to a third of the width. An
                ' edge then slopes down to (wOf - lb, Tinggi), continues flat to the right side,
                ' and the outline goes down to the bottom corners and back to the start. With
                ' StarEdgeOf 4 and StarNumOf 3, lb is 25 and Tinggi about 16.7, so the slope ends
                ' at (75,17).
                Case 1070
                    Dim lb1 As Single = (wOf / 50)
                    Dim cm As Single = (wOf / 3)
                    ' A larger field 6 moves the end of the slope toward the right edge. At the
                    ' minimum of 2, lb is half the width, so the slope runs from (33,0) to
                    ' (50,Tinggi).
                    Dim lb As Single = (wOf / StarEdgeOf)
                    Dim by As Single = (hOf / 30)
                    ' The drop of the right-hand step is hOf divided by twice field 5. At the
                    ' minimum of 2 it is a quarter of the height, and with field 5 at 5 it is one
                    ' tenth.
                    Dim Tinggi As Single = (hOf / (StarNumOf * 2))

                    Dim curvePoints() As Point = {New Point(CInt(xOf), CInt(yOf + by)), _
                                                    New Point(CInt(xOf + lb1 * 2), CInt(yOf)), _
                                                    New Point(CInt(xOf + cm), CInt(yOf)), _
                                                    New Point(CInt(xOf + wOf - lb), CInt(yOf + Tinggi)), _
                                                    New Point(CInt(xOf + wOf), CInt(yOf + Tinggi)), _
                                                    New Point(CInt(xOf + wOf), CInt(yOf + hOf)), _
                                                    New Point(CInt(xOf), CInt(yOf + hOf)), _
                                                    New Point(CInt(xOf), CInt(yOf + by))}
                    PathOf.AddLines(curvePoints)
                ' Rectangle over the top two thirds of the box, with a pointed tail hanging below.
                ' In a 100 by 100 box, dua is 33.3, so the body's bottom edge lies at y = 67.
                ' Going along the bottom, the outline steps in to (60,67), runs down to the tip
                ' (40,100) and back up to (40,67), then reaches (0,67). CloseFigure closes the
                ' left side back to (0,0).
                Case 1080 'Tunnel To Top
                    Dim kc1 As Single = (wOf / 2.5)
                    Dim dua As Single = (hOf / 3)
                    Dim curvePoints() As Point = {New Point(CInt(xOf), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + hOf - dua)), _
                                               New Point(CInt(xOf + wOf - kc1), CInt(yOf + hOf - dua)), _
                                               New Point(CInt(xOf + kc1), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf + kc1), CInt(yOf + hOf - dua)), _
                                               New Point(CInt(xOf), CInt(yOf + hOf - dua))}
                    PathOf.AddLines(curvePoints)

                ' Same layout as Case 1080, but the body fills three quarters of the height and
                ' the tip is pushed left. The tip's x is wOf / 2 - kc1 / 2, which is 50 - 20 = 30
                ' for a 100 wide box. The tail therefore runs from (60,75) to (30,100) and back to
                ' (40,75).
                Case 1090 'Tunnel To Bottom
                    Dim kc1 As Single = (wOf / 2.5)
                    Dim dua As Single = (hOf / 4)
                    Dim curvePoints() As Point = {New Point(CInt(xOf), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + hOf - dua)), _
                                               New Point(CInt(xOf + wOf - kc1), CInt(yOf + hOf - dua)), _
                                               New Point(CInt(xOf + wOf / 2 - kc1 / 2), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf + kc1), CInt(yOf + hOf - dua)), _
                                               New Point(CInt(xOf), CInt(yOf + hOf - dua))}
                    PathOf.AddLines(curvePoints)

                ' Quadrilateral with the full height on the left edge and the middle third of the
                ' height on the right edge. In a 100 by 100 box the points are (0,0), (100,33),
                ' (100,67) and (0,100). CloseFigure adds the left edge from (0,100) back to (0,0).
                Case 1100 'Arrow
                    Dim dua As Single = (hOf / 3)

                    Dim curvePoints() As Point = {New Point(CInt(xOf), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + dua)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + hOf - dua)), _
                                               New Point(CInt(xOf), CInt(yOf + hOf))}
                    PathOf.AddLines(curvePoints)

                ' AddPolygon adds its own closed figure, so no closing point is repeated. The
                ' bottom edge spans the full width and the top edge runs from one quarter to three
                ' quarters of it: (0,100), (25,0), (75,0) and (100,100) in a 100 by 100 box.
                Case 1110 'Trapesium1
                    Dim st As Single = (wOf / 2)
                    Dim kc As Single = (wOf / 4)
                    Dim bt As Single = (hOf / 2)
                    Dim curvePoints() As Point = {New Point(CInt(xOf), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf + kc), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf - kc), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + hOf))}
                    PathOf.AddPolygon(curvePoints)

                ' Five-sided outline with its apex at top centre, side corners at half the height,
                ' and a bottom edge from one quarter to three quarters of the width. In a 100 by
                ' 100 box the points are (50,0), (100,50), (75,100), (25,100), (0,50) and back to
                ' (50,0).
                Case 1120 'Trapesium2
                    Dim st As Single = (wOf / 2)
                    Dim kc As Single = (wOf / 4)
                    Dim bt As Single = (hOf / 2)

                    Dim curvePoints() As Point = {New Point(CInt(xOf + st), CInt(yOf)), New Point(CInt(xOf + wOf), CInt(yOf + bt)), New Point(CInt(xOf + wOf - kc), CInt(yOf + hOf)), New Point(CInt(xOf + kc), CInt(yOf + hOf)), New Point(CInt(xOf), CInt(yOf + bt)), New Point(CInt(xOf + st), CInt(yOf))}
                    PathOf.AddLines(curvePoints)

                ' Corners cut by a third on each side. In a 100 by 100 box the outline passes
                ' (67,0), (100,33), (100,67), (67,100), (33,100), (0,67), (0,33) and (33,0).
                ' CloseFigure adds the top edge back to (67,0). xOf + kc + kc and xOf + wOf - kc
                ' both round to 67 here, so the fourth and fifth entries are the same point.
                Case 1130 'Hexagon
                    Dim kc As Single = (wOf / 3)
                    Dim cm As Single = (hOf / 3)

                    Dim curvePoints() As Point = {New Point(CInt(xOf + wOf - kc), CInt(yOf)), _
                                                New Point(CInt(xOf + wOf), CInt(yOf + cm)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + hOf - cm)), _
                                               New Point(CInt(xOf + kc + kc), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf + wOf - kc), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf + kc), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf), CInt(yOf + hOf - cm)), _
                                               New Point(CInt(xOf), CInt(yOf + cm)), _
                                               New Point(CInt(xOf + kc), CInt(yOf))}
                    PathOf.AddLines(curvePoints)

                ' Closed spline through ten points. In a 100 by 100 box, the top and bottom
                ' centres lie at (50,0) and (50,100), and the outer corners at (100,10), (100,90),
                ' (0,90) and (0,10). Inner points at (80,25), (80,75), (20,75) and (20,25) pull
                ' the sides in, giving a waist. The spline rounds every corner.
                Case 1135
                    Dim st As Single = (wOf / 2)
                    Dim kc As Single = (wOf / 5)
                    Dim bt2 As Single = (hOf / 10)
                    Dim bt3 As Single = (hOf / 4)

                    Dim curvePoints() As Point = {New Point(CInt(xOf + st), CInt(yOf)), _
                                                New Point(CInt(xOf + wOf), CInt(yOf + bt2)), _
                                                New Point(CInt(xOf + wOf - kc), CInt(yOf + bt3)), _
                                                New Point(CInt(xOf + wOf - kc), CInt(yOf + hOf - bt3)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + hOf - bt2)), _
                                               New Point(CInt(xOf + wOf - st), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf), CInt(yOf + hOf - bt2)), _
                                               New Point(CInt(xOf + kc), CInt(yOf + hOf - bt3)), _
                                               New Point(CInt(xOf + kc), CInt(yOf + bt3)), _
                                               New Point(CInt(xOf), CInt(yOf + bt2))}
                    PathOf.AddClosedCurve(curvePoints)
                ' Same ten-point closed spline as Case 1135, but the waist points move in to a
                ' third of the width, giving x = 67 and 33 in a 100 wide box. The sides are
                ' therefore pinched more deeply.
                Case 1136
                    Dim st As Single = (wOf / 2)
                    Dim kc2 As Single = (wOf / 3)
                    Dim bt2 As Single = (hOf / 10)
                    Dim bt3 As Single = (hOf / 4)

                    Dim curvePoints() As Point = {New Point(CInt(xOf + st), CInt(yOf)), _
                                                New Point(CInt(xOf + wOf), CInt(yOf + bt2)), _
                                                New Point(CInt(xOf + wOf - kc2), CInt(yOf + bt3)), _
                                                New Point(CInt(xOf + wOf - kc2), CInt(yOf + hOf - bt3)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + hOf - bt2)), _
                                               New Point(CInt(xOf + wOf - st), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf), CInt(yOf + hOf - bt2)), _
                                               New Point(CInt(xOf + kc2), CInt(yOf + hOf - bt3)), _
                                               New Point(CInt(xOf + kc2), CInt(yOf + bt3)), _
                                               New Point(CInt(xOf), CInt(yOf + bt2))}
                    PathOf.AddClosedCurve(curvePoints)

                ' Rectangle whose top and bottom edges are both notched to a point at the centre,
                ' each reaching in by hOf / 2.5. In a 100 by 100 box the top notch dips to (50,40)
                ' and the bottom notch rises to (50,60). The last point repeats (0,0).
                Case 1140 'Segitiga2
                    Dim st As Single = (wOf / 2)
                    Dim bt As Single = (hOf / 2.5)

                    Dim curvePoints() As Point = {New Point(CInt(xOf), CInt(yOf)), _
                                               New Point(CInt(xOf + st), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf + wOf - st), CInt(yOf + hOf - bt)), _
                                               New Point(CInt(xOf), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf), CInt(yOf))}
                    PathOf.AddLines(curvePoints)

                ' Open cardinal spline that starts and ends at (25,50) in a 100 by 100 box, so
                ' CloseFigure adds no visible segment. The top and bottom edges run between x = 12
                ' and 88, because CInt rounds 12.5 down and 87.5 up. The sides dip inward to
                ' (25,50) and (75,50) at mid-height, between outer points at a quarter and three
                ' quarters of the height.
                Case 1141 'Pentagon1
                    Dim st As Single = (wOf / 8)
                    Dim kc As Single = (wOf / 4)
                    Dim bt As Single = (hOf / 2)
                    Dim bt2 As Single = (hOf / 4)

                    Dim curvePoints() As Point = {New Point(CInt(xOf + kc), CInt(yOf + bt)), _
                                                New Point(CInt(xOf), CInt(yOf + bt2)), _
                                                New Point(CInt(xOf + st), CInt(yOf)), _
                                                New Point(CInt(xOf + wOf - st), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + bt2)), _
                                               New Point(CInt(xOf + wOf - kc), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + hOf - bt2)), _
                                               New Point(CInt(xOf + wOf - st), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf + st), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf), CInt(yOf + hOf - bt2)), _
                                               New Point(CInt(xOf + kc), CInt(yOf + bt))}
                    PathOf.AddCurve(curvePoints)

                ' Same eleven-point spline as Case 1141, with the outer side points at hOf / 2.8
                ' from the top and bottom instead of hOf / 4. In a 100 by 100 box they lie at y =
                ' 36 and 64, which shortens the lobes above and below the side dips.
                Case 1142 'Pentagon2
                    Dim st As Single = (wOf / 8)
                    Dim kc As Single = (wOf / 4)
                    Dim bt As Single = (hOf / 2)
                    Dim bt2 As Single = (hOf / 2.8)

                    Dim curvePoints() As Point = {New Point(CInt(xOf + kc), CInt(yOf + bt)), _
                                                New Point(CInt(xOf), CInt(yOf + bt2)), _
                                                New Point(CInt(xOf + st), CInt(yOf)), _
                                                New Point(CInt(xOf + wOf - st), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + bt2)), _
                                               New Point(CInt(xOf + wOf - kc), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + hOf - bt2)), _
                                               New Point(CInt(xOf + wOf - st), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf + st), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf), CInt(yOf + hOf - bt2)), _
                                               New Point(CInt(xOf + kc), CInt(yOf + bt))}
                    PathOf.AddCurve(curvePoints)

                ' Closed spline through eight points: the four side midpoints and four points set
                ' in by a ninth of the box from each corner. In a 100 by 100 box these are
                ' (11,11), (89,11), (89,89) and (11,89). The result is a rounded, nearly
                ' elliptical outline that is fuller at the corners than an ellipse.
                Case 1143 'Octagon
                    Dim st As Single = (wOf / 2)
                    Dim bt As Single = (wOf / 9)
                    Dim kc As Single = (hOf / 2)
                    Dim kc2 As Single = (hOf / 9)

                    Dim curvePoints() As Point = {New Point(CInt(xOf), CInt(yOf + kc)), _
                                                New Point(CInt(xOf + bt), CInt(yOf + kc2)), _
                                               New Point(CInt(xOf + st), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf - bt), CInt(yOf + kc2)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + kc)), _
                                               New Point(CInt(xOf + wOf - bt), CInt(yOf + hOf - kc2)), _
                                               New Point(CInt(xOf + wOf - st), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf + bt), CInt(yOf + hOf - kc2))}
                    PathOf.AddClosedCurve(curvePoints)
                ' Like Case 1143, with an eighth instead of a ninth. The two left corner points
                ' sit on the box edge, at (0,12) and (0,88), while the right ones stay inset at
                ' (88,12) and (88,88). The left side of the spline is therefore flatter and
                ' squarer than the right.
                Case 1144
                    Dim st As Single = (wOf / 2)
                    Dim bt As Single = (wOf / 8)
                    Dim kc As Single = (hOf / 2)
                    Dim kc2 As Single = (hOf / 8)

                    Dim curvePoints() As Point = {New Point(CInt(xOf), CInt(yOf + kc)), _
                                                New Point(CInt(xOf), CInt(yOf + kc2)), _
                                               New Point(CInt(xOf + st), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf - bt), CInt(yOf + kc2)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + kc)), _
                                               New Point(CInt(xOf + wOf - bt), CInt(yOf + hOf - kc2)), _
                                               New Point(CInt(xOf + wOf - st), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf), CInt(yOf + hOf - kc2))}
                    PathOf.AddClosedCurve(curvePoints)

                ' Closed spline whose top and bottom points all lie on the box edges, at x = 11,
                ' 50 and 89 for a 100 wide box. Only the side points at (0,50) and (100,50) stick
                ' out. The spline flattens the top and bottom and rounds both ends.
                Case 1145
                    Dim st As Single = (wOf / 2)
                    Dim bt As Single = (wOf / 9)
                    Dim kc As Single = (hOf / 2)
                    Dim kc2 As Single = (hOf / 9)

                    Dim curvePoints() As Point = {New Point(CInt(xOf), CInt(yOf + kc)), _
                                                New Point(CInt(xOf + bt), CInt(yOf)), _
                                               New Point(CInt(xOf + st), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf - bt), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + kc)), _
                                               New Point(CInt(xOf + wOf - bt), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf + wOf - st), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf + bt), CInt(yOf + hOf))}
                    PathOf.AddClosedCurve(curvePoints)

                ' A straight top edge, then an open spline around the remaining sides. In a 100 by
                ' 100 box, the line runs from (14,0) to (86,0). The spline starts at that same end
                ' point and passes (100,50), (86,93), (50,100), (14,93) and (0,50), then returns
                ' to (14,0), so the figure is already closed where it began.
                Case 1146
                    Dim st As Single = (wOf / 2)
                    Dim bt As Single = (wOf / 7)
                    Dim kc As Single = (hOf / 2)
                    Dim kc2 As Single = (hOf / 14)

                    Dim curvePoints1() As Point = {New Point(CInt(xOf + bt), CInt(yOf)), _
                                            New Point(CInt(xOf + wOf - bt), CInt(yOf))}
                    Dim curvePoints2() As Point = {New Point(CInt(xOf + wOf - bt), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + kc)), _
                                               New Point(CInt(xOf + wOf - bt), CInt(yOf + hOf - kc2)), _
                                               New Point(CInt(xOf + wOf - st), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf + bt), CInt(yOf + hOf - kc2)), _
                                               New Point(CInt(xOf), CInt(yOf + kc)), _
                                               New Point(CInt(xOf + bt), CInt(yOf))}
                    PathOf.AddLines(curvePoints1)
                    PathOf.AddCurve(curvePoints2)

                ' Same construction as Case 1146 with wider insets. The top line runs from (25,0)
                ' to (75,0) in a 100 by 100 box. The side points sit at a third of the height, at
                ' (100,33) and (0,33), and the lower shoulders at (75,88) and (25,88).
                Case 1147
                    Dim st As Single = (wOf / 2)
                    Dim bt As Single = (wOf / 4)
                    Dim kc As Single = (hOf / 3)
                    Dim kc2 As Single = (hOf / 8)

                    Dim curvePoints1() As Point = {New Point(CInt(xOf + bt), CInt(yOf)), _
                                            New Point(CInt(xOf + wOf - bt), CInt(yOf))}
                    Dim curvePoints2() As Point = {New Point(CInt(xOf + wOf - bt), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + kc)), _
                                               New Point(CInt(xOf + wOf - bt), CInt(yOf + hOf - kc2)), _
                                               New Point(CInt(xOf + wOf - st), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf + bt), CInt(yOf + hOf - kc2)), _
                                               New Point(CInt(xOf), CInt(yOf + kc)), _
                                               New Point(CInt(xOf + bt), CInt(yOf))}
                    PathOf.AddLines(curvePoints1)
                    PathOf.AddCurve(curvePoints2)

                ' Outline with a peaked top and a notched bottom, plus an inner centre line. In a
                ' 100 by 100 box, the outline goes from (50,0) to (100,12), down to (100,100), up
                ' to (50,88), then to (0,100), (0,12) and back to (50,0). It then runs down the
                ' middle to (50,88). CloseFigure returns along that same line to (50,0).
                Case 1150
                    Dim st As Single = (wOf / 2)
                    Dim bt As Single = (hOf / 8)

                    Dim curvePoints() As Point = {New Point(CInt(xOf + st), CInt(yOf)), _
                                                New Point(CInt(xOf + wOf), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf + st), CInt(yOf + hOf - bt)), _
                                               New Point(CInt(xOf), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + st), CInt(yOf)), _
                                               New Point(CInt(xOf + st), CInt(yOf + hOf - bt))}
                    PathOf.AddLines(curvePoints)

                ' Narrow body a half-width wide with a pointed bottom and a band line near the
                ' top. In a 100 by 100 box, the outline goes from (25,0) to (75,0) and down to
                ' (75,12), crosses to (25,12) and back to (75,12), so the band line is traced
                ' twice. It then descends to (75,88), the tip (50,100) and (25,88), and climbs
                ' back to (25,0).
                Case 1160
                    Dim st As Single = (wOf / 4)
                    Dim bt As Single = (wOf / 2)
                    Dim kc As Single = (hOf / 8)

                    Dim curvePoints() As Point = {New Point(CInt(xOf + st), CInt(yOf)), _
                                                New Point(CInt(xOf + wOf - st), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf - st), CInt(yOf + kc)), _
                                               New Point(CInt(xOf + st), CInt(yOf + kc)), _
                                               New Point(CInt(xOf + wOf - st), CInt(yOf + kc)), _
                                               New Point(CInt(xOf + wOf - st), CInt(yOf + hOf - kc)), _
                                               New Point(CInt(xOf + wOf - bt), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf + st), CInt(yOf + hOf - kc)), _
                                               New Point(CInt(xOf + st), CInt(yOf))}
                    PathOf.AddLines(curvePoints)

                ' Two cubic Béziers that meet at top centre and bottom centre. In a 100 by 100
                ' box, the left curve goes from (50,100) to (50,0) with control points (0,50) and
                ' (0,33). The right curve mirrors it with controls (100,33) and (100,50). A Bézier
                ' only approaches its control points, so the sides stay well inside the box edges.
                Case 1170
                    Dim st As Single = (wOf / 2)
                    Dim bt As Single = (hOf / 2)
                    Dim kc As Single = (hOf / 3)

                    Dim curvePoints1() As Point = {New Point(CInt(xOf + st), CInt(yOf + hOf)), _
                                                New Point(CInt(xOf), CInt(yOf + bt)), _
                                               New Point(CInt(xOf), CInt(yOf + kc)), _
                                               New Point(CInt(xOf + st), CInt(yOf))}
                    Dim curvePoints2() As Point = {New Point(CInt(xOf + wOf - st), CInt(yOf)), _
                                                New Point(CInt(xOf + wOf), CInt(yOf + kc)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + wOf - st), CInt(yOf + hOf))}
                    PathOf.AddBeziers(curvePoints1)
                    PathOf.AddBeziers(curvePoints2)

                ' Same two Béziers as Case 1170, but both control points on each side are at two
                ' thirds of the height: (0,67) and (100,67) in a 100 by 100 box. The bulge
                ' therefore sits low, and the outline is narrower near the top.
                Case 1180
                    Dim st As Single = (wOf / 2)
                    Dim bt As Single = (hOf / 1.5)
                    Dim kc As Single = (hOf / 1.5)

                    Dim curvePoints1() As Point = {New Point(CInt(xOf + st), CInt(yOf + hOf)), _
                                                New Point(CInt(xOf), CInt(yOf + bt)), _
                                               New Point(CInt(xOf), CInt(yOf + kc)), _
                                               New Point(CInt(xOf + st), CInt(yOf))}
                    Dim curvePoints2() As Point = {New Point(CInt(xOf + wOf - st), CInt(yOf)), _
                                                New Point(CInt(xOf + wOf), CInt(yOf + kc)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + wOf - st), CInt(yOf + hOf))}
                    PathOf.AddBeziers(curvePoints1)
                    PathOf.AddBeziers(curvePoints2)
                ' Seven points form two Béziers, each with both control points at the same side
                ' midpoint. In a 100 by 100 box, the first curve runs from (50,0) to (50,100) with
                ' both controls at (100,50), and the second returns with both controls at (0,50).
                Case 1190
                    Dim st As Single = (wOf / 2)
                    Dim bt As Single = (hOf / 2)

                    Dim curvePoints() As Point = {New Point(CInt(xOf + st), CInt(yOf)), _
                                                New Point(CInt(xOf + wOf), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + st), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf), CInt(yOf + bt)), _
                                               New Point(CInt(xOf), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + st), CInt(yOf))}
                    PathOf.AddBeziers(curvePoints)

                ' Two Béziers rising to a shared apex at (50,0) in a 100 by 100 box, starting from
                ' the bottom points (25,100) and (75,100). The controls sit on the side edges at y
                ' = 50 and 67. CloseFigure supplies the flat bottom edge from (75,100) back to
                ' (25,100).
                Case 1200
                    Dim st As Single = (wOf / 2)
                    Dim bt As Single = (wOf / 4)
                    Dim kc As Single = (hOf / 2)
                    Dim kc2 As Single = (hOf / 1.5)


                    Dim curvePoints1() As Point = {New Point(CInt(xOf + bt), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf), CInt(yOf + kc)), _
                                               New Point(CInt(xOf), CInt(yOf + kc2)), _
                                               New Point(CInt(xOf + st), CInt(yOf))}

                    Dim curvePoints2() As Point = {New Point(CInt(xOf + wOf - st), CInt(yOf)), _
                                                New Point(CInt(xOf + wOf), CInt(yOf + kc2)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + kc)), _
                                               New Point(CInt(xOf + wOf - bt), CInt(yOf + hOf))}
                    PathOf.AddBeziers(curvePoints1)
                    PathOf.AddBeziers(curvePoints2)

                ' Like Case 1200, but st is wOf / 2.1, so the two curves stop short of the centre,
                ' at x = 48 and 52 in a 100 wide box. GDI+ joins them with a short flat segment at
                ' the top. The controls sit higher, at y = 25 and 50.
                Case 1210
                    Dim st As Single = (wOf / 2.1)
                    Dim bt As Single = (wOf / 4)
                    Dim kc As Single = (hOf / 2)
                    Dim kc2 As Single = (hOf / 4)


                    Dim curvePoints1() As Point = {New Point(CInt(xOf + bt), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf), CInt(yOf + kc)), _
                                               New Point(CInt(xOf), CInt(yOf + kc2)), _
                                               New Point(CInt(xOf + st), CInt(yOf))}

                    Dim curvePoints2() As Point = {New Point(CInt(xOf + wOf - st), CInt(yOf)), _
                                                New Point(CInt(xOf + wOf), CInt(yOf + kc2)), _
                                                New Point(CInt(xOf + wOf), CInt(yOf + kc)), _
                                               New Point(CInt(xOf + wOf - bt), CInt(yOf + hOf))}
                    PathOf.AddBeziers(curvePoints1)
                    PathOf.AddBeziers(curvePoints2)

                ' Plus-shaped outline whose arms are half the box wide. In a 100 by 100 box, the
                ' arms span x = 25 to 75 and y = 25 to 75. The outline passes twelve corners and
                ' repeats (25,25) to close.
                Case 1220
                    Dim bt As Single = (wOf / 4)
                    Dim kc As Single = (hOf / 4)

                    Dim curvePoints() As Point = {New Point(CInt(xOf + bt), CInt(yOf + kc)), _
                                                New Point(CInt(xOf + bt), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf - bt), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf - bt), CInt(yOf + kc)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + kc)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + hOf - kc)), _
                                               New Point(CInt(xOf + wOf - bt), CInt(yOf + hOf - kc)), _
                                               New Point(CInt(xOf + wOf - bt), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf + bt), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf + bt), CInt(yOf + hOf - kc)), _
                                               New Point(CInt(xOf), CInt(yOf + hOf - kc)), _
                                               New Point(CInt(xOf), CInt(yOf + kc)), _
                                               New Point(CInt(xOf + bt), CInt(yOf + kc))}
                    PathOf.AddLines(curvePoints)

                ' Plus-shaped outline with the crossbar raised. The vertical arm spans a third of
                ' the width, from x = 33 to 67 in a 100 by 100 box. The crossbar spans from y =
                ' hOf / 4.5 to hOf - hOf / 1.7, which is 22 to 41 here, so the lower arm is much
                ' longer than the upper one.
                Case 1221
                    Dim st As Single = (wOf / 3)
                    Dim bt As Single = (hOf / 4.5)
                    Dim kc As Single = (hOf / 1.7)

                    Dim curvePoints() As Point = {New Point(CInt(xOf + st), CInt(yOf + bt)), _
                                                New Point(CInt(xOf + st), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf - st), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf - st), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + hOf - kc)), _
                                               New Point(CInt(xOf + wOf - st), CInt(yOf + hOf - kc)), _
                                               New Point(CInt(xOf + wOf - st), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf + st), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf + st), CInt(yOf + hOf - kc)), _
                                               New Point(CInt(xOf), CInt(yOf + hOf - kc)), _
                                               New Point(CInt(xOf), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + st), CInt(yOf + bt))}
                    PathOf.AddLines(curvePoints)

                ' The thirds cross (arms from 33 to 67 in a 100 by 100 box) passed to AddCurve.
                ' The open spline passes through every corner, so the edges bow and the corners
                ' round. It ends at its start point (33,33), so CloseFigure adds nothing visible.
                Case 1230
                    Dim st As Single = (wOf / 3)
                    Dim bt As Single = (hOf / 3)
                    Dim curvePoints() As Point = {New Point(CInt(xOf + st), CInt(yOf + bt)), _
                                                New Point(CInt(xOf + st), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf - st), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf - st), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + hOf - bt)), _
                                               New Point(CInt(xOf + wOf - st), CInt(yOf + hOf - bt)), _
                                               New Point(CInt(xOf + wOf - st), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf + st), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf + st), CInt(yOf + hOf - bt)), _
                                               New Point(CInt(xOf), CInt(yOf + hOf - bt)), _
                                               New Point(CInt(xOf), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + st), CInt(yOf + bt))}
                    PathOf.AddCurve(curvePoints)

                ' Same twelve corners as Case 1220 (arms from 25 to 75) through the open cardinal
                ' spline of Case 1230. The result is a rounded cross with wider arms.
                Case 1240
                    Dim bt As Single = (wOf / 4)
                    Dim kc As Single = (hOf / 4)
                    Dim curvePoints() As Point = {New Point(CInt(xOf + bt), CInt(yOf + kc)), _
                                                New Point(CInt(xOf + bt), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf - bt), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf - bt), CInt(yOf + kc)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + kc)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + hOf - kc)), _
                                               New Point(CInt(xOf + wOf - bt), CInt(yOf + hOf - kc)), _
                                               New Point(CInt(xOf + wOf - bt), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf + bt), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf + bt), CInt(yOf + hOf - kc)), _
                                               New Point(CInt(xOf), CInt(yOf + hOf - kc)), _
                                               New Point(CInt(xOf), CInt(yOf + kc)), _
                                               New Point(CInt(xOf + bt), CInt(yOf + kc))}
                    PathOf.AddCurve(curvePoints)

                ' The thirds cross corners read as four Béziers. Only (33,33), (67,33), (67,67),
                ' (33,67) and back to (33,33) are on the curve. Each pair of outer arm corners
                ' becomes the control points of a lobe: for example, (33,0) and (67,0) pull the
                ' first segment up toward the top edge. The result is four rounded petals around a
                ' square centre.
                Case 1250
                    Dim st As Single = (wOf / 3)
                    Dim bt As Single = (hOf / 3)
                    Dim curvePoints() As Point = {New Point(CInt(xOf + st), CInt(yOf + bt)), _
                                                New Point(CInt(xOf + st), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf - st), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf - st), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + hOf - bt)), _
                                               New Point(CInt(xOf + wOf - st), CInt(yOf + hOf - bt)), _
                                               New Point(CInt(xOf + wOf - st), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf + st), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf + st), CInt(yOf + hOf - bt)), _
                                               New Point(CInt(xOf), CInt(yOf + hOf - bt)), _
                                               New Point(CInt(xOf), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + st), CInt(yOf + bt))}
                    PathOf.AddBeziers(curvePoints)

                ' Four-petal Bézier outline like Case 1250, with the crossbar between y = 17 and
                ' 33 in a 100 by 100 box. The on-curve points are (33,17), (67,17), (67,33) and
                ' (33,33). The lower petal's controls lie on the bottom edge at (67,100) and
                ' (33,100), so it is much longer than the others.
                Case 1251

                    Dim st As Single = (wOf / 3)
                    Dim bt As Single = (hOf / 6)
                    Dim kc As Single = (hOf / 1.5)
                    Dim curvePoints() As Point = {New Point(CInt(xOf + st), CInt(yOf + bt)), _
                                                New Point(CInt(xOf + st), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf - st), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf - st), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + hOf - kc)), _
                                               New Point(CInt(xOf + wOf - st), CInt(yOf + hOf - kc)), _
                                               New Point(CInt(xOf + wOf - st), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf + st), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf + st), CInt(yOf + hOf - kc)), _
                                               New Point(CInt(xOf), CInt(yOf + hOf - kc)), _
                                               New Point(CInt(xOf), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + st), CInt(yOf + bt))}
                    PathOf.AddBeziers(curvePoints)

                ' Four-petal Bézier outline with a wider centre square, from 25 to 75 in both
                ' directions in a 100 by 100 box. The outer controls lie on the box edges at 25
                ' and 75.
                Case 1260
                    Dim st As Single = (wOf / 4)
                    Dim bt As Single = (hOf / 4)

                    Dim curvePoints() As Point = {New Point(CInt(xOf + st), CInt(yOf + bt)), _
                                                New Point(CInt(xOf + st), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf - st), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf - st), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + hOf - bt)), _
                                               New Point(CInt(xOf + wOf - st), CInt(yOf + hOf - bt)), _
                                               New Point(CInt(xOf + wOf - st), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf + st), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf + st), CInt(yOf + hOf - bt)), _
                                               New Point(CInt(xOf), CInt(yOf + hOf - bt)), _
                                               New Point(CInt(xOf), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + st), CInt(yOf + bt))}
                    PathOf.AddBeziers(curvePoints)
                ' Outline with a raised block on top, and a separate slot rectangle. In a 100 by
                ' 100 box, the lines trace (0,14) to (25,14), up to (25,0), across to (75,0), down
                ' to (75,14), out to (100,14), and around the bottom back to (0,14). The last
                ' point repeats the first, so the outline is complete even though the next call
                ' starts another figure.
                Case 1270
                    Dim bt2 As Single = (wOf / 4)
                    Dim bt22 As Single = (wOf / 10)
                    Dim bt3 As Single = (hOf / 7)

                    Dim curvePoints() As Point = {New Point(CInt(xOf), CInt(yOf + bt3)), _
                                                New Point(CInt(xOf + bt2), CInt(yOf + bt3)), _
                                               New Point(CInt(xOf + bt2), CInt(yOf)), _
                                               New Point(CInt(xOf + bt2 * 3), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf - bt2), CInt(yOf + bt3)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + bt3)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf), CInt(yOf + bt3))}
                    PathOf.AddLines(curvePoints)
                    ' AddRectangle adds a separate closed figure inside the raised block. Its left
                    ' edge is bt2 + bt22 from xOf, its width is twice (bt2 - bt22), and its height
                    ' is bt3. In a 100 by 100 box that gives the rectangle (35, 4, 30, 14). The
                    ' top offset is a fixed 4 pixels rather than a share of hOf.
                    PathOf.AddRectangle(New Rectangle(CInt(xOf + bt2 + bt22), CInt(yOf + 4), CInt(bt2 * 2 - bt22 * 2), CInt(bt3)))

                ' Rounded rectangle filling the box, made of four corner arcs.
                Case 1280
                    Dim xPos As Integer
                    Dim yPos As Integer
                    Dim wPos As Integer
                    Dim hPos As Integer
                    Dim RadDark As Integer

                    ' Min and Abs normalise a negative width or height, so xOf = 10 with wOf = -50
                    ' gives xPos = -40 and wPos = 50. Assigning each Single result to an Integer
                    ' rounds it.
                    xPos = Math.Min(xOf, xOf + wOf)
                    yPos = Math.Min(yOf, yOf + hOf)
                    wPos = Math.Abs(xOf - (xOf + wOf))
                    hPos = Math.Abs(yOf - (yOf + hOf))
                    RadDark = 90

                    ' The corner radius is a fixed 90 pixels, not a share of the box. When 90 is
                    ' more than half the width or half the height, it becomes half the smaller
                    ' side, rounded to an integer. A 300 by 100 box gives a radius of 50, so the
                    ' ends become full semicircles. A 400 by 300 box keeps 90.
                    If RadDark > wPos / 2 OrElse RadDark > hPos / 2 Then RadDark = Math.Min(wPos, hPos) / 2

                    ' The arcs go clockwise from the top-left corner: 180 to 270 degrees, then 270
                    ' to 360, 0 to 90 and 90 to 180. Each arc sits in a square twice the radius
                    ' wide, tucked into its corner. GDI+ draws the straight edges between
                    ' consecutive arcs, and CloseFigure adds the left edge. For a 400 by 300 box
                    ' at (0,0), the squares are 180 wide at x = 0 or 220 and y = 0 or 120.
                    PathOf.AddArc(xPos, yPos, RadDark * 2, RadDark * 2, 180, 90)
                    PathOf.AddArc(xPos + wPos - (RadDark * 2), yPos, RadDark * 2, RadDark * 2, 270, 90)
                    PathOf.AddArc(xPos + wPos - (RadDark * 2), yPos + hPos - (RadDark * 2), RadDark * 2, RadDark * 2, 0, 90)
                    PathOf.AddArc(xPos, yPos + hPos - (RadDark * 2), RadDark * 2, RadDark * 2, 90, 90)

                ' Rectangle with a rounded top-left corner. The corner is a 90-degree arc of the
                ' ellipse that fills the whole box, so it reaches half the width and half the
                ' height. In a 100 by 100 box, the arc runs from (0,50) to (50,0). The lines then
                ' continue to (100,0), (100,100), (0,100) and back to (0,50).
                Case 1290
                    Dim lb As Single = (wOf / 2)
                    Dim tg4 As Single = (hOf / 3)
                    PathOf.AddArc(xOf, yOf, wOf, hOf, 180, 90)

                    Dim curvePoints() As Point = {New Point(CInt(xOf + lb), CInt(yOf)), _
                                                New Point(CInt(xOf + wOf), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf), CInt(yOf + hOf / 2))}
                    PathOf.AddLines(curvePoints)

                ' Open cardinal spline through (25,100), (0,25), (50,0), (100,25) and (75,100) in
                ' a 100 by 100 box, giving a rounded dome with flared sides. CloseFigure adds the
                ' straight bottom edge from (75,100) back to (25,100).
                Case 1299
                    Dim Rod As Single = (wOf / 2)
                    Dim bt As Single = (wOf / 4)
                    Dim kc As Single = (hOf / 2)
                    Dim kc2 As Single = (hOf / 4)

                    Dim curvePoints() As Point = {New Point(CInt(xOf + bt), CInt(yOf + hOf)), _
                                                New Point(CInt(xOf), CInt(yOf + kc2)), _
                                               New Point(CInt(xOf + Rod), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + kc2)), _
                                               New Point(CInt(xOf + wOf - bt), CInt(yOf + hOf))}
                    PathOf.AddCurve(curvePoints)

                ' Upper half of the ellipse that fills the box, from 180 degrees through 270 to
                ' 360. In a 100 by 100 box, it runs from (0,50) over (50,0) to (100,50). The lines
                ' then drop to the bottom corners and return to (0,50), giving an arch on a
                ' rectangular base.
                Case 1300
                    Dim kc As Single = (hOf / 2)
                    PathOf.AddArc(xOf, yOf, wOf, hOf, 180, 180)

                    Dim curvePoints() As Point = {New Point(CInt(xOf + wOf), CInt(yOf + kc)), _
                                                New Point(CInt(xOf + wOf), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf), CInt(yOf + kc))}
                    PathOf.AddLines(curvePoints)
                ' Closed spline through ten points. In a 100 by 100 box, the top is at (50,0), the
                ' shoulders at (12,25) and (88,25), and the flared lower corners at (0,95) and
                ' (100,95). The base is scalloped: (88,88), then (75,100), a centre point raised
                ' to (50,90), and (25,100), back to (12,88). 12.5 and 87.5 round to 12 and 88.
                Case 1301
                    Dim lb As Single = (wOf / 2)
                    Dim lb2_5 As Single = (wOf / 8)
                    Dim lb2 As Single = (wOf / 4)
                    Dim bt2_5 As Single = (hOf / 4)
                    Dim bt2 As Single = (hOf / 8)
                    Dim dia As Single = (hOf / 10)

                    Dim curvePoints() As Point = {New Point(CInt(xOf + lb2_5), CInt(yOf + hOf - bt2)), _
                                                New Point(CInt(xOf), CInt(yOf + hOf - dia / 2)), _
                                               New Point(CInt(xOf + lb2_5), CInt(yOf + bt2_5)), _
                                               New Point(CInt(xOf + lb), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf - lb2_5), CInt(yOf + bt2_5)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + hOf - dia / 2)), _
                                               New Point(CInt(xOf + wOf - lb2_5), CInt(yOf + hOf - bt2)), _
                                               New Point(CInt(xOf + wOf - lb2), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf + wOf - lb), CInt(yOf + hOf - dia)), _
                                               New Point(CInt(xOf + lb2), CInt(yOf + hOf))}
                    PathOf.AddClosedCurve(curvePoints)

                ' Four Béziers, one per side, each joining two box corners with both controls set
                ' in by a sixth of the box. In a 100 by 100 box, the top curve runs from (0,0) to
                ' (100,0) with controls (17,17) and (83,17). The outline is concave on all four
                ' sides, with sharp tips at the corners.
                Case 1310
                    Dim st As Single = (wOf / 6)
                    Dim kc As Single = (hOf / 6)
                    Dim curvePoints() As Point = {New Point(CInt(xOf), CInt(yOf)), _
                                                New Point(CInt(xOf + st), CInt(yOf + kc)), _
                                                New Point(CInt(xOf + wOf - st), CInt(yOf + kc)), _
                                                New Point(CInt(xOf + wOf), CInt(yOf)), _
                                                New Point(CInt(xOf + wOf - st), CInt(yOf + kc)), _
                                                New Point(CInt(xOf + wOf - st), CInt(yOf + hOf - kc)), _
                                                New Point(CInt(xOf + wOf), CInt(yOf + hOf)), _
                                                New Point(CInt(xOf + wOf - st), CInt(yOf + hOf - kc)), _
                                                New Point(CInt(xOf + st), CInt(yOf + hOf - kc)), _
                                                New Point(CInt(xOf), CInt(yOf + hOf)), _
                                                New Point(CInt(xOf + st), CInt(yOf + hOf - kc)), _
                                                New Point(CInt(xOf + st), CInt(yOf + kc)), _
                                                New Point(CInt(xOf), CInt(yOf))}
                    PathOf.AddBeziers(curvePoints)
                ' Rectangle with two square notches cut into the top edge, each going down by a
                ' fifth of the height. In a 100 by 100 box, the notches span x = 22 to 37 and x =
                ' 63 to 78. The points run from the bottom-left corner up and across the top,
                ' ending at the bottom-right corner. CloseFigure adds the bottom edge.
                Case 1315
                    Dim st As Single = (wOf / 4.5)
                    Dim bt As Single = (wOf / 2.7)
                    Dim kc As Single = (hOf / 5)

                    Dim curvePoints() As Point = {New Point(CInt(xOf), CInt(yOf + hOf)), _
                                                New Point(CInt(xOf), CInt(yOf)), _
                                               New Point(CInt(xOf + st), CInt(yOf)), _
                                               New Point(CInt(xOf + st), CInt(yOf + kc)), _
                                               New Point(CInt(xOf + bt), CInt(yOf + kc)), _
                                               New Point(CInt(xOf + bt), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf - bt), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf - bt), CInt(yOf + kc)), _
                                               New Point(CInt(xOf + wOf - st), CInt(yOf + kc)), _
                                               New Point(CInt(xOf + wOf - st), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + hOf))}
                    PathOf.AddLines(curvePoints)

                ' Rectangle with a half-ellipse bite in the top edge. Field 5 sets how far the
                ' bite is inset from each side (wOf / StarNumOf), and field 6 sets its depth (hOf
                ' / StarEdgeOf). With fields 4 and 3 in a 100 by 100 box, bly1 is 25 and tg1 is
                ' 33.3, so the ellipse box is (25, 0, 50, 33.3).
                Case 1317
                    Dim bly1 As Single = (wOf / StarNumOf)
                    Dim tg1 As Single = (hOf / StarEdgeOf)
                    ' Sweeping 180 degrees from 0 traces the lower half of that ellipse, from its
                    ' right end through its lowest point to its left end. GDI+ then joins the
                    ' arc's left end up to (bly1, 0). CloseFigure later closes the gap from (wOf -
                    ' bly1, 0) down to the arc's start.
                    PathOf.AddArc(xOf + bly1, yOf, wOf - (bly1 * 2), tg1, 0, 180)

                    Dim curvePoints() As Point = {New Point(CInt(xOf + bly1), CInt(yOf)), _
                                                New Point(CInt(xOf), CInt(yOf)), _
                                               New Point(CInt(xOf), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf - bly1), CInt(yOf))}
                    PathOf.AddLines(curvePoints)


                ' Rectangle whose top edge is a single Bézier from (0,0) to (100,0) in a 100 by
                ' 100 box, with controls at (50,12) and (75,25). The top therefore sags, and the
                ' sag is deepest right of centre. Scalen2 / 2 is 12.5, which CInt rounds to 12.
                ' The lines then trace the right, bottom and left sides back to (0,0).
                Case 1320 'Nibble 5
                    Dim lb As Single = (wOf / 2)
                    Dim bt As Single = (wOf / 4)
                    Dim Scalen2 As Single = (hOf / 4)
                    Dim curvePoints() As Point = {New Point(CInt(xOf), CInt(yOf)), _
                                                New Point(CInt(xOf + lb), CInt(yOf + Scalen2 / 2)), _
                                               New Point(CInt(xOf + wOf - bt), CInt(yOf + Scalen2)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf))}
                    PathOf.AddBeziers(curvePoints)

                    Dim curvePoints2() As Point = {New Point(CInt(xOf + wOf), CInt(yOf)), _
                                                New Point(CInt(xOf + wOf), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf), CInt(yOf))}
                    PathOf.AddLines(curvePoints2)

                ' Rectangle whose left and right edges bow inward through their middle section. In
                ' a 100 by 100 box, each side is straight from a corner to y = 29 (hOf / 3.5) and
                ' from y = 71 to the other corner. Between those heights, a Bézier with controls
                ' set in by a twelfth of the width, at y = 40 and 60, pulls the side inward. Each
                ' array starts where the previous one ends.
                Case 1325
                    Dim tgai As Single = (wOf / 12)
                    Dim bt As Single = (hOf / 3.5)
                    Dim bt2 As Single = (hOf / 2.5)
                    Dim curvePoints() As Point = {New Point(CInt(xOf), CInt(yOf + bt)), _
                                                New Point(CInt(xOf), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + bt))}
                    PathOf.AddLines(curvePoints)

                    Dim curvePoints2() As Point = {New Point(CInt(xOf + wOf), CInt(yOf + bt)), _
                                                New Point(CInt(xOf + wOf - tgai), CInt(yOf + bt2)), _
                                               New Point(CInt(xOf + wOf - tgai), CInt(yOf + hOf - bt2)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + hOf - bt))}
                    PathOf.AddBeziers(curvePoints2)

                    Dim curvePoints2a() As Point = {New Point(CInt(xOf + wOf), CInt(yOf + hOf - bt)), _
                                                New Point(CInt(xOf + wOf), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf), CInt(yOf + hOf - bt))}
                    PathOf.AddLines(curvePoints2a)

                    Dim curvePoints3() As Point = {New Point(CInt(xOf), CInt(yOf + hOf - bt)), _
                                                New Point(CInt(xOf + tgai), CInt(yOf + hOf - bt2)), _
                                               New Point(CInt(xOf + tgai), CInt(yOf + bt2)), _
                                               New Point(CInt(xOf), CInt(yOf + bt))}
                    PathOf.AddBeziers(curvePoints3)

                ' Ten points read as three Béziers. In a 100 by 100 box, the first runs from
                ' (0,40) to (50,40) with controls (25,40) and (25,0), and the second from (50,40)
                ' to (100,40) with controls (75,0) and (75,40). This gives two bumps on top. The
                ' third returns to (0,40) with both controls at the bottom centre (50,100), giving
                ' a pointed lower part.
                Case 1330
                    Dim st As Single = (wOf / 2)
                    Dim kc As Single = (wOf / 4)
                    Dim bt As Single = (hOf / 2.5)
                    Dim bt2 As Single = (hOf / 6)

                    Dim curvePoints() As Point = {New Point(CInt(xOf), CInt(yOf + bt)), _
                                                New Point(CInt(xOf + kc), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + kc), CInt(yOf)), _
                                               New Point(CInt(xOf + st), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + wOf - kc), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf - kc), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + wOf - st), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf + wOf - st), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf), CInt(yOf + bt))}
                    PathOf.AddBeziers(curvePoints)

                ' Same three-Bézier outline as Case 1330, with the bumps' base at a quarter of the
                ' height instead of hOf / 2.5. In a 100 by 100 box, it runs through (0,25),
                ' (50,25) and (100,25). The top bumps are therefore shallower, and the lower part
                ' is longer.
                Case 1331
                    Dim st As Single = (wOf / 2)
                    Dim kc As Single = (wOf / 4)
                    Dim bt As Single = (hOf / 4)
                    Dim bt2 As Single = (hOf / 10)

                    Dim curvePoints() As Point = {New Point(CInt(xOf), CInt(yOf + bt)), _
                                                New Point(CInt(xOf + kc), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + kc), CInt(yOf)), _
                                               New Point(CInt(xOf + st), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + wOf - kc), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf - kc), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + wOf - st), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf + wOf - st), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf), CInt(yOf + bt))}
                    PathOf.AddBeziers(curvePoints)

                ' Three Béziers. In a 100 by 100 box, the first rises from (50,100) to (10,0) with
                ' controls (17,88) and (0,0). The second crosses to (90,0) with both controls at
                ' (50,17), dipping in the middle. The third returns to (50,100) with controls
                ' (100,0) and (83,88). This gives a wide, pointed cup shape.
                Case 1332
                    Dim st As Single = (wOf / 2)
                    Dim kc As Single = (wOf / 6)
                    Dim kc2 As Single = (wOf / 10)
                    Dim bt As Single = (hOf / 6)
                    Dim bt2 As Single = (hOf / 8)

                    Dim curvePoints() As Point = {New Point(CInt(xOf + st), CInt(yOf + hOf)), _
                                                New Point(CInt(xOf + kc), CInt(yOf + hOf - bt2)), _
                                               New Point(CInt(xOf), CInt(yOf)), _
                                               New Point(CInt(xOf + kc2), CInt(yOf)), _
                                               New Point(CInt(xOf + st), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + wOf - st), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + wOf - kc2), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf - kc), CInt(yOf + hOf - bt2)), _
                                               New Point(CInt(xOf + wOf - st), CInt(yOf + hOf))}
                    PathOf.AddBeziers(curvePoints)

                ' Open cardinal spline from the top-right corner down through (75,80), (50,100)
                ' and (25,80) to the top-left corner, in a 100 by 100 box. CloseFigure adds the
                ' straight top edge, so the outline is a rounded U with square top corners.
                Case 1333
                    Dim st As Single = (wOf / 2)
                    Dim kc As Single = (wOf / 4)
                    Dim bt As Single = (hOf / 5)

                    Dim curvePoints() As Point = {New Point(CInt(xOf + wOf), CInt(yOf)), _
                                                New Point(CInt(xOf + wOf - kc), CInt(yOf + hOf - bt)), _
                                               New Point(CInt(xOf + wOf - st), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf + kc), CInt(yOf + hOf - bt)), _
                                               New Point(CInt(xOf), CInt(yOf))}
                    PathOf.AddCurve(curvePoints)

                ' Open spline that starts and ends at (50,7) in a 100 by 100 box, giving a small
                ' dip at top centre. It passes (75,0) and (100,17), runs down the right side to
                ' (100,75) and (75,100), and makes a slight dip at (50,96). It returns by the
                ' mirrored points on the left.
                Case 1340
                    Dim st As Single = (wOf / 2)
                    Dim kc As Single = (wOf / 4)
                    Dim kc2 As Single = (wOf / 6)
                    Dim kc3 As Single = (wOf / 3)
                    Dim bt As Single = (hOf / 2)
                    Dim bt2 As Single = (hOf / 4)
                    Dim bt3 As Single = (hOf / 6)
                    Dim bt4 As Single = (hOf / 25)
                    Dim bt5 As Single = (hOf / 15)

                    Dim curvePoints() As Point = {New Point(CInt(xOf + st), CInt(yOf + bt5)), _
                                                New Point(CInt(xOf + wOf - kc), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + bt3)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + hOf - bt2)), _
                                               New Point(CInt(xOf + wOf - kc), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf + wOf - st), CInt(yOf + hOf - bt4)), _
                                               New Point(CInt(xOf + kc), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf), CInt(yOf + hOf - bt2)), _
                                               New Point(CInt(xOf), CInt(yOf + bt2)), _
                                               New Point(CInt(xOf + kc), CInt(yOf)), _
                                               New Point(CInt(xOf + st), CInt(yOf + bt5))}
                    PathOf.AddCurve(curvePoints)

                ' Like Case 1340, with no bottom dip and the lower side points raised to two
                ' thirds of the height (y = 67). The upper side points differ: (100,17) on the
                ' right against (0,25) on the left. The top dip point sits at hOf / 20 (y = 5).
                Case 1345
                    Dim st As Single = (wOf / 2)
                    Dim kc As Single = (wOf / 4)
                    Dim kc2 As Single = (wOf / 6)
                    Dim kc3 As Single = (wOf / 3)
                    Dim bt As Single = (hOf / 2)
                    Dim bt2 As Single = (hOf / 4)
                    Dim bt3 As Single = (hOf / 6)
                    Dim bt4 As Single = (hOf / 25)
                    Dim bt5 As Single = (hOf / 20)
                    Dim bt6 As Single = (hOf / 3)

                    Dim curvePoints() As Point = {New Point(CInt(xOf + st), CInt(yOf + bt5)), _
                                                New Point(CInt(xOf + wOf - kc), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + bt3)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + hOf - bt6)), _
                                               New Point(CInt(xOf + wOf - kc), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf + kc), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf), CInt(yOf + hOf - bt6)), _
                                               New Point(CInt(xOf), CInt(yOf + bt2)), _
                                               New Point(CInt(xOf + kc), CInt(yOf)), _
                                               New Point(CInt(xOf + st), CInt(yOf + bt5))}
                    PathOf.AddCurve(curvePoints)

                ' Case 1340's outline with an inward notch in the right side. After (100,17), the
                ' spline turns in through (75,25), (67,50) and (83,75) before reaching (100,75),
                ' in a 100 by 100 box. The left side stays plain.
                Case 1350
                    Dim st As Single = (wOf / 2)
                    Dim kc As Single = (wOf / 4)
                    Dim kc2 As Single = (wOf / 6)
                    Dim kc3 As Single = (wOf / 3)
                    Dim bt As Single = (hOf / 2)
                    Dim bt2 As Single = (hOf / 4)
                    Dim bt3 As Single = (hOf / 6)
                    Dim bt4 As Single = (hOf / 25)
                    Dim bt5 As Single = (hOf / 15)

                    Dim curvePoints() As Point = {New Point(CInt(xOf + st), CInt(yOf + bt5)), _
                                                New Point(CInt(xOf + wOf - kc), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + bt3)), _
                                               New Point(CInt(xOf + wOf - kc), CInt(yOf + bt2)), _
                                               New Point(CInt(xOf + wOf - kc3), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + wOf - kc2), CInt(yOf + hOf - bt2)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + hOf - bt2)), _
                                               New Point(CInt(xOf + wOf - kc), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf + wOf - st), CInt(yOf + hOf - bt4)), _
                                               New Point(CInt(xOf + kc), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf), CInt(yOf + hOf - bt2)), _
                                               New Point(CInt(xOf), CInt(yOf + bt2)), _
                                               New Point(CInt(xOf + kc), CInt(yOf)), _
                                               New Point(CInt(xOf + st), CInt(yOf + bt5))}
                    PathOf.AddCurve(curvePoints)

                ' Case 1350 with the matching notch added on the left. Before reaching (0,17) and
                ' closing at the top, the spline passes (17,75), (33,50) and (25,25), in a 100 by
                ' 100 box. Both sides are then indented symmetrically.
                Case 1351
                    Dim st As Single = (wOf / 2)
                    Dim kc As Single = (wOf / 4)
                    Dim kc2 As Single = (wOf / 6)
                    Dim kc3 As Single = (wOf / 3)
                    Dim bt As Single = (hOf / 2)
                    Dim bt2 As Single = (hOf / 4)
                    Dim bt3 As Single = (hOf / 6)
                    Dim bt4 As Single = (hOf / 25)
                    Dim bt5 As Single = (hOf / 15)

                    Dim curvePoints() As Point = {New Point(CInt(xOf + st), CInt(yOf + bt5)), _
                                                New Point(CInt(xOf + wOf - kc), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + bt3)), _
                                               New Point(CInt(xOf + wOf - kc), CInt(yOf + bt2)), _
                                               New Point(CInt(xOf + wOf - kc3), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + wOf - kc2), CInt(yOf + hOf - bt2)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + hOf - bt2)), _
                                               New Point(CInt(xOf + wOf - kc), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf + wOf - st), CInt(yOf + hOf - bt4)), _
                                               New Point(CInt(xOf + kc), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf), CInt(yOf + hOf - bt2)), _
                                               New Point(CInt(xOf + kc2), CInt(yOf + hOf - bt2)), _
                                               New Point(CInt(xOf + kc3), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + kc), CInt(yOf + bt2)), _
                                               New Point(CInt(xOf), CInt(yOf + bt3)), _
                                               New Point(CInt(xOf + kc), CInt(yOf)), _
                                               New Point(CInt(xOf + st), CInt(yOf + bt5))}
                    PathOf.AddCurve(curvePoints)

                ' Three Béziers in a 100 by 100 box. The first runs from (0,0) to (100,33) with
                ' controls (17,33) and (50,50). The second goes to (25,67) with controls (83,67)
                ' and (75,100). The third goes to (0,12) with controls (0,50) and (17,25). bt / 2
                ' is 12.5, which rounds to 12. CloseFigure then adds the short segment from (0,12)
                ' up to (0,0).
                Case 1355
                    Dim kc As Single = (wOf / 6)
                    Dim kc2 As Single = (wOf / 4)
                    Dim st As Single = (wOf / 2)
                    Dim bt As Single = (hOf / 4)
                    Dim bt2 As Single = (hOf / 3)
                    Dim bt3 As Single = (hOf / 2)

                    Dim curvePoints() As Point = {New Point(CInt(xOf), CInt(yOf)), _
                                                New Point(CInt(xOf + kc), CInt(yOf + bt2)), _
                                               New Point(CInt(xOf + st), CInt(yOf + bt3)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + bt2)), _
                                               New Point(CInt(xOf + wOf - kc), CInt(yOf + hOf - bt2)), _
                                               New Point(CInt(xOf + wOf - kc2), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf + kc2), CInt(yOf + hOf - bt2)), _
                                               New Point(CInt(xOf), CInt(yOf + bt3)), _
                                               New Point(CInt(xOf + kc), CInt(yOf + bt)), _
                                               New Point(CInt(xOf), CInt(yOf + bt / 2))}
                    PathOf.AddBeziers(curvePoints)

                ' Open spline through ten points in a 100 by 100 box. A post at x = 20 to 80 rises
                ' from a full-width base strip between y = 88 and 100. Its top-left shoulder is
                ' cut by the points (20,12) and (40,0). The spline starts and ends at (20,12), so
                ' CloseFigure adds nothing visible.
                Case 1360
                    Dim kc As Single = (wOf / 5)
                    Dim bt As Single = (hOf / 8)

                    Dim curvePoints() As Point = {New Point(CInt(xOf + kc), CInt(yOf + bt)), _
                                                New Point(CInt(xOf + kc + kc), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf - kc), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf - kc), CInt(yOf + hOf - bt)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + hOf - bt)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf), CInt(yOf + hOf - bt)), _
                                               New Point(CInt(xOf + kc), CInt(yOf + hOf - bt)), _
                                               New Point(CInt(xOf + kc), CInt(yOf + bt))}
                    PathOf.AddCurve(curvePoints)

                ' Open spline rising from the bottom-left corner through (12,75), (20,25), the
                ' apex (50,0), (80,25) and (88,75) to the bottom-right corner, in a 100 by 100
                ' box. CloseFigure draws the flat base.
                Case 1370
                    Dim st As Single = (wOf / 2)
                    Dim kc As Single = (wOf / 5)
                    Dim kc2 As Single = (wOf / 8)
                    Dim bt As Single = (hOf / 4)

                    Dim curvePoints() As Point = {New Point(CInt(xOf), CInt(yOf + hOf)), _
                                                New Point(CInt(xOf + kc2), CInt(yOf + hOf - bt)), _
                                               New Point(CInt(xOf + kc), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + st), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf - kc), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + wOf - kc2), CInt(yOf + hOf - bt)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + hOf))}
                    PathOf.AddCurve(curvePoints)

                ' Same seven-point profile as Case 1370, but kc and kc2 are both a quarter of the
                ' width. The inner points line up vertically at x = 25 and 75, giving straighter,
                ' steeper sides.
                Case 1380
                    Dim st As Single = (wOf / 2)
                    Dim kc As Single = (wOf / 4)
                    Dim kc2 As Single = (wOf / 4)
                    Dim bt As Single = (hOf / 4)

                    Dim curvePoints() As Point = {New Point(CInt(xOf), CInt(yOf + hOf)), _
                                                New Point(CInt(xOf + kc2), CInt(yOf + hOf - bt)), _
                                               New Point(CInt(xOf + kc), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + st), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf - kc), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + wOf - kc2), CInt(yOf + hOf - bt)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + hOf))}
                    PathOf.AddCurve(curvePoints)

                ' Stem with a rounded top standing on a base. In a 100 by 100 box, the stem is an
                ' open spline from (38,67) up over (38,0) and (62,0) back down to (62,67). The
                ' lines then run out to (100,67) and down to (100,100). A spline through (62,96)
                ' forms a slightly raised bottom edge back to (0,100), and lines return up to
                ' (0,67) and in to (38,67).
                Case 1390
                    Dim kc As Single = (wOf / 2.6)
                    Dim st As Single = (wOf / 2)
                    Dim bt As Single = (hOf / 3)
                    Dim bt2 As Single = (hOf / 25)

                    Dim curvePoints1() As Point = {New Point(CInt(xOf + kc), CInt(yOf + hOf - bt)), _
                                                New Point(CInt(xOf + kc), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf - kc), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf - kc), CInt(yOf + hOf - bt))}
                    PathOf.AddCurve(curvePoints1)

                    Dim curvePoints2() As Point = {New Point(CInt(xOf + wOf - kc), CInt(yOf + hOf - bt)), _
                                                New Point(CInt(xOf + wOf), CInt(yOf + hOf - bt)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + hOf))}
                    PathOf.AddLines(curvePoints2)

                    Dim curvePoints3() As Point = {New Point(CInt(xOf + wOf), CInt(yOf + hOf)), _
                                                New Point(CInt(xOf + wOf - kc), CInt(yOf + hOf - bt2)), _
                                               New Point(CInt(xOf), CInt(yOf + hOf))}
                    PathOf.AddCurve(curvePoints3)

                    Dim curvePoints4() As Point = {New Point(CInt(xOf), CInt(yOf + hOf)), _
                                                New Point(CInt(xOf), CInt(yOf + hOf - bt)), _
                                               New Point(CInt(xOf + kc), CInt(yOf + hOf - bt))}
                    PathOf.AddLines(curvePoints4)

                    ' A full-width line across the top of the base at y = 67. GDI+ first joins the
                    ' previous end point (38,67) to (0,67), so part of this line is traced twice.
                    Dim curvePoints5() As Point = {New Point(CInt(xOf), CInt(yOf + hOf - bt)), _
                                                New Point(CInt(xOf + wOf), CInt(yOf + hOf - bt))}
                    PathOf.AddLines(curvePoints5)

                    ' A second full-width line lower by twice bt2: 66.7 + 8 = 74.7, which rounds
                    ' to 75 for a 100 by 100 box. The walk continues from (100,67) down to
                    ' (100,75), across to (0,75) and up to (0,67), where CloseFigure returns to
                    ' the stem's start.
                    Dim curvePoints6() As Point = {New Point(CInt(xOf + wOf), CInt(yOf + hOf - bt + bt2 + bt2)), _
                                                New Point(CInt(xOf), CInt(yOf + hOf - bt + bt2 + bt2)), _
                                               New Point(CInt(xOf), CInt(yOf + hOf - bt))}
                    PathOf.AddLines(curvePoints6)

                ' Three Béziers in a 100 by 100 box. The first runs from (0,33) over the top
                ' through controls (20,12) and (50,0) to (80,12). The second runs down the right
                ' side through controls (100,25) and (100,75) to (80,88). The third runs along the
                ' bottom through (50,100) and (20,88) to (0,67). CloseFigure adds the straight
                ' left edge from (0,67) to (0,33).
                Case 1400
                    Dim st As Single = (wOf / 2)
                    Dim kc As Single = (wOf / 4)
                    Dim kc2 As Single = (wOf / 5)
                    Dim bt As Single = (hOf / 2)
                    Dim bt2 As Single = (hOf / 4)
                    Dim bt3 As Single = (hOf / 8)
                    Dim bt4 As Single = (hOf / 3)

                    Dim curvePoints() As Point = {New Point(CInt(xOf), CInt(yOf + bt4)), _
                                                New Point(CInt(xOf + kc2), CInt(yOf + bt3)), _
                                               New Point(CInt(xOf + st), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf - kc2), CInt(yOf + bt3)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + bt2)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + hOf - bt2)), _
                                               New Point(CInt(xOf + wOf - kc2), CInt(yOf + hOf - bt3)), _
                                               New Point(CInt(xOf + wOf - st), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf + kc2), CInt(yOf + hOf - bt3)), _
                                               New Point(CInt(xOf), CInt(yOf + hOf - bt4))}
                    PathOf.AddBeziers(curvePoints)

                ' Two Béziers meeting at points at top centre and bottom centre. In a 100 by 100
                ' box, the left one runs from (50,100) to (50,0) with controls (0,75) and (10,33),
                ' and the right one mirrors it. The shape is widest low down and narrows to the
                ' top point.
                Case 1410
                    Dim st As Single = (wOf / 2)
                    Dim kc As Single = (wOf / 10)
                    Dim bt As Single = (hOf / 4)
                    Dim bt2 As Single = (hOf / 3)

                    Dim curvePoints() As Point = {New Point(CInt(xOf + st), CInt(yOf + hOf)), _
                                                New Point(CInt(xOf), CInt(yOf + hOf - bt)), _
                                               New Point(CInt(xOf + kc), CInt(yOf + bt2)), _
                                               New Point(CInt(xOf + st), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf - kc), CInt(yOf + bt2)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + hOf - bt)), _
                                               New Point(CInt(xOf + wOf - st), CInt(yOf + hOf))}
                    PathOf.AddBeziers(curvePoints)

                ' Two Béziers from the bottom point (50,100) up to (50,0) and back, in a 100 by
                ' 100 box. The controls (0,0) and (25,17) on the left, and (75,17) and (100,0) on
                ' the right, pull each side toward a top corner. This gives horns on either side
                ' of a dip at the top centre.
                Case 1411
                    Dim st As Single = (wOf / 2)
                    Dim kc As Single = (wOf / 4)
                    Dim bt As Single = (hOf / 6)

                    Dim curvePoints() As Point = {New Point(CInt(xOf + st), CInt(yOf + hOf)), _
                                                New Point(CInt(xOf), CInt(yOf)), _
                                               New Point(CInt(xOf + kc), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + st), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf - kc), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf)), _
                                               New Point(CInt(xOf + st), CInt(yOf + hOf))}
                    PathOf.AddBeziers(curvePoints)

                ' The same seven points as Case 1410 through AddCurve instead of AddBeziers. The
                ' spline passes through every point, including (0,75) and (100,75), so the outline
                ' is fuller than the Bézier version, which only approaches them.
                Case 1420
                    Dim st As Single = (wOf / 2)
                    Dim kc As Single = (wOf / 10)
                    Dim bt As Single = (hOf / 4)
                    Dim bt2 As Single = (hOf / 3)

                    Dim curvePoints() As Point = {New Point(CInt(xOf + st), CInt(yOf + hOf)), _
                                                New Point(CInt(xOf), CInt(yOf + hOf - bt)), _
                                               New Point(CInt(xOf + kc), CInt(yOf + bt2)), _
                                               New Point(CInt(xOf + st), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf - kc), CInt(yOf + bt2)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + hOf - bt)), _
                                               New Point(CInt(xOf + wOf - st), CInt(yOf + hOf))}
                    PathOf.AddCurve(curvePoints)

                ' Closed spline through six points in a 100 by 100 box: (50,100), (0,75), (7,33),
                ' the top (50,0), (93,33) and (100,75). The spline closes on itself, so the bottom
                ' point is rounded rather than sharp.
                Case 1430
                    Dim st As Single = (wOf / 2)
                    Dim kc As Single = (wOf / 15)
                    Dim bt As Single = (hOf / 4)
                    Dim bt2 As Single = (hOf / 3)

                    Dim curvePoints() As Point = {New Point(CInt(xOf + st), CInt(yOf + hOf)), _
                                                New Point(CInt(xOf), CInt(yOf + hOf - bt)), _
                                               New Point(CInt(xOf + kc), CInt(yOf + bt2)), _
                                               New Point(CInt(xOf + st), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf - kc), CInt(yOf + bt2)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + hOf - bt))}
                    PathOf.AddClosedCurve(curvePoints)

                ' Closed spline through four points in a 100 by 100 box: the top centre, (100,67),
                ' the bottom centre and (0,67). The result is a smooth oval whose widest part lies
                ' below the middle.
                Case 1431
                    Dim st As Single = (wOf / 2)
                    Dim bt As Single = (hOf / 3)

                    Dim curvePoints() As Point = {New Point(CInt(xOf + st), CInt(yOf)), _
                                                New Point(CInt(xOf + wOf), CInt(yOf + hOf - bt)), _
                                               New Point(CInt(xOf + st), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf), CInt(yOf + hOf - bt))}
                    PathOf.AddClosedCurve(curvePoints)

                ' Closed spline through eight points. In a 100 by 100 box, the base is the full
                ' width. The sides rise to (0,62) and (100,62), since hOf / 1.6 is 62.5 and CInt
                ' rounds it down to the even 62. They then narrow through (29,17) and (71,17) to a
                ' top from (33,0) to (67,0).
                Case 1440
                    Dim kc As Single = (wOf / 3)
                    Dim kc2 As Single = (wOf / 3.5)
                    Dim bt As Single = (hOf / 1.6)
                    Dim bt2 As Single = (hOf / 6)

                    Dim curvePoints() As Point = {New Point(CInt(xOf), CInt(yOf + hOf)), _
                                                New Point(CInt(xOf), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + kc2), CInt(yOf + bt2)), _
                                               New Point(CInt(xOf + kc), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf - kc), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf - kc2), CInt(yOf + bt2)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + hOf))}
                    PathOf.AddClosedCurve(curvePoints)

                ' Like Case 1440, with the base pulled in to (20,100) and (80,100) in a 100 by 100
                ' box. The shoulders are at (31,28) and (69,28), and the top corners at (25,0) and
                ' (75,0). Because the shoulder points lie inside the top corners, the outline
                ' pinches in below the top.
                Case 1449
                    Dim kc As Single = (wOf / 4)
                    Dim kc2 As Single = (wOf / 3.2)
                    Dim kc3 As Single = (wOf / 5)
                    Dim bt As Single = (hOf / 1.6)
                    Dim bt2 As Single = (hOf / 3.6)

                    Dim curvePoints() As Point = {New Point(CInt(xOf + kc3), CInt(yOf + hOf)), _
                                                New Point(CInt(xOf), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + kc2), CInt(yOf + bt2)), _
                                               New Point(CInt(xOf + kc), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf - kc), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf - kc2), CInt(yOf + bt2)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + wOf - kc3), CInt(yOf + hOf))}
                    PathOf.AddClosedCurve(curvePoints)

                ' Variant of Case 1449 with the base at (17,100) and (83,100), the shoulders at
                ' (29,25) and (71,25), and the same top corners at x = 25 and 75, in a 100 by 100
                ' box.
                Case 1450
                    Dim kc As Single = (wOf / 4)
                    Dim kc2 As Single = (wOf / 3.5)
                    Dim kc3 As Single = (wOf / 6)
                    Dim bt As Single = (hOf / 1.6)
                    Dim bt2 As Single = (hOf / 4)

                    Dim curvePoints() As Point = {New Point(CInt(xOf + kc3), CInt(yOf + hOf)), _
                                                New Point(CInt(xOf), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + kc2), CInt(yOf + bt2)), _
                                               New Point(CInt(xOf + kc), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf - kc), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf - kc2), CInt(yOf + bt2)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + wOf - kc3), CInt(yOf + hOf))}
                    PathOf.AddClosedCurve(curvePoints)

                ' Closed spline through ten points in a 100 by 100 box. It starts at the bottom
                ' centre and rises through (12,83), (0,50), (25,25) and (33,5) to the top centre.
                ' It descends by the mirrored points on the right, ending at (88,83) before
                ' closing back to (50,100).
                Case 1451
                    Dim st As Single = (wOf / 2)
                    Dim kc As Single = (wOf / 4)
                    Dim kc2 As Single = (wOf / 8)
                    Dim kc3 As Single = (wOf / 3)
                    Dim bt As Single = (hOf / 2)
                    Dim bt2 As Single = (hOf / 6)
                    Dim bt3 As Single = (hOf / 4)
                    Dim bt4 As Single = (hOf / 20)

                    Dim curvePoints() As Point = {New Point(CInt(xOf + st), CInt(yOf + hOf)), _
                                                New Point(CInt(xOf + kc2), CInt(yOf + hOf - bt2)), _
                                               New Point(CInt(xOf), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + kc), CInt(yOf + bt3)), _
                                               New Point(CInt(xOf + kc3), CInt(yOf + bt4)), _
                                               New Point(CInt(xOf + st), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf - kc3), CInt(yOf + bt4)), _
                                               New Point(CInt(xOf + wOf - kc), CInt(yOf + bt3)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + wOf - kc2), CInt(yOf + hOf - bt2))}
                    PathOf.AddClosedCurve(curvePoints)

                ' Open spline in a 100 by 100 box with three top tips, at (0,0), (50,0) and
                ' (100,0), and dips at (25,17) and (75,17). The tips sit on a band whose sides
                ' narrow to x = 25 and 75 from y = 67 down to the bottom. CloseFigure adds the
                ' straight base from (75,100) to (25,100).
                Case 1455
                    Dim st As Single = (wOf / 2)
                    Dim kc As Single = (wOf / 4)
                    Dim bt As Single = (hOf / 6)
                    Dim bt2 As Single = (hOf / 3)

                    Dim curvePoints() As Point = {New Point(CInt(xOf + kc), CInt(yOf + hOf)), _
                                                New Point(CInt(xOf + kc), CInt(yOf + hOf - bt2)), _
                                               New Point(CInt(xOf), CInt(yOf)), _
                                               New Point(CInt(xOf + kc), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + st), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf - kc), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf - kc), CInt(yOf + hOf - bt2)), _
                                               New Point(CInt(xOf + wOf - kc), CInt(yOf + hOf))}
                    PathOf.AddCurve(curvePoints)

                ' Closed spline through eight points in a 100 by 100 box. It rises from (17,100)
                ' and (0,83) through (20,12) to the top (50,0), and mirrors on the right. It
                ' returns along the bottom through (83,100) and (50,100). The extra bottom-centre
                ' point keeps the base nearly flat.
                Case 1460
                    Dim st As Single = (wOf / 2)
                    Dim kc As Single = (wOf / 5)
                    Dim kc2 As Single = (wOf / 6)
                    Dim bt As Single = (hOf / 8)
                    Dim bt2 As Single = (hOf / 6)

                    Dim curvePoints() As Point = {New Point(CInt(xOf + kc2), CInt(yOf + hOf)), _
                                                New Point(CInt(xOf), CInt(yOf + hOf - bt2)), _
                                               New Point(CInt(xOf + kc), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + st), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf - kc), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + hOf - bt2)), _
                                               New Point(CInt(xOf + wOf - kc2), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf + wOf - st), CInt(yOf + hOf))}
                    PathOf.AddClosedCurve(curvePoints)

                ' Closed spline through six points in a 100 by 100 box: (17,100), (0,50), (33,0),
                ' (67,0), (100,50) and (83,100). This gives a rounded outline that is widest at
                ' mid-height.
                Case 1470
                    Dim kc As Single = (wOf / 3)
                    Dim kc2 As Single = (wOf / 6)
                    Dim bt As Single = (hOf / 2)

                    Dim curvePoints() As Point = {New Point(CInt(xOf + kc2), CInt(yOf + hOf)), _
                                                New Point(CInt(xOf), CInt(yOf + hOf - bt)), _
                                               New Point(CInt(xOf + kc), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf - kc), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + hOf - bt)), _
                                               New Point(CInt(xOf + wOf - kc2), CInt(yOf + hOf))}
                    PathOf.AddClosedCurve(curvePoints)

                ' Open spline through thirteen points, starting and ending at the top centre. In a
                ' 100 by 100 box, it reaches outward tips at (100,33), (100,75), (50,100), (0,75)
                ' and (0,33). Between them are inward points at (75,33), (83,67), (60,86),
                ' (40,86), (17,67) and (25,33). wOf / 2.5 gives 40, so the points beside the
                ' bottom tip lie at x = 60 and 40.
                Case 1480
                    Dim st As Single = (wOf / 2)
                    Dim kc As Single = (wOf / 6)
                    Dim kc2 As Single = (wOf / 4)
                    Dim kc3 As Single = (wOf / 2.5)
                    Dim bt As Single = (hOf / 3)
                    Dim bt2 As Single = (hOf / 3)
                    Dim bt3 As Single = (hOf / 7)
                    Dim bt4 As Single = (hOf / 4)

                    Dim curvePoints() As Point = {New Point(CInt(xOf + st), CInt(yOf)), _
                                                New Point(CInt(xOf + wOf - kc2), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + bt2)), _
                                               New Point(CInt(xOf + wOf - kc), CInt(yOf + hOf - bt2)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + hOf - bt4)), _
                                               New Point(CInt(xOf + wOf - kc3), CInt(yOf + hOf - bt3)), _
                                               New Point(CInt(xOf + wOf - st), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf + kc3), CInt(yOf + hOf - bt3)), _
                                               New Point(CInt(xOf), CInt(yOf + hOf - bt4)), _
                                               New Point(CInt(xOf + kc), CInt(yOf + hOf - bt2)), _
                                               New Point(CInt(xOf), CInt(yOf + bt2)), _
                                               New Point(CInt(xOf + kc2), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + st), CInt(yOf))}
                    PathOf.AddCurve(curvePoints)

                ' Same point order as Case 1480 with two points moved. The right upper tip sits at
                ' (100,25) instead of (100,33), and the left lower tip at (0,67) instead of
                ' (0,75), in a 100 by 100 box. The two sides are therefore not mirror images.
                Case 1490
                    Dim st As Single = (wOf / 2)
                    Dim kc As Single = (wOf / 6)
                    Dim kc2 As Single = (wOf / 4)
                    Dim kc3 As Single = (wOf / 2.5)
                    Dim bt As Single = (hOf / 3)
                    Dim bt2 As Single = (hOf / 3)
                    Dim bt3 As Single = (hOf / 7)
                    Dim bt4 As Single = (hOf / 4)

                    Dim curvePoints() As Point = {New Point(CInt(xOf + st), CInt(yOf)), _
                                                New Point(CInt(xOf + wOf - kc2), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + bt4)), _
                                               New Point(CInt(xOf + wOf - kc), CInt(yOf + hOf - bt2)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + hOf - bt4)), _
                                               New Point(CInt(xOf + wOf - kc3), CInt(yOf + hOf - bt3)), _
                                               New Point(CInt(xOf + wOf - st), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf + kc3), CInt(yOf + hOf - bt3)), _
                                               New Point(CInt(xOf), CInt(yOf + hOf - bt2)), _
                                               New Point(CInt(xOf + kc), CInt(yOf + hOf - bt2)), _
                                               New Point(CInt(xOf), CInt(yOf + bt2)), _
                                               New Point(CInt(xOf + kc2), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + st), CInt(yOf))}
                    PathOf.AddCurve(curvePoints)

                ' Like Case 1490, with the inner points set in by a quarter of the width instead
                ' of a sixth, at x = 75 and 25 in a 100 by 100 box. The points beside the bottom
                ' tip move to (67,88) and (33,88), because hOf / 8 is 12.5 and 87.5 rounds to 88.
                Case 1500
                    Dim st As Single = (wOf / 2)
                    Dim kc As Single = (wOf / 4)
                    Dim kc2 As Single = (wOf / 4)
                    Dim kc3 As Single = (wOf / 3)
                    Dim bt As Single = (hOf / 3)
                    Dim bt2 As Single = (hOf / 3)
                    Dim bt3 As Single = (hOf / 8)
                    Dim bt4 As Single = (hOf / 4)

                    Dim curvePoints() As Point = {New Point(CInt(xOf + st), CInt(yOf)), _
                                                New Point(CInt(xOf + wOf - kc2), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + bt4)), _
                                               New Point(CInt(xOf + wOf - kc), CInt(yOf + hOf - bt2)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + hOf - bt4)), _
                                               New Point(CInt(xOf + wOf - kc3), CInt(yOf + hOf - bt3)), _
                                               New Point(CInt(xOf + wOf - st), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf + kc3), CInt(yOf + hOf - bt3)), _
                                               New Point(CInt(xOf), CInt(yOf + hOf - bt2)), _
                                               New Point(CInt(xOf + kc), CInt(yOf + hOf - bt2)), _
                                               New Point(CInt(xOf), CInt(yOf + bt2)), _
                                               New Point(CInt(xOf + kc2), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + st), CInt(yOf))}
                    PathOf.AddCurve(curvePoints)

                ' Case 1480's thirteen points read as four Béziers, so only (50,0), (83,67),
                ' (50,100), (17,67) and (50,0) lie on the outline, in a 100 by 100 box. The tips
                ' of Case 1480 become control points. For example, (75,33) and (100,33) pull the
                ' first segment toward the upper right.
                Case 1510
                    Dim st As Single = (wOf / 2)
                    Dim kc As Single = (wOf / 6)
                    Dim kc2 As Single = (wOf / 4)
                    Dim kc3 As Single = (wOf / 2.5)
                    Dim bt As Single = (hOf / 3)
                    Dim bt2 As Single = (hOf / 3)
                    Dim bt3 As Single = (hOf / 7)
                    Dim bt4 As Single = (hOf / 4)

                    Dim curvePoints() As Point = {New Point(CInt(xOf + st), CInt(yOf)), _
                                                New Point(CInt(xOf + wOf - kc2), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + bt2)), _
                                               New Point(CInt(xOf + wOf - kc), CInt(yOf + hOf - bt2)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + hOf - bt4)), _
                                               New Point(CInt(xOf + wOf - kc3), CInt(yOf + hOf - bt3)), _
                                               New Point(CInt(xOf + wOf - st), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf + kc3), CInt(yOf + hOf - bt3)), _
                                               New Point(CInt(xOf), CInt(yOf + hOf - bt4)), _
                                               New Point(CInt(xOf + kc), CInt(yOf + hOf - bt2)), _
                                               New Point(CInt(xOf), CInt(yOf + bt2)), _
                                               New Point(CInt(xOf + kc2), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + st), CInt(yOf))}
                    PathOf.AddBeziers(curvePoints)

                ' Three Béziers in a 100 by 100 box. The first runs from (50,100) to (17,25) with
                ' controls (33,88) and (12,83). The second runs to (50,50) with controls (0,0) and
                ' (25,5). The third runs to (52,100) with controls (67,12) and (100,50). wOf / 2.1
                ' places the end at 52, and CloseFigure adds the 2-pixel step back to (50,100).
                Case 1520
                    Dim st As Single = (wOf / 2)
                    Dim kc As Single = (wOf / 3)
                    Dim kc2 As Single = (wOf / 4)
                    Dim kc3 As Single = (wOf / 6)
                    Dim kc4 As Single = (wOf / 8)
                    Dim kc5 As Single = (wOf / 2.1)
                    Dim bt As Single = (hOf / 2)
                    Dim bt2 As Single = (hOf / 4)
                    Dim bt3 As Single = (hOf / 6)
                    Dim bt4 As Single = (hOf / 8)
                    Dim bt5 As Single = (hOf / 20)

                    Dim curvePoints() As Point = {New Point(CInt(xOf + st), CInt(yOf + hOf)), _
                                                New Point(CInt(xOf + kc), CInt(yOf + hOf - bt4)), _
                                               New Point(CInt(xOf + kc4), CInt(yOf + hOf - bt3)), _
                                               New Point(CInt(xOf + kc3), CInt(yOf + bt2)), _
                                               New Point(CInt(xOf), CInt(yOf)), _
                                               New Point(CInt(xOf + kc2), CInt(yOf + bt5)), _
                                               New Point(CInt(xOf + wOf - st), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + wOf - kc), CInt(yOf + bt4)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + wOf - kc5), CInt(yOf + hOf))}
                    PathOf.AddBeziers(curvePoints)

                ' Closed spline through six points in a 100 by 100 box: (0,100), (7,50), (75,0),
                ' (93,10), (75,50) and (100,100). This gives a shape that leans toward the upper
                ' right.
                Case 1530
                    Dim st As Single = (wOf / 2)
                    Dim kc As Single = (wOf / 4)
                    Dim kc2 As Single = (wOf / 15)
                    Dim bt As Single = (hOf / 2)
                    Dim bt2 As Single = (hOf / 4)
                    Dim bt3 As Single = (hOf / 10)

                    Dim curvePoints() As Point = {New Point(CInt(xOf), CInt(yOf + hOf)), _
                                                New Point(CInt(xOf + kc2), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + wOf - kc), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf - kc2), CInt(yOf + bt3)), _
                                               New Point(CInt(xOf + wOf - kc), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + hOf))}
                    PathOf.AddClosedCurve(curvePoints)

                ' Closed spline through four points in a 100 by 100 box: (25,100), (0,50), (50,0)
                ' and (100,50). The lower-right quarter has no point, so the oval is lopsided
                ' toward the lower left.
                Case 1540
                    Dim st As Single = (wOf / 2)
                    Dim kc As Single = (wOf / 4)
                    Dim bt As Single = (hOf / 2)
                    Dim bt2 As Single = (hOf / 4)

                    Dim curvePoints() As Point = {New Point(CInt(xOf + kc), CInt(yOf + hOf)), _
                                                New Point(CInt(xOf), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + st), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + bt))}
                    PathOf.AddClosedCurve(curvePoints)

                ' Mirror image of Case 1540: the lone bottom point sits at (75,100) instead of
                ' (25,100) in a 100 by 100 box, so the oval leans toward the lower right.
                Case 1550
                    Dim st As Single = (wOf / 2)
                    Dim kc As Single = (wOf / 4)
                    Dim bt As Single = (hOf / 2)
                    Dim bt2 As Single = (hOf / 4)

                    Dim curvePoints() As Point = {New Point(CInt(xOf), CInt(yOf + bt)), _
                                                New Point(CInt(xOf + st), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + wOf - kc), CInt(yOf + hOf))}
                    PathOf.AddClosedCurve(curvePoints)

                ' Two Béziers in a 100 by 100 box. The first runs from (25,100) to (50,0) with
                ' controls (0,50) and (25,25). The second returns to (25,100) with controls
                ' (100,50) and (75,75). The result is a teardrop-like outline with its point at
                ' the top.
                Case 1560
                    Dim st As Single = (wOf / 2)
                    Dim kc As Single = (wOf / 4)
                    Dim bt As Single = (hOf / 2)
                    Dim bt2 As Single = (hOf / 4)

                    Dim curvePoints() As Point = {New Point(CInt(xOf + kc), CInt(yOf + hOf)), _
                                                New Point(CInt(xOf), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + kc), CInt(yOf + bt2)), _
                                               New Point(CInt(xOf + st), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + wOf - kc), CInt(yOf + hOf - bt2)), _
                                               New Point(CInt(xOf + kc), CInt(yOf + hOf))}
                    PathOf.AddBeziers(curvePoints)

                ' Two Béziers in a 100 by 100 box. The first runs from (25,100) to (75,25) with
                ' controls (0,25) and (50,0). The second returns to (25,100) with controls
                ' (100,50) and (75,75). The outline is rounded and tilted, with no point on the
                ' top edge.
                Case 1570
                    Dim st As Single = (wOf / 2)
                    Dim kc As Single = (wOf / 4)
                    Dim bt As Single = (hOf / 2)
                    Dim bt2 As Single = (hOf / 4)

                    Dim curvePoints() As Point = {New Point(CInt(xOf + kc), CInt(yOf + hOf)), _
                                                New Point(CInt(xOf), CInt(yOf + bt2)), _
                                               New Point(CInt(xOf + st), CInt(yOf)), _
                                               New Point(CInt(xOf + wOf - kc), CInt(yOf + bt2)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + wOf - kc), CInt(yOf + hOf - bt2)), _
                                               New Point(CInt(xOf + kc), CInt(yOf + hOf))}
                    PathOf.AddBeziers(curvePoints)

                ' Case 1061's ten star points read as three Béziers. In a 100 by 100 box, only
                ' (0,36), (64,36), (86,97) and (25,60) lie on the outline, and the other tips and
                ' inner corners act as control points. CloseFigure adds the straight segment from
                ' (25,60) back to (0,36).
                Case 1580
                    Dim st As Single = (wOf / 2)
                    Dim kc As Single = (wOf / 2.8)
                    Dim bt As Single = (wOf / 4)
                    Dim id As Single = (wOf / 7)
                    Dim bt3 As Single = (hOf / 1.5)
                    Dim bt4 As Single = (hOf / 2.8)
                    Dim bt5 As Single = (hOf / 2.5)
                    Dim bt6 As Single = (hOf / 4.5)
                    Dim Chs As Single = hOf / 30

                    Dim curvePoints() As Point = {New Point(CInt(xOf), CInt(yOf + bt4)), _
                                                New Point(CInt(xOf + kc), CInt(yOf + bt4)), _
                                                New Point(CInt(xOf + st), CInt(yOf)), _
                                                New Point(CInt(xOf + wOf - kc), CInt(yOf + bt4)), _
                                                New Point(CInt(xOf + wOf), CInt(yOf + bt4)), _
                                                New Point(CInt(xOf + wOf - bt), CInt(yOf + hOf - bt5)), _
                                                New Point(CInt(xOf + wOf - id), CInt(yOf + hOf - Chs)), _
                                                New Point(CInt(xOf + st), CInt(yOf + hOf - bt6)), _
                                                New Point(CInt(xOf + id), CInt(yOf + hOf - Chs)), _
                                                New Point(CInt(xOf + bt), CInt(yOf + hOf - bt5))}
                    PathOf.AddBeziers(curvePoints)

                ' Shape with a half-ellipse dip at the top and a trapezoid below. In a 100 by 100
                ' box, the lower half of the ellipse (25, 0, 50, 50) runs from (75,25) through
                ' (50,50) to (25,25). GDI+ joins the arc's end to (0,50). The lines then go to
                ' (25,50), out to (0,100), across to (100,100), in to (75,50) and out to (100,50).
                ' CloseFigure returns to (75,25).
                Case 1590
                    Dim kc As Single = (wOf / 4)
                    Dim bt As Single = (hOf / 2)
                    PathOf.AddArc(xOf + kc, yOf, wOf - (kc * 2), bt, 0, 180)

                    Dim curvePoints() As Point = {New Point(CInt(xOf), CInt(yOf + bt)), _
                                                New Point(CInt(xOf + kc), CInt(yOf + bt)), _
                                               New Point(CInt(xOf), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + hOf)), _
                                               New Point(CInt(xOf + wOf - kc), CInt(yOf + bt)), _
                                               New Point(CInt(xOf + wOf), CInt(yOf + bt))}
                    PathOf.AddLines(curvePoints)

                ' Thirteen corners, each given as a divisor of the width or height. The last entry
                ' repeats the first, so the polyline is already closed.
                Case 1600
                    Dim x1 As Single = (wOf / 1.354)
                    Dim y1 As Single = (hOf / 1.16)
                    Dim x2 As Single = (wOf / 2)
                    Dim y2 As Single = (hOf / 1.001)
                    Dim x3 As Single = (wOf / 4)
                    Dim y3 As Single = (hOf / 1.16)
                    Dim x4 As Single = (wOf / 4)
                    Dim y4 As Single = (hOf / 1.736)
                    Dim x5 As Single = 0
                    Dim y5 As Single = (hOf / 2.363)
                    Dim x6 As Single = 0
                    Dim y6 As Single = (hOf / 6.871)
                    Dim x7 As Single = (wOf / 4)
                    Dim y7 As Single = 0
                    Dim x8 As Single = (wOf / 2)
                    Dim y8 As Single = (hOf / 7.4)
                    Dim x9 As Single = (wOf / 1.354)
                    Dim y9 As Single = 0
                    Dim x10 As Single = (wOf / 1.002)
                    Dim y10 As Single = (hOf / 6.871)
                    Dim x11 As Single = (wOf / 1.002)
                    Dim y11 As Single = (hOf / 2.363)
                    Dim x12 As Single = (wOf / 1.354)
                    Dim y12 As Single = (hOf / 1.736)
                    Dim x13 As Single = (wOf / 1.354)
                    Dim y13 As Single = (hOf / 1.16)

                    ' In a 100 by 100 box, the points are (74,86), (50,100), (25,86), (25,58),
                    ' (0,42), (0,15), (25,0), (50,14), (74,0), (100,15), (100,42), (74,58) and
                    ' (74,86). This gives a straight-sided outline with two top lobes meeting at a
                    ' notch (50,14), narrowing to a bottom point.
                    Dim curvePoints() As Point = {New Point(CInt(xOf + x1), CInt(yOf + y1)), _
                                                New Point(CInt(xOf + x2), CInt(yOf + y2)), _
                                               New Point(CInt(xOf + x3), CInt(yOf + y3)), _
                                               New Point(CInt(xOf + x4), CInt(yOf + y4)), _
                                               New Point(CInt(xOf + x5), CInt(yOf + y5)), _
                                               New Point(CInt(xOf + x6), CInt(yOf + y6)), _
                                               New Point(CInt(xOf + x7), CInt(yOf + y7)), _
                                               New Point(CInt(xOf + x8), CInt(yOf + y8)), _
                                               New Point(CInt(xOf + x9), CInt(yOf + y9)), _
                                               New Point(CInt(xOf + x10), CInt(yOf + y10)), _
                                               New Point(CInt(xOf + x11), CInt(yOf + y11)), _
                                               New Point(CInt(xOf + x12), CInt(yOf + y12)), _
                                               New Point(CInt(xOf + x13), CInt(yOf + y13))}
                    PathOf.AddLines(curvePoints)

                ' Any code without its own branch draws both diagonals of the box followed by its
                ' outline. The two AddLine calls share the open figure, so GDI+ joins the end of
                ' the first diagonal to the start of the second along the bottom edge.
                ' AddRectangle then adds the box as its own closed figure.
                Case Else
                    PathOf.AddLine(xOf, yOf, xOf + wOf, yOf + hOf)
                    PathOf.AddLine(xOf, yOf + hOf, xOf + wOf, yOf)
                    PathOf.AddRectangle(rec)

            End Select

            ' Closes the current figure by joining its last point to its first. In the open-curve
            ' cases this supplies the final straight edge, such as the flat bases of Cases 1299
            ' and 1370. When the last point already equals the first, the added segment has no
            ' length. The Catch skips this call when anything above has thrown.
            PathOf.CloseFigure()
        Catch ex As Exception

        End Try

    End Sub
#End Region
#End Region

#End Region

End Class
