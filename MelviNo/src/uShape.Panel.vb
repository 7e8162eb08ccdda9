' Handles the scrolling grid of items inside the uShape control, where PTEM sits in PAEN and is
' scrolled by changing its Top. UpdatePanel sizes PTEM and rebuilds LocationBase with one
' "x|y|w|h" cell per entry of ComposingBase, and the mouse-down hit test reads those cells.
' PTEM_Paint lays the same entries out again from ComposingBody. The selection is kept twice: as
' the zero-based BodyIndex and as the one-based ComposingIndex. Clicks and arrow keys report it
' through ItemClick. The wheel, the arrow and page keys, and holding PSLA or PSLC (through
' TmScroll) all scroll the grid, and many paths end in UpdateOf so that TmFocus gives PTEM the
' focus back shortly afterwards.
Partial Public Class uShape
    Inherits System.Windows.Forms.UserControl

#Region "Handles"
    ''' <summary>
    ''' A left click hit-tests the pointer against LocationBase, selects the cell it finds and
    ''' reports it, then drags the panel itself when that index also exists in ComposingBase. A
    ''' click on empty space resets the cursor and StateOf and returns before the drag and focus
    ''' steps.
    ''' </summary>
    Private Sub PTEM_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PTEM.MouseDown
        Dim CollectionText() As String, BooleanValue As Boolean = True
        On Error Resume Next
        Select Case e.Button
            Case MouseButtons.Left
                If LocationBase.Count <> 0 Then
                    BodyIndex = -1
                    Dim counter As Integer = 0
                    ' Every cell is checked, and a later match overwrites an earlier one. The
                    ' ranges include both edges, so x = 40, between cells at 0 and 40 with width
                    ' 40, selects the later cell.
                    For Each CollectionOf In LocationBase
                        CollectionText = Split(CollectionOf, "|")
                        ' The string fields convert implicitly to Integer, in the x|y|width|height
                        ' order that UpdatePanel writes.
                        Dim X As Integer = CollectionText(0)
                        Dim Y As Integer = CollectionText(1)
                        Dim W As Integer = CollectionText(2)
                        Dim H As Integer = CollectionText(3)
                        Select Case e.X
                            Case X To X + W
                                Select Case e.Y
                                    Case Y To Y + H
                                        BodyIndex = counter
                                End Select
                        End Select
                        counter += 1
                    Next
                    Select Case BodyIndex
                        Case -1
                            frmMain.CursorsSetup(Cursors.Arrow)
                            frmMain.StateOf = 0
                            Exit Sub
                    End Select
                    Select Case BodyIndex
                        Case Is > LocationBase.Count - 1
                            Exit Sub
                    End Select
                    sender.Invalidate()
                    ' ComposingIndex is one-based, so BodyIndex 0 becomes item 1.
                    ComposingIndex = BodyIndex + 1
                    ItemClick(ComposingIndex, mLang.I10240A)
                    Select Case SP01ToolStripMenuItem.Checked
                        Case BooleanValue
                            Select Case ComposingIndex
                                Case 1
                                    frmMain.ArrowCursorsState()
                            End Select
                    End Select
                End If
        End Select
        ' This check runs for every mouse button, not only the left one.
        Select Case frmMain.CheckText()
            Case False
                frmMain.TabPlugin(4)
        End Select
        ComposingDrag = 1 'MouseDown
        Select Case e.Button
            Case MouseButtons.Left
                ' Dragging needs a hit whose index also lies inside ComposingBase; the two lists
                ' have the same length once UpdatePanel has run on the current entries.
                Select Case BodyIndex
                    Case -1
                        GoTo nextOf
                    Case Is > ComposingBase.Count - 1
                        GoTo nextOf
                End Select
                ' DoDragDrop blocks until the drag ends, so StateOf is reset and focus restored
                ' only after the drop.
                sender.DoDragDrop(sender, DragDropEffects.Copy)
        End Select
