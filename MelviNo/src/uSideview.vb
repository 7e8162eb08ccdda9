''' <summary>
''' Shows a vertical, scrollable list of menu rows and reports the picked row to the object held in
''' UserControl. Each entry in MenuTextArray is a "|"-separated string whose first field is drawn,
''' second is matched by FindItemText and third is a numeric key matched by SetItemIndex. PTEM holds
''' every row and is moved up and down inside PAEN by changing its Top, in steps of BodyHeight.
''' Mouse, wheel and key handlers all set BodyIndex or Top and then call ClickOf, UpdateOf or
''' Invalidate. The TmFocus timer hands focus back to PTEM shortly afterwards, so wheel and
''' arrow-key input keeps reaching it.
''' </summary>
Public Class uSideview

    ''' <summary>
    ''' Declared without a type, so it is an Object and MenuClickOf is called on it late-bound in
    ''' ClickOf; it must be set before any row is clicked, or On Error Resume Next swallows the
    ''' failed call.
    ''' </summary>
    Public UserControl
    ''' <summary>
    ''' Entries are "display|title|key" strings; row n is drawn at y = n * BodyHeight inside PTEM.
    ''' </summary>
    Public MenuTextArray As New ArrayList
    ''' <summary>
    ''' Pixel height of one row, shared by hit-testing, painting and every scroll step.
    ''' </summary>
    Public BodyHeight As Integer = 27
    ''' <summary>
    ''' Zero-based selected row; -1 means nothing selected yet.
    ''' </summary>
    Public BodyIndex As Integer = -1

    ''' <summary>
    ''' Re-entry guard set by ClickOf while the host handles a click, so mouse and keys cannot start
    ''' a second click meanwhile.
    ''' </summary>
    Private MenuWorking As Boolean = False
    ''' <summary>
    ''' Direction replayed by TmScroll: 1 scrolls up one row, 2 scrolls down one row, the same codes
    ''' ScrollDelta takes.
    ''' </summary>
    Private ScrollNavigation As Integer = -1

    Private Sub uSideview_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next

        ' Double-buffered user painting keeps the rows from flickering when PTEM is invalidated on
        ' every selection change.
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint Or _
                    ControlStyles.UserPaint Or _
                    ControlStyles.DoubleBuffer, True)
        Me.UpdateStyles()

        PAEN.Dock = DockStyle.Fill

        ' PTEM starts at the top-left of PAEN and as wide as it; only its Top changes when
        ' scrolling.
        PTEM.Left = 0
        PTEM.Top = 0

        PTEM.Width = PAEN.Width
        PAEN.Height = PAEN.Height

    End Sub

    Private Sub uSideview_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        On Error Resume Next

        PTEM.Top = 0

    End Sub

    Private Sub uSideview_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        On Error Resume Next

    End Sub

    Private Sub PTEM_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PTEM.Click
        On Error Resume Next

        sender.Focus()

    End Sub


    Private Sub PTEM_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PTEM.MouseDown
        On Error Resume Next

        ' e.Y is relative to PTEM, which already moves with the scroll, so the row is found
        ' without adding Top. Example with BodyHeight 27 and e.Y 40: 40 - 13.5 is stored as 26,
        ' and Math.Round(26 / 27) gives row 1. A click near y 0 can give -1 and is ignored.
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left

                Dim iMenuCount As Integer = MenuTextArray.Count

                Select Case iMenuCount
                    Case Is = 0

                    Case Else

                        Dim iSelect As Integer = e.Y - (BodyHeight / 2)
                        Dim iIndex As Integer = Math.Round(iSelect / BodyHeight)

                        Select Case iIndex
                            Case Is = -1 'nothing

                            Case Is > iMenuCount - 1 'nothing

                            Case Else
                                If MenuWorking = True Then Exit Sub 'nothing

                                BodyIndex = iIndex

                                ' Repaints first so the highlight moves before the host reacts to
                                ' the click.
                                sender.Invalidate()

                                ClickOf(BodyIndex)

                        End Select
                End Select

        End Select

    End Sub

    Private Sub PTEM_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PTEM.MouseMove
        On Error Resume Next

        frmMain.CursorsHandle(sender, e)

        ' Taking focus on hover lets PTEM receive the wheel and the arrow keys without a click.
        Select Case sender.Focused
            Case Is = False
                sender.Focus()

        End Select

    End Sub

    Private Sub PTEM_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PTEM.MouseWheel
        On Error Resume Next

        Select Case My.Computer.Mouse.WheelExists
            Case Is = True

                Select Case e.Delta

                    ' Wheel up: a negative Top moves down one row, and a Top of 0 or above 1 is
                    ' pinned to 0.
                    Case Is = "120"

                        Dim iTopOf As Integer = sender.Top

                        Select Case iTopOf
                            Case Is = 0
                                sender.Top = 0

                            Case Is > 1
                                sender.Top = 0

                            Case Else
                                sender.Top += BodyHeight

                        End Select

                    Case Is = "-120"

                        ' Row counts come from "/" rounded into Integers, and Replace strips the
                        ' minus sign to give absolute values. Example: PAEN 270 high, PTEM 541
                        ' high, Top -270 gives 10 panel rows, 20 PTEM rows and 10 scrolled, so 10
                        ' rows remain and it may scroll. At Top -351, 7 remain, which is under 8,
                        ' so it stops.
                        Dim iPanelCountOf As Integer = PAEN.Height / BodyHeight
                        Dim iPTemCountOf As Integer = sender.Top / BodyHeight
                        Dim iPTemHeight As Integer = sender.Height / BodyHeight

                        iPTemCountOf = Replace(iPTemCountOf, "-", "")
                        iPTemHeight = Replace(iPTemHeight, "-", "")

                        Select Case iPTemHeight - iPTemCountOf
                            Case Is < iPanelCountOf - 2
                                Exit Sub 'nothing

                        End Select

                        ' A list shorter than the panel never scrolls down.
                        Select Case sender.Height
                            Case Is < PAEN.Height
                                Exit Sub 'nothing

                        End Select


                        sender.Top -= BodyHeight

                End Select

        End Select

        UpdateOf()

    End Sub

    Private Sub PTEM_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles PTEM.PreviewKeyDown
        On Error Resume Next

        ' Up and Down change the selection and fire a click; Right, Left, PageDown and PageUp only
        ' scroll one row.
        Dim keyData = e.Control And e.KeyCode


        Select Case e.KeyCode
            Case Is = Keys.Up
                NavigateIndex(False)

            Case Is = Keys.Down
                NavigateIndex(True)

            Case Is = Keys.Right
                ScrollDelta(2)

            Case Is = Keys.Left
                ScrollDelta(1)

            Case Is = Keys.PageDown
                ScrollDelta(2)

            Case Is = Keys.PageUp
                ScrollDelta(1)

        End Select

        Select Case e.Alt

        End Select

        Select Case e.Shift

        End Select

        Select Case e.Control

        End Select

        UpdateOf()

    End Sub

#Region "Selection"

    Private Sub NavigateIndex(ByVal NextOf As Boolean)
        On Error Resume Next


        ' While a click is running the selection does not move, so keys cannot change BodyIndex
        ' under the host.
        Select Case MenuWorking
            Case Is = True

            Case Else

                Dim iMenuCount As Integer = MenuTextArray.Count

                Select Case iMenuCount
                    Case Is = 0 'nothing

                    Case Else

                        'next
                        '       - 0, 1, 2, 3
                        'prev
                        '       - 3, 2, 1, 0

                        Select Case BodyIndex
                            ' With no selection yet, either direction picks the first row.
                            Case Is = -1
                                BodyIndex = 0
                                GoTo nSelect
                        End Select

                        Select Case iMenuCount
                            Case Is = 1
                                BodyIndex = 0
                                GoTo nSelect
                        End Select

                        ' Wraps at both ends. With 4 rows, Next from 3 goes to 0 (3 > 2), and
                        ' Previous from 0 goes to 3.
                        Select Case NextOf
                            Case Is = True
                                Select Case BodyIndex
                                    Case Is > iMenuCount - 2
                                        BodyIndex = 0
                                    Case Else
                                        BodyIndex += 1
                                End Select

                            Case Is = False
                                Select Case BodyIndex
                                    Case Is = 0
                                        BodyIndex = iMenuCount - 1
                                    Case Else
                                        BodyIndex -= 1
                                End Select

                        End Select

nSelect:

                        ' Key navigation fires the same click as the mouse, so the host reacts to
                        ' every arrow press.
                        ClickOf(BodyIndex)

                        PTEM.Invalidate()
                        UpdateOf()

                End Select

        End Select

    End Sub

    Private Sub ClickOf(ByVal IndexOf As Integer)
        On Error Resume Next

        ' Sets the guard before calling out. The reset at the end still runs when the host call
        ' fails, because On Error Resume Next goes on to the next statement.
        Select Case MenuWorking
            Case Is = False
                MenuWorking = True

            Case Is = True
                Exit Sub 'nothing

        End Select

        Dim MenuValue As String = MenuTextArray(IndexOf)
        Dim MenuSplit As String() = Split(MenuValue, "|")

        ' Passes this control's Name and the three fields of the chosen entry to the host in their
        ' stored order.
        UserControl.MenuClickOf(Name, _
                                MenuSplit(0), _
                                MenuSplit(1), _
                                MenuSplit(2))

        UpdateOf()

        MenuWorking = False

    End Sub

    ''' <summary>
    ''' Selects the row whose third field, read as an Integer, equals IndexOf, and does not fire a
    ''' click. Example: keys 5, 7 and 9 with IndexOf 7 give BodyIndex 1. With no match BodyIndex
    ''' keeps its old value and is then clamped.
    ''' </summary>
    Public Sub SetItemIndex(ByVal IndexOf As Integer)
        On Error Resume Next

        Dim nCount As Integer = MenuTextArray.Count

        Select Case nCount
            Case Is = 0 'nothing

            Case Else

                Dim MenuSplit As String()
                Dim iIndexOf As Integer = 0

                For Each Item As String In MenuTextArray
                    MenuSplit = Split(Item, "|")


                    Dim KeyOf As Integer = MenuSplit(2)
                    Select Case KeyOf
                        Case Is = IndexOf

                            BodyIndex = iIndexOf
                            Exit For
                        Case Else

                    End Select

                    iIndexOf += 1
                Next

        End Select

        ' An out-of-range index, including -1 or an empty list, falls back to row 0.
        Select Case BodyIndex
            Case Is < 0
                BodyIndex = 0

            Case Is > nCount - 1
                BodyIndex = 0

        End Select

        PTEM.Invalidate()

    End Sub

    ''' <summary>
    ''' Compares the second field without regard to case and returns the first field of the first
    ''' match; with no match, TextOf comes back unchanged.
    ''' </summary>
    Public Function FindItemText(ByVal TextOf As String)
        On Error Resume Next

        Dim nCount As Integer = MenuTextArray.Count

        Select Case nCount
            Case Is = 0 'nothing

            Case Else

                Dim MenuSplit As String()

                For Each Item As String In MenuTextArray
                    MenuSplit = Split(Item, "|")

                    Dim TitleOf = MenuSplit(1)
                    Select Case UCase(TitleOf)
                        Case Is = UCase(TextOf)

                            TextOf = MenuSplit(0)
                            Exit For
                        Case Else

                    End Select

                Next

        End Select

        Return TextOf

    End Function

