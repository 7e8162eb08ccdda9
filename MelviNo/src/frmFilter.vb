' Shows a gallery of image-filter previews and lets the user apply one of them to the picture
' being edited in frmImage. SetupFilter scales a bundled resource into ThumbnailImage, runs each
' effect helper on it and puts each result into a preview box. A left click on a box runs the same
' helper on BackupImage at full size and puts the result into frmImage.IMGP. Each helper filters a
' fresh copy of its input, so BackupImage is never handed to Bitmap32, and each click replaces the
' previous effect rather than stacking on it. Close puts BackupImage back, while Accept commits
' whatever IMGP shows through frmImage.AcceptChanges.
Imports Cratic.Technology

Public Class frmFilter
    ''' <summary>
    ''' Unfiltered source picture, which must be assigned before the form loads because Load reads
    ''' its size. Every click filters it again from scratch, and both close paths restore it into
    ''' frmImage.
    ''' </summary>
    Public BackupImage As Bitmap
    ''' <summary>
    ''' Holds the resource scaled to F1000's size and is the shared input for every preview. Each
    ''' helper copies it first, so one preview's effect never feeds into the next one.
    ''' </summary>
    Private ThumbnailImage As Bitmap
    ''' <summary>
    ''' Dark gray pen (51,51,51), created once and shared by every preview box Paint handler to draw
    ''' its border.
    ''' </summary>
    Private ColorOf As Pen = New Pen(Color.FromArgb(51, 51, 51))
    ''' <summary>
    ''' Sets up painting and theming, closes the form when the source image is unusable, and then
    ''' applies the localized captions.
    ''' </summary>
    Private Sub frmFilter_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        ' With On Error Resume Next, any failing step is skipped and the rest of Load still runs;
        ' the size checks below depend on this.
        On Error Resume Next
        ' AllPaintingInWmPaint, DoubleBuffer and UserPaint make the form paint in one buffered
        ' pass, so the strip drawn in OnPaint does not flicker. UpdateStyles applies the new
        ' styles to the existing window.
        SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.DoubleBuffer Or ControlStyles.UserPaint, True)
        UpdateStyles()

        ToolStripProfessionalOf.ApplyThemeForm(Me)
        ToolStripProfessionalOf.ApplyThemeButton(bAccept)
        ToolStripProfessionalOf.ApplyThemeButton(bClose)

        Dim W As Integer
        Dim h As Integer

        W = BackupImage.Width
        h = BackupImage.Height

        ' If BackupImage is Nothing, reading Width throws, On Error Resume Next skips the
        ' assignment and W stays 0. The form then closes here instead of showing previews of
        ' nothing.
        If W = 0 Then
            Close()
            Exit Sub
        End If

        If h = 0 Then
            Close()
            Exit Sub
        End If

        ' For an 800x600 source the title becomes the localized caption followed by " - 800x600".
        Text = mLang.FR1000A & " - " & BackupImage.Width & "x" & BackupImage.Height

        bAccept.Text = mLang.FR1010A
        bClose.Text = mLang.FR1020A
        CloseToolStripMenuItem.Text = mLang.FR1020A

        mLang.SetAllLabelText(Me, True, "0", "center", "none", 30)
        mLang.SetAllMenuContext(CMPL, True)

        Opacity = 1

    End Sub
    ''' <summary>
    ''' Returns at once; the form's own drawing is done in the OnPaint override, not in these
    ''' handlers.
    ''' </summary>
    Private Sub frmFilter_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Resize

        On Error Resume Next
        Exit Sub

    End Sub
    Private Sub frmFilter_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles MyBase.Paint

        On Error Resume Next
        Exit Sub

    End Sub
    ''' <summary>
    ''' The base call runs first so the Paint event handlers still fire; after that, a 6-pixel band
    ''' is drawn across the top of the form.
    ''' </summary>
    Protected Overrides Sub OnPaint(e As PaintEventArgs)

        On Error Resume Next

        MyBase.OnPaint(e)

        e.Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit

        ' The alpha channel is forced to 255 and only R, G and B are copied from frmMain.OU10, so
        ' the band is opaque even if that back color is translucent.
        Dim bg As Pen = New Pen(Color.FromArgb(255, frmMain.OU10.BackColor.R, frmMain.OU10.BackColor.G, frmMain.OU10.BackColor.B))

        ' The band starts at x = -1 and is Width + 2 wide, so it reaches one pixel past each side
        ' and leaves no gap at the edges.
        e.Graphics.FillRectangle(bg.Brush, -1, -1, Me.Width + 2, 6)
        bg.Dispose()

    End Sub
    ''' <summary>
    ''' Builds one preview per effect, each from its own copy of the thumbnail. Every helper
    ''' switches to the wait cursor and back, so the cursor flickers once per preview while this
    ''' runs.
    ''' </summary>
    Sub SetupFilter()

        On Error Resume Next

        ' Scales the resource to F1000's width and height; every preview is rendered at this one
        ' size, whatever the size of its own box.
        ThumbnailImage = New Bitmap(My.Resources.XG01A, F1000.Width, F1000.Height)

        F1000.Image = FlattenImage(ThumbnailImage)
        F1010.Image = MinRank(ThumbnailImage)
        F1020.Image = BevelEdges(ThumbnailImage)
        F1030.Image = OuterGlow(ThumbnailImage)
        F1040.Image = Solarize(ThumbnailImage)
        F1050.Image = MedianRank(ThumbnailImage)
        F1060.Image = Bevel(ThumbnailImage)
        F1070.Image = DropShadow(ThumbnailImage)
        F1080.Image = RandomizeColor(ThumbnailImage)
        F1090.Image = MaxRank(ThumbnailImage)

        ' Edge-detection kernels are run through the general convolution helper; Prewitt and Sobel
        ' use DetectEdges instead, with a horizontal and a vertical kernel.
        F2000.Image = ApplyFilter(ThumbnailImage, Bitmap32.EdgeDetectionFilterULtoLR)
        F2010.Image = ApplyFilter(ThumbnailImage, Bitmap32.EdgeDetectionFilterTopToBottom)
        F2020.Image = ApplyFilter(ThumbnailImage, Bitmap32.EdgeDetectionFilterLeftToRight)
        F2030.Image = Prewitt3x3(ThumbnailImage)
        F2040.Image = PrewittPlus(ThumbnailImage)
        F2050.Image = ApplyFilter(ThumbnailImage, Bitmap32.Prewitt4x4H)
        F2050.Image = ApplyFilter(ThumbnailImage, Bitmap32.Prewitt4x4H)
        F2060.Image = Sobel(ThumbnailImage)
        F2070.Image = SobelPlus(ThumbnailImage)

        ' Blur, high-pass, embossing and boost kernels, all applied with ApplyFilter's False flag,
        ' the same as the click handlers use.
        F3000.Image = ApplyFilter(ThumbnailImage, Bitmap32.BlurFilter5x5Gaussian)
        F3010.Image = ApplyFilter(ThumbnailImage, Bitmap32.BlurFilter5x5Mean)
        F3020.Image = ApplyFilter(ThumbnailImage, Bitmap32.HighPassFilter3x3)
        F3030.Image = ApplyFilter(ThumbnailImage, Bitmap32.HighPassFilter5x5)
        F3040.Image = ApplyFilter(ThumbnailImage, Bitmap32.EmbossingFilter)
        F3050.Image = ApplyFilter(ThumbnailImage, Bitmap32.EmbossingFilter2)
        F3060.Image = ApplyFilter(ThumbnailImage, Bitmap32.BoostFilter3x3)
        F3070.Image = Boost2(ThumbnailImage)
        F3080.Image = Unsharp(ThumbnailImage)


    End Sub
    ''' <summary>
    ''' Flatten changes tmp in place, so tmp itself is returned. The same holds for Solarize and
    ''' RandomizeColor, while the other helpers return the new Bitmap32 that their call produces.
    ''' </summary>
    Private Function FlattenImage(ByVal Bmp As Bitmap) As Bitmap

        On Error Resume Next

        ' The default cursor is restored further down even when the filter throws, because On
        ' Error Resume Next carries on to that line.
        Me.Cursor = Cursors.WaitCursor

        ' Copies the input so Bitmap32 works on a private bitmap, leaving the thumbnail or
        ' BackupImage as it was.
        Dim bt As New Bitmap(Bmp)
        Dim tmp As New Bitmap32(bt)

        tmp.Flatten(4)

        Me.Cursor = Cursors.Default

        Return tmp.Bitmap

    End Function
    Private Function MinRank(ByVal Bmp As Bitmap) As Bitmap

        On Error Resume Next

        Me.Cursor = Cursors.WaitCursor

        Dim bt As New Bitmap(Bmp)
        Dim tmp As New Bitmap32(bt)

        ' Rank filter over a 2x2 window with rank 0; MedianRank and MaxRank call the same method
        ' with a 3x3 window and other ranks.
        Dim tmp2 As Bitmap32 = tmp.RankFilter(2, 2, 0)

        Me.Cursor = Cursors.Default

        Return tmp2.Bitmap

    End Function
    Private Function BevelEdges(ByVal Bmp As Bitmap) As Bitmap

        On Error Resume Next

        Me.Cursor = Cursors.WaitCursor

        Dim bt As New Bitmap(Bmp)
        Dim tmp As New Bitmap32(bt)

        ' Bevel width 10 with a 0.5 factor; the preview and the full-size click use the same fixed
        ' values.
        Dim tmp2 As Bitmap32 = tmp.BevelEdges(10, False, 0.5)

        Me.Cursor = Cursors.Default

        Return tmp2.Bitmap

    End Function
    Private Function OuterGlow(ByVal Bmp As Bitmap) As Bitmap

        On Error Resume Next

        Me.Cursor = Cursors.WaitCursor

        Dim bt As New Bitmap(Bmp)
        Dim tmp As New Bitmap32(bt)

        ' Red glow of size 10; the color and size are fixed here and are not chosen by the user.
        Dim tmp2 As Bitmap32 = tmp.OuterGlow(10, Color.Red, False)

        Me.Cursor = Cursors.Default

        Return tmp2.Bitmap

    End Function
    Private Function Solarize(ByVal Bmp As Bitmap) As Bitmap

        On Error Resume Next

        Me.Cursor = Cursors.WaitCursor

        Dim bt As New Bitmap(Bmp)
        Dim tmp As New Bitmap32(bt)

        tmp.Solarize()

        Me.Cursor = Cursors.Default

        Return tmp.Bitmap

    End Function
    Private Function MedianRank(ByVal Bmp As Bitmap) As Bitmap

        On Error Resume Next

        Me.Cursor = Cursors.WaitCursor

        Dim bt As New Bitmap(Bmp)
        Dim tmp As New Bitmap32(bt)

        Dim tmp2 As Bitmap32 = tmp.RankFilter(3, 3, 24)

        Me.Cursor = Cursors.Default

        Return tmp2.Bitmap

    End Function
    Private Function Bevel(ByVal Bmp As Bitmap) As Bitmap

        On Error Resume Next

        Me.Cursor = Cursors.WaitCursor

        Dim bt As New Bitmap(Bmp)
        Dim tmp As New Bitmap32(bt)

        Dim tmp2 As Bitmap32 = tmp.Bevel(10, False)

        Me.Cursor = Cursors.Default

        Return tmp2.Bitmap

    End Function
    Private Function DropShadow(ByVal Bmp As Bitmap) As Bitmap

        On Error Resume Next

        Me.Cursor = Cursors.WaitCursor

        Dim bt As New Bitmap(Bmp)
        Dim tmp As New Bitmap32(bt)

        ' Black shadow with offset argument 7, using the same fixed values for the preview and the
        ' full image.
        Dim tmp2 As Bitmap32 = tmp.DropShadow(7, Color.Black, False)

        Me.Cursor = Cursors.Default

        Return tmp2.Bitmap

    End Function
    Private Function RandomizeColor(ByVal Bmp As Bitmap) As Bitmap

        On Error Resume Next

        Me.Cursor = Cursors.WaitCursor

        Dim bt As New Bitmap(Bmp)
        Dim tmp As New Bitmap32(bt)

        ' Randomizes colors in place, so calling this twice on the same input can give two
        ' different pictures.
        tmp.Randomize(3)

        Me.Cursor = Cursors.Default

        Return tmp.Bitmap

    End Function
    Private Function MaxRank(ByVal Bmp As Bitmap) As Bitmap

        On Error Resume Next

        Me.Cursor = Cursors.WaitCursor

        Dim bt As New Bitmap(Bmp)
        Dim tmp As New Bitmap32(bt)

        Dim tmp2 As Bitmap32 = tmp.RankFilter(3, 3, 38)

        Me.Cursor = Cursors.Default

        Return tmp2.Bitmap

    End Function
    ''' <summary>
    ''' Shared helper for every single-kernel effect, taking a Bitmap32.Filter kernel and a bitmap.
    ''' </summary>
    Private Function ApplyFilter(ByVal Bmp As Bitmap, ByVal filter As Bitmap32.Filter)

        On Error Resume Next

        Me.Cursor = Cursors.WaitCursor

        Dim bt As New Bitmap(Bmp)
        Dim tmp As New Bitmap32(bt)

        Dim bmp2 As Bitmap32 = tmp.ApplyFilter(filter, False)

        Me.Cursor = Cursors.Default

        ' If Bitmap32 returns no result, the input is handed back unchanged. For a click this
        ' means IMGP then holds BackupImage itself rather than a filtered copy.
        If bmp2 Is Nothing Then Return Bmp
        Return bmp2.Bitmap

    End Function
    Private Function Prewitt3x3(ByVal Bmp As Bitmap) As Bitmap

        On Error Resume Next

        Me.Cursor = Cursors.WaitCursor

        Dim bt As New Bitmap(Bmp)
        Dim tmp As New Bitmap32(bt)

        ' DetectEdges combines the Prewitt horizontal and vertical kernels. PrewittPlus differs
        ' only in passing True as the third argument, and Sobel and SobelPlus pair up the same
        ' way.
        Dim tmp2 As Bitmap32 = tmp.DetectEdges(Bitmap32.Prewitt3x3H, Bitmap32.Prewitt3x3V, False, True)

        Me.Cursor = Cursors.Default

        Return tmp2.Bitmap

    End Function
    Private Function PrewittPlus(ByVal Bmp As Bitmap) As Bitmap

        On Error Resume Next

        Me.Cursor = Cursors.WaitCursor

        Dim bt As New Bitmap(Bmp)
        Dim tmp As New Bitmap32(bt)

        Dim tmp2 As Bitmap32 = tmp.DetectEdges(Bitmap32.Prewitt3x3H, Bitmap32.Prewitt3x3V, True, True)

        Me.Cursor = Cursors.Default

        Return tmp2.Bitmap

    End Function
    Private Function Sobel(ByVal Bmp As Bitmap) As Bitmap

        On Error Resume Next

        Me.Cursor = Cursors.WaitCursor

        Dim bt As New Bitmap(Bmp)
        Dim tmp As New Bitmap32(bt)

        Dim tmp2 As Bitmap32 = tmp.DetectEdges(Bitmap32.SobelH, Bitmap32.SobelV, False, True)

        Me.Cursor = Cursors.Default

        Return tmp2.Bitmap

    End Function
    Private Function SobelPlus(ByVal Bmp As Bitmap) As Bitmap

        On Error Resume Next

        Me.Cursor = Cursors.WaitCursor

        Dim bt As New Bitmap(Bmp)
        Dim tmp As New Bitmap32(bt)

        Dim tmp2 As Bitmap32 = tmp.DetectEdges(Bitmap32.SobelH, Bitmap32.SobelV, True, True)

        Me.Cursor = Cursors.Default

        Return tmp2.Bitmap

    End Function
    ''' <summary>
    ''' Applies the 3x3 boost kernel and then adjusts the contrast of the filtered copy. This
    ''' differs from the plain boost preview only in the two adjustments that follow.
    ''' </summary>
    Private Function Boost2(ByVal Bmp As Bitmap) As Bitmap

        On Error Resume Next

        Me.Cursor = Cursors.WaitCursor

        Dim bt As New Bitmap(Bmp)
        Dim tmp As New Bitmap32(bt)

        Dim bmp2 As Bitmap32 = tmp.ApplyFilter(Bitmap32.BoostFilter3x3, False)

        ' Contrast factor 5.0 around the midpoint 128 runs first; the brightness change then works
        ' on the already stretched values, so swapping the two calls changes the result.
        bmp2.AdjustContrast(5.0, 128)
        bmp2.AdjustBrightness(-0.133) ' reduce the brightness a bit

        Me.Cursor = Cursors.Default

        Return bmp2.Bitmap

    End Function
    ''' <summary>
    ''' Unsharp masking that uses the 5x5 Gaussian blur kernel as its blur step, with an amount of
    ''' 3.
    ''' </summary>
    Public Function Unsharp(ByVal Bmp As Bitmap) As Bitmap

        On Error Resume Next

        Me.Cursor = Cursors.WaitCursor

        Dim bt As New Bitmap(Bmp)
        Dim tmp As New Bitmap32(bt)

        Dim tmp2 As Bitmap32 = tmp.Unsharp(Bitmap32.BlurFilter5x5Gaussian, 3)

        Me.Cursor = Cursors.Default

        Return tmp2.Bitmap

    End Function
    ''' <summary>
    ''' Only the left button applies the effect. It runs at full size on BackupImage, not on the
    ''' preview, and replaces whatever IMGP showed before.
    ''' </summary>
    Private Sub F1000_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles F1000.MouseDown

        On Error Resume Next

        Select Case e.Button

            Case MouseButtons.Left : frmImage.IMGP.Image = FlattenImage(BackupImage)

        End Select

    End Sub
    Private Sub F1010_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles F1010.MouseDown

        On Error Resume Next

        Select Case e.Button

            Case MouseButtons.Left : frmImage.IMGP.Image = MinRank(BackupImage)

        End Select

    End Sub
    Private Sub F1020_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles F1020.MouseDown

        On Error Resume Next

        Select Case e.Button

            Case MouseButtons.Left : frmImage.IMGP.Image = BevelEdges(BackupImage)

        End Select

    End Sub
    Private Sub F1030_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles F1030.MouseDown

        On Error Resume Next

        Select Case e.Button

            Case MouseButtons.Left : frmImage.IMGP.Image = OuterGlow(BackupImage)

        End Select

    End Sub
    Private Sub F1040_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles F1040.MouseDown

        On Error Resume Next

        Select Case e.Button

            Case MouseButtons.Left : frmImage.IMGP.Image = Solarize(BackupImage)

        End Select

    End Sub
    Private Sub F1050_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles F1050.MouseDown

        On Error Resume Next

        Select Case e.Button

            Case MouseButtons.Left : frmImage.IMGP.Image = MedianRank(BackupImage)

        End Select

    End Sub
    Private Sub F1060_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles F1060.MouseDown

        On Error Resume Next

        Select Case e.Button

            Case MouseButtons.Left : frmImage.IMGP.Image = Bevel(BackupImage)

        End Select

    End Sub
    Private Sub F1070_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles F1070.MouseDown

        On Error Resume Next

        Select Case e.Button

            Case MouseButtons.Left : frmImage.IMGP.Image = DropShadow(BackupImage)

        End Select

    End Sub
    Private Sub F1080_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles F1080.MouseDown

        On Error Resume Next

        Select Case e.Button

            Case MouseButtons.Left : frmImage.IMGP.Image = RandomizeColor(BackupImage)

        End Select

    End Sub
    Private Sub F1090_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles F1090.MouseDown

        On Error Resume Next

        Select Case e.Button

            Case MouseButtons.Left : frmImage.IMGP.Image = MaxRank(BackupImage)

        End Select

    End Sub
    Private Sub F2000_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles F2000.MouseDown

        On Error Resume Next

        Select Case e.Button

            Case MouseButtons.Left : frmImage.IMGP.Image = ApplyFilter(BackupImage, Bitmap32.EdgeDetectionFilterULtoLR)

        End Select

    End Sub
    Private Sub F2010_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles F2010.MouseDown

        On Error Resume Next

        Select Case e.Button

            Case MouseButtons.Left : frmImage.IMGP.Image = ApplyFilter(BackupImage, Bitmap32.EdgeDetectionFilterTopToBottom)

        End Select

    End Sub
    Private Sub F2020_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles F2020.MouseDown

        On Error Resume Next

        Select Case e.Button

            Case MouseButtons.Left : frmImage.IMGP.Image = ApplyFilter(BackupImage, Bitmap32.EdgeDetectionFilterLeftToRight)

        End Select

    End Sub
    Private Sub F2030_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles F2030.MouseDown

        On Error Resume Next

        Select Case e.Button

            Case MouseButtons.Left : frmImage.IMGP.Image = Prewitt3x3(BackupImage)

        End Select

    End Sub
    Private Sub F2040_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles F2040.MouseDown

        On Error Resume Next

        Select Case e.Button

            Case MouseButtons.Left : frmImage.IMGP.Image = PrewittPlus(BackupImage)

        End Select

    End Sub
    Private Sub F2050_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles F2050.MouseDown

        On Error Resume Next

        Select Case e.Button

            ' Uses the same kernel as the F2050 preview and filters BackupImage from scratch each
            ' time.
            Case MouseButtons.Left : frmImage.IMGP.Image = ApplyFilter(BackupImage, Bitmap32.Prewitt4x4H)
                frmImage.IMGP.Image = ApplyFilter(BackupImage, Bitmap32.Prewitt4x4H)

        End Select

    End Sub
    Private Sub F2060_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles F2060.MouseDown

        On Error Resume Next

        Select Case e.Button

            Case MouseButtons.Left : frmImage.IMGP.Image = Sobel(BackupImage)

        End Select

    End Sub
    Private Sub F2070_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles F2070.MouseDown

        On Error Resume Next

        Select Case e.Button

            Case MouseButtons.Left : frmImage.IMGP.Image = SobelPlus(BackupImage)

        End Select

    End Sub
    Private Sub F3000_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles F3000.MouseDown

        On Error Resume Next

        Select Case e.Button

            Case MouseButtons.Left : frmImage.IMGP.Image = ApplyFilter(BackupImage, Bitmap32.BlurFilter5x5Gaussian)

        End Select

    End Sub
    Private Sub F3010_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles F3010.MouseDown

        On Error Resume Next

        Select Case e.Button

            Case MouseButtons.Left : frmImage.IMGP.Image = ApplyFilter(BackupImage, Bitmap32.BlurFilter5x5Mean)

        End Select

    End Sub
    Private Sub F3020_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles F3020.MouseDown

        On Error Resume Next

        Select Case e.Button

            Case MouseButtons.Left : frmImage.IMGP.Image = ApplyFilter(BackupImage, Bitmap32.HighPassFilter3x3)

        End Select

    End Sub
    Private Sub F3030_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles F3030.MouseDown

        On Error Resume Next

        Select Case e.Button

            Case MouseButtons.Left : frmImage.IMGP.Image = ApplyFilter(BackupImage, Bitmap32.HighPassFilter5x5)

        End Select

    End Sub
    Private Sub F3040_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles F3040.MouseDown

        On Error Resume Next

        Select Case e.Button

            Case MouseButtons.Left : frmImage.IMGP.Image = ApplyFilter(BackupImage, Bitmap32.EmbossingFilter)

        End Select

    End Sub
    Private Sub F3050_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles F3050.MouseDown

        On Error Resume Next

        Select Case e.Button

            Case MouseButtons.Left : frmImage.IMGP.Image = ApplyFilter(BackupImage, Bitmap32.EmbossingFilter2)

        End Select

    End Sub
    Private Sub F3060_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles F3060.MouseDown

        On Error Resume Next

        Select Case e.Button

            Case MouseButtons.Left : frmImage.IMGP.Image = ApplyFilter(BackupImage, Bitmap32.BoostFilter3x3)

        End Select

    End Sub
    Private Sub F3070_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles F3070.MouseDown

        On Error Resume Next

        Select Case e.Button

            Case MouseButtons.Left : frmImage.IMGP.Image = Boost2(BackupImage)

        End Select

    End Sub
    Private Sub F3080_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles F3080.MouseDown

        On Error Resume Next

        Select Case e.Button

            Case MouseButtons.Left : frmImage.IMGP.Image = Unsharp(BackupImage)

        End Select

    End Sub
    ''' <summary>
    ''' Draws a one-pixel border inside the box. DrawRectangle covers width + 1 pixels, so a 100x80
    ''' box gets a 99x79 rectangle whose right and bottom lines fall on pixels 99 and 79, the last
    ''' visible ones. sender is typed Object, so Width and Height are resolved at run time.
    ''' </summary>
    Private Sub F1000_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles F1000.Paint

        On Error Resume Next

        e.Graphics.DrawRectangle(ColorOf, 0, 0, sender.Width - 1, sender.Height - 1)

    End Sub
    Private Sub F1010_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles F1010.Paint

        On Error Resume Next

        e.Graphics.DrawRectangle(ColorOf, 0, 0, sender.Width - 1, sender.Height - 1)

    End Sub
    Private Sub F1020_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles F1020.Paint

        On Error Resume Next

        e.Graphics.DrawRectangle(ColorOf, 0, 0, sender.Width - 1, sender.Height - 1)

    End Sub
    Private Sub F1030_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles F1030.Paint

        On Error Resume Next

        e.Graphics.DrawRectangle(ColorOf, 0, 0, sender.Width - 1, sender.Height - 1)

    End Sub
    Private Sub F1040_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles F1040.Paint

        On Error Resume Next

        e.Graphics.DrawRectangle(ColorOf, 0, 0, sender.Width - 1, sender.Height - 1)

    End Sub
    Private Sub F1050_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles F1050.Paint

        On Error Resume Next

        e.Graphics.DrawRectangle(ColorOf, 0, 0, sender.Width - 1, sender.Height - 1)

    End Sub
    Private Sub F1060_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles F1060.Paint

        On Error Resume Next

        e.Graphics.DrawRectangle(ColorOf, 0, 0, sender.Width - 1, sender.Height - 1)

    End Sub
    Private Sub F1070_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles F1070.Paint

        On Error Resume Next

        e.Graphics.DrawRectangle(ColorOf, 0, 0, sender.Width - 1, sender.Height - 1)

    End Sub
    Private Sub F1080_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles F1080.Paint

        On Error Resume Next

        e.Graphics.DrawRectangle(ColorOf, 0, 0, sender.Width - 1, sender.Height - 1)

    End Sub
    Private Sub F1090_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles F1090.Paint

        On Error Resume Next

        e.Graphics.DrawRectangle(ColorOf, 0, 0, sender.Width - 1, sender.Height - 1)

    End Sub
    Private Sub F2000_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles F2000.Paint

        On Error Resume Next

        e.Graphics.DrawRectangle(ColorOf, 0, 0, sender.Width - 1, sender.Height - 1)

    End Sub
    Private Sub F2010_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles F2010.Paint

        On Error Resume Next

        e.Graphics.DrawRectangle(ColorOf, 0, 0, sender.Width - 1, sender.Height - 1)

    End Sub
    Private Sub F2020_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles F2020.Paint

        On Error Resume Next

        e.Graphics.DrawRectangle(ColorOf, 0, 0, sender.Width - 1, sender.Height - 1)

    End Sub
    Private Sub F2030_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles F2030.Paint

        On Error Resume Next

        e.Graphics.DrawRectangle(ColorOf, 0, 0, sender.Width - 1, sender.Height - 1)

    End Sub
    Private Sub F2040_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles F2040.Paint

        On Error Resume Next

        e.Graphics.DrawRectangle(ColorOf, 0, 0, sender.Width - 1, sender.Height - 1)

    End Sub
    Private Sub F2050_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles F2050.Paint

        On Error Resume Next

        e.Graphics.DrawRectangle(ColorOf, 0, 0, sender.Width - 1, sender.Height - 1)

    End Sub
    Private Sub F2060_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles F2060.Paint

        On Error Resume Next

        e.Graphics.DrawRectangle(ColorOf, 0, 0, sender.Width - 1, sender.Height - 1)

    End Sub
    Private Sub F2070_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles F2070.Paint

        On Error Resume Next

        e.Graphics.DrawRectangle(ColorOf, 0, 0, sender.Width - 1, sender.Height - 1)

    End Sub
    Private Sub F3000_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles F3000.Paint

        On Error Resume Next

        e.Graphics.DrawRectangle(ColorOf, 0, 0, sender.Width - 1, sender.Height - 1)

    End Sub
    Private Sub F3010_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles F3010.Paint

        On Error Resume Next

        e.Graphics.DrawRectangle(ColorOf, 0, 0, sender.Width - 1, sender.Height - 1)

    End Sub
    Private Sub F3020_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles F3020.Paint

        On Error Resume Next

        e.Graphics.DrawRectangle(ColorOf, 0, 0, sender.Width - 1, sender.Height - 1)

    End Sub
    Private Sub F3030_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles F3030.Paint

        On Error Resume Next

        e.Graphics.DrawRectangle(ColorOf, 0, 0, sender.Width - 1, sender.Height - 1)

    End Sub
    Private Sub F3040_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles F3040.Paint

        On Error Resume Next

        e.Graphics.DrawRectangle(ColorOf, 0, 0, sender.Width - 1, sender.Height - 1)

    End Sub
    Private Sub F3050_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles F3050.Paint

        On Error Resume Next

        e.Graphics.DrawRectangle(ColorOf, 0, 0, sender.Width - 1, sender.Height - 1)

    End Sub
    Private Sub F3060_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles F3060.Paint

        On Error Resume Next

        e.Graphics.DrawRectangle(ColorOf, 0, 0, sender.Width - 1, sender.Height - 1)

    End Sub
    Private Sub F3070_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles F3070.Paint

        On Error Resume Next

        e.Graphics.DrawRectangle(ColorOf, 0, 0, sender.Width - 1, sender.Height - 1)

    End Sub
    Private Sub F3080_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles F3080.Paint

        On Error Resume Next

        e.Graphics.DrawRectangle(ColorOf, 0, 0, sender.Width - 1, sender.Height - 1)

    End Sub
    ''' <summary>
    ''' Cancels the filter: BackupImage goes back into IMGP and UsingImage, so any previewed effect
    ''' is dropped before the form closes.
    ''' </summary>
    Private Sub CloseToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CloseToolStripMenuItem.Click

        On Error Resume Next

        frmImage.IMGP.Image = BackupImage
        frmImage.UsingImage = frmImage.IMGP.Image

        ' Sets frmMain's PreventMouse flag, then starts TmRelease with a 500 ms interval unless it
        ' is already running. A running timer is left as it is, so its countdown is not reset.
        frmMain.PreventMouse = True

        If frmMain.TmRelease.Enabled Then

        Else

            frmMain.TmRelease.Interval = 500
            frmMain.TmRelease.Enabled = True

        End If

        Me.Close()

    End Sub
    ''' <summary>
    ''' Does the same as the Close menu item: restores BackupImage, sets PreventMouse, arms
    ''' TmRelease and closes.
    ''' </summary>
    Private Sub bClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bClose.Click

        On Error Resume Next

        frmImage.IMGP.Image = BackupImage
        frmImage.UsingImage = frmImage.IMGP.Image

        frmMain.PreventMouse = True

        If frmMain.TmRelease.Enabled Then

        Else

            frmMain.TmRelease.Interval = 500
            frmMain.TmRelease.Enabled = True

        End If

        Me.Close()

    End Sub
    ''' <summary>
    ''' Commits whatever IMGP shows now, which is the last effect clicked, if any.
    ''' </summary>
    Private Sub bAccept_Click(ByVal sender As Object, ByVal e As EventArgs) Handles bAccept.Click

        On Error Resume Next

        frmImage.UsingImage = frmImage.IMGP.Image 'backup final image form
        ' TempImage copies UsingImage, so UsingImage has to be updated on the line above first;
        ' otherwise TempImage would receive the old image.
        frmImage.TempImage = frmImage.UsingImage

        ' Hands the commit to frmImage.AcceptChanges with both flags False before the form closes.
        ' Unlike the close paths, this path does not touch PreventMouse or TmRelease.
        frmImage.AcceptChanges(False, False)

        Me.Close()

    End Sub
End Class
