' Hosts a dialog of six numeric text boxes, each paired with a slider, that edit the six
' FigureValue settings held on frmMain. Load copies the stored values into both the boxes and the
' sliders, then enables either the A–D group or the E/F group, depending on a code read from the
' selected object's record. Each TextChanged handler clamps what was typed, moves its slider to
' match, writes the value back to frmMain and calls frmMain.UpdateOf(1). Closing the dialog
' restarts frmMain's TmRelease timer with PreventMouse set.
Imports System.Windows.Forms
Imports MetroFramework
Imports System.Drawing.Drawing2D
Imports System.Drawing

Public Class frmModify

    Private Sub frmModify_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        On Error Resume Next

        ' PreventMouse is left True. Disabling TmRelease before enabling it restarts the
        ' countdown, so the full 500 ms runs from this close rather than from an earlier start.
        frmMain.PreventMouse = True
        frmMain.TmRelease.Enabled = False
        frmMain.TmRelease.Interval = 500
        frmMain.TmRelease.Enabled = True

    End Sub


    Private Sub frmModify_Load(sender As Object, e As EventArgs) Handles Me.Load
        On Error Resume Next

        ' Double buffering with user painting lets OnPaint draw the top band and logo without
        ' flicker; UpdateStyles applies the flags to the form.
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.DoubleBuffer Or ControlStyles.UserPaint, True)

        Me.UpdateStyles()

        ' Warna
        Guardian.ToolStripProfessionalOf.ApplyThemeForm(Me)
        Guardian.ToolStripProfessionalOf.ApplyThemeButton(bClose)
        ' Warna

        Me.Text = mLang.H10000A

        UCheck2.Title = mLang.H10010A
        Label35.Text = mLang.H10020A
        Label22.Text = mLang.H10030A
        Label34.Text = mLang.H10040A
        Label36.Text = mLang.H10050A
        Label21.Text = mLang.H10060A
        Label1.Text = mLang.H10060A
        bClose.Text = mLang.PA1060A
        CloseToolStripMenuItem.Text = mLang.PA1060A
        Label4.Text = mLang.I10350A
        pLogo.Image = My.Resources.XE01C.ToBitmap
        PALLA.Image = My.Resources.XI02D.ToBitmap

        ' Each slider is linked to its text box and seeded from the value frmMain holds. Note the
        ' pairings UFIE–LFIF and UFIF–LFIG, which the later handlers rely on.
        UFIA.ScrollLinkOf = LFIA
        UFIA.ScrollMaximum(100, 0, 0)
        UFIA.ScrollSet = frmMain.FigureValueA

        UFIB.ScrollLinkOf = LFIB
        UFIB.ScrollMaximum(100, 0, 0)
        UFIB.ScrollSet = frmMain.FigureValueB

        UFIC.ScrollLinkOf = LFIC
        UFIC.ScrollMaximum(100, 0, 0)
        UFIC.ScrollSet = frmMain.FigureValueC

        UFID.ScrollLinkOf = LFID
        UFID.ScrollMaximum(100, 0, 0)
        UFID.ScrollSet = frmMain.FigureValueD

        UFIE.ScrollLinkOf = LFIF
        ' The second argument is 2 for UFIE and UFIF only, matching the floor of 2 that the LFIF
        ' and LFIG text handlers enforce; the A–D sliders use 0.
        UFIE.ScrollMaximum(100, 2, 0)
        UFIE.ScrollSet = frmMain.FigureValueE

        UFIF.ScrollLinkOf = LFIG
        UFIF.ScrollMaximum(100, 2, 0)
        UFIF.ScrollSet = frmMain.FigureValueF

        ' The boxes are filled after the sliders are set. Their TextChanged handlers do nothing
        ' while the form is not visible, so these assignments only write back to frmMain if the
        ' form is already visible.
        LFIA.Text = frmMain.FigureValueA
        LFIB.Text = frmMain.FigureValueB
        LFIC.Text = frmMain.FigureValueC
        LFID.Text = frmMain.FigureValueD
        LFIF.Text = frmMain.FigureValueE
        LFIG.Text = frmMain.FigureValueF


        Dim ShapeCode() As String
        ' The selected object's record is split on "|". Field 10 is then split on "," and its
        ' first item chooses which group of controls stays active.
        ShapeCode = Split(Guardian.ObjectBase(Guardian.SelectedOf), "|")

        Dim Shape() As String
        Dim ShapeSelect As String

        ShapeSelect = ShapeCode(10)
        Shape = Split(ShapeSelect, ",")
        ShapeSelect = Shape(0)

        ' For code "1030", only the A–D boxes and sliders, plus PALLA, stay usable and the E/F
        ' group is disabled. For any other code, PALLA is hidden and the A–D group is disabled,
        ' leaving only E/F editable.
        Select Case ShapeSelect
            Case "1030"
                Label21.Enabled = False
                UFIE.Enabled = False
                LFIF.Enabled = False
                UFIF.Enabled = False
                LFIG.Enabled = False
            Case Else
                PALLA.Visible = False
                Label35.Enabled = False
                Label22.Enabled = False
                Label34.Enabled = False
                Label36.Enabled = False
                UFIA.Enabled = False
                UFIB.Enabled = False
                UFIC.Enabled = False
                UFID.Enabled = False
                LFIA.Enabled = False
                LFIB.Enabled = False
                LFIC.Enabled = False
                LFID.Enabled = False
        End Select

        mLang.SetAllLabelText(Me, True, "0", "center", "none", 30)

        mLang.SetAllMenuContext(CMPL, True)

        ' Putting LFIF first in the tab order makes it the first control reached by Tab.
        LFIF.TabIndex = 0

        Me.Focus()

        Me.Opacity = 1

    End Sub

    Private Sub frmModify_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        On Error Resume Next
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)

        On Error Resume Next

        MyBase.OnPaint(e)
        e.Graphics.TextRenderingHint = System.Drawing.Text.TextRenderingHint.ClearTypeGridFit

        ' A 6-pixel band in frmMain.OU10's back colour, forced fully opaque, is filled across the
        ' top. It starts at -1 and is Width+2 wide so the band reaches past both edges.
        Dim BandPen As New Pen(Color.FromArgb(255, frmMain.OU10.BackColor.R, frmMain.OU10.BackColor.G, frmMain.OU10.BackColor.B))
        e.Graphics.FillRectangle(BandPen.Brush, -1, -1, Me.Width + 2, 6)
        BandPen.Dispose()

        ' The logo is drawn directly onto the form at an offset of (1, 4) from the pLogo box's
        ' position.
        e.Graphics.DrawImage(pLogo.Image, pLogo.Left + 1, pLogo.Top + 4)

    End Sub

    Private Sub LFIA_TextChanged(sender As Object, e As System.EventArgs) Handles LFIA.TextChanged

        ' Clamps LFIA to 0..100, optionally mirrors it to LFIB–LFID, and stores it as
        ' FigureValueA. Replacing sender.Text fires this handler again from within itself. For
        ' example, typing "150" sets "100", the nested call stores 100, and then the outer call
        ' carries on with "100" and stores it again.
        Dim ChekBoxON As Boolean = True

        On Error Resume Next

        ' Edits count only while the form is shown, and an empty box is ignored so the user can
        ' clear it before typing a new number.
        If Me.Visible = True Then

            Select Case sender.Text

                Case Is = ""
                    Exit Sub

            End Select

            ' Nothing is clamped or stored unless frmMain.CheckValue accepts the text; rejected
            ' text stays in the box unchanged.
            Select Case frmMain.CheckValue(sender.Text)

                Case Is = True

                    Select Case sender.Text

                        Case Is = "-0"
                            sender.Text = "0"
                            ' Setting Text moves the caret, so it is put back at the end to let
                            ' typing continue naturally.
                            sender.SelectionStart = Len(sender.Text)
                            sender.SelectionLength = 0
                            sender.Focus()
                    End Select

                    Select Case Val(sender.Text)

                        Case Is < 0
                            sender.Text = "0"
                            sender.SelectionStart = Len(sender.Text)
                            sender.SelectionLength = 0
                            sender.Focus()
                        Case Is > 100
                            sender.Text = "100"
                            sender.SelectionStart = Len(sender.Text)
                            sender.SelectionLength = 0
                            sender.Focus()
                    End Select

                    ' When UCheck2 is checked, the other three corner boxes receive the same text.
                    ' Their own handlers then fire and assign this box the text it already holds,
                    ' which raises no new TextChanged, so the chain stops after one pass.
                    Select Case UCheck2.Checked

                        Case Is = ChekBoxON

                            LFIB.Text = sender.Text
                            LFIC.Text = sender.Text
                            LFID.Text = sender.Text

                    End Select

                    ' The slider is moved only after clamping, so it always receives a value from
                    ' 0 to 100.
                    UFIA.ScrollSet = sender.Text

                    frmMain.FigureValueA = sender.Text
                    frmMain.UpdateOf(1)

            End Select

        End If

    End Sub

    Private Sub LFIB_TextChanged(sender As Object, e As System.EventArgs) Handles LFIB.TextChanged

        ' Same steps as LFIA_TextChanged, but it stores FigureValueB, drives UFIB, and mirrors
        ' into LFIA, LFIC and LFID.
        Dim ChekBoxON As Boolean = True

        On Error Resume Next

        If Me.Visible = True Then

            Select Case sender.Text

                Case Is = ""
                    Exit Sub

            End Select

            Select Case frmMain.CheckValue(sender.Text)

                Case Is = True

                    Select Case sender.Text

                        Case Is = "-0"
                            sender.Text = "0"
                            sender.SelectionStart = Len(sender.Text)
                            sender.SelectionLength = 0
                            sender.Focus()
                    End Select

                    Select Case Val(sender.Text)

                        Case Is < 0
                            sender.Text = "0"
                            sender.SelectionStart = Len(sender.Text)
                            sender.SelectionLength = 0
                            sender.Focus()
                        Case Is > 100
                            sender.Text = "100"
                            sender.SelectionStart = Len(sender.Text)
                            sender.SelectionLength = 0
                            sender.Focus()
                    End Select

                    Select Case UCheck2.Checked

                        Case Is = ChekBoxON

                            LFIA.Text = sender.Text
                            LFIC.Text = sender.Text
                            LFID.Text = sender.Text

                    End Select

                    UFIB.ScrollSet = sender.Text

                    frmMain.FigureValueB = sender.Text
                    frmMain.UpdateOf(1)

            End Select

        End If

    End Sub

    Private Sub LFIC_TextChanged(sender As Object, e As System.EventArgs) Handles LFIC.TextChanged

        ' Same steps as LFIA_TextChanged, but it stores FigureValueC, drives UFIC, and mirrors
        ' into LFIA, LFIB and LFID.
        Dim ChekBoxON As Boolean = True

        On Error Resume Next

        If Me.Visible = True Then

            Select Case sender.Text

                Case Is = ""

                    Exit Sub

            End Select

            Select Case frmMain.CheckValue(sender.Text)

                Case Is = True

                    Select Case sender.Text

                        Case Is = "-0"
                            sender.Text = "0"
                            sender.SelectionStart = Len(sender.Text)
                            sender.SelectionLength = 0
                            sender.Focus()
                    End Select

                    Select Case Val(sender.Text)

                        Case Is < 0
                            sender.Text = "0"
                            sender.SelectionStart = Len(sender.Text)
                            sender.SelectionLength = 0
                            sender.Focus()
                        Case Is > 100
                            sender.Text = "100"
                            sender.SelectionStart = Len(sender.Text)
                            sender.SelectionLength = 0
                            sender.Focus()
                    End Select

                    Select Case UCheck2.Checked

                        Case Is = ChekBoxON

                            LFIA.Text = sender.Text
                            LFIB.Text = sender.Text
                            LFID.Text = sender.Text

                    End Select

                    UFIC.ScrollSet = sender.Text

                    frmMain.FigureValueC = sender.Text
                    frmMain.UpdateOf(1)

            End Select

        End If

    End Sub

    Private Sub LFID_TextChanged(sender As Object, e As System.EventArgs) Handles LFID.TextChanged

        ' Same steps as LFIA_TextChanged, but it stores FigureValueD, drives UFID, and mirrors
        ' into LFIA, LFIB and LFIC.
        Dim ChekBoxON As Boolean = True

        On Error Resume Next

        If Me.Visible = True Then

            Select Case sender.Text

                Case Is = ""
                    Exit Sub

            End Select

            Select Case frmMain.CheckValue(sender.Text)

                Case Is = True

                    Select Case sender.Text

                        Case Is = "-0"
                            sender.Text = "0"
                            sender.SelectionStart = Len(sender.Text)
                            sender.SelectionLength = 0
                            sender.Focus()
                    End Select

                    Select Case Val(sender.Text)

                        Case Is < 0
                            sender.Text = "0"
                            sender.SelectionStart = Len(sender.Text)
                            sender.SelectionLength = 0
                            sender.Focus()
                        Case Is > 100
                            sender.Text = "100"
                            sender.SelectionStart = Len(sender.Text)
                            sender.SelectionLength = 0
                            sender.Focus()
                    End Select

                    Select Case UCheck2.Checked

                        Case Is = ChekBoxON

                            LFIA.Text = sender.Text
                            LFIB.Text = sender.Text
                            LFIC.Text = sender.Text

                    End Select

                    UFID.ScrollSet = sender.Text

                    frmMain.FigureValueD = sender.Text
                    frmMain.UpdateOf(1)

            End Select

        End If

    End Sub

    ''' <summary>
    ''' Same pattern as the corner handlers, but the floor is 2. "-0" becomes "2" at once; a value
    ''' below 2 is left as typed and not stored, since "1" may start 10 to 19, and LFIF_Leave
    ''' raises it to "2" when the box is left. There is no mirroring to other boxes.
    ''' </summary>
    Private Sub LFIF_TextChanged(sender As Object, e As System.EventArgs) Handles LFIF.TextChanged

        On Error Resume Next

        If Me.Visible = True Then

            Select Case sender.Text

                Case Is = ""

                    Exit Sub

            End Select

            Select Case frmMain.CheckValue(sender.Text)

                Case Is = True

                    Select Case sender.Text

                        Case Is = "-0"
                            sender.Text = "2"
                            sender.SelectionStart = Len(sender.Text)
                            sender.SelectionLength = 0
                            sender.Focus()
                    End Select

                    Select Case Val(sender.Text)

                        ' For a value below 2, both the slider update and the store are skipped,
                        ' so FigureValueE keeps its last accepted value until the box is left.
                        Case Is < 2
                            Exit Sub
                        Case Is > 100
                            sender.Text = "100"
                            sender.SelectionStart = Len(sender.Text)
                            sender.SelectionLength = 0
                            sender.Focus()
                    End Select

                    ' UFIE is the slider linked to LFIF in Load.
                    UFIE.ScrollSet = sender.Text

                    frmMain.FigureValueE = sender.Text
                    frmMain.UpdateOf(1)

            End Select

        End If

    End Sub

    Private Sub LFIG_TextChanged(sender As Object, e As System.EventArgs) Handles LFIG.TextChanged

        ' Counterpart of LFIF_TextChanged for LFIG. It uses the same floor of 2 and ceiling of
        ' 100, drives UFIF, and stores FigureValueF without mirroring.
        On Error Resume Next

        If Me.Visible = True Then

            Select Case sender.Text

                Case Is = ""

                    Exit Sub

            End Select

            Select Case frmMain.CheckValue(sender.Text)

                Case Is = True

                    Select Case sender.Text

                        Case Is = "-0"
                            sender.Text = "2"
                            sender.SelectionStart = Len(sender.Text)
                            sender.SelectionLength = 0
                            sender.Focus()
                    End Select

                    Select Case Val(sender.Text)

                        ' As with LFIF, a partial entry such as "1" is kept on screen but not
                        ' stored. For example, "1" followed by "5" gives "15", which is then
                        ' stored.
                        Case Is < 2
                            Exit Sub
                        Case Is > 100
                            sender.Text = "100"
                            sender.SelectionStart = Len(sender.Text)
                            sender.SelectionLength = 0
                            sender.Focus()
                    End Select

                    UFIF.ScrollSet = sender.Text

                    frmMain.FigureValueF = sender.Text
                    frmMain.UpdateOf(1)

            End Select

        End If

    End Sub

    Private Sub LFIF_Leave(sender As Object, e As System.EventArgs) Handles LFIF.Leave, LFIG.Leave

        On Error Resume Next

        ' Shared by LFIF and LFIG. When valid text below 2 is left behind, replacing it with "2"
        ' fires that box's TextChanged, which stores 2. "And" evaluates both sides, so Val runs
        ' even when CheckValue rejects the text.
        If frmMain.CheckValue(sender.Text) = True And Val(sender.Text) < 2 Then sender.Text = "2"

    End Sub

    Private Sub LFIA_KeyPress(sender As Object, e As KeyPressEventArgs) Handles LFIA.KeyPress
        On Error Resume Next

        ' Guardian.NumbersOnly decides whether the key is suppressed. Return and Escape are
        ' suppressed afterwards whatever it returned, so neither key reaches the box.
        e.Handled = Guardian.NumbersOnly(e.KeyChar, sender)

        If e.KeyChar = ChrW(Keys.Return) Then
            e.Handled = True
        End If

        If e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        End If

    End Sub

    Private Sub LFIB_KeyPress(sender As Object, e As KeyPressEventArgs) Handles LFIB.KeyPress
        On Error Resume Next

        ' Same key filter as LFIA_KeyPress, applied to LFIB.
        e.Handled = Guardian.NumbersOnly(e.KeyChar, sender)

        If e.KeyChar = ChrW(Keys.Return) Then
            e.Handled = True
        End If

        If e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        End If

    End Sub

    Private Sub LFIC_KeyPress(sender As Object, e As KeyPressEventArgs) Handles LFIC.KeyPress
        On Error Resume Next

        ' Same key filter as LFIA_KeyPress, applied to LFIC.
        e.Handled = Guardian.NumbersOnly(e.KeyChar, sender)

        If e.KeyChar = ChrW(Keys.Return) Then
            e.Handled = True
        End If

        If e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        End If

    End Sub

    Private Sub LFID_KeyPress(sender As Object, e As KeyPressEventArgs) Handles LFID.KeyPress
        On Error Resume Next

        ' Same key filter as LFIA_KeyPress, applied to LFID.
        e.Handled = Guardian.NumbersOnly(e.KeyChar, sender)

        If e.KeyChar = ChrW(Keys.Return) Then
            e.Handled = True
        End If

        If e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        End If

    End Sub

    Private Sub LFIF_KeyPress(sender As Object, e As KeyPressEventArgs) Handles LFIF.KeyPress
        On Error Resume Next

        ' Same key filter as LFIA_KeyPress, applied to LFIF.
        e.Handled = Guardian.NumbersOnly(e.KeyChar, sender)

        If e.KeyChar = ChrW(Keys.Return) Then
            e.Handled = True
        End If

        If e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        End If

    End Sub

    Private Sub LFIG_KeyPress(sender As Object, e As KeyPressEventArgs) Handles LFIG.KeyPress
        On Error Resume Next

        ' Same key filter as LFIA_KeyPress, applied to LFIG.
        e.Handled = Guardian.NumbersOnly(e.KeyChar, sender)

        If e.KeyChar = ChrW(Keys.Return) Then
            e.Handled = True
        End If

        If e.KeyChar = ChrW(Keys.Escape) Then
            e.Handled = True
        End If

    End Sub

    Private Sub CloseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CloseToolStripMenuItem.Click
        On Error Resume Next

        ' Closing through the menu goes through frmModify_FormClosing, so the TmRelease restart
        ' happens here as well.
        Me.Close()
    End Sub

    Private Sub PALLA_MouseDown(sender As Object, e As MouseEventArgs) Handles PALLA.MouseDown

        On Error Resume Next

        Select Case e.Button

            Case MouseButtons.Left

                ' A left click copies LFIA into LFIB–LFID. Each assignment that changes a box's
                ' text runs that box's TextChanged, which clamps, stores and updates. A box
                ' already equal to LFIA raises no event.
                LFIB.Text = LFIA.Text
                LFIC.Text = LFIA.Text
                LFID.Text = LFIA.Text

                ' This final UpdateOf(1) runs even when none of the three boxes changed, so
                ' frmMain is refreshed at least once per click.
                frmMain.UpdateOf(1)

        End Select
    End Sub

    Private Sub bClose_Click(sender As Object, e As EventArgs) Handles bClose.Click
        On Error Resume Next

        ' Like the menu item, the Close button runs frmModify_FormClosing before the form goes
        ' away.
        Me.Close()

    End Sub


End Class
