' Drives the tool strip and floating tool panel of the main drawing form: paint handlers draw
' borders, the header and recoloured icons, while mouse-down handlers switch tools, act on the
' selected shape and open dialogs. Most shape actions first require CheckObjectSelected to return
' True and call DrawingFreehand(3, 0, 0) before doing their own work. The arrow and ruler tools
' set StateOf and then start TmTech at 10 ms if it is not already running. The color helpers work
' through the LCOR, LCOG and LCOB text values: ColorTone shifts them, and ColorClone copies them
' into the pens enabled by CloneSettings, then applies the result with CurrentSet(SelectedOf).
Partial Public Class frmMain
    Inherits MetroFramework.Forms.MetroForm

    ''' <summary>
    ''' Draws a one-pixel gray outline; width and height are reduced by one so the right and bottom
    ''' edges fall inside the control's drawable area.
    ''' </summary>
    Private Sub PNSS_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PNSS.Paint
        On Error Resume Next
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        Dim pe As Pen = New Pen(Color.FromArgb(155, 155, 155))
        e.Graphics.DrawRectangle(pe, 0, 0, sender.Width - 1, sender.Height - 1)
        pe.Dispose()
    End Sub

    ''' <summary>
    ''' Clicking the header gives PNSD focus and raises it above overlapping controls.
    ''' </summary>
    Private Sub PPSD_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PPSD.Click
        On Error Resume Next
        PNSD.Focus()
        PNSD.BringToFront()
    End Sub

    Private Sub PPSD_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PPSD.DoubleClick
        On Error Resume Next
    End Sub

    ''' <summary>
    ''' The header is hit-tested by X against two 10-pixel zones measured from its right edge: for a
    ''' 200-wide header, X 168..178 cycles the panel height and X 185..195 closes it, and any other
    ''' X drags the panel.
    ''' </summary>
    Private Sub PPSD_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PPSD.MouseDown
        On Error Resume Next
        Select Case e.X
            Case sender.Width - 32 To sender.Width - 22
                ' Heights cycle 24 → 221 → 419 → 24; any height outside these three values resets
                ' to 24, so the cycle recovers from other sizes.
                Select Case PNSD.Height
                    Case 24
                        PNSD.Height = 221
                    Case 221
                        PNSD.Height = 419
                    Case Else
                        PNSD.Height = 24
                End Select
                ' UShape1 is refitted to the area below the header inside the 1-pixel border; for
                ' example a 221-high panel under a 24-high header gives it a height of 195.
                UShape1.Left = 1
                UShape1.Top = PPSD.Top + PPSD.Height + 1
                UShape1.Width = PNSD.Width - 2
                UShape1.Height = PNSD.Height - PPSD.Height - 2

            Case sender.Width - 15 To sender.Width - 5
                ' The menu check is cleared together with hiding the panel so the menu item and
                ' the panel's visibility stay in step.
                RawShapesToolStripMenuItem.Checked = False
                PNSD.Visible = False

            Case Else
                ' Dragging moves PNSD rather than the header itself, and the panel is raised so it
                ' stays on top while it moves.
                MoveControl(sender, PNSD, e, False) : PNSD.BringToFront()

        End Select
    End Sub

    Private Sub PPSD_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PPSD.Paint
        On Error Resume Next
        ToolTopDraw(sender, e.Graphics, mLang.I10301A, True)
    End Sub

    Private Sub PNSD_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PNSD.Paint
        On Error Resume Next
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        Dim pe As Pen = New Pen(Color.FromArgb(155, 155, 155))
        e.Graphics.DrawRectangle(pe, 0, 0, sender.Width - 1, sender.Height - 1)
        pe.Dispose()
    End Sub

    Private Sub PTCA_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PTCA.MouseDown
        On Error Resume Next
        ' The name is upper-cased before the lookup, so the entry in UpdateDeniedFunction must be
        ' upper case to block the dialog.
        If Guardian.UpdateDeniedFunction.Contains(UCase("Clipart")) = True Then
            MsgBox("Clipart: Sorry to disturbe you but this function is denied because of some issues or problems...", MsgBoxStyle.Critical, Guardian.ApplicationTitle)
            Exit Sub
        End If
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                ' Disposing the default form instance before ShowDialog makes VB build a fresh
                ' instance, so each opening starts from new form state.
                frmClipart.Dispose() : frmClipart.ShowDialog()

        End Select
    End Sub

    ''' <summary>
    ''' Returns the editor to its idle arrow mode: StateOf becomes 0 and the cursor is reset, then
    ''' TmTech is started at 10 ms.
    ''' </summary>
    Sub ArrowCursorsState()
        On Error Resume Next
        StateOf = 0
        CursorsSetup(Windows.Forms.Cursors.Arrow)
        DrawingFreehand(3, 0, 0)
        ' An already running timer is left alone, so its current interval is kept.
        If TmTech.Enabled = True Then Exit Sub
        TmTech.Interval = 10
        TmTech.Enabled = True
    End Sub

    Private Sub PTLA_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PTLA.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                ArrowCursorsState()
        End Select
    End Sub

    Private Sub PTLC_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PTLC.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                LockShapes()
        End Select
    End Sub

    ''' <summary>
    ''' Toggles CHLC for the selected shape and then calls RoutineLock; with no selection nothing
    ''' changes.
    ''' </summary>
    Private Sub LockShapes()
        On Error Resume Next
        Select Case CheckObjectSelected(True, False, False)
            Case False : Exit Sub
        End Select
        DrawingFreehand(3, 0, 0)
        CursorsSetup(Windows.Forms.Cursors.Default)
        ' The checkbox is flipped before RoutineLock is called.
        Select Case CHLC.Checked
            Case True : CHLC.Checked = False
            Case False : CHLC.Checked = True
        End Select
        RoutineLock()
    End Sub

    Private Sub PTLD_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PTLD.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                Select Case CheckObjectSelected(True, False, False)
                    Case False : Exit Sub
                End Select
                DrawingFreehand(3, 0, 0)
                ' The order change is applied to SelectedOf first, and SendToUpdate follows it.
                ObjectBackward(SelectedOf) : SendToUpdate()

        End Select
    End Sub

    Private Sub PTLE_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PTLE.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                Select Case CheckObjectSelected(True, False, False)
                    Case False : Exit Sub
                End Select
                DrawingFreehand(3, 0, 0)
                ' Mirrors PTLD_MouseDown, but moves the selected shape one step forward instead of
                ' backward.
                ObjectForward(SelectedOf) : SendToUpdate()

        End Select
    End Sub

    Private Sub PTLF_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PTLF.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                Select Case CheckObjectSelected(True, False, False)
                    Case False : Exit Sub
                End Select
                DrawingFreehand(3, 0, 0)
                ' Acts as a toggle: a LinkObject other than "" or "0" means a link already exists,
                ' so the click unlinks and stops there.
                Select Case LinkObject
                    Case "", "0"
                    Case Else : RoutineUnlink() : Exit Sub
                End Select
                ' A link is only made when CheckString contains a comma; LinkObject is set before
                ' InsertValues(38), and index 38 is the same ObjectBase field that PTCP_MouseDown
                ' tests for a comma.
                Select Case CheckString.Contains(",")
                    Case True
                        LinkObject = CheckString : InsertValues(38)
                    Case False
                        Exit Sub
                End Select
        End Select
    End Sub

    Private Sub PTLG_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PTLG.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                DrawingFreehand(3, 0, 0)
                ' All crop coordinates are zeroed so the ruler does not start from points left
                ' over from an earlier crop or measurement.
                CropStartX = 0 : CropStartY = 0 : CropEndX = 0 : CropEndY = 0
                StateOf = Guardian.ModeOf.RulerTool
                If TmTech.Enabled = True Then Exit Sub
                TmTech.Interval = 10
                TmTech.Enabled = True
        End Select
    End Sub

    Private Sub PTLH_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PTLH.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                DrawingFreehand(3, 0, 0)
                ' The preview bitmap is rendered at pDRAW's image size, passing CHDE.Checked, and
                ' is assigned to the freshly recreated frmView before the modal dialog opens.
                frmView.Dispose() : frmView.IMGP.Image = FullImage(pDRAW.Image.Width, pDRAW.Image.Height, False, CHDE.Checked, False, False) : frmView.ShowDialog()
        End Select
    End Sub

    Private Sub PTCP_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PTCP.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                Select Case CheckObjectSelected(True, False, False)
                    Case False : Exit Sub
                End Select

                ' Transparent saving is forced on only while the shape is copied, then restored to
                ' the user's setting before pasting.
                Dim itemOf As Boolean = SaveAsTransparentToolStripMenuItem.Checked
                SaveAsTransparentToolStripMenuItem.Checked = True

                Dim ioX As Integer = SelectedOf
                ' ObjectBase records are pipe-separated; field 38 decides whether the copy gathers
                ' linked shapes (comma present) or a single shape.
                Dim CH() As String = Split(ObjectBase(SelectedOf), "|")
                Select Case CH(2)
                    Case "8000"
                End Select

                Dim CHSLN As String = CH(38)
                Select Case CHSLN.Contains(",")
                    Case True
                        FindShapesLinks()
                    Case False
                        FindShapesSingle()
                End Select
                CopyOfImage()

                SaveAsTransparentToolStripMenuItem.Checked = itemOf

                ' StateOf is reset before PasteOfImage, and the selection is cleared afterwards
                ' with -1.
                StateOf = 0
                PasteOfImage()
                SelectedOf = -1

        End Select
    End Sub

    Private Sub PTLI_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PTLI.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                ZoomStart()
        End Select
    End Sub

