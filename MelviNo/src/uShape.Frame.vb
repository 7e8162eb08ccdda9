' Sets up the uShape user control: on load it enables double buffering, tints menu and button
' icons with frmMain.MenuIconColorOf, hides certain menu items unless an Admin.txt file exists
' beside the executable, and then calls ComposingSetup(1). On resize or visibility change it
' positions the panel PAEN and the picture boxes PSLA and PSLC from the control's current size.
' Paint draws two separator lines from those same positions. Tooltips are owner-drawn through
' Guardian. Every handler uses On Error Resume Next, so a failing statement is skipped and the
' next one runs.
Partial Public Class uShape
    Inherits System.Windows.Forms.UserControl

    Private Sub uShape_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        ' Double buffering with all painting done in WM_PAINT reduces flicker; UpdateStyles
        ' applies the new style bits immediately.
        SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.DoubleBuffer, True)
        UpdateStyles()
        PTEM.AllowDrop = True
        PSLA.Image = Guardian.ImageAdjustColor(My.Resources.XI02A.ToBitmap, frmMain.MenuIconColorOf, True)
        PSLC.Image = Guardian.ImageAdjustColor(My.Resources.XI01A.ToBitmap, frmMain.MenuIconColorOf, True)
        ToolTipHelp(Guardian.ShowHelpInterface)
        BodyWidth = ComposingBody
        BodyHeight = ComposingBody
        ' The Then branch is empty, so these items stay visible only when Admin.txt is present in
        ' the startup folder.
        If IO.File.Exists(Application.StartupPath & "\Admin.txt") Then
        Else
            CopyCodeToolStripMenuItem.Visible = False
            ToolStripMenuItem11.Visible = False
            SP08ToolStripMenuItem.Visible = False
            SP10ToolStripMenuItem.Visible = False
            SP12ToolStripMenuItem.Visible = False
            SP13ToolStripMenuItem.Visible = False
            SP15ToolStripMenuItem.Visible = False
            SP19ToolStripMenuItem.Visible = False
        End If
        ' SN01 to SN04 all get the same tinted XB003E icon.
        SN01ToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB003E.ToBitmap, frmMain.MenuIconColorOf, True)
        SN02ToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB003E.ToBitmap, frmMain.MenuIconColorOf, True)
        SN03ToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB003E.ToBitmap, frmMain.MenuIconColorOf, True)
        SN04ToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB003E.ToBitmap, frmMain.MenuIconColorOf, True)
        SN05ToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.IM04B.ToBitmap, frmMain.MenuIconColorOf, True)
        SN06ToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XA001F.ToBitmap, frmMain.MenuIconColorOf, True)
        DrawStrokeShapeToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001Q.ToBitmap, frmMain.MenuIconColorOf, True)
        FreehandAddToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.IM01X.ToBitmap, frmMain.MenuIconColorOf, True)
        FreehandUnlockToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XI11R.ToBitmap, frmMain.MenuIconColorOf, True)
        FreehandOpenToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001J.ToBitmap, frmMain.MenuIconColorOf, True)
        FreehandSaveAsToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001O.ToBitmap, frmMain.MenuIconColorOf, True)
        CopyPointToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001N.ToBitmap, frmMain.MenuIconColorOf, True)
        PastePointToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001M.ToBitmap, frmMain.MenuIconColorOf, True)
        FreehandRemovePointToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001H.ToBitmap, frmMain.MenuIconColorOf, True)
        FreehandConnectToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XB001Q.ToBitmap, frmMain.MenuIconColorOf, True)
        FreehandDrawAsLineToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XS001Z.ToBitmap, frmMain.MenuIconColorOf, True)
        FreehandDrawAsCurveToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XS002Z.ToBitmap, frmMain.MenuIconColorOf, True)
        FreehandDrawAsRectangleToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XS004Z.ToBitmap, frmMain.MenuIconColorOf, True)
        FreehandDrawAsEllipseToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XS003Z.ToBitmap, frmMain.MenuIconColorOf, True)
        FreehandShowDistanceToolStripMenuItem.Image = Guardian.ImageAdjustColor(My.Resources.XS005Z.ToBitmap, frmMain.MenuIconColorOf, True)
        ' Runs after every image is assigned, so the menu strip is localised with its final icons
        ' in place.
        mLang.SetAllMenuMenuStrip(MSNU, True)
        ' Runs last, after BodyWidth and BodyHeight have both been set from ComposingBody.
        ComposingSetup(1)
    End Sub

    ''' <summary>
    ''' Example: with width 400, height 300, MSNU at top 0 and height 24, PAEN lands at (3, 28) and
    ''' is 370 by 268. PSLA and PSLC sit at left 376, with tops 36 and 272.
    ''' </summary>
    Private Sub uShape_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        On Error Resume Next
        PAEN.Left = 3
        PAEN.Top = MSNU.Top + MSNU.Height + 4
        PAEN.Width = Me.Width - 30
        PAEN.Height = Me.Height - MSNU.Height - 8
        PSLA.Left = Me.Width - 24
        PSLC.Left = Me.Width - 24
        PSLA.Top = MSNU.Top + MSNU.Height + 12
        PSLC.Top = Me.Height - 28
        ' Unlike VisibleChanged, a resize also refreshes the panel contents using the current
        ' count of ComposingBase.
        UpdatePanel(ComposingBase.Count)
    End Sub

    ''' <summary>
    ''' Uses the same layout as Resize, but repaints instead of calling UpdatePanel.
    ''' </summary>
    Private Sub uShape_VisibleChanged(sender As Object, e As System.EventArgs) Handles Me.VisibleChanged
        On Error Resume Next
        PAEN.Left = 3
        PAEN.Top = MSNU.Top + MSNU.Height + 4
        PAEN.Width = Me.Width - 30
        PAEN.Height = Me.Height - MSNU.Height - 8
        PSLA.Left = Me.Width - 24
        PSLC.Left = Me.Width - 24
        PSLA.Top = MSNU.Top + MSNU.Height + 12
        PSLC.Top = Me.Height - 28
        Me.Invalidate()
    End Sub

    Private Sub uShape_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        On Error Resume Next
        ' The first line sits one pixel below the menu strip. The second sits 11 pixels below
        ' PAEN, and both span the full width.
        e.Graphics.DrawLine(frmMain.LineColor, 0, MSNU.Top + MSNU.Height + 1, sender.Width + 1, MSNU.Top + MSNU.Height + 1)
        e.Graphics.DrawLine(frmMain.LineColor, 0, PAEN.Top + PAEN.Height + 11, sender.Width + 1, PAEN.Top + PAEN.Height + 11)
    End Sub

    Public Sub ToolTipHelp(ByVal ActiveOf As Boolean)
        Dim ReturnSet As Boolean = True
        On Error Resume Next
        ' Records the chosen state in HelpInterface as well as on the tooltip component.
        HelpInterface = ActiveOf
        BlockTip.Active = ActiveOf
        BlockTip.IsBalloon = False
        ' Setting AutomaticDelay also resets the other delay properties, so AutoPopDelay must be
        ' assigned afterwards. Short.MaxValue keeps a tip up for 32767 ms.
        BlockTip.AutomaticDelay = 0
        BlockTip.AutoPopDelay = Short.MaxValue
        BlockTip.UseFading = True
        BlockTip.UseAnimation = True
        ' Owner drawing makes the Draw event fire, which is handled by BlockTip_Draw.
        BlockTip.OwnerDraw = True
        Select Case ActiveOf
            ' ReturnSet is True, so text is attached only when help is being enabled. Disabling it
            ' leaves the existing text on the control.
            Case ReturnSet
                BlockTip.SetToolTip(Me, frmMain.ToolTextCorrect(mLang.S10000C) & Guardian.TipTextSpace)
        End Select
    End Sub

    Private Sub BlockTip_Draw(sender As Object, e As DrawToolTipEventArgs) Handles BlockTip.Draw
        On Error Resume Next
        Guardian.TopTipDraw(sender, e, e.ToolTipText)
    End Sub

    Private Sub BlockTip_Popup(sender As Object, e As PopupEventArgs) Handles BlockTip.Popup
        On Error Resume Next
        Guardian.TopTipPopup(sender, e)
    End Sub

    Private Sub PTEM_Click(sender As Object, e As EventArgs) Handles PTEM.Click
        On Error Resume Next
        ' Clicking PTEM brings frmMain.PNSD to the front and clears SquareShape before returning
        ' focus to PTEM itself.
        frmMain.PNSD.BringToFront()
        frmMain.SquareShape = False
        sender.Focus()
    End Sub

    Private Sub PTEM_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles PTEM.MouseDoubleClick
        On Error Resume Next
    End Sub
End Class
