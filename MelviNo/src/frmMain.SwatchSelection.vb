' Lets the user pick and edit palette colors on the main form. Swatch controls PCOX and PCOA
' through PCON take focus when hovered. A left click records the swatch's slot in ColorIndex,
' repaints the palette and starts a copy drag. Enter on a focused swatch, or a left click on
' PTC07, calls ColorSelection. ColorSelection reads Guardian.SelectedOf, PageIndex and ColorIndex
' to pick which color to pass to ShowColorDialog. The PTC tool buttons hand off to the copy,
' paste, tone and clone routines, and PTC08 starts the TmPixel timer.
Imports System.Runtime.CompilerServices
Imports System.Runtime.InteropServices
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports Microsoft.VisualBasic.ControlChars
Imports System.Media
Imports System.Math
Imports System.IO.Directory
Imports System.IO.MemoryStream
Imports MetroFramework

Partial Public Class frmMain
    Inherits MetroFramework.Forms.MetroForm

    '"""""""""""""""""""""""""""""""""""""""""""""""""""""""""""""""""""""""""""""""""""""
    '""""""""""""""""""""""""""""""""PALETTE""""""""""""""""""""""""""""""""""""""""""""""""
    '"""""""""""""""""""""""""""""""""""""""""""""""""""""""""""""""""""""""""""""""""""""

    'GET COLOR AND ARGB
    Private Sub ColorSelection()
        ' Any statement that raises an error is skipped and execution continues with the next one,
        ' so a failing dialog call does not stop the method.
        On Error Resume Next

        'If User Plan To Select with the "Colorfill" Using Some Tools

        If Guardian.SelectedOf = -1 Then

            'Color idx IS -1 Then Use Back or Y Image Color

            Select Case PageIndex

                ' PageIndex 0 to 5 maps to BackColorPage1 to BackColorPage6; for example PageIndex
                ' 2 opens BackColorPage3. Any other value matches no case, so no dialog opens, and
                ' the Exit Sub below still ends the method.
                Case 0

                    ' The page background branch passes 12 as the first argument, while the slot
                    ' branch below passes 2.
                    ShowColorDialog(12, Guardian.BackColorPage1, Nothing)

                Case 1

                    ShowColorDialog(12, Guardian.BackColorPage2, Nothing)

                Case 2

                    ShowColorDialog(12, Guardian.BackColorPage3, Nothing)

                Case 3

                    ShowColorDialog(12, Guardian.BackColorPage4, Nothing)

                Case 4

                    ShowColorDialog(12, Guardian.BackColorPage5, Nothing)

                Case 5

                    ShowColorDialog(12, Guardian.BackColorPage6, Nothing)

            End Select

            ' This return is needed: without it, a call with SelectedOf = -1 would also fall into
            ' the ColorIndex branch and could open a second dialog.
            Exit Sub

        End If

        'Select The ColorProp

        Select Case ColorIndex

            ' ColorIndex 0 to 13 maps in order to aColor through nColor; for example PCOJ sets 9,
            ' which opens jColor. The value -1 set by PCOX matches no case, so nothing opens on
            ' this path.
            Case 0

                ShowColorDialog(2, aColor, Nothing)

            Case 1

                ShowColorDialog(2, bColor, Nothing)

            Case 2

                ShowColorDialog(2, cColor, Nothing)

            Case 3

                ShowColorDialog(2, dColor, Nothing)

            Case 4

                ShowColorDialog(2, eColor, Nothing)

            Case 5

                ShowColorDialog(2, fColor, Nothing)

            Case 6

                ShowColorDialog(2, gColor, Nothing)

            Case 7

                ShowColorDialog(2, hColor, Nothing)

            Case 8

                ShowColorDialog(2, iColor, Nothing)

            Case 9

                ShowColorDialog(2, jColor, Nothing)

            Case 10

                ShowColorDialog(2, kColor, Nothing)

            Case 11

                ShowColorDialog(2, lColor, Nothing)

            Case 12

                ShowColorDialog(2, mColor, Nothing)

            Case 13

                ShowColorDialog(2, nColor, Nothing)

        End Select

    End Sub

    ''' <summary>
    ''' A left click copies the text of LCOR into LCOG and LCOB, so all three boxes end up holding
    ''' the same value.
    ''' </summary>
    Private Sub PCCL_MouseDown(sender As Object, e As MouseEventArgs) Handles PCCL.MouseDown
        On Error Resume Next

        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                LCOG.Text = LCOR.Text
                LCOB.Text = LCOR.Text
        End Select

    End Sub

    ''' <summary>
    ''' Giving the hovered swatch focus lets its PreviewKeyDown handler receive Enter without a
    ''' click. Focused and Focus are late-bound calls on Object, and PCOA through PCON repeat this
    ''' pattern.
    ''' </summary>
    Private Sub PCOX_MouseMove(sender As Object, e As MouseEventArgs) Handles PCOX.MouseMove
        On Error Resume Next

        Select Case sender.Focused

            Case False
                ' Focus is only requested when the control lacks it, so repeated mouse moves over
                ' the same swatch do nothing further.
                sender.Focus()

        End Select

    End Sub

    Private Sub PCOA_MouseMove(sender As Object, e As MouseEventArgs) Handles PCOA.MouseMove
        On Error Resume Next

        Select Case sender.Focused

            Case False
                sender.Focus()

        End Select

    End Sub

    Private Sub PCOB_MouseMove(sender As Object, e As MouseEventArgs) Handles PCOB.MouseMove
        On Error Resume Next

        Select Case sender.Focused

            Case False
                sender.Focus()

        End Select

    End Sub

    Private Sub PCOC_MouseMove(sender As Object, e As MouseEventArgs) Handles PCOC.MouseMove
        On Error Resume Next

        Select Case sender.Focused

            Case False
                sender.Focus()

        End Select

    End Sub

    Private Sub PCOD_MouseMove(sender As Object, e As MouseEventArgs) Handles PCOD.MouseMove
        On Error Resume Next

        Select Case sender.Focused

            Case False
                sender.Focus()

        End Select

    End Sub

    Private Sub PCOE_MouseMove(sender As Object, e As MouseEventArgs) Handles PCOE.MouseMove
        On Error Resume Next

        Select Case sender.Focused

            Case False
                sender.Focus()

        End Select

    End Sub

    Private Sub PCOF_MouseMove(sender As Object, e As MouseEventArgs) Handles PCOF.MouseMove
        On Error Resume Next

        Select Case sender.Focused

            Case False
                sender.Focus()

        End Select

    End Sub

    Private Sub PCOG_MouseMove(sender As Object, e As MouseEventArgs) Handles PCOG.MouseMove
        On Error Resume Next

        Select Case sender.Focused

            Case False
                sender.Focus()

        End Select

    End Sub

    Private Sub PCOH_MouseMove(sender As Object, e As MouseEventArgs) Handles PCOH.MouseMove
        On Error Resume Next

        Select Case sender.Focused

            Case False
                sender.Focus()

        End Select

    End Sub

    Private Sub PCOI_MouseMove(sender As Object, e As MouseEventArgs) Handles PCOI.MouseMove
        On Error Resume Next

        Select Case sender.Focused

            Case False
                sender.Focus()

        End Select

    End Sub

    Private Sub PCOJ_MouseMove(sender As Object, e As MouseEventArgs) Handles PCOJ.MouseMove
        On Error Resume Next

        Select Case sender.Focused

            Case False
                sender.Focus()

        End Select

    End Sub

    Private Sub PCOK_MouseMove(sender As Object, e As MouseEventArgs) Handles PCOK.MouseMove
        On Error Resume Next

        Select Case sender.Focused

            Case False
                sender.Focus()

        End Select

    End Sub

    Private Sub PCOL_MouseMove(sender As Object, e As MouseEventArgs) Handles PCOL.MouseMove
        On Error Resume Next

        Select Case sender.Focused

            Case False
                sender.Focus()

        End Select

    End Sub

    Private Sub PCOM_MouseMove(sender As Object, e As MouseEventArgs) Handles PCOM.MouseMove
        On Error Resume Next

        Select Case sender.Focused

            Case False
                sender.Focus()

        End Select

    End Sub

    Private Sub PCON_MouseMove(sender As Object, e As MouseEventArgs) Handles PCON.MouseMove
        On Error Resume Next

        Select Case sender.Focused

            Case False
                sender.Focus()

        End Select

    End Sub

    ''' <summary>
    ''' Enter opens the dialog for the current ColorIndex, not for this swatch. Hovering gives focus
    ''' but leaves ColorIndex unchanged, so after clicking PCOC and then hovering PCOF, Enter still
    ''' edits slot 2 (cColor).
    ''' </summary>
    Private Sub PCOX_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles PCOX.PreviewKeyDown
        On Error Resume Next

        Select Case e.KeyCode
            Case Keys.Enter : ColorSelection()
        End Select

    End Sub

    ''' <summary>
    ''' Same as PCOX: only Enter is handled, and the slot edited is whichever one the last swatch
    ''' MouseDown stored.
    ''' </summary>
    Private Sub PCOA_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles PCOA.PreviewKeyDown
        On Error Resume Next

        Select Case e.KeyCode
            Case Keys.Enter : ColorSelection()
        End Select

    End Sub

    Private Sub PCOB_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles PCOB.PreviewKeyDown
        On Error Resume Next

        Select Case e.KeyCode
            Case Keys.Enter : ColorSelection()
        End Select

    End Sub

    Private Sub PCOC_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles PCOC.PreviewKeyDown
        On Error Resume Next

        Select Case e.KeyCode
            Case Keys.Enter : ColorSelection()
        End Select

    End Sub

    Private Sub PCOD_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles PCOD.PreviewKeyDown
        On Error Resume Next

        Select Case e.KeyCode
            Case Keys.Enter : ColorSelection()
        End Select

    End Sub

    Private Sub PCOE_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles PCOE.PreviewKeyDown
        On Error Resume Next

        Select Case e.KeyCode
            Case Keys.Enter : ColorSelection()
        End Select

    End Sub

    Private Sub PCOF_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles PCOF.PreviewKeyDown
        On Error Resume Next

        Select Case e.KeyCode
            Case Keys.Enter : ColorSelection()
        End Select

    End Sub

    Private Sub PCOG_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles PCOG.PreviewKeyDown
        On Error Resume Next

        Select Case e.KeyCode
            Case Keys.Enter : ColorSelection()
        End Select

    End Sub

    Private Sub PCOH_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles PCOH.PreviewKeyDown
        On Error Resume Next

        Select Case e.KeyCode
            Case Keys.Enter : ColorSelection()
        End Select

    End Sub

    Private Sub PCOI_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles PCOI.PreviewKeyDown
        On Error Resume Next

        Select Case e.KeyCode
            Case Keys.Enter : ColorSelection()
        End Select

    End Sub

    Private Sub PCOJ_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles PCOJ.PreviewKeyDown
        On Error Resume Next

        Select Case e.KeyCode
            Case Keys.Enter : ColorSelection()
        End Select

    End Sub

    Private Sub PCOK_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles PCOK.PreviewKeyDown
        On Error Resume Next

        Select Case e.KeyCode
            Case Keys.Enter : ColorSelection()
        End Select

    End Sub

    Private Sub PCOL_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles PCOL.PreviewKeyDown
        On Error Resume Next

        Select Case e.KeyCode
            Case Keys.Enter : ColorSelection()
        End Select

    End Sub

    Private Sub PCOM_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles PCOM.PreviewKeyDown
        On Error Resume Next

        Select Case e.KeyCode
            Case Keys.Enter : ColorSelection()
        End Select

    End Sub

    Private Sub PCON_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles PCON.PreviewKeyDown
        On Error Resume Next

        Select Case e.KeyCode
            Case Keys.Enter : ColorSelection()
        End Select

    End Sub

    ''' <summary>
    ''' Each PTC button reacts only to the left button; right and middle clicks fall through the
    ''' Select and do nothing.
    ''' </summary>
    Private Sub PTC01_MouseDown(sender As Object, e As MouseEventArgs) Handles PTC01.MouseDown
        On Error Resume Next

        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                CopyColor()
        End Select

    End Sub

    Private Sub PTC02_MouseDown(sender As Object, e As MouseEventArgs) Handles PTC02.MouseDown
        On Error Resume Next

        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                ' PasteColor is PTC02's counterpart to the CopyColor call on PTC01.
                PasteColor()
        End Select

    End Sub

    Private Sub PTC03_MouseDown(sender As Object, e As MouseEventArgs) Handles PTC03.MouseDown
        On Error Resume Next

        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                ' PTC03 and PTC04 share ColorTone and differ only in the Boolean they pass: True
                ' here, False on PTC04.
                ColorTone(True)
        End Select

    End Sub

    Private Sub PTC04_MouseDown(sender As Object, e As MouseEventArgs) Handles PTC04.MouseDown
        On Error Resume Next

        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                ColorTone(False)
        End Select

    End Sub

    Private Sub PTC05_MouseDown(sender As Object, e As MouseEventArgs) Handles PTC05.MouseDown
        On Error Resume Next

        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                ' PTC05 runs ColorClone directly, while PTC06 opens the frmClone dialog instead.
                ColorClone()
        End Select

    End Sub

    Private Sub PTC06_MouseDown(sender As Object, e As MouseEventArgs) Handles PTC06.MouseDown
        On Error Resume Next

        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                ' The form is disposed before ShowDialog. If frmClone is the VB default form
                ' instance, the next reference builds a new form, so the dialog does not open with
                ' its previous state.
                frmClone.Dispose()
                frmClone.ShowDialog()
        End Select

    End Sub

    Private Sub PTC07_MouseDown(sender As Object, e As MouseEventArgs) Handles PTC07.MouseDown
        On Error Resume Next

        Select Case e.Button
            ' PTC07 gives a mouse route into the same ColorSelection call that Enter triggers on a
            ' focused swatch.
            Case Windows.Forms.MouseButtons.Left : ColorSelection()
        End Select

    End Sub

    ''' <summary>
    ''' The handler does nothing; PTC08's action is taken on MouseUp.
    ''' </summary>
    Private Sub PTC08_MouseDown(sender As Object, e As MouseEventArgs) Handles PTC08.MouseDown
        On Error Resume Next
    End Sub

    Private Sub PTC08_MouseUp(sender As Object, e As MouseEventArgs) Handles PTC08.MouseUp
        On Error Resume Next

        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left

                ' The early exit keeps a second release from resetting the timer while a run is
                ' still active.
                If TmPixel.Enabled Then Exit Sub
                ' ScreenCode is set before the timer is enabled, so the first tick already sees
                ' the value 1.
                ScreenCode = 1
                ' With a 20 ms interval the timer ticks about fifty times a second.
                TmPixel.Interval = 20
                TmPixel.Enabled = True

        End Select

    End Sub

    ''' <summary>
    ''' A left click toggles MoreColorsToolStripMenuItem.Checked and PNSS.Visible together, so the
    ''' menu check mark and the panel's visibility stay in step.
    ''' </summary>
    Private Sub PALE1_MouseDown(sender As Object, e As MouseEventArgs) Handles PALE1.MouseDown
        ' RunOnce is set to True here and never changed, so the inner case below always matches
        ' when the item is checked.
        Dim RunOnce As Boolean = True
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                Select Case MoreColorsToolStripMenuItem.Checked
                    Case True
                        Select Case True
                            ' Unchecking the item also hides PNSS, matching the Case Else branch
                            ' that checks the item and shows the panel.
                            Case RunOnce
                                MoreColorsToolStripMenuItem.Checked = False
                                PNSS.Visible = False
                        End Select
                    Case Else
                        MoreColorsToolStripMenuItem.Checked = True
                        PNSS.Visible = True
                End Select
        End Select

    End Sub

    'INVALIDES THE ENTIREE PALETTE COLOR
    Public Sub ColorInvalidate()
        ' Invalidate only marks each control for repainting; the actual painting happens when the
        ' message loop processes the paint requests.
        On Error Resume Next

        'Invalidate Or Refershing Color On Palette

        PCOX.Invalidate()
        ' Swatches PCOA through PCON are the slots for ColorIndex 0 to 13. All of them are
        ' repainted, so the previous selection's appearance is refreshed along with the new one.
        PCOA.Invalidate()
        PCOB.Invalidate()
        PCOC.Invalidate()
        PCOD.Invalidate()
        PCOE.Invalidate()
        PCOF.Invalidate()
        PCOG.Invalidate()
        PCOH.Invalidate()
        PCOI.Invalidate()
        PCOJ.Invalidate()
        PCOK.Invalidate()
        PCOL.Invalidate()
        PCOM.Invalidate()
        PCON.Invalidate()
        ' pPenSize is repainted in the same pass as the swatches.
        pPenSize.Invalidate()

    End Sub

    ''' <summary>
    ''' PCOX is the swatch for ColorIndex -1. Unlike PCOA through PCON, it does not call CurrentGet
    ''' before repainting.
    ''' </summary>
    Private Sub PCOX_MouseDown(sender As Object, e As MouseEventArgs) Handles PCOX.MouseDown
        On Error Resume Next

        Select Case e.Button

            Case Windows.Forms.MouseButtons.Left

                'If The ColorIdx Is Already Select
                'Take a Color in Back Layer
                ColorIndex = -1

                'Invalidate The Palette Color
                ColorInvalidate()
                ' DoEvents lets the queued paint requests run now. DoDragDrop blocks until the
                ' drag ends, so without this the palette would not show the change until then.
                Application.DoEvents()

                ' The dragged data is the swatch control itself, offered with the Copy effect
                ' only.
                sender.DoDragDrop(sender, DragDropEffects.Copy)

        End Select

    End Sub

    ''' <summary>
    ''' Each swatch handler from PCOA onward uses the same sequence: store its slot, call
    ''' CurrentGet, repaint, pump messages, then start the drag.
    ''' </summary>
    Private Sub PCOA_MouseDown(sender As Object, e As MouseEventArgs) Handles PCOA.MouseDown
        On Error Resume Next

        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left

                'If The ColorIdx Is Already Select
                'Take a Color in Back Layer

                ColorIndex = 0
                ' ColorIndex is assigned before CurrentGet, so anything CurrentGet reads from
                ' ColorIndex sees the newly chosen slot.
                CurrentGet(Guardian.SelectedOf)
                'Invalidate The Palette Color
                ColorInvalidate()
                Application.DoEvents()
                sender.DoDragDrop(sender, DragDropEffects.Copy)
        End Select

    End Sub

    Private Sub PCOB_MouseDown(sender As Object, e As MouseEventArgs) Handles PCOB.MouseDown
        On Error Resume Next

        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left

                'If The ColorIdx Is Already Select
                'Take a Color in Back Layer

                ColorIndex = 1
                ' PCOB is slot 1; apart from that number, the body is identical to PCOA's.
                CurrentGet(Guardian.SelectedOf)
                'Invalidate The Palette Color
                ColorInvalidate()
                Application.DoEvents()
                sender.DoDragDrop(sender, DragDropEffects.Copy)
        End Select

    End Sub

    Private Sub PCOC_MouseDown(sender As Object, e As MouseEventArgs) Handles PCOC.MouseDown
        On Error Resume Next

        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left

                'If The ColorIdx Is Already Select
                'Take a Color in Back Layer

                ColorIndex = 2
                ' PCOC stores slot 2 before CurrentGet.
                CurrentGet(Guardian.SelectedOf)
                'Invalidate The Palette Color
                ColorInvalidate()
                Application.DoEvents()
                sender.DoDragDrop(sender, DragDropEffects.Copy)
        End Select

    End Sub

    Private Sub PCOD_MouseDown(sender As Object, e As MouseEventArgs) Handles PCOD.MouseDown
        On Error Resume Next

        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left

                'If The ColorIdx Is Already Select
                'Take a Color in Back Layer

                ColorIndex = 3
                ' PCOD stores slot 3 before CurrentGet.
                CurrentGet(Guardian.SelectedOf)
                'Invalidate The Palette Color
                ColorInvalidate()
                Application.DoEvents()
                sender.DoDragDrop(sender, DragDropEffects.Copy)
        End Select

    End Sub

    Private Sub PCOE_MouseDown(sender As Object, e As MouseEventArgs) Handles PCOE.MouseDown
        On Error Resume Next

        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left

                'If The ColorIdx Is Already Select
                'Take a Color in Back Layer

                ColorIndex = 4
                ' PCOE stores slot 4 before CurrentGet.
                CurrentGet(Guardian.SelectedOf)
                'Invalidate The Palette Color
                ColorInvalidate()
                Application.DoEvents()
                sender.DoDragDrop(sender, DragDropEffects.Copy)
        End Select

    End Sub

    Private Sub PCOF_MouseDown(sender As Object, e As MouseEventArgs) Handles PCOF.MouseDown
        On Error Resume Next

        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left

                'If The ColorIdx Is Already Select
                'Take a Color in Back Layer

                ColorIndex = 5
                ' PCOF stores slot 5 and, like PCOA through PCOE, does not call TabPlugin.
                CurrentGet(Guardian.SelectedOf)
                'Invalidate The Palette Color
                ColorInvalidate()
                Application.DoEvents()
                sender.DoDragDrop(sender, DragDropEffects.Copy)
        End Select

    End Sub

    Private Sub PCOG_MouseDown(sender As Object, e As MouseEventArgs) Handles PCOG.MouseDown
        On Error Resume Next

        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left

                'If The ColorIdx Is Already Select
                'Take a Color in Back Layer

                ColorIndex = 6
                CurrentGet(Guardian.SelectedOf)
                'Invalidate The Palette Color
                ColorInvalidate()
                ' Slots 6 through 9 (PCOG to PCOJ) also call TabPlugin(5) after the repaint
                ' request and before DoEvents. The slots before them skip this step.
                TabPlugin(5)
                Application.DoEvents()
                sender.DoDragDrop(sender, DragDropEffects.Copy)
        End Select

    End Sub

    Private Sub PCOH_MouseDown(sender As Object, e As MouseEventArgs) Handles PCOH.MouseDown
        On Error Resume Next

        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left

                'If The ColorIdx Is Already Select
                'Take a Color in Back Layer

                ColorIndex = 7
                CurrentGet(Guardian.SelectedOf)
                'Invalidate The Palette Color
                ColorInvalidate()
                ' PCOH stores slot 7 and makes the same TabPlugin(5) call as PCOG.
                TabPlugin(5)
                Application.DoEvents()
                sender.DoDragDrop(sender, DragDropEffects.Copy)
        End Select

    End Sub

    Private Sub PCOI_MouseDown(sender As Object, e As MouseEventArgs) Handles PCOI.MouseDown
        On Error Resume Next

        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left

                'If The ColorIdx Is Already Select
                'Take a Color in Back Layer

                ColorIndex = 8
                CurrentGet(Guardian.SelectedOf)
                'Invalidate The Palette Color
                ColorInvalidate()
                ' PCOI stores slot 8 and makes the same TabPlugin(5) call.
                TabPlugin(5)
                Application.DoEvents()
                sender.DoDragDrop(sender, DragDropEffects.Copy)
        End Select

    End Sub

    Private Sub PCOJ_MouseDown(sender As Object, e As MouseEventArgs) Handles PCOJ.MouseDown
        On Error Resume Next

        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left

                'If The ColorIdx Is Already Select
                'Take a Color in Back Layer

                ColorIndex = 9
                CurrentGet(Guardian.SelectedOf)
                'Invalidate The Palette Color
                ColorInvalidate()
                ' PCOJ stores slot 9, the last slot shown here to call TabPlugin(5) before the
                ' drag starts.
                TabPlugin(5)
                Application.DoEvents()
                sender.DoDragDrop(sender, DragDropEffects.Copy)
        End Select

    End Sub

End Class
