' A scrollable list control draws one 22-pixel row for each pipe-delimited record in ObjectBase on
' the PTEM surface. PTEM sits inside PAEN and scrolls by moving its Top, below a header made of
' Panel2 and PIIN. Mouse clicks and the Up/Down keys make a row SelectedOf, and a click in the
' left column flips a record's FXState. UpdateOf then starts frmMain's TmTech redraw and the
' TmFocus timer that hands keyboard focus back to PTEM, while UpdateView must run after ObjectBase
' changes so the surface height matches the record count. The wheel, the arrow and page keys and
' the held PSLA/PSLC buttons (through TmScroll) all scroll five rows at a time through
' ScrollDelta.
Partial Public Class uView
    ''' <summary>
    ''' Column01 and Column02 bound the left x range, 0 to 24, that toggles a record's FXState in
    ''' PTEM_MouseDown.
    ''' </summary>
    Private Column01 As Integer = 0
    Private Column02 As Integer = 24
    Private Column03 As Integer = 47
    ''' <summary>
    ''' Column04 marks the right-hand column: link icons are drawn at Column04 + 7 and the header
    ''' hotspot spans Column04 - 14 to Column04 - 2. It keeps 100 until the first Resize sets it to
    ''' PTEM.Width - 22.
    ''' </summary>
    Private Column04 As Integer = 100
    Private TitleColor As New Pen(Color.FromArgb(51, 51, 51))
    Private TitleFlags As TextFormatFlags = TextFormatFlags.EndEllipsis Or TextFormatFlags.NoPrefix Or TextFormatFlags.VerticalCenter
    Private TitleFont As New Font("Segoe UI Semibold", 8, FontStyle.Regular, GraphicsUnit.Point)
    Public ShowDetails As Boolean = False
    ''' <summary>
    ''' InterfaceVisible makes ToolTipHelp set up BlockTip only once per hover, and PIIN_MouseMove
    ''' clears it when the pointer leaves the hotspot. HelpInterface records the last active state
    ''' passed in.
    ''' </summary>
    Public HelpInterface As Boolean = True
    Public InterfaceVisible As Boolean = False
    ''' <summary>
    ''' BodyIndex is the highlighted row, or -1 for none. Mouse and keyboard selection keep it equal
    ''' to SelectedOf, and UpdateView resets it when SelectedOf is -1.
    ''' </summary>
    Public BodyIndex As Integer = -1
    ''' <summary>
    ''' BodyHeight is the row pitch used for hit testing, surface height, link icon placement and
    ''' the five-row scroll step of 110 pixels.
    ''' </summary>
    Private BodyHeight As Integer = 22
    ''' <summary>
    ''' ViewCount holds the record count PTEM was last sized for, and UpdateView skips resizing
    ''' while the count matches. An empty list resets it to 99999, so the next nonempty count
    ''' differs and triggers a resize.
    ''' </summary>
    Private ViewCount As Integer = 99999
    ''' <summary>
    ''' ScrollNavigation is the direction TmScroll repeats, 1 up and 2 down, set by ScrollPoint. It
    ''' stays -1 until a scroll button is first pressed.
    ''' </summary>
    Private ScrollNavigation As Integer = -1

    Public Sub New()
        InitializeComponent()
        ' PIIN's Paint handler is wired here by AddHandler rather than through a Handles clause.
        AddHandler PIIN.Paint, AddressOf PIIN_Paint
    End Sub

    Private Sub uView_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error Resume Next
        ' Turns on user painting with double buffering, so repeated invalidation of the moving
        ' surface is drawn off-screen first.
        SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.DoubleBuffer, True)
        UpdateStyles()
        PSLA.Image = My.Resources.XI02A.ToBitmap
        PSLC.Image = My.Resources.XI01A.ToBitmap
        ' Panel2 is the 22-pixel header. PAEN starts at 21, overlapping the header's last pixel,
        ' and is sent to the back so the header stays on top.
        Panel2.Left = 0
        Panel2.Top = 0
        Panel2.Width = Me.Width
        Panel2.Height = 22
        Panel2.BackColor = Me.BackColor
        PIIN.BackColor = Me.BackColor
        PIIN.Dock = DockStyle.Fill
        PAEN.Left = 0
        PAEN.Top = 21
        PAEN.Width = Me.Width
        PAEN.Height = Me.Height
        PAEN.BackColor = Me.BackColor
        PAEN.SendToBack()
        PTEM.AllowDrop = True
        PTEM.BackColor = Me.BackColor
        ' PTEM is the list surface inside PAEN. Its Top is the scroll offset, 0 or negative, and
        ' UpdateView then sets its height from the record count.
        PTEM.Left = 0
        PTEM.Top = 0
        PTEM.Width = PAEN.Width
        PTEM.Height = PAEN.Height
        UpdateView()
    End Sub

    Private Sub uView_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        On Error Resume Next
        Panel2.Width = Me.Width
        PAEN.Width = Me.Width
        PAEN.Height = Me.Height
        ' Every resize returns the list to its first row and moves Column04 with the right edge,
        ' so a width of 300 gives 278.
        PTEM.Top = 0
        PTEM.Width = PAEN.Width
        Column04 = PTEM.Width - 22
        PTEM.Invalidate()
    End Sub

    Private Sub uView_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        On Error Resume Next

    End Sub
#Region "Control Help"
    ''' <summary>
    ''' While InterfaceVisible is True, every call returns at once. With ActiveOf False the tip is
    ''' deactivated and no text is set; with True, PIIN gets the text from frmMain.ToolTextCorrect
    ''' followed by TipTextSpace. An AutoPopDelay of Short.MaxValue keeps the tip up for 32767 ms,
    ''' and OwnerDraw routes painting to BlockTip_Draw.
    ''' </summary>
    Public Sub ToolTipHelp(ByVal ActiveOf As Boolean, ByVal TipOf As String)
        On Error Resume Next

        Select Case InterfaceVisible

            Case True

                Exit Sub

            Case Else

                InterfaceVisible = True
                HelpInterface = ActiveOf
                BlockTip.Active = ActiveOf
                BlockTip.IsBalloon = False
                BlockTip.AutomaticDelay = 0
                BlockTip.AutoPopDelay = Short.MaxValue
                BlockTip.UseFading = True
                BlockTip.UseAnimation = True
                BlockTip.OwnerDraw = True

                Select Case ActiveOf

                    Case False

                        Exit Sub

                    Case True

                        BlockTip.SetToolTip(PIIN, frmMain.ToolTextCorrect(TipOf) & TipTextSpace)

                End Select

        End Select

    End Sub
    ''' <summary>
    ''' Owner drawing is handed to the shared TopTipDraw along with the tip text.
    ''' </summary>
    Private Sub BlockTip_Draw(sender As Object, e As System.Windows.Forms.DrawToolTipEventArgs) Handles BlockTip.Draw
        On Error Resume Next

        TopTipDraw(sender, e, e.ToolTipText)

    End Sub
    ''' <summary>
    ''' Sizing of the popup is left to the shared TopTipPopup.
    ''' </summary>
    Private Sub BlockTip_Popup(sender As Object, e As PopupEventArgs) Handles BlockTip.Popup
        On Error Resume Next

        TopTipPopup(sender, e)

    End Sub
#End Region
#Region "Panel"
    ''' <summary>
    ''' Clicking the surface gives it focus, so wheel and key events arrive at PTEM.
    ''' </summary>
    Private Sub PTEM_Click(sender As Object, e As EventArgs) Handles PTEM.Click
        On Error Resume Next

        sender.Focus()

    End Sub
    ''' <summary>
    ''' A left double-click is passed to frmMain.ObjectHandle. The MouseDown that came before it has
    ''' already made the row under the pointer SelectedOf.
    ''' </summary>
    Private Sub PTEM_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles PTEM.MouseDoubleClick
        On Error Resume Next

        Select Case e.Button

            Case Windows.Forms.MouseButtons.Left

                frmMain.ObjectHandle()

        End Select

    End Sub
    Private Sub PTEM_MouseDown(sender As Object, e As MouseEventArgs) Handles PTEM.MouseDown
        On Error Resume Next
        Select Case e.Button

            Case Windows.Forms.MouseButtons.Left

                Select Case ObjectBase.Count

                    Case 0

                    Case Else

                        ' For the row hit test, BodyHeight / 2 is 11, and flooring (e.Y - 11) / 22
                        ' + 0.5 equals flooring e.Y / 22. So y 0-21 is row 0, and e.Y = 33 gives
                        ' lOK 22 and lVl 1.
                        Dim lOK As Integer = (e.Y - BodyHeight / 2)
                        Dim lVl As Integer = Math.Floor(lOK / BodyHeight + 0.5)

                        ' -1 means the press was just above the surface. An index past the last
                        ' record, such as the blank row UpdateView adds, is ignored as well.
                        Select Case lVl

                            Case -1

                                Exit Sub

                            Case Is > ObjectBase.Count - 1

                                Exit Sub

                            Case Else

                                BodyIndex = lVl

                        End Select

                        ' Whether Ctrl is held or not, the clicked row becomes SelectedOf and
                        ' CheckOfObject(True) is called.
                        Select Case My.Computer.Keyboard.CtrlKeyDown

                            Case True

                                SelectedOf = BodyIndex
                                CheckOfObject(True)

                            Case False

                                Select Case BodyIndex

                                    Case Else

                                        SelectedOf = BodyIndex
                                        CheckOfObject(True)

                                End Select

                        End Select

                        ' The left column, x 0 to 24, flips the record's FXState unless
                        ' CheckBase.Contains reports the record's ID.
                        Select Case e.X

                            Case Column01 To Column02

                                Dim pD() As String = Split(ObjectBase(SelectedOf), "|")
                                Dim cB As String = pD(Fx.ID)

                                Select Case CheckBase.Contains(cB)

                                    Case True

                                        'Do Nothing

                                    Case Else

                                        ' FXState is stored as text and converted to Boolean here.
                                        ' The Select inverts it, and ObjectChange then stores the
                                        ' new value at SelectedOf.
                                        Dim oO As Boolean = pD(Fx.FXState)

                                        Select Case oO

                                            Case False

                                                oO = True

                                            Case True

                                                oO = False

                                        End Select

                                        ' Written back to the record, as RoutineVisibleOf writes the Visible box.
                                        ObjectChange(SelectedOf, Fx.FXState, oO, False)

                                End Select
                            Case e.X >= Column04 AndAlso e.X <= sender.Width

                        End Select

                        ' The repaint and UpdateOf run for any valid row, whichever column was
                        ' hit.
                        sender.Invalidate()
                        UpdateOf()

                End Select

        End Select

    End Sub
    ''' <summary>
    ''' Cursor handling goes to frmMain first. Focus is then taken whenever the pointer crosses the
    ''' surface, so the wheel and keys act on the list without a click.
    ''' </summary>
    Private Sub PTEM_MouseMove(sender As Object, e As MouseEventArgs) Handles PTEM.MouseMove

        On Error Resume Next
        frmMain.CursorsHandle(sender, e)

        Select Case sender.Focused

            Case False

                sender.Focus()

        End Select


    End Sub
    ''' <summary>
    ''' Only notches of exactly +120 or -120 scroll, with the quoted cases compared numerically to
    ''' e.Delta. Upward motion moves toward the top (1) and downward motion toward the end (2), and
    ''' other deltas are ignored.
    ''' </summary>
    Private Sub PTEM_MouseWheel(sender As Object, e As MouseEventArgs) Handles PTEM.MouseWheel
        On Error Resume Next

        Select Case My.Computer.Mouse.WheelExists

            Case True

                Select Case e.Delta

                    Case "120"

                        ScrollDelta(1)

                    Case "-120"

                        ScrollDelta(2)

                End Select

        End Select

    End Sub
    ''' <summary>
    ''' Up and Down move the selection with wrap-around. Left and PageUp scroll five rows toward the
    ''' top, Right and PageDown five rows toward the end, and F9 moves focus to frmMain.pDRAW, while
    ''' Home and End do nothing here. Every key is then passed on to frmMain.SetPreviewKeyDown with
    ''' 2.
    ''' </summary>
    Private Sub PTEM_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles PTEM.PreviewKeyDown
        On Error Resume Next

        Select Case e.KeyCode

            Case Windows.Forms.Keys.Up

                NavigateIndex(False)

            Case Windows.Forms.Keys.Down

                NavigateIndex(True)

            Case Windows.Forms.Keys.Right

                ScrollDelta(2)

            Case Windows.Forms.Keys.Left

                ScrollDelta(1)

            Case Windows.Forms.Keys.Next

                ScrollDelta(2)

            Case Windows.Forms.Keys.Prior

                ScrollDelta(1)

            Case Windows.Forms.Keys.F9

                frmMain.pDRAW.Focus()

            Case Windows.Forms.Keys.End

            Case Windows.Forms.Keys.Home

        End Select

        frmMain.SetPreviewKeyDown(sender, e, 2)

    End Sub
    Private Sub PTEM_Paint(sender As Object, e As PaintEventArgs) Handles PTEM.Paint
        On Error Resume Next

        ' All rows are painted by DrawList on the surface's Graphics.
        DrawList(e.Graphics, sender)

    End Sub
    ''' <summary>
    ''' Moves the selection one row with wrap-around and rebuilds CheckBase to hold only the new
    ''' selection. With five records, next from 4 gives 0 and previous from 0 gives 4. With no
    ''' selection or a single record the index becomes 0, and an empty list is left untouched.
    ''' </summary>
    Private Sub NavigateIndex(ByVal NextOf As Boolean)
        On Error Resume Next

        Select Case ObjectBase.Count

            Case 0

                Exit Sub

            Case Else

                Select Case BodyIndex

                    Case -1

                        BodyIndex = 0

                    Case Else

                        Select Case ObjectBase.Count

                            Case 1

                                BodyIndex = 0

                            Case Else

                                Select Case NextOf

                                    Case True

                                        Select Case BodyIndex

                                            ' Is > Count - 2 catches the last row (4 when Count is
                                            ' 5) and wraps to the first.
                                            Case Is > ObjectBase.Count - 2

                                                BodyIndex = 0

                                            Case Else

                                                BodyIndex += 1

                                        End Select

                                    Case False

                                        Select Case BodyIndex

                                            Case 0

                                                BodyIndex = ObjectBase.Count - 1

                                            Case Else

                                                BodyIndex -= 1

                                        End Select

                                End Select

                        End Select

                End Select

                SelectedOf = BodyIndex

                ' CheckBase is emptied first, so the following Contains test finds nothing. Add
                ' then receives the record's ID, with cO (SelectedOf converted to text) as its
                ' second argument.
                CheckBase.Clear()

                Dim cO As String = SelectedOf

                Select Case CheckBase.Contains(cO)

                    Case True

                        'Do Nothing

                    Case Else

                        Dim pD() As String = Split(ObjectBase(SelectedOf), "|")
                        CheckBase.Add(pD(Fx.ID), cO)

                End Select

                ' Unlike a mouse selection, this path never calls CheckOfObject; CheckBase is set
                ' directly before the repaint and UpdateOf.
                PTEM.Invalidate()

                UpdateOf()

        End Select

    End Sub
    ''' <summary>
    ''' Pointer movement over the empty area below the list also hands focus back to PTEM.
    ''' </summary>
    Private Sub PAEN_MouseMove(sender As Object, e As MouseEventArgs) Handles PAEN.MouseMove

        On Error Resume Next
        frmMain.CursorsHandle(sender, e)

        Select Case PTEM.Focused

            Case True

                Exit Sub

            Case False

                PTEM.Focus()

        End Select

    End Sub
#End Region
#Region "Body"
    ''' <summary>
    ''' Builds a rectangle or rounded-rectangle path and either fills it, flat or with a vertical
    ''' gradient, or outlines it with ColorOf. RadiusOf is passed as each arc's width and height, so
    ''' it acts as the corner diameter. The arcs go clockwise from the top-right corner at 270°
    ''' through bottom-right, bottom-left and top-left.
    ''' </summary>
    Private Sub DrawRoundEdged(ByVal g As Graphics,
                               ByVal FillOf As Boolean,
                               ByVal GradientOf As Boolean,
                               ByVal ColorOf As Pen,
                               ByVal xOf As Single,
                               ByVal yOf As Single,
                               ByVal wOf As Single,
                               ByVal hOf As Single,
                               ByVal RadiusOf As Integer)
        On Error Resume Next

        ' Grown by one pixel at the top and left, a only bounds the gradient brush. With RadiusOf
        ' 0 it is replaced by the exact rectangle that also forms the path.
        Dim a As New Rectangle(xOf - 1, yOf - 1, wOf + 1, hOf + 1)
        Dim d As New Drawing2D.GraphicsPath()

        Select Case RadiusOf

            Case 0

                a = New Rectangle(xOf, yOf, wOf, hOf)
                d.AddRectangle(a)

            Case Else

                d.StartFigure()
                d.AddArc(xOf + wOf - RadiusOf, yOf, RadiusOf, RadiusOf, 270, 90)
                d.AddArc(xOf + wOf - RadiusOf, yOf + hOf - RadiusOf, RadiusOf, RadiusOf, 0, 90)
                d.AddArc(xOf, yOf + hOf - RadiusOf, RadiusOf, RadiusOf, 90, 90)
                d.AddArc(xOf, yOf, RadiusOf, RadiusOf, 180, 90)
                d.CloseFigure()

        End Select

        Select Case FillOf

            Case True

                Select Case GradientOf

                    Case True

                        ' The gradient runs from the pen's color at the top to each channel
                        ' darkened by 10 and clamped at 0, always opaque: (51,51,51) ends at
                        ' (41,41,41) and (5,200,30) at (0,190,20).
                        Dim d1 As New Drawing2D.LinearGradientBrush(a,
                                    Color.FromArgb(ColorOf.Color.R, ColorOf.Color.G, ColorOf.Color.B),
                                    Color.FromArgb(Math.Max(0, ColorOf.Color.R - 10), Math.Max(0, ColorOf.Color.G - 10), Math.Max(0, ColorOf.Color.B - 10)),
                                    Drawing2D.LinearGradientMode.Vertical)
                        g.FillPath(d1, d)
                        d1.Dispose()

                    Case Else

                        g.FillPath(ColorOf.Brush, d)

                End Select

            Case Else

                g.DrawPath(ColorOf, d)

        End Select

        ' The path and the gradient brush are disposed here, while ColorOf stays with the caller.
        d.Dispose()

    End Sub
    ''' <summary>
    ''' Sizes PTEM to the record count and resets scrolling when the list becomes short. The surface
    ''' is resized only when the count differs from ViewCount.
    ''' </summary>
    Public Sub UpdateView()
        On Error Resume Next

        Select Case ObjectBase.Count

            Case 0

                ViewCount = 99999
                PTEM.Top = 0
                PTEM.Height = 0

            Case ViewCount

            Case Else

                ' The height covers one row per record, one pixel, and one blank row below: 10
                ' records give 22 * 10 + 1 + 22 = 243 pixels.
                PTEM.Height = BodyHeight * ObjectBase.Count + 1
                PTEM.Height += BodyHeight
                ViewCount = ObjectBase.Count

        End Select

        Select Case SelectedOf

            Case -1

                BodyIndex = -1

        End Select

        ' If the surface's bottom edge lies above five rows (110 pixels), it is scrolled back to
        ' Top 0. For example, Top -110 with 8 records (height 199) ends at 89, so it snaps to 0.
        Select Case PTEM.Top + PTEM.Height

            Case Is < BodyHeight * 5

                PTEM.Top = 0

            Case Else

        End Select

        PTEM.Invalidate()

    End Sub
    ''' <summary>
    ''' Refreshes the main form's drawing, schedules PTEM to regain focus and repeats UpdateView's
    ''' short-list snap. A timer that is already running is left alone, so repeated calls within its
    ''' interval start nothing extra.
    ''' </summary>
    Private Sub UpdateOf()
        On Error Resume Next

        Select Case frmMain.TmTech.Enabled

            Case True

                'Do Nothing

            Case Else

                ' The main form's drawing is refreshed with DrawingFreehand(3, 0, 0), and TmTech
                ' is started at 10 ms.
                frmMain.DrawingFreehand(3, 0, 0)
                frmMain.TmTech.Interval = 10
                frmMain.TmTech.Enabled = True

        End Select

        Select Case TmFocus.Enabled

            Case True

            Case Else

                TmFocus.Interval = 30
                TmFocus.Enabled = True

        End Select

        Select Case PTEM.Top + PTEM.Height

            Case Is < BodyHeight * 5

                PTEM.Top = 0

        End Select

    End Sub
    ''' <summary>
    ''' The timer fires once: it disables itself and then focuses PTEM, so focus moves 30 ms after
    ''' the event that started it, once that handler has returned.
    ''' </summary>
    Private Sub TmFocus_Tick(sender As Object, e As EventArgs) Handles TmFocus.Tick
        On Error Resume Next

        TmFocus.Enabled = False
        PTEM.Focus()

    End Sub
