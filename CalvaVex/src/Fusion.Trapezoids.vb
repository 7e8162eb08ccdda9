' Builds one outline, chosen by a numeric code, inside a given box and adds it to a
' caller-supplied GraphicsPath. Each known code gives a triangle, and any other code gives a box
' crossed by both diagonals. Option Strict Off lets the Single and Double coordinates narrow to
' Integer when Point and Rectangle are built.
Option Strict Off
Option Explicit On

Imports System
Imports System.String
Imports System.Object
Imports System.Math
Imports System.Drawing.Drawing2D
Imports System.Drawing
Imports System.Timers

Partial Public Class Fusion

#Region "Etabli"

    ''' <summary>
    ''' Starts a new figure on PathOf, adds the shape's lines, then closes it. Any exception ends
    ''' the call without reaching the caller.
    ''' </summary>
    Public Sub SH1315(ByVal IndexOf As Integer, ByVal PathOf As Drawing2D.GraphicsPath, ByVal xOf As Single, ByVal yOf As Single, ByVal wOf As Single, ByVal hOf As Single)
        Try
            PathOf.StartFigure()
            ' Only the default case uses this rectangle. Its Single values are rounded to whole
            ' pixels.
            Dim rectf_Of = New Rectangle(xOf, yOf, wOf, hOf)
            Select Case IndexOf
                ' Both top points work out to the top-middle point, so this is an upward triangle.
                ' With x=0, w=10, h=8 it gives (5,0), (5,0), (10,8), (0,8).
                Case 1030
                    ' --- --- (400)
                    ' From Top 1/2 ---
                    PathOf.AddLines(New Point() {New Point(xOf + (wOf / 2), yOf), New Point(xOf + wOf - (wOf / 2), yOf), New Point(xOf + wOf, yOf + hOf), New Point(xOf, yOf + hOf)})
                Case 1040
                    ' --- (500)
                    ' From Top ---
                    PathOf.AddLines(New Point() {New Point(xOf, yOf), New Point(xOf + wOf, yOf), New Point(xOf + wOf - (wOf / 2), yOf + hOf), New Point(xOf + (wOf / 2), yOf + hOf)})
                ' Left-pointing triangle with its apex at the left-middle point. Case 1060 mirrors
                ' it to point right.
                Case 1050
                    ' --- (600)
                    PathOf.AddLines(New Point() {New Point(xOf, yOf + (hOf / 2)), New Point(xOf + wOf, yOf), New Point(xOf + wOf, yOf + hOf), New Point(xOf, yOf + hOf - (hOf / 2))})
                Case 1060
                    ' --- (700)
                    ' Right 1/2 ---
                    PathOf.AddLines(New Point() {New Point(xOf, yOf), New Point(xOf + wOf, yOf + (hOf / 2)), New Point(xOf + wOf, yOf + hOf - (hOf / 2)), New Point(xOf, yOf + hOf)})
                ' Listing the top-right corner twice leaves three distinct corners, a right
                ' triangle. Cases 1080 to 1100 use the same trick for the other corners.
                Case 1070
                    ' --- (800)
                    ' Right ---
                    PathOf.AddLines(New Point() {New Point(xOf, yOf), New Point(xOf + wOf, yOf), New Point(xOf + wOf, yOf), New Point(xOf + wOf, yOf + hOf)})
                Case 1080
                    ' --- (922)
                    ' Down Left ---
                    PathOf.AddLines(New Point() {New Point(xOf, yOf), New Point(xOf, yOf + hOf), New Point(xOf, yOf + hOf), New Point(xOf + wOf, yOf + hOf)})
                Case 1090
                    ' --- --- (922)
                    ' Down Rigth ---
                    PathOf.AddLines(New Point() {New Point(xOf, yOf + (hOf)), New Point(xOf, yOf + hOf), New Point(xOf + wOf, yOf), New Point(xOf + wOf, yOf + (hOf))})
                Case 1100
                    ' --- (761)
                    ' UpLeft ---
                    PathOf.AddLines(New Point() {New Point(xOf, yOf), New Point(xOf + wOf, yOf), New Point(xOf + wOf, yOf), New Point(xOf, yOf + hOf)})
                ' The two AddLine calls draw both diagonals of the box.
                Case Else
                    ' Normal ---
                    PathOf.AddLine(xOf, yOf, xOf + wOf, yOf + hOf)
                    PathOf.AddLine(xOf, yOf + hOf, xOf + wOf, yOf)
                    PathOf.AddRectangle(rectf_Of)
            End Select
            ' Closing joins the last point back to the first, which supplies each triangle's final
            ' edge.
            PathOf.CloseFigure()
        Catch ex As Exception
        End Try

    End Sub

#End Region

End Class
