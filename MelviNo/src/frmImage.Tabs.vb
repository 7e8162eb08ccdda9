' Runs the five-tab options area of an image form. A left click on a tab label moves that tab's
' panel into place, sets keyboard order and focus, and repaints all five labels. TabSelected is
' the shared state: TabUpdateSelected writes it, and TabDraw reads it during each label's Paint to
' color the active title. The file also holds a rounded-shape drawing helper, close buttons, and a
' one-shot timer that offers to resize the image to the selected shape. Input and color handlers
' feed changes into UpdateValue, and every procedure uses On Error Resume Next, so runtime errors
' skip the failing statement instead of stopping.
Imports Microsoft.Win32
Imports System.Drawing.Imaging
Imports System.Drawing.Text
Imports System.Drawing.Drawing2D

Partial Public Class frmImage
    Inherits MetroFramework.Forms.MetroForm

    ''' <summary>
    ''' Thirty image slots kept as separate named fields rather than an array, so any code that
    ''' walks them has to name each field in turn.
    ''' </summary>
    Private Structure UndoBase
        Dim UndoImage01 As Image
        Dim UndoImage02 As Image
        Dim UndoImage03 As Image
        Dim UndoImage04 As Image
        Dim UndoImage05 As Image
        Dim UndoImage06 As Image
        Dim UndoImage07 As Image
        Dim UndoImage08 As Image
        Dim UndoImage09 As Image
        Dim UndoImage10 As Image
        Dim UndoImage11 As Image
        Dim UndoImage12 As Image
        Dim UndoImage13 As Image
        Dim UndoImage14 As Image
        Dim UndoImage15 As Image
        Dim UndoImage16 As Image
        Dim UndoImage17 As Image
        Dim UndoImage18 As Image
        Dim UndoImage19 As Image
        Dim UndoImage20 As Image
        Dim UndoImage21 As Image
        Dim UndoImage22 As Image
        Dim UndoImage23 As Image
        Dim UndoImage24 As Image
        Dim UndoImage25 As Image
        Dim UndoImage26 As Image
        Dim UndoImage27 As Image
        Dim UndoImage28 As Image
        Dim UndoImage29 As Image
        Dim UndoImage30 As Image
    End Structure


    ''' <summary>
    ''' Moves all five panels to the parking spot (700,20) and then brings only the chosen one to
    ''' (24,95). At most one panel sits at the working position after the call. An index outside 1
    ''' to 5 leaves every panel parked, but it is still stored in TabSelected.
    ''' </summary>
    Private Sub TabUpdateSelected(ByVal IndexOf As Integer)
        On Error Resume Next
        Panel2.Location = New Point(700, 20)
        Panel3.Location = New Point(700, 20)
        Panel6.Location = New Point(700, 20)
        Panel4.Location = New Point(700, 20)
        Panel5.Location = New Point(700, 20)

        TabSelected = IndexOf

        ' Each case gives the panel's close button TabIndex 0 and focuses it, so the keyboard
        ' starts on close and moves through that panel's inputs in the listed order.
        Select Case TabSelected
            Case 1
                Panel2.Location = New Point(24, 95)
                bClose1.TabIndex = 0
                TXCS.TabIndex = 1
                TXBS.TabIndex = 2
                TXPR.TabIndex = 3
                CHRZ.TabIndex = 4
                bSize.TabIndex = 5
                bClose1.Focus()
            Case 2
                Panel3.Location = New Point(24, 95)
                bClose2.TabIndex = 0
                LACR.TabIndex = 1
                LACG.TabIndex = 2
                LACB.TabIndex = 3
                bClose2.Focus()
            Case 3
                Panel6.Location = New Point(24, 95)
                bClose3.TabIndex = 0
                LAHU.TabIndex = 1
                LASA.TabIndex = 2
                LABR.TabIndex = 4
                bClose3.Focus()
            Case 4
                Panel4.Location = New Point(24, 95)
                bClose4.TabIndex = 0
                LARO.TabIndex = 1
                LARF.TabIndex = 2
                LATR.TabIndex = 3
                ChkReflection.TabIndex = 4
                bColor1.TabIndex = 5
                bClose4.Focus()
            Case 5
                Panel5.Location = New Point(24, 95)
                bClose5.TabIndex = 0
                bColor.TabIndex = 1
                bClose5.Focus()
        End Select
        ' Invalidating all five labels makes each raise Paint, and TabDraw redraws it with the new
        ' TabSelected, so the old highlight clears and the new one appears.
        TB01.Invalidate()
        TB02.Invalidate()
        TB03.Invalidate()
        TB04.Invalidate()
        TB05.Invalidate()
    End Sub

    ''' <summary>
    ''' Draws a tab title centered in the label's bounds, in dark blue (0,41,99), or in (132,0,46)
    ''' when this tab's index equals TabSelected. Obj is late bound, so Width and Height are read at
    ''' run time. The text box is shifted 2 pixels right and 4 up. EndEllipsis trims long titles,
    ''' and NoPrefix shows an ampersand literally. The font and pen are created on each paint and
    ''' disposed at the end.
    ''' </summary>
    Private Sub TabDraw(ByVal Obj As Object, ByVal e As System.Windows.Forms.PaintEventArgs, ByVal xOf As Integer, ByVal yOf As Integer, ByVal TitleOf As String, ByVal IndexOf As Integer)
        On Error Resume Next
        e.Graphics.SmoothingMode = Drawing2D.SmoothingMode.HighQuality
        Dim pW As Integer = Obj.Width
        Dim pH As Integer = Obj.Height
        Dim pColor As Pen = New Pen(Color.FromArgb(0, 41, 99))
        ' Case TabSelected compares against the field's value at paint time, so the color follows
        ' whatever TabUpdateSelected last stored.
        Select Case IndexOf
            Case TabSelected
                pColor.Dispose()
                pColor = New Pen(Color.FromArgb(132, 0, 46))
        End Select
        Dim textFMT As TextFormatFlags = TextFormatFlags.EndEllipsis Or TextFormatFlags.HorizontalCenter Or TextFormatFlags.NoPrefix Or TextFormatFlags.VerticalCenter
        Dim newFont As New Font("Segoe UI", 8, FontStyle.Regular, GraphicsUnit.Point)
        TextRenderer.DrawText(e.Graphics, TitleOf, newFont, New Drawing.Rectangle(xOf + 2, yOf - 4, pW, pH - 2), pColor.Color, textFMT)
        newFont.Dispose()
        pColor.Dispose()
    End Sub

    ''' <summary>
    ''' Only the left button switches tabs; right and middle clicks fall through the Select and do
    ''' nothing.
    ''' </summary>
    Private Sub TB01_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TB01.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                TabUpdateSelected(1)
        End Select

    End Sub
    Private Sub TB02_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TB02.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                TabUpdateSelected(2)
        End Select
    End Sub
    Private Sub TB03_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TB03.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                TabUpdateSelected(3)
        End Select

    End Sub
    Private Sub TB04_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TB04.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                TabUpdateSelected(4)
        End Select
    End Sub
    Private Sub TB05_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TB05.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                TabUpdateSelected(5)
        End Select
    End Sub

    ''' <summary>
    ''' Each paint handler passes a fixed tab number that must match the number its MouseDown
    ''' handler passes, or the highlighted title would not match the visible panel.
    ''' </summary>
    Private Sub TB01_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles TB01.Paint
        On Error Resume Next
        TabDraw(sender, e, 0, 0, mLang.IR1040A, 1)
    End Sub
    Private Sub TB02_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles TB02.Paint
        On Error Resume Next
        TabDraw(sender, e, 0, 0, mLang.IR1010A, 2)
    End Sub
    Private Sub TB03_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles TB03.Paint
        On Error Resume Next
        TabDraw(sender, e, 0, 0, mLang.IR1020A, 3)
    End Sub
    Private Sub TB04_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles TB04.Paint
        On Error Resume Next
        TabDraw(sender, e, 0, 0, mLang.IR1030A, 4)
    End Sub

    Private Sub TB05_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles TB05.Paint
        On Error Resume Next
        TabDraw(sender, e, 0, 0, mLang.IR1050A, 5)
    End Sub

    ''' <summary>
    ''' Builds a closed path of four corner arcs, clockwise from top-right; GraphicsPath joins
    ''' consecutive arcs with straight edges. RadiusOf is passed as the arc's width and height, so
    ''' it acts as the corner diameter. For example, x=0, y=0, w=100, h=40, r=10 puts the top-right
    ''' arc in the box (90,0,10,10) sweeping from 270 to 360. FillOf chooses fill or outline, and
    ''' GradientOf chooses gradient or the pen's solid brush.
    ''' </summary>
    Private Sub DrawRoundEdged(ByVal g As Graphics, ByVal FillOf As Boolean, ByVal GradientOf As Boolean, ByVal ColorOf As Pen, ByVal xOf As Single, ByVal yOf As Single, ByVal wOf As Single, ByVal hOf As Single, ByVal RadiusOf As Integer)
        On Error Resume Next

        ' The gradient bounds reach one pixel past the path on each side and are used only for the
        ' brush.
        Dim rect As New Rectangle(xOf - 1, yOf - 1, wOf + 1, hOf + 1)
        Dim gradientBrush As Drawing2D.LinearGradientBrush
        If FillOf AndAlso GradientOf Then
            ' The gradient runs vertically from the color lightened by 20 per channel down to the
            ' color darkened by 10. A channel above 235 or below 10 falls outside 0 to 255, so
            ' FromArgb raises an error and the brush stays Nothing. The following fill call then
            ' fails and is skipped, and nothing is drawn.
            gradientBrush = New Drawing2D.LinearGradientBrush(rect, Color.FromArgb(ColorOf.Color.R + 20, ColorOf.Color.G + 20, ColorOf.Color.B + 20), Color.FromArgb(ColorOf.Color.R - 10, ColorOf.Color.G - 10, ColorOf.Color.B - 10), Drawing2D.LinearGradientMode.Vertical)
        End If

        Dim GFP As New GraphicsPath()
        GFP.StartFigure()

        ' Top-Right Corner
        GFP.AddArc(xOf + wOf - RadiusOf, yOf, RadiusOf, RadiusOf, 270, 90)

        ' Bottom-Right Corner
        GFP.AddArc(xOf + wOf - RadiusOf, yOf + hOf - RadiusOf, RadiusOf, RadiusOf, 0, 90)

        ' Bottom-Left Corner
        GFP.AddArc(xOf, yOf + hOf - RadiusOf, RadiusOf, RadiusOf, 90, 90)

        ' Top-Left Corner
        GFP.AddArc(xOf, yOf, RadiusOf, RadiusOf, 180, 90)

        GFP.CloseFigure()

        Select Case FillOf
            Case True
                Select Case GradientOf
                    Case True
                        g.FillPath(gradientBrush, GFP)
                    Case Else
                        g.FillPath(ColorOf.Brush, GFP)
                End Select
            Case Else
                g.DrawPath(ColorOf, GFP)
        End Select
        ' The brush exists only in the gradient-fill case, hence the Nothing check before
        ' disposing.
        If gradientBrush IsNot Nothing Then gradientBrush.Dispose()
        GFP.Dispose()

    End Sub

    ''' <summary>
    ''' Each tab panel has its own close button, and all of them close the form.
    ''' </summary>
    Private Sub bClose1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bClose1.Click
        On Error Resume Next
        Me.Close()
    End Sub

    Private Sub bClose2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bClose2.Click
        On Error Resume Next
        Me.Close()
    End Sub

    Private Sub bClose3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bClose3.Click
        On Error Resume Next
        Me.Close()
    End Sub

    Private Sub bClose4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bClose4.Click
        On Error Resume Next
        Me.Close()
    End Sub

    Private Sub bClose5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bClose5.Click
        On Error Resume Next
        Me.Close()
    End Sub

    ''' <summary>
    ''' Does nothing when SelectedOf is -1. Otherwise it splits the selected object's record on "|"
    ''' and takes fields 6 and 7 as a width and height to compare against the IMGP image. If either
    ''' is smaller, the user is asked; Yes checks the resize-to-shape option and clears keep-aspect.
    ''' Example: fields "200" and "150" against a 640x480 image are both smaller, so the prompt
    ''' appears. A non-numeric field gives Val 0, which is also smaller.
    ''' </summary>
    Private Sub CheckShapesSize()
        On Error Resume Next

        Select Case Guardian.SelectedOf
            Case -1
                Exit Sub
            Case Else
                Dim subObjectB() As String
                Dim subObjectC As String
                Dim subObjectD As String
                Dim Change As Boolean
                subObjectB = Split(Guardian.ObjectBase(Guardian.SelectedOf), "|")
                subObjectC = subObjectB(6)
                subObjectD = subObjectB(7)
                Change = False

                Select Case Val(subObjectC)
                    Case Is < (IMGP.Image.Width)
                        Change = True
                End Select
                Select Case Val(subObjectD)
                    Case Is < (IMGP.Image.Height)
                        Change = True
                End Select
                If Change <> True Then Exit Sub
                Dim MsgAns As Integer = MsgBox(mLang.IM1070A & vbNewLine & vbNewLine & mLang.IM1080A, MsgBoxStyle.YesNo + MsgBoxStyle.Question, Guardian.ApplicationTitle)
                If MsgAns <> vbYes Then Exit Sub
                ResizeImageToShapeSizeToolStripMenuItem.Checked = True
                KeepShapeAspectRatioToolStripMenuItem.Checked = False
        End Select

    End Sub

    ''' <summary>
    ''' Disabling the timer first makes each enabling produce a single check and prompt. TextObject
    ''' is set to 1 before the check runs.
    ''' </summary>
    Private Sub TmCheck_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TmCheck.Tick
        On Error Resume Next
        TmCheck.Enabled = False
        TextObject = 1
        CheckShapesSize()
    End Sub

    ''' <summary>
    ''' Empty text is ignored so clearing the box does not push a value. Accepted values are clamped
    ''' to 0 to 100. Writing the clamped text raises TextChanged again inside this handler: typing
    ''' 150 sets "100", the nested call applies it, and then the outer call applies "100" again.
    ''' UpdateValue therefore runs twice in that case.
    ''' </summary>
    Private Sub LATR_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LATR.TextChanged
        On Error Resume Next
        Select Case sender.Text
            Case ""
                Exit Sub

        End Select
        Select Case frmMain.CheckValue(sender.Text)
            Case True
                Select Case Val(sender.Text)
                    Case Is < 0
                        sender.Text = "0"
                    Case Is > 100
                        sender.Text = "100"
                End Select
                UATR.ScrollSet = sender.Text
                UpdateValue()
        End Select
    End Sub

    ''' <summary>
    ''' The dialog opens on the current fade color; the earlier Blue assignment is overwritten.
    ''' Custom colors are read from and written back to frmMain.aryColors, so they carry over
    ''' between dialogs. On OK the chosen ARGB goes into Guardian.ImageFadeColor and the PCOLOR
    ''' preview, then the settings are reapplied. Cancel leaves everything unchanged.
    ''' </summary>
    Private Sub bColor1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bColor1.Click
        On Error Resume Next

        Dim APP_COLOR As New ColorDialog

        With APP_COLOR
            .Color = System.Drawing.Color.Blue
            .FullOpen = True
            .AnyColor = True
            .Color = Guardian.ImageFadeColor.Color
            .CustomColors = frmMain.aryColors
            .SolidColorOnly = True
        End With

        Dim Res As DialogResult = APP_COLOR.ShowDialog

        If Res = Windows.Forms.DialogResult.OK Then
            frmMain.aryColors = APP_COLOR.CustomColors
            Dim newPen As New Pen(Color.FromArgb(APP_COLOR.Color.A, APP_COLOR.Color.R, APP_COLOR.Color.G, APP_COLOR.Color.B))
            Guardian.ImageFadeColor.Color = newPen.Color
            PCOLOR.BackColor = Guardian.ImageFadeColor.Color
            UpdateValue()
        End If
    End Sub

    ''' <summary>
    ''' Toggling reflection only reapplies the current settings through UpdateValue.
    ''' </summary>
    Private Sub ChkReflection_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkReflection.CheckedChanged
        On Error Resume Next
        UpdateValue()
    End Sub


    ''' <summary>
    ''' Toggling fade only reapplies the current settings through UpdateValue.
    ''' </summary>
    Private Sub ChkFade_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChkFade.CheckedChanged
        On Error Resume Next
        UpdateValue()
    End Sub

End Class
