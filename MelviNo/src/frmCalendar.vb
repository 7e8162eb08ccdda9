' Runs a calendar settings window: it shows and edits the calendar colors, font, year, display
' options and an optional picture, all kept in shared Guardian fields. Each change writes the new
' value into Guardian and then either calls GetCalendarSettings at once, which rebuilds through
' Guardian.CalendarAdd and picks up an image from a fixed temp file, or starts TmUpdate for a pass
' 100 ms later. UpdateOfSettings pulls Guardian's state back into the swatches, menu checks and
' font label, so it must run after Guardian changes for the window to match. ColorIndexOf records
' the swatch last pressed, and the color copy and paste commands act on that swatch.
Imports System.ArgumentException
Imports System.Runtime.InteropServices.ExternalException
Imports System.Drawing.Imaging.Encoder
Imports System.Drawing.Imaging
Imports System.IO
Imports System
Imports System.Math
Imports System.Security.Cryptography
Imports System.Drawing.Drawing2D


Public Class frmCalendar

#Region " Private Vars "

    ''' <summary>
    ''' Mirrors the last value passed to ToolTipHelp, so other code can tell whether the swatch tips
    ''' are switched on.
    ''' </summary>
    Public HelpInterface As Boolean = True

    ''' <summary>
    ''' Swatch selector shared by the mouse-down handlers and the color copy and paste commands: 0
    ''' block, 1 year, 2 day, 3 date, 4 background.
    ''' </summary>
    Dim ColorIndexOf As Integer = 0


    Dim ColorIndex As Integer = 0

    ''' <summary>
    ''' Picture last read from the temp file by GetCalendarSettings; it is shown in IMGR and
    ''' disposed when a newer one replaces it.
    ''' </summary>
    Dim ImageOf As Image

    ''' <summary>
    ''' Path last chosen in the open dialog, passed back to OpenOfImage so the next dialog starts in
    ''' the same folder.
    ''' </summary>
    Dim ImageFileName As String = ""

    Dim ImageFilter As Integer = 4

#End Region
#Region " Form Designer "

    ''' <summary>
    ''' Sets frmMain.PreventMouse, then switches TmRelease off and on again with a 500 ms interval,
    ''' so its countdown starts fresh from the moment this window closes.
    ''' </summary>
    Private Sub frmCalendar_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next
        frmMain.PreventMouse = True
        frmMain.TmRelease.Enabled = False
        frmMain.TmRelease.Interval = 500
        frmMain.TmRelease.Enabled = True

    End Sub


    ''' <summary>
    ''' Order matters here: tooltips and year marks are set first, then UpdateOfSettings copies
    ''' Guardian's state in and rebuilds. Only after that are the label and menu texts run through
    ''' mLang.
    ''' </summary>
    Private Sub frmCalendar_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        On Error Resume Next

        ' Paints the form double-buffered, with all drawing done in the paint message, so the top
        ' strip drawn in OnPaint does not flicker on redraw.
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.DoubleBuffer, True)

        Me.UpdateStyles()

        'Formularen theme
        Guardian.ToolStripProfessionalOf.ApplyThemeForm(Me)
        'Buttons Theme
        Guardian.ToolStripProfessionalOf.ApplyThemeButton(bFont)
        Guardian.ToolStripProfessionalOf.ApplyThemeButton(bClose)
        'Doodles Umrahmung
        Dim BgColor As Pen = New Pen(Color.FromArgb(255, frmMain.OU10.BackColor.R + 10, frmMain.OU10.BackColor.G + 10, frmMain.OU10.BackColor.B + 10))
        ' Both block-shape options are hidden. Their handlers and Guardian fields still exist and
        ' can still be changed elsewhere.
        MakeSquadBloksToolStripMenuItem.Visible = False
        MakeRoundBloksToolStripMenuItem.Visible = False

        Me.Text = mLang.CD1000A & " - " & ImageOf.Width & "x" & ImageOf.Height & " px"
        ShowCurrentWeekToolStripMenuItem.Text = mLang.CD1010A
        ChowCurrentDateToolStripMenuItem.Text = mLang.CD1020A
        ChowYearToolStripMenuItem.Text = mLang.CD1025A
        ShowCalendarMonthToolStripMenuItem.Text = mLang.CD1026A
        MakeTransparentToolStripMenuItem.Text = mLang.CD1030A
        YearToolStripMenuItem.Text = mLang.CD1040A
        bFont.Text = mLang.TD1280A
        bClose.Text = mLang.CD1120A
        CloseToolStripMenuItem.Text = mLang.CD1120A
        GroupToolStripMenuItem.Text = mLang.CD1130A

        MakeSquadBloksToolStripMenuItem.Text = mLang.CD1140A
        MakeRoundBloksToolStripMenuItem.Text = mLang.CD1150A
        OpenImageToolStripMenuItem.Text = mLang.CD1160A
        RemoveImageToolStripMenuItem.Text = mLang.CD1170A
        ResetSettingsToolStripMenuItem.Text = mLang.CD1180A
        CalendarToolStripMenuItem.Text = mLang.CD1131A

        ThisMonthToolStripMenuItem.Text = mLang.CA1210A
        ' Each month entry joins the shared "add" prefix text with that month's name, with a space
        ' between them.
        AddJanuaryToolStripMenuItem.Text = mLang.CA1200A & " " & mLang.CA1080A
        AddFebruaryToolStripMenuItem.Text = mLang.CA1200A & " " & mLang.CA1090A
        AddMarchToolStripMenuItem.Text = mLang.CA1200A & " " & mLang.CA1100A
        AddAprilToolStripMenuItem.Text = mLang.CA1200A & " " & mLang.CA1110A
        AddMayToolStripMenuItem.Text = mLang.CA1200A & " " & mLang.CA1120A
        AddJuneToolStripMenuItem.Text = mLang.CA1200A & " " & mLang.CA1130A
        AddJulyToolStripMenuItem.Text = mLang.CA1200A & " " & mLang.CA1140A
        AddAugustToolStripMenuItem.Text = mLang.CA1200A & " " & mLang.CA1150A
        AddSeptemberToolStripMenuItem.Text = mLang.CA1200A & " " & mLang.CA1160A
        AddOctoberToolStripMenuItem.Text = mLang.CA1200A & " " & mLang.CA1170A
        AddNovemberToolStripMenuItem.Text = mLang.CA1200A & " " & mLang.CA1180A
        AddDecemberToolStripMenuItem.Text = mLang.CA1200A & " " & mLang.CA1190A

        ' Makes the picture box as wide as the form.
        IMGR.Width = Me.Width

        PTDA.Image = My.Resources.IT02X.ToBitmap
        PTDB.Image = My.Resources.IT03X.ToBitmap
        OpenImageToolStripMenuItem.Image = My.Resources.XB001J.ToBitmap
        RemoveImageToolStripMenuItem.Image = My.Resources.XB001H.ToBitmap
        ResetSettingsToolStripMenuItem.Image = My.Resources.XB001E.ToBitmap

        CopyFontnameToolStripMenuItem.Text = mLang.TD1330A
        CopyFontsizeToolStripMenuItem.Text = mLang.TD1340A
        CopyFontnameAndFontsizeToolStripMenuItem.Text = mLang.TD1350A
        PasteFontnameOrFontsizeToolStripMenuItem.Text = mLang.TD1360A

        CopyColorToolStripMenuItem.Text = mLang.SR1001A
        PasteColorToolStripMenuItem.Text = mLang.SR1002A

        ToolTipHelp(True)
        ' The form is not yet visible during Load, so YearUpdate only marks the stored year in the
        ' menu. It does not write the year back or rebuild here.
        YearUpdate(Guardian.CalendarTextYear)
        UpdateOfSettings()

        'Textübersetzung
        mLang.SetAllLabelText(Me, True, "0", "center", "none", 30)
        mLang.SetAllMenuMenuStrip(MSNU, True)



        ' Shows the form fully opaque once all setup has run.
        Me.Opacity = 1
    End Sub
#End Region

#Region " RESIZE and PAINT Functions "

    Private Sub frmCalendar_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        On Error Resume Next

    End Sub

    Private Sub frmCalendar_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        On Error Resume Next


    End Sub

    ''' <summary>
    ''' Fills a 6 px strip along the top in frmMain.OU10's back color. The rectangle starts at -1
    ''' and is 2 px wider than the form so no gap shows at the left or right edge.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        On Error Resume Next
        MyBase.OnPaint(e)
        e.Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit

        Dim BgLineColor As New Pen(Color.FromArgb(255, frmMain.OU10.BackColor.R, frmMain.OU10.BackColor.G, frmMain.OU10.BackColor.B))
        e.Graphics.FillRectangle(BgLineColor.Brush, -1, -1, Me.Width + 2, 6)
        BgLineColor.Dispose()


    End Sub
