' Appends one outline, chosen by a numeric code, to a GraphicsPath the caller supplies, scaled to
' the box given by x, y, width and height. The one method works out knots as fixed fractions of
' the box, rounds them to integer points and passes each list to GraphicsPath.AddCurve as a
' cardinal spline. Codes it does not list get a box with crossing lines instead. Most lists run
' out through their knots and then back through the same knots in reverse, so the return pass
' follows the outward one. The caller owns the path and sees the result only through it, because
' nothing is returned and any exception is dropped.
Imports System.Drawing
Imports System.Drawing.Drawing2D

Partial Public Class Fusion

    ''' <summary>
    ''' Builds the shape for IndexOf into PathOf, placed in the box whose top-left corner is (xOf,
    ''' yOf) and whose size is wOf by hOf. Every knot is a fraction of wOf and hOf, so any box size
    ''' gives a scaled copy of the same shape, and a negative width or height mirrors it. Each call
    ''' opens one new figure and then closes every open figure in the path, so calling it repeatedly
    ''' on one path yields one closed figure per call.
    ''' </summary>
    Public Sub SH1380(ByVal IndexOf As Integer, ByVal PathOf As GraphicsPath, ByVal xOf As Single, ByVal yOf As Single, ByVal wOf As Single, ByVal hOf As Single)

        ' Width offsets for the knots, each chosen by the running branch's divisors. An offset is
        ' measured from the left edge when added to xOf, or from the right edge when subtracted
        ' from xOf + wOf. VB's / operator divides in floating point, so 100 / 3 stays 33.333 and
        ' nothing is truncated until a Point is built.
        Dim wPart1, wPart2, wPart3, wPart4, wPart5 As Single

        ' Height offsets, measured down from yOf or, when subtracted from yOf + hOf, up from the
        ' bottom edge. Only codes 1006, 1007, 1009 and 1010 assign and read hPart6.
        Dim hPart1, hPart2, hPart3, hPart4, hPart5, hPart6 As Single

        ' Any exception in the body is caught and discarded, such as one from a Nothing path or
        ' from a coordinate too large for Integer. The caller gets no error, and the path keeps
        ' whatever was appended before the failure.
        Try

            ' A new figure keeps this shape from joining onto an open figure the caller already
            ' has in the same path. The curve or lines added below become the first segments of
            ' this figure.
            PathOf.StartFigure()

            ' Rectangle takes Integer arguments, so each Single is rounded on conversion, with
            ' halves going to the even integer: 10.5 becomes 10 and 11.5 becomes 12. Only the
            ' fallback branch draws this rectangle, but it is built for every code, so a value
            ' outside the Integer range throws here before any branch runs.
            Dim ArOf As New Rectangle(xOf, yOf, wOf, hOf)

            ' Codes match exactly. Values in the gaps, such as 1011 to 1029 or 1031, and every
            ' other unlisted value fall through to the crossed box.
            Select Case IndexOf

                ' Worked box at (0,0), 120 wide by 60 high: wPart1..5 = 40, 15, 30, 60, 24 and
                ' hPart1..5 = 5, 12, 15, 20, 30. The outward knots are (0,0), (80,5), (120,30),
                ' (105,48), (60,60), (30,45), (60,20) and the turning knot (96,30). The curve runs
                ' from the top-left corner round the right and bottom edges, then curls inward to
                ' a point right of centre.
                Case 1000

                    wPart1 = wOf / 3

                    wPart2 = wOf / 8

                    wPart3 = wOf / 4

                    wPart4 = wOf / 2

                    wPart5 = wOf / 5

                    hPart1 = hOf / 12

                    hPart2 = hOf / 5

                    hPart3 = hOf / 4

                    hPart4 = hOf / 3

                    hPart5 = hOf / 2

                    ' Fifteen knots are mirrored about the eighth, so the second half lists the
                    ' first seven in reverse and ends back on the first. A cardinal spline takes
                    ' each knot's tangent from its two neighbours. Mirrored knots therefore get
                    ' reversed tangents, and the turning knot, whose neighbours coincide, gets
                    ' none. As a result the return segments retrace the outward ones and the
                    ' figure encloses next to no area. Each Point rounds its Single sum to the
                    ' nearest integer.
                    Dim pts1 As Point() = {New Point(xOf, yOf),
                                           New Point(xOf + wOf - wPart1, yOf + hPart1),
                                           New Point(xOf + wOf, yOf + hOf / 2),
                                           New Point(xOf + wOf - wPart2, yOf + hOf - hPart2),
                                           New Point(xOf + (wOf / 2), yOf + hOf),
                                           New Point(xOf + wPart3, yOf + hOf - hPart3),
                                           New Point(xOf + wOf - wPart4, yOf + hPart4),
                                           New Point(xOf + wOf - wPart5, yOf + hPart5),
                                           New Point(xOf + wOf - wPart4, yOf + hPart4),
                                           New Point(xOf + wPart3, yOf + hOf - hPart3),
                                           New Point(xOf + (wOf / 2), yOf + hOf),
                                           New Point(xOf + wOf - wPart2, yOf + hOf - hPart2),
                                           New Point(xOf + wOf, yOf + hOf / 2),
                                           New Point(xOf + wOf - wPart1, yOf + hPart1),
                                           New Point(xOf, yOf)
                                          }

                    ' The spline is drawn with AddCurve's default tension and appended to the
                    ' figure opened above. The figure is left open here and closed after the
                    ' Select.
                    PathOf.AddCurve(pts1)

                ' With the same 120 by 60 box the offsets are 30, 10, 12, 60, 24 across and 5, 12,
                ' 30, 20, 30 down. That gives outward knots (0,0), (90,5), (120,30), (110,48),
                ' (60,60), (12,30), (60,20) and turning knot (96,30). Compared with 1000, the
                ' second knot moves right and the left knot drops to mid-height, because hPart3 is
                ' h/2.
                Case 1001

                    wPart1 = wOf / 4

                    wPart2 = wOf / 12

                    wPart3 = wOf / 10

                    wPart4 = wOf / 2

                    wPart5 = wOf / 5

                    hPart1 = hOf / 12

                    hPart2 = hOf / 5

                    hPart3 = hOf / 2

                    hPart4 = hOf / 3

                    hPart5 = hOf / 2

                    ' Same fifteen-knot mirrored layout as 1000; only the divisors above change
                    ' the shape.
                    Dim pts2 As Point() = {New Point(xOf, yOf),
                                           New Point(xOf + wOf - wPart1, yOf + hPart1),
                                           New Point(xOf + wOf, yOf + hOf / 2),
                                           New Point(xOf + wOf - wPart2, yOf + hOf - hPart2),
                                           New Point(xOf + (wOf / 2), yOf + hOf),
                                           New Point(xOf + wPart3, yOf + hOf - hPart3),
                                           New Point(xOf + wOf - wPart4, yOf + hPart4),
                                           New Point(xOf + wOf - wPart5, yOf + hPart5),
                                           New Point(xOf + wOf - wPart4, yOf + hPart4),
                                           New Point(xOf + wPart3, yOf + hOf - hPart3),
                                           New Point(xOf + (wOf / 2), yOf + hOf),
                                           New Point(xOf + wOf - wPart2, yOf + hOf - hPart2),
                                           New Point(xOf + wOf, yOf + hOf / 2),
                                           New Point(xOf + wOf - wPart1, yOf + hPart1),
                                           New Point(xOf, yOf)
                                          }

                    PathOf.AddCurve(pts2)

                ' For the 120 by 60 box, w/17 = 7.06 rounds to 7. The knots become (0,0), (80,5),
                ' (120,30), (112,48), (60,60), (7,30), (60,12) and turning knot (100,30), so the
                ' inner curl reaches almost to the left edge and rises to h/5.
                Case 1002

                    wPart1 = wOf / 3

                    wPart2 = wOf / 15

                    wPart3 = wOf / 17

                    wPart4 = wOf / 2

                    wPart5 = wOf / 6

                    hPart1 = hOf / 12

                    hPart2 = hOf / 5

                    hPart3 = hOf / 2

                    hPart4 = hOf / 5

                    hPart5 = hOf / 2

                    ' Same mirrored layout, written with wOf / 2 without brackets, which evaluates
                    ' the same because division binds tighter than addition.
                    Dim pts3 As Point() = {New Point(xOf, yOf),
                                           New Point(xOf + wOf - wPart1, yOf + hPart1),
                                           New Point(xOf + wOf, yOf + hOf / 2),
                                           New Point(xOf + wOf - wPart2, yOf + hOf - hPart2),
                                           New Point(xOf + wOf / 2, yOf + hOf),
                                           New Point(xOf + wPart3, yOf + hOf - hPart3),
                                           New Point(xOf + wOf - wPart4, yOf + hPart4),
                                           New Point(xOf + wOf - wPart5, yOf + hPart5),
                                           New Point(xOf + wOf - wPart4, yOf + hPart4),
                                           New Point(xOf + wPart3, yOf + hOf - hPart3),
                                           New Point(xOf + wOf / 2, yOf + hOf),
                                           New Point(xOf + wOf - wPart2, yOf + hOf - hPart2),
                                           New Point(xOf + wOf, yOf + hOf / 2),
                                           New Point(xOf + wOf - wPart1, yOf + hPart1),
                                           New Point(xOf, yOf)
                                          }

                    PathOf.AddCurve(pts3)

                ' This code and the codes after it omit the (xOf, yOf) corner, so the curve starts
                ' and ends at the first knot near the top right. For 120 by 60 the knots are
                ' (80,5), (120,30), (114,48), (60,60), (40,30), (60,15) and turning knot (100,30);
                ' w/21 = 5.71 gives x = 114.29, which rounds to 114.
                Case 1003

                    wPart1 = wOf / 3

                    wPart2 = wOf / 21

                    wPart3 = wOf / 3

                    wPart4 = wOf / 2

                    wPart5 = wOf / 6

                    hPart1 = hOf / 12

                    hPart2 = hOf / 5

                    hPart3 = hOf / 2

                    hPart4 = hOf / 4

                    hPart5 = hOf / 2

                    ' Thirteen knots are mirrored about the seventh, so the last equals the first.
                    ' The closing step later adds no visible segment.
                    Dim pts4 As Point() = {New Point(xOf + wOf - wPart1, yOf + hPart1),
                                           New Point(xOf + wOf, yOf + hOf / 2),
                                           New Point(xOf + wOf - wPart2, yOf + hOf - hPart2),
                                           New Point(xOf + wOf / 2, yOf + hOf),
                                           New Point(xOf + wPart3, yOf + hOf - hPart3),
                                           New Point(xOf + wOf - wPart4, yOf + hPart4),
                                           New Point(xOf + wOf - wPart5, yOf + hPart5),
                                           New Point(xOf + wOf - wPart4, yOf + hPart4),
                                           New Point(xOf + wPart3, yOf + hOf - hPart3),
                                           New Point(xOf + wOf / 2, yOf + hOf),
                                           New Point(xOf + wOf - wPart2, yOf + hOf - hPart2),
                                           New Point(xOf + wOf, yOf + hOf / 2),
                                           New Point(xOf + wOf - wPart1, yOf + hPart1)
                                          }

                    PathOf.AddCurve(pts4)

                ' wPart4 and wPart5 are both w/2, so the turning knot sits straight below the
                ' inner knot. For 120 by 60 the knots are (96,5), (120,30), (114,48), (60,60),
                ' (8,30), (60,12) and turning knot (60,30).
                Case 1004

                    wPart1 = wOf / 5

                    wPart2 = wOf / 21

                    wPart3 = wOf / 15

                    wPart4 = wOf / 2

                    wPart5 = wOf / 2

                    hPart1 = hOf / 12

                    hPart2 = hOf / 5

                    hPart3 = hOf / 2

                    hPart4 = hOf / 5

                    hPart5 = hOf / 2

                    Dim pts5 As Point() = {New Point(xOf + wOf - wPart1, yOf + hPart1),
                                           New Point(xOf + wOf, yOf + hOf / 2),
                                           New Point(xOf + wOf - wPart2, yOf + hOf - hPart2),
                                           New Point(xOf + wOf / 2, yOf + hOf),
                                           New Point(xOf + wPart3, yOf + hOf - hPart3),
                                           New Point(xOf + wOf - wPart4, yOf + hPart4),
                                           New Point(xOf + wOf - wPart5, yOf + hPart5),
                                           New Point(xOf + wOf - wPart4, yOf + hPart4),
                                           New Point(xOf + wPart3, yOf + hOf - hPart3),
                                           New Point(xOf + wOf / 2, yOf + hOf),
                                           New Point(xOf + wOf - wPart2, yOf + hOf - hPart2),
                                           New Point(xOf + wOf, yOf + hOf / 2),
                                           New Point(xOf + wOf - wPart1, yOf + hPart1)
                                          }

                    PathOf.AddCurve(pts5)

                ' For 120 by 60 the offsets are 30, 24, 40, 60, 20 across and 4, 3.53, 20, 30, 30
                ' down. The knots are (90,4), (120,30), (96,56), (60,60), (40,40), (60,30) and
                ' turning knot (100,30). Because hPart4 equals hPart5, the last two outward knots
                ' share a height and the curl ends in a horizontal run at mid-height.
                Case 1005

                    wPart1 = wOf / 4

                    wPart2 = wOf / 5

                    wPart3 = wOf / 3

                    wPart4 = wOf / 2

                    wPart5 = wOf / 6

                    hPart1 = hOf / 15

                    hPart2 = hOf / 17

                    hPart3 = hOf / 3

                    hPart4 = hOf / 2

                    hPart5 = hOf / 2

                    ' Mirrored thirteen-knot list like 1003, with the 1005 offsets.
                    Dim pts6 As Point() = {New Point(xOf + wOf - wPart1, yOf + hPart1),
                                           New Point(xOf + wOf, yOf + hOf / 2),
                                           New Point(xOf + wOf - wPart2, yOf + hOf - hPart2),
                                           New Point(xOf + wOf / 2, yOf + hOf),
                                           New Point(xOf + wPart3, yOf + hOf - hPart3),
                                           New Point(xOf + wOf - wPart4, yOf + hPart4),
                                           New Point(xOf + wOf - wPart5, yOf + hPart5),
                                           New Point(xOf + wOf - wPart4, yOf + hPart4),
                                           New Point(xOf + wPart3, yOf + hOf - hPart3),
                                           New Point(xOf + wOf / 2, yOf + hOf),
                                           New Point(xOf + wOf - wPart2, yOf + hOf - hPart2),
                                           New Point(xOf + wOf, yOf + hOf / 2),
                                           New Point(xOf + wOf - wPart1, yOf + hPart1)
                                          }

                    PathOf.AddCurve(pts6)

                ' Same offsets as 1005, but the ends differ. The first knot is on the top edge at
                ' (x + w - w/4, y), and the last drops by hPart6 = h/8. For 120 by 60 that is
                ' (90,0) and (90,8), since 7.5 rounds to even 8. The figure is therefore not a
                ' pure retrace at its ends, and the closing step adds a short vertical segment
                ' between them.
                Case 1006

                    wPart1 = wOf / 4

                    wPart2 = wOf / 5

                    wPart3 = wOf / 3

                    wPart4 = wOf / 2

                    wPart5 = wOf / 6

                    hPart1 = hOf / 15

                    hPart2 = hOf / 17

                    hPart3 = hOf / 3

                    hPart4 = hOf / 2

                    hPart5 = hOf / 2

                    hPart6 = hOf / 8

                    ' Only the interior knots are mirrored about the seventh. The tangents at the
                    ' second and second-last knots come from different end neighbours, so the
                    ' outward and return passes differ near the top.
                    Dim pts7 As Point() = {New Point(xOf + wOf - wPart1, yOf),
                                           New Point(xOf + wOf, yOf + hOf / 2),
                                           New Point(xOf + wOf - wPart2, yOf + hOf - hPart2),
                                           New Point(xOf + wOf / 2, yOf + hOf),
                                           New Point(xOf + wPart3, yOf + hOf - hPart3),
                                           New Point(xOf + wOf - wPart4, yOf + hPart4),
                                           New Point(xOf + wOf - wPart5, yOf + hPart5),
                                           New Point(xOf + wOf - wPart4, yOf + hPart4),
                                           New Point(xOf + wPart3, yOf + hOf - hPart3),
                                           New Point(xOf + wOf / 2, yOf + hOf),
                                           New Point(xOf + wOf - wPart2, yOf + hOf - hPart2),
                                           New Point(xOf + wOf, yOf + hOf / 2),
                                           New Point(xOf + wOf - wPart1, yOf + hPart6)
                                          }

                    PathOf.AddCurve(pts7)

                ' Both ends sit at (x + w - w/4, y), and the turn uses two knots instead of one:
                ' (x + w - w/6, y + h/2) and then a knot h/8 higher. The outward pass ends at the
                ' first of these and the return leaves from the second, which makes a small hook
                ' at the turn. For 120 by 60 the pair is (100,30) and (100,22), because 22.5
                ' rounds to even 22.
                Case 1007

                    wPart1 = wOf / 4

                    wPart2 = wOf / 5

                    wPart3 = wOf / 3

                    wPart4 = wOf / 2

                    wPart5 = wOf / 6

                    hPart1 = hOf / 15

                    hPart2 = hOf / 17

                    hPart3 = hOf / 3

                    hPart4 = hOf / 2

                    hPart5 = hOf / 2

                    hPart6 = hOf / 8

                    ' Fourteen knots; apart from the inserted eighth knot, the list is mirrored,
                    ' so the return retraces the outward pass away from the hook.
                    Dim pts8 As Point() = {New Point(xOf + wOf - wPart1, yOf),
                                           New Point(xOf + wOf, yOf + hOf / 2),
                                           New Point(xOf + wOf - wPart2, yOf + hOf - hPart2),
                                           New Point(xOf + wOf / 2, yOf + hOf),
                                           New Point(xOf + wPart3, yOf + hOf - hPart3),
                                           New Point(xOf + wOf - wPart4, yOf + hPart4),
                                           New Point(xOf + wOf - wPart5, yOf + hPart5),
                                           New Point(xOf + wOf - wPart5, yOf + hPart5 - hPart6),
                                           New Point(xOf + wOf - wPart4, yOf + hPart4),
                                           New Point(xOf + wPart3, yOf + hOf - hPart3),
                                           New Point(xOf + wOf / 2, yOf + hOf),
                                           New Point(xOf + wOf - wPart2, yOf + hOf - hPart2),
                                           New Point(xOf + wOf, yOf + hOf / 2),
                                           New Point(xOf + wOf - wPart1, yOf)
                                          }

                    PathOf.AddCurve(pts8)

                ' Identical to 1005 except hPart4 = h/3, which lifts the inner knot. For 120 by 60
                ' it is (60,20) instead of (60,30), so the curl climbs before turning at (100,30).
                Case 1008

                    wPart1 = wOf / 4

                    wPart2 = wOf / 5

                    wPart3 = wOf / 3

                    wPart4 = wOf / 2

                    wPart5 = wOf / 6

                    hPart1 = hOf / 15

                    hPart2 = hOf / 17

                    hPart3 = hOf / 3

                    hPart4 = hOf / 3

                    hPart5 = hOf / 2

                    ' Mirrored thirteen-knot list as in 1005, so the ends meet.
                    Dim pts9 As Point() = {New Point(xOf + wOf - wPart1, yOf + hPart1),
                                           New Point(xOf + wOf, yOf + hOf / 2),
                                           New Point(xOf + wOf - wPart2, yOf + hOf - hPart2),
                                           New Point(xOf + wOf / 2, yOf + hOf),
                                           New Point(xOf + wPart3, yOf + hOf - hPart3),
                                           New Point(xOf + wOf - wPart4, yOf + hPart4),
                                           New Point(xOf + wOf - wPart5, yOf + hPart5),
                                           New Point(xOf + wOf - wPart4, yOf + hPart4),
                                           New Point(xOf + wPart3, yOf + hOf - hPart3),
                                           New Point(xOf + wOf / 2, yOf + hOf),
                                           New Point(xOf + wOf - wPart2, yOf + hOf - hPart2),
                                           New Point(xOf + wOf, yOf + hOf / 2),
                                           New Point(xOf + wOf - wPart1, yOf + hPart1)
                                          }

                    PathOf.AddCurve(pts9)

                ' Combines the open ends of 1006 with the raised inner knot of 1008. The first
                ' knot is on the top edge, the last is h/8 lower, and the inner knot sits at h/3.
                Case 1009

                    wPart1 = wOf / 4

                    wPart2 = wOf / 5

                    wPart3 = wOf / 3

                    wPart4 = wOf / 2

                    wPart5 = wOf / 6

                    hPart1 = hOf / 15

                    hPart2 = hOf / 17

                    hPart3 = hOf / 3

                    hPart4 = hOf / 3

                    hPart5 = hOf / 2

                    hPart6 = hOf / 8

                    ' Same knot order as 1006. The closing step joins the last knot straight up to
                    ' the first.
                    Dim pts10 As Point() = {New Point(xOf + wOf - wPart1, yOf),
                                            New Point(xOf + wOf, yOf + hOf / 2),
                                            New Point(xOf + wOf - wPart2, yOf + hOf - hPart2),
                                            New Point(xOf + wOf / 2, yOf + hOf),
                                            New Point(xOf + wPart3, yOf + hOf - hPart3),
                                            New Point(xOf + wOf - wPart4, yOf + hPart4),
                                            New Point(xOf + wOf - wPart5, yOf + hPart5),
                                            New Point(xOf + wOf - wPart4, yOf + hPart4),
                                            New Point(xOf + wPart3, yOf + hOf - hPart3),
                                            New Point(xOf + wOf / 2, yOf + hOf),
                                            New Point(xOf + wOf - wPart2, yOf + hOf - hPart2),
                                            New Point(xOf + wOf, yOf + hOf / 2),
                                            New Point(xOf + wOf - wPart1, yOf + hPart6)
                                           }

                    PathOf.AddCurve(pts10)

                ' Combines the two-knot hook of 1007 with the raised inner knot of 1008. For 120
                ' by 60 the inner knot is (60,20) and the hook pair is (100,30) and (100,22).
                Case 1010

                    wPart1 = wOf / 4

                    wPart2 = wOf / 5

                    wPart3 = wOf / 3

                    wPart4 = wOf / 2

                    wPart5 = wOf / 6

                    hPart1 = hOf / 15

                    hPart2 = hOf / 17

                    hPart3 = hOf / 3

                    hPart4 = hOf / 3

                    hPart5 = hOf / 2

                    hPart6 = hOf / 8

                    ' Same fourteen-knot order as 1007, with both ends at (x + w - w/4, y).
                    Dim pts11 As Point() = {New Point(xOf + wOf - wPart1, yOf),
                                            New Point(xOf + wOf, yOf + hOf / 2),
                                            New Point(xOf + wOf - wPart2, yOf + hOf - hPart2),
                                            New Point(xOf + wOf / 2, yOf + hOf),
                                            New Point(xOf + wPart3, yOf + hOf - hPart3),
                                            New Point(xOf + wOf - wPart4, yOf + hPart4),
                                            New Point(xOf + wOf - wPart5, yOf + hPart5),
                                            New Point(xOf + wOf - wPart5, yOf + hPart5 - hPart6),
                                            New Point(xOf + wOf - wPart4, yOf + hPart4),
                                            New Point(xOf + wPart3, yOf + hOf - hPart3),
                                            New Point(xOf + wOf / 2, yOf + hOf),
                                            New Point(xOf + wOf - wPart2, yOf + hOf - hPart2),
                                            New Point(xOf + wOf, yOf + hOf / 2),
                                            New Point(xOf + wOf - wPart1, yOf)
                                           }

                    PathOf.AddCurve(pts11)

                ' This group runs from the top-left corner through five offset knots to the
                ' bottom-right corner and back. The knots use parts 2, 3, 4, 5 and then 1, not
                ' numeric order. For 120 by 96: (0,0), (17,4), (30,7), (24,11), (60,24), (24,48)
                ' and turning corner (120,96). The x values step back and forth, which gives the
                ' run a zigzag near the top-left.
                Case 1030

                    wPart1 = wOf / 5

                    wPart2 = wOf / 7

                    wPart3 = wOf / 4

                    wPart4 = wOf / 5

                    wPart5 = wOf / 2

                    hPart1 = hOf / 2

                    hPart2 = hOf / 23

                    hPart3 = hOf / 14

                    hPart4 = hOf / 9

                    hPart5 = hOf / 4

                    ' Thirteen knots are mirrored about the bottom-right corner, so the return
                    ' pass retraces the outward one and ends on (xOf, yOf).
                    Dim pts12 As Point() = {
                    New Point(xOf, yOf),
                    New Point(xOf + wPart2, yOf + hPart2),
                    New Point(xOf + wPart3, yOf + hPart3),
                    New Point(xOf + wPart4, yOf + hPart4),
                    New Point(xOf + wPart5, yOf + hPart5),
                    New Point(xOf + wPart1, yOf + hPart1),
                    New Point(xOf + wOf, yOf + hOf),
                    New Point(xOf + wPart1, yOf + hPart1),
                    New Point(xOf + wPart5, yOf + hPart5),
                    New Point(xOf + wPart4, yOf + hPart4),
                    New Point(xOf + wPart3, yOf + hPart3),
                    New Point(xOf + wPart2, yOf + hPart2),
                    New Point(xOf, yOf)
                   }
                    ' Appends the spline; the mirrored list means the closing step adds no length.
                    PathOf.AddCurve(pts12)

                ' For 120 by 96 the knots are (0,0), (40,3), (40,9), (24,16), (60,32), (60,48) and
                ' turning corner (120,96). wPart2 equals wPart3, and wPart5 equals wPart1, so two
                ' pairs of knots stack vertically.
                Case 1040

                    wPart1 = wOf / 2

                    wPart2 = wOf / 3

                    wPart3 = wOf / 3

                    wPart4 = wOf / 5

                    wPart5 = wOf / 2

                    hPart1 = hOf / 2

                    hPart2 = hOf / 32

                    hPart3 = hOf / 11

                    hPart4 = hOf / 6

                    hPart5 = hOf / 3

                    ' Same mirrored layout as 1030; only the divisors differ.
                    Dim pts13 As Point() = {
                    New Point(xOf, yOf),
                    New Point(xOf + wPart2, yOf + hPart2),
                    New Point(xOf + wPart3, yOf + hPart3),
                    New Point(xOf + wPart4, yOf + hPart4),
                    New Point(xOf + wPart5, yOf + hPart5),
                    New Point(xOf + wPart1, yOf + hPart1),
                    New Point(xOf + wOf, yOf + hOf),
                    New Point(xOf + wPart1, yOf + hPart1),
                    New Point(xOf + wPart5, yOf + hPart5),
                    New Point(xOf + wPart4, yOf + hPart4),
                    New Point(xOf + wPart3, yOf + hPart3),
                    New Point(xOf + wPart2, yOf + hPart2),
                    New Point(xOf, yOf)
                   }

                    PathOf.AddCurve(pts13)

                ' For 120 by 96 the knots are (0,0), (20,14), (9,24), (40,24), (60,32), (24,48)
                ' and turning corner (120,96). Here w/14 = 8.57 rounds to 9, and h/7 = 13.71
                ' rounds to 14.
                Case 1050

                    wPart1 = wOf / 5

                    wPart2 = wOf / 6

                    wPart3 = wOf / 14

                    wPart4 = wOf / 3

                    wPart5 = wOf / 2

                    hPart1 = hOf / 2

                    hPart2 = hOf / 7

                    hPart3 = hOf / 4

                    hPart4 = hOf / 4

                    hPart5 = hOf / 3

                    ' Same mirrored layout as 1030.
                    Dim pts14 As Point() = {
                    New Point(xOf, yOf),
                    New Point(xOf + wPart2, yOf + hPart2),
                    New Point(xOf + wPart3, yOf + hPart3),
                    New Point(xOf + wPart4, yOf + hPart4),
                    New Point(xOf + wPart5, yOf + hPart5),
                    New Point(xOf + wPart1, yOf + hPart1),
                    New Point(xOf + wOf, yOf + hOf),
                    New Point(xOf + wPart1, yOf + hPart1),
                    New Point(xOf + wPart5, yOf + hPart5),
                    New Point(xOf + wPart4, yOf + hPart4),
                    New Point(xOf + wPart3, yOf + hPart3),
                    New Point(xOf + wPart2, yOf + hPart2),
                    New Point(xOf, yOf)
                   }

                    PathOf.AddCurve(pts14)

                ' For 120 by 96 the knots are (0,0), (15,14), (8,24), (24,24), (24,32), (60,48)
                ' and (120,96). The third knot's x of 7.5 rounds to even 8. wPart4 and wPart5 are
                ' equal, so the fourth and fifth knots are stacked.
                Case 1060

                    wPart1 = wOf / 2

                    wPart2 = wOf / 8

                    wPart3 = wOf / 16

                    wPart4 = wOf / 5

                    wPart5 = wOf / 5

                    hPart1 = hOf / 2

                    hPart2 = hOf / 7

                    hPart3 = hOf / 4

                    hPart4 = hOf / 4

                    hPart5 = hOf / 3

                    ' Same mirrored layout as 1030.
                    Dim pts15 As Point() = {
                    New Point(xOf, yOf),
                    New Point(xOf + wPart2, yOf + hPart2),
                    New Point(xOf + wPart3, yOf + hPart3),
                    New Point(xOf + wPart4, yOf + hPart4),
                    New Point(xOf + wPart5, yOf + hPart5),
                    New Point(xOf + wPart1, yOf + hPart1),
                    New Point(xOf + wOf, yOf + hOf),
                    New Point(xOf + wPart1, yOf + hPart1),
                    New Point(xOf + wPart5, yOf + hPart5),
                    New Point(xOf + wPart4, yOf + hPart4),
                    New Point(xOf + wPart3, yOf + hPart3),
                    New Point(xOf + wPart2, yOf + hPart2),
                    New Point(xOf, yOf)
                   }

                    PathOf.AddCurve(pts15)

                ' For 120 by 96 the knots are (0,0), (30,14), (12,19), (17,24), (40,32), (20,48)
                ' and (120,96). The run swings right, then back left, before heading to the far
                ' corner.
                Case 1070

                    wPart1 = wOf / 6

                    wPart2 = wOf / 4

                    wPart3 = wOf / 10

                    wPart4 = wOf / 7

                    wPart5 = wOf / 3

                    hPart1 = hOf / 2

                    hPart2 = hOf / 7

                    hPart3 = hOf / 5

                    hPart4 = hOf / 4

                    hPart5 = hOf / 3

                    ' Same mirrored layout as 1030.
                    Dim pts16 As Point() = {
                    New Point(xOf, yOf),
                    New Point(xOf + wPart2, yOf + hPart2),
                    New Point(xOf + wPart3, yOf + hPart3),
                    New Point(xOf + wPart4, yOf + hPart4),
                    New Point(xOf + wPart5, yOf + hPart5),
                    New Point(xOf + wPart1, yOf + hPart1),
                    New Point(xOf + wOf, yOf + hOf),
                    New Point(xOf + wPart1, yOf + hPart1),
                    New Point(xOf + wPart5, yOf + hPart5),
                    New Point(xOf + wPart4, yOf + hPart4),
                    New Point(xOf + wPart3, yOf + hPart3),
                    New Point(xOf + wPart2, yOf + hPart2),
                    New Point(xOf, yOf)
                   }
                    PathOf.AddCurve(pts16)

                ' For 120 by 96 the knots are (0,0), (17,14), (40,14), (40,32), (60,32), (60,48)
                ' and (120,96). Paired equal offsets give alternating horizontal and vertical
                ' steps before the final diagonal.
                Case 1080

                    wPart1 = wOf / 2

                    wPart2 = wOf / 7

                    wPart3 = wOf / 3

                    wPart4 = wOf / 3

                    wPart5 = wOf / 2

                    hPart1 = hOf / 2

                    hPart2 = hOf / 7

                    hPart3 = hOf / 7

                    hPart4 = hOf / 3

                    hPart5 = hOf / 3

                    ' Same mirrored layout as 1030.
                    Dim pts17 As Point() = {
                    New Point(xOf, yOf),
                    New Point(xOf + wPart2, yOf + hPart2),
                    New Point(xOf + wPart3, yOf + hPart3),
                    New Point(xOf + wPart4, yOf + hPart4),
                    New Point(xOf + wPart5, yOf + hPart5),
                    New Point(xOf + wPart1, yOf + hPart1),
                    New Point(xOf + wOf, yOf + hOf),
                    New Point(xOf + wPart1, yOf + hPart1),
                    New Point(xOf + wPart5, yOf + hPart5),
                    New Point(xOf + wPart4, yOf + hPart4),
                    New Point(xOf + wPart3, yOf + hPart3),
                    New Point(xOf + wPart2, yOf + hPart2),
                    New Point(xOf, yOf)
                   }
                    PathOf.AddCurve(pts17)

                ' Only one width and one height offset are used. For a 90 by 90 box the knots are
                ' (90,90), (60,30), (30,60) and turning knot (0,60) on the left edge.
                Case 1200

                    wPart1 = wOf / 3

                    hPart1 = hOf / 3

                    ' Seven knots are mirrored about the fourth, starting and ending at the
                    ' bottom-right corner.
                    Dim pts18 As Point() = {
                    New Point(xOf + wOf, yOf + hOf),
                    New Point(xOf + wOf - wPart1, yOf + hPart1),
                    New Point(xOf + wPart1, yOf + hOf - hPart1),
                    New Point(xOf, yOf + hOf - hPart1),
                    New Point(xOf + wPart1, yOf + hOf - hPart1),
                    New Point(xOf + wOf - wPart1, yOf + hPart1),
                    New Point(xOf + wOf, yOf + hOf)
                    }

                    PathOf.AddCurve(pts18)

                ' This group runs from the bottom-left corner to the top-right corner and back.
                ' For 120 by 96 the knots are (0,96), (15,80), (17,64), (9,32), (40,9), (100,12)
                ' and the corner (120,0).
                Case 1210

                    wPart1 = wOf / 8

                    wPart2 = wOf / 7

                    wPart3 = wOf / 14

                    wPart4 = wOf / 3

                    wPart5 = wOf / 6

                    hPart1 = hOf / 6

                    hPart2 = hOf / 3

                    hPart3 = hOf / 3

                    hPart4 = hOf / 11

                    hPart5 = hOf / 8

                    ' The top-right corner is listed twice in a row, so the turn happens between
                    ' two knots at the same spot rather than around one knot. The rest is
                    ' mirrored, and the list ends on the bottom-left corner it started from.
                    Dim pts19 As Point() = {
                    New Point(xOf, yOf + hOf),
                    New Point(xOf + wPart1, yOf + hOf - hPart1),
                    New Point(xOf + wPart2, yOf + hOf - hPart2),
                    New Point(xOf + wPart3, yOf + hPart3),
                    New Point(xOf + wPart4, yOf + hPart4),
                    New Point(xOf + wOf - wPart5, yOf + hPart5),
                    New Point(xOf + wOf, yOf),
                    New Point(xOf + wOf, yOf),
                    New Point(xOf + wOf - wPart5, yOf + hPart5),
                    New Point(xOf + wPart4, yOf + hPart4),
                    New Point(xOf + wPart3, yOf + hPart3),
                    New Point(xOf + wPart2, yOf + hOf - hPart2),
                    New Point(xOf + wPart1, yOf + hOf - hPart1),
                    New Point(xOf, yOf + hOf)
                        }

                    PathOf.AddCurve(pts19)

                ' wPart1 and wPart2 are equal, as are wPart3 and wPart4, so knots stack
                ' vertically. For 120 by 96 the knots are (0,96), (6,82), (6,48), (60,32), (60,9),
                ' (90,12) and (120,0).
                Case 1220

                    wPart1 = wOf / 20

                    wPart2 = wOf / 20

                    wPart3 = wOf / 2

                    wPart4 = wOf / 2

                    wPart5 = wOf / 4

                    hPart1 = hOf / 7

                    hPart2 = hOf / 2

                    hPart3 = hOf / 3

                    hPart4 = hOf / 11

                    hPart5 = hOf / 8

                    ' Same doubled-corner layout as 1210.
                    Dim pts20 As Point() = {
                    New Point(xOf, yOf + hOf),
                    New Point(xOf + wPart1, yOf + hOf - hPart1),
                    New Point(xOf + wPart2, yOf + hOf - hPart2),
                    New Point(xOf + wPart3, yOf + hPart3),
                    New Point(xOf + wPart4, yOf + hPart4),
                    New Point(xOf + wOf - wPart5, yOf + hPart5),
                    New Point(xOf + wOf, yOf),
                    New Point(xOf + wOf, yOf),
                    New Point(xOf + wOf - wPart5, yOf + hPart5),
                    New Point(xOf + wPart4, yOf + hPart4),
                    New Point(xOf + wPart3, yOf + hPart3),
                    New Point(xOf + wPart2, yOf + hOf - hPart2),
                    New Point(xOf + wPart1, yOf + hOf - hPart1),
                    New Point(xOf, yOf + hOf)
                        }

                    PathOf.AddCurve(pts20)

                ' For 120 by 96 the knots are (0,96), (20,72), (40,64), (30,24), (60,16), (96,16)
                ' and (120,0). hPart4 and hPart5 are equal, so the two knots before the corner
                ' share a height.
                Case 1230

                    wPart1 = wOf / 6

                    wPart2 = wOf / 3

                    wPart3 = wOf / 4

                    wPart4 = wOf / 2

                    wPart5 = wOf / 5

                    hPart1 = hOf / 4

                    hPart2 = hOf / 3

                    hPart3 = hOf / 4

                    hPart4 = hOf / 6

                    hPart5 = hOf / 6

                    ' Same doubled-corner layout as 1210.
                    Dim pts21 As Point() = {
                    New Point(xOf, yOf + hOf),
                    New Point(xOf + wPart1, yOf + hOf - hPart1),
                    New Point(xOf + wPart2, yOf + hOf - hPart2),
                    New Point(xOf + wPart3, yOf + hPart3),
                    New Point(xOf + wPart4, yOf + hPart4),
                    New Point(xOf + wOf - wPart5, yOf + hPart5),
                    New Point(xOf + wOf, yOf),
                    New Point(xOf + wOf, yOf),
                    New Point(xOf + wOf - wPart5, yOf + hPart5),
                    New Point(xOf + wPart4, yOf + hPart4),
                    New Point(xOf + wPart3, yOf + hPart3),
                    New Point(xOf + wPart2, yOf + hOf - hPart2),
                    New Point(xOf + wPart1, yOf + hOf - hPart1),
                    New Point(xOf, yOf + hOf)
                        }

                    PathOf.AddCurve(pts21)

                ' For 120 by 96 the knots are (0,96), (17,86), (15,64), (40,48), (7,9), (112,19)
                ' and (120,0). The x of 112.5 rounds to even 112.
                Case 1240

                    wPart1 = wOf / 7

                    wPart2 = wOf / 8

                    wPart3 = wOf / 3

                    wPart4 = wOf / 17

                    wPart5 = wOf / 16

                    hPart1 = hOf / 10

                    hPart2 = hOf / 3

                    hPart3 = hOf / 2

                    hPart4 = hOf / 11

                    hPart5 = hOf / 5

                    ' Same doubled-corner layout as 1210.
                    Dim pts22 As Point() = {
                    New Point(xOf, yOf + hOf),
                    New Point(xOf + wPart1, yOf + hOf - hPart1),
                    New Point(xOf + wPart2, yOf + hOf - hPart2),
                    New Point(xOf + wPart3, yOf + hPart3),
                    New Point(xOf + wPart4, yOf + hPart4),
                    New Point(xOf + wOf - wPart5, yOf + hPart5),
                    New Point(xOf + wOf, yOf),
                    New Point(xOf + wOf, yOf),
                    New Point(xOf + wOf - wPart5, yOf + hPart5),
                    New Point(xOf + wPart4, yOf + hPart4),
                    New Point(xOf + wPart3, yOf + hPart3),
                    New Point(xOf + wPart2, yOf + hOf - hPart2),
                    New Point(xOf + wPart1, yOf + hOf - hPart1),
                    New Point(xOf, yOf + hOf)
                        }

                    PathOf.AddCurve(pts22)

                ' This code starts and ends at the bottom middle, (x + w/2, y + h), instead of the
                ' bottom-left corner. For a 60 by 90 box the knots are (30,90), (30,81), (30,60),
                ' (12,30), (20,11), (50,10) and (60,0). wPart1 and wPart2 are both w/2, so the
                ' first three knots form a vertical line.
                Case 1250

                    wPart1 = wOf / 2

                    wPart2 = wOf / 2

                    wPart3 = wOf / 5

                    wPart4 = wOf / 3

                    wPart5 = wOf / 6

                    hPart1 = hOf / 10

                    hPart2 = hOf / 3

                    hPart3 = hOf / 3

                    hPart4 = hOf / 8

                    hPart5 = hOf / 9

                    ' Doubled top-right corner and mirrored return, as in 1210, ending on the
                    ' bottom-middle start knot.
                    Dim pts23 As Point() = {
                    New Point(xOf + wOf / 2, yOf + hOf),
                     New Point(xOf + wPart1, yOf + hOf - hPart1),
                     New Point(xOf + wPart2, yOf + hOf - hPart2),
                     New Point(xOf + wPart3, yOf + hPart3),
                     New Point(xOf + wPart4, yOf + hPart4),
                     New Point(xOf + wOf - wPart5, yOf + hPart5),
                     New Point(xOf + wOf, yOf),
                     New Point(xOf + wOf, yOf),
                     New Point(xOf + wOf - wPart5, yOf + hPart5),
                     New Point(xOf + wPart4, yOf + hPart4),
                     New Point(xOf + wPart3, yOf + hPart3),
                     New Point(xOf + wPart2, yOf + hOf - hPart2),
                     New Point(xOf + wPart1, yOf + hOf - hPart1),
                     New Point(xOf + wOf / 2, yOf + hOf)
                        }

                    PathOf.AddCurve(pts23)

                ' Fallback for any unlisted code, including zero and negative values.
                Case Else

                    ' Consecutive AddLine calls in one open figure are joined. After this
                    ' diagonal, the next call first adds the bottom edge from (x + w, y + h) to
                    ' (x, y + h).
                    PathOf.AddLine(xOf, yOf, xOf + wOf, yOf + hOf)

                    ' The second diagonal ends at the top-right corner. For a box at (0,0) sized
                    ' 10, the figure so far is (0,0), (10,10), (0,10), (10,0).
                    PathOf.AddLine(xOf, yOf + hOf, xOf + wOf, yOf)

                    ' AddRectangle adds its own closed figure, so the box outline stays separate
                    ' from the crossed lines. It uses the integer-rounded rectangle built earlier.
                    PathOf.AddRectangle(ArOf)

            End Select

            ' Closes every open figure in the path, including any open figure the caller left in
            ' it before this call. For mirrored lists the closing line has zero length, because
            ' the last knot equals the first. Codes 1006 and 1009 get a vertical closing segment
            ' h/8 long. The fallback gains the top edge from (x + w, y) back to (x, y).
            PathOf.CloseAllFigures()

        Catch ex As Exception

        End Try

    End Sub

End Class
