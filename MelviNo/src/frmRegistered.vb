' Drives a registration dialog where the user enters a name and a license code split across four
' boxes, and checks them through the shared Guardian module. On load the form is themed and
' localized, then EditionService fills the boxes from the stored name and code. Typing moves focus
' between the code boxes as each one fills or empties, and a paste of a whole code is split across
' all four by EditionPaste. TryActivate runs from the Activate button or from Enter in any code
' box and validates the entries. If the expected license file is missing afterwards,
' SaveLicenseFile lets the user choose where to write one.
Imports System.Drawing
Imports System.IO
Imports System.Windows.Forms

Public Class frmRegistered

    ''' <summary>
    ''' Holds the last state passed to ToolTipHelp; it starts True, which matches the
    ''' ToolTipHelp(True) call made on load.
    ''' </summary>
    Public HelpInterface As Boolean = True

#Region "Creative Studio Register"

    ''' <summary>
    ''' Under On Error Resume Next, a failing step such as a missing theme or language entry is
    ''' skipped and loading continues. EditionService runs before focus goes to Close, so the boxes
    ''' already hold the stored values, and opacity is set to full as the last step.
    ''' </summary>
    Private Sub frmRegistered_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        ' Double-buffered user painting keeps the custom OnPaint drawing from flickering.
        SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.DoubleBuffer, True)
        UpdateStyles()

        Guardian.ToolStripProfessionalOf.ApplyThemeForm(Me)
        Guardian.ToolStripProfessionalOf.ApplyThemeButton(bActivate)
        Guardian.ToolStripProfessionalOf.ApplyThemeButton(bBuy)
        Guardian.ToolStripProfessionalOf.ApplyThemeButton(bClose)

        pLogo.Image = My.Resources.XL001A.ToBitmap
        Me.Text = mLang.N10100A
        Label4.Text = mLang.N10100A
        Label32.Text = mLang.N10010A
        Label43.Text = mLang.N10020A
        Label49.Text = mLang.N10030A

        bActivate.Text = mLang.N10070A
        bBuy.Text = mLang.N10080A
        bClose.Text = mLang.N10090A
        CloseToolStripMenuItem.Text = mLang.N10090A

        ToolTipHelp(True)
        EditionService()
        bClose.Focus()
        mLang.SetAllLabelText(Me, True, "0", "center", "none", 30)

        mLang.SetAllMenuContext(CMPL, True)
        Me.Opacity = 1
    End Sub

    Private Sub frmRegistered_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        On Error Resume Next

    End Sub

    Private Sub frmRegistered_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        On Error Resume Next

    End Sub

    ''' <summary>
    ''' Paints a band 6 pixels high across the top in the main form's OU10 back colour, forced to
    ''' alpha 255. It starts at x=-1 with width Width+2 so both edges are covered. The logo is drawn
    ''' one pixel right of and four pixels below pLogo's own position, and then mLang draws its text
    ''' on the same surface.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        On Error Resume Next
        MyBase.OnPaint(e)
        e.Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit

        Dim mPen As New Pen(Color.FromArgb(255, frmMain.OU10.BackColor.R, frmMain.OU10.BackColor.G, frmMain.OU10.BackColor.B))
        e.Graphics.FillRectangle(mPen.Brush, -1, -1, (Width + 2), 6)

        e.Graphics.DrawImage(pLogo.Image, (pLogo.Left + 1), (pLogo.Top + 4))

        mLang.SetAllTextGraphics(Me, e.Graphics)
    End Sub

    ''' <summary>
    ''' Turns the tooltips on or off and records the state in HelpInterface. Texts are only assigned
    ''' when enabling; disabling keeps them but sets Active to False, which stops them showing.
    ''' </summary>
    Public Sub ToolTipHelp(ByVal ActiveOf As Boolean)
        On Error Resume Next
        HelpInterface = ActiveOf
        BlockTip.Active = ActiveOf
        BlockTip.IsBalloon = False
        BlockTip.AutomaticDelay = 0
        ' Short.MaxValue is 32767 ms, so a tip stays up for about 33 seconds.
        BlockTip.AutoPopDelay = Short.MaxValue
        BlockTip.UseFading = True
        BlockTip.UseAnimation = True
        ' OwnerDraw makes the Draw event fire, and BlockTip_Draw below hands that painting to
        ' Guardian.TopTipDraw.
        BlockTip.OwnerDraw = True
        Select Case ActiveOf
            Case True
                BlockTip.SetToolTip(PSCL, frmMain.ToolTextCorrect(mLang.N10060A) & Guardian.TipTextSpace)
                BlockTip.SetToolTip(bBuy, frmMain.ToolTextCorrect(mLang.I10035A) & Guardian.TipTextSpace)
        End Select
    End Sub

    ''' <summary>
    ''' Both the painting and the popup handling of the owner-drawn tips are delegated to Guardian.
    ''' </summary>
    Private Sub BlockTip_Draw(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawToolTipEventArgs) Handles BlockTip.Draw
        On Error Resume Next
        Guardian.TopTipDraw(sender, e, e.ToolTipText)
    End Sub

    Private Sub BlockTip_Popup(ByVal sender As Object, ByVal e As System.Windows.Forms.PopupEventArgs) Handles BlockTip.Popup
        On Error Resume Next
        Guardian.TopTipPopup(sender, e)
    End Sub

#Region "File Menu..."

#End Region

#Region "Edit Menu..."

#End Region

#End Region

#Region "Browse Component"

#End Region

#Region "Creative Studio License"

    ''' <summary>
    ''' A left click pastes the clipboard into the code boxes by the same split as Ctrl+V. It skips
    ''' the key handlers' over-15 raw-length check, but EditionPaste's own length check still
    ''' applies.
    ''' </summary>
    Private Sub PSCL_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PSCL.MouseDown
        On Error Resume Next
        Select Case e.Button
            Case MouseButtons.Left
                EditionPaste(My.Computer.Clipboard.GetText)
        End Select
    End Sub

    ''' <summary>
    ''' Draws a bitmap 4 pixels down inside PSCL, the control that pastes on a left click.
    ''' </summary>
    Private Sub PSCL_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles PSCL.Paint
        On Error Resume Next
        e.Graphics.DrawImage(My.Resources.XI11R.ToBitmap, 0, 4)
    End Sub

    Private Sub bActivate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bActivate.Click
        On Error Resume Next
        TryActivate()
    End Sub

    ''' <summary>
    ''' Checks the name and then codes A to D, in that order. The first empty box receives focus and
    ''' the method returns without calling Guardian.
    ''' </summary>
    Private Sub TryActivate()
        On Error Resume Next
        Dim BitsXC As String
        Dim bStr As String

        ' Community Name (XTN)
        Select Case XLIN.Text
            Case Is <> ""

            Case Else
                XLIN.Focus()
                Exit Sub
        End Select

        ' Community Code A
        Select Case XLIA.Text
            Case Is <> ""

            Case Else
                XLIA.Focus()
                Exit Sub
        End Select

        ' Community Code B
        Select Case XLIB.Text
            Case Is <> ""

            Case Else
                XLIB.Focus()
                Exit Sub
        End Select

        ' Community Code C
        Select Case XLIC.Text
            Case Is <> ""

            Case Else
                XLIC.Focus()
                Exit Sub
        End Select

        ' Community Code ID
        Select Case XLID.Text
            Case Is <> ""

            Case Else
                XLID.Focus()
                Exit Sub
        End Select

        ' Community Code
        BitsXC = CStr(XLIA.Text & XLIB.Text & XLIC.Text & XLID.Text)


        ' Community Name (XTN)
        Select Case Guardian.CommunityCreate(BitsXC, XLIN.Text)
            ' Activation is accepted only when Guardian.CommunityCreate returns exactly the joined
            ' code. Any other result shows the failure message and puts focus back on the last
            ' box.
            Case Is = BitsXC
                MsgBox(mLang.I10020A, MsgBoxStyle.Information, "CalvaVex Creative Studio")
            Case Else
                MsgBox(mLang.I10030A, MsgBoxStyle.Exclamation, "CalvaVex Creative Studio")
                XLID.Focus()
                Exit Sub
        End Select

        ' After acceptance, the boxes are reloaded from Guardian and the main window title is
        ' refreshed before the license file is looked for.
        EditionService()
        frmMain.SetMainTitle()
        Guardian.SyncWait(30)
        ' The expected location is under the user's roaming application data folder; any doubled
        ' backslash in the joined path is collapsed into one.
        bStr = CStr(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Beldanix\Creative Studio\license.dat")
        bStr = Replace(bStr, "\\", "\")

        ' License File
        Select Case File.Exists(bStr)
            ' If the file is present, registration ends here; otherwise the user is warned and
            ' offered a manual save.
            Case True
                Exit Sub
            Case Else
                MsgBox("The license file could not be saved. you need to be an administrator to register this software!", MsgBoxStyle.Exclamation, Guardian.ApplicationTitle)
                SaveLicenseFile()
        End Select
    End Sub

    ''' <summary>
    ''' Lets the user write the license file to a chosen place. The dialog opens in the startup
    ''' folder when it exists, or else on the desktop. The code is rebuilt from the boxes, so it
    ''' reflects whatever EditionService last loaded into them.
    ''' </summary>
    Private Sub SaveLicenseFile()
        On Error Resume Next
        Dim opf As New SaveFileDialog
        With opf
            .AddExtension = True
            .CheckFileExists = False
            .CheckPathExists = True
            .FileName = "license"
            .Filter = "Creative Studio License File|*.dat"
            Dim bStr As String = CStr(Application.StartupPath & "\")
            Select Case Directory.Exists(bStr)
                Case True
                    If Directory.Exists(bStr) = True Then
                        .InitialDirectory = bStr
                    End If
                Case Else
                    .InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
            End Select

            If (.ShowDialog() = DialogResult.OK) Then
                Application.DoEvents()
                Dim BitsXC As String = CStr(XLIA.Text & XLIB.Text & XLIC.Text & XLID.Text)
                Guardian.CommunityCreateAt(.FileName, BitsXC, XLIN.Text)
                Application.DoEvents()
                Guardian.SyncWait(30)
                ' The existence of the chosen file is the only check made. If it is absent, the
                ' message names the startup folder as the place to copy it to.
                Select Case File.Exists(.FileName)
                    Case True

                    Case Else
                        MsgBox("Can't get access to file! Save license file to Desktop and copy the file to" & Chr(13) + Chr(10) & bStr, MsgBoxStyle.Exclamation, Guardian.ApplicationTitle)
                End Select
            End If
        End With
    End Sub

    Private Sub bBuy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bBuy.Click
        On Error Resume Next
        ' Opens the purchase page through Guardian.WebVisitSite.
        Guardian.WebVisitSite("http://www.vendor-site.example/download/")
    End Sub

    Private Sub bClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bClose.Click
        On Error Resume Next
        Me.Close()
    End Sub

    Private Sub CloseToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CloseToolStripMenuItem.Click
        On Error Resume Next
        Me.Close()
    End Sub

    ''' <summary>
    ''' Splits Guardian.CommunityCode into the boxes by position: characters 1-3, 4-7, 8-11, and the
    ''' last five. For a 16-character code this matches EditionPaste's split, so "ABCDEFGHIJKLMNOP"
    ''' gives ABC, DEFG, HIJK and LMNOP.
    ''' </summary>
    Public Sub EditionService()
        On Error Resume Next
        XLIN.Text = Guardian.CommunityName
        XLIA.Text = Strings.Left(Guardian.CommunityCode, 3)
        XLIB.Text = Mid(Guardian.CommunityCode, 4, 4)
        XLIC.Text = Mid(Guardian.CommunityCode, 8, 4)
        XLID.Text = Strings.Right(Guardian.CommunityCode, 5)

        ' ApplicationProvide values 0 and 1 choose the edition caption; any other value leaves
        ' Label5 as it was.
        Select Case Guardian.ApplicationProvide
            Case 0
                Label5.Text = UCase(mLang.N10040A)
            Case 1
                Label5.Text = UCase(mLang.N10050A)
        End Select
    End Sub

    ''' <summary>
    ''' Removes dashes and spaces, uppercases the text and clears all four code boxes, then refills
    ''' them only when more than 10 characters remain. For example, "abc-defg-hijk-lmnop" becomes
    ''' the 16 characters "ABCDEFGHIJKLMNOP", which split into ABC, DEFG, HIJK and LMNOP. A shorter
    ''' result leaves the boxes empty with focus on the first one.
    ''' </summary>
    Private Sub EditionPaste(ByVal Xs As String)
        On Error Resume Next
        Select Case Xs.Contains("-")
            Case True
                Xs = Replace(Xs, "-", "")
        End Select
        Select Case Xs.Contains(" ")
            Case True
                Xs = Replace(Xs, " ", "")
        End Select

        Xs = UCase(Xs)

        XLIA.Text = ""
        XLIB.Text = ""
        XLIC.Text = ""
        XLID.Text = ""

        XLIA.Focus()

        Select Case Len(Xs)
            Case Is > 10

                XLIA.TabIndex = 0
                XLIA.Focus()

                XLIA.Text = Strings.Left(Xs, 3)
                XLIB.Text = Mid(Xs, 4, 4)
                XLIC.Text = Mid(Xs, 8, 4)
                ' The fourth part takes characters 12 to 16 and anything past 16 is dropped. A
                ' result of 11 to 15 characters leaves XLID short or empty.
                XLID.Text = Mid(Xs, 12, 5)
                ' The caret goes after XLID's text, so the user can keep typing or press Enter to
                ' activate.
                XLID.SelectionStart = Len(XLID.Text)
                XLID.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Enter runs TryActivate. Ctrl+V redistributes the clipboard over all four boxes only when it
    ''' holds more than 15 characters, counted before dashes and spaces are removed. Ctrl+C takes no
    ''' action here.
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
                Select Case e.KeyCode
                    Case Keys.C

                    Case Keys.V
                        Dim bStr As String = My.Computer.Clipboard.GetText
                        Select Case Len(bStr)
                            Case Is > 15
                                XLIA.Focus()
                                EditionPaste(bStr)
                        End Select
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Moves focus to XLIB once the caret reaches XLIA's MaxLength, meaning the box is full. A
    ''' caret at 0 does nothing because XLIA has no box before it.
    ''' </summary>
    Private Sub XLIA_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles XLIA.TextChanged
        On Error Resume Next
        Select Case XLIA.SelectionStart
            Case 0

            Case XLIA.MaxLength
                XLIB.SelectionStart = 0
                XLIB.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Enter and Ctrl+V are handled exactly as in XLIA, including moving focus to XLIA before the
    ''' split.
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
                Select Case e.KeyCode
                    Case Keys.C

                    Case Keys.V
                        Dim bStr As String = My.Computer.Clipboard.GetText
                        Select Case Len(bStr)
                            Case Is > 15
                                XLIA.Focus()
                                EditionPaste(bStr)
                        End Select
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' For the middle boxes, an emptied box (caret at 0) sends focus back to the end of the
    ''' previous box, and a full box sends it forward to the start of the next.
    ''' </summary>
    Private Sub XLIB_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles XLIB.TextChanged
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

    Private Sub XLIC_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles XLIC.PreviewKeyDown
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TryActivate()
                Exit Sub
        End Select

        Select Case e.Control
            Case True
                Select Case e.KeyCode
                    Case Keys.C

                    Case Keys.V
                        Dim bStr As String = My.Computer.Clipboard.GetText
                        Select Case Len(bStr)
                            Case Is > 15
                                XLIA.Focus()
                                EditionPaste(bStr)
                        End Select
                End Select
        End Select
    End Sub

    Private Sub XLIC_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles XLIC.TextChanged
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

    Private Sub XLID_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles XLID.PreviewKeyDown
        On Error Resume Next
        Select Case e.KeyCode
            Case Keys.Enter
                TryActivate()
                Exit Sub
        End Select

        Select Case e.Control
            Case True
                Select Case e.KeyCode
                    Case Keys.C

                    Case Keys.V
                        Dim bStr As String = My.Computer.Clipboard.GetText
                        Select Case Len(bStr)
                            Case Is > 15
                                XLIA.Focus()
                                EditionPaste(bStr)
                        End Select
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' XLID is the last box, so it only moves focus backward when emptied; filling it moves focus
    ''' nowhere.
    ''' </summary>
    Private Sub XLID_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles XLID.TextChanged
        On Error Resume Next
        Select Case XLID.SelectionStart
            Case 0
                XLIC.SelectionStart = Len(XLIC.Text)
                XLIC.Focus()
        End Select
    End Sub

#End Region
End Class
