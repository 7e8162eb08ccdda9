Imports System.Drawing.Drawing2D
Imports System.Drawing.Text

''' <summary>
''' The text-art gallery opened from frmText. Each tile shows the text laid out by one text-art
''' code (field 33, frmMain.TextArena, the PathCode of Guardian.AddTextToPath): 0 in the box,
''' 1 to 4 along the top, bottom, right and left half of an ellipse, 5 and 6 around the whole
''' ellipse. The pick goes to the selection the way frmText applies its settings.
''' </summary>
Public Class frmTextArt
    ''' <summary>
    ''' ArtCount fixes the codes at 0 to 6. It sets how many tiles UpdatePanel lays out, the range
    ''' AcceptTextArt accepts and where NavigateIndex wraps.
    ''' </summary>
    Private ArtCount As Integer = 7
    ''' <summary>
    ''' LocationBase holds one "X|Y|W|H" string per tile, in code order, so a tile's position in the
    ''' collection is its text-art code for both the mouse hit test and the painter.
    ''' </summary>
    Private LocationBase As New Collection
    ''' <summary>
    ''' The text-art code of the outlined tile. The caller sets it to frmMain.TextArena before
    ''' ShowDialog.
    ''' </summary>
    Public BodyIndex As Integer = -1
    ''' <summary>
    ''' This is the tile size. UpdatePanel steps by it, and PTEM_Paint insets its frame and sample
    ''' from it.
    ''' </summary>
    Private BodyWidth As Integer = 144
    Private BodyHeight As Integer = 106

    ''' <summary>
    ''' Setting PreventMouse and restarting TmRelease blocks mouse input on frmMain for 500 ms
    ''' counted from this close, so the click that closes the dialog does not reach the canvas.
    ''' </summary>
    Private Sub frmTextArt_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next
        frmMain.PreventMouse = True
        frmMain.TmRelease.Enabled = False
        frmMain.TmRelease.Interval = 500
        frmMain.TmRelease.Enabled = True
    End Sub
    Private Sub frmTextArt_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error Resume Next
        SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.DoubleBuffer Or ControlStyles.UserPaint, True)
        UpdateStyles()
        ToolStripProfessionalOf.ApplyThemeForm(Me)
        ToolStripProfessionalOf.ApplyThemeButton(bAccept)
        ToolStripProfessionalOf.ApplyThemeButton(bClose)
        pLogo.Image = My.Resources.XE01C.ToBitmap
        Text = mLang.TD1010A
        Label4.Text = mLang.T10450K
        bAccept.Text = mLang.FR1010A
        bClose.Text = mLang.FR1020A
        CloseToolStripMenuItem.Text = mLang.FR1020A
        ' LocationBase is filled here, before the first paint; PTEM_Paint and the hit test draw
        ' and match nothing while it is empty.
        UpdatePanel(ArtCount)
        mLang.SetAllLabelText(Me, True, "0", "center", "none", 30)
        mLang.SetAllMenuContext(CMPL, True)
        Opacity = 1
    End Sub
    ''' <summary>
    ''' This paints a 6 px strip across the top in the colour of frmMain.OU10, redraws the logo and
    ''' lets SetAllTextGraphics frame the form's text boxes.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        On Error Resume Next
        MyBase.OnPaint(e)
        e.Graphics.TextRenderingHint = TextRenderingHint.ClearTypeGridFit
        Dim ColorOf As New Pen(Color.FromArgb(255, frmMain.OU10.BackColor.R, frmMain.OU10.BackColor.G, frmMain.OU10.BackColor.B))
        e.Graphics.FillRectangle(ColorOf.Brush, -1, -1, Width + 2, 6)
        e.Graphics.DrawImage(pLogo.Image, pLogo.Left + 1, pLogo.Top + 4)
        mLang.SetAllTextGraphics(Me, e.Graphics)
    End Sub

    ''' <summary>
    ''' Sets the chosen text art on the selection: frmMain.TextArena is written into field 33 when
    ''' UpdateOf rebuilds the selected record.
    ''' </summary>
    Private Sub AcceptTextArt()
        On Error Resume Next
        ' BodyIndex is -1 when nothing was picked, and then this falls through, so TextArena and
        ' the selection stay as they were. TextArena must be set before UpdateOf(1) so the rebuilt
        ' record takes the new code.
        Select Case BodyIndex
            Case 0 To ArtCount - 1
                frmMain.TextArena = BodyIndex
                frmMain.GraphicsUpdate()
                frmMain.UpdateOf(1)
        End Select
        ' The form closes whether or not a code was applied.
        Me.Close()
    End Sub

    Private Sub bAccept_Click(sender As Object, e As EventArgs) Handles bAccept.Click
        On Error Resume Next
        AcceptTextArt()
    End Sub
    Private Sub bClose_Click(sender As Object, e As EventArgs) Handles bClose.Click
        On Error Resume Next
        Me.Close()
    End Sub
    Private Sub CloseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CloseToolStripMenuItem.Click
        On Error Resume Next
        Me.Close()
    End Sub

    Private Sub PTEM_Click(sender As Object, e As EventArgs) Handles PTEM.Click
        On Error Resume Next
        ' Focusing PTEM on click lets its PreviewKeyDown handler receive the arrow and Enter keys.
        sender.Focus()
    End Sub
    Private Sub PTEM_MouseDown(sender As Object, e As MouseEventArgs) Handles PTEM.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case MouseButtons.Left
                Dim Counter As Integer = 0
                ' Both bounds are inclusive, so a point on a shared edge such as x = 144 matches
                ' tile 0 (0 to 144) and tile 1 (144 to 288). The loop keeps going, so the later
                ' tile wins. A click outside every tile leaves BodyIndex unchanged.
                For Each Line As String In LocationBase
                    Dim Info As String() = Split(Line, "|")
                    Dim X As Integer = Info(0)
                    Dim Y As Integer = Info(1)
                    Dim W As Integer = Info(2)
                    Dim H As Integer = Info(3)
                    Select Case e.X
                        Case X To X + W
                            Select Case e.Y
                                Case Y To Y + H
                                    BodyIndex = Counter
                            End Select
                    End Select
                    Counter = Counter + 1
                Next
                ' The repaint moves the dark outline to the new pick.
                sender.Invalidate()
        End Select
    End Sub
    Private Sub PTEM_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles PTEM.MouseDoubleClick
        On Error Resume Next
        AcceptTextArt()
    End Sub
    Private Sub PTEM_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles PTEM.PreviewKeyDown
        On Error Resume Next
        ' Only Right and Left move the pick, wrapping through NavigateIndex; Up and Down are
        ' ignored even when the tiles wrap onto several rows.
        Select Case e.KeyCode
            Case Keys.Right : NavigateIndex(True)
            Case Keys.Left : NavigateIndex(False)
            Case Keys.Enter : AcceptTextArt()
        End Select
        sender.Focus()
    End Sub

    Private Sub PTEM_Paint(sender As Object, e As PaintEventArgs) Handles PTEM.Paint
        On Error Resume Next
        e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
        e.Graphics.TextRenderingHint = TextRenderingHint.AntiAlias
        Dim TitleColor As New Pen(Color.FromArgb(90, 90, 90))
        Dim TitleFlags As TextFormatFlags = TextFormatFlags.EndEllipsis Or TextFormatFlags.HorizontalCenter Or TextFormatFlags.NoPrefix
        Dim TitleFont As New Font("Segoe UI Semibold", 8.25, FontStyle.Regular, GraphicsUnit.Point)
        Dim TextOf As String = frmMain.TextString
        ' A blank text is replaced by the form's title so every tile still shows a sample.
        If Trim(TextOf) = "" Then TextOf = mLang.TD1010A
        ' Only the first line is sampled, so a long text still fits its tile.
        TextOf = Split(Replace(TextOf, vbCr, ""), vbLf)(0)
        Dim FontName As String = CheckFontName(frmMain.TextName)
        Dim CommandOf As String = frmMain.TextCommand()
        Dim Counter As Integer = 0
        For Each Line As String In LocationBase
            Dim Info As String() = Split(Line, "|")
            Dim X As Integer = Info(0)
            Dim Y As Integer = Info(1)
            ' A white rounded body is filled 3 px inside the tile bounds, leaving a gap between
            ' neighbouring tiles.
            DrawRoundEdged(e.Graphics, True, False, Pens.White, X + 3, Y + 3, BodyWidth - 6, BodyHeight - 6, 8)
            ' The sample is built by the same routine that draws text objects, with this tile's
            ' code as the path code, then filled.
            Dim ArtPath As New GraphicsPath(FillMode.Alternate)
            ' The text box is the tile less 16 px on each side, 12 px at the top and 28 px at the
            ' bottom, which leaves room for the number label. For the tile at (144, 0) the box is
            ' (160, 12), sized 112 x 66. Counter is passed as the path code, so tile n previews
            ' code n.
            AddTextToPath(e.Graphics, ArtPath, New Matrix, X + 16, Y + 12, BodyWidth - 32, BodyHeight - 40, 0, 0,
                          TextOf, 1, 3, FontName, 11, FontStyle.Regular, Counter, CommandOf)
            e.Graphics.FillPath(New SolidBrush(Color.FromArgb(61, 61, 61)), ArtPath)
            ArtPath.Dispose()
            ' Labels count from 1, so code 0 is shown as "1".
            TextRenderer.DrawText(e.Graphics, CStr(Counter + 1), TitleFont, New Rectangle(X + 3, Y + BodyHeight - 22, BodyWidth - 6, 16), TitleColor.Color, TitleFlags)
            ' The picked tile gets a darker grey outline (150) and all others a light one (226).
            Select Case Counter
                Case BodyIndex
                    DrawRoundEdged(e.Graphics, False, False, New Pen(Color.FromArgb(150, 150, 150)), X + 3, Y + 3, BodyWidth - 6, BodyHeight - 6, 8)
                Case Else
                    DrawRoundEdged(e.Graphics, False, False, New Pen(Color.FromArgb(226, 226, 226)), X + 3, Y + 3, BodyWidth - 6, BodyHeight - 6, 8)
            End Select
            Counter = Counter + 1
        Next
    End Sub

    ''' <summary>
    ''' From -1 either direction selects code 0. Next wraps from 6 (above ArtCount - 2 = 5) to 0,
    ''' and previous wraps from 0 to 6.
    ''' </summary>
    Private Sub NavigateIndex(ByVal NextOf As Boolean)
        On Error Resume Next
        Select Case BodyIndex
            Case Is < 0 : BodyIndex = 0
            Case Else
                Select Case NextOf
                    Case True
                        Select Case BodyIndex
                            Case Is > ArtCount - 2 : BodyIndex = 0
                            Case Else : BodyIndex += 1
                        End Select
                    Case Else
                        Select Case BodyIndex
                            Case 0 : BodyIndex = ArtCount - 1
                            Case Else : BodyIndex -= 1
                        End Select
                End Select
        End Select
        PTEM.Invalidate()
    End Sub


    ''' <summary>
    ''' Tiles go left to right and start a new row when the next one would pass PTEM's right edge,
    ''' except for the first tile in a row (XX &gt; 0). A panel narrower than 144 px therefore still
    ''' takes one tile per row. With a width of 500 the tiles sit at x 0, 144 and 288. The fourth
    ''' would end at 576, so it wraps to (0, 106), giving rows of 3, 3 and 1.
    ''' </summary>
    Private Sub UpdatePanel(ByVal TotalOf As Integer)
        On Error Resume Next
        PTEM.Left = 0
        PTEM.Top = 0
        PTEM.Width = PAEN.Width
        PTEM.Height = PAEN.Height
        Dim XX As Integer = 0, YY As Integer = 0
        LocationBase.Clear()
        For I As Integer = 1 To TotalOf
            Select Case XX > 0 And XX + BodyWidth > PTEM.Width
                Case True
                    XX = 0
                    YY = YY + BodyHeight
            End Select
            LocationBase.Add(XX & "|" & YY & "|" & BodyWidth & "|" & BodyHeight)
            XX = XX + BodyWidth
        Next
        PTEM.Invalidate()
        ' Focus is given 30 ms later by TmFocus_Tick rather than here, because the form is not yet
        ' shown during Load. The tick disables the timer, so it fires once.
        TmFocus.Interval = 30
        TmFocus.Enabled = True
    End Sub
    Private Sub TmFocus_Tick(sender As Object, e As EventArgs) Handles TmFocus.Tick
        On Error Resume Next
        TmFocus.Enabled = False
        PTEM.Focus()
    End Sub
End Class
