' Lets the user adjust the generated texture of the currently selected drawing object through a
' size box, a distance box, width and height boxes, each paired with a slider, and an object
' colour swatch. Edits pass through UpdateOf, which clamps size and distance into the shared
' settings and arms TmUpdate. The timer's tick reads the selected record from ObjectBase and,
' unless its type code is excluded, calls GenerateTextureToObject. That method renders a bitmap,
' saves it to a temp file, passes the file to the main form's TextureInsert, and stores the colour
' settings string in field 64 of the record. Copy and paste move that field 64 string through the
' clipboard.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports CalvaVex

Public Class frmTexture

    ''' <summary>
    ''' Set while GenerateTextureToObject runs; a second call arriving meanwhile returns at once
    ''' instead of generating again.
    ''' </summary>
    Dim GenerateTextureWorking As Boolean = False
    Private Sub frmTexture_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        On Error Resume Next

        ' Raises the main form's PreventMouse flag and restarts its release timer at 500 ms;
        ' disabling before re-enabling makes the countdown start fresh.
        frmMain.PreventMouse = True
        frmMain.TmRelease.Enabled = False
        frmMain.TmRelease.Interval = 500
        frmMain.TmRelease.Enabled = True

    End Sub
    Private Sub frmTexture_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        On Error Resume Next

        ' Double-buffered user painting keeps the custom OnPaint strip and logo from flickering.
        SetStyle(ControlStyles.AllPaintingInWmPaint _
           Or ControlStyles.DoubleBuffer _
           Or ControlStyles.UserPaint, True)
        UpdateStyles()

        ToolStripProfessionalOf.ApplyThemeForm(Me)
        ToolStripProfessionalOf.ApplyThemeButton(bClose)

        pLogo.Image = My.Resources.XE01C.ToBitmap

        Label7.Text = mLang.OL1060A
        Label30.Text = mLang.OL1070A
        Label29.Text = mLang.OL1080A

        bClose.Text = mLang.OL1090A


        SelectObjectColorToolStripMenuItem.Text = mLang.OL1100A
        CopySettingsToolStripMenuItem.Text = mLang.OL1110A
        PasteSettingsToolStripMenuItem.Text = mLang.OL1120A
        CloseToolStripMenuItem.Text = mLang.OL1090A

        ' Fills the boxes and sliders from the shared texture settings before the localized label
        ' layout pass below.
        UpdateOf(0)

        mLang.SetAllLabelText(Me, True, "0", "center", "none", 30)
        mLang.SetAllMenuContext(CMPL, True)

        Opacity = 1.0

    End Sub
    Private Sub frmTexture_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        On Error Resume Next


    End Sub
    Private Sub frmTexture_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

        On Error Resume Next

    End Sub
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)

        On Error Resume Next

        MyBase.OnPaint(e)

        e.Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit

        ' The strip colour comes from the main form's OU10 control with alpha forced to 255, so a
        ' translucent back colour still paints an opaque band; starting at -1 and spanning Width +
        ' 2 covers both edges.
        Dim P1 As New Pen(Color.FromArgb(255, frmMain.OU10.BackColor.R, frmMain.OU10.BackColor.G, frmMain.OU10.BackColor.B))
        e.Graphics.FillRectangle(P1.Brush, -1, -1, Me.Width + 2, 6)

        e.Graphics.DrawImage(pLogo.Image, pLogo.Left + 1, pLogo.Top + 4)


    End Sub
    ''' <summary>
    ''' CodeOf 0 copies the shared settings into the controls; 1 reads size and distance back and
    ''' arms the timer; any other value does nothing.
    ''' </summary>
    Sub UpdateOf(ByVal CodeOf As Integer)

        On Error Resume Next

        Select Case CodeOf
            Case 0
                TCOA.BackColor = TextureObjectColor.Color
                TXXC.Text = CStr(TextureSizeOf)
                TXYC.Text = CStr(TextureDistance)
                TXWC.Text = CStr(BackgroundW)
                TXHC.Text = CStr(BackgroundH)
                UOSA.DesignCode = 1
                UOSB.DesignCode = 1
                UOSC.DesignCode = 1
                UOSD.DesignCode = 1
                ' Each slider is linked to its box, given the same limits, then positioned from
                ' the box's text, so the text has to be assigned above first.
                UOSA.ScrollLinkOf = TXXC
                UOSA.ScrollMaximum(100.0!, 3.0!, 0.0!)
                UOSA.ScrollSet = CSng(TXXC.Text)
                UOSB.ScrollLinkOf = TXYC
                UOSB.ScrollMaximum(100.0!, 3.0!, 0.0!)
                UOSB.ScrollSet = CSng(TXYC.Text)
                UOSC.ScrollLinkOf = TXWC
                UOSC.ScrollMaximum(100.0!, 3.0!, 0.0!)
                UOSC.ScrollSet = CSng(TXWC.Text)
                UOSD.ScrollLinkOf = TXHC
                UOSD.ScrollMaximum(100.0!, 3.0!, 0.0!)
                UOSD.ScrollSet = CSng(TXHC.Text)
            Case 1
                ' While the form is hidden, text changes neither write the shared settings nor arm
                ' the timer.
                If Visible = False Then

                    Exit Sub

                End If
                ' Size and distance are clamped to 3..100 here, e.g. "2" becomes 3; the width and
                ' height boxes are never read back.
                TextureSizeOf = CInt(TXXC.Text)
                Select Case TextureSizeOf
                    Case Is < 3
                        TextureSizeOf = CInt("3")
                    Case Is > 100
                        TextureSizeOf = CInt("100")
                End Select
                TextureDistance = CInt(TXYC.Text)
                Select Case TextureDistance
                    Case Is < 3
                        TextureDistance = CInt("3")
                    Case Is > 100
                        TextureDistance = CInt("100")
                End Select
                ' Generation waits for the tick instead of running on every keystroke or slider
                ' step.
                TmUpdate.Interval = 500
                TmUpdate.Enabled = True
        End Select

    End Sub
    Private Sub TmUpdate_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TmUpdate.Tick


        On Error Resume Next


        ' Disabled first so each arming fires once, including when one of the exits below is
        ' taken.
        TmUpdate.Enabled = False
        Dim Q1 As String, Q2() As String, Q3 As Integer, Q4 As Integer, Q5 As Integer

        ' -1 means no object is selected.
        Q3 = SelectedOf

        If Q3 = -1 Then

            Exit Sub

        End If

        Q1 = CStr(ObjectBase(Q3))
        Q2 = Split(Q1, "|")
        ' The record is a "|"-separated string; fields 6 and 7 become the width and height handed
        ' to the generator.
        Q4 = CInt(Q2(6))
        Q5 = CInt(Q2(7))

        ' Objects with these type codes in field 2 get no texture.
        Select Case Q2(2)

            Case "1100"

                Exit Sub

            Case "1110"


                Exit Sub

            Case "1120"


                Exit Sub

            Case "1130"


                Exit Sub

            Case "1140"

                Exit Sub

            Case "1150"

                Exit Sub

            Case "1700"

                Exit Sub

            Case "8000"

                Exit Sub

            Case "9000"

                Exit Sub

        End Select

        ' 0 skips generation; 1 to 5 pick a pattern in GenerateTextureToObject, and any other
        ' value saves the blank bitmap.
        If TextureCodeIndex = 0 Then

            Exit Sub

        End If

        GenerateTextureToObject(Q3, TextureBackColor, Q4, Q5, TextureCodeIndex)

    End Sub
    Sub GenerateTextureToObject(ByVal IndexOf As Integer, ByVal ColorOf As Pen, ByVal wOf As Integer, ByVal hOf As Integer, ByVal CodeOf As Integer)

        On Error Resume Next

        If GenerateTextureWorking = False Then

            GenerateTextureWorking = True

        ElseIf GenerateTextureWorking = True Then

            Exit Sub

        End If


        Dim TextOf As String, RecordFields() As String, TextureBitmap As Bitmap, TempFileName As String

        TextOf = CStr(ObjectBase(IndexOf))
        RecordFields = Split(TextOf, "|")
        TextOf = RecordFields(64)

        Select Case TextOf

            Case TextureGetColorSettings()

        End Select

        TextureBackColor = ColorOf

        ' A 200-pixel margin is added to each side count, e.g. a 300 x 150 object gives a 500 x
        ' 350 bitmap; TextureGenerate receives it and returns the bitmap that replaces it.
        TextureBitmap = New Bitmap(wOf + 200, hOf + 200)

        ' Cases 1 and 2 use square tiles of TextureSizeOf, case 3 uses the object height hOf as
        ' the second dimension, and cases 4 and 5 share a pattern code but differ in the fourth
        ' argument.
        Select Case CodeOf

            Case 1

                TextureBitmap = TextureGenerate("1335", TextureSizeOf, TextureSizeOf, "1030", TextureRandomOf, TextureBitmap, Nothing, 0)

            Case 2

                TextureBitmap = TextureGenerate("1300", TextureSizeOf, TextureSizeOf, "1030", TextureRandomOf, TextureBitmap, Nothing, 0)

            Case 3

                TextureBitmap = TextureGenerate("1300", TextureSizeOf, hOf, "1030", TextureRandomOf, TextureBitmap, Nothing, 0)

            Case 4

                TextureBitmap = TextureGenerate("1325", TextureSizeOf, TextureSizeOf, "1051", TextureRandomOf, TextureBitmap, Nothing, 0)

            Case 5

                TextureBitmap = TextureGenerate("1325", TextureSizeOf, TextureSizeOf, "1061", TextureRandomOf, TextureBitmap, Nothing, 0)

        End Select

        ' A fixed name means each generation overwrites the last; deleting first makes the
        ' existence check after Save reflect only this save.
        TempFileName = IO.Path.Combine(IO.Path.GetTempPath, "XCDGFT.dat")

        If IO.File.Exists(TempFileName) = True Then

            IO.File.Delete(TempFileName)

        End If

        TextureBitmap.Save(TempFileName)

        ' If Save failed, the error was skipped and nothing is inserted.
        If IO.File.Exists(TempFileName) = False Then


        Else

            frmMain.TextureInsert(TempFileName, False, 1)


        End If
        ' Because errors resume at the next statement, this write and the flag reset are reached
        ' even when a step above fails.
        ObjectChange(IndexOf, 64, CStr(TextureGetColorSettings()), True)
        GenerateTextureWorking = False

    End Sub

    Private Sub TXXC_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TXXC.KeyPress

        On Error Resume Next

        ' NumbersOnly decides which characters reach the box; Enter and Escape are then swallowed
        ' whatever it returned.
        e.Handled = NumbersOnly(e.KeyChar, sender)

        If e.KeyChar = Chr(13) Then

            e.Handled = True

        End If

        If e.KeyChar = Chr(27) Then

            e.Handled = True

        End If

    End Sub
    ''' <summary>
    ''' Same key filter as the size box, for the distance box.
    ''' </summary>
    Private Sub TXYC_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TXYC.KeyPress

        On Error Resume Next

        e.Handled = NumbersOnly(e.KeyChar, sender)

        If e.KeyChar = Chr(13) Then

            e.Handled = True

        End If

        If e.KeyChar = Chr(27) Then

            e.Handled = True

        End If

    End Sub
    ''' <summary>
    ''' Same key filter, for the width box.
    ''' </summary>
    Private Sub TXWC_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TXWC.KeyPress

        On Error Resume Next

        e.Handled = NumbersOnly(e.KeyChar, sender)

        If e.KeyChar = Chr(13) Then

            e.Handled = True

        End If

        If e.KeyChar = Chr(27) Then

            e.Handled = True

        End If

    End Sub
    ''' <summary>
    ''' Same key filter, for the height box.
    ''' </summary>
    Private Sub TXHC_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TXHC.KeyPress

        On Error Resume Next

        e.Handled = NumbersOnly(e.KeyChar, sender)

        If e.KeyChar = Chr(13) Then

            e.Handled = True

        End If

        If e.KeyChar = Chr(27) Then

            e.Handled = True

        End If

    End Sub


    Private Sub TXXC_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TXXC.TextChanged

        On Error Resume Next

        ' An empty box is ignored, so clearing it to retype leaves the settings and slider
        ' unchanged.
        Select Case sender.Text

            Case ""

                Exit Sub

        End Select

        Select Case frmMain.CheckValue(sender.Text)

            Case True

                ' Trace: "150" becomes "100", which raises this handler again with "100" before
                ' this run continues; "-5" becomes "3"; "1" is kept here, but UpdateOf(1) stores
                ' 3.
                Select Case Val(sender.Text)

                    Case Is < 0.0

                        sender.Text = "3"

                    Case Is > 100.0

                        sender.Text = "100"

                End Select

                UOSA.ScrollSet = CSng(sender.Text)
                UpdateOf(1)

        End Select

    End Sub
    ''' <summary>
    ''' Same rules as the size box, for distance and slider UOSB.
    ''' </summary>
    Private Sub TXYC_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TXYC.TextChanged

        On Error Resume Next

        Select Case sender.Text

            Case ""

                Exit Sub

        End Select

        Select Case frmMain.CheckValue(sender.Text)

            Case True


                Select Case Val(sender.Text)

                    Case Is < 0.0

                        sender.Text = "3"

                    Case Is > 100.0

                        sender.Text = "100"

                End Select

                UOSB.ScrollSet = CSng(sender.Text)
                UpdateOf(1)

        End Select

    End Sub
    ''' <summary>
    ''' The width box has no clamping here and UpdateOf(1) does not read it, so a change moves UOSC
    ''' and arms the timer only.
    ''' </summary>
    Private Sub TXWC_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TXWC.TextChanged

        On Error Resume Next

        Select Case sender.Text

            Case ""

                Exit Sub

        End Select

        Select Case frmMain.CheckValue(sender.Text)

            Case True

                UOSC.ScrollSet = CSng(sender.Text)
                UpdateOf(1)

        End Select

    End Sub
    ''' <summary>
    ''' Same as the width box, for height and slider UOSD.
    ''' </summary>
    Private Sub TXHC_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TXHC.TextChanged

        On Error Resume Next

        Select Case sender.Text

            Case ""

                Exit Sub

        End Select

        Select Case frmMain.CheckValue(sender.Text)

            Case True

                UOSD.ScrollSet = CSng(sender.Text)
                UpdateOf(1)

        End Select

    End Sub

    Private Sub bClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bClose.Click

        On Error Resume Next

        Close()

    End Sub

    ''' <summary>
    ''' Needs a selected object; the selected record's field 64 settings string replaces whatever
    ''' the clipboard held.
    ''' </summary>
    Private Sub CopySettingsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CopySettingsToolStripMenuItem.Click

        On Error Resume Next
        Select Case frmMain.CheckObjectSelected(True, False, False)
            Case False

                Exit Sub

        End Select

        Dim Q1 As String, Q2() As String

        Q1 = CStr(ObjectBase(SelectedOf))
        Q2 = Split(Q1, "|")
        Q1 = Q2(64)

        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetText(Q1)

    End Sub

    ''' <summary>
    ''' Needs a selected object and text on the clipboard; other clipboard content is ignored.
    ''' </summary>
    Private Sub PasteSettingsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PasteSettingsToolStripMenuItem.Click

        On Error Resume Next

        Select Case frmMain.CheckObjectSelected(True, False, False)

            Case False

                Exit Sub

        End Select

        Select Case My.Computer.Clipboard.ContainsText()

            Case True

                Dim Q1 As String
                Q1 = My.Computer.Clipboard.GetText()

                ' Only clipboard text containing "#" is accepted. It is written unchanged into
                ' field 64, applied and shown in the form, and the texture is regenerated on the
                ' next tick.
                Select Case Q1.Contains("#")

                    Case True

                        Dim Q3 As Integer
                        Q3 = SelectedOf
                        ObjectChange(Q3, 64, Q1, True)
                        TextureSetColorSettings(Q1)
                        TCOA.BackColor = TextureObjectColor.Color
                        ' Each box's change reads both boxes back through UpdateOf(1), so the
                        ' pasted size is kept in Q4 while the distance box is filled first.
                        Dim Q4 As Integer = TextureSizeOf
                        TXYC.Text = CStr(TextureDistance)
                        TXXC.Text = CStr(Q4)
                        TmUpdate.Interval = 500
                        TmUpdate.Enabled = True


                End Select

        End Select

    End Sub

    ''' <summary>
    ''' The dialog starts from the current object colour, and custom colours are shared through
    ''' frmMain.aryColors, so picks carry over between this menu and the swatch.
    ''' </summary>
    Private Sub SelectObjectColorToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SelectObjectColorToolStripMenuItem.Click

        On Error Resume Next

        Dim Q1 As New ColorDialog

        With Q1

            .FullOpen = True
            .AnyColor = True
            .Color = TextureObjectColor.Color
            .CustomColors = frmMain.aryColors
            .SolidColorOnly = True

        End With
        If Q1.ShowDialog() = Windows.Forms.DialogResult.OK Then

            frmMain.aryColors = Q1.CustomColors
            Dim Q2 As Pen
            ' The chosen ARGB values are copied into a new pen, and only its Color is kept.
            Q2 = New Pen(Color.FromArgb(Q1.Color.A, Q1.Color.R, Q1.Color.G, Q1.Color.B))
            TextureObjectColor.Color = Q2.Color
            TCOA.BackColor = TextureObjectColor.Color
            Dim Q3 As Integer

            Q3 = SelectedOf

            ' Field 64 is updated with the new colour at once; the texture itself is rebuilt when
            ' the timer ticks.
            ObjectChange(Q3, 64, CStr(TextureGetColorSettings()), True)
            TmUpdate.Interval = 500
            TmUpdate.Enabled = True

        End If

    End Sub

    Private Sub CloseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CloseToolStripMenuItem.Click

        On Error Resume Next

        Close()

    End Sub

    ''' <summary>
    ''' Does the same as the Select Object Colour menu item, opened by pressing the swatch.
    ''' </summary>
    Private Sub TCOA_MouseDown(sender As Object, e As MouseEventArgs) Handles TCOA.MouseDown

        On Error Resume Next

        Dim Q1 As New ColorDialog

        With Q1

            .FullOpen = True
            .AnyColor = True
            .Color = TextureObjectColor.Color
            .CustomColors = frmMain.aryColors
            .SolidColorOnly = True

        End With
        If Q1.ShowDialog() = Windows.Forms.DialogResult.OK Then

            frmMain.aryColors = Q1.CustomColors
            Dim Q2 As Pen
            Q2 = New Pen(Color.FromArgb(Q1.Color.A, Q1.Color.R, Q1.Color.G, Q1.Color.B))
            TextureObjectColor.Color = Q2.Color
            TCOA.BackColor = TextureObjectColor.Color
            Dim Q3 As Integer

            Q3 = SelectedOf

            ObjectChange(Q3, 64, CStr(TextureGetColorSettings()), True)
            TmUpdate.Interval = 500
            TmUpdate.Enabled = True

        End If

    End Sub

    Private Sub TCOA_Paint(sender As Object, e As PaintEventArgs) Handles TCOA.Paint

        On Error Resume Next

        ' Swatch drawing is delegated to uStyle.DrawColorBox, which receives the swatch and its
        ' paint arguments.
        uStyle.DrawColorBox(sender, e)

    End Sub


End Class