nextOf:
        frmMain.StateOf = 0
        UpdateOf()
    End Sub
    Private Sub PTEM_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PTEM.MouseMove
        On Error Resume Next
        ' Taking focus on hover lets the wheel and key handlers receive input without a click.
        Select Case sender.Focused
            Case False
                sender.Focus()
        End Select
    End Sub
    Private Sub PTEM_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PTEM.MouseWheel
        Dim WheelSupport As Boolean = True
        On Error Resume Next
        Select Case My.Computer.Mouse.WheelExists
            Case WheelSupport
                ' Only a single notch of exactly 120 or -120 scrolls, and larger or finer deltas
                ' are ignored. The string cases compare through implicit conversion.
                Select Case e.Delta
                    Case "120"
                        ScrollDelta(1)
                    Case "-120"
                        ScrollDelta(2)
                End Select
        End Select
        UpdateOf()
    End Sub
    Private Sub PTEM_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles PTEM.PreviewKeyDown
        Dim hkey As Integer
        On Error Resume Next
        hkey = (e.Control And e.KeyCode)
        Select Case e.KeyCode
            Case Keys.Up
                ScrollDelta(1)
            Case Keys.Down
                ScrollDelta(2)
            Case Keys.Right
                NavigateIndex(True)
            Case Keys.Left
                NavigateIndex(False)
            ' Enter adds the current selection, the same ComposingIndex that clicks and the left
            ' and right keys set.
            Case Keys.Enter
                AddItem(ComposingIndex, mLang.I10240A)
            Case Keys.PageDown
                ScrollDelta(2)
            Case Keys.PageUp
                ScrollDelta(1)
            Case Keys.End
            Case Keys.Home
        End Select
        Dim Alt As Boolean = e.Alt, Shift As Boolean = e.Shift, Ctrl As Boolean = e.Control
        ' Reclaiming focus keeps the following keys coming to this panel.
        sender.Focus()
    End Sub
    ''' <summary>
    ''' Draws ComposingBase row by row into square cells of ComposingBody, without reading
    ''' LocationBase. Clicks line up with the drawing only while ComposingBody equals BodyWidth and
    ''' BodyHeight.
    ''' </summary>
    Private Sub PTEM_Paint(ByVal sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles PTEM.Paint
        Dim CollectionText() As String, BooleanValue As Boolean = True
        On Error Resume Next
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        ' Columns per row. Only whole cells count, so width 203 with body 40 gives 5,
        ' and width 100 with body 40 gives 2.
        Dim posX As Integer = 0, PosY As Integer = 0, MaxRow As Integer = Math.Floor(sender.Width / ComposingBody)
        Dim RowOf As Integer = 0
        Dim PenOf As New Pen(Color.FromArgb(sender.BackColor.R, sender.BackColor.G, sender.BackColor.B))
        Dim PenEx As New Pen(Color.FromArgb(235, 235, 235), 1.0F)
        Dim Counter As Integer = 0
        For Each CollectionOf As String In ComposingBase
            CollectionText = Split(CollectionOf, "<Value>")
            ' The text is the second field after splitting the entry on <Value>.
            Dim TextOf As String = CollectionText(1)
            ' The row wraps before drawing, once the previous row holds MaxRow cells.
            Select Case RowOf
                Case MaxRow
                    posX = 0
                    PosY += ComposingBody
                    RowOf = 0
            End Select
            Select Case SP01ToolStripMenuItem.Checked
                Case BooleanValue
                    ' With SP01 checked, the first two items pass their own index as the last
                    ' argument and every other item passes -1; unchecked, all pass -1.
                    Select Case Counter
                        Case 0, 1
                            ' Cells are drawn one pixel larger than the step, so neighbouring
                            ' cells overlap by a pixel.
                            ComposingGraphics(sender, e.Graphics, Counter, TextOf, posX, PosY, ComposingBody + 1, ComposingBody + 1, Counter)
                        Case Else
                            ComposingGraphics(sender, e.Graphics, Counter, TextOf, posX, PosY, ComposingBody + 1, ComposingBody + 1, -1)
                    End Select
                Case Else
                    ComposingGraphics(sender, e.Graphics, Counter, TextOf, posX, PosY, ComposingBody + 1, ComposingBody + 1, -1)
            End Select
            Counter += 1
            RowOf += 1
            posX += ComposingBody
        Next
        PenOf.Dispose()
        PenEx.Dispose()
    End Sub
    ''' <summary>
    ''' Moves the selection one item forward or back with wrap-around: with 5 items, next from 5
    ''' gives 1 and previous from 1 gives 5. No selection (-1) or a one-item list selects item 1.
    ''' </summary>
    Private Sub NavigateIndex(NextOf As Boolean)
        Dim BooleanValue As Boolean = True
        On Error Resume Next
        If ComposingBase.Count = 0 Then Exit Sub
        Select Case ComposingIndex
            Case -1
                ComposingIndex = 1
                GoTo indexOfSkip
        End Select
        Select Case ComposingBase.Count
            Case 1
                ComposingIndex = 1
                GoTo indexOfSkip
        End Select
        Select Case NextOf
            Case BooleanValue
                Select Case ComposingIndex
                    Case Is > ComposingBase.Count - 1
                        ComposingIndex = 1
                    Case Else
                        ComposingIndex += 1
                End Select
            Case Else
                Select Case ComposingIndex
                    Case 1
                        ComposingIndex = ComposingBase.Count
                    Case Else
                        ComposingIndex -= 1
                End Select
        End Select
indexOfSkip:
        ' BodyIndex is kept at ComposingIndex - 1 so the drag test in PTEM_MouseDown sees the same
        ' item.
        BodyIndex = ComposingIndex - 1
        ItemClick(ComposingIndex, mLang.I10240A)
        PTEM.Invalidate()
    End Sub
    ''' <summary>
    ''' Builds a rectangle or rounded-rectangle path, then fills it with a vertical gradient, fills
    ''' it flat with the pen's brush, or outlines it. GradientOf matters only when FillOf is True.
    ''' </summary>
    Private Sub DrawRoundEdged(ByVal g As System.Drawing.Graphics, ByVal FillOf As Boolean, ByVal GradientOf As Boolean, ByVal ColorOf As Pen, ByVal xOf As Single, ByVal yOf As Single, ByVal wOf As Single, ByVal hOf As Single, ByVal RadiusOf As Integer)
        Dim BooleanValue As Boolean = True
        On Error Resume Next
        ' For rounded corners the gradient rectangle starts one pixel above and left of the shape;
        ' with radius 0 it is replaced by the exact rectangle.
        Dim re As New Rectangle(CInt(xOf - 1), CInt(yOf - 1), CInt(wOf + 1), CInt(hOf + 1))
        Dim gp As System.Drawing.Drawing2D.GraphicsPath = New System.Drawing.Drawing2D.GraphicsPath
        If RadiusOf = 0 Then
            re = New Rectangle(CInt(xOf), CInt(yOf), CInt(wOf), CInt(hOf))
            gp.AddRectangle(re)
        Else
            gp.StartFigure()
            ' RadiusOf is the size of the arc's box, so each corner curve has radius RadiusOf / 2.
            ' The arcs run clockwise from the top-right, the path joins consecutive arcs with
            ' straight sides, and CloseFigure adds the last side.
            gp.AddArc(xOf + wOf - RadiusOf, yOf, RadiusOf, RadiusOf, 270, 90)
            gp.AddArc(xOf + wOf - RadiusOf, yOf + hOf - RadiusOf, RadiusOf, RadiusOf, 0, 90)
            gp.AddArc(xOf, yOf + hOf - RadiusOf, RadiusOf, RadiusOf, 90, 90)
            gp.AddArc(xOf, yOf, RadiusOf, RadiusOf, 180, 90)
            gp.CloseFigure()
        End If
        Select Case FillOf
            Case BooleanValue

                Select Case GradientOf
                    Case BooleanValue
                        ' Shades from the pen colour at the top to 10 darker per channel at the
                        ' bottom, and a channel below 10 stops at 0.
                        Dim brush As New System.Drawing.Drawing2D.LinearGradientBrush(re, _
                                                        Color.FromArgb(CInt(ColorOf.Color.R), CInt(ColorOf.Color.G), CInt(ColorOf.Color.B)), _
                                                        Color.FromArgb(Math.Max(0, ColorOf.Color.R - 10), Math.Max(0, ColorOf.Color.G - 10), Math.Max(0, ColorOf.Color.B - 10)), _
                                                        Drawing2D.LinearGradientMode.Vertical)
                        g.FillPath(brush, gp)
                        brush.Dispose()
                    Case Else
                        g.FillPath(ColorOf.Brush, gp)
                End Select
            Case Else
                g.DrawPath(ColorOf, gp)
        End Select
        gp.Dispose()
    End Sub
    ''' <summary>
    ''' Sets PTEM to PAEN's width and to a height for TotalOf items, moves it back to the top, and
    ''' recomputes LocationBase, the cells that PTEM_MouseDown hit-tests.
    ''' </summary>
    Private Sub UpdatePanel(ByVal TotalOf As Integer)
        On Error Resume Next
        PTEM.BringToFront()
        PTEM.Left = 0
        PTEM.Top = 0
        PTEM.Width = PAEN.Width + 3
        ' Row is rounded, not floored, and is used only for the height.
        Dim Row As Integer = Math.Round(PTEM.Width / BodyWidth), CountOf As Integer = 0
        ' The height grows by one row each time i Mod Row is 1, plus two spare rows. Row 5 and
        ' TotalOf 12 hit i = 1, 6 and 11, giving 3 + 2 = 5 rows of BodyHeight. With Row 1, or
        ' TotalOf below 1, no i matches and the height stays as it was.
        For i As Integer = 0 To TotalOf
            Select Case i Mod Row
                Case 1
                    CountOf += 1
                    PTEM.Height = (BodyHeight * CountOf) + BodyHeight * 2
                Case Else
                    Continue For
            End Select
        Next
        ' val1 is x, val3 is y and val2 is the gap, held at 0.
        Dim val1 As Integer, val2 As Integer = 0, val3 As Integer = 0
        val2 = 0 : val1 = val2 : val3 = val2 : CountOf = 0
        LocationBase.Clear()
        For Each CollectionOf As String In ComposingBase
            ' The wrap test runs before each item is placed, so every row starts at x 0. Width 203
            ' with BodyWidth 40 places x 0 to 160 and wraps the sixth item.
            Select Case val1 + BodyWidth
                Case Is > PTEM.Width
                    val1 = val2
                    val3 += BodyHeight + val2
            End Select
            LocationBase.Add(CStr(val1) & "|" & CStr(val3) & "|" & BodyWidth & "|" & BodyHeight)
            val1 += BodyWidth + val2
            CountOf += 1
        Next
        PTEM.Invalidate()
        UpdateOf()
    End Sub
    ''' <summary>
    ''' Schedules a focus return to PTEM 30 ms later. While the timer is pending, further calls do
    ''' nothing, so a burst of scroll or click events gives one focus call.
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
        ' Disabling the timer first makes it fire once.
        TmFocus.Enabled = False
        PTEM.Focus()
    End Sub
    Private Sub TmScroll_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TmScroll.Tick
        On Error Resume Next
        ScrollDelta(ScrollNavigation)
    End Sub
    ''' <summary>
    ''' Starts a repeating scroll in direction IndexOf (1 up, 2 down) every 100 ms through
    ''' TmScroll_Tick, until a mouse-up or mouse-leave on PSLA or PSLC disables the timer.
    ''' </summary>
    Private Sub ScrollPoint(ByVal IndexOf As Integer)
        On Error Resume Next
        ScrollNavigation = IndexOf
        TmScroll.Interval = 100
        TmScroll.Enabled = True
    End Sub
    ''' <summary>
    ''' Scrolls by moving PTEM inside PAEN one BodyHeight at a time; Top is 0 at the top and
    ''' negative when scrolled down. 1 means up and 2 down; any other value only schedules the focus
    ''' return.
    ''' </summary>
    Private Sub ScrollDelta(ByVal DeltaOf As Integer)
        On Error Resume Next
        Select Case DeltaOf
            Case 1
                ' Scrolling up, a Top above 1 snaps back to 0; otherwise Top rises by BodyHeight.
                ' From -30 with BodyHeight 40 it reaches 10, and the next step snaps it to 0.
                Select Case PTEM.Top
                    Case 0
                        PTEM.Top = 0
                    Case Is > 1
                        PTEM.Top = 0
                    Case Else
                        PTEM.Top += BodyHeight
                End Select
            Case 2
                ' Scrolling down stops once PTEM's bottom edge is above PAEN's bottom. With PAEN
                ' 200 high, PTEM 300 high and BodyHeight 40, Top goes 0, -40, -80, -120, where the
                ' bottom sits at 180 and scrolling ends.
                Select Case PTEM.Height + PTEM.Top
                    Case Is < PAEN.Height
                    Case Else
                        PTEM.Top -= BodyHeight
                End Select
        End Select
        UpdateOf()
    End Sub
    ''' <summary>
    ''' Releasing the button or leaving PSLA stops the repeating scroll that ScrollPoint started,
    ''' and the PSLC handlers below do the same.
    ''' </summary>
    Private Sub PSLA_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PSLA.MouseLeave
        Dim BooleanValue As Boolean = True
        On Error Resume Next
        Select Case TmScroll.Enabled
            Case BooleanValue
            Case Else
                Exit Sub
        End Select
        TmScroll.Enabled = False
    End Sub
    Private Sub PSLA_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PSLA.MouseUp
        Dim BooleanValue As Boolean = True
        On Error Resume Next
        Select Case TmScroll.Enabled
            Case BooleanValue
            Case Else
                Exit Sub
        End Select
        TmScroll.Enabled = False
    End Sub
    Private Sub PSLC_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PSLC.MouseLeave
        Dim BooleanValue As Boolean = True
        On Error Resume Next
        Select Case TmScroll.Enabled
            Case BooleanValue
            Case Else
                Exit Sub
        End Select
        TmScroll.Enabled = False
    End Sub
    Private Sub PSLC_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PSLC.MouseUp
        Dim BooleanValue As Boolean = True
        On Error Resume Next
        Select Case TmScroll.Enabled
            Case BooleanValue
            Case Else
                Exit Sub
        End Select
        TmScroll.Enabled = False
    End Sub
    ''' <summary>
    ''' A left press on PSLA scrolls up repeatedly, and one on PSLC below scrolls down.
    ''' </summary>
    Private Sub PSLA_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PSLA.MouseDown
        On Error Resume Next
        Select Case e.Button()
            Case MouseButtons.Left
                ScrollPoint(1)
        End Select
    End Sub
    Private Sub PSLC_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PSLC.MouseDown
        On Error Resume Next
        Select Case e.Button()
            Case MouseButtons.Left
                ScrollPoint(2)
        End Select
    End Sub
#End Region
End Class
