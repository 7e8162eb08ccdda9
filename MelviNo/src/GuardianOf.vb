' Draws a cached object bitmap onto a Graphics, and builds faded and reflected copies of bitmaps
' pixel by pixel. It also renders a calendar image to a temporary PNG and inserts or replaces an
' object with it. Drawing looks up bitmaps by key in the module-level ImageBase. Glow and shadow
' bitmaps go to ImageGlowBase and ImageShadowBase, and each of those is cleared whole when it
' grows past 50 entries. Both draw routines build a single matrix from ZoomOf, a flip code,
' rotation and shear. They apply it to the caller's path and the Graphics, then reset the Graphics
' once the image is drawn. Calendar rendering reads module-level Calendar* settings and writes the
' month and year into field 68 of the target object.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.IO
Partial Module Guardian

#Region "Dimension - Zoom"

#End Region

#Region "Color"

#End Region

#Region "Image"

#End Region

#Region "Check"

#End Region

#Region "Calendar"


#End Region

#Region "Selected Object Draw Image"

    ''' <summary>
    ''' Draws the ImageBase bitmap under Key into the rectangle xOf, yOf, wOf, hOf through the
    ''' composed matrix. If xColor.ObjectFrame's width is not 1, it first draws a colour-adjusted
    ''' copy enlarged by that width, so the image covers its middle and leaves a border. An unknown
    ''' key draws nothing. Any exception is caught and drawing stops at that point.
    ''' </summary>
    Private Sub DrawImage(ByVal GraphicsOf As Graphics,
                            ByVal PathOf As GraphicsPath,
                            ByVal Key As String,
                            ByVal CommandOf As String,
                            ByVal ShadowColor As Pen,
                            ByVal xOf As Integer,
                            ByVal yOf As Integer,
                            ByVal wOf As Integer,
                            ByVal hOf As Integer,
                            ByVal ShearCode As String,
                            ByVal StringOf As String,
                            ByVal RotationOf As Integer)

        Try
            If ImageBase.Contains(Key) = True Then
                ' CommandOf is comma-separated, and only field 13 (the flip code) is used here. If
                ' there are fewer than 14 fields, or field 13 is not numeric, an exception is
                ' thrown and caught, so nothing is drawn.
                Dim e() As String = Split(CommandOf, ",")
                Dim Grafix As New System.Drawing.Drawing2D.Matrix
                Dim xGradient As Integer = e(13)


                'Zoom
                Select Case ZoomOf
                    ' A zoom of 0 is treated like 1. Scaling by 0 would collapse the matrix and
                    ' make every point coincide.
                    Case 0, 1
                    Case Else
                        Grafix.Scale(ZoomOf, ZoomOf)
                End Select

                'Flip
                Select Case xGradient
                    ' Mirrors vertically inside the path bounds, so y maps to 2Y+H-y. With bounds
                    ' Y=10 and H=20, y=10 maps to 30 and y=30 maps to 10. Prepending makes the
                    ' flip act on points before the zoom scale.
                    Case 1
                        Dim FlipY As _
                            New Drawing2D.Matrix(1, 0, 0, -1, 0,  _
                            PathOf.GetBounds.Y + PathOf.GetBounds.Height)
                        FlipY.Translate(0, PathOf.GetBounds.Y, _
                            Drawing2D.MatrixOrder.Append)
                        Grafix.Multiply(FlipY, Drawing2D.MatrixOrder.Prepend)
                    ' Mirrors horizontally inside the path bounds, so x maps to 2X+W-x. With X=0
                    ' and W=100, x=0 maps to 100.
                    Case 2
                        Dim FlipX As New Drawing2D.Matrix( _
                            -1, 0, 0, 1, PathOf.GetBounds.X + PathOf.GetBounds.Width, 0)
                        FlipX.Translate(PathOf.GetBounds.X, 0, _
                            Drawing2D.MatrixOrder.Append)
                        Grafix.Multiply(FlipX, Drawing2D.MatrixOrder.Prepend)
                    ' Codes 0, 3 and 4, and any other unlisted value, leave the image unflipped.
                    Case 0, 3, 4
                End Select


                ' ShearCode holds two percentages where 100 means no shear. "120,100" gives a
                ' horizontal shear of 0.2 and no vertical shear. An empty part gives Val 0, which
                ' is a shear of -1.
                Dim PointOf() As String = Split(ShearCode, ",")
                Dim xShearX As Single = Val(PointOf(0)) / 100 - 1
                Dim xShearY As Single = Val(PointOf(1)) / 100 - 1


                Dim Point As New Rectangle(xOf, yOf, wOf, hOf)
                ' Rotation is about the centre of the target rectangle, and a value of 180 means
                ' no rotation, so 270 turns the image 90 degrees. RotateAt prepends, so the order
                ' on points is rotate, then flip, then zoom, then the appended shear.
                Grafix.RotateAt(RotationOf - 180, New PointF(xOf + (wOf / 2), yOf + (hOf / 2)))
                Grafix.Shear(xShearX, xShearY, MatrixOrder.Append)
                ' The same matrix transforms the caller's path in place and the Graphics. This
                ' keeps the path outline in line with the drawn pixels.
                PathOf.Transform(Grafix)
                GraphicsOf.Transform = Grafix
                Dim ImageOf As Bitmap = ImageBase(Key)
                Dim xa As Integer = xColor.ObjectFrame.Width
                If xa <> 1 Then
                    Dim jxOf As New Bitmap(ImageOf)
                    Dim jx As New Bitmap(ImageOf)
                    Dim gx As Graphics = Graphics.FromImage(jx)
                    gx.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
                    Dim FramePen As New Pen(Color.FromArgb(xColor.ObjectFrame.Color.A, xColor.ObjectFrame.Color.R, xColor.ObjectFrame.Color.G, xColor.ObjectFrame.Color.B))
                    ' The copy is colour-adjusted with the frame pen and drawn onto a second copy,
                    ' and that result is adjusted again. If xa is 3, a rectangle of (10,10,50,40)
                    ' becomes a frame rectangle of (7,7,56,46).
                    Dim AdjustOf As Image = ImageAdjustColor(jxOf, FramePen, True)
                    gx.DrawImage(AdjustOf, 0, 0)
                    Dim Point_Frame As New Rectangle(Point.X - xa, Point.Y - xa, Point.Width + xa * 2, Point.Height + xa * 2)
                    Dim FrameOf As Image = ImageAdjustColor(jx, FramePen, True)
                    GraphicsOf.DrawImage(FrameOf, Point_Frame)
                    ' Only the temporary bitmaps, Graphics and pen are disposed. ImageOf stays
                    ' because it belongs to ImageBase.
                    gx.Dispose()
                    FrameOf.Dispose()
                    jx.Dispose()
                    AdjustOf.Dispose()
                    jxOf.Dispose()
                    FramePen.Dispose()
                End If
                GraphicsOf.DrawImage(ImageOf, Point)
                ' Clears the transform so later drawing on the same Graphics is not rotated or
                ' sheared.
                GraphicsOf.ResetTransform()
                Grafix.Reset()
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Works like DrawImage, but instead of a frame it draws an optional glow and an optional
    ''' shadow behind the image. There is one difference: a flip here replaces Grafix outright, so
    ''' the zoom scale only survives when no flip is chosen.
    ''' </summary>
    Private Sub xDrawImage(ByVal GraphicsOf As Graphics, _
                                 ByVal PathOf As GraphicsPath, _
                                 ByVal Key As String, _
                                 ByVal CommandOf As String, _
                                 ByVal ShadowColor As Pen, _
                                 ByVal xOf As Integer, _
                                 ByVal yOf As Integer, _
                                 ByVal wOf As Integer, _
                                 ByVal hOf As Integer, _
                                 ByVal ShearCode As String, _
                                 ByVal StringOf As String, _
                                 ByVal RotationOf As Integer)
        Try
            If ImageBase.Contains(Key) = True Then
                ' CommandOf needs at least 17 comma-separated integer fields. Field 6 is the
                ' shadow direction, 7 the shadow distance, 13 the flip code, 14 the glow direction
                ' and 15 the glow size.
                Dim e() As String = Split(CommandOf, ",")
                Dim Grafix As New System.Drawing.Drawing2D.Matrix
                Dim ImageType As Integer = e(3)
                Dim ImageText As String = e(4)
                Dim ShadowOffset As Integer = e(6)
                Dim ShadowSize As Integer = e(7)
                Dim ShadowAngel As Integer = e(8)
                Dim xGradient As Integer = e(13)
                Dim GlowOffset As Integer = e(14)
                Dim GlowSize As Integer = e(15)
                Dim GlowAngel As Integer = e(16)

                'Angel
                Dim xPoint() As String = Split(ShearCode, ",")
                ' Uses the same percentage convention as DrawImage, so 100 gives zero shear.
                Dim xShearX As Single = Val(xPoint(0)) / 100 - 1
                Dim xShearY As Single = Val(xPoint(1)) / 100 - 1

                'Zoom
                Select Case ZoomOf
                    Case 0, 1
                    Case Else
                        Grafix.Scale(ZoomOf, ZoomOf)
                End Select

                'Flip
                Select Case xGradient
                    Case 1
                        Grafix = _
                            New Drawing2D.Matrix(1, 0, 0, -1, 0, PathOf.GetBounds.Y + PathOf.GetBounds.Height)
                        Grafix.Translate(0, PathOf.GetBounds.Y, Drawing2D.MatrixOrder.Append)
                    Case 2
                        Grafix = New Drawing2D.Matrix(-1, 0, 0, 1, PathOf.GetBounds.X + PathOf.GetBounds.Width, 0)
                        Grafix.Translate(PathOf.GetBounds.X, 0, Drawing2D.MatrixOrder.Append)
                    Case 0, 3, 4
                End Select

                Dim Point As New Rectangle(xOf, yOf, wOf, hOf)
                Grafix.RotateAt(RotationOf - 180, New PointF(xOf + (wOf / 2), yOf + (hOf / 2)))
                Grafix.Shear(xShearX, xShearY, MatrixOrder.Append)
                PathOf.Transform(Grafix)
                GraphicsOf.Transform = Grafix


                ' JumpOf and WarpOf are private copies that the glow and shadow effects may
                ' process. The original cached ImageOf is never altered.
                Dim ImageOf As Bitmap = ImageBase(Key)
                Dim JumpOf As New Bitmap(ImageOf)
                Dim PointFrame As New Rectangle(xOf, yOf, wOf, hOf)
                Dim JumpNew As Bitmap = JumpOf
                Dim PointNew As New Rectangle(xOf, yOf, wOf, hOf)

                'Glow
                Dim GlowOf As Integer = 5
                ' Directions 1 to 8 shift the glow a fixed 5 pixels right, left, down, up,
                ' down-right, down-left, up-right or up-left. Direction 9 grows the glow rectangle
                ' by 5 on every side, so (10,10,50,40) becomes (5,5,60,50). Other values keep the
                ' image rectangle.
                Select Case GlowOffset
                    Case 1
                        PointNew = New Rectangle(xOf + GlowOf, yOf, wOf, hOf)
                    Case 2
                        PointNew = New Rectangle(xOf - GlowOf, yOf, wOf, hOf)
                    Case 3
                        PointNew = New Rectangle(xOf, yOf + GlowOf, wOf, hOf)
                    Case 4
                        PointNew = New Rectangle(xOf, yOf - GlowOf, wOf, hOf)
                    Case 5
                        PointNew = New Rectangle(xOf + GlowOf, yOf + GlowOf, wOf, hOf)
                    Case 6
                        PointNew = New Rectangle(xOf - GlowOf, yOf + GlowOf, wOf, hOf)
                    Case 7
                        PointNew = New Rectangle(xOf + GlowOf, yOf - GlowOf, wOf, hOf)
                    Case 8
                        PointNew = New Rectangle(xOf - GlowOf, yOf - GlowOf, wOf, hOf)
                    Case 9
                        PointNew = New Rectangle(xOf - GlowOf, yOf - GlowOf, wOf + (GlowOf * 2), hOf + (GlowOf * 2))
                End Select

                If GlowOffset <> 0 Then
                    ' The key combines the image key, the glow size and the glow colour's ARGB. A
                    ' change to any of these builds a new glow bitmap instead of reusing a cached
                    ' one.
                    Dim GlowKey As String = "#" & Key & "|" & GlowSize & "|" & xColor.GlowColor.Color.A & "|" & xColor.GlowColor.Color.R & "|" & xColor.GlowColor.Color.G & "|" & xColor.GlowColor.Color.B
                    If ImageGlowBase.Contains(GlowKey) = False Then
                        ' The cache is never trimmed entry by entry. Once it holds more than 50
                        ' bitmaps, it is emptied completely before the new one is added.
                        If ImageGlowBase.Count > 50 Then ImageGlowBase.Clear()
                        Dim x As New Cratic.Technology.Bitmap32(JumpNew)
                        x.AdjustBrightness(-1)
                        ' Each channel of the glow colour is scaled to 0-1 before tinting, so
                        ' R=255 passes 1.0. GlowSize divided by 255 sets the transparency, so 128
                        ' gives about 0.5.
                        x.AdjustColors(xColor.GlowColor.Color.R / 255, xColor.GlowColor.Color.G / 255, xColor.GlowColor.Color.B / 255)
                        JumpNew = x.ImageTransparent(JumpNew, (Val(GlowSize) / 255))
                        ImageGlowBase.Add(JumpNew, GlowKey, , )
                    End If
                    ' The cached bitmap is fetched again, so a freshly built glow and an earlier
                    ' cached one are drawn the same way.
                    If ImageGlowBase.Contains(GlowKey) = True Then
                        JumpNew = ImageGlowBase(GlowKey)
                        GraphicsOf.DrawImage(JumpNew, PointNew)
                    End If
                End If

                'Shadow
                Dim WarpPoint As New Bitmap(ImageOf)
                Dim WarpOf As Bitmap = WarpPoint
                Dim WarpPointNew As New Rectangle(xOf, yOf, wOf, hOf)
                ' Uses the same nine direction codes as the glow, but the distance is ShadowSize
                ' instead of a fixed 5. With ShadowSize 4, direction 5 moves (10,10,50,40) to
                ' (14,14,50,40).
                Select Case ShadowOffset
                    Case 1
                        WarpPointNew = New Rectangle(xOf + ShadowSize, yOf, wOf, hOf)
                    Case 2
                        WarpPointNew = New Rectangle(xOf - ShadowSize, yOf, wOf, hOf)
                    Case 3
                        WarpPointNew = New Rectangle(xOf, yOf + ShadowSize, wOf, hOf)
                    Case 4
                        WarpPointNew = New Rectangle(xOf, yOf - ShadowSize, wOf, hOf)
                    Case 5
                        WarpPointNew = New Rectangle(xOf + ShadowSize, yOf + ShadowSize, wOf, hOf)
                    Case 6
                        WarpPointNew = New Rectangle(xOf - ShadowSize, yOf + ShadowSize, wOf, hOf)
                    Case 7
                        WarpPointNew = New Rectangle(xOf + ShadowSize, yOf - ShadowSize, wOf, hOf)
                    Case 8
                        WarpPointNew = New Rectangle(xOf - ShadowSize, yOf - ShadowSize, wOf, hOf)
                    Case 9
                        WarpPointNew = New Rectangle(xOf - ShadowSize, yOf - ShadowSize, wOf + (ShadowSize * 2), hOf + (ShadowSize * 2))
                End Select

                'Shadow
                If ShadowOffset <> 0 Then
                    ' Unlike the glow, the shadow's transparency comes from the alpha of the
                    ' ShadowColor pen. An alpha of 102 gives 0.4.
                    Dim ShadowKey As String = "#" & Key & "|" & ShadowSize & "|" & ShadowColor.Color.A & "|" & ShadowColor.Color.R & "|" & ShadowColor.Color.G & "|" & ShadowColor.Color.B
                    If ImageShadowBase.Contains(ShadowKey) = False Then
                        If ImageShadowBase.Count > 50 Then ImageShadowBase.Clear()
                        Dim y As New Cratic.Technology.Bitmap32(WarpPoint)
                        y.AdjustBrightness(-1)
                        y.AdjustColors(ShadowColor.Color.R / 255, ShadowColor.Color.G / 255, ShadowColor.Color.B / 255)
                        WarpPoint = y.ImageTransparent(WarpPoint, ShadowColor.Color.A / 255)
                        ImageShadowBase.Add(WarpPoint, ShadowKey, , )
                    End If
                    If ImageShadowBase.Contains(ShadowKey) = True Then
                        WarpPoint = ImageShadowBase(ShadowKey)
                        GraphicsOf.DrawImage(WarpPoint, WarpPointNew)
                    End If
                End If

                ' The main image is drawn last, so it covers whatever glow and shadow lie under
                ' it.
                GraphicsOf.DrawImage(ImageOf, PointFrame)
                ' JumpOf is disposed only when it did not end up as the cached glow bitmap itself.
                ' Disposing a bitmap the cache still holds would break later draws that reuse it.
                If GlowOffset = 0 OrElse JumpNew IsNot JumpOf Then JumpOf.Dispose()
                ' Follows the same rule as the glow, so a shadow bitmap held by ImageShadowBase is
                ' never disposed here.
                If ShadowOffset = 0 OrElse WarpPoint IsNot WarpOf Then WarpOf.Dispose()
                GraphicsOf.ResetTransform()
                Grafix.Reset()
            End If
        Catch ex As Exception

        End Try
    End Sub

#End Region

#Region "Image Reflection"


    ''' <summary>
    ''' Returns a new 32-bit ARGB bitmap the size of BmpOf, with every pixel's alpha multiplied by
    ''' OpacityPercentOf/100 through Matrix33 of a colour matrix. Values above 100 are capped, so 40
    ''' gives 0.4 of the original alpha and 150 keeps it unchanged. On Error Resume Next lets any
    ''' failing step be skipped.
    ''' </summary>
    Private Function FadeImage(ByVal BmpOf As Bitmap, ByVal OpacityPercentOf As Single) As Bitmap
2:      On Error Resume Next

3:      ' first make a new bitmap with the alpha blend
4:      Dim bmpAlpha As New Bitmap(
            BmpOf.Width, BmpOf.Height, PixelFormat.Format32bppArgb)
6:      OpacityPercentOf = Math.Min(OpacityPercentOf, 100)

7:      Using attr As New ImageAttributes()
8:          ' tweak the color matrix
9:          Dim ColorMatrix As New ColorMatrix()
10:         ColorMatrix.Matrix33 = OpacityPercentOf / 100
11:         attr.SetColorMatrix(ColorMatrix)

12:         ' draw a std image so BmpOf -> bmpAplha
13:         Dim destPoints() As PointF = {
                New Point(0, 0), New Point(BmpOf.Width, 0),
                New Point(0, BmpOf.Height)}
16:         Using gr As Graphics = Graphics.FromImage(bmpAlpha)
17:             gr.Clear(Color.Transparent)
18:             gr.DrawImage(BmpOf, destPoints,
                    New RectangleF(PointF.Empty, BmpOf.Size),
                    GraphicsUnit.Pixel, attr
                )
22:         End Using
23:     End Using

24:     Return bmpAlpha

    End Function

    ''' <summary>
    ''' Builds a vertically flipped, wOf by hOf copy of ImageOf whose alpha drops a little more on
    ''' each row. Each pixel's alpha becomes its source alpha minus the row's reduction, clamped to
    ''' 0-100, so the reflection is never more than 100 of 255 opaque. Optionally the result is laid
    ''' over a solid background.
    ''' </summary>
    Public Function ImageReflection(ByVal ImageOf As Bitmap,
                                    ByVal wOf As Integer,
                                    ByVal hOf As Integer,
                                    ByVal BackColorOf As Pen,
                                    ByVal DrawBackColorOf As Boolean) As Bitmap
        On Error Resume Next
        ' Taller images fade more slowly per row. A height of 500 uses 4 per row, over 1000 uses
        ' 1, and 400 or less uses 5.
        Dim StepOf As Integer = 5
        Select Case hOf
            Case Is > 1000
                StepOf = 1
            Case Is > 800
                StepOf = 2
            Case Is > 600
                StepOf = 3
            Case Is > 400
                StepOf = 4
        End Select
        Dim FlipOf As New Bitmap(ImageOf)
        ' Rotating 180 and then flipping on X amounts to a vertical flip, so the source's bottom
        ' row becomes row 0.
        FlipOf.RotateFlip(RotateFlipType.Rotate180FlipX)
        ImageReflection = New Bitmap(wOf, hOf)
        Dim CountOf As Long = wOf * hOf
        Dim xPos As Integer = 0
        Dim yPos As Integer = 0
        Dim PixelOf As Color = Nothing
        Dim AlphaOf As Integer = 0
        ' One loop walks the pixels row by row. Each row takes wOf pixel passes plus one pass that
        ' moves to the next row, so CountOf+hOf covers every row. The loop exits once yPos reaches
        ' hOf.
        For LoopOf As Long = 0 To CountOf + hOf
            Select Case xPos
                Case Is > wOf - 1
                    xPos = 0
                    yPos += 1
                    ' The reduction grows by StepOf per row and stops at 255. With step 5 and a
                    ' fully opaque pixel, row 20 gives 255-100 clamped to 100, while row 40 gives
                    ' 55.
                    Select Case AlphaOf
                        Case Is > 255
                            AlphaOf = 255
                        Case Else
                            AlphaOf += StepOf
                    End Select
                Case Else
                    ' Reads the flipped copy at the output coordinates, so wOf and hOf are
                    ' expected to fit within ImageOf.
                    PixelOf = FlipOf.GetPixel(xPos, yPos)
                    Dim ValueOf As Integer = PixelOf.A - AlphaOf
                    Select Case ValueOf
                        Case Is < 0
                            ValueOf = 0
                        Case Is > 100
                            ValueOf = 100
                    End Select
                    ImageReflection.SetPixel(xPos, yPos, Color.FromArgb(ValueOf, PixelOf.R, PixelOf.G, PixelOf.B))
                    xPos += 1
            End Select
            Select Case yPos
                Case Is > hOf - 1
                    Exit For
            End Select
        Next
        FlipOf.Dispose()
        ' The pen's brush fills one pixel past each edge, so the background covers the whole
        ' bitmap before the reflection is drawn over it. The result then replaces the returned
        ' bitmap.
        If DrawBackColorOf = True Then
            Dim BackOf As New Bitmap(wOf, hOf)
            Dim BackGraphics As Graphics = Graphics.FromImage(BackOf)
            BackGraphics.FillRectangle(BackColorOf.Brush, -1, -1, wOf + 2, hOf + 2)
            BackGraphics.DrawImage(ImageReflection, 0, 0)
            BackGraphics.Dispose()
            ImageReflection.Dispose()
            ImageReflection = BackOf
        End If
    End Function

    ''' <summary>
    ''' Copies ImageOf into a wOf by hOf bitmap with an alpha ramp chosen by AngelOf. Mode 0 fades
    ''' in from the top, 1 fades out at the bottom, 2 fades in from the left and 3 fades out at the
    ''' right. Any other value leaves the alpha at 0, which gives a fully transparent image.
    ''' </summary>
    Public Function ImageFade(ByVal ImageOf As Bitmap,
                              ByVal wOf As Integer,
                              ByVal hOf As Integer,
                              ByVal BackColorOf As Pen,
                              ByVal DrawBackColorOf As Boolean,
                              ByVal AngelOf As Integer) As Bitmap
        On Error Resume Next
        Dim StepOf As Integer = 5
        Select Case hOf
            Case Is > 1000
                StepOf = 1
            Case Is > 800
                StepOf = 2
            Case Is > 600
                StepOf = 3
            Case Is > 400
                StepOf = 4
        End Select
        ' The ramp spans 255/StepOf rows or columns. Step 5 gives 51 and step 4 gives 64, and the
        ' height-based StepOf also sets the width ramp.
        Dim HeightStep As Integer = CInt(255 / StepOf)
        ' With hOf 300 and step 5, the limit is 249. Mode 1 then lowers the alpha from row 250 on,
        ' reaching 5 at row 299.
        Dim HeightLimit As Integer = hOf - HeightStep
        Dim WidthStep As Integer = CInt(255 / StepOf)
        Dim WidthLimit As Integer = wOf - WidthStep
        Dim SourceOf As New Bitmap(ImageOf)
        ImageFade = New Bitmap(wOf, hOf)
        Dim CountOf As Long = wOf * hOf
        Dim xPos As Integer = 0
        Dim yPos As Integer = 0
        Dim PixelOf As Color = Nothing
        Dim AlphaOf As Integer = 0
        Select Case AngelOf
            Case 0
                AlphaOf = 0
            Case 1
                AlphaOf = 255
            Case 2
                AlphaOf = 0
            Case 3
                AlphaOf = 255
        End Select
        For LoopOf As Long = 0 To CountOf + hOf
            Select Case xPos
                Case Is > wOf - 1
                    xPos = 0
                    yPos += 1
                    Select Case AngelOf
                        Case 0
                            ' Mode 0 adds StepOf per row from 0, so row 0 is transparent and the
                            ' image is fully opaque from about row 51 with step 5.
                            AlphaOf += StepOf
                        Case 1
                            Select Case yPos
                                Case Is > HeightLimit
                                    AlphaOf -= StepOf
                            End Select
                        Case 2
                            ' Modes 2 and 3 restart the alpha on every row, because their ramp
                            ' runs across columns, not down rows.
                            AlphaOf = 0
                        Case 3
                            AlphaOf = 255
                    End Select
                    Select Case AlphaOf
                        Case Is > 255
                            AlphaOf = 255
                        Case Is < 0
                            AlphaOf = 0
                    End Select
                Case Else
                    Select Case AngelOf
                        ' Mode 2 raises the alpha by StepOf before each pixel, so the first column
                        ' is 5 with step 5 and reaches 255 near column 51. Past WidthLimit it is
                        ' forced to 255.
                        Case 2
                            Select Case xPos
                                Case Is > WidthLimit
                                    AlphaOf = 255
                                Case Else
                                    AlphaOf += StepOf
                            End Select
                        Case 3
                            ' Mode 3 keeps 255 until WidthLimit and then lowers it per column.
                            ' With wOf 300 and step 5, column 250 is 250 and column 299 is 5.
                            Select Case xPos
                                Case Is > WidthLimit
                                    AlphaOf -= StepOf
                                Case Else
                                    AlphaOf = 255
                            End Select
                    End Select
                    Select Case AlphaOf
                        Case Is > 255
                            AlphaOf = 255
                        Case Is < 0
                            AlphaOf = 0
                    End Select
                    PixelOf = SourceOf.GetPixel(xPos, yPos)
                    ' At 255 the source alpha is kept. Below that, AlphaOf replaces the
                    ' source alpha outright rather than scaling it, so transparent source pixels
                    ' inside the ramp become partly visible.
                    Select Case AlphaOf
                        Case 0
                            ImageFade.SetPixel(xPos, yPos, Color.FromArgb(0, PixelOf.R, PixelOf.G, PixelOf.B))
                        Case 255
                            ImageFade.SetPixel(xPos, yPos, Color.FromArgb(PixelOf.A, PixelOf.R, PixelOf.G, PixelOf.B))
                        Case Else
                            ImageFade.SetPixel(xPos, yPos, Color.FromArgb(AlphaOf, PixelOf.R, PixelOf.G, PixelOf.B))
                    End Select
                    xPos += 1
            End Select
            Select Case yPos
                Case Is > hOf - 1
                    Exit For
            End Select
        Next
        SourceOf.Dispose()
        ' Applies the same optional background fill as ImageReflection, replacing the returned
        ' bitmap with the composite.
        If DrawBackColorOf = True Then
            Dim BackOf As New Bitmap(wOf, hOf)
            Dim BackGraphics As Graphics = Graphics.FromImage(BackOf)
            BackGraphics.FillRectangle(BackColorOf.Brush, -1, -1, wOf + 2, hOf + 2)
            BackGraphics.DrawImage(ImageFade, 0, 0)
            BackGraphics.Dispose()
            ImageFade.Dispose()
            ImageFade = BackOf
        End If
    End Function