#End Region
#Region "Color"
    ''' <summary>
    ''' Runs the marking that matches the checked header menu item. Each item's click handler leaves
    ''' only its own item checked, but the three tests here are independent and run in this order.
    ''' </summary>
    Public Sub DetectSameColor()
        On Error Resume Next

        Select Case SelectAllToolStripMenuItem.Checked

            Case True

                frmMain.MarkAllItems()

        End Select

        Select Case SameColorStyleToolStripMenuItem.Checked

            Case True

                frmMain.MarkColorOnly()

        End Select

        Select Case SameShapeCodeToolStripMenuItem.Checked

            Case True

                frmMain.MarkShapeOnly()

        End Select

    End Sub
#End Region
#Region "Scroll"
    ''' <summary>
    ''' Repeats the direction stored by ScrollPoint every 50 ms while a scroll button is held.
    ''' </summary>
    Private Sub TmScroll_Tick(sender As Object, e As EventArgs) Handles TmScroll.Tick
        On Error Resume Next

        ScrollDelta(ScrollNavigation)

    End Sub
    ''' <summary>
    ''' Starts repeated scrolling only if it is not already running, so a second press during a hold
    ''' keeps the first direction. MouseUp or MouseLeave on either button stops it.
    ''' </summary>
    Private Sub ScrollPoint(ByVal IndexOf As Integer)
        On Error Resume Next

        Select Case TmScroll.Enabled

            Case True

                Exit Sub

            Case Else

                ScrollNavigation = IndexOf
                TmScroll.Interval = 50
                TmScroll.Enabled = True

        End Select

    End Sub
    ''' <summary>
    ''' Arrow keys, page keys and the scroll buttons scroll with or without a mouse wheel.
    ''' Direction 1 moves toward the top and 2 toward the end. Any other value only starts the
    ''' focus timer.
    ''' </summary>
    Private Sub ScrollDelta(ByVal DeltaOf As Integer)
        On Error Resume Next

        Select Case DeltaOf

            Case 1

                Dim yP As Integer = PTEM.Top

                ' From 0, down-steps keep Top at multiples of -110, so up-steps return exactly to
                ' 0 (-220, then -110, then 0). A Top greater than 1 is snapped to 0, and a Top of
                ' 0 stays where it is.
                Select Case yP

                    Case 0

                        PTEM.Top = 0

                    Case Is > 1

                        PTEM.Top = 0

                    Case Else

                        PTEM.Top += BodyHeight * 5

                End Select

            Case 2

                ' yH is the list's bottom edge inside PAEN; once it is above PAEN's bottom, the
                ' end is already in view and nothing moves. For example, with PAEN 400 high and 30
                ' records (683 pixels), scrolling stops at Top -330, where yH is 353.
                Dim yH As Integer = PTEM.Height + PTEM.Top

                Select Case yH

                    Case Is < PAEN.Height

                    Case Else

                        PTEM.Top -= BodyHeight * 5

                End Select

        End Select

        Select Case TmFocus.Enabled

            Case True

                Exit Sub

            Case Else

                TmFocus.Interval = 30
                TmFocus.Enabled = True

        End Select

    End Sub
    ''' <summary>
    ''' Leaving or releasing either scroll button ends a held scroll.
    ''' </summary>
    Private Sub PSLA_MouseLeave(sender As Object, e As EventArgs) Handles PSLA.MouseLeave
        On Error Resume Next

        Select Case TmScroll.Enabled

            Case False

                Exit Sub

            Case True

                TmScroll.Enabled = False

        End Select

    End Sub
    Private Sub PSLA_MouseUp(sender As Object, e As MouseEventArgs) Handles PSLA.MouseUp
        On Error Resume Next

        Select Case TmScroll.Enabled

            Case False

                Exit Sub

            Case True

                TmScroll.Enabled = False

        End Select

    End Sub
    Private Sub PSLC_MouseLeave(sender As Object, e As EventArgs) Handles PSLC.MouseLeave
        On Error Resume Next

        Select Case TmScroll.Enabled

            Case False

                Exit Sub

            Case True

                TmScroll.Enabled = False

        End Select

    End Sub
    Private Sub PSLC_MouseUp(sender As Object, e As MouseEventArgs) Handles PSLC.MouseUp
        On Error Resume Next

        Select Case TmScroll.Enabled

            Case False

                Exit Sub

            Case True

                TmScroll.Enabled = False

        End Select

    End Sub
    ''' <summary>
    ''' A left press on PSLA repeats upward scrolling.
    ''' </summary>
    Private Sub PSLA_MouseDown(sender As Object, e As MouseEventArgs) Handles PSLA.MouseDown
        On Error Resume Next

        Select Case e.Button

            Case Windows.Forms.MouseButtons.Left

                ScrollPoint(1)

        End Select

    End Sub
    ''' <summary>
    ''' A left press on PSLC repeats downward scrolling.
    ''' </summary>
    Private Sub PSLC_MouseDown(sender As Object, e As MouseEventArgs) Handles PSLC.MouseDown
        On Error Resume Next

        Select Case e.Button

            Case Windows.Forms.MouseButtons.Left

                ScrollPoint(2)

        End Select

    End Sub
#End Region
    ''' <summary>
    ''' Paints a 14-pixel swatch for the selected record. It fills a disc with the record's FXColor
    ''' color, draws a 2-pixel light ring inset by one pixel, and outlines it in frmMain.LineColor.
    ''' When there are no records or no selection nothing is drawn, and both early exits dispose the
    ''' ring pen.
    ''' </summary>
    Public Sub DrawListColor(ByVal g As Graphics, ByVal Obj As Object)
        On Error Resume Next

        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias

        '***Variables***
        Dim pw As New Pen(Color.FromArgb(245, 245, 245), 2) 'White MainPen
        Dim pD() As String
        Dim pF As Pen

        '***Routine***
        Select Case ObjectBase.Count

            Case 0

                pw.Dispose()
                Exit Sub

        End Select

        Select Case SelectedOf

            Case -1

                pw.Dispose()
                Exit Sub

        End Select

        '***Args***

        pD = Split(ObjectBase(SelectedOf), "|")

        '***Main Pen***

        pF = New Pen(ToColor(pD(Fx.FXColor)).Color, ToColor(pD(Fx.FXColor)).Width)

        ' A record whose ShapeCode is "1700" takes the swatch color from LineColor instead of
        ' FXColor.
        Select Case pD(Fx.ShapeCode)

            Case "1700"

                pF.Dispose()
                pF = New Pen(ToColor(pD(Fx.LineColor)).Color, ToColor(pD(Fx.LineColor)).Width)

        End Select

        ' The disc is filled with the pen's Brush, so only the pen's color matters here and not
        ' the width from ToColor.
        g.FillEllipse(pF.Brush, 0, 0, 14, 14)
        g.DrawEllipse(pw, 1, 1, 12, 12)
        g.DrawEllipse(frmMain.LineColor, 0, 0, 14, 14)
        pF.Dispose()
        pw.Dispose()

    End Sub
    ''' <summary>
    ''' Draws a small icon in the right column for each row whose ID IdInList finds in the selected
    ''' record's LinkID value. StringOf only acts as a gate: without a comma in it, nothing is
    ''' drawn.
    ''' </summary>
    Private Sub DrawLinks(ByVal g As Graphics, ByVal StringOf As String)
        On Error Resume Next

        Select Case StringOf.Contains(",")

            Case False

                Exit Sub

            Case True

        End Select

        '***Variables***
        Dim pD() As String = Split(ObjectBase(SelectedOf), "|")
        ' sI is read before the loop because pD is overwritten with each record inside it.
        Dim sI As String = pD(Fx.LinkID)
        Dim pw As New Pen(Color.FromArgb(245, 245, 245), 2) 'White MainPen
        Dim ps As New Pen(Color.FromArgb(119, 166, 236))
        Dim yO As Integer = 0

        For Each _o In ObjectBase

            pD = Split(_o, "|")

            Select Case IdInList(sI, pD(Fx.ID))

                Case True

                    ' yO counts rows in ObjectBase order, so row 3 gets bY 66. Its 10-pixel icon
                    ' is drawn at y 73 and x Column04 + 7, which is 285 when Column04 is 278.
                    Dim bY As Integer = yO * BodyHeight

                    ' The icon and its bitmap are created and disposed for each matching row.
                    Dim xI As Icon = My.Resources.XI06R
                    Dim xB As Bitmap = xI.ToBitmap
                    g.DrawImage(xB, Column04 + 7, bY + 7, 10, 10)
                    xB.Dispose()
                    xI.Dispose()

                Case False

            End Select

            yO += 1

        Next

    End Sub
    ''' <summary>
    ''' A left click in the header hotspot runs DetectSameColor. The hotspot spans x from Column04 -
    ''' 14 to Column04 - 2 (264 to 276 when Column04 is 278) and y from 1 to 10.
    ''' </summary>
    Private Sub PIIN_MouseDown(sender As Object, e As MouseEventArgs) Handles PIIN.MouseDown
        On Error Resume Next

        Select Case e.Button

            Case Windows.Forms.MouseButtons.Left

                Select Case e.X

                    Case Column04 - 14 To Column04 - 2

                        Select Case e.Y

                            Case 1 To 10

                                DetectSameColor()

                        End Select

                End Select

        End Select

    End Sub
    Private Sub PIIN_MouseMove(sender As Object, e As MouseEventArgs) Handles PIIN.MouseMove
        On Error Resume Next

        ' hO is 1 inside the same hotspot used for clicks, where TT1000K is shown if
        ' ShowHelpInterface allows it. On the first move outside, ToolTipHelp finds
        ' InterfaceVisible True and returns at once, so only the flag is cleared. The next move
        ' outside runs ToolTipHelp(False), which deactivates BlockTip, and then clears the flag
        ' again.
        Dim hO As Integer = 0
        Select Case e.X

            Case Column04 - 14 To Column04 - 2

                Select Case e.Y

                    Case 1 To 10

                        hO = 1

                End Select

        End Select

        Select Case hO

            Case 0

                ToolTipHelp(False, "None")
                InterfaceVisible = False

            Case 1

                ToolTipHelp(ShowHelpInterface, mLang.TT1000K)

        End Select

    End Sub
    ''' <summary>
    ''' The three mode items act as a radio group: each click checks its own item and unchecks the
    ''' other two, which decides what DetectSameColor marks.
    ''' </summary>
    Private Sub SameColorStyleToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SameColorStyleToolStripMenuItem.Click
        On Error Resume Next

        SameColorStyleToolStripMenuItem.Checked = True
        SameShapeCodeToolStripMenuItem.Checked = False
        SelectAllToolStripMenuItem.Checked = False

    End Sub
    Private Sub SameShapeCodeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SameShapeCodeToolStripMenuItem.Click
        On Error Resume Next

        SameColorStyleToolStripMenuItem.Checked = False
        SameShapeCodeToolStripMenuItem.Checked = True
        SelectAllToolStripMenuItem.Checked = False

    End Sub
    Private Sub SelectAllToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SelectAllToolStripMenuItem.Click
        On Error Resume Next

        SameColorStyleToolStripMenuItem.Checked = False
        SameShapeCodeToolStripMenuItem.Checked = False
        SelectAllToolStripMenuItem.Checked = True

    End Sub

    ''' <summary>
    ''' Flips this item's check mark on each click, independently of the three mode items.
    ''' </summary>
    Private Sub CountFoundItemsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CountFoundItemsToolStripMenuItem.Click
        On Error Resume Next

        Select Case CountFoundItemsToolStripMenuItem.Checked

            Case True

                CountFoundItemsToolStripMenuItem.Checked = False

            Case False

                CountFoundItemsToolStripMenuItem.Checked = True

        End Select

    End Sub
End Class
