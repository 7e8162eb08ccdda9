' Handles the text-editing form's load, close, resize and paint events. On load, it localizes
' captions through mLang, tints the menu and toolbar icons with frmMain's icon color, and copies
' the current text, font label and resize option from frmMain into the editor. If an object is
' selected, it also reads that object's pipe-delimited record to pick the window icon, the caption
' size and FixWidth/FixHeight. On close, it sets frmMain.PreventMouse and restarts
' frmMain.TmRelease. OnPaint draws a header strip and separator lines, and Resize invalidates the
' form so they follow its width.
Imports System.Drawing.Drawing2D

Partial Public Class frmText
    Inherits MetroFramework.Forms.MetroForm

    ''' <summary>
    ''' Runs each time the form closes. PreventMouse is set on frmMain before the release timer is
    ''' restarted, so the flag is already raised by the time the timer's countdown begins.
    ''' </summary>
    Private Sub frmText_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Each handler in this form uses On Error Resume Next, so a failing statement is skipped
        ' and the statements after it still run.
        On Error Resume Next

        frmMain.PreventMouse = True


        ' A System.Windows.Forms.Timer restarts its countdown when it is disabled and enabled
        ' again, so the tick comes 500 ms after this close rather than partway through an earlier
        ' cycle.
        frmMain.TmRelease.Enabled = False
        frmMain.TmRelease.Interval = 500
        frmMain.TmRelease.Enabled = True


    End Sub

    Private Sub frmText_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        On Error Resume Next


        ' These three styles make the form paint only in OnPaint, into an off-screen buffer, which
        ' cuts flicker when the strip and lines are redrawn. UpdateStyles applies the new styles
        ' to the existing window.
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.DoubleBuffer, True)
        Me.UpdateStyles()

        Call Guardian.ToolStripProfessionalOf.ApplyThemeForm(Me)
        Call Guardian.ToolStripProfessionalOf.ApplyThemeButton(Me.bFont)
        Call Guardian.ToolStripProfessionalOf.ApplyThemeButton(Me.bClose)

        Dim np As New Pen(Color.FromArgb(255, frmMain.OU10.BackColor.R + 10, frmMain.OU10.BackColor.G + 10, frmMain.OU10.BackColor.B + 10))

        RenameShapeToolStripMenuItem.Text = mLang.Z10070H

        CopyColorToolStripMenuItem.Text = mLang.SR1001A
        PasteColorToolStripMenuItem.Text = mLang.SR1002A

        Me.Text = mLang.TD1000A

        SelectTextArtToolStripMenuItem1.Text = mLang.TD1010A
        DynamicTextResizeToolStripMenuItem.Text = mLang.TD1050A
        DownloadMoreFontsToolStripMenuItem.Text = mLang.TD1100A
        CloseToolStripMenuItem.Text = mLang.TD1110A
        bClose.Text = mLang.TD1110A
        bFont.Text = mLang.TD1280A
        OpenFileToolStripMenuItem.Text = mLang.TD1120A
        SaveAsToolStripMenuItem.Text = mLang.TD1130A
        FileToolStripMenuItem.Text = mLang.TD1140A
        EditToolStripMenuItem.Text = mLang.TD1150A
        CharacterMapToolStripMenuItem.Text = mLang.TD1151A
        CopyToolStripMenuItem.Text = mLang.TD1160A
        PasteToolStripMenuItem.Text = mLang.TD1170A
        CutToolStripMenuItem.Text = mLang.TD1180A
        DeleteToolStripMenuItem.Text = mLang.TD1190A
        SelectAllToolStripMenuItem.Text = mLang.TD1200A
        TextAsLowerCaseToolStripMenuItem.Text = mLang.TD1210A
        TextAsUpperCaseToolStripMenuItem.Text = mLang.TD1220A
        TextAsProperToolStripMenuItem.Text = mLang.TD1225A
        ReplaceAllToolStripMenuItem.Text = mLang.TD1270A
        FindNextToolStripMenuItem.Text = mLang.TD1240A
        ReplaceToolStripMenuItem.Text = mLang.TD1260A
        InsertToolStripMenuItem.Text = mLang.TD1300A
        CopyToolStripMenuItem1.Text = mLang.TD1160A
        PasteToolStripMenuItem1.Text = mLang.TD1170A
        CutToolStripMenuItem1.Text = mLang.TD1180A
        DeleteToolStripMenuItem1.Text = mLang.TD1190A
        SmallLettersToolStripMenuItem.Text = mLang.TD1210A
        HighCaseToolStripMenuItem.Text = mLang.TD1220A
        SelectAllToolStripMenuItem1.Text = mLang.TD1200A
        OpenDesignTextToolStripMenuItem.Text = mLang.TE1000A
        AddAsDesignTextToolStripMenuItem.Text = mLang.TE1010A
        SelectDesignTextToolStripMenuItem.Text = mLang.TE1030A
        InvertTextToolStripMenuItem.Text = mLang.TD1290A
        CopyFontnameToolStripMenuItem.Text = mLang.TD1330A
        CopyFontsizeToolStripMenuItem.Text = mLang.TD1340A
        CopyFontnameAndFontsizeToolStripMenuItem.Text = mLang.TD1350A
        PasteFontnameOrFontsizeToolStripMenuItem.Text = mLang.TD1360A

        ' The Insert items pass their captions through CorrectInsertText, while the plain items
        ' above take their mLang strings unchanged.
        Insert01ToolStripMenuItem.Text = CorrectInsertText(mLang.TO1080A)
        Insert02ToolStripMenuItem.Text = CorrectInsertText(mLang.TO1090A)
        Insert03ToolStripMenuItem.Text = CorrectInsertText(mLang.TO1100A)
        Insert04ToolStripMenuItem.Text = CorrectInsertText(mLang.TO1105A)
        Insert05ToolStripMenuItem.Text = CorrectInsertText(mLang.TO1190A)
        Insert13ToolStripMenuItem.Text = CorrectInsertText(mLang.TO1106A)
        Insert22ToolStripMenuItem.Text = CorrectInsertText(mLang.TO1107A)
        Insert24ToolStripMenuItem.Text = CorrectInsertText(mLang.TO1108A)
        Insert25ToolStripMenuItem.Text = CorrectInsertText(mLang.TO1109A)
        Insert26ToolStripMenuItem.Text = CorrectInsertText(mLang.TO1091A)
        Insert27ToolStripMenuItem.Text = CorrectInsertText(mLang.TO1092A)
        Insert28ToolStripMenuItem.Text = CorrectInsertText(mLang.TO1093A)
        Insert06ToolStripMenuItem.Text = CorrectInsertText(mLang.TO1110A)
        Insert07ToolStripMenuItem.Text = CorrectInsertText(mLang.TO1140A)
        Insert08ToolStripMenuItem.Text = CorrectInsertText(mLang.TO1150A)
        Insert09ToolStripMenuItem.Text = CorrectInsertText(mLang.TO1180A)
        Insert10ToolStripMenuItem.Text = CorrectInsertText(mLang.TO1230A)
        Insert11ToolStripMenuItem.Text = CorrectInsertText(mLang.TO1240A)
        Insert12ToolStripMenuItem.Text = CorrectInsertText(mLang.TO1250A)
        Insert23ToolStripMenuItem.Text = CorrectInsertText(mLang.TO1251A)
        Insert14ToolStripMenuItem.Text = CorrectInsertText(mLang.TO1510A)
        Insert15ToolStripMenuItem.Text = CorrectInsertText(mLang.TO1520A)
        Insert16ToolStripMenuItem.Text = CorrectInsertText(mLang.TO1530A)
        Insert17ToolStripMenuItem.Text = CorrectInsertText(mLang.TO1540A)
        Insert18ToolStripMenuItem.Text = CorrectInsertText(mLang.TO1550A)
        Insert19ToolStripMenuItem.Text = CorrectInsertText(mLang.TO1560A)
        Insert20ToolStripMenuItem.Text = CorrectInsertText(mLang.TO1570A)
        Insert21ToolStripMenuItem.Text = CorrectInsertText(mLang.TO1580A)
        Insert29ToolStripMenuItem.Text = CorrectInsertText(mLang.TO1590A)
        Insert30ToolStripMenuItem.Text = CorrectInsertText(mLang.TO1600A)
        InsertDateToolStripMenuItem.Text = mLang.TD1301A

        InsertDate01ToolStripMenuItem.Text = mLang.S10010B
        InsertDate02ToolStripMenuItem.Text = mLang.S10020B
        InsertDate03ToolStripMenuItem.Text = mLang.S10030B
        DatePickerToolStripMenuItem.Text = mLang.S10035B


        ' Date.Now is read separately for day, month and year, and each Integer is converted
        ' implicitly to a String. The Len checks below pad a one-digit day or month with a leading
        ' zero, so day 7 and month 12 become "07" and "12". The year is not padded.
        Dim DayOf As String
        Dim MonthOf As String
        Dim YearOf As String

        DayOf = Date.Now.Day
        MonthOf = Date.Now.Month
        YearOf = Date.Now.Year

        Select Case Len(DayOf)
            Case 1
                DayOf = "0" & DayOf
        End Select

        Select Case Len(MonthOf)
            Case 1
                MonthOf = "0" & MonthOf
        End Select

        ' Item 04 shows the date as day-month-year, and item 05 shows the same parts in the order
        ' year, day, month.
        InsertDate04ToolStripMenuItem.Text = DayOf & "-" & MonthOf & "-" & YearOf
        InsertDate05ToolStripMenuItem.Text = YearOf & "-" & DayOf & "-" & MonthOf

        ' These two picture boxes take the form's back color, so their tinted icons sit on the
        ' same background as the form.
        PSLA.BackColor = Me.BackColor
        PSLC.BackColor = Me.BackColor

        ' Each icon resource is converted to a bitmap and recolored with frmMain.MenuIconColorOf
        ' by Guardian.ImageAdjustColor. Some resources serve more than one item, so items that
        ' share an action also share an icon.
        PTDA.Image = Guardian.ImageAdjustColor(My.Resources.IT02X.ToBitmap, frmMain.MenuIconColorOf, True)
        PTDB.Image = Guardian.ImageAdjustColor(My.Resources.IT03X.ToBitmap, frmMain.MenuIconColorOf, True)
        PTDC.Image = Guardian.ImageAdjustColor(My.Resources.IT04X.ToBitmap, frmMain.MenuIconColorOf, True)
        PSLA.Image = Guardian.ImageAdjustColor(My.Resources.XI01D.ToBitmap, frmMain.MenuIconColorOf, True)
        PSLC.Image = Guardian.ImageAdjustColor(My.Resources.XI02D.ToBitmap, frmMain.MenuIconColorOf, True)

        OpenFileToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001J.ToBitmap, frmMain.MenuIconColorOf, True)
        SaveAsToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001O.ToBitmap, frmMain.MenuIconColorOf, True)

        OpenDesignTextToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001J.ToBitmap, frmMain.MenuIconColorOf, True)
        AddAsDesignTextToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB003E.ToBitmap, frmMain.MenuIconColorOf, True)
        SelectDesignTextToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.IM01X.ToBitmap, frmMain.MenuIconColorOf, True)
        SelectTextArtToolStripMenuItem1.Image = Guardian.ImageAdjustColor(My.Resources.IM01X.ToBitmap, frmMain.MenuIconColorOf, True)
        DownloadMoreFontsToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB005J.ToBitmap, frmMain.MenuIconColorOf, True)

        CopyToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001N.ToBitmap, frmMain.MenuIconColorOf, True)
        PasteToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001M.ToBitmap, frmMain.MenuIconColorOf, True)
        CutToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB002N.ToBitmap, frmMain.MenuIconColorOf, True)
        DeleteToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001H.ToBitmap, frmMain.MenuIconColorOf, True)

        FindTextToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XI08R.ToBitmap, frmMain.MenuIconColorOf, True)
        ReplaceToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB003N.ToBitmap, frmMain.MenuIconColorOf, True)
        TextAsUpperCaseToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.IM03B.ToBitmap, frmMain.MenuIconColorOf, True)
        TextAsProperToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.IM03B.ToBitmap, frmMain.MenuIconColorOf, True)

        CopyToolStripMenuItem1.Image = Guardian.ImageAdjustColor(My.Resources.XB001N.ToBitmap, frmMain.MenuIconColorOf, True)
        PasteToolStripMenuItem1.Image = Guardian.ImageAdjustColor(My.Resources.XB001M.ToBitmap, frmMain.MenuIconColorOf, True)
        CutToolStripMenuItem1.Image = Guardian.ImageAdjustColor(My.Resources.XB002N.ToBitmap, frmMain.MenuIconColorOf, True)
        DeleteToolStripMenuItem1.Image = Guardian.ImageAdjustColor(My.Resources.XB001H.ToBitmap, frmMain.MenuIconColorOf, True)

        HighCaseToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.IM03B.ToBitmap, frmMain.MenuIconColorOf, True)

        GetInvertText()
        GetFontColor()

        Call ToolTipHelp(ShowHelpInterface)

        ' Shows the font name and size from frmMain with two spaces between them. For example,
        ' name N at size 12 shows as "N  12 pt".
        Label2.Text = frmMain.TextName & "  " & frmMain.TextSize & " pt"

        TXOB.Text = frmMain.TextString

        ' Clearing the selection length and then moving the caret to position 0 leaves nothing
        ' selected. The editor then gets focus with its first line in view.
        TXOB.SelectionLength = 0
        TXOB.SelectionStart = 0
        TXOB.Focus()

        DynamicTextResizeToolStripMenuItem.Checked = frmMain.DynamicTextResizeToolStripMenuItem.Checked

        ' A SelectedOf of -1 means no object is selected, so the default icon and caption stay.
        ' Any other value indexes ObjectBase, whose entry is split on "|". Field 2 chooses the
        ' icon ("9000", "9001" or any other value), and fields 6 and 7 give the width and height.
        Select Case SelectedOf
            Case -1

            Case Else

                Dim oParseObject() = Split(ObjectBase(SelectedOf), "|")

                Select Case oParseObject(2)
                    Case "9000"
                        Me.Icon = My.Resources.IM04B
                    Case "9001"
                        Me.Icon = My.Resources.XA001F
                    Case Else
                        Me.Icon = My.Resources.XB003E
                End Select

                ' With width field "200" and height field "50", the caption becomes "200x50px - "
                ' followed by the localized title. This replaces the plain title set earlier in
                ' this method.
                Me.Text = oParseObject(6) & "x" & oParseObject(7) & "px - " & mLang.TD1000A

                ' The split fields are strings and are converted implicitly when they are stored
                ' in FixWidth and FixHeight.
                FixWidth = oParseObject(6)
                FixHeight = oParseObject(7)

        End Select

        ' These bulk localization calls run after every per-item caption above, so they act on the
        ' already-assigned texts, the three context menus and the main menu strip.
        mLang.SetAllLabelText(Me, True, "0", "center", "none", 30)
        mLang.SetAllMenuContext(CMTX, True)
        mLang.SetAllMenuContext(CMPL, True)
        mLang.SetAllMenuContext(CMFO, True)
        mLang.SetAllMenuMenuStrip(MenuStrip1, True)

        ' Opacity, editor size and vertical scroll bars are set at the very end of load, so they
        ' take effect whatever the designer values are.
        Me.Opacity = 1.0
        TXOB.Size = New Size(567, 236)
        TXOB.ScrollBars = RichTextBoxScrollBars.Vertical
        Dim Exist As Boolean = System.IO.File.Exists(Application.StartupPath & "\Admin.txt")

    End Sub

    ''' <summary>
    ''' Invalidating the whole form forces OnPaint to run again, so the header strip and the
    ''' full-width separator line are redrawn at the new width instead of leaving stale pixels.
    ''' </summary>
    Private Sub frmText_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        On Error Resume Next
        Me.Invalidate()
    End Sub


    Private Sub frmText_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        On Error Resume Next
    End Sub


    ''' <summary>
    ''' The base call comes first, because it raises the Paint event, and then the custom drawing is
    ''' layered on top. The color is rebuilt from OU10's back color at full alpha on every paint, so
    ''' changes to that color show on the next redraw.
    ''' </summary>
    Protected Overrides Sub OnPaint(e As PaintEventArgs)

        On Error Resume Next

        MyBase.OnPaint(e)
        e.Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit

        Dim NP As New Pen(Color.FromArgb(255, frmMain.OU10.BackColor.R, frmMain.OU10.BackColor.G, frmMain.OU10.BackColor.B))

        Dim NB As Brush = NP.Brush
        ' The strip starts at -1,-1 and is Me.Width + 2 wide and 6 high, so it overhangs both side
        ' edges and the top edge. That leaves about 5 visible pixels along the top of the form.
        e.Graphics.FillRectangle(NB, -1, -1, Me.Width + 2, 6)
        NB.Dispose()
        NP.Dispose()

        ' Separators use frmMain.LineColor without alpha, so they are always opaque. The
        ' horizontal line runs across the full width 10 px above the editor. Each vertical line
        ' sits 9 px to the right of a toolbar picture box. For example, PTAF at Left 10 and Width
        ' 24 gets its line at x = 43, spanning PTAF's height.
        Dim NP2 As New Pen(Color.FromArgb(frmMain.LineColor.Color.R, frmMain.LineColor.Color.G, frmMain.LineColor.Color.B))
        e.Graphics.DrawLine(NP2, 0, TXOB.Top - 10, Me.Width + 1, TXOB.Top - 10)

        e.Graphics.DrawLine(NP2, PTAF.Left + PTAF.Width + 9, PTAF.Top + 0, PTAF.Left + PTAF.Width + 9, PTAF.Top + PTAF.Height)
        e.Graphics.DrawLine(NP2, PTSE.Left + PTSE.Width + 9, PTSE.Top + 0, PTSE.Left + PTAF.Width + 9, PTSE.Top + PTAF.Height)
        e.Graphics.DrawLine(NP2, PTTD.Left + PTTD.Width + 9, PTTD.Top + 0, PTTD.Left + PTTD.Width + 9, PTTD.Top + PTTD.Height)


        ' This line sits 9 px right of PTDC but takes its top from PTSE and its length from PTAF's
        ' height, so it lines up with the PTSE row.
        e.Graphics.DrawLine(NP2, PTDC.Left + PTDC.Width + 9, PTSE.Top + 0, PTDC.Left + PTDC.Width + 9, PTSE.Top + PTAF.Height)
        NP2.Dispose()

    End Sub
End Class
