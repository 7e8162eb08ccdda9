' DrawObject draws one canvas object from a pipe-delimited description and can record its outline
' for later use. It splits the description into fields, rebuilds every pen in the shared xColor
' and the style codes in xStyle, then builds a GraphicsPath chosen by the type code in field 2.
' That path is drawn here with DrawPath or passed to FillShape, DrawShape, DrawText or DrawImage.
' Its bounds and outline then go into PointBase, PathBase and PathShape, and only after that do
' the optional text effects run. xColor and xStyle are overwritten on each call, so after a call
' they hold the values of the last object drawn.
Imports System.Drawing.Drawing2D
Imports System.Math

Partial Module Guardian
    ''' <summary>
    ''' rysuje obiekt na podstawie jego opisu i opcjonalnie dodaje jego kształt do listy
    ''' </summary>
    ''' <param name="GraphicsOf">grafika</param>
    ''' <param name="StringOf">tablica opisująca parametry obiektu</param>
    ''' <param name="CanZoom">czy można obracać zoom - domyślnie nie można</param>
    ''' <param name="AddToBase">"albo dodaj kształt do listy, " albo nie dodawaj</param>
    Public Sub DrawObject(ByVal GraphicsOf As Graphics, _
                       ByVal StringOf As String, _
                       Optional ByVal CanZoom As Boolean = False, _
                       Optional ByVal AddToBase As Boolean = True)
        '------------------------------------------------------------------------------------
        Try
            '__ Zmienne
            Dim sArray() As String
            Dim xObject As Integer
            Dim yObject As Integer
            Dim widthObject As Integer
            Dim heightObject As Integer
            '__ Tablice parametrów
            sArray = Split(StringOf, "|")
            ' Fields 3, 4, 6 and 7 are converted implicitly from text, so "12.6" becomes 13 and
            ' non-numeric text throws. The same happens with a description of fewer than 67
            ' fields, since field 66 is always read. Either failure lands in the outer Catch, so
            ' nothing is drawn and nothing is recorded.
            xObject = sArray(3)
            yObject = sArray(4)
            widthObject = sArray(6)
            heightObject = sArray(7)
            '__ Kolory i style
            xColor.ObjectColor = New Pen(ToColor(sArray(45)).Color, ToColor(sArray(45)).Width)
            ' Each pen takes both colour and width from the same ToColor field, which means
            ' ToColor runs twice per pen. The fields read are 45 to 56, then 59 and 60; fields 57
            ' and 58 are not used here.
            xColor.ObjectFade = New Pen(ToColor(sArray(46)).Color, ToColor(sArray(46)).Width)
            xColor.ObjectFrame = New Pen(ToColor(sArray(47)).Color, ToColor(sArray(47)).Width)
            xColor.FontColor = New Pen(ToColor(sArray(48)).Color, ToColor(sArray(48)).Width)
            xColor.FontFade = New Pen(ToColor(sArray(49)).Color, ToColor(sArray(49)).Width)
            xColor.FontFrame = New Pen(ToColor(sArray(50)).Color, ToColor(sArray(50)).Width)
            xColor.EdgeColor = New Pen(ToColor(sArray(51)).Color, ToColor(sArray(51)).Width)
            xColor.BlendAColor = New Pen(ToColor(sArray(52)).Color, ToColor(sArray(52)).Width)
            xColor.BlendBColor = New Pen(ToColor(sArray(53)).Color, ToColor(sArray(53)).Width)
            xColor.BlendCColor = New Pen(ToColor(sArray(54)).Color, ToColor(sArray(54)).Width)
            xColor.ShadowColor = New Pen(ToColor(sArray(55)).Color, ToColor(sArray(55)).Width)
            xColor.SmoothColor = New Pen(ToColor(sArray(56)).Color, ToColor(sArray(56)).Width)
            xColor.GlowColor = New Pen(ToColor(sArray(59)).Color, ToColor(sArray(59)).Width)
            xColor.ReflectColor = New Pen(ToColor(sArray(60)).Color, ToColor(sArray(60)).Width)
            '__ Fix - Czarny nie daje się usunąć gdy jest tłem
            If frmMain.SaveAsTransparentToolStripMenuItem.Checked = True Then
                ' This pass runs only after every pen exists and replaces each xColor pen, so all
                ' later drawing uses the adjusted pens. The width passed in is read again from the
                ' same field the pen was built from.
                xColor.ObjectColor = FixBlackColor(xColor.ObjectColor, ToColor(sArray(45)).Width)
                xColor.ObjectFade = FixBlackColor(xColor.ObjectFade, ToColor(sArray(46)).Width)
                xColor.ObjectFrame = FixBlackColor(xColor.ObjectFrame, ToColor(sArray(47)).Width)
                xColor.FontColor = FixBlackColor(xColor.FontColor, ToColor(sArray(48)).Width)
                xColor.FontFade = FixBlackColor(xColor.FontFade, ToColor(sArray(49)).Width)
                xColor.FontFrame = FixBlackColor(xColor.FontFrame, ToColor(sArray(50)).Width)
                xColor.EdgeColor = FixBlackColor(xColor.EdgeColor, ToColor(sArray(51)).Width)
                xColor.BlendAColor = FixBlackColor(xColor.BlendAColor, ToColor(sArray(52)).Width)
                xColor.BlendBColor = FixBlackColor(xColor.BlendBColor, ToColor(sArray(53)).Width)
                xColor.BlendCColor = FixBlackColor(xColor.BlendCColor, ToColor(sArray(54)).Width)
                xColor.ShadowColor = FixBlackColor(xColor.ShadowColor, ToColor(sArray(55)).Width)
                xColor.SmoothColor = FixBlackColor(xColor.SmoothColor, ToColor(sArray(56)).Width)
                xColor.GlowColor = FixBlackColor(xColor.GlowColor, ToColor(sArray(59)).Width)
                xColor.ReflectColor = FixBlackColor(xColor.ReflectColor, ToColor(sArray(60)).Width)
            End If

            ' The frame pens get centred strokes and round joins after the FixBlackColor pass, so
            ' these settings apply to whichever pens that pass leaves in place.
            xColor.ObjectFrame.Alignment = PenAlignment.Center
            xColor.ObjectFrame.LineJoin = LineJoin.Round

            xColor.FontFrame.Alignment = PenAlignment.Center
            xColor.FontFrame.LineJoin = LineJoin.Round
            '------------------------------------------------------------------------------------
            xStyle.CommandCode = sArray(18)
            xStyle.ReflectionCode = sArray(40)
            xStyle.HatchBrushCode = sArray(62)
            xStyle.SunBurstCode = sArray(63)
            xStyle.TextureCode = sArray(66)

            '__ HatchStyles
            Dim HatchStyleOf As Integer = Split(xStyle.HatchBrushCode, ",")(1)
            ' The second comma item of field 62 selects a hatch, where 0 means none and n means
            ' hatch index n-1. For example, "x,3" gives index 2. Only the object frame pen and the
            ' font frame pen receive the hatch brush. A code without a comma throws, which ends
            ' the call.
            If Not HatchStyleOf = 0 Then
                xColor.ObjectFrame.Brush = GradientHatch(xColor.ObjectFrame, Pens.Transparent, HatchStyleOf - 1)
                xColor.FontFrame.Brush = GradientHatch(xColor.FontFrame, Pens.Transparent, HatchStyleOf - 1)
            End If

            ' Clearing the transform first removes any zoom matrix left by a previous call, since
            ' the zoom set below is never undone at the end. The matrix m starts as identity and
            ' collects the rotation for the line types.
            GraphicsOf.ResetTransform()
            Dim m As New Matrix()
            Dim PathBasic As New GraphicsPath(FillMode.Alternate)
            ' When field 36 is "True", winding fill makes overlapping subpaths fill solid.
            ' Alternate fill would instead turn them into holes, as in the framed shapes below.
            If sArray(36) = "True" Then
                PathBasic.FillMode = FillMode.Winding
            End If

            '__ Additional Effects
            Dim AdditionalEffects As Boolean = sArray(39)

            ' When field 39 is false, only types 9000 and 9001 build their real paths. Every other
            ' type gets a 10x10 square at (-100,-100), outside the visible area, and drawing is
            ' skipped entirely. If AddToBase is set, that object is still recorded, with bounds
            ' -100|-100|10|10.
            Dim CanDraw As Boolean = True
            If AdditionalEffects = False Then
                Select Case sArray(2)
                    Case "9000", "9001"
                    Case Else
                        Dim Frame As New Rectangle(-100, -100, 10, 10)
                        PathBasic.AddRectangle(Frame)

                        CanDraw = False
                End Select
            End If

            If CanDraw = True Then
                '---------------------------------------------------------------------------------------------------------------------------------
                Select Case sArray(2)
                    Case "8000"
                        ' Only type 8000 marks the shared style as an image; every other drawable
                        ' type clears the flag. Because the flag is shared, this also resets it
                        ' from the previous object.
                        xStyle.IsImage = True

                    Case Else
                        xStyle.IsImage = False

                End Select
                ' The second item of field 18 sets the dash style of the object, frame and font
                ' frame pens: 1 Dash, 2 DashDot, 3 DashDotDot and 4 Dot. Any other value leaves
                ' the pens as they were created.
                Dim ShapeStyleOf As Integer = Split(sArray(18), ",")(1)
                Select Case ShapeStyleOf
                    Case 1
                        xColor.ObjectColor.DashStyle = DashStyle.Dash
                        xColor.ObjectFrame.DashStyle = DashStyle.Dash
                        xColor.FontFrame.DashStyle = DashStyle.Dash

                    Case 2
                        xColor.ObjectColor.DashStyle = DashStyle.DashDot
                        xColor.ObjectFrame.DashStyle = DashStyle.DashDot
                        xColor.FontFrame.DashStyle = DashStyle.DashDot

                    Case 3
                        xColor.ObjectColor.DashStyle = DashStyle.DashDotDot
                        xColor.ObjectFrame.DashStyle = DashStyle.DashDotDot
                        xColor.FontFrame.DashStyle = DashStyle.DashDotDot

                    Case 4
                        xColor.ObjectColor.DashStyle = DashStyle.Dot
                        xColor.ObjectFrame.DashStyle = DashStyle.Dot
                        xColor.FontFrame.DashStyle = DashStyle.Dot

                End Select

                '---------------------------------------------------------------------------------------------------------------------------------
                If CanZoom = True Then
                    ' Zoom is applied only when the caller allows it and ZoomOf is neither 0 nor
                    ' 1. The scale matrix replaces the Graphics transform and scales about the
                    ' origin, so with ZoomOf 2 a point at (10,5) draws at (20,10).
                    If Not ZoomOf = 0 And Not ZoomOf = 1 Then
                        Dim mx As New Drawing2D.Matrix
                        mx.Scale(ZoomOf, ZoomOf)
                        GraphicsOf.Transform = mx
                    End If
                End If

                '----------------------------------------------------------------------------------------------------
                Select Case sArray(2)
                    ' Type 700 is a freehand drawing. The first comma item of field 10 picks model
                    ' 1000, a list of single points, or model 1010, a list of segments. Field 12
                    ' holds the entries separated by "#".
                    Case "700"

                        Dim RysunekOdręczny() As String = Split(sArray(10), ",")
                        Dim RysunekOdrecznyModel As String = RysunekOdręczny(0)
                        Dim Pen As Integer = xColor.ObjectColor.Width
                        ' With no points yet, only a 16x16 icon is drawn, 3 pixels in from the
                        ' object's origin. PathBasic stays empty, so the recording block stores
                        ' zero bounds and adds no outline.
                        Select Case sArray(12)
                            Case "", "0"
                                Select Case RysunekOdrecznyModel
                                    Case "1000"
                                        GraphicsOf.DrawImage(My.Resources.IM01X.ToBitmap, xObject + 3, yObject + 3, 16, 16)
                                    Case "1010"
                                        GraphicsOf.DrawImage(My.Resources.IM02X.ToBitmap, xObject + 3, yObject + 3, 16, 16)
                                End Select
                            Case Else
                                ' When field 1 is "2", the drawing is treated as filled. A new
                                ' figure is started here, and it is closed and filled further
                                ' down.
                                If sArray(1) = "2" Then PathBasic.StartFigure()
                                Dim Skala As Integer = xColor.ObjectColor.Width
                                ' In field 14, item 0 is the mode: 0 joined lines, 1 curve, 2
                                ' squares or 3 circles at each point. Item 1 set to "1" closes the
                                ' figure. Squares and circles use the object pen's width as their
                                ' side.
                                Dim Parametry() As String = Split(sArray(14), ",")
                                Dim ParametryCount As Integer

                                '---------------------------------------------------
                                Dim IsTextureDevice As String = Right(sArray(12), 1)
                                ' A trailing "#" is removed so that Split gives no empty last
                                ' entry. For example, "1,2#3,4#" becomes "1,2#3,4", which gives
                                ' two entries and a two-point array. This trims only the local
                                ' copy of the fields.
                                If IsTextureDevice = "#" Then
                                    sArray(12) = Left(sArray(12), Len(sArray(12)) - 1)
                                End If
                                ParametryCount = Split(sArray(12), "#").Length
                                ' The point array has one slot per entry. Empty entries in the
                                ' middle, such as in "1,2##3,4", are skipped by the loops and
                                ' leave (0,0) in their slot, and that point is still joined into
                                ' the line or curve.
                                Dim CubicBaseLoadArray(ParametryCount - 1) As PointF
                                RysunekOdręczny = Split(sArray(12), "#")

                                Select Case RysunekOdrecznyModel
                                    Case "1000"
                                        '}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}
                                        Dim x1Object As Integer = 0
                                        Dim y1Object As Integer = 0
                                        For i As Long = 0 To UBound(RysunekOdręczny)
                                            Dim arr As String = RysunekOdręczny(i)
                                            If Not arr = "" Then
                                                Dim ParArray() As String = Split(arr, ",")
                                                ' Val reads only the leading number of each part, so
                                                ' a part such as "12px" gives 12 and non-numeric
                                                ' text gives 0 instead of failing.
                                                x1Object = Val(ParArray(0))
                                                y1Object = Val(ParArray(1))

                                                Select Case Parametry(0)
                                                    Case "0", "1"
                                                        CubicBaseLoadArray(i) = New Point(x1Object, y1Object)
                                                    Case "2"
                                                        PathBasic.AddRectangle(New Rectangle(x1Object, y1Object, Skala, Skala))
                                                    Case "3"
                                                        PathBasic.AddEllipse(New Rectangle(x1Object, y1Object, Skala, Skala))
                                                End Select
                                            End If
                                        Next
                                        ' Modes 0 and 1 add the collected points to the path in a
                                        ' single call, as straight segments or a cardinal curve.
                                        ' Modes 2 and 3 already added their shapes inside the
                                        ' loop, so nothing more is added for them.
                                        Select Case Parametry(0)
                                            Case "0"
                                                PathBasic.AddLines(CubicBaseLoadArray)

                                            Case "1"
                                                PathBasic.AddCurve(CubicBaseLoadArray)
                                        End Select
                                        Select Case Parametry(1)
                                            Case "1"
                                                PathBasic.CloseFigure()
                                        End Select

                                        '}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}
                                    Case "1010"
                                        '}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}
                                        Dim x1Object As Integer = 0
                                        ' In model 1010 each entry is "x1,y1,x2,y2". In mode 0
                                        ' each segment is added in turn; consecutive AddLine calls
                                        ' in one open figure are joined, so the segments form a
                                        ' single connected stroke.
                                        Dim y1Object As Integer = 0
                                        Dim x2Object As Integer = 0
                                        Dim y2Object As Integer = 0
                                        '---------------------------------------------------------
                                        Dim x11Object As Integer = 0
                                        Dim y11Object As Integer = 0
                                        Dim x22Object As Integer = 0
                                        Dim y22Object As Integer = 0
                                        '---------------------------------------------------------
                                        For i As Long = 0 To UBound(RysunekOdręczny)
                                            Dim arr As String = RysunekOdręczny(i)
                                            If Not arr = "" Then
                                                Dim ParArray() As String = Split(arr, ",")
                                                x1Object = Val(ParArray(0))
                                                y1Object = Val(ParArray(1))
                                                x2Object = Val(ParArray(2))
                                                y2Object = Val(ParArray(3))

                                                Select Case Parametry(0)
                                                    Case "0"
                                                        PathBasic.AddLine(x1Object, y1Object, x2Object, y2Object)
                                                    Case "1"
                                                        ' In curve mode the first entry's start and end
                                                        ' points are kept. The curve itself runs through the
                                                        ' end point of every entry.
                                                        If i = 0 Then
                                                            x11Object = x1Object
                                                            y11Object = y1Object
                                                            x22Object = x2Object
                                                            y22Object = y2Object
                                                        End If
                                                        CubicBaseLoadArray(i) = New Point(x2Object, y2Object)
                                                    Case "2"
                                                        PathBasic.AddRectangle(New Rectangle(x1Object, y1Object, Skala, Skala))
                                                    Case "3"
                                                        PathBasic.AddEllipse(New Rectangle(x1Object, y1Object, Skala, Skala))
                                                End Select
                                            End If
                                        Next
                                        Select Case Parametry(0)
                                            Case "1"
                                                ' With a single entry, only its own segment is
                                                ' drawn. Otherwise a zero-length line at the first
                                                ' start point anchors the figure so that the curve
                                                ' joins from there. For example,
                                                ' "0,0,10,10#10,10,20,0" gives a line from (0,0) to
                                                ' (0,0), then a curve through (10,10) and (20,0).
                                                Select Case ParametryCount
                                                    Case 0
                                                        PathBasic.AddLine(x11Object, y11Object, x22Object, y22Object)
                                                    Case 1
                                                        PathBasic.AddLine(x11Object, y11Object, x22Object, y22Object)
                                                    Case Else
                                                        PathBasic.AddLine(x11Object, y11Object, x11Object, y11Object)
                                                        PathBasic.AddCurve(CubicBaseLoadArray)
                                                End Select
                                        End Select
                                        Select Case Parametry(1)
                                            Case "1"
                                                PathBasic.CloseFigure()
                                        End Select

                                        '}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}}
                                End Select

                                '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
                                xColor.ObjectColor.Alignment = PenAlignment.Center
                                ' The freehand stroke pen gets centred alignment and round joins
                                ' after the path is built and before it is drawn.
                                xColor.ObjectColor.LineJoin = LineJoin.Round

                                '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
                                If sArray(42) = "0" Then
                                    ' The shape is drawn only when field 42 is "0". Filled
                                    ' drawings (field 1 = "2") close the figure and go through
                                    ' FillShape with the frame pen. Open drawings are stroked by
                                    ' DrawShape, which receives the object pen both as the colour
                                    ' and as the frame.
                                    If sArray(1) = "2" Then
                                        PathBasic.CloseFigure()
                                        FillShape(GraphicsOf, PathBasic, xObject, yObject, widthObject, heightObject, _
                                                xColor.ObjectColor, xColor.ObjectFade, xColor.ObjectFrame, xColor.EdgeColor, xColor.ShadowColor, _
                                                sArray(18), sArray(11), sArray(40), sArray(41), m, sArray(65), sArray(42))
                                    Else
                                        DrawShape(GraphicsOf, PathBasic, xObject, yObject, widthObject, heightObject, _
                                                xColor.ObjectColor, xColor.ObjectFade, xColor.ObjectColor, xColor.EdgeColor, xColor.ShadowColor, _
                                                sArray(18), sArray(11), sArray(40), sArray(41), m, sArray(42))
                                    End If
                                End If

                                ' Text along the freehand path is drawn here, because the effects
                                ' block at the end skips type 700.
                                If sArray(32) = "True" AndAlso sArray(35) = "2" Then
                                    DrawTextPath(GraphicsOf, PathBasic, xObject, yObject, widthObject, heightObject, sArray(30), sArray(31), sArray(28), xColor.FontColor, xColor.FontFade, xColor.FontFrame, xColor.EdgeColor, _
                                                 xColor.ShadowColor, sArray(22), sArray(23), sArray(25), sArray(27), sArray(26), sArray(24), sArray(29), sArray(17), sArray(18), False, sArray(33), sArray(40), sArray(41), sArray(65))
                                End If

                                ' After drawing, the freehand path is swapped for a rectangle of
                                ' its rounded bounds, so the recording block stores a box rather
                                ' than the stroke. For example, bounds of (10.6, 20.2, 30.9, 5.5)
                                ' become (11, 20, 31, 6). The new path needs its fill mode set
                                ' again.
                                Dim FrameRecatangle As New Rectangle(CInt(PathBasic.GetBounds().X), CInt(PathBasic.GetBounds().Y), CInt(PathBasic.GetBounds().Width), CInt(PathBasic.GetBounds().Height))
                                PathBasic.Reset()
                                PathBasic = New GraphicsPath(FillMode.Alternate)
                                If sArray(36) = "True" Then
                                    PathBasic.FillMode = FillMode.Winding
                                End If

                                PathBasic.AddRectangle(FrameRecatangle)
                                '------------------------------------------------------------------------------------------------------------------------------

                        End Select
                    ' Type 1000 is a rounded rectangle made of four 8x8 corner arcs, which gives a
                    ' corner radius of 4. The arcs run clockwise from the top-right corner at 270
                    ' degrees, and the path is always filled, with "0" in the last two arguments.
                    Case "1000"

                        '--------------------------------------
                        Dim Arch As Integer = 8
                        PathBasic.StartFigure()
                        PathBasic.AddArc(xObject + widthObject - Arch, yObject, Arch, Arch, 270, 90)
                        PathBasic.AddArc(xObject + widthObject - Arch, yObject + heightObject - Arch, Arch, Arch, 0, 90)
                        PathBasic.AddArc(xObject, yObject + heightObject - Arch, Arch, Arch, 90, 90)
                        PathBasic.AddArc(xObject, yObject, Arch, Arch, 180, 90)

                        PathBasic.CloseFigure()
                        FillShape(GraphicsOf, PathBasic, xObject, yObject, widthObject, heightObject, _
                                    xColor.ObjectColor, xColor.ObjectFade, xColor.ObjectFrame, xColor.EdgeColor, xColor.ShadowColor, _
                                    sArray(18), sArray(11), sArray(40), sArray(41), m, "0", "0")


                        '_____________________________________________________
                    Case "1100"

                        ' Line types rotate around the box centre by field 11 minus 180 degrees,
                        ' so 180 leaves the line as built and 270 turns it by 90 degrees. HalfX
                        ' rounds half to even, so a width of 5 gives 2 and a width of 7 gives 4.
                        Dim HalfX As Integer = widthObject / 2
                        PathBasic.AddLine(xObject + HalfX, yObject, xObject + HalfX, yObject + heightObject)
                        m.RotateAt(sArray(11) - 180, New PointF(CSng(xObject + widthObject / 2), CSng(yObject + heightObject / 2)))
                        PathBasic.Transform(m)
                        GraphicsOf.DrawPath(xColor.ObjectFrame, PathBasic)

                    Case "1110"
                        Dim HalfY As Integer = heightObject / 2

                        ' Type 1110 is the horizontal counterpart of 1100: one line across the
                        ' middle of the box, rotated the same way and stroked with the frame pen.
                        PathBasic.AddLine(xObject, yObject + HalfY, xObject + widthObject, yObject + HalfY)
                        m.RotateAt(sArray(11) - 180, New PointF(CSng(xObject + widthObject / 2), CSng(yObject + heightObject / 2)))
                        PathBasic.Transform(m)
                        GraphicsOf.DrawPath(xColor.ObjectFrame, PathBasic)

                    Case "1120"
                        Dim HalfX As Integer = widthObject / 2

                        PathBasic.AddLine(xObject + HalfX, yObject, xObject + HalfX, yObject + heightObject)
                        m.RotateAt(sArray(11) - 180, New PointF(CSng(xObject + widthObject / 2), CSng(yObject + heightObject / 2)))
                        PathBasic.Transform(m)
                        ' The arrow and round caps are set on the shared frame pen. That pen is
                        ' rebuilt at the start of every call, so the caps do not carry over to the
                        ' next object.
                        xColor.ObjectFrame.EndCap = Drawing2D.LineCap.ArrowAnchor
                        xColor.ObjectFrame.StartCap = Drawing2D.LineCap.RoundAnchor
                        GraphicsOf.DrawPath(xColor.ObjectFrame, PathBasic)

                    Case "1130"
                        Dim HalfY As Integer = heightObject / 2

                        ' Type 1130 is the horizontal arrow, pointing from the left edge to the
                        ' right, with a round anchor at its start.
                        PathBasic.AddLine(xObject, yObject + HalfY, xObject + widthObject, yObject + HalfY)
                        m.RotateAt(sArray(11) - 180, New PointF(CSng(xObject + widthObject / 2), CSng(yObject + heightObject / 2)))
                        PathBasic.Transform(m)
                        xColor.ObjectFrame.EndCap = Drawing2D.LineCap.ArrowAnchor
                        xColor.ObjectFrame.StartCap = Drawing2D.LineCap.RoundAnchor
                        GraphicsOf.DrawPath(xColor.ObjectFrame, PathBasic)

                    Case "1140"
                        Dim HalfX As Integer = widthObject / 2

                        PathBasic.AddLine(xObject + HalfX, yObject, xObject + HalfX, yObject + heightObject)
                        m.RotateAt(sArray(11) - 180, New PointF(CSng(xObject + widthObject / 2), CSng(yObject + heightObject / 2)))
                        PathBasic.Transform(m)
                        xColor.ObjectFrame.EndCap = Drawing2D.LineCap.ArrowAnchor
                        ' Types 1140 and 1150 give both ends of the line arrow caps, making a
                        ' double-headed arrow.
                        xColor.ObjectFrame.StartCap = Drawing2D.LineCap.ArrowAnchor
                        GraphicsOf.DrawPath(xColor.ObjectFrame, PathBasic)

                    Case "1150"
                        Dim HalfY As Integer = heightObject / 2

                        PathBasic.AddLine(xObject, yObject + HalfY, xObject + widthObject, yObject + HalfY)
                        m.RotateAt(sArray(11) - 180, New PointF(CSng(xObject + widthObject / 2), CSng(yObject + heightObject / 2)))
                        PathBasic.Transform(m)
                        xColor.ObjectFrame.EndCap = Drawing2D.LineCap.ArrowAnchor
                        xColor.ObjectFrame.StartCap = Drawing2D.LineCap.ArrowAnchor
                        GraphicsOf.DrawPath(xColor.ObjectFrame, PathBasic)

                    Case "1160"
                        Dim HalfX As Integer = widthObject / 2

                        ' The three lines share one figure, so GraphicsPath joins them with
                        ' connectors that run along the top and bottom edges. The result reads as
                        ' an "I" spanning the box.
                        PathBasic.AddLine(xObject, yObject, xObject + widthObject, yObject)
                        PathBasic.AddLine(xObject + HalfX, yObject, xObject + HalfX, yObject + heightObject)
                        PathBasic.AddLine(xObject, yObject + heightObject, xObject + widthObject, yObject + heightObject)
                        m.RotateAt(sArray(11) - 180, New PointF(CSng(xObject + widthObject / 2), CSng(yObject + heightObject / 2)))
                        PathBasic.Transform(m)
                        GraphicsOf.DrawPath(xColor.ObjectFrame, PathBasic)

                    Case "1170"
                        Dim HalfY As Integer = heightObject / 2

                        ' The three lines are joined by connectors along the left and right edges,
                        ' so the result reads as an "H".
                        PathBasic.AddLine(xObject, yObject, xObject, yObject + heightObject)
                        PathBasic.AddLine(xObject, yObject + HalfY, xObject + widthObject, yObject + HalfY)
                        PathBasic.AddLine(xObject + widthObject, yObject, xObject + widthObject, yObject + heightObject)
                        m.RotateAt(sArray(11) - 180, New PointF(CSng(xObject + widthObject / 2), CSng(yObject + heightObject / 2)))
                        PathBasic.Transform(m)
                        GraphicsOf.DrawPath(xColor.ObjectFrame, PathBasic)

                    Case "1180"
                        Dim HalfX As Integer = widthObject / 2
                        Dim HalfY As Integer = heightObject / 2

                        ' Types 1180 to 1183 each draw two edges meeting at one corner: top-left,
                        ' bottom-left, top-right and bottom-right in turn. Any connector between
                        ' the two lines runs back along an edge that is already drawn.
                        PathBasic.AddLine(xObject, yObject, xObject + widthObject, yObject)
                        PathBasic.AddLine(xObject, yObject, xObject, yObject + heightObject)

                        m.RotateAt(sArray(11) - 180, New PointF(CSng(xObject + widthObject / 2), CSng(yObject + heightObject / 2)))
                        PathBasic.Transform(m)
                        GraphicsOf.DrawPath(xColor.ObjectFrame, PathBasic)

                    Case "1181"
                        Dim HalfX As Integer = widthObject / 2
                        Dim HalfY As Integer = heightObject / 2

                        ' This draws the bottom edge from right to left, then the left edge, which
                        ' gives the bottom-left corner.
                        PathBasic.AddLine(xObject + widthObject, yObject + heightObject, xObject, yObject + heightObject)
                        PathBasic.AddLine(xObject, yObject, xObject, yObject + heightObject)

                        m.RotateAt(sArray(11) - 180, New PointF(CSng(xObject + widthObject / 2), CSng(yObject + heightObject / 2)))
                        PathBasic.Transform(m)
                        GraphicsOf.DrawPath(xColor.ObjectFrame, PathBasic)

                    Case "1182"
                        Dim HalfX As Integer = widthObject / 2
                        Dim HalfY As Integer = heightObject / 2

                        ' This draws the top edge from right to left, then the right edge, which
                        ' gives the top-right corner.
                        PathBasic.AddLine(xObject + widthObject, yObject, xObject, yObject)
                        PathBasic.AddLine(xObject + widthObject, yObject, xObject + widthObject, yObject + heightObject)

                        m.RotateAt(sArray(11) - 180, New PointF(CSng(xObject + widthObject / 2), CSng(yObject + heightObject / 2)))
                        PathBasic.Transform(m)
                        GraphicsOf.DrawPath(xColor.ObjectFrame, PathBasic)

                    Case "1183"
                        Dim HalfX As Integer = widthObject / 2
                        Dim HalfY As Integer = heightObject / 2

                        ' This draws the bottom edge, then the right edge upward, which gives the
                        ' bottom-right corner.
                        PathBasic.AddLine(xObject, yObject + heightObject, xObject + widthObject, yObject + heightObject)
                        PathBasic.AddLine(xObject + widthObject, yObject + heightObject, xObject + widthObject, yObject)

                        m.RotateAt(sArray(11) - 180, New PointF(CSng(xObject + widthObject / 2), CSng(yObject + heightObject / 2)))
                        PathBasic.Transform(m)
                        GraphicsOf.DrawPath(xColor.ObjectFrame, PathBasic)

                    Case "1300", "1305", "1310", "1315", "1320", "1325", "1330", "1335", "1340", "1345", "1350", "1355", "1360", "1370", "1380", "1390", "1395"
                        Dim Ramka As Integer

                        ' When field 9 is non-zero, a second copy of the shape is inset by
                        ' round(width / 100 * field9 / 2.5) on every side. For example, width 200
                        ' and field 9 = 5 give an inset of 4. Under alternate fill the inner copy
                        ' leaves a hole, so the shape becomes a frame band.
                        If Not sArray(9) = "0" Then
                            Ramka = Round(widthObject / 100 * Val(sArray(9)) / 2.5)
                            CalvaVexFusion.ShapesUniverse(sArray(2), PathBasic, xObject + Ramka, yObject + Ramka, widthObject - (Ramka * 2), heightObject - (Ramka * 2), sArray(10))
                        End If
                        CalvaVexFusion.ShapesUniverse(sArray(2), PathBasic, xObject, yObject, widthObject, heightObject, sArray(10))

                        ' Field 1 "0" strokes the shape and "1" fills it. With any other value
                        ' nothing is drawn, but the path is still recorded.
                        Select Case sArray(1)
                            Case "0"
                                DrawShape(GraphicsOf, PathBasic, xObject, yObject, widthObject, heightObject, _
                                    xColor.ObjectColor, xColor.ObjectFade, xColor.ObjectFrame, xColor.EdgeColor, xColor.ShadowColor, _
                                    sArray(18), sArray(11), sArray(40), sArray(41), m, sArray(42))
                            Case "1"
                                FillShape(GraphicsOf, PathBasic, xObject, yObject, widthObject, heightObject, _
                                        xColor.ObjectColor, xColor.ObjectFade, xColor.ObjectFrame, xColor.EdgeColor, xColor.ShadowColor, _
                                        sArray(18), sArray(11), sArray(40), sArray(41), m, sArray(65), sArray(42))
                        End Select

                    Case "1700"
                        ' The text box is made at least as tall as the font size in field 27; for
                        ' example, height 10 with size 14 becomes 14. The taller height is also
                        ' what the effects block receives.
                        Dim FontSizeBasic As Integer = sArray(27)
                        If heightObject < FontSizeBasic Then
                            heightObject = FontSizeBasic
                        End If
                        DrawText(GraphicsOf, _
                             PathBasic, _
                             xObject, yObject, widthObject, heightObject, sArray(30), sArray(31), sArray(28), xColor.FontColor, xColor.FontFade, xColor.FontFrame, xColor.EdgeColor, xColor.ShadowColor, _
                             sArray(22), sArray(23), sArray(25), sArray(27), sArray(26), sArray(24), sArray(29), sArray(17), sArray(18), False, sArray(33), sArray(40), sArray(41), sArray(65))

                    Case "8000"
                        ' The image outline starts one pixel above and to the left of the object,
                        ' while its right and bottom edges stay at x+width and y+height.
                        Dim FrameOf As New Rectangle(xObject - 1, yObject - 1, widthObject + 1, heightObject + 1)
                        PathBasic.AddRectangle(FrameOf)
                        DrawImage(GraphicsOf, _
                                    PathBasic, _
                                    sArray(0), sArray(18), xColor.ShadowColor, xObject, yObject, widthObject, heightObject, sArray(41), sArray(70), sArray(11))

                    Case "9000"
                        ' Types 9000 and 9001 only build a path and draw nothing: a 4x4 square up
                        ' and to the left of the object, plus the box enlarged by 4 at the right
                        ' and bottom. They are built even when field 39 is false.
                        Dim FrameOf As New Rectangle(xObject - 5, yObject - 5, 4, 4)
                        PathBasic.AddRectangle(FrameOf)
                        FrameOf = New Rectangle(xObject, yObject, widthObject + 4, heightObject + 4)
                        PathBasic.AddRectangle(FrameOf)

                    Case "9001"
                        Dim FrameOf As New Rectangle(xObject - 5, yObject - 5, 4, 4)
                        PathBasic.AddRectangle(FrameOf)
                        FrameOf = New Rectangle(xObject, yObject, widthObject + 4, heightObject + 4)
                        PathBasic.AddRectangle(FrameOf)
                End Select
            End If

            ' The bounds are stored as "X|Y|Width|Height". PathBase keeps every element, and
            ' PathShape keeps only the latest one. This must come before the effects block, which
            ' may replace PathBasic. An empty path (a freehand without points yet) adds nothing,
            ' and is not handed to AddPath, which kills the process under Mono's GDI+.
            If AddToBase = True Then
                ' The number text here follows the current culture's formatting, so any reader of
                ' these entries has to split on "|" and parse with the same culture.
                PointBase.Add(PathBasic.GetBounds().X & "|" & PathBasic.GetBounds().Y & "|" & PathBasic.GetBounds().Width & "|" & PathBasic.GetBounds().Height)
                If PathBasic.PointCount > 0 Then PathBase.AddPath(PathBasic, False)
                ' PathShape is cleared even when no new outline is added, so after an empty
                ' freehand it is left empty.
                PathShape.Reset()
                If PathBasic.PointCount > 0 Then PathShape.AddPath(PathBasic, False)
            End If

            '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
            If AdditionalEffects = True Then
                ' Text effects need field 32 to be "True" and skip types 700 and 1000. Field 35
                ' picks the mode: 0 outlined text, 1 fill text clipped to the shape, 2 text along
                ' the path.
                If sArray(32) = "True" Then
                    Select Case sArray(2)
                        Case "700", "1000"
                        Case Else
                            Select Case sArray(35)
                                Case "0"
                                    ' Giving mode 0 a fresh path keeps the text outline away from
                                    ' the shape's path. Recording has already happened above, so
                                    ' the text outline is not stored.
                                    PathBasic = New GraphicsPath(FillMode.Alternate)
                                    DrawText(GraphicsOf, _
                                     PathBasic, _
                                     xObject, yObject, widthObject, heightObject, sArray(30), sArray(31), sArray(28), xColor.FontColor, xColor.FontFade, xColor.FontFrame, xColor.EdgeColor, xColor.ShadowColor, _
                                     sArray(22), sArray(23), sArray(25), sArray(27), sArray(26), sArray(24), sArray(29), sArray(17), sArray(18), True, sArray(33), sArray(40), sArray(41), sArray(65))

                                Case "1"
                                    ' For text objects, the fill uses the object colour's brush
                                    ' and the literal values 8 and 0 in place of fields 27 and 26.
                                    ' Other types use the font colour and both fields.
                                    If sArray(2) = "1700" Then
                                        ' The clip is the shape outline, and it is cleared once
                                        ' the text is filled.
                                        GraphicsOf.SetClip(PathBasic)
                                        '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
                                        DrawFillText(GraphicsOf, xObject, yObject, widthObject, heightObject, sArray(28), xColor.ObjectColor.Brush, sArray(25), 8, 0, sArray(24))
                                        GraphicsOf.ResetClip()
                                    Else
                                        GraphicsOf.SetClip(PathBasic)
                                        '~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~~
                                        DrawFillText(GraphicsOf, xObject, yObject, widthObject, heightObject, sArray(28), xColor.FontColor.Brush, sArray(25), sArray(27), sArray(26), sArray(24))
                                        ' The clip is cleared right after the fill so that it does
                                        ' not limit later drawing on the same Graphics.
                                        GraphicsOf.ResetClip()
                                    End If

                                Case "2"
                                    ' Type 1700 is excluded from text along the path; other types
                                    ' lay their text along the path built above.
                                    If Not sArray(2) = "1700" Then
                                        DrawTextPath(GraphicsOf, PathBasic, xObject, yObject, widthObject, heightObject, sArray(30), sArray(31), sArray(28), xColor.FontColor, xColor.FontFade, xColor.FontFrame, xColor.EdgeColor, xColor.ShadowColor, _
                                         sArray(22), sArray(23), sArray(25), sArray(27), sArray(26), sArray(24), sArray(29), sArray(17), sArray(18), False, sArray(33), sArray(40), sArray(41), sArray(65))
                                    End If
                            End Select
                    End Select
                End If
            End If

            ' The path and matrix are cleared at the end of the call. The Graphics transform is
            ' not cleared here, so any zoom stays in place until the next call resets it. These
            ' resets are skipped when an exception ends the call early.
            PathBasic.Reset()
            m.Reset()
        Catch ex As Exception
        End Try

    End Sub


End Module
