Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Math

Partial Public Class Fusion

#Region "House Shapes, Rounded Rectangle, Speech Balloon"

    ''' <summary>
    ''' Turns pairs of percentages of the box (0 to 100 across, 0 to 100 down) into points, so a
    ''' figure keeps its proportions at any box size. PercentOf holds x, y, x, y ... in that order.
    ''' </summary>
    Private Function PercentPoints(ByVal xOf As Single, ByVal yOf As Single, ByVal wOf As Single, ByVal hOf As Single, ByVal ParamArray PercentOf() As Single) As PointF()
        Dim pointsOf((PercentOf.Length \ 2) - 1) As PointF
        For i As Integer = 0 To pointsOf.Length - 1
            pointsOf(i) = New PointF(xOf + wOf * PercentOf(i * 2) / 100, yOf + hOf * PercentOf(i * 2 + 1) / 100)
        Next
        Return pointsOf
    End Function

    ''' <summary>
    ''' House shapes (menu "House Shapes"). Builds one house outline into PathOf inside the box
    ''' xOf, yOf, wOf, hOf. CommandOf is comma-separated: field 0 picks the house, fields 5 and 6
    ''' are the divisors that figure 1098 uses for its eaves and its roof height (the two
    ''' "Trigonometry" values of frmModify). A code with no Case draws the crossed box.
    ''' </summary>
    Public Sub SH1340(ByVal CommandOf As String, ByVal PathOf As Drawing2D.GraphicsPath, ByVal xOf As Single, ByVal yOf As Single, ByVal wOf As Single, ByVal hOf As Single)
        Try
            ' Fewer than seven fields, or non-numeric ones, throw here before the path is touched.
            Dim part As String() = Split(CommandOf, ",")
            Dim command As Integer = CInt(part(0))
            Dim v1 As Integer = CInt(part(5))
            Dim v2 As Integer = CInt(part(6))
            ' As in SH1300, a floor of 2 keeps every offset at most half of the side it divides.
            If v1 < 2 Then v1 = 2
            If v2 < 2 Then v2 = 2
            PathOf.StartFigure()
            Dim rec As New Rectangle(CInt(xOf), CInt(yOf), CInt(wOf), CInt(hOf))
            Select Case command
                Case 1080
                    ' House with eaves: the roof reaches past the walls on both sides.
                    PathOf.AddLines(PercentPoints(xOf, yOf, wOf, hOf, 50, 0, 100, 45, 90, 45, 90, 100, 10, 100, 10, 45, 0, 45))
                Case 1082
                    ' House with a chimney on the right slope of the roof.
                    PathOf.AddLines(PercentPoints(xOf, yOf, wOf, hOf, 0, 45, 50, 0, 70, 18, 70, 4, 82, 4, 82, 29, 100, 45, 100, 100, 0, 100))
                Case 1090
                    ' House with a door cut into the bottom of the wall.
                    PathOf.AddLines(PercentPoints(xOf, yOf, wOf, hOf, 0, 45, 50, 0, 100, 45, 100, 100, 60, 100, 60, 65, 40, 65, 40, 100, 0, 100))
                Case 1092
                    ' House with a door and two windows; the windows are figures of their own, so a
                    ' filled house shows them as holes.
                    PathOf.AddLines(PercentPoints(xOf, yOf, wOf, hOf, 0, 45, 50, 0, 100, 45, 100, 100, 60, 100, 60, 65, 40, 65, 40, 100, 0, 100))
                    PathOf.CloseFigure()
                    PathOf.AddPolygon(PercentPoints(xOf, yOf, wOf, hOf, 12, 55, 30, 55, 30, 73, 12, 73))
                    PathOf.AddPolygon(PercentPoints(xOf, yOf, wOf, hOf, 70, 55, 88, 55, 88, 73, 70, 73))
                Case 1093
                    ' Barn: a gambrel roof with a wide door and a round loft window.
                    PathOf.AddLines(PercentPoints(xOf, yOf, wOf, hOf, 0, 50, 12, 18, 50, 0, 88, 18, 100, 50, 100, 100, 68, 100, 68, 58, 32, 58, 32, 100, 0, 100))
                    PathOf.CloseFigure()
                    PathOf.AddEllipse(xOf + wOf * 0.42F, yOf + hOf * 0.17F, wOf * 0.16F, hOf * 0.16F)
                Case 1096
                    ' House with a lower side wing under a lean-to roof, and a garage door in the
                    ' wing.
                    PathOf.AddLines(PercentPoints(xOf, yOf, wOf, hOf, 0, 45, 32, 0, 64, 45, 64, 50, 100, 66, 100, 100, 92, 100, 92, 74, 72, 74, 72, 100, 0, 100))
                Case 1097
                    ' A-frame house: the roof comes down to the ground, with a door in the middle.
                    PathOf.AddLines(PercentPoints(xOf, yOf, wOf, hOf, 50, 0, 100, 100, 60, 100, 60, 70, 40, 70, 40, 100, 0, 100))
                Case 1098
                    ' House whose proportions can be changed: the eaves reach wOf / (v1 * 4) past
                    ' each wall and the roof takes hOf / v2 of the height. Example: wOf = 100,
                    ' hOf = 80, v1 = 2 and v2 = 4 give eaves of 12.5 and a roof 20 high.
                    Dim eaves As Single = wOf / (v1 * 4)
                    Dim roof As Single = hOf / v2
                    Dim sf(6) As PointF
                    sf(0) = New PointF(xOf + wOf / 2, yOf)
                    sf(1) = New PointF(xOf + wOf, yOf + roof)
                    sf(2) = New PointF(xOf + wOf - eaves, yOf + roof)
                    sf(3) = New PointF(xOf + wOf - eaves, yOf + hOf)
                    sf(4) = New PointF(xOf + eaves, yOf + hOf)
                    sf(5) = New PointF(xOf + eaves, yOf + roof)
                    sf(6) = New PointF(xOf, yOf + roof)
                    PathOf.AddLines(sf)
                Case Else
                    PathOf.AddLine(xOf, yOf, xOf + wOf, yOf + hOf)
                    PathOf.AddLine(xOf, yOf + hOf, xOf + wOf, yOf)
                    PathOf.AddRectangle(rec)
            End Select
            PathOf.CloseFigure()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Rectangle with its own corner radius per corner. CommandOf is "1030,A,B,C,D,..." where A is
    ''' the left top, B the right top, C the left bottom and D the right bottom radius in pixels
    ''' (frmModify's four corner sliders, 0 to 100; the SVG export writes A as rx). A radius of 0
    ''' gives a sharp corner, and a radius larger than half the box is cut to half of it. A code
    ''' with no Case draws the crossed box.
    ''' </summary>
    Public Sub SH1355(ByVal CommandOf As String, ByVal PathOf As Drawing2D.GraphicsPath, ByVal xOf As Single, ByVal yOf As Single, ByVal wOf As Single, ByVal hOf As Single)
        Try
            ' Fields 1 to 4 must exist; Val reads a blank or non-numeric field as 0.
            Dim part As String() = Split(CommandOf, ",")
            Dim command As Integer = CInt(part(0))
            Dim radius() As Single = {CSng(Val(part(1))), CSng(Val(part(2))), CSng(Val(part(3))), CSng(Val(part(4)))}
            PathOf.StartFigure()
            Dim rec As New Rectangle(CInt(xOf), CInt(yOf), CInt(wOf), CInt(hOf))
            Select Case command
                Case 1030
                    ' Each corner is a quarter ellipse whose radii are cut to half the width and half
                    ' the height, so neighbouring corners meet at most in the middle of a side.
                    Dim rx(3) As Single
                    Dim ry(3) As Single
                    For i As Integer = 0 To 3
                        If radius(i) < 0 Then radius(i) = 0
                        rx(i) = Min(radius(i), Abs(wOf) / 2)
                        ry(i) = Min(radius(i), Abs(hOf) / 2)
                    Next
                    ' Clockwise from the left top. AddArc with a zero size throws, so a zero
                    ' corner is a single point; GDI+ joins each part to the next with a straight
                    ' side.
                    If rx(0) > 0 And ry(0) > 0 Then
                        PathOf.AddArc(xOf, yOf, rx(0) * 2, ry(0) * 2, 180, 90)
                    Else
                        PathOf.AddLine(xOf, yOf, xOf, yOf)
                    End If
                    If rx(1) > 0 And ry(1) > 0 Then
                        PathOf.AddArc(xOf + wOf - rx(1) * 2, yOf, rx(1) * 2, ry(1) * 2, 270, 90)
                    Else
                        PathOf.AddLine(xOf + wOf, yOf, xOf + wOf, yOf)
                    End If
                    If rx(3) > 0 And ry(3) > 0 Then
                        PathOf.AddArc(xOf + wOf - rx(3) * 2, yOf + hOf - ry(3) * 2, rx(3) * 2, ry(3) * 2, 0, 90)
                    Else
                        PathOf.AddLine(xOf + wOf, yOf + hOf, xOf + wOf, yOf + hOf)
                    End If
                    If rx(2) > 0 And ry(2) > 0 Then
                        PathOf.AddArc(xOf, yOf + hOf - ry(2) * 2, rx(2) * 2, ry(2) * 2, 90, 90)
                    Else
                        PathOf.AddLine(xOf, yOf + hOf, xOf, yOf + hOf)
                    End If
                Case Else
                    PathOf.AddLine(xOf, yOf, xOf + wOf, yOf + hOf)
                    PathOf.AddLine(xOf, yOf + hOf, xOf + wOf, yOf)
                    PathOf.AddRectangle(rec)
            End Select
            PathOf.CloseFigure()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Adds a rounded speech balloon with a tail to the figure that the caller has started. The
    ''' balloon takes the top three quarters of the box and the tail the quarter below it.
    ''' a and b are the corner radii in percent of the balloon's width and height (10 to 35 in
    ''' SH1370). tail is "side" or "side,angle": side 0 puts the tail at the left of the bottom
    ''' edge and 1 at the right; the angle is the tail's direction in degrees, clockwise from the
    ''' x axis as GDI+ counts it (90 points straight down). Without an angle the tail slants
    ''' outward, away from the middle.
    ''' </summary>
    Public Sub SpeechBalloonPath(ByVal PathOf As GraphicsPath, ByVal xOf As Single, ByVal yOf As Single, ByVal wOf As Single, ByVal hOf As Single, ByVal a As Single, ByVal b As Single, ByVal tail As String)
        Try
            Dim tailPart As String() = Split(tail, ",")
            Dim side As Integer = CInt(Val(tailPart(0)))
            Dim bodyH As Single = hOf * 0.75F
            Dim rx As Single = Min(wOf * a / 100, wOf / 2)
            Dim ry As Single = Min(bodyH * b / 100, bodyH / 2)
            ' The tail's base lies on the straight part of the bottom edge, an eighth of the width
            ' wide. Example: wOf = 200 and a = 10 give rx = 20, so the left base runs 40 to 65.
            Dim baseW As Single = wOf / 8
            Dim baseL As Single = Max(rx, wOf * 0.2F)
            If side = 1 Then baseL = wOf - baseL - baseW
            Dim angleOf As Single
            If tailPart.Length > 1 Then
                angleOf = CSng(Val(tailPart(1)))
            ElseIf side = 1 Then
                angleOf = 60
            Else
                angleOf = 120
            End If
            ' The tip lies on the bottom of the box, along the tail's direction from the middle
            ' of its base, and never outside the box.
            Dim tailH As Single = hOf - bodyH
            Dim tipX As Single = baseL + baseW / 2
            Dim sinOf As Single = CSng(Sin(angleOf * PI / 180))
            If Abs(sinOf) > 0.01 Then tipX = tipX + CSng(tailH * Cos(angleOf * PI / 180) / sinOf)
            If tipX < 0 Then tipX = 0
            If tipX > wOf Then tipX = wOf
            With PathOf
                ' Clockwise from the left top corner; GDI+ draws the straight sides between the
                ' parts.
                .AddArc(xOf, yOf, rx * 2, ry * 2, 180, 90)
                .AddArc(xOf + wOf - rx * 2, yOf, rx * 2, ry * 2, 270, 90)
                .AddArc(xOf + wOf - rx * 2, yOf + bodyH - ry * 2, rx * 2, ry * 2, 0, 90)
                .AddLine(xOf + baseL + baseW, yOf + bodyH, xOf + tipX, yOf + hOf)
                .AddLine(xOf + tipX, yOf + hOf, xOf + baseL, yOf + bodyH)
                .AddArc(xOf, yOf + bodyH - ry * 2, rx * 2, ry * 2, 90, 90)
            End With
        Catch ex As Exception
        End Try
    End Sub

#End Region

End Class