#End Region

#Region " Calendar Load Settings "

    ''' <summary>
    ''' Copies the five Guardian pen colors into swatches PCOA to PCOE and the toggle flags into
    ''' their menu checks. It then rebuilds through GetCalendarSettings and shows the font as name,
    ''' two spaces, size and "pt", for example "Arial  12 pt".
    ''' </summary>
    Private Sub UpdateOfSettings()
        On Error Resume Next
        'Color
        PCOA.BackColor = Guardian.CalendarBlockColor.Color
        PCOB.BackColor = Guardian.CalendarYearColor.Color
        PCOC.BackColor = Guardian.CalendarDayColor.Color
        PCOD.BackColor = Guardian.CalendarDateColor.Color
        PCOE.BackColor = Guardian.CalendarBackColor.Color
        'Group
        ShowCurrentWeekToolStripMenuItem.Checked = Guardian.CalendarShowWeek
        ChowCurrentDateToolStripMenuItem.Checked = Guardian.CalendarShowToday
        ChowYearToolStripMenuItem.Checked = Guardian.CalendarShowYear
        ShowCalendarMonthToolStripMenuItem.Checked = Guardian.CalendarShowMonth
        MakeTransparentToolStripMenuItem.Checked = Guardian.CalendarTransparent
        'Block Models
        MakeSquadBloksToolStripMenuItem.Checked = Guardian.CalendarSquadBloks
        MakeRoundBloksToolStripMenuItem.Checked = Guardian.CalendarRoundBloks


        GetCalendarSettings()

        Label1.Text = Guardian.CalendarTextName & "  " & Guardian.CalendarTextSize & " pt"

    End Sub

#End Region

#Region " Mouse Navigation Controls and Colored Boxes "

    '***** PICTUREBoxes and Snap Colors
    Public Sub ToolTipHelp(ByVal ActiveOf As Boolean)
        On Error Resume Next
        HelpInterface = ActiveOf
        BlockTip.Active = ActiveOf
        BlockTip.IsBalloon = False
        BlockTip.AutomaticDelay = 0
        BlockTip.AutoPopDelay = Short.MaxValue
        BlockTip.UseFading = True
        BlockTip.UseAnimation = True
        BlockTip.OwnerDraw = True
        Select Case ActiveOf
            Case True
                ' Each tip text goes through frmMain.ToolTextCorrect and gets
                ' Guardian.TipTextSpace appended after it.
                BlockTip.SetToolTip(PCOA, frmMain.ToolTextCorrect(mLang.CD1080A) & Guardian.TipTextSpace)
                BlockTip.SetToolTip(PCOB, frmMain.ToolTextCorrect(mLang.CD1090A) & Guardian.TipTextSpace)
                BlockTip.SetToolTip(PCOC, frmMain.ToolTextCorrect(mLang.CD1100A) & Guardian.TipTextSpace)
                BlockTip.SetToolTip(PCOD, frmMain.ToolTextCorrect(mLang.CD1110A) & Guardian.TipTextSpace)
                BlockTip.SetToolTip(PCOE, frmMain.ToolTextCorrect(mLang.CD1085A) & Guardian.TipTextSpace)
        End Select
    End Sub


    ''' <summary>
    ''' Owner drawing is delegated to Guardian.TopTipDraw, so these tips look the same as others
    ''' drawn through it.
    ''' </summary>
    Private Sub BlockTip_Draw(ByVal sender As Object, ByVal e As DrawToolTipEventArgs) Handles BlockTip.Draw
        On Error Resume Next
        Guardian.TopTipDraw(sender, e, e.ToolTipText)
    End Sub

    Private Sub BlockTip_Popup(ByVal sender As Object, ByVal e As PopupEventArgs) Handles BlockTip.Popup
        On Error Resume Next
        Guardian.TopTipPopup(sender, e)
    End Sub

    Private Sub PCOA_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PCOA.MouseDown
        On Error Resume Next
        ' The index is set before the button check, so a press with any mouse button picks the
        ' swatch that the copy and paste color commands will use. Only the left button opens the
        ' color dialog.
        ColorIndexOf = 0
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                ' Passes Guardian's shared pen and the pressed swatch to frmMain.ShowColorDialog,
                ' which handles the editing. The first argument tells the calls apart: 8, 9, 10,
                ' 11, or 7 for the background.
                frmMain.ShowColorDialog(8, Guardian.CalendarBlockColor, sender)
        End Select

    End Sub

    Private Sub PCOB_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PCOB.MouseDown
        On Error Resume Next
        ColorIndexOf = 1
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                frmMain.ShowColorDialog(9, Guardian.CalendarYearColor, sender)
        End Select
    End Sub

    Private Sub PCOC_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PCOC.MouseDown
        On Error Resume Next
        ColorIndexOf = 2
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                frmMain.ShowColorDialog(10, Guardian.CalendarDayColor, sender)
        End Select
    End Sub

    Private Sub PCOD_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PCOD.MouseDown
        On Error Resume Next
        ColorIndexOf = 3
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                frmMain.ShowColorDialog(11, Guardian.CalendarDateColor, sender)
        End Select

    End Sub

    Private Sub PCOE_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PCOE.MouseDown
        On Error Resume Next
        ColorIndexOf = 4
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                ' Choosing a background color clears Guardian.CalendarBoardStyle before the dialog
                ' opens.
                Guardian.CalendarBoardStyle = ""
                frmMain.ShowColorDialog(7, Guardian.CalendarBackColor, sender)
        End Select
    End Sub

    '***** Palette Funktionen
    Private Sub PCOA_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PCOA.Paint
        On Error Resume Next
        DrawColorBox(sender, e, 0)

    End Sub

    Private Sub PCOB_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PCOB.Paint
        On Error Resume Next

        DrawColorBox(sender, e, 1)

    End Sub


    Private Sub PCOC_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PCOC.Paint
        On Error Resume Next
        DrawColorBox(sender, e, 2)

    End Sub

    Private Sub PCOD_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PCOD.Paint
        On Error Resume Next
        DrawColorBox(sender, e, 3)
    End Sub

    Private Sub PCOE_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PCOE.Paint
        On Error Resume Next
        DrawColorBox(sender, e, 4)
    End Sub

    ''' <summary>
    ''' Draws a swatch as a round color dot. It first fills the whole box with the parent's back
    ''' color so the corners blend into it. Then comes the box's own BackColor as a filled ellipse,
    ''' a parent-colored ring and an outer outline in frmMain.LineColor. For a 20x20 box: fill at
    ''' 2,2 size 15x15, ring at 1,1 size 17x17, outline at 0,0 size 19x19. sender is late-bound, so
    ''' it must expose Parent, BackColor, Width and Height.
    ''' </summary>
    Private Sub DrawColorBox(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs, ByVal CodeOf As Integer)
        On Error Resume Next
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        Dim backColorDi As New Pen(Color.FromArgb(255, sender.Parent.BackColor.R, sender.Parent.BackColor.G, sender.Parent.BackColor.B))
        ' The fill starts at -1 and is 2 px larger than the box so the edges are covered too.
        e.Graphics.FillRectangle(backColorDi.Brush, -1, -1, sender.Width + 2, sender.Height + 2)
        backColorDi.Dispose()
        backColorDi = New Pen(Color.FromArgb(255, sender.BackColor.R, sender.BackColor.G, sender.BackColor.B))
        e.Graphics.FillEllipse(backColorDi.Brush, 2, 2, sender.Width - 5, sender.Height - 5)
        backColorDi.Dispose()
        backColorDi = New Pen(Color.FromArgb(255, sender.Parent.BackColor.R, sender.Parent.BackColor.G, sender.Parent.BackColor.B))
        e.Graphics.DrawEllipse(backColorDi, 1, 1, sender.Width - 3, sender.Height - 3)
        backColorDi.Dispose()

        Select Case CodeOf
        End Select
        Select Case ColorIndex
        End Select
        ' The outline is drawn last so it sits on top of the ring and the fill.
        e.Graphics.DrawEllipse(frmMain.LineColor, 0, 0, sender.Width - 1, sender.Height - 1)

    End Sub

