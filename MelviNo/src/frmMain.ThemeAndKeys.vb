Option Explicit On

Imports System.Drawing.Drawing2D
Imports System.IO

Partial Public Class frmMain
    Inherits MetroFramework.Forms.MetroForm

    ''' <summary>
    ''' Declared WithEvents so the Handles clause below can bind TmWizard_Tick; the tick handler
    ''' itself reschedules or stops this timer.
    ''' </summary>
    Public WithEvents TmWizard As System.Windows.Forms.Timer

    ''' <summary>
    ''' Polls until the wizard may open. While frmNag is shown, this form is hidden or its opacity
    ''' is not exactly 1, it waits another 1500 ms. If Guardian.WizardShow is False it stops.
    ''' Otherwise it keeps waiting while frmLoad is visible, and once frmLoad is not visible it
    ''' stops and shows the wizard.
    ''' </summary>
    Private Sub TmWizard_Tick(sender As Object, e As EventArgs) Handles TmWizard.Tick
        Dim SupOf As Boolean = True
        On Error Resume Next
        Select Case frmNag.Visible
            Case SupOf
                ' Switching Enabled off and on restarts the countdown, so the next check comes a
                ' full 1500 ms later whatever the previous interval was.
                TmWizard.Enabled = False
                TmWizard.Interval = 1500
                TmWizard.Enabled = True
                Exit Sub
        End Select

        If Me.Visible = False Then
            TmWizard.Enabled = False
            TmWizard.Interval = 1500
            TmWizard.Enabled = True
            Exit Sub
        End If

        ' Only an opacity of exactly 1 passes; any partial value, such as during a fade, counts as
        ' not ready and waits.
        Select Case Me.Opacity
            Case 1
            Case Else
                TmWizard.Enabled = False
                TmWizard.Interval = 1500
                TmWizard.Enabled = True
                Exit Sub
        End Select

        ' Unlike the other exits, this one does not re-enable the timer, so no further checks
        ' happen until other code starts it again.
        If Guardian.WizardShow = False Then
            TmWizard.Enabled = False
            Exit Sub
        End If

        Select Case frmLoad.Visible
            Case True
                TmWizard.Enabled = False
                TmWizard.Interval = 1500
                TmWizard.Enabled = True
            Case Else
                ' The timer is stopped before the modal show, because a WinForms timer keeps
                ' ticking while ShowDialog pumps messages and would run this handler again.
                TmWizard.Enabled = False
                WizardShow()
        End Select
    End Sub

    Sub WizardShow()
        On Error Resume Next
        ' Any earlier frmWizard is disposed before the modal show; ShowDialog then blocks this
        ' call until the wizard closes.
        frmWizard.Dispose()
        frmWizard.ShowDialog()
    End Sub

    ''' <summary>
    ''' Builds a rounded-rectangle path and either outlines it with ColorOf or fills it, solid or
    ''' with a vertical gradient whose top is 20 lighter and bottom 10 darker per channel; for (52,
    ''' 73, 94) the gradient runs from (72, 93, 114) to (42, 63, 84).
    ''' </summary>
    Private Sub DrawRoundEdged(ByVal g As Graphics, FillOf As Boolean, GradientOf As Boolean, ColorOf As Pen, xOf As Single, yOf As Single, wOf As Single, hOf As Single, RadiusOf As Integer)
        Dim SupOf As Boolean = True
        On Error Resume Next
        ' The gradient bounds start one pixel up and left of the path; the Single arguments are
        ' narrowed to Integer for Rectangle.
        Dim rectOf As New Rectangle(xOf - 1, yOf - 1, wOf + 1, hOf + 1)
        With rectOf
            ' FromArgb takes only 0 to 255 per channel, so a base channel above 235 or below 10
            ' makes this statement fail and be skipped under Resume Next.
            Dim g2b = New LinearGradientBrush(rectOf, System.Drawing.Color.FromArgb(ColorOf.Color.R + 20, ColorOf.Color.G + 20, ColorOf.Color.B + 20), System.Drawing.Color.FromArgb(ColorOf.Color.R - 10, ColorOf.Color.G - 10, ColorOf.Color.B - 10), LinearGradientMode.Vertical)
            Dim BackerGraph = New GraphicsPath
            BackerGraph.StartFigure()
            ' Each arc's box is RadiusOf wide and high, so the corner radius is half of RadiusOf:
            ' PaintBoard's 4 gives 2-pixel corners. The arcs run clockwise from the top-right, and
            ' AddArc joins consecutive arcs with the straight edges.
            BackerGraph.AddArc(xOf + wOf - RadiusOf, yOf, RadiusOf, RadiusOf, 270, 90)
            BackerGraph.AddArc(xOf + wOf - RadiusOf, yOf + hOf - RadiusOf, RadiusOf, RadiusOf, 0, 90)
            BackerGraph.AddArc(xOf, yOf + hOf - RadiusOf, RadiusOf, RadiusOf, 90, 90)
            BackerGraph.AddArc(xOf, yOf, RadiusOf, RadiusOf, 180, 90)
            ' CloseFigure adds the left edge from the last arc back to the first.
            BackerGraph.CloseFigure()
            ' With FillOf False only the outline is drawn and GradientOf is ignored.
            Select Case FillOf
                Case SupOf
                    Select Case GradientOf
                        Case SupOf
                            g.FillPath(g2b, BackerGraph)
                        Case Else
                            g.FillPath(ColorOf.Brush, BackerGraph)
                    End Select
                Case Else
                    g.DrawPath(ColorOf, BackerGraph)
            End Select
            ' The gradient brush is created on every call, even for outlines, and both objects are
            ' released here.
            g2b.Dispose()
            BackerGraph.Dispose()
        End With
    End Sub


    ''' <summary>
    ''' Fills ThemesBase with the five theme colours as "R, G, B" strings, each used as both key and
    ''' value, in the same order that PBCP_MouseDown cycles through them; clearing first keeps a
    ''' repeated call from adding the same keys twice.
    ''' </summary>
    Public Sub ThemesBaseSetup()
        On Error Resume Next
        ThemesBase.Clear()
        ThemesBase.Add("26, 188, 156", "26, 188, 156")
        ThemesBase.Add("52, 73, 94", "52, 73, 94")
        ThemesBase.Add("55, 64, 69", "55, 64, 69")
        ThemesBase.Add("52, 152, 219", "52, 152, 219")
        ThemesBase.Add("202, 81, 0", "202, 81, 0")
    End Sub

    ''' <summary>
    ''' A left click advances the theme: the colour is picked from ThemesIndex, the dependent
    ''' controls are recoloured and repainted, and TmRelease is armed.
    ''' </summary>
    Private Sub PBCP_MouseDown(sender As Object, e As MouseEventArgs) Handles PBCP.MouseDown
        On Error Resume Next
        If e.Button = Windows.Forms.MouseButtons.Left Then
            PreventMouse = True
            Dim ThemePen As New System.Drawing.Pen(System.Drawing.Color.FromArgb(PBCP.BackColor.A, PBCP.BackColor.R, PBCP.BackColor.G, PBCP.BackColor.B))
            Dim SupOf As Integer = 0
            Select Case SupOf
                Case 1
                    ShowColorDialog(1, ThemePen, sender)
                Case Else
                    ThemePen.Dispose()
                    ' ThemesIndex names the colour to apply now and is then moved on, with 5
                    ' wrapping to 1; a value outside 1 to 5 matches no case, so OU10 keeps its
                    ' colour and the index does not advance.
                    Select Case ThemesIndex
                        Case 1
                            ThemePen = New System.Drawing.Pen(System.Drawing.Color.FromArgb(255, 26, 188, 156))
                            OU10.BackColor = ThemePen.Color
                            ThemesIndex = 2
                        Case 2
                            ThemePen = New System.Drawing.Pen(System.Drawing.Color.FromArgb(255, 52, 73, 94))
                            OU10.BackColor = ThemePen.Color
                            ThemesIndex = 3
                        Case 3
                            ThemePen = New System.Drawing.Pen(System.Drawing.Color.FromArgb(255, 55, 64, 69))
                            OU10.BackColor = ThemePen.Color
                            ThemesIndex = 4
                        Case 4
                            ThemePen = New System.Drawing.Pen(System.Drawing.Color.FromArgb(255, 52, 152, 219))
                            OU10.BackColor = ThemePen.Color
                            ThemesIndex = 5
                        Case 5
                            ThemePen = New System.Drawing.Pen(System.Drawing.Color.FromArgb(255, 202, 81, 0))
                            OU10.BackColor = ThemePen.Color
                            ThemesIndex = 1
                    End Select
            End Select
            ThemePen.Dispose()
            ' PBUI gets the theme colour with only green lowered by GradientFade, at full alpha;
            ' with a GradientFade of 20, (26, 188, 156) becomes (26, 168, 156).
            ThemePen = New System.Drawing.Pen(System.Drawing.Color.FromArgb(OU10.BackColor.R, OU10.BackColor.G - GradientFade, OU10.BackColor.B))
            PBUI.BackColor = ThemePen.Color
            ThemePen.Dispose()
            ' PBCP takes OU10's new colour, so the box shows the current theme.
            PBCP.BackColor = OU10.BackColor
            TemaSetup()
            OU10.Invalidate()
            Invalidate()
            Refresh()
            ' The admin menu is only ever hidden here, when admin.txt is missing from the startup
            ' folder; this code never makes it visible.
            If File.Exists(Application.StartupPath & "\admin.txt") = False Then
                AdminToolStripMenuItem.Visible = False
            End If
            ' If TmRelease is already counting, it is left alone, so repeated clicks do not push
            ' its tick back; otherwise ChangesOf is set and the tick comes after 500 ms.
            If TmRelease.Enabled = True Then Exit Sub
            ChangesOf = True
            TmRelease.Interval = 500
            TmRelease.Enabled = True
        End If
    End Sub

    Private Sub PBCP_Click(sender As Object, e As EventArgs) Handles PBCP.Click
        On Error Resume Next
    End Sub

    Private Sub PBCP_Paint(sender As Object, e As PaintEventArgs) Handles PBCP.Paint
        On Error Resume Next
        DrawColorBox(sender, e, True)
    End Sub

    Private Sub PEGR_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles PEGR.Paint
        On Error Resume Next
        ' Code 3 draws the border plus the dividers beside LE01 and LR01.
        PaintBoard(sender, e, 3)
    End Sub

    Private Sub PETM_Paint(sender As Object, e As PaintEventArgs) Handles PETM.Paint
        On Error Resume Next
        ' Code 2 draws only the border; the divider at the right edge of LT01 is drawn on the next
        ' line.
        PaintBoard(sender, e, 2)
        e.Graphics.DrawLine(LineColor, UTemplates1.LT01.Left + UTemplates1.LT01.Width + 0, 0, UTemplates1.LT01.Left + UTemplates1.LT01.Width + 0, sender.Height - 3)
    End Sub

    ''' <summary>
    ''' Draws a 1-pixel rounded outline in LineColor around the control. For codes 0 and 3 it adds a
    ''' vertical divider right of LE01 when LE01 is visible, and another one LR01's width plus 4
    ''' pixels in from the right edge; other codes get only the outline.
    ''' </summary>
    Sub PaintBoard(sender As Object, e As PaintEventArgs, CodeOf As Integer)
        Dim SupOf As Boolean = True
        On Error Resume Next
        e.Graphics.SmoothingMode = SmoothingMode.HighQuality
        e.Graphics.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
        ' Subtracting 3 keeps the outline's right and bottom edges inside the control's area.
        DrawRoundEdged(e.Graphics, False, False, LineColor, 0, 0, sender.Width - 3, sender.Height - 3, 4)
        Select Case CodeOf
            Case 0, 3
                Select Case LE01.Visible
                    Case SupOf
                        e.Graphics.DrawLine(LineColor, LE01.Left + LE01.Width + 0, 0, LE01.Left + LE01.Width + 0, sender.Height - 3)
                End Select

                ' For a control 300 pixels wide with LR01 50 wide, this divider sits at x = 246.
                e.Graphics.DrawLine(LineColor, sender.Width - LR01.Width - 4, 0, sender.Width - LR01.Width - 4, sender.Height - 3)
        End Select

    End Sub

    ''' <summary>
    ''' Setting the direction also sets the form cursor. Left and right use the horizontal arrows,
    ''' top and bottom the vertical ones, opposite corners share a diagonal, and any other value
    ''' restores the default cursor.
    ''' </summary>
    Property resizeDir As ResizeDirection
        Get
            Return _resizeDir
        End Get
        Set(ByVal value As ResizeDirection)
            _resizeDir = value
            Select Case value
                Case ResizeDirection.Left
                    Cursor = Cursors.SizeWE
                Case ResizeDirection.Right
                    Cursor = Cursors.SizeWE
                Case ResizeDirection.Top
                    Cursor = Cursors.SizeNS
                Case ResizeDirection.Bottom
                    Cursor = Cursors.SizeNS
                Case ResizeDirection.BottomLeft
                    Cursor = Cursors.SizeNESW
                Case ResizeDirection.TopRight
                    Cursor = Cursors.SizeNESW
                Case ResizeDirection.BottomRight
                    Cursor = Cursors.SizeNWSE
                Case ResizeDirection.TopLeft
                    Cursor = Cursors.SizeNWSE
                Case Else
                    Cursor = Cursors.Default
            End Select
        End Set
    End Property


    ''' <summary>
    ''' Resets the cursor to the default only when it differs. It sets Cursor directly, so resizeDir
    ''' keeps its last value.
    ''' </summary>
    Sub CursorsHandle(sender As Object, e As MouseEventArgs)
        On Error Resume Next
        Select Case Cursor
            Case Cursors.Default
                Exit Sub
            Case Else
                Cursor = Cursors.Default
        End Select
    End Sub


    Private Sub PETM_MouseMove(sender As Object, e As MouseEventArgs) Handles PETM.MouseMove
        On Error Resume Next
        CursorsHandle(sender, e)
    End Sub

    Private Sub MCD0_Click(sender As Object, e As EventArgs)
        On Error Resume Next
        CursorsHandle(sender, e)
    End Sub

    Private Sub MCD0_MouseMove(sender As Object, e As MouseEventArgs)
        On Error Resume Next
        CursorsHandle(sender, e)
    End Sub

    Private Sub MCD1_MouseMove(sender As Object, e As MouseEventArgs)
        On Error Resume Next
        CursorsHandle(sender, e)
    End Sub

    Private Sub MCD2_MouseMove(sender As Object, e As MouseEventArgs)
        On Error Resume Next
        CursorsHandle(sender, e)
    End Sub

    Private Sub MCD3_MouseMove(sender As Object, e As MouseEventArgs)
        On Error Resume Next
        CursorsHandle(sender, e)
    End Sub

    Private Sub MCD4_MouseMove(sender As Object, e As MouseEventArgs)
        On Error Resume Next
        CursorsHandle(sender, e)
    End Sub

    Protected Overrides Sub OnKeyPress(ByVal e As System.Windows.Forms.KeyPressEventArgs)
        MyBase.OnKeyPress(e)
    End Sub

    ''' <summary>
    ''' When the templates panel is hidden and pDRAW lacks focus, pressing Ctrl moves focus to
    ''' pDRAW. The exception is a selected record whose type code, field 2 of its "|" fields, is
    ''' "9000". With no selection (-1), focus always moves.
    ''' </summary>
    Protected Overrides Sub OnKeyDown(ByVal e As System.Windows.Forms.KeyEventArgs)
        MyBase.OnKeyDown(e)

        Select Case PNTM.Visible
            Case False
                Select Case pDRAW.Focused
                    Case False
                        Select Case e.KeyCode
                            Case Keys.ControlKey
                                Select Case SelectedOf
                                    Case -1
                                        pDRAW.Focus()
                                    Case Else
                                        ' There is no On Error in this method, so the selected
                                        ' ObjectBase record needs at least three "|" fields for
                                        ' SplitStr(2) to exist.
                                        Dim SplitStr() As String = Split(ObjectBase(SelectedOf), "|")
                                        Select Case SplitStr(2)
                                            Case "9000"
                                            Case Else
                                                pDRAW.Focus()
                                        End Select
                                End Select
                        End Select
                End Select
        End Select

    End Sub

    ''' <summary>
    ''' Escape closes an open templates panel and hands focus back to pDRAW. PrintScreen, when
    ''' ApplicationProvide is 0 and the clipboard holds an image, replaces that image with a
    ''' watermarked copy.
    ''' </summary>
    Protected Overrides Sub OnKeyUp(e As KeyEventArgs)
        Dim SupOf As Boolean = True
        MyBase.OnKeyUp(e)
        Select Case e.KeyCode
            Case Keys.Escape
                Select Case PNTM.Visible
                    Case SupOf
                        PNTM.Visible = False
                        UTemplates1.CloseTemplates()
                        pDRAW.Focus()
                End Select
            Case Keys.PrintScreen
                Select Case ApplicationProvide
                    Case 0
                        If My.Computer.Clipboard.ContainsImage() = True Then
                            Dim or01 = My.Computer.Clipboard.GetImage()
                            ' The copy is a new Bitmap that Graphics.FromImage can draw on, and it
                            ' is the image that goes back to the clipboard.
                            Dim imgotro As New Bitmap(or01)
                            DrawWatermark(Graphics.FromImage(imgotro), imgotro.Width, imgotro.Height, WatermarkCode)
                            ' Clearing before setting the image leaves only the watermarked bitmap
                            ' on the clipboard.
                            My.Computer.Clipboard.Clear()
                            My.Computer.Clipboard.SetImage(imgotro)
                        End If
                End Select
        End Select
    End Sub

End Class
