''' <summary>
''' Shows a template's preview image in a fading window and offers actions on it: open, print, copy
''' all or part to the clipboard, save as an image file, and a slideshow. The main form pushes each
''' preview in through UpdateOf, which stores the template file and code name, picks the front or
''' back bitmap and starts the fade-in; arrow keys, the side buttons and the slideshow timer call
''' frmMain.UTemplates1 to move the index and refresh the preview. FormActiveFade and TmOpacity_Tick
''' share the fade state: OpacityClose picks the direction, OpacityCount steps the fade-in and
''' OpacityMax is its end value. After the fade-in ends, TmKeys watches frmMain.PNTM and fades the
''' window out once that panel is hidden, while the save paths remember the last file and format for
''' the next dialog.
''' </summary>
Public Class frmPreview
    ''' <summary>
    ''' Set by UpdateOf. The file name seeds default names in the save dialogs; a non-empty code
    ''' name takes its place in SaveAdminImage.
    ''' </summary>
    Dim TemplateFileName As String = "", TemplateCodeName As String = ""
    Dim XIOpacity As Double = 1
    ''' <summary>
    ''' OpacityClose selects fade-out (True) or fade-in (False) in TmOpacity_Tick, OpacityCount
    ''' counts fade-in ticks, and OpacityMax is the opacity the fade-in ends on.
    ''' </summary>
    Dim OpacityLoads As Boolean = False, OpacityClose As Boolean = False, OpacityCount As Integer = 0, OpacityMax As Double = 1
    ''' <summary>
    ''' ImageFilter is the 1-based FilterIndex into the save dialogs' filter list (4 is the PNG
    ''' entry) and is updated after each save. ImageFileName holds the last saved path.
    ''' </summary>
    Dim ImageFilter As Integer = 4, ImageFileName As String = ""
    Private Sub frmPreview_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next
        ' Stops the slideshow so its ticks no longer ask the main form to refresh a preview while
        ' this window closes.
        TmSlideshow.Enabled = False
    End Sub
    Private Sub frmPreview_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        ' Double buffering together with user painting avoids flicker while the opacity timer
        ' repaints the form many times a second.
        Me.SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.DoubleBuffer, True)
        Me.UpdateStyles()
        PSLA.Image = My.Resources.XI04D.ToBitmap : PSLC.Image = My.Resources.XI03D.ToBitmap
        OpenTemplateToolStripMenuItem.Image = My.Resources.XB003J.ToBitmap
        SaveImageAsToolStripMenuItem.Image = My.Resources.XB001O.ToBitmap
        CopyToClipboardToolStripMenuItem.Image = My.Resources.XB001N.ToBitmap
        PrintTemplateToolStripMenuItem.Image = My.Resources.XB001G.ToBitmap
        StartSlideshowToolStripMenuItem.Image = My.Resources.XP01P.ToBitmap
        StopSlideshowToolStripMenuItem.Image = My.Resources.XP02P.ToBitmap
        ' The extra copy and save options stay visible only when an Admin.txt file sits next to
        ' the executable; otherwise they are hidden, and so are the two menu entries that follow
        ' them.
        If IO.File.Exists(Application.StartupPath & "\Admin.txt") Then

        Else
            ReduceImageSizeToolStripMenuItem.Visible = False
            CopyHalfToClipboardToolStripMenuItem.Visible = False
            CopyQuartToClipboardToolStripMenuItem.Visible = False
            CopyA4V7ToClipboardToolStripMenuItem.Visible = False
            AlsoSaveImageToolStripMenuItem.Visible = False
            WithoutFrameToolStripMenuItem.Visible = False
            ToolStripMenuItem4.Visible = False
            ToolStripMenuItem5.Visible = False
        End If
        mLang.SetAllLabelText(Me, True, "0", "center", "none", 30)
        ' The context menu goes through a local variable so SetAllMenuContext can take it ByRef,
        ' and the result is then assigned back to CMPL.
        Dim CMPM As ContextMenuStrip = CMPL : mLang.SetAllMenuContext(CMPM, True) : CMPL = CMPM
    End Sub
    Private Sub frmPreview_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        On Error Resume Next
    End Sub
    Private Sub frmPreview_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        On Error Resume Next
    End Sub
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        On Error Resume Next : MyBase.OnPaint(e)
        e.Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
        ' Alpha is forced to 255 so the strip is opaque whatever the alpha of OU10's back color.
        Dim PEN As New Pen(Color.FromArgb(255, frmMain.OU10.BackColor.R, frmMain.OU10.BackColor.G, frmMain.OU10.BackColor.B))
        ' Fills a 6-pixel band across the top edge. Starting at -1 and adding 2 to the width makes
        ' it cover both side edges fully.
        e.Graphics.FillRectangle(PEN.Brush, -1, -1, Me.Width + 2, 6)
        PEN.Dispose()
    End Sub
    Private Sub frmPreview_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        On Error Resume Next
        Select Case e.Button
            ' Left-button drags on the form's own surface are passed to frmMain.MoveControl so the
            ' window can be moved by dragging.
            Case Windows.Forms.MouseButtons.Left : Call frmMain.MoveControl(sender, Me, e, True)
        End Select
    End Sub

    ''' <summary>
    ''' Entry point for each new preview. Bmp is the main image and Bmo the back image; a 1x1 Bmo
    ''' means there is no back image.
    ''' </summary>
    Public Sub UpdateOf(ByVal FileName As String, ByVal CodeName As String, ByVal Bmp As Bitmap, ByVal Bmo As Bitmap)
        On Error Resume Next
        TemplateFileName = FileName : TemplateCodeName = CodeName
        OpenTemplateToolStripMenuItem.Text = mLang.K10000C : PrintTemplateToolStripMenuItem.Text = mLang.K10120C
        CloseToolStripMenuItem.Text = mLang.K10030C : SaveImageAsToolStripMenuItem.Text = mLang.K10130C
        CopyToClipboardToolStripMenuItem.Text = mLang.K10140C
        CopyHalfToClipboardToolStripMenuItem.Text = mLang.K10140C
        CopyQuartToClipboardToolStripMenuItem.Text = mLang.K10140C
        CopyA4V7ToClipboardToolStripMenuItem.Text = mLang.K10140C
        StartSlideshowToolStripMenuItem.Text = mLang.K10160C
        StopSlideshowToolStripMenuItem.Text = mLang.K10170C
        ReduceImageSizeToolStripMenuItem.Text = mLang.K10180C
        ShowBackImageToolStripMenuItem.Text = mLang.K10190C
        AlsoSaveImageToolStripMenuItem.Text = mLang.K10200C
        PLBA.Title = mLang.K10120C : PLBB.Title = mLang.K10000C : PLBC.Title = mLang.K10030C
        ' Drops the last four characters, which assumes a dot plus a three-letter extension:
        ' "Invoice.xml" becomes "Invoice". The title bar strip later paints this text with "...".
        Dim File As String = IO.Path.GetFileName(FileName) : File = Microsoft.VisualBasic.Left(File, Microsoft.VisualBasic.Len(File) - 4)
        Me.Text = File & "..."
        PTOP.Invalidate() : PTEM.SizeMode = PictureBoxSizeMode.CenterImage
        Select Case ShowBackImageToolStripMenuItem.Checked
            ' When the back image is requested but Bmo is only the 1x1 placeholder, the option is
            ' turned off and the main image is shown instead.
            Case True : Select Case Bmo.Width = 1 And Bmo.Height = 1
                    Case True : ShowBackImageToolStripMenuItem.Checked = False : PTEM.Image = Bmp
                    Case Else : PTEM.Image = Bmo
                End Select
            Case Else : PTEM.Image = Bmp
        End Select
        ' Restarts the fade-in without resetting OpacityCount. After an earlier fade-in the count
        ' is already above 10, so the first tick jumps straight to OpacityMax and the window does
        ' not flash when a new preview is pushed in.
        OpacityClose = False : TmOpacity.Interval = 10 : TmOpacity.Enabled = True
        ' Focus is set a moment later by TmFocus so the picture box receives the arrow and Enter
        ' keys handled in PTEM_PreviewKeyDown.
        TmFocus.Interval = 30 : TmFocus.Enabled = True
    End Sub

    Private Sub ShowBackImageToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ShowBackImageToolStripMenuItem.Click
        On Error Resume Next
        Select Case ShowBackImageToolStripMenuItem.Checked
            Case True : ShowBackImageToolStripMenuItem.Checked = False
            Case Else : ShowBackImageToolStripMenuItem.Checked = True
        End Select
        ' Redraws through the main form's template list so the preview is rebuilt with the new
        ' setting.
        frmMain.UTemplates1.ShowPreview()
    End Sub
    Private Sub TmFocus_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TmFocus.Tick
        ' One-shot timer: it disables itself on the first tick.
        On Error Resume Next : TmFocus.Enabled = False : PTEM.Focus()
    End Sub
    Private Sub TmKeys_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TmKeys.Tick
        ' Runs every 300 ms after a fade-in finishes. While frmMain.PNTM is visible it does
        ' nothing; once that panel is hidden, the preview fades out and closes.
        On Error Resume Next : If frmMain.PNTM.Visible Then Exit Sub
        TmKeys.Enabled = False : FormActiveFade(Me, 0, True)
    End Sub
    Private Sub PTEM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PTEM.Click
        On Error Resume Next
    End Sub
    Private Sub PTEM_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PTEM.MouseDown
        On Error Resume Next
        Select Case e.Button
        End Select
    End Sub
    Private Sub PTEM_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PTEM.MouseDoubleClick
        On Error Resume Next
        Select Case e.Button
            Case System.Windows.Forms.MouseButtons.Left : frmMain.UTemplates1.CreateTemplates(False) : FormActiveFade(Me, 0.0, True)
        End Select
    End Sub
    Private Sub PTEM_PreviewKeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles PTEM.PreviewKeyDown
        On Error Resume Next
        ' CK, AM, SM and CM are computed but not read afterwards.
        Dim CK As Integer = e.Control And e.KeyCode
        Select Case e.KeyCode
            ' Right and Left step the template index forward or back and refresh the preview, the
            ' same as the PSLC and PSLA buttons.
            Case Keys.Right : frmMain.UTemplates1.NavigateIndex(True) : frmMain.UTemplates1.ShowPreview()
            Case Keys.Left : frmMain.UTemplates1.NavigateIndex(False) : frmMain.UTemplates1.ShowPreview()
            ' Enter opens the previewed template and then fades this window out; Escape only fades
            ' it out.
            Case Keys.Enter : frmMain.UTemplates1.CreateTemplates(False) : FormActiveFade(Me, 0.0, True)
            Case Keys.Escape : FormActiveFade(Me, 0.0, True)
            Case Keys.PageUp
            Case Keys.PageDown
            Case Keys.End
            Case Keys.Home
            Case Keys.Up
            Case Keys.Down
        End Select
        Dim AM As Boolean = e.Alt
        Dim SM As Boolean = e.Shift
        Dim CM As Boolean = e.Control
        ' Puts focus back on the picture box so the next key press is handled here as well.
        sender.Focus()
    End Sub

    Private Sub PrintTemplateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintTemplateToolStripMenuItem.Click
        On Error Resume Next
        frmMain.UTemplates1.PrintOfTemplate()
    End Sub
    Private Sub OpenTemplateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenTemplateToolStripMenuItem.Click
        On Error Resume Next
        frmMain.UTemplates1.CreateTemplates(False) : FormActiveFade(Me, 0.0, True)
    End Sub
    Private Sub CloseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseToolStripMenuItem.Click
        On Error Resume Next : FormActiveFade(Me, 0.0, True)
    End Sub
    Private Sub CopyToClipboardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyToClipboardToolStripMenuItem.Click
        On Error Resume Next
        ' Works on a copy of the displayed image, so any watermark is drawn on the clipboard copy
        ' and the preview is left as it is.
        Dim IMG As New Bitmap(PTEM.Image, PTEM.Image.Width, PTEM.Image.Height)
        Dim GFX = Graphics.FromImage(IMG)
        ' A watermark is added to the clipboard image only when Guardian.ApplicationProvide is
        ' False.
        If Guardian.ApplicationProvide = False Then
            Guardian.DrawWatermark(GFX, IMG.Width, IMG.Height, Guardian.WatermarkCode)
        End If
        My.Computer.Clipboard.Clear() : My.Computer.Clipboard.SetImage(IMG)
        Select Case AlsoSaveImageToolStripMenuItem.Checked
            Case True ' *** Save image as
        End Select
    End Sub
    Private Sub SaveImageAsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveImageAsToolStripMenuItem.Click
        On Error Resume Next
        ' When ApplicationProvide is False the user is asked first, and answering No cancels the
        ' save.
        If Guardian.ApplicationProvide = False Then
            Select Case MsgBox(mLang.I10026A, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Guardian.ApplicationTitle)
                Case = vbNo : Exit Sub
            End Select
        End If
        SaveOfImage(ImageFileName)
    End Sub
    ''' <summary>
    ''' Starts a fade. XIMaxOpacity is the final opacity of a fade-in, XICloseDown picks a fade-out
    ''' that ends by closing the form, and XISpeed is the timer interval in milliseconds.
    ''' </summary>
    Public Sub FormActiveFade(ByVal frm As Form, Optional ByVal XIMaxOpacity As Double = 1, Optional ByVal XICloseDown As Boolean = False, Optional ByVal XISpeed As Integer = 10)
        On Error Resume Next
        ' A fade-in always starts from fully transparent. A fade-out keeps the current opacity and
        ' lowers it from there.
        If XICloseDown = False Then
            Select Case frm.Opacity
                Case = 0
                Case Else : frm.Opacity = 0
            End Select
        End If
        OpacityMax = XIMaxOpacity : OpacityClose = XICloseDown : OpacityCount = 0 : TmOpacity.Interval = XISpeed : TmOpacity.Enabled = True
    End Sub
    Private Sub TmOpacity_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TmOpacity.Tick
        On Error Resume Next : Application.DoEvents()
        Select Case OpacityClose
            Case True
                ' Lowers opacity by 0.1 each tick, so from 1.0 it takes about 10 ticks (about 100
                ' ms at the 10 ms interval) to drop below 0.1.
                Me.Opacity = Me.Opacity - 0.1
                Select Case Me.Opacity
                    ' Below 0.1 the timer stops, the form is made fully transparent and then
                    ' closed, which also stops the slideshow in FormClosing.
                    Case Is < 0.1 : TmOpacity.Enabled = False : Me.Opacity = 0 : Me.Close()
                End Select
            Case Else
                ' Opacity rises by 0.05 per tick from 0.1: tick 1 gives 0.15 and tick 10 gives
                ' 0.6.
                OpacityCount += 1 : Me.Opacity = (0.1 + (OpacityCount / 20))
                Select Case OpacityCount
                    ' On tick 11 the fade snaps to OpacityMax and hands over to TmKeys, which from
                    ' then on checks whether the window should close.
                    Case Is > 10 : Me.Opacity = OpacityMax : TmOpacity.Enabled = False
                        TmKeys.Interval = 300 : TmKeys.Enabled = True
                End Select
        End Select
        Application.DoEvents()
    End Sub
    Private Sub PLBA_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PLBA.MouseDown
        On Error Resume Next
        Select Case e.Button
            ' PLBA prints, PLBB opens the template and fades out, and PLBC only fades out,
            ' matching the titles given to them in UpdateOf.
            Case Windows.Forms.MouseButtons.Left : frmMain.UTemplates1.PrintOfTemplate()
        End Select
    End Sub
    Private Sub PLBB_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PLBB.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left : frmMain.UTemplates1.CreateTemplates(False) : FormActiveFade(Me, 0.0, True)
        End Select
    End Sub
    Private Sub PLBC_MouseCaptureChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PLBC.MouseCaptureChanged

    End Sub
    Private Sub PLBC_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PLBC.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left : FormActiveFade(Me, 0.0, True)
        End Select
    End Sub
    ''' <summary>
    ''' FileName is the last saved path. If it exists, the dialog opens in its folder with that
    ''' name; otherwise it opens on the desktop, named after the template file without its
    ''' four-character extension.
    ''' </summary>
    Private Sub SaveOfImage(ByVal FileName As String)
        On Error Resume Next
        Dim File As String = IO.Path.GetFileName(FileName)
        ' Subtracting 0 keeps the whole file name, extension included.
        File = Microsoft.VisualBasic.Left(File, Microsoft.VisualBasic.Len(File) - 0)
        Dim XISave As New SaveFileDialog
        With XISave
            .AddExtension = True : .CheckFileExists = False : .CheckPathExists = True
            ' The order of this list defines ImageFilter: 1 bmp, 2 jpg, 3 gif, 4 png, 5 tif, 6
            ' wmf, 7 emf, 8 exif.
            .Filter = "Bitmap (*.bmp)|*.bmp|Joint Photographic (*.jpg)|*.jpg|Graphics Interchange (*.gif)|*.gif|Portable Graphics (*.png)|*.png|Tagged Image File (*.tif)|*.tif|Windows Metafile (*.wmf)|*.wmf|Windows Enhanced Metafile (*.emf)|*.emf|Exchangeable Image (*.exif)|*.exif"
            .FilterIndex = ImageFilter
            Select Case IO.File.Exists(FileName)
                Case True : .InitialDirectory = IO.Path.GetDirectoryName(FileName) : .FileName = File
                Case Else
                    File = IO.Path.GetFileName(TemplateFileName) : File = Microsoft.VisualBasic.Left(File, Microsoft.VisualBasic.Len(File) - 4)
                    .InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop) : .FileName = File
            End Select
            Dim XIImg As New Bitmap(PTEM.Image, PTEM.Image.Width, PTEM.Image.Height)
            Dim XIGfx As Graphics = Graphics.FromImage(XIImg)
            ' Here the watermark is drawn whatever the value of ApplicationProvide, unlike the
            ' clipboard copy and SaveAdminImage.
            Guardian.DrawWatermark(XIGfx, XIImg.Width, XIImg.Height, Guardian.WatermarkCode)
            If XISave.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Under On Error Resume Next, Err may still hold an error from an earlier line.
                ' Clearing it here means the check after the save reports only save errors.
                Err.Clear()
                ' The format comes from the text after the last dot, lowercased, so "Card.PNG" is
                ' saved as PNG. The spellings "jpeg" and "tiff" are accepted as well.
                Dim XIExtend As String = XISave.FileName : XIExtend = XIExtend.Substring(XIExtend.LastIndexOf(".") + 1) : XIExtend = XIExtend.ToLower
                Select Case XIExtend
                    Case "bmp" : ImageFilter = 1 : XIImg.Save(XISave.FileName, System.Drawing.Imaging.ImageFormat.Bmp)
                    Case "jpg", "jpeg" : ImageFilter = 2 : XIImg.Save(XISave.FileName, System.Drawing.Imaging.ImageFormat.Jpeg)
                    Case "gif" : ImageFilter = 3 : XIImg.Save(XISave.FileName, System.Drawing.Imaging.ImageFormat.Gif)
                    Case "png" : ImageFilter = 4 : XIImg.Save(XISave.FileName, System.Drawing.Imaging.ImageFormat.Png)
                    Case "tif", "tiff" : ImageFilter = 5 : XIImg.Save(XISave.FileName, System.Drawing.Imaging.ImageFormat.Tiff)
                    ' The metafile formats go through Guardian.SaveMetafile, whose last argument
                    ' is True for WMF and False for EMF.
                    Case "wmf" : ImageFilter = 6 : Guardian.SaveMetafile(XIImg, XISave.FileName, True)
                    Case "emf" : ImageFilter = 7 : Guardian.SaveMetafile(XIImg, XISave.FileName, False)
                    ' EXIF goes through Guardian.SaveJpgWithCompression with quality 100 instead
                    ' of Bitmap.Save.
                    Case "exif" : ImageFilter = 8 : Guardian.SaveJpgWithCompression(XIImg, XISave.FileName, 100)
                End Select
                ' After a successful save the chosen path is remembered and seeds the next save dialog.
                If Err.Number <> 0 Then
                    ' Only an error raised by the save is shown; the remembered path is updated
                    ' only when no error occurred.
                    MsgBox(Err.Description, MsgBoxStyle.Exclamation, Guardian.ApplicationTitle)
                Else
                    ImageFileName = .FileName
                End If
            End If

            '* *** Save image as
            XIGfx.Dispose() : XIImg.Dispose()
        End With
        ' The dialog is disposed after the With block ends, since the block still reads its
        ' FileName.
        XISave.Dispose()
    End Sub
    Private Sub PSLA_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PSLA.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left : frmMain.UTemplates1.NavigateIndex(False) : frmMain.UTemplates1.ShowPreview()
        End Select
    End Sub
    Private Sub PSLC_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PSLC.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left : frmMain.UTemplates1.NavigateIndex(True) : frmMain.UTemplates1.ShowPreview()
        End Select
    End Sub
    Private Sub PTOP_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PTOP.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                Select Case e.X
                    Case sender.Width - 25 To sender.Width - 10
                        Select Case e.Y
                            Case 5 To 18
                        End Select
                End Select
        End Select
    End Sub
    Private Sub PTOP_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PTOP.Paint
        ' The strip shows the form's caption, which UpdateOf sets from the template file name.
        On Error Resume Next : Call DrawDialogTop(sender, e, Me.Text)
    End Sub
    Private Sub DrawDialogTop(ByVal Obj As Object, ByVal e As System.Windows.Forms.PaintEventArgs, ByVal TitleOf As String)
        On Error Resume Next
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        e.Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
        Dim PenA As New Pen(Color.FromArgb(155, 155, 155)), PenB As New Pen(Color.FromArgb(61, 61, 61))
        Dim Font As New Font("Segoe UI", 8.25, FontStyle.Bold, GraphicsUnit.Point)
        ' Draws the title in dark gray, bold 8.25 pt Segoe UI, 7 pixels in from the top-left
        ' corner of the strip.
        e.Graphics.DrawString(TitleOf, Font, PenB.Brush, 7, 7)
        PenA.Dispose() : PenB.Dispose() : Font.Dispose()
    End Sub
    Private Sub StartSlideshowToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles StartSlideshowToolStripMenuItem.Click
        ' Advances to the next template and refreshes the preview every 2 seconds until stopped or
        ' the form closes.
        On Error Resume Next : TmSlideshow.Interval = 2000 : TmSlideshow.Enabled = True
    End Sub
    Private Sub StopSlideshowToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles StopSlideshowToolStripMenuItem.Click
        On Error Resume Next : TmSlideshow.Enabled = False
    End Sub
    Private Sub CopyHalfToClipboardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyHalfToClipboardToolStripMenuItem.Click
        On Error Resume Next
        ' Copies the top half. Integer conversion rounds half to even, so a 1101-pixel height
        ' gives 550.
        Dim XILoads As Bitmap = PTEM.Image, XIW As Integer = XILoads.Width, XIH As Integer = XILoads.Height / 2
        Dim XI01 As New Bitmap(XIW, XIH), XI02 As Graphics = Graphics.FromImage(XI01)
        ' The full image is drawn at its own size onto a half-height canvas, so everything below
        ' the canvas is cut off.
        XI02.Clear(Color.White) : XI02.DrawImage(XILoads, 0, 0, XILoads.Width, XILoads.Height)
        Dim XI03 As New Bitmap(XI01, XIW, XIH)
        Select Case ReduceImageSizeToolStripMenuItem.Checked
            ' Optional shrink by 1.5: an 800x550 half becomes 533x367 (533.33 and 366.67 rounded).
            Case True : XI03 = New Bitmap(XI01, XIW / 1.5, XIH / 1.5)
        End Select
        ' Redraws onto a fresh white bitmap so the frame below is drawn on the final-size image.
        XI01 = New Bitmap(XI03.Width, XI03.Height) : XI02 = Graphics.FromImage(XI01) : XI02.Clear(Color.White)
        XI02.DrawImage(XI03, 0, 0, XI01.Width, XI01.Height)
        Select Case WithoutFrameToolStripMenuItem.Checked
            Case True ' *** Do Nothing
            ' A 1-pixel light gray frame; the -1 on width and height keeps the right and bottom
            ' lines inside the bitmap.
            Case Else : Dim XIP As New Pen(Color.FromArgb(255, 226, 226, 226), 1) : XI02.DrawRectangle(XIP, 0, 0, XI01.Width - 1, XI01.Height - 1)
        End Select
        My.Computer.Clipboard.Clear() : My.Computer.Clipboard.SetImage(XI01)
        Select Case AlsoSaveImageToolStripMenuItem.Checked
            ' With the option on, the copied image is also offered for saving through
            ' SaveAdminImage.
            Case True : SaveAdminImage(ImageFileName, XI01)
        End Select
    End Sub
    Private Sub TmSlideshow_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TmSlideshow.Tick
        On Error Resume Next : frmMain.UTemplates1.NavigateIndex(True) : frmMain.UTemplates1.ShowPreview()
    End Sub
    Private Sub CopyQuartToClipboardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyQuartToClipboardToolStripMenuItem.Click
        On Error Resume Next
        ' Copies the bottom-right quarter: an 800x1100 image gives a 400x550 canvas.
        Dim XILoads As Bitmap = PTEM.Image, XIW As Integer = XILoads.Width / 2, XIH As Integer = XILoads.Height / 2
        Dim XI01 As New Bitmap(XIW, XIH), XI02 As Graphics = Graphics.FromImage(XI01)
        ' Drawing at (-XIW, -XIH) shifts the image up and left so that only its bottom-right
        ' quarter lands on the canvas.
        XI02.Clear(Color.White) : XI02.DrawImage(XILoads, -XIW, -XIH, XILoads.Width, XILoads.Height)
        Dim XI03 As New Bitmap(XI01, XIW, XIH)
        Select Case ReduceImageSizeToolStripMenuItem.Checked
            Case True : XI03 = New Bitmap(XI01, XIW / 1.5, XIH / 1.5)
        End Select
        XI01 = New Bitmap(XI03.Width, XI03.Height) : XI02 = Graphics.FromImage(XI01) : XI02.Clear(Color.White)
        XI02.DrawImage(XI03, 0, 0, XI01.Width, XI01.Height)
        Select Case WithoutFrameToolStripMenuItem.Checked
            Case True ' *** Do Nothing
            Case Else : Dim XIP As New Pen(Color.FromArgb(255, 226, 226, 226), 1) : XI02.DrawRectangle(XIP, 0, 0, XI01.Width - 1, XI01.Height - 1)
        End Select
        My.Computer.Clipboard.Clear() : My.Computer.Clipboard.SetImage(XI01)
        Select Case AlsoSaveImageToolStripMenuItem.Checked
            Case True : SaveAdminImage(ImageFileName, XI01)
        End Select
    End Sub
    Private Sub CopyA4V7ToClipboardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CopyA4V7ToClipboardToolStripMenuItem.Click
        On Error Resume Next
        ' Output is the image size divided by 1.44: 800x1100 gives 556x764 (555.56 and 763.89
        ' rounded).
        Dim XILoads As Bitmap = PTEM.Image, XIW As Integer = XILoads.Width / 1.44, XIH As Integer = XILoads.Height / 1.44
        Dim XI01 As New Bitmap(XIW, XIH), XI02 As Graphics = Graphics.FromImage(XI01)
        XI02.Clear(Color.White) : Dim XIRES1 As New Rectangle(0, 0, XIW, XIH)
        ' Crops 38 pixels on the left, 55 at the top, 48 on the right (86-38) and 64 at the bottom
        ' (119-55). For 800x1100 that is a 714x981 area starting at (38,55), scaled into the
        ' canvas.
        Dim XIRES2 As New Rectangle(38, 55, XILoads.Width - 86, XILoads.Height - 119)
        XI02.DrawImage(XILoads, XIRES1, XIRES2, GraphicsUnit.Pixel)
        Dim XI03 As New Bitmap(XI01, XIW, XIH)
        Select Case ReduceImageSizeToolStripMenuItem.Checked
            Case True : XI03 = New Bitmap(XI01, XIW / 1.5, XIH / 1.5)
        End Select
        XI01 = New Bitmap(XI03.Width, XI03.Height) : XI02 = Graphics.FromImage(XI01) : XI02.Clear(Color.White)
        XI02.DrawImage(XI03, 0, 0, XI01.Width, XI01.Height)
        Select Case WithoutFrameToolStripMenuItem.Checked
            Case True ' *** Do Nothing
            Case Else : Dim XIP As New Pen(Color.FromArgb(255, 226, 226, 226), 1) : XI02.DrawRectangle(XIP, 0, 0, XI01.Width - 1, XI01.Height - 1)
        End Select
        My.Computer.Clipboard.Clear() : My.Computer.Clipboard.SetImage(XI01)
        Select Case AlsoSaveImageToolStripMenuItem.Checked
            Case True : SaveAdminImage(ImageFileName, XI01)
        End Select
    End Sub
    ''' <summary>
    ''' Save dialog for the partial clipboard copies. The default name is the template code name if
    ''' one is set; otherwise it is the last saved file name, or the template file name without its
    ''' extension.
    ''' </summary>
    Private Sub SaveAdminImage(ByVal FileName As String, ByVal ImageOf As Bitmap)
        On Error Resume Next
        Dim File As String = IO.Path.GetFileName(FileName)
        File = Microsoft.VisualBasic.Left(File, Microsoft.VisualBasic.Len(File) - 0)

        Select Case TemplateCodeName
            Case "" ' *** None Code Name
            Case Else : File = TemplateCodeName
        End Select

        Dim XISave As New SaveFileDialog
        With XISave
            .AddExtension = True : .CheckFileExists = False : .CheckPathExists = True
            .Filter = "Bitmap (*.bmp)|*.bmp|Joint Photographic (*.jpg)|*.jpg|Graphics Interchange (*.gif)|*.gif|Portable Graphics (*.png)|*.png|Tagged Image File (*.tif)|*.tif|Windows Metafile (*.wmf)|*.wmf|Windows Enhanced Metafile (*.emf)|*.emf|Exchangeable Image (*.exif)|*.exif"
            .FilterIndex = ImageFilter
            Select Case IO.File.Exists(FileName)
                Case True : .InitialDirectory = IO.Path.GetDirectoryName(FileName) : .FileName = File
                Case Else
                    Select Case TemplateCodeName
                        Case "" : File = IO.Path.GetFileName(TemplateFileName) : File = Microsoft.VisualBasic.Left(File, Microsoft.VisualBasic.Len(File) - 4)
                        Case Else ' *** Code name
                    End Select
                    .InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop) : .FileName = File
            End Select
            ' The watermark goes on a copy, so the bitmap already placed on the clipboard is left
            ' as it is.
            Dim XIImg As New Bitmap(ImageOf, ImageOf.Width, ImageOf.Height)
            Dim XIGfx As Graphics = Graphics.FromImage(XIImg)
            ' Unlike SaveOfImage, the watermark is drawn here only when ApplicationProvide is
            ' False.
            If Guardian.ApplicationProvide = False Then
                Guardian.DrawWatermark(XIGfx, XIImg.Width, XIImg.Height, Guardian.WatermarkCode)
            End If
            If XISave.ShowDialog = Windows.Forms.DialogResult.OK Then
                Err.Clear()
                Dim XIExtend As String = XISave.FileName : XIExtend = XIExtend.Substring(XIExtend.LastIndexOf(".") + 1) : XIExtend = XIExtend.ToLower
                Select Case XIExtend
                    Case "bmp" : ImageFilter = 1 : XIImg.Save(XISave.FileName, System.Drawing.Imaging.ImageFormat.Bmp)
                    Case "jpg", "jpeg" : ImageFilter = 2 : XIImg.Save(XISave.FileName, System.Drawing.Imaging.ImageFormat.Jpeg)
                    Case "gif" : ImageFilter = 3 : XIImg.Save(XISave.FileName, System.Drawing.Imaging.ImageFormat.Gif)
                    Case "png" : ImageFilter = 4 : XIImg.Save(XISave.FileName, System.Drawing.Imaging.ImageFormat.Png)
                    Case "tif", "tiff" : ImageFilter = 5 : XIImg.Save(XISave.FileName, System.Drawing.Imaging.ImageFormat.Tiff)
                    Case "wmf" : ImageFilter = 6 : Guardian.SaveMetafile(XIImg, XISave.FileName, True)
                    Case "emf" : ImageFilter = 7 : Guardian.SaveMetafile(XIImg, XISave.FileName, False)
                    Case "exif" : ImageFilter = 8 : Guardian.SaveJpgWithCompression(XIImg, XISave.FileName, 100)
                End Select
                If Err.Number <> 0 Then
                    MsgBox(Err.Description, MsgBoxStyle.Exclamation, Guardian.ApplicationTitle)
                Else
                    ' Shares ImageFileName and ImageFilter with SaveOfImage, so either save dialog
                    ' starts from the last save made by the other.
                    ImageFileName = .FileName
                End If
            End If

            '* *** Save image as
            XIGfx.Dispose() : XIImg.Dispose()
        End With
        XISave.Dispose()
    End Sub
    Private Sub ReduceImageSizeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReduceImageSizeToolStripMenuItem.Click
        On Error Resume Next
        ' Flips the option by hand; the copy handlers read its Checked state when they run.
        Select Case ReduceImageSizeToolStripMenuItem.Checked
            Case True : ReduceImageSizeToolStripMenuItem.Checked = False
            Case Else : ReduceImageSizeToolStripMenuItem.Checked = True
        End Select
    End Sub
    Private Sub AlsoSaveImageToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlsoSaveImageToolStripMenuItem.Click
        On Error Resume Next
        Select Case AlsoSaveImageToolStripMenuItem.Checked
            Case True : AlsoSaveImageToolStripMenuItem.Checked = False
            Case Else : AlsoSaveImageToolStripMenuItem.Checked = True
        End Select
    End Sub
    Private Sub WithoutFrameToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WithoutFrameToolStripMenuItem.Click
        On Error Resume Next
        Select Case WithoutFrameToolStripMenuItem.Checked
            Case True : WithoutFrameToolStripMenuItem.Checked = False
            Case Else : WithoutFrameToolStripMenuItem.Checked = True
        End Select
    End Sub
    Private Sub PTOP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PTOP.Click

    End Sub
End Class
