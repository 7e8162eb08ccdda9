' Converts between pixels and the ruler unit picked from the menu, keeps the two rulers PRUA and
' PRUB in line with the scrolled holder pHOLD, and scrolls pHOLD with the wheel or by holding a
' mouse button on PSLA to PSLE. RulerShow stores the unit in RulerIndex and RulerText.
' CalculateSize, RulerInfo and PLDA_MouseMove then use it to fill the InfoA to InfoG strings.
' Pressing a scroll control stores a direction in ScrollNavigation and starts TmScroll, whose
' ticks call ScrollDelta until the button is released or the mouse leaves. Mouse moves over PLDA
' are throttled by the one-shot TmRuler, and MoveControl lets Windows drag a child control, then
' keeps it inside PLDA.
Imports System.Drawing.Drawing2D
Imports System.Security.Cryptography
Imports System.Text.RegularExpressions
Imports WIA

Partial Public Class frmMain
    Inherits MetroFramework.Forms.MetroForm

    ''' <summary>
    ''' Returns a string, though the declared type is Object. With CodeOf 0 it turns a value in the
    ''' unit chosen by IndexOf into whole pixels. With CodeOf 1 it turns pixels into the unit chosen
    ''' by RulerOf and shortens the text. Unit codes match RulerShow: 1 pixel, 2 mm, 3 cm, 4 inch, 5
    ''' percent of pDRAW.Width, and 6 to 8 the cm factor times 2, 4 and 1.33. Example: CodeOf 0,
    ''' unit 3 and "2,5" give 2.5 * 39.5 = 98.75, which rounds to 99.
    ''' </summary>
    Public Function CalculateSize(ByVal StringOf As String, ByVal CodeOf As Integer, ByVal IndexOf As Integer, ByVal RulerOf As Integer)
        ' A failed conversion is skipped, so StringOf keeps what it held before the failing line
        ' and is returned as it is.
        On Error Resume Next
        Select Case CodeOf
            Case 0
                Select Case IndexOf
                    Case 2
                        ' Val reads only a dot as the decimal separator, so a comma is turned into
                        ' a dot first; without this, "2,5" would read as 2.
                        StringOf = Replace(StringOf, ",", ".")
                        ' Assigning the Double to a String formats it with the current culture,
                        ' which may put a comma back in.
                        Dim IndexX As String = Val(StringOf) * 39.5 / 10
                        StringOf = IndexX
                    Case 3
                        StringOf = Replace(StringOf, ",", ".")
                        Dim IndexX As String = Val(StringOf) * 39.5
                        StringOf = IndexX
                    Case 4
                        StringOf = Replace(StringOf, ",", ".")
                        Dim IndexX As String = Val(StringOf) * 100
                        StringOf = IndexX
                    Case 5
                        StringOf = Replace(StringOf, ",", ".")
                        ' Example for percent of the drawing width: 50 with pDRAW.Width 800 gives
                        ' 50 * 800 / 100 = 400 pixels.
                        Dim IndexX As String = Val(StringOf) * pDRAW.Width / 100
                        StringOf = IndexX
                    Case 6
                        StringOf = Replace(StringOf, ",", ".")
                        Dim IndexX As String = Val(StringOf) * 39.5 * 2.0
                        StringOf = IndexX
                    Case 7
                        StringOf = Replace(StringOf, ",", ".")
                        Dim IndexX As String = Val(StringOf) * 39.5 * 4.0
                        StringOf = IndexX
                    Case 8
                        StringOf = Replace(StringOf, ",", ".")
                        Dim IndexX As String = Val(StringOf) * 39.5 * 1.33
                        StringOf = IndexX
                    ' Unit 1 is already in pixels and goes straight to the rounding below.
                    Case 1
                End Select
                ' Rounds to whole pixels; CDec parses with the current culture, the same culture
                ' that formatted the string above.
                StringOf = Math.Round(CDec(StringOf))
            Case 1
                ' The reverse direction divides by the same factors. Example: 100 px in unit 2
                ' gives 100 / 39.5 * 10 = 25.316..., which the truncation below cuts to "25.31".
                Select Case RulerOf
                    Case 2
                        StringOf = Replace(StringOf, ",", ".")
                        Dim IndexX As String = Val(StringOf) / 39.5 * 10
                        StringOf = IndexX
                    Case 3
                        StringOf = Replace(StringOf, ",", ".")
                        Dim IndexX As String = Val(StringOf) / 39.5
                        StringOf = IndexX
                    Case 4
                        StringOf = Replace(StringOf, ",", ".")
                        Dim IndexX As String = Val(StringOf) / 100
                        StringOf = IndexX
                    Case 5
                        StringOf = Replace(StringOf, ",", ".")
                        ' This is Double division, so a zero width yields Infinity or NaN rather
                        ' than raising an error.
                        Dim IndexX As String = Val(StringOf) / pDRAW.Width * 100
                        StringOf = IndexX
                    Case 6
                        StringOf = Replace(StringOf, ",", ".")
                        Dim IndexX As String = Val(StringOf) / 39.5 / 2.0
                        StringOf = IndexX
                    Case 7
                        StringOf = Replace(StringOf, ",", ".")
                        Dim IndexX As String = Val(StringOf) / 39.5 / 4.0
                        StringOf = IndexX
                    Case 8
                        StringOf = Replace(StringOf, ",", ".")
                        Dim IndexX As String = Val(StringOf) / 39.5 / 1.33
                        StringOf = IndexX
                    ' Unit 1 leaves the pixel text unchanged apart from the truncation below.
                    Case 1
                End Select
                ' The text is cut, not rounded. When the second character is a comma, four
                ' characters are kept, so "7,5949..." becomes "7,59". Otherwise five are kept, so
                ' "25.316..." becomes "25.31" and "7.5949..." becomes "7.594". Text shorter than
                ' the limit is returned whole.
                Select Case Mid(StringOf, 2, 1)
                    Case ","
                        StringOf = Strings.Left(StringOf, 4)
                    Case Else
                        StringOf = Strings.Left(StringOf, 5)
                End Select
        End Select
        Return StringOf
    End Function

    ''' <summary>
    ''' Switches the ruler unit. It clears every unit checkmark, stores the code, sets the unit
    ''' suffix and rewrites InfoB_Block with pDRAW's size in that unit. It then realigns the rulers
    ''' and starts TmTech and TmRuler if they are idle, so the rulers repaint about 30 ms later.
    ''' </summary>
    Public Sub RulerShow(ByVal CodeOf As Integer)
        On Error Resume Next
        PixelToolStripMenuItem.Checked = False
        MillimeterToolStripMenuItem.Checked = False
        CentimeterToolStripMenuItem.Checked = False
        EnglishInchToolStripMenuItem.Checked = False
        PercentToolStripMenuItem.Checked = False
        To50ToolStripMenuItem.Checked = False
        To25ToolStripMenuItem.Checked = False
        To75ToolStripMenuItem.Checked = False
        ' RulerIndex must be set before the CalculateSize calls below, which read it.
        RulerIndex = CodeOf
        CalculatePixel()
        Select Case RulerIndex
            Case 1
                RulerText = "px"
                PixelToolStripMenuItem.Checked = True
            Case 2
                RulerText = "mm"
                MillimeterToolStripMenuItem.Checked = True
            Case 3
                RulerText = "cm"
                CentimeterToolStripMenuItem.Checked = True
            Case 4
                RulerText = Chr(34)
                EnglishInchToolStripMenuItem.Checked = True
            Case 5
                RulerText = "%"
                PercentToolStripMenuItem.Checked = True
            Case 6
                ' Codes 6 to 8 share the suffix "m", so only the menu checkmark tells them apart.
                RulerText = "m"
                To50ToolStripMenuItem.Checked = True
            Case 7
                RulerText = "m"
                To25ToolStripMenuItem.Checked = True
            Case 8
                RulerText = "m"
                To75ToolStripMenuItem.Checked = True
        End Select
        ' Example in unit 3 with pDRAW 800 by 1000: 800 / 39.5 = 20.253... and 1000 / 39.5 =
        ' 25.316..., giving "20.25, 25.31cm".
        InfoB_Block = CalculateSize(pDRAW.Width, 1, RulerIndex, RulerIndex) & ", " & CalculateSize(pDRAW.Height, 1, RulerIndex, RulerIndex) & RulerText
        RulerPoint = CodeOf
        ScrollUpdate()
        ' A timer is started only when idle, so one already running keeps its current interval and
        ' is not restarted.
        If TmTech.Enabled = True Then
        Else
            TmTech.Interval = 10
            TmTech.Enabled = True
        End If
        If TmRuler.Enabled = True Then
        Else
            TmRuler.Interval = 30
            TmRuler.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Each unit menu item passes its code to RulerShow, and the codes 1 to 8 used here are the
    ''' ones CalculateSize expects.
    ''' </summary>
    Private Sub PixelToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PixelToolStripMenuItem.Click
        On Error Resume Next
        RulerShow(1)
    End Sub

    Private Sub MillimeterToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MillimeterToolStripMenuItem.Click
        On Error Resume Next
        RulerShow(2)
    End Sub

    Private Sub CentimeterToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CentimeterToolStripMenuItem.Click
        On Error Resume Next
        RulerShow(3)
    End Sub

    Private Sub EnglishInchToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles EnglishInchToolStripMenuItem.Click
        On Error Resume Next
        RulerShow(4)
    End Sub

    Private Sub PercentToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PercentToolStripMenuItem.Click
        On Error Resume Next
        RulerShow(5)
    End Sub

    Private Sub To50ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles To50ToolStripMenuItem.Click
        On Error Resume Next
        RulerShow(6)
    End Sub

    Private Sub To25ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles To25ToolStripMenuItem.Click
        On Error Resume Next
        RulerShow(7)
    End Sub

    Private Sub To75ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles To75ToolStripMenuItem.Click
        On Error Resume Next
        RulerShow(8)
    End Sub

    ''' <summary>
    ''' Fires every 100 ms while a scroll control is held, repeating the direction saved by
    ''' ScrollPoint.
    ''' </summary>
    Private Sub TmScroll_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TmScroll.Tick
        On Error Resume Next
        ScrollDelta(ScrollNavigation)
    End Sub

    ''' <summary>
    ''' Saves the scroll direction and starts the repeat timer; the first step comes after one 100
    ''' ms interval, not at the press itself.
    ''' </summary>
    Private Sub ScrollPoint(ByVal IndexOf As Integer)
        On Error Resume Next
        ScrollNavigation = IndexOf
        TmScroll.Interval = 100
        TmScroll.Enabled = True
    End Sub

    ''' <summary>
    ''' Releasing the button or leaving the control stops the repeat. The MouseUp and MouseLeave
    ''' handlers for PSLA to PSLE all do the same thing.
    ''' </summary>
    Private Sub PSLA_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles PSLA.MouseLeave
        On Error Resume Next
        Select Case TmScroll.Enabled
            Case True
                TmScroll.Enabled = False
            Case False
        End Select
    End Sub

    Private Sub PSLA_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PSLA.MouseUp
        On Error Resume Next
        Select Case TmScroll.Enabled
            Case True
                TmScroll.Enabled = False
            Case False
        End Select
    End Sub

    Private Sub PSLB_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles PSLB.MouseLeave
        On Error Resume Next
        Select Case TmScroll.Enabled
            Case True
                TmScroll.Enabled = False
            Case False
        End Select
    End Sub

    Private Sub PSLB_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PSLB.MouseUp
        On Error Resume Next
        Select Case TmScroll.Enabled
            Case True
                TmScroll.Enabled = False
            Case False
        End Select
    End Sub

    Private Sub PSLC_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles PSLC.MouseLeave
        On Error Resume Next
        Select Case TmScroll.Enabled
            Case True
                TmScroll.Enabled = False
            Case False
        End Select
    End Sub

    Private Sub PSLC_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PSLC.MouseUp
        On Error Resume Next
        Select Case TmScroll.Enabled
            Case True
                TmScroll.Enabled = False
            Case False
        End Select
    End Sub

    Private Sub PSLD_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles PSLD.MouseLeave
        On Error Resume Next
        Select Case TmScroll.Enabled
            Case True
                TmScroll.Enabled = False
            Case False
        End Select
    End Sub

    Private Sub PSLD_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PSLD.MouseUp
        On Error Resume Next
        Select Case TmScroll.Enabled
            Case True
                TmScroll.Enabled = False
            Case False
        End Select
    End Sub

    Private Sub PSLE_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles PSLE.MouseLeave
        On Error Resume Next
        Select Case TmScroll.Enabled
            Case True
                TmScroll.Enabled = False
            Case False
        End Select
    End Sub

    Private Sub PSLE_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PSLE.MouseUp
        On Error Resume Next
        Select Case TmScroll.Enabled
            Case True
                TmScroll.Enabled = False
            Case False
        End Select
    End Sub

    ''' <summary>
    ''' A left press starts repeated scrolling. The codes passed to ScrollPoint are PSLA 1, PSLC 2,
    ''' PSLB 3, PSLD 4 and PSLE 5, where 5 resets to the top-left corner.
    ''' </summary>
    Private Sub PSLA_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PSLA.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                ScrollPoint(1)
        End Select
    End Sub

    Private Sub PSLB_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PSLB.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                ScrollPoint(3)
        End Select
    End Sub

    Private Sub PSLC_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PSLC.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                ScrollPoint(2)
        End Select
    End Sub

    Private Sub PSLD_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PSLD.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                ScrollPoint(4)
        End Select
    End Sub

    Private Sub PSLE_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PSLE.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                ScrollPoint(5)
        End Select
    End Sub

    ''' <summary>
    ''' Refreshes the selection readouts; when SelectedOf is -1 it does nothing beyond
    ''' ToolTipShowHide.
    ''' </summary>
    Private Sub RulerInfo()
        On Error Resume Next
        ToolTipShowHide()
        Select Case Guardian.SelectedOf
            Case Is <> -1
                ' PointBase is read at SelectedOf + 1, while PRUX_Paint reads ObjectBase at
                ' SelectedOf. The record is split on "|", and its first field goes into
                ' InfoG_Block.
                Dim TextX() As String = Split(Guardian.PointBase(Guardian.SelectedOf + 1), "|")
                ' Each field is converted to Integer; a non-numeric or missing field raises an
                ' error that On Error Resume Next skips.
                Dim PointA As Integer = TextX(0), PointB As Integer = TextX(1), PointC As Integer = TextX(2), PointD As Integer = TextX(3)
                Select Case StateOf
                    ' In state 5, InfoC_Block and InfoD_Block keep their previous text.
                    Case 5
                    Case Else
                        InfoC_Block = LOTA.Text & ", " & LOTB.Text & RulerText
                        InfoD_Block = LOTC.Text & ", " & LOTD.Text & RulerText
                End Select
                ' The position is shown one-based, so SelectedOf 0 gives "1c".
                InfoE_Block = Guardian.SelectedOf + 1 & "c"
                InfoG_Block = "id" & TextX(0)
                InfoF_Block = Guardian.ObjectBase.Count & "e"
                PRUA.Invalidate()
                PRUB.Invalidate()
        End Select
    End Sub

    ''' <summary>
    ''' Only deltas of exactly +120 and -120 scroll, by one 60-pixel step; any other delta is
    ''' ignored. The comparison with a string works through implicit conversion.
    ''' </summary>
    Private Sub pDRAW_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pDRAW.MouseWheel
        On Error Resume Next
        Select Case My.Computer.Mouse.WheelExists
            Case Is = True
                Select Case e.Delta
                    Case Is = "120"
                        ScrollDelta(1)
                    Case Is = "-120"
                        ScrollDelta(2)
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Moves pHOLD by 60 pixels per call. Code 1 moves it down toward Top 0, 2 up, 3 left, 4 right
    ''' toward Left 0, and 5 back to the origin.
    ''' </summary>
    Private Sub ScrollDelta(ByVal DeltaOf As Integer)
        On Error Resume Next
        Select Case DeltaOf
            Case 1
                ' Top is zero or negative while scrolled. Example: Top -100 becomes -40, then 20,
                ' and the next call sees 20 > 1 and snaps it to 0.
                Select Case pHOLD.Top
                    Case 0
                        pHOLD.Top = 0
                    Case Is > 1
                        pHOLD.Top = 0
                    Case Else
                        pHOLD.Top += 60
                        ScrollUpdate()
                End Select
            Case 2
                ' Scrolls only while pHOLD's bottom edge is at or below PLDA's. Example with pHOLD
                ' 1000 high and PLDA 600: Top steps 0, -60, ..., -360, -420, then 1000 - 420 = 580
                ' < 600 stops, so the last step can pass the edge by up to 60 pixels.
                Select Case (pHOLD.Height + pHOLD.Top) < PLDA.Height
                    Case Is = True
                        Exit Sub
                    Case Is = False
                        pHOLD.Top -= 60
                        ScrollUpdate()
                End Select
            Case 3
                ' Scrolling left is blocked when pHOLD is narrower than PLDA, and otherwise once
                ' pHOLD's right edge lies inside PLDA.
                Select Case pHOLD.Width < PLDA.Width
                    Case Is = True
                        Exit Sub
                    Case Is = False
                        Select Case (pHOLD.Width + pHOLD.Left) < PLDA.Width
                            Case Is = True
                                Exit Sub
                            Case Is = False
                                pHOLD.Left -= 60
                                ScrollUpdate()
                        End Select
                End Select
            Case 4
                ' Same pattern as code 1 on the Left axis: a positive Left left by a 60-pixel step
                ' is snapped to 0 on the next call.
                Select Case pHOLD.Left
                    Case 0
                        pHOLD.Left = 0
                    Case Is > 1
                        pHOLD.Left = 0
                    Case Else
                        pHOLD.Left += 60
                        ScrollUpdate()
                End Select
            Case 5
                pHOLD.Left = 0
                pHOLD.Top = 0
                ScrollUpdate()
        End Select
    End Sub

    ''' <summary>
    ''' Paints the corner box where the rulers meet. The background is filled with the form's
    ''' BackColor through a Pen's Brush, with one pixel of slack on each side.
    ''' </summary>
    Private Sub PRUX_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PRUX.Paint
        On Error Resume Next
        e.Graphics.SmoothingMode = SmoothingMode.HighQuality
        Dim NorTheaP As New Pen(Color.FromArgb(BackColor.R, BackColor.G, BackColor.B))
        e.Graphics.FillRectangle(NorTheaP.Brush, -1, -1, sender.Width + 2, sender.Height + 2)
        NorTheaP.Dispose()
        Select Case Guardian.SelectedOf
            Case -1
            Case Else
                Dim TextX() As String = Split(Guardian.ObjectBase(Guardian.SelectedOf), "|")
                ' With AD01 checked, the sum of fields 4 and 7 of the selected record is
                ' subtracted from reference positions chosen by pDRAW.Height. Example at height
                ' 830 with a sum of 150: 380 - 150 = 230 is shown. With a sum of 500, 380 - 500 =
                ' -120 is below -80, so 793 - 500 = 293 is shown instead.
                Select Case AD01ToolStripMenuItem.Checked
                    Case Is = True
                        Dim PointA As Integer = 380, PointB As Integer = 795
                        ' Val yields 0 for a non-numeric field, so such a field counts as zero in
                        ' the sum.
                        Dim TheaTextA As Integer = Val(TextX(4)) + Val(TextX(7))
                        Select Case pDRAW.Height
                            Case 830
                                PointA = 380 : PointB = 793
                            Case 1175
                                PointA = 550 : PointB = 1134
                        End Select
                        Dim PointAA As Integer = PointA - TheaTextA
                        Dim PointBB As Integer = PointB - TheaTextA
                        Dim TheaTextX As String = PointAA
                        Select Case PointAA
                            Case Is < -80
                                TheaTextX = PointBB
                        End Select
                        Dim TheaPen As New Pen(Color.FromArgb(184, 0, 40))
                        Dim TheaFo As New Font("Segoe UI", 7, FontStyle.Bold, GraphicsUnit.Point)
                        e.Graphics.DrawString(TheaTextX, TheaFo, TheaPen.Brush, 0, 2)
                        TheaFo.Dispose() : TheaPen.Dispose()
                End Select
        End Select
        ' The two lines form an L at the box's inner corner and are drawn whatever the selection.
        e.Graphics.DrawLine(LineColor, 18, 17, 30, 17)
        e.Graphics.DrawLine(LineColor, 17, 18, 17, 30)
    End Sub

    ''' <summary>
    ''' Clicking PLDA clears PaperResize, starts TmFocus at 200 ms and realigns the rulers.
    ''' </summary>
    Private Sub PLDA_Click(ByVal sender As Object, ByVal e As EventArgs) Handles PLDA.Click
        On Error Resume Next
        PaperResize = 0
        TmFocus.Interval = 200
        TmFocus.Enabled = True
        ScrollUpdate()
    End Sub

    Private Sub PLDA_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PLDA.Paint
        On Error Resume Next
    End Sub

    Private Sub PLDA_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PLDA.MouseDoubleClick
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                ObjectHandle()
        End Select
    End Sub

    ''' <summary>
    ''' Clears the selection on any button but the right one, and only while TmPixel is idle.
    ''' MouseDown runs the same steps first, and this handler also calls ToolTipShowHide directly.
    ''' TmFocus is started for every button, including the right.
    ''' </summary>
    Private Sub PLDA_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PLDA.MouseClick
        On Error Resume Next
        Select Case TmPixel.Enabled
            Case False
                Select Case e.Button
                    Case Windows.Forms.MouseButtons.Right
                    Case Else
                        ' SelectedOf -1 is the no-selection value that RulerInfo and PRUX_Paint
                        ' test.
                        Guardian.SelectedOf = -1
                        ThumbnailShow = False
                        PIMG.Invalidate()
                        Guardian.CheckBase.Clear()
                        GraphicsUpdate()
                        MoveObject = False
                        PRUX.Invalidate()
                        pDRAW.Invalidate()
                        ToolTipShowHide()
                        Select Case CHLC.Checked
                            Case True
                                ' With SelectedOf now -1, RulerInfo only refreshes the tooltip.
                                RulerInfo()
                        End Select
                End Select
                TmFocus.Interval = 200
                TmFocus.Enabled = True
        End Select
    End Sub

    Private Sub PLDA_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PLDA.MouseDown
        On Error Resume Next
        Select Case TmPixel.Enabled
            Case False
                Select Case e.Button
                    Case Windows.Forms.MouseButtons.Right
                    Case Else
                        Guardian.SelectedOf = -1
                        ThumbnailShow = False
                        PIMG.Invalidate()
                        Guardian.CheckBase.Clear()
                        GraphicsUpdate()
                        MoveObject = False
                        PRUX.Invalidate()
                        pDRAW.Invalidate()
                        Select Case CHLC.Checked
                            Case True
                                RulerInfo()
                        End Select
                End Select
                TmFocus.Interval = 200
                TmFocus.Enabled = True
        End Select
    End Sub

    ''' <summary>
    ''' Cursor handling runs on every move, but the readout is throttled. While TmRuler is running
    ''' the move is ignored, so InfoA_Block, xRuler and yRuler change at most once per 30 ms tick.
    ''' </summary>
    Private Sub PLDA_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PLDA.MouseMove
        On Error Resume Next
        CursorsHandle(sender, e)
        If TmRuler.Enabled = True Then Exit Sub
        ' The position is measured from pDRAW's Left and Top, then converted to the current unit.
        ' Example: e.X 150 with pDRAW.Left 50 in unit 1 gives "100".
        InfoA_Block = CalculateSize(e.X - pDRAW.Left, 1, RulerIndex, RulerIndex) & ", " & CalculateSize(e.Y - pDRAW.Top, 1, RulerIndex, RulerIndex) & RulerText
        xRuler = e.X - pDRAW.Left : yRuler = e.Y - pDRAW.Top
        TmRuler.Interval = 30 : TmRuler.Enabled = True
    End Sub

    ''' <summary>
    ''' Keeps the rulers in step with pHOLD: PRUA.Left and PRUB.Top follow pHOLD's position plus 24
    ''' pixels.
    ''' </summary>
    Private Sub ScrollUpdate()
        On Error Resume Next
        Dim HLeft As Integer = pHOLD.Left : Dim HTop As Integer = pHOLD.Top
        PRUA.Left = HLeft + 24
        PRUB.Top = HTop + 24
        ' The Static variables keep pHOLD's previous position between calls, starting at 0, 0.
        ' Each size change equals the offset change, so the far edge of the ruler stays put.
        ' Example: Left going from 0 to -60 moves PRUA.Left to -36 and widens PRUA by 60.
        Static LastLeft As Integer, LastTop As Integer
        PRUA.Width -= HLeft - LastLeft : PRUB.Height -= HTop - LastTop
        LastLeft = HLeft : LastTop = HTop
        ' Pending messages are processed so the moved rulers repaint before pDRAW takes focus.
        ' WinForms sends MouseWheel to the focused control, so wheel scrolling keeps reaching
        ' pDRAW_MouseWheel.
        Application.DoEvents()
        pDRAW.Focus()
    End Sub

    ''' <summary>
    ''' The timer is one-shot because it disables itself before repainting. Each start by RulerShow
    ''' or PLDA_MouseMove therefore gives a single repaint of both rulers and PBUI.
    ''' </summary>
    Private Sub TmRuler_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TmRuler.Tick
        On Error Resume Next
        TmRuler.Enabled = False
        PRUA.Invalidate()
        PRUB.Invalidate()
        PBUI.Invalidate()
    End Sub