#End Region

#Region " PAINT 1 SETTINS "
    ' ********************************************************     GET CALEDARN
    Public Sub GetCalendarSettings()
        Dim ImageFileNameTemp As String

        On Error Resume Next

        ' Every rebuild from this window uses today's month. The month menu entries set their own
        ' month and call CalendarAdd directly instead.
        Guardian.CalendarMonthMumber = Date.Now.Month
        'Calendar Add Light
        Guardian.CalendarAdd(False, Guardian.SelectedOf)
        'Controls Aktualisiun

        ImageFileNameTemp = Path.Combine(Path.GetTempPath, "XCDGFT.dat")

        If File.Exists(ImageFileNameTemp) = True Then

            'Speicherung IMG
            Dim IMGDAT = New Bitmap(ImageFileNameTemp)
            Dim mBitmap2 As Bitmap = New Bitmap(IMGDAT.Width, IMGDAT.Height)
            Dim GraphicsOf = Graphics.FromImage(mBitmap2)
            GraphicsOf.DrawImage(IMGDAT, 0, 0, IMGDAT.Width, IMGDAT.Height)
            GraphicsOf.Dispose()
            IMGDAT.Dispose()
            ' The old image is disposed only after IMGR points at the new one, so the picture box
            ' never paints an image that has been disposed.
            Dim oldImage As Image = ImageOf
            ImageOf = mBitmap2
            IMGR.Image = ImageOf
            If oldImage IsNot Nothing Then oldImage.Dispose()
            IMGR.Invalidate()

            File.Delete(ImageFileNameTemp)
            ' The window title shows the new image size, for example "… - 800x600 px".
            Me.Text = mLang.CD1000A & " - " & ImageOf.Width & "x" & ImageOf.Height & " px"

        End If


    End Sub

    ''' <summary>
    ''' Works out a size that fits the image inside IMGR with a 20 px margin, keeping its aspect
    ''' ratio. A wide image is first narrowed to the box width minus 20, and its height is scaled by
    ''' the percentage from Guardian.PercentOf. If it is still too tall, the height is clamped and
    ''' the width scaled the same way. Example with a 1000x500 image in a 420x300 box: w = 400. With
    ''' a percentage of 40, h = 500/100*40 = 200. Then X = (420-400)/2 = 10 and Y = (300-200)/2 =
    ''' 50.
    ''' </summary>
    Private Sub IMGR_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles IMGR.Paint
        On Error Resume Next
        Dim w = ImageOf.Width
        Dim h = ImageOf.Height
        Select Case w
            Case Is > sender.Width
                w = sender.Width - 20
                Dim Percent As Integer = Guardian.PercentOf(w, ImageOf.Width)
                ' "/" divides as Double, and assigning to Integer rounds the result, so odd sizes
                ' can be off by one pixel from an exact ratio.
                Dim FitHeight As Integer = (ImageOf.Height / 100 * Percent)
                h = FitHeight
        End Select
        Select Case h
            Case Is > sender.Height
                h = sender.Height - 20
                Dim Percent As Integer = Guardian.PercentOf(h, ImageOf.Height)
                Dim FitWidth As Integer = (ImageOf.Width / 100 * Percent)
                w = FitWidth
        End Select

        Dim X As Integer = (sender.Width - w) / 2
        Dim Y As Integer = (sender.Height - h) / 2

    End Sub

