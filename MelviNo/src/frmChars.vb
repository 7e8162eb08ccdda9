' Shows a scrollable grid of character cells for codes 0 to 255 and, on a left click, inserts the
' clicked character into the text box on frmText. UpdatePanel builds two parallel collections:
' TextBase holds the codes and LocationBase holds each cell's rectangle. It also sizes the PTEM
' panel, and PTEM_Paint lays cells out with the same wrapping rule, so a click hit-tested against
' LocationBase lands on the drawn cell. LocationIndex and BodyIndex hold the chosen and the
' highlighted cell, and both mouse and arrow-key navigation use them. Scrolling moves PTEM's Top
' inside PAEN by whole rows, driven by the wheel, the arrow keys or the held PSLA/PSLC buttons,
' after which the TmFocus timer gives focus back to PTEM.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports System.Drawing.Drawing2D.GraphicsPath

Public Class frmChars

    ''' <summary>
    ''' Character codes, one per cell, in display order; UpdatePanel fills it with 0 up to its count
    ''' argument, and PTEM_Paint reads the codes back as strings.
    ''' </summary>
    Private TextBase As Collection = New Collection
    ''' <summary>
    ''' Index of the last chosen cell; -99 means none yet, which NavigateIndex turns into a start at
    ''' cell 0. MouseDown compares against it to skip a click on the cell already chosen.
    ''' </summary>
    Private LocationIndex As Integer = -99
    ''' <summary>
    ''' Cell rectangles as "x|y|w|h" strings, kept in the same order as TextBase, so an index into
    ''' one is an index into the other.
    ''' </summary>
    Private LocationBase As Collection = New Collection
    ''' <summary>
    ''' Cell drawn with the highlight outline; -1 means none. Both mouse clicks and arrow keys set
    ''' it.
    ''' </summary>
    Public BodyIndex As Integer = -1

    ''' <summary>
    ''' Cell size in pixels; BodyHeight is also the step of one row when scrolling.
    ''' </summary>
    Private BodyWidth As Integer = 25
    Private BodyHeight As Integer = 25
    ''' <summary>
    ''' Gap between cells and the left/top margin; at 0 the cells touch edge to edge.
    ''' </summary>
    Private BodyPlus As Integer = 0
    ''' <summary>
    ''' Scroll direction the TmScroll timer repeats: 1 up, 2 down; the -1 set before any button
    ''' press is ignored by ScrollDelta.
    ''' </summary>
    Private ScrollNavigation As Integer = -1

    Private Sub frmChars_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        On Error Resume Next

        ' Double buffering with user painting keeps the custom top strip from flickering.
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.DoubleBuffer Or ControlStyles.UserPaint, True)
        Me.UpdateStyles()

        Guardian.ToolStripProfessionalOf.ApplyThemeForm(Me)

        Me.Text = mLang.TD1151A
        Me.CloseToolStripMenuItem.Text = mLang.TD1110A

        ' Builds the 256 cells for codes 0 to 255; the grid width comes from PAEN.Width at this
        ' point.
        Me.UpdatePanel(255)

        mLang.SetAllLabelText(Me, True, "0", "center", "none", 30)
        mLang.SetAllMenuContext(Me.CMPL, True)

        ' 100 / 100 is 1.0, fully opaque.
        Me.Opacity = 100 / 100

    End Sub

    Private Sub frmChars_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        On Error Resume Next

    End Sub

    Private Sub frmChars_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

        On Error Resume Next

    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)

        On Error Resume Next

        MyBase.OnPaint(e)

        e.Graphics.TextRenderingHint = TextRenderingHint.ClearTypeGridFit

        ' Solid colour taken from frmMain.OU10's background, forced to full alpha.
        Dim ColorOf As New Pen(Color.FromArgb(255, _
                    frmMain.OU10.BackColor.R, _
                    frmMain.OU10.BackColor.G, _
                    frmMain.OU10.BackColor.B))

        ' Fills a 6-pixel band along the top, starting at -1 and 2 pixels wider than the form so
        ' no edge pixel stays unpainted.
        e.Graphics.FillRectangle(ColorOf.Brush, -1, -1, Me.Width + 2, 6)

        ColorOf.Dispose()

    End Sub

    Private Sub CloseToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CloseToolStripMenuItem.Click

        On Error Resume Next

        Me.Close()

    End Sub

    Private Sub PTEM_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PTEM.Click

        On Error Resume Next

        ' Clicking the grid gives it keyboard focus so the arrow keys reach PTEM_PreviewKeyDown.
        sender.Focus()

    End Sub

    Private Sub PTEM_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PTEM.MouseDown

        On Error Resume Next

        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left

                ' Nothing compares as 0 here, so the hit test runs only when cells exist.
                If LocationBase.Count <> Nothing Then

                    Dim SplitOf As String() = Nothing
                    Dim IndexBase As Integer = 0

                    ' Hit-tests every cell with ranges inclusive at both ends, so a point on a
                    ' shared border matches two cells and the later one wins: with 25 px cells
                    ' from 0, x = 25 matches cell 0 and cell 1, giving cell 1. A click outside
                    ' every cell leaves BodyIndex unchanged.
                    For Each LocationOf As String In LocationBase

                        SplitOf = Split(LocationOf, "|")

                        Dim LocationX As Integer = CType(SplitOf(0), Integer)
                        Dim LocationY As Integer = CType(SplitOf(1), Integer)
                        Dim LocationW As Integer = CType(SplitOf(2), Integer)
                        Dim LocationH As Integer = CType(SplitOf(3), Integer)

                        Select Case e.X
                            Case LocationX To LocationX + LocationW
                                Select Case e.Y
                                    Case LocationY To LocationY + LocationH
                                        Me.BodyIndex = IndexBase
                                End Select
                        End Select

                        IndexBase += 1

                    Next

                    ' A click on the already chosen cell, or a miss that left BodyIndex equal to
                    ' LocationIndex, returns without inserting the character again.
                    Select Case Me.BodyIndex

                        Case Is <> -1
                            Select Case Me.BodyIndex
                                Case Is > LocationBase.Count - 1
                                    Exit Sub
                            End Select
                            Select Case Me.BodyIndex
                                Case Is = LocationIndex
                                    Exit Sub
                            End Select
                            Me.LocationIndex = Me.BodyIndex
                            sender.Invalidate()

                            ' Code 0 can be chosen and highlighted but inserts nothing; any other
                            ' code replaces the current selection in frmText.TXOB, or lands at the
                            ' caret when nothing is selected. Chr maps 128 to 255 through the
                            ' system ANSI code page.
                            Select Case Chr(LocationIndex)
                                Case Chr(0)

                                Case Else
                                    frmText.TXOB.SelectedText = CType(Chr(LocationIndex), String)

                            End Select
                        Case Else

                    End Select

                End If

        End Select

    End Sub

    Private Sub PTEM_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PTEM.MouseMove

        On Error Resume Next

        ' Hovering takes focus back, so the wheel and arrow keys act on the grid without a click.
        Select Case sender.Focus
            Case False
                sender.Focus()
        End Select

    End Sub

    Private Sub PTEM_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PTEM.MouseWheel

        On Error Resume Next

        Select Case My.Computer.Mouse.WheelExists
            Case True

                ' Only exact single-notch deltas of +120 and -120 move the grid, by one row each;
                ' other deltas only queue the focus refresh.
                Select Case e.Delta
                    Case CType("120", Integer)
                        Dim CheckOf As Integer = sender.Top
                        ' Wheel up: a Top of 0 stays put, a Top above 1 snaps back to 0, and any
                        ' other Top moves the grid down one row toward 0.
                        Select Case CheckOf
                            Case 0
                                sender.Top = 0
                            Case Is > 1
                                sender.Top = 0
                            Case Else
                                sender.Top = sender.Top + BodyHeight
                        End Select
                    Case CType("-120", Integer)

                        ' Works in rows: visible rows in PAEN, rows already scrolled past (Top is
                        ' negative, so the minus sign is stripped to get its size), and total rows
                        ' in PTEM.
                        Dim HeightPanel As Integer = Convert.ToInt32(System.Math.Round(CDec(PAEN.Height / BodyHeight)))
                        Dim TopPanel As Integer = Convert.ToInt32(System.Math.Round(CDec(sender.Top / BodyHeight)))
                        Dim HeightBase As Integer = Convert.ToInt32(System.Math.Round(CDec(sender.Height / BodyHeight)))

                        TopPanel = Replace(CType(TopPanel, String), "-", "")
                        HeightBase = Replace(CType(HeightBase, String), "-", "")

                        ' Rows left from the current top to the end; scrolling stops once they no
                        ' longer exceed the visible rows. Example: PAEN 300 high gives 12 rows and
                        ' PTEM 425 high gives 17; at Top -100 (4 rows) 13 remain, so Top becomes
                        ' -125; at 5 rows only 12 remain and the wheel stops with the last row in
                        ' view.
                        Dim OffScroll As Integer = HeightBase - TopPanel
                        Select Case OffScroll
                            Case Is < HeightPanel + 1
                                Exit Sub
                        End Select
                        ' A grid shorter than its viewport never scrolls down.
                        Select Case sender.Height
                            Case Is < PAEN.Height
                                Exit Sub
                        End Select
                        sender.Top = sender.Top - BodyHeight

                End Select

            Case Else

        End Select

        ' Runs after every wheel event, handled or not, to queue focus back to PTEM.
        UpdateOf()

    End Sub

    Private Sub PTEM_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles PTEM.PreviewKeyDown

        On Error Resume Next

        Dim AsciiOf As Integer = (CInt(e.Control) And e.KeyCode)

        ' Up/Down scroll one row, like the scroll buttons; Right/Left move the highlight through
        ' the cells with wrap-around.
        Select Case e.KeyCode
            Case Windows.Forms.Keys.Up
                ScrollDelta(1)
            Case Windows.Forms.Keys.Down
                ScrollDelta(2)
            Case Windows.Forms.Keys.Right
                NavigateIndex(True)
            Case Windows.Forms.Keys.Left
                NavigateIndex(False)
        End Select

        Dim AltOf As Boolean = e.Alt
        Dim ShiftOf As Boolean = e.Shift
        Dim CtrlOf As Boolean = e.Control

        sender.Focus()

    End Sub

    Private Sub PTEM_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PTEM.Paint

        On Error Resume Next

        e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
        e.Graphics.TextRenderingHint = TextRenderingHint.ClearTypeGridFit

        ' Same wrapping walk as UpdatePanel, so each drawn cell sits on the rectangle stored for
        ' its index; CountOf is the x and IndexOf the y of the current cell.
        Dim CountOf As Integer = Me.BodyPlus
        Dim IndexOf As Integer = Me.BodyPlus
        Dim WidthOf As Integer = Convert.ToInt32(System.Math.Round(CDec(sender.Width / BodyWidth)))

        Dim BodyOf As Integer = 0

        For Each LocationOf As String In TextBase

            ' Wraps to a new row when the next cell would cross the right edge; at width 400 with
            ' 25 px cells, x runs 0 to 375, 16 cells per row.
            Select Case CountOf + Me.BodyWidth
                Case Is > sender.Width
                    CountOf = Me.BodyPlus
                    IndexOf = IndexOf + Me.BodyHeight + Me.BodyPlus
            End Select

            ' BodyOf counts cells in order, matching LocationBase indices and BodyIndex.
            Select Case BodyOf
                Case Me.BodyIndex
                    Dim InsideOf As Pen = New Pen(Color.FromArgb(150, 150, 150))
                    DrawRoundEdged(e.Graphics, _
                                   False, False, _
                                   InsideOf, _
                                   CountOf + 1, IndexOf + 1, _
                                   Me.BodyWidth - 2, Me.BodyHeight - 2, _
                                   8)
                    InsideOf.Dispose()
            End Select

            Dim stringFont As Font = Nothing

            ' A new font per cell, in frmMain.TextName at 12.25 points, disposed once the cell is
            ' drawn.
            stringFont = New System.Drawing.Font(frmMain.TextName, 12.25, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point)

            ' Code 0 is left blank; other glyphs sit 3 px right of and 2 px below the cell corner.
            Select Case Chr(LocationOf)
                Case Chr(0)

                Case Else
                    e.Graphics.DrawString(CType(Chr(LocationOf), String), stringFont, _
                                              Brushes.Black, _
                                              CType(CountOf + 3, Single), _
                                              CType(IndexOf + 2, Single), _
                                              StringFormat.GenericDefault)

            End Select

            stringFont.Dispose()

            CountOf = CountOf + (Me.BodyWidth + Me.BodyPlus)

            BodyOf = BodyOf + 1

        Next

    End Sub

    ''' <summary>
    ''' Moves the chosen cell forward or back with wrap-around and highlights it; unlike a click it
    ''' inserts no text and does not scroll PTEM to show the cell. With 256 cells, next from 255
    ''' gives 0 and previous from 0 gives 255.
    ''' </summary>
    Private Sub NavigateIndex(ByVal NextOf As Boolean)

        On Error Resume Next

        ' A count equal to Nothing means 0: with no cells there is nothing to navigate.
        Select Case TextBase.Count
            Case Nothing
                Exit Sub
        End Select

        Select Case LocationBase.Count
            Case Nothing
                Exit Sub
        End Select

        ' The first key press after opening selects cell 0 whatever the direction; a lone cell is
        ' always index 0 as well.
        Select Case LocationIndex
            Case -99
                LocationIndex = 0
                GoTo wereNextOf
        End Select

        Select Case LocationBase.Count
            Case 1
                LocationIndex = 0
                GoTo wereNextOf
        End Select

        Select Case NextOf
            Case True
                Select Case NextOf
                    Case True
                        Select Case LocationIndex
                            Case Is > LocationBase.Count - 2
                                LocationIndex = 0
                            Case Else
                                LocationIndex += 1
                        End Select
                End Select
            Case Else
                Select Case LocationIndex
                    Case 0
                        LocationIndex = LocationBase.Count - 1
                    Case Else
                        LocationIndex -= 1
                End Select
        End Select

wereNextOf:

        Me.BodyIndex = LocationIndex
        Me.PTEM.Invalidate()

    End Sub

    ''' <summary>
    ''' Rebuilds the grid for codes 0 to TotalOf: puts PTEM at the top-left of PAEN, sizes it,
    ''' refills TextBase, recomputes LocationBase, then repaints and queues focus.
    ''' </summary>
    Private Sub UpdatePanel(ByVal TotalOf As Integer)

        On Error Resume Next

        PTEM.BringToFront()
        PTEM.Left = 0
        PTEM.Top = 0

        PTEM.Width = PAEN.Width + 3

        ' Cells per row, used here only to count rows for the height.
        Dim WidthOf As Integer = Math.Round(PTEM.Width / (Me.BodyWidth))

        Dim RowOf As Integer = 0

        ' Adds a row each time the index is 1 past a multiple of WidthOf, then sets the height to
        ' one row more than counted. Example: width 400 gives 16 per row; for 0 to 255, indexes 1,
        ' 17, ..., 241 give 16 rows and a height of 425.
        For CountOf As Integer = 0 To TotalOf

            Dim ModOf As Integer = 0

            ModOf = CountOf Mod WidthOf

            Select Case ModOf
                Case 1
                    RowOf = RowOf + 1
                    PTEM.Height = (Me.BodyHeight * RowOf) + Me.BodyHeight
                Case Else
            End Select

        Next

        ' TextBase and LocationBase are cleared and refilled together so they keep the same length
        ' and order.
        TextBase.Clear()
        For CountOf As Integer = 0 To TotalOf
            TextBase.Add(CountOf)
        Next

        Dim CountOf1 As Integer = Me.BodyPlus
        Dim CountOf2 As Integer = Me.BodyPlus
        RowOf = 0

        LocationBase.Clear()

        For Each LocationOf As String In TextBase

            ' Same wrap test as PTEM_Paint; changing one without the other sends clicks to the
            ' wrong character.
            Select Case CountOf1 + Me.BodyWidth
                Case Is > PTEM.Width
                    CountOf1 = Me.BodyPlus
                    CountOf2 = CountOf2 + Me.BodyHeight + Me.BodyPlus
            End Select

            ' Stored as text and parsed back with Split in PTEM_MouseDown.
            LocationBase.Add(CType(CountOf1, String) _
                             & "|" _
                             & CType(CountOf2, String) _
                             & "|" _
                             & CType(Me.BodyWidth, String) _
                             & "|" _
                             & CType(Me.BodyHeight, String))

            CountOf1 = CountOf1 + (Me.BodyWidth + Me.BodyPlus)

            RowOf = RowOf + 1

        Next

        PTEM.Invalidate()
        UpdateOf()

    End Sub

    ''' <summary>
    ''' Starts the 30 ms TmFocus timer only if it is idle, so a burst of scroll steps ends in a
    ''' single focus call.
    ''' </summary>
    Private Sub UpdateOf()

        On Error Resume Next

        Select Case TmFocus.Enabled
            Case True
                Exit Sub
        End Select

        TmFocus.Interval = 30
        TmFocus.Enabled = True

    End Sub

    Private Sub TmFocus_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TmFocus.Tick

        On Error Resume Next

        ' One-shot: the timer stops itself before focusing PTEM.
        TmFocus.Enabled = False
        PTEM.Focus()

    End Sub

    Private Sub TmScroll_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TmScroll.Tick

        On Error Resume Next
        ' Repeats the step chosen by ScrollPoint every 100 ms until a MouseUp or MouseLeave on the
        ' button stops the timer.
        ScrollDelta(ScrollNavigation)

    End Sub

    ''' <summary>
    ''' Starts auto-repeat for a held scroll button; the first step comes on the first 100 ms tick,
    ''' not at the press itself.
    ''' </summary>
    Private Sub ScrollPoint(ByVal IndexOf As Integer)

        On Error Resume Next

        ScrollNavigation = IndexOf
        TmScroll.Interval = 100
        TmScroll.Enabled = True

    End Sub

    Private Sub ScrollDelta(ByVal DeltaOf As Integer)

        On Error Resume Next

        ' 1 scrolls up by the same rule as wheel up; 2 scrolls down one row unless the grid's
        ' bottom edge is already above PAEN's bottom. Example: PTEM 425 high in a 300-high PAEN:
        ' at Top -125 the bottom is at 300, so it moves to -150; at -150 the bottom is 275 and it
        ' stops.
        Select Case DeltaOf
            Case 1

                Dim TopOf As Integer = PTEM.Top
                Select Case TopOf
                    Case 0
                        PTEM.Top = 0
                    Case Is > 1
                        PTEM.Top = 0
                    Case Else
                        PTEM.Top += BodyHeight
                End Select

            Case 2
                Dim HeightOf As Integer = PTEM.Height + PTEM.Top
                Select Case HeightOf
                    Case Is < PAEN.Height
                        Exit Select
                    Case Else
                        PTEM.Top -= BodyHeight
                End Select

            Case Else


        End Select

        UpdateOf()

    End Sub

    Private Sub PSLA_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PSLA.MouseLeave

        On Error Resume Next

        ' Leaving or releasing either scroll button stops auto-repeat; a timer already stopped is
        ' left alone.
        Select Case TmScroll.Enabled
            Case True

            Case Else
                Exit Sub
        End Select

        TmScroll.Enabled = False

    End Sub

    Private Sub PSLA_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PSLA.MouseUp

        On Error Resume Next

        Select Case TmScroll.Enabled
            Case True

            Case Else
                Exit Sub
        End Select

        TmScroll.Enabled = False

    End Sub

    Private Sub PSLC_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PSLC.MouseLeave

        On Error Resume Next

        Select Case TmScroll.Enabled
            Case True

            Case Else
                Exit Sub
        End Select

        TmScroll.Enabled = False

    End Sub

    Private Sub PSLC_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PSLC.MouseUp

        On Error Resume Next

        Select Case TmScroll.Enabled
            Case True

            Case Else
                Exit Sub
        End Select

        TmScroll.Enabled = False

    End Sub

    Private Sub PSLA_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PSLA.MouseDown

        On Error Resume Next

        ' A left press on PSLA repeats upward scrolling; PSLC below does the same downward.
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                ScrollPoint(1)
            Case Else
                Exit Sub
        End Select

    End Sub

    Private Sub PSLC_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PSLC.MouseDown

        On Error Resume Next

        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                ScrollPoint(2)
            Case Else
                Exit Sub
        End Select

    End Sub

End Class
