' Draws decoration for a shape, given as a GraphicsPath, onto the caller's Graphics. EdgeEffect
' reads its settings from a comma-separated command string and from hatch fields in
' xStyle.HatchBrushCode. It paints an optional glow first (layered, offset or fading), then
' strokes the edge over it from a fresh, unshifted copy of the path, and may lay a highlight on
' top. SmoothEffect instead fills the path's interior with a path gradient whose centre point is
' picked by a numeric style. Both methods work on clones of the caller's path and run under On
' Error Resume Next, so a failing step is skipped rather than raised.
Partial Module Guardian

#Region " -- Nice Edge Style -- "

    ''' <summary>
    ''' Strokes PathOf with EdgeColor and optionally adds a glow in GlowColor. The glow is drawn
    ''' before the edge, so the edge always sits on top of it. CommandOf must hold at least 16
    ''' comma-separated fields. Field 2 picks the edge stroke, field 3 adds extra edge width, field
    ''' 14 picks the glow style and field 15 gives the glow amount.
    ''' </summary>
    Public Sub EdgeEffect(ByVal GraphicsOf As Graphics, ByVal PathOf As Drawing2D.GraphicsPath, ByVal CommandOf As String, ByVal GlowColor As Pen, ByVal EdgeColor As Pen)

        ' Any failing statement is skipped and the next one runs. A short or non-numeric CommandOf
        ' therefore leaves the affected settings at 0 instead of raising, and 0 disables the
        ' matching feature below.
        On Error Resume Next

        Dim str() As String = Split(CommandOf, ",")
        Dim pX As Integer = str(0)
        Dim pY As Integer = str(1)
        ' CodeOf picks one of 20 edge strokes. Codes 9 to 12 also reshape the glow pen, so the
        ' glow and the edge stay consistent.
        Dim CodeOf As Integer = str(2)
        Dim UserWidth As Integer = str(3)
        Dim Style As Integer = str(14)
        ' GlowWidth serves three purposes: as an alpha value (0 to 255) for style 11 and the style
        ' 10 highlight, as a padding distance for the fade rectangle, and as an on/off switch when
        ' it is 0.
        Dim GlowWidth As Integer = str(15)

        ' The path is cloned because it is later translated for offset glows, and the caller's
        ' path must stay unchanged.
        Dim MainPath As Drawing2D.GraphicsPath = PathOf.Clone

        ' The edge width is the pen's own width plus UserWidth. For example, a 1-pixel EdgeColor
        ' with UserWidth 3 gives a 4-pixel stroke.
        Dim nPen As New Pen(Color.FromArgb(EdgeColor.Color.A, EdgeColor.Color.R, EdgeColor.Color.G, EdgeColor.Color.B), EdgeColor.Width + UserWidth)

        ' Hatch as Brush
        Dim HatchCode() As String = Split(xStyle.HatchBrushCode, ",")
        ' Field 5 of the hatch code controls the edge. Zero keeps the solid colour, and any other
        ' value n passes n - 1 to GradientHatch, so hatch choices are numbered from 1 there.
        Dim IsBrushHatch As Integer = HatchCode(5)

        If IsBrushHatch = Nothing Then
        Else
            nPen.Brush = GradientHatch(EdgeColor, Pens.Transparent, IsBrushHatch - 1)
        End If

        ' Draw Glow
        If GlowWidth = Nothing Then
        Else

            Dim GlowPen As New Pen(Color.FromArgb(GlowColor.Color.A, GlowColor.Color.R, GlowColor.Color.G, GlowColor.Color.B), GlowColor.Width + 0)
            ' The glow is as wide as the edge plus the glow pen's own width, so it always reaches
            ' past the edge.
            GlowPen.Width = GlowPen.Width + nPen.Width
            ' The offset is a third of the glow width, rounded to an Integer. For example, a
            ' 2-pixel glow pen over a 4-pixel edge gives width 6 and GrowSize 2.
            Dim GrowSize As Integer = GlowPen.Width / 3

            Dim MX As New Drawing2D.Matrix

            ' Mid Growth With Coloration
            If Style = 11 Then

                ' Style 11 builds concentric strokes along the untranslated path, all in the glow
                ' colour, with GlowWidth as their alpha.
                Dim LPen As New Pen(Color.FromArgb(GlowWidth, GlowColor.Color.R, GlowColor.Color.G, GlowColor.Color.B), GlowColor.Width)
                LPen.Width = LPen.Width + nPen.Width

                ' Each ring's alpha is GlowWidth minus a fixed step, clamped to 0 when the result
                ' is below 1. With GlowWidth 250 the alphas are 10, 50, 100, 200 and 250, so outer
                ' rings are fainter.
                Dim BLevel As Integer = GlowWidth - 240
                Select Case BLevel
                    Case Is < 1
                        BLevel = Nothing
                End Select
                Dim MLevel As Integer = GlowWidth - 200
                Select Case MLevel
                    Case Is < 1
                        MLevel = Nothing
                End Select
                Dim TLevel As Integer = GlowWidth - 150
                Select Case TLevel
                    Case Is < 1
                        TLevel = Nothing
                End Select
                Dim SLevel As Integer = GlowWidth - 50
                Select Case SLevel
                    Case Is < 1
                        SLevel = Nothing
                End Select

                ' Rings are drawn from widest (+12) to narrowest (+0). Each more opaque, narrower
                ' ring is painted over the fainter wide one, which forms the soft falloff.
                Dim nbPen As New Pen(Color.FromArgb(BLevel, LPen.Color.R, LPen.Color.G, LPen.Color.B), LPen.Width + 12)
                nbPen.Alignment = Drawing2D.PenAlignment.Center
                nbPen.LineJoin = Drawing2D.LineJoin.Round
                GraphicsOf.DrawPath(nbPen, MainPath)

                Dim nmPen As New Pen(Color.FromArgb(MLevel, LPen.Color.R, LPen.Color.G, LPen.Color.B), LPen.Width + 9)
                nmPen.Alignment = Drawing2D.PenAlignment.Center
                nmPen.LineJoin = Drawing2D.LineJoin.Round
                GraphicsOf.DrawPath(nmPen, MainPath)

                Dim ntPen As New Pen(Color.FromArgb(TLevel, LPen.Color.R, LPen.Color.G, LPen.Color.B), LPen.Width + 6)
                ntPen.Alignment = Drawing2D.PenAlignment.Center
                ntPen.LineJoin = Drawing2D.LineJoin.Round
                GraphicsOf.DrawPath(ntPen, MainPath)

                Dim nsPen As New Pen(Color.FromArgb(SLevel, LPen.Color.R, LPen.Color.G, LPen.Color.B), LPen.Width + 3)
                nsPen.Alignment = Drawing2D.PenAlignment.Center
                nsPen.LineJoin = Drawing2D.LineJoin.Round
                GraphicsOf.DrawPath(nsPen, MainPath)

                Dim nmnPen As New Pen(Color.FromArgb(GlowWidth, LPen.Color.R, LPen.Color.G, LPen.Color.B), LPen.Width)
                nmnPen.Alignment = Drawing2D.PenAlignment.Center
                nmnPen.LineJoin = Drawing2D.LineJoin.Round
                GraphicsOf.DrawPath(nmnPen, MainPath)
                nbPen.Dispose()
                nmPen.Dispose()
                ntPen.Dispose()
                nsPen.Dispose()
                nmnPen.Dispose()
                LPen.Dispose()
            End If

            ' Grow the Glow
            Select Case Style
                Case 1
                    ' Styles 1 to 8 shift the glow a third of its width toward a side or corner.
                    ' Styles 1 and 2 also move it 1 pixel down.
                    MX.Translate(GrowSize, 1)
                Case 2
                    MX.Translate(-GrowSize, 1)
                Case 3
                    ' On a fresh identity matrix, MatrixOrder.Append gives the same translation as
                    ' the default order.
                    MX.Translate(0, GrowSize, System.Drawing.Drawing2D.MatrixOrder.Append)
                Case 4
                    MX.Translate(0, -GrowSize, System.Drawing.Drawing2D.MatrixOrder.Append)
                Case 5
                    MX.Translate(GrowSize, GrowSize, System.Drawing.Drawing2D.MatrixOrder.Append)
                Case 6
                    MX.Translate(-GrowSize, GrowSize, System.Drawing.Drawing2D.MatrixOrder.Append)
                Case 7
                    MX.Translate(GrowSize, -GrowSize, System.Drawing.Drawing2D.MatrixOrder.Append)
                Case 8
                    MX.Translate(-GrowSize, -GrowSize, System.Drawing.Drawing2D.MatrixOrder.Append)
                Case 9
                    ' Style 9 keeps the glow centred under the edge and widens it by 2 pixels
                    ' instead of shifting it.
                    MX.Translate(0, 0)
                    GlowPen.Width = GlowPen.Width + 2
            End Select

            ' Moving the cloned path, not the pen, is what places the offset glow. The clone is
            ' rebuilt from PathOf before the edge is drawn.
            MainPath.Transform(MX)

            Select Case Style
                ' Only styles 1 to 9 draw the fading glow. Styles 10 and 11 have already drawn
                ' here or draw later, and other styles draw no glow.
                Case 1, 2, 3, 4, 5, 6, 7, 8, 9

                    ' The fade rectangle is the shifted path's bounds padded by GlowWidth on every
                    ' side. Bounds at (10, 20) sized 100 x 50 with GlowWidth 5 give corners (5,
                    ' 15) and (115, 75).
                    Dim pointBA1 As Integer = (MainPath.GetBounds.X - GlowWidth)
                    Dim pointBA2 As Integer = (MainPath.GetBounds.Y - GlowWidth)
                    Dim pointBB1 As Integer = (MainPath.GetBounds.Width + (GlowWidth * 2))
                    Dim pointBB2 As Integer = (MainPath.GetBounds.Height + (GlowWidth * 2))
                    Dim bs As Point() = {New Point(pointBA1, pointBA2), _
                                         New Point(pointBA1 + pointBB1, pointBA2), _
                                         New Point(pointBA1 + pointBB1, pointBA2 + pointBB2), _
                                         New Point(pointBA1, pointBA2 + pointBB2)}

                    ' Set Fade
                    Dim myPathGradientBrush As New Drawing2D.PathGradientBrush(bs)
                    ' The glow colour sits at the rectangle's centre and blends to transparent at
                    ' its corners, so the stroke fades away from the middle of the shape.
                    myPathGradientBrush.CenterColor = GlowColor.Color
                    myPathGradientBrush.SurroundColors = _
                    New Color() {Color.Transparent}

                    GlowPen.Brush = myPathGradientBrush
                    GlowPen.Alignment = Drawing2D.PenAlignment.Center
                    GlowPen.LineJoin = Drawing2D.LineJoin.Round

                    ' Hatch as Brush
                    HatchCode = Split(xStyle.HatchBrushCode, ",")
                    ' Field 6 of the hatch code controls the glow. A nonzero value replaces the
                    ' fading brush just built.
                    IsBrushHatch = HatchCode(6)

                    If IsBrushHatch = Nothing Then
                    Else
                        GlowPen.Brush = GradientHatch(GlowPen, Pens.Transparent, IsBrushHatch - 1)
                    End If

                    Select Case CodeOf
                        Case 9 ' Wide
                            ' Codes 9 to 12 set the pen's own transform, so the stroke becomes
                            ' twice as thick horizontally and half as thick vertically. Codes 11
                            ' and 12 add a shear in opposite directions. This matches the edge
                            ' stroke drawn later with the same codes.
                            Dim S As New Drawing2D.Matrix(2.0F, 0.0F, 0.0F, 0.5F, 0.0F, 0.0F)
                            GlowPen.Transform = S
                            S.Dispose()
                        Case 10 ' Tall
                            Dim S As New Drawing2D.Matrix(0.5F, 0.0F, 0.0F, 2.0F, 0.0F, 0.0F)
                            GlowPen.Transform = S
                            S.Dispose()
                        Case 11 ' Wide + Slant L
                            Dim S As New Drawing2D.Matrix(2.0F, 1.0F, 0.0F, 0.5F, 0.0F, 0.0F)
                            GlowPen.Transform = S
                            S.Dispose()
                        Case 12 ' Wide + Slant R
                            Dim S As New Drawing2D.Matrix(2.0F, -1.0F, 0.0F, 0.5F, 0.0F, 0.0F)
                            GlowPen.Transform = S
                            S.Dispose()
                    End Select

                    GraphicsOf.DrawPath(GlowPen, MainPath)
                    myPathGradientBrush.Dispose()
            End Select

            GlowPen.Dispose()
            MX.Dispose()
        End If

        MainPath.Reset()
        MainPath.Dispose()
        ' The path is rebuilt from PathOf so the edge is drawn at the original position, whatever
        ' offset the glow used.
        MainPath = PathOf.Clone

        ' A CodeOf outside 1 to 20 (including 0 from a missing field) draws no edge at all, only
        ' any glow or highlight.
        Select Case CodeOf
            Case 1
                nPen.Alignment = Drawing2D.PenAlignment.Center
                nPen.LineJoin = Drawing2D.LineJoin.Round
                GraphicsOf.DrawPath(nPen, MainPath)
            Case 2
                nPen.Alignment = Drawing2D.PenAlignment.Center
                nPen.LineJoin = Drawing2D.LineJoin.Round
                ' Compound arrays split the stroke into parallel bands. Each pair of fractions
                ' gives a band's start and end across the pen width. Here the bands are 0 to 25%,
                ' 45 to 55% and 75 to 100%, which makes three lines with two gaps.
                nPen.CompoundArray = New Single() {0.0!, 0.25!, 0.45!, 0.55!, 0.75!, 1.0!}
                GraphicsOf.DrawPath(nPen, MainPath)
            Case 3
                nPen.Alignment = Drawing2D.PenAlignment.Center
                nPen.LineJoin = Drawing2D.LineJoin.Round
                ' Two bands, 0 to 45% and 55 to 100%, leave a thin gap along the middle of the
                ' edge.
                nPen.CompoundArray = New Single() {0.0!, 0.45!, 0.55!, 1.0!}
                GraphicsOf.DrawPath(nPen, MainPath)
            Case 4
                nPen.Alignment = Drawing2D.PenAlignment.Center
                nPen.LineJoin = Drawing2D.LineJoin.Round
                nPen.CompoundArray = New Single() {0.0!, 0.2!, 0.4!, 0.6!, 0.8!, 1.0!}
                GraphicsOf.DrawPath(nPen, MainPath)
            Case 5
                nPen.Alignment = Drawing2D.PenAlignment.Center
                nPen.LineJoin = Drawing2D.LineJoin.Round
                ' Two hairline bands sit on each side of a wide centre band from 20 to 80%.
                nPen.CompoundArray = New Single() {0.0!, 0.1!, 0.2!, 0.8!, 0.9!, 1.0!}
                GraphicsOf.DrawPath(nPen, MainPath)
            Case 6
                nPen.Alignment = Drawing2D.PenAlignment.Center
                nPen.LineJoin = Drawing2D.LineJoin.Round
                nPen.CompoundArray = New Single() {0.0!, 0.1!, 0.2!, 0.3!, 0.4!, 1.0!}
                GraphicsOf.DrawPath(nPen, MainPath)
            Case 7
                nPen.Alignment = Drawing2D.PenAlignment.Center
                nPen.LineJoin = Drawing2D.LineJoin.Round
                nPen.CompoundArray = New Single() {0.0!, 0.1!, 0.3!, 0.5!, 0.7!, 1.0!}
                GraphicsOf.DrawPath(nPen, MainPath)
            Case 8
                nPen.Alignment = Drawing2D.PenAlignment.Center
                nPen.LineJoin = Drawing2D.LineJoin.Round
                nPen.CompoundArray = New Single() {0.0!, 0.2!, 0.5!, 0.7!, 0.9!, 1.0!}
                GraphicsOf.DrawPath(nPen, MainPath)
            Case 9 ' Wide
                nPen.Alignment = Drawing2D.PenAlignment.Center
                nPen.LineJoin = Drawing2D.LineJoin.Round
                Dim S As New Drawing2D.Matrix(2, 0, 0, 0.5, 0, 0)
                nPen.Transform = S
                ' Only code 9 adds a 50-degree rotation on top of the wide scale, so its stroke
                ' thickness varies with the direction of the path.
                nPen.RotateTransform(50)
                GraphicsOf.DrawPath(nPen, MainPath)
                S.Dispose()
            Case 10 ' Tall
                nPen.Alignment = Drawing2D.PenAlignment.Center
                nPen.LineJoin = Drawing2D.LineJoin.Round
                Dim S As New Drawing2D.Matrix(0.5, 0, 0, 2, 0, 0)
                nPen.Transform = S
                GraphicsOf.DrawPath(nPen, MainPath)
                S.Dispose()
            Case 11 ' Wide + Slant L
                nPen.Alignment = Drawing2D.PenAlignment.Center
                nPen.LineJoin = Drawing2D.LineJoin.Round
                Dim S As New Drawing2D.Matrix(2, 1, 0, 0.5, 0, 0)
                nPen.Transform = S
                GraphicsOf.DrawPath(nPen, MainPath)
                S.Dispose()
            Case 12 ' Wide + Slant R
                nPen.Alignment = Drawing2D.PenAlignment.Center
                nPen.LineJoin = Drawing2D.LineJoin.Round
                Dim S As New Drawing2D.Matrix(2, -1, 0, 0.5, 0, 0)
                nPen.Transform = S
                GraphicsOf.DrawPath(nPen, MainPath)
                S.Dispose()
            Case 13
                nPen.Alignment = Drawing2D.PenAlignment.Center
                nPen.LineJoin = Drawing2D.LineJoin.Round
                ' Codes 13 to 20 pass gradient styles 1 to 8 to GradientBrush over the path bounds
                ' padded by UserWidth. This overwrites any hatch brush set from field 5.
                nPen.Brush = GradientBrush((MainPath.GetBounds.X - UserWidth), (MainPath.GetBounds.Y - UserWidth), (MainPath.GetBounds.Width + (UserWidth * 2)), (MainPath.GetBounds.Height + (UserWidth * 2)), Pens.Transparent, nPen, 1, 0)
                GraphicsOf.DrawPath(nPen, MainPath)
            Case 14
                nPen.Alignment = Drawing2D.PenAlignment.Center
                nPen.LineJoin = Drawing2D.LineJoin.Round
                nPen.Brush = GradientBrush((MainPath.GetBounds.X - UserWidth), (MainPath.GetBounds.Y - UserWidth), (MainPath.GetBounds.Width + (UserWidth * 2)), (MainPath.GetBounds.Height + (UserWidth * 2)), Pens.Transparent, nPen, 2, 0)
                GraphicsOf.DrawPath(nPen, MainPath)
            Case 15
                nPen.Alignment = Drawing2D.PenAlignment.Center
                nPen.LineJoin = Drawing2D.LineJoin.Round
                nPen.Brush = GradientBrush((MainPath.GetBounds.X - UserWidth), (MainPath.GetBounds.Y - UserWidth), (MainPath.GetBounds.Width + (UserWidth * 2)), (MainPath.GetBounds.Height + (UserWidth * 2)), Pens.Transparent, nPen, 3, 0)
                GraphicsOf.DrawPath(nPen, MainPath)
            Case 16
                nPen.Alignment = Drawing2D.PenAlignment.Center
                nPen.LineJoin = Drawing2D.LineJoin.Round
                nPen.Brush = GradientBrush((MainPath.GetBounds.X - UserWidth), (MainPath.GetBounds.Y - UserWidth), (MainPath.GetBounds.Width + (UserWidth * 2)), (MainPath.GetBounds.Height + (UserWidth * 2)), Pens.Transparent, nPen, 4, 0)
                GraphicsOf.DrawPath(nPen, MainPath)
            Case 17
                nPen.Alignment = Drawing2D.PenAlignment.Center
                nPen.LineJoin = Drawing2D.LineJoin.Round
                nPen.Brush = GradientBrush((MainPath.GetBounds.X - UserWidth), (MainPath.GetBounds.Y - UserWidth), (MainPath.GetBounds.Width + (UserWidth * 2)), (MainPath.GetBounds.Height + (UserWidth * 2)), Pens.Transparent, nPen, 5, 0)
                GraphicsOf.DrawPath(nPen, MainPath)
            Case 18
                nPen.Alignment = Drawing2D.PenAlignment.Center
                nPen.LineJoin = Drawing2D.LineJoin.Round
                nPen.Brush = GradientBrush((MainPath.GetBounds.X - UserWidth), (MainPath.GetBounds.Y - UserWidth), (MainPath.GetBounds.Width + (UserWidth * 2)), (MainPath.GetBounds.Height + (UserWidth * 2)), Pens.Transparent, nPen, 6, 0)
                GraphicsOf.DrawPath(nPen, MainPath)
            Case 19
                nPen.Alignment = Drawing2D.PenAlignment.Center
                nPen.LineJoin = Drawing2D.LineJoin.Round
                nPen.Brush = GradientBrush((MainPath.GetBounds.X - UserWidth), (MainPath.GetBounds.Y - UserWidth), (MainPath.GetBounds.Width + (UserWidth * 2)), (MainPath.GetBounds.Height + (UserWidth * 2)), Pens.Transparent, nPen, 7, 0)
                GraphicsOf.DrawPath(nPen, MainPath)
            Case 20
                nPen.Alignment = Drawing2D.PenAlignment.Center
                nPen.LineJoin = Drawing2D.LineJoin.Round
                nPen.Brush = GradientBrush((MainPath.GetBounds.X - UserWidth), (MainPath.GetBounds.Y - UserWidth), (MainPath.GetBounds.Width + (UserWidth * 2)), (MainPath.GetBounds.Height + (UserWidth * 2)), Pens.Transparent, nPen, 8, 0)
                GraphicsOf.DrawPath(nPen, MainPath)
        End Select

        ' Add Hilight
        If GlowWidth = Nothing Then
        Else
            ' A highlight is drawn only for style 10 with a nonzero GlowWidth. It is painted after
            ' the edge, so it covers it.
            Select Case Style
                Case 10

                    ' Push Glow to Center
                    Dim pG As New Pen(Color.FromArgb(GlowWidth, GlowColor.Color.R, GlowColor.Color.G, GlowColor.Color.B), GlowColor.Width)
                    pG.Width = pG.Width + nPen.Width

                    ' Hatch as Brush
                    HatchCode = Split(xStyle.HatchBrushCode, ",")
                    ' The highlight obeys the same hatch field 6 as the offset glow.
                    IsBrushHatch = HatchCode(6)

                    If IsBrushHatch = Nothing Then
                    Else
                        pG.Brush = GradientHatch(pG, Pens.Transparent, IsBrushHatch - 1)
                    End If
                    pG.Alignment = Drawing2D.PenAlignment.Center
                    pG.LineJoin = Drawing2D.LineJoin.Round

                    GraphicsOf.DrawPath(pG, MainPath)
                    pG.Dispose()

            End Select
        End If

        ' Clears any clip region on the caller's Graphics, so a clip set before the call does not
        ' survive it.
        GraphicsOf.ResetClip()
        MainPath.Reset()
        MainPath.Dispose()
        nPen.Dispose()

    End Sub

