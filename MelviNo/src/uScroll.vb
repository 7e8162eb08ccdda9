' A horizontal slider user control: a thumb panel (PSCR) slides in a holder panel (PHOL) over a
' docked groove panel (PSGR), and its position is kept in ScrollLocation as a value rather than in
' pixels. Mouse drag, wheel and arrow keys change ScrollLocation and call LocationUpdate, which
' clamps it, turns it into a thumb offset through the factor set by ScrollMaximum, and starts the
' TmRelease timer. When that timer fires it writes the value, minus ScrollRange, into the Text of
' the linked ScrollLinkOf object. ScrollMaximum has to run before ScrollSet or LocationUpdate,
' because the conversion divides by the factor it sets.
Imports System.Drawing.Drawing2D

Public Class uScroll

    ''' <summary>
    ''' When True, PSGR_Paint draws the current ScrollLocation as centred text over the groove.
    ''' </summary>
    Public ShowRange As Boolean = False
    ''' <summary>
    ''' Picks the drawing style in all three Paint handlers: 0 draws outlines and a round thumb, and
    ''' 1 draws filled blocks. 2 to 4 draw nothing.
    ''' </summary>
    Public DesignCode As Integer = 0
    ''' <summary>
    ''' Late-bound target. The code only sets its Text and calls Focus, so any object that has both
    ''' members works.
    ''' </summary>
    Public ScrollLinkOf As Object

    ''' <summary>
    ''' Position in value units, not pixels. The thumb's Left is derived from it.
    ''' </summary>
    Dim ScrollLocation As Single = 0
    ''' <summary>
    ''' Scale factor: thumb offset = ScrollLocation / ScrollPointOf / 10. It stays 0 until
    ''' ScrollMaximum runs.
    ''' </summary>
    Dim ScrollPointOf As Single = 0
    Dim ScrollMax As Single = 0
    Dim ScrollMin As Single = 0
    ''' <summary>
    ''' Offset subtracted before the value is written to ScrollLinkOf. For example,
    ''' ScrollMaximum(360, 0, 180) shows locations 0 to 360 as -180 to 180.
    ''' </summary>
    Dim ScrollRange As Single = 0
    ''' <summary>
    ''' Set by every user-input path before LocationUpdate. TmRelease_Tick reads it to choose where
    ''' focus goes, then clears it.
    ''' </summary>
    Dim AsKeyAndScroll As Boolean = False

    Private Sub uScroll_FontChanged(sender As Object, e As EventArgs) Handles Me.FontChanged
        '------------------------------------------------------------
        '--------------------------FONT------------------------------
        '------------------------------------------------------------

        On Error Resume Next

        'Font definition
        Dim Segoe As New Font("Segoe UI", 8.75, FontStyle.Regular, GraphicsUnit.Point)
        ' Mono raises FontChanged again even for an equal font, so set it only when it differs.
        If Not Me.Font.Equals(Segoe) Then Me.Font = Segoe

    End Sub

    Private Sub uScroll_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        On Error Resume Next

        ' Double buffering, with all painting done in WM_PAINT, keeps repaints on each thumb move
        ' from flickering.
        Me.SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.DoubleBuffer, True)
        Me.UpdateStyles()

        PHOL.BackColor = Me.BackColor
        PHOL.BringToFront()

        ' The holder sits 1 px inside the control, which leaves room for the edge lines drawn by
        ' uScroll_Paint in design 0.
        PHOL.Left = 1
        PHOL.Top = 1
        PHOL.Height = Me.Height - 2

        PSCR.BackColor = PHOL.BackColor
        PSCR.Left = 0
        PSCR.Top = 0
        PSCR.Width = 11
        PSCR.Height = PHOL.Height

        ' Sets the scale before ScrollSet, whose conversion divides by ScrollPointOf. A maximum of
        ' 360 gives a factor of 0.36, so value 360 maps to 100 px.
        ScrollMaximum(360, 0)
        ScrollSet = 0

        ' 100 px of travel plus the 11 px thumb plus 1 gives 112, and the holder gets 110 after
        ' its insets.
        Me.Width = 100 + PSCR.Width + 1
        PHOL.Width = Me.Width - 2


        PSGR.BackColor = PHOL.BackColor
        PSGR.Dock = DockStyle.Fill
        ' Sent to the back so the thumb panel draws over the groove.
        PSGR.SendToBack()

    End Sub

    Private Sub uScroll_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint

        On Error Resume Next

        e.Graphics.SmoothingMode = SmoothingMode.HighQuality

        ' Design 0 draws vertical lines at both edges, inset 6 px top and bottom, and design 1
        ' fills the whole control dark.
        Select Case DesignCode

            Case 0
                e.Graphics.DrawLine(frmMain.LineColor, 0, 6, 0, sender.Height - 6)
                e.Graphics.DrawLine(frmMain.LineColor, sender.Width - 1, 6, sender.Width - 1, sender.Height - 6)

            Case 1
                ' Darkens each channel of the shared line colour by 40. FromArgb rejects channels
                ' below 0, so a channel under 40 throws and On Error Resume Next skips the fill.
                Dim darkPen As New Pen(Color.FromArgb(frmMain.LineColor.Color.R - 40, frmMain.LineColor.Color.G - 40, frmMain.LineColor.Color.B - 40), 1)
                e.Graphics.FillRectangle(darkPen.Brush, -1, -1, sender.Width + 3, sender.Height + 3)

            Case 2

            Case 3

            Case 4

        End Select

    End Sub

    Sub ColorUpdate(ColorOf As Color)

        On Error Resume Next

        Me.BackColor = ColorOf
        PHOL.BackColor = ColorOf
        PSCR.BackColor = ColorOf
        PSGR.BackColor = ColorOf

    End Sub

    ''' <summary>
    ''' Turns ScrollLocation into a thumb offset. With factor 0.36, a location of 180 gives 180 /
    ''' 0.36 / 10 = 50 px. Below 0 or above 100 px, it clamps the location to ScrollMin or
    ''' ScrollMax, puts the thumb at that end, and writes the clamped value minus ScrollRange to
    ''' ScrollLinkOf at once. Any error jumps to L0.
    ''' </summary>
    Private Sub LocationUpdate()

        On Error GoTo L0

        ' Gives the thumb focus 10 ms later, after the immediate FOCU.Focus call below.
        If TmFocus.Enabled = False Then
            TmFocus.Interval = 10
            TmFocus.Enabled = True
        End If


        Dim ValueUS As Single = ScrollLocation / ScrollPointOf / 10


        Select Case ValueUS
            Case Is < 0
                PSCR.Left = ScrollMin
                ScrollLocation = ScrollMin
                ScrollLinkOf.Text = ScrollMin - ScrollRange
                ValueUS = ScrollMin
            Case Is > 100
                ' The right end is the holder width minus the thumb width.
                PSCR.Left = PHOL.Width - PSCR.Width
                ScrollLocation = ScrollMax
                ScrollLinkOf.Text = ScrollMax - ScrollRange
                ValueUS = 100
            Case Else

                Select Case ValueUS
                    Case Is < 0
                        PSCR.Left = ScrollMin
                        ScrollLocation = ScrollMin
                        ScrollLinkOf.Text = ScrollMin - ScrollRange
                        ValueUS = ScrollMin
                    Case Is > 100
                        PSCR.Left = PHOL.Width - PSCR.Width
                        ScrollLocation = ScrollMax
                        ScrollLinkOf.Text = ScrollMax - ScrollRange
                        ValueUS = 100
                    Case Else

                        ' In range, the linked text is written by TmRelease 100 ms later rather
                        ' than here. The timer is not restarted while it runs, so a burst of moves
                        ' writes at most once per interval.
                        If TmRelease.Enabled = False Then
                            TmRelease.Interval = 100
                            TmRelease.Enabled = True
                        End If

                        PSCR.Left = ValueUS
                        ' The groove must repaint because design 1 fills up to PSCR.Left and
                        ' ShowRange draws the value.
                        PSGR.Invalidate()
                        FOCU.Focus()
                End Select

        End Select

