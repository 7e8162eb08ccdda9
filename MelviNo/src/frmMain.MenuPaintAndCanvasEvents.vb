' Paints two sets of owner-drawn menu labels and routes mouse, click and key events on the pDRAW
' canvas to shared navigation handlers. Each LR and LE Paint handler passes its sender and a fixed
' position number to DrawWorkMenu or DrawSideMenu. Those routines compare that number with
' SideMenuIndex to decide whether to fill the item's background, then draw its text, an icon when
' the text is non-empty, and divider lines with LineColor. The canvas handlers forward coordinates
' to NavigateMouseDown, NavigateMouseMove and NavigateMouseUp. ResetSelected clears the selection
' state held in Guardian and MoveObject, repaints PIMG, UView1.PTEM and pDRAW, and restarts TmForm
' with a 300 ms interval.
Partial Public Class frmMain
    Inherits MetroFramework.Forms.MetroForm

    ''' <summary>
    ''' Obj is late-bound, so BackColor, Width, Height, Font and Text are resolved at run time; with
    ''' On Error Resume Next, a failing member access skips that statement and drawing continues
    ''' with the next one.
    ''' </summary>
    Private Sub DrawWorkMenu(Obj As Object, g As Graphics, IndexOf As Integer)
        On Error Resume Next
        g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        ' Building the color from R, G and B alone gives alpha 255, so the fill is opaque even
        ' when BackColor is translucent.
        Dim PencBorder As New Pen(Color.FromArgb(Obj.BackColor.R, Obj.BackColor.G, Obj.BackColor.B))
        Select Case IndexOf
            Case Is = SideMenuIndex
                ' Only the item whose number equals SideMenuIndex is filled; starting at -1 with 2
                ' extra pixels covers every edge, e.g. a 120x24 item is filled from (-1,-1) over
                ' 122x26.
                g.FillRectangle(PencBorder.Brush, -1, -1, Obj.Width + 2, Obj.Height + 2)
        End Select

        ' Empty text draws no icon; any other text gets the XI03D icon at (3,5).
        Select Case Obj.Text
            Case = ""

            Case Else
                g.DrawIcon(My.Resources.XI03D, 3, 5)
        End Select


        Dim xFont As String = Obj.Font.Name
        Dim penText As New Pen(Color.FromArgb(Obj.ForeColor.R, Obj.ForeColor.G, Obj.ForeColor.B))
        ' EndEllipsis trims long captions, NoPrefix shows '&' literally instead of as a mnemonic
        ' underline, and VerticalCenter centers the text in the rectangle height.
        Dim TextStyle As TextFormatFlags = TextFormatFlags.EndEllipsis Or TextFormatFlags.NoPrefix Or TextFormatFlags.VerticalCenter
        ' Only the family is taken from Obj.Font; size and style are fixed at 8.25 pt bold, and
        ' this font is disposed at the end.
        Dim DrawFont As Font = New Drawing.Font(xFont, 8.25, FontStyle.Bold, GraphicsUnit.Point)

        ' The text box starts at x 12 and is Width-13 wide, so a 120-wide item gets text from x 12
        ' to 118; Height-1 keeps the text off the bottom row used by the separator.
        TextRenderer.DrawText(g, Obj.Text, DrawFont, New Drawing.Rectangle(12, 0, Obj.Width - 13, Obj.Height - 1), penText.Color, TextStyle)

        'Draw Transparentes Lines
        Select Case IndexOf - 1
            Case Is = SideMenuIndex

        End Select
        ' DrawLine takes a Pen here, so LineColor is used as a Pen; every work item gets this line
        ' on its last row, drawn after the text.
        g.DrawLine(LineColor, 0, Obj.Height - 1, Obj.Width - 1, Obj.Height - 1)
        ' Pens and font are created on each paint and disposed here; with On Error Resume Next
        ' these lines still run after an earlier drawing call fails.
        PencBorder.Dispose()
        penText.Dispose()
        DrawFont.Dispose()
    End Sub

    Private Sub LR01_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles LR01.Paint
        On Error Resume Next
        ' The constant 1 is this item's number; DrawWorkMenu fills it when SideMenuIndex equals 1.
        DrawWorkMenu(sender, e.Graphics, 1)
    End Sub

    Private Sub LR02_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles LR02.Paint
        On Error Resume Next
        DrawWorkMenu(sender, e.Graphics, 2)
    End Sub

    Private Sub LR03_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles LR03.Paint
        On Error Resume Next
        DrawWorkMenu(sender, e.Graphics, 3)
    End Sub

    Private Sub LR04_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LR04.MouseDown
        On Error Resume Next
        ' Only a left press hides PTIP; other buttons leave it as it is.
        Select Case e.Button
            Case System.Windows.Forms.MouseButtons.Left
                PTIP.Visible = False
        End Select
    End Sub

    Private Sub LR04_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles LR04.Paint
        On Error Resume Next
        DrawWorkMenu(sender, e.Graphics, 4)
    End Sub

    ''' <summary>
    ''' Same steps as DrawWorkMenu, but with a 25-pixel text indent, a left border on every item, a
    ''' top border on the item after the selected one, and no bottom border on item 11.
    ''' </summary>
    Private Sub DrawSideMenu(Obj As Object, g As Graphics, IndexOf As Integer)
        On Error Resume Next
        g.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        Dim PencBorder As New Pen(Color.FromArgb(Obj.BackColor.R, Obj.BackColor.G, Obj.BackColor.B))
        Select Case IndexOf
            Case Is = SideMenuIndex
                ' The fill spans x -1 up to Width, one pixel narrower than DrawWorkMenu's fill.
                g.FillRectangle(PencBorder.Brush, -1, -1, Obj.Width + 1, Obj.Height + 2)
        End Select


        Dim xFont As String = Obj.Font.Name
        Dim penText As New Pen(Color.FromArgb(Obj.ForeColor.R, Obj.ForeColor.G, Obj.ForeColor.B))
        Dim TextStyle As TextFormatFlags = TextFormatFlags.EndEllipsis Or TextFormatFlags.NoPrefix Or TextFormatFlags.VerticalCenter
        Dim DrawFont As Font = New Drawing.Font(xFont, 8.25, FontStyle.Bold, GraphicsUnit.Point)

        TextRenderer.DrawText(g, Obj.Text, DrawFont, New Drawing.Rectangle(25, 0, Obj.Width - 26, Obj.Height - 1), penText.Color, TextStyle)

        'Draw Transparentes Lines
        Select Case IndexOf - 1
            Case Is = SideMenuIndex
                ' When the previous item is the selected one, this item gets a top line, e.g. with
                ' SideMenuIndex 4, item 5 draws it.
                g.DrawLine(LineColor, 0, 0, Obj.Width - 1, 0)
        End Select
        ' The left border runs to Height+1, beyond the last visible row.
        g.DrawLine(LineColor, 0, 0, 0, Obj.Height + 1)
        Select Case IndexOf
            ' Item 11 gets no bottom line; every other number gets one.
            Case = 11

            Case Else
                g.DrawLine(LineColor, 0, Obj.Height - 1, Obj.Width - 1, Obj.Height - 1)
        End Select

        Select Case Obj.Text
            Case = ""

            Case Else
                ' Height/2 is a Double that VB rounds to Integer with banker's rounding, so a
                ' height of 25 gives 12.5, which becomes 12.
                Dim centerOfBack As Integer = Obj.Height / 2
                Dim MyPath As New System.Drawing.Drawing2D.GraphicsPath(Drawing2D.FillMode.Alternate)
                ' The points trace an arrow-shaped tab with its tip at x 20 just above mid-height,
                ' e.g. height 24 gives centerOfBack 12 and tip (20,11).
                Dim MyPoints() As Point = {New Point(1, 0), New Point(12, 0), New Point(20, centerOfBack - 1), New Point(12, Obj.Height - 2), New Point(1, Obj.Height - 2)}
                MyPath.AddLines(MyPoints)
                Dim PencBorder2 As New Pen(Color.FromArgb(220, 220, 220))
                g.DrawIcon(My.Resources.XI03D, 5, 4)
                PencBorder2.Dispose()
                MyPath.Dispose()
        End Select

        PencBorder.Dispose()
        penText.Dispose()
        DrawFont.Dispose()
    End Sub

    ''' <summary>
    ''' Unlike LE02 to LE11, this handler calls no drawing routine, so item 1 keeps the control's
    ''' own painting.
    ''' </summary>
    Private Sub LE01_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles LE01.Paint
        On Error Resume Next
    End Sub

    Private Sub LE02_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles LE02.Paint
        On Error Resume Next
        DrawSideMenu(sender, e.Graphics, 2)
    End Sub

    Private Sub LE03_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles LE03.Paint
        On Error Resume Next
        DrawSideMenu(sender, e.Graphics, 3)
    End Sub

    Private Sub LE04_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles LE04.Paint
        On Error Resume Next
        DrawSideMenu(sender, e.Graphics, 4)
    End Sub

    Private Sub LE05_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles LE05.Paint
        On Error Resume Next
        DrawSideMenu(sender, e.Graphics, 5)
    End Sub

    Private Sub LE06_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles LE06.Paint
        On Error Resume Next
        DrawSideMenu(sender, e.Graphics, 6)
    End Sub

    Private Sub LE07_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles LE07.Paint
        On Error Resume Next
        DrawSideMenu(sender, e.Graphics, 7)
    End Sub

    Private Sub LE08_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles LE08.Paint
        On Error Resume Next
        DrawSideMenu(sender, e.Graphics, 8)
    End Sub

    Private Sub LE09_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles LE09.Paint
        On Error Resume Next
        DrawSideMenu(sender, e.Graphics, 9)
    End Sub

    Private Sub LE10_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles LE10.Paint
        On Error Resume Next
        DrawSideMenu(sender, e.Graphics, 10)
    End Sub

    Private Sub LE11_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles LE11.Paint
        On Error Resume Next
        DrawSideMenu(sender, e.Graphics, 11)
    End Sub

    Private Sub pDRAW_MouseLeave(sender As Object, e As EventArgs) Handles pDRAW.MouseLeave
        On Error Resume Next
        Select Case MoveObject
            Case True
                ' Leaving the canvas clears MoveObject so a move in progress does not carry over,
                ' then CursorsHandle gets the same sender and arguments.
                MoveObject = False
            Case Else
        End Select

        CursorsHandle(sender, e)
    End Sub

    Private Sub pDRAW_MouseMove(sender As Object, e As MouseEventArgs) Handles pDRAW.MouseMove
        On Error Resume Next
        ' Every canvas mouse handler here passes True as the last argument to its Navigate
        ' routine.
        NavigateMouseMove(sender, e, e.X, e.Y, True)


        If pDRAW.Focused = True Then
        Else
            If TmFocus.Enabled = True Then
            End If
        End If
    End Sub

    Private Sub pDRAW_MouseUp(sender As Object, e As MouseEventArgs) Handles pDRAW.MouseUp
        On Error Resume Next
        NavigateMouseUp(sender, e, e.X, e.Y, True)

        ' Grid alignment runs after NavigateMouseUp, and only while the auto-align menu item is
        ' checked.
        Select Case AlignmentAutoSelectedToolStripMenuItem.Checked
            Case True
                AlignmentSelectedToGrid()
        End Select
    End Sub

    Private Sub pDRAW_MouseDown(sender As Object, e As MouseEventArgs) Handles pDRAW.MouseDown
        On Error Resume Next
        NavigateMouseDown(sender, e, e.X, e.Y, True)

    End Sub

    Private Sub pDRAW_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles pDRAW.MouseDoubleClick
        On Error Resume Next
        Select Case e.Button
            ' A left double-click calls ObjectHandle; other buttons do nothing.
            Case = Windows.Forms.MouseButtons.Left
                ObjectHandle()
        End Select
    End Sub

    Private Sub pDRAW_Click(sender As Object, e As EventArgs) Handles pDRAW.Click

        On Error Resume Next
        ' A click in state 6 resets it to 0 and sets PreventMouse; TmRelease is disabled before
        ' being enabled, so its 500 ms countdown restarts from this click.
        Select Case StateOf
            Case = 6
                StateOf = 0
                PreventMouse = True
                TmRelease.Enabled = False
                TmRelease.Interval = 500
                TmRelease.Enabled = True

        End Select

        ' Focus is taken on every click so pDRAW receives keyboard input such as PreviewKeyDown.
        pDRAW.Focus()
    End Sub

    Private Sub pDRAW_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles pDRAW.PreviewKeyDown
        On Error Resume Next

        ' Key handling is delegated to SetPreviewKeyDown with 0 as its last argument.
        SetPreviewKeyDown(sender, e, 0)
    End Sub

    Public Sub ResetSelected()
        On Error Resume Next
        ControlWorking = False
        ' TmForm is stopped here, so the Select below finds it disabled and restarts it with a
        ' fresh 300 ms interval.
        TmForm.Enabled = False
        Guardian.SelectedOf = -1 'reset Selected Object
        ThumbnailShow = False
        PIMG.Invalidate()
        MoveObject = False
        ' CheckBase and CheckString are both emptied so no checked set survives the reset.
        Guardian.CheckBase.Clear()
        Guardian.CheckString = ""
        UView1.PTEM.Invalidate()
        ' Invalidate only queues a repaint; PIMG, PTEM and pDRAW redraw later with the cleared
        ' state.
        pDRAW.Invalidate()

        Select Case TmForm.Enabled
            Case = False
                TmForm.Interval = 300
                TmForm.Enabled = True
            Case Else
        End Select

    End Sub

End Class
