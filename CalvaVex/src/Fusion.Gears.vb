' Adds one figure to a caller-supplied GraphicsPath chosen by an index code: codes 1030 to 1080
' pass the bounds to GearPointsPath with a variant number, and any other code draws a crossed
' rectangle.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Partial Public Class Fusion

#Region "SH1390"

    Public Sub SH1390(ByVal IndexOf As Integer,
                      ByVal PathOf As Drawing2D.GraphicsPath,
                      ByVal xOf As Single, ByVal yOf As Single,
                      ByVal wOf As Single, ByVal hOf As Single)
        ' Any exception is caught and discarded, so the path can be left partly built with no
        ' error reported.
        Try
            Dim ii1 As Integer
            Dim rectFShp As Rectangle
            PathOf.StartFigure()
            ii1 = 0
            ' CInt rounds each bound to the nearest integer, so 10.5 becomes 10 under banker's
            ' rounding; only the fallback shape uses this rectangle.
            rectFShp = New Rectangle(CInt(xOf), CInt(yOf), CInt(wOf), CInt(hOf))
            Select Case IndexOf
                ' Each step of 10 selects the next variant, so 1030 gives 0 and 1080 gives 5.
                Case 1030
                    Call GearPointsPath(PathOf,
                                         xOf, yOf, wOf, hOf, 0)
                Case 1040
                    Call GearPointsPath(PathOf,
                                         xOf, yOf, wOf, hOf, 1)
                Case 1050
                    Call GearPointsPath(PathOf,
                                         xOf, yOf, wOf, hOf, 2)
                Case 1060
                    Call GearPointsPath(PathOf,
                                         xOf, yOf, wOf, hOf, 3)
                Case 1070
                    Call GearPointsPath(PathOf,
                                         xOf, yOf, wOf, hOf, 4)
                Case 1080
                    Call GearPointsPath(PathOf,
                                         xOf, yOf, wOf, hOf, 5)
                Case Else
                    ' The fallback draws both diagonals corner to corner, then the outline.
                    PathOf.AddLine(xOf, yOf,
                                   xOf + wOf, yOf + hOf)
                    PathOf.AddLine(xOf, yOf + hOf,
                                   xOf + wOf, yOf)
                    PathOf.AddRectangle(rectFShp)
            End Select
            PathOf.CloseAllFigures()
        Catch ex As Exception
        End Try
    End Sub

#End Region

End Class
