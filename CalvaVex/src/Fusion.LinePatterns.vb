' Builds outline geometry for a numbered catalogue of pattern shapes, fitted to a bounding box,
' into a GraphicsPath supplied by the caller. One method reads the shape code and two tuning
' values from a comma-separated command string. A Select Case then adds the matching lines or
' rectangles between StartFigure and CloseFigure. No fields are read or written, so each call
' depends only on its arguments and the path passed in. Every exception is caught and dropped, so
' a bad command leaves the path as far as it had got.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Drawing

Partial Public Class Fusion

#Region "Shapes"
    ''' <summary>
    ''' Adds one pattern shape to PathOf inside the box at (xOf, yOf) of size wOf by hOf; the first
    ''' field of CommandOf chooses the shape. Fields 5 and 6 tune it. In most cases v1 or v2 divides
    ''' the width or height to give an inset, while the grid and tiling cases use them directly as
    ''' pixel spacing. The path is changed in place and nothing is returned.
    ''' </summary>
    Public Sub SH1300(ByVal CommandOf As String, ByVal PathOf As System.Drawing.Drawing2D.GraphicsPath, ByVal xOf As Single, ByVal yOf As Single, ByVal wOf As Single, ByVal hOf As Single)
        ' Develops a path of a shape  in a square by ( xf Yf ) diameter

        Try
            ' CommandOf needs at least seven comma-separated fields, and only indexes 0, 5 and 6
            ' are read. Too few fields or a non-numeric value throws here, and the empty catch
            ' then returns before anything is added to the path.
            Dim part As String() = Split(CommandOf, ",")
            Dim command As Integer = CInt(part(0))
            Dim v1 As Integer = CInt(part(5))
            Dim v2 As Integer = CInt(part(6))
            ' Clamping to at least 2 keeps every divisor below non-zero and makes each stepping
            ' loop advance. At the minimum of 2, an inset of wOf / v1 is half the box: the bottom
            ' edge of the 1090 trapezoid then shrinks to a single point and the shape becomes a
            ' triangle.
            If v1 < 2 Then v1 = 2
            If v2 < 2 Then v2 = 2
            ' (1) *******************
            PathOf.StartFigure()
            ' CInt rounds each coordinate to the nearest integer, with halves going to even, so
            ' xOf = 10.5 gives 10. This rectangle serves 1030 and the default case, and the tiling
            ' cases overwrite it.
            Dim rec As New Rectangle(CInt(xOf), CInt(yOf), CInt(wOf), CInt(hOf))
            '===
            'SYMMETRY PATTERNS
            '===
            Select Case command
                Case 1030
                    PathOf.AddRectangle(rec)
                Case 1040
                    ' Diamond through the midpoints of the four sides. The first point is not
                    ' repeated, because the CloseFigure after the Select joins the last point back
                    ' to the top. The Single expressions are narrowed to Integer by the same
                    ' rounding, so xOf = 0 and wOf = 25 put the top vertex at 12.5, stored as 12.
                    Dim sf(3) As Point ' 4 corner points in an area
                    sf(0) = New Point(xOf + wOf / 2, yOf)
                    sf(1) = New Point(xOf + wOf, yOf + hOf / 2)
                    sf(2) = New Point(xOf + wOf / 2, yOf + hOf)
                    sf(3) = New Point(xOf, yOf + hOf / 2)
                    PathOf.AddLines(sf)
                ' Box with its bottom-right quarter cut away. The outline runs along the top and
                ' down the right half, steps in to the centre (wf, hf), drops to the bottom and
                ' returns along the left side. Cases 1060, 1070 and 1080 use the same seven-point
                ' walk to remove the bottom-left, top-right and top-left quarter.
                Case 1050
                    Dim wf As Single = wOf / 2
                    Dim hf As Single = hOf / 2
                    Dim sf(6) As Point
                    sf(0) = New Point(xOf, yOf)
                    sf(1) = New Point(xOf + wOf, yOf)
                    sf(2) = New Point(xOf + wOf, yOf + hf)
                    sf(3) = New Point(xOf + wf, yOf + hf)
                    sf(4) = New Point(xOf + wf, yOf + hOf)
                    sf(5) = New Point(xOf, yOf + hOf)
                    sf(6) = New Point(xOf, yOf)
                    PathOf.AddLines(sf)
                Case 1060
                    Dim wf As Single = wOf / 2
                    Dim hf As Single = hOf / 2
                    Dim sf(6) As Point
                    sf(0) = New Point(xOf, yOf)
                    sf(1) = New Point(xOf + wOf, yOf)
                    sf(2) = New Point(xOf + wOf, yOf + hOf)
                    sf(3) = New Point(xOf + wf, yOf + hOf)
                    sf(4) = New Point(xOf + wf, yOf + hf)
                    sf(5) = New Point(xOf, yOf + hf)
                    sf(6) = New Point(xOf, yOf)
                    PathOf.AddLines(sf)
                Case 1070
                    Dim wf As Single = wOf / 2
                    Dim hf As Single = hOf / 2
                    Dim sf(6) As Point
                    sf(0) = New Point(xOf, yOf)
                    sf(1) = New Point(xOf + wf, yOf)
                    sf(2) = New Point(xOf + wf, yOf + hf)
                    sf(3) = New Point(xOf + wOf, yOf + hf)
                    sf(4) = New Point(xOf + wOf, yOf + hOf)
                    sf(5) = New Point(xOf, yOf + hOf)
                    sf(6) = New Point(xOf, yOf)
                    PathOf.AddLines(sf)
                Case 1080
                    Dim wf As Single = wOf / 2
                    Dim hf As Single = hOf / 2
                    Dim sf(6) As Point
                    sf(0) = New Point(xOf + wf, yOf)
                    sf(1) = New Point(xOf + wOf, yOf)
                    sf(2) = New Point(xOf + wOf, yOf + hOf)
                    sf(3) = New Point(xOf, yOf + hOf)
                    sf(4) = New Point(xOf, yOf + hf)
                    sf(5) = New Point(xOf + wf, yOf + hf)
                    sf(6) = New Point(xOf + wf, yOf)
                    PathOf.AddLines(sf)

                    '===
                    'STRAIGHT LINE PATTERNS
                    '===
                Case 1090
                    ' Trapezoid with a full top edge and the bottom edge inset by offset on both
                    ' sides. For example, wOf = 120 and v1 = 4 give offset 30, so the bottom runs
                    ' from xOf + 30 to xOf + 90. Cases 1100 to 1180 reuse this closed five-point
                    ' walk, moving the inset to another edge or corner.
                    Dim offset As Single = wOf / v1
                    Dim sf(4) As Point ' 4 corner points in an area
                    sf(0) = New Point(xOf, yOf)
                    sf(1) = New Point(xOf + wOf, yOf)
                    sf(2) = New Point(xOf + wOf - offset, yOf + hOf)
                    sf(3) = New Point(xOf + offset, yOf + hOf)
                    sf(4) = New Point(xOf, yOf)
                    PathOf.AddLines(sf)
                Case 1100
                    Dim offset As Single = wOf / v1
                    Dim sf(4) As Point ' 4 corner points in an area
                    sf(0) = New Point(xOf + offset, yOf)
                    sf(1) = New Point(xOf + wOf - offset, yOf)
                    sf(2) = New Point(xOf + wOf, yOf + hOf)
                    sf(3) = New Point(xOf, yOf + hOf)
                    sf(4) = New Point(xOf + offset, yOf)
                    PathOf.AddLines(sf)
                Case 1110
                    ' The inset now comes from the height. The left edge is shortened to run from
                    ' yOf + offset to yOf + hOf - offset, while the right edge stays full height.
                    Dim offset As Single = hOf / v1
                    Dim sf(4) As Point ' 4 corner points in an area
                    sf(0) = New Point(xOf, yOf + offset)
                    sf(1) = New Point(xOf + wOf, yOf)
                    sf(2) = New Point(xOf + wOf, yOf + hOf)
                    sf(3) = New Point(xOf, yOf + hOf - offset)
                    sf(4) = New Point(xOf, yOf + offset)
                    PathOf.AddLines(sf)
                Case 1120
                    ' Mirror of 1110, with the right edge shortened instead.
                    Dim offset As Single = hOf / v1
                    Dim sf(4) As Point ' 4 corner points in an area
                    sf(0) = New Point(xOf, yOf)
                    sf(1) = New Point(xOf + wOf, yOf + offset)
                    sf(2) = New Point(xOf + wOf, yOf + hOf - offset)
                    sf(3) = New Point(xOf, yOf + hOf)
                    sf(4) = New Point(xOf, yOf)
                    PathOf.AddLines(sf)
                Case 1130
                    ' Parallelogram leaning right: the top edge is shifted right by offset and the
                    ' bottom edge ends offset short, so both have length wOf - offset.
                    Dim offset As Single = wOf / v1
                    Dim sf(4) As Point ' 4 corner points in an area
                    sf(0) = New Point(xOf + offset, yOf)
                    sf(1) = New Point(xOf + wOf, yOf)
                    sf(2) = New Point(xOf + wOf - offset, yOf + hOf)
                    sf(3) = New Point(xOf, yOf + hOf)
                    sf(4) = New Point(xOf + offset, yOf)
                    PathOf.AddLines(sf)
                Case 1140
                    ' Parallelogram leaning the other way: the top edge ends offset short and the
                    ' bottom edge starts offset in.
                    Dim offset As Single = wOf / v1
                    Dim sf(4) As Point ' 4 corner points in an area
                    sf(0) = New Point(xOf, yOf)
                    sf(1) = New Point(xOf + wOf - offset, yOf)
                    sf(2) = New Point(xOf + wOf, yOf + hOf)
                    sf(3) = New Point(xOf + offset, yOf + hOf)
                    sf(4) = New Point(xOf, yOf)
                    PathOf.AddLines(sf)
                Case 1150
                    ' Only the top-right corner is pulled in, giving one slanted side on the right
                    ' and a square left side.
                    Dim offset As Single = wOf / v1
                    Dim sf(4) As Point ' 4 corner points in an area
                    sf(0) = New Point(xOf, yOf)
                    sf(1) = New Point(xOf + wOf - offset, yOf)
                    sf(2) = New Point(xOf + wOf, yOf + hOf)
                    sf(3) = New Point(xOf, yOf + hOf)
                    sf(4) = New Point(xOf, yOf)
                    PathOf.AddLines(sf)
                Case 1160
                    ' Only the bottom-left corner moves in, which slants the left side.
                    Dim offset As Single = wOf / v1
                    Dim sf(4) As Point ' 4 corner points in an area
                    sf(0) = New Point(xOf, yOf)
                    sf(1) = New Point(xOf + wOf, yOf)
                    sf(2) = New Point(xOf + wOf, yOf + hOf)
                    sf(3) = New Point(xOf + offset, yOf + hOf)
                    sf(4) = New Point(xOf, yOf)
                    PathOf.AddLines(sf)
                Case 1170
                    ' Vertical counterpart of the parallelograms. The right edge starts offset
                    ' lower and the left edge ends offset higher, so both have length hOf -
                    ' offset.
                    Dim offset As Single = hOf / v1
                    Dim sf(4) As Point ' 4 corner points in an area
                    sf(0) = New Point(xOf, yOf)
                    sf(1) = New Point(xOf + wOf, yOf + offset)
                    sf(2) = New Point(xOf + wOf, yOf + hOf)
                    sf(3) = New Point(xOf, yOf + hOf - offset)
                    sf(4) = New Point(xOf, yOf)
                    PathOf.AddLines(sf)
                Case 1180
                    ' Opposite slant to 1170: the left edge is lowered at the top and the right
                    ' edge is raised at the bottom.
                    Dim offset As Single = hOf / v1
                    Dim sf(4) As Point ' 4 corner points in an area
                    sf(0) = New Point(xOf, yOf + offset)
                    sf(1) = New Point(xOf + wOf, yOf)
                    sf(2) = New Point(xOf + wOf, yOf + hOf - offset)
                    sf(3) = New Point(xOf, yOf + hOf)
                    sf(4) = New Point(xOf, yOf + offset)
                    PathOf.AddLines(sf)

                    '===
                    ' MULTILINTE SHAPES IN PATTERNS
                    '===
                Case 1190
                    'template +-+
                    '          +
                    Dim offset As Single = wOf / v1
                    ' Pentagon whose right end narrows from the shoulders at xOf + wOf - offset to
                    ' a point at mid-height. With wOf = 100, hOf = 40 and v1 = 5, the tip is at
                    ' (xOf + 100, yOf + 20) and the shoulders are at xOf + 80.
                    Dim hf As Single = hOf / 2
                    Dim sf(5) As Point
                    sf(0) = New Point(xOf, yOf)
                    sf(1) = New Point(xOf + wOf - offset, yOf)
                    sf(2) = New Point(xOf + wOf, yOf + hf)
                    sf(3) = New Point(xOf + wOf - offset, yOf + hOf)
                    sf(4) = New Point(xOf, yOf + hOf)
                    sf(5) = New Point(xOf, yOf)
                    PathOf.AddLines(sf)
                Case 1200
                    'template +-+
                    '         /
                    Dim offset As Single = wOf / v1
                    ' The same pentagon pointing left, with the tip on the left edge at mid-height
                    ' and the shoulders at xOf + offset.
                    Dim hf As Single = hOf / 2
                    Dim sf(5) As Point
                    sf(0) = New Point(xOf, yOf + hf)
                    sf(1) = New Point(xOf + offset, yOf)
                    sf(2) = New Point(xOf + wOf, yOf)
                    sf(3) = New Point(xOf + wOf, yOf + hOf)
                    sf(4) = New Point(xOf + offset, yOf + hOf)
                    sf(5) = New Point(xOf, yOf + hf)
                    PathOf.AddLines(sf)
                Case 1210
                    'template +-+
                    ' \         |
                    ' |
                    Dim wf As Single = wOf / 2
                    ' Points down: the sides stop offset above the bottom and meet at the bottom
                    ' centre.
                    Dim offset As Single = hOf / v1
                    Dim sf(5) As Point
                    sf(0) = New Point(xOf, yOf)
                    sf(1) = New Point(xOf + wOf, yOf)
                    sf(2) = New Point(xOf + wOf, yOf + hOf - offset)
                    sf(3) = New Point(xOf + wf, yOf + hOf)
                    sf(4) = New Point(xOf, yOf + hOf - offset)
                    sf(5) = New Point(xOf, yOf)
                    PathOf.AddLines(sf)
                Case 1220
                    'template +-+
                    ' |         |
                    '   \     /
                    '      V  
                    Dim wf As Single = wOf / 2
                    ' Points up: the apex is at the top centre and the sides begin offset below
                    ' the top.
                    Dim offset As Single = hOf / v1
                    Dim sf(5) As Point
                    sf(0) = New Point(xOf, yOf + offset)
                    sf(1) = New Point(xOf + wf, yOf)
                    sf(2) = New Point(xOf + wOf, yOf + offset)
                    sf(3) = New Point(xOf + wOf, yOf + hOf)
                    sf(4) = New Point(xOf, yOf + hOf)
                    sf(5) = New Point(xOf, yOf + offset)
                    PathOf.AddLines(sf)
                Case 1300
                    'template > /------|<--+-+
                    '                   4     \
                    '                          \ 
                    '                           \
                    '                    -----|7---
                    Dim offsetx As Single = wOf / v2
                    ' galxOf is always 40% of the width (wOf / 2.5), whatever v1 and v2 are. The
                    ' body is the box minus a bottom strip offsety tall. Along the top of that
                    ' strip, the outline leaves at 60% of the width, runs down to a tip at (xOf +
                    ' offsetx, yOf + hOf) and comes back at 40%. With wOf = 100 and v2 = 4, the
                    ' tip sits at xOf + 25, left of the 40 to 60 base.
                    Dim galxOf As Single = wOf / 2.5
                    Dim offsety As Single = hOf / v1
                    Dim sf(7) As Point
                    sf(0) = New Point(xOf, yOf)
                    sf(1) = New Point(xOf + wOf, yOf)
                    sf(2) = New Point(xOf + wOf, yOf + hOf - offsety)
                    sf(3) = New Point(xOf + wOf - galxOf, yOf + hOf - offsety)
                    sf(4) = New Point(xOf + offsetx, yOf + hOf)
                    sf(5) = New Point(xOf + galxOf, yOf + hOf - offsety)
                    sf(6) = New Point(xOf, yOf + hOf - offsety)
                    sf(7) = New Point(xOf, yOf)
                    PathOf.AddLines(sf)
                Case 1310
                    'template > \---------+-+
                    '                     1   |
                    '                        /
                    '                       /
                    '                    --7
                    Dim offsetx As Single = wOf / v2
                    ' The same tail moved to the top. The body starts offsety below the top, and
                    ' the tail between 40% and 60% of the width rises to its tip at (xOf +
                    ' offsetx, yOf).
                    Dim galxOf As Single = wOf / 2.5
                    Dim offsety As Single = hOf / v1
                    Dim sf(7) As Point
                    sf(0) = New Point(xOf, yOf + offsety)
                    sf(1) = New Point(xOf + galxOf, yOf + offsety)
                    sf(2) = New Point(xOf + offsetx, yOf)
                    sf(3) = New Point(xOf + wOf - galxOf, yOf + offsety)
                    sf(4) = New Point(xOf + wOf, yOf + offsety)
                    sf(5) = New Point(xOf + wOf, yOf + hOf)
                    sf(6) = New Point(xOf, yOf + hOf)
                    sf(7) = New Point(xOf, yOf + offsety)
                    PathOf.AddLines(sf)
                Case 1320
                    'template > + +-----+
                    '              |4     7
                    '                    |
                    '              + +---+
                    Dim wf As Single = wOf / v1
                    ' Tail on the left side, with the body starting wf = wOf / v1 in from the
                    ' left. The base runs from galxOf above the bottom to galxOf below the top,
                    ' and the tip is at (xOf, yOf + hf). galxOf is derived from the width even
                    ' though it is used vertically here: a box 100 by 100 puts the base ends at
                    ' yOf + 60 and yOf + 40.
                    Dim hf As Single = hOf / v2
                    Dim galxOf As Single = wOf / 2.5
                    Dim sf(7) As Point
                    sf(0) = New Point(xOf + wf, yOf)
                    sf(1) = New Point(xOf + wOf, yOf)
                    sf(2) = New Point(xOf + wOf, yOf + hOf)
                    sf(3) = New Point(xOf + wf, yOf + hOf)
                    sf(4) = New Point(xOf + wf, yOf + hOf - galxOf)
                    sf(5) = New Point(xOf, yOf + hf)
                    sf(6) = New Point(xOf + wf, yOf + galxOf)
                    sf(7) = New Point(xOf + wf, yOf)
                    PathOf.AddLines(sf)
                Case 1330
                    'template > +--+ +
                    '               | 5|\
                    '                 / \ \
                    '         +----+  -+ \  --
                    '             3  6  7   1
                    Dim wf As Single = wOf / v1
                    ' Mirror of 1320 with the tail on the right. The body ends wf short of the
                    ' right edge, and the tip is at (xOf + wOf, yOf + hf).
                    Dim hf As Single = hOf / v2
                    Dim galxOf As Single = wOf / 2.5
                    Dim sf(7) As Point
                    sf(0) = New Point(xOf, yOf)
                    sf(1) = New Point(xOf + wOf - wf, yOf)
                    sf(2) = New Point(xOf + wOf - wf, yOf + galxOf)
                    sf(3) = New Point(xOf + wOf, yOf + hf)
                    sf(4) = New Point(xOf + wOf - wf, yOf + hOf - galxOf)
                    sf(5) = New Point(xOf + wOf - wf, yOf + hOf)
                    sf(6) = New Point(xOf, yOf + hOf)
                    sf(7) = New Point(xOf, yOf)
                    PathOf.AddLines(sf)
                Case 1400
                    'template > + +-----+
                    '               4\   \+
                    '                 \   7
                    '              --  -+ +
                    Dim offsetx As Single = wOf / v2
                    ' Cuts a V notch into the top edge instead of adding a tail outward. Between
                    ' 40% and 60% of the width, the outline dips to (xOf + offsetx, yOf + offsety)
                    ' inside the box.
                    Dim galxOf As Single = wOf / 2.5
                    Dim offsety As Single = hOf / v1
                    Dim sf(7) As Point
                    sf(0) = New Point(xOf, yOf)
                    sf(1) = New Point(xOf + galxOf, yOf)
                    sf(2) = New Point(xOf + offsetx, yOf + offsety)
                    sf(3) = New Point(xOf + wOf - galxOf, yOf)
                    sf(4) = New Point(xOf + wOf, yOf)
                    sf(5) = New Point(xOf + wOf, yOf + hOf)
                    sf(6) = New Point(xOf, yOf + hOf)
                    sf(7) = New Point(xOf, yOf)
                    PathOf.AddLines(sf)
                Case 1410
                    'template > +   +---+
                    '              |    \5\
                    '                     \ \
                    '               --   -+ +
                    '                   7 3 
                    Dim offsetx As Single = wOf / v2
                    ' The same notch in the bottom edge, walked from 60% to 40% of the width, with
                    ' its inner point at (xOf + wOf - offsetx, yOf + hOf - offsety).
                    Dim galxOf As Single = wOf / 2.5
                    Dim offsety As Single = hOf / v1
                    Dim sf(7) As Point
                    sf(0) = New Point(xOf, yOf)
                    sf(1) = New Point(xOf + wOf, yOf)
                    sf(2) = New Point(xOf + wOf, yOf + hOf)
                    sf(3) = New Point(xOf + wOf - galxOf, yOf + hOf)
                    sf(4) = New Point(xOf + wOf - offsetx, yOf + hOf - offsety)
                    sf(5) = New Point(xOf + galxOf, yOf + hOf)
                    sf(6) = New Point(xOf, yOf + hOf)
                    sf(7) = New Point(xOf, yOf)
                    PathOf.AddLines(sf)
                Case 1420
                    'template > +--+    +
                    '             | 4  / \
                    '             |   / 5 \
                    '             |  / 6   \
                    '             | /      7\
                    '             +/        /
                    '             +\       -
                    Dim offsetx As Single = wOf / v1
                    ' Notch in the left edge, with its ends galxOf up from the bottom and down
                    ' from the top. Here v1 sets the horizontal depth and v2 the vertical
                    ' position, the reverse of their roles in 1400 and 1410.
                    Dim offsety As Single = hOf / v2
                    Dim galxOf As Single = wOf / 2.5
                    Dim sf(7) As Point
                    sf(0) = New Point(xOf, yOf)
                    sf(1) = New Point(xOf + wOf, yOf)
                    sf(2) = New Point(xOf + wOf, yOf + hOf)
                    sf(3) = New Point(xOf, yOf + hOf)
                    sf(4) = New Point(xOf, yOf + hOf - galxOf)
                    sf(5) = New Point(xOf + offsetx, yOf + hOf - offsety)
                    sf(6) = New Point(xOf, yOf + galxOf)
                    sf(7) = New Point(xOf, yOf)
                    PathOf.AddLines(sf)
                Case 1430
                    'template >  +-------+
                    '                2  1|+
                    '                  / 5 \-
                    '            +  +  4
                    Dim offsetx As Single = wOf / v1
                    ' Notch in the right edge, pointing in to (xOf + wOf - offsetx, yOf +
                    ' offsety), with the same v1 and v2 roles as 1420.
                    Dim offsety As Single = hOf / v2
                    Dim galxOf As Single = wOf / 2.5
                    Dim sf(7) As Point
                    sf(0) = New Point(xOf, yOf)
                    sf(1) = New Point(xOf + wOf, yOf)
                    sf(2) = New Point(xOf + wOf, yOf + galxOf)
                    sf(3) = New Point(xOf + wOf - offsetx, yOf + offsety)
                    sf(4) = New Point(xOf + wOf, yOf + hOf - galxOf)
                    sf(5) = New Point(xOf + wOf, yOf + hOf)
                    sf(6) = New Point(xOf, yOf + hOf)
                    sf(7) = New Point(xOf, yOf)
                    PathOf.AddLines(sf)
                Case 1440
                    ' Octagon whose corners are each cut by offset horizontally and offsety
                    ' vertically, both from v1; a 100 by 60 box with v1 = 4 has cuts of 25 by 15.
                    ' The walk starts and ends at the same bottom-right point.
                    Dim offset As Single = wOf / v1
                    Dim offsety As Single = hOf / v1
                    Dim sf(8) As Point
                    sf(0) = New Point(xOf + wOf - offset, yOf + hOf)
                    sf(1) = New Point(xOf + offset, yOf + hOf)
                    sf(2) = New Point(xOf, yOf + hOf - offsety)
                    sf(3) = New Point(xOf, yOf + offsety)
                    sf(4) = New Point(xOf + offset, yOf)
                    sf(5) = New Point(xOf + wOf - offset, yOf)
                    sf(6) = New Point(xOf + wOf, yOf + offsety)
                    sf(7) = New Point(xOf + wOf, yOf + hOf - offsety)
                    sf(8) = New Point(xOf + wOf - offset, yOf + hOf)
                    PathOf.AddLines(sf)
                Case 1450  ' BLinds - V
                    ' Grid of lines with v1 as the row spacing and v2 as the column spacing, in
                    ' pixels rather than as divisors. Each horizontal line is added out and back,
                    ' so its end returns to the left edge. GraphicsPath joins consecutive lines
                    ' within one figure, so the joins run down the left border instead of
                    ' diagonally across the grid.
                    Dim yf As Integer = 0
                    For a As Integer = 0 To 9999 Step 1
                        PathOf.AddLine(xOf, yOf + yf, xOf + wOf, yOf + yf)
                        PathOf.AddLine(xOf + wOf, yOf + yf, xOf, yOf + yf)
                        yf += v1
                        ' Rows go at yf = 0, v1, 2·v1 and onward while yf stays at or below hOf,
                        ' so hOf = 10 and v1 = 4 give rows at 0, 4 and 8. The loop bound caps the
                        ' count at 10000 rows.
                        If yf > CInt(hOf) Then Exit For
                    Next
                    Dim xf As Integer = 0
                    For a As Integer = 0 To 9999 Step 1
                        ' Columns are added from bottom to top and back, at xf = 0, v2 and onward
                        ' while xf stays at or below wOf.
                        PathOf.AddLine(xOf + xf, yOf + hOf, xOf + xf, yOf)
                        PathOf.AddLine(xOf + xf, yOf, xOf + xf, yOf + hOf)
                        xf += v2
                        ' After the last column, a line up the left edge ends at (xOf, yOf), where
                        ' the figure started, so CloseFigure adds no visible segment. With wOf =
                        ' 10 and v2 = 4, columns fall at 0, 4 and 8 before that line.
                        If xf > CInt(wOf) Then PathOf.AddLine(xOf + 0, yOf + hOf, xOf + 0, yOf) : Exit For
                    Next

                Case 1460  '  checkerboard
                    Dim xf As Integer = 0
                    ' Staggered tiling of v1 by v2 cells. yf holds an absolute y, starting at yOf,
                    ' while xf is relative to xOf.
                    Dim yf As Integer = yOf
                    Dim sr As Integer = 0
                    Dim cx As Integer = CInt(wOf / v1)
                    ' cy is the number of rows and rounds halves to even, so hOf = 25 and v2 = 10
                    ' give 2 rows.
                    Dim cy As Integer = CInt(hOf / v2)
                    Dim ct As Integer = cx * cy
                    Dim row As Integer = 0

                    For a As Integer = 0 To 9999 Step 1
                        rec = New Rectangle(CInt(xOf + xf), yf, v1, v2)
                        PathOf.AddRectangle(rec)
                        xf += v1
                        ' A new cell starts only while xf is at most wOf - v1, so no cell passes
                        ' the right edge. Odd rows restart at v1 / 2, rounded to even by the
                        ' Integer assignment (v1 = 5 gives 2), which staggers them like brickwork.
                        ' Example: wOf = 20, hOf = 10 and v1 = v2 = 5 give cells at 0, 5, 10 and
                        ' 15, then a second row at 2, 7 and 12, then the loop exits with sr = 2.
                        If xf > CInt(wOf - v1) Then
                            xf = 0
                            sr += 1
                            If sr Mod 2 <> 0 Then xf = v1 / 2
                            yf += v2
                        End If
                        ' This test runs after the first cell is added, so at least one cell
                        ' appears even when cy rounds to 0.
                        If sr > cy - 1 Then Exit For
                    Next
                Case 1470  '  checker 2
                    Dim yf As Integer = 0
                    For a As Integer = 0 To 9999 Step 1
                        ' Full-width stripes v2 tall, with every odd stripe shifted right by v1 so
                        ' it extends v1 past the box's right edge. A stripe is added for each yf =
                        ' 0, v2 and onward up to hOf, so hOf = 20 and v2 = 10 give stripes
                        ' starting at 0, 10 and 20.
                        If a Mod 2 = 0 Then rec = New Rectangle(CInt(xOf), CInt(yOf + yf), CInt(wOf), v2) Else rec = New Rectangle(CInt(xOf + v1), CInt(yOf + yf), CInt(wOf), v2)
                        PathOf.AddRectangle(rec)
                        yf += v2
                        If yf > CInt(hOf) Then Exit For
                    Next
                Case 1480
                    Dim yf As Integer = 0
                    For a As Integer = 0 To 9999 Step 1
                        ' Stacked bands v1 tall with no gaps between them. After the first band,
                        ' which is always added, a band is added only while its top is at most hOf
                        ' - v1. With hOf = 10 and v1 = 3, bands start at 0, 3 and 6.
                        rec = New Rectangle(CInt(xOf), CInt(yOf + yf), CInt(wOf), v1)
                        PathOf.AddRectangle(rec)
                        yf += v1
                        If yf > CInt(hOf - v1) Then Exit For
                    Next

                Case Else
                    ' Any code not matched above gets both diagonals of the box followed by its
                    ' outline from rec.
                    PathOf.AddLine(xOf, yOf, xOf + wOf, yOf + hOf)
                    PathOf.AddLine(xOf, yOf + hOf, xOf + wOf, yOf)
                    PathOf.AddRectangle(rec)
            End Select
            ' (2) *******************
            PathOf.CloseFigure()
        Catch ex As Exception

        End Try
    End Sub

#End Region


End Class