#Region "Draw"
    Private Sub PTLA_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PTLA.Paint
        On Error Resume Next
        ' Each tool icon is recoloured with MenuIconColorOf and drawn with a 4-pixel inset; the
        ' remaining paint handlers repeat this with their own resources.
        e.Graphics.DrawImage(ImageAdjustColor(My.Resources.XI01R.ToBitmap, MenuIconColorOf, True), 4, 4)
    End Sub

    Private Sub PTLC_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PTLC.Paint
        On Error Resume Next
        e.Graphics.DrawImage(ImageAdjustColor(My.Resources.XI03R.ToBitmap, MenuIconColorOf, True), 4, 4)
    End Sub

    Private Sub PTLD_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PTLD.Paint
        On Error Resume Next
        e.Graphics.DrawImage(ImageAdjustColor(My.Resources.XI04R.ToBitmap, MenuIconColorOf, True), 4, 4)
    End Sub

    Private Sub PTLE_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PTLE.Paint
        On Error Resume Next
        e.Graphics.DrawImage(ImageAdjustColor(My.Resources.XI05R.ToBitmap, MenuIconColorOf, True), 4, 4)
    End Sub

    Private Sub PTLF_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PTLF.Paint
        On Error Resume Next
        e.Graphics.DrawImage(ImageAdjustColor(My.Resources.XI06R.ToBitmap, MenuIconColorOf, True), 4, 4)
    End Sub

    Private Sub PTLG_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PTLG.Paint
        On Error Resume Next
        e.Graphics.DrawImage(ImageAdjustColor(My.Resources.XI07R.ToBitmap, MenuIconColorOf, True), 4, 4)
    End Sub

    Private Sub PTLH_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PTLH.Paint
        On Error Resume Next
        e.Graphics.DrawImage(ImageAdjustColor(My.Resources.XI08R.ToBitmap, MenuIconColorOf, True), 4, 4)
    End Sub

    Private Sub PTLI_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PTLI.Paint
        On Error Resume Next
        e.Graphics.DrawImage(ImageAdjustColor(My.Resources.XI08R.ToBitmap, MenuIconColorOf, True), 4, 4)
    End Sub

    Private Sub PTCA_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PTCA.Paint
        On Error Resume Next
        e.Graphics.DrawImage(ImageAdjustColor(My.Resources.XI16R.ToBitmap, MenuIconColorOf, True), 4, 4)
    End Sub

    Private Sub PTCP_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PTCP.Paint
        On Error Resume Next
        e.Graphics.DrawImage(ImageAdjustColor(My.Resources.XI15R.ToBitmap, MenuIconColorOf, True), 4, 4)
    End Sub

    ''' <summary>
    ''' Lightens (PlusOf True) or darkens every channel of the LCOR/LCOG/LCOB value by 5 and writes
    ''' the results back as text.
    ''' </summary>
    Private Sub ColorTone(ByVal PlusOf As Boolean)
        On Error Resume Next
        Dim RR As Integer = LCOR.Text
        Dim GG As Integer = LCOG.Text
        Dim BB As Integer = LCOB.Text

        Dim CoFx As Integer = 5
        Select Case PlusOf
            Case True
                RR = RR + CoFx : GG = GG + CoFx : BB = BB + CoFx
            Case False
                RR = RR - CoFx : GG = GG - CoFx : BB = BB - CoFx
        End Select
        ' Each channel is clamped on its own to 0..255, for example 253 + 5 = 258 → 255 and 3 − 5
        ' = −2 → 0, so near the limits the channels no longer move together.
        Select Case RR
            Case Is < 1 : RR = 0
            Case Is > 255 : RR = 255
        End Select
        LCOR.Text = RR
        Select Case GG
            Case Is < 1 : GG = 0
            Case Is > 255 : GG = 255
        End Select
        LCOG.Text = GG
        Select Case BB
            Case Is < 1 : BB = 0
            Case Is > 255 : BB = 255
        End Select
        LCOB.Text = BB
    End Sub

    ''' <summary>
    ''' Copies the LCOR/LCOG/LCOB color into each pen whose CloneSettings flag is "True"; only
    ''' exactly "True" matches, and each pen keeps its own alpha and width.
    ''' </summary>
    Private Sub ColorClone()
        On Error Resume Next

        Select Case CheckObjectSelected(True, False, False)
            Case False : Exit Sub
        End Select

        ' ColorIndex is held at −99 while the pens are rebuilt and restored after CurrentSet
        ' applies them.
        Dim ciX As Integer = ColorIndex : ColorIndex = -99

        Dim CC As New Pen(Color.FromArgb(LCOR.Text, LCOG.Text, LCOB.Text))

        ' CloneSettings is a comma-separated list read at indices 0 through 13, one flag per pen
        ' from aColor to nColor.
        Dim CODY() As String = Split(CloneSettings, ",")
        Select Case CODY(0)
            Case "True" : aColor = New Pen(Color.FromArgb(aColor.Color.A, CC.Color.R, CC.Color.G, CC.Color.B), aColor.Width)
        End Select
        Select Case CODY(1)
            Case "True"
                Dim GR, GG, GB As Integer
                ' The shade is lightened by 60, but if any channel passes 255 all three become
                ' white: (150,100,50) gives (210,160,110), while (200,100,50) gives (255,255,255).
                GR = CC.Color.R + 60 : GG = CC.Color.G + 60 : GB = CC.Color.B + 60
                Select Case GR
                    Case Is > 255 : GR = 255 : GG = 255 : GB = 255
                End Select
                Select Case GG
                    Case Is > 255 : GR = 255 : GG = 255 : GB = 255
                End Select
                Select Case GB
                    Case Is > 255 : GR = 255 : GG = 255 : GB = 255
                End Select
                ' With FadeDown checked the lighter shade takes hColor's alpha and width; hColor
                ' still holds its value from before this call, because it is only rebuilt later at
                ' index 7.
                Select Case UStyle1.FadeDownToolStripMenuItem.Checked
                    Case True : bColor = New Pen(Color.FromArgb(hColor.Color.A, GR, GG, GB), hColor.Width)
                    Case False : bColor = New Pen(Color.FromArgb(bColor.Color.A, CC.Color.R, CC.Color.G, CC.Color.B), bColor.Width)
                End Select
        End Select
        Select Case CODY(2)
            Case "True" : cColor = New Pen(Color.FromArgb(cColor.Color.A, CC.Color.R, CC.Color.G, CC.Color.B), cColor.Width)
        End Select
        Select Case CODY(3)
            Case "True" : dColor = New Pen(Color.FromArgb(dColor.Color.A, CC.Color.R, CC.Color.G, CC.Color.B), dColor.Width)
        End Select
        Select Case CODY(4)
            Case "True"
                Dim GR, GG, GB As Integer
                GR = CC.Color.R + 60 : GG = CC.Color.G + 60 : GB = CC.Color.B + 60
                Select Case GR
                    Case Is > 255 : GR = 255 : GG = 255 : GB = 255
                End Select
                Select Case GG
                    Case Is > 255 : GR = 255 : GG = 255 : GB = 255
                End Select
                Select Case GB
                    Case Is > 255 : GR = 255 : GG = 255 : GB = 255
                End Select
                Select Case UStyle1.FadeDownToolStripMenuItem.Checked
                    ' Same lighter-shade rule as for bColor at index 1, applied to eColor.
                    Case True : eColor = New Pen(Color.FromArgb(hColor.Color.A, GR, GG, GB), hColor.Width)
                    Case False : eColor = New Pen(Color.FromArgb(eColor.Color.A, CC.Color.R, CC.Color.G, CC.Color.B), eColor.Width)
                End Select
        End Select
        Select Case CODY(5)
            Case "True" : fColor = New Pen(Color.FromArgb(fColor.Color.A, CC.Color.R, CC.Color.G, CC.Color.B), fColor.Width)
        End Select
        Select Case CODY(6)
            Case "True" : gColor = New Pen(Color.FromArgb(gColor.Color.A, CC.Color.R, CC.Color.G, CC.Color.B), gColor.Width)
        End Select
        Select Case CODY(7)
            Case "True"
                Dim GR, GG, GB As Integer
                ' The darker shade subtracts 25, and any channel falling below 1 adds 25 back to
                ' all three; the checks can fire more than once, so (0,0,255) becomes (25,25,280)
                ' and is then capped by Math.Min to (25,25,255).
                GR = CC.Color.R - 25 : GG = CC.Color.G - 25 : GB = CC.Color.B - 25
                Select Case GR
                    Case Is < 1 : GR = GR + 25 : GG = GG + 25 : GB = GB + 25
                End Select
                Select Case GG
                    Case Is < 1 : GR = GR + 25 : GG = GG + 25 : GB = GB + 25
                End Select
                Select Case GB
                    Case Is < 1 : GR = GR + 25 : GG = GG + 25 : GB = GB + 25
                End Select
                hColor = New Pen(Color.FromArgb(hColor.Color.A, Math.Min(GR, 255), Math.Min(GG, 255), Math.Min(GB, 255)), hColor.Width)
        End Select
        Select Case CODY(8)
            Case "True"
                Dim GR, GG, GB As Integer
                ' The shade is lightened by 25, and one channel passing 255 pulls all three back,
                ' which leaves the original color: (240,100,100) → (265,125,125) → (240,100,100).
                GR = CC.Color.R + 25 : GG = CC.Color.G + 25 : GB = CC.Color.B + 25
                Select Case GR
                    Case Is > 255 : GR = GR - 25 : GG = GG - 25 : GB = GB - 25
                End Select
                Select Case GG
                    Case Is > 255 : GR = GR - 25 : GG = GG - 25 : GB = GB - 25
                End Select
                Select Case GB
                    Case Is > 255 : GR = GR - 25 : GG = GG - 25 : GB = GB - 25
                End Select
                iColor = New Pen(Color.FromArgb(iColor.Color.A, GR, GG, GB), iColor.Width)
        End Select
        Select Case CODY(9)
            Case "True"
                Dim GR, GG, GB As Integer
                ' Same pull-back rule with 35: (230,50,50) → (265,85,85) → (230,50,50), while
                ' (100,50,50) becomes (135,85,85).
                GR = CC.Color.R + 35 : GG = CC.Color.G + 35 : GB = CC.Color.B + 35
                Select Case GR
                    Case Is > 255 : GR = GR - 35 : GG = GG - 35 : GB = GB - 35
                End Select
                Select Case GG
                    Case Is > 255 : GR = GR - 35 : GG = GG - 35 : GB = GB - 35
                End Select
                Select Case GB
                    Case Is > 255 : GR = GR - 35 : GG = GG - 35 : GB = GB - 35
                End Select
                jColor = New Pen(Color.FromArgb(jColor.Color.A, GR, GG, GB), jColor.Width)
        End Select
        Select Case CODY(10)
            Case "True" : kColor = New Pen(Color.FromArgb(kColor.Color.A, CC.Color.R, CC.Color.G, CC.Color.B), kColor.Width)
        End Select
        Select Case CODY(11)
            Case "True" : lColor = New Pen(Color.FromArgb(lColor.Color.A, CC.Color.R, CC.Color.G, CC.Color.B), lColor.Width)
        End Select
        Select Case CODY(12)
            Case "True" : mColor = New Pen(Color.FromArgb(mColor.Color.A, CC.Color.R, CC.Color.G, CC.Color.B), mColor.Width)
        End Select
        Select Case CODY(13)
            Case "True" : nColor = New Pen(Color.FromArgb(nColor.Color.A, CC.Color.R, CC.Color.G, CC.Color.B), nColor.Width)
        End Select

        ' The rebuilt pens are applied to the selected shape before ColorIndex gets its saved
        ' value back.
        CurrentSet(SelectedOf) : ColorIndex = ciX
    End Sub
#End Region

End Class
