' Lets the user copy a color from one swatch picture box on the main form to another by dragging
' it. A left press on one of four source swatches records that swatch's slot in ColorIndex (10 to
' 13), refreshes the color display, and starts a copy drag whose payload is the pressed PictureBox
' itself. Each target swatch accepts only PictureBox payloads. On a drop it builds a pen of
' PencilSize from the dragged box's BackColor, stores it in that slot's pen field through
' ReplacePen, paints its own background with it, and requests a fill-colors update. ColorIndex is
' the state these handlers share: a drop is acted on only when ColorIndex differs from the
' target's slot, and then ColorIndex takes that slot.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports WIA
Imports Cratic
Imports iTextSharp

Partial Public Class frmMain
    Inherits MetroFramework.Forms.MetroForm

#Region "COLOR EVENTS"
    ''' <summary>
    ''' Left press on the slot-10 swatch; any other button does nothing. ColorIndex is assigned
    ''' before the calls below, so any of them that read it already see slot 10.
    ''' </summary>
    Private Sub PCOK_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PCOK.MouseDown
        ' Under On Error Resume Next a failing statement is skipped and the next one runs, so an
        ' error in CurrentGet or TabPlugin does not stop the drag from starting.
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                ColorIndex = 10
                CurrentGet(Guardian.SelectedOf)
                ColorInvalidate()
                TabPlugin(5)
                ' Pending repaints queued by the invalidation and the tab switch are processed
                ' here, before DoDragDrop blocks in its own message loop until the drop finishes.
                Application.DoEvents()
                ' The pressed box itself is the drag data, so targets read its BackColor when the
                ' drop happens. Copy is the only effect offered, which matches the effect the
                ' targets set in DragEnter.
                sender.DoDragDrop(sender, DragDropEffects.Copy)
        End Select
    End Sub
    ''' <summary>
    ''' Same sequence for slot 11. Because PCOL's own drop handler skips when ColorIndex is 11,
    ''' dragging this swatch onto itself changes nothing.
    ''' </summary>
    Private Sub PCOL_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PCOL.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                ColorIndex = 11
                CurrentGet(Guardian.SelectedOf)
                ColorInvalidate()
                TabPlugin(5)
                Application.DoEvents()
                sender.DoDragDrop(sender, DragDropEffects.Copy)
        End Select
    End Sub
    ''' <summary>
    ''' Same sequence for slot 12, so a drop back onto PCOM is ignored.
    ''' </summary>
    Private Sub PCOM_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PCOM.MouseDown
        On Error Resume Next
        Select Case e.Button

            Case Windows.Forms.MouseButtons.Left
                ColorIndex = 12
                CurrentGet(Guardian.SelectedOf)

                ColorInvalidate()
                TabPlugin(5)
                Application.DoEvents()
                sender.DoDragDrop(sender, DragDropEffects.Copy)
        End Select
    End Sub
    ''' <summary>
    ''' Same sequence for slot 13, so a drop back onto PCON is ignored.
    ''' </summary>
    Private Sub PCON_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PCON.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                ColorIndex = 13
                CurrentGet(Guardian.SelectedOf)
                ColorInvalidate()
                TabPlugin(5)
                Application.DoEvents()
                sender.DoDragDrop(sender, DragDropEffects.Copy)
        End Select
    End Sub
    Private Sub PCOX_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles PCOX.DragDrop
        On Error Resume Next
        sender.DragDrop()
        Dim p As PictureBox = e.Data.GetData(GetType(Windows.Forms.PictureBox))


    End Sub
    ''' <summary>
    ''' Shows the copy cursor only when the payload holds a PictureBox. Any other data, such as
    ''' files dragged in from Explorer, gets None, and Windows Forms then does not raise DragDrop
    ''' for that drag.
    ''' </summary>
    Private Sub PCOX_DragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles PCOX.DragEnter
        On Error Resume Next
        If e.Data.GetDataPresent(GetType(Windows.Forms.PictureBox)) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If


    End Sub
    ''' <summary>
    ''' Drop target for slot 0. It runs only when ColorIndex is not 0. For example, after a press on
    ''' PCOM, ColorIndex is 12, so the drop proceeds and ColorIndex becomes 0.
    ''' </summary>
    Private Sub PCOA_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles PCOA.DragDrop
        On Error Resume Next
        If Not ColorIndex = 0 Then
            ' ColorIndex changes before any pen work, and a step that fails later in the block
            ' does not undo this under On Error Resume Next.
            ColorIndex = 0
            sender.DragDrop()
            ' GetData returns the PictureBox the source handed to DoDragDrop; DragEnter has
            ' already turned away other payloads.
            Dim p As PictureBox = e.Data.GetData(GetType(PictureBox))
            ' The color is rebuilt from its four channels, so alpha is kept, and paired with the
            ' current PencilSize. ReplacePen then disposes the pen aColor held before.
            ReplacePen(aColor, New Pen(Color.FromArgb(p.BackColor.A, p.BackColor.R, p.BackColor.G, p.BackColor.B), PencilSize))
            ' This is a late-bound assignment through Object, so the swatch shows the stored pen's
            ' color, which equals the dragged box's BackColor.
            sender.BackColor = aColor.Color
            ' Runs only after the pen field has been replaced, so the fill-colors update works
            ' from the new aColor.
            UpdateOf(UpdateKind.FillColorsTo)

        End If

    End Sub
    ''' <summary>
    ''' Same acceptance rule as the other targets: a PictureBox payload gives Copy, anything else
    ''' gives None.
    ''' </summary>
    Private Sub PCOA_DragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles PCOA.DragEnter
        On Error Resume Next
        If e.Data.GetDataPresent(GetType(Windows.Forms.PictureBox)) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If

    End Sub
    ''' <summary>
    ''' Slot 1 target, the same flow as slot 0 written as a Select. The Case Is &lt;&gt; 1 branch
    ''' runs for every ColorIndex except 1, for instance 10 right after a press on PCOK.
    ''' </summary>
    Private Sub PCOB_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles PCOB.DragDrop
        On Error Resume Next
        Select Case ColorIndex
            Case Is <> 1
                ColorIndex = 1
                sender.DragDrop()
                Dim p As PictureBox = e.Data.GetData(GetType(PictureBox))
                ' bColor receives the new pen and its previous pen is disposed, so bColor always
                ' holds a live pen after a drop.
                ReplacePen(bColor, New Pen(Color.FromArgb(p.BackColor.A, p.BackColor.R, p.BackColor.G, p.BackColor.B), PencilSize))
                sender.BackColor = bColor.Color
                UpdateOf(UpdateKind.FillColorsTo)
        End Select
    End Sub
    ''' <summary>
    ''' Accepts only PictureBox data, so drops that carry no swatch never reach PCOB_DragDrop.
    ''' </summary>
    Private Sub PCOB_DragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles PCOB.DragEnter
        On Error Resume Next
        If e.Data.GetDataPresent(GetType(Windows.Forms.PictureBox)) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub
    ''' <summary>
    ''' Slot 2 target. A drop changes cColor only when ColorIndex is not already 2.
    ''' </summary>
    Private Sub PCOC_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles PCOC.DragDrop
        On Error Resume Next
        Select Case ColorIndex
            Case Is <> 2
                ColorIndex = 2
                sender.DragDrop()
                Dim p As PictureBox = e.Data.GetData(GetType(PictureBox))
                ' The alpha, red, green and blue channels are copied one by one, so a
                ' half-transparent source swatch gives a half-transparent pen.
                ReplacePen(cColor, New Pen(Color.FromArgb(p.BackColor.A, p.BackColor.R, p.BackColor.G, p.BackColor.B), PencilSize))
                sender.BackColor = cColor.Color
                UpdateOf(UpdateKind.FillColorsTo)

        End Select
    End Sub
    ''' <summary>
    ''' Copy effect only for PictureBox payloads; this keeps the drop handler's GetData from seeing
    ''' other formats.
    ''' </summary>
    Private Sub PCOC_DragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles PCOC.DragEnter
        On Error Resume Next
        If e.Data.GetDataPresent(GetType(Windows.Forms.PictureBox)) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub
    ''' <summary>
    ''' Slot 3 target, writing into dColor and recording 3 in ColorIndex.
    ''' </summary>
    Private Sub PCOD_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles PCOD.DragDrop
        On Error Resume Next
        Select Case ColorIndex
            Case Is <> 3
                ColorIndex = 3
                sender.DragDrop()
                Dim p As PictureBox = e.Data.GetData(GetType(PictureBox))
                ReplacePen(dColor, New Pen(Color.FromArgb(p.BackColor.A, p.BackColor.R, p.BackColor.G, p.BackColor.B), PencilSize))
                sender.BackColor = dColor.Color
                UpdateOf(UpdateKind.FillColorsTo)

        End Select
    End Sub
    ''' <summary>
    ''' Same PictureBox-only filter as the other targets.
    ''' </summary>
    Private Sub PCOD_DragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles PCOD.DragEnter
        On Error Resume Next
        If e.Data.GetDataPresent(GetType(Windows.Forms.PictureBox)) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub
    ''' <summary>
    ''' Slot 4 target, writing into eColor.
    ''' </summary>
    Private Sub PCOE_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles PCOE.DragDrop
        On Error Resume Next
        Select Case ColorIndex
            Case Is <> 4
                ColorIndex = 4
                sender.DragDrop()
                Dim p As PictureBox = e.Data.GetData(GetType(PictureBox))
                ' PencilSize is read at drop time, so a later change of pencil size does not alter
                ' pens already stored.
                ReplacePen(eColor, New Pen(Color.FromArgb(p.BackColor.A, p.BackColor.R, p.BackColor.G, p.BackColor.B), PencilSize))
                sender.BackColor = eColor.Color
                UpdateOf(UpdateKind.FillColorsTo)

        End Select
    End Sub
    ''' <summary>
    ''' Only PictureBox data gets the copy cursor.
    ''' </summary>
    Private Sub PCOE_DragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles PCOE.DragEnter
        On Error Resume Next
        If e.Data.GetDataPresent(GetType(Windows.Forms.PictureBox)) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub
    ''' <summary>
    ''' Slot 5 target. After it runs, ColorIndex is 5 until the next press on a source swatch resets
    ''' it to 10 to 13.
    ''' </summary>
    Private Sub PCOF_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles PCOF.DragDrop
        On Error Resume Next
        Select Case ColorIndex
            Case Is <> 5
                ColorIndex = 5
                sender.DragDrop()
                Dim p As PictureBox = e.Data.GetData(GetType(PictureBox))
                ReplacePen(fColor, New Pen(Color.FromArgb(p.BackColor.A, p.BackColor.R, p.BackColor.G, p.BackColor.B), PencilSize))
                sender.BackColor = fColor.Color
                UpdateOf(UpdateKind.FillColorsTo)

        End Select
    End Sub
    ''' <summary>
    ''' Same PictureBox-only filter as the other targets.
    ''' </summary>
    Private Sub PCOF_DragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles PCOF.DragEnter
        On Error Resume Next
        If e.Data.GetDataPresent(GetType(Windows.Forms.PictureBox)) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub
    ''' <summary>
    ''' Slot 6 target, writing into gColor.
    ''' </summary>
    Private Sub PCOG_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles PCOG.DragDrop
        On Error Resume Next
        Select Case ColorIndex
            Case Is <> 6
                ColorIndex = 6
                sender.DragDrop()
                Dim p As PictureBox = e.Data.GetData(GetType(PictureBox))
                ReplacePen(gColor, New Pen(Color.FromArgb(p.BackColor.A, p.BackColor.R, p.BackColor.G, p.BackColor.B), PencilSize))
                sender.BackColor = gColor.Color
                UpdateOf(UpdateKind.FillColorsTo)

        End Select
    End Sub
    ''' <summary>
    ''' Only PictureBox data gets the copy cursor.
    ''' </summary>
    Private Sub PCOG_DragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles PCOG.DragEnter
        On Error Resume Next
        If e.Data.GetDataPresent(GetType(Windows.Forms.PictureBox)) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub
    ''' <summary>
    ''' Slot 7 target, writing into hColor.
    ''' </summary>
    Private Sub PCOH_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles PCOH.DragDrop
        On Error Resume Next
        Select Case ColorIndex
            Case Is <> 7
                ColorIndex = 7
                sender.DragDrop()
                Dim p As PictureBox = e.Data.GetData(GetType(PictureBox))
                ReplacePen(hColor, New Pen(Color.FromArgb(p.BackColor.A, p.BackColor.R, p.BackColor.G, p.BackColor.B), PencilSize))
                sender.BackColor = hColor.Color
                UpdateOf(UpdateKind.FillColorsTo)

        End Select
    End Sub
    ''' <summary>
    ''' Same PictureBox-only filter as the other targets.
    ''' </summary>
    Private Sub PCOH_DragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles PCOH.DragEnter
        On Error Resume Next
        If e.Data.GetDataPresent(GetType(Windows.Forms.PictureBox)) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub
    ''' <summary>
    ''' Slot 8 target, writing into iColor.
    ''' </summary>
    Private Sub PCOI_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles PCOI.DragDrop
        On Error Resume Next
        Select Case ColorIndex
            Case Is <> 8
                ColorIndex = 8
                sender.DragDrop()
                Dim p As PictureBox = e.Data.GetData(GetType(PictureBox))
                ReplacePen(iColor, New Pen(Color.FromArgb(p.BackColor.A, p.BackColor.R, p.BackColor.G, p.BackColor.B), PencilSize))
                sender.BackColor = iColor.Color
                UpdateOf(UpdateKind.FillColorsTo)

        End Select
    End Sub
    ''' <summary>
    ''' Only PictureBox data gets the copy cursor.
    ''' </summary>
    Private Sub PCOI_DragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles PCOI.DragEnter
        On Error Resume Next
        If e.Data.GetDataPresent(GetType(Windows.Forms.PictureBox)) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub
    ''' <summary>
    ''' Slot 9 target, writing into jColor.
    ''' </summary>
    Private Sub PCOJ_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles PCOJ.DragDrop
        On Error Resume Next
        Select Case ColorIndex
            Case Is <> 9
                ColorIndex = 9
                sender.DragDrop()
                Dim p As PictureBox = e.Data.GetData(GetType(PictureBox))
                ReplacePen(jColor, New Pen(Color.FromArgb(p.BackColor.A, p.BackColor.R, p.BackColor.G, p.BackColor.B), PencilSize))
                sender.BackColor = jColor.Color
                UpdateOf(UpdateKind.FillColorsTo)

        End Select
    End Sub
    ''' <summary>
    ''' Same PictureBox-only filter as the other targets.
    ''' </summary>
    Private Sub PCOJ_DragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles PCOJ.DragEnter
        On Error Resume Next
        If e.Data.GetDataPresent(GetType(Windows.Forms.PictureBox)) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub
    ''' <summary>
    ''' Slot 10 target, which is also a drag source. A press on PCOK sets ColorIndex to 10, so a
    ''' drag that starts and ends on PCOK falls outside Case Is &lt;&gt; 10 and leaves kColor
    ''' untouched. A drag from PCOL does reach it.
    ''' </summary>
    Private Sub PCOK_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles PCOK.DragDrop
        On Error Resume Next
        Select Case ColorIndex
            Case Is <> 10
                ColorIndex = 10
                sender.DragDrop()
                Dim p As PictureBox = e.Data.GetData(GetType(PictureBox))
                ReplacePen(kColor, New Pen(Color.FromArgb(p.BackColor.A, p.BackColor.R, p.BackColor.G, p.BackColor.B), PencilSize))
                sender.BackColor = kColor.Color
                UpdateOf(UpdateKind.FillColorsTo)

        End Select
    End Sub
    ''' <summary>
    ''' Accepts the drag even when it started on this same box; the drop handler is what ignores the
    ''' self-drop.
    ''' </summary>
    Private Sub PCOK_DragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles PCOK.DragEnter
        On Error Resume Next
        If e.Data.GetDataPresent(GetType(Windows.Forms.PictureBox)) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub
    ''' <summary>
    ''' Slot 11 target and source. A drag from PCOK, PCOM or PCON copies into lColor, while a drag
    ''' from PCOL itself is ignored.
    ''' </summary>
    Private Sub PCOL_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles PCOL.DragDrop
        On Error Resume Next
        Select Case ColorIndex
            Case Is <> 11
                ColorIndex = 11
                sender.DragDrop()
                Dim p As PictureBox = e.Data.GetData(GetType(PictureBox))
                ReplacePen(lColor, New Pen(Color.FromArgb(p.BackColor.A, p.BackColor.R, p.BackColor.G, p.BackColor.B), PencilSize))
                sender.BackColor = lColor.Color
                UpdateOf(UpdateKind.FillColorsTo)

        End Select
    End Sub
    ''' <summary>
    ''' Only PictureBox data gets the copy cursor, including drags started on this box.
    ''' </summary>
    Private Sub PCOL_DragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles PCOL.DragEnter
        On Error Resume Next
        If e.Data.GetDataPresent(GetType(Windows.Forms.PictureBox)) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub
    ''' <summary>
    ''' Slot 12 target and source, writing into mColor unless the drag began on PCOM.
    ''' </summary>
    Private Sub PCOM_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles PCOM.DragDrop
        On Error Resume Next
        Select Case ColorIndex
            Case Is <> 12
                ColorIndex = 12
                sender.DragDrop()
                Dim p As PictureBox = e.Data.GetData(GetType(PictureBox))
                ReplacePen(mColor, New Pen(Color.FromArgb(p.BackColor.A, p.BackColor.R, p.BackColor.G, p.BackColor.B), PencilSize))
                sender.BackColor = mColor.Color
                UpdateOf(UpdateKind.FillColorsTo)

        End Select
    End Sub
    ''' <summary>
    ''' Same PictureBox-only filter as the other targets.
    ''' </summary>
    Private Sub PCOM_DragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles PCOM.DragEnter
        On Error Resume Next
        If e.Data.GetDataPresent(GetType(Windows.Forms.PictureBox)) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub
    ''' <summary>
    ''' Slot 13 target and source, writing into nColor unless the drag began on PCON.
    ''' </summary>
    Private Sub PCON_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles PCON.DragDrop
        On Error Resume Next
        Select Case ColorIndex
            Case Is <> 13
                ColorIndex = 13
                sender.DragDrop()
                Dim p As PictureBox = e.Data.GetData(GetType(PictureBox))
                ReplacePen(nColor, New Pen(Color.FromArgb(p.BackColor.A, p.BackColor.R, p.BackColor.G, p.BackColor.B), PencilSize))
                sender.BackColor = nColor.Color
                UpdateOf(UpdateKind.FillColorsTo)

        End Select
    End Sub
    ''' <summary>
    ''' Only PictureBox data gets the copy cursor.
    ''' </summary>
    Private Sub PCON_DragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles PCON.DragEnter
        On Error Resume Next
        If e.Data.GetDataPresent(GetType(Windows.Forms.PictureBox)) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub
    ''' <summary>
    ''' Puts newPen into the pen field passed ByRef and frees the pen it replaces; from then on the
    ''' field owns newPen. The field is reassigned before Dispose, so it never points at a disposed
    ''' pen. The identity check keeps a pen that was passed as both arguments alive, and a field
    ''' that held Nothing simply receives the new pen.
    ''' </summary>
    Private Sub ReplacePen(ByRef target As Pen, newPen As Pen)
        Dim old As Pen = target
        target = newPen
        If old IsNot Nothing AndAlso old IsNot newPen Then old.Dispose()
    End Sub
#End Region
End Class
