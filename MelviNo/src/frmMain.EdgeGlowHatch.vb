' Handles three owner-drawn picker grids on the main form (edge style, glow style and hatch
' texture), the numeric box that sets GlowValue, and the menus that pick which texture slot a
' hatch click edits. Each Paint handler lays its cells out left to right and wraps after as many
' cells as fit the panel width. The matching MouseDown handler turns a click back into that same
' row-major cell index, stores it, repaints the panel and calls UpdateOf(1). ChangeHatchIndex, set
' from the menus, decides whether a hatch click is only remembered in HatchIndexMemory or is
' written through ChangeHatchBrush into a slot of the comma list in field 62 of the selected
' object's record. Every handler runs under On Error Resume Next, so a failing statement is
' skipped and the rest still runs.
Imports ddd = System.Drawing.Drawing2D
Imports mzl = System.ComponentModel
Imports MelviNo.Guardian

Partial Public Class frmMain
    Inherits MetroFramework.Forms.MetroForm

#Region "Declaration"

#End Region

#Region "Global Function"

    ''' <summary>
    ''' Maps a click to the 0-based cell index that pEdge_Paint uses. The point is shifted back half
    ''' a cell, divided by EdgeBody and rounded, which gives the cell it lies in. With EdgeBody at
    ''' 30, a click at (40, 70) gives XAnt 25, XCor 1, YAnt 55 and YCor 2; on a 150-wide panel
    ''' WindowCor is 5, so ArrCor is 2 * 5 + 1 = 11.
    ''' </summary>
    Private Sub pEdge_MouseDown(sender As Object, e As MouseEventArgs) Handles pEdge.MouseDown
        On Error Resume Next
        Dim XAnt As Integer = e.X - EdgeBody / 2
        Dim XCor As Integer = Math.Round(XAnt / EdgeBody)
        Dim YAnt As Integer = e.Y - EdgeBody / 2
        Dim YCor As Integer = Math.Round(YAnt / EdgeBody)
        Dim WindowCor As Integer = Math.Round(sender.Width / EdgeBody)
        ' Clicks to the right of the last full column are dropped, so they don't spill onto the
        ' next row's index.
        If XCor >= WindowCor Then Exit Sub
        Dim ArrCor As Integer = YCor * WindowCor + XCor
        Select Case e.Button
            Case MouseButtons.Left
                ' Only indexes 0 to 20 exist, matching the 21 cells pEdge_Paint draws; -1 and
                ' anything past the last cell are ignored.
                Select Case ArrCor
                    Case Is = -1
                        Exit Sub
                    Case Is > 20
                        Exit Sub
                    Case Else
                        EdgeIndex = ArrCor
                        ' Repaints so that the pies of the newly chosen cell are drawn in
                        ' HighColor.
                        sender.Invalidate()
                        ' Stored before TXSW changes, whose handler puts EdgeStyle back into
                        ' EdgeIndex.
                        EdgeStyle = EdgeIndex
                        ' Cell 0 is the style drawn without pies. For any other cell, a TXSW value
                        ' that reads as zero is raised to 1; Val also returns 0 for empty or
                        ' non-numeric text.
                        If EdgeIndex = 0 Then

                        Else
                            Select Case Val(TXSW.Text)
                                Case Is = 0
                                    TXSW.Text = "1"
                            End Select
                        End If
                        ' Runs after EdgeStyle and TXSW are both set, so UpdateOf(1) sees the
                        ' final values.
                        UpdateOf(1)
                End Select
            ' Right and other buttons have no action.
            Case MouseButtons.Right

            Case Else

        End Select
    End Sub

    ''' <summary>
    ''' Draws the 21 edge-style cells as circles EdgeBody wide, in the same row-major order that
    ''' pEdge_MouseDown decodes.
    ''' </summary>
    Private Sub pEdge_Paint(sender As Object, e As PaintEventArgs) Handles pEdge.Paint
        On Error Resume Next
        e.Graphics.SmoothingMode = ddd.SmoothingMode.AntiAlias
        e.Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
        Dim X As Integer = 0
        Dim Y As Integer = 0
        ' XC is the number of cells per row. YC counts the cells drawn in the current row; once it
        ' reaches XC, drawing wraps back to X = 0 on the next row.
        Dim XC As Integer = Math.Round(sender.Width / EdgeBody)
        Dim YC As Integer = 0
        Dim Pth As New ddd.GraphicsPath(ddd.FillMode.Alternate)
        Dim Pn As Pen = New Pen(Color.FromArgb(MekaColor.Color.R, MekaColor.Color.G, MekaColor.Color.B))
        Dim Pa As New Pen(Color.FromArgb(sender.Parent.BackColor.R, sender.Parent.BackColor.G, sender.Parent.BackColor.B))
        For i = 0 To 20
            Select Case YC
                Case XC
                    X = 0
                    Y = Y + EdgeBody
                    YC = 0
            End Select
            Pn.Dispose()
            Pn = New Pen(Color.FromArgb(MekaColor.Color.R, MekaColor.Color.G, MekaColor.Color.B))
            ' Pie colour groups the styles: cells 1 to 8 are blue, 9 to 12 green and 13 to 20
            ' yellow. Cell 0 keeps the MekaColor pen but draws no pies.
            Select Case i
                Case 1 To 8
                    Pn.Dispose()
                    Pn = New Pen(Color.FromArgb(255, 0, 132, 200), 1)
                Case 9 To 12
                    Pn.Dispose()
                    Pn = New Pen(Color.FromArgb(255, 135, 165, 0), 1)
                Case 13 To 20
                    Pn.Dispose()
                    Pn = New Pen(Color.FromArgb(255, 244, 198, 58), 1)
            End Select
            ' Each circle is inset 2 pixels on every side so neighbouring circles don't touch, and
            ' is filled with a white-to-light-grey vertical gradient.
            Dim Rct As New Rectangle(X + 2, Y + 2, EdgeBody - 4, EdgeBody - 4)
            Dim Bg As New Drawing2D.LinearGradientBrush(Rct, Color.FromArgb(255, 255, 255), Color.FromArgb(240, 240, 240), Drawing2D.LinearGradientMode.Vertical)
            e.Graphics.FillEllipse(Bg, Rct)
            Bg.Dispose()
            ' The selected cell's pies use HighColor at alpha 200 in place of the group colour.
            Select Case i
                Case EdgeIndex
                    Pn.Dispose()
                    Pn = New Pen(Color.FromArgb(200, HighColor.Color.R, HighColor.Color.G, HighColor.Color.B), 1)
            End Select
            Rct = New Rectangle(X + 2, Y + 2, EdgeBody - 4, EdgeBody - 4)
            Select Case i
                Case 0
                Case Else
                    ' GDI+ angles run clockwise from the positive x-axis. The first pie covers 120
                    ' to 240 degrees (the left side) and the second 0 to 119 degrees (lower
                    ' right), leaving 240 to 360 open. Pth isn't reset between the two, so the
                    ' second PathDraw is given both pies; Reset then clears the path for the next
                    ' cell.
                    Pth.AddPie(Rct, 120, 120)
                    PathDraw(e.Graphics, Pth, Pn)
                    Pth.AddPie(Rct, 360, 119)
                    PathDraw(e.Graphics, Pth, Pn)
                    Pth.Reset()
            End Select
            Pn.Dispose()
            ' A ring in the parent's back colour, one pixel inside the rim, separates the fill
            ' from the LineColor outline that is drawn next on the rim itself.
            Pn = New Pen(Color.FromArgb(sender.Parent.BackColor.R, sender.Parent.BackColor.G, sender.Parent.BackColor.B))
            e.Graphics.DrawEllipse(Pn, X + 3, Y + 3, EdgeBody - 6, EdgeBody - 6)
            Pn.Dispose()
            Pn = New Pen(Color.FromArgb(LineColor.Color.R, LineColor.Color.G, LineColor.Color.B), 1)
            e.Graphics.DrawEllipse(Pn, X + 2, Y + 2, EdgeBody - 4, EdgeBody - 4)

            'Struct'
            YC = YC + 1
            X = X + EdgeBody
        Next
        Pn.Dispose()
        Pa.Dispose()
        Pth.Dispose()
    End Sub

    ''' <summary>
    ''' Uses the same click-to-cell mapping as pEdge_MouseDown, with GlowBody, over the 12 glow
    ''' cells 0 to 11. The chosen cell becomes both GlowIndex (the highlight in pGlow_Paint) and
    ''' GlowStyle before UpdateOf(1) runs.
    ''' </summary>
    Private Sub pGlow_MouseDown(sender As Object, e As MouseEventArgs) Handles pGlow.MouseDown
        On Error Resume Next
        Dim XAnt As Integer = e.X - GlowBody / 2
        Dim XCor As Integer = Math.Round(XAnt / GlowBody)
        Dim YAnt As Integer = e.Y - GlowBody / 2
        Dim YCor As Integer = Math.Round(YAnt / GlowBody)
        Dim WindowCor As Integer = Math.Round(sender.Width / GlowBody)
        If XCor >= WindowCor Then Exit Sub
        Dim ArrCor As Integer = YCor * WindowCor + XCor
        Select Case e.Button
            Case MouseButtons.Left
                Select Case ArrCor
                    Case Is = -1
                        Exit Sub
                    Case Is > 11
                        Exit Sub
                    Case Else
                        GlowIndex = ArrCor
                        sender.Invalidate()
                        GlowStyle = GlowIndex
                        UpdateOf(1)
                End Select
            Case MouseButtons.Right

            Case Else

        End Select
    End Sub

    ''' <summary>
    ''' Draws the 12 glow cells with the same layout, wrap and rim as pEdge_Paint. Shapes use the
    ''' MekaColor pen, except in the GlowIndex cell, which uses HighColor at alpha 200.
    ''' </summary>
    Private Sub pGlow_Paint(sender As Object, e As PaintEventArgs) Handles pGlow.Paint
        On Error Resume Next
        e.Graphics.SmoothingMode = ddd.SmoothingMode.AntiAlias
        e.Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
        Dim X As Integer = 0
        Dim Y As Integer = 0
        Dim XC As Integer = Math.Round(sender.Width / GlowBody)
        Dim YC As Integer = 0
        Dim Pth As New ddd.GraphicsPath(ddd.FillMode.Alternate)
        Dim Pn As Pen = New Pen(Color.FromArgb(MekaColor.Color.R, MekaColor.Color.G, MekaColor.Color.B))
        Dim Pa As New Pen(Color.FromArgb(sender.Parent.BackColor.R, sender.Parent.BackColor.G, sender.Parent.BackColor.B))
        For i = 0 To 11
            Select Case YC
                Case XC
                    X = 0
                    Y = Y + GlowBody
                    YC = 0
            End Select
            Pn.Dispose()
            Pn = New Pen(Color.FromArgb(MekaColor.Color.R, MekaColor.Color.G, MekaColor.Color.B))
            Dim Rct As New Rectangle(X + 2, Y + 2, GlowBody - 4, GlowBody - 4)
            Dim Bg As New Drawing2D.LinearGradientBrush(Rct, Color.FromArgb(255, 255, 255), Color.FromArgb(240, 240, 240), Drawing2D.LinearGradientMode.Vertical)
            e.Graphics.FillEllipse(Bg, Rct)
            Bg.Dispose()
            Rct = New Rectangle(X + 2, Y + 2, GlowBody - 4, GlowBody - 4)
            ' Cells 1 to 8 each add a 90-degree pie, with angles measured clockwise from the
            ' right: 1 right, 2 left, 3 bottom, 4 top, 5 lower right, 6 lower left, 7 upper right,
            ' 8 upper left. Cells 9 to 11 add a circle 12 pixels narrower, centred for 9 and
            ' shifted one pixel right and down for 10 and 11. Cell 0 adds nothing.
            Select Case i
                Case 1
                    Pth.AddPie(Rct, 315, 90)
                Case 2
                    Pth.AddPie(Rct, 135, 90)
                Case 3
                    Pth.AddPie(Rct, 45, 90)
                Case 4
                    Pth.AddPie(Rct, -135, 90)
                Case 5
                    Pth.AddPie(Rct, 0, 90)
                Case 6
                    Pth.AddPie(Rct, 90, 90)
                Case 7
                    Pth.AddPie(Rct, -90, 90)
                Case 8
                    Pth.AddPie(Rct, 180, 90)
                Case 9
                    Rct = New Rectangle(X + 6, Y + 6, GlowBody - 12, GlowBody - 12)
                    Pth.AddEllipse(Rct)
                Case 10
                    Rct = New Rectangle(X + 7, Y + 7, GlowBody - 12, GlowBody - 12)
                    Pth.AddEllipse(Rct)
                Case 11
                    Rct = New Rectangle(X + 7, Y + 7, GlowBody - 12, GlowBody - 12)
                    Pth.AddEllipse(Rct)
                Case 0
            End Select
            Select Case i
                Case GlowIndex
                    Pn.Dispose()
                    Pn = New Pen(Color.FromArgb(200, HighColor.Color.R, HighColor.Color.G, HighColor.Color.B), 1)
            End Select
            PathDraw(e.Graphics, Pth, Pn)

            Pn.Dispose()
            Pn = New Pen(Color.FromArgb(sender.Parent.BackColor.R, sender.Parent.BackColor.G, sender.Parent.BackColor.B))
            e.Graphics.DrawEllipse(Pn, X + 3, Y + 3, GlowBody - 6, GlowBody - 6)
            Pn.Dispose()
            Pn = New Pen(Color.FromArgb(LineColor.Color.R, LineColor.Color.G, LineColor.Color.B), 1)
            e.Graphics.DrawEllipse(Pn, X + 2, Y + 2, GlowBody - 4, GlowBody - 4)

            'Struct'
            YC = YC + 1
            X = X + GlowBody
        Next
        Pn.Dispose()
        Pa.Dispose()
        Pth.Dispose()
    End Sub

    ''' <summary>
    ''' Empty text is ignored, so clearing the box changes nothing, and text that CheckValue rejects
    ''' stays in the box without being applied. Accepted text sets GlowValue, is pushed into
    ''' UCGL.ScrollSet so both controls agree, and then triggers UpdateOf(1).
    ''' </summary>
    Private Sub LCGL_TextChanged(sender As Object, e As EventArgs) Handles LCGL.TextChanged
        On Error Resume Next
        Select Case sender.Text
            Case ""
                Exit Sub
        End Select
        Select Case CheckValue(sender.Text)
            Case True
                GlowValue = sender.Text
                UCGL.ScrollSet = GlowValue
                UpdateOf(1)
        End Select
    End Sub

    ''' <summary>
    ''' NumbersOnly decides which keys are blocked. Enter (13) and Escape (27) are then blocked
    ''' regardless, so they never reach the box as characters.
    ''' </summary>
    Private Sub LCGL_KeyPress(sender As Object, e As KeyPressEventArgs) Handles LCGL.KeyPress
        On Error Resume Next
        e.Handled = NumbersOnly(e.KeyChar, sender)
        If e.KeyChar = Chr(13) Then e.Handled = True
        If e.KeyChar = Chr(27) Then e.Handled = True
    End Sub

    ''' <summary>
    ''' The five texture menu items pass the slot they edit to ChangeHatchMenu: -1 for the standard
    ''' shape, and 1, 5, 6 and 7 for line, edge, glow and shadow, as positions in the comma list
    ''' HatchBrushCode.
    ''' </summary>
    Private Sub StandardShapeTextureToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StandardShapeTextureToolStripMenuItem.Click
        On Error Resume Next
        ChangeHatchMenu(-1)
    End Sub

    Private Sub ChangeLineTextureToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ChangeLineTextureToolStripMenuItem.Click
        On Error Resume Next
        ChangeHatchMenu(1)
    End Sub
    Private Sub ChangeEdgeTextureToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ChangeEdgeTextureToolStripMenuItem.Click
        On Error Resume Next
        ChangeHatchMenu(5)
    End Sub

    Private Sub ChangeGlowTextureToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ChangeGlowTextureToolStripMenuItem.Click
        On Error Resume Next
        ChangeHatchMenu(6)
    End Sub

    Private Sub ChangeShadowTextureToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ChangeShadowTextureToolStripMenuItem.Click
        On Error Resume Next
        ChangeHatchMenu(7)
    End Sub

    ''' <summary>
    ''' Unchecks all five items, records the slot in ChangeHatchIndex and checks the matching item,
    ''' so exactly one is checked for each of the five known values. It then loads the hatch to
    ''' show. For -1 that is HatchIndexMemory, unless it is -1, which leaves HatchIndex as it was.
    ''' For any other slot it is the number stored there minus 1, because slots hold HatchIndex + 1.
    ''' </summary>
    Private Sub ChangeHatchMenu(ByVal IndexOf As Integer)
        On Error Resume Next
        StandardShapeTextureToolStripMenuItem.Checked = False
        ChangeLineTextureToolStripMenuItem.Checked = False
        ChangeEdgeTextureToolStripMenuItem.Checked = False
        ChangeGlowTextureToolStripMenuItem.Checked = False
        ChangeShadowTextureToolStripMenuItem.Checked = False
        ChangeHatchIndex = IndexOf
        Select Case ChangeHatchIndex
            Case -1
                StandardShapeTextureToolStripMenuItem.Checked = True
            Case 1
                ChangeLineTextureToolStripMenuItem.Checked = True
            Case 5
                ChangeEdgeTextureToolStripMenuItem.Checked = True
            Case 6
                ChangeGlowTextureToolStripMenuItem.Checked = True
            Case 7
                ChangeShadowTextureToolStripMenuItem.Checked = True
        End Select
        Select Case ChangeHatchIndex
            Case -1
                Select Case HatchIndexMemory
                    Case -1

                    Case Else
                        HatchIndex = HatchIndexMemory
                End Select
            Case Else
                ' Example: with HatchBrushCode "0,3,0,0,0,7,0,0" and slot 5, XOF is 7 and
                ' HatchIndex becomes 6, the same value a click on cell 7 gives in
                ' pHatch_MouseDown. If the slot is missing or isn't a number, the failing
                ' assignment is skipped, XOF stays 0 and HatchIndex becomes -1.
                Dim XColor As String()
                XColor = Split(HatchBrushCode, ",")
                Dim XOF As Integer = XColor(ChangeHatchIndex)
                HatchIndex = XOF - 1
        End Select
        ' Requests a repaint of pHatch for the new HatchIndex.
        pHatch.Invalidate()
    End Sub

    ''' <summary>
    ''' Writes HatchOf into position IndexOf of the comma list in field 62 of the selected object's
    ''' '|'-separated record, then stores that list in HatchBrushCode and through ObjectChange.
    ''' Nothing happens when there are no objects, when nothing is selected (SelectedOf -1), or in
    ''' standard-shape mode (ChangeHatchIndex -1).
    ''' </summary>
    Private Sub ChangeHatchBrush(ByVal IndexOf As Integer, ByVal HatchOf As Integer)
        On Error Resume Next
        If ObjectBase.Count = 0 Then Exit Sub
        Select Case SelectedOf
            Case -1
                Exit Sub
            Case Else
                Select Case ChangeHatchIndex
                    Case -1

                    Case Else
                        Dim X As String, Y As String
                        Dim CT As String
                        Dim YX As String()
                        Dim XY() As String
                        Y = ""
                        XY = Split(ObjectBase.Item(SelectedOf), "|")
                        YX = Split(CStr(XY(62)), ",")
                        Dim o As Long
                        ' Rebuilds the list item by item and swaps only the entry at IndexOf, so
                        ' an IndexOf past the end leaves the list unchanged. Example:
                        ' "1,2,3,4,5,6,7,8" with IndexOf 5 and HatchOf 9 becomes
                        ' "1,2,3,4,5,9,7,8".
                        For o = 0 To UBound(YX)
                            CT = YX(o)
                            Select Case o
                                Case IndexOf
                                    CT = HatchOf
                            End Select
                            Y = Y & CT & ","
                        Next
                        ' Every item is followed by a comma, so the last comma is cut off here.
                        X = Strings.Right(Y, 1)
                        Select Case X
                            Case ","
                                Y = Strings.Left(Y, Len(Y) - 1)
                        End Select
                        ' Keeping HatchBrushCode equal to the stored list means a later
                        ' ChangeHatchMenu reads this value back.
                        HatchBrushCode = Y
                        ObjectChange(SelectedOf, 62, HatchBrushCode, True)
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Opens the CMHA menu only when it isn't already showing.
    ''' </summary>
    Private Sub PIHAS_Click(sender As Object, e As EventArgs) Handles PIHAS.Click
        On Error Resume Next
        If CMHA.Visible = True Then Exit Sub
        CMHA.Show()
    End Sub

    ''' <summary>
    ''' Both handlers place the menu's top-left corner at the mouse pointer in screen coordinates:
    ''' once on opening and again whenever its visibility changes.
    ''' </summary>
    Private Sub CMHA_Opening(sender As Object, e As mzl.CancelEventArgs) Handles CMHA.Opening
        On Error Resume Next
        sender.Left = Cursor.Position.X
        sender.Top = Cursor.Position.Y
    End Sub

    Private Sub CMHA_VisibleChanged(sender As Object, e As EventArgs) Handles CMHA.VisibleChanged
        On Error Resume Next
        sender.Left = Cursor.Position.X
        sender.Top = Cursor.Position.Y
    End Sub

    ''' <summary>
    ''' Uses the same click mapping with HatchBody, over 54 cells (0 to 53). Cell k becomes
    ''' HatchIndex k - 1, so cell 0 gives -1. ChangeHatchBrush stores k, which ChangeHatchMenu later
    ''' turns back into k - 1.
    ''' </summary>
    Private Sub pHatch_MouseDown(sender As Object, e As MouseEventArgs) Handles pHatch.MouseDown
        On Error Resume Next
        Dim XAnt As Integer = e.X - HatchBody / 2
        Dim XCor As Integer = Math.Round(XAnt / HatchBody)
        Dim YAnt As Integer = e.Y - HatchBody / 2
        Dim YCor As Integer = Math.Round(YAnt / HatchBody)
        Dim WindowCor As Integer = Math.Round(sender.Width / HatchBody)
        If XCor >= WindowCor Then Exit Sub
        Dim ArrCor As Integer = YCor * WindowCor + XCor
        Select Case e.Button
            Case MouseButtons.Left
                Select Case ArrCor
                    Case Is = -1
                        Exit Sub
                    Case Is > 53
                        Exit Sub
                    Case Else
                        ' Picking a hatch resets BlendStyle and BlendIndex to their zero values.
                        BlendStyle = "0"
                        BlendIndex = 0
                        HatchIndex = ArrCor - 1
                        sender.Invalidate()
                        ' In standard-shape mode the pick is only remembered, for
                        ' ChangeHatchMenu(-1) to restore. In a texture mode it is written into the
                        ' selected object's slot.
                        Select Case StandardShapeTextureToolStripMenuItem.Checked
                            Case True
                                HatchIndexMemory = HatchIndex
                            Case False
                                ChangeHatchBrush(ChangeHatchIndex, HatchIndex + 1)
                        End Select
                        Select Case SelectedOf
                            Case -1

                            Case Else
                                Dim XY As String() = Split(CStr(ObjectBase.Item(SelectedOf)), "|")
                                ' When the selected object's record has 1700 in field 2,
                                ' TextMethods is forced to 3 unless it is already 2 or 3.
                                Select Case XY(2)
                                    Case 1700
                                        Select Case TextMethods
                                            Case 2, 3

                                            Case Else
                                                TextMethods = 3
                                        End Select
                                End Select
                        End Select
                        ' GradientStyle is HatchIndex offset by 50: cell 5 gives HatchIndex 4 and
                        ' GradientStyle 54, and cell 0 gives 49.
                        GradientStyle = HatchIndex + 50
                        UpdateOf(1)
                End Select
            Case MouseButtons.Right

            Case Else

        End Select
    End Sub

#End Region

End Class