#End Region


#Region " Calendar Group Options  -------------------------------------------"
#Region " Open Calendar Options Menu "



    ''' <summary>
    ''' The check mark is flipped here by hand. The new state is stored in Guardian and the calendar
    ''' is rebuilt right away. The toggle handlers below all follow the same pattern.
    ''' </summary>
    Private Sub ShowCurrentWeekToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowCurrentWeekToolStripMenuItem.Click
        On Error Resume Next
        Select Case ShowCurrentWeekToolStripMenuItem.Checked
            Case True
                ShowCurrentWeekToolStripMenuItem.Checked = False
            Case Else
                ShowCurrentWeekToolStripMenuItem.Checked = True
        End Select
        Guardian.CalendarShowWeek = ShowCurrentWeekToolStripMenuItem.Checked
        GetCalendarSettings()

    End Sub

    Private Sub ShowCalendarMonthToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowCalendarMonthToolStripMenuItem.Click
        On Error Resume Next
        Select Case ShowCalendarMonthToolStripMenuItem.Checked
            Case True
                ShowCalendarMonthToolStripMenuItem.Checked = False
            Case Else
                ShowCalendarMonthToolStripMenuItem.Checked = True
        End Select
        Guardian.CalendarShowMonth = ShowCalendarMonthToolStripMenuItem.Checked

        GetCalendarSettings()
    End Sub

    Private Sub ChowCurrentDateToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ChowCurrentDateToolStripMenuItem.Click
        On Error Resume Next
        Select Case ChowCurrentDateToolStripMenuItem.Checked
            Case True
                ChowCurrentDateToolStripMenuItem.Checked = False
            Case Else
                ChowCurrentDateToolStripMenuItem.Checked = True
        End Select

        'Saklamak
        Guardian.CalendarShowToday = ChowCurrentDateToolStripMenuItem.Checked

        'imaj ekranı ve Güncelleme ayarlayın
        GetCalendarSettings()

    End Sub

    Private Sub ChowYearToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ChowYearToolStripMenuItem.Click
        On Error Resume Next
        Select Case ChowYearToolStripMenuItem.Checked
            Case True
                ChowYearToolStripMenuItem.Checked = False
            Case Else
                ChowYearToolStripMenuItem.Checked = True
        End Select
        Guardian.CalendarShowYear = ChowYearToolStripMenuItem.Checked
        GetCalendarSettings()
    End Sub

    Private Sub MakeTransparentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MakeTransparentToolStripMenuItem.Click
        On Error Resume Next
        Select Case MakeTransparentToolStripMenuItem.Checked
            Case True
                MakeTransparentToolStripMenuItem.Checked = False
            Case Else
                MakeTransparentToolStripMenuItem.Checked = True
        End Select
        ' Turning transparency on replaces Guardian.CalendarBackColor with a new white pen and
        ' whitens its swatch. Turning it off leaves the background color as it is.
        Select Case MakeTransparentToolStripMenuItem.Checked
            Case True
                PCOE.BackColor = Color.White
                Guardian.CalendarBackColor = New Pen(Color.White)
        End Select
        Guardian.CalendarTransparent = MakeTransparentToolStripMenuItem.Checked
        GetCalendarSettings()
    End Sub

    '*** Blöcke
    Private Sub MakeSquadBloksToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MakeSquadBloksToolStripMenuItem.Click
        On Error Resume Next
        Select Case MakeSquadBloksToolStripMenuItem.Checked
            Case True
                MakeSquadBloksToolStripMenuItem.Checked = False
            Case Else
                MakeSquadBloksToolStripMenuItem.Checked = True
        End Select
        Guardian.CalendarSquadBloks = MakeSquadBloksToolStripMenuItem.Checked
        MakeRoundBloksToolStripMenuItem.Checked = False
        Guardian.CalendarRoundBloks = False
        GetCalendarSettings()
    End Sub

    Private Sub MakeRoundBloksToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MakeRoundBloksToolStripMenuItem.Click
        On Error Resume Next
        Select Case MakeRoundBloksToolStripMenuItem.Checked
            Case True
                MakeRoundBloksToolStripMenuItem.Checked = False
            Case Else
                MakeRoundBloksToolStripMenuItem.Checked = True
        End Select
        Guardian.CalendarRoundBloks = MakeRoundBloksToolStripMenuItem.Checked
        MakeSquadBloksToolStripMenuItem.Checked = False
        Guardian.CalendarSquadBloks = False
        GetCalendarSettings()
    End Sub

