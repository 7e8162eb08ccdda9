' Switches the drawing surface among six pages, numbered 0 to 5, each kept as an ArrayList of
' "|"-separated record strings plus a remembered selected index. PageMemory copies the live
' ObjectBase and SelectedOf into the slot of the page being left through SetPageBase, then loads
' the target slot back into ObjectBase through GetPageBase, which also restores the selection,
' refreshes the views and rebuilds form controls. PageIndex must still name the old page during
' the save and changes only after the load. The six tab labels call PageMemory on a left click,
' and DrawPageBox paints each tab from PageIndex and each slot's Count.
Imports System.Drawing
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports System.Drawing.Drawing2D
Partial Public Class frmMain
    Inherits MetroFramework.Forms.MetroForm

    ''' <summary>
    ''' Makes page IndexOf the live page. With UpdateOf True it also resets the editing state and
    ''' repaints the tabs and rulers; with False only the data, the world and the focus change.
    ''' </summary>
    Public Sub PageMemory(ByVal IndexOf As Integer, ByVal UpdateOf As Boolean)
        ' True while a switch runs. GetPageBase lets queued clicks run (DoEvents) while PageIndex
        ' still names the page being left, so a switch asked for then is passed over.
        Static PageWorking As Boolean
        On Error Resume Next
        ' Asking for the page already shown returns at once, so a click on the active tab does no
        ' work.
        Select Case PageIndex
            Case IndexOf
                Exit Sub
        End Select
        If PageWorking = True Then Exit Sub
        PageWorking = True
        Cursor.Current = Cursors.WaitCursor
        ' Page 0 is held in PageWorkBase and Page00Item, pages 1 to 5 in PageNNBase and
        ' PageNNItem. An IndexOf outside 0 to 5 matches no case here, so nothing is saved or
        ' loaded, yet PageIndex is still set to it below.
        Select Case IndexOf

            Case 0
                ' The save must come before the load, because GetPageBase clears ObjectBase and
                ' any edits not yet copied out would be lost. Each inner Select leaves out the
                ' target index, since PageIndex equal to IndexOf already returned above.
                Select Case PageIndex
                    Case 1
                        Call SetPageBase(Page01Base, 1)
                    Case 2
                        Call SetPageBase(Page02Base, 2)
                    Case 3
                        Call SetPageBase(Page03Base, 3)
                    Case 4
                        Call SetPageBase(Page04Base, 4)
                    Case 5
                        Call SetPageBase(Page05Base, 5)
                End Select
                Call GetPageBase(PageWorkBase, 0)
            Case 1
                Select Case PageIndex
                    Case 0
                        Call SetPageBase(PageWorkBase, 0)
                    Case 2
                        Call SetPageBase(Page02Base, 2)
                    Case 3
                        Call SetPageBase(Page03Base, 3)
                    Case 4
                        Call SetPageBase(Page04Base, 4)
                    Case 5
                        Call SetPageBase(Page05Base, 5)
                End Select
                Call GetPageBase(Page01Base, 1)
            Case 2
                Select Case PageIndex
                    Case 0
                        Call SetPageBase(PageWorkBase, 0)
                    Case 1
                        Call SetPageBase(Page01Base, 1)
                    Case 3
                        Call SetPageBase(Page03Base, 3)
                    Case 4
                        Call SetPageBase(Page04Base, 4)
                    Case 5
                        Call SetPageBase(Page05Base, 5)
                End Select
                Call GetPageBase(Page02Base, 2)
            Case 3
                Select Case PageIndex
                    Case 0
                        Call SetPageBase(PageWorkBase, 0)
                    Case 1
                        Call SetPageBase(Page01Base, 1)
                    Case 2
                        Call SetPageBase(Page02Base, 2)
                    Case 4
                        Call SetPageBase(Page04Base, 4)
                    Case 5
                        Call SetPageBase(Page05Base, 5)
                End Select
                Call GetPageBase(Page03Base, 3)
            Case 4
                Select Case PageIndex
                    Case 0
                        Call SetPageBase(PageWorkBase, 0)
                    Case 1
                        Call SetPageBase(Page01Base, 1)
                    Case 2
                        Call SetPageBase(Page02Base, 2)
                    Case 3
                        Call SetPageBase(Page03Base, 3)
                    Case 5
                        Call SetPageBase(Page05Base, 5)
                End Select
                Call GetPageBase(Page04Base, 4)
            Case 5
                Select Case PageIndex
                    Case 0
                        Call SetPageBase(PageWorkBase, 0)
                    Case 1
                        Call SetPageBase(Page01Base, 1)
                    Case 2
                        Call SetPageBase(Page02Base, 2)
                    Case 3
                        Call SetPageBase(Page03Base, 3)
                    Case 4
                        Call SetPageBase(Page04Base, 4)
                End Select
                Call GetPageBase(Page05Base, 5)
        End Select
        ' PageIndex changes only now, so DrawPageBox and the same-page guard still see the old
        ' page for the whole save and load.
        PageIndex = IndexOf
        Call CreateWorld(pDRAW, False)
        pDRAW.Focus()
        Select Case UpdateOf
            Case False

            Case True
                ' All six tabs are invalidated, not just two, so both the tab left and the tab
                ' entered redraw in their new colours.
                StateOf = 0
                Call CursorsSetup(Cursors.Arrow)
                Call LBPGA.Invalidate()
                Call LBPGB.Invalidate()
                Call LBPGC.Invalidate()
                Call LBPGD.Invalidate()
                Call LBPGE.Invalidate()
                Call LBPGF.Invalidate()
                ' The timer is started with a 100 ms interval only when it is stopped; if it is
                ' already running, its interval is left as it is.
                If TmTech.Enabled = True Then

                Else
                    TmTech.Interval = 100
                    TmTech.Enabled = True
                End If
                Call RulerInfo()
                PBUI.Invalidate()
        End Select
        Cursor.Current = Cursors.Default
        ' Under On Error Resume Next a failing statement or call is passed over, so this reset is
        ' still reached after an error. Only the early exit at the PageWorking test skips it.
        PageWorking = False
    End Sub

    ''' <summary>
    ''' Fills ObjectBase with the records of BaseOf and restores that page's selection. The strings
    ''' are copied into the shared list, so BaseOf stays as it was until SetPageBase overwrites it
    ''' on the next switch away.
    ''' </summary>
    Private Sub GetPageBase(ByVal BaseOf As ArrayList, ByVal IndexOf As Integer)
        On Error Resume Next
        Dim gForm As Boolean
        gForm = False
        ObjectBase.Clear()
        Dim gCol() As String
        For Each Record As String In BaseOf
            gCol = Split(Record, "|")
            Dim CF As String
            ' Field 2 is the record's type code. A record with fewer than three fields fails here
            ' and the error is passed over, but the record is still added below.
            CF = gCol(2)
            Select Case CF
                Case "9000"
                    gForm = True
                Case Else
            End Select
            ObjectBase.Add(Record)
        Next
        Select Case IndexOf
            Case 0
                SelectedOf = Page00Item
            Case 1
                SelectedOf = Page01Item
            Case 2
                SelectedOf = Page02Item
            Case 3
                SelectedOf = Page03Item
            Case 4
                SelectedOf = Page04Item
            Case 5
                SelectedOf = Page05Item
        End Select
        ' A stored index can outlive the records it pointed to, and a page not yet visited still
        ' holds 0. At or above Count it becomes -1, meaning no selection, and CheckOfObject is
        ' skipped.
        Select Case SelectedOf
            ' With 3 records a stored index of 3 becomes -1 while 2 is kept; on an empty page
            ' Count is 0, so even a stored 0 becomes -1.
            Case Is >= ObjectBase.Count
                SelectedOf = -1
        End Select
        Select Case SelectedOf
            Case -1
            Case Else
                Call CheckOfObject(True)
        End Select
        Call GraphicsUpdate()
        ' BodyIndex takes the checked value, so it can be -1 when nothing is selected.
        UView1.BodyIndex = SelectedOf
        UView1.PTEM.Invalidate()
        ' The previous page's child controls are removed before the "9000" test, so a page with no
        ' such record ends up with no controls on pDRAW.
        pDRAW.Controls.Clear()
        Select Case gForm
            Case False
                Exit Sub
        End Select
        ' Once any "9000" record exists, every record of the page goes to FormControlsHandle, not
        ' only the "9000" ones. DoEvents lets queued messages run between records; a tab click
        ' among them is passed over by PageMemory, since this switch is not finished.
        For Each eRecord As String In ObjectBase
            Application.DoEvents()
            Call FormControlsHandle(eRecord, True)
            Application.DoEvents()
        Next
    End Sub

    ''' <summary>
    ''' Stores the live ObjectBase and SelectedOf into the slot of page IndexOf. The ArrayList is a
    ''' reference type, so clearing and filling BaseOf changes the caller's page slot itself. The
    ''' slot is cleared first so that records deleted since the last load do not survive.
    ''' </summary>
    Private Sub SetPageBase(ByVal BaseOf As ArrayList, ByVal IndexOf As Integer)
        On Error Resume Next
        BaseOf.Clear()
        For Each Record As String In ObjectBase
            BaseOf.Add(Record)
        Next
        Select Case IndexOf
            Case 0
                Page00Item = SelectedOf
            Case 1
                Page01Item = SelectedOf
            Case 2
                Page02Item = SelectedOf
            Case 3
                Page03Item = SelectedOf
            Case 4
                Page04Item = SelectedOf
            Case 5
                Page05Item = SelectedOf
        End Select
    End Sub

    ''' <summary>
    ''' Each tab label switches pages only on the left button, always with UpdateOf True; other
    ''' buttons are passed over.
    ''' </summary>
    Private Sub LBPGA_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LBPGA.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                Call PageMemory(0, True)
        End Select
    End Sub

    Private Sub LBPGB_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LBPGB.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                Call PageMemory(1, True)
        End Select
    End Sub

    Private Sub LBPGC_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LBPGC.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                Call PageMemory(2, True)
        End Select
    End Sub

    Private Sub LBPGD_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LBPGD.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                Call PageMemory(3, True)
        End Select
    End Sub

    Private Sub LBPGE_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LBPGE.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                Call PageMemory(4, True)
        End Select
    End Sub

    Private Sub LBPGF_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles LBPGF.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                Call PageMemory(5, True)
        End Select
    End Sub

    ''' <summary>
    ''' Each label paints itself through DrawPageBox with its fixed page number, which is the same
    ''' number its MouseDown handler passes to PageMemory.
    ''' </summary>
    Private Sub LBPGA_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles LBPGA.Paint
        On Error Resume Next
        Call DrawPageBox(sender, e, 0)
    End Sub

    Private Sub LBPGB_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles LBPGB.Paint
        On Error Resume Next
        Call DrawPageBox(sender, e, 1)
    End Sub

    Private Sub LBPGC_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles LBPGC.Paint
        On Error Resume Next
        Call DrawPageBox(sender, e, 2)
    End Sub

    Private Sub LBPGD_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles LBPGD.Paint
        On Error Resume Next
        Call DrawPageBox(sender, e, 3)
    End Sub

    Private Sub LBPGE_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles LBPGE.Paint
        On Error Resume Next
        Call DrawPageBox(sender, e, 4)
    End Sub

    Private Sub LBPGF_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles LBPGF.Paint
        On Error Resume Next
        Call DrawPageBox(sender, e, 5)
    End Sub

    ''' <summary>
    ''' Picks a colour from three cases: dark grey for an empty page, blue when the page's slot
    ''' holds records, and red for the active page, which overrides the other two. The active page's
    ''' slot still holds its contents as of the last load or save, so its Count can lag behind
    ''' ObjectBase.
    ''' </summary>
    Private Sub DrawPageBox(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs, ByVal IndexOf As Integer)
        On Error Resume Next
        e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
        e.Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
        Dim penC As New Pen(Color.FromArgb(51, 51, 51))
        ' Page 0, and any index not matched below, keeps the PO1000A caption.
        Dim ItemText As String = mLang.PO1000A
        Select Case IndexOf
            Case 1
                ItemText = mLang.PO1010A
            Case 2
                ItemText = mLang.PO1020A
            Case 3
                ItemText = mLang.PO1030A
            Case 4
                ItemText = mLang.PO1040A
            Case 5
                ItemText = mLang.PO1050A
        End Select
        Select Case IndexOf
            Case 0
                Select Case PageWorkBase.Count
                    Case 0
                    Case Else
                        penC = New Pen(Color.FromArgb(63, 82, 156))
                End Select
            Case 1
                Select Case Page01Base.Count
                    Case 0
                    Case Else
                        penC = New Pen(Color.FromArgb(63, 82, 156))
                End Select
            Case 2
                Select Case Page02Base.Count
                    Case 0
                    Case Else
                        penC = New Pen(Color.FromArgb(63, 82, 156))
                End Select
            Case 3
                Select Case Page03Base.Count
                    Case 0
                    Case Else
                        penC = New Pen(Color.FromArgb(63, 82, 156))
                End Select
            Case 4
                Select Case Page04Base.Count
                    Case 0
                    Case Else
                        penC = New Pen(Color.FromArgb(63, 82, 156))
                End Select
            Case 5
                Select Case Page05Base.Count
                    Case 0
                    Case Else
                        penC = New Pen(Color.FromArgb(63, 82, 156))
                End Select
        End Select
        Select Case IndexOf
            Case PageIndex
                penC = New Pen(Color.FromArgb(213, 8, 90))
                e.Graphics.DrawImage(My.Resources.XI02D.ToBitmap, 5, 3)
        End Select
        ' The white fill reaches one pixel past every edge, so no background from earlier painting
        ' shows at the border.
        e.Graphics.FillRectangle(Brushes.White, -1, -1, sender.Width + 2, sender.Height + 2)
        Dim SF As New TextFormatFlags
        SF = TextFormatFlags.NoPrefix Or TextFormatFlags.EndEllipsis Or TextFormatFlags.VerticalCenter Or TextFormatFlags.HorizontalCenter
        Dim pFont As New Font("Segoe UI Semibold", 8.25, FontStyle.Bold, GraphicsUnit.Point)
        ' The text box starts at (1,1) and is 7 pixels shorter than the label; a 24-pixel-high tab
        ' centres its caption in the top 17 pixels. Long captions end in an ellipsis and "&" is
        ' drawn as is.
        TextRenderer.DrawText(e.Graphics, ItemText, pFont, New Rectangle(1, 1, sender.Width - 1, sender.Height - 7), penC.Color, SF)
        ' The active-page icon is drawn after the fill and the text, so it sits on top at (5,3).
        Select Case IndexOf
            Case PageIndex
                penC = New Pen(Color.FromArgb(51, 102, 204))
                e.Graphics.DrawImage(My.Resources.XI02D.ToBitmap, 5, 3)
        End Select
        ' The border is the label's back colour darkened by 60 per channel at alpha 200; a back
        ' colour of (240,240,240) gives (180,180,180). Any channel under 60 makes FromArgb throw,
        ' the pen is then never created, and the three border lines are passed over.
        Dim gPen As New Pen(Color.FromArgb(200, sender.BackColor.R - 60, sender.BackColor.G - 60, sender.BackColor.B - 60), 1)
        ' Only the right, left and top edges are drawn, and the side lines run to Height + 1, so
        ' the tab has no bottom line and stays open below.
        e.Graphics.DrawLine(gPen, sender.Width - 1, 0, sender.Width - 1, sender.Height + 1)
        e.Graphics.DrawLine(gPen, 0, 0, 0, sender.Height + 1)
        e.Graphics.DrawLine(gPen, 0, 0, sender.Width - 1, 0)
    End Sub

End Class
