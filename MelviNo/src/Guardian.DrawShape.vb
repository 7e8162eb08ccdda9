' Renders shapes onto a GDI+ Graphics surface, driven by comma-separated command strings and plain
' integer geometry. DrawShape and FillShape share one pipeline. They read flags from the command,
' may draw an early shadow through ShadowSetup, then flatten, reflect, rotate about a pivot and
' shear the caller's path in place before stroking or filling it, with a late shadow for shadow
' codes 3 to 5. DrawShapesSurround walks ObjectBase and, for entries with a surround enabled,
' rebuilds each path the same way and strokes a wider outline around it. ShadowSetup transforms a
' clone of the path and hands it to ShadowEffect, which fills and/or strokes it. Every routine
' swallows errors, so bad input gives partial or no drawing rather than an exception.
Option Strict Off
Option Explicit On
Imports System.Drawing.Drawing2D

Partial Module Guardian

#Region "Shape Render"
    ''' <summary>
    ''' Strokes PathOf and also mutates it: on return the caller's path is flattened, reflected,
    ''' rotated and sheared, whether or not anything was drawn. CommandOf needs at least 17
    ''' comma-separated fields (indexes 0 to 16); with fewer, an index error is thrown inside the
    ''' Try and nothing is drawn.
    ''' </summary>
    Public Sub DrawShape(ByVal GraphicsOf As Graphics, ByVal PathOf As System.Drawing.Drawing2D.GraphicsPath, ByVal xOf As Integer, ByVal yOf As Integer, _
               ByVal wOf As Integer, ByVal hOf As Integer, ByVal ColorOne As System.Drawing.Pen, _
               ByVal ColorTwo As System.Drawing.Pen, ByVal FrameColor As System.Drawing.Pen, ByVal EdgeColor As System.Drawing.Pen, _
               ByVal ShadowColor As System.Drawing.Pen, ByVal CommandOf As String, ByVal RotationOf As Integer, ByVal ReflectionCode As String, ByVal ShearCode As String, _
               ByVal MatrixOf As Drawing2D.Matrix, ByVal DrawTheShape As Integer)
        ' Any exception, from a short command string to a non-numeric field, ends the routine
        ' silently, possibly after some drawing has already happened.
        Try
            With PathOf
                ' Every field read here except field 4 is converted to Integer implicitly under
                ' Option Strict Off, so a non-numeric field throws before anything is drawn.
                Dim ObjectPieces() As String = Split(CommandOf, ",")
                Dim FlattenValue As String = ObjectPieces(4)
                ' Field 6 doubles as the shadow position that ShadowSetup reads; 0 here means no
                ' shadow at all.
                Dim IsShadow As Integer = ObjectPieces(6)
                Dim ShadowOffset As Integer = ObjectPieces(7)
                ' Field 8 is both the shape's shadow style here and the ShadowEffect code in
                ' ShadowSetup: 3, 4 and 5 draw the shadow after the shape, any other value before
                ' it.
                Dim ObjectShape As Integer = ObjectPieces(8)
                Dim GlowEdge As Integer = ObjectPieces(10)
                Dim SmoothEdge As Integer = ObjectPieces(11)
                Dim SoftenEdge As Integer = ObjectPieces(12)
                Dim ReflectNo As Integer = ObjectPieces(13)
                Dim FlipNo As Integer = ObjectPieces(16)

                ObjectPieces = Split(ShearCode, ",")
                ' The shear fields are percentages centred on 100: "100" gives no shear, "150"
                ' gives 0.5 and "50" gives -0.5. Val returns 0 for non-numeric text, which yields
                ' -1.
                Dim xShear As Single = ((Val(ObjectPieces(0)) / 100) - 1)
                Dim yShear As Single = ((Val(ObjectPieces(1)) / 100) - 1)

                ' Runs before this routine flattens or transforms the path, so it works on the
                ' untransformed geometry; DrawShape passes mode 2 here while FillShape passes 1.
                ReflectionEffect(GraphicsOf, PathOf, 2, ReflectionCode, ShearCode, RotationOf, ReflectNo, FlattenValue) '-> Reflect object

                ' The early shadow is drawn beneath the shape from the untransformed path;
                ' ShadowSetup applies the same reflection, rotation and shear to its own clone.
                If Not IsShadow = 0 Then
                    Select Case ObjectShape
                        Case 3, 4, 5
                        Case Else
                            ' For stroke-only drawing the early shadow is forced to code 1, an
                            ' outline, by rebuilding the command with field 8 replaced; any fields
                            ' after 16 are dropped from the rebuilt string.
                            ObjectShape = 1
                            ObjectPieces = Split(CommandOf, ",")
                            Dim Stamper As String = ObjectPieces(0) & "," & ObjectPieces(1) & "," & ObjectPieces(2) & "," _
                                                    & ObjectPieces(3) & "," & ObjectPieces(4) & "," & ObjectPieces(5) & "," _
                                                    & ObjectPieces(6) & "," & ObjectPieces(7) & "," & ObjectShape & "," _
                                                    & ObjectPieces(9) & "," & ObjectPieces(10) & "," & ObjectPieces(11) & "," _
                                                    & ObjectPieces(12) & "," & ObjectPieces(13) & "," & ObjectPieces(14) & "," & ObjectPieces(15) & "," & ObjectPieces(16)
                            ShadowSetup(GraphicsOf, PathOf, True, xOf, yOf, wOf, hOf, ShadowColor, Stamper, RotationOf, ShearCode, DrawTheShape) '-> Draw Shadow Effect
                    End Select
                End If

                ' FlattenValue stays a string; "0" skips flattening, and any other value is
                ' divided by 10 to give the flatness, so "5" turns curves into lines within 0.5
                ' units. Flatten also applies MatrixOf to the path in the state it was passed in.
                If FlattenValue <> "0" Then
                    PathOf.Flatten(MatrixOf, (FlattenValue / 10))
                End If

                'Reflect Horiz/Vert
                Select Case ReflectNo
                    Case 1
                        ' Mirrors top-to-bottom about the path's own horizontal centre line: y' =
                        ' -y + (Y + H), then + Y, so y' = 2Y + H - y. With Y = 10 and H = 20, y =
                        ' 10 maps to 30 and y = 30 to 10, keeping the path inside its bounds. This
                        ' rebinds MatrixOf locally, so whatever the caller's matrix held is no
                        ' longer used.
                        MatrixOf = New Drawing2D.Matrix(1, 0, 0, -1, 0, PathOf.GetBounds.Y + PathOf.GetBounds.Height)
                        MatrixOf.Translate(0, PathOf.GetBounds.Y, Drawing2D.MatrixOrder.Append)
                    Case 2
                        ' The same mirror left-to-right: x' = 2X + W - x about the vertical centre
                        ' line of the path's bounds.
                        MatrixOf = New Drawing2D.Matrix(-1, 0, 0, 1, PathOf.GetBounds.X + PathOf.GetBounds.Width, 0)
                        MatrixOf.Translate(PathOf.GetBounds.X, 0, Drawing2D.MatrixOrder.Append)
                    Case 0
                End Select

                'Flip Position
                Select Case FlipNo
                    ' The rotation is appended after any reflection. RotationOf is offset by 180,
                    ' so 180 means no turn and 270 turns 90 degrees clockwise on screen. FlipNo
                    ' picks the pivot: 0 the centre of the xOf/yOf/wOf/hOf box, 1 its top-left, 2
                    ' its bottom-right; any other value leaves the path unrotated.
                    Case 0
                        MatrixOf.RotateAt(RotationOf - 180, New PointF(CSng(xOf + (wOf / 2)), CSng(yOf + (hOf / 2))), Drawing2D.MatrixOrder.Append)
                    Case 1
                        MatrixOf.RotateAt(RotationOf - 180, New PointF(CSng(xOf), CSng(yOf)), Drawing2D.MatrixOrder.Append)
                    Case 2
                        MatrixOf.RotateAt(RotationOf - 180, New PointF(CSng(xOf + wOf), CSng(yOf + hOf)), Drawing2D.MatrixOrder.Append)
                End Select

                ' Shear is appended last and acts about the origin, so x' = x + xShear * y. With
                ' xShear 0.5, a point at y = 40 moves 20 units right, so shapes far from the
                ' origin are shifted as well as slanted.
                MatrixOf.Shear(xShear, yShear, Drawing2D.MatrixOrder.Append)
                ' From here PathOf holds the final geometry, and the caller sees it because the
                ' path object is shared by reference.
                PathOf.Transform(MatrixOf)

                ' Only 0 draws; any other value leaves just the transformed path, and ShadowSetup
                ' skips its drawing for the same value.
                Select Case DrawTheShape
                    Case 0
                        ' The edge and smooth effects run before the frame is stroked, so the
                        ' frame is drawn over whatever they paint.
                        EdgeEffect(GraphicsOf, PathOf, CommandOf, xColor.GlowColor, EdgeColor) '-> Edge Effect
                        SmoothEffect(GraphicsOf, PathOf, System.Drawing.Pens.Transparent, xColor.SmoothColor, GlowEdge, SmoothEdge, SoftenEdge) '-> Smooth and Soften Edge
                        GraphicsOf.DrawPath(FrameColor, PathOf)
                        If Not IsShadow = 0 Then
                            Select Case ObjectShape
                                Case 3, 4, 5
                                    ' The late shadow uses the already transformed path with
                                    ' TransformOf False, so reflection and rotation are not
                                    ' reapplied, and it is painted over the frame.
                                    ShadowSetup(GraphicsOf, PathOf, False, xOf, yOf, wOf, hOf, ShadowColor, CommandOf, RotationOf, ShearCode, DrawTheShape) '-> Draw Shadow Effect
                                Case Else
                            End Select
                        End If
                End Select

                ' Resets whichever matrix MatrixOf now refers to: the caller's matrix when
                ' ReflectNo is 0, otherwise the locally built mirror matrix, which leaves the
                ' caller's matrix as it was.
                MatrixOf.Reset()
            End With
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same transform pipeline as DrawShape, but also reads blend style (field 0), linear
    ''' angle (field 5) and blend direction (field 9) and fills the path. It passes the command to
    ''' ShadowSetup unchanged, so early shadows keep codes 0, 1 or 2 instead of being forced to an
    ''' outline.
    ''' </summary>
    Public Sub FillShape(ByVal GraphicsOf As Graphics, ByVal PathOf As System.Drawing.Drawing2D.GraphicsPath, ByVal xOf As Integer, ByVal yOf As Integer, _
               ByVal wOf As Integer, ByVal hOf As Integer, ByVal ColorOne As System.Drawing.Pen, _
               ByVal ColorTwo As System.Drawing.Pen, ByVal FrameColor As System.Drawing.Pen, ByVal EdgeColor As System.Drawing.Pen, _
               ByVal ShadowColor As System.Drawing.Pen, ByVal CommandOf As String, ByVal RotationOf As Integer, ByVal ReflectionCode As String, ByVal ShearCode As String, _
               ByVal MatrixOf As Drawing2D.Matrix, ByVal TextureObject As String, ByVal DrawTheShape As Integer)
        Try
            With PathOf
                Dim ObjectPieces() As String = Split(CommandOf, ",")
                Dim BlendStyle As Integer = ObjectPieces(0)
                Dim FlattenValue As String = ObjectPieces(4)
                Dim LinearAngle As String = ObjectPieces(5)
                Dim IsShadow As Integer = ObjectPieces(6)
                Dim ShadowOffset As Integer = ObjectPieces(7)
                Dim ObjectShape As Integer = ObjectPieces(8)
                Dim BlendDirection As Integer = ObjectPieces(9)
                Dim GlowEdge As Integer = ObjectPieces(10)
                Dim SmoothEdge As Integer = ObjectPieces(11)
                Dim SoftenEdge As Integer = ObjectPieces(12)
                Dim ReflectNo As Integer = ObjectPieces(13)
                Dim FlipNo As Integer = ObjectPieces(16)

                ObjectPieces = Split(ShearCode, ",")
                Dim xShear As Single = ((Val(ObjectPieces(0)) / 100) - 1)
                Dim yShear As Single = ((Val(ObjectPieces(1)) / 100) - 1)

                ReflectionEffect(GraphicsOf, PathOf, 1, ReflectionCode, ShearCode, RotationOf, ReflectNo, FlattenValue) '-> Reflect Object

                If Not IsShadow = 0 Then
                    Select Case ObjectShape
                        Case 3, 4, 5
                        Case Else
                            ShadowSetup(GraphicsOf, PathOf, True, xOf, yOf, wOf, hOf, ShadowColor, CommandOf, RotationOf, ShearCode, DrawTheShape) '-> Draw Shadow Effect
                    End Select
                End If

                If FlattenValue <> "0" Then
                    PathOf.Flatten(MatrixOf, (FlattenValue / 10))
                End If

                'Reflect Horiz/Vert
                Select Case ReflectNo
                    Case 1
                        MatrixOf = New Drawing2D.Matrix(1, 0, 0, -1, 0, PathOf.GetBounds.Y + PathOf.GetBounds.Height)
                        MatrixOf.Translate(0, PathOf.GetBounds.Y, Drawing2D.MatrixOrder.Append)
                    Case 2
                        MatrixOf = New Drawing2D.Matrix(-1, 0, 0, 1, PathOf.GetBounds.X + PathOf.GetBounds.Width, 0)
                        MatrixOf.Translate(PathOf.GetBounds.X, 0, Drawing2D.MatrixOrder.Append)
                    Case 0
                End Select

                'Flip Position
                Select Case FlipNo
                    Case 0
                        MatrixOf.RotateAt(RotationOf - 180, New PointF(CSng(xOf + (wOf / 2)), CSng(yOf + (hOf / 2))), Drawing2D.MatrixOrder.Append)
                    Case 1
                        MatrixOf.RotateAt(RotationOf - 180, New PointF(CSng(xOf), CSng(yOf)), Drawing2D.MatrixOrder.Append)
                    Case 2
                        MatrixOf.RotateAt(RotationOf - 180, New PointF(CSng(xOf + wOf), CSng(yOf + hOf)), Drawing2D.MatrixOrder.Append)
                End Select

                MatrixOf.Shear(xShear, yShear, Drawing2D.MatrixOrder.Append)
                PathOf.Transform(MatrixOf)

                Select Case DrawTheShape
                    Case 0
                        EdgeEffect(GraphicsOf, PathOf, CommandOf, xColor.GlowColor, EdgeColor) '-> Edge Effect
                        ' BlendEffect receives the path after transformation, together with both
                        ' colour pens and the blend fields taken from the command.
                        Dim Brusher As System.Drawing.Brush = BlendEffect(PathOf, ColorOne, ColorTwo, BlendStyle, LinearAngle, BlendDirection) '-> Fill Color
                        ' TextureObject "0" means a plain brush fill; any other value goes to
                        ' DrawTexture with the rotation. Smoothing runs after either kind of fill,
                        ' so it lies over it.
                        Select Case TextureObject
                            Case "0"
                                GraphicsOf.FillPath(Brusher, PathOf)
                                SmoothEffect(GraphicsOf, PathOf, System.Drawing.Pens.Transparent, xColor.SmoothColor, GlowEdge, SmoothEdge, SoftenEdge) '-> Smooth and Soften Edge
                            Case Else
                                DrawTexture(GraphicsOf, PathOf, TextureObject, RotationOf) '-> Draw Texture
                                SmoothEffect(GraphicsOf, PathOf, System.Drawing.Pens.Transparent, xColor.SmoothColor, GlowEdge, SmoothEdge, SoftenEdge) '-> Smooth and Soften Edge
                        End Select
                        ' The frame is stroked after the fill and smoothing, so neither covers it.
                        GraphicsOf.DrawPath(FrameColor, PathOf)
                        If Not IsShadow = 0 Then
                            Select Case ObjectShape
                                Case 3, 4, 5
                                    ShadowSetup(GraphicsOf, PathOf, False, xOf, yOf, wOf, hOf, ShadowColor, CommandOf, RotationOf, ShearCode, DrawTheShape) '-> Draw Shadow Effect
                                Case Else
                            End Select
                        End If
                End Select

                ' As in DrawShape, the caller's matrix is reset only when no reflection replaced
                ' it.
                MatrixOf.Reset()
            End With
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "Shapes Surround"
    ''' <summary>
    ''' Strokes a surround, an outline wider than the object's frame, around each qualifying
    ''' ObjectBase entry so that it shows past the frame edge. Each entry is a "|"-separated record.
    ''' Cell 19 ("/"-separated) holds the enable flag, ARGB and extra width; cell 18 holds the comma
    ''' command and cell 41 the shear.
    ''' </summary>
    Public Sub DrawShapesSurround(ByVal GraphicsOf As Graphics, ByVal AsPrinter As Boolean)
        ' The Try wraps the whole loop, so one malformed entry stops surrounds for that entry and
        ' for every later one.
        Try
            Dim ObjectCells() As String
            ' Holds the frame pen last stored in xColor.ObjectFrame so each replacement disposes
            ' the previous one; the final pen stays in xColor.ObjectFrame after the loop.
            Dim LastFrame As System.Drawing.Pen = Nothing
            For Each A As Object In ObjectBase
                ObjectCells = Split(A, "|")

                Dim ClusterPieces() As String = Split(ObjectCells(19), "/")
                ' Only a first piece of "1" in cell 19 enables a surround; any other value skips
                ' the entry.
                Select Case ClusterPieces(0)
                    Case "1"
                        Select Case AsPrinter
                            Case True
                                ' When printing, entries whose cell 20 is true are left out.
                                If CBool(ObjectCells(20)) Then Continue For
                            Case Else
                        End Select

                        ' Cell 39 must also be true; a value that CBool cannot convert throws and
                        ' ends the loop.
                        Select Case CBool(ObjectCells(39))
                            Case True
                                Dim RotateMatrix As Drawing2D.Matrix = New Drawing2D.Matrix()
                                Dim ObjectGraphics As New Drawing2D.GraphicsPath(Drawing2D.FillMode.Winding)

                                Dim xOf As Integer = ObjectCells(3)
                                Dim yOf As Integer = ObjectCells(4)
                                Dim wOf As Integer = ObjectCells(6)
                                Dim hOf As Integer = ObjectCells(7)
                                Dim Rotated As Integer = ObjectCells(11)

                                ' Only flatten (4), reflect (13) and flip (16) are taken from the
                                ' command in cell 18; no shadow or edge fields are used here.
                                ClusterPieces = Split(ObjectCells(18), ",")
                                Dim FlattenValue As String = ClusterPieces(4)
                                Dim ReflectNo As Integer = ClusterPieces(13)
                                Dim FlipNo As Integer = ClusterPieces(16)

                                Select Case ObjectCells(2)
                                    ' Code "1700" builds the path from text through AddTextToPath,
                                    ' which also receives RotateMatrix. Every other code except
                                    ' 9000 and 9001 builds it through
                                    ' CalvaVexFusion.ShapesUniverse.
                                    Case "1700"
                                        AddTextToPath(GraphicsOf, ObjectGraphics, RotateMatrix, _
                                        xOf, yOf, wOf, hOf, ObjectCells(30), ObjectCells(31), ObjectCells(28), _
                                        ObjectCells(22), ObjectCells(23), ObjectCells(25), _
                                        ObjectCells(27), ObjectCells(26), _
                                        ObjectCells(33), ObjectCells(17))
                                    ' Codes 9000 and 9001 get no surround; their path and matrix
                                    ' are disposed here because the cleanup at the end of the
                                    ' iteration is skipped.
                                    Case "9000", "9001"
                                        ObjectGraphics.Dispose()
                                        RotateMatrix.Dispose()
                                        Continue For
                                    Case Else
                                        CalvaVexFusion.ShapesUniverse(ObjectCells(2), ObjectGraphics, xOf, yOf, wOf, hOf, ObjectCells(10))
                                End Select

                                If Not FlattenValue = "0" Then
                                    ObjectGraphics.Flatten(RotateMatrix, (FlattenValue / 10))
                                End If

                                'Reflect Horiz/Vert
                                Select Case ReflectNo
                                    Case 1
                                        ' This routine owns RotateMatrix, so the old one is
                                        ' disposed before the mirror matrix, built as in
                                        ' DrawShape, replaces it.
                                        RotateMatrix.Dispose()
                                        RotateMatrix = New Drawing2D.Matrix(1, 0, 0, -1, 0, ObjectGraphics.GetBounds.Y + ObjectGraphics.GetBounds.Height)
                                        RotateMatrix.Translate(0, ObjectGraphics.GetBounds.Y, Drawing2D.MatrixOrder.Append)
                                    Case 2
                                        RotateMatrix.Dispose()
                                        RotateMatrix = New Drawing2D.Matrix(-1, 0, 0, 1, ObjectGraphics.GetBounds.X + ObjectGraphics.GetBounds.Width, 0)
                                        RotateMatrix.Translate(ObjectGraphics.GetBounds.X, 0, Drawing2D.MatrixOrder.Append)
                                    Case 0
                                End Select

                                'Flip Position
                                Select Case ObjectCells(2)
                                    ' Text objects take their rotation from cell 24 instead of
                                    ' cell 11 and shift the pivot by cells 30 and 31, the same
                                    ' offsets passed to AddTextToPath.
                                    Case "1700"
                                        Dim xAdd As Integer = ObjectCells(30)
                                        Dim yAdd As Integer = ObjectCells(31)
                                        Rotated = ObjectCells(24)
                                        Select Case FlipNo
                                            Case 0
                                                RotateMatrix.RotateAt(Rotated - 180, New PointF(CSng(xOf + (wOf / 2) + xAdd), CSng(yOf + (hOf / 2) + yAdd)), Drawing2D.MatrixOrder.Append)
                                            Case 1
                                                RotateMatrix.RotateAt(Rotated - 180, New PointF(CSng(xOf + (xAdd)), CSng(yOf + (yAdd))), Drawing2D.MatrixOrder.Append)
                                            Case 2
                                                RotateMatrix.RotateAt(Rotated - 180, New PointF(CSng(xOf + (wOf) + xAdd), CSng(yOf + (hOf) + yAdd)), Drawing2D.MatrixOrder.Append)
                                        End Select
                                    Case Else
                                        Select Case FlipNo
                                            Case 0
                                                RotateMatrix.RotateAt(Rotated - 180, New PointF(CSng(xOf + (wOf / 2)), CSng(yOf + (hOf / 2))), Drawing2D.MatrixOrder.Append)
                                            Case 1
                                                RotateMatrix.RotateAt(Rotated - 180, New PointF(CSng(xOf), CSng(yOf)), Drawing2D.MatrixOrder.Append)
                                            Case 2
                                                RotateMatrix.RotateAt(Rotated - 180, New PointF(CSng(xOf + wOf), CSng(yOf + hOf)), Drawing2D.MatrixOrder.Append)
                                        End Select
                                End Select

                                ' Shear comes from cell 41 and follows the same percentage rule as
                                ' DrawShape, where "100" means no shear.
                                ClusterPieces = Split(ObjectCells(41), ",")
                                Dim xShear As Single = ((Val(ClusterPieces(0)) / 100) - 1)
                                Dim yShear As Single = ((Val(ClusterPieces(1)) / 100) - 1)
                                RotateMatrix.Shear(xShear, yShear, Drawing2D.MatrixOrder.Append)
                                ObjectGraphics.Transform(RotateMatrix)

                                ' ToColor is called twice on cell 47 to take the colour and the
                                ' width; the new pen is stored in xColor.ObjectFrame before the
                                ' previous one is disposed.
                                xColor.ObjectFrame = New System.Drawing.Pen(ToColor(ObjectCells(47)).Color, ToColor(ObjectCells(47)).Width)
                                If Not LastFrame Is Nothing Then LastFrame.Dispose()
                                LastFrame = xColor.ObjectFrame
                                ClusterPieces = Split(ObjectCells(19), "/")
                                ' The ARGB comes from pieces 1 to 4, each of which must be 0 to
                                ' 255 or FromArgb throws. The width is the frame width plus piece
                                ' 5. With a frame of width 2 and piece 5 "6", the centred 8-unit
                                ' stroke reaches 4 units each side of the outline, 3 past the
                                ' frame's 1.
                                Dim SurroundColor As System.Drawing.Pen = New System.Drawing.Pen( _
                                                                            System.Drawing.Color.FromArgb(ClusterPieces(1), ClusterPieces(2), ClusterPieces(3), ClusterPieces(4)), _
                                                                            CSng(Val(ClusterPieces(5)) + xColor.ObjectFrame.Width))
                                ' Round joins keep the thick stroke from forming spikes at sharp
                                ' corners.
                                SurroundColor.LineJoin = Drawing2D.LineJoin.Round

                                ' Only the outline is stroked; the interior is not filled.
                                GraphicsOf.DrawPath(SurroundColor, ObjectGraphics)
                                ObjectGraphics.Reset()
                                RotateMatrix.Reset()
                                SurroundColor.Dispose()
                                ObjectGraphics.Dispose()
                                RotateMatrix.Dispose()
                        End Select
                End Select
            Next
        Catch ex As Exception
        End Try
    End Sub
