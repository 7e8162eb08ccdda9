' Draws three grids of round swatches (gradient, smooth and blend styles) on the pGradient,
' pSmooth and pBlend panels and turns clicks on them into the form's selected style values. Each
' Paint handler lays cells left to right and wraps to a new row when the column count, found from
' the panel width and cell size, is reached. The MouseDown handlers reverse that layout to find a
' cell offset, store it, repaint the panel and then call UpdateOf(1). A small context menu sets
' SmoothCode to 0 or 1 and keeps its two check marks in step with that value.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text
Imports Cratic
Imports Font = System.Drawing.Font
Imports Point = System.Drawing.Point
Imports Pen = System.Drawing.Pen

Partial Public Class frmMain
    Inherits MetroFramework.Forms.MetroForm

#Region "Drag"

    ''' <summary>
    ''' Paints 17 gradient swatches (indices 0 to 16) of GradientBody pixels each. Cell 0 is a plain
    ''' white-to-grey disc, and the others get a brush from Guardian.GradientBrush that is keyed by
    ''' the cell index.
    ''' </summary>
    Private Sub pGradient_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pGradient.Paint
        On Error Resume Next
        e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
        e.Graphics.TextRenderingHint = TextRenderingHint.ClearTypeGridFit
        Dim cx, cy As Integer
        cx = 0
        cy = 0
        ' The column count is the panel width divided by the cell size, rounded. For example, a
        ' 200-pixel panel with 40-pixel cells gives 5 columns, so cells 5, 10 and 15 start new
        ' rows.
        Dim TotalColumn As Integer = Math.Round(sender.Width / GradientBody)
        Dim SelectedColumn = 0
        Dim Selection As New GraphicsPath(Drawing2D.FillMode.Alternate)
        Dim MyLinearGradientBrush As LinearGradientBrush
        Dim ObjectPen As New Pen(Color.FromArgb(135, 165, 0))
        Dim GradPen As New Pen(Color.FromArgb(sender.Parent.BackColor.R, sender.Parent.BackColor.G, sender.Parent.BackColor.B))
        Dim i As Integer
        For i = 0 To 16
            ' The wrap test runs before drawing, so the cell that reaches the column count is
            ' drawn at the start of the next row, not past the right edge.
            Select Case SelectedColumn
                Case TotalColumn
                    cx = 0
                    cy = cy + GradientBody
                    SelectedColumn = 0
            End Select
            ' The pen is rebuilt for every cell, so a colour chosen for one cell never carries
            ' into the next.
            ObjectPen.Dispose()
            ObjectPen = New Pen(Color.FromArgb(135, 165, 0))
            Dim RectOf = New Rectangle(cx + 2, cy + 2, GradientBody - 4, GradientBody - 4)
            ' Cells 9 to 16 use a yellow tint in place of the default green.
            Select Case i
                Case 9 To 16
                    ObjectPen.Dispose()
                    ObjectPen = New Pen(Color.FromArgb(244, 198, 58))
            End Select
            ' The cell matching GradientIndex gets a red pen, which marks the current choice. This
            ' check comes after the tint, so it overrides it.
            Select Case i
                Case GradientIndex
                    ObjectPen.Dispose()
                    ObjectPen = New Pen(Color.FromArgb(195, 53, 53), 1)
            End Select
            ' Cell 0 has no style brush. It shows only the same vertical white-to-light-grey fill
            ' that the other grids use as a background.
            If i = 0 Then
                MyLinearGradientBrush = New LinearGradientBrush(RectOf, Color.FromArgb(255, 255, 255), Color.FromArgb(240, 240, 240), LinearGradientMode.Vertical)
                e.Graphics.FillEllipse(MyLinearGradientBrush, RectOf)
                MyLinearGradientBrush.Dispose()
            Else
                MyLinearGradientBrush = Guardian.GradientBrush(cx + 3, cy + 3, GradientBody - 6, GradientBody - 6, Pens.White, ObjectPen, i, 100)
                e.Graphics.FillEllipse(MyLinearGradientBrush, cx + 3, cy + 3, GradientBody - 6, GradientBody - 6)
                MyLinearGradientBrush.Dispose()
            End If
            ' Two rings finish each cell: one in the parent's back colour, inset by 3, then an
            ' outer ring, inset by 2, in LineColor. Only the RGB parts are copied, so any alpha in
            ' those colours is dropped.
            ObjectPen.Dispose()
            ObjectPen = New Pen(Color.FromArgb(sender.Parent.BackColor.R, sender.Parent.BackColor.G, sender.Parent.BackColor.B))
            e.Graphics.DrawEllipse(ObjectPen, cx + 3, cy + 3, GradientBody - 6, GradientBody - 6)
            ObjectPen.Dispose()
            ObjectPen = New Pen(Color.FromArgb(LineColor.Color.R, LineColor.Color.G, LineColor.Color.B), 1)
            e.Graphics.DrawEllipse(ObjectPen, cx + 2, cy + 2, GradientBody - 4, GradientBody - 4)
            SelectedColumn += 1
            cx += GradientBody
        Next
        ObjectPen.Dispose()
        GradPen.Dispose()
        Selection.Dispose()
    End Sub
    ''' <summary>
    ''' Maps a left click on the smooth grid to a cell index from 0 to 18 and makes it both
    ''' SmoothIndex and SmoothStyle.
    ''' </summary>
    Private Sub pSmooth_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pSmooth.MouseDown
        On Error Resume Next
        Dim X, Y, ColumnOf, Offset, XX, YY As Integer
        ' Half a cell is taken off before dividing and rounding, so the result is the cell under
        ' the pointer. With 40-pixel cells, X=79 gives (79-20)/40=1.475, which rounds to column 1,
        ' and X=99 gives 1.975, which rounds to column 2.
        X = e.X - SmoothBody / 2
        XX = Math.Round(X / SmoothBody)
        Y = e.Y - SmoothBody / 2
        YY = Math.Round(Y / SmoothBody)
        ColumnOf = Math.Round(sender.Width / SmoothBody)
        ' Clicks right of the last full column, in the space the rounded column count leaves, are
        ' ignored.
        If XX >= ColumnOf Then Exit Sub
        Offset = YY * ColumnOf + XX
        Select Case e.Button
            Case MouseButtons.Left
                Select Case Offset
                    ' Offset -1 and offsets above 18 (past the 19 painted cells) leave the
                    ' selection unchanged.
                    Case -1, Is > 18
                    Case Else
                        SmoothIndex = Offset
                        sender.Invalidate()
                        SmoothStyle = SmoothIndex
                        UpdateOf(1)
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Paints 19 smooth-style swatches. Each is filled by Guardian.SmoothEffect through an ellipse
    ''' path keyed by the cell index, with the selected cell drawn using HighColor.
    ''' </summary>
    Private Sub pSmooth_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pSmooth.Paint
        On Error Resume Next
        e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
        e.Graphics.TextRenderingHint = TextRenderingHint.ClearTypeGridFit
        Dim cx, cy As Integer
        cx = 0
        cy = 0
        Dim ColumnOf As Integer = Math.Round(sender.Width / SmoothBody)
        Dim SelectedColumn = 0
        Dim Selection As New GraphicsPath(Drawing2D.FillMode.Alternate)
        Dim MyLinearGradientBrush As LinearGradientBrush
        Dim ObjectPen As Pen = New Pen(Color.FromArgb(MekaColor.Color.R, MekaColor.Color.G, MekaColor.Color.B))
        Dim GradPen As New Pen(Color.FromArgb(sender.Parent.BackColor.R, sender.Parent.BackColor.G, sender.Parent.BackColor.B))
        Dim i As Integer
        For i = 0 To 18
            Select Case SelectedColumn
                Case ColumnOf
                    cx = 0
                    cy = cy + SmoothBody
                    SelectedColumn = 0
            End Select
            ObjectPen.Dispose()
            ObjectPen = New Pen(Color.FromArgb(89, 89, 89))
            Dim RectOf = New Rectangle(cx + 2, cy + 2, SmoothBody - 4, SmoothBody - 4)
            ' Every cell first gets the shared white-to-grey background disc, then the style
            ' effect is drawn over it.
            MyLinearGradientBrush = New LinearGradientBrush(RectOf, Color.FromArgb(255, 255, 255), Color.FromArgb(240, 240, 240), LinearGradientMode.Vertical)
            e.Graphics.FillEllipse(MyLinearGradientBrush, RectOf)
            MyLinearGradientBrush.Dispose()
            ' Only the cell equal to SmoothIndex swaps the grey pen for HighColor.
            Select Case i
                Case SmoothIndex
                    ObjectPen.Dispose()
                    ObjectPen = New Pen(Color.FromArgb(HighColor.Color.R, HighColor.Color.G, HighColor.Color.B), 1)
            End Select
            RectOf = New Rectangle(cx + 3, cy + 3, SmoothBody - 6, SmoothBody - 6)
            Selection.AddEllipse(RectOf)
            Guardian.SmoothEffect(e.Graphics, Selection, Pens.White, ObjectPen, i, 0, 0)
            ' The one path object is reused across all cells. Resetting it after each use keeps
            ' every cell's ellipse apart from the ellipses of earlier cells.
            Selection.Reset()
            ObjectPen.Dispose()
            ObjectPen = New Pen(Color.FromArgb(sender.Parent.BackColor.R, sender.Parent.BackColor.G, sender.Parent.BackColor.B))
            e.Graphics.DrawEllipse(ObjectPen, cx + 3, cy + 3, SmoothBody - 6, SmoothBody - 6)
            ObjectPen.Dispose()
            ObjectPen = New Pen(Color.FromArgb(LineColor.Color.R, LineColor.Color.G, LineColor.Color.B), 1)
            e.Graphics.DrawEllipse(ObjectPen, cx + 2, cy + 2, SmoothBody - 4, SmoothBody - 4)

            SelectedColumn += 1
            cx += SmoothBody
        Next
        ObjectPen.Dispose()
        GradPen.Dispose()
        Selection.Dispose()
    End Sub

    ''' <summary>
    ''' Picking this menu entry hides the menu, sets SmoothCode to 0, syncs the check marks,
    ''' repaints the smooth grid and then pushes the change with UpdateOf(1). The second entry does
    ''' the same with 1.
    ''' </summary>
    Private Sub SMO01ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SMO01ToolStripMenuItem.Click
        On Error Resume Next
        CMSO.Visible = False
        SmoothCode = 0
        ChangeSmoothMenu(SmoothCode)
        pSmooth.Invalidate()
        UpdateOf(1)
    End Sub

    Private Sub SMO02ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SMO02ToolStripMenuItem.Click
        On Error Resume Next
        CMSO.Visible = False
        SmoothCode = 1
        ChangeSmoothMenu(SmoothCode)
        pSmooth.Invalidate()
        UpdateOf(1)
    End Sub
    ''' <summary>
    ''' Clears both check marks and then ticks the one for IndexOf. Any value other than 0 or 1
    ''' leaves both unchecked.
    ''' </summary>
    Private Sub ChangeSmoothMenu(ByVal IndexOf As Integer)
        On Error Resume Next
        SMO01ToolStripMenuItem.Checked = False
        SMO02ToolStripMenuItem.Checked = False
        Select Case IndexOf
            Case 0
                SMO01ToolStripMenuItem.Checked = True
            Case 1
                SMO02ToolStripMenuItem.Checked = True
        End Select
    End Sub

    ''' <summary>
    ''' Opens the smooth menu only while it is hidden, so a second click does not reopen or move it.
    ''' </summary>
    Private Sub PISMO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PISMO.Click
        On Error Resume Next
        If CMSO.Visible = True Then Exit Sub
        CMSO.Show()
    End Sub

    ''' <summary>
    ''' Moves the menu to the pointer's screen position as it opens. The VisibleChanged handler
    ''' below repeats this when visibility flips.
    ''' </summary>
    Private Sub CMSO_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles CMSO.Opening
        On Error Resume Next
        sender.Left = Cursor.Position.X
        sender.Top = Cursor.Position.Y
    End Sub

    Private Sub CMSO_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CMSO.VisibleChanged
        On Error Resume Next
        sender.Left = Cursor.Position.X
        sender.Top = Cursor.Position.Y
    End Sub

    ''' <summary>
    ''' Maps a left click on the blend grid to a cell from 0 to 19 and makes it BlendIndex and
    ''' BlendStyle, adjusting related state first.
    ''' </summary>
    Private Sub pBlend_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pBlend.MouseDown
        On Error Resume Next
        Dim X, Y, ColumnOf, Offset, ItemOf, XX, YY As Integer
        X = e.X - BlendBody / 2
        XX = Math.Round(X / BlendBody)
        Y = e.Y - BlendBody / 2
        YY = Math.Round(Y / BlendBody)
        ColumnOf = Math.Round(sender.Width / BlendBody)
        If XX >= ColumnOf Then Exit Sub
        Offset = YY * ColumnOf + XX

        Select Case e.Button
            Case MouseButtons.Left
                ItemOf = Offset
                Select Case ItemOf
                    Case -1, Is > 19
                    Case Else
                        ' A GradientStyle above 12 is reset to 0, with HatchIndex cleared to -1,
                        ' whenever a blend is picked.
                        Select Case GradientStyle
                            Case Is > 12
                                HatchIndex = -1
                                GradientStyle = 0
                        End Select
                        BlendIndex = ItemOf
                        sender.Invalidate()
                        Select Case Guardian.SelectedOf
                            Case -1
                            Case Else
                                ' With an object selected (SelectedOf not -1), its ObjectBase
                                ' entry is split on "|" and the third field is checked.
                                Dim Parts() = Split(Guardian.ObjectBase(Guardian.SelectedOf), "|")
                                ' When that field equals 1700, TextMethods is forced to 3 unless
                                ' it is already 2 or 3.
                                Select Case Parts(2)
                                    Case 1700
                                        Select Case TextMethods
                                            Case 2, 3
                                            Case Else
                                                TextMethods = 3
                                        End Select
                                End Select
                        End Select
                        ' BlendStyle is copied from BlendIndex only after the checks above, so
                        ' UpdateOf(1) sees the adjusted GradientStyle, HatchIndex and TextMethods
                        ' together.
                        BlendStyle = BlendIndex
                        UpdateOf(1)
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' Paints 20 blend swatches. Cells 1 to 5 are tinted green, the selected cell uses HighColor at
    ''' alpha 200, and every cell except 0 shows two filled pie wedges.
    ''' </summary>
    Private Sub pBlend_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pBlend.Paint
        On Error Resume Next
        e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
        e.Graphics.TextRenderingHint = TextRenderingHint.ClearTypeGridFit
        Dim cx, cy As Integer
        cx = 0
        cy = 0
        Dim ColumnOf As Integer = Math.Round(sender.Width / BlendBody)
        Dim SelectedColumn = 0
        Dim Selection As New GraphicsPath(Drawing2D.FillMode.Alternate)
        Dim MyLinearGradientBrush As LinearGradientBrush
        Dim ObjectPen As Pen = New Pen(Color.FromArgb(MekaColor.Color.R, MekaColor.Color.G, MekaColor.Color.B))
        Dim GradPen As New Pen(Color.FromArgb(sender.Parent.BackColor.R, sender.Parent.BackColor.G, sender.Parent.BackColor.B))
        Dim i As Integer
        For i = 0 To 19
            Select Case SelectedColumn
                Case ColumnOf
                    cx = 0
                    cy = cy + BlendBody
                    SelectedColumn = 0
            End Select
            ObjectPen.Dispose()
            ObjectPen = New Pen(Color.FromArgb(MekaColor.Color.R, MekaColor.Color.G, MekaColor.Color.B))
            Select Case i
                Case 1 To 5
                    ObjectPen.Dispose()
                    ObjectPen = New Pen(Color.FromArgb(255, 135, 165, 0), 1)
            End Select
            Dim RectOf = New Rectangle(cx + 2, cy + 2, BlendBody - 4, BlendBody - 4)
            MyLinearGradientBrush = New LinearGradientBrush(RectOf, Color.FromArgb(255, 255, 255), Color.FromArgb(240, 240, 240), LinearGradientMode.Vertical)
            e.Graphics.FillEllipse(MyLinearGradientBrush, RectOf)
            MyLinearGradientBrush.Dispose()
            ' This check comes after the green tint, so the highlight wins when BlendIndex falls
            ' in cells 1 to 5.
            Select Case i
                Case BlendIndex
                    Dim TransparentOf = 200
                    ObjectPen.Dispose()
                    ObjectPen = New Pen(Color.FromArgb(TransparentOf, HighColor.Color.R, HighColor.Color.G, HighColor.Color.B), 1)
            End Select
            RectOf = New Rectangle(cx + 2, cy + 2, BlendBody - 4, BlendBody - 4)
            ' Cell 0 stays a bare background disc. Other cells get a 120-degree wedge starting at
            ' 120 degrees and a 119-degree wedge starting at 360 degrees.
            Select Case i
                Case 0
                Case Else
                    Selection.AddPie(RectOf, 120, 120)
                    PathDraw(e.Graphics, Selection, ObjectPen)
                    ' PathDraw clears the path after copying it, so this second wedge is filled
                    ' alone and the first is not painted twice.
                    Selection.AddPie(RectOf, 360, 119)
                    PathDraw(e.Graphics, Selection, ObjectPen)
                    Selection.Reset()
            End Select
            ObjectPen.Dispose()
            ObjectPen = New Pen(Color.FromArgb(sender.Parent.BackColor.R, sender.Parent.BackColor.G, sender.Parent.BackColor.B))
            e.Graphics.DrawEllipse(ObjectPen, cx + 3, cy + 3, BlendBody - 6, BlendBody - 6)
            ObjectPen.Dispose()
            ObjectPen = New Pen(Color.FromArgb(LineColor.Color.R, LineColor.Color.G, LineColor.Color.B), 1)
            e.Graphics.DrawEllipse(ObjectPen, cx + 2, cy + 2, BlendBody - 4, BlendBody - 4)

            SelectedColumn += 1
            cx += BlendBody
        Next
        ObjectPen.Dispose()
        GradPen.Dispose()
        Selection.Dispose()
    End Sub
    ''' <summary>
    ''' Fills a copy of the path with the pen's brush and outlines it in white. The caller's path is
    ''' reset before drawing, which lets callers add one figure at a time to the same path object.
    ''' </summary>
    Private Sub PathDraw(ByVal g As Graphics, ByVal PathOf As GraphicsPath, ByVal ColorOf As Pen)
        On Error Resume Next
        Dim PathCopy As GraphicsPath = PathOf.Clone
        PathOf.Reset()
        Dim Fill As Brush = ColorOf.Brush
        g.FillPath(Fill, PathCopy)
        Fill.Dispose()
        g.DrawPath(Pens.White, PathCopy)
        PathCopy.Dispose()
    End Sub
#End Region

End Class