L0:

    End Sub

    ''' <summary>
    ''' Sets the position directly: it does not clamp, start TmRelease or touch ScrollLinkOf. If
    ''' ScrollPointOf is still 0, the quotient is infinite or NaN, CInt throws, and the Catch leaves
    ''' the thumb where it was.
    ''' </summary>
    Property ScrollSet As Single

        Get

            Return ScrollLocation

        End Get

        Set(ValueUS As Single)

            Try
                ScrollLocation = ValueUS
                PSCR.Left = CInt(ScrollLocation / ScrollPointOf / 10)
                PSGR.Invalidate()
            Catch ex As Exception
            End Try

        End Set

    End Property

    Sub ScrollMaximum(MaximumOf As Single, MinimumOf As Single, Optional RangeOf As Single = 0)

        On Error Resume Next

        ScrollMax = MaximumOf
        ScrollMin = MinimumOf
        ScrollRange = RangeOf

        Select Case ScrollMax
            Case Is < 1000
                ' For a maximum below 10000, the scale works out to max / 1000, so the maximum
                ' maps to 100 px. A maximum of 10000 or more is left unscaled.
                MaximumOf = MaximumOf / 1000
            Case Is < 10000
                MaximumOf = MaximumOf * 10 / 10000
        End Select

        ' Replace works on the number's text, so a negative factor loses its minus sign.
        MaximumOf = Replace(MaximumOf, "-", "")

        ScrollPointOf = MaximumOf

    End Sub

    ''' <summary>
    ''' A left click focuses the thumb so the wheel and arrow-key handlers receive input.
    ''' </summary>
    Private Sub PSCR_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PSCR.MouseDown

        On Error Resume Next

        Select Case e.Button
            Case MouseButtons.Left
                PSCR.Focus()
        End Select

    End Sub

    Private Sub PSCR_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PSCR.MouseMove

        On Error Resume Next

        Select Case e.Button
            Case MouseButtons.Left
                AsKeyAndScroll = True
                ' e.X is relative to the thumb, so holding the mouse 4 px into the thumb adds
                ' nothing. Each pixel beyond that adds one value unit, not one pixel, per move
                ' event.
                ScrollLocation = ScrollLocation + e.X - 4
                LocationUpdate()
        End Select

    End Sub

    Private Sub PSCR_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PSCR.MouseUp

        On Error Resume Next

        Select Case e.Button
            Case MouseButtons.Left
                PSCR.Focus()
        End Select

    End Sub

    Private Sub PSCR_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PSCR.MouseWheel
        Const HasWheel As Boolean = True

        On Error Resume Next

        If My.Computer.Mouse.WheelExists = HasWheel Then

            ' Only deltas of exactly +120 or -120 move the value, by 10 units per notch. The
            ' string cases are converted for the comparison, and any other delta is ignored.
            Select Case e.Delta
                Case "120"
                    AsKeyAndScroll = True
                    ScrollLocation = ScrollLocation + 10
                    LocationUpdate()
                Case "-120"
                    AsKeyAndScroll = True
                    ScrollLocation = ScrollLocation - 10
                    LocationUpdate()
            End Select

        End If

    End Sub

    Private Sub PSCR_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles PSCR.PreviewKeyDown

        On Error Resume Next

        ' Other keys leave the value unchanged but still run LocationUpdate, which restarts the
        ' focus and release timers.
        Select Case e.KeyCode
            Case Keys.Left
                ScrollLocation -= 1
            Case Keys.Right
                ScrollLocation += 1
        End Select

        AsKeyAndScroll = True
        LocationUpdate()

    End Sub

    ''' <summary>
    ''' A click in the holder does not move the thumb. It only starts TmFocus so the thumb takes
    ''' focus 10 ms later.
    ''' </summary>
    Private Sub PHOL_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PHOL.MouseDown

        On Error Resume Next

        Select Case e.Button
            Case MouseButtons.Left
                If TmFocus.Enabled = True Then Exit Sub
                TmFocus.Interval = 10
                TmFocus.Enabled = True

        End Select

    End Sub

    Private Sub TmFocus_Tick(sender As Object, e As EventArgs) Handles TmFocus.Tick

        On Error Resume Next

        ' One-shot: the timer disables itself before focusing the thumb.
        TmFocus.Enabled = False
        PSCR.Focus()

    End Sub

    Private Sub PSCR_Paint(sender As Object, e As PaintEventArgs) Handles PSCR.Paint

        On Error Resume Next

        e.Graphics.SmoothingMode = SmoothingMode.AntiAlias

        ' For the 11 px thumb, 11 / 2 = 5.5 rounds to even, so PX is 6. Design 1 splits the thumb
        ' into a dark left part and a light right part around that point.
        Dim PX As Integer = (sender.Width / 2 - 0)
        Dim PY As Integer = (sender.Height / 2 - 0)

        Dim myPen As New Pen(Color.FromArgb(frmMain.LineColor.Color.R - 40, frmMain.LineColor.Color.G - 40, frmMain.LineColor.Color.B - 40), 1)

        Select Case DesignCode
            Case 0
                e.Graphics.DrawEllipse(myPen, 1, 3, 8, 8)
            Case 1
                e.Graphics.FillRectangle(myPen.Brush, -1, -1, PX + 1, sender.Height + 3)
                ' Raises each channel by 20, so a channel above 235 makes FromArgb throw and the
                ' rest of this case is skipped.
                myPen = New Pen(Color.FromArgb(frmMain.LineColor.Color.R + 20, frmMain.LineColor.Color.G + 20, frmMain.LineColor.Color.B + 20), 1)
                e.Graphics.FillRectangle(myPen.Brush, PX - 1, -1, sender.Width + 3, sender.Height + 3)
                e.Graphics.DrawImage(My.Resources.XI01V.ToBitmap, -3, -1)
            Case 2

            Case 3

            Case 4

        End Select

    End Sub


    ''' <summary>
    ''' Same as PHOL_MouseDown. The groove fills the holder, so most clicks in the track land here.
    ''' </summary>
    Private Sub PSGR_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PSGR.MouseDown

        On Error Resume Next

        Select Case e.Button
            Case MouseButtons.Left
                If TmFocus.Enabled = True Then Exit Sub
                TmFocus.Interval = 10
                TmFocus.Enabled = True

        End Select

    End Sub

    Private Sub PSGR_Paint(sender As Object, e As PaintEventArgs) Handles PSGR.Paint
        Const ShowTheRange As Boolean = True
        On Error Resume Next

        e.Graphics.SmoothingMode = SmoothingMode.AntiAlias

        Dim PX As Integer = (sender.Width / 2 - 0)
        Dim PY As Integer = (sender.Height / 2 - 0)

        Dim myPen As New Pen(Color.FromArgb(frmMain.LineColor.Color.R + 20, frmMain.LineColor.Color.G + 20, frmMain.LineColor.Color.B + 20), 1)

        Select Case DesignCode
            Case 0

                e.Graphics.DrawLine(myPen, 0, PY, sender.Width, PY)

            Case 1

                e.Graphics.FillRectangle(myPen.Brush, -1, -1, sender.Width, sender.Height + 3)

                myPen = New Pen(Color.FromArgb(frmMain.LineColor.Color.R - 40, frmMain.LineColor.Color.G - 40, frmMain.LineColor.Color.B - 40), 1)
                ' The dark fill runs from the left edge to 2 px past the thumb's left edge,
                ' marking the part of the track already passed.
                e.Graphics.FillRectangle(myPen.Brush, -1, -1, PSCR.Left + 2, sender.Height + 3)

            Case 2

            Case 3

            Case 4

        End Select

        ' ShowTheRange is the constant True, so the text is drawn only when ShowRange is True.
        Select Case ShowRange
            Case ShowTheRange

                myPen.Dispose()
                myPen = New Pen(Color.FromArgb(163, 21, 21))
                Dim txtFlags As TextFormatFlags = TextFormatFlags.EndEllipsis Or TextFormatFlags.HorizontalCenter _
                                                Or TextFormatFlags.NoPrefix
                Dim Segoe As New Font("Segoe UI", 7.25, FontStyle.Bold, GraphicsUnit.Point)
                ' Shows the raw ScrollLocation, not the ScrollRange-offset value written to
                ' ScrollLinkOf.
                TextRenderer.DrawText(e.Graphics, ScrollLocation, Segoe, New Rectangle(0, 1, sender.Width, sender.Height), myPen.Color, txtFlags)
                Segoe.Dispose()
                myPen.Dispose()

        End Select


    End Sub

    ''' <summary>
    ''' Fires once, 100 ms after an in-range move. While frmMain.SettingsWorking is True it does
    ''' nothing, so the linked text stays unchanged. Otherwise it writes the value minus
    ''' ScrollRange, then returns focus to the thumb and clears the flag if AsKeyAndScroll is set,
    ''' or else focuses ScrollLinkOf.
    ''' </summary>
    Private Sub TmRelease_Tick(sender As Object, e As EventArgs) Handles TmRelease.Tick
        Const Working As Boolean = True
        On Error Resume Next

        TmRelease.Enabled = False

        Select Case frmMain.SettingsWorking
            Case Working
            Case Else

                ScrollLinkOf.Text = ScrollLocation - ScrollRange

                Select Case AsKeyAndScroll
                    Case True
                        Select Case Working
                            Case True
                                PSCR.Focus()
                                AsKeyAndScroll = False
                        End Select

                    Case Else
                        ScrollLinkOf.Focus()

                End Select

        End Select

    End Sub

End Class
