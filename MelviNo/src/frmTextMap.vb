''' <summary>
''' Scans the Plug-ins\Text folder under the startup path for .texef files and reads each file's
''' Shape and Text records. For each file it draws a preview bitmap of the letters "ABC", then lays
''' the previews out as a grid of BodyWidth by BodyHeight cells on PTEM, which scrolls inside PAEN.
''' UpdatePanel stores each cell's rectangle in LocationBase in the same order as PlugInBase, and
''' the paint, hit-test and arrow-key code all rely on that shared zero-based order. A click or a
''' left/right arrow ends in SetPlugInFile, which writes the chosen path to DesignTextFileName;
''' painting reads DesignTextFileName back to place the outline. The wheel, the up/down arrows and
''' the held PSLA/PSLC images move PTEM.Top one row at a time, and TmFocus hands focus back to PTEM
''' afterwards. PlugInsSearch has to run before anything can be selected, because until then both
''' collections are empty.
''' </summary>
Public Class frmTextMap

    '────────────────────────────────────────────────────────────────────────────────────────
    '   DEFINITION
    '────────────────────────────────────────────────────────────────────────────────────────

    Dim ShadowColor As Drawing.Pen = New Drawing.Pen(Color.FromArgb(230, 230, 230), 1)

    ''' <summary>
    ''' A value of -99 means nothing has been chosen yet, and NavigateIndex treats it as "start at
    ''' the first cell" whichever arrow is pressed.
    ''' </summary>
    Dim LocationIndex As Integer = -99
    ''' <summary>
    ''' Holds one "x|y|w|h" string per plug-in, rebuilt by UpdatePanel. Position k here (zero-based)
    ''' is the same plug-in as Item(k + 1) of PlugInBase.
    ''' </summary>
    Dim LocationBase As New Collection
    ''' <summary>
    ''' Zero-based index of the outlined cell, or -1 for none. Besides clicks and arrow keys,
    ''' PTEM_Paint also sets it whenever a path equals DesignTextFileName.
    ''' </summary>
    Public BodyIndex As Integer = -1
    ''' <summary>
    ''' Cell size in pixels. It is also the size of every preview bitmap, and the scroll step is one
    ''' BodyHeight.
    ''' </summary>
    Dim BodyWidth As Integer = 160
    Dim BodyHeight As Integer = 100
    ''' <summary>
    ''' Gap between cells in pixels; with 0 the cells touch, so neighbouring rectangles share an
    ''' edge.
    ''' </summary>
    Dim BodyPlus As Integer = 0
    ''' <summary>
    ''' Direction that TmScroll repeats: 1 scrolls up, 2 scrolls down.
    ''' </summary>
    Dim ScrollNavigation As Integer = -1

    ''' <summary>
    ''' File paths keyed by the path itself. Collection is one-based, which is why SetPlugInFile
    ''' adds 1 to the zero-based index.
    ''' </summary>
    Dim PlugInBase As New Collection
    ''' <summary>
    ''' Preview bitmaps keyed by the same path as PlugInBase, so the paint loop can look each one up
    ''' by its path.
    ''' </summary>
    Dim PlugInImages As New Collection

    ''' <summary>
    ''' Font used to measure and draw the preview letters. The size is kept as a string and
    ''' converted with CSng where it is measured.
    ''' </summary>
    Public TextNameOf As String = "Arial"
    Public TextSizeOf As String = "60"


    '────────────────────────────────────────────────────────────────────────────────────────
    '   MAIN-FORM HANDLERS                                   Version: 3.1.10.2018
    '────────────────────────────────────────────────────────────────────────────────────────
    Private Sub frmTextMap_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Every step runs under Resume Next, so a failing theme, resource or language call is
        ' skipped and loading carries on.
        On Error Resume Next
        ' Turns on double-buffered user painting so the overridden OnPaint draws without flicker.
        SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.DoubleBuffer, True)
        UpdateStyles()

        Guardian.ToolStripProfessionalOf.ApplyThemeForm(Me)
        Guardian.ToolStripProfessionalOf.ApplyThemeButton(bClose)

        PSLA.Image = My.Resources.XI05E.ToBitmap
        PSLC.Image = My.Resources.XI07E.ToBitmap

        Me.Text = mLang.TD1010A
        bClose.Text = mLang.TD1110A
        CloseToolStripMenuItem.Text = mLang.TD1110A

        mLang.SetAllLabelText(Me, True, "0", "center", "none", 30)
        mLang.SetAllMenuContext(CMPL, True)

        Me.Opacity = 1
    End Sub

    Private Sub frmTextMap_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize

    End Sub

    Private Sub frmTextMap_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        On Error Resume Next


    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        On Error Resume Next

        MyBase.OnPaint(e)

        e.Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit

        ' Paints a 6-pixel strip along the top in frmMain.OU10's back colour, forced to full
        ' alpha. It starts at -1 and is 2 wider than the form so both edges are covered.
        Dim BackColorLine As Drawing.Pen = New Drawing.Pen(Color.FromArgb(255, frmMain.OU10.BackColor.R, frmMain.OU10.BackColor.G, frmMain.OU10.BackColor.B))
        e.Graphics.FillRectangle(BackColorLine.Brush, -1, -1, Me.Width + 2, 6)
        BackColorLine.Dispose()
    End Sub


    '────────────────────────────────────────────────────────────────────────────────────────
    '   PTEM HANDLERS                                        Version: 3.1.10.2018
    '────────────────────────────────────────────────────────────────────────────────────────
    Private Sub PTEM_Click(sender As Object, e As EventArgs) Handles PTEM.Click
        On Error Resume Next

        ' Late-bound call on sender; PTEM takes focus so that arrow keys and the wheel reach it.
        sender.Focus()


    End Sub

    Private Sub PTEM_MouseDown(sender As Object, e As MouseEventArgs) Handles PTEM.MouseDown
        On Error Resume Next

        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left

                ' A non-zero Count converts to True, so the hit test only runs once UpdatePanel
                ' has filled LocationBase.
                If LocationBase.Count Then
                    Dim ItemValue() As String

                    Dim ii As Integer = 0
                    Dim vc As String
                    ' Each stored rectangle is parsed back from its "x|y|w|h" string. Case x To x
                    ' + w includes both edges, and the loop never exits early, so a point on a
                    ' shared edge picks the later cell. For example, with cells at x = 0 and x =
                    ' 160, a click at X = 160 selects the second cell.
                    For Each vc In LocationBase
                        ItemValue = Split(vc, "|")

                        Dim x As Integer = CInt(ItemValue(0))
                        Dim y As Integer = CInt(ItemValue(1))
                        Dim w As Integer = CInt(ItemValue(2))
                        Dim h As Integer = CInt(ItemValue(3))

                        Select Case e.X
                            Case x To x + w

                                Select Case e.Y
                                    Case y To y + h

                                        BodyIndex = ii
                                End Select
                        End Select

                        ii += 1
                    Next

                    ' A click that misses every cell leaves BodyIndex as it was. An index outside
                    ' LocationBase is ignored, and so is the already selected index, so a repeated
                    ' click neither repaints nor rewrites the path.
                    Select Case BodyIndex
                        Case -1

                        Case Else

                            Select Case BodyIndex
                                Case Is > LocationBase.Count - 1

                                Case Else

                                    Select Case BodyIndex
                                        Case LocationIndex

                                        Case Else

                                            LocationIndex = BodyIndex
                                            sender.Invalidate()

                                            ' Repaints first so the outline moves, then publishes
                                            ' the file path for the new index.
                                            SetPlugInFile(BodyIndex)
                                    End Select
                            End Select
                    End Select
                End If
        End Select

    End Sub

    Private Sub PTEM_MouseMove(sender As Object, e As MouseEventArgs) Handles PTEM.MouseMove
        On Error Resume Next

        ' Reading sender.Focus calls the method, which returns whether focus was taken. When it
        ' reports False, the call is tried once more.
        Select Case sender.Focus
            Case False

                sender.Focus()
        End Select


    End Sub

    Private Sub PTEM_MouseWheel(sender As Object, e As MouseEventArgs) Handles PTEM.MouseWheel
        On Error Resume Next

        Dim mWheel As Boolean = True
        ' Only a single notch is handled: Delta is compared with "120" and "-120" after numeric
        ' conversion, so values such as 240 do nothing.
        Select Case My.Computer.Mouse.WheelExists
            Case mWheel

                Select Case e.Delta
                    Case "120"

                        ' Scrolling up adds one row to a negative Top. A Top of 0 or above is
                        ' pinned back to 0.
                        Select Case CInt(sender.Top)
                            Case 0

                                sender.Top = 0
                            Case Is > 1

                                sender.Top = 0
                            Case Else

                                sender.Top = sender.Top + BodyHeight
                        End Select
                    Case "-120"

                        ' CInt of a Decimal rounds half to even. For example, a PAEN height of 350
                        ' with BodyHeight 100 gives 3.5, which becomes 4 rows.
                        Dim iByHeightOf As Integer = CInt(CDec(PAEN.Height / BodyHeight))        'Height of drawing Area
                        Dim iByFromTop As Integer = CInt(CDec(sender.Top / BodyHeight))          'Current Top (Negative to Positive) 
                        Dim iByFromHeight As Integer = CInt(CDec(sender.Height / BodyHeight))    'Height of Image (Positive)

                        ' Removing the minus sign in the text makes the value absolute; the string
                        ' is converted back to Integer on assignment.
                        iByFromTop = Replace(CStr(iByFromTop), "-", "")     'Converts negative top to positive
                        iByFromHeight = Replace(CStr(iByFromHeight), "-", "")

                        ' This is the number of rows from the current top to the end of PTEM. If
                        ' it is not more than the visible row count, the scroll stops. For
                        ' example, a height of 600, a Top of -200 and 4 visible rows leave 6 - 2 =
                        ' 4, and 4 < 5, so nothing moves.
                        Dim iByFromPLus As Integer = iByFromHeight - iByFromTop

                        Select Case iByFromPLus
                            Case Is < iByHeightOf + 1

                                Exit Sub
                        End Select

                        ' A panel shorter than the viewport never scrolls down.
                        Select Case sender.Height
                            Case Is < PAEN.Height

                                Exit Sub
                        End Select


                        sender.Top = sender.Top - BodyHeight
                End Select
        End Select

        ' Schedules focus to return to PTEM. The early Exit Sub paths above skip this.
        Call UpdateOf()

    End Sub

    Private Sub PTEM_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles PTEM.PreviewKeyDown
        On Error Resume Next

        Dim sKey As Integer = CInt(e.Control) And CInt(e.KeyCode)

        ' Up and Down move one row through ScrollDelta. Right and Left step the selection through
        ' NavigateIndex, which wraps around at both ends.
        Select Case e.KeyCode
            Case Windows.Forms.Keys.Up

                Call ScrollDelta(1)

            Case Windows.Forms.Keys.Down

                Call ScrollDelta(2)

            Case Windows.Forms.Keys.Right

                Call NavigateIndex(True)

            Case Windows.Forms.Keys.Left

                Call NavigateIndex(False)
        End Select

        Dim Alt As Boolean = e.Alt
        Dim Shift As Boolean = e.Shift
        Dim Control As Boolean = e.Control

        sender.Focus()

    End Sub

    Private Sub PTEM_Paint(sender As Object, e As PaintEventArgs) Handles PTEM.Paint
        On Error Resume Next

        e.Graphics.SmoothingMode = Drawing.Drawing2D.SmoothingMode.AntiAlias

        ' Starts the layout at the same origin and with the same wrap rule as UpdatePanel, so
        ' drawn cells line up with the rectangles the mouse hit test uses.
        Dim sLeft As Integer = BodyPlus
        Dim [sTop] As Integer = BodyPlus

        Dim sIndent As Integer = 5

        Dim HorzItems As Integer = CInt(CDec(sender.Width / BodyWidth))

        Dim ii As Integer = 0
        Dim ItemOf As String
        For Each ItemOf In PlugInBase
            Select Case sLeft + BodyWidth
                Case Is > sender.Width

                    sLeft = BodyPlus
                    [sTop] += (BodyHeight + BodyPlus)
            End Select

            Dim TextImage As Bitmap = PlugInImages(ItemOf)
            ' Centres the bitmap in its cell. Previews are exactly BodyWidth by BodyHeight, so
            ' both offsets come out 0 and only the +1 nudge applies.
            Dim wIm As Integer = CInt((BodyWidth - TextImage.Width) / 2)
            Dim hIm As Integer = CInt((BodyHeight - TextImage.Height) / 2)

            ' After the first wrap, this can only fire when a single cell is wider than PTEM. The
            ' item then moves to an indent of 5 and one more row down.
            Select Case sLeft + BodyWidth
                Case Is > sender.Width

                    sLeft = sIndent
                    [sTop] += BodyHeight
            End Select

            e.Graphics.DrawImage(TextImage, sLeft + wIm + 1, [sTop] + hIm)

            ' Matching the current DesignTextFileName moves the outline to the file chosen
            ' elsewhere, even when LocationIndex still points at a different cell.
            Select Case ItemOf
                Case DesignTextFileName

                    BodyIndex = ii

            End Select

            Select Case ii
                Case BodyIndex

                    Dim BodyIndexColor As Drawing.Pen = New Drawing.Pen(Color.FromArgb(150, 150, 150))
                    ' Draws a grey outline with corner radius 8, inset by 1 pixel inside the cell.
                    DrawRoundEdged(e.Graphics, False, False, BodyIndexColor, sLeft + 1, [sTop] + 1, BodyWidth - 2, BodyHeight - 2, 8)
                    BodyIndexColor.Dispose()

            End Select

            sLeft += BodyWidth + BodyPlus
            ii += 1
        Next

    End Sub


    '────────────────────────────────────────────────────────────────────────────────────────
    '   PTEM SUB 
    '────────────────────────────────────────────────────────────────────────────────────────
    Private Sub NavigateIndex(NextOf As Boolean)
        On Error Resume Next

        ' Nothing can be navigated until PlugInsSearch has filled PlugInBase and UpdatePanel has
        ' filled LocationBase.
        Select Case PlugInBase.Count
            Case 0

                Exit Sub
        End Select

        Select Case LocationBase.Count
            Case 0

                Exit Sub
        End Select

        ' The first arrow press always lands on cell 0, whichever direction was pressed.
        Select Case LocationIndex
            Case -99

                LocationIndex = 0
                GoTo bPRoDone
        End Select

        ' With a single cell both directions stay on index 0.
        Select Case LocationBase.Count
            Case 1

                LocationIndex = 0
                GoTo bPRoDone
        End Select

        Dim nTrue As Boolean = True
        Select Case NextOf
            Case True

                Select Case nTrue
                    Case True

                        Select Case LocationIndex
                            ' Next wraps to the start once the last index is reached. For example,
                            ' with 5 cells, index 4 is greater than 3, so it goes to 0.
                            Case Is > LocationBase.Count - 2

                                LocationIndex = 0
                            Case Else

                                LocationIndex += 1
                        End Select
                End Select

            Case Else

                ' Previous wraps from 0 to the last index, Count - 1.
                Select Case LocationIndex
                    Case 0

                        LocationIndex = LocationBase.Count - 1
                    Case Else

                        LocationIndex -= 1
                End Select
        End Select


bPRoDone:
        ' Keeps BodyIndex in step with LocationIndex, then repaints and publishes the path, the
        ' same way a click does.
        BodyIndex = LocationIndex

        PTEM.Invalidate()
        SetPlugInFile(BodyIndex)

bPRoNone:

    End Sub

    Private Sub SetPlugInFile(IndexOf As Integer)
        On Error Resume Next

        ' An index of -1 means no selection, and DesignTextFileName is left untouched.
        Select Case IndexOf
            Case -1

                Exit Sub
        End Select

        ' Converts the zero-based cell index to the one-based Collection position; index 0 reads
        ' Item(1).
        Dim FileName As String = PlugInBase.Item(IndexOf + 1)
        DesignTextFileName = FileName
    End Sub

    Private Sub UpdatePanel(TotalOf As Integer)
        On Error Resume Next

        PTEM.BringToFront()
        PTEM.Left = 0
        PTEM.Top = 0
        ' Makes PTEM 3 pixels wider than PAEN and anchors it at the top-left; scrolling later
        ' changes only its Top.
        PTEM.Width = PAEN.Width + 3

        ' Number of cells per row. CInt already rounds, for example 643 / 160 = 4.02 gives 4, so
        ' Math.Round has no further effect.
        Dim HorzItems As Integer = Math.Round(CInt(PTEM.Width / BodyWidth))
        Dim DownRowCount As Integer = 0
        For I As Integer = 0 To TotalOf
            Dim VertItems As Integer = I Mod HorzItems
            Select Case VertItems
                Case 1

                    DownRowCount += 1
                    PTEM.Height = BodyHeight * DownRowCount + BodyHeight
            End Select
        Next

        Dim sLeft As Integer = BodyPlus
        Dim [sTop] As Integer = BodyPlus
        DownRowCount = 0

        ' Rebuilt from scratch on every call, in PlugInBase order, so the indices match the paint
        ' loop and SetPlugInFile.
        LocationBase.Clear()

        Dim tWrite As String
        For Each tWrite In PlugInBase
            Select Case sLeft + BodyWidth
                Case Is > PTEM.Width

                    sLeft = BodyPlus
                    [sTop] += (BodyHeight + BodyPlus)
            End Select

            LocationBase.Add(CStr(sLeft) & "|" & CStr([sTop]) & "|" & CStr(BodyWidth) & "|" & CStr(BodyHeight))
            sLeft += BodyWidth + BodyPlus

            DownRowCount += 1
        Next

        PTEM.Invalidate()
        Call UpdateOf()
    End Sub

    Private Sub UpdateOf()
        On Error Resume Next

        ' If a focus tick is already pending, it is not restarted. Otherwise TmFocus fires once
        ' after 30 ms, stops itself and focuses PTEM after the current event has finished.
        Select Case TmFocus.Enabled
            Case True

                Exit Sub
        End Select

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

        ' Repeats the scroll direction chosen by ScrollPoint every 100 ms for as long as TmScroll
        ' runs.
        Call ScrollDelta(ScrollNavigation)

    End Sub

    Private Sub ScrollPoint(IndexOf As Integer)
        On Error Resume Next

        ' PSLA passes 1 (up) and PSLC passes 2 (down). Releasing the mouse button or leaving
        ' either image stops the timer.
        ScrollNavigation = IndexOf

        TmScroll.Interval = 100
        TmScroll.Enabled = True

    End Sub

    Private Sub ScrollDelta(DeltaOf As Integer)
        On Error Resume Next

        Select Case DeltaOf
            Case 1

                Select Case CInt(PTEM.Top)
                    Case 0

                        PTEM.Top = 0
                    Case Is > 1

                        PTEM.Top = 0
                    Case Else

                        PTEM.Top += BodyHeight
                End Select
            Case 2

                ' Scrolling down stops once the bottom of PTEM is already above the bottom of
                ' PAEN. For example, with a height of 400 and PAEN at 350, a Top of 0 gives 400,
                ' which moves Top to -100. Then -100 gives 300 < 350, which stops.
                Select Case PTEM.Height + PTEM.Top
                    Case Is < PAEN.Height

                    Case Else

                        PTEM.Top -= BodyHeight
                End Select
        End Select

        Call UpdateOf()
    End Sub


    Private Sub PSLA_MouseLeave(sender As Object, e As EventArgs) Handles PSLA.MouseLeave
        On Error Resume Next

        Dim mTrue As Boolean = True
        ' Only switches the timer off when it is running; a release with no repeat in progress
        ' does nothing.
        Select Case TmScroll.Enabled
            Case mTrue

            Case Else

                Exit Sub
        End Select

        TmScroll.Enabled = False

    End Sub

    Private Sub PSLA_MouseUp(sender As Object, e As MouseEventArgs) Handles PSLA.MouseUp
        On Error Resume Next

        Dim mTrue As Boolean = True
        Select Case TmScroll.Enabled
            Case mTrue

            Case Else

                Exit Sub
        End Select

        TmScroll.Enabled = False
    End Sub

    Private Sub PSLC_MouseLeave(sender As Object, e As EventArgs) Handles PSLC.MouseLeave
        On Error Resume Next

        Dim mTrue As Boolean = True
        Select Case TmScroll.Enabled
            Case mTrue

            Case Else

                Exit Sub
        End Select

        TmScroll.Enabled = False
    End Sub

    Private Sub PSLC_MouseUp(sender As Object, e As MouseEventArgs) Handles PSLC.MouseUp
        On Error Resume Next

        Dim mTrue As Boolean = True
        Select Case TmScroll.Enabled
            Case mTrue

            Case Else

                Exit Sub
        End Select

        TmScroll.Enabled = False

    End Sub

    Private Sub PSLA_MouseDown(sender As Object, e As MouseEventArgs) Handles PSLA.MouseDown
        On Error Resume Next

        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left

                Call ScrollPoint(1)
        End Select

    End Sub

    Private Sub PSLC_MouseDown(sender As Object, e As MouseEventArgs) Handles PSLC.MouseDown
        On Error Resume Next

        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left

                Call ScrollPoint(2)
        End Select

    End Sub

    '────────────────────────────────────────────────────────────────────────────────────────
    '   RUN ACTIONS
    '────────────────────────────────────────────────────────────────────────────────────────
    Public Sub PlugInsSearch()
        On Error Resume Next

        Cursor.Current = Windows.Forms.Cursors.WaitCursor
        ' Both collections are emptied first, so a rescan replaces the previous list instead of
        ' adding to it.
        PlugInBase.Clear()
        PlugInImages.Clear()

        Dim Folder As String = Application.StartupPath & "\Plug-ins\Text\"

        Dim ii As Integer = 0
        Dim FileNames() As String = System.IO.Directory.GetFiles(Folder & "\", "*.texef", System.IO.SearchOption.TopDirectoryOnly)
        For Each Filename As String In FileNames

            ' Keeps only names whose last six characters are ".texef", compared
            ' case-insensitively.
            Dim Extension As String = Strings.Right(UCase(Filename), 6)

            Select Case Extension
                Case UCase(".texef")

                    ' A file goes into PlugInBase even if PlugInsAdd later adds no bitmap for it.
                    PlugInBase.Add(Filename, Filename)
                    Call PlugInsAdd(Filename)

                    ii += 1
            End Select
        Next

        ' Lays out the grid for the files found; with none, LocationBase ends up empty and
        ' selection does nothing.
        UpdatePanel(PlugInBase.Count)

        Cursor.Current = Windows.Forms.Cursors.Default
    End Sub

    Private Sub PlugInsAdd(FileName As String)
        On Error Resume Next

        Dim DataOf As String
        Dim DataE() As String

        Dim VersionOf As String = ""

        Dim ShapeDefault As String = ""
        Dim TextDefault As String = ""


        Dim FileNumber As String = FreeFile()
        ' Clears any earlier error so the check after FileOpen reacts only to this open. A file
        ' that cannot be opened produces no preview.
        Err.Clear()
        FileOpen(FileNumber, FileName, OpenMode.Input)
        If Err.Number <> 0 Then Exit Sub
        ' Each line has the form Name<Value>content</Value>. The closing tag is removed and the
        ' line is split on the opening tag. For example, "Text<Value>abc</Value>" gives ("Text",
        ' "abc"). Names are matched case-insensitively, and a later line with the same name
        ' overwrites an earlier one.
        Do Until (EOF(FileNumber))
            DataOf = LineInput(FileNumber)
            DataOf = Replace(DataOf, "</Value>", "")
            DataE = Split(DataOf, "<Value>")

            Select Case DataOf
                Case ""
                Case Else
                    Select Case LCase(DataE(0))
                        Case LCase("Version")

                            VersionOf = DataE(1)
                            Select Case VersionOf
                                Case frmMain.UStyle1.VariantVersion
                                Case Is >= frmMain.UStyle1.VariantVersion
                            End Select
                        Case LCase("Shape")

                            Dim ShapeOf As String = DataE(1)
                            ShapeDefault = ShapeOf

                        Case LCase("Text")

                            Dim TextOf As String = DataE(1)
                            TextDefault = TextOf
                    End Select
            End Select
        Loop
        FileClose(FileNumber)


        ' Both a Shape record and a Text record are needed; without either one, no bitmap is added
        ' for this file.
        Select Case ShapeDefault
            Case ""

                Exit Sub
        End Select

        Select Case TextDefault
            Case ""

                Exit Sub
        End Select


        ' The preview always shows the fixed string "ABC".
        Dim TextString As New Microsoft.VisualBasic.Collection
        TextString.Add("ABC")

        Dim x As Integer = 20
        Dim y As Integer = 25

        ' The value w is passed as the AngleOf argument, so it ends up in the angle field of each
        ' record. It starts at 180.
        Dim w As Integer = 180
        Dim h As Integer = 0

        Dim wt As Integer = 0
        Dim ht As Integer = 0


        Dim bmp As New Bitmap(BodyWidth, BodyHeight)
        Dim g As Graphics = Graphics.FromImage(bmp)
        g.SmoothingMode = Drawing.Drawing2D.SmoothingMode.AntiAlias

        Dim ic As Integer = 0
        Dim vc As String
        For Each vc In TextString
            Dim i As Integer
            Dim l As Integer = Len(vc)
            For i = 1 To l

                Dim cLetter As String = Mid(vc, i, 1)
                ' Measures one letter in points and returns "width|height", which is split below.
                Dim cLetterMeasure As String = GraphicsTextMeasure(cLetter, TextNameOf, CSng(TextSizeOf), FontStyle.Regular)

                DataE = Split(cLetterMeasure, "|")

                ' The measured size is scaled down to fit the 160 by 100 cell. For example, a
                ' width of 60 gives CInt(60 / 2.2) = 27.
                wt = CInt(Val(DataE(0)) / 2.2)
                ht = CInt(Val(DataE(1)) / 2.5)

                ' Each call rewrites the previous result, so fields that are not replaced carry
                ' over from letter to letter. The shape sits ht below the letter, with width wt /
                ' 1.2 and height ht / 10.
                ShapeDefault = ShapeChangeSet(ShapeDefault, x, y + ht, wt / 1.2, ht / 10, w)
                DrawObject(g, ShapeDefault, False, False)

                ' Cycles the angle value by letter position: i = 1 gives 190, i = 2 gives 180 and
                ' i = 3 gives 170. The shape uses the value left over from the previous letter.
                Select Case i Mod 3
                    Case 0

                        w = 170
                    Case 1

                        w = 190
                    Case Else

                        w = 180
                End Select

                TextDefault = TextChangeSet(TextDefault, x, y, wt, ht, cLetter, TextNameOf, TextSizeOf, "", w)
                DrawObject(g, TextDefault, False, False)

                ' Moves the pen right by the scaled letter width so the letters sit side by side.
                x += wt
            Next

            ' After every second string, x resets to 10. With the single "ABC" string, ic stays 0
            ' here and x is never reset.
            Select Case ic Mod 2
                Case 1


                    x = 10
            End Select

            ic += 1
        Next

        g.Dispose()
        ' Stored under the same path key that PTEM_Paint uses to look the bitmap up.
        PlugInImages.Add(bmp, FileName)
    End Sub

    Private Function ShapeChangeSet(DataOf As String, xOf As Integer, yOf As Integer, wOf As Integer, hOf As Integer, AngleOf As Integer)
        On Error Resume Next

        Dim NewData As String = ""
        ' Treats the record as "|"-separated fields. Positions 0 (new identity), 3, 4, 6, 7 and 11
        ' are replaced, and every other field is copied unchanged. A "|" follows each field before
        ' CorrectString is applied.
        Dim MyData() As String = Split(DataOf, "|")
        For i As Long = 0 To UBound(MyData)
            Dim sItem As String = MyData(i)
            Select Case i
                Case 0

                    sItem = GenerateIdentity()
                    System.Threading.Thread.Sleep(10)
                Case 3

                    sItem = xOf
                Case 4

                    sItem = yOf
                Case 6

                    sItem = wOf
                Case 7

                    sItem = hOf
                Case 11

                    sItem = AngleOf
            End Select

            NewData = NewData & sItem & "|"
        Next

        NewData = CorrectString(NewData)

        ShapeChangeSet = NewData
    End Function

    Private Function TextChangeSet(DataOf As String, xOf As Integer, yOf As Integer, wOf As Integer, hOf As Integer, _
    TextStringOf As String, TextNameOf As String, TextSizeOf As String, TextStyleOf As String, AngleOf As Integer)
        On Error Resume Next

        Dim NewData As String = ""
        ' Uses the same field scheme as ShapeChangeSet, but the angle is at 24, the font name at
        ' 25, the size at 27 and the letter at 28. TextStyleOf is not written into any field.
        Dim MyData() As String = Split(DataOf, "|")
        For i As Long = 0 To UBound(MyData)
            Dim sItem As String = MyData(i)
            Select Case i
                Case 0

                    sItem = GenerateIdentity()
                    System.Threading.Thread.Sleep(10)
                Case 3

                    sItem = xOf
                Case 4

                    sItem = yOf
                Case 6

                    sItem = wOf
                Case 7

                    sItem = hOf

                Case 24

                    sItem = AngleOf
                Case 25

                    sItem = TextNameOf
                Case 27
                    sItem = TextSizeOf

                Case 28

                    sItem = TextStringOf
            End Select

            NewData = NewData & sItem & "|"
        Next

        NewData = CorrectString(NewData)

        TextChangeSet = NewData
    End Function


    Private Function GraphicsTextMeasure(TextString As String, TextName As String, TextSize As Single, TextStyle As System.Drawing.FontStyle)
        On Error Resume Next

        ' A throwaway PictureBox supplies a Graphics for measuring. The font, the Graphics and the
        ' control are all disposed before returning.
        Dim picBox As PictureBox = New PictureBox
        Dim fnt As Font = New Font(TextName, TextSize, TextStyle, GraphicsUnit.Point)
        Dim grFX As Graphics = picBox.CreateGraphics
        Dim grSize As SizeF = grFX.MeasureString(TextString & "", fnt)

        Dim width As Integer = CInt(grSize.Width)
        Dim height As Integer = CInt(grSize.Height)

        grFX.Dispose()
        fnt.Dispose()
        picBox.Dispose()

        ' Returns the raw Single sizes as "width|height"; the caller splits this string and scales
        ' it.
        Return grSize.Width & "|" & grSize.Height
    End Function

    Private Sub CloseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CloseToolStripMenuItem.Click
        On Error Resume Next

        Me.Close()
    End Sub

    Private Sub bClose_Click(sender As Object, e As EventArgs) Handles bClose.Click
        On Error Resume Next

        Me.Close()
    End Sub
End Class
