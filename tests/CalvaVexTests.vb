Imports System.Collections.Generic
Imports System.Drawing.Drawing2D
Imports System.Linq

''' <summary>
''' Tests the shape and text outlines that CalvaVex.Fusion adds to a GraphicsPath. Figures are
''' compared as strings of rounded path points.
''' </summary>
Public Class CalvaVexTests

    ''' <summary>
    ''' Adds one figure into a new path in the box at (10, 20) of the given size. It checks that
    ''' points were added and that the bounds keep to the box within 1 px, then returns the points
    ''' as "x,y" pairs joined by spaces.
    ''' </summary>
    Private Shared Function PointsOf(CodeOf As Integer, CommandOf As String, Optional Width As Integer = 160, Optional Height As Integer = 120) As String
        Using PathOf As New GraphicsPath
            Dim Shapes As New CalvaVex.Fusion
            Shapes.ShapesUniverse(CodeOf, PathOf, 10, 20, Width, Height, CommandOf)
            Dim Bounds As RectangleF = PathOf.GetBounds()
            Assert.True(PathOf.PointCount > 0, CodeOf & " " & CommandOf & " added nothing")
            ' With the default width of 160, Left and Right must lie between 9 and 171. Top and
            ' Bottom likewise lie between 19 and 141 for the height of 120.
            Assert.InRange(Bounds.Left, 9.0F, 11.0F + Width)
            Assert.InRange(Bounds.Right, 9.0F, 11.0F + Width)
            Assert.InRange(Bounds.Top, 19.0F, 21.0F + Height)
            Assert.InRange(Bounds.Bottom, 19.0F, 21.0F + Height)
            Return String.Join(" ", PathOf.PathPoints.Select(Function(p) CInt(p.X) & "," & CInt(p.Y)))
        End Using
    End Function

    <Fact>
    Public Sub ShapesUniverseAddsTheFigureIntoThePath()
        Using PathOf As New GraphicsPath
            Dim Shapes As New CalvaVex.Fusion
            ' The test expects the bounds to fill the box exactly, with the point just inside its
            ' top-left corner, (10.5, 20.5), outside the figure and the centre (60, 45) inside it.
            Shapes.ShapesUniverse(1355, PathOf, 10, 20, 100, 50, "1030,10,10,10,10,2,2,0,0")
            Assert.Equal(New RectangleF(10, 20, 100, 50), PathOf.GetBounds())
            Assert.False(PathOf.IsVisible(10.5F, 20.5F))
            Assert.True(PathOf.IsVisible(60, 45))
        End Using
    End Sub

    <Fact>
    Public Sub EachCodeOfTheNewFamiliesAddsItsOwnFigureAndAnUnknownCodeTheCrossedBox()
        Dim Families As New Dictionary(Of Integer, String())
        ' The eight codes each get values 0 and 2,2. Code 1098 is added a second time with 8,5,
        ' and that figure must differ from the first.
        Families.Add(1340, {"1080", "1082", "1090", "1092", "1093", "1096", "1097", "1098"}.Select(Function(c) c & ",0,0,0,0,2,2,0,0").Concat({"1098,0,0,0,0,8,5,0,0"}).ToArray())
        Families.Add(1355, {"1030,0,0,0,0,2,2,0,0", "1030,30,0,0,0,2,2,0,0", "1030,0,0,0,30,2,2,0,0", "1030,500,500,500,500,2,2,0,0"})
        ' Codes 1030 to 1080 in steps of 10; for 1395, i = 22 gives the last code, 1250.
        Families.Add(1360, Enumerable.Range(0, 6).Select(Function(i) CStr(1030 + i * 10)).ToArray())
        Families.Add(1395, Enumerable.Range(0, 23).Select(Function(i) CStr(1030 + i * 10)).ToArray())
        Families.Add(1370, {"1600", "1610", "1620", "1630", "1640", "1650", "1700", "1710", "1720", "1730", "1740", "1750"})

        Dim CrossedBox As String
        ' The figure an unknown code should give: both diagonals, then the outline of the same box
        ' PointsOf uses by default.
        Using Box As New GraphicsPath
            Box.AddLine(10, 20, 170, 140)
            Box.AddLine(10, 140, 170, 20)
            Box.AddRectangle(New Rectangle(10, 20, 160, 120))
            CrossedBox = String.Join(" ", Box.PathPoints.Select(Function(p) CInt(p.X) & "," & CInt(p.Y)))
        End Using

        For Each Family In Families
            Dim Figures = Family.Value.Select(Function(c) PointsOf(Family.Key, c)).ToList()
            ' Equal counts mean no two commands of a family give the same points.
            Assert.Equal(Figures.Count, Figures.Distinct().Count())
            Assert.DoesNotContain(CrossedBox, Figures)
            ' Code 9999 is in no family, so each family must fall back to the crossed box.
            Assert.Equal(CrossedBox, PointsOf(Family.Key, "9999,0,0,0,0,2,2,0,0"))
        Next
    End Sub

    <Fact>
    Public Sub TextLaidOnAnArcFollowsItWithoutPainting()
        Using Canvas As New Bitmap(220, 220), GraphicsOf As Graphics = Graphics.FromImage(Canvas), Guide As New GraphicsPath
            GraphicsOf.Clear(Color.White)
            ' The top half of a circle of radius 100 round (110, 110), walked left to right.
            Guide.AddArc(10, 10, 200, 200, 180, 180)
            Dim TextFont As New Font(FontFamily.GenericSansSerif, 12, FontStyle.Regular, GraphicsUnit.Point)
            For Each Position In {CalvaVex.Fusion.TextPathPosition.First, CType(2, CalvaVex.Fusion.TextPathPosition)}
                Dim Writer As New CalvaVex.Fusion
                Writer.DrawString(GraphicsOf, "Text along the arc", TextFont, Brushes.Black, CalvaVex.Fusion.TextPathAlign.HorizontalCenter, Position, 0, 0, Guide)
                ' The distance of each outline point from the arc's centre, (110, 110), shows on
                ' which side of the arc the letters lie.
                Dim Distances = Writer.GraphicsPathOf.PathPoints.Select(Function(p) Math.Sqrt((p.X - 110) ^ 2 + (p.Y - 110) ^ 2)).ToList()
                Assert.True(Distances.Count > 50)
                ' First stands the letters on the arc (outside it), 2 hangs them from it (inside).
                If Position = CalvaVex.Fusion.TextPathPosition.First Then
                    Assert.InRange(Distances.Min(), 92, 101)
                    Assert.InRange(Distances.Max(), 105, 120)
                Else
                    Assert.InRange(Distances.Max(), 92, 101)
                    Assert.InRange(Distances.Min(), 80, 95)
                End If
                ' Centred on the arc: the letters spread to both sides of its top.
                Dim Bounds As RectangleF = Writer.GraphicsPathOf.GetBounds()
                ' Both edges must lie 40 to 100 px from the centre line x = 110.
                Assert.InRange(110 - Bounds.Left, 40, 100)
                Assert.InRange(Bounds.Right - 110, 40, 100)
            Next
            ' DrawString only builds the outline; the callers paint it.
            For x As Integer = 0 To Canvas.Width - 1
                For y As Integer = 0 To Canvas.Height - 1
                    ' Every pixel of the canvas must still be the white it was cleared to.
                    Assert.Equal(Color.White.ToArgb(), Canvas.GetPixel(x, y).ToArgb())
                Next
            Next
        End Using
    End Sub

    ''' <summary>
    ''' With width 60, PointsOf allows the bounds only from x = 9 to x = 71.
    ''' </summary>
    <Fact>
    Public Sub RoundedBox1280StaysInsideANarrowTallBox()
        ' 60 wide and 200 high: the corner radius must not go past half the width.
        PointsOf(1325, "1280,0,0,0,0,2,2,0,0", 60, 200)
    End Sub

End Class