#End Region

    ''' <summary>
    ''' Restores the default font, the five colors and the display flags. The colors are set through
    ''' .Color on Guardian's existing pens, so any code holding those same pen objects sees the new
    ''' colors. UpdateOfSettings then refreshes the controls and rebuilds. GetCalendarSettings is
    ''' called once more after it.
    ''' </summary>
    Private Sub ResetSettingsToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ResetSettingsToolStripMenuItem.Click
        On Error Resume Next
        Guardian.CalendarTextName = "Miamaya Script"
        Guardian.CalendarTextSize = 10
        Guardian.CalendarTextStyle = FontStyle.Regular
        ' The Font object is built from the same name, size and style that are stored separately
        ' in the three fields above, so they agree.
        Guardian.CalendarFontStyle = New Font("Miamaya Script", 10, FontStyle.Regular, GraphicsUnit.Point)

        Guardian.CalendarBackColor.Color = New Pen(Color.FromArgb(255, 255, 255, 255)).Color
        Guardian.CalendarYearColor.Color = New Pen(Color.FromArgb(255, 58, 58, 58)).Color
        Guardian.CalendarDayColor.Color = New Pen(Color.FromArgb(255, 234, 111, 19)).Color
        Guardian.CalendarDateColor.Color = New Pen(Color.FromArgb(255, 58, 58, 58)).Color
        Guardian.CalendarBlockColor.Color = New Pen(Color.FromArgb(255, 238, 238, 238)).Color

        Guardian.CalendarShowWeek = False
        Guardian.CalendarShowToday = False
        Guardian.CalendarShowYear = True
        Guardian.CalendarTransparent = False

        'Blocks
        Guardian.CalendarSquadBloks = False
        Guardian.CalendarRoundBloks = False

        ' Guardian.CalendarWorking is cleared as part of the reset.
        Guardian.CalendarWorking = False

        UpdateOfSettings()
        GetCalendarSettings()

    End Sub

    Private Sub CloseToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CloseToolStripMenuItem.Click
        On Error Resume Next
        Me.Close()
    End Sub

#Region " Calendar Add "

    ''' <summary>
    ''' Sets both year and month to today, then calls CalendarAdd with True, unlike the rebuild in
    ''' GetCalendarSettings, which passes False.
    ''' </summary>
    Private Sub ThisMonthToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ThisMonthToolStripMenuItem.Click
        On Error Resume Next
        Guardian.CalendarTextYear = DateTime.Now.Year
        Guardian.CalendarMonthMumber = DateTime.Now.Month
        Guardian.CalendarAdd(True, Guardian.SelectedOf)
    End Sub

    Private Sub AddJanuaryToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AddJanuaryToolStripMenuItem.Click
        On Error Resume Next
        ' Each month entry sets only the month number, 1 to 12. The year stays whatever
        ' Guardian.CalendarTextYear holds, set last by YearUpdate or by "this month".
        Guardian.CalendarMonthMumber = 1
        Guardian.CalendarAdd(True, Guardian.SelectedOf)
    End Sub

    Private Sub AddFebruaryToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AddFebruaryToolStripMenuItem.Click
        On Error Resume Next
        Guardian.CalendarMonthMumber = 2
        Guardian.CalendarAdd(True, Guardian.SelectedOf)
    End Sub

    Private Sub AddMarchToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AddMarchToolStripMenuItem.Click
        On Error Resume Next
        Guardian.CalendarMonthMumber = 3
        Guardian.CalendarAdd(True, Guardian.SelectedOf)
    End Sub

    Private Sub AddAprilToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AddAprilToolStripMenuItem.Click
        On Error Resume Next
        Guardian.CalendarMonthMumber = 4
        Guardian.CalendarAdd(True, Guardian.SelectedOf)
    End Sub

    Private Sub AddMayToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AddMayToolStripMenuItem.Click
        On Error Resume Next
        Guardian.CalendarMonthMumber = 5
        Guardian.CalendarAdd(True, Guardian.SelectedOf)
    End Sub

    Private Sub AddJuneToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AddJuneToolStripMenuItem.Click
        On Error Resume Next
        Guardian.CalendarMonthMumber = 6
        Guardian.CalendarAdd(True, Guardian.SelectedOf)
    End Sub

    Private Sub AddJulyToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AddJulyToolStripMenuItem.Click
        On Error Resume Next
        Guardian.CalendarMonthMumber = 7
        Guardian.CalendarAdd(True, Guardian.SelectedOf)
    End Sub

    Private Sub AddAugustToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AddAugustToolStripMenuItem.Click
        On Error Resume Next
        Guardian.CalendarMonthMumber = 8
        Guardian.CalendarAdd(True, Guardian.SelectedOf)
    End Sub

    Private Sub AddSeptemberToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AddSeptemberToolStripMenuItem.Click
        On Error Resume Next
        Guardian.CalendarMonthMumber = 9
        Guardian.CalendarAdd(True, Guardian.SelectedOf)
    End Sub

    Private Sub AddOctoberToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AddOctoberToolStripMenuItem.Click
        On Error Resume Next
        Guardian.CalendarMonthMumber = 10
        Guardian.CalendarAdd(True, Guardian.SelectedOf)
    End Sub

    Private Sub AddNovemberToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AddNovemberToolStripMenuItem.Click
        On Error Resume Next
        Guardian.CalendarMonthMumber = 11
        Guardian.CalendarAdd(True, Guardian.SelectedOf)
    End Sub

    Private Sub AddDecemberToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AddDecemberToolStripMenuItem.Click
        On Error Resume Next
        Guardian.CalendarMonthMumber = 12
        Guardian.CalendarAdd(True, Guardian.SelectedOf)
    End Sub

