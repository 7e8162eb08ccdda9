' Turns a string into a GDI+ outline and paints it with layered effects on a Graphics context.
' DrawText has AddTextToPath fill the caller's PathOf, either by laying the string into a
' rectangle or by replacing an arc or ellipse guide with the outline a Fusion object builds along
' it. DrawTextPath instead hands PathOf to Fusion and paints Fusion's own path rather than PathOf.
' Both then read the same comma-separated CommandOf and ShearCode settings, run reflection and an
' early shadow, then mirror, rotate and shear the outline in that order, add the edge effect, fill
' or frame it by MethodsOf, and may add a late shadow. DrawFillText separately tiles a string
' across a rectangle and fills the tiling with one brush, and every routine swallows exceptions.
Imports System.Drawing.Text
Imports System.Runtime.InteropServices
Imports Fusion = CalvaVex.Fusion

Partial Module Guardian

    ''' <summary>
    ''' New Text Drawing mode.
    ''' </summary>
    ''' <param name="GraphicsOf">The Graphics Context.</param>
    ''' <param name="PathOf">The Path to draw.</param>
    ''' <param name="xCal">Calibrate X.</param>
    ''' <param name="yCal">Calibrate Y.</param>
    ''' <param name="TextOf">The Text to draw.</param>
    ''' <param name="ColorOne">Color One.</param>
    ''' <param name="ColorTwo">Color Two.</param>
    ''' <param name="CenterOf">The Text Center.</param>
    ''' <param name="FormatOf">The Text Format.</param>
    Public Sub DrawTextPath(
                      ByVal GraphicsOf As Graphics,
                        ByVal PathOf As Drawing2D.GraphicsPath,
                        ByVal xOf As Integer, ByVal yOf As Integer,
                        ByVal wOf As Integer, ByVal hOf As Integer,
                        ByVal xCal As Integer, ByVal yCal As Integer,
                        ByVal TextOf As String,
                        ByVal ColorOne As Pen, ByVal ColorTwo As Pen,
                        ByVal FrameColor As Pen, ByVal EdgeColor As Pen, ByVal ShadowColor As Pen,
                        ByVal CenterOf As Integer, ByVal FormatOf As Integer,
                        ByVal SubjectOf As String, ByVal SizeOf As Single,
                        ByVal StyleOf As FontStyle, ByVal RotationOf As Integer,
                      ByVal MethodsOf As Integer, ByVal TextCommand$, ByVal CommandOf As String,
                        ByVal Implantation As Boolean, ByVal PathCode As Integer,
            ByVal ReflectionCode As String, ByVal ShearCode As String, ByVal TextureObject As String)
        ' The Catch is empty: a short settings list, a non-numeric entry or a font failure ends
        ' the call quietly, and whatever was already painted stays on GraphicsOf.
        Try
            ' In VB a Nothing string compares equal to "", so null text also returns without
            ' drawing.
            If TextOf = "" Then
                Return
            Else
                Dim AngularObject As New Fusion
                ' The font size is in points; the font is only handed to Fusion.DrawString, and
                ' the text outline is afterwards read from AngularObject.GraphicsPathOf.
                Dim MyFont As New Font(SubjectOf, SizeOf, StyleOf,
                                       GraphicsUnit.Point)

                Dim TextAngle As Integer
                Dim TextScaleVertical As Integer

                ' TextCommand needs at least two numeric fields: field 0 is the text angle and
                ' field 1 the vertical scale, so "15,100" gives TextAngle 15 and TextScaleVertical
                ' 100.
                Dim myTextArray = Split(TextCommand, ",")
                TextAngle = CInt(myTextArray(0))
                TextScaleVertical = CInt(myTextArray(1))

                ' FormatOf 2 aligns right and 3 centres along the path; any other value, including
                ' 1, 4 and 5, aligns left. Every branch uses TextPathPosition.First and the
                ' FontColor brush, not ColorOne.
                Select Case FormatOf
                    Case 2
                        AngularObject.DrawString(GraphicsOf, TextOf,
                                                     MyFont, xColor.FontColor.Brush,
                                                     Fusion.TextPathAlign.HorizontalRight, Fusion.TextPathPosition.First,
                                                     TextScaleVertical, TextAngle,
                                                     PathOf)
                    Case 3
                        AngularObject.DrawString(GraphicsOf, TextOf,
                                                     MyFont, xColor.FontColor.Brush,
                                                     Fusion.TextPathAlign.HorizontalCenter, Fusion.TextPathPosition.First,
                                                     TextScaleVertical, TextAngle,
                                                     PathOf)
                    Case Else
                        AngularObject.DrawString(GraphicsOf, TextOf,
                                                     MyFont, xColor.FontColor.Brush,
                                                     Fusion.TextPathAlign.HorizontalLeft, Fusion.TextPathPosition.First,
                                                     TextScaleVertical, TextAngle,
                                                     PathOf)
                End Select

                Dim FlattenParaValueVector As String
                Dim ShadowDistance As Integer
                Dim ShadowPosition As String
                Dim BlendType As Integer
                Dim BlendFocus As Integer
                Dim SmoothType As Integer
                Dim SmoothValue As Integer
                Dim GuiderSpread As Integer
                Dim LockPosition As Integer
                Dim AutoOffset As Integer
                Dim AlfaBlendValue As Integer

                ' CommandOf must hold at least 17 fields, since index 16 is read; a shorter string
                ' raises IndexOutOfRange and nothing is drawn. Field 4 is kept as text because it
                ' is compared as a string below.
                Dim MyCommand = Split(CommandOf, ",")
                ShadowDistance = CInt(MyCommand(0))
                FlattenParaValueVector = MyCommand(4)
                ShadowPosition = MyCommand(5)
                BlendType = CInt(MyCommand(6))
                BlendFocus = CInt(MyCommand(7))
                SmoothType = CInt(MyCommand(8))
                SmoothValue = CInt(MyCommand(9))
                GuiderSpread = CInt(MyCommand(10))
                LockPosition = CInt(MyCommand(11))
                AutoOffset = CInt(MyCommand(12))
                AlfaBlendValue = CInt(MyCommand(13))
                Dim ShearNode = CInt(MyCommand(16))


                ' ShearCode holds percentages offset by 100: "100,100" gives SigmaX = SigmaY = 0
                ' (no shear) and "150,80" gives 0.5 and -0.2. A string without a comma has no
                ' second field and throws.
                Dim wShear = Split(ShearCode, ",")
                Dim SigmaX As Single = Val(wShear(0)) / 100 - 1
                Dim SigmaY As Single = Val(wShear(1)) / 100 - 1
                ' Starts as identity. It is used first as the flatten matrix, may then be replaced
                ' by a mirror, and finally has rotation and shear appended.
                Dim Matrix As New Drawing2D.Matrix

                ' Reflection and the early shadow act on the untransformed outline, and only when
                ' Implantation is False; this ShadowSetup call passes True, while the late call
                ' after the fill passes False.
                If Not Implantation Then
                    ReflectionEffect(GraphicsOf, AngularObject.GraphicsPathOf, 0, ReflectionCode, ShearCode, RotationOf, AlfaBlendValue, CInt(FlattenParaValueVector))
                    If BlendType <> 0 Then
                        ' SmoothType 3, 4 and 5 defer the shadow until after the fill; every other
                        ' SmoothType draws it here, beneath the text.
                        Select Case SmoothType
                            Case 3, 4, 5
                            Case Else
                                ShadowSetup(GraphicsOf, AngularObject.GraphicsPathOf, True, xOf, yOf, wOf, hOf, ShadowColor, CommandOf, RotationOf, ShearCode, 0)
                        End Select
                    End If
                End If

                ' Only the exact text "0" skips flattening; otherwise the field is converted to a
                ' number and divided by 10, so "5" flattens curves to within 0.5 units. Matrix is
                ' still identity here, so flattening does not move the path.
                If FlattenParaValueVector <> CStr(0) Then _
                    AngularObject.GraphicsPathOf.Flatten(Matrix, FlattenParaValueVector / 10)

                ' Field 13 selects a mirror: 1 flips vertically, 2 horizontally, and any other
                ' value keeps the identity. The new matrix replaces the flatten matrix, making the
                ' mirror the first transform in the chain.
                Select Case AlfaBlendValue
                    Case 1
                        ' This maps y to Y + H - y, and the appended translate adds Y, so the
                        ' outline flips inside its own bounds: with Y=10 and H=20, the top edge
                        ' y=10 moves to 30 and the bottom edge y=30 moves to 10.
                        Matrix = _
                            New Drawing2D.Matrix(1, 0, 0, -1, 0,
                                                 AngularObject.GraphicsPathOf.GetBounds.Y +
                                                 AngularObject.GraphicsPathOf.GetBounds.Height)
                        Matrix.Translate(0, AngularObject.GraphicsPathOf.GetBounds.Y,
                                         Drawing2D.MatrixOrder.Append)
                    Case 2
                        ' Horizontal counterpart: x maps to 2X + W - x, so with X=5 and W=40 the
                        ' left edge lands on 45 and the right edge on 5.
                        Matrix = _
                            New Drawing2D.Matrix(-1, 0, 0, 1,
                                                 AngularObject.GraphicsPathOf.GetBounds.X +
                                                 AngularObject.GraphicsPathOf.GetBounds.Width,
                                                 0)
                        Matrix.Translate(AngularObject.GraphicsPathOf.GetBounds.X, 0,
                                         Drawing2D.MatrixOrder.Append)
                End Select

                ' Field 16 picks the rotation pivot, offset by xCal and yCal: 0 is the box centre,
                ' 1 its top-left corner and 2 its bottom-right corner, and any other value skips
                ' rotation. RotationOf is biased by 180, so 180 means no turn and 270 turns 90
                ' degrees clockwise in y-down device space.
                Select Case ShearNode
                    Case 0
                        Matrix.RotateAt(RotationOf - 180,
                                        New PointF(xOf + wOf / 2 + xCal, yOf + hOf / 2 + yCal),
                                        Drawing2D.MatrixOrder.Append)
                    Case 1
                        Matrix.RotateAt(RotationOf - 180, New PointF(xOf + xCal, yOf + yCal),
                                        Drawing2D.MatrixOrder.Append)
                    Case 2
                        Matrix.RotateAt(RotationOf - 180, New PointF(xOf + wOf + xCal, yOf + hOf + yCal),
                                        Drawing2D.MatrixOrder.Append)
                End Select

                ' Appended after the rotation, the shear acts about the origin of GraphicsOf, so
                ' its shift grows with distance from (0,0): with SigmaX 0.5 a point at y=100 moves
                ' right by 50 wherever the box sits.
                Matrix.Shear(SigmaX, SigmaY, Drawing2D.MatrixOrder.Append)

                ' Applies mirror, rotation and shear in one step; the edge effect, fills and late
                ' shadow all see the transformed outline.
                AngularObject.GraphicsPathOf.Transform(Matrix)


                ' EdgeEffect runs on the transformed outline before any fill, so the fill is
                ' painted after whatever it draws.
                If Not Implantation Then _
                    EdgeEffect(GraphicsOf, AngularObject.GraphicsPathOf, CommandOf,
                               xColor.GlowColor, EdgeColor)

                ' The brush is built from CommandOf fields 0, 5 and 9 for every MethodsOf, but
                ' only modes 2 and 3 use it; it is disposed at the end.
                Dim ColorBrush As Brush =
                        BlendEffect(AngularObject.GraphicsPathOf, ColorOne, ColorTwo,
                                    ShadowDistance, ShadowPosition, SmoothValue)

                ' MethodsOf 0 fills solid; 1 only outlines with FrameColor; 2 fills with the blend
                ' brush; 3 fills with the blend brush and outlines; 4 fills with a texture and
                ' outlines; any other value fills solid and outlines. SmoothEffect follows every
                ' fill and comes before the frame, so the frame stays on top.
                Select Case MethodsOf
                    Case 0
                        GraphicsOf.FillPath(ColorOne.Brush, AngularObject.GraphicsPathOf)

                        SmoothEffect(GraphicsOf, AngularObject.GraphicsPathOf, Pens.Transparent, xColor.SmoothColor, GuiderSpread, LockPosition,
                                     AutoOffset)
                    Case 1
                        GraphicsOf.DrawPath(FrameColor, AngularObject.GraphicsPathOf)
                    Case 2
                        GraphicsOf.FillPath(ColorBrush, AngularObject.GraphicsPathOf)

                        SmoothEffect(GraphicsOf, AngularObject.GraphicsPathOf, Pens.Transparent, xColor.SmoothColor, GuiderSpread, LockPosition,
                                     AutoOffset)
                    Case 3
                        GraphicsOf.FillPath(ColorBrush, AngularObject.GraphicsPathOf)

                        SmoothEffect(GraphicsOf, AngularObject.GraphicsPathOf, Pens.Transparent, xColor.SmoothColor, GuiderSpread, LockPosition,
                                     AutoOffset)

                        GraphicsOf.DrawPath(FrameColor, AngularObject.GraphicsPathOf)
                    Case 4
                        ' A TextureObject of exactly "0" means no texture, and the text gets a
                        ' solid ColorOne fill instead.
                        Select Case TextureObject
                            Case "0"
                                GraphicsOf.FillPath(ColorOne.Brush, AngularObject.GraphicsPathOf)

                                SmoothEffect(GraphicsOf, AngularObject.GraphicsPathOf, Pens.Transparent,
                                        xColor.SmoothColor, GuiderSpread, LockPosition, AutoOffset)
                            Case Else
                                DrawTexture(GraphicsOf, AngularObject.GraphicsPathOf, TextureObject, RotationOf)

                                SmoothEffect(GraphicsOf, AngularObject.GraphicsPathOf, Pens.Transparent,
                                        xColor.SmoothColor, GuiderSpread, LockPosition, AutoOffset)
                        End Select
                        GraphicsOf.DrawPath(FrameColor, AngularObject.GraphicsPathOf)
                    Case Else
                        GraphicsOf.FillPath(ColorOne.Brush, AngularObject.GraphicsPathOf)

                        SmoothEffect(GraphicsOf, AngularObject.GraphicsPathOf, Pens.Transparent,
                                      xColor.SmoothColor, GuiderSpread, LockPosition, AutoOffset)
                        GraphicsOf.DrawPath(FrameColor, AngularObject.GraphicsPathOf)
                End Select

                ' The late shadow for SmoothType 3 to 5 is drawn over the filled text with the
                ' False flag; unlike the early shadow it runs whatever Implantation is.
                If BlendType <> 0 Then
                    Select Case SmoothType
                        Case 3, 4, 5
                            ShadowSetup(GraphicsOf, AngularObject.GraphicsPathOf, False, xOf, yOf, wOf, hOf, ShadowColor, CommandOf, RotationOf, ShearCode, 0)
                    End Select
                End If

                ' The outline belongs to AngularObject and is released together with the matrix,
                ' brush and font.
                AngularObject.GraphicsPathOf.Reset()
                Matrix.Reset()
                ColorBrush.Dispose()
                Matrix.Dispose()
                MyFont.Dispose()
                AngularObject.GraphicsPathOf.Dispose()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Fill Text object.
    ''' </summary>
    ''' <param name="GraphicsOf">The Graphics Context.</param>
    ''' <param name="xOf">X coordinate of the source.</param>
    ''' <param name="yOf">Y coordinate of the source.</param>
    ''' <param name="wOf">Width of the source.</param>
    ''' <param name="hOf">Height of the source.</param>
    ''' <param name="StringOf">The string that compose the text.</param>
    ''' <param name="ColorOf">The colors to use.</param>
    ''' <param name="SubjectOf">The font family to utilize.</param>
    ''' <param name="SizeOf">The font size.</param>
    ''' <param name="StyleOf">The font style.</param>
    ''' <param name="RotationOf">The angle of rotation.</param>
    Private Sub DrawFillText _
        (ByVal GraphicsOf As Graphics,
         ByVal xOf As Integer, ByVal yOf As Integer,
         ByVal wOf As Integer, ByVal hOf As Integer,
         ByVal StringOf As String,
         ByVal ColorOf As SolidBrush,
         ByVal SubjectOf As String, ByVal SizeOf As Single,
         ByVal StyleOf As FontStyle, ByVal RotationOf As Integer)
        ' Measures one copy of the string and tiles it across the box in rows, shifting alternate
        ' rows by half a tile. It then rotates the whole tiling about the box centre and fills it
        ' with ColorOf.
        Try
            GraphicsOf.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
            GraphicsOf.TextRenderingHint = TextRenderingHint.ClearTypeGridFit

            ' In Alternate fill mode, an area where two copies overlap toggles back and is left
            ' unfilled.
            Dim PathObject As New Drawing2D.GraphicsPath(Drawing2D.FillMode.Alternate)
            Dim strText As String = StringOf
            ' Nothing becomes "" so MeasureString and AddString receive a real string.
            If strText Is Nothing Then
                strText = ""
            End If

            Dim strFamily As New FontFamily(SubjectOf)
            Dim strFont As New Font(strFamily, SizeOf, StyleOf)

            ' One measurement sets the horizontal step between copies and the vertical step
            ' between rows for the whole tiling.
            Dim width As Single = GraphicsOf.MeasureString(strText, strFont).Width
            Dim height As Single = GraphicsOf.MeasureString(strText, strFont).Height

            Dim sFormat As New StringFormat

            Dim calulatedX As Integer = xOf
            Dim calulatedY As Integer = yOf
            ' rectArea only bounds the loop at wOf*hOf+1 passes; the normal stop is the row check
            ' at the end of each pass.
            Dim rectArea As Integer = wOf * hOf
            Dim addLoops As Integer = 0

            '- draw "strText" all over "rectArea"
            For x As Integer = xOf To xOf + rectArea

                'add string path
                PathObject.AddString(strText, strFamily, StyleOf, SizeOf, New Point(calulatedX, calulatedY), sFormat)
                'calulate next string X position
                calulatedX = CInt(calulatedX + width)

                ' Wraps to a new row once the next copy would start past the right edge. With
                ' xOf=0, wOf=100 and width 30, copies go at 0, 30, 60 and 90, and X=120 starts row
                ' 2.
                If calulatedX > xOf + wOf Then
                    'calulate next startline
                    addLoops = addLoops + 1

                    ' The first wrap makes addLoops 1, which is odd, so row 2 starts half a tile
                    ' left (at -15 in that example); even counts return to xOf, giving a brick
                    ' pattern.
                    Select Case addLoops Mod 2
                        Case 0
                            calulatedX = xOf
                        Case Else
                            calulatedX = CInt(xOf - (width / 2))
                    End Select

                    'calulate next string Y position
                    calulatedY = CInt(calulatedY + height)

                End If

                'stop if out of rect area
                If calulatedY > yOf + hOf Then Exit For
            Next x
            Dim Matrix As New Drawing2D.Matrix
            ' AutoOffset is fixed at 0 here, so only the centre-pivot case is reached.
            Dim AutoOffset As Integer
            AutoOffset = 0
            Select Case AutoOffset
                Case 0
                    ' As in DrawTextPath, RotationOf 180 leaves the tiling unturned, and 270 turns
                    ' it 90 degrees clockwise.
                    Matrix.RotateAt(RotationOf - 180, New PointF(xOf + wOf / 2, yOf + hOf / 2),
                                    Drawing2D.MatrixOrder.Append)
                Case 1
                    Matrix.RotateAt(RotationOf - 180, New PointF(xOf, yOf),
                                    Drawing2D.MatrixOrder.Append)
                Case 2
                    Matrix.RotateAt(RotationOf - 180, New PointF(xOf + wOf, yOf + hOf),
                                    Drawing2D.MatrixOrder.Append)
            End Select
            ' The rotation is baked into the path before the single fill with ColorOf.
            PathObject.Transform(Matrix)
            GraphicsOf.FillPath(ColorOf, PathObject)
            Matrix.Dispose()
            PathObject.Dispose()
            sFormat.Dispose()
            strFont.Dispose()
            strFamily.Dispose()

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Text drawing method.
    ''' </summary>
    ''' <param name="GraphicsOf">The Graphics Context.</param>
    ''' <param name="PathOf">The Path to draw.</param>
    ''' <param name="TextOf">The Text to draw.</param>
    ''' <param name="ColorTwo">Color Two.</param>
    ''' <param name="ColorOne">Color One.</param>
    ''' <param name="CenterOf">The Text Center.</param>
    ''' <param name="FormatOf">The Text Format.</param>
    Public Sub DrawText _
        (ByVal GraphicsOf As Graphics, ByVal PathOf As Drawing2D.GraphicsPath,
         ByVal xOf As Integer, ByVal yOf As Integer,
         ByVal wOf As Integer,
         ByVal hOf As Integer,
         ByVal xCal As Integer, ByVal yCal As Integer,
         ByVal TextOf As String,
         ByVal ColorOne As Pen, ByVal ColorTwo As Pen, ByVal FrameColor As Pen, ByVal EdgeColor As Pen, ByVal ShadowColor As Pen,
         ByVal CenterOf As Integer, ByVal FormatOf As Integer,
         ByVal SubjectOf As String, ByVal SizeOf As Single,
         ByVal StyleOf As FontStyle, ByVal RotationOf As Integer,
       ByVal MethodsOf As Integer, ByVal TextCommand As String, ByVal CommandOf As String,
         ByVal Implantation As Boolean, ByVal PathCode As Integer,
        ByVal ReflectionCode As String, ByVal ShearCode As String, ByVal TextureObject As String)
        ' The Catch is empty, so a failure at any step ends drawing quietly.
        Try
            If TextOf = "" Then
                Return
            Else
                Dim FlattenParaValueVector As String
                Dim ShadowPosition As String
                Dim ShadowDistance As Integer
                Dim BlendType As Integer
                Dim BlendFocus As Integer
                Dim SmoothType As Integer
                Dim SmoothValue As Integer
                Dim GuiderSpread As Integer
                Dim LockPosition As Integer
                Dim AutoOffset As Integer
                Dim AlfaBlendValue As Integer

                ' Same CommandOf layout as DrawTextPath: at least 17 fields, with field 4 kept as
                ' text for the flatten test.
                Dim myTextArray = Split(CommandOf, ",")
                ShadowDistance = CInt(myTextArray(0))
                FlattenParaValueVector = myTextArray(4)
                ShadowPosition = myTextArray(5)
                BlendType = CInt(myTextArray(6))
                BlendFocus = CInt(myTextArray(7))
                SmoothType = CInt(myTextArray(8))
                SmoothValue = CInt(myTextArray(9))
                GuiderSpread = CInt(myTextArray(10))
                LockPosition = CInt(myTextArray(11))
                AutoOffset = CInt(myTextArray(12))
                AlfaBlendValue = CInt(myTextArray(13))
                Dim ShearNode = CInt(myTextArray(16))

                ' Same percentage rule as in DrawTextPath: 100 means no shear on that axis.
                Dim wShear = Split(ShearCode, ",")
                Dim SigmaX As Single = Val(wShear(0)) / 100 - 1
                Dim SigmaY As Single = Val(wShear(1)) / 100 - 1
                Dim Matrix As New Drawing2D.Matrix

                ' AddTextToPath puts the text outline into PathOf itself, so every later step
                ' transforms and paints the caller's path. Matrix is passed by value: the FormatOf
                ' 4 mirror is applied to PathOf inside the call but does not replace this Matrix,
                ' which stays identity.
                Call AddTextToPath(GraphicsOf, PathOf, Matrix,
                                   xOf, yOf, wOf, hOf, xCal, yCal,
                                   TextOf, CenterOf, FormatOf,
                                   SubjectOf, SizeOf, StyleOf, PathCode, TextCommand)

                ' Reflection and the early shadow see the laid-out text before it is mirrored,
                ' rotated or sheared.
                If Not Implantation Then
                    ReflectionEffect(GraphicsOf, PathOf, 0, ReflectionCode, ShearCode, RotationOf, AlfaBlendValue, CInt(FlattenParaValueVector))
                    If BlendType <> 0 Then
                        Select Case SmoothType
                            Case 3, 4, 5
                            Case Else
                                ShadowSetup(GraphicsOf, PathOf, True, xOf, yOf, wOf, hOf, ShadowColor, CommandOf, RotationOf, ShearCode, 0)
                        End Select
                    End If
                End If

                ' Only the exact text "0" skips flattening; "5" gives a flatness of 0.5.
                If FlattenParaValueVector <> CStr(0) Then _
                    PathOf.Flatten(Matrix, FlattenParaValueVector / 10)

                ' The mirror uses PathOf's bounds after layout, so it flips the text within its
                ' own extent.
                Select Case AlfaBlendValue
                    Case 1
                        Matrix =
                            New Drawing2D.Matrix(1, 0, 0, -1, 0, PathOf.GetBounds.Y + PathOf.GetBounds.Height)
                        Matrix.Translate(0, PathOf.GetBounds.Y, Drawing2D.MatrixOrder.Append)
                    Case 2
                        Matrix =
                            New Drawing2D.Matrix(-1, 0, 0, 1, PathOf.GetBounds.X + PathOf.GetBounds.Width, 0)
                        Matrix.Translate(PathOf.GetBounds.X, 0, Drawing2D.MatrixOrder.Append)
                End Select

                ' Pivot choice and the 180-degree bias match DrawTextPath.
                Select Case ShearNode
                    Case 0
                        Matrix.RotateAt(RotationOf - 180,
                                        New PointF(xOf + wOf / 2 + xCal, yOf + hOf / 2 + yCal),
                                        Drawing2D.MatrixOrder.Append)
                    Case 1
                        Matrix.RotateAt(RotationOf - 180, New PointF(xOf + xCal, yOf + yCal),
                                        Drawing2D.MatrixOrder.Append)
                    Case 2
                        Matrix.RotateAt(RotationOf - 180, New PointF(xOf + wOf + xCal, yOf + hOf + yCal),
                                        Drawing2D.MatrixOrder.Append)
                End Select
                ' Appended last, so the shear acts about the device origin after the rotation.
                Matrix.Shear(SigmaX, SigmaY, Drawing2D.MatrixOrder.Append)
                ' Transforms the caller's PathOf in place; the caller gets back the mirrored,
                ' rotated and sheared outline.
                PathOf.Transform(Matrix)


                If Not Implantation Then _
                    EdgeEffect(GraphicsOf, PathOf, CommandOf, xColor.GlowColor, EdgeColor)

                ' The blend brush is built for every MethodsOf but used only in modes 2 and 3.
                Dim ColorBrush As Brush =
                        BlendEffect(PathOf, ColorOne, ColorTwo,
                                    ShadowDistance, ShadowPosition, SmoothValue)

                ' Same MethodsOf meanings as DrawTextPath; the frame is always drawn after the
                ' fill and SmoothEffect.
                Select Case MethodsOf
                    Case 0
                        GraphicsOf.FillPath(ColorOne.Brush, PathOf)

                        SmoothEffect(GraphicsOf, PathOf, Pens.Transparent, xColor.SmoothColor, GuiderSpread, LockPosition,
                                     AutoOffset)
                    Case 1
                        GraphicsOf.DrawPath(FrameColor, PathOf)
                    Case 2
                        GraphicsOf.FillPath(ColorBrush, PathOf)

                        SmoothEffect(GraphicsOf, PathOf, Pens.Transparent, xColor.SmoothColor, GuiderSpread, LockPosition,
                                     AutoOffset)
                    Case 3
                        GraphicsOf.FillPath(ColorBrush, PathOf)

                        SmoothEffect(GraphicsOf, PathOf, Pens.Transparent, xColor.SmoothColor, GuiderSpread, LockPosition,
                                     AutoOffset)

                        GraphicsOf.DrawPath(FrameColor, PathOf)
                    Case 4
                        Select Case TextureObject
                            Case "0"
                                GraphicsOf.FillPath(ColorOne.Brush, PathOf)

                                SmoothEffect(GraphicsOf, PathOf, Pens.Transparent,
                                        xColor.SmoothColor, GuiderSpread, LockPosition, AutoOffset)
                            Case Else
                                DrawTexture(GraphicsOf, PathOf, TextureObject, RotationOf)

                                SmoothEffect(GraphicsOf, PathOf, Pens.Transparent,
                                        xColor.SmoothColor, GuiderSpread, LockPosition, AutoOffset)
                        End Select
                        GraphicsOf.DrawPath(FrameColor, PathOf)
                    Case Else
                        GraphicsOf.FillPath(ColorOne.Brush, PathOf)
                        SmoothEffect(GraphicsOf, PathOf, Pens.Transparent, xColor.SmoothColor, GuiderSpread, LockPosition,
                                     AutoOffset)

                        GraphicsOf.DrawPath(FrameColor, PathOf)
                End Select

                ' As in DrawTextPath, the late shadow for SmoothType 3 to 5 ignores Implantation.
                If BlendType <> 0 Then
                    Select Case SmoothType
                        Case 3, 4, 5
                            ShadowSetup(GraphicsOf, PathOf, False, xOf, yOf, wOf, hOf, ShadowColor, CommandOf, RotationOf, ShearCode, 0)
                    End Select
                End If
                ' PathOf is neither reset nor disposed here; it stays with the caller, holding the
                ' transformed outline.
                Matrix.Reset()
                ColorBrush.Dispose()
                Matrix.Dispose()
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Text drawing method.
    ''' </summary>
    ''' <param name="GraphicsOf">The Graphics Context.</param>
    ''' <param name="PathOf">The Path to draw.</param>
    ''' <param name="MatrixOf">The Matrix to draw.</param>
    ''' <param name="TextOf">The Text to draw.</param>
    ''' <param name="CenterOf">The Text Center.</param>
    ''' <param name="FormatOf">The Text Format.</param>
    Public Sub AddTextToPath(
                             ByVal GraphicsOf As Graphics, ByVal PathOf As Drawing2D.GraphicsPath,
                             ByVal MatrixOf As Drawing2D.Matrix, ByVal xOf As Integer, ByVal yOf As Integer,
                             ByVal wOf As Integer, ByVal hOf As Integer, ByVal xCal As Integer, ByVal yCal As Integer,
                             ByVal TextOf As String, ByVal CenterOf As Integer, ByVal FormatOf As Integer,
                             ByVal SubjectOf As String, ByVal SizeOf As Single, ByVal StyleOf As FontStyle,
                             ByVal PathCode As Integer, ByVal TextCommand As String)
        ' The Catch is empty; a failure leaves PathOf with whatever was added before it.
        Try
            If TextOf = "" Then
                Return
            Else
                Dim StringMap As StringFormat
                StringMap = New StringFormat
                ' FormatOf 1 gives vertical text, 2 right-to-left via FixDrawStrings, 3 centred, 4
                ' mirrored in the box, 5 vertical and centred, 0 the default near alignment, and
                ' any other value centred. These flags and alignments affect only the rectangle
                ' layout of PathCode 0.
                Select Case FormatOf
                    Case 1
                        StringMap.FormatFlags = StringFormatFlags.DirectionVertical
                        Dim ReverseString As String = ""
                        Dim i As Long = Len(TextOf)
                        Dim Temp As String
                        Dim x As Long
                        For x = Len(TextOf) To 1 Step -1
                            Temp = Mid(TextOf, i, 1)
                            i = i - 1
                            ReverseString = ReverseString & Temp
                        Next
                    Case 2
                        StringMap.FormatFlags = StringFormatFlags.DirectionRightToLeft
                        TextOf = FixDrawStrings(TextOf)
                    Case 3
                        StringMap.Alignment = StringAlignment.Center
                    Case 4
                        ' The matrix maps y to 2(yOf+yCal) + hOf + 5 - y. With yOf+yCal=10 and
                        ' hOf=50, y=10 goes to 65 and y=60 goes to 15: a flip inside the box,
                        ' shifted down by 5. It is applied to PathOf at the end of this routine.
                        MatrixOf = _
                            New Drawing2D.Matrix(1, 0, 0, -1, 0, yOf + yCal + hOf + 5)
                        MatrixOf.Translate(0, yOf + yCal, Drawing2D.MatrixOrder.Append)
                    Case 5
                        StringMap.FormatFlags = StringFormatFlags.DirectionVertical
                        StringMap.Alignment = StringAlignment.Center
                    Case 0
                    Case Else
                        StringMap.Alignment = StringAlignment.Center
                End Select

                ' CenterOf 1 centres the text vertically in the layout rectangle; any other value
                ' keeps it at the top.
                If CenterOf = 1 Then _
                    StringMap.LineAlignment = StringAlignment.Center

                ' Text that overflows the layout rectangle is cut at a word boundary and ends with
                ' an ellipsis.
                StringMap.Trimming = StringTrimming.EllipsisWord
                ' RetrivedPath goes to Fusion.DrawString in the argument the other callers fill
                ' with TextPathPosition.First. Arc cases 1, 3 and 4 and ellipse case 5 pass 2; the
                ' reversed cases 2 and 6 pass 0.
                Dim RetrivedPath As Integer = 0
                ' PathCode 0 lays the string into the box. Codes 1 to 6 add a guide curve that is
                ' later replaced by text placed along it, and any other code adds nothing here.
                Select Case PathCode
                    Case 0
                        ' The layout rectangle is offset by xCal and yCal; the optional frame
                        ' rectangle added below is not.
                        Dim Strings As New RectangleF(xOf + xCal, yOf + yCal, wOf, hOf)
                        ' Only this branch reads field 2 of TextCommand, so PathCode 0 needs at
                        ' least three fields.
                        Dim myTextArray = Split(TextCommand, ",")
                        Dim WriteMode As String
                        WriteMode = myTextArray(2)
                        If WriteMode = "1" Then
                            Dim rect As New Rectangle(xOf, yOf, wOf, hOf)
                            PathOf.AddRectangle(rect)
                        End If
                        PathOf.AddString(TextOf, New FontFamily(SubjectOf), StyleOf, SizeOf, Strings, StringMap)
                    Case 1
                        RetrivedPath = 2
                        ' GDI+ arc angles run clockwise from the positive x axis, so starting at
                        ' 180 and sweeping 180 traces the top half of the ellipse from left to
                        ' right.
                        PathOf.AddArc(xOf + xCal, yOf + yCal, wOf, hOf, 180, 180)
                    Case 2
                        ' hOf / 2 is floating-point, and the Integer conversion rounds half to
                        ' even: hOf 5 gives 2, hOf 7 gives 4.
                        Dim myHalfHeight As Integer = hOf / 2
                        RetrivedPath = 0
                        ' Traces the bottom half from the right end to the left, raised by half
                        ' the height; Reverse then makes it run left to right.
                        PathOf.AddArc(xOf + xCal, yOf + yCal - myHalfHeight, wOf, hOf, 360, 180)
                        PathOf.Reverse()
                    Case 3
                        Dim myHalfHeight As Integer = hOf / 2
                        RetrivedPath = 2
                        ' Starting at 270 and sweeping 180 traces the right half from top to
                        ' bottom; it is moved left by half the height, not half the width.
                        PathOf.AddArc(xOf + xCal - myHalfHeight, yOf + yCal, wOf, hOf, 270, 180)
                    Case 4
                        RetrivedPath = 2
                        ' -270 is the same angle as 90, so this traces the left half from the
                        ' bottom up to the top.
                        PathOf.AddArc(xOf + xCal, yOf + yCal, wOf, hOf, -270, 180)
                    Case 5
                        RetrivedPath = 2
                        ' Full ellipse in its default direction; case 6 adds the same ellipse and
                        ' reverses it.
                        PathOf.AddEllipse(xOf + xCal, yOf + yCal, wOf, hOf)
                    Case 6
                        RetrivedPath = 0
                        PathOf.AddEllipse(xOf + xCal, yOf + yCal, wOf, hOf)
                        PathOf.Reverse()
                End Select

                Select Case PathCode
                    Case 0
                    Case Else
                        Dim MyFont As New Font(SubjectOf, SizeOf, StyleOf, GraphicsUnit.Point)
                        Dim TextAngle As Integer
                        Dim TextScaleVertical As Integer
                        Dim AngularDraw As New Fusion
                        Dim myTextArray = Split(TextCommand, ",")
                        ' The Decimal is stored in an Integer, which rounds half to even: "12.5"
                        ' gives 12 and "13.5" gives 14.
                        TextAngle = CDec(myTextArray(0))
                        TextScaleVertical = CDec(myTextArray(1))
                        Select Case FormatOf
                            Case 2
                                AngularDraw.DrawString(GraphicsOf, TextOf,
                                                                MyFont, xColor.FontColor.Brush,
                                                                Fusion.TextPathAlign.HorizontalRight,
                                                                RetrivedPath, TextScaleVertical, TextAngle,
                                                                PathOf)
                            Case 3
                                AngularDraw.DrawString(GraphicsOf, TextOf,
                                                                MyFont, xColor.FontColor.Brush,
                                                                Fusion.TextPathAlign.HorizontalCenter,
                                                                RetrivedPath, TextScaleVertical, TextAngle,
                                                                PathOf)
                            Case Else
                                AngularDraw.DrawString(GraphicsOf, TextOf,
                                                                MyFont, xColor.FontColor.Brush,
                                                                Fusion.TextPathAlign.HorizontalLeft,
                                                                RetrivedPath, TextScaleVertical, TextAngle,
                                                                PathOf)
                        End Select

                        ' The guide curve is discarded and replaced by the text outline, with
                        ' Winding fill so that overlapping glyph contours stay filled.
                        PathOf.Reset()
                        PathOf.FillMode = Drawing2D.FillMode.Winding
                        PathOf.AddPath(AngularDraw.GraphicsPathOf, True)
                        ' Its figures are already appended to PathOf, so Fusion's own path can be
                        ' released.
                        AngularDraw.GraphicsPathOf.Dispose()
                End Select
                ' With FormatOf 4 this is the mirror built above; otherwise it is the matrix the
                ' caller passed, which DrawText creates as identity.
                PathOf.Transform(MatrixOf)
            End If
        Catch ex As Exception
        End Try
    End Sub
End Module