#End Region


#Region "Body"

    ''' <summary>
    ''' Draws all rows top to bottom. The selected row gets a white fill, a grey arrow shape and
    ''' white text indented 20 instead of 10. Every row ends with a separator line at its bottom
    ''' edge.
    ''' </summary>
    Private Sub PTEM_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PTEM.Paint
        On Error Resume Next

        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        Dim TextColor As Pen = New Pen(Color.FromArgb(90, 90, 90))
        Dim TextFormat As TextFormatFlags = TextFormatFlags.VerticalCenter + _
                                            TextFormatFlags.EndEllipsis + _
                                            TextFormatFlags.NoPrefix
        Dim FontOf As New Font("Segoe UI Semibold", 8.25, FontStyle.Regular, GraphicsUnit.Point)

        e.Graphics.DrawLine(frmMain.LineColor, 0, 0, 0, sender.Height + 2)
        ' The right border sits 12 pixels in from the edge, and the arrow tip of the selected row
        ' reaches past it to the full width.
        e.Graphics.DrawLine(frmMain.LineColor, sender.Width - 12, 0, sender.Width - 12, sender.Height + 2)
        e.Graphics.DrawLine(frmMain.LineColor, 5, 0, sender.Width - 12, 0)


        Dim ArrowColor As Pen = New Pen(Color.FromArgb(131, 131, 131))
        Dim ArrowPath As New System.Drawing.Drawing2D.GraphicsPath(Drawing2D.FillMode.Alternate)

        Const ArrowLeft As Integer = 2
        Const ArrowPadding As Integer = 10

        Dim ArrowRight As Integer
        Dim ArrowMiddle As Integer
        Dim PointOf As Integer = 0
        Dim TextPadding As Integer

        Dim MenuSplit As String()
        Dim nIndexOf As Integer = 0

        For Each Item As String In MenuTextArray

            MenuSplit = Split(Item, "|")

            TextPadding = 10

            Select Case nIndexOf
                Case Is = BodyIndex


                    e.Graphics.FillRectangle(Brushes.White, 1, PointOf + 1, sender.Width, BodyHeight)

                    ArrowRight = sender.Width
                    ' The arrow tip sits halfway down the row. Its body runs from x 2 to Width -
                    ' 10 and stays 2 pixels inside the row's top and bottom.
                    ArrowMiddle = (BodyHeight / 2) - 0

                    Dim ArrowPoints As Point() = {New Point(ArrowLeft, PointOf + 2), _
                                                  New Point(ArrowRight - ArrowPadding, PointOf + 2), _
                                                  New Point(ArrowRight, PointOf + ArrowMiddle), _
                                                  New Point(ArrowRight - ArrowPadding, PointOf + BodyHeight - 2), _
                                                  New Point(ArrowLeft, PointOf + BodyHeight - 2), _
                                                  New Point(ArrowLeft, PointOf + 2)}

                    ' The path is filled once, because only the row matching BodyIndex adds points
                    ' to it.
                    ArrowPath.AddLines(ArrowPoints)
                    Using ArrowBrush As Brush = ArrowColor.Brush
                        e.Graphics.FillPath(ArrowBrush, ArrowPath)
                    End Using

                    ' Each row replaces TextColor, so the old pen is disposed first; the last one
                    ' is disposed after the loop.
                    TextColor.Dispose()
                    TextColor = New Pen(Color.FromArgb(255, 255, 255))
                    TextPadding = 20

                Case Else

                    TextColor.Dispose()
                    TextColor = New Pen(Color.FromArgb(90, 90, 90))

            End Select


            TextRenderer.DrawText(e.Graphics, _
                                      MenuSplit(0), _
                                      FontOf, _
                                      New Rectangle(TextPadding, PointOf, sender.Width - 16, BodyHeight), _
                                      TextColor.Color, _
                                      TextFormat)

            e.Graphics.DrawLine(frmMain.LineColor, 5, PointOf + BodyHeight, sender.Width - 12, PointOf + BodyHeight)

            PointOf += BodyHeight
            nIndexOf += 1

        Next

        TextColor.Dispose()
        ArrowColor.Dispose()
        ArrowPath.Dispose()
        FontOf.Dispose()

    End Sub

#End Region

#Region "Scroll"

    Private Sub TmScroll_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TmScroll.Tick
        On Error Resume Next

        ScrollDelta(ScrollNavigation)

    End Sub

    ''' <summary>
    ''' Starts repeating one-row scrolls in the given direction every 100 ms through TmScroll_Tick.
    ''' </summary>
    Private Sub ScrollPoint(ByVal IndexOf As Integer)
        On Error Resume Next

        ScrollNavigation = IndexOf
        TmScroll.Interval = 100
        TmScroll.Enabled = True

    End Sub

    Private Sub ScrollDelta(ByVal DeltaOf As Integer)
        On Error Resume Next


        ' Direction 1 follows the same rules as wheel up.
        Select Case DeltaOf
            Case Is = 1

                Dim iTopOf As Integer = PTEM.Top

                Select Case iTopOf
                    Case Is = 0
                        PTEM.Top = 0

                    Case Is > 1
                        PTEM.Top = 0

                    Case Else
                        PTEM.Top += BodyHeight

                End Select

            Case Is = 2

                ' Direction 2 scrolls while PTEM's bottom edge is at or below PAEN's height.
                ' Example: PAEN 270 and PTEM 541 keep stepping by 27 until Top -297, where the
                ' bottom is 244.
                Dim iTopHeight As Integer = (PTEM.Height + PTEM.Top)

                Select Case iTopHeight
                    Case Is < PAEN.Height 'nothing

                    Case Else
                        PTEM.Top -= BodyHeight

                End Select


        End Select

        UpdateOf()

    End Sub

    ''' <summary>
    ''' Resets the list after MenuTextArray changes: it goes back to the top, and the height covers
    ''' every row plus 1 pixel for the last separator line.
    ''' </summary>
    Public Sub UpdateView()
        On Error Resume Next

        Select Case TmFocus.Enabled
            Case Is = True 'nothing

            Case Else

                TmFocus.Interval = 30
                TmFocus.Enabled = True

        End Select

        Dim ItemCount As Integer = MenuTextArray.Count

        PTEM.Top = 0
        PTEM.Width = PAEN.Width
        PTEM.Height = 0
        PTEM.Height = (BodyHeight * ItemCount) + 1

        Select Case PTEM.Top + PTEM.Height
            Case Is < BodyHeight * 2
                PTEM.Top = 0
        End Select


    End Sub

    ''' <summary>
    ''' Runs after each scroll or selection. It schedules the focus return and snaps back to the top
    ''' once less than two rows of PTEM reach below the panel's top. Example: Top -297 with height
    ''' 325 leaves 28, under 54, so Top becomes 0.
    ''' </summary>
    Private Sub UpdateOf()
        On Error Resume Next

        Select Case TmFocus.Enabled
            Case Is = True 'nothing

            Case Else

                TmFocus.Interval = 30
                TmFocus.Enabled = True

        End Select

        Select Case PTEM.Top + PTEM.Height
            Case Is < BodyHeight * 2
                PTEM.Top = 0

        End Select


    End Sub

    Private Sub TmFocus_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TmFocus.Tick
        On Error Resume Next

        ' One-shot: the timer turns itself off, and UpdateOf or UpdateView restart it.
        TmFocus.Enabled = False
        PTEM.Focus()

    End Sub

    Private Sub PAEN_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PAEN.Paint
        On Error Resume Next

        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

        ' PAEN draws the same left and right borders as PTEM, so the lines continue below the last
        ' row.
        e.Graphics.DrawLine(frmMain.LineColor, 0, 0, 0, sender.Height + 2)
        e.Graphics.DrawLine(frmMain.LineColor, sender.Width - 12, 0, sender.Width - 12, sender.Height + 2)


    End Sub

#End Region

End Class