#End Region
#Region " Images "

    Private Sub OpenImageToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles OpenImageToolStripMenuItem.Click
        On Error Resume Next
        OpenOfImage(ImageFileName)
    End Sub

    Private Sub RemoveImageToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles RemoveImageToolStripMenuItem.Click
        On Error Resume Next
        ' Clearing the path does not clear ImageOf here. The update is left to the TmUpdate pass.
        Guardian.CalendarImagePath = ""
        ' If TmUpdate is already counting down, the pending pass is kept and not restarted.
        ' Otherwise one pass is scheduled 100 ms later. Every timer start in this window follows
        ' this pattern.
        If TmUpdate.Enabled Then Exit Sub
        TmUpdate.Interval = 100
        TmUpdate.Enabled = True
    End Sub


    ''' <summary>
    ''' Opens an image-file dialog. It starts in the folder of the previous file if that file still
    ''' exists, and on the Desktop if not. The chosen path is stored in ImageFileName and
    ''' Guardian.CalendarImagePath, and a TmUpdate pass is scheduled.
    ''' </summary>
    Private Sub OpenOfImage(ByVal FileName As String)
        On Error Resume Next
        'Mevcut dosyaya göre açılan bir dosya iletişim kutusunu Aç
        Dim FileNameOf As String = Path.GetFileName(FileName)
        ' Cuts the last four characters off the file name to drop a dot and three-letter
        ' extension, for example "photo.png" becomes "photo". That text fills the dialog's file
        ' name box.
        FileNameOf = Strings.Left(FileNameOf, Len(FileNameOf) - 4)
        Dim Openfile As New OpenFileDialog
        With Openfile
            .CheckFileExists = True
            .CheckPathExists = True
            .Filter = "Image Files|*.ico;*.jpg;*.gif;*.bmp;*.png;*.jpeg;*.tif;*.wmf;*.emf;*.exif"

            Select Case File.Exists(FileName)
                Case True
                    .InitialDirectory = Path.GetDirectoryName(FileName)
                    .FileName = FileNameOf
                Case Else
                    .InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
                    .FileName = ""
            End Select
            If .ShowDialog() = DialogResult.OK Then
                ' Lets pending window messages run so the closed dialog is repainted away before
                ' the path is stored and the timer starts.
                Application.DoEvents()
                ImageFileName = .FileName

                Guardian.CalendarImagePath = ImageFileName

                If Not TmUpdate.Enabled Then
                    TmUpdate.Interval = 100
                    TmUpdate.Enabled = True
                End If

                Application.DoEvents()

            End If
        End With
    End Sub

#End Region
#Region " Define Screen "

    ''' <summary>
    ''' Draws a one-pixel line across the top edge of the sender in frmMain.LineColor's color.
    ''' </summary>
    Private Sub pBottom_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs)
        On Error Resume Next
        Dim myPenBottom As Pen = New Pen(Color.FromArgb(255, frmMain.LineColor.Color.R, frmMain.LineColor.Color.G, frmMain.LineColor.Color.B))
        e.Graphics.DrawLine(myPenBottom, 0, 0, sender.Width, 0)
    End Sub


    Private Sub bClose_Click(sender As System.Object, e As System.EventArgs) Handles bClose.Click
        On Error Resume Next
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens a font dialog loaded with the stored font and the date color. On OK the name, size and
    ''' style go into Guardian. The date color is replaced only when it changed, then the controls
    ''' are refreshed and a TmUpdate pass is scheduled.
    ''' </summary>
    Private Sub bFont_Click(sender As System.Object, e As System.EventArgs) Handles bFont.Click
        On Error Resume Next
        ' Create a new fontdialog control.
        Dim fntFont As Font = New Font(Guardian.CalendarTextName, Guardian.CalendarTextSize, Guardian.CalendarTextStyle, GraphicsUnit.Point)

        ' Keeps a copy of the date color as it was before the dialog opens, for the change check
        ' after OK.
        Dim ColorFontBackColors As New Pen(Color.FromArgb(255, 255, 255))
        ColorFontBackColors.Color = Guardian.CalendarDateColor.Color
        Dim FD As FontDialog = New FontDialog

        'SCHRIFT
        FD.MinSize = 6
        ' Sizes offered in the dialog run from 6 to 800 points. The arrow handlers below use
        ' similar limits.
        FD.MaxSize = 800
        FD.AllowVectorFonts = True
        FD.AllowVerticalFonts = False
        'FARBE
        FD.Color = Guardian.CalendarDateColor.Color
        'Fontwahl
        FD.Font = fntFont
        FD.ShowColor = True
        FD.ShowApply = True
        FD.ShowEffects = True
        FD.ShowHelp = False
        If FD.ShowDialog = Windows.Forms.DialogResult.OK Then
            Guardian.CalendarTextName = FD.Font.Name
            Guardian.CalendarTextSize = FD.Font.Size
            Guardian.CalendarTextStyle = FD.Font.Style

            ' The nested Selects clear ColorChangedOf only when R, G and B all match the saved
            ' color. Alpha is not compared: (255,58,58,58) against a dialog result of 58,58,58
            ' counts as unchanged, while 58,58,59 counts as changed.
            Dim ColorChangedOf As Boolean = True
            Select Case ColorFontBackColors.Color.R
                Case FD.Color.R
                    Select Case ColorFontBackColors.Color.G
                        Case FD.Color.G
                            Select Case ColorFontBackColors.Color.B
                                Case FD.Color.B
                                    ColorChangedOf = False
                            End Select
                    End Select
            End Select
            If ColorChangedOf = True Then
                Guardian.CalendarDateColor.Color = FD.Color
            End If

            Label1.Text = FD.Font.Name & "  " & FD.Font.Size & " pt"

            UpdateOfSettings()

            If TmUpdate.Enabled Then Exit Sub

            TmUpdate.Interval = 100
            TmUpdate.Enabled = True
        End If

    End Sub

#End Region

#Region " Year Select "

    ''' <summary>
    ''' Hides the year entries from 10 to 18 and unchecks 11 to 17 and 7, then checks the entry
    ''' whose year text matches StringOf. A year with no matching entry leaves all unchecked. When
    ''' the form is visible the year is also saved to Guardian and the calendar rebuilt, so a call
    ''' during Load changes only the menu.
    ''' </summary>
    Private Sub YearUpdate(ByVal StringOf As String)
        On Error Resume Next
        ToolStripMenuItem11.Visible = False
        ToolStripMenuItem12.Visible = False
        ToolStripMenuItem13.Visible = False
        ToolStripMenuItem14.Visible = False
        ToolStripMenuItem15.Visible = False
        ToolStripMenuItem16.Visible = False
        ToolStripMenuItem17.Visible = False
        ToolStripMenuItem10.Visible = False
        ToolStripMenuItem18.Visible = False
        ToolStripMenuItem11.Checked = False
        ToolStripMenuItem12.Checked = False
        ToolStripMenuItem13.Checked = False
        ToolStripMenuItem14.Checked = False
        ToolStripMenuItem15.Checked = False
        ToolStripMenuItem16.Checked = False
        ToolStripMenuItem17.Checked = False
        ToolStripMenuItem7.Checked = False

        Select Case StringOf
            Case "2009"
                ToolStripMenuItem11.Checked = True
            Case "2010"
                ToolStripMenuItem12.Checked = True
            Case "2011"
                ToolStripMenuItem13.Checked = True
            Case "2012"
                ToolStripMenuItem14.Checked = True
            Case "2013"
                ToolStripMenuItem15.Checked = True
            Case "2014"
                ToolStripMenuItem16.Checked = True
            Case "2015"
                ToolStripMenuItem17.Checked = True
            Case "2017"
                ToolStripMenuItem7.Checked = True
        End Select
        Select Case Me.Visible
            Case True
                Guardian.CalendarTextYear = StringOf
                GetCalendarSettings()
        End Select

    End Sub

    Private Sub ToolStripMenuItem11_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem11.Click
        On Error Resume Next
        ' The year comes from the clicked entry's own text, so each entry's Text must be exactly
        ' the year string that YearUpdate compares against.
        YearUpdate(sender.Text)
    End Sub

    Private Sub ToolStripMenuItem12_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem12.Click
        On Error Resume Next
        YearUpdate(sender.Text)
    End Sub

    Private Sub ToolStripMenuItem13_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem13.Click
        On Error Resume Next
        YearUpdate(sender.Text)
    End Sub

    Private Sub ToolStripMenuItem14_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem14.Click
        On Error Resume Next
        YearUpdate(sender.Text)
    End Sub

    Private Sub ToolStripMenuItem15_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem15.Click
        On Error Resume Next
        YearUpdate(sender.Text)
    End Sub

    Private Sub ToolStripMenuItem16_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem16.Click
        On Error Resume Next
        YearUpdate(sender.Text)
    End Sub

    Private Sub ToolStripMenuItem17_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem17.Click
        On Error Resume Next
        YearUpdate(sender.Text)
    End Sub

#End Region

#Region " Font Selection "
    ''' <summary>
    ''' Raises the font size by 2 points per left click. The check runs before the increase, so a
    ''' size of 800 still grows to 802, and clicks after that do nothing.
    ''' </summary>
    Private Sub PTDA_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PTDA.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                Select Case Guardian.CalendarTextSize
                    Case Is > 800
                        Exit Sub
                End Select
                Guardian.CalendarTextSize += 2
                UpdateOfSettings()
                If Not TmUpdate.Enabled Then
                    TmUpdate.Interval = 100
                    TmUpdate.Enabled = True
                End If
                Label1.Text = Guardian.CalendarTextName & "  " & Guardian.CalendarTextSize & " pt"

        End Select

    End Sub

    ''' <summary>
    ''' Lowers the font size by 2 points per left click. The check runs before the decrease, so a
    ''' size of 7 still drops to 5, and clicks after that do nothing.
    ''' </summary>
    Private Sub PTDB_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PTDB.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                Select Case Guardian.CalendarTextSize
                    Case Is < 7
                        Exit Sub
                End Select
                Guardian.CalendarTextSize -= 2
                UpdateOfSettings()
                If Not TmUpdate.Enabled Then
                    TmUpdate.Interval = 100
                    TmUpdate.Enabled = True
                End If
                Label1.Text = Guardian.CalendarTextName & "  " & Guardian.CalendarTextSize & " pt"

        End Select
    End Sub

#End Region


#End Region


#Region " Pasta Options "

    ''' <summary>
    ''' Clipboard text uses a "FontName=&lt;name&gt;" prefix, which the paste handler below
    ''' recognizes.
    ''' </summary>
    Private Sub CopyFontnameToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CopyFontnameToolStripMenuItem.Click
        On Error Resume Next
        Dim StringOf As String
        StringOf = "FontName=" & Guardian.CalendarTextName
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetText(StringOf)
    End Sub

    Private Sub CopyFontsizeToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CopyFontsizeToolStripMenuItem.Click
        On Error Resume Next
        Dim StringOf As String
        StringOf = "FontSize=" & Guardian.CalendarTextSize
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetText(StringOf)
    End Sub

    Private Sub CopyFontnameAndFontsizeToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CopyFontnameAndFontsizeToolStripMenuItem.Click
        On Error Resume Next
        Dim StringOf As String
        ' Produces text such as "FontNameSize=Arial=12". Split on "=" this gives the name at index
        ' 1 and the size at index 2.
        StringOf = "FontNameSize=" & Guardian.CalendarTextName & "=" & Guardian.CalendarTextSize
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetText(StringOf)
    End Sub

    ''' <summary>
    ''' Reads the font formats written by the three copy commands. "FontNameSize=" contains neither
    ''' "FontName=" nor "FontSize=", so each format matches exactly one branch. For example,
    ''' "FontSize=14" sets only the size, to 14.
    ''' </summary>
    Private Sub PasteFontnameOrFontsizeToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PasteFontnameOrFontsizeToolStripMenuItem.Click
        On Error Resume Next
        Select Case My.Computer.Clipboard.ContainsText
            Case True

                Dim stringOf As String = My.Computer.Clipboard.GetText
                Dim stringList() As String

                Select Case stringOf.Contains("FontName=")
                    Case True
                        stringList = Split(stringOf, "=")
                        Guardian.CalendarTextName = stringList(1)
                End Select

                Select Case stringOf.Contains("FontSize=")
                    Case True
                        stringList = Split(stringOf, "=")
                        ' The size arrives as text and is converted implicitly to the field's
                        ' type.
                        Guardian.CalendarTextSize = stringList(1)
                End Select

                Select Case stringOf.Contains("FontNameSize=")
                    Case True
                        stringList = Split(stringOf, "=")
                        Guardian.CalendarTextName = stringList(1)
                        Guardian.CalendarTextSize = stringList(2)
                End Select
                UpdateOfSettings()
        End Select

    End Sub

