' Shows a grid of project templates found as PNG thumbnails in the Templates\Wizard folder under
' the startup path, and opens the matching .xd4 project once one is chosen. WizardSearch fills
' WizardBase with one "name|png|xd4" entry per thumbnail. UpdatePanel then sizes the PTEM panel
' and records each cell's rectangle in LocationBase, in the same order and with the same wrapping
' rule that PTEM_Paint uses to draw. Mouse hits, arrow keys and the scroll buttons move
' LocationIndex/BodyIndex or slide PTEM vertically inside PAEN in steps of one cell height.
' LoadWizardFile opens the selected entry's project and closes the form only if OpenLibrary
' accepted it.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Text
Imports System.Runtime.InteropServices
Imports MetroFramework

Public Class frmWizard
    ' Frame Object
    Dim ShadowColor As New Pen(Color.FromArgb(230, 230, 230), 1)
    Dim TitleColor As New Pen(Color.FromArgb(90, 90, 90))
    ''' <summary>
    ''' Captions are centered, cut with an ellipsis when too long, may wrap, and show an ampersand
    ''' literally instead of as a mnemonic.
    ''' </summary>
    Dim TitleFlags As TextFormatFlags = TextFormatFlags.EndEllipsis Or TextFormatFlags.HorizontalCenter Or TextFormatFlags.NoPrefix Or TextFormatFlags.WordBreak
    Dim TitleFont As New Font("Segoe UI Semibold", 8.25, FontStyle.Regular, GraphicsUnit.Point)

    ''' <summary>
    ''' Selected entry, zero-based into LocationBase; -99 means nothing has been chosen yet, which
    ''' NavigateIndex and LoadWizardFile both test for.
    ''' </summary>
    Private LocationIndex As Integer = -99
    ''' <summary>
    ''' One "X|Y|W|H" string per template cell, rebuilt by UpdatePanel; position N here describes
    ''' item N + 1 of the one-based WizardBase.
    ''' </summary>
    Private LocationBase As New Collection
    ''' <summary>
    ''' Cell drawn with the highlight border; -1 means none, and a hit-test that finds no cell
    ''' leaves it at -1.
    ''' </summary>
    Public BodyIndex As Integer = -1
    ''' <summary>
    ''' Cell size in pixels, used for drawing, hit rectangles and as the scroll step.
    ''' </summary>
    Private BodyWidth As Integer = 140
    Private BodyHeight As Integer = 140
    ''' <summary>
    ''' Gap between cells and at the panel edge; at 0 neighbouring cells touch.
    ''' </summary>
    Private BodyPlus As Integer = 0
    ''' <summary>
    ''' Direction that TmScroll repeats: 1 scrolls up, 2 scrolls down, matching ScrollDelta.
    ''' </summary>
    Private ScrollNavigation As Integer = -1

    ''' <summary>
    ''' Keyed by the thumbnail path, so each PNG file adds at most one entry.
    ''' </summary>
    Private WizardBase As New Collection

    Private Sub frmWizard_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next
        ' A checked box means "don't show again", so WizardShow is stored as its inverse; bAccept
        ' and bClose store it the same way.
        Select Case CHWZ.Checked
            Case True
                WizardShow = False
            Case Else
                WizardShow = True
        End Select
        ' Disabling and re-enabling TmRelease restarts its 500 ms countdown from now, with
        ' PreventMouse raised on the main form in the meantime.
        frmMain.PreventMouse = True
        With frmMain.TmRelease
            .Enabled = False
            .Interval = 500
            .Enabled = True
        End With
    End Sub

    Private Sub frmWizard_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error Resume Next
        ' Double buffering with all painting in WM_PAINT keeps the hand-drawn strip, logo and grid
        ' from flickering.
        SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.DoubleBuffer Or ControlStyles.UserPaint, True)
        UpdateStyles()

        'Theme
        ToolStripProfessionalOf.ApplyThemeForm(Me)
        ToolStripProfessionalOf.ApplyThemeButton(bAccept)
        ToolStripProfessionalOf.ApplyThemeButton(bClose)

        'Load Images
        pLogo.Image = My.Resources.XE01C.ToBitmap
        PSLA.Image = My.Resources.XI05E.ToBitmap
        PSLC.Image = My.Resources.XI07E.ToBitmap

        'Update Language
        Text = WZ1000A
        bClose.Text = WZ1010A
        bAccept.Text = WZ1020A
        CHWZ.Text = WZ1030A
        CloseToolStripMenuItem.Text = WZ1010A

        'Show Wizard
        Select Case WizardShow
            ' WizardShow is the inverse of the checkbox, mirroring how the close paths store it
            ' back.
            Case True
                CHWZ.Checked = False
            Case Else
                CHWZ.Checked = True
        End Select
        ' The template list is built here, before the language labels are applied and before the
        ' form turns fully opaque.
        WizardSearch()

        'Set Language
        mLang.SetAllLabelText(Me, True, "0", "center", "none", 30)
        mLang.SetAllMenuContext(CMPL, True)

        'Check Language
        Select Case Application.CurrentCulture.LCID
            ' LCID is compared with a string here, relying on implicit conversion; only culture
            ' 1030 gets a replacement welcome text.
            Case "1030"
                Label4.Text = "Velkommen til CalvaVex Creative Studio - Vælg en skabelon som udgangspunkt..."
        End Select

        'Close Selection (Arts)
        Select Case frmPaper.Visible
            ' An open frmPaper is closed before the wizard becomes visible.
            Case True
                frmPaper.Close()
                SyncWait(100)
        End Select
        ' Opacity reaches 1 only after all setup above has run.
        Opacity = 1
    End Sub

    Private Sub frmWizard_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        On Error Resume Next
    End Sub

    Private Sub frmWizard_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        On Error Resume Next
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        On Error Resume Next
        MyBase.OnPaint(e)
        e.Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
        ' The accent colour is copied from frmMain.OU10 with alpha forced to 255, so a translucent
        ' back colour still draws solid.
        Dim ColorOf As New Pen(Color.FromArgb(255, frmMain.OU10.BackColor.R, frmMain.OU10.BackColor.G, frmMain.OU10.BackColor.B))
        ' The strip runs from -1 to Width + 1 so no edge pixel is left unpainted.
        e.Graphics.FillRectangle(ColorOf.Brush, -1, -1, Width + 2, 6)
        ColorOf.Dispose()
        ' The logo is drawn by hand at pLogo's position, offset by (1, 4).
        e.Graphics.DrawImage(pLogo.Image, pLogo.Left + 1, pLogo.Top + 4)
        mLang.SetAllTextGraphics(Me, e.Graphics)
    End Sub

    Private Sub CloseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CloseToolStripMenuItem.Click
        On Error Resume Next
        Me.Close()
    End Sub

    Private Sub bAccept_Click(sender As Object, e As EventArgs) Handles bAccept.Click
        On Error Resume Next
        Select Case CHWZ.Checked
            Case True
                WizardShow = False
            Case Else
                WizardShow = True
        End Select
        ' Saves the checkbox state first, because LoadWizardFile may close the form.
        LoadWizardFile()
    End Sub

    Private Sub bClose_Click(sender As Object, e As EventArgs) Handles bClose.Click
        On Error Resume Next
        Select Case CHWZ.Checked
            Case True
                WizardShow = False
            Case Else
                WizardShow = True
        End Select
        Me.Close()
    End Sub

    Private Sub CHWZ_CheckedChanged(sender As Object, e As EventArgs) Handles CHWZ.CheckedChanged
        On Error Resume Next
    End Sub

    ''' <summary>
    ''' Clicking gives PTEM focus, so it then receives wheel and arrow-key input.
    ''' </summary>
    Private Sub PTEM_Click(sender As Object, e As EventArgs) Handles PTEM.Click
        On Error Resume Next
        '### AUTO FOCUS ###
        sender.Focus()
    End Sub

    ''' <summary>
    ''' A double-click acts on the selection made by the MouseDown that precedes it.
    ''' </summary>
    Private Sub PTEM_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles PTEM.MouseDoubleClick
        On Error Resume Next
        LoadWizardFile()
    End Sub

    ''' <summary>
    ''' Left click hit-tests every cell in LocationBase and selects the one under the pointer.
    ''' </summary>
    Private Sub PTEM_MouseDown(sender As Object, e As MouseEventArgs) Handles PTEM.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case MouseButtons.Left
                If LocationBase.Count <> 0 Then
                    Dim Counter As Integer = 0
                    For Each Line As String In LocationBase
                        Dim Info As String() = Split(Line, "|")
                        ' Cell fields are stored as text and converted back to Integer implicitly.
                        Dim X As Integer = Info(0)
                        Dim Y As Integer = Info(1)
                        Dim W As Integer = Info(2)
                        Dim H As Integer = Info(3)
                        '###[SCAN]###
                        Select Case e.X()
                            ' Both range ends are inclusive and the loop keeps going, so on a
                            ' shared edge the later cell wins; with 140-pixel cells and no gap, x
                            ' = 140 lies in both 0..140 and 140..280 and selects cell 1.
                            Case X To X + W
                                Select Case e.Y()
                                    Case Y To Y + H
                                        BodyIndex = Counter
                                End Select
                        End Select
                        Counter = Counter + 1
                    Next
                    '### BodyIndex ###
                    '###[MOUSE FILTER]###
                    Select Case BodyIndex
                        Case -1
                            Exit Sub
                        Case Is > LocationBase.Count - 1
                            Exit Sub
                        Case Is = LocationIndex
                            Exit Sub
                    End Select
                    ' Mouse and keyboard selection share LocationIndex, so arrow keys continue
                    ' from the clicked cell.
                    LocationIndex = BodyIndex
                    sender.Invalidate()
                End If
        End Select
    End Sub

    Private Sub PTEM_MouseMove(sender As Object, e As MouseEventArgs) Handles PTEM.MouseMove
        On Error Resume Next
        '### AUTO FOCUS ###
        Select Case sender.Focus()
            Case False
                sender.Focus
        End Select
    End Sub

    Private Sub PTEM_MouseWheel(sender As Object, e As MouseEventArgs) Handles PTEM.MouseWheel
        On Error Resume Next
        '### WHEEL BUTTON ###
        '### SCAN DEVICE ###
        Select Case My.Computer.Mouse.WheelExists()
            Case True
                ' Only whole notches of exactly +120 or -120 scroll; any other delta just falls
                ' through to UpdateOf.
                Select Case e.Delta()
                    Case "120"
                        '### UP ###
                        Dim NS As Integer = sender.Top
                        ' Top at 0 or above 1 snaps back to 0; otherwise PTEM moves down one row,
                        ' for example from -280 to -140.
                        Select Case NS
                            Case Is = 0
                                sender.Top = 0
                            Case Is > 1
                                sender.Top = 0
                            Case Else
                                sender.Top = sender.Top + BodyHeight
                        End Select
                    Case "-120"
                        '### DOWN ###
                        Dim XA As Integer = CLng(PAEN.Height / BodyHeight)
                        Dim XB As Integer = CLng((sender.Top) / BodyHeight)
                        Dim XC As Integer = CLng((sender.Height) / BodyHeight)
                        ' Stripping the minus sign through a string makes XB and XC absolute row
                        ' counts.
                        XB = Replace(XB, "-", "")
                        XC = Replace(XC, "-", "")
                        Dim XD As Integer = XC - XB
                        '###[FILTER]###
                        Select Case XD
                            Case Is < XA + 1
                                Exit Sub
                        End Select
                        ' A panel shorter than the viewport never scrolls down.
                        Select Case sender.Height()
                            Case Is < PAEN.Height()
                                Exit Sub
                        End Select
                        sender.Top = sender.Top - BodyHeight
                End Select
        End Select
        UpdateOf()
    End Sub

    Private Sub PTEM_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles PTEM.PreviewKeyDown
        On Error Resume Next
        Dim Key As Integer = e.Control() And e.KeyCode()
        '### KEYBOARD BUTTON ###
        Select Case e.KeyCode()
            Case Keys.Up
                ScrollDelta(1)
            Case Keys.Down
                ScrollDelta(2)
            Case Keys.Right
                NavigateIndex(True)
            Case Keys.Left
                NavigateIndex(False)
        End Select
        '### AUTO FOCUS ###
        Dim XAL As Boolean = e.Alt()
        Dim XSH As Boolean = e.Shift()
        Dim XCT As Boolean = e.Control()
        sender.Focus()
    End Sub

    Private Sub PTEM_Paint(sender As Object, e As PaintEventArgs) Handles PTEM.Paint
        On Error Resume Next
        e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
        '###[DRAW]###
        Dim XX As Integer = BodyPlus
        Dim YY As Integer = BodyPlus
        Dim CC As Integer = 5
        '###[TOTAL]###
        '###
        Dim Columns = CInt(sender.Width() / BodyWidth)
        Dim Counter As Integer = 0
        For Each Line As String In WizardBase
            ' Wraps to a new row before a cell would cross the right edge.
            Select Case XX + BodyWidth > sender.Width()
                Case True
                    XX = BodyPlus
                    YY = YY + BodyHeight + BodyPlus
            End Select
            '###
            Dim Info As String() = Split(Line, "|")
            Dim Name As String = Info(0)
            Dim Filename As String = Info(1)
            ' Each repaint reads every thumbnail file from disk again.
            Dim Image As New Bitmap(Filename)
            ' The thumbnail is stretched to exactly 130 x 130 for 140-pixel cells, ignoring its
            ' aspect ratio.
            Dim PSD_Image As New Bitmap(Image, BodyWidth - 10, BodyHeight - 10)
            Image.Dispose()
            '###
            PSD_Image.MakeTransparent()
            ' With the fixed size above, the centering offsets are both (140 - 130) / 2 = 5.
            Dim IMX As Integer = (BodyWidth - PSD_Image.Width()) / 2
            Dim IMY As Integer = (BodyHeight - PSD_Image.Height()) / 2
            '###
            Select Case XX + BodyWidth > sender.Width()
                Case True
                    XX = CC
                    YY = YY + BodyHeight
            End Select
            ' The image is lifted 12 pixels so the caption strip at the bottom of the cell stays
            ' clear.
            e.Graphics.DrawImage(PSD_Image, XX + IMX + 1, YY + IMY - 12)
            PSD_Image.Dispose()
            '###########################################################################################
            '###[CAPTION]###
            Dim Title = Name
            ' Known template names take a localized caption; any other name is shown as its file
            ' name.
            Select Case Name
                Case "WZ01"
                    Title = WZ1110A
                Case "WZ02"
                    Title = WZ1100A
                Case "WZ03"
                    Title = WZ1160A
                Case "WZ04"
                    Title = WZ1110A
                Case "WZ05"
                    Title = WZ1120A
                Case "WZ06"
                    Title = WZ1140A
                Case "WZ07"
                    Title = WZ1130A
                Case "WZ08"
                    Title = WZ1150A
                Case "WZ09"
                    Title = WZ1170A
            End Select
            TextRenderer.DrawText(e.Graphics, Title, TitleFont, New Rectangle(XX + CC, YY + BodyHeight - 26, BodyWidth - (CC * 2), 16), TitleColor.Color, TitleFlags)
            ' Counter follows WizardBase order, so it matches BodyIndex, which indexes
            ' LocationBase.
            Select Case Counter
                Case BodyIndex
                    Dim ColorBodyDark As New Pen(Color.FromArgb(150, 150, 150))
                    DrawRoundEdged(e.Graphics, False, False, ColorBodyDark, XX + 1, YY + 1, BodyWidth - 2, BodyHeight - 2, 8)
                    ColorBodyDark.Dispose()
            End Select
            ' Advances one cell width plus the gap.
            XX = XX + (BodyWidth + BodyPlus)
            Counter = Counter + 1
        Next
    End Sub

    ''' <summary>
    ''' Moves the selection one cell forward or back, wrapping at both ends, and repaints PTEM.
    ''' </summary>
    Private Sub NavigateIndex(ByVal NextOf As Boolean)
        On Error Resume Next
        If WizardBase.Count() <> 0 Then
            '###
            If LocationBase.Count() <> 0 Then
                ' The first key press after opening only selects cell 0 and does not move further.
                Select Case LocationIndex
                    Case -99
                        LocationIndex = 0
                    Case Else
                        Select Case LocationBase.Count
                            Case 1
                                LocationIndex = 0
                            Case Else
                                ' Forward from the last cell returns to 0; back from 0 goes to the
                                ' last cell, for example 0 to 8 with nine entries.
                                Select Case NextOf
                                    Case True
                                        Select Case LocationIndex
                                            Case Is > LocationBase.Count - 2
                                                LocationIndex = 0
                                            Case Else
                                                LocationIndex += 1
                                        End Select
                                    Case Else
                                        Select Case LocationIndex
                                            Case Is = 0
                                                LocationIndex = LocationBase.Count - 1
                                            Case Else
                                                LocationIndex -= 1
                                        End Select
                                End Select
                        End Select
                End Select
                ' The highlight follows the keyboard selection.
                BodyIndex = LocationIndex
                PTEM.Invalidate()
            End If
        End If
    End Sub
    '###
    Private Sub UpdatePanel(ByVal TotalOf As Integer)
        ' Resets PTEM to the top-left of PAEN, sizes its height for the rows needed, and rebuilds
        ' the hit rectangles.
        On Error Resume Next
        PTEM.BringToFront()
        PTEM.Left = 0
        PTEM.Top = 0
        ' PTEM is made 3 pixels wider than PAEN.
        PTEM.Width = PAEN.Width + 3
        '###
        Dim Columns = CInt(PTEM.Width() / BodyWidth)
        Dim LineY As Integer = 0
        ' Each index whose remainder by Columns is 1 adds a row. With 4 columns and TotalOf 9,
        ' indexes 1, 5 and 9 give LineY = 3 and Height = 140 * 3 + 140 = 560.
        For I As Integer = 0 To TotalOf
            Dim Index = (I) Mod (Columns)
            Select Case Index
                Case Is = 1
                    LineY = LineY + 1
                    PTEM.Height = (BodyHeight * LineY) + BodyHeight
            End Select
        Next
        '########################################################################################
        '###
        '###
        Dim XX As Integer = BodyPlus
        Dim YY As Integer = BodyPlus
        '###
        LineY = 0
        ' LocationIndex is left as it was while the rectangles are rebuilt.
        LocationBase.Clear()
        For Each Line As String In WizardBase
            '###
            Select Case XX + BodyWidth > PTEM.Width
                Case True
                    XX = BodyPlus
                    YY = YY + BodyHeight + BodyPlus
            End Select
            ' Rectangles are stored as text and split again by PTEM_MouseDown.
            LocationBase.Add(XX & "|" & YY & "|" & BodyWidth & "|" & BodyHeight)
            XX = XX + (BodyWidth + BodyPlus)
            LineY = LineY + 1
        Next
        '###
        PTEM.Invalidate()
        UpdateOf()
    End Sub
    '###
    Private Sub UpdateOf()
        ' Starts TmFocus to return focus to PTEM shortly after; calls made while it is already
        ' running all collapse into that one focus.
        On Error Resume Next
        Select Case TmFocus.Enabled()
            Case True
                Exit Sub
        End Select
        With TmFocus
            .Interval = 30
            .Enabled = True
        End With
    End Sub
    '###
    Private Sub TmFocus_Tick(sender As Object, e As EventArgs) Handles TmFocus.Tick
        On Error Resume Next
        ' The timer fires only once per UpdateOf.
        TmFocus.Enabled() = False
        PTEM.Focus()
    End Sub
    '##
    Private Sub TmScroll_Tick(sender As Object, e As EventArgs) Handles TmScroll.Tick
        ' Repeats the step chosen by ScrollPoint every 100 ms while a scroll button is held.
        On Error Resume Next
        ScrollDelta(ScrollNavigation)
    End Sub

    Private Sub ScrollPoint(IndexOf As Integer)
        ' The first step comes only after the first 100 ms tick, as ScrollDelta is not called
        ' directly here.
        On Error Resume Next
        ScrollNavigation = IndexOf
        With TmScroll
            .Interval = 100
            .Enabled = True
        End With
    End Sub
    '###
    Private Sub ScrollDelta(ByVal DeltaOf As Integer)
        ' Scrolls PTEM one row up (1) or down (2) inside PAEN and then restores its focus.
        On Error Resume Next
        '###
        Select Case DeltaOf
            Case 1
                '### UP ###
                Dim Top As Integer = PTEM.Top
                Select Case Top
                    Case Is = 0
                        PTEM.Top = 0
                    Case Is > 1
                        PTEM.Top = 0
                    Case Else
                        PTEM.Top += BodyHeight
                End Select
            ' Down keeps scrolling while PTEM's lower edge is below PAEN's bottom; with PTEM 560
            ' and PAEN 420, Top goes from 0 to -140, where the edge is at 420 and scrolling stops.
            Case 2
                '### DOWN ###
                Dim LowerPoint As Integer = PTEM.Height + PTEM.Top
                '###[FILTER]###
                Select Case LowerPoint
                    Case Is <= PAEN.Height
                    Case Else
                        PTEM.Top -= BodyHeight
                End Select
        End Select
        UpdateOf()
    End Sub

    ''' <summary>
    ''' Leaving or releasing a scroll button stops the repeat started in its MouseDown.
    ''' </summary>
    Private Sub PSLA_MouseLeave(sender As Object, e As EventArgs) Handles PSLA.MouseLeave
        On Error Resume Next
        Select Case TmScroll.Enabled()
            Case Is = True
                TmScroll.Enabled() = False
        End Select
    End Sub

    Private Sub PSLA_MouseUp(sender As Object, e As MouseEventArgs) Handles PSLA.MouseUp
        On Error Resume Next
        Select Case TmScroll.Enabled()
            Case Is = True
                TmScroll.Enabled() = False
        End Select
    End Sub

    Private Sub PSLC_MouseLeave(sender As Object, e As EventArgs) Handles PSLC.MouseLeave
        On Error Resume Next
        Select Case TmScroll.Enabled()
            Case Is = True
                TmScroll.Enabled() = False
        End Select
    End Sub

    Private Sub PSLC_MouseUp(sender As Object, e As MouseEventArgs) Handles PSLC.MouseUp
        On Error Resume Next
        Select Case TmScroll.Enabled()
            Case Is = True
                TmScroll.Enabled() = False
        End Select
    End Sub

    ''' <summary>
    ''' Holding the left button on PSLA scrolls up and on PSLC scrolls down, through TmScroll.
    ''' </summary>
    Private Sub PSLA_MouseDown(sender As Object, e As MouseEventArgs) Handles PSLA.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case MouseButtons.Left
                ScrollPoint(1)
        End Select
    End Sub

    Private Sub PSLC_MouseDown(sender As Object, e As MouseEventArgs) Handles PSLC.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case MouseButtons.Left
                ScrollPoint(2)
        End Select
    End Sub

    ''' <summary>
    ''' Opens the project of the selected entry and closes the wizard once it has loaded.
    ''' </summary>
    Private Sub LoadWizardFile()
        On Error Resume Next
        If WizardBase.Count() <> 0 Then
            If LocationBase.Count() <> 0 Then
                ' With nothing selected yet, this call only sets the selection to 0 and loads
                ' nothing.
                Select Case LocationIndex
                    Case -99
                        LocationIndex = 0
                        Exit Sub
                    Case Else
                        Select Case LocationBase.Count
                            Case 1
                                LocationIndex = 0
                        End Select
                End Select
                'Locate File
                Dim Data As String() = Split(WizardBase.Item(LocationIndex + 1), "|")
                ' WizardBase is one-based, hence LocationIndex + 1 when it is read; field 2 is the
                ' .xd4 path, empty for unknown names, so those reach the error message below.
                Dim Filename As String = Data(2)
                Select Case IO.File.Exists(Filename)
                    Case True
                        ' CommandFileName is set before OpenLibrary is called.
                        CommandFileName = Filename
                        OpenLibrary(CommandFileName, True, False)
                        ' OpenLibrary sets CompareFile only once the file is read; else it has told
                        ' why, and the wizard stays open.
                        If CompareFile <> Filename Then Exit Sub
                        'Close Wizard
                        frmMain.PNTM.Visible = False
                        ' Closing also runs FormClosing, which saves the checkbox and restarts the
                        ' main form's release timer.
                        Me.Close()
                    Case Else
                        ' This message appears when the template file is missing from the folder.
                        MsgBox("Wizard: Can't open file: File damage or file format is invalid!" & vbNewLine & "Filename: " & Filename, MsgBoxStyle.Critical, ApplicationTitle)
                End Select
            End If
        End If
    End Sub
    '###
    Public Sub WizardSearch()
        ' Rescans the template folder, rebuilds the list and layout, and shows a wait cursor while
        ' doing so.
        On Error Resume Next
        Cursor.Current = Cursors.WaitCursor
        WizardBase.Clear()
        ' Looks only in the top level of Templates\Wizard under the startup path.
        Dim Path As String = IO.Path.Combine(Application.StartupPath, "Templates", "Wizard")
        Dim FileArray As String()
        Dim Counter As Integer = 0
        FileArray = IO.Directory.GetFiles(Path, "*.png", IO.SearchOption.TopDirectoryOnly)
        For Each PSDfile As String In FileArray
            ' The extra suffix check keeps only names ending exactly in .png, since a three-letter
            ' search pattern can also match longer extensions.
            Select Case Strings.Right(UCase(PSDfile), 4)
                Case UCase(".png")
                    Dim MyF As String = IO.Path.GetFileName(PSDfile)
                    MyF = Strings.Left(MyF, Len(MyF) - Len(".png"))
                    Dim SourceFile = ""
                    ' Each known name maps to its fixed .xd4 file next to the thumbnail; any other
                    ' PNG is still listed, with an empty project path.
                    Select Case MyF
                        Case "WZ01"
                            SourceFile = Application.StartupPath & "\Templates\Wizard\WZ01 Empty Project.xd4"
                        Case "WZ02"
                            SourceFile = Application.StartupPath & "\Templates\Wizard\WZ02 Empty Project.xd4"
                        Case "WZ03"
                            SourceFile = Application.StartupPath & "\Templates\Wizard\WZ03 Empty Project.xd4"
                        Case "WZ04"
                            SourceFile = Application.StartupPath & "\Templates\Wizard\WZ04 Empty Project.xd4"
                        Case "WZ05"
                            SourceFile = Application.StartupPath & "\Templates\Wizard\WZ05 Empty Project.xd4"
                        Case "WZ06"
                            SourceFile = Application.StartupPath & "\Templates\Wizard\WZ06 Empty Project.xd4"
                        Case "WZ07"
                            SourceFile = Application.StartupPath & "\Templates\Wizard\WZ07 Empty Project.xd4"
                        Case "WZ08"
                            SourceFile = Application.StartupPath & "\Templates\Wizard\WZ08 Empty Project.xd4"
                        Case "WZ09"
                            SourceFile = Application.StartupPath & "\Templates\Wizard\WZ09 Empty Project.xd4"
                    End Select
                    '###
                    WizardBase.Add(MyF & "|" & PSDfile & "|" & SourceFile, PSDfile)
                    Counter = Counter + 1
            End Select
        Next
        UpdatePanel(WizardBase.Count())
        Cursor.Current = Cursors.Default
    End Sub
End Class
