Imports System.IO
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Text

''' <summary>
''' The clip-art browser over StartupPath\Clipart: its folders are the categories, their pictures
''' the tiles. The chosen picture is coloured with ClipartImageColor, fitted into the chosen size
''' and inserted through frmMain.GuideImage, the way Insert Clipart inserts a picture file.
''' </summary>
Public Class frmClipart
    ''' <summary>
    ''' One "X|Y|W|H" string per tile, filled by UpdatePanel in the same order as ClipartBase;
    ''' PTEM_Paint and PTEM_MouseDown split it back into numbers.
    ''' </summary>
    Private LocationBase As New Collection
    ''' <summary>
    ''' A VB Collection counts from 1, so tile number n (from 0) is ClipartBase(n + 1), as
    ''' AddClipart and PTEM_Paint read it.
    ''' </summary>
    Private ClipartBase As New Collection
    Private ClipartImages As New Collection
    ''' <summary>
    ''' Counts from 0, in the same order as the COCA items, so COCA.SelectedIndex picks a folder
    ''' directly.
    ''' </summary>
    Private CategoryFolders As New ArrayList
    ''' <summary>
    ''' The selected tile, counted from 0; -1 means none, and AddClipart then does nothing.
    ''' </summary>
    Private BodyIndex As Integer = -1
    ''' <summary>
    ''' Each tile cell is 94 x 94: ClipartSearch draws an 80-pixel picture into it with a 7-pixel
    ''' margin on each side.
    ''' </summary>
    Private BodyWidth As Integer = 94
    Private BodyHeight As Integer = 94
    ''' <summary>
    ''' The direction TmScroll repeats: 1 scrolls up, 2 scrolls down, as ScrollDelta reads it.
    ''' </summary>
    Private ScrollNavigation As Integer = -1
    ''' <summary>
    ''' While True, the two combo handlers return at once, so filling COCA and COSI in Load neither
    ''' stores settings nor loads a category before ClipartSearch runs once.
    ''' </summary>
    Private SetupWorking As Boolean = False
    ''' <summary>
    ''' The size choices, square boxes the picture is fitted into. ClipartCategorySizeIndex counts
    ''' from 0 in this list; its default 10 is 500 x 500.
    ''' </summary>
    Private ClipartSizes() As Integer = {16, 24, 32, 48, 64, 96, 128, 200, 256, 400, 500, 600, 800, 1000}

    ''' <summary>
    ''' Stops the repeat-scroll timer, then turns frmMain's TmRelease off and on again so its 500 ms
    ''' count starts afresh from the moment this form closes.
    ''' </summary>
    Private Sub frmClipart_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next
        TmScroll.Enabled = False
        frmMain.PreventMouse = True
        frmMain.TmRelease.Enabled = False
        frmMain.TmRelease.Interval = 500
        frmMain.TmRelease.Enabled = True
    End Sub
    Private Sub frmClipart_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error Resume Next
        ' Double buffering with user painting keeps the top strip and the texts drawn in OnPaint
        ' from flickering.
        SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.DoubleBuffer Or ControlStyles.UserPaint, True)
        UpdateStyles()
        ToolStripProfessionalOf.ApplyThemeForm(Me)
        ToolStripProfessionalOf.ApplyThemeButton(bAccept)
        ToolStripProfessionalOf.ApplyThemeButton(bClose)
        ToolStripProfessionalOf.ApplyThemeButton(bColor)
        ToolStripProfessionalOf.ApplyThemeComboBox(COCA)
        ToolStripProfessionalOf.ApplyThemeComboBox(COSI)
        pLogo.Image = My.Resources.XE01C.ToBitmap
        PSLA.Image = My.Resources.XI05E.ToBitmap
        PSLC.Image = My.Resources.XI07E.ToBitmap
        Text = mLang.CP1000A
        Label4.Text = mLang.CP1000A
        Label37.Text = mLang.CP1020A
        Label38.Text = mLang.CP1030A
        bColor.Text = mLang.CP1090A
        bAccept.Text = mLang.CP1050A
        bClose.Text = mLang.CP1060A
        CloseToolStripMenuItem.Text = mLang.CP1060A
        ' The stored colour is shown with full alpha, the same alpha bColor gives it.
        PCOL.BackColor = Color.FromArgb(255, ClipartImageColor.Color.R, ClipartImageColor.Color.G, ClipartImageColor.Color.B)

        SetupWorking = True
        For Each SizeOf As Integer In ClipartSizes
            COSI.Items.Add(SizeOf & " x " & SizeOf)
        Next
        ' A stored size index outside 0 to 13 is clamped into the list, so an index of 20 shows
        ' 1000 x 1000.
        COSI.SelectedIndex = Math.Max(0, Math.Min(ClipartCategorySizeIndex, ClipartSizes.Length - 1))
        CategorySetup()
        SetupWorking = False
        ClipartSearch()

        mLang.SetAllLabelText(Me, True, "0", "center", "none", 30)
        mLang.SetAllMenuContext(CMPL, True)
        Opacity = 1
    End Sub
    ''' <summary>
    ''' Paints a 6-pixel strip in frmMain.OU10's colour across the top, reaching one pixel past each
    ''' side, then the logo, then the texts mLang draws.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        On Error Resume Next
        MyBase.OnPaint(e)
        e.Graphics.TextRenderingHint = TextRenderingHint.ClearTypeGridFit
        Dim ColorOf As New Pen(Color.FromArgb(255, frmMain.OU10.BackColor.R, frmMain.OU10.BackColor.G, frmMain.OU10.BackColor.B))
        e.Graphics.FillRectangle(ColorOf.Brush, -1, -1, Width + 2, 6)
        e.Graphics.DrawImage(pLogo.Image, pLogo.Left + 1, pLogo.Top + 4)
        mLang.SetAllTextGraphics(Me, e.Graphics)
    End Sub

    ''' <summary>
    ''' Built with Path.Combine: the pictures under it are read by GDI+, which takes a path as it
    ''' is written, so a "\" separator would not find them where "/" is the separator.
    ''' </summary>
    Private Function ClipartPath() As String
        Return Path.Combine(Application.StartupPath, "Clipart")
    End Function

    ''' <summary>
    ''' The categories are the folders in Clipart, sorted by name; with none, Clipart itself is the
    ''' one category. ClipartCategoryIndex picks the shown one and falls back to the first.
    ''' </summary>
    Private Sub CategorySetup()
        ' Under On Error Resume Next a failing line is skipped and the next one runs, as in every
        ' handler here.
        On Error Resume Next
        CategoryFolders.Clear()
        COCA.Items.Clear()
        For Each DirectoryItem As String In Directory.GetDirectories(ClipartPath())
            CategoryFolders.Add(DirectoryItem)
        Next
        CategoryFolders.Sort()
        If CategoryFolders.Count = 0 Then CategoryFolders.Add(ClipartPath())
        For Each FolderItem As String In CategoryFolders
            COCA.Items.Add(Path.GetFileName(FolderItem))
        Next
        ' A stored index outside 0 to Count - 1 falls back to the first category.
        Select Case ClipartCategoryIndex
            Case 0 To COCA.Items.Count - 1 : COCA.SelectedIndex = ClipartCategoryIndex
            Case Else : COCA.SelectedIndex = 0
        End Select
    End Sub

    ''' <summary>
    ''' Reads the pictures of the chosen category into ClipartBase (file names) and ClipartImages
    ''' (tile pictures, in the same order). A file that does not load is left out.
    ''' </summary>
    Private Sub ClipartSearch()
        ' With no tile selected after a reload, a stale BodyIndex cannot point into the new list.
        On Error Resume Next
        Cursor.Current = Cursors.WaitCursor
        ClipartBase.Clear()
        ClipartImages.Clear()
        BodyIndex = -1
        Dim FileList As New ArrayList
        For Each FileName As String In Directory.GetFiles(CategoryFolders(COCA.SelectedIndex), "*.*", SearchOption.TopDirectoryOnly)
            ' Extensions are compared in lower case, so "Logo.PNG" is listed as well.
            Select Case LCase(Path.GetExtension(FileName))
                Case ".png", ".bmp", ".gif", ".jpg", ".jpeg", ".tif", ".tiff", ".wmf", ".emf"
                    FileList.Add(FileName)
            End Select
        Next
        FileList.Sort()
        ' 94 - 14 gives 80-pixel tiles.
        Dim TileSize As Integer = BodyWidth - 14
        For Each FileName As String In FileList
            ' The explicit Nothing resets the variable on each pass; without it a failing
            ' FromFile, skipped by On Error Resume Next, would leave the previous picture in place
            ' and it would be added again.
            Dim ImageOf As Image = Nothing
            ImageOf = Image.FromFile(FileName)
            If ImageOf Is Nothing Then Continue For
            ' The tile keeps the picture's aspect, centred in its square.
            Dim ScaleOf As Double = Math.Min(TileSize / ImageOf.Width, TileSize / ImageOf.Height)
            ' The floor of 1 keeps a very thin picture drawable: 1000 x 5 scales by 0.08 to 80 x
            ' 0.4, which CInt rounds to 0 and the floor raises to 1.
            Dim W As Integer = Math.Max(1, CInt(ImageOf.Width * ScaleOf)), H As Integer = Math.Max(1, CInt(ImageOf.Height * ScaleOf))
            Dim TileOf As New Bitmap(TileSize, TileSize)
            Using TileGraphics As Graphics = Graphics.FromImage(TileOf)
                TileGraphics.InterpolationMode = InterpolationMode.HighQualityBicubic
                TileGraphics.DrawImage(ImageOf, (TileSize - W) \ 2, (TileSize - H) \ 2, W, H)
            End Using
            ' The full picture is released once the tile is drawn, which frees the file's handle,
            ' since FromFile keeps it.
            ImageOf.Dispose()
            ClipartBase.Add(FileName)
            ClipartImages.Add(TileOf)
        Next
        UpdatePanel(ClipartBase.Count)
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' The picture of FileName in ColorOf, fitted into a SizeOf x SizeOf box with its aspect kept.
    ''' Each pixel keeps its own alpha and takes the colour, so a silhouette prints in that colour.
    ''' </summary>
    Private Function ClipartImage(ByVal FileName As String, ByVal ColorOf As Color, ByVal SizeOf As Integer) As Bitmap
        Dim SourceOf As Bitmap
        Using ImageOf As Image = Image.FromFile(FileName)
            ' Pictures are scaled up as well as down: 250 x 100 into a 500 box scales by 2 to 500
            ' x 200.
            Dim ScaleOf As Double = Math.Min(SizeOf / ImageOf.Width, SizeOf / ImageOf.Height)
            SourceOf = New Bitmap(ImageOf, Math.Max(1, CInt(ImageOf.Width * ScaleOf)), Math.Max(1, CInt(ImageOf.Height * ScaleOf)))
        End Using
        For Y As Integer = 0 To SourceOf.Height - 1
            For X As Integer = 0 To SourceOf.Width - 1
                Dim PixelOf As Color = SourceOf.GetPixel(X, Y)
                ' The alpha is the pixel's alpha times the colour's alpha, divided by 255; with
                ' the full-alpha colour bColor sets, a pixel of alpha 128 stays 128, while every
                ' pixel's RGB becomes the chosen colour.
                SourceOf.SetPixel(X, Y, Color.FromArgb(CInt(PixelOf.A) * ColorOf.A \ 255, ColorOf.R, ColorOf.G, ColorOf.B))
            Next
        Next
        Return SourceOf
    End Function

    ''' <summary>
    ''' Inserts the chosen clip art through a temporary picture file, as PasteOfImage does with a
    ''' pasted picture.
    ''' </summary>
    Private Sub AddClipart()
        On Error Resume Next
        ' Only a selection inside the current list goes on; -1 or a stale index leaves the form
        ' open with nothing inserted.
        Select Case BodyIndex
            Case 0 To ClipartBase.Count - 1
            Case Else : Exit Sub
        End Select
        Dim BitmapOf As Bitmap = ClipartImage(ClipartBase(BodyIndex + 1), ClipartImageColor.Color, ClipartSizes(COSI.SelectedIndex))
        Dim FileTemp As String = Path.Combine(Path.GetTempPath(), "XCDGFT.dat")
        ' Removing any earlier file first means the check after Save tells whether this save wrote
        ' it; if Save fails, nothing is inserted.
        If File.Exists(FileTemp) Then File.Delete(FileTemp)
        BitmapOf.Save(FileTemp, ImageFormat.Png)
        If File.Exists(FileTemp) = False Then Exit Sub
        ' frmMain receives the clip-art file's own name before GuideImage is handed the temporary
        ' picture.
        frmMain.ClipartFileName = ClipartBase(BodyIndex + 1)
        frmMain.GuideImage(FileTemp, False, -99, True)
        Me.Close()
    End Sub

    Private Sub COCA_SelectedIndexChanged(sender As Object, e As EventArgs) Handles COCA.SelectedIndexChanged
        On Error Resume Next
        If SetupWorking Then Exit Sub
        ClipartCategoryIndex = COCA.SelectedIndex
        ClipartSearch()
    End Sub
    ''' <summary>
    ''' The size boxes are square, so the stored width and height are always the same list value.
    ''' </summary>
    Private Sub COSI_SelectedIndexChanged(sender As Object, e As EventArgs) Handles COSI.SelectedIndexChanged
        On Error Resume Next
        If SetupWorking Then Exit Sub
        ClipartCategorySizeIndex = COSI.SelectedIndex
        ClipartCategorySizeWidth = ClipartSizes(COSI.SelectedIndex)
        ClipartCategorySizeHeight = ClipartSizes(COSI.SelectedIndex)
    End Sub
    Private Sub bColor_Click(sender As Object, e As EventArgs) Handles bColor.Click
        On Error Resume Next
        Dim ColorOf As New ColorDialog
        ColorOf.Color = ClipartImageColor.Color
        ColorOf.FullOpen = True
        If ColorOf.ShowDialog() = DialogResult.OK Then
            ' Alpha is forced to 255 so that ClipartImage keeps each pixel's own alpha unchanged.
            ClipartImageColor = New Pen(Color.FromArgb(255, ColorOf.Color.R, ColorOf.Color.G, ColorOf.Color.B))
            PCOL.BackColor = ClipartImageColor.Color
        End If
    End Sub
    Private Sub bAccept_Click(sender As Object, e As EventArgs) Handles bAccept.Click
        On Error Resume Next
        AddClipart()
    End Sub
    Private Sub bClose_Click(sender As Object, e As EventArgs) Handles bClose.Click
        On Error Resume Next
        Me.Close()
    End Sub
    Private Sub CloseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CloseToolStripMenuItem.Click
        On Error Resume Next
        Me.Close()
    End Sub

    Private Sub PTEM_Click(sender As Object, e As EventArgs) Handles PTEM.Click
        On Error Resume Next
        sender.Focus()
    End Sub
    ''' <summary>
    ''' A left click selects the tile under the pointer; the bounds are inclusive, so on a shared
    ''' edge the later tile wins, and a click between tiles keeps the old selection.
    ''' </summary>
    Private Sub PTEM_MouseDown(sender As Object, e As MouseEventArgs) Handles PTEM.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case MouseButtons.Left
                Dim Counter As Integer = 0
                For Each Line As String In LocationBase
                    Dim Info As String() = Split(Line, "|")
                    Dim X As Integer = Info(0)
                    Dim Y As Integer = Info(1)
                    Dim W As Integer = Info(2)
                    Dim H As Integer = Info(3)
                    Select Case e.X
                        Case X To X + W
                            Select Case e.Y
                                Case Y To Y + H
                                    BodyIndex = Counter
                            End Select
                    End Select
                    Counter = Counter + 1
                Next
                sender.Invalidate()
        End Select
    End Sub
    Private Sub PTEM_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles PTEM.MouseDoubleClick
        On Error Resume Next
        AddClipart()
    End Sub
    Private Sub PTEM_MouseMove(sender As Object, e As MouseEventArgs) Handles PTEM.MouseMove
        On Error Resume Next
        ' Hovering gives PTEM focus, so the wheel and arrow keys reach it without a click.
        If sender.Focused = False Then sender.Focus()
    End Sub
    Private Sub PTEM_MouseWheel(sender As Object, e As MouseEventArgs) Handles PTEM.MouseWheel
        On Error Resume Next
        ' Only a delta of exactly one notch, 120 or -120, scrolls one row; other delta values do
        ' nothing.
        Select Case e.Delta
            Case 120 : ScrollDelta(1)
            Case -120 : ScrollDelta(2)
        End Select
    End Sub
    Private Sub PTEM_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles PTEM.PreviewKeyDown
        On Error Resume Next
        ' Up and Down scroll by one row, Right and Left move the selection, and Enter inserts the
        ' selected tile.
        Select Case e.KeyCode
            Case Keys.Up : ScrollDelta(1)
            Case Keys.Down : ScrollDelta(2)
            Case Keys.Right : NavigateIndex(True)
            Case Keys.Left : NavigateIndex(False)
            Case Keys.Enter : AddClipart()
        End Select
        sender.Focus()
    End Sub

    ''' <summary>
    ''' Each tile picture is drawn 7 pixels inside its cell; the selected tile gets a darker grey
    ''' (150) rounded border, the others a light one (230).
    ''' </summary>
    Private Sub PTEM_Paint(sender As Object, e As PaintEventArgs) Handles PTEM.Paint
        On Error Resume Next
        e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
        Dim Counter As Integer = 0
        For Each Line As String In LocationBase
            Dim Info As String() = Split(Line, "|")
            Dim X As Integer = Info(0)
            Dim Y As Integer = Info(1)
            e.Graphics.DrawImage(ClipartImages(Counter + 1), X + 7, Y + 7)
            Select Case Counter
                Case BodyIndex
                    DrawRoundEdged(e.Graphics, False, False, New Pen(Color.FromArgb(150, 150, 150)), X + 1, Y + 1, BodyWidth - 2, BodyHeight - 2, 8)
                Case Else
                    DrawRoundEdged(e.Graphics, False, False, New Pen(Color.FromArgb(230, 230, 230)), X + 1, Y + 1, BodyWidth - 2, BodyHeight - 2, 8)
            End Select
            Counter = Counter + 1
        Next
    End Sub

    ''' <summary>
    ''' Selection wraps: with 5 tiles, Next from 4 goes to 0 and Previous from 0 goes to 4; with
    ''' nothing selected, either direction selects 0. The view does not scroll to follow.
    ''' </summary>
    Private Sub NavigateIndex(ByVal NextOf As Boolean)
        On Error Resume Next
        Dim CountOf As Integer = ClipartBase.Count
        If CountOf = 0 Then Exit Sub
        Select Case BodyIndex
            Case Is < 0 : BodyIndex = 0
            Case Else
                Select Case NextOf
                    Case True
                        Select Case BodyIndex
                            Case Is > CountOf - 2 : BodyIndex = 0
                            Case Else : BodyIndex += 1
                        End Select
                    Case Else
                        Select Case BodyIndex
                            Case 0 : BodyIndex = CountOf - 1
                            Case Else : BodyIndex -= 1
                        End Select
                End Select
        End Select
        PTEM.Invalidate()
    End Sub


    ''' <summary>
    ''' Lays the tiles out in rows across PTEM's width: at 400 pixels wide there are 4 columns, so
    ''' 10 tiles make 3 rows and PTEM is at least 94 * 3 + 94 = 376 high.
    ''' </summary>
    Private Sub UpdatePanel(ByVal TotalOf As Integer)
        On Error Resume Next
        PTEM.Left = 0
        PTEM.Top = 0
        PTEM.Width = PAEN.Width
        Dim Columns As Integer = Math.Max(1, PTEM.Width \ BodyWidth)
        Dim Rows As Integer = (TotalOf + Columns - 1) \ Columns
        PTEM.Height = Math.Max(PAEN.Height, (BodyHeight * Rows) + BodyHeight)
        Dim XX As Integer = 0, YY As Integer = 0
        LocationBase.Clear()
        For I As Integer = 1 To TotalOf
            ' The XX > 0 test keeps at least one tile in each row even when a cell is wider than
            ' the panel.
            Select Case XX > 0 And XX + BodyWidth > PTEM.Width
                Case True
                    XX = 0
                    YY = YY + BodyHeight
            End Select
            LocationBase.Add(XX & "|" & YY & "|" & BodyWidth & "|" & BodyHeight)
            XX = XX + BodyWidth
        Next
        PTEM.Invalidate()
        UpdateOf()
    End Sub
    ''' <summary>
    ''' Gives PTEM focus 30 ms later through TmFocus; if a focus is already pending it is not
    ''' restarted.
    ''' </summary>
    Private Sub UpdateOf()
        On Error Resume Next
        If TmFocus.Enabled Then Exit Sub
        TmFocus.Interval = 30
        TmFocus.Enabled = True
    End Sub
    Private Sub TmFocus_Tick(sender As Object, e As EventArgs) Handles TmFocus.Tick
        On Error Resume Next
        TmFocus.Enabled = False
        PTEM.Focus()
    End Sub
    Private Sub TmScroll_Tick(sender As Object, e As EventArgs) Handles TmScroll.Tick
        On Error Resume Next
        ScrollDelta(ScrollNavigation)
    End Sub
    ''' <summary>
    ''' Starts repeat scrolling in one direction every 100 ms until a MouseUp, a MouseLeave or
    ''' closing stops TmScroll; the first step comes on the first tick.
    ''' </summary>
    Private Sub ScrollPoint(ByVal IndexOf As Integer)
        On Error Resume Next
        ScrollNavigation = IndexOf
        TmScroll.Interval = 100
        TmScroll.Enabled = True
    End Sub
    Private Sub ScrollDelta(ByVal DeltaOf As Integer)
        On Error Resume Next
        Select Case DeltaOf
            Case 1
                Select Case PTEM.Top
                    ' Less than one row above the top snaps back to 0: from Top -150 a step gives
                    ' -56, and the next step gives 0.
                    Case Is > -BodyHeight : PTEM.Top = 0
                    Case Else : PTEM.Top += BodyHeight
                End Select
            Case 2
                ' Scrolling down stops once the part below the view after the move would end above
                ' PAEN's bottom: with PTEM 376 high, Top 0 and PAEN 300 high, 376 - 94 = 282 <
                ' 300, so nothing moves.
                Select Case PTEM.Height + PTEM.Top - BodyHeight
                    Case Is < PAEN.Height
                    Case Else : PTEM.Top -= BodyHeight
                End Select
        End Select
        UpdateOf()
    End Sub
    Private Sub PSLA_MouseDown(sender As Object, e As MouseEventArgs) Handles PSLA.MouseDown
        On Error Resume Next
        If e.Button = MouseButtons.Left Then ScrollPoint(1)
    End Sub
    Private Sub PSLC_MouseDown(sender As Object, e As MouseEventArgs) Handles PSLC.MouseDown
        On Error Resume Next
        If e.Button = MouseButtons.Left Then ScrollPoint(2)
    End Sub
    ''' <summary>
    ''' Both scroll pictures share these handlers, so releasing or leaving either one ends the
    ''' repeat.
    ''' </summary>
    Private Sub PSLA_MouseUp(sender As Object, e As MouseEventArgs) Handles PSLA.MouseUp, PSLC.MouseUp
        On Error Resume Next
        TmScroll.Enabled = False
    End Sub
    Private Sub PSLA_MouseLeave(sender As Object, e As EventArgs) Handles PSLA.MouseLeave, PSLC.MouseLeave
        On Error Resume Next
        TmScroll.Enabled = False
    End Sub
End Class
