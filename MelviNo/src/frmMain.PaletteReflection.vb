' Keeps a grid of colour swatches, page background colours, reflection and alignment settings, and
' print setup in step with form controls. Palette entries live in PaletteBase as "A, R, G, B"
' strings: drag-drop writes them at PaletteIndex and the paint handler parses them back. TmVariant
' walks a colour list file one entry per tick, recolouring the selected object and saving each
' result as a style variant. Menu, text and checkbox handlers store their choice in shared fields
' such as ReflectionOwn, ReflectionCode and AlignmentOf, then call UpdateOf(1). Every routine runs
' under On Error Resume Next, so a failing statement is skipped and the next one runs.
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports WIA
Imports System.Drawing.Printing
Imports System.Math
Imports System.Threading

Partial Public Class frmMain
    Inherits MetroFramework.Forms.MetroForm

#Region "PALETTE | RESOURCE"
    ''' <summary>
    ''' Lays swatches out left to right, xc per row, each cell PaletteBody pixels square. A cell
    ''' gets a white-to-light-grey gradient disc, then DrawColorLayout with the entry's colour, and
    ''' the entry at PaletteIndex also gets an orange ring.
    ''' </summary>
    Private Sub pPalette_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles pPalette.Paint
        On Error Resume Next : e.Graphics.SmoothingMode = SmoothingMode.AntiAlias : e.Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
        ' Math.Round rounds halves to even, so a 210-pixel panel with PaletteBody 20 gives 10.5
        ' and xc = 10, while 230 gives 11.5 and xc = 12, letting the last column overhang the
        ' panel.
        Dim xp As Integer = 0, yp As Integer = 0, xc As Integer = Round(sender.Width / PaletteBody), ic As Integer = 0, vx As String() : Dim ColorStudy As Pen = New Pen(Color.FromArgb(MekaColor.Color.R, MekaColor.Color.G, MekaColor.Color.B)), ColorStudyA As Pen = New Pen(Color.FromArgb(sender.Parent.BackColor.R, sender.Parent.BackColor.G, sender.Parent.BackColor.B))
        For ix = 0 To PaletteBase.Count - 1
            Select Case ic
                ' When ic reaches xc the row is full: with xc = 10, entry 10 starts the second row
                ' at xp = 0, yp = PaletteBody.
                Case xc : xp = 0 : yp = yp + PaletteBody : ic = 0
            End Select
            Dim RC As New Rectangle(xp + 1, yp + 1, PaletteBody - 1, PaletteBody - 1)
            Dim BR As New Drawing2D.LinearGradientBrush(RC, Color.FromArgb(255, 255, 255), Color.FromArgb(240, 240, 240), Drawing2D.LinearGradientMode.Vertical)
            e.Graphics.FillEllipse(BR, RC)
            If PaletteBase.Count = 0 Then
            Else
                ' Entries must use ", " as separator with alpha first, the format written by
                ' pPalette_DragDrop; "255, 12, 34, 56" gives both pens alpha 255 and RGB 12, 34,
                ' 56.
                vx = Split(PaletteBase(ix), ", ") : Dim CA As Pen = New Pen(Color.FromArgb(vx(0), vx(1), vx(2), vx(3))), CB As Pen = New Pen(Color.FromArgb(vx(0), vx(1), vx(2), vx(3)))
                DrawColorLayout(sender, e.Graphics, CA, CB, xp, yp, PaletteBody, PaletteBody, True)
            End If
            Select Case ix
                Case PaletteIndex
                    ColorStudy = New Pen(Color.FromArgb(254, 184, 10)) : e.Graphics.DrawEllipse(ColorStudy, xp + 2, yp + 2, PaletteBody - 3, PaletteBody - 3)
            End Select
            ic = ic + 1 : xp = xp + PaletteBody
        Next
    End Sub
    ''' <summary>
    ''' A drop does nothing unless a slot is selected (PaletteIndex is not -1); then the dragged
    ''' PictureBox's BackColor overwrites that slot, alpha included, and Invalidate repaints the
    ''' grid.
    ''' </summary>
    Private Sub pPalette_DragDrop(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles pPalette.DragDrop
        On Error Resume Next : Select Case PaletteIndex
            Case Is = -1
            Case Else
                Dim P As PictureBox : sender.DragDrop() : P = DirectCast(e.Data.GetData(GetType(System.Windows.Forms.PictureBox)), PictureBox)
                PaletteBase(PaletteIndex) = P.BackColor.A & ", " & P.BackColor.R & ", " & P.BackColor.G & ", " & P.BackColor.B : sender.Invalidate()
        End Select
    End Sub
    ''' <summary>
    ''' Only PictureBox payloads are accepted, as copies; anything else shows the no-drop effect, so
    ''' DragDrop only sees PictureBoxes.
    ''' </summary>
    Private Sub pPalette_DragEnter(sender As Object, e As System.Windows.Forms.DragEventArgs) Handles pPalette.DragEnter
        On Error Resume Next : If e.Data.GetDataPresent(GetType(System.Windows.Forms.PictureBox)) Then : e.Effect = DragDropEffects.Copy : Else : e.Effect = DragDropEffects.None : End If
    End Sub
    ''' <summary>
    ''' Applies only while no object is selected (SelectedOf = -1); the colour goes to the
    ''' background of the current page and CreateWorld redraws pDRAW.
    ''' </summary>
    Public Sub BackcolorUpdate(ColorOf As Pen)
        On Error Resume Next : Select Case SelectedOf
            Case Is = -1
                ' UndoPoint runs only while TmUndo is disabled, and the timer is then enabled for
                ' 500 ms, so further calls while it stays enabled add no undo point and a quick
                ' run of colour changes shares one.
                Select Case TmUndo.Enabled
                    Case True
                    Case Else : UndoPoint() : TmUndo.Interval = 500 : TmUndo.Enabled = True
                End Select
                ' Alpha is forced to 255 so page backgrounds stay opaque. PageIndex 0 to 5 picks
                ' BackColorPage1 to 6; any other value sets no colour, but CreateWorld and TmTech
                ' still run.
                ColorOf = New Pen(Color.FromArgb(255, ColorOf.Color.R, ColorOf.Color.G, ColorOf.Color.B), 1) : Select Case PageIndex
                    Case 0 : BackColorPage1.Color = ColorOf.Color
                    Case 1 : BackColorPage2.Color = ColorOf.Color
                    Case 2 : BackColorPage3.Color = ColorOf.Color
                    Case 3 : BackColorPage4.Color = ColorOf.Color
                    Case 4 : BackColorPage5.Color = ColorOf.Color
                    Case 5 : BackColorPage6.Color = ColorOf.Color
                End Select : Call CreateWorld(pDRAW, False) : TmTech.Interval = 50 : TmTech.Enabled = True
            Case Else
        End Select
    End Sub
    Private Sub TmVariant_Tick(sender As Object, e As System.EventArgs) Handles TmVariant.Tick
        ' Runs the batch only while CheckObjectSelected reports a selection.
        On Error Resume Next : Select Case CheckObjectSelected(True, False, False)
            Case Is = False
            Case Else
                ' The file is read afresh on every tick, so each tick rebuilds ColorData from its
                ' current contents.
                Dim ColorData As New Collection, Dz As String = Application.StartupPath & "\Colordata.txt", vx As String, vs As String() : If IO.File.Exists(Dz) Then : Dim xe As String = FreeFile() : FileOpen(xe, Dz, OpenMode.Input, OpenAccess.Read, OpenShare.Default, -1)
                    Dim ZS As String : Do While Not EOF(xe) : vx = LineInput(xe) : vs = Split(vx, vbCrLf) : Select Case vx
                            Case Is = ""
                            Case Else
                                ' A line reads "R,G,B,Name": "12,34,56,Navy" is stored as
                                ' "Navy<ColorName>1,255,12,34,56", and a line with an empty name
                                ' is skipped.
                                Dim s() As String, CH As String, SH As String : s = Split(vx, ",") : CH = s(0) & "," & s(1) & "," & s(2) : SH = s(3) : Select Case SH
                                    Case Is = ""
                                    Case Else : Select Case CH
                                            Case Is = ""
                                            Case Else : ZS = "1,255," & CH : ColorData.Add(SH & "<ColorName>" & ZS)
                                        End Select
                                End Select
                        End Select
                    Loop : FileClose(xe) : Dim b As Integer = ColorData.Count : Select Case b
                        Case Is = 0
                        Case Else
                            ' Collection items are 1-based, so VariantStudy must be 0 when the
                            ' batch starts for the first tick to read item 1. In "1,255,12,34,56"
                            ' the fields at 2, 3 and 4 are the red, green and blue values.
                            VariantStudy += 1 : vs = Split(ColorData(VariantStudy), "<ColorName>") : Dim SN, SV As String : SN = vs(0) : SV = vs(1) : vs = Split(SV, ",") : Dim cA, cB, cC As Integer : cA = vs(2) : cB = vs(3) : cC = vs(4)
                            ' Label14 shows progress as count/total, then the name and the stored
                            ' value string.
                            Label14.Text = VariantStudy & "/" & b & " / " & SN & " / " & SV : Select Case VariantStudy
                                ' Every entry up to the count is applied. The tick that applies the
                                ' last one also stops the timer and ends the batch.
                                Case Is <= b : LCOR.Text = cA : LCOG.Text = cB : LCOB.Text = cC : ColorClone() : ObjectChange(SelectedOf, 28, SN, False)
                                    ' NB joins the two UStyle1 menu check states and CloneSettings
                                    ' with "#" before they are passed to ChangesMultipleData with
                                    ' code 44.
                                    Dim NB As String = UStyle1.UseSheetsForTextToolStripMenuItem.Checked & "#" & UStyle1.KeepShapeStyleToolStripMenuItem.Checked & "#" & CloneSettings : ChangesMultipleData(True, 44, NB, False)
                                    ' The selected object's data is read after those changes, so
                                    ' the saved variant holds the new colour; the panel is then
                                    ' refreshed with the new variant count.
                                    Dim LR As String = ObjectBase(SelectedOf) : UStyle1.VariantAdd(LR, -1) : UStyle1.VariantSave(UStyle1.VariantFile) : UStyle1.UpdatePanel(UStyle1.VariantBase.Count)
                                    ' In a one-line If every statement after Then is conditional,
                                    ' so the message box also appears only on the last entry.
                                    If VariantStudy = b Then TmVariant.Enabled = False : MsgBox("Palette added...")
                            End Select
                    End Select
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Toggles reflection: ReflectionOwn becomes 1 or 0 and PCON is shown or hidden to match the
    ''' new check state; CMRL is closed first.
    ''' </summary>
    Private Sub RFL00ToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles RFL00ToolStripMenuItem.Click
        On Error Resume Next : CMRL.Visible = False : Select Case RFL00ToolStripMenuItem.Checked
            Case True
                RFL00ToolStripMenuItem.Checked = False : ReflectionOwn = 0 : PCON.Visible = False
            Case Else : RFL00ToolStripMenuItem.Checked = True : ReflectionOwn = 1 : PCON.Visible = True
        End Select : Call UpdateOf(1)
    End Sub
    ''' <summary>
    ''' RFL01 to RFL06 select ReflectionCode 0 to 5 in menu order; each closes CMRL, moves the check
    ''' mark and calls UpdateOf(1).
    ''' </summary>
    Private Sub RFL01ToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles RFL01ToolStripMenuItem.Click
        On Error Resume Next : CMRL.Visible = False : ReflectionCode = 0 : Call ChangeReflectionMenu(ReflectionCode) : Call UpdateOf(1)
    End Sub
    Private Sub RFL02ToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles RFL02ToolStripMenuItem.Click
        On Error Resume Next : CMRL.Visible = False : ReflectionCode = 1 : Call ChangeReflectionMenu(ReflectionCode) : Call UpdateOf(1)
    End Sub
    Private Sub RFL03ToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles RFL03ToolStripMenuItem.Click
        On Error Resume Next : CMRL.Visible = False : ReflectionCode = 2 : Call ChangeReflectionMenu(ReflectionCode) : Call UpdateOf(1)
    End Sub
    Private Sub RFL04ToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles RFL04ToolStripMenuItem.Click
        On Error Resume Next : CMRL.Visible = False : ReflectionCode = 3 : Call ChangeReflectionMenu(ReflectionCode) : Call UpdateOf(1)
    End Sub
    Private Sub RFL05ToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles RFL05ToolStripMenuItem.Click
        On Error Resume Next : CMRL.Visible = False : ReflectionCode = 4 : Call ChangeReflectionMenu(ReflectionCode) : Call UpdateOf(1)
    End Sub
    Private Sub RFL06ToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles RFL06ToolStripMenuItem.Click
        On Error Resume Next : CMRL.Visible = False : ReflectionCode = 5 : Call ChangeReflectionMenu(ReflectionCode) : Call UpdateOf(1)
    End Sub
    ''' <summary>
    ''' Unchecks all six style items, then checks the one for IndexOf, so they behave as one choice;
    ''' a value outside 0 to 5 leaves none checked. RFL00 and PCON are also resynced from
    ''' ReflectionOwn, and values other than 0 or 1 leave them as they were.
    ''' </summary>
    Private Sub ChangeReflectionMenu(IndexOf As Integer)
        On Error Resume Next : RFL01ToolStripMenuItem.Checked = False : RFL02ToolStripMenuItem.Checked = False : RFL03ToolStripMenuItem.Checked = False : RFL04ToolStripMenuItem.Checked = False : RFL05ToolStripMenuItem.Checked = False : RFL06ToolStripMenuItem.Checked = False
        Select Case IndexOf
            Case Is = 0 : RFL01ToolStripMenuItem.Checked = True
            Case Is = 1 : RFL02ToolStripMenuItem.Checked = True
            Case Is = 2 : RFL03ToolStripMenuItem.Checked = True
            Case Is = 3 : RFL04ToolStripMenuItem.Checked = True
            Case Is = 4 : RFL05ToolStripMenuItem.Checked = True
            Case Is = 5 : RFL06ToolStripMenuItem.Checked = True
        End Select : Select Case ReflectionOwn
            Case 0 : RFL00ToolStripMenuItem.Checked = False : PCON.Visible = False
            Case 1 : RFL00ToolStripMenuItem.Checked = True : PCON.Visible = True
        End Select
    End Sub
    Private Sub PIREF_Click(sender As System.Object, e As System.EventArgs) Handles PIREF.Click
        On Error Resume Next
        ' CMRL is shown only if hidden, so a click while it is open does not reopen or move it.
        If CMRL.Visible Then
        Else
            CMRL.Show()
        End If
    End Sub
    Private Sub CMRL_Opening(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles CMRL.Opening
        ' The menu is moved to the cursor both when it opens and on every visibility change,
        ' including when it hides.
        On Error Resume Next : sender.Left = Cursor.Position.X : sender.Top = Cursor.Position.Y
    End Sub
    Private Sub CMRL_VisibleChanged(sender As Object, e As System.EventArgs) Handles CMRL.VisibleChanged
        On Error Resume Next : sender.Left = Cursor.Position.X : sender.Top = Cursor.Position.Y
    End Sub
    Private Sub LCRF_TextChanged(sender As Object, e As System.EventArgs) Handles LCRF.TextChanged
        ' Empty text is ignored, and only text accepted by CheckValue is copied to UCRF.ScrollSet
        ' before UpdateOf(1).
        On Error Resume Next : Select Case sender.Text
            Case Is = "" : Exit Sub : Case Else
                Select Case CheckValue(sender.Text)
                    Case True
                        UCRF.ScrollSet = sender.Text : Call UpdateOf(1)
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' LCRX and LCRY only trigger UpdateOf(1) for valid non-empty text; their values are not read
    ''' here.
    ''' </summary>
    Private Sub LCRX_TextChanged(sender As Object, e As System.EventArgs) Handles LCRX.TextChanged
        On Error Resume Next : Select Case sender.Text
            Case Is = "" : Exit Sub : Case Else
                Select Case CheckValue(sender.Text)
                    Case True : Call UpdateOf(1)
                End Select
        End Select
    End Sub
    Private Sub LCRY_TextChanged(sender As Object, e As System.EventArgs) Handles LCRY.TextChanged
        On Error Resume Next : Select Case sender.Text
            Case Is = "" : Exit Sub : Case Else
                Select Case CheckValue(sender.Text)
                    Case True : Call UpdateOf(1)
                End Select
        End Select
    End Sub
    ''' <summary>
    ''' NumbersOnly decides which keys are blocked; Enter and Escape are then always swallowed
    ''' whatever it returned. LCRX and LCRY use the same rule.
    ''' </summary>
    Private Sub LCRF_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles LCRF.KeyPress
        On Error Resume Next : e.Handled = NumbersOnly(e.KeyChar, sender) : If e.KeyChar = Chr(13) Then : e.Handled = True : End If : If e.KeyChar = Chr(27) Then : e.Handled = True : End If
    End Sub
    Private Sub LCRX_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles LCRX.KeyPress
        On Error Resume Next : e.Handled = NumbersOnly(e.KeyChar, sender) : If e.KeyChar = Chr(13) Then : e.Handled = True : End If : If e.KeyChar = Chr(27) Then : e.Handled = True : End If
    End Sub
    Private Sub LCRY_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles LCRY.KeyPress
        On Error Resume Next : e.Handled = NumbersOnly(e.KeyChar, sender) : If e.KeyChar = Chr(13) Then : e.Handled = True : End If : If e.KeyChar = Chr(27) Then : e.Handled = True : End If
    End Sub
    ''' <summary>
    ''' Stores the choice in AlignmentOf and checks exactly one of CHMA, CHMB and CHMC for 0, 1 or
    ''' 2; any other value is stored but leaves the boxes unchanged.
    ''' </summary>
    Private Sub ObjectAlignment(ByVal IndexOf As Integer)
        On Error Resume Next : AlignmentOf = IndexOf : Select Case AlignmentOf
            Case Is = 0 : CHMA.Checked = True : CHMB.Checked = False : CHMC.Checked = False
            Case Is = 1 : CHMA.Checked = False : CHMB.Checked = True : CHMC.Checked = False
            Case Is = 2 : CHMA.Checked = False : CHMB.Checked = False : CHMC.Checked = True
        End Select
    End Sub
    ''' <summary>
    ''' Reacts to the left button on MouseDown only; CHMB and CHMC follow the same pattern with 1
    ''' and 2.
    ''' </summary>
    Private Sub CHMA_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles CHMA.MouseDown
        On Error Resume Next : Select Case e.Button
            Case Is = Windows.Forms.MouseButtons.Left : ObjectAlignment(0) : Call UpdateOf(1)
        End Select
    End Sub
    Private Sub CHMB_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles CHMB.MouseDown
        On Error Resume Next : Select Case e.Button
            Case Is = Windows.Forms.MouseButtons.Left : ObjectAlignment(1) : Call UpdateOf(1)
        End Select
    End Sub
    Private Sub CHMC_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles CHMC.MouseDown
        On Error Resume Next : Select Case e.Button
            Case Is = Windows.Forms.MouseButtons.Left : ObjectAlignment(2) : Call UpdateOf(1)
        End Select
    End Sub
    ''' <summary>
    ''' With no installed printer the function returns Nothing. Otherwise it hooks Print_PrintPage
    ''' to the shared PrinterSettingsDocument and returns that document.
    ''' </summary>
    Function PreparePrintDocument() As Drawing.Printing.PrintDocument
        On Error Resume Next : Select Case PrinterSettings.InstalledPrinters.Count
            Case Is = 0
            Case Else
                ' Portrait is forced only for canvas sizes 390x275, 711x198, 711x257 and 652x336;
                ' any other size leaves PrinterSettingsLandscape as it was.
                AddHandler PrinterSettingsDocument.PrintPage, AddressOf Print_PrintPage : Select Case pDRAW.Width
                    Case Is = 390 : Select Case pDRAW.Height
                            Case Is = 275 : PrinterSettingsLandscape = False
                        End Select
                    Case Is = 711 : Select Case pDRAW.Height
                            Case Is = 198, 257 : PrinterSettingsLandscape = False
                        End Select
                End Select : Select Case pDRAW.Width
                    Case Is = 652 : Select Case pDRAW.Height
                            Case Is = 336 : PrinterSettingsLandscape = False
                        End Select : Case Else
                End Select : Return PrinterSettingsDocument
        End Select
    End Function
#End Region
End Class
