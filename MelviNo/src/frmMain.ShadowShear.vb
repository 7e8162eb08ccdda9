' Paints and handles clicks for the main form's option pickers: a grid of hatch-pattern swatches,
' a grid of ten shadow-direction swatches, six small shadow-style dots, and numeric text boxes
' that drive scroll controls. Both grid paint handlers lay cells out in rows by dividing the panel
' width by the cell size, draw each cell as layered ellipses, and highlight the cell that matches
' a stored index. Mouse handlers turn a click into an index, store it in shared form fields such
' as ShadowIndex, ShadowStyle and ShadowCode, call UpdateOf(1), then invalidate so the paint
' handlers redraw the highlight. Every method starts with On Error Resume Next, so a failing
' statement is skipped and the rest still runs.
Imports System.Math
Imports System
Imports System.Runtime
Imports Microsoft.VisualBasic
Imports System.Drawing.Drawing2D

Partial Public Class frmMain
    Inherits MetroFramework.Forms.MetroForm



    Private Sub pHatch_Paint(sender As Object, e As PaintEventArgs) Handles pHatch.Paint

        Dim Bitmap As Boolean = True

        On Error Resume Next

        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        e.Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit

        Dim XCount As Integer = 0
        Dim YCount As Integer = 0
        ' Columns per row come from the panel width; for example a width of 200 with a cell size
        ' of 25 gives 8, so after 8 cells RowCount equals ColCount and the next cell starts a new
        ' row at x = 0.
        Dim ColCount As Integer = Math.Round(sender.Width / HatchBody)
        Dim RowCount As Integer = 0

        Dim BorderPen As Pen
        Dim Z_Pen As Pen

        BorderPen = New Pen(Color.FromArgb(MekaColor.Color.R, MekaColor.Color.G, MekaColor.Color.B))
        Z_Pen = New Pen(Color.FromArgb(sender.Parent.BackColor.R, sender.Parent.BackColor.G, sender.Parent.BackColor.B))

        ' Draws 54 cells; cell 0 gets no pattern, and each later cell i shows HatchStyle value i -
        ' 1, so the pattern list is shifted one cell to the right.
        For i As Integer = 0 To 53

            Select Case RowCount
                Case ColCount
                    XCount = 0
                    YCount += HatchBody
                    RowCount = 0
            End Select

            BorderPen.Dispose()
            BorderPen = New Pen(Color.FromArgb(MekaColor.Color.R, MekaColor.Color.G, MekaColor.Color.B))

            With New Rectangle(XCount + 2, YCount + 2, HatchBody - 4, HatchBody - 4)

                Dim Z_LinearGradientBrush As New Drawing2D.LinearGradientBrush(New Rectangle(.X, .Y, .Width, .Height), Color.FromArgb(255, 255, 255), Color.FromArgb(240, 240, 240), Drawing2D.LinearGradientMode.Vertical)

                e.Graphics.FillEllipse(Z_LinearGradientBrush, .X, .Y, .Width, .Height)
                Z_LinearGradientBrush.Dispose()

                Select Case i
                    ' The + 1 matches that shift: HatchIndex is a HatchStyle value, and its swatch
                    ' sits at cell HatchIndex + 1.
                    Case Is = HatchIndex + 1
                        BorderPen.Dispose()
                        BorderPen = New Pen(Color.FromArgb(200, HighColor.Color.R, HighColor.Color.G, HighColor.Color.B), 1)
                End Select

                If (i = 0) Then

                Else

                    ' The pattern lines use the parent's back colour and the gaps use BorderPen's
                    ' colour, which is MekaColor, or the translucent HighColor on the selected
                    ' cell.
                    Dim Z_hatchBrush As New Drawing2D.HatchBrush(i - 1, Z_Pen.Color, BorderPen.Color)

                    e.Graphics.FillEllipse(Z_hatchBrush, XCount + 3, YCount + 3, HatchBody - 6, HatchBody - 6)
                    Z_hatchBrush.Dispose()

                End If

                ' A ring in the parent's back colour is drawn just inside the outer LineColor
                ' ring, so it separates the pattern from the outline.
                BorderPen.Dispose()
                BorderPen = New Pen(Color.FromArgb(sender.Parent.BackColor.R, sender.Parent.BackColor.G, sender.Parent.BackColor.B))

                e.Graphics.DrawEllipse(BorderPen, XCount + 3, YCount + 3, HatchBody - 6, HatchBody - 6)

                BorderPen.Dispose()
                BorderPen = New Pen(Color.FromArgb(LineColor.Color.R, LineColor.Color.G, LineColor.Color.B), 1)

                e.Graphics.DrawEllipse(BorderPen, XCount + 2, YCount + 2, HatchBody - 4, HatchBody - 4)

            End With

            RowCount += 1
            XCount += HatchBody

            ' Bitmap is always True here, so this copies HatchIndex into HatchIndexMemory on every
            ' loop pass whenever the menu item is checked.
            Select Case StandardShapeTextureToolStripMenuItem.Checked
                Case Is = Bitmap
                    HatchIndexMemory = HatchIndex
            End Select

        Next

        BorderPen.Dispose()
        Z_Pen.Dispose()


    End Sub

    Private Sub pShadow_MouseDown(sender As Object, e As MouseEventArgs) Handles pShadow.MouseDown

        On Error Resume Next

        ' Subtracting half a cell before rounding maps the click to the cell it falls in; with a
        ' cell size of 30, a click at x = 40 gives 25 / 30 = 0.83, which rounds to column 1
        ' (pixels 30 to 59).
        Dim BW As Integer = e.X - (ShadowBody / 2)
        Dim IX As Integer = Math.Round(BW / ShadowBody)

        Dim BH As Integer = (e.Y - (ShadowBody / 2))
        Dim IY As Integer = Math.Round(BH / ShadowBody)

        Dim IndexWidth As Integer = Math.Round(sender.Width / ShadowBody)
        ' Clicks to the right of the last full column are ignored, so they cannot wrap onto the
        ' next row.
        If IX >= IndexWidth Then Exit Sub
        Dim Shift As Integer

        ' Row-major index; with 5 columns, row 1 and column 2 give 1 * 5 + 2 = 7.
        Shift = IY * IndexWidth + IX

        Select Case e.Button
            Case Is = MouseButtons.Left
                Select Case Shift
                    ' Only indices 0 to 9 are accepted because the grid paints exactly ten cells;
                    ' -1 and anything above 9 fall through with no change.
                    Case Is = -1
                    Case Is > 9
                    Case Else
                        ShadowIndex = Shift
                        sender.Invalidate()
                        ShadowStyle = ShadowIndex
                        ' Val returns 0 for empty or non-numeric text as well as for "0", so in
                        ' each of these cases TXTR is set to 3 before UpdateOf runs.
                        Select Case Val(TXTR.Text)
                            Case 0
                                TXTR.Text = 3
                        End Select
                        UpdateOf(1)
                End Select
        End Select
    End Sub

    Private Sub pShadow_Paint(sender As Object, e As PaintEventArgs) Handles pShadow.Paint

        On Error Resume Next

        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        e.Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit

        Dim XCount As Integer = 0
        Dim YCount As Integer = 0
        Dim ColCount As Integer = Math.Round(sender.Width / ShadowBody)
        Dim RowCount As Integer = 0

        Dim BorderPen As Pen

        ' One path is reused for all ten cells and is passed to PathDraw each time.
        Dim myPath As New GraphicsPath(Drawing2D.FillMode.Alternate)

        BorderPen = New Pen(Color.FromArgb(MekaColor.Color.R, MekaColor.Color.G, MekaColor.Color.B))

        Dim EndPen As Pen = New Pen(Color.FromArgb(sender.Parent.BackColor.R, sender.Parent.BackColor.G, sender.Parent.BackColor.B))

        Dim Z_Pen As Pen

        ' Cell 0 shows no shape, cells 1 to 8 each show a quarter-circle wedge, and cell 9 shows a
        ' smaller inner circle.
        For i As Integer = 0 To 9

            Select Case RowCount
                Case ColCount
                    XCount = 0
                    YCount += ShadowBody
                    RowCount = 0
            End Select

            BorderPen.Dispose()
            BorderPen = New Pen(Color.FromArgb(MekaColor.Color.R, MekaColor.Color.G, MekaColor.Color.B))

            With New Rectangle(XCount + 2, YCount + 2, ShadowBody - 4, ShadowBody - 4)

                Dim Z_LinearGradientBrush As New Drawing2D.LinearGradientBrush(New Rectangle(.X, .Y, .Width, .Height), Color.FromArgb(255, 255, 255), Color.FromArgb(240, 240, 240), Drawing2D.LinearGradientMode.Vertical)

                e.Graphics.FillEllipse(Z_LinearGradientBrush, .X, .Y, .Width, .Height)
                Z_LinearGradientBrush.Dispose()

                Select Case i
                    Case 1
                        ' GDI+ pie angles run clockwise from the positive x axis with y pointing
                        ' down, so 315 to 45 covers the right side, 135 covers the left, 45 the
                        ' bottom and -135 (225 to 315) the top.
                        myPath.AddPie(New Rectangle(XCount + 2, YCount + 2, ShadowBody - 4, ShadowBody - 4), 315, 90)
                    Case 2
                        myPath.AddPie(New Rectangle(XCount + 2, YCount + 2, ShadowBody - 4, ShadowBody - 4), 135, 90)
                    Case 3
                        myPath.AddPie(New Rectangle(XCount + 2, YCount + 2, ShadowBody - 4, ShadowBody - 4), 45, 90)
                    Case 4
                        myPath.AddPie(New Rectangle(XCount + 2, YCount + 2, ShadowBody - 4, ShadowBody - 4), -135, 90)
                    Case 5
                        ' Cells 5 to 8 are corner quadrants: 0 to 90 is bottom-right, 90 is
                        ' bottom-left, -90 (270 to 360) is top-right and 180 is top-left.
                        myPath.AddPie(New Rectangle(XCount + 2, YCount + 2, ShadowBody - 4, ShadowBody - 4), 0, 90)
                    Case 6
                        myPath.AddPie(New Rectangle(XCount + 2, YCount + 2, ShadowBody - 4, ShadowBody - 4), 90, 90)
                    Case 7
                        myPath.AddPie(New Rectangle(XCount + 2, YCount + 2, ShadowBody - 4, ShadowBody - 4), -90, 90)
                    Case 8
                        myPath.AddPie(New Rectangle(XCount + 2, YCount + 2, ShadowBody - 4, ShadowBody - 4), 180, 90)
                    Case 9
                        ' The inner circle is inset 4 pixels further than the cell ring on every
                        ' side.
                        myPath.AddEllipse(New Rectangle(XCount + 6, YCount + 6, ShadowBody - 12, ShadowBody - 12))
                    Case Is = 0

                End Select

                Select Case i
                    ' Unlike the hatch grid, there is no offset here: cell i is highlighted when
                    ' it equals ShadowIndex, the same index that pShadow_MouseDown computes.
                    Case Is = ShadowIndex
                        BorderPen.Dispose()
                        BorderPen = New Pen(Color.FromArgb(200, HighColor.Color.R, HighColor.Color.G, HighColor.Color.B), 1)
                End Select

                ' PathDraw clears the path after every cell so each fill draws only that cell's
                ' shape.
                PathDraw(e.Graphics, myPath, BorderPen)

                BorderPen.Dispose()
                ' This ring, drawn in the parent's back colour, separates the fill from the outer
                ' LineColor outline drawn next.
                BorderPen = New Pen(Color.FromArgb(sender.Parent.BackColor.R, sender.Parent.BackColor.G, sender.Parent.BackColor.B))

                e.Graphics.DrawEllipse(BorderPen, XCount + 3, YCount + 3, ShadowBody - 6, ShadowBody - 6)

                BorderPen.Dispose()
                BorderPen = New Pen(Color.FromArgb(LineColor.Color.R, LineColor.Color.G, LineColor.Color.B), 1)

                e.Graphics.DrawEllipse(BorderPen, XCount + 2, YCount + 2, ShadowBody - 4, ShadowBody - 4)

            End With

            RowCount += 1
            XCount += ShadowBody

        Next

        myPath.Dispose()
        BorderPen.Dispose()
        EndPen.Dispose()
    End Sub

    Private Sub pS01_MouseDown(sender As Object, e As MouseEventArgs) Handles pS01.MouseDown

        On Error Resume Next

        Select Case e.Button
            Case Is = MouseButtons.Left
                ShadowStyleUpdate(0)
        End Select

    End Sub

    Private Sub pS02_MouseDown(sender As Object, e As MouseEventArgs) Handles pS02.MouseDown

        On Error Resume Next

        Select Case e.Button
            Case Is = MouseButtons.Left
                ShadowStyleUpdate(1)
        End Select

    End Sub

    Private Sub pS03_MouseDown(sender As Object, e As MouseEventArgs) Handles pS03.MouseDown

        On Error Resume Next

        Select Case e.Button
            Case Is = MouseButtons.Left
                ShadowStyleUpdate(2)
        End Select

    End Sub

    Private Sub pS04_MouseDown(sender As Object, e As MouseEventArgs) Handles pS04.MouseDown

        On Error Resume Next

        Select Case e.Button
            Case Is = MouseButtons.Left
                ShadowStyleUpdate(3)
        End Select

    End Sub

    Private Sub pS05_MouseDown(sender As Object, e As MouseEventArgs) Handles pS05.MouseDown

        On Error Resume Next

        Select Case e.Button
            Case Is = MouseButtons.Left
                ShadowStyleUpdate(4)
        End Select

    End Sub

    Private Sub pS06_MouseDown(sender As Object, e As MouseEventArgs) Handles pS06.MouseDown

        On Error Resume Next

        Select Case e.Button
            Case Is = MouseButtons.Left
                ShadowStyleUpdate(5)
        End Select

    End Sub

    Private Sub ShadowStyleUpdate(ByVal IndexOf As Integer)

        On Error Resume Next

        ' ShadowCode is the value that ShadowStyleDraw compares against, so it must be set before
        ' the dots are invalidated.
        ShadowCode = IndexOf

        Select Case IndexOf
            Case Else

        End Select

        UpdateOf(1)

        ' All six dots are repainted, not just the clicked one, so the previously selected dot
        ' loses its highlight.
        pS01.Invalidate()
        pS02.Invalidate()
        pS03.Invalidate()
        pS04.Invalidate()
        pS05.Invalidate()
        pS06.Invalidate()

    End Sub

    ''' <summary>
    ''' Draws at fixed pixel positions whatever the size of the control: a 3-pixel MekaColor ring
    ''' centred in the box from 5 to 11, then a 9 by 9 filled circle drawn over it from 2 to 11.
    ''' </summary>
    Private Sub ShadowStyleDraw(ByVal Obj As Object, ByVal e As System.Windows.Forms.PaintEventArgs, ByVal IndexOf As Integer)

        On Error Resume Next

        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        e.Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit

        Dim Z_Pen As New Pen(Color.FromArgb(255, 255, 255))
        Dim MekaPen As New Pen(Color.FromArgb(MekaColor.Color.R, MekaColor.Color.G, MekaColor.Color.B), 3)

        ' The fill is white unless this dot's index equals ShadowCode, in which case it uses
        ' HighColor.
        Select Case IndexOf
            Case Is = ShadowCode
                Z_Pen = New Pen(Color.FromArgb(255, HighColor.Color.R, HighColor.Color.G, HighColor.Color.B), 1)
        End Select

        e.Graphics.DrawEllipse(MekaPen, 2 + 3, 2 + 3, 6, 6)
        e.Graphics.FillEllipse(Z_Pen.Brush, 2, 2, 9, 9)

    End Sub

    Private Sub pS01_Paint(sender As Object, e As PaintEventArgs) Handles pS01.Paint
        On Error Resume Next
        ShadowStyleDraw(sender, e, 0)
    End Sub

    Private Sub pS02_Paint(sender As Object, e As PaintEventArgs) Handles pS02.Paint
        On Error Resume Next
        ShadowStyleDraw(sender, e, 1)
    End Sub

    Private Sub pS03_Paint(sender As Object, e As PaintEventArgs) Handles pS03.Paint
        On Error Resume Next
        ShadowStyleDraw(sender, e, 2)
    End Sub

    Private Sub pS04_Paint(sender As Object, e As PaintEventArgs) Handles pS04.Paint
        On Error Resume Next
        ShadowStyleDraw(sender, e, 3)
    End Sub

    Private Sub pS05_Paint(sender As Object, e As PaintEventArgs) Handles pS05.Paint
        On Error Resume Next
        ShadowStyleDraw(sender, e, 4)
    End Sub

    Private Sub pS06_Paint(sender As Object, e As PaintEventArgs) Handles pS06.Paint
        On Error Resume Next
        ShadowStyleDraw(sender, e, 5)
    End Sub

    Private Sub LABV_KeyPress(sender As Object, e As KeyPressEventArgs) Handles LABV.KeyPress
        On Error Resume Next
        ' The result of Guardian.NumbersOnly decides whether the key is suppressed; Enter and
        ' Escape are then always suppressed, whatever that call returned.
        e.Handled = Guardian.NumbersOnly(e.KeyChar, sender)
        Select Case e.KeyChar
            Case Chr(13) : e.Handled = True
            Case Chr(27) : e.Handled = True
        End Select
    End Sub

    Private Sub LABV_TextChanged(sender As Object, e As EventArgs) Handles LABV.TextChanged

        On Error Resume Next

        ' Empty text is skipped, so clearing the box leaves FlowStyle and the scroll control
        ' unchanged.
        Select Case sender.Text
            Case Is = ""
            Case Else
                Select Case CheckValue(sender.Text)
                    Case Is = True

                        ' Setting Text raises TextChanged again before this handler continues;
                        ' typing 150 sets "100", the nested call applies 100, then this call
                        ' carries on with "100", so UpdateOf runs twice.
                        Select Case Val(sender.Text)
                            Case Is < 0 : sender.Text = "0"
                            Case Is > 100 : sender.Text = "100"
                        End Select

                        ' The clamped 0 to 100 value goes to both the scroll control and FlowStyle
                        ' before the refresh.
                        UABV.ScrollSet = sender.Text
                        FlowStyle = sender.Text
                        UpdateOf(1)
                End Select
        End Select

    End Sub

    Private Sub LSEA_KeyPress(sender As Object, e As KeyPressEventArgs) Handles LSEA.KeyPress
        On Error Resume Next
        e.Handled = Guardian.NumbersOnly(e.KeyChar, sender)
        Select Case e.KeyChar
            Case Chr(13) : e.Handled = True
            Case Chr(27) : e.Handled = True
        End Select
    End Sub

    Private Sub LSEA_TextChanged(sender As Object, e As EventArgs) Handles LSEA.TextChanged

        On Error Resume Next

        Select Case sender.Text
            Case Is = ""
            Case Else
                Select Case CheckValue(sender.Text)

                    Case Is = True

                        ' Because Text is a string and 100 is numeric, + adds the numbers here:
                        ' typing 20 sets ScrollSet to 120, so the scroll position is the shown
                        ' value offset by 100.
                        USEA.ScrollSet = sender.Text + 100
                        UpdateOf(1)

                End Select
        End Select

    End Sub

    Private Sub LSEB_KeyPress(sender As Object, e As KeyPressEventArgs) Handles LSEB.KeyPress
        On Error Resume Next
        e.Handled = Guardian.NumbersOnly(e.KeyChar, sender)
        Select Case e.KeyChar
            Case Chr(13) : e.Handled = True
            Case Chr(27) : e.Handled = True
        End Select
    End Sub

    Private Sub LSEB_TextChanged(sender As Object, e As EventArgs) Handles LSEB.TextChanged

        On Error Resume Next

        Select Case sender.Text
            Case Is = ""
            Case Else
                Select Case CheckValue(sender.Text)

                    Case Is = True

                        ' Same offset of 100 as LSEA, applied to the second scroll control.
                        USEB.ScrollSet = sender.Text + 100
                        UpdateOf(1)

                End Select
        End Select

    End Sub

    Private Sub LSFL_KeyPress(sender As Object, e As KeyPressEventArgs) Handles LSFL.KeyPress
        On Error Resume Next
        e.Handled = Guardian.NumbersOnly(e.KeyChar, sender)
        Select Case e.KeyChar
            Case Chr(13) : e.Handled = True
            Case Chr(27) : e.Handled = True
        End Select
    End Sub

    Private Sub LSFL_TextChanged(sender As Object, e As EventArgs) Handles LSFL.TextChanged

        On Error Resume Next

        Select Case sender.Text
            Case Is = ""
            Case Else
                Select Case CheckValue(sender.Text)

                    Case Is = True

                        ' No clamping and no offset here: the text goes to FlattenStyle unchanged,
                        ' and the scroll control then takes its value from FlattenStyle.
                        FlattenStyle = sender.Text
                        USFL.ScrollSet = FlattenStyle
                        UpdateOf(1)

                End Select
        End Select

    End Sub

End Class
