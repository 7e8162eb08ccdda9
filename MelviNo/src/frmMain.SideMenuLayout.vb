' Lays out an accordion-style side menu and paints separator lines in two toolbar panels. A left
' click on a header (LE03 to LE10) calls SideMenuUpdate, which restacks the headers below LE03,
' opens a gap under the clicked one and shows the matching PVA panel in that gap. Clicking the
' same header again collapses the menu. The open header is kept in SideMenuIndex, and -1 means
' nothing is open. The PM5B and PM6B paint handlers call DrawMenuLines once per child control, and
' every routine uses On Error Resume Next, so a failing statement is skipped and the next one
' runs.
#Region "GUI to Deal with Filters & Effects"
Imports System.Drawing.Drawing2D
Partial Public Class frmMain
    Inherits MetroFramework.Forms.MetroForm

    Private Sub PM5B_Paint(sender As Object, e As PaintEventArgs) Handles PM5B.Paint
        On Error Resume Next
        ' Passing the panel itself as Obj makes each separator's length follow PM5B's height,
        ' while each ObjOf sets where a separator sits horizontally.
        DrawMenuLines(sender, e.Graphics, PM5D)
        DrawMenuLines(sender, e.Graphics, PM5E)
        DrawMenuLines(sender, e.Graphics, PM5F)
        DrawMenuLines(sender, e.Graphics, PM5G)
        DrawMenuLines(sender, e.Graphics, PM5C)
        DrawMenuLines(sender, e.Graphics, PM5H)

    End Sub
    Private Sub PM6B_Paint(sender As Object, e As PaintEventArgs) Handles PM6B.Paint
        On Error Resume Next
        ' Same separator drawing as PM5B, but for the five listed controls, with lengths taken
        ' from PM6B's height.
        DrawMenuLines(sender, e.Graphics, PM6C)
        DrawMenuLines(sender, e.Graphics, PM6E)
        DrawMenuLines(sender, e.Graphics, PM6F)
        DrawMenuLines(sender, e.Graphics, PM6G)
        DrawMenuLines(sender, e.Graphics, PM6H)
    End Sub
    Private Sub PM7B_Paint(sender As Object, e As PaintEventArgs) Handles PM7B.Paint
        On Error Resume Next

    End Sub

    ''' <summary>
    ''' Draws a three-part vertical divider just right of ObjOf inside Obj. The first part is a 3 px
    ''' white bar, then a faint line (alpha 60) and a stronger line (alpha 150) in a colour 20
    ''' brighter than LineColor on each channel. Example: ObjOf.Left 100, Width 40 and Obj.Height 60
    ''' give a bar covering x 146 to 148 over y 5 to 48, a faint line at x 148 over y 5 to 48, and a
    ''' stronger line over y 7 to 45. ObjOf is late-bound, so it can be any object with Left and
    ''' Width.
    ''' </summary>
    Public Sub DrawMenuLines(ByVal Obj As Object, ByVal g As System.Drawing.Graphics, ByVal ObjOf As Object)
        On Error Resume Next
        g.SmoothingMode = SmoothingMode.HighQuality
        Dim mCol As New Pen(Color.FromArgb(255, 255, 255))
        g.FillRectangle(mCol.Brush, ObjOf.Left + ObjOf.Width + 6, 5, 3, Obj.Height - 16)
        ' If a LineColor channel is above 235, adding 20 passes 255 and Color.FromArgb raises an
        ' error. On Error Resume Next then skips this whole statement, and the next DrawLine uses
        ' whatever pen mCol still holds.
        ReplacePen(mCol, New Pen(Color.FromArgb(60, LineColor.Color.R + 20, LineColor.Color.G + 20, LineColor.Color.B + 20)))
        g.DrawLine(mCol, ObjOf.Left + ObjOf.Width + 8, 5, ObjOf.Left + ObjOf.Width + 8, Obj.Height - 12)
        ReplacePen(mCol, New Pen(Color.FromArgb(150, LineColor.Color.R + 20, LineColor.Color.G + 20, LineColor.Color.B + 20)))
        g.DrawLine(mCol, ObjOf.Left + ObjOf.Width + 8, 7, ObjOf.Left + ObjOf.Width + 8, Obj.Height - 15)
        mCol.Dispose()
    End Sub
    ''' <summary>
    ''' Toggles or switches the open section of the side menu. IndexOf 3 to 10 opens the gap under
    ''' LE03 to LE10 and shows PVA1 to PVA8 in it. With IndexCheck left True, passing the index that
    ''' is already open collapses the menu. Passing False always reopens, even for the same index,
    ''' which re-applies the layout.
    ''' </summary>
    Public Sub SideMenuUpdate(ByVal IndexOf As Integer, Optional ByVal IndexCheck As Boolean = True)
        On Error Resume Next
        Dim mHeight As Integer
        Select Case IndexCheck
            Case True
                ' Collapse path: restack all headers with no gaps, hide every PVA panel, repaint,
                ' and exit before any open-section sizing runs.
                If IndexOf = SideMenuIndex Then
                    LE03.Top = 78
                    LE04.Top = LE03.Top + LE03.Height
                    LE05.Top = LE04.Top + LE04.Height
                    LE06.Top = LE05.Top + LE05.Height
                    LE07.Top = LE06.Top + LE06.Height
                    LE08.Top = LE07.Top + LE07.Height
                    LE09.Top = LE08.Top + LE08.Height
                    LE10.Top = LE09.Top + LE09.Height
                    LE11.Top = LE10.Top + LE10.Height
                    PVA1.Visible = False
                    PVA2.Visible = False
                    PVA3.Visible = False
                    PVA4.Visible = False
                    PVA5.Visible = False
                    PVA6.Visible = False
                    PVA7.Visible = False
                    PVA8.Visible = False
                    PVA1.SendToBack()
                    PVA2.SendToBack()
                    PVA3.SendToBack()
                    PVA4.SendToBack()
                    PVA5.SendToBack()
                    PVA6.SendToBack()
                    PVA7.SendToBack()
                    PVA8.SendToBack()
                    LE01.Invalidate()
                    LE02.Invalidate()
                    LE03.Invalidate()
                    LE04.Invalidate()
                    LE05.Invalidate()
                    LE06.Invalidate()
                    LE07.Invalidate()
                    LE08.Invalidate()
                    LE09.Invalidate()
                    LE10.Invalidate()
                    LE11.Invalidate()
                    PEGR.Invalidate()
                    ' Resetting to -1 means the next click on any header, the same one included,
                    ' takes the open path below.
                    SideMenuIndex = -1
                    Exit Sub
                End If
        End Select
        ' The index is stored before the Select Case. So values with no matching case (1, 2 or
        ' above 10) still record the index and leave every panel hidden. Case 0 also stores 0 but
        ' exits before the repaint.
        SideMenuIndex = IndexOf
        ' This default is only a fallback, because every case that uses mHeight assigns its own
        ' value.
        mHeight = 230
        ' Starting from a gapless stack, with LE03 fixed at 78, guarantees that only the case
        ' below adds a gap. It also makes sure any gap left from a previous open section is
        ' removed.
        LE03.Top = 78
        LE04.Top = LE03.Top + LE03.Height
        LE05.Top = LE04.Top + LE04.Height
        LE06.Top = LE05.Top + LE05.Height
        LE07.Top = LE06.Top + LE06.Height
        LE08.Top = LE07.Top + LE07.Height
        LE09.Top = LE08.Top + LE08.Height
        LE10.Top = LE09.Top + LE09.Height
        LE11.Top = LE10.Top + LE10.Height
        ' All panels are hidden and sent back first, so at most one PVA panel is visible after the
        ' call.
        PVA1.Visible = False
        PVA2.Visible = False
        PVA3.Visible = False
        PVA4.Visible = False
        PVA5.Visible = False
        PVA6.Visible = False
        PVA7.Visible = False
        PVA8.Visible = False
        PVA1.SendToBack()
        PVA2.SendToBack()
        PVA3.SendToBack()
        PVA4.SendToBack()
        PVA5.SendToBack()
        PVA6.SendToBack()
        PVA7.SendToBack()
        PVA8.SendToBack()
        Select Case IndexOf
            ' Each case follows one pattern: the header after the clicked one is pushed down by
            ' mHeight, and the matching PVA panel fills the gap inset by 1 px on each side.
            ' Example for case 4: mHeight is 145, so LE05.Top becomes LE04.Top + LE04.Height +
            ' 145. PVA2 then starts 1 px below LE04, is LE04.Width - 2 wide and 143 tall.
            Case 3
                mHeight = 135
                LE04.Top = LE03.Top + LE03.Height + mHeight
                LE05.Top = LE04.Top + LE04.Height
                LE06.Top = LE05.Top + LE05.Height
                LE07.Top = LE06.Top + LE06.Height
                LE08.Top = LE07.Top + LE07.Height
                LE09.Top = LE08.Top + LE08.Height
                LE10.Top = LE09.Top + LE09.Height
                LE11.Top = LE10.Top + LE10.Height
                PVA1.Left = LE03.Left + 1
                PVA1.Top = LE03.Top + LE03.Height + 1
                PVA1.Width = LE03.Width - 2
                PVA1.Height = mHeight - 2
                PVA1.Visible = True
                PVA1.BringToFront()
            Case 4
                mHeight = 145
                LE04.Top = LE03.Top + LE03.Height
                LE05.Top = LE04.Top + LE04.Height + mHeight
                LE06.Top = LE05.Top + LE05.Height
                LE07.Top = LE06.Top + LE06.Height
                LE08.Top = LE07.Top + LE07.Height
                LE09.Top = LE08.Top + LE08.Height
                LE10.Top = LE09.Top + LE09.Height
                LE11.Top = LE10.Top + LE10.Height
                PVA2.Left = LE04.Left + 1
                PVA2.Top = LE04.Top + LE04.Height + 1
                PVA2.Width = LE04.Width - 2
                PVA2.Height = mHeight - 2
                PVA2.Visible = True
                PVA2.BringToFront()
            Case 5
                mHeight = 230
                LE04.Top = LE03.Top + LE03.Height
                LE05.Top = LE04.Top + LE04.Height
                LE06.Top = LE05.Top + LE05.Height + mHeight
                LE07.Top = LE06.Top + LE06.Height
                LE08.Top = LE07.Top + LE07.Height
                LE09.Top = LE08.Top + LE08.Height
                LE10.Top = LE09.Top + LE09.Height
                LE11.Top = LE10.Top + LE10.Height
                PVA3.Left = LE05.Left + 1
                PVA3.Top = LE05.Top + LE05.Height + 1
                PVA3.Width = LE05.Width - 2
                PVA3.Height = mHeight - 2
                PVA3.Visible = True
                PVA3.BringToFront()
            Case 6
                mHeight = 155
                LE04.Top = LE03.Top + LE03.Height
                LE05.Top = LE04.Top + LE04.Height
                LE06.Top = LE05.Top + LE05.Height
                LE07.Top = LE06.Top + LE06.Height + mHeight
                LE08.Top = LE07.Top + LE07.Height
                LE09.Top = LE08.Top + LE08.Height
                LE10.Top = LE09.Top + LE09.Height
                LE11.Top = LE10.Top + LE10.Height
                PVA4.Left = LE06.Left + 1
                PVA4.Top = LE06.Top + LE06.Height + 1
                PVA4.Width = LE06.Width - 2
                PVA4.Height = mHeight - 2
                PVA4.Visible = True
                PVA4.BringToFront()
            Case 7
                mHeight = 130
                LE04.Top = LE03.Top + LE03.Height
                LE05.Top = LE04.Top + LE04.Height
                LE06.Top = LE05.Top + LE05.Height
                LE07.Top = LE06.Top + LE06.Height
                LE08.Top = LE07.Top + LE07.Height + mHeight
                LE09.Top = LE08.Top + LE08.Height
                LE10.Top = LE09.Top + LE09.Height
                LE11.Top = LE10.Top + LE10.Height
                PVA5.Left = LE07.Left + 1
                PVA5.Top = LE07.Top + LE07.Height + 1
                PVA5.Width = LE07.Width - 2
                PVA5.Height = mHeight - 2
                PVA5.Visible = True
                PVA5.BringToFront()
            Case 8
                mHeight = 170
                LE04.Top = LE03.Top + LE03.Height
                LE05.Top = LE04.Top + LE04.Height
                LE06.Top = LE05.Top + LE05.Height
                LE07.Top = LE06.Top + LE06.Height
                LE08.Top = LE07.Top + LE07.Height
                LE09.Top = LE08.Top + LE08.Height + mHeight
                LE10.Top = LE09.Top + LE09.Height
                LE11.Top = LE10.Top + LE10.Height
                PVA6.Left = LE08.Left + 1
                PVA6.Top = LE08.Top + LE08.Height + 1
                PVA6.Width = LE08.Width - 2
                PVA6.Height = mHeight - 2
                PVA6.Visible = True
                PVA6.BringToFront()
            Case 9
                mHeight = 230
                LE04.Top = LE03.Top + LE03.Height
                LE05.Top = LE04.Top + LE04.Height
                LE06.Top = LE05.Top + LE05.Height
                LE07.Top = LE06.Top + LE06.Height
                LE08.Top = LE07.Top + LE07.Height
                LE09.Top = LE08.Top + LE08.Height
                LE10.Top = LE09.Top + LE09.Height + mHeight
                LE11.Top = LE10.Top + LE10.Height
                PVA7.Left = LE09.Left + 1
                PVA7.Top = LE09.Top + LE09.Height + 1
                PVA7.Width = LE09.Width - 2
                PVA7.Height = mHeight - 2
                PVA7.Visible = True
                PVA7.BringToFront()
            Case 10
                mHeight = 130
                LE04.Top = LE03.Top + LE03.Height
                LE05.Top = LE04.Top + LE04.Height
                LE06.Top = LE05.Top + LE05.Height
                LE07.Top = LE06.Top + LE06.Height
                LE08.Top = LE07.Top + LE07.Height
                LE09.Top = LE08.Top + LE08.Height
                LE10.Top = LE09.Top + LE09.Height
                LE11.Top = LE10.Top + LE10.Height + mHeight
                PVA8.Left = LE10.Left + 1
                PVA8.Top = LE10.Top + LE10.Height + 1
                PVA8.Width = LE10.Width - 2
                PVA8.Height = mHeight - 2
                PVA8.Visible = True
                PVA8.BringToFront()
            ' Exits before the headers are invalidated, so the restacked layout and hidden panels
            ' are left for the next normal repaint.
            Case 0
                Exit Sub
        End Select
        ' Every header and PEGR is invalidated so that controls which moved or changed state
        ' repaint at once.
        LE01.Invalidate()
        LE02.Invalidate()
        LE03.Invalidate()
        LE04.Invalidate()
        LE05.Invalidate()
        LE06.Invalidate()
        LE07.Invalidate()
        LE08.Invalidate()
        LE09.Invalidate()
        LE10.Invalidate()
        LE11.Invalidate()
        PEGR.Invalidate()
        ' Each inner panel gets a 5 px margin inside the size of its PVA panel, which gives a
        ' width and height 10 less than that panel. The sizes are read from each PVA even while it
        ' is hidden, so they reflect the last values assigned to it. Example: PVA2 at 143 tall
        ' gives pBlend a height of 133.
        pGradient.Left = 5
        pGradient.Top = 5
        pGradient.Width = PVA1.Width - 10
        pGradient.Height = PVA1.Height - 10
        pGradient.SendToBack()
        pSmooth.Left = 5
        pSmooth.Top = 5
        ' The width comes from PVA7 and the height from PVA1 here. Both are then overwritten below
        ' from PVA6, so PVA6's size is what pSmooth ends up with.
        pSmooth.Width = PVA7.Width - 10
        pSmooth.Height = PVA1.Height - 10
        pSmooth.SendToBack()
        pBlend.Left = 5
        pBlend.Top = 5
        pBlend.Width = PVA2.Width - 10
        pBlend.Height = PVA2.Height - 10
        pBlend.SendToBack()
        pHatch.Left = 5
        pHatch.Top = 5
        pHatch.Width = PVA3.Width - 10
        pHatch.Height = PVA3.Height - 10
        pHatch.SendToBack()
        pEdge.Left = 5
        pEdge.Top = 5
        pEdge.Width = PVA4.Width - 10
        pEdge.Height = PVA4.Height - 10
        pEdge.SendToBack()
        pShadow.Left = 5
        pShadow.Top = 5
        pShadow.Width = PVA5.Width - 10
        pShadow.Height = PVA5.Height - 10
        pShadow.SendToBack()
        ' This second sizing of pSmooth runs after the first one, so its PVA6-based width and
        ' height are the ones that take effect.
        pSmooth.Left = 5
        pSmooth.Top = 5
        pSmooth.Width = PVA6.Width - 10
        pSmooth.Height = PVA6.Height - 10
        pSmooth.SendToBack()
        pGlow.Left = 5
        pGlow.Top = 5
        pGlow.Width = PVA8.Width - 10
        pGlow.Height = PVA8.Height - 10
        pGlow.SendToBack()
    End Sub


    Private Sub LE01_MouseDown(sender As Object, e As MouseEventArgs) Handles LE01.MouseDown
        On Error Resume Next

        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
        End Select
    End Sub
    Private Sub LE02_MouseDown(sender As Object, e As MouseEventArgs) Handles LE02.MouseDown
        On Error Resume Next

        ' Only the left button is tested here, and that case has no statements, so a click on LE02
        ' changes nothing.
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
        End Select
    End Sub
    Private Sub LE03_MouseDown(sender As Object, e As MouseEventArgs) Handles LE03.MouseDown
        On Error Resume Next

        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                ' Each header passes its own number, so LE03 maps to PVA1 and LE10 to PVA8.
                ' Because IndexCheck is left at its default, a second click on an open header
                ' collapses the menu.
                Call SideMenuUpdate(3)
        End Select
    End Sub
    Private Sub LE04_MouseDown(sender As Object, e As MouseEventArgs) Handles LE04.MouseDown
        On Error Resume Next

        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                Call SideMenuUpdate(4)
        End Select
    End Sub
    Private Sub LE05_MouseDown(sender As Object, e As MouseEventArgs) Handles LE05.MouseDown
        On Error Resume Next

        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                Call SideMenuUpdate(5)
        End Select
    End Sub
    Private Sub LE06_MouseDown(sender As Object, e As MouseEventArgs) Handles LE06.MouseDown
        On Error Resume Next

        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                Call SideMenuUpdate(6)
        End Select
    End Sub
    Private Sub LE07_MouseDown(sender As Object, e As MouseEventArgs) Handles LE07.MouseDown
        On Error Resume Next

        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                Call SideMenuUpdate(7)
        End Select
    End Sub
    Private Sub LE08_MouseDown(sender As Object, e As MouseEventArgs) Handles LE08.MouseDown
        On Error Resume Next

        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                Call SideMenuUpdate(8)
        End Select
    End Sub
    Private Sub LE09_MouseDown(sender As Object, e As MouseEventArgs) Handles LE09.MouseDown
        On Error Resume Next

        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                Call SideMenuUpdate(9)
        End Select
    End Sub
    Private Sub LE10_MouseDown(sender As Object, e As MouseEventArgs) Handles LE10.MouseDown
        On Error Resume Next

        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                Call SideMenuUpdate(10)
        End Select
    End Sub

End Class
#End Region
