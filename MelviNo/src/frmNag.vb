''' <summary>
''' Shows the activation prompt. On load it themes and labels the form and fades it in through
''' TmOpacity, then lets the user type or paste a name and a four-part serial. TryActivate checks
''' that all five boxes are filled, joins the four serial parts and compares them with what
''' CommunityCreate returns for that serial and name; a match starts TmClose, which closes the form
''' a second later. The TextChanged handlers move the caret between serial boxes as they fill or
''' empty, and Ctrl+V in any box sends the clipboard through EditionPaste. Closing either ends the
''' whole application when CommunityFuture is 1, or hands control back to frmMain through its
''' PreventMouse flag and TmRelease timer.
''' </summary>
Public Class frmNag
    ''' <summary>
    ''' Set when the fade-in first completes, so the form is brought to front and focused only on
    ''' that first completion.
    ''' </summary>
    Private OpacityLoads As Boolean = False
    ''' <summary>
    ''' Chooses the fade direction in TmOpacity_Tick: True fades out and closes, False fades in.
    ''' </summary>
    Private OpacityClose As Boolean = False
    ''' <summary>
    ''' Number of fade-in ticks so far; the opacity is derived from it.
    ''' </summary>
    Private OpacityCount As Integer = 0
    ''' <summary>
    ''' Opacity the form is snapped to when the fade-in finishes.
    ''' </summary>
    Private OpacityMax As Double = 1

    ''' <summary>
    ''' Holds the last value passed to ToolTipHelp.
    ''' </summary>
    Public HelpInterface As Boolean = True

    Private Sub frmNag_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' As in every handler here, errors are skipped and execution continues with the next
        ' statement.
        On Error Resume Next

        ' When CommunityFuture is 1, End terminates the whole application rather than only this
        ' form, so dismissing the prompt in that state quits the program.
        Select Case CommunityFuture
            Case 1
                End

            Case Else
                ' Disabling before setting Interval and re-enabling restarts TmRelease's 500 ms
                ' countdown from zero, even if it was already running.
                frmMain.PreventMouse = True
                With frmMain.TmRelease
                    .Enabled = False
                    .Interval = 500
                    .Enabled = True
                End With

        End Select

    End Sub
    Private Sub frmNag_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        On Error Resume Next


        'Optimiza la presentacion grafica del formulario
        Me.SetStyle(ControlStyles.UserPaint Or _
                    ControlStyles.AllPaintingInWmPaint Or _
                    ControlStyles.DoubleBuffer, True)
        ' Applies the styles set above; the strip, logo and text are then drawn by OnPaint.
        Me.UpdateStyles()


        ToolStripProfessionalOf.ApplyThemeForm(Me)

        ToolStripProfessionalOf.ApplyThemeButton(bActivate)
        ToolStripProfessionalOf.ApplyThemeButton(bBuy)
        ToolStripProfessionalOf.ApplyThemeButton(bClose)


        pLogo.Image = My.Resources.XL001A.ToBitmap

        ' Only values 0 and 1 set a caption; any other value keeps the existing title.
        Select Case CommunityFuture
            Case 0
                Me.Text = I10021A
            Case 1
                Me.Text = I10025A
        End Select

        Label63.Text = I10420A
        Label1.Text = I10430A
        Label2.Text = I10440A
        Label3.Text = I10630A
        Label4.Text = I10640A

        Label43.Text = N10020A
        Label49.Text = N10030A


        bActivate.Text = I10470A
        bBuy.Text = I10460A
        bClose.Text = I10450A

        AccountShow = False
        ' Turns tooltips on, which also attaches the buy button's tip.
        ToolTipHelp(True)

        SetAllLabelText(Me, True, "0", "center", "none", 30)

        ' Starts the fade-in: every 10 ms TmOpacity_Tick raises the opacity until it snaps to
        ' OpacityMax.
        With TmOpacity
            .Interval = 10
            .Enabled = True
        End With


    End Sub

    Private Sub frmNag_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

        On Error Resume Next

    End Sub
    Private Sub frmNag_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

        On Error Resume Next

    End Sub
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)

        On Error Resume Next

        MyBase.OnPaint(e)

        e.Graphics.TextRenderingHint = System.Drawing.Text.TextRenderingHint.ClearTypeGridFit

        ' Alpha is forced to 255 so the strip is opaque whatever alpha OU10's back color carries.
        Dim newPen As Pen = New Pen(Color.FromArgb(255, frmMain.OU10.BackColor.R, frmMain.OU10.BackColor.G, frmMain.OU10.BackColor.B))
        ' Starting at -1 and widening by 2 covers both side edges; the strip is 6 pixels tall
        ' along the top.
        e.Graphics.FillRectangle(newPen.Brush, -1, -1, Me.Width + 2, 6)

        ' The logo is painted straight onto the form at the PictureBox position, offset 1 pixel
        ' right and 4 down.
        e.Graphics.DrawImage(pLogo.Image, pLogo.Left + 1, pLogo.Top + 4)

        SetAllTextGraphics(Me, e.Graphics)


    End Sub
    Private Sub bActivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bActivate.Click

        On Error Resume Next

        TryActivate()


    End Sub

    Private Sub TryActivate()

        On Error Resume Next

        Dim SerialsCode As String
        ' Boxes are checked in order: name, then the four serial parts. The first empty one gets
        ' focus and the attempt stops with no message.
        Select Case XLIN.Text
            Case ""
                XLIN.Focus()
                Exit Sub

            Case Else
        End Select
        Select Case XLIA.Text
            Case ""
                XLIA.Focus()
                Exit Sub

            Case Else
        End Select
        Select Case XLIB.Text
            Case ""
                XLIB.Focus()
                Exit Sub

            Case Else
        End Select
        Select Case XLIC.Text
            Case ""
                XLIC.Focus()
                Exit Sub

            Case Else
        End Select
        Select Case XLID.Text
            Case ""
                XLID.Focus()
                Exit Sub

            Case Else
        End Select

        ' Parts are joined with no separator, e.g. "ABC" + "DEFG" + "HIJK" + "LMNOP" gives
        ' "ABCDEFGHIJKLMNOP".
        SerialsCode = XLIA.Text & XLIB.Text & XLIC.Text & XLID.Text

        ' Activation succeeds only when CommunityCreate, given the joined serial and the name,
        ' returns exactly the joined serial; the 1-second TmClose then closes the form.
        Select Case CommunityCreate(SerialsCode, XLIN.Text)
            Case SerialsCode
                MsgBox(I10020A, MsgBoxStyle.Information, "CalvaVex Creative Studio")
                With TmClose
                    .Interval = 1000
                    .Enabled = True
                End With

            Case Else
                MsgBox(I10030A, MsgBoxStyle.Exclamation, "CalvaVex Creative Studio")
        End Select

        ' Runs after either outcome, so the boxes are reloaded from CommunityName and
        ' CommunityCode, replacing what the user typed on a failed attempt, and the main window
        ' title is refreshed.
        EditionService()

        frmMain.SetMainTitle()

    End Sub
    Private Sub bBuy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bBuy.Click

        On Error Resume Next

        ' Once a successful activation has started TmClose, this button does nothing until the
        ' form closes.
        If TmClose.Enabled = True Then Exit Sub


        WebVisitSite("http://www.graphics-vendor.example/download/")

    End Sub
    Private Sub bClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bClose.Click

        On Error Resume Next

        ' Same rule as FormClosing: CommunityFuture 1 ends the application outright.
        Select Case CommunityFuture
            Case 1
                End
        End Select

        Me.Close()

    End Sub
    Private Sub TmClose_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TmClose.Tick

        On Error Resume Next

        ' Disabled first so the timer cannot fire a second close.
        TmClose.Enabled = False

        Me.Close()

    End Sub

    Private Sub TmOpacity_Tick(sender As Object, e As EventArgs) Handles TmOpacity.Tick

        On Error Resume Next


        Select Case OpacityClose
            Case True
                ' Each tick removes 0.1, so from full opacity the fade-out takes about ten ticks
                ' before the form closes.
                Me.Opacity -= 0.1R

                Select Case Me.Opacity
                    Case Is < 0.1R
                        TmOpacity.Enabled = False
                        Me.Opacity = 0
                        Me.Close()

                End Select

            Case Else
                OpacityCount += 1
                ' Opacity rises by 0.05 per tick: tick 1 gives 0.15 and tick 10 gives 0.6. On tick
                ' 11 the count exceeds 10 and the form jumps to OpacityMax.
                Me.Opacity = 0.1R + OpacityCount / 20R

                Select Case OpacityCount
                    Case Is > 10
                        Me.Opacity = OpacityMax
                        TmOpacity.Enabled = False
                        If OpacityLoads = False Then
                            OpacityLoads = True
                            Me.BringToFront()
                            Me.Focus()
                        End If
                End Select

        End Select


        ' Lets pending messages, including repaints at the new opacity, be processed before the
        ' next tick.
        Application.DoEvents()


    End Sub

    ''' <summary>
    ''' Configures BlockTip for owner drawing with no initial delay and a display time of
    ''' Short.MaxValue (32767 ms); only when ActiveOf is True does the buy button get its tip text.
    ''' </summary>
    Public Sub ToolTipHelp(ActiveOf As Boolean)

        On Error Resume Next

        HelpInterface = ActiveOf

        With BlockTip
            .Active = ActiveOf
            .IsBalloon = False
            .AutomaticDelay = 0
            .AutoPopDelay = Short.MaxValue
            .UseFading = True
            .UseAnimation = True
            ' OwnerDraw makes BlockTip raise Draw, which hands painting to TopTipDraw below.
            .OwnerDraw = True
        End With


        Select Case ActiveOf
            Case True
                BlockTip.SetToolTip(bBuy, frmMain.ToolTextCorrect(I10035A) & TipTextSpace)

            Case Else
        End Select

    End Sub
    Private Sub BlockTip_Draw(sender As Object, e As DrawToolTipEventArgs) Handles BlockTip.Draw

        On Error Resume Next

        TopTipDraw(sender, e, e.ToolTipText)

    End Sub
    Private Sub BlockTip_Popup(sender As Object, e As PopupEventArgs) Handles BlockTip.Popup

        On Error Resume Next

        TopTipPopup(sender, e)

    End Sub

    ''' <summary>
    ''' Splits CommunityCode by position into characters 1-3, 4-7, 8-11 and the last five; for
    ''' "ABCDEFGHIJKLMNOP" this yields "ABC", "DEFG", "HIJK" and "LMNOP".
    ''' </summary>
    Public Sub EditionService()

        On Error Resume Next

        XLIN.Text = CommunityName
        XLIA.Text = Strings.Left(CommunityCode, 3)
        XLIB.Text = Mid$(CommunityCode, 4, 4)
        XLIC.Text = Mid$(CommunityCode, 8, 4)
        XLID.Text = Strings.Right(CommunityCode, 5)

    End Sub
    ''' <summary>
    ''' Normalises a pasted serial and spreads it over the four serial boxes.
    ''' </summary>
    Private Sub EditionPaste(Xs As String)

        On Error Resume Next

        ' Dashes and spaces are stripped and the text upper-cased, so "abc-defg-hijk-lmnop"
        ' becomes "ABCDEFGHIJKLMNOP" before splitting.
        If Xs.Contains("-") = True Then Xs = Replace(Xs, "-", "")
        If Xs.Contains(" ") = True Then Xs = Replace(Xs, " ", "")

        Xs = UCase$(Xs)

        ' The boxes are cleared first, so cleaned input of 10 characters or fewer leaves all four
        ' empty.
        XLIA.Text = ""
        XLIB.Text = ""
        XLIC.Text = ""
        XLID.Text = ""

        XLIA.Focus()

        Select Case Len(Xs)
            Case Is > 10
                XLIA.TabIndex = 0
                XLIA.Focus()
                ' Same 3/4/4/5 split as EditionService, except the last part is characters 12-16
                ' rather than the last five, so anything past the sixteenth character is dropped.
                XLIA.Text = Strings.Left(Xs, 3)
                XLIB.Text = Mid$(Xs, 4, 4)
                XLIC.Text = Mid$(Xs, 8, 4)
                XLID.Text = Mid$(Xs, 12, 5)
                ' The caret ends at the end of the last box, so focus finishes there.
                XLID.SelectionStart = Len(XLID.Text)
                XLID.Focus()

        End Select


    End Sub


    ''' <summary>
    ''' Enter tries activation; Ctrl+V with clipboard text longer than 15 characters passes that
    ''' text to EditionPaste, which rewrites all four serial boxes.
    ''' </summary>
    Private Sub XLIA_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles XLIA.PreviewKeyDown

        On Error Resume Next

        Select Case e.KeyCode
            Case Keys.Enter
                TryActivate()
                Exit Sub
        End Select

        Select Case e.Control
            Case True
            Case Else
                Exit Sub
        End Select


        Select Case e.KeyCode
            Case Keys.V
            Case Else
                Exit Sub
        End Select

        Dim XsCopied As String
        XsCopied = My.Computer.Clipboard.GetText

        ' The 15-character threshold applies to the raw clipboard text, before dashes and spaces
        ' are removed.
        Select Case Len(XsCopied)
            Case Is > 15
                XLIA.Focus()
                EditionPaste(XsCopied)

        End Select

    End Sub

    ''' <summary>
    ''' Moves on to XLIB once the caret reaches MaxLength; a caret at 0 does nothing because there
    ''' is no earlier serial box.
    ''' </summary>
    Private Sub XLIA_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XLIA.TextChanged

        On Error Resume Next

        Select Case XLIA.SelectionStart
            Case 0
            Case XLIA.MaxLength
                XLIB.SelectionStart = 0
                XLIB.Focus()
        End Select

    End Sub
    ''' <summary>
    ''' Same Enter and Ctrl+V handling as XLIA_PreviewKeyDown.
    ''' </summary>
    Private Sub XLIB_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles XLIB.PreviewKeyDown

        On Error Resume Next

        Select Case e.KeyCode
            Case Keys.Enter
                TryActivate()
                Exit Sub
        End Select

        Select Case e.Control
            Case True
            Case Else
                Exit Sub
        End Select


        Select Case e.KeyCode
            Case Keys.V
            Case Else
                Exit Sub
        End Select

        Dim XsCopied As String
        XsCopied = My.Computer.Clipboard.GetText

        Select Case Len(XsCopied)
            Case Is > 15
                XLIA.Focus()
                EditionPaste(XsCopied)

        End Select

    End Sub

    ''' <summary>
    ''' A caret at 0, e.g. after the box is emptied with Backspace, jumps back to the end of XLIA; a
    ''' caret at MaxLength moves on to XLIC.
    ''' </summary>
    Private Sub XLIB_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XLIB.TextChanged

        On Error Resume Next

        Select Case XLIB.SelectionStart
            Case 0
                XLIA.SelectionStart = Len(XLIA.Text)
                XLIA.Focus()
            Case XLIB.MaxLength
                XLIC.SelectionStart = 0
                XLIC.Focus()
        End Select

    End Sub
    ''' <summary>
    ''' Same Enter and Ctrl+V handling as XLIA_PreviewKeyDown.
    ''' </summary>
    Private Sub XLIC_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles XLIC.PreviewKeyDown

        On Error Resume Next

        Select Case e.KeyCode
            Case Keys.Enter
                TryActivate()
                Exit Sub
        End Select

        Select Case e.Control
            Case True
            Case Else
                Exit Sub
        End Select


        Select Case e.KeyCode
            Case Keys.V
            Case Else
                Exit Sub
        End Select

        Dim XsCopied As String
        XsCopied = My.Computer.Clipboard.GetText

        Select Case Len(XsCopied)
            Case Is > 15
                XLIA.Focus()
                EditionPaste(XsCopied)

        End Select

    End Sub

    ''' <summary>
    ''' Steps back to the end of XLIB at caret 0, or forward to XLID at MaxLength.
    ''' </summary>
    Private Sub XLIC_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XLIC.TextChanged

        On Error Resume Next

        Select Case XLIC.SelectionStart
            Case 0
                XLIB.SelectionStart = Len(XLIB.Text)
                XLIB.Focus()
            Case XLIC.MaxLength
                XLID.SelectionStart = 0
                XLID.Focus()
        End Select

    End Sub
    ''' <summary>
    ''' Same Enter and Ctrl+V handling as XLIA_PreviewKeyDown.
    ''' </summary>
    Private Sub XLID_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles XLID.PreviewKeyDown

        On Error Resume Next

        Select Case e.KeyCode
            Case Keys.Enter
                TryActivate()
                Exit Sub
        End Select

        Select Case e.Control
            Case True
            Case Else
                Exit Sub
        End Select


        Select Case e.KeyCode
            Case Keys.V
            Case Else
                Exit Sub
        End Select

        Dim XsCopied As String
        XsCopied = My.Computer.Clipboard.GetText

        Select Case Len(XsCopied)
            Case Is > 15
                XLIA.Focus()
                EditionPaste(XsCopied)

        End Select

    End Sub
    ''' <summary>
    ''' The last box only steps backward, to the end of XLIC, when the caret reaches 0.
    ''' </summary>
    Private Sub XLID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles XLID.TextChanged

        On Error Resume Next

        Select Case XLID.SelectionStart
            Case 0
                XLIC.SelectionStart = Len(XLIC.Text)
                XLIC.Focus()
        End Select

    End Sub


End Class
