' Handlers and helpers for the image editor form: menu items, timers, colour pickers,
' fade-direction buttons and zoom buttons. Most work goes through shared form state: UsingImage is
' the working source, IMGP.Image is what is shown, TempImage holds a filter result, and
' UpdateValue or the TmUpdate timer picks up the change. Every filter or fade action first pushes
' IMGP.Image with ImageUndoAdd, so the undo menu can step back to it. Each routine uses On Error
' Resume Next, so a failing statement is skipped and the rest of the routine still runs.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports Cratic.Technology

Partial Public Class frmImage
    Inherits MetroFramework.Forms.MetroForm

#Region "PHOTOFILTERS"

    ''' <summary>
    ''' Crops ZoomOf pixels from every edge of Img and stretches what is left to WidthOf by
    ''' HeightOf. For example, a 200x100 image with ZoomOf 10 uses the source rectangle
    ''' (10,10,180,80). The stretched bitmap is then copied onto a second bitmap of the same size,
    ''' and that second bitmap is returned.
    ''' </summary>
    Private Function ImageZoom(ByVal Img As Image, ByVal WidthOf As Integer, ByVal HeightOf As Integer, ByVal ZoomOf As Integer) As Image
        On Error Resume Next
        ' Nothing in gives Nothing out, before any bitmap is allocated.
        If Img Is Nothing Then Return Nothing
        Dim ImgBitmap As Bitmap = New Bitmap(Img)
        Dim ImgZoomMap As Bitmap = New Bitmap(WidthOf, HeightOf)
        Dim ImgZoomMapGraphics As Graphics = Graphics.FromImage(ImgZoomMap)
        ImgZoomMapGraphics.DrawImage(ImgBitmap, New Rectangle(0, 0,
                                                                                   WidthOf, HeightOf),
                                                                      New Rectangle(1 * ZoomOf, 1 * ZoomOf,
                                                                                    ImgBitmap.Width - 2 * ZoomOf,
                                                                                    ImgBitmap.Height - 2 * ZoomOf),
                                                                      GraphicsUnit.Pixel)
        Dim RealImgMap As Bitmap = New Bitmap(WidthOf, HeightOf)
        ImgZoomMapGraphics = Graphics.FromImage(RealImgMap)
        ImgZoomMapGraphics.DrawImage(ImgZoomMap, 0, 0)

        Return RealImgMap
    End Function

    ''' <summary>
    ''' Disables itself before calling UpdateValue, so each time the timer is enabled it fires
    ''' exactly once.
    ''' </summary>
    Private Sub TmColors_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TmColors.Tick
        On Error Resume Next
        TmColors.Enabled = False
        UpdateValue()
    End Sub

    ''' <summary>
    ''' One-shot close: sets frmMain.PreventMouse and starts frmMain's release timer at 500 ms
    ''' before the form closes. The release timer is only started if it is not already running, so
    ''' its interval is not reset.
    ''' </summary>
    Private Sub TmClose_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TmClose.Tick
        On Error Resume Next
        TmClose.Enabled = False
        frmMain.PreventMouse = True
        If Not frmMain.TmRelease.Enabled Then
            frmMain.TmRelease.Interval = 500
            frmMain.TmRelease.Enabled = True
        End If
        Me.Close()
    End Sub

    Private Sub OpenImageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenImageToolStripMenuItem.Click
        On Error Resume Next
        OpenOfImage(ImageFileName)
        ' Both flags are False after reloading, the same as after an undo.
        AcceptChanges(False, False)
    End Sub

    Private Sub SaveAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveAsToolStripMenuItem.Click
        On Error Resume Next
        SaveOfImage(ImageFileName)
    End Sub

    Private Sub UndoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UndoToolStripMenuItem.Click
        On Error Resume Next
        ImageUndo(UndoIndex)
        AcceptChanges(False, False)
    End Sub

    Private Sub ResetDefaultImageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResetDefaultImageToolStripMenuItem.Click
        On Error Resume Next
        ResetOfImage()
    End Sub

    Private Sub CloseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseToolStripMenuItem.Click
        On Error Resume Next
        Me.Close()
    End Sub

    Private Sub CopyToClipboardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToClipboardToolStripMenuItem.Click
        On Error Resume Next
        CopyOfImage()
    End Sub

    Private Sub PasteFromClipboardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PasteFromClipboardToolStripMenuItem.Click
        On Error Resume Next
        PasteOfImage()
    End Sub

    Private Sub SelectPhotofiltreToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectPhotofiltreToolStripMenuItem.Click
        On Error Resume Next
        FilterSetup()
    End Sub

    Private Sub InvertColorsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InvertColorsToolStripMenuItem.Click
        On Error Resume Next
        ' Pushes the displayed image before filtering, so undo returns to what was on screen. The
        ' filter then works on a copy of UsingImage, not on IMGP.Image.
        ImageUndoAdd(IMGP.Image)
        Dim OriginalImage As Bitmap = New Bitmap(UsingImage)
        Dim BitmapOriginalImage As Bitmap32 = New Bitmap32(OriginalImage)
        BitmapOriginalImage.Invert()
        ' The same Bitmap object that was passed to the Bitmap32 wrapper becomes TempImage, and
        ' UpdateValue then applies it.
        TempImage = OriginalImage
        UpdateValue()
    End Sub

    Private Sub GrayscaleImageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GrayscaleImageToolStripMenuItem.Click
        On Error Resume Next
        ImageUndoAdd(IMGP.Image)
        Dim OriginalImage As Bitmap = New Bitmap(UsingImage)
        Dim BitmapOriginalImage As Bitmap32 = New Bitmap32(OriginalImage)
        BitmapOriginalImage.Grayscale()
        ' As with invert, the Bitmap handed to Bitmap32 is what becomes TempImage.
        TempImage = OriginalImage
        UpdateValue()
    End Sub

    Private Sub MakeTransparentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MakeTransparentToolStripMenuItem.Click
        On Error Resume Next
        ImageUndoAdd(IMGP.Image)
        Dim OriginalImage As Bitmap = New Bitmap(UsingImage)
        ' The parameterless overload makes the bitmap's default transparent colour transparent. No
        ' colour is chosen from this form.
        OriginalImage.MakeTransparent()
        TempImage = OriginalImage
        UpdateValue()
    End Sub

    ''' <summary>
    ''' The two sizing options are mutually exclusive. Toggling one clears the other, in both the
    ''' menu and the Guardian settings, so at most one is ever on.
    ''' </summary>
    Private Sub KeepShapeAspectRatioToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KeepShapeAspectRatioToolStripMenuItem.Click
        On Error Resume Next
        ' Checked is flipped here in code rather than by the menu item itself.
        Select Case KeepShapeAspectRatioToolStripMenuItem.Checked
            Case True : KeepShapeAspectRatioToolStripMenuItem.Checked = False
            Case Else : KeepShapeAspectRatioToolStripMenuItem.Checked = True
        End Select
        ResizeImageToShapeSizeToolStripMenuItem.Checked = False
        Guardian.KeepShapeAspectRatio = KeepShapeAspectRatioToolStripMenuItem.Checked
        Guardian.ResizeImageToShapeSize = False
    End Sub

    Private Sub ResizeImageToShapeSizeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ResizeImageToShapeSizeToolStripMenuItem.Click
        On Error Resume Next
        Select Case ResizeImageToShapeSizeToolStripMenuItem.Checked
            Case True : ResizeImageToShapeSizeToolStripMenuItem.Checked = False
            Case Else : ResizeImageToShapeSizeToolStripMenuItem.Checked = True
        End Select
        KeepShapeAspectRatioToolStripMenuItem.Checked = False
        Guardian.KeepShapeAspectRatio = False
        Guardian.ResizeImageToShapeSize = ResizeImageToShapeSizeToolStripMenuItem.Checked
    End Sub

    ''' <summary>
    ''' Picks the fade colour. The dialog opens on the current Guardian.ImageFadeColor, since that
    ''' assignment overrides the earlier Blue. Custom colours round-trip through frmMain.aryColors,
    ''' so they are shared with the main form.
    ''' </summary>
    Private Sub bColor_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bColor.Click
        On Error Resume Next
        Dim Temp As ColorDialog = New ColorDialog
        With Temp
            .Color = Color.Blue
            .FullOpen = True
            .AnyColor = True
            .Color = Guardian.ImageFadeColor.Color
            .CustomColors = frmMain.aryColors
            .SolidColorOnly = True
        End With
        If Temp.ShowDialog = DialogResult.OK Then
            frmMain.aryColors = Temp.CustomColors
            ' The Pen only carries the chosen ARGB value into Guardian.ImageFadeColor.
            Dim NewPen As Pen = New Pen(Color.FromArgb(Temp.Color.A, Temp.Color.R, Temp.Color.G, Temp.Color.B))
            Guardian.ImageFadeColor.Color = NewPen.Color
            PCOLOR.BackColor = Guardian.ImageFadeColor.Color
            ' Unlike the PCOLOR click, this path also refreshes through UpdateValue.
            UpdateValue()
        End If
    End Sub

    ''' <summary>
    ''' Applies the gradient fade to the displayed image. TXRF supplies the gradient's end alpha and
    ''' TXFA its angle in degrees. The result replaces UsingImage, IMGP.Image and TempImage
    ''' together, so later filters start from the faded image. The size boxes show its dimensions,
    ''' and TmUpdate refreshes 100 ms later.
    ''' </summary>
    Private Sub FadeOutEffect(AngelOf As Integer)
        On Error Resume Next
        CheckShapesSize()
        UsingImage = ImageFade(IMGP.Image, Guardian.ImageFadeColor.Color, TXRF.Text, TXFA.Text)
        IMGP.Image = UsingImage
        TempImage = UsingImage
        TXCS.Text = IMGP.Image.Width
        TXBS.Text = IMGP.Image.Height
        TmUpdate.Interval = 100
        TmUpdate.Enabled = True
    End Sub

    ''' <summary>
    ''' Returns a 24 bpp copy of Img, so the result has no alpha channel. It then paints a linear
    ''' gradient over it that goes from fully transparent BackColor to BackColor at alpha
    ''' Reflectivity. For example, with Reflectivity 128 and AngleOf 90, the top edge keeps the
    ''' image and the bottom edge is a half-strength blend with BackColor.
    ''' </summary>
    Private Function ImageFade(Img As Image, BackColor As Color, Reflectivity As Integer, AngleOf As Integer) As Image
        On Error Resume Next
        Dim bmp As Bitmap = New Bitmap(Img.Width, Img.Height, PixelFormat.Format24bppRgb)
        Using g As Graphics = Graphics.FromImage(bmp)
            ' With ChkFade checked, the canvas is first filled with BackColor, so transparent
            ' parts of Img show that colour once flattened to 24 bpp.
            Select Case ChkFade.Checked
                Case True : g.Clear(BackColor)
            End Select
            g.DrawImage(Img, New Point(0, 0))
            Dim ImageRectangle As Rectangle = New Rectangle(0, 0, Img.Size.Width, Img.Size.Height)
            Dim ImgRectGradMap As Image = New Bitmap(Img.Width, Img.Height)
            Dim ImageRectangleInner As Rectangle = New Rectangle(0, 0, ImageRectangle.Width, ImageRectangle.Height)
            g.DrawImage(ImgRectGradMap, ImageRectangleInner)
            ' Starts one pixel above and left of the image and ends at its right and bottom edges,
            ' so the gradient covers every image pixel.
            Dim GradAreaRec As Rectangle = New Rectangle(-1, -1, Img.Width + 1, Img.Height + 1)
            ' Color.FromArgb needs an alpha from 0 to 255, the same range TXRF_TextChanged clamps
            ' to. isAngleScaleable is False, so the angle is used as given, measured clockwise
            ' from the x axis.
            Dim LineGradBrush As LinearGradientBrush = New LinearGradientBrush(GradAreaRec, Color.FromArgb(0, BackColor), Color.FromArgb(Reflectivity, BackColor), AngleOf, False)
            g.FillRectangle(LineGradBrush, GradAreaRec)
        End Using
        Return bmp
    End Function

    Private Sub TXFA_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TXFA.KeyPress
        On Error Resume Next
        ' NumbersOnly decides which keys are accepted. Enter and Escape are then swallowed
        ' whatever it returned.
        e.Handled = Guardian.NumbersOnly(e.KeyChar, sender)
        Select Case e.KeyChar
            Case Chr(Keys.Enter) : e.Handled = True
            Case Chr(Keys.Escape) : e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Clamps the fade angle to -360..360. Writing the clamped text raises TextChanged again, and
    ''' that second pass is already in range. For example, typing 400 becomes "360". Empty text is
    ''' left alone so the box can be cleared while typing.
    ''' </summary>
    Private Sub TXFA_TextChanged(sender As Object, e As System.EventArgs) Handles TXFA.TextChanged
        On Error Resume Next
        Select Case sender.Text
            Case "" : Exit Sub
        End Select
        ' Clamping only happens when frmMain.CheckValue accepts the text. Val then reads its
        ' numeric value.
        Select Case frmMain.CheckValue(sender.Text)
            Case True
                Select Case Val(sender.Text)
                    Case Is < -360 : sender.Text = "-360"
                    Case Is > 360 : sender.Text = "360"
                End Select
        End Select
    End Sub

    Private Sub TXRF_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TXRF.KeyPress
        On Error Resume Next
        e.Handled = Guardian.NumbersOnly(e.KeyChar, sender)
        Select Case e.KeyChar
            Case Chr(Keys.Enter) : e.Handled = True
            Case Chr(Keys.Escape) : e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Clamps the reflectivity alpha to 0..255 the same way. For example, 300 becomes "255" and -5
    ''' becomes "0".
    ''' </summary>
    Private Sub TXRF_TextChanged(sender As Object, e As System.EventArgs) Handles TXRF.TextChanged
        On Error Resume Next
        Select Case sender.Text
            Case "" : Exit Sub
        End Select
        Select Case frmMain.CheckValue(sender.Text)
            Case True
                Select Case Val(sender.Text)
                    Case Is < 0 : sender.Text = "0"
                    Case Is > 255 : sender.Text = "255"
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Same picker as bColor, but it only stores and shows the colour. The image is not refreshed
    ''' until the next fade or UpdateValue.
    ''' </summary>
    Private Sub PCOLOR_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PCOLOR.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                Dim Temp As ColorDialog = New ColorDialog
                With Temp
                    .Color = Color.Blue
                    .FullOpen = True
                    .AnyColor = True
                    .Color = Guardian.ImageFadeColor.Color
                    .CustomColors = frmMain.aryColors
                    .SolidColorOnly = True
                End With
                If Temp.ShowDialog = DialogResult.OK Then
                    frmMain.aryColors = Temp.CustomColors
                    Dim NewPen As Pen = New Pen(Color.FromArgb(Temp.Color.A, Temp.Color.R, Temp.Color.G, Temp.Color.B))
                    Guardian.ImageFadeColor.Color = NewPen.Color
                    PCOLOR.BackColor = Guardian.ImageFadeColor.Color
                End If
        End Select
    End Sub

    Private Sub PCOLOR_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles PCOLOR.Paint
        On Error Resume Next
        uStyle.DrawColorBox(sender, e)
    End Sub

    ''' <summary>
    ''' Each PTH button is a preset direction. It pushes an undo step, writes its angle into TXFA,
    ''' and runs the fade, which reads the angle back from TXFA.Text. Here the preset is 45 degrees.
    ''' </summary>
    Private Sub PTH1_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PTH1.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                ImageUndoAdd(IMGP.Image)
                TXFA.Text = "45"
                FadeOutEffect(-1)
        End Select
    End Sub

    ''' <summary>
    ''' Preset angle 90: the gradient runs top to bottom.
    ''' </summary>
    Private Sub PTH2_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PTH2.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                ImageUndoAdd(IMGP.Image)
                TXFA.Text = "90"
                FadeOutEffect(1)
        End Select
    End Sub

    ''' <summary>
    ''' Preset angle 135.
    ''' </summary>
    Private Sub PTH3_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PTH3.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                ImageUndoAdd(IMGP.Image)
                TXFA.Text = "135"
                FadeOutEffect(-1)
        End Select
    End Sub

    ''' <summary>
    ''' Preset angle -180.
    ''' </summary>
    Private Sub PTH4_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PTH4.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                ImageUndoAdd(IMGP.Image)
                TXFA.Text = "-180"
                FadeOutEffect(3)
        End Select
    End Sub

    ''' <summary>
    ''' Preset angle -135.
    ''' </summary>
    Private Sub PTH5_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PTH5.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                ImageUndoAdd(IMGP.Image)
                TXFA.Text = "-135"
                FadeOutEffect(-1)
        End Select
    End Sub

    ''' <summary>
    ''' Preset angle -90.
    ''' </summary>
    Private Sub PTH6_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PTH6.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                ImageUndoAdd(IMGP.Image)
                TXFA.Text = "-90"
                FadeOutEffect(0)
        End Select
    End Sub

    ''' <summary>
    ''' Preset angle -45.
    ''' </summary>
    Private Sub PTH7_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PTH7.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                ImageUndoAdd(IMGP.Image)
                TXFA.Text = "-45"
                FadeOutEffect(-1)
        End Select
    End Sub

    ''' <summary>
    ''' Preset angle 360, the top of the range TXFA allows.
    ''' </summary>
    Private Sub PTH8_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PTH8.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                ImageUndoAdd(IMGP.Image)
                TXFA.Text = "360"
                FadeOutEffect(2)
        End Select
    End Sub

    ''' <summary>
    ''' Sets a +10 zoom step and resizes through RESIZEOF.
    ''' </summary>
    Private Sub PZUB_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PZUB.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                ZoomValue = 10
                RESIZEOF()
        End Select
    End Sub

    ''' <summary>
    ''' Sets a -10 zoom step and resizes through RESIZEOF.
    ''' </summary>
    Private Sub PZUA_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PZUA.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                ZoomValue = -10
                RESIZEOF()
        End Select
    End Sub

    ''' <summary>
    ''' Calls RESIZEOF with whatever ZoomValue the last zoom button left.
    ''' </summary>
    Private Sub bSize_Click(sender As Object, e As System.EventArgs) Handles bSize.Click
        On Error Resume Next
        RESIZEOF()
    End Sub

#End Region

End Class
