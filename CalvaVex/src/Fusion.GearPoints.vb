' Adds a six-toothed gear outline, scaled to a bounding box, to a GraphicsPath supplied by the
' caller. All variants use the same 24 outline points, computed from fixed fractions of the width
' and height. An integer code decides how the points are joined: straight lines, a closed cardinal
' spline or cubic Bezier segments. The same code decides whether a centered elliptical hole is
' added. The outline begins in a fresh figure, and every figure in the path is closed before
' returning.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Text
Imports System.Math
Imports System.Drawing
Partial Public Class Fusion

    ''' <summary>
    ''' The path is modified in place. CodeOf 0 uses straight lines, 1 straight lines with a hole, 2
    ''' a closed curve, 3 a closed curve with a hole, 4 Beziers and 5 Beziers with a hole. Any other
    ''' value adds no geometry.
    ''' </summary>
    Public Sub GearPointsPath(PathOf As GraphicsPath, xOf As Single, yOf As Single, wOf As Single, hOf As Single, CodeOf As Integer)
        Try
            ' Each offset is a fixed fraction of wOf, so the gear scales with the box. Offsets
            ' subtracted from wOf below are measured back from the right edge. i12Of puts the top
            ' tip at the horizontal middle, and i19Of puts the right tip on the right edge.
            Dim i1Of As Single = wOf / 2.04
            Dim i2Of As Single = wOf / 2.15
            Dim i3Of As Single = wOf / 2.87
            Dim i4Of As Single = wOf / 3.8
            Dim i5Of As Single = wOf / 15
            Dim i6Of As Single = wOf / 6.2
            Dim i7Of As Single = wOf / 7.6
            Dim i8Of As Single = wOf / 13
            Dim i9Of As Single = wOf / 5
            Dim i10Of As Single = wOf / 3.6
            Dim i11Of As Single = wOf / 4.2
            Dim i12Of As Single = wOf / 2
            Dim i13Of As Single = wOf / 2.1
            Dim i14Of As Single = wOf / 2.8
            Dim i15Of As Single = wOf / 3.7
            Dim i16Of As Single = wOf / 13
            Dim i17Of As Single = wOf / 5.9
            Dim i18Of As Single = wOf / 7.2
            Dim i19Of As Single = wOf
            Dim i20Of As Single = wOf / 14
            Dim i21Of As Single = wOf / 5
            Dim i22Of As Single = wOf / 3.5
            Dim i23Of As Single = wOf / 4

            ' j1Of is the full height, which places the first point on the bottom edge. Offsets
            ' subtracted from hOf are measured up from the bottom. Width and height scale
            ' independently, so a non-square box gives an oval gear.
            Dim j1Of As Single = hOf
            Dim j2Of As Single = hOf / 7.5
            Dim j3Of As Single = hOf / 6.1
            Dim j4Of As Single = hOf / 15
            Dim j5Of As Single = hOf / 3.8
            Dim j6Of As Single = hOf / 2.9
            Dim j7Of As Single = hOf / 2.2
            Dim j8Of As Single = hOf / 2.05
            Dim j9Of As Single = hOf / 4.1
            Dim j10Of As Single = hOf / 3.5
            Dim j11Of As Single = hOf / 4.8
            Dim j12Of As Single = hOf / 12
            Dim j13Of As Single = hOf / 7.7
            Dim j14Of As Single = hOf / 6.3
            Dim j15Of As Single = hOf / 15.8
            Dim j16Of As Single = hOf / 3.9
            Dim j17Of As Single = hOf / 2.95
            Dim j18Of As Single = hOf / 2.2
            Dim j19Of As Single = hOf / 2.05
            Dim j20Of As Single = hOf / 4.1
            Dim j21Of As Single = hOf / 3.5
            Dim j22Of As Single = hOf / 5
            Dim j23Of As Single = hOf / 12
            ' Starts a new figure so the lines added in cases 0 and 1 are not joined to a figure
            ' the caller left open.
            PathOf.StartFigure()
            Select Case CodeOf
                Case 0
                    ' The points run clockwise on screen: from the bottom center through the left,
                    ' top and right edges, then back toward the bottom. They come in pairs. In a
                    ' 100 by 100 box at the origin, point 1 at (49, 100) and point 8 at (0, 51)
                    ' lie about 50 units from the center (50, 50). Points 2 and 3, at about (47,
                    ' 87) and (35, 84), lie about 37 units out. Outer pairs form six teeth, and
                    ' inner pairs form the gaps between them. Points 24 and 1 make the bottom
                    ' tooth. Single values are rounded to whole pixels when converted to Point.
                    Dim PTS() As Point = {New Point(xOf + i1Of, yOf + j1Of), New Point(xOf + i2Of, yOf + hOf - j2Of), New Point(xOf + i3Of, yOf + hOf - j3Of), New Point(xOf + i4Of, yOf + hOf - j4Of), New Point(xOf + i5Of, yOf + hOf - j5Of), New Point(xOf + i6Of, yOf + hOf - j6Of), New Point(xOf + i7Of, yOf + hOf - j7Of), New Point(xOf, yOf + hOf - j8Of), New Point(xOf + i8Of, yOf + j9Of), New Point(xOf + i9Of, yOf + j10Of), New Point(xOf + i10Of, yOf + j11Of), New Point(xOf + i11Of, yOf + j12Of), New Point(xOf + i12Of, yOf), New Point(xOf + wOf - i13Of, yOf + j13Of), New Point(xOf + wOf - i14Of, yOf + j14Of), New Point(xOf + wOf - i15Of, yOf + j15Of), New Point(xOf + wOf - i16Of, yOf + j16Of), New Point(xOf + wOf - i17Of, yOf + j17Of), New Point(xOf + wOf - i18Of, yOf + j18Of), New Point(xOf + i19Of, yOf + j19Of), New Point(xOf + wOf - i20Of, yOf + hOf - j20Of), New Point(xOf + wOf - i21Of, yOf + hOf - j21Of), New Point(xOf + wOf - i22Of, yOf + hOf - j22Of), New Point(xOf + wOf - i23Of, yOf + hOf - j23Of)}
                    ' AddLines appends an open polyline. The edge from point 24 back to point 1,
                    ' which completes the bottom tooth, comes from CloseAllFigures.
                    PathOf.AddLines(PTS)

                Case 1
                    Dim PTS() As Point = {New Point(xOf + i1Of, yOf + j1Of), New Point(xOf + i2Of, yOf + hOf - j2Of), New Point(xOf + i3Of, yOf + hOf - j3Of), New Point(xOf + i4Of, yOf + hOf - j4Of), New Point(xOf + i5Of, yOf + hOf - j5Of), New Point(xOf + i6Of, yOf + hOf - j6Of), New Point(xOf + i7Of, yOf + hOf - j7Of), New Point(xOf, yOf + hOf - j8Of), New Point(xOf + i8Of, yOf + j9Of), New Point(xOf + i9Of, yOf + j10Of), New Point(xOf + i10Of, yOf + j11Of), New Point(xOf + i11Of, yOf + j12Of), New Point(xOf + i12Of, yOf), New Point(xOf + wOf - i13Of, yOf + j13Of), New Point(xOf + wOf - i14Of, yOf + j14Of), New Point(xOf + wOf - i15Of, yOf + j15Of), New Point(xOf + wOf - i16Of, yOf + j16Of), New Point(xOf + wOf - i17Of, yOf + j17Of), New Point(xOf + wOf - i18Of, yOf + j18Of), New Point(xOf + i19Of, yOf + j19Of), New Point(xOf + wOf - i20Of, yOf + hOf - j20Of), New Point(xOf + wOf - i21Of, yOf + hOf - j21Of), New Point(xOf + wOf - i22Of, yOf + hOf - j22Of), New Point(xOf + wOf - i23Of, yOf + hOf - j23Of)}
                    PathOf.AddLines(PTS)
                    ' The hole's box starts at 1/2.6 of each dimension and is a quarter of it in
                    ' size. For a 100 by 100 box it spans 38 to 63, which is centered within a
                    ' pixel of the gear's center. It is a separate figure, so under the default
                    ' alternate fill mode it appears as a hole when the path is filled.
                    Dim IR As New Rectangle(xOf + wOf / 2.6, yOf + hOf / 2.6, wOf / 4, hOf / 4)
                    PathOf.AddEllipse(IR)
                Case 2
                    Dim PTS() As Point = {New Point(xOf + i1Of, yOf + j1Of), New Point(xOf + i2Of, yOf + hOf - j2Of), New Point(xOf + i3Of, yOf + hOf - j3Of), New Point(xOf + i4Of, yOf + hOf - j4Of), New Point(xOf + i5Of, yOf + hOf - j5Of), New Point(xOf + i6Of, yOf + hOf - j6Of), New Point(xOf + i7Of, yOf + hOf - j7Of), New Point(xOf, yOf + hOf - j8Of), New Point(xOf + i8Of, yOf + j9Of), New Point(xOf + i9Of, yOf + j10Of), New Point(xOf + i10Of, yOf + j11Of), New Point(xOf + i11Of, yOf + j12Of), New Point(xOf + i12Of, yOf), New Point(xOf + wOf - i13Of, yOf + j13Of), New Point(xOf + wOf - i14Of, yOf + j14Of), New Point(xOf + wOf - i15Of, yOf + j15Of), New Point(xOf + wOf - i16Of, yOf + j16Of), New Point(xOf + wOf - i17Of, yOf + j17Of), New Point(xOf + wOf - i18Of, yOf + j18Of), New Point(xOf + i19Of, yOf + j19Of), New Point(xOf + wOf - i20Of, yOf + hOf - j20Of), New Point(xOf + wOf - i21Of, yOf + hOf - j21Of), New Point(xOf + wOf - i22Of, yOf + hOf - j22Of), New Point(xOf + wOf - i23Of, yOf + hOf - j23Of)}
                    ' AddClosedCurve fits a cardinal spline through all 24 points and closes it
                    ' itself, so the tooth corners come out rounded.
                    PathOf.AddClosedCurve(PTS)
                Case 3
                    Dim PTS() As Point = {New Point(xOf + i1Of, yOf + j1Of), New Point(xOf + i2Of, yOf + hOf - j2Of), New Point(xOf + i3Of, yOf + hOf - j3Of), New Point(xOf + i4Of, yOf + hOf - j4Of), New Point(xOf + i5Of, yOf + hOf - j5Of), New Point(xOf + i6Of, yOf + hOf - j6Of), New Point(xOf + i7Of, yOf + hOf - j7Of), New Point(xOf, yOf + hOf - j8Of), New Point(xOf + i8Of, yOf + j9Of), New Point(xOf + i9Of, yOf + j10Of), New Point(xOf + i10Of, yOf + j11Of), New Point(xOf + i11Of, yOf + j12Of), New Point(xOf + i12Of, yOf), New Point(xOf + wOf - i13Of, yOf + j13Of), New Point(xOf + wOf - i14Of, yOf + j14Of), New Point(xOf + wOf - i15Of, yOf + j15Of), New Point(xOf + wOf - i16Of, yOf + j16Of), New Point(xOf + wOf - i17Of, yOf + j17Of), New Point(xOf + wOf - i18Of, yOf + j18Of), New Point(xOf + i19Of, yOf + j19Of), New Point(xOf + wOf - i20Of, yOf + hOf - j20Of), New Point(xOf + wOf - i21Of, yOf + hOf - j21Of), New Point(xOf + wOf - i22Of, yOf + hOf - j22Of), New Point(xOf + wOf - i23Of, yOf + hOf - j23Of)}
                    PathOf.AddClosedCurve(PTS)
                    Dim IR As New Rectangle(xOf + wOf / 2.6, yOf + hOf / 2.6, wOf / 4, hOf / 4)
                    PathOf.AddEllipse(IR)
                Case 4
                    ' The first point is repeated as a 25th point because AddBeziers needs 3n+1
                    ' points. Here 25 = 1 + 3 × 8, giving eight cubic segments that end back at
                    ' the start.
                    Dim PTS() As Point = {New Point(xOf + i1Of, yOf + j1Of), New Point(xOf + i2Of, yOf + hOf - j2Of), New Point(xOf + i3Of, yOf + hOf - j3Of), New Point(xOf + i4Of, yOf + hOf - j4Of), New Point(xOf + i5Of, yOf + hOf - j5Of), New Point(xOf + i6Of, yOf + hOf - j6Of), New Point(xOf + i7Of, yOf + hOf - j7Of), New Point(xOf, yOf + hOf - j8Of), New Point(xOf + i8Of, yOf + j9Of), New Point(xOf + i9Of, yOf + j10Of), New Point(xOf + i10Of, yOf + j11Of), New Point(xOf + i11Of, yOf + j12Of), New Point(xOf + i12Of, yOf), New Point(xOf + wOf - i13Of, yOf + j13Of), New Point(xOf + wOf - i14Of, yOf + j14Of), New Point(xOf + wOf - i15Of, yOf + j15Of), New Point(xOf + wOf - i16Of, yOf + j16Of), New Point(xOf + wOf - i17Of, yOf + j17Of), New Point(xOf + wOf - i18Of, yOf + j18Of), New Point(xOf + i19Of, yOf + j19Of), New Point(xOf + wOf - i20Of, yOf + hOf - j20Of), New Point(xOf + wOf - i21Of, yOf + hOf - j21Of), New Point(xOf + wOf - i22Of, yOf + hOf - j22Of), New Point(xOf + wOf - i23Of, yOf + hOf - j23Of), New Point(xOf + i1Of, yOf + j1Of)}

                    ' Only points 1, 4, 7, 10, 13, 16, 19, 22 and 25 lie on the curve. The others
                    ' act as control points, so the outline bends toward them instead of passing
                    ' through them.
                    PathOf.AddBeziers(PTS)
                Case 5
                    Dim PTS() As Point = {New Point(xOf + i1Of, yOf + j1Of), New Point(xOf + i2Of, yOf + hOf - j2Of), New Point(xOf + i3Of, yOf + hOf - j3Of), New Point(xOf + i4Of, yOf + hOf - j4Of), New Point(xOf + i5Of, yOf + hOf - j5Of), New Point(xOf + i6Of, yOf + hOf - j6Of), New Point(xOf + i7Of, yOf + hOf - j7Of), New Point(xOf, yOf + hOf - j8Of), New Point(xOf + i8Of, yOf + j9Of), New Point(xOf + i9Of, yOf + j10Of), New Point(xOf + i10Of, yOf + j11Of), New Point(xOf + i11Of, yOf + j12Of), New Point(xOf + i12Of, yOf), New Point(xOf + wOf - i13Of, yOf + j13Of), New Point(xOf + wOf - i14Of, yOf + j14Of), New Point(xOf + wOf - i15Of, yOf + j15Of), New Point(xOf + wOf - i16Of, yOf + j16Of), New Point(xOf + wOf - i17Of, yOf + j17Of), New Point(xOf + wOf - i18Of, yOf + j18Of), New Point(xOf + i19Of, yOf + j19Of), New Point(xOf + wOf - i20Of, yOf + hOf - j20Of), New Point(xOf + wOf - i21Of, yOf + hOf - j21Of), New Point(xOf + wOf - i22Of, yOf + hOf - j22Of), New Point(xOf + wOf - i23Of, yOf + hOf - j23Of), New Point(xOf + i1Of, yOf + j1Of)}

                    PathOf.AddBeziers(PTS)
                    Dim IR As New Rectangle(xOf + wOf / 2.6, yOf + hOf / 2.6, wOf / 4, hOf / 4)
                    PathOf.AddEllipse(IR)
            End Select
            ' Closes every open figure in the path, including any the caller left open before this
            ' call. In cases 0 and 1 this adds the last outline edge. In the Bezier cases it marks
            ' the figure closed even though its ends already meet.
            PathOf.CloseAllFigures()
        Catch ex As Exception

        End Try

    End Sub


End Class
