''' <summary>
''' Shows an about dialog and keeps the shared CreatedBy value in step with its text box. On load,
''' the form themes its buttons, fills its labels from mLang, shows the version and structure state,
''' and loads CreatedBy into TextBox1. Every close path writes the text box back to CreatedBy.
''' Painting draws a strip in the main form's OU10 colour, draws the logo and passes the text
''' drawing to mLang. The tooltip is owner-drawn, and left-clicking the link labels opens a web site
''' or an e-mail.
''' </summary>
Public Class frmAbout
    Public HelpInterface As Boolean = True
    Private Sub frmAbout_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next
        ' Runs on every close, including the Me.Close calls in the button and menu handlers, so an
        ' edited name is kept however the dialog is dismissed.
        CreatedBy = TextBox1.Text
    End Sub
    Private Sub frmAbout_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error Resume Next
        ' Double buffering with full user painting stops the header strip and logo in OnPaint from
        ' flickering.
        Me.SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.DoubleBuffer, True)
        Me.UpdateStyles()
        ToolStripProfessionalOf.ApplyThemeForm(Me)
        ToolStripProfessionalOf.ApplyThemeButton(bClose)
        ToolStripProfessionalOf.ApplyThemeButton(bActivate)
        pLogo.Image = My.Resources.XE01C.ToBitmap
        Me.Text = mLang.V10000A
        Label4.Text = "CalvaVex Creative Studio v" & ApplicationVersion & " NORDISK BELDANIX SOFTWARE - " & mLang.N10000A & " FendaTro"
        LC04.Text = ApplicationVersion
        ' Drops the extension from the language file name, so "English.txt" is shown as "English".
        LC03.Text = Replace(mLang.LanguagesFile, ".txt", "")
        Label78.Text = mLang.X10000A
        Label9.Text = mLang.V10010A
        Label59.Text = mLang.V10020A
        Label72.Text = mLang.V10030A
        Label54.Text = mLang.V10040A
        Label73.Text = mLang.V10050A
        Label69.Text = mLang.V10060A
        bClose.Text = mLang.V10070A
        Label12.Text = mLang.I10390A
        CloseToolStripMenuItem.Text = mLang.V10070A
        ' If StructureVersion is 3 and StructureCurrent is 4, the label reads "Old: 3 <> New: 4".
        Select Case StructureVersion
            Case StructureCurrent : Label61.Text = StructureVersion
            Case Else : Label61.Text = "Old: " & StructureVersion & " <> New: " & StructureCurrent & ""
        End Select
        ' A missing command file overrides the structure text chosen above with "?".
        If System.IO.File.Exists(CommandFileName) = True Then
        Else
            Label61.Text = "?"
        End If
        TextBox1.Text = CreatedBy
        bActivate.Text = mLang.N10070A
        ToolTipHelp(True)
        mLang.SetAllLabelText(Me, True, "0", "center", "none", 30)
        mLang.SetAllMenuContext(CMPL, True)
        Me.Opacity = 1
    End Sub
    Private Sub frmAbout_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        On Error Resume Next
    End Sub
    Private Sub frmAbout_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        On Error Resume Next
    End Sub
    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        On Error Resume Next : MyBase.OnPaint(e)
        e.Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
        ' Uses the RGB of frmMain.OU10's back colour with full opacity.
        Dim lp As New Pen(Color.FromArgb(255, frmMain.OU10.BackColor.R, frmMain.OU10.BackColor.G, frmMain.OU10.BackColor.B))
        Dim lb As Brush = lp.Brush
        ' Starts at -1 and is 2 px wider than the form, so the 6 px strip covers both edges.
        e.Graphics.FillRectangle(lb, -1, -1, Me.Width + 2, 6)
        lb.Dispose() : lp.Dispose()
        e.Graphics.DrawImage(pLogo.Image, pLogo.Left + 1, pLogo.Top + 4)
        mLang.SetAllTextGraphics(Me, e.Graphics)
    End Sub
    Sub ToolTipHelp(ActiveOf As Boolean)
        On Error Resume Next
        HelpInterface = ActiveOf
        BlockTip.Active = ActiveOf
        BlockTip.IsBalloon = False
        BlockTip.AutomaticDelay = 0
        ' Short.MaxValue keeps each tip on screen for 32767 ms, about 33 seconds.
        BlockTip.AutoPopDelay = Short.MaxValue
        BlockTip.UseFading = True
        BlockTip.UseAnimation = True
        ' Owner drawing makes the tooltip raise Draw, which BlockTip_Draw hands to TopTipDraw.
        BlockTip.OwnerDraw = True
        Dim cBlockTip As Boolean = ActiveOf
    End Sub
    Private Sub BlockTip_Draw(sender As System.Object, e As DrawToolTipEventArgs) Handles BlockTip.Draw
        On Error Resume Next
        TopTipDraw(sender, e, e.ToolTipText)
    End Sub
    Private Sub BlockTip_Popup(sender As System.Object, e As System.Windows.Forms.PopupEventArgs) Handles BlockTip.Popup
        On Error Resume Next
        TopTipPopup(sender, e)
    End Sub
    Private Sub LHOM_MouseDown(sender As Object, e As MouseEventArgs) Handles LHOM.MouseDown
        On Error Resume Next
        Select Case e.Button : Case MouseButtons.Left
            ' Only text containing "www" is treated as a site address.
            Select Case sender.Text.Contains("www")
                Case True : WebVisitSite(sender.Text)
            End Select
        End Select
    End Sub
    Private Sub LMAI_MouseDown(sender As Object, e As MouseEventArgs) Handles LMAI.MouseDown
        On Error Resume Next
        Select Case e.Button : Case MouseButtons.Left
            ' Only text containing "@" is treated as an e-mail address.
            Select Case sender.Text.Contains("@")
                Case True : WebSendEmail(sender.Text, "", "")
            End Select
        End Select
    End Sub
    Private Sub bClose_Click(sender As Object, e As EventArgs) Handles bClose.Click
        On Error Resume Next
        CreatedBy = TextBox1.Text
        Me.Close()
    End Sub
    Private Sub CloseToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CloseToolStripMenuItem.Click
        On Error Resume Next
        CreatedBy = TextBox1.Text
        Me.Close()
    End Sub
    Private Sub bActivate_Click(sender As Object, e As EventArgs) Handles bActivate.Click
        On Error Resume Next
        ' Disposing the default instance first makes the next reference create a new form, which
        ' is then shown modally.
        frmRegistered.Dispose() : frmRegistered.ShowDialog()
    End Sub
End Class
