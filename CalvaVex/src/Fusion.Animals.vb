Imports System.Drawing
Imports System.Drawing.Drawing2D

Partial Public Class Fusion

#Region "Animals"

    ''' <summary>
    ''' Animals (menu "Animals"): a silhouette chosen by IndexOf, 1030 to 1080, scaled to the box
    ''' xOf, yOf, wOf, hOf. Every point is a fixed percentage of the box. Eyes and other details
    ''' are figures of their own, so they show as holes when the animal is filled. A code with no
    ''' Case draws the crossed box.
    ''' </summary>
    Public Sub SH1360(ByVal IndexOf As Integer, ByVal PathOf As Drawing2D.GraphicsPath, ByVal xOf As Single, ByVal yOf As Single, ByVal wOf As Single, ByVal hOf As Single)
        Try
            PathOf.StartFigure()
            Dim rect As New Rectangle(xOf, yOf, wOf, hOf)
            Select Case IndexOf
                Case 1030
                    ' Cat, sitting, seen from the front, with its tail curled up at the right.
                    PathOf.AddClosedCurve(PercentPoints(xOf, yOf, wOf, hOf, _
                        26, 0, 42, 13, 58, 13, 74, 0, 76, 22, 77, 36, 66, 47, 74, 62, 80, 82, 84, 92, _
                        90, 84, 87, 70, 90, 60, 98, 64, 100, 80, 96, 96, 86, 100, 20, 100, 18, 84, 24, 62, _
                        34, 47, 23, 36, 24, 22), 0.3F)
                    PathOf.AddEllipse(xOf + wOf * 0.36F, yOf + hOf * 0.22F, wOf * 0.07F, hOf * 0.06F)
                    PathOf.AddEllipse(xOf + wOf * 0.57F, yOf + hOf * 0.22F, wOf * 0.07F, hOf * 0.06F)
                Case 1040
                    ' Fish swimming to the left, with a forked tail and one eye.
                    PathOf.AddCurve(PercentPoints(xOf, yOf, wOf, hOf, 0, 50, 15, 26, 40, 12, 62, 20, 80, 44))
                    PathOf.AddLines(PercentPoints(xOf, yOf, wOf, hOf, 80, 44, 100, 16, 92, 50, 100, 84, 80, 56))
                    PathOf.AddCurve(PercentPoints(xOf, yOf, wOf, hOf, 80, 56, 62, 80, 40, 88, 15, 74, 0, 50))
                    PathOf.CloseFigure()
                    PathOf.AddEllipse(xOf + wOf * 0.12F, yOf + hOf * 0.36F, wOf * 0.08F, hOf * 0.08F)
                    ' The gill as an open line.
                    PathOf.StartFigure()
                    PathOf.AddCurve(PercentPoints(xOf, yOf, wOf, hOf, 30, 30, 34, 50, 30, 70))
                Case 1050
                    ' Bird, sitting and facing right: beak, round head, forked tail and two legs.
                    PathOf.AddLines(PercentPoints(xOf, yOf, wOf, hOf, 84, 22, 100, 28, 84, 34))
                    PathOf.AddCurve(PercentPoints(xOf, yOf, wOf, hOf, 84, 34, 80, 50, 62, 66, 38, 68, 20, 58))
                    PathOf.AddLines(PercentPoints(xOf, yOf, wOf, hOf, 20, 58, 0, 58, 8, 48, 0, 36, 24, 44))
                    PathOf.AddCurve(PercentPoints(xOf, yOf, wOf, hOf, 24, 44, 44, 40, 58, 28, 64, 12, 76, 4, 86, 10, 84, 22))
                    PathOf.CloseFigure()
                    PathOf.AddEllipse(xOf + wOf * 0.73F, yOf + hOf * 0.12F, wOf * 0.05F, hOf * 0.05F)
                    ' The wing as an open curve, the legs as open lines.
                    PathOf.StartFigure()
                    PathOf.AddCurve(PercentPoints(xOf, yOf, wOf, hOf, 34, 50, 52, 52, 66, 44))
                    PathOf.StartFigure()
                    PathOf.AddLine(xOf + wOf * 0.44F, yOf + hOf * 0.68F, xOf + wOf * 0.42F, yOf + hOf)
                    PathOf.StartFigure()
                    PathOf.AddLine(xOf + wOf * 0.54F, yOf + hOf * 0.67F, xOf + wOf * 0.56F, yOf + hOf)
                Case 1060
                    ' Rabbit, sitting and facing left, with two long ears and a round tail.
                    PathOf.AddClosedCurve(PercentPoints(xOf, yOf, wOf, hOf, _
                        6, 54, 12, 40, 22, 33, 16, 12, 20, 0, 30, 10, 34, 30, 38, 14, 48, 2, 52, 12, _
                        44, 36, 50, 44, 66, 40, 84, 48, 92, 60, 100, 66, 98, 80, 92, 82, 90, 94, 80, 100, _
                        34, 100, 26, 96, 30, 88, 28, 74, 18, 66, 8, 62), 0.35F)
                    PathOf.AddEllipse(xOf + wOf * 0.16F, yOf + hOf * 0.42F, wOf * 0.05F, hOf * 0.05F)
                Case 1070
                    ' Turtle walking to the right: domed shell, head, two legs and a short tail.
                    PathOf.AddCurve(PercentPoints(xOf, yOf, wOf, hOf, 12, 62, 22, 34, 50, 18, 78, 34, 86, 54))
                    PathOf.AddCurve(PercentPoints(xOf, yOf, wOf, hOf, 86, 54, 94, 46, 100, 52, 97, 62, 86, 66))
                    PathOf.AddLines(PercentPoints(xOf, yOf, wOf, hOf, 80, 66, 80, 86, 66, 86, 66, 66, 36, 66, 34, 86, 20, 86, 22, 66, 14, 66, 0, 72, 12, 62))
                    PathOf.CloseFigure()
                    PathOf.AddEllipse(xOf + wOf * 0.91F, yOf + hOf * 0.5F, wOf * 0.04F, hOf * 0.04F)
                    ' One plate of the shell.
                    PathOf.AddPolygon(PercentPoints(xOf, yOf, wOf, hOf, 42, 34, 58, 34, 64, 46, 58, 58, 42, 58, 36, 46))
                Case 1080
                    ' Snail crawling to the right: a ringed shell on its foot, and two feelers.
                    PathOf.AddClosedCurve(PercentPoints(xOf, yOf, wOf, hOf, _
                        0, 88, 20, 96, 60, 98, 88, 98, 98, 88, 96, 72, 88, 66, 80, 74, 70, 84, 40, 86, 10, 84), 0.5F)
                    PathOf.AddEllipse(xOf + wOf * 0.08F, yOf + hOf * 0.18F, wOf * 0.66F, hOf * 0.66F)
                    PathOf.AddEllipse(xOf + wOf * 0.24F, yOf + hOf * 0.34F, wOf * 0.34F, hOf * 0.34F)
                    PathOf.AddEllipse(xOf + wOf * 0.34F, yOf + hOf * 0.44F, wOf * 0.14F, hOf * 0.14F)
                    PathOf.StartFigure()
                    PathOf.AddLine(xOf + wOf * 0.9F, yOf + hOf * 0.68F, xOf + wOf * 0.96F, yOf + hOf * 0.44F)
                    PathOf.StartFigure()
                    PathOf.AddLine(xOf + wOf * 0.86F, yOf + hOf * 0.68F, xOf + wOf * 0.84F, yOf + hOf * 0.42F)
                    PathOf.AddEllipse(xOf + wOf * 0.935F, yOf + hOf * 0.4F, wOf * 0.05F, hOf * 0.05F)
                    PathOf.AddEllipse(xOf + wOf * 0.815F, yOf + hOf * 0.38F, wOf * 0.05F, hOf * 0.05F)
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