#Region "Move Control-Method"

    ''' <summary>
    ''' Drags ObjOf with the left button, while Obj is the control that received the mouse event.
    ''' Unless FreeMove is True, the dropped position is clamped inside PLDA with a 10-pixel margin.
    ''' </summary>
    Public Sub MoveControl(ByVal Obj As Object, ByVal ObjOf As Object, ByVal e As System.Windows.Forms.MouseEventArgs, Optional ByVal FreeMove As Boolean = False)
        On Error Resume Next
        Select Case e.Button
            Case MouseButtons.Left
                ObjOf.BringToFront()
                ' Obj gives up mouse capture first so the synthetic non-client press can start the
                ' move loop.
                Obj.Capture = False
                ' With the hit-test code HTCAPTION the default window procedure treats this press
                ' as a title-bar drag and Windows moves ObjOf itself. The call returns only when
                ' the button is released.
                Dim m As Message = Message.Create(ObjOf.Handle, WM_NCLBUTTONDOWN, New IntPtr(HTCAPTION), IntPtr.Zero)
                Me.DefWndProc(m)
                Select Case FreeMove
                    Case Is = True
                    Case Else
                        ' The right and bottom checks run after the left and top ones, so they win
                        ' when ObjOf is larger than PLDA. Example: PLDA is 800 wide and a 200-wide
                        ' ObjOf is dropped at Left 700; 900 > 800, so Left becomes 800 - 200 - 10
                        ' = 590.
                        Select Case ObjOf.Left < 10
                            Case True : ObjOf.Left = 10
                        End Select
                        Select Case ObjOf.Top < 10
                            Case True : ObjOf.Top = 10
                        End Select
                        Select Case ObjOf.Left + ObjOf.Width > PLDA.Width
                            Case True : ObjOf.Left = PLDA.Width - ObjOf.Width - 10
                        End Select
                        Select Case ObjOf.Top + ObjOf.Height > PLDA.Height
                            Case True : ObjOf.Top = PLDA.Height - ObjOf.Height - 10
                        End Select
                End Select
        End Select
    End Sub

#End Region

End Class
