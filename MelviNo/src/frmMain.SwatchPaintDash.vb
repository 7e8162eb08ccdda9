' Draws the round colour swatches and the numbered dash-style buttons, and turns clicks on the
' dash buttons and the gradient grid into style choices. Each swatch and dash button has a Paint
' handler that passes a fixed index to one shared drawing routine. That routine compares the index
' with the current selection, ColorIndex or DashOfStyle, to decide whether to draw the highlight
' ring. A dash click stores the new DashOfStyle, calls UpdateOf(1) and repaints all five buttons.
' A gradient click turns the mouse position into a cell index, sets GradientIndex and
' GradientStyle, and resets HatchIndex.
Imports System.Drawing.Drawing2D

Partial Public Class frmMain
    Inherits MetroFramework.Forms.MetroForm

#Region "Color Box"

    'Color

    Private Sub DrawColorBox(sender As Object, e As PaintEventArgs, ByVal CodeOf As Integer)
        ' With On Error Resume Next, a failing statement is skipped and drawing goes on. Sender is
        ' an untyped Object, so Parent, Width and BackColor are resolved by late binding when the
        ' code runs.
        On Error Resume Next
        e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
        e.Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
        ' Rebuilding the colour from R, G and B alone gives an opaque copy of the parent's
        ' background. The fill reaches one pixel past every edge, so the corners outside the
        ' circle match the container.
        Dim BorderColor As Pen = New Pen(Color.FromArgb(CInt(sender.Parent.BackColor.R), CInt(sender.Parent.BackColor.G), CInt(sender.Parent.BackColor.B)))
        e.Graphics.FillRectangle(BorderColor.Brush, -1, -1, sender.Width + 2, sender.Height + 2)
        BorderColor.Dispose()
        BorderColor = New Pen(Color.FromArgb(CInt(sender.BackColor.R), CInt(sender.BackColor.G), CInt(sender.BackColor.B)))
        ' The swatch colour is the control's own BackColor, drawn as a disc inset by 2 pixels. For
        ' example, a 20x20 control gets a disc at (2,2) that is 15x15.
        e.Graphics.FillEllipse(BorderColor.Brush, 2, 2, sender.Width - 5, sender.Height - 5)
        BorderColor.Dispose()
        BorderColor = New Pen(Color.FromArgb(CInt(sender.Parent.BackColor.R), CInt(sender.Parent.BackColor.G), CInt(sender.Parent.BackColor.B)))
        ' A one-pixel ring in the parent colour separates the disc from the outer outline drawn
        ' next.
        e.Graphics.DrawEllipse(BorderColor, 1, 1, sender.Width - 3, sender.Height - 3)
        BorderColor.Dispose()
        ' Each Case expression is evaluated when the control paints. Only the swatch whose code
        ' equals ColorIndex at that moment gets the amber outline, and every other swatch takes
        ' Case Else.
        Select Case CodeOf
            Case ColorIndex
                BorderColor = New Pen(Color.FromArgb(254, 184, 10))
                e.Graphics.DrawEllipse(BorderColor, 0, 0, sender.Width - 1, sender.Height - 1)
                BorderColor.Dispose()
            Case Else
                ' LineColor is used here but not disposed, unlike the pens this method creates
                ' itself.
                e.Graphics.DrawEllipse(LineColor, 0, 0, sender.Width - 1, sender.Height - 1)
        End Select
    End Sub

    ''' <summary>
    ''' Code -1 means PCOX gets the amber outline only when ColorIndex is -1.
    ''' </summary>
    Private Sub PCOX_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PCOX.Paint
        On Error Resume Next
        DrawColorBox(sender, e, -1)
    End Sub
    ''' <summary>
    ''' PCOA through PCON pass 0 to 13 in letter order, so that order decides which swatch matches
    ''' each ColorIndex value.
    ''' </summary>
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
    Private Sub PCOF_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PCOF.Paint
        On Error Resume Next
        DrawColorBox(sender, e, 5)
    End Sub
    Private Sub PCOG_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PCOG.Paint
        On Error Resume Next
        DrawColorBox(sender, e, 6)
    End Sub
    Private Sub PCOH_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PCOH.Paint
        On Error Resume Next
        DrawColorBox(sender, e, 7)
    End Sub
    Private Sub PCOI_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PCOI.Paint
        On Error Resume Next
        DrawColorBox(sender, e, 8)
    End Sub
    Private Sub PCOJ_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PCOJ.Paint
        On Error Resume Next
        DrawColorBox(sender, e, 9)
    End Sub
    Private Sub PCOK_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PCOK.Paint
        On Error Resume Next
        DrawColorBox(sender, e, 10)
    End Sub
    Private Sub PCOL_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PCOL.Paint
        On Error Resume Next
        DrawColorBox(sender, e, 11)
    End Sub
    Private Sub PCOM_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PCOM.Paint
        On Error Resume Next
        DrawColorBox(sender, e, 12)
    End Sub
    Private Sub PCON_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PCON.Paint
        On Error Resume Next
        DrawColorBox(sender, e, 13)
    End Sub

#End Region

#Region "Dash"
    Private Sub PDRA_MouseDown(sender As Object, e As MouseEventArgs) Handles PDRA.MouseDown
        On Error Resume Next
        ' Only the left button acts. Any other button matches no Case and does nothing.
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                ' DashOfStyle is set before UpdateOf and before the repaint, so both see the new
                ' style.
                DashOfStyle = 0
                UpdateOf(1)
                ' All five buttons are invalidated, not just the clicked one, so the button that
                ' was selected before loses its ring.
                PDRA.Invalidate()
                PDRB.Invalidate()
                PDRC.Invalidate()
                PDRD.Invalidate()
                PDRE.Invalidate()
        End Select
    End Sub
    Private Sub PDRB_MouseDown(sender As Object, e As MouseEventArgs) Handles PDRB.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                DashOfStyle = 1
                UpdateOf(1)
                PDRA.Invalidate()
                PDRB.Invalidate()
                PDRC.Invalidate()
                PDRD.Invalidate()
                PDRE.Invalidate()
        End Select
    End Sub
    Private Sub PDRC_MouseDown(sender As Object, e As MouseEventArgs) Handles PDRC.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                DashOfStyle = 2
                UpdateOf(1)
                PDRA.Invalidate()
                PDRB.Invalidate()
                PDRC.Invalidate()
                PDRD.Invalidate()
                PDRE.Invalidate()
        End Select
    End Sub
    Private Sub PDRD_MouseDown(sender As Object, e As MouseEventArgs) Handles PDRD.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                DashOfStyle = 3
                UpdateOf(1)
                PDRA.Invalidate()
                PDRB.Invalidate()
                PDRC.Invalidate()
                PDRD.Invalidate()
                PDRE.Invalidate()
        End Select
    End Sub
    Private Sub PDRE_MouseDown(sender As Object, e As MouseEventArgs) Handles PDRE.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                DashOfStyle = 4
                UpdateOf(1)
                PDRA.Invalidate()
                PDRB.Invalidate()
                PDRC.Invalidate()
                PDRD.Invalidate()
                PDRE.Invalidate()
        End Select
    End Sub


    ''' <summary>
    ''' Two layers are drawn: a ring when IndexOf equals DashOfStyle, then the button number centred
    ''' on top, so the number stays visible over the ring.
    ''' </summary>
    Private Sub DrawDashMethod(ByVal sender As Object, ByVal e As PaintEventArgs, ByVal IndexOf As Integer)
        On Error Resume Next
        e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
        e.Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
        Dim PicWidth As Integer = CInt(sender.Width)
        Dim PicHeight As Integer = CInt(sender.Height)

        Dim BorderColor As Pen
        Select Case IndexOf
            ' There is no Case Else, so buttons that are not selected show only their number. The
            ' ring uses StyleColor's RGB with full opacity and a 2-pixel width.
            Case DashOfStyle
                BorderColor = New Pen(Color.FromArgb(CInt(StyleColor.Color.R), CInt(StyleColor.Color.G), CInt(StyleColor.Color.B)), 2)
                e.Graphics.DrawEllipse(BorderColor, 1, 1, sender.Width - 3, sender.Height - 3)
                BorderColor.Dispose()
        End Select

        Dim FontLineInColerColor As Pen = New Pen(Color.FromArgb(51, 51, 51))
        Dim FontLineInFlags As TextFormatFlags = TextFormatFlags.EndEllipsis Or TextFormatFlags.HorizontalCenter Or TextFormatFlags.NoPrefix Or TextFormatFlags.VerticalCenter
        Dim FontLineInFont As Font = New Font("Arial", 8.25, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point)
        ' The label is one-based: index 0 shows "1" and index 4 shows "5". The text is centred
        ' both ways in a box that starts at (1,1).
        TextRenderer.DrawText(e.Graphics, CStr(IndexOf + 1), FontLineInFont, New Rectangle(1, 1, sender.Width - 1, sender.Height - 1), FontLineInColerColor.Color, FontLineInFlags)
        FontLineInFont.Dispose()
        FontLineInColerColor.Dispose()
    End Sub

    ''' <summary>
    ''' The fixed indices 0 to 4 match the DashOfStyle values set by the MouseDown handlers above.
    ''' </summary>
    Private Sub PDRA_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PDRA.Paint
        On Error Resume Next
        DrawDashMethod(sender, e, 0)
    End Sub
    Private Sub PDRB_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PDRB.Paint
        On Error Resume Next
        DrawDashMethod(sender, e, 1)
    End Sub
    Private Sub PDRC_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PDRC.Paint
        On Error Resume Next
        DrawDashMethod(sender, e, 2)
    End Sub
    Private Sub PDRD_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PDRD.Paint
        On Error Resume Next
        DrawDashMethod(sender, e, 3)
    End Sub
    Private Sub PDRE_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PDRE.Paint
        On Error Resume Next
        DrawDashMethod(sender, e, 4)
    End Sub