#End Region

#Region " -- Glow Style -- "

    ''' <summary>
    ''' Fills PathOf with a gradient from ColorTwo at a chosen centre point to ColorOne at the
    ''' outline. CenterStyle 0 draws nothing. CodeOf 0 makes the gradient follow the path's own
    ''' shape instead of its bounding box. SigmaBellOf, when nonzero, sets a bell-shaped falloff.
    ''' </summary>
    Public Sub SmoothEffect(ByVal GraphicsOf As Graphics, ByVal PathOf As Drawing2D.GraphicsPath, ByVal ColorOne As Pen, ByVal ColorTwo As Pen, ByVal CenterStyle As Integer, ByVal CodeOf As Integer, ByVal SigmaBellOf As Integer)

        On Error Resume Next

        If CenterStyle = Nothing Then
        Else

            Dim MainPath As Drawing2D.GraphicsPath = PathOf.Clone

            ' Fresh pens are made so the colours can be read without touching the caller's pens.
            ' Both are disposed at the end.
            Dim OColor As Pen = New Pen(Color.FromArgb(ColorOne.Color.A, ColorOne.Color.R, ColorOne.Color.G, ColorOne.Color.B))
            Dim TColor As Pen = New Pen(Color.FromArgb(ColorTwo.Color.A, ColorTwo.Color.R, ColorTwo.Color.G, ColorTwo.Color.B))

            ' The bounding box is converted to Integer, so the rectangle gradient can differ from
            ' the exact bounds by a fraction of a pixel.
            Dim pointA1 As Integer = (MainPath.GetBounds.X)
            Dim pointA2 As Integer = (MainPath.GetBounds.Y)
            Dim pointB1 As Integer = (MainPath.GetBounds.Width)
            Dim pointB2 As Integer = (MainPath.GetBounds.Height)
            Dim p As Point() = {New Point(pointA1, pointA2), _
                                New Point(pointA1 + pointB1, pointA2), _
                                New Point(pointA1 + pointB1, pointA2 + pointB2), _
                                New Point(pointA1, pointA2 + pointB2)}

            Dim Brush As Drawing2D.PathGradientBrush = New Drawing2D.PathGradientBrush(p)

            ' A nonzero CodeOf keeps the bounding-rectangle gradient. Zero swaps it for a gradient
            ' shaped by the path itself, disposing the first brush.
            If CodeOf <> Nothing Then
            Else
                Brush.Dispose()
                Brush = New Drawing2D.PathGradientBrush(MainPath)
            End If

            ' Each style places the centre at a fraction of the bounds. For bounds (0, 0, 200,
            ' 100): style 3 gives (66.7, 33.3), style 4 the middle (100, 50), style 8 (66.7, 0) on
            ' the top edge, and style 14 (0, 50) on the left edge.
            Select Case CenterStyle
                Case 1
                    Brush.CenterPoint = New PointF(MainPath.GetBounds.X, MainPath.GetBounds.Y)
                    Brush.CenterColor = TColor.Color
                    Brush.SurroundColors = New Color() {OColor.Color}
                Case 2
                    Brush.CenterPoint = New PointF(MainPath.GetBounds.X + (MainPath.GetBounds.Width / 4), MainPath.GetBounds.Y + (MainPath.GetBounds.Height / 4))
                    Brush.CenterColor = TColor.Color
                    Brush.SurroundColors = New Color() {OColor.Color}
                Case 3
                    Brush.CenterPoint = New PointF(MainPath.GetBounds.X + (MainPath.GetBounds.Width / 3), MainPath.GetBounds.Y + (MainPath.GetBounds.Height / 3))
                    Brush.CenterColor = TColor.Color
                    Brush.SurroundColors = New Color() {OColor.Color}
                Case 4
                    Brush.CenterPoint = New PointF(MainPath.GetBounds.X + (MainPath.GetBounds.Width / 2), MainPath.GetBounds.Y + (MainPath.GetBounds.Height / 2))
                    Brush.CenterColor = TColor.Color
                    Brush.SurroundColors = New Color() {OColor.Color}
                Case 5
                    Brush.CenterPoint = New PointF(MainPath.GetBounds.X + MainPath.GetBounds.Width, MainPath.GetBounds.Y + MainPath.GetBounds.Height)
                    Brush.CenterColor = TColor.Color
                    Brush.SurroundColors = New Color() {OColor.Color}
                Case 6 ' TL
                    Brush.CenterPoint = New PointF(MainPath.GetBounds.X + (MainPath.GetBounds.Width / 5), MainPath.GetBounds.Y)
                    Brush.CenterColor = TColor.Color
                    Brush.SurroundColors = New Color() {OColor.Color}
                Case 7 ' TL2
                    Brush.CenterPoint = New PointF(MainPath.GetBounds.X + (MainPath.GetBounds.Width / 4), MainPath.GetBounds.Y)
                    Brush.CenterColor = TColor.Color
                    Brush.SurroundColors = New Color() {OColor.Color}
                Case 8 ' TM
                    Brush.CenterPoint = New PointF(MainPath.GetBounds.X + (MainPath.GetBounds.Width / 3), MainPath.GetBounds.Y)
                    Brush.CenterColor = TColor.Color
                    Brush.SurroundColors = New Color() {OColor.Color}
                Case 9 ' TM2
                    Brush.CenterPoint = New PointF(MainPath.GetBounds.X + (MainPath.GetBounds.Width / 2), MainPath.GetBounds.Y)
                    Brush.CenterColor = TColor.Color
                    Brush.SurroundColors = New Color() {OColor.Color}
                Case 10 ' TR
                    Brush.CenterPoint = New PointF(MainPath.GetBounds.X + MainPath.GetBounds.Width, MainPath.GetBounds.Y)
                    Brush.CenterColor = TColor.Color
                    Brush.SurroundColors = New Color() {OColor.Color}
                Case 11 ' ML
                    Brush.CenterPoint = New PointF(MainPath.GetBounds.X, MainPath.GetBounds.Y + (MainPath.GetBounds.Height / 5))
                    Brush.CenterColor = TColor.Color
                    Brush.SurroundColors = New Color() {OColor.Color}
                Case 12 ' ML2
                    Brush.CenterPoint = New PointF(MainPath.GetBounds.X, MainPath.GetBounds.Y + (MainPath.GetBounds.Height / 4))
                    Brush.CenterColor = TColor.Color
                    Brush.SurroundColors = New Color() {OColor.Color}
                Case 13
                    Brush.CenterPoint = New PointF(MainPath.GetBounds.X, MainPath.GetBounds.Y + (MainPath.GetBounds.Height / 3))
                    Brush.CenterColor = TColor.Color
                    Brush.SurroundColors = New Color() {OColor.Color}
                Case 14
                    Brush.CenterPoint = New PointF(MainPath.GetBounds.X, MainPath.GetBounds.Y + (MainPath.GetBounds.Height / 2))
                    Brush.CenterColor = TColor.Color
                    Brush.SurroundColors = New Color() {OColor.Color}
                Case 15
                    Brush.CenterPoint = New PointF(MainPath.GetBounds.X, MainPath.GetBounds.Y + MainPath.GetBounds.Height)
                    Brush.CenterColor = TColor.Color
                    Brush.SurroundColors = New Color() {OColor.Color}
                Case 16 ' BL
                    ' Styles 16 and 17 put the centre outside the bounds: half a width to the left
                    ' at the bottom, or half a height below the bottom middle.
                    Brush.CenterPoint = New PointF(MainPath.GetBounds.X - (MainPath.GetBounds.Width / 2), MainPath.GetBounds.Y + MainPath.GetBounds.Height)
                    Brush.CenterColor = TColor.Color
                    Brush.SurroundColors = New Color() {OColor.Color}
                Case 17 ' BM
                    Brush.CenterPoint = New PointF(MainPath.GetBounds.X + (MainPath.GetBounds.Width / 2), MainPath.GetBounds.Y + MainPath.GetBounds.Height + (MainPath.GetBounds.Height / 2))
                    Brush.CenterColor = TColor.Color
                    Brush.SurroundColors = New Color() {OColor.Color}
                Case 18
                    ' Style 18 keeps the default centre point and supplies one surround colour per
                    ' path point, each left at the default Color value. This fits the brush
                    ' one-to-one only when CodeOf is 0 and the brush was built from the path.
                    Dim CP(MainPath.PointCount - 1) As Color
                    Brush.CenterColor = TColor.Color
                    Brush.SurroundColors = CP
            End Select

            If SigmaBellOf = Nothing Then
            Else
                ' The focus is 1 - SigmaBellOf / 100, so 0 to 100 maps to a focus of 1 down to 0.
                ' For example, 25 gives 0.75, placing the peak colour three quarters of the way
                ' from the outline to the centre.
                Brush.SetSigmaBellShape(1 - (SigmaBellOf / 100))
            End If

            ' The gradient fills the path's interior, unlike EdgeEffect, which only strokes the
            ' outline.
            GraphicsOf.FillPath(Brush, MainPath)
            Brush.Dispose()

            MainPath.Reset()
            MainPath.Dispose()
            OColor.Dispose()
            TColor.Dispose()

        End If

    End Sub

#End Region

End Module
