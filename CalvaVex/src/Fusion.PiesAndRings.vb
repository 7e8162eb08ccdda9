' Two routines append a shape chosen by an integer code to the caller's GraphicsPath, fitted to
' the rectangle at xOf, yOf of size wOf by hOf. SH1330 builds quarter pies that fill the
' rectangle, three-quarter pies and half discs, while SH1335 builds ellipses, lenses, rings, half
' discs and a framed ellipse. Both open and close a figure around the shape and draw a crossed box
' for unknown codes. Any exception is discarded, so the path keeps whatever was added before the
' failure.
Imports CalvaVex.Fusion
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D

Partial Public Class Fusion

    ''' <summary>
    ''' Recibe identificadores y genera polígonos dentro de un rectangulo definido.
    ''' </summary>
    ''' <param name="IndexOf">Identificador del dibujo
    ''' </param>
    ''' <param name="PathOf">Ruta de escritura del dibujo
    ''' </param>
    ''' <param name="xOf">cordenada del origen en eje X
    ''' </param>
    ''' <param name="yOf">cordenada del origen en eje Y
    ''' </param>
    ''' <param name="wOf">longitud en eje X
    ''' </param>
    ''' <param name="hOf">longitud en eje Y
    ''' </param>
    Public Sub SH1330(ByVal IndexOf As Integer, ByVal PathOf As Drawing2D.GraphicsPath, ByVal xOf As Single, ByVal yOf As Single, ByVal wOf As Single, ByVal hOf As Single)

        Try
            PathOf.StartFigure()
            ' Rectangle holds integers, so rect keeps the rounded bounds; only the cases that pass
            ' rect use them.
            Dim rect As New Rectangle(xOf, yOf, wOf, hOf)
            Select Case IndexOf
                ' Angles run clockwise from the positive X axis because Y grows downward. Doubling
                ' the ellipse with its centre on the rect's bottom-right corner makes the
                ' 180-to-270 quarter fill the rect exactly; 1040, 1050 and 1060 move the centre to
                ' the bottom-left, top-right and top-left corners.
                Case 1030
                    PathOf.AddPie(xOf, yOf, wOf * 2, hOf * 2, 180, 90)

                Case 1040
                    PathOf.AddPie(xOf - (wOf), yOf, (wOf) * 2, hOf * 2, 360, -90)

                Case 1050
                    PathOf.AddPie(xOf, yOf - (hOf), wOf * 2, hOf * 2, 180, -90)

                Case 1060
                    PathOf.AddPie(xOf - (wOf), yOf - (hOf), wOf * 2, hOf * 2, 360, 90)

                Case 1070
                    ' Right half, then left half; the joining line and CloseFigure both run along
                    ' the vertical diameter.
                    PathOf.AddArc(rect, 90, -180)
                    PathOf.AddArc(rect, 90, 180)

                ' Cases 1080 to 1110 are three-quarter pies in the inscribed ellipse, leaving out
                ' the upper-left, lower-right, upper-right and lower-left quadrant in turn.
                Case 1080
                    PathOf.AddPie(xOf, yOf, wOf, hOf, 180, -270)

                Case 1090
                    PathOf.AddPie(xOf, yOf, wOf, hOf, 90, 270)

                Case 1100
                    PathOf.AddPie(xOf, yOf, wOf, hOf, 360, 270)

                Case 1110
                    PathOf.AddPie(xOf, yOf, wOf, hOf, 180, 270)

                Case 1120
                    PathOf.AddPie(xOf, yOf, wOf, hOf, 180, 90)

                Case 1130
                    PathOf.AddPie(xOf, yOf, wOf, hOf, 90, 180)

                Case Else
                    ' Unknown codes draw both diagonals inside the rectangle outline.
                    PathOf.AddLine(xOf, yOf, xOf + wOf, yOf + hOf)
                    PathOf.AddLine(xOf, yOf + hOf, xOf + wOf, yOf)
                    PathOf.AddRectangle(rect)
            End Select
            PathOf.CloseFigure()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Recibe identificadores y genera poligonos complementarios dentro de un rectangulo definido.
    ''' </summary>
    ''' <param name="IndexOf">Identificador del dibujo
    ''' </param>
    ''' <param name="PathOf">Ruta de escritura del dibujo
    ''' </param>
    ''' <param name="xOf">cordenada del origen en eje X
    ''' </param>
    ''' <param name="yOf">cordenada del origen en eje Y
    ''' </param>
    ''' <param name="wOf">longitud en eje X
    ''' </param>
    ''' <param name="hOf">longitud en eje Y
    ''' </param>
    Public Sub SH1335(ByVal IndexOf As Integer, ByVal PathOf As Drawing2D.GraphicsPath, ByVal xOf As Single, ByVal yOf As Single, ByVal wOf As Single, ByVal hOf As Single)
        Try
            PathOf.StartFigure()
            Dim rect As New Rectangle(xOf, yOf, wOf, hOf)
            Select Case IndexOf
                Case 1030
                    PathOf.AddEllipse(xOf, yOf, wOf, hOf)
                Case 1040
                    PathOf.AddEllipse(xOf, yOf, wOf, hOf)
                    ' The shifted ellipse is centred on the rect's bottom-right corner. Its
                    ' upper-left quarter and the main ellipse's lower-right quarter share
                    ' endpoints at mid-bottom and mid-right, closing a lens that alternate fill
                    ' leaves as a hole.
                    PathOf.AddArc(xOf + (wOf / 2), yOf + (hOf / 2), wOf, hOf, 180, 90)
                    PathOf.AddArc(xOf, yOf, wOf, hOf, 360, 90)
                Case 1045
                    PathOf.AddEllipse(xOf, yOf, wOf, hOf)
                    PathOf.AddArc(xOf + (wOf / 2), yOf + (hOf / 2), wOf, hOf, 180, 90)
                    PathOf.AddArc(xOf, yOf, wOf, hOf, 360, 90)
                    ' Tracing the lens twice makes its edges count twice, so alternate fill covers
                    ' it again while a stroke still shows it.
                    PathOf.AddArc(xOf + (wOf / 2), yOf + (hOf / 2), wOf, hOf, 180, 90)
                    PathOf.AddArc(xOf, yOf, wOf, hOf, 360, 90)
                Case 1046
                    PathOf.AddArc(xOf + (wOf / 2), yOf + (hOf / 2), wOf, hOf, 180, 90)
                    PathOf.AddArc(xOf, yOf, wOf, hOf, 360, 90)
                Case 1047
                    ' Upper-left and lower-right quarters joined by straight chords; 1048 mirrors
                    ' this with the lower-left and upper-right quarters.
                    PathOf.AddArc(xOf, yOf, wOf, hOf, 180, 90)
                    PathOf.AddArc(xOf, yOf, wOf, hOf, -360, 90)
                Case 1048
                    PathOf.AddArc(xOf, yOf, wOf, hOf, 180, -90)
                    PathOf.AddArc(xOf, yOf, wOf, hOf, 360, -90)
                Case 1050
                    Dim newX, newY As Single
                    newX = wOf / 5
                    newY = hOf / 5
                    ' Both full arcs turn the same way and are linked by a seam along the left
                    ' radius, so alternate fill leaves a ring. The inset per side grows from w/5
                    ' to w/2.6 over 1050 to 1080: with wOf 100 the inner width is 60, 50, about 33
                    ' and about 23.
                    PathOf.AddArc(xOf, yOf, wOf, hOf, 180, 360)
                    PathOf.AddArc(xOf + newX, yOf + newY, wOf - newX - newX, hOf - newY - newY, 180, 360)
                Case 1060
                    Dim newX, newY As Single
                    newX = wOf / 4
                    newY = hOf / 4
                    PathOf.AddArc(xOf, yOf, wOf, hOf, 180, 360)
                    PathOf.AddArc(xOf + newX, yOf + newY, wOf - newX - newX, hOf - newY - newY, 180, 360)
                Case 1070
                    Dim newX, newY As Single
                    newX = wOf / 3
                    newY = hOf / 3
                    PathOf.AddArc(xOf, yOf, wOf, hOf, 180, 360)
                    PathOf.AddArc(xOf + newX, yOf + newY, wOf - newX - newX, hOf - newY - newY, 180, 360)
                Case 1080
                    Dim newX, newY As Single
                    newX = wOf / 2.6
                    newY = hOf / 2.6
                    PathOf.AddArc(xOf, yOf, wOf, hOf, 180, 360)
                    PathOf.AddArc(xOf + newX, yOf + newY, wOf - newX - newX, hOf - newY - newY, 180, 360)
                Case 1090
                    Dim newX, newY As Single
                    newX = wOf / 3
                    newY = hOf / 5
                    PathOf.AddEllipse(xOf, yOf, wOf, hOf)
                    ' The inner ellipse is wOf/2 by 0.7*hOf; for a 100 by 100 box at the origin it
                    ' spans 33.3 to 83.3 across and 20 to 90 down. 1100 starts it at 16.7 instead.
                    PathOf.AddEllipse(xOf + newX, yOf + newY, wOf - newX - (newX / 2), hOf - newY - (newY / 2))
                Case 1100
                    Dim newX, newY As Single
                    newX = wOf / 3
                    newY = hOf / 5
                    PathOf.AddEllipse(xOf, yOf, wOf, hOf)
                    PathOf.AddEllipse(xOf + (newX / 2), yOf + newY, wOf - newX - (newX / 2), hOf - newY - (newY / 2))
                Case 1110
                    ' CloseFigure joins the arc ends with a diameter, so 1110 to 1140 give the
                    ' lower, upper, right and left half discs.
                    PathOf.AddArc(xOf, yOf, wOf, hOf, 360, 180)
                Case 1120
                    PathOf.AddArc(xOf, yOf, wOf, hOf, 180, 180)
                Case 1130
                    PathOf.AddArc(xOf, yOf, wOf, hOf, 270, 180)
                Case 1140
                    PathOf.AddArc(xOf, yOf, wOf, hOf, -270, 180)
                Case 1150
                    PathOf.AddRectangle(rect)
                    Dim newX, newY As Single
                    newX = wOf / 10
                    newY = hOf / 10
                    ' The ellipse is inset by a tenth per side, so a 100 square at the origin gets
                    ' one at 10, 10 sized 80 by 80.
                    rect = New Rectangle(xOf + newX, yOf + newY, wOf - (newX * 2), hOf - (newY * 2))
                    PathOf.AddEllipse(rect)
                Case Else
                    PathOf.AddLine(xOf, yOf, xOf + wOf, yOf + hOf)
                    PathOf.AddLine(xOf, yOf + hOf, xOf + wOf, yOf)
                    PathOf.AddRectangle(rect)
            End Select
            PathOf.CloseFigure()
        Catch ex As Exception

        End Try
    End Sub

End Class