#End Region

    'Style
    Private Sub pGradient_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pGradient.MouseDown
        On Error Resume Next
        Dim ijp As Integer
        Dim iqp As Integer
        Dim irp As Integer
        Dim isp As Integer
        Dim itp As Integer
        Dim ijq As Integer
        ' Moving half a cell back before Round makes the rounding behave like flooring into cells.
        ' For example, with GradientBody 20 and X=45: 45-10=35, 35/20=1.75, which rounds to column
        ' 2. X=0 gives -0.5, and banker's rounding turns that into column 0.
        ijp = e.X - GradientBody / 2
        iqp = Math.Round(ijp / GradientBody)
        ' The row is found the same way from Y.
        irp = e.Y - GradientBody / 2
        isp = Math.Round(irp / GradientBody)
        ' The number of columns is the control width divided by the cell size, then rounded. A
        ' click at or past the last column exits here.
        itp = Math.Round(sender.Width / GradientBody)
        If iqp >= itp Then Exit Sub
        ' The cells are numbered row by row. For example, with 6 columns, row 1 and column 2 give
        ' cell 1*6+2=8.
        ijq = isp * itp + iqp
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                Select Case ijq
                    ' Case -1 is matched on purpose and does nothing. Only cells 0 to 16 are
                    ' accepted, and any higher index falls through with no change.
                    Case -1
                    Case 0 To 16
                        ' HatchIndex is reset to -1 whenever a gradient cell is chosen.
                        HatchIndex = -1
                        GradientIndex = ijq
                        ' Invalidate only queues a repaint. GradientStyle and UpdateOf therefore
                        ' run before the grid is redrawn.
                        sender.Invalidate()
                        GradientStyle = GradientIndex
                        UpdateOf(1)
                End Select
        End Select
    End Sub
End Class
