' Owner-drawn title strips act as draggable, closable headers for the form's floating tool panels,
' each strip paired with the panel named after it (PPIM with PNIM, PPCL with PNCL and so on). Each
' strip paints itself through ToolTopDraw. A mouse-down is then hit-tested on its X coordinate:
' the rightmost band hides the panel, the band to its left does nothing or cycles the panel
' height, and anywhere else starts a drag through MoveControl. A click focuses the panel and
' raises it above sibling controls. The panel Paint handlers only outline their panel in the same
' gray as the strip border.
Partial Public Class frmMain
    Inherits MetroFramework.Forms.MetroForm

    ''' <summary>
    ''' Paints a strip the size of Obj: a flat light fill, the caption at x=5, an "m" glyph when
    ''' AndAlsoMinimize is True, an "x" glyph near the right edge, and a gray outline drawn last so
    ''' it sits over the text. Obj is late-bound, so any control with Width and Height works. With
    ''' On Error Resume Next, a failing step is skipped and drawing goes on.
    ''' </summary>
    Private Sub ToolTopDraw(ByVal Obj As Object, ByVal g As Graphics, ByVal TextOf As String, ByVal AndAlsoMinimize As Boolean)
        On Error Resume Next
        g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        Dim bc As Pen
        bc = New Pen(Color.FromArgb(242, 242, 242))
        ' The rectangle starts at -1 and is one pixel larger than the control, so the fill reaches
        ' every edge pixel.
        Dim r As New Rectangle(-1, -1, Obj.Width + 1, Obj.Height + 1)
        ' Both gradient colors are the same, so the vertical gradient gives a flat fill.
        Dim pb As New Drawing2D.LinearGradientBrush(r, Color.FromArgb(248, 248, 248), Color.FromArgb(248, 248, 248), Drawing2D.LinearGradientMode.Vertical)
        g.FillRectangle(pb, r)
        Dim b As Pen
        b = New Pen(Color.FromArgb(51, 51, 51))
        Dim fm As TextFormatFlags
        ' EndEllipsis trims a caption too long for the strip, NoPrefix shows "&" literally instead
        ' of as a mnemonic underline, and VerticalCenter centres the text in the strip height.
        fm = TextFormatFlags.EndEllipsis Or TextFormatFlags.NoPrefix Or TextFormatFlags.VerticalCenter
        Dim fn As Font
        fn = New Font("Segoe UI Semibold", 8.25!, FontStyle.Bold, GraphicsUnit.Point)
        TextRenderer.DrawText(
            g, TextOf, fn, New Rectangle(5, 0, Obj.Width - 1, Obj.Height - 1), b.Color, fm
        )
        ' The "m" glyph sits 32 pixels from the right edge, over the band that the MouseDown
        ' handlers test as Width-32 to Width-22.
        Select Case AndAlsoMinimize
            Case True
                TextRenderer.DrawText(
            g, "m", fn, New Rectangle(Obj.Width - 32, 0, Obj.Width - 24, Obj.Height - 1), b.Color, fm
        )
        End Select
        ' The "x" glyph sits 16 pixels from the right edge, over the close band Width-15 to
        ' Width-5.
        TextRenderer.DrawText(
            g, "x", fn, New Rectangle(Obj.Width - 16, 0, Obj.Width - 5, Obj.Height - 1), b.Color, fm
        )
        Dim u As Pen
        u = New Pen(Color.FromArgb(155, 155, 155))
        ' Width-1 and Height-1 keep the one-pixel outline inside the control, because
        ' DrawRectangle paints its right and bottom edges on those coordinates.
        g.DrawRectangle(u, 0, 0, Obj.Width - 1, Obj.Height - 1)
        pb.Dispose()
        bc.Dispose()
        b.Dispose()
        u.Dispose()
        fn.Dispose()
    End Sub
    ''' <summary>
    ''' Clicking the strip gives focus to its panel and raises it above overlapping controls.
    ''' </summary>
    Private Sub PPIM_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PPIM.Click
        On Error Resume Next
        PNIM.Focus()
        PNIM.BringToFront()
    End Sub
    Private Sub PPIM_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PPIM.MouseDown
        On Error Resume Next
        ' The bands are tested in order and do not overlap. For a 200-pixel strip, X 168 to 178 is
        ' the minimize band and 185 to 195 closes. The gap 179 to 184, or any other X, starts a
        ' drag.
        Select Case e.X
            Case sender.Width - 32 To sender.Width - 22
                ' Minimization
            Case sender.Width - 15 To sender.Width - 5
                ' Unchecking the menu item keeps the menu toggle in step with the hidden panel.
                ImageToolboxToolStripMenuItem.Checked = False
                PNIM.Visible = False
            Case Else
                ' MoveControl gets the strip as the grip and the panel as the control, so dragging
                ' the header moves the whole panel.
                MoveControl(sender, PNIM, e, False)
                PNIM.BringToFront()
        End Select
    End Sub
    Private Sub PPIM_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PPIM.Paint
        On Error Resume Next
        ' An empty caption is passed because the strip shows an icon instead, drawn at (5,4) where
        ' the caption would start.
        ToolTopDraw(sender, e.Graphics, "", False)
        ' ToBitmap yields a new bitmap on each paint, so it is disposed right after drawing.
        Dim ic As Bitmap = My.Resources.Resources.XB001A.ToBitmap
        e.Graphics.DrawImage(ic, 5, 4)
        ic.Dispose()
    End Sub
    Private Sub PNIM_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PNIM.Paint
        On Error Resume Next
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        Dim c As Pen
        c = New Pen(Color.FromArgb(155, 155, 155))
        ' The panel is outlined in the same gray as the strip border, so strip and panel read as
        ' one frame.
        e.Graphics.DrawRectangle(c, 0, 0, sender.Width - 1, sender.Height - 1)
        c.Dispose()
    End Sub
    Private Sub PPCL_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PPCL.Click
        On Error Resume Next
        PNCL.Focus()
        PNCL.BringToFront()
    End Sub
    Private Sub PPCL_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PPCL.MouseDown
        On Error Resume Next
        Select Case e.X
            Case sender.Width - 32 To sender.Width - 22
                ' Minimization
            Case sender.Width - 15 To sender.Width - 5
                ' The menu item is unchecked before PNCL is hidden, the same close behaviour as
                ' the image panel.
                ColorToolboxToolStripMenuItem.Checked = False
                PNCL.Visible = False
            Case Else
                MoveControl(sender, PNCL, e, False)
                PNCL.BringToFront()
        End Select
    End Sub
    Private Sub PPCL_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PPCL.Paint
        On Error Resume Next
        ToolTopDraw(sender, e.Graphics, "", False)
        Dim ic As Bitmap = My.Resources.Resources.XB001F.ToBitmap
        e.Graphics.DrawImage(ic, 5, 4)
        ic.Dispose()
    End Sub
    Private Sub PNCL_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PNCL.Paint
        On Error Resume Next
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        Dim c As Pen
        c = New Pen(Color.FromArgb(155, 155, 155))
        e.Graphics.DrawRectangle(c, 0, 0, sender.Width - 1, sender.Height - 1)
    End Sub
    Private Sub PPZO_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PPZO.Click
        On Error Resume Next
        PNZO.Focus()
        PNZO.BringToFront()
    End Sub
    Private Sub PPZO_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PPZO.DoubleClick
        On Error Resume Next
    End Sub
    Private Sub PPZO_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PPZO.MouseDown
        On Error Resume Next
        Select Case e.X
            Case sender.Width - 32 To sender.Width - 22
                ' Minimization
            Case sender.Width - 15 To sender.Width - 5
                ' Closing the zoom panel also resets the form fields StateOf and xZoom to 0, so
                ' hiding it changes more than the display.
                PNZO.Visible = False
                StateOf = 0
                xZoom = 0
            Case Else
                MoveControl(sender, PNZO, e, False)
                PNZO.BringToFront()
        End Select
    End Sub
    Private Sub PPZO_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PPZO.Paint
        On Error Resume Next
        ' Each checked zoom item repaints the whole strip with its own text. If several are
        ' checked, the last one drawn shows, with Zoom300 over Zoom200 over Zoom100. If none is
        ' checked, the strip is not painted at all.
        Select Case Zoom100ToolStripMenuItem.Checked
            Case True
                ToolTopDraw(sender, e.Graphics, Zoom100ToolStripMenuItem.Text, False)
        End Select
        Select Case Zoom200ToolStripMenuItem.Checked
            Case True
                ToolTopDraw(sender, e.Graphics, Zoom200ToolStripMenuItem.Text, False)
        End Select
        Select Case Zoom300ToolStripMenuItem.Checked
            Case True
                ToolTopDraw(sender, e.Graphics, Zoom300ToolStripMenuItem.Text, False)
        End Select
    End Sub
    Private Sub PNZO_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PNZO.Paint
        On Error Resume Next
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        Dim c As Pen
        c = New Pen(Color.FromArgb(155, 155, 155))
        e.Graphics.DrawRectangle(c, 0, 0, sender.Width - 1, sender.Height - 1)
    End Sub
    Private Sub PPSN_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PPSN.Click
        On Error Resume Next
        PNSN.Focus()
        PNSN.BringToFront()
    End Sub
    Private Sub PPSN_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PPSN.DoubleClick
        On Error Resume Next
    End Sub
    Private Sub PPSN_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PPSN.MouseDown
        On Error Resume Next
        Select Case e.X
            Case sender.Width - 32 To sender.Width - 22
                ' Height cycles 24 to 170 to 394 and back to 24. Any height outside that cycle
                ' falls to 24, the collapsed size.
                Select Case PNSN.Height
                    Case 24
                        PNSN.Height = 170
                    Case 170
                        PNSN.Height = 394
                    Case Else
                        PNSN.Height = 24
                End Select
                ' UStyle2 is refitted to the space below the strip, one pixel in from each side.
                ' For example, with PNSN 170 high and a 24-pixel strip, it gets 170 - 24 - 2 = 144
                ' pixels of height.
                UStyle2.Left = 1
                UStyle2.Top = PPSN.Top + PPSN.Height + 1
                UStyle2.Width = PNSN.Width - 2
                UStyle2.Height = PNSN.Height - PPSN.Height - 2
            Case sender.Width - 15 To sender.Width - 5
                PNSN.Visible = False
            Case Else
                MoveControl(sender, PNSN, e, False)
                PNSN.BringToFront()
        End Select
    End Sub
    Private Sub PPSN_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PPSN.Paint
        On Error Resume Next
        ' A VariantIndex of -1 shows the bare caption. Otherwise the zero-based index is shown
        ' one-based, so index 2 gives the caption followed by " (3)". AndAlsoMinimize is True
        ' because this strip's minimize band cycles the panel height.
        Select Case UStyle2.VariantIndex
            Case Is = -1
                ToolTopDraw(sender, e.Graphics, mLang.I10310A, True)
            Case Else
                ToolTopDraw(sender, e.Graphics, mLang.I10310A & " (" & (UStyle2.VariantIndex + 1) & ")", True)
        End Select
    End Sub
    Private Sub PNSN_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PNSN.Paint
        On Error Resume Next
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        Dim c As Pen
        c = New Pen(Color.FromArgb(155, 155, 155))
        e.Graphics.DrawRectangle(c, 0, 0, sender.Width - 1, sender.Height - 1)
    End Sub
    Private Sub PPSS_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PPSS.Click
        On Error Resume Next
        PNSS.Focus()
        PNSS.BringToFront()
    End Sub
    Private Sub PPSS_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PPSS.DoubleClick
        On Error Resume Next
    End Sub
    Private Sub PPSS_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PPSS.MouseDown
        On Error Resume Next
        Select Case e.X
            Case sender.Width - 32 To sender.Width - 22
                ' PNSS uses the same three-step height cycle as PNSN, and UStyle1 is then refitted
                ' below PPSS the same way.
                Select Case PNSS.Height
                    Case 24
                        PNSS.Height = 170
                    Case 170
                        PNSS.Height = 394
                    Case Else
                        PNSS.Height = 24
                End Select
                UStyle1.Left = 1
                UStyle1.Top = PPSS.Top + PPSS.Height + 1
                UStyle1.Width = PNSS.Width - 2
                UStyle1.Height = PNSS.Height - PPSS.Height - 2
            Case sender.Width - 15 To sender.Width - 5
                ' Hiding PNSS also unchecks MoreColorsToolStripMenuItem, so the menu reflects the
                ' closed panel.
                MoreColorsToolStripMenuItem.Checked = False
                PNSS.Visible = False
            Case Else
                MoveControl(sender, PNSS, e, False)
                PNSS.BringToFront()
        End Select
    End Sub
    Private Sub PPSS_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PPSS.Paint
        On Error Resume Next
        ' The caption follows the same rule as PPSN_Paint, driven by UStyle1's VariantIndex.
        Select Case UStyle1.VariantIndex
            Case Is = -1
                ToolTopDraw(sender, e.Graphics, mLang.I10310A, True)
            Case Else
                ToolTopDraw(sender, e.Graphics, mLang.I10310A & " (" & (UStyle1.VariantIndex + 1) & ")", True)
        End Select
    End Sub
End Class
