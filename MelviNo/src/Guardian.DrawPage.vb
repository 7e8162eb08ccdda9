' Renders a design page into GDI+ graphics: CreateWorld builds the shared WorldBitmap layer by
' layer (page colour, optional tiled transparency pattern, background image, grid, edge), while
' other routines draw look-alikes of the TextBox and CheckBox controls on frmMain.pDRAW and a
' tiled or crossed watermark. The control painters read a pipe-delimited descriptor whose field 0
' names the control, field 15 feeds MathStrings, field 22 picks vertical alignment and field 47
' gives the border pen. Zoom is applied by setting a scale matrix on the Graphics; BackgroundImage
' leaves it in place and DrawGrid sets it again and resets it when done. Most routines use On
' Error Resume Next, so a failing statement is skipped and drawing continues.
Option Strict Off
Option Explicit On

Imports System.Drawing.Drawing2D
Imports System.Drawing.Text

Partial Module Guardian

    ''' <summary>
    ''' Returns the given pen unchanged unless its red, green and blue are all zero; in that case a
    ''' new pen is built with the same alpha, RGB 1,2,3 and the given width, and the caller owns
    ''' that new pen.
    ''' </summary>
    Private Function FixBlackColor(ColorOf As Pen, WidthOf As Integer) As Pen
        On Error Resume Next
        If ColorOf.Color.R <> 0 Then Return ColorOf
        If ColorOf.Color.G <> 0 Then Return ColorOf
        If ColorOf.Color.B <> 0 Then Return ColorOf
        Return New Pen(Color.FromArgb(ColorOf.Color.A, 1, 2, 3), WidthOf)
    End Function

    ''' <summary>
    ''' Chooses up to four watermark words and a pen, then either draws four diagonal strokes
    ''' (CodeOf 1) or fills a rotated path of repeated text; W stays 0 and the sub returns early
    ''' unless one of the branches below picks a watermark.
    ''' </summary>
    Public Sub DrawWatermark(GraphicsOf As Graphics, wOf As Integer, hOf As Integer, CodeOf As Integer)
        On Error Resume Next
        Dim W As Integer = 0
        Dim Z As Integer = 0
        Dim F As Font = New Font("Arial", 9, FontStyle.Regular, GraphicsUnit.Point)
        Dim C As Pen = New Pen(Color.FromArgb(100, 0, 0, 0))
        Dim OwnC As Pen = C
        Dim O As String() = New String() {}
        Dim S1 As String = ""
        Dim S2 As String = ""
        Dim S3 As String = ""
        Dim S4 As String = ""

        If ApplicationProvide Then
            Select Case WatermarkGenerelt
                Case True
                    O = Split(WatermarkText, " ")
                    For X = 0 To UBound(O)
                        Select Case X
                            ' Only the first four words are kept, and Z counts them. The project
                            ' block recounts Z from zero, so both flags give the same count.
                            ' Values above 4 fall to the whole-text case.
                            Case 0 : S1 = O(X) : Z = Z + 1
                            Case 1 : S2 = O(X) : Z = Z + 1
                            Case 2 : S3 = O(X) : Z = Z + 1
                            Case 3 : S4 = O(X) : Z = Z + 1
                        End Select
                    Next
                    ' C now points to the shared WatermarkColor pen, which is why the cleanup at
                    ' the end never disposes it; W = 1 marks that something will be drawn.
                    C = WatermarkColor : W = 1
            End Select
            Select Case WatermarkProject
                Case True
                    ' Z is reset so the words are counted once even when both flags are set; both
                    ' blocks split the same WatermarkText, so the second simply repeats the first.
                    O = Split(WatermarkText, " ") : Z = 0
                    For X = 0 To UBound(O)
                        Select Case X
                            Case 0 : S1 = O(X) : Z = Z + 1
                            Case 1 : S2 = O(X) : Z = Z + 1
                            Case 2 : S3 = O(X) : Z = Z + 1
                            Case 3 : S4 = O(X) : Z = Z + 1
                        End Select
                    Next
                    C = WatermarkColor : W = 1
            End Select
        End If

        ' The empty branch means that with AsFreeTemplates set only the ApplicationProvide block
        ' above can enable drawing; the fixed-words fallback runs only when both are off.
        If AsFreeTemplates Then
        ElseIf ApplicationProvide = 0 Then
            O = Split(ApplicationTitle, " ")
            ' CodeOf is forced to 0 so this fallback always uses the tiled-text path with its own
            ' half-transparent black pen, which the final cleanup disposes.
            S1 = "Tryout" : S2 = "Studio" : S3 = "Creative" : S4 = "CalvaVex" : Z = 4 : C = New Pen(Color.FromArgb(100, 0, 0, 0)) : W = 1 : CodeOf = 0
        End If

        ' Nothing was selected, so only the font and the initial pen are released; the cursor and
        ' the Graphics settings are left untouched.
        If W <> 1 Then F.Dispose() : OwnC.Dispose() : Exit Sub
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        GraphicsOf.SmoothingMode = SmoothingMode.AntiAlias
        GraphicsOf.TextRenderingHint = TextRenderingHint.ClearTypeGridFit
        Select Case CodeOf
            Case 1
                ' The / operator divides as floating point and assigning to Integer rounds to
                ' even, e.g. wOf 801 gives 400.5 and then 400.
                Dim wDiv As Integer = wOf / 2
                Dim hDiv As Integer = hOf / 2
                ' Each stroke runs from a corner to 20 px short of the centre on both axes, e.g.
                ' for 800×600 the top-left stroke ends at (380,280), leaving a 40×40 gap in the
                ' middle.
                GraphicsOf.DrawLine(C, 0, 0, wDiv - 20, hDiv - 20)
                GraphicsOf.DrawLine(C, wOf, 0, wDiv + 20, hDiv - 20)
                GraphicsOf.DrawLine(C, 0, hOf, wDiv - 20, hDiv + 20)
                GraphicsOf.DrawLine(C, wOf, hOf, wDiv + 20, hDiv + 20)
            Case Else
                Dim Matr As Matrix = New Matrix()
                Dim Path As GraphicsPath = New GraphicsPath(FillMode.Alternate)
                Dim SF As StringFormat = New StringFormat()
                SF.Alignment = StringAlignment.Center
                SF.LineAlignment = StringAlignment.Center
                Dim S As String = ""
                ' TotalOf is only the loop's upper bound; the real stop is the Exit For once X
                ' passes hOf + 200.
                Dim TotalOf As Integer = wOf * hOf
                Dim InitWidth As Integer = -200
                Dim StartOf As Integer = 0
                Dim inc As Integer = 0
                ' X is the vertical position and only multiples of 5 are used, so each label sits
                ' 5 px below the previous one while InitWidth moves 100 px right; once InitWidth
                ' exceeds wOf + 200 it wraps to -200 and StartOf counts a new band. For wOf 400
                ' the x positions run -100, 0 … 700, then wrap.
                For X As Long = -200 To TotalOf
                    If X Mod 5 <> 0 Then Continue For
                    Select Case InitWidth
                        Case Is > (wOf + 200) : InitWidth = -200 : StartOf = StartOf + 1
                        Case Else : InitWidth = InitWidth + 100
                    End Select
                    ' Odd bands are shifted 50 px right so neighbouring bands do not line up.
                    If StartOf Mod 2 = 0 Then inc = 0 Else inc = 50
                    Select Case X
                        Case Is > (hOf + 200) : Exit For
                    End Select
                    ' The word is picked by X Mod Z and cycles backwards through the list, e.g.
                    ' for Z 4 and X 5, 10, 15, 20 it gives S3, S2, S1, S4. For negative X, Mod
                    ' returns zero or a negative remainder, which matches no case, so S keeps its
                    ' previous word. With Z 0 the whole WatermarkText is used.
                    Select Case Z
                        Case 1 : S = S1
                        Case 2
                            Select Case X Mod Z
                                Case 0 : S = S2
                                Case 1 : S = S1
                            End Select
                        Case 3
                            Select Case X Mod Z
                                Case 0 : S = S3
                                Case 1 : S = S2
                                Case 2 : S = S1
                            End Select
                        Case 4
                            Select Case X Mod Z
                                Case 0 : S = S4
                                Case 1 : S = S3
                                Case 2 : S = S2
                                Case 3 : S = S1
                            End Select
                        Case Else : S = WatermarkText
                    End Select
                    ' GraphicsTextMeasure returns "width|height" and the parts are converted
                    ' implicitly to Integer; the layout box is padded by 10 px in width and 2 px
                    ' in height.
                    Dim PSplit As String() = Split(GraphicsTextMeasure(S), "|")
                    Dim PixelW As Integer = PSplit(0)
                    Dim PixelH As Integer = PSplit(1)
                    ' All labels go into one path, centred in their boxes, with the top at X − 50
                    ' plus the 9-point font size.
                    Path.AddString(S, F.FontFamily, F.Style, F.Size, New Rectangle(InitWidth + inc, X - 50 + F.Size, PixelW + 10, PixelH + 2), SF)
                Next
                ' The whole path is rotated −30° about the page centre in one step and then filled
                ' once with the pen's brush, so every label shares the same angle.
                Matr.RotateAt(-30, New PointF((wOf / 2), (hOf / 2)), MatrixOrder.Append)
                Path.Transform(Matr)
                GraphicsOf.FillPath(C.Brush, Path)
                Path.Dispose() : SF.Dispose() : Matr.Dispose()
        End Select
        System.Windows.Forms.Cursor.Current = Cursors.Default
        F.Dispose() : OwnC.Dispose()
        ' C is disposed only when it is the fallback pen from the no-provider branch; the initial
        ' pen was already released and WatermarkColor is shared.
        If C IsNot OwnC AndAlso C IsNot WatermarkColor Then C.Dispose()
    End Sub

    Private Sub DrawControlTextBox(GraphicsOf As Graphics, StringOf As String)
        On Error Resume Next
        Dim s As String() = Split(StringOf, "|")
        Dim RoundOf As Integer = 6

        Dim ctrol As TextBox = frmMain.pDRAW.Controls(s(0))

        ' With DontPrintZeroValues set, empty text or the literal "p * 0" skips the whole control,
        ' background and border included.
        Select Case DontPrintZeroValues
            Case True
                Select Case ctrol.Text
                    Case "" : Exit Sub
                    Case "p * 0" : Exit Sub
                End Select
        End Select

        Dim BackPen As Pen = New Pen(Color.FromArgb(ctrol.BackColor.A, ctrol.BackColor.R, ctrol.BackColor.G, ctrol.BackColor.B))
        Dim BorderPen As Pen = New Pen(ToColor(s(47)).Color, ToColor(s(47)).Width)
        Dim ForePen As Pen = New Pen(Color.FromArgb(ctrol.ForeColor.A, ctrol.ForeColor.R, ctrol.ForeColor.G, ctrol.ForeColor.B))

        Dim frnt As Font = New Font(ctrol.Font.Name, ctrol.Font.Size, ctrol.Font.Style, GraphicsUnit.Point)

        ' One box, 5 px wider, 1 px taller and 3 px higher than the control, is shared by the
        ' background fill and the border.
        Dim rBMP As Rectangle = New Rectangle(ctrol.Left - 0, ctrol.Top - 3, ctrol.Width + 5, ctrol.Height + 1)
        ' Under Option Strict Off a nonzero alpha counts as True, so a fully transparent back
        ' colour skips the fill.
        If BackPen.Color.A Then
            Select Case frmMain.DrawRoundedCornersToolStripMenuItem.Checked
                Case False : GraphicsOf.FillRectangle(BackPen.Brush, rBMP)
                Case True : DrawRoundRectangle(GraphicsOf, True, False, BackPen, rBMP.X, rBMP.Y, rBMP.Width, rBMP.Height, RoundOf)
            End Select
        End If

        Dim SE As String = MathStrings(ctrol.Text, s(15))
        Dim rONE As RectangleF = New Rectangle(ctrol.Left + 5, ctrol.Top - 2, ctrol.Width + 2, ctrol.Height)
        Dim sformOne As StringFormat = New StringFormat()
        ' Descriptor field 22: "0" centres vertically only when the control is exactly 20 px high,
        ' "1" always centres, and any other value keeps top alignment.
        Select Case s(22)
            Case "0"
                If ctrol.Height = 20 Then sformOne.LineAlignment = StringAlignment.Center
            Case "1" : sformOne.LineAlignment = StringAlignment.Center
            Case Else
        End Select
        ' Right-aligned text is drawn right-to-left after FixStrings and in a narrower box; left
        ' alignment keeps the box and format set above.
        Select Case ctrol.TextAlign
            Case HorizontalAlignment.Right
                rONE = New Rectangle(ctrol.Left + 2, ctrol.Top - 2, ctrol.Width - 1, ctrol.Height)
                sformOne.FormatFlags = StringFormatFlags.DirectionRightToLeft : SE = FixStrings(SE)
            Case HorizontalAlignment.Center
                rONE = New Rectangle(ctrol.Left + 2, ctrol.Top - 2, ctrol.Width - 5, ctrol.Height)
                sformOne.Alignment = StringAlignment.Center
        End Select
        GraphicsOf.DrawString(SE, frnt, ForePen.Brush, rONE, sformOne)

        If BorderPen.Color.A Then
            Select Case frmMain.DrawRoundedCornersToolStripMenuItem.Checked
                Case False
                    GraphicsOf.DrawRectangle(BorderPen, rBMP)
                Case True
                    DrawRoundRectangle(GraphicsOf, False, False, BorderPen, rBMP.X, rBMP.Y, rBMP.Width, rBMP.Height, RoundOf)
            End Select
        End If
        BackPen.Dispose() : BorderPen.Dispose() : ForePen.Dispose() : frnt.Dispose() : sformOne.Dispose()
    End Sub

    Private Sub DrawControlCheckBox(GraphicsOf As Graphics, StringOf As String)
        On Error Resume Next
        Dim s As String() = Split(StringOf, "|")
        Dim RoundOf As Integer = 4

        Dim ctrol As CheckBox = frmMain.pDRAW.Controls(s(0))
        Dim BackPen As Pen = New Pen(Color.FromArgb(ctrol.BackColor.A, ctrol.BackColor.R, ctrol.BackColor.G, ctrol.BackColor.B), 1)
        Dim BorderPen As Pen = New Pen(ToColor(s(47)).Color, ToColor(s(47)).Width)
        Dim ForePen As Pen = New Pen(Color.FromArgb(ctrol.ForeColor.A, ctrol.ForeColor.R, ctrol.ForeColor.G, ctrol.ForeColor.B), 1)

        Dim frnt As Font = New Font(ctrol.Font.Name, ctrol.Font.Size, ctrol.Font.Style, GraphicsUnit.Point)

        Dim rBMP As Rectangle = New Rectangle(ctrol.Left - 2, ctrol.Top + 1, 12, 13)
        If BackPen.Color.A Then
            DrawRoundRectangle(GraphicsOf, True, False, BackPen, rBMP.X, rBMP.Y, rBMP.Width, rBMP.Height, RoundOf)
        End If

        Dim SE As String = MathStrings(ctrol.Text, s(15))
        Dim sformOne As StringFormat = New StringFormat()
        sformOne.LineAlignment = StringAlignment.Center
        Select Case ctrol.TextAlign
            Case ContentAlignment.TopCenter : sformOne.Alignment = StringAlignment.Center
            ' TopLeft alignment is the case drawn right-to-left, with the text passed through
            ' FixStrings.
            Case ContentAlignment.TopLeft : sformOne.FormatFlags = StringFormatFlags.DirectionRightToLeft : SE = FixStrings(SE)
        End Select
        Dim rONE As RectangleF = New Rectangle(ctrol.Left + 14, ctrol.Top - 2, ctrol.Width - 15, ctrol.Height)
        GraphicsOf.DrawString(SE, frnt, ForePen.Brush, rONE, sformOne)

        If BorderPen.Color.A Then
            DrawRoundRectangle(GraphicsOf, False, False, BorderPen, rBMP.X, rBMP.Y, rBMP.Width, rBMP.Height, RoundOf)
        End If
        Select Case ctrol.Checked
            Case True
                ' The check mark comes from an icon resource converted to a bitmap, drawn at the
                ' box's corner and disposed straight away.
                Dim CheckOf As Bitmap = My.Resources.XF02A.ToBitmap
                GraphicsOf.DrawImage(CheckOf, ctrol.Left - 1, ctrol.Top + 1)
                CheckOf.Dispose()
        End Select
    End Sub

    ''' <summary>
    ''' Builds a closed path from four corner arcs, starting top-right and going clockwise, and lets
    ''' CloseFigure add the straight sides. RadiusOf is used as the arc's bounding width and height,
    ''' so RadiusOf 6 gives corners of radius 3.
    ''' </summary>
    Private Sub DrawRoundRectangle(GraphicsOf As Graphics, FillOf As Boolean, GradientOf As Boolean, ColorOf As Pen, xOf As Single, yOf As Single, wOf As Single, hOf As Single, RadiusOf As Integer)
        On Error Resume Next
        Dim rBMP As Rectangle = New Rectangle(xOf - 1, yOf - 1, wOf + 1, hOf + 1)
        Dim rONE As Rectangle = rBMP
        ' The gradient runs from 20 lighter to 10 darker per channel and is built before the
        ' branch, but it is only used when GradientOf is True; every call in this module passes
        ' False.
        Dim BrushOf As LinearGradientBrush = New LinearGradientBrush(rONE, Color.FromArgb(ColorOf.Color.R + 20, ColorOf.Color.G + 20, ColorOf.Color.B + 20), Color.FromArgb(ColorOf.Color.R - 10, ColorOf.Color.G - 10, ColorOf.Color.B - 10), LinearGradientMode.Vertical)
        Dim GP As GraphicsPath = New GraphicsPath()
        GP.StartFigure()
        GP.AddArc(xOf + wOf - RadiusOf, yOf, RadiusOf, RadiusOf, 270, 90)
        GP.AddArc(xOf + wOf - RadiusOf, yOf + hOf - RadiusOf, RadiusOf, RadiusOf, 0, 90)
        GP.AddArc(xOf, yOf + hOf - RadiusOf, RadiusOf, RadiusOf, 90, 90)
        GP.AddArc(xOf, yOf, RadiusOf, RadiusOf, 180, 90)
        GP.CloseFigure()
        Select Case FillOf
            Case True
                Select Case GradientOf
                    Case True : GraphicsOf.FillPath(BrushOf, GP)
                    Case False : GraphicsOf.FillPath(ColorOf.Brush, GP)
                End Select
            Case False : GraphicsOf.DrawPath(ColorOf, GP)
        End Select
    End Sub

    ''' <summary>
    ''' Draws the background bitmap either stretched over the whole panel (BackgroundAuto) or
    ''' unscaled at a set position; a zero-width bitmap clears BackgroundBitmap and draws nothing.
    ''' </summary>
    Public Sub BackgroundImage(GraphicsOf As Graphics, Bmp As Bitmap, xOf As Integer, yOf As Integer, wOf As Integer, hOf As Integer, CanZoom As Boolean)
        On Error Resume Next
        Dim SourceOf As Rectangle
        If Bmp.Width = 0 Then BackgroundBitmap = Nothing : Exit Sub
        Select Case BackgroundAuto
            Case True
                ' Auto mode writes the panel size back into the shared background fields and draws
                ' 1 px past each edge, so no panel pixels show at the border.
                BackgroundX = 0 : BackgroundY = 0 : BackgroundW = frmMain.pDRAW.Width : BackgroundH = frmMain.pDRAW.Height
                xOf = -1 : yOf = -1 : wOf = BackgroundW + 2 : hOf = BackgroundH + 2
        End Select
        ' ZoomOf 0 or 1 leaves the transform as it is; any other value replaces it with a uniform
        ' scale that stays on the Graphics after this sub returns.
        Select Case CanZoom
            Case True
                Select Case ZoomOf
                    Case 0
                    Case 1
                    Case Else
                        Dim matrix As New Drawing2D.Matrix
                        matrix.Scale(ZoomOf, ZoomOf) : GraphicsOf.Transform = matrix
                End Select
        End Select
        Select Case BackgroundAuto
            Case True : GraphicsOf.DrawImage(Bmp, xOf, yOf, wOf, hOf)
            ' In this DrawImage overload the first rectangle is the destination, so the top-left
            ' wOf×hOf of the bitmap is copied unscaled to (xOf,yOf).
            Case Else : SourceOf = New Rectangle(xOf, yOf, wOf, hOf) : Dim da As New Rectangle(0, 0, wOf, hOf) : GraphicsOf.DrawImage(Bmp, SourceOf, da, GraphicsUnit.Pixel)
        End Select
    End Sub

    ''' <summary>
    ''' Replaces WorldBitmap with a new bitmap sized to Obj's late-bound Width and Height and paints
    ''' the layers in order, each over the one before.
    ''' </summary>
    Public Sub CreateWorld(Obj As Object, CanZoom As Boolean)
        On Error Resume Next
        Dim rBMP As Rectangle
        Dim GraphicsOf As Graphics
        Dim Img As Image
        Dim TxBr As TextureBrush

        Dim w As Integer = Obj.Width
        Dim h As Integer = Obj.Height
        WorldBitmap = New Bitmap(w, h)
        GraphicsOf = Graphics.FromImage(WorldBitmap)
        ' Only PageIndex 0 to 5 have colours; any other index leaves the new bitmap transparent.
        Select Case frmMain.PageIndex
            Case 0 : GraphicsOf.Clear(BackColorPage1.Color)
            Case 1 : GraphicsOf.Clear(BackColorPage2.Color)
            Case 2 : GraphicsOf.Clear(BackColorPage3.Color)
            Case 3 : GraphicsOf.Clear(BackColorPage4.Color)
            Case 4 : GraphicsOf.Clear(BackColorPage5.Color)
            Case 5 : GraphicsOf.Clear(BackColorPage6.Color)
        End Select

        ' The transparency pattern is tiled over the panel's size, not Obj's, so it covers the
        ' bitmap fully only when both sizes match.
        If frmMain.SaveAsTransparentToolStripMenuItem.Checked Then
            Dim Path As GraphicsPath = New GraphicsPath(FillMode.Alternate)
            rBMP = New Rectangle(0, 0, frmMain.pDRAW.Width, frmMain.pDRAW.Height)
            Path.AddRectangle(rBMP)
            Img = My.Resources.IT01X
            TxBr = New TextureBrush(Img, WrapMode.Tile) : GraphicsOf.FillPath(TxBr, Path)
        End If

        ' The zoom transform that BackgroundImage may set is still active here; DrawGrid applies
        ' the same scale and resets it at its end.
        BackgroundImage(GraphicsOf, BackgroundBitmap, BackgroundX, BackgroundY, BackgroundW, BackgroundH, CanZoom)
        If frmMain.CHSG.Checked Then DrawGrid(GraphicsOf, Obj.Width, Obj.Height, frmMain.GridColor, ShowGridInsideEdge, CanZoom)
        If frmMain.CHDE.Checked Then DrawEdge(GraphicsOf, EdgeColumnX1, EdgeColumnY1, EdgeColumnW1, EdgeColumnH1, EdgeColumnX2, EdgeColumnX3, frmMain.EdgeColor, CanZoom)
    End Sub

    ''' <summary>
    ''' Draws grid lines where (X Mod GridWidth) + 1 equals GridWidth, since Mod binds tighter than
    ''' +. GridWidth 10 gives lines at 9, 19, 29 and so on; GridWidth 0 raises a division error, the
    ''' Catch swallows it and the transform reset is skipped.
    ''' </summary>
    Public Sub DrawGrid(GraphicsOf As Graphics, wOf As Integer, hOf As Integer, ColorOf As Pen, IndsideOf As Boolean, CanZoom As Boolean)
        Try
            Select Case CanZoom
                Case True
                    Select Case ZoomOf
                        Case 0
                        Case 1
                        Case Else
                            Dim matrix As New Drawing2D.Matrix
                            matrix.Scale(ZoomOf, ZoomOf) : GraphicsOf.Transform = matrix
                    End Select
            End Select
            ' In inside mode only lines whose position falls within the first edge column's
            ' inclusive range are drawn, and each is cut to that column's extent.
            Select Case IndsideOf
                Case True
                    For X As Long = 0 To wOf
                        If X Mod GridWidth + 1 = GridWidth Then
                            Select Case X
                                Case EdgeColumnX1 To EdgeColumnX1 + EdgeColumnW1 : GraphicsOf.DrawLine(ColorOf, X, EdgeColumnY1, X, EdgeColumnY1 + EdgeColumnH1)
                            End Select
                        End If
                    Next
                    For Y As Long = 0 To hOf
                        If Y Mod GridWidth + 1 = GridWidth Then
                            Select Case Y
                                Case EdgeColumnY1 To EdgeColumnY1 + EdgeColumnH1 : GraphicsOf.DrawLine(ColorOf, EdgeColumnX1, Y, EdgeColumnX1 + EdgeColumnW1, Y)
                            End Select
                        End If
                    Next
                Case Else
                    For X As Long = 0 To wOf
                        If X Mod GridWidth + 1 = GridWidth Then GraphicsOf.DrawLine(ColorOf, X, 0, X, hOf)
                    Next
                    For Y As Long = 0 To hOf
                        If Y Mod GridWidth + 1 = GridWidth Then GraphicsOf.DrawLine(ColorOf, 0, Y, wOf, Y)
                    Next
            End Select
            ' The reset keeps zoom from carrying over to whatever the caller draws next on this
            ' Graphics.
            GraphicsOf.ResetTransform()
        Catch ex As Exception
        End Try
    End Sub
End Module