#Region " Copy Paste Colors "

    ''' <summary>
    ''' Writes the selected swatch's color as "A, R, G, B", for example "255, 234, 111, 19". The
    ''' paste handler strips the spaces and reads this format back.
    ''' </summary>
    Private Sub CopyColorToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CopyColorToolStripMenuItem.Click
        On Error Resume Next
        Dim StringOf As String = ""
        Select Case ColorIndexOf
            Case 0
                Dim colorOf As Pen = Guardian.CalendarBlockColor
                StringOf = colorOf.Color.A & ", " & colorOf.Color.R & ", " & colorOf.Color.G & ", " & colorOf.Color.B
            Case 1
                Dim colorOf As Pen = Guardian.CalendarYearColor
                StringOf = colorOf.Color.A & ", " & colorOf.Color.R & ", " & colorOf.Color.G & ", " & colorOf.Color.B
            Case 2
                Dim colorOf As Pen = Guardian.CalendarDayColor
                StringOf = colorOf.Color.A & ", " & colorOf.Color.R & ", " & colorOf.Color.G & ", " & colorOf.Color.B
            Case 3
                Dim colorOf As Pen = Guardian.CalendarDateColor
                StringOf = colorOf.Color.A & ", " & colorOf.Color.R & ", " & colorOf.Color.G & ", " & colorOf.Color.B
            Case 4
                Dim colorOf As Pen = Guardian.CalendarBackColor
                StringOf = colorOf.Color.A & ", " & colorOf.Color.R & ", " & colorOf.Color.G & ", " & colorOf.Color.B
        End Select
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetText(StringOf)
    End Sub


    ''' <summary>
    ''' Parses a color from clipboard text and applies it to the swatch picked by ColorIndexOf. It
    ''' updates the swatch and Guardian's pen, refreshes the controls and schedules a TmUpdate pass.
    ''' </summary>
    Private Sub PasteColorToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PasteColorToolStripMenuItem.Click
        On Error Resume Next
        Select Case My.Computer.Clipboard.ContainsText
            Case True
                Dim stringOf As String = My.Computer.Clipboard.GetText
                Dim data() As String
                ' Text containing "#" has its semicolons removed and is converted by
                ' Guardian.HtmlToColor. The result then goes through the same separator handling
                ' as plain number lists.
                If stringOf.Contains("#") = True Then
                    stringOf = Replace(stringOf, ";", "")
                    stringOf = Guardian.HtmlToColor(stringOf)
                End If

                ' Spaces are removed, and ":", ";" and "-" all become commas. So "255; 10: 20-30"
                ' becomes "255,10,20,30", and that gives A=255, R=10, G=20, B=30.
                stringOf = Replace(stringOf, " ", "")

                stringOf = Replace(stringOf, ":", ",")
                stringOf = Replace(stringOf, ";", ",")
                stringOf = Replace(stringOf, "-", ",")
                data = Split(stringOf, ",")
                Dim cA As String = data(0)
                Dim cR As String = data(1)
                Dim cG As String = data(2)
                Dim cB As String = data(3)
                Dim colorName As Pen = Nothing
                Select Case cB
                    ' An empty fourth part, as in "10,20,30," with a trailing separator, makes the
                    ' first three numbers R, G and B with full alpha 255. Otherwise the four
                    ' numbers are read in A, R, G, B order.
                    Case Is = "" 'RGB kontrol
                        colorName = New Pen(Color.FromArgb(255, CInt(data(0)), CInt(data(1)), CInt(data(2))))
                    Case Else
                        'R.G.B.A Kontrol
                        colorName = New Pen(Color.FromArgb(CInt(data(0)), CInt(data(1)), CInt(data(2)), CInt(data(3))))
                End Select
                If colorName Is Nothing Then Exit Sub

                Select Case ColorIndexOf
                    Case 0
                        PCOA.BackColor = colorName.Color
                        Guardian.CalendarBlockColor.Color = colorName.Color
                    Case 1
                        PCOB.BackColor = colorName.Color
                        Guardian.CalendarYearColor.Color = colorName.Color
                    Case 2
                        PCOC.BackColor = colorName.Color
                        Guardian.CalendarDayColor.Color = colorName.Color
                    Case 3
                        PCOD.BackColor = colorName.Color
                        Guardian.CalendarDateColor.Color = colorName.Color
                    Case 4
                        PCOE.BackColor = colorName.Color
                        Guardian.CalendarBackColor.Color = colorName.Color
                End Select  'indexOf

                UpdateOfSettings()
                If TmUpdate.Enabled Then Exit Sub
                TmUpdate.Interval = 100
                TmUpdate.Enabled = True
        End Select
    End Sub

#End Region
    ''' <summary>
    ''' Same as the other year entries: the entry's text is passed to YearUpdate, which checks
    ''' ToolStripMenuItem7 when it matches.
    ''' </summary>
    Private Sub ToolStripMenuItem7_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripMenuItem7.Click
        On Error Resume Next
        YearUpdate(sender.Text)
    End Sub

#End Region

    Private Sub PCOE_Click(sender As Object, e As System.EventArgs) Handles PCOE.Click

    End Sub

    Private Sub PCOB_Click(sender As Object, e As System.EventArgs) Handles PCOB.Click

    End Sub

End Class