#End Region

#Region "Calendar Add"

    ''' <summary>
    ''' Renders the current calendar settings into an image, then either appends it as a new object
    ''' or replaces object IndexOf, and stores the month and year in that object's field 68.
    ''' CalendarWorking and the wait cursor mark the operation while it runs, and On Error Resume
    ''' Next lets the final reset lines run after a failing step.
    ''' </summary>
    Public Sub CalendarAdd(ByVal AddOf As Boolean, ByVal IndexOf As Integer)
        On Error Resume Next
        Select Case CalendarWorking
            Case False
                CalendarWorking = True
            Case True
        End Select
        My.Forms.frmMain.PreventMouse = True
        Cursor.Current = Cursors.WaitCursor
        Dim CalendarOf As New cCalendar
        ' The module-level CalendarFontStyle is refreshed as well, and the calendar receives its
        ' own Font built from the same name, size and style.
        CalendarFontStyle = New Font(CalendarTextName, CalendarTextSize, CalendarTextStyle, GraphicsUnit.Point)
        CalendarOf.CalendarTextStyle = New Font(CalendarTextName, CalendarTextSize, CalendarTextStyle, GraphicsUnit.Point)
        CalendarOf.CalendarShowWeek = CalendarShowWeek
        CalendarOf.CalendarShowToday = CalendarShowToday
        CalendarOf.CalendarShowYear = CalendarShowYear
        CalendarOf.CalendarShowMonth = CalendarShowMonth
        CalendarOf.CalendarImagePath = CalendarImagePath
        CalendarOf.CalendarTransparent = CalendarTransparent
        CalendarOf.CalendarSquadBloks = CalendarSquadBloks
        CalendarOf.CalendarRoundBloks = CalendarRoundBloks
        ' An empty board style leaves the calendar's default. Any other value is passed through
        ' CalendarLayoutChange first.
        Select Case CalendarBoardStyle
            Case ""
            Case Else
                CalendarOf.CalendarBoardStyle = CStr(CalendarLayoutChange(CalendarBoardStyle))
        End Select
        CalendarOf.CalendarBackColor.Color = CalendarBackColor.Color
        CalendarOf.CalendarYearColor.Color = CalendarYearColor.Color
        CalendarOf.CalendarDayColor.Color = CalendarDayColor.Color
        CalendarOf.CalendarDateColor.Color = CalendarDateColor.Color
        CalendarOf.CalendarBlockColor.Color = CalendarBlockColor.Color
        ' The code takes field 0 of the measure result as the width and field 1 as the height. If
        ' "0000" measures 40 wide, each row is 40 and the calendar is 320 wide, which is 8 cells.
        Dim MeasureOf() As String = Split(CStr(GraphicsTextMeasure("0000")), "|")
        Dim RowWidth As Integer = CInt(MeasureOf(0))
        CalendarOf.CalendarRowWidth = RowWidth
        MeasureOf = Split(CStr(GraphicsTextMeasure("0")), "|")
        Dim RowHeight As Integer = CInt(MeasureOf(1))
        CalendarOf.CalendarRowHeight = RowHeight
        CalendarOf.CalendarWidth = RowWidth * 8
        CalendarOf.CalendarHeight = RowHeight * 8
        Dim CalendarImage As Bitmap = CalendarOf.CreateCalendar(CalendarMonthMumber, CInt(CalendarTextYear))
        ' The fixed temporary file is deleted first, so the Exists check after saving reflects
        ' only this render's PNG.
        Dim TempOf As String = Path.Combine(Path.GetTempPath(), "XCDGFT.dat")
        If File.Exists(TempOf) = True Then
            File.Delete(TempOf)
        End If
        CalendarImage.Save(TempOf, ImageFormat.Png)
        CalendarImage.Dispose()
        If File.Exists(TempOf) = True Then
            If AddOf = True Then
                Select Case SelectedOf
                    ' With nothing selected, the new object's index is taken as ObjectBase.Count
                    ' before GuideImage adds the image with index -99. The new object then becomes
                    ' the selection.
                    Case -1
                        IndexOf = ObjectBase.Count
                        My.Forms.frmMain.GuideImage(TempOf, True, -99, True)
                        SyncWait(10)
                        ' Field 68 receives the month number and year joined by a comma, which
                        ' NotInUse_CalendarSetStyle later splits back apart.
                        ObjectChange(IndexOf, 68, CStr(CalendarMonthMumber) & "," & CalendarTextYear, True)
                        SelectedOf = IndexOf
                    Case Else
                        Dim PartOf() As String = Split(CStr(ObjectBase(IndexOf)), "|")
                        ' With a selection, the image of object IndexOf is replaced and its field
                        ' 68 is rewritten. The object is chosen by the IndexOf argument, not by
                        ' SelectedOf.
                        My.Forms.frmMain.GuideImage(TempOf, True, IndexOf, True)
                        SyncWait(10)
                        ObjectChange(IndexOf, 68, CStr(CalendarMonthMumber) & "," & CalendarTextYear, True)
                End Select
            End If
        End If
        Cursor.Current = Cursors.Default
        CalendarWorking = False
    End Sub

    ''' <summary>
    ''' Sets the board style and, for a real index, reads field 68 of that object. A value of "0"
    ''' stops there. Otherwise the month and year are parsed back into the calendar settings and the
    ''' calendar is re-rendered. CalendarAdd's SelectedOf check still decides whether it appends or
    ''' replaces.
    ''' </summary>
    Public Sub NotInUse_CalendarSetStyle(ByVal StringOf As String, ByVal IndexOf As Integer)
        On Error Resume Next
        ' The style is stored even when IndexOf is -1, so the next CalendarAdd call uses it.
        CalendarBoardStyle = StringOf
        If IndexOf <> -1 Then
            SyncWait(10)
            Dim PartOf() As String = Split(CStr(ObjectBase(IndexOf)), "|")
            Dim CalendarCode As String = PartOf(68)
            If CalendarCode = "0" Then Exit Sub
            Dim DateOf() As String = Split(CalendarCode, ",")
            CalendarMonthMumber = CInt(DateOf(0))
            CalendarTextYear = DateOf(1)
            CalendarAdd(True, IndexOf)
        End If
    End Sub

#End Region

End Module
