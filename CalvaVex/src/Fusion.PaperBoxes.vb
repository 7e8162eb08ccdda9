Imports System.Drawing
Imports System.Drawing.Drawing2D

Partial Public Class Fusion

#Region "Paper Boxes"

    ''' <summary>
    ''' Adds one face of a folding net as a closed figure. The net is laid out on a grid whose cell
    ''' is cx by cy; GridOf holds x, y, x, y ... in grid units. Faces only touch along their
    ''' edges, so the shared edges are the fold lines and the filled net has no holes.
    ''' </summary>
    Private Sub PaperFace(ByVal PathOf As GraphicsPath, ByVal xOf As Single, ByVal yOf As Single, ByVal cx As Single, ByVal cy As Single, ByVal ParamArray GridOf() As Single)
        Dim pointsOf((GridOf.Length \ 2) - 1) As PointF
        For i As Integer = 0 To pointsOf.Length - 1
            pointsOf(i) = New PointF(xOf + GridOf(i * 2) * cx, yOf + GridOf(i * 2 + 1) * cy)
        Next
        PathOf.AddPolygon(pointsOf)
    End Sub

    ''' <summary>
    ''' Adds a rectangular face gx, gy, gw, gh (grid units) of a folding net.
    ''' </summary>
    Private Sub PaperRect(ByVal PathOf As GraphicsPath, ByVal xOf As Single, ByVal yOf As Single, ByVal cx As Single, ByVal cy As Single, ByVal gx As Single, ByVal gy As Single, ByVal gw As Single, ByVal gh As Single)
        PaperFace(PathOf, xOf, yOf, cx, cy, gx, gy, gx + gw, gy, gx + gw, gy + gh, gx, gy + gh)
    End Sub

    ''' <summary>
    ''' Adds a glue tab on the edge from x1, y1 to x2, y2 (grid units): a trapezoid depth deep whose
    ''' outer side is shortened by inset at both ends. The tab lies on the left of the edge as it
    ''' is walked, which is outside a face whose edges are walked clockwise on screen.
    ''' </summary>
    Private Sub PaperTab(ByVal PathOf As GraphicsPath, ByVal xOf As Single, ByVal yOf As Single, ByVal cx As Single, ByVal cy As Single, ByVal x1 As Single, ByVal y1 As Single, ByVal x2 As Single, ByVal y2 As Single, ByVal depth As Single, ByVal inset As Single)
        Dim lengthOf As Single = CSng(Math.Sqrt((x2 - x1) ^ 2 + (y2 - y1) ^ 2))
        Dim dx As Single = (x2 - x1) / lengthOf
        Dim dy As Single = (y2 - y1) / lengthOf
        ' The normal (dy, -dx) points to the left of the walking direction on screen.
        PaperFace(PathOf, xOf, yOf, cx, cy, _
            x1, y1, _
            x1 + dy * depth + dx * inset, y1 - dx * depth + dy * inset, _
            x2 + dy * depth - dx * inset, y2 - dx * depth - dy * inset, _
            x2, y2)
    End Sub

    ''' <summary>
    ''' Paper boxes (menu "Paper Boxes"): the folding net chosen by IndexOf, 1030 to 1250 in steps
    ''' of 10, stretched over the box xOf, yOf, wOf, hOf. Every face, lid, flap and glue tab is a
    ''' figure of its own, so the edges they share are drawn as the fold lines. A code with no
    ''' Case draws the crossed box.
    ''' </summary>
    Public Sub SH1395(ByVal IndexOf As Integer, ByVal PathOf As Drawing2D.GraphicsPath, ByVal xOf As Single, ByVal yOf As Single, ByVal wOf As Single, ByVal hOf As Single)
        Try
            PathOf.StartFigure()
            Dim rect As New Rectangle(xOf, yOf, wOf, hOf)
            ' Each net sets its grid: cols by rows cells fill the box.
            Dim cx, cy As Single
            ' Height of an equilateral triangle with sides of one cell.
            Dim h As Single = 0.866F
            Select Case IndexOf
                Case 1030
                    ' Cube, cross-shaped net.
                    cx = wOf / 4 : cy = hOf / 3
                    PaperRect(PathOf, xOf, yOf, cx, cy, 1, 0, 1, 1)
                    PaperRect(PathOf, xOf, yOf, cx, cy, 0, 1, 1, 1)
                    PaperRect(PathOf, xOf, yOf, cx, cy, 1, 1, 1, 1)
                    PaperRect(PathOf, xOf, yOf, cx, cy, 2, 1, 1, 1)
                    PaperRect(PathOf, xOf, yOf, cx, cy, 3, 1, 1, 1)
                    PaperRect(PathOf, xOf, yOf, cx, cy, 1, 2, 1, 1)
                Case 1040
                    ' Cube, cross-shaped net with its seven glue tabs.
                    cx = wOf / 4.25F : cy = hOf / 3.5F
                    PaperRect(PathOf, xOf, yOf, cx, cy, 1, 0.25, 1, 1)
                    PaperRect(PathOf, xOf, yOf, cx, cy, 0, 1.25, 1, 1)
                    PaperRect(PathOf, xOf, yOf, cx, cy, 1, 1.25, 1, 1)
                    PaperRect(PathOf, xOf, yOf, cx, cy, 2, 1.25, 1, 1)
                    PaperRect(PathOf, xOf, yOf, cx, cy, 3, 1.25, 1, 1)
                    PaperRect(PathOf, xOf, yOf, cx, cy, 1, 2.25, 1, 1)
                    PaperTab(PathOf, xOf, yOf, cx, cy, 1, 0.25, 2, 0.25, 0.22, 0.22)
                    PaperTab(PathOf, xOf, yOf, cx, cy, 1, 1.25, 1, 0.25, 0.22, 0.22)
                    PaperTab(PathOf, xOf, yOf, cx, cy, 2, 0.25, 2, 1.25, 0.22, 0.22)
                    PaperTab(PathOf, xOf, yOf, cx, cy, 2, 3.25, 1, 3.25, 0.22, 0.22)
                    PaperTab(PathOf, xOf, yOf, cx, cy, 1, 3.25, 1, 2.25, 0.22, 0.22)
                    PaperTab(PathOf, xOf, yOf, cx, cy, 2, 2.25, 2, 3.25, 0.22, 0.22)
                    PaperTab(PathOf, xOf, yOf, cx, cy, 4, 1.25, 4, 2.25, 0.22, 0.22)
                Case 1050
                    ' Cube, staircase net (two, two, two).
                    cx = wOf / 4 : cy = hOf / 3
                    PaperRect(PathOf, xOf, yOf, cx, cy, 0, 0, 1, 1)
                    PaperRect(PathOf, xOf, yOf, cx, cy, 1, 0, 1, 1)
                    PaperRect(PathOf, xOf, yOf, cx, cy, 1, 1, 1, 1)
                    PaperRect(PathOf, xOf, yOf, cx, cy, 2, 1, 1, 1)
                    PaperRect(PathOf, xOf, yOf, cx, cy, 2, 2, 1, 1)
                    PaperRect(PathOf, xOf, yOf, cx, cy, 3, 2, 1, 1)
                Case 1060
                    ' Tall box: four walls twice as high as wide, lid, bottom and a glue tab.
                    cx = wOf / 4.2F : cy = hOf / 4
                    PaperRect(PathOf, xOf, yOf, cx, cy, 0, 1, 1, 2)
                    PaperRect(PathOf, xOf, yOf, cx, cy, 1, 1, 1, 2)
                    PaperRect(PathOf, xOf, yOf, cx, cy, 2, 1, 1, 2)
                    PaperRect(PathOf, xOf, yOf, cx, cy, 3, 1, 1, 2)
                    PaperRect(PathOf, xOf, yOf, cx, cy, 1, 0, 1, 1)
                    PaperRect(PathOf, xOf, yOf, cx, cy, 1, 3, 1, 1)
                    PaperTab(PathOf, xOf, yOf, cx, cy, 4, 1, 4, 3, 0.2, 0.1)
                Case 1070
                    ' Flat box with a hinged lid and a tuck flap on the lid.
                    cx = wOf / 3 : cy = hOf / 5.4F
                    PaperRect(PathOf, xOf, yOf, cx, cy, 0.5, 0.4, 2, 2)
                    PaperRect(PathOf, xOf, yOf, cx, cy, 0.5, 2.4, 2, 0.5)
                    PaperRect(PathOf, xOf, yOf, cx, cy, 0.5, 2.9, 2, 2)
                    PaperRect(PathOf, xOf, yOf, cx, cy, 0.5, 4.9, 2, 0.5)
                    PaperRect(PathOf, xOf, yOf, cx, cy, 0, 2.9, 0.5, 2)
                    PaperRect(PathOf, xOf, yOf, cx, cy, 2.5, 2.9, 0.5, 2)
                    PaperTab(PathOf, xOf, yOf, cx, cy, 0.5, 0.4, 2.5, 0.4, 0.4, 0.3)
                Case 1080
                    ' Open tray: a square bottom with four walls.
                    cx = wOf / 3.2F : cy = hOf / 3.2F
                    PaperRect(PathOf, xOf, yOf, cx, cy, 0.6, 0.6, 2, 2)
                    PaperRect(PathOf, xOf, yOf, cx, cy, 0.6, 0, 2, 0.6)
                    PaperRect(PathOf, xOf, yOf, cx, cy, 0.6, 2.6, 2, 0.6)
                    PaperRect(PathOf, xOf, yOf, cx, cy, 0, 0.6, 0.6, 2)
                    PaperRect(PathOf, xOf, yOf, cx, cy, 2.6, 0.6, 0.6, 2)
                Case 1090
                    ' Open tray with glue tabs that close its four corners.
                    cx = wOf / 3.2F : cy = hOf / 3.2F
                    PaperRect(PathOf, xOf, yOf, cx, cy, 0.6, 0.6, 2, 2)
                    PaperRect(PathOf, xOf, yOf, cx, cy, 0.6, 0, 2, 0.6)
                    PaperRect(PathOf, xOf, yOf, cx, cy, 0.6, 2.6, 2, 0.6)
                    PaperRect(PathOf, xOf, yOf, cx, cy, 0, 0.6, 0.6, 2)
                    PaperRect(PathOf, xOf, yOf, cx, cy, 2.6, 0.6, 0.6, 2)
                    PaperTab(PathOf, xOf, yOf, cx, cy, 0.6, 0.6, 0.6, 0, 0.5, 0.12)
                    PaperTab(PathOf, xOf, yOf, cx, cy, 2.6, 0, 2.6, 0.6, 0.5, 0.12)
                    PaperTab(PathOf, xOf, yOf, cx, cy, 0.6, 3.2, 0.6, 2.6, 0.5, 0.12)
                    PaperTab(PathOf, xOf, yOf, cx, cy, 2.6, 2.6, 2.6, 3.2, 0.5, 0.12)
                Case 1100
                    ' Triangular prism: three walls and two triangles.
                    cx = wOf / 3 : cy = hOf / (2.5F + h * 2)
                    PaperRect(PathOf, xOf, yOf, cx, cy, 0, h, 1, 2.5)
                    PaperRect(PathOf, xOf, yOf, cx, cy, 1, h, 1, 2.5)
                    PaperRect(PathOf, xOf, yOf, cx, cy, 2, h, 1, 2.5)
                    PaperFace(PathOf, xOf, yOf, cx, cy, 1, h, 1.5, 0, 2, h)
                    PaperFace(PathOf, xOf, yOf, cx, cy, 1, h + 2.5F, 2, h + 2.5F, 1.5, h * 2 + 2.5F)
                Case 1110
                    ' Square pyramid: a square bottom with four triangles.
                    cx = wOf / 3 : cy = hOf / 3
                    PaperRect(PathOf, xOf, yOf, cx, cy, 1, 1, 1, 1)
                    PaperFace(PathOf, xOf, yOf, cx, cy, 1, 1, 1.5, 0, 2, 1)
                    PaperFace(PathOf, xOf, yOf, cx, cy, 2, 1, 3, 1.5, 2, 2)
                    PaperFace(PathOf, xOf, yOf, cx, cy, 2, 2, 1.5, 3, 1, 2)
                    PaperFace(PathOf, xOf, yOf, cx, cy, 1, 2, 0, 1.5, 1, 1)
                Case 1120
                    ' Tetrahedron: a triangle divided into four.
                    cx = wOf / 2 : cy = hOf / (h * 2)
                    PaperFace(PathOf, xOf, yOf, cx, cy, 0, h * 2, 0.5, h, 1, h * 2)
                    PaperFace(PathOf, xOf, yOf, cx, cy, 1, h * 2, 1.5, h, 2, h * 2)
                    PaperFace(PathOf, xOf, yOf, cx, cy, 0.5, h, 1, 0, 1.5, h)
                    PaperFace(PathOf, xOf, yOf, cx, cy, 0.5, h, 1.5, h, 1, h * 2)
                Case 1130
                    ' Octahedron: a band of six triangles with one more at each end.
                    cx = wOf / 3.5F : cy = hOf / (h * 3)
                    For k As Integer = 0 To 2
                        PaperFace(PathOf, xOf, yOf, cx, cy, k, h * 2, k + 0.5F, h, k + 1, h * 2)
                        PaperFace(PathOf, xOf, yOf, cx, cy, k + 0.5F, h, k + 1.5F, h, k + 1, h * 2)
                    Next
                    PaperFace(PathOf, xOf, yOf, cx, cy, 0, h * 2, 1, h * 2, 0.5, h * 3)
                    PaperFace(PathOf, xOf, yOf, cx, cy, 2.5, h, 3, 0, 3.5, h)
                Case 1140
                    ' Hexagonal prism: six walls, two hexagons and a glue tab.
                    cx = wOf / 6.2F : cy = hOf / (2 + h * 4)
                    For k As Integer = 0 To 5
                        PaperRect(PathOf, xOf, yOf, cx, cy, k, h * 2, 1, 2)
                    Next
                    PaperFace(PathOf, xOf, yOf, cx, cy, 1, h * 2, 2, h * 2, 2.5, h, 2, 0, 1, 0, 0.5, h)
                    PaperFace(PathOf, xOf, yOf, cx, cy, 1, h * 2 + 2, 2, h * 2 + 2, 2.5, h * 3 + 2, 2, h * 4 + 2, 1, h * 4 + 2, 0.5, h * 3 + 2)
                    PaperTab(PathOf, xOf, yOf, cx, cy, 6, h * 2, 6, h * 2 + 2, 0.2, 0.1)
                Case 1150
                    ' Cylinder: the rolled wall, two round ends and a glue tab.
                    cx = wOf / 3.3416F : cy = hOf / 4
                    PaperRect(PathOf, xOf, yOf, cx, cy, 0, 1, 3.1416, 2)
                    PathOf.AddEllipse(xOf + 1.0708F * cx, yOf, cx, cy)
                    PathOf.AddEllipse(xOf + 1.0708F * cx, yOf + 3 * cy, cx, cy)
                    PaperTab(PathOf, xOf, yOf, cx, cy, 3.1416, 1, 3.1416, 3, 0.2, 0.1)
                Case 1160
                    ' Cone: a sector of 108 degrees (slant 2, base radius 0.6) and its round base.
                    cx = wOf / 3.236F : cy = hOf / 3.2F
                    PathOf.AddPie(xOf + (1.618F - 2) * cx, yOf - 2 * cy, 4 * cx, 4 * cy, 36, 108)
                    PathOf.AddEllipse(xOf + (1.618F - 0.6F) * cx, yOf + 2 * cy, 1.2F * cx, 1.2F * cy)
                Case 1170
                    ' Pillow box: two walls with curved ends and a glue tab; the straight fold
                    ' lines of the ends are open lines.
                    cx = wOf / 2.6F : cy = hOf / 2.6F
                    For k As Integer = 0 To 1
                        PathOf.StartFigure()
                        PathOf.AddArc(xOf + k * 1.2F * cx, yOf, 1.2F * cx, 0.6F * cy, 180, 180)
                        PathOf.AddArc(xOf + k * 1.2F * cx, yOf + 2 * cy, 1.2F * cx, 0.6F * cy, 0, 180)
                        PathOf.CloseFigure()
                        PathOf.StartFigure()
                        PathOf.AddLine(xOf + k * 1.2F * cx, yOf + 0.3F * cy, xOf + (k + 1) * 1.2F * cx, yOf + 0.3F * cy)
                        PathOf.StartFigure()
                        PathOf.AddLine(xOf + k * 1.2F * cx, yOf + 2.3F * cy, xOf + (k + 1) * 1.2F * cx, yOf + 2.3F * cy)
                    Next
                    PaperTab(PathOf, xOf, yOf, cx, cy, 2.4, 0.3, 2.4, 2.3, 0.2, 0.1)
                Case 1180
                    ' Gable box: gabled front and back, two roof panels, bottom flaps and a glue tab.
                    cx = wOf / 3.4F : cy = hOf / 2.5F
                    PaperRect(PathOf, xOf, yOf, cx, cy, 0, 0.8, 1, 1.2)
                    PaperRect(PathOf, xOf, yOf, cx, cy, 1, 0.8, 0.6, 1.2)
                    PaperRect(PathOf, xOf, yOf, cx, cy, 1.6, 0.8, 1, 1.2)
                    PaperRect(PathOf, xOf, yOf, cx, cy, 2.6, 0.8, 0.6, 1.2)
                    PaperFace(PathOf, xOf, yOf, cx, cy, 0, 0.8, 0.5, 0.3, 1, 0.8)
                    PaperFace(PathOf, xOf, yOf, cx, cy, 1.6, 0.8, 2.1, 0.3, 2.6, 0.8)
                    PaperRect(PathOf, xOf, yOf, cx, cy, 1, 0.093, 0.6, 0.707)
                    PaperRect(PathOf, xOf, yOf, cx, cy, 2.6, 0.093, 0.6, 0.707)
                    PaperRect(PathOf, xOf, yOf, cx, cy, 0, 2, 1, 0.5)
                    PaperRect(PathOf, xOf, yOf, cx, cy, 1, 2, 0.6, 0.5)
                    PaperRect(PathOf, xOf, yOf, cx, cy, 1.6, 2, 1, 0.5)
                    PaperRect(PathOf, xOf, yOf, cx, cy, 2.6, 2, 0.6, 0.5)
                    PaperTab(PathOf, xOf, yOf, cx, cy, 3.2, 0.8, 3.2, 2, 0.2, 0.1)
                Case 1190
                    ' Tuck end box: four walls, a lid with a tuck flap at each end, dust flaps and a
                    ' glue tab.
                    cx = wOf / 3.42F : cy = hOf / 3.5F
                    PaperRect(PathOf, xOf, yOf, cx, cy, 0, 1, 0.6, 1.6)
                    PaperRect(PathOf, xOf, yOf, cx, cy, 0.6, 1, 1, 1.6)
                    PaperRect(PathOf, xOf, yOf, cx, cy, 1.6, 1, 0.6, 1.6)
                    PaperRect(PathOf, xOf, yOf, cx, cy, 2.2, 1, 1, 1.6)
                    PaperRect(PathOf, xOf, yOf, cx, cy, 0.6, 0.4, 1, 0.6)
                    PaperFace(PathOf, xOf, yOf, cx, cy, 0.6, 0.4, 0.7, 0.1, 1.5, 0.1, 1.6, 0.4)
                    PaperFace(PathOf, xOf, yOf, cx, cy, 0, 1, 0, 0.75, 0.2, 0.6, 0.6, 0.6, 0.6, 1)
                    PaperFace(PathOf, xOf, yOf, cx, cy, 1.6, 1, 1.6, 0.6, 2, 0.6, 2.2, 0.75, 2.2, 1)
                    PaperRect(PathOf, xOf, yOf, cx, cy, 2.2, 2.6, 1, 0.6)
                    PaperFace(PathOf, xOf, yOf, cx, cy, 2.2, 3.2, 3.2, 3.2, 3.1, 3.5, 2.3, 3.5)
                    PaperFace(PathOf, xOf, yOf, cx, cy, 0, 2.6, 0.6, 2.6, 0.6, 3, 0.2, 3, 0, 2.85)
                    PaperFace(PathOf, xOf, yOf, cx, cy, 1.6, 2.6, 2.2, 2.6, 2.2, 2.85, 2, 3, 1.6, 3)
                    PaperTab(PathOf, xOf, yOf, cx, cy, 3.2, 1, 3.2, 2.6, 0.22, 0.1)
                Case 1200
                    ' Envelope: a card with four triangular flaps.
                    cx = wOf / 4 : cy = hOf / 3.5F
                    PaperRect(PathOf, xOf, yOf, cx, cy, 1, 1, 2, 1.5)
                    PaperFace(PathOf, xOf, yOf, cx, cy, 1, 1, 2, 0, 3, 1)
                    PaperFace(PathOf, xOf, yOf, cx, cy, 3, 2.5, 2, 3.5, 1, 2.5)
                    PaperFace(PathOf, xOf, yOf, cx, cy, 1, 2.5, 0, 1.75, 1, 1)
                    PaperFace(PathOf, xOf, yOf, cx, cy, 3, 1, 4, 1.75, 3, 2.5)
                Case 1210
                    ' Matchbox drawer: a long tray with double ends and corner tabs.
                    cx = wOf / 3.6F : cy = hOf / 1.8F
                    PaperRect(PathOf, xOf, yOf, cx, cy, 0.8, 0.4, 2, 1)
                    PaperRect(PathOf, xOf, yOf, cx, cy, 0.8, 0, 2, 0.4)
                    PaperRect(PathOf, xOf, yOf, cx, cy, 0.8, 1.4, 2, 0.4)
                    PaperRect(PathOf, xOf, yOf, cx, cy, 0.4, 0.4, 0.4, 1)
                    PaperRect(PathOf, xOf, yOf, cx, cy, 0, 0.4, 0.4, 1)
                    PaperRect(PathOf, xOf, yOf, cx, cy, 2.8, 0.4, 0.4, 1)
                    PaperRect(PathOf, xOf, yOf, cx, cy, 3.2, 0.4, 0.4, 1)
                    PaperTab(PathOf, xOf, yOf, cx, cy, 0.8, 0.4, 0.8, 0, 0.35, 0.1)
                    PaperTab(PathOf, xOf, yOf, cx, cy, 2.8, 0, 2.8, 0.4, 0.35, 0.1)
                    PaperTab(PathOf, xOf, yOf, cx, cy, 0.8, 1.8, 0.8, 1.4, 0.35, 0.1)
                    PaperTab(PathOf, xOf, yOf, cx, cy, 2.8, 1.4, 2.8, 1.8, 0.35, 0.1)
                Case 1220
                    ' Matchbox sleeve: four walls in a row and a glue tab.
                    cx = wOf / 5.25F : cy = hOf
                    PaperRect(PathOf, xOf, yOf, cx, cy, 0, 0, 2, 1)
                    PaperRect(PathOf, xOf, yOf, cx, cy, 2, 0, 0.5, 1)
                    PaperRect(PathOf, xOf, yOf, cx, cy, 2.5, 0, 2, 1)
                    PaperRect(PathOf, xOf, yOf, cx, cy, 4.5, 0, 0.5, 1)
                    PaperTab(PathOf, xOf, yOf, cx, cy, 5, 0, 5, 1, 0.25, 0.1)
                Case 1230
                    ' Gift box: a tray and, beside it, a slightly larger and shallower lid.
                    cx = wOf / 4.8F : cy = hOf / 2.4F
                    PaperRect(PathOf, xOf, yOf, cx, cy, 0.4, 0.4, 1.6, 1.6)
                    PaperRect(PathOf, xOf, yOf, cx, cy, 0.4, 0, 1.6, 0.4)
                    PaperRect(PathOf, xOf, yOf, cx, cy, 0.4, 2, 1.6, 0.4)
                    PaperRect(PathOf, xOf, yOf, cx, cy, 0, 0.4, 0.4, 1.6)
                    PaperRect(PathOf, xOf, yOf, cx, cy, 2, 0.4, 0.4, 1.6)
                    PaperRect(PathOf, xOf, yOf, cx, cy, 2.85, 0.35, 1.7, 1.7)
                    PaperRect(PathOf, xOf, yOf, cx, cy, 2.85, 0.1, 1.7, 0.25)
                    PaperRect(PathOf, xOf, yOf, cx, cy, 2.85, 2.05, 1.7, 0.25)
                    PaperRect(PathOf, xOf, yOf, cx, cy, 2.6, 0.35, 0.25, 1.7)
                    PaperRect(PathOf, xOf, yOf, cx, cy, 4.55, 0.35, 0.25, 1.7)
                Case 1240
                    ' Tetrahedron with a glue tab at each of its three corners.
                    cx = wOf / 2.4F : cy = hOf / (h * 2 + 0.4F)
                    PaperFace(PathOf, xOf, yOf, cx, cy, 0.2, 0.2 + h * 2, 0.7, 0.2 + h, 1.2, 0.2 + h * 2)
                    PaperFace(PathOf, xOf, yOf, cx, cy, 1.2, 0.2 + h * 2, 1.7, 0.2 + h, 2.2, 0.2 + h * 2)
                    PaperFace(PathOf, xOf, yOf, cx, cy, 0.7, 0.2 + h, 1.2, 0.2, 1.7, 0.2 + h)
                    PaperFace(PathOf, xOf, yOf, cx, cy, 0.7, 0.2 + h, 1.7, 0.2 + h, 1.2, 0.2 + h * 2)
                    PaperTab(PathOf, xOf, yOf, cx, cy, 1.2, 0.2 + h * 2, 0.2, 0.2 + h * 2, 0.18, 0.15)
                    PaperTab(PathOf, xOf, yOf, cx, cy, 0.7, 0.2 + h, 1.2, 0.2, 0.18, 0.15)
                    PaperTab(PathOf, xOf, yOf, cx, cy, 1.7, 0.2 + h, 2.2, 0.2 + h * 2, 0.18, 0.15)
                Case 1250
                    ' Pentagonal prism: five walls, two pentagons and a glue tab.
                    cx = wOf / 5.2F : cy = hOf / 4.578F
                    For k As Integer = 0 To 4
                        PaperRect(PathOf, xOf, yOf, cx, cy, k, 1.539, 1, 1.5)
                    Next
                    PaperFace(PathOf, xOf, yOf, cx, cy, 2, 1.539, 3, 1.539, 3.309, 0.588, 2.5, 0, 1.691, 0.588)
                    PaperFace(PathOf, xOf, yOf, cx, cy, 2, 3.039, 3, 3.039, 3.309, 3.99, 2.5, 4.578, 1.691, 3.99)
                    PaperTab(PathOf, xOf, yOf, cx, cy, 5, 1.539, 5, 3.039, 0.2, 0.1)
                Case Else
                    PathOf.AddLine(xOf, yOf, xOf + wOf, yOf + hOf)
                    PathOf.AddLine(xOf, yOf + hOf, xOf + wOf, yOf)
                    PathOf.AddRectangle(rect)
            End Select
            PathOf.CloseFigure()
        Catch ex As Exception
        End Try
    End Sub

#End Region

End Class