#End Region

#Region "Shadow Shapes"
    ''' <summary>
    ''' Draws a shadow from a clone of PathOf using fields 4, 6, 7, 8, 13 and 16 of CommandOf. With
    ''' TransformOf True, PathOf is untransformed and the clone gets the shape's reflection and
    ''' rotation. With False, PathOf is already transformed and only the offset and shear are
    ''' applied. Field 6 picks the offset direction and field 8 the ShadowEffect code.
    ''' </summary>
    Public Sub ShadowSetup(ByVal GraphicsOf As Graphics, ByVal PathOf As System.Drawing.Drawing2D.GraphicsPath, _
                          ByVal TransformOf As Boolean, ByVal xOf As Integer, ByVal yOf As Integer, ByVal wOf As Integer, ByVal hOf As Integer, ByVal ShadowColor As System.Drawing.Pen, _
                          ByVal CommandOf As String, ByVal RotationOf As Integer, ByVal ShearCode As String, ByVal DrawTheShape As Integer)
        Try
            Dim ObjectPieces() As String = Split(CommandOf, ",")
            Dim FlattenValue As String = ObjectPieces(4)
            Dim ShadowPosition As Integer = ObjectPieces(6)
            Dim ShadowOffset As Integer = ObjectPieces(7)
            Dim ShadowCode As Integer = ObjectPieces(8)
            Dim ReflectNo As Integer = ObjectPieces(13)
            Dim FlipNo As Integer = ObjectPieces(16)

            ObjectPieces = Split(ShearCode, ",")
            Dim xShear As Single = ((Val(ObjectPieces(0)) / 100) - 1)
            Dim yShear As Single = ((Val(ObjectPieces(1)) / 100) - 1)

            Dim ShadowMatrix As Drawing2D.Matrix = New Drawing2D.Matrix
            ' The shadow is drawn from a clone of PathOf, so it keeps PathOf's fill mode. PathOf
            ' itself is never changed here.
            Dim ShadowPath As Drawing2D.GraphicsPath = CType(PathOf.Clone, Drawing2D.GraphicsPath)

            ' ShadowMatrix is still the identity here, so Flatten only converts curves to lines
            ' and does not move the clone.
            If Not FlattenValue = "0" Then
                ShadowPath.Flatten(ShadowMatrix, (FlattenValue / 10))
            End If

            Select Case TransformOf
                Case True
                    ' Mirrors about the clone's own bounds, matching the reflection DrawShape
                    ' applies to the shape.
                    Select Case ReflectNo
                        Case 1
                            ShadowMatrix.Dispose()
                            ShadowMatrix = New Drawing2D.Matrix(1, 0, 0, -1, 0, ShadowPath.GetBounds.Y + ShadowPath.GetBounds.Height)
                            ShadowMatrix.Translate(0, ShadowPath.GetBounds.Y, Drawing2D.MatrixOrder.Append)
                        Case 2
                            ShadowMatrix.Dispose()
                            ShadowMatrix = New Drawing2D.Matrix(-1, 0, 0, 1, ShadowPath.GetBounds.X + ShadowPath.GetBounds.Width, 0)
                            ShadowMatrix.Translate(ShadowPath.GetBounds.X, 0, Drawing2D.MatrixOrder.Append)
                        Case 0
                    End Select
            End Select

            ' Field 7 gives the offset distance, with y growing downward: 3 down, 4 up, 5
            ' down-right, 6 down-left, 7 up-right, 8 up-left; 9 and unlisted values give no
            ' offset.
            Select Case ShadowPosition
                Case 1
                    ' Cases 1 and 2 use the default Prepend order, so their shift happens before
                    ' any reflection. Under a left-to-right mirror (ReflectNo 2), an offset to the
                    ' right therefore ends up to the left. They also move the clone 1 unit down.
                    ' Cases 3 to 8 are appended after the reflection and keep their page
                    ' direction.
                    ShadowMatrix.Translate(ShadowOffset, 1)
                Case 2
                    ShadowMatrix.Translate(-ShadowOffset, 1)
                Case 3
                    ShadowMatrix.Translate(0, ShadowOffset, Drawing2D.MatrixOrder.Append)
                Case 4
                    ShadowMatrix.Translate(0, -ShadowOffset, Drawing2D.MatrixOrder.Append)
                Case 5
                    ShadowMatrix.Translate(ShadowOffset, ShadowOffset, Drawing2D.MatrixOrder.Append)
                Case 6
                    ShadowMatrix.Translate(-ShadowOffset, ShadowOffset, Drawing2D.MatrixOrder.Append)
                Case 7
                    ShadowMatrix.Translate(ShadowOffset, -ShadowOffset, Drawing2D.MatrixOrder.Append)
                Case 8
                    ShadowMatrix.Translate(-ShadowOffset, -ShadowOffset, Drawing2D.MatrixOrder.Append)
                Case 9
                    ShadowMatrix.Translate(0, 0)
            End Select

            Select Case TransformOf
                Case True
                    ' Uses the same pivots and RotationOf - 180 angle as DrawShape. Because this
                    ' is appended after the offset, the offset turns with the shape.
                    Select Case FlipNo
                        Case 0
                            ShadowMatrix.RotateAt(RotationOf - 180, New PointF(CSng(xOf + (wOf / 2)), CSng(yOf + (hOf / 2))), Drawing2D.MatrixOrder.Append)
                        Case 1
                            ShadowMatrix.RotateAt(RotationOf - 180, New PointF(CSng(xOf), CSng(yOf)), Drawing2D.MatrixOrder.Append)
                        Case 2
                            ShadowMatrix.RotateAt(RotationOf - 180, New PointF(CSng(xOf + wOf), CSng(yOf + hOf)), Drawing2D.MatrixOrder.Append)
                    End Select
            End Select

            ' A nonzero DrawTheShape skips shear, transform and drawing, leaving only cleanup.
            ' When drawing, the shear is appended whatever TransformOf is.
            Select Case DrawTheShape
                Case 0
                    ShadowMatrix.Shear(xShear, yShear, Drawing2D.MatrixOrder.Append)
                    ShadowPath.Transform(ShadowMatrix)

                    ShadowEffect(GraphicsOf, ShadowPath, ShadowCode, ShadowColor) '-> Shadow Effect
            End Select

            ' Only the clone and the local matrix are released; PathOf and ShadowColor belong to
            ' the caller.
            ShadowPath.Reset()
            ShadowMatrix.Reset()
            ShadowPath.Dispose()
            ShadowMatrix.Dispose()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Paints PathOf as a shadow with a pen copied from ShadowColor. The pen's brush may be
    ''' replaced by a gradient hatch chosen by field 7 of xStyle.HatchBrushCode, and ShadowCode
    ''' picks fill, outline or both.
    ''' </summary>
    Public Sub ShadowEffect(ByVal GraphicsOf As Graphics, ByVal PathOf As System.Drawing.Drawing2D.GraphicsPath, ByVal ShadowCode As Integer, ByVal ShadowColor As System.Drawing.Pen)
        ' A failing statement is skipped and the rest still runs, so an early failure can leave
        ' later calls working on Nothing, each of which then fails silently too.
        On Error Resume Next
        ' Draws from a clone, so PathOf is left untouched.
        Dim PreviewPath As GraphicsPath = CType(PathOf.Clone, GraphicsPath)
        ' A separate pen is built so that setting its alignment, join and brush does not alter the
        ' caller's ShadowColor.
        Dim Penner As New System.Drawing.Pen(System.Drawing.Color.FromArgb(ShadowColor.Color.A, ShadowColor.Color.R, _
                                           ShadowColor.Color.G, ShadowColor.Color.B), ShadowColor.Width)
        ' Centre alignment splits the stroke evenly across the outline.
        Penner.Alignment = Drawing2D.PenAlignment.Center
        Penner.LineJoin = Drawing2D.LineJoin.Round

        Dim LX As Integer = CType(PreviewPath.GetBounds.X - Penner.Width, Integer)
        Dim LY As Integer = CType(PreviewPath.GetBounds.Y - Penner.Width, Integer)
        Dim LW As Integer = CType(PreviewPath.GetBounds.Width + (Penner.Width * 2), Integer)
        Dim LH As Integer = CType(PreviewPath.GetBounds.Height + (Penner.Width * 2), Integer)

        Dim BrushCode() As String = Split(xStyle.HatchBrushCode, ",")
        ' GradSelect 0 keeps the pen's solid colour; any other value n picks gradient hatch n - 1,
        ' so 3 passes index 2 to GradientHatch.
        Dim GradSelect As Integer = CInt(BrushCode(7))
        If GradSelect = 0 Then
        Else
            Penner.Brush = GradientHatch(Penner, System.Drawing.Pens.Transparent, GradSelect - 1)
        End If
        Dim PenBrush As System.Drawing.Brush = Penner.Brush

        ' Codes 0 and 4 fill only, 1 and 3 outline only, and 2 and 5 fill then outline so the
        ' stroke sits over the fill; any other code draws nothing.
        Select Case ShadowCode
            Case 0
                GraphicsOf.FillPath(PenBrush, PreviewPath)
            Case 1
                GraphicsOf.DrawPath(Penner, PreviewPath)
            Case 2
                GraphicsOf.FillPath(PenBrush, PreviewPath)
                GraphicsOf.DrawPath(Penner, PreviewPath)
            Case 3
                GraphicsOf.DrawPath(Penner, PreviewPath)
            Case 4
                GraphicsOf.FillPath(PenBrush, PreviewPath)
            Case 5
                GraphicsOf.FillPath(PenBrush, PreviewPath)
                GraphicsOf.DrawPath(Penner, PreviewPath)
        End Select

        ' The local clone, brush and pen are released; ShadowColor is left to the caller.
        PreviewPath.Reset()
        PreviewPath.Dispose()
        PenBrush.Dispose()
        Penner.Dispose()
    End Sub
#End Region

End Module
