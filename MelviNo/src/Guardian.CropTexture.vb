' Draws the crop selection, a logo overlay, framed color swatches and texture fills on a drawing
' surface, and manages the texture cache and pattern settings. The mouse handlers write a drag
' into the shared CropStartX/Y and CropEndX/Y fields in the order down, move, up, and
' CropDrawStyle reads those fields while painting to draw the selection and store it in
' RectangleOf. Textures are loaded once into TextureBase under their source string. DrawTexture
' then tiles or clips them into paths, TextureCopy and TextureGet flatten them onto white, and
' TextureGenerate builds a pattern bitmap from shared fields that TextureSetColorSettings parses
' and TextureGetColorSettings serializes. Each routine runs under On Error Resume Next, so a
' failing statement is skipped and the routine carries on.
Option Strict Off
Option Explicit On
Imports System.Drawing.Drawing2D

Partial Module Guardian

    ''' <summary>
    ''' Draws four layers with DrawObject, then handles the logo layer aOf on its own according to
    ''' the shared LogoImage value.
    ''' </summary>
    Private Sub ImplanteOfDraw(ByVal GraphicsOf As Graphics, ByVal aOf As String, ByVal bOf As String, ByVal cOf As String, ByVal dOf As String, ByVal eOf As String)

        On Error Resume Next

        ' These four layers are drawn on every call and ahead of the logo, so the logo ends up on
        ' top of them.
        DrawObject(GraphicsOf, bOf, True, False)
        DrawObject(GraphicsOf, cOf, True, False)
        DrawObject(GraphicsOf, dOf, True, False)
        DrawObject(GraphicsOf, eOf, True, False)

        ' "0" draws no logo and "1" draws aOf like the other layers. Any other value is treated as
        ' an image source that is loaded and placed at the position stored in aOf.
        Select Case LogoImage
            Case "0"
            Case "1"
                DrawObject(GraphicsOf, aOf, True, False)
            Case Else
                Dim Items() As String
                Dim ObjImage As Bitmap
                Dim ObjPath As String, ObjOf As String
                Dim ObjFormat As Drawing.Imaging.ImageFormat

                ObjPath = LogoImage
                ' The logo is loaded at a fixed 32 by 32 size, which matches the size DrawImage
                ' uses below.
                ObjImage = New Bitmap(ImageSetStream(ObjPath, 32, 32, False))
                ' aOf is a "|"-separated record: fields 3 and 4 give the top-left corner and field
                ' 11 gives the orientation code. If the record has fewer than 12 fields, the index
                ' error is skipped and the default values stay in place.
                Items = Split(aOf, "|")
                Dim aX As Integer = Items(3)
                Dim aY As Integer = Items(4)
                ObjOf = Items(11)
                Select Case ObjOf
                    ' Only the code "-20" changes the image, turning it upside down. All other
                    ' codes draw it as loaded.
                    Case "-20"
                        ObjImage.RotateFlip(RotateFlipType.Rotate180FlipNone)
                End Select
                GraphicsOf.DrawImage(ObjImage, aX, aY, 32, 32)
                ObjImage.Dispose()

        End Select

    End Sub

    ''' <summary>
    ''' Draws a framed swatch from the outside in, either as an ellipse or as a rectangle.
    ''' </summary>
    Public Sub DrawColorLayout(ByVal Obj As Object, ByVal GraphicsOf As Graphics, ByVal GroundColorOf As Pen, ByVal EdgeColorOf As Pen, ByVal xOf As Integer, ByVal yOf As Integer, ByVal wOf As Integer, ByVal hOf As Integer, ByVal AsEllipse As Boolean)

        On Error Resume Next

        GraphicsOf.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        GraphicsOf.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
        Dim OB As Rectangle = New Rectangle(xOf, yOf, wOf, hOf)
        Select Case AsEllipse
            Case True

                ' Layering example with x=10 and w=40: white fills 10..50, then the ground color
                ' fills from 14 with width 33 and gets an edge, which leaves a white rim of about
                ' 4 pixels around it.
                GraphicsOf.FillEllipse(Brushes.White, OB)
                GraphicsOf.FillEllipse(GroundColorOf.Brush, xOf + 4, yOf + 4, wOf - 7, hOf - 7)
                GraphicsOf.DrawEllipse(EdgeColorOf, xOf + 4, yOf + 4, wOf - 7, hOf - 7)

                ' A 2-pixel ring in the parent control's back color, drawn at inset 3, separates
                ' the swatch from the LineColor outline drawn at inset 2.
                Dim MyPen = New Pen(Color.FromArgb(Obj.Parent.BackColor.R, Obj.Parent.BackColor.G, Obj.Parent.BackColor.B), 2)
                GraphicsOf.DrawEllipse(MyPen, xOf + 3, yOf + 3, wOf - 5, hOf - 5)
                MyPen.Dispose()
                GraphicsOf.DrawEllipse(frmMain.LineColor, xOf + 2, yOf + 2, wOf - 3, hOf - 3)

            Case Else

                ' The rectangle branch follows the same inset steps as the ellipse branch but has
                ' no ring in the parent's color.
                GraphicsOf.FillRectangle(Brushes.White, OB)
                GraphicsOf.FillRectangle(GroundColorOf.Brush, xOf + 4, yOf + 4, wOf - 7, hOf - 7)
                GraphicsOf.DrawRectangle(EdgeColorOf, xOf + 4, yOf + 4, wOf - 7, hOf - 7)

                Dim MyPen As Pen = New Pen(Color.FromArgb(Obj.Parent.BackColor.R, Obj.Parent.BackColor.G, Obj.Parent.BackColor.B))
                GraphicsOf.DrawRectangle(frmMain.LineColor, xOf + 2, yOf + 2, wOf - 3, hOf - 3)

        End Select

    End Sub

    ''' <summary>
    ''' Paints the current selection from the shared crop fields and stores its normalized bounds in
    ''' RectangleOf. MarkOf replaces the selection with the whole control.
    ''' </summary>
    Public Sub CropDrawStyle(ByVal Obj As Object, ByVal e As PaintEventArgs, Optional ByVal MarkOf As Boolean = False)

        On Error Resume Next

        ' Nothing is drawn before a drag has produced an end point: CropMouseDown sets both end
        ' values to 0, and these checks reject that.
        Select Case CropStartX : Case Is < 0 : Exit Sub : End Select
        Select Case CropStartY : Case Is < 0 : Exit Sub : End Select
        Select Case CropEndX : Case Is < 1 : Exit Sub : End Select
        Select Case CropEndY : Case Is < 1 : Exit Sub : End Select

        ' This override comes after the checks, so it only applies once some valid selection
        ' already exists.
        Select Case MarkOf
            Case True

                Cursor.Current = Cursors.Cross
                CropStartX = 0
                CropStartY = 0
                CropEndX = Obj.Width
                CropEndY = Obj.Height

        End Select

        Dim X1 As Integer = CropStartX
        Dim Y1 As Integer = CropStartY
        ' The end is made inclusive by one pixel, so a drag from 0 to 100 yields X2 = 99 and a
        ' width of 99.
        Dim X2 As Integer = CropEndX - 1
        Dim Y2 As Integer = CropEndY - 1
        Dim WW As Integer = CropEndX - CropStartX
        Dim WH As Integer = CropEndY - CropStartY
        ' Removing the minus sign from the text form gives the absolute size, so a drag to the
        ' left or upward still passes the minimum-size test.
        WW = Replace(WW, "-", "")
        WH = Replace(WH, "-", "")

        ' Selections smaller than 5 pixels on either side are not drawn, and RectangleOf keeps its
        ' previous value.
        Select Case WW
            Case Is < 5 : Exit Sub
        End Select

        Select Case WH
            Case Is < 5 : Exit Sub
        End Select

        ' A solid white outline is drawn first and a black dashed outline over it, so the gaps in
        ' the dashes show white and the border stays visible on both dark and light backgrounds.
        Dim Pen0 As New Pen(Color.FromArgb(255, 255, 255), 1.0F)
        Dim Pen1 As New Pen(Color.FromArgb(0, 0, 0), 1.0F)
        Dim GB As New Pen(Color.FromArgb(25, 255, 255, 255), 1.0F)
        Pen1.DashStyle = Drawing2D.DashStyle.Dash

        ' Min and Abs normalize the corners, so the rectangle is the same whichever direction the
        ' drag went.
        RectangleOf = New Rectangle(Math.Min(X1, X2), Math.Min(Y1, Y2), Math.Abs(X1 - X2), Math.Abs(Y1 - Y2))

        Dim O As Rectangle = New Rectangle(Math.Min(X1, X2), Math.Min(Y1, Y2), Math.Abs(X1 - X2), Math.Abs(Y1 - Y2))

        ' Only when the selection starts at 0,0 and matches the control's size exactly is it made
        ' one pixel smaller. DrawRectangle covers width + 1 pixels, so without this the right and
        ' bottom edges would fall outside the control.
        Select Case O.X
            Case 0
                Select Case O.Y
                    Case 0
                        Select Case O.Width
                            Case Obj.Width
                                Select Case O.Height
                                    Case Obj.Height
                                        O = New Rectangle(0, 0, O.Width - 1, O.Height - 1)
                                End Select
                        End Select
                End Select
        End Select

        ' The fill is white at alpha 25, which lightens the selected area slightly without hiding
        ' it.
        e.Graphics.FillRectangle(GB.Brush, O)
        e.Graphics.DrawRectangle(Pen0, O)
        e.Graphics.DrawRectangle(Pen1, O)
        Pen0.Dispose()
        Pen1.Dispose()
        GB.Dispose()

    End Sub
    ''' <summary>
    ''' Starts a left-button drag by resetting all four crop fields and recording the anchor point.
    ''' Other buttons leave the selection unchanged.
    ''' </summary>
    Public Sub CropMouseDown(ByVal Obj As Object, ByVal e As MouseEventArgs)

        On Error Resume Next

        Select Case e.Button
            Case MouseButtons.Left

                ' The end values are left at 0, so CropDrawStyle draws nothing until the mouse
                ' moves.
                CropStartX = 0
                CropStartY = 0
                CropEndX = 0
                CropEndY = 0

                CropStartX = e.X
                CropStartY = e.Y

                Cursor.Current = Cursors.Cross

        End Select

    End Sub

    ''' <summary>
    ''' Updates the drag end while the left button is held and clamps it to the control's area.
    ''' </summary>
    Public Sub CropMouseMove(ByVal Obj As Object, ByVal e As MouseEventArgs)

        On Error Resume Next

        Select Case e.Button
            Case MouseButtons.Left

                CropEndX = e.X
                CropEndY = e.Y

                Select Case CropEndX
                    ' A negative value is clamped to 1 rather than 0, because CropDrawStyle treats
                    ' an end below 1 as no selection.
                    Case Is < 0 : CropEndX = 1
                    Case Is > Obj.Width : CropEndX = Obj.Width
                End Select

                Select Case CropEndY
                    Case Is < 0 : CropEndY = 1
                    Case Is > Obj.Height : CropEndY = Obj.Height
                End Select

        End Select

    End Sub

    ''' <summary>
    ''' Records the final end point with the same clamping as CropMouseMove and restores the normal
    ''' cursor.
    ''' </summary>
    Public Sub CropMouseUp(ByVal Obj As Object, ByVal e As MouseEventArgs)

        On Error Resume Next

        Select Case e.Button
            Case MouseButtons.Left

                CropEndX = e.X
                CropEndY = e.Y

                Select Case CropEndX
                    Case Is < 0 : CropEndX = 1
                    Case Is > Obj.Width : CropEndX = Obj.Width
                End Select

                Select Case CropEndY
                    Case Is < 0 : CropEndY = 1
                    Case Is > Obj.Height : CropEndY = Obj.Height
                End Select

                Cursor.Current = Cursors.Default

        End Select

    End Sub

    ''' <summary>
    ''' Fills a path with a cached texture, using the shared xStyle.TextureCode to choose between
    ''' tiling and stretching. The value "0" means no texture.
    ''' </summary>
    Private Sub DrawTexture(ByVal GraphicsOf As Graphics, ByVal PathOf As Drawing2D.GraphicsPath, ByVal TextureObject As String, ByVal RotationOf As Integer)

        On Error Resume Next

        Select Case TextureObject
            Case "0"
                Exit Sub
        End Select

        Dim D As System.Drawing.Drawing2D.GraphicsPath
        Dim Tx As System.Drawing.Image
        Dim Br As TextureBrush
        Dim tg As System.Drawing.Image

        ' Each texture is loaded only the first time its source string is used, and later calls
        ' reuse the cached image under that same key.
        If TextureBase.Contains(TextureObject) = False Then
            tg = ImageSetStream(TextureObject, 0, 0, False)
            TextureBase.Add(tg, TextureObject)
        End If

        D = New GraphicsPath(FillMode.Alternate)
        ' The clone replaces the new empty path, so the rectangle added in case 1 never changes
        ' the caller's path.
        D = PathOf.Clone
        Tx = TextureBase(TextureObject)
        Br = New TextureBrush(Tx, WrapMode.TileFlipXY)

        ' Code 0 tiles the texture with mirrored copies, so neighboring tiles meet without hard
        ' seams. Code 1 stretches one copy of the texture over the path's bounding box.
        Select Case xStyle.TextureCode
            Case 0
                GraphicsOf.FillPath(Br, D)
                Br.Dispose()
            Case 1
                Dim WF As New Bitmap(Tx.Width - 0, Tx.Height - 0)
                Dim GF As Graphics = Graphics.FromImage(WF)
                GF.DrawImage(Tx, New System.Drawing.Point(0, 0))
                Dim NewRegion As Rectangle = New Rectangle(CInt(PathOf.GetBounds.X), CInt(PathOf.GetBounds.Y), CInt(PathOf.GetBounds.Width), CInt(PathOf.GetBounds.Height))
                ' With even-odd filling, the shape's interior is enclosed twice and drops out of
                ' the region, so excluding the region removes only the part of the bounding box
                ' outside the shape. The stretched image then appears only inside the shape.
                D.AddRectangle(NewRegion)
                GraphicsOf.ExcludeClip(New Region(D))
                GraphicsOf.DrawImage(WF, NewRegion)
                GraphicsOf.ResetClip()
                ' The clip and the transform are both reset, which also clears any transform the
                ' caller set on this Graphics.
                GraphicsOf.ResetTransform()
                GF.Dispose()
                WF.Dispose()
                Br.Dispose()

        End Select

    End Sub
    ''' <summary>
    ''' Puts a cached texture on the clipboard as a bitmap flattened onto white. Keys that are not
    ''' in the cache do nothing.
    ''' </summary>
    Public Sub TextureCopy(ByVal Key As String)

        On Error Resume Next

        Select Case TextureBase.Contains(Key)
            Case True

                Dim Z As Bitmap
                Dim Bmp As Image = TextureBase(Key)
                Dim Bp As Bitmap = New Bitmap(Bmp)
                Dim pb = Graphics.FromImage(Bp)
                pb.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
                pb.TextRenderingHint = System.Drawing.Text.TextRenderingHint.ClearTypeGridFit
                ' Clearing to white and then redrawing the source turns transparent areas white in
                ' the copied image.
                pb.Clear(Color.White)
                pb.DrawImage(Bmp, 0, 0, Bmp.Width, Bmp.Height)
                Z = New Bitmap(Bp, Bmp.Width, Bmp.Height)
                pb.Dispose()
                Bp.Dispose()
                My.Computer.Clipboard.Clear()
                My.Computer.Clipboard.SetImage(Z)

        End Select

    End Sub

    ''' <summary>
    ''' Returns a white-backed copy of a cached texture, or Nothing when the key is not cached.
    ''' </summary>
    Public Function TextureGet(ByVal Key As String) As Bitmap

        On Error Resume Next

        Dim Z As Image = Nothing

        Select Case TextureBase.Contains(Key)
            Case True
                Z = TextureBase(Key)
                Dim Bp As Bitmap = New Bitmap(Z)
                Dim pb = Graphics.FromImage(Bp)
                pb.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
                pb.TextRenderingHint = System.Drawing.Text.TextRenderingHint.ClearTypeGridFit
                pb.Clear(Color.White)
                pb.DrawImage(Z, 0, 0, Z.Width, Z.Height)
                Z = New Bitmap(Bp, Z.Width, Z.Height)
        End Select

        Return Z

    End Function

    ''' <summary>
    ''' Builds a pattern bitmap the size of ImageSource by laying shapes or ImageClips copies in
    ''' staggered rows, using TextureDistance as the gap and TextureBackColor and TextureObjectColor
    ''' as the colors.
    ''' </summary>
    Public Function TextureGenerate(ByVal CodeOf As String, ByVal ShapeWidth As Integer, ByVal ShapeHeight As Integer, ByVal ShapeOf As String, ByVal RandomOf As Integer, ByVal ImageSource As Bitmap, ByVal ImageClips As Bitmap, Optional ByVal ImageMethod As Integer = 0) As Bitmap

        On Error Resume Next

        Cursor.Current = Cursors.WaitCursor

        Dim ImageCount As Integer = ImageSource.Width * ImageSource.Height
        Dim ImageLine As Integer = 0

        Dim X As Integer = TextureDistance
        Dim Y As Integer = TextureDistance

        Dim uwid As Integer = ShapeWidth
        Dim uhei As Integer = ShapeHeight

        Dim bmp As Bitmap = New Bitmap(ImageSource.Width, ImageSource.Height)
        Dim G As Graphics = Graphics.FromImage(bmp)
        G.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
        G.TextRenderingHint = System.Drawing.Text.TextRenderingHint.ClearTypeGridFit

        Dim GraphicsMatrix As Drawing2D.Matrix = New Drawing2D.Matrix

        Dim GraphicsPathOf As Drawing2D.GraphicsPath = New GraphicsPath(FillMode.Winding)

        ' Draw background

        G.FillRectangle(TextureBackColor.Brush, -5, -5, ImageSource.Width + 10, ImageSource.Height + 10)

        Dim Xp As Integer
        Dim Yp As Integer

        ' ImageCount only caps the loop. In practice it ends when Y passes the bottom edge.
        For i As Long = 0 To ImageCount

            Select Case ImageMethod
                Case 1
                    ' Each item is shifted up-left by half the shape width and half the gap around
                    ' the current point. The vertical shift also uses ShapeWidth.
                    Xp = CInt((X - (ShapeWidth / 2)) - (TextureDistance / 2))
                    Yp = CInt((Y - (ShapeWidth / 2)) - (TextureDistance / 2))
                    G.DrawImage(ImageClips, Xp, Yp, ShapeWidth, ShapeHeight)
                Case Else
                    ' In shape mode, shapes are only added to one shared path here, and the whole
                    ' path is filled in a single step after the loop.
                    CalvaVexFusion.ShapesUniverse(CodeOf, GraphicsPathOf, CSng((X - (ShapeWidth / 2)) - (TextureDistance / 2)), CSng((Y - (ShapeWidth / 2)) - (TextureDistance / 2)), ShapeWidth, ShapeHeight, ShapeOf & ",0,0,0,0,4,2,0,0")
            End Select

            ' RandomOf 0 skips the size variation entirely, which also avoids a Mod by zero.
            If RandomOf = 0 Then
                'No Transformations needed
            Else
                ' Sizes change relative to the current size, and case 0 restores the originals.
                ' Example with RandomOf 3 and width 30: i=0 stays 30, i=1 gives 20, i=2 gives 30,
                ' i=3 resets to 30. The new size applies to the next item and to the next step.
                Select Case i Mod CLng(RandomOf)
                    Case 0
                        ShapeWidth = uwid
                        ShapeHeight = uhei
                    Case 1
                        ShapeWidth = CInt(ShapeWidth / 1.5)
                        ShapeHeight = CInt(ShapeHeight / 1.5)
                    Case 2
                        ShapeWidth = CInt(ShapeWidth * 1.5)
                        ShapeHeight = CInt(ShapeHeight * 1.5)
                    Case 3
                        ShapeWidth = CInt(ShapeWidth / 2)
                        ShapeHeight = CInt(ShapeHeight / 2)
                    Case Else
                        ShapeWidth = CInt(ShapeWidth * 0.5)
                        ShapeHeight = CInt(ShapeHeight * 0.5)
                End Select
            End If

            ' X moves forward by the gap plus the current shape width.
            X = TextureDistance + X + ShapeWidth

            ' Past the right edge, the row wraps. With distance 20 and width 20, even rows restart
            ' at X 20 and odd rows at 20 + 10 + 10 = 40, which gives a brick-like offset.
            Select Case X
                Case Is > (ImageSource.Width + ShapeWidth)
                    ImageLine += 1
                    Select Case ImageLine Mod 2
                        Case 0
                            X = TextureDistance
                        Case 1
                            X = CInt((TextureDistance + (ShapeWidth / 2)) + (TextureDistance / 2))
                    End Select
                    Y = TextureDistance + Y + ShapeHeight
            End Select

            Select Case Y
                Case Is > (ImageSource.Height + ShapeHeight)
                    Exit For
            End Select

        Next i

        ' The path uses winding fill, so overlapping shapes fill solid instead of leaving holes.
        Select Case ImageMethod
            Case 1
            Case Else
                G.FillPath(TextureObjectColor.Brush, GraphicsPathOf)
        End Select

        Cursor.Current = Cursors.Default

        G.Dispose()
        GraphicsPathOf.Dispose()
        Return bmp

    End Function

    ''' <summary>
    ''' Resets the pattern fields to defaults and then parses
    ''' "code#distance#size#random#r,g,b#r,g,b", the format TextureGetColorSettings writes.
    ''' </summary>
    Public Sub TextureSetColorSettings(ByVal StringOf As String)

        On Error Resume Next

        ' Defaults are black background, white shapes, gap 20, size 20 and no variation. An empty
        ' string or "0" keeps them, and any field that fails to parse keeps its default.
        TextureCodeIndex = 0
        TextureBackColor = New Pen(Color.FromArgb(255, 0, 0, 0))
        TextureObjectColor = New Pen(Color.FromArgb(255, 255, 255, 255))
        TextureDistance = 20
        TextureSizeOf = 20
        TextureRandomOf = 0

        Dim Tx() As String
        Dim Ob() As String
        Dim PenC As Pen

        Select Case StringOf
            Case "", "0"
            Case Else
                Tx = Split(StringOf, "#")
                TextureCodeIndex = Tx(0)
                TextureDistance = Tx(1)
                TextureSizeOf = Tx(2)
                TextureRandomOf = Tx(3)

                Ob = Split(Tx(4), ",")
                PenC = New Pen(Color.FromArgb(255, CInt(Ob(0)), CInt(Ob(1)), CInt(Ob(2))))
                TextureBackColor = PenC

                Ob = Split(Tx(5), ",")
                PenC = New Pen(Color.FromArgb(255, CInt(Ob(0)), CInt(Ob(1)), CInt(Ob(2))))
                TextureObjectColor = PenC

        End Select

        ' Both style controls get the code index, whether it was parsed or left at the default.
        frmMain.UStyle1.TextureCodeOf(TextureCodeIndex, False)
        frmMain.UStyle2.TextureCodeOf(TextureCodeIndex, False)

    End Sub
    ''' <summary>
    ''' Serializes the pattern fields in the order TextureSetColorSettings reads them, for example
    ''' "2#15#30#3#0,0,0#255,255,255##". The trailing fields are empty and are not read back.
    ''' </summary>
    Public Function TextureGetColorSettings()

        On Error Resume Next

        Dim Codes As String
        Codes = TextureCodeIndex & "#" & TextureDistance & "#" & TextureSizeOf & "#" & TextureRandomOf & "#" & TextureBackColor.Color.R & "," & TextureBackColor.Color.G & "," & TextureBackColor.Color.B & "#" & TextureObjectColor.Color.R & "," & TextureObjectColor.Color.G & "," & TextureObjectColor.Color.B & "#" & "#"
        Return Codes

    End Function

    ''' <summary>
    ''' Hit-tests a point against the path's region and returns a Boolean as Object. It returns
    ''' False if building or testing the region fails.
    ''' </summary>
    Private Function PathRegion(ByVal PathOf As GraphicsPath, ByVal xOf As Integer, ByVal yOf As Integer)

        On Error Resume Next

        Dim Visible As Boolean = False

        With New Region(PathOf)
            If .IsVisible(CSng(xOf), CSng(yOf)) Then Visible = True
            .Dispose()
        End With

        Return Visible

    End Function

    ''' <summary>
    ''' Loads an image into ImageBase under the caller's key. Sources shorter than 2 characters are
    ''' ignored.
    ''' </summary>
    Public Sub ImageAdd(ByVal Key As String, ByVal StringOf As String)

        On Error Resume Next

        Select Case Len(StringOf)
            Case Is < 2 : Exit Sub
        End Select

        ' The first image added under a key is kept, and later adds with the same key are ignored.
        If ImageBase.Contains(Key) = True Then Exit Sub

        Dim List As Image
        List = ImageSetStream(StringOf, 0, 0, False)
        ImageBase.Add(List, Key)

    End Sub

End Module
