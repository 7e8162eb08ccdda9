Imports System.Collections.Generic
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Math

Partial Public Class Fusion

#Region "Text on a Path"

    ''' <summary>
    ''' Where the text sits along the guide: from its start, in its middle, or ending at its end.
    ''' </summary>
    Public Enum TextPathAlign
        HorizontalLeft = 0
        HorizontalCenter = 1
        HorizontalRight = 2
    End Enum

    ''' <summary>
    ''' Which part of the letters touches the guide. First (0): the baseline, so the letters stand
    ''' on the left of the guide as it is walked (above a guide drawn left to right). Middle (1):
    ''' half the ascent, so the guide runs through the letters. Last (2): the top of the line, so
    ''' the letters hang on the right of the guide. Guardian passes 2 for its arcs and 0 for its
    ''' reversed arcs, which keeps the text inside the ellipse in both cases.
    ''' </summary>
    Public Enum TextPathPosition
        First = 0
        Middle = 1
        Last = 2
    End Enum

    ''' <summary>
    ''' The letter outlines that DrawString built. A new path on every call; the caller fills,
    ''' strokes, transforms and disposes it.
    ''' </summary>
    Public GraphicsPathOf As GraphicsPath

    ''' <summary>
    ''' Lays TextOf along GuideOf into GraphicsPathOf. Each letter is placed at its running
    ''' length along the flattened guide and turned to the guide's direction there. AlignOf puts
    ''' the text at the start, middle or end of the guide; PositionOf says which part of the
    ''' letters touches the guide; ScaleOf stretches the letters across the guide by ScaleOf
    ''' percent (0 keeps them, 50 makes them half as tall again, -50 half as tall); AngleOf turns
    ''' each letter by that many degrees more. GraphicsOf only measures the letters and nothing is
    ''' painted, so BrushOf is not used: the callers paint GraphicsPathOf themselves. The letters
    ''' are as large as FontOf's size in points taken as pixels, the same size as the studio's
    ''' boxed text (GraphicsPath.AddString with the size in points). Text longer than the guide
    ''' runs on past its ends in the direction of the first or last part.
    ''' </summary>
    Public Sub DrawString(ByVal GraphicsOf As Graphics, ByVal TextOf As String, ByVal FontOf As Font, ByVal BrushOf As Brush, _
                          ByVal AlignOf As TextPathAlign, ByVal PositionOf As TextPathPosition, _
                          ByVal ScaleOf As Integer, ByVal AngleOf As Integer, ByVal GuideOf As GraphicsPath)
        GraphicsPathOf = New GraphicsPath(FillMode.Winding)
        Try
            If TextOf = "" Then Exit Sub

            ' The guide as straight parts: a closed figure also gets its closing part.
            Dim flat As GraphicsPath = CType(GuideOf.Clone(), GraphicsPath)
            flat.Flatten(New Matrix, 0.25F)
            Dim pts() As PointF = flat.PathPoints
            Dim types() As Byte = flat.PathTypes
            flat.Dispose()
            Dim fromOf As New List(Of PointF)
            Dim toOf As New List(Of PointF)
            Dim startOf As New List(Of Single)
            Dim total As Single = 0
            Dim figureStart As Integer = 0
            For i As Integer = 0 To pts.Length - 1
                If (types(i) And PathPointType.PathTypeMask) = PathPointType.Start Then
                    figureStart = i
                Else
                    AddGuidePart(pts(i - 1), pts(i), fromOf, toOf, startOf, total)
                End If
                If (types(i) And PathPointType.CloseSubpath) <> 0 Then
                    AddGuidePart(pts(i), pts(figureStart), fromOf, toOf, startOf, total)
                End If
            Next
            If fromOf.Count = 0 Then Exit Sub

            ' Advances are measured on growing prefixes, so pairs that the font brings closer
            ' together keep their spacing. The trailing-space flag keeps spaces from measuring 0.
            Dim emSize As Single = FontOf.SizeInPoints
            Dim format As StringFormat = CType(StringFormat.GenericTypographic.Clone(), StringFormat)
            format.FormatFlags = format.FormatFlags Or StringFormatFlags.MeasureTrailingSpaces
            Dim measureFont As New Font(FontOf.FontFamily, emSize, FontOf.Style, GraphicsUnit.Pixel)
            Dim advance(TextOf.Length - 1) As Single
            Dim before As Single = 0
            For i As Integer = 0 To TextOf.Length - 1
                Dim upTo As Single = GraphicsOf.MeasureString(TextOf.Substring(0, i + 1), measureFont, PointF.Empty, format).Width
                advance(i) = upTo - before
                before = upTo
            Next
            measureFont.Dispose()

            Dim offset As Single = 0
            Select Case AlignOf
                Case TextPathAlign.HorizontalCenter
                    offset = (total - before) / 2
                Case TextPathAlign.HorizontalRight
                    offset = total - before
            End Select

            ' The height above the baseline in a line laid out at y = 0.
            Dim ascent As Single = emSize * FontOf.FontFamily.GetCellAscent(FontOf.Style) / FontOf.FontFamily.GetEmHeight(FontOf.Style)
            Dim anchorY As Single
            Select Case PositionOf
                Case TextPathPosition.Middle
                    anchorY = ascent / 2
                Case TextPathPosition.Last
                    anchorY = 0
                Case Else
                    anchorY = ascent
            End Select
            Dim stretch As Single = (100 + ScaleOf) / 100.0F

            Dim running As Single = offset
            For i As Integer = 0 To TextOf.Length - 1
                Dim middle As Single = running + advance(i) / 2
                running = running + advance(i)
                If Char.IsWhiteSpace(TextOf(i)) Then Continue For

                ' The part of the guide under the middle of the letter, or the first or last part
                ' when the letter lies before or past the guide.
                Dim k As Integer = 0
                Do While k < fromOf.Count - 1 AndAlso startOf(k + 1) <= middle
                    k = k + 1
                Loop
                Dim partLength As Single = CSng(Sqrt((toOf(k).X - fromOf(k).X) ^ 2 + (toOf(k).Y - fromOf(k).Y) ^ 2))
                Dim along As Single = (middle - startOf(k)) / partLength
                Dim px As Single = fromOf(k).X + (toOf(k).X - fromOf(k).X) * along
                Dim py As Single = fromOf(k).Y + (toOf(k).Y - fromOf(k).Y) * along
                Dim direction As Single = CSng(Atan2(toOf(k).Y - fromOf(k).Y, toOf(k).X - fromOf(k).X) * 180 / PI)

                Dim glyph As New GraphicsPath(FillMode.Winding)
                glyph.AddString(TextOf(i).ToString(), FontOf.FontFamily, FontOf.Style, emSize, PointF.Empty, format)
                ' Applied from the last call up: the letter's anchor to the origin, the stretch
                ' across the guide, its own angle, the guide's direction, then onto the guide.
                Dim m As New Matrix
                m.Translate(px, py)
                m.Rotate(direction + AngleOf)
                m.Scale(1, stretch)
                m.Translate(-advance(i) / 2, -anchorY)
                glyph.Transform(m)
                GraphicsPathOf.AddPath(glyph, False)
                m.Dispose()
                glyph.Dispose()
            Next
            format.Dispose()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Adds one straight part of the guide with its starting length; parts of no length are left
    ''' out, since they have no direction.
    ''' </summary>
    Private Sub AddGuidePart(ByVal p0 As PointF, ByVal p1 As PointF, ByVal fromOf As List(Of PointF), ByVal toOf As List(Of PointF), ByVal startOf As List(Of Single), ByRef total As Single)
        Dim lengthOf As Single = CSng(Sqrt((p1.X - p0.X) ^ 2 + (p1.Y - p0.Y) ^ 2))
        If lengthOf <= 0 Then Exit Sub
        fromOf.Add(p0)
        toOf.Add(p1)
        startOf.Add(total)
        total = total + lengthOf
    End Sub

#End Region

End Class
