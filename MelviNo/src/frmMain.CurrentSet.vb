' Applies the format controls on the main form to shared drawing state, then writes them back into
' the stored record of the selected object. Edits are debounced. UpdateOf arms TmUpdate for 300
' ms. Its tick takes an undo point and then calls CurrentSet with Guardian.SelectedOf. CurrentSet
' splits the pipe-delimited record, rebuilds the fourteen palette pens and their swatches, and in
' states 0 and 1 rebuilds the record through SetSettings and stores it with Guardian.ObjectEdit.
' GraphicsUpdate copies style values into preview indexes and repaints the previews. The remaining
' handlers step rotation labels by 90 degrees or open dialogs.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Drawing.Text
Imports System.Threading
Imports WIA
Imports Microsoft.Win32

Partial Public Class frmMain
    Inherits MetroFramework.Forms.MetroForm

    '===============FORMAT SETTINGS============================

    ' SharedCtrl

    ' GraphicsCtrl

    ' DrawCtrl

    Public Sub CurrentSet(IndexOf As Integer)
        ' A failing statement, such as a non-numeric colour text or a record with too few fields,
        ' is skipped and execution carries on to the next one, so the guard below is still reset.
        On Error Resume Next
        If frmLoad.Visible = True Then Exit Sub
        If TmTech.Enabled = True Then Exit Sub
        Select Case StateOf
            Case 0
            Case 1
            Case 2
            Case 3
            Case 4
            Case 5
            Case 6
            Case 7
            Case 8
            Case 9
        End Select
        ' SettingsWorking stops CurrentSet from running again while it is already working.
        ' TmUpdate_Tick and UpdateOf also check it.
        If SettingsWorking = False Then
            SettingsWorking = True
        Else
            Exit Sub
        End If
        ' Record fields used here are 0 for the control name, 1 for DrawCode, 2 for the type code
        ' and 44 for CloneString. Type "700" also uses 6 and 7, and type "1700" uses 25 to 28.
        Dim Data() As String = Split(Guardian.ObjectBase(IndexOf), "|")
        DrawCode = CInt(Data(1))
        ' The mapping is inverted: a checked CHVP stores 0 and an unchecked one stores 1.
        Select Case CHVP.Checked
            Case True
                VisibleInPrint = 0
            Case False
                VisibleInPrint = 1
        End Select
        LockObject = CHLC.Checked
        VisibleOf = CVIS.Checked
        InsertOf = CHIT.Checked
        RotateObject = UAOR.ScrollSet
        TextRotateOf = UATR.ScrollSet
        ShearValueX = USEA.ScrollSet
        ShearValueY = USEB.ScrollSet
        FlattenStyle = USFL.ScrollSet
        TextAutoMeasure = DynamicTextResizeToolStripMenuItem.Checked
        Select Case Data(2)
            Case "700", "1700"
            ' For types "9000" and "9001", the child control of pDRAW named in field 0 takes its
            ' text from TextString.
            Case "9000", "9001"
                Dim CTRLNM As String = Data(0)
                pDRAW.Controls.Item(CTRLNM).Text = TextString
        End Select
        CloneString = Data(44)
        ' ColorIndex picks which one of the fourteen pens gets the ARGB colour typed into LCOA,
        ' LCOR, LCOG and LCOB, at width PencilSize. For example, index 3 with 255, 0, 128, 0 makes
        ' dColor opaque green. Slot 0 is left alone for type "8000".
        Select Case ColorIndex
            Case 0
                If Data(2) = "8000" Then Exit Select
                aColor = New Pen(Color.FromArgb(LCOA.Text, LCOR.Text, LCOG.Text, LCOB.Text), PencilSize)
            Case 1
                bColor = New Pen(Color.FromArgb(LCOA.Text, LCOR.Text, LCOG.Text, LCOB.Text), PencilSize)
            Case 2
                cColor = New Pen(Color.FromArgb(LCOA.Text, LCOR.Text, LCOG.Text, LCOB.Text), PencilSize)
            Case 3
                dColor = New Pen(Color.FromArgb(LCOA.Text, LCOR.Text, LCOG.Text, LCOB.Text), PencilSize)
            Case 4
                eColor = New Pen(Color.FromArgb(LCOA.Text, LCOR.Text, LCOG.Text, LCOB.Text), PencilSize)
            Case 5
                fColor = New Pen(Color.FromArgb(LCOA.Text, LCOR.Text, LCOG.Text, LCOB.Text), PencilSize)
            Case 6
                gColor = New Pen(Color.FromArgb(LCOA.Text, LCOR.Text, LCOG.Text, LCOB.Text), PencilSize)
            Case 7
                hColor = New Pen(Color.FromArgb(LCOA.Text, LCOR.Text, LCOG.Text, LCOB.Text), PencilSize)
            Case 8
                iColor = New Pen(Color.FromArgb(LCOA.Text, LCOR.Text, LCOG.Text, LCOB.Text), PencilSize)
            Case 9
                jColor = New Pen(Color.FromArgb(LCOA.Text, LCOR.Text, LCOG.Text, LCOB.Text), PencilSize)
            Case 10
                kColor = New Pen(Color.FromArgb(LCOA.Text, LCOR.Text, LCOG.Text, LCOB.Text), PencilSize)
            Case 11
                lColor = New Pen(Color.FromArgb(LCOA.Text, LCOR.Text, LCOG.Text, LCOB.Text), PencilSize)
            Case 12
                mColor = New Pen(Color.FromArgb(LCOA.Text, LCOR.Text, LCOG.Text, LCOB.Text), PencilSize)
            Case 13
                nColor = New Pen(Color.FromArgb(LCOA.Text, LCOR.Text, LCOG.Text, LCOB.Text), PencilSize)
        End Select
        ' PCOX always shows the typed colour, even when no pen slot matched.
        PCOX.BackColor = Color.FromArgb(LCOA.Text, LCOR.Text, LCOG.Text, LCOB.Text)
        ' With dynamic opacity on, each of the fourteen pens takes the alpha from LCOA but keeps
        ' its own RGB and width. LCOA "128" makes every pen about half transparent.
        Select Case DynamicOpacityToolStripMenuItem.Checked
            Case True
                aColor = New Pen(Color.FromArgb(LCOA.Text, aColor.Color.R, aColor.Color.G, aColor.Color.B), aColor.Width)
                bColor = New Pen(Color.FromArgb(LCOA.Text, bColor.Color.R, bColor.Color.G, bColor.Color.B), bColor.Width)
                cColor = New Pen(Color.FromArgb(LCOA.Text, cColor.Color.R, cColor.Color.G, cColor.Color.B), cColor.Width)
                dColor = New Pen(Color.FromArgb(LCOA.Text, dColor.Color.R, dColor.Color.G, dColor.Color.B), dColor.Width)
                eColor = New Pen(Color.FromArgb(LCOA.Text, eColor.Color.R, eColor.Color.G, eColor.Color.B), eColor.Width)
                fColor = New Pen(Color.FromArgb(LCOA.Text, fColor.Color.R, fColor.Color.G, fColor.Color.B), fColor.Width)
                gColor = New Pen(Color.FromArgb(LCOA.Text, gColor.Color.R, gColor.Color.G, gColor.Color.B), gColor.Width)
                hColor = New Pen(Color.FromArgb(LCOA.Text, hColor.Color.R, hColor.Color.G, hColor.Color.B), hColor.Width)
                iColor = New Pen(Color.FromArgb(LCOA.Text, iColor.Color.R, iColor.Color.G, iColor.Color.B), iColor.Width)
                jColor = New Pen(Color.FromArgb(LCOA.Text, jColor.Color.R, jColor.Color.G, jColor.Color.B), jColor.Width)
                kColor = New Pen(Color.FromArgb(LCOA.Text, kColor.Color.R, kColor.Color.G, kColor.Color.B), kColor.Width)
                lColor = New Pen(Color.FromArgb(LCOA.Text, lColor.Color.R, lColor.Color.G, lColor.Color.B), lColor.Width)
                mColor = New Pen(Color.FromArgb(LCOA.Text, mColor.Color.R, mColor.Color.G, mColor.Color.B), mColor.Width)
                nColor = New Pen(Color.FromArgb(LCOA.Text, nColor.Color.R, nColor.Color.G, nColor.Color.B), nColor.Width)
            Case False
        End Select
        ' The swatches are filled after the alpha override, so they match the pens as they are
        ' now.
        PCOA.BackColor = aColor.Color
        PCOB.BackColor = bColor.Color
        PCOC.BackColor = cColor.Color
        PCOD.BackColor = dColor.Color
        PCOE.BackColor = eColor.Color
        PCOF.BackColor = fColor.Color
        PCOG.BackColor = gColor.Color
        PCOH.BackColor = hColor.Color
        PCOI.BackColor = iColor.Color
        PCOJ.BackColor = jColor.Color
        PCOK.BackColor = kColor.Color
        PCOL.BackColor = lColor.Color
        PCOM.BackColor = mColor.Color
        PCON.BackColor = nColor.Color
        ' The guard is released before the write-back, so the steps below run without it.
        SettingsWorking = False
        ' An index of -1 refreshes only pens and swatches; no record is edited.
        If IndexOf = -1 Then Exit Sub
        ' Only StateOf 0 or 1 goes on to rewrite the record.
        Select Case StateOf
            Case 0, 1
            Case Else
                Exit Sub
        End Select
        ' The size defaults to LOSC and LOSD. Type "700" keeps its stored size from fields 6 and
        ' 7. Type "1700" with auto-measure takes the "width|height" string returned by
        ' GraphicsTextMeasure, so "120|40" gives 120 by 40.
        Dim WidthOf As Integer = LOSC.Text
        Dim HeightOf As Integer = LOSD.Text
        Select Case Data(2)
            Case "700"
                WidthOf = Data(6)
                HeightOf = Data(7)
            Case "1700"
                If TextAutoMeasure = True Then
                    Dim Measurement As String = GraphicsTextMeasure(Data(28), Data(25), Data(27), Data(26))
                    Dim MeasureSplit As String() = Split(Measurement, "|")
                    WidthOf = MeasureSplit(0)
                    HeightOf = MeasureSplit(1)
                End If
        End Select
        ' The new record is built from the name, the type, the position in LOSA and LOSB, and the
        ' chosen size. It then replaces the entry at IndexOf.
        Dim SetValues As String = SetSettings(False, Data(0), Data(2), LOSA.Text, LOSB.Text, WidthOf, HeightOf)
        Guardian.ObjectEdit(IndexOf, SetValues, True)
        Select Case Data(2)
            Case "8000"
        End Select
    End Sub
    ''' <summary>
    ''' Invalidate only queues a repaint, so each preview's paint code reads the index set just
    ''' before it.
    ''' </summary>
    Public Sub GraphicsUpdate()
        On Error Resume Next
        GradientIndex = GradientStyle
        pGradient.Invalidate()
        SmoothIndex = SmoothStyle
        pSmooth.Invalidate()
        BlendIndex = BlendStyle
        pBlend.Invalidate()
        EdgeIndex = EdgeStyle
        pEdge.Invalidate()
        ' The hatch preview index is offset from the gradient style, so GradientStyle 53 gives
        ' HatchIndex 3.
        HatchIndex = GradientStyle - 50
        pHatch.Invalidate()
        ShadowIndex = ShadowStyle
        pShadow.Invalidate()
        GlowIndex = GlowStyle
        pGlow.Invalidate()
        PenSizeIndex = PencilSize
        pPenSize.Invalidate()
        ' These panels are repainted without any index change.
        PTSA.Invalidate()
        PTSB.Invalidate()
        PTSC.Invalidate()
        PTSD.Invalidate()
        PTSE.Invalidate()
        PTAA.Invalidate()
        PTAB.Invalidate()
        PTAC.Invalidate()
        PTAD.Invalidate()
        PTAE.Invalidate()
        PTAF.Invalidate()
        PDRA.Invalidate()
        PDRB.Invalidate()
        PDRC.Invalidate()
        PDRD.Invalidate()
        PDRE.Invalidate()
    End Sub
    'EVENT HANDLES
    Private Sub TmFocus_Tick(sender As System.Object, e As System.EventArgs) Handles TmFocus.Tick
        On Error Resume Next
        ' Keeps asking for focus on pDRAW every 100 ms until it has it, then turns itself off.
        Select Case pDRAW.Focused
            Case True
                TmFocus.Enabled = False
            Case False
                pDRAW.Focus()
                TmFocus.Enabled = False
                TmFocus.Interval = 100
                TmFocus.Enabled = True
        End Select
    End Sub
    Private Sub LM6D_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles LM6D.MouseDown
        On Error Resume Next
        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub
        ' Disposing the default instance first makes Visual Basic create a fresh form, so the
        ' dialog opens with new state each time.
        frmOptions.Dispose()
        frmOptions.ShowDialog()
    End Sub
    Private Sub PCWRT_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles PCWRT.MouseDown
        On Error Resume Next
        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub
        ' Same fresh-instance pattern for the watermark dialog.
        frmWatermark.Dispose()
        frmWatermark.ShowDialog()
    End Sub
    Private Sub LROA_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles LROA.MouseDown
        On Error Resume Next
        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub
        ' Steps the object angle by -90 and wraps below -180, so -120 becomes -210 and then 150.
        ' Val turns non-numeric text into 0.
        Dim TotaL As Integer = Val(LAOR.Text) - 90
        Select Case TotaL
            Case Is < -180
                TotaL = TotaL + 360
        End Select
        LAOR.Text = TotaL
    End Sub
    Private Sub LROB_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles LROB.MouseDown
        On Error Resume Next
        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub
        ' Steps by +90 and wraps above 180, so 120 becomes 210 and then -150.
        Dim TotaL As Integer = Val(LAOR.Text) + 90
        Select Case TotaL
            Case Is > 180
                TotaL = TotaL - 360
        End Select
        LAOR.Text = TotaL
    End Sub
    Private Sub LRTA_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles LRTA.MouseDown
        On Error Resume Next
        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub
        ' Same -90 step and wrap for the text angle in LATR.
        Dim TotaL As Integer = Val(LATR.Text) - 90
        Select Case TotaL
            Case Is < -180
                TotaL = TotaL + 360
        End Select
        LATR.Text = TotaL
    End Sub
    Private Sub LRTB_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles LRTB.MouseDown
        On Error Resume Next
        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub
        ' Same +90 step and wrap for the text angle in LATR.
        Dim TotaL As Integer = Val(LATR.Text) + 90
        Select Case TotaL
            Case Is > 180
                TotaL = TotaL - 360
        End Select
        LATR.Text = TotaL
    End Sub
    Private Sub TmUpdate_Tick(sender As System.Object, e As System.EventArgs) Handles TmUpdate.Tick
        On Error Resume Next
        ' The timer is one-shot: it turns itself off before anything else, and an early exit below
        ' does not re-arm it.
        TmUpdate.Enabled = False
        If TmTech.Enabled = True Then Exit Sub
        If SettingsWorking = True Then Exit Sub
        If MultipleResizeToolStripMenuItem.Checked = True Then RoutineResize()
        ' With no selection, TmTech is started at 50 ms instead of editing. With a selection, an
        ' undo point is taken only while TmUndo is idle, and TmUndo then runs for 500 ms, so a
        ' burst of changes shares one undo point.
        Select Case Guardian.SelectedOf
            Case -1
                TmTech.Interval = 50
                TmTech.Enabled = True
            Case Else
                Select Case TmUndo.Enabled
                    Case True
                    Case False
                        Guardian.UndoPoint()
                        TmUndo.Interval = 500
                        TmUndo.Enabled = True
                End Select
                CurrentSet(Guardian.SelectedOf)
        End Select
    End Sub
    Public Sub UpdateOf(CodeOf As Integer)
        On Error Resume Next
        If TmTech.Enabled = True Then Exit Sub
        If SettingsWorking = True Then Exit Sub
        ' While TmUpdate is already running, further calls do not restart it, so the first change
        ' opens the 300 ms window.
        If TmUpdate.Enabled = True Then Exit Sub
        TmUpdate.Interval = 300
        TmUpdate.Enabled = True
    End Sub
    Private Sub PIMG_MouseDoubleClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles PIMG.MouseDoubleClick
        On Error Resume Next
        ' Only a left double-click on PIMG passes the object to ObjectHandle.
        If e.Button <> Windows.Forms.MouseButtons.Left Then Exit Sub
        ObjectHandle()
    End Sub
End Class
