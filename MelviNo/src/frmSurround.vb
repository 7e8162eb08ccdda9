' Edits the surround setting of drawing objects: alpha, red, green and blue values from 0 to 255,
' plus a fifth value from 0 to 100. Each value sits in a text box linked to a scroll control, and
' a swatch shows the color. Edits pass through UpdateOf, which starts a 100 ms timer. The timer's
' tick builds a slash-separated surround code, and SetSurroundCode writes that code into field 19
' of each matching object. PreventSurround must be True while code fills the boxes, so that those
' changes schedule no write. SetupOf reads the same code format back, and MarkAllSurrounds selects
' the objects whose code is switched on.
Imports System.Collections.ObjectModel
Imports System.Runtime.InteropServices
Imports System.Net.Mail
Imports System.Media
Imports System.IO.File
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports GrafS
Imports System.Security.Cryptography

Public Class frmSurround
    ''' <summary>
    ''' While True, UpdateOf and the timer tick do nothing, so filling the boxes from code writes
    ''' nothing to any object. It starts True, so the steps in Load before SetupOf schedule nothing.
    ''' </summary>
    Dim PreventSurround As Boolean = True
    Private Sub frmSurround_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Every handler here runs under On Error Resume Next, so a failing step, such as a missing
        ' index or a non-numeric box, is skipped and the next line runs.
        On Error Resume Next

        ' TmRelease is switched off before its interval is set, so a countdown already running
        ' starts again from zero at 500 ms.
        frmMain.PreventMouse = True
        frmMain.TmRelease.Enabled = False
        frmMain.TmRelease.Interval = 500
        frmMain.TmRelease.Enabled = True

    End Sub

    ''' <summary>
    ''' Applies the theme and the language texts, then links each box to its scroll control. LOTA,
    ''' LOTB and LOTC hold red, green and blue, LOTD holds alpha, and LOTE starts at 6.
    ''' </summary>
    Private Sub frmSurround_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error Resume Next

        SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.DoubleBuffer, True)

        UpdateStyles()
        Guardian.ToolStripProfessionalOf.ApplyThemeForm(Me)
        Guardian.ToolStripProfessionalOf.ApplyThemeButton(bReset)
        Guardian.ToolStripProfessionalOf.ApplyThemeButton(bClose)
        pLogo.Image = My.Resources.XE01C.ToBitmap
        Text = mLang.SR1000A

        CopyColorToolStripMenuItem.Text = mLang.SR1001A
        PasteColorToolStripMenuItem.Text = mLang.SR1002A
        CopySettingsToolStripMenuItem.Text = mLang.SR1003A
        PasteSettingsToolStripMenuItem.Text = mLang.SR1004A
        CloseToolStripMenuItem.Text = mLang.SR1010A
        Label5.Text = mLang.SR1030A
        Label6.Text = mLang.SR1040A
        Label3.Text = mLang.SR1050A
        Label1.Text = mLang.SR1060A
        Label2.Text = mLang.SR1070A
        FindAllSurroundsToolStripMenuItem.Text = mLang.SR1080A

        bClose.Text = mLang.SR1010A
        bReset.Text = mLang.SR1020A
        Label4.Text = mLang.I10370A

        Dim PCO As New Pen(Color.FromArgb(CInt(LOTD.Text), CInt(LOTA.Text), CInt(LOTB.Text), CInt(LOTC.Text)))

        ' A SelectedOf of -1 means no object is selected.
        Select Case Guardian.SelectedOf
            Case = -1
            Case Else
                Dim ItemColors() As String
                ' Each object is one string whose fields are split on the pipe character; field 45
                ' is read through Guardian.ToColor.
                Dim ItemCode As String = Guardian.ObjectBase.Item(Guardian.SelectedOf)
                ItemColors = Split(ItemCode, "|")

                Dim PX As New Pen(Guardian.ToColor(ItemColors(45)).Color, Guardian.ToColor(ItemColors(45)).Width)

                PCO = New Pen(Color.FromArgb(PX.Color.A, PX.Color.R, PX.Color.G, PX.Color.B))

        End Select

        PCO.Color = Color.Black

        Me.PSUC.BackColor = PCO.Color
        UOSA.ScrollLinkOf = Me.LOTA
        ' ScrollMaximum's first argument sets the top of the range: 255 for the color channels,
        ' and 100 for LOTE below.
        UOSA.ScrollMaximum(255, 0, 0)
        UOSA.ScrollSet = PCO.Color.R

        Me.LOTA.Text = PCO.Color.R

        UOSB.ScrollLinkOf = Me.LOTB
        UOSB.ScrollMaximum(255, 0, 0)
        UOSB.ScrollSet = PCO.Color.G

        Me.LOTB.Text = PCO.Color.G

        UOSC.ScrollLinkOf = Me.LOTC
        UOSC.ScrollMaximum(255, 0, 0)
        UOSC.ScrollSet = PCO.Color.B

        Me.LOTC.Text = PCO.Color.B

        UOSD.ScrollLinkOf = Me.LOTD
        UOSD.ScrollMaximum(255, 0, 0)
        UOSD.ScrollSet = PCO.Color.A

        Me.LOTD.Text = PCO.Color.A

        UOSE.ScrollLinkOf = Me.LOTE
        UOSE.ScrollMaximum(100, 0, 0)
        UOSE.ScrollSet = 6

        Me.LOTE.Text = "6"

        ' PreventSurround is still True here, so SetupOf fills the controls without writing to any
        ' object. SetupOf clears it, so it is set again around UpdateOf: opening the form schedules
        ' no apply, and only the user's own changes do.
        Call SetupOf(frmMain.SurroundShadows)
        PreventSurround = True
        Call UpdateOf()
        PreventSurround = False

        Call mLang.SetAllLabelText(Me, True, "0", "center", "none", 30)
        Call mLang.SetAllMenuContext(CMPL, True)
        Opacity = 1

    End Sub

    Private Sub frmSurround_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        On Error Resume Next
    End Sub

    Private Sub frmSurround_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        On Error Resume Next
    End Sub

    Protected Overrides Sub OnPaint(e As System.Windows.Forms.PaintEventArgs)
        On Error Resume Next

        MyBase.OnPaint(e)

        ' Paints a 6-pixel band across the top in frmMain.OU10's color at full opacity, then draws
        ' the logo by hand, one pixel right of and four pixels below pLogo.
        e.Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
        Dim SPEN As New Pen(Color.FromArgb(255, frmMain.OU10.BackColor.R, frmMain.OU10.BackColor.G, frmMain.OU10.BackColor.B))
        e.Graphics.FillRectangle(SPEN.Brush, -1, -1, Me.Width + 2, 6)

        e.Graphics.DrawImage(Me.pLogo.Image, Me.pLogo.Left + 1, Me.pLogo.Top + 4)

    End Sub

    ''' <summary>
    ''' Puts the boxes back to 254 for each channel, 255 alpha and 6, with the flag raised so that
    ''' none of these text changes schedules a write.
    ''' </summary>
    Private Sub ResetOf()
        On Error Resume Next

        PreventSurround = True
        Me.UOSA.ScrollSet = 254
        Me.LOTA.Text = "254"
        Me.UOSB.ScrollSet = 254
        Me.LOTB.Text = "254"
        Me.UOSC.ScrollSet = 254
        Me.LOTC.Text = "254"
        Me.UOSD.ScrollSet = 255
        Me.LOTD.Text = "255"
        Me.UOSE.ScrollSet = 6
        Me.LOTE.Text = "6"
        Me.LOTA.Focus()
        Me.LOTA.SelectionLength = 0
        PreventSurround = False

    End Sub

    ''' <summary>
    ''' Field 0 is the on state, field 1 is alpha, fields 2 to 4 are red, green and blue, and field
    ''' 5 is the LOTE value. For example, 1/255/10/20/30/6/... sets LOTA=10, LOTB=20, LOTC=30,
    ''' LOTD=255 and LOTE=6. A code starting with 0 leaves the boxes as they are. Both paths clear
    ''' PreventSurround at the end.
    ''' </summary>
    Private Sub SetupOf(ByVal SurroundCode As String)
        On Error Resume Next

        Dim SD() As String
        SD = Split(SurroundCode, "/")
        Dim SState As Integer = SD(0)

        Select Case SState

            Case = "0"

                PreventSurround = False

            Case Else

                SD = Split(SurroundCode, "/")
                ' When called from the paste command, the flag is already False, so each box
                ' change here reaches UpdateOf and the pasted values get written by the timer.
                Me.LOTA.Text = SD(2)
                Me.LOTB.Text = SD(3)
                Me.LOTC.Text = SD(4)
                Me.LOTD.Text = SD(1)
                Me.LOTE.Text = SD(5)

                ' Color.FromArgb takes alpha first, so LOTD, filled from field 1, leads.
                Dim PCO As New Pen(Color.FromArgb(CInt(LOTD.Text), CInt(LOTA.Text), CInt(LOTB.Text), CInt(LOTC.Text)))


                Me.PSUC.BackColor = PCO.Color
                UOSA.ScrollSet = LOTA.Text
                UOSB.ScrollSet = LOTB.Text
                UOSC.ScrollSet = LOTC.Text
                UOSD.ScrollSet = LOTD.Text
                UOSE.ScrollSet = LOTE.Text
                Me.LOTA.Focus()
                Me.LOTA.SelectionLength = 0
                PreventSurround = False

        End Select

    End Sub

    ''' <summary>
    ''' Debounces edits. The first change starts a 100 ms timer, and later changes while it runs are
    ''' folded into that same tick, so a burst of edits writes once.
    ''' </summary>
    Sub UpdateOf()

        On Error Resume Next

        If PreventSurround = True Then Exit Sub

        If TmUpdate.Enabled = True Then Exit Sub

        TmUpdate.Interval = 100
        TmUpdate.Enabled = True

    End Sub

    Private Sub TmUpdate_Tick(sender As Object, e As EventArgs) Handles TmUpdate.Tick

        On Error Resume Next

        ' The timer stops itself first, so each UpdateOf yields at most one write. The flag is
        ' checked again because it may have been raised while the timer waited.
        TmUpdate.Enabled = False

        If PreventSurround = True Then Exit Sub

        Dim PCO As New Pen(Color.FromArgb(CInt(LOTD.Text), CInt(LOTA.Text), CInt(LOTB.Text), CInt(LOTC.Text)))

        Me.PSUC.BackColor = PCO.Color

        Guardian.UndoPoint()

        ' Builds the code in the order SetupOf reads it: state 1, alpha, red, green, blue, the
        ' LOTE value, then fixed trailing fields. For example, alpha 255, red 10, green 20, blue
        ' 30 and LOTE 6 give 1/255/10/20/30/6/6/0/0/0/0/#.
        Dim SurroundCode As String = "1/" & LOTD.Text & "/" & LOTA.Text & "/" & LOTB.Text & "/" & LOTC.Text & "/" & LOTE.Text & "/6/0/0/0/0/#"

        SetSurroundCode(SurroundCode)

    End Sub

    ''' <summary>
    ''' Does nothing when no object is selected. Otherwise it collects every object whose ID
    ''' Guardian.IdInList finds in CheckString and records an undo point. It then writes the code
    ''' into field 19 of each collected object and marks the drawing as changed. Finally it starts
    ''' frmMain's TmTech.
    ''' </summary>
    Private Sub SetSurroundCode(ByVal SurroundCode As String)
        On Error Resume Next

        Dim ItemColors() As String

        Select Case Guardian.SelectedOf
            Case <> -1

                ' A comma means CheckString already lists several object IDs. Otherwise
                ' CheckString is set to the selected object's own ID from field 0, so only that
                ' object changes.
                If Guardian.CheckString.Contains(",") = True Then

                Else
                    ItemColors = Split(Guardian.ObjectBase.Item(Guardian.SelectedOf), "|")
                    Guardian.CheckString = ItemColors(0)

                End If

                ItemColors = Split(Guardian.ObjectBase.Item(Guardian.SelectedOf), "|")
                Dim xID As String = ItemColors(38)
                Dim ChangeList As Collection

                ChangeList = New Collection

                For ID As Integer = 0 To Guardian.ObjectBase.Count

                    ItemColors = Split(Guardian.ObjectBase.Item(ID), "|")

                    Dim CurrentNumber As String = ItemColors(0)

                    Dim InList As Boolean = Guardian.IdInList(xID, CurrentNumber)
                    Dim InGroup As Boolean = Guardian.IdInList(Guardian.CheckString, CurrentNumber)

                    Select Case InGroup
                        Case = True

                            ' ChangeList is keyed by object ID and stores the index into
                            ' ObjectBase that ObjectChange takes. A repeated ID fails on Add and
                            ' is skipped, so each ID is changed at most once.
                            ChangeList.Add(ID, CurrentNumber)

                    End Select

                Next

                Select Case ChangeList.Count
                    Case = 0

                    Case Else

                        Guardian.UndoPoint()

                        For Each Item As Integer In ChangeList

                            Guardian.ObjectChange(Item, 19, SurroundCode, False)

                        Next

                End Select

                Guardian.ActivateDrawSurround = True
                Guardian.ChangesOf = True

                ' A TmTech countdown already running is left alone rather than restarted, so a
                ' burst of writes does not keep pushing it back.
                If frmMain.TmTech.Enabled = True Then Exit Sub

                frmMain.TmTech.Interval = 300
                frmMain.TmTech.Enabled = True

        End Select

    End Sub

    Private Sub CopyColorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopyColorToolStripMenuItem.Click

        On Error Resume Next

        Dim ColorText As String
        ' Copies the color as A, R, G, B, for example "255, 10, 20, 30". This is the order the
        ' paste command reads when it finds four values.
        ColorText = Me.PSUC.BackColor.A & ", " & Me.PSUC.BackColor.R & ", " & Me.PSUC.BackColor.G & ", " & Me.PSUC.BackColor.B
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetText(ColorText)

    End Sub

    ''' <summary>
    ''' Accepts numbers separated by commas, colons, semicolons or dashes, or text containing # that
    ''' Guardian.HtmlToColor turns into such a list. Three values are read as R, G, B with alpha
    ''' 255, and four values as A, R, G, B. For example, "10;20;30" becomes 10,20,30, giving alpha
    ''' 255, red 10, green 20 and blue 30.
    ''' </summary>
    Private Sub PasteColorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PasteColorToolStripMenuItem.Click
        On Error Resume Next

        If My.Computer.Clipboard.ContainsText = False Then Exit Sub

        ' The flag keeps each box change below from scheduling its own write; the single UpdateOf
        ' at the end schedules one. LOTE is left as it is.
        PreventSurround = True

        Dim ColorText As String = My.Computer.Clipboard.GetText()
        If ColorText.Contains("#") = True Then
            ColorText = Microsoft.VisualBasic.Replace(ColorText, ";", "")
            ColorText = Guardian.HtmlToColor(ColorText)
        End If

        ColorText = Microsoft.VisualBasic.Replace(ColorText, " ", "")
        ColorText = Microsoft.VisualBasic.Replace(ColorText, ":", ",")
        ColorText = Microsoft.VisualBasic.Replace(ColorText, ";", ",")
        ColorText = Microsoft.VisualBasic.Replace(ColorText, "-", ",")

        Dim ColorParts() As String = Split(ColorText, ",")
        Dim PartA As String = ColorParts(0)
        Dim PartR As String = ColorParts(1)
        Dim PartG As String = ColorParts(2)
        ' With only three values, this index fails. The error is skipped and PartB stays Nothing,
        ' which VB compares equal to "".
        Dim PartB As String = ColorParts(3)

        Dim PCU As New Pen(Color.FromArgb(Me.PSUC.BackColor.A, Me.PSUC.BackColor.R, Me.PSUC.BackColor.G, Me.PSUC.BackColor.B))

        Select Case PartB
            Case = ""
                PCU = New Pen(Color.FromArgb(255, CInt(ColorParts(0)), CInt(ColorParts(1)), CInt(ColorParts(2))))
            Case Else
                PCU = New Pen(Color.FromArgb(CInt(ColorParts(0)), CInt(ColorParts(1)), CInt(ColorParts(2)), CInt(ColorParts(3))))
        End Select

        Me.PSUC.BackColor = PCU.Color

        LOTA.Text = PCU.Color.R
        LOTB.Text = PCU.Color.G
        LOTC.Text = PCU.Color.B
        LOTD.Text = PCU.Color.A

        UOSA.ScrollSet = LOTA.Text
        UOSB.ScrollSet = LOTB.Text
        UOSC.ScrollSet = LOTC.Text
        UOSD.ScrollSet = LOTD.Text
        PreventSurround = False
        UpdateOf()

    End Sub

    Private Sub CopySettingsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopySettingsToolStripMenuItem.Click
        On Error Resume Next

        My.Computer.Clipboard.Clear()
        ' Copies frmMain.SurroundShadows, which is in the code format that the paste command and
        ' SetupOf read.
        My.Computer.Clipboard.SetText(frmMain.SurroundShadows)

    End Sub

    Private Sub PasteSettingsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PasteSettingsToolStripMenuItem.Click
        On Error Resume Next
        If My.Computer.Clipboard.ContainsText = False Then Exit Sub

        Dim SBC As String = My.Computer.Clipboard.GetText()
        ' Text without a slash cannot be a surround code, so it is ignored.
        If SBC.Contains("/") = False Then Exit Sub

        Call SetupOf(SBC)

    End Sub

    Private Sub CloseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CloseToolStripMenuItem.Click
        On Error Resume Next

        Close()
    End Sub

    Private Sub LOTA_KeyPress(sender As Object, e As KeyPressEventArgs) Handles LOTA.KeyPress
        On Error Resume Next

        ' Guardian.NumbersOnly decides which keys reach the box. Enter and Escape are marked
        ' handled too, so they never reach it.
        e.Handled = Guardian.NumbersOnly(e.KeyChar, sender)

        If e.KeyChar = vbCr Then
            e.Handled = True
        End If

        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
        End If

    End Sub

    Private Sub LOTA_TextChanged(sender As Object, e As EventArgs) Handles LOTA.TextChanged
        On Error Resume Next

        ' An empty box is ignored, so clearing a box before typing schedules nothing. Only text
        ' that frmMain.CheckValue accepts moves the scroll control and schedules a write.
        Select Case sender.Text
            Case ""
                Exit Sub
            Case Else

        End Select

        Select Case frmMain.CheckValue(sender.Text)
            Case True

                UOSA.ScrollSet = sender.Text
                Call UpdateOf()

        End Select

    End Sub

    Private Sub LOTB_KeyPress(sender As Object, e As KeyPressEventArgs) Handles LOTB.KeyPress
        On Error Resume Next

        e.Handled = Guardian.NumbersOnly(e.KeyChar, sender)

        If e.KeyChar = vbCr Then
            e.Handled = True
        End If

        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Same flow as LOTA's handler, here for green.
    ''' </summary>
    Private Sub LOTB_TextChanged(sender As Object, e As EventArgs) Handles LOTB.TextChanged
        On Error Resume Next

        Select Case sender.Text
            Case ""
                Exit Sub
            Case Else

        End Select

        Select Case frmMain.CheckValue(sender.Text)
            Case True

                UOSB.ScrollSet = sender.Text
                Call UpdateOf()

        End Select

    End Sub

    Private Sub LOTC_KeyPress(sender As Object, e As KeyPressEventArgs) Handles LOTC.KeyPress
        On Error Resume Next

        e.Handled = Guardian.NumbersOnly(e.KeyChar, sender)

        If e.KeyChar = vbCr Then
            e.Handled = True
        End If

        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Same flow, here for blue.
    ''' </summary>
    Private Sub LOTC_TextChanged(sender As Object, e As EventArgs) Handles LOTC.TextChanged

        On Error Resume Next

        Select Case sender.Text
            Case ""
                Exit Sub

            Case Else

        End Select

        Select Case frmMain.CheckValue(sender.Text)
            Case True

                UOSC.ScrollSet = sender.Text
                Call UpdateOf()

        End Select

    End Sub

    Private Sub LOTD_KeyPress(sender As Object, e As KeyPressEventArgs) Handles LOTD.KeyPress
        On Error Resume Next

        e.Handled = Guardian.NumbersOnly(e.KeyChar, sender)

        If e.KeyChar = vbCr Then
            e.Handled = True
        End If

        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Same flow, here for alpha, the first argument of every FromArgb call in this form.
    ''' </summary>
    Private Sub LOTD_TextChanged(sender As Object, e As EventArgs) Handles LOTD.TextChanged
        On Error Resume Next

        Select Case sender.Text
            Case ""
                Exit Sub
            Case Else

        End Select

        Select Case frmMain.CheckValue(sender.Text)
            Case True

                UOSD.ScrollSet = sender.Text
                Call UpdateOf()

        End Select

    End Sub

    Private Sub LOTE_KeyPress(sender As Object, e As KeyPressEventArgs) Handles LOTE.KeyPress
        On Error Resume Next

        e.Handled = Guardian.NumbersOnly(e.KeyChar, sender)

        If e.KeyChar = vbCr Then
            e.Handled = True
        End If

        If e.KeyChar = Chr(Keys.Escape) Then
            e.Handled = True
        End If

    End Sub

    Private Sub LOTE_TextChanged(sender As Object, e As EventArgs) Handles LOTE.TextChanged
        On Error Resume Next

        Select Case sender.Text
            Case ""
                Exit Sub
            Case Else

        End Select

        Select Case frmMain.CheckValue(sender.Text)
            Case True

                ' LOTE's range ends at 100, so larger entries are clamped, and typing 150 leaves
                ' 100. Writing the box raises TextChanged again with the clamped value before this
                ' handler continues.
                Select Case Val(sender.Text)
                    Case Is > 100
                        sender.Text = 100
                End Select

                UOSE.ScrollSet = sender.Text
                Call UpdateOf()

        End Select

    End Sub

    Private Sub PSUC_Paint(sender As Object, e As PaintEventArgs) Handles PSUC.Paint

        On Error Resume Next
        ' The swatch is drawn by uStyle.DrawColorBox from the sender passed in.
        uStyle.DrawColorBox(sender, e)


    End Sub


    Private Sub FindAllSurroundsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FindAllSurroundsToolStripMenuItem.Click
        On Error Resume Next

        MarkAllSurrounds()

    End Sub

    ''' <summary>
    ''' Collects each object whose field 19 code starts with 1 into Guardian.CheckBase, keyed by its
    ''' position. It also builds a comma-separated list of their IDs, which becomes
    ''' Guardian.CheckString. The object with the last collected ID becomes SelectedOf, and
    ''' frmMain's view and image are refreshed.
    ''' </summary>
    Sub MarkAllSurrounds()
        On Error Resume Next

        If Not (Guardian.ObjectBase.Count = 0) Then

            Guardian.CheckString = ""
            Guardian.CheckBase.Clear()

            Dim BaseObject As String = ""

            Dim ItemColors() As String
            Dim SurroundTypeMessages() As String

            Dim MessageID As Integer = 0

            For Each Item As String In Guardian.ObjectBase

                ItemColors = Split(Item, "|")

                Dim sID As String = MessageID
                Dim CurrentObjectProperty As String = ItemColors(19)

                SurroundTypeMessages = Split(CurrentObjectProperty, "/")

                Select Case SurroundTypeMessages(0)
                    Case = "1"
                        Guardian.CheckBase.Add(ItemColors(0), sID)
                        ' Each ID is followed by a comma. For example, objects with IDs 3 and 7
                        ' give "3,7,".
                        BaseObject &= ItemColors(0) & ","

                    Case Else

                End Select

                MessageID += 1

            Next

            Dim ChangeObject As String = BaseObject
            ' The trailing comma is trimmed, so "3,7," becomes "3,7", which is the form
            ' SetSurroundCode takes as a list of several IDs.
            Dim LastChar As String = Microsoft.VisualBasic.Right(ChangeObject, 1)
            Select Case LastChar
                Case = ","
                    ChangeObject = Microsoft.VisualBasic.Left(ChangeObject, Len(ChangeObject) - 1)

                Case Else

            End Select

            MessageID = 0
            Guardian.SelectedOf = -1

            Dim MaxValue As Integer = Guardian.CheckBase.Count
            ' Collection indices start at 1, so Item(Count) is the ID added last, the last
            ' surrounded object in list order.
            Dim MaxValueName As String = Guardian.CheckBase.Item(MaxValue)

            For Each Item As String In Guardian.ObjectBase

                ItemColors = Split(Item, "|")

                Select Case ItemColors(0)

                    Case MaxValueName
                        Guardian.SelectedOf = MessageID
                        Exit For

                    Case Else

                End Select

                MessageID += 1

            Next

            ' BodyIndex is one more than SelectedOf, so an index of -1 maps to 0.
            frmMain.UView1.BodyIndex = Guardian.SelectedOf + 1
            Guardian.CheckString = ChangeObject

            frmMain.PIMG.Invalidate()
            frmMain.TmTech.Interval = 50
            frmMain.TmTech.Enabled = True

        End If

    End Sub

    ''' <summary>
    ''' Resets the boxes without scheduling a write, then writes a code with state 0 straight to the
    ''' selected objects. SetupOf leaves the boxes untouched for such a code.
    ''' </summary>
    Private Sub bReset_Click(sender As Object, e As EventArgs) Handles bReset.Click
        On Error Resume Next

        Call ResetOf()

        Dim SurroundCode As String = "0/255/254/254/254/6/0/0/0/0/#"

        SetSurroundCode(SurroundCode)

    End Sub

    Private Sub bClose_Click(sender As Object, e As EventArgs) Handles bClose.Click
        On Error Resume Next

        Close()

    End Sub
End Class
