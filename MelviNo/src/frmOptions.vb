' Settings dialog that mirrors the program's stored options (held on Guardian) and frmMain's menu
' ticks into its check boxes and number boxes. Whenever a box changes, the values are written
' back. Load themes the form, sets the captions and calls SettingsRestore to fill the controls
' from Guardian. It then raises UpdateCodeOf to 1, and from then on each CheckedChanged handler,
' LSSC's TextChanged handler and every way of closing calls SaveNewSettings. SaveNewSettings
' copies all controls back to Guardian and frmMain, persists them and rebuilds the drawing on
' frmMain. The numeric boxes filter keystrokes and clamp typed values to fixed ranges before any
' save picks them up.
Imports System.Drawing.Text
Public Class frmOptions
#Region "Form Options"
#Region "Internal Form Functions"
    ''' <summary>
    ''' Gate for SaveNewSettings: while it is 0, saving is skipped. It stays 0 until Load has
    ''' finished SettingsRestore, because assigning Checked and Text there raises the change events,
    ''' and each save would otherwise write a half-filled form over the stored settings.
    ''' bDefault_Click drops it back to 0 around its own restore for the same reason.
    ''' </summary>
    Private UpdateCodeOf As Integer = 0
    ''' <summary>
    ''' Closing by any route saves. bClose and the Close menu item already save before calling
    ''' Close, so on those routes the values are written twice; the second write repeats the first.
    ''' </summary>
    Private Sub frmOptions_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' On Error Resume Next continues at the next statement after any failure, so a failed save
        ' step cannot block the form from closing.
        On Error Resume Next
        Call SaveNewSettings()
    End Sub
    Private Sub frmOptions_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        ' User painting with double buffering is turned on so the custom strip drawn in OnPaint
        ' does not flicker on redraw.
        SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.DoubleBuffer, True)
        UpdateStyles()

        ' The theme is applied to the form first and then to each of the three buttons one by one.
        Guardian.ToolStripProfessionalOf.ApplyThemeForm(Me)

        Guardian.ToolStripProfessionalOf.ApplyThemeButton(bDefault)
        Guardian.ToolStripProfessionalOf.ApplyThemeButton(bLanguages)
        Guardian.ToolStripProfessionalOf.ApplyThemeButton(bClose)

        pLogo.Image = My.Resources.XE01C.ToBitmap
        PictureBox10.Image = My.Resources.XF01A.ToBitmap
        PictureBox11.Image = My.Resources.XF01A.ToBitmap
        PictureBox15.Image = My.Resources.XF01A.ToBitmap
        PictureBox16.Image = My.Resources.XF01A.ToBitmap
        PictureBox17.Image = My.Resources.XF01A.ToBitmap
        PictureBox13.Image = My.Resources.XF01A.ToBitmap
        ' Captions are set before the controls are filled, so the form shows the current
        ' language's text from the first paint.
        LanguagesUpdate()

        'Initialize the shape corner control
        USSC.ScrollLinkOf = LSSC
        Call USSC.ScrollMaximum(300, 5, 0)
        USSC.ScrollSet = 10
        SettingsRestore()
        ' Saving is only armed here, after every control holds the restored value.
        UpdateCodeOf = 1

        SetAllLabelText(Me, True, "0", "center", "none", 30)
        SetAllMenuContext(CMPL, True)
        ' Opacity is set to fully opaque only after all setup above has run.
        Opacity = 1
    End Sub
    ''' <summary>
    ''' Copies the stored values into the controls, reading the three include flags from frmMain's
    ''' menu items and everything else from Guardian. It is the exact reverse of SaveNewSettings, so
    ''' a setting added to one should be added to the other. It relies on its callers holding
    ''' UpdateCodeOf at 0, because every assignment here can raise a change handler.
    ''' </summary>
    Private Sub SettingsRestore()
        On Error Resume Next
        'General Settings
        CHINC.Checked = frmMain.IncludeCanvasEdgeToolStripMenuItem.Checked
        CHINT.Checked = frmMain.IncludeEdgeFrameToolStripMenuItem.Checked
        CHING.Checked = frmMain.IncludeImageGridToolStripMenuItem.Checked
        'Select printer settings
        BUPIA.Text = Guardian.PrintCalibrationX
        BUPIB.Text = Guardian.PrintCalibrationY
        CHUP.Checked = Guardian.AutoCheckForUpdates
        CHHI.Checked = Guardian.ShowHelpInterface
        CHOP.Checked = Guardian.OpenInSameWindow

        CHAU.Checked = Guardian.AutoSaveProject
        CHED.Checked = Guardian.ShowGridInsideEdge
        CHDA.Checked = Guardian.DoNotAskDelete
        'Select shape settings
        CHCF.Checked = Guardian.ShowShapeCorners
        LSSC.Text = Guardian.ShowShapeCornersVal
        CHSI.Checked = Guardian.ShowShapeIndex
        CHSH.Checked = Guardian.ShowShapeStartpoint
        'Select image settings
        SIWO.Text = Guardian.PXSaveImageW
        SIHO.Text = Guardian.PXSaveImageH
        TDPIA.Text = Guardian.DPISaveImageW
        TDPIB.Text = Guardian.DPISaveImageH
        CHIR.Checked = Guardian.SaveAsTransparent
        'Select ruler Settings
        LHEA.Text = Guardian.DPIRulerCalibrationX
        LHEB.Text = Guardian.DPIRulerCalibrationY
    End Sub
    Private Sub frmOptions_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        On Error Resume Next

    End Sub
    Private Sub frmOptions_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        On Error Resume Next
    End Sub
    ''' <summary>
    ''' Draws a 6-pixel band across the top of the form in the colour of frmMain.OU10's background,
    ''' forced to full alpha (255), then draws the logo image over its PictureBox. The band runs
    ''' from -1 to Width + 2 so that it also covers the outermost pixel on each side.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        On Error Resume Next
        MyBase.OnPaint(e)
        e.Graphics.TextRenderingHint = TextRenderingHint.ClearTypeGridFit
        Dim PS As New Pen(Color.FromArgb(255, CInt(frmMain.OU10.BackColor.R), CInt(frmMain.OU10.BackColor.G), CInt(frmMain.OU10.BackColor.B)))
        e.Graphics.FillRectangle(PS.Brush, -1, -1, Me.Width + 2, 6)
        ' The logo is drawn 1 pixel right and 4 pixels down from pLogo's own position, so the
        ' drawn copy sits offset from the control it is taken from.
        e.Graphics.DrawImage(pLogo.Image, pLogo.Left + 1, pLogo.Top + 4)
    End Sub
#End Region
#Region "Form Primary Functions"
    ''' <summary>
    ''' Order matters here. The language file is loaded first, then frmMain.UTemplates1 refreshes
    ''' its contents and the settings are persisted. Only after that does LanguagesUpdate reread the
    ''' caption strings, so this form picks up the newly loaded text.
    ''' </summary>
    Private Sub bLanguages_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bLanguages.Click
        On Error Resume Next
        OpenLanguagesFile()
        frmMain.UTemplates1.UpdateContents(False)
        Guardian.SaveSettings()
        LanguagesUpdate()
    End Sub
    Private Sub CloseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseToolStripMenuItem.Click
        On Error Resume Next
        Call SaveNewSettings()
        Me.Close()
    End Sub
    Private Sub bClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bClose.Click
        On Error Resume Next
        Call SaveNewSettings()
        Me.Close()
    End Sub
    Private Sub CopyShortcutKeysToClipboardToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CopyShortcutKeysToClipboardToolStripMenuItem.Click
        On Error Resume Next
        ' Delegates wholly to frmMain.GetShortcutKeys; nothing on this form is read or changed.
        frmMain.GetShortcutKeys()
    End Sub
    ''' <summary>
    ''' Assigns each visible caption from the global text values (OP…, G10050A, LO1110A). It runs on
    ''' Load and again after a new language file is opened. Label4 and the window title share the
    ''' same string.
    ''' </summary>
    Private Sub LanguagesUpdate()
        On Error Resume Next
        Me.Text = OP1000A
        bDefault.Text = OP1006A
        Label4.Text = OP1000A
        bClose.Text = OP1010A
        CloseToolStripMenuItem.Text = OP1010A
        CopyShortcutKeysToClipboardToolStripMenuItem.Text = OP1011A
        bLanguages.Text = G10050A
        Label74.Text = OP1020A
        CHINC.Text = OP1030A
        CHINT.Text = OP1040A
        CHING.Text = OP1050A
        Label13.Text = OP1060A
        CHUP.Text = OP1070A
        CHHI.Text = OP1080A
        Label50.Text = OP1100A
        CHCF.Text = OP1110A
        CHIR.Text = OP1120A
        CHED.Text = OP1130A
        CHAU.Text = OP1140A
        CHOP.Text = OP1150A
        Label23.Text = OP1160A
        Label28.Text = OP1170A
        Label35.Text = OP1180A
        CHDA.Text = OP1190A
        CHSI.Text = OP1200A
        CHSH.Text = OP1210A
        ChangeLogoContextToolStripMenuItem.Text = LO1110A
    End Sub
    ''' <summary>
    ''' Writes every control back to Guardian and to frmMain's matching menu items, then saves and
    ''' redraws. It returns at once while UpdateCodeOf is 0. Because it writes every setting, not
    ''' only the one that changed, a single check box click also saves the current text of every
    ''' number box.
    ''' </summary>
    Private Sub SaveNewSettings()
        On Error Resume Next
        If UpdateCodeOf = 0 Then Exit Sub
        'General Settings
        frmMain.IncludeCanvasEdgeToolStripMenuItem.Checked = CHINC.Checked
        frmMain.IncludeEdgeFrameToolStripMenuItem.Checked = CHINT.Checked
        frmMain.IncludeImageGridToolStripMenuItem.Checked = CHING.Checked
        Guardian.PrintCalibrationX = BUPIA.Text
        Guardian.PrintCalibrationY = BUPIB.Text
        Guardian.AutoCheckForUpdates = CHUP.Checked
        Guardian.ShowHelpInterface = CHHI.Checked
        ' frmMain is told about the help setting right away, so its tooltips switch without
        ' waiting for a restart.
        frmMain.ToolTipHelp(Guardian.ShowHelpInterface)
        Guardian.OpenInSameWindow = CHOP.Checked
        Guardian.AutoSaveProject = CHAU.Checked
        ' With auto-save on, frmMain's TmAuto timer is set to 100000 ms, firing every 100 seconds;
        ' turning it off just disables the timer.
        Select Case Guardian.AutoSaveProject
            Case True
                frmMain.TmAuto.Interval = 100000
                frmMain.TmAuto.Enabled = True
            Case False
                frmMain.TmAuto.Enabled = False
        End Select
        Guardian.ShowGridInsideEdge = CHED.Checked
        Guardian.DoNotAskDelete = CHDA.Checked
        'Select shape settings
        Guardian.ShowShapeCorners = CHCF.Checked
        Guardian.ShowShapeCornersVal = LSSC.Text
        Guardian.ShowShapeIndex = CHSI.Checked
        Guardian.ShowShapeStartpoint = CHSH.Checked
        'Select image settings
        Guardian.PXSaveImageW = SIWO.Text
        Guardian.PXSaveImageH = SIHO.Text
        Guardian.DPISaveImageW = TDPIA.Text
        Guardian.DPISaveImageH = TDPIB.Text
        Guardian.SaveAsTransparent = CHIR.Checked
        ' The transparency choice is copied to SaveAsTransparentToolStripMenuItem and then from
        ' that item to three other menu items (frmMain's own and the ones on UStyle1 and UStyle2),
        ' so all four menus show the same tick.
        frmMain.SaveAsTransparentToolStripMenuItem.Checked = Guardian.SaveAsTransparent
        frmMain.TransparentBackgroundToolStripMenuItem.Checked = frmMain.SaveAsTransparentToolStripMenuItem.Checked
        frmMain.UStyle1.TransparentBackgroundToolStripMenuItem.Checked = frmMain.SaveAsTransparentToolStripMenuItem.Checked
        frmMain.UStyle2.TransparentBackgroundToolStripMenuItem.Checked = frmMain.SaveAsTransparentToolStripMenuItem.Checked
        'Select ruler Settings
        Guardian.DPIRulerCalibrationX = LHEA.Text
        Guardian.DPIRulerCalibrationY = LHEB.Text
        'Save Settings
        Guardian.SaveSettings()
        'Update Graphic World
        Guardian.CreateWorld(frmMain.pDRAW, True)
        frmMain.TmTech.Interval = 50
        frmMain.TmTech.Enabled = True
    End Sub
#End Region
#Region "Form Shape Settings Functions"
    Private Sub BUPIA_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BUPIA.TextChanged
        On Error Resume Next
        ' Empty text returns early, before CheckValue is asked about the value.
        Select Case sender.Text
            Case "" : Exit Sub
        End Select
        Select Case frmMain.CheckValue(sender.Text)
            Case True
        End Select
    End Sub
    Private Sub BUPIB_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BUPIB.TextChanged
        On Error Resume Next
        Select Case sender.Text
            Case "" : Exit Sub
        End Select
        Select Case frmMain.CheckValue(sender.Text)
            Case True
        End Select
    End Sub
    Private Sub BUPIA_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles BUPIA.KeyPress
        On Error Resume Next
        ' The Handled value from Guardian.NumbersOnly decides whether the typed character reaches
        ' the box. Enter (13) and Escape (27) are then always marked handled, so neither is passed
        ' on to the text box.
        e.Handled = Guardian.NumbersOnly(e.KeyChar, sender)
        If e.KeyChar = Chr(13) Then e.Handled = True
        If e.KeyChar = Chr(27) Then e.Handled = True
    End Sub
    Private Sub BUPIB_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles BUPIB.KeyPress
        On Error Resume Next
        e.Handled = Guardian.NumbersOnly(e.KeyChar, sender)
        If e.KeyChar = Chr(13) Then e.Handled = True
        If e.KeyChar = Chr(27) Then e.Handled = True
    End Sub
#End Region
#Region "Form Image Settings Options"
#Region "Form Screen Shape Corners"
    ''' <summary>
    ''' LSSC is the only text box whose change saves straight away. A value accepted by
    ''' frmMain.CheckValue first moves USSC to the typed number and then calls SaveNewSettings, so
    ''' shape-corner edits take effect at once.
    ''' </summary>
    Private Sub LSSC_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LSSC.TextChanged
        On Error Resume Next
        ' An empty box exits without moving USSC or saving, so clearing the box keeps the previous
        ' stored value.
        Select Case sender.Text
            Case "" : Exit Sub
        End Select
        Select Case frmMain.CheckValue(sender.Text)
            Case True
                USSC.ScrollSet = sender.Text
                Call SaveNewSettings()
        End Select
    End Sub
    Private Sub LSSC_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles LSSC.KeyPress
        On Error Resume Next
        e.Handled = Guardian.NumbersOnly(e.KeyChar, sender)
        If e.KeyChar = Chr(13) Then e.Handled = True
        If e.KeyChar = Chr(27) Then e.Handled = True
    End Sub
#End Region
#Region "Form Save DPI"
    Private Sub TDPIA_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TDPIA.KeyPress
        On Error Resume Next
        e.Handled = Guardian.NumbersOnly(e.KeyChar, sender)
        If e.KeyChar = Chr(13) Then e.Handled = True
        If e.KeyChar = Chr(27) Then e.Handled = True
    End Sub
    ''' <summary>
    ''' Only text that frmMain.CheckValue accepts is clamped. Val(" 750") gives 750, which is above
    ''' 600, so the text is replaced with "600". A negative value is replaced with "10", not with 0.
    ''' Writing Text raises this handler again, and the new value lies inside the range, so that
    ''' second pass changes nothing.
    ''' </summary>
    Private Sub TDPIA_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TDPIA.TextChanged
        On Error Resume Next
        Select Case sender.Text
            Case "" : Exit Sub
        End Select
        Select Case frmMain.CheckValue(sender.Text)
            Case True
                ' Val reads the leading numeric part of the text, so the comparison uses the
                ' number the box holds.
                Select Case Val(sender.Text)
                    Case Is < 0 : sender.Text = "10"
                    Case Is > 600 : sender.Text = "600"
                End Select
        End Select
    End Sub
    Private Sub TDPIB_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles TDPIB.KeyPress
        On Error Resume Next
        e.Handled = Guardian.NumbersOnly(e.KeyChar, sender)
        If e.KeyChar = Chr(13) Then e.Handled = True
        If e.KeyChar = Chr(27) Then e.Handled = True
    End Sub
    ''' <summary>
    ''' Same rule as TDPIA for the second DPI value: empty text is ignored, negatives become "10"
    ''' and anything above 600 becomes "600".
    ''' </summary>
    Private Sub TDPIB_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TDPIB.TextChanged
        On Error Resume Next
        Select Case sender.Text
            Case "" : Exit Sub
        End Select
        Select Case frmMain.CheckValue(sender.Text)
            Case True
                Select Case Val(sender.Text)
                    Case Is < 0 : sender.Text = "10"
                    Case Is > 600 : sender.Text = "600"
                End Select
        End Select
    End Sub
#End Region
#Region "Form Save pixels"
    Private Sub SIWO_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles SIWO.KeyPress
        On Error Resume Next
        e.Handled = Guardian.NumbersOnly(e.KeyChar, sender)
        If e.KeyChar = Chr(13) Then e.Handled = True
        If e.KeyChar = Chr(27) Then e.Handled = True
    End Sub
    ''' <summary>
    ''' Pixel size is clamped to 0–6000. Typing 7000 turns the text into "6000", and a negative
    ''' value turns it into "0". The clamped text is what SaveNewSettings later copies to
    ''' Guardian.PXSaveImageW.
    ''' </summary>
    Private Sub SIWO_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SIWO.TextChanged
        On Error Resume Next
        Select Case sender.Text
            Case "" : Exit Sub
        End Select
        Select Case frmMain.CheckValue(sender.Text)
            Case True
                Select Case Val(sender.Text)
                    Case Is < 0 : sender.Text = "0"
                    Case Is > 6000 : sender.Text = "6000"
                End Select
        End Select
    End Sub
    Private Sub SIHO_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles SIHO.KeyPress
        On Error Resume Next
        e.Handled = Guardian.NumbersOnly(e.KeyChar, sender)
        If e.KeyChar = Chr(13) Then e.Handled = True
        If e.KeyChar = Chr(27) Then e.Handled = True
    End Sub
    ''' <summary>
    ''' Same clamp as SIWO, 0–6000, for the height that later goes to Guardian.PXSaveImageH.
    ''' </summary>
    Private Sub SIHO_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SIHO.TextChanged
        On Error Resume Next
        Select Case sender.Text
            Case "" : Exit Sub
        End Select
        Select Case frmMain.CheckValue(sender.Text)
            Case True
                Select Case Val(sender.Text)
                    Case Is < 0 : sender.Text = "0"
                    Case Is > 6000 : sender.Text = "6000"
                End Select
        End Select
    End Sub
#End Region
#Region "Form Ruler Calibration"
    Private Sub LHEA_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles LHEA.KeyPress
        On Error Resume Next
        e.Handled = Guardian.NumbersOnly(e.KeyChar, sender)
        If e.KeyChar = Chr(13) Then e.Handled = True
        If e.KeyChar = Chr(27) Then e.Handled = True
    End Sub
    ''' <summary>
    ''' Ruler calibration is clamped to 0–500; for example 620 becomes "500". Unlike the other
    ''' boxes, empty text skips only the clamp and not the rest. frmMain.PRUA is invalidated on
    ''' every change, so the ruler repaints as the user types.
    ''' </summary>
    Private Sub LHEA_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LHEA.TextChanged
        On Error Resume Next
        Select Case sender.Text
            Case ""
            Case Else
                Select Case frmMain.CheckValue(sender.Text)
                    Case True
                        Select Case Val(sender.Text)
                            Case Is < 0 : sender.Text = "0"
                            Case Is > 500 : sender.Text = "500"
                        End Select
                End Select
        End Select
        ' Invalidate only schedules a repaint of frmMain.PRUA. The new calibration reaches
        ' Guardian only on the next SaveNewSettings.
        frmMain.PRUA.Invalidate()
    End Sub
    Private Sub LHEB_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles LHEB.KeyPress
        On Error Resume Next
        e.Handled = Guardian.NumbersOnly(e.KeyChar, sender)
        If e.KeyChar = Chr(13) Then e.Handled = True
        If e.KeyChar = Chr(27) Then e.Handled = True
    End Sub
    ''' <summary>
    ''' Same clamp as LHEA, 0–500, for the second ruler value. Each change, including an empty box,
    ''' invalidates frmMain.PRUB instead.
    ''' </summary>
    Private Sub LHEB_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LHEB.TextChanged
        On Error Resume Next
        Select Case sender.Text
            Case ""
            Case Else
                Select Case frmMain.CheckValue(sender.Text)
                    Case True
                        Select Case Val(sender.Text)
                            Case Is < 0 : sender.Text = "0"
                            Case Is > 500 : sender.Text = "500"
                        End Select
                End Select
        End Select
        frmMain.PRUB.Invalidate()
    End Sub
#End Region
#Region "Form Settings Check Box Change"
    ''' <summary>
    ''' Each check box handler just calls SaveNewSettings, so a tick takes effect at once. Any event
    ''' raised while UpdateCodeOf is 0 is ignored by that method.
    ''' </summary>
    Private Sub CHINC_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHINC.CheckedChanged
        On Error Resume Next
        Call SaveNewSettings()
    End Sub
    Private Sub CHINT_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHINT.CheckedChanged
        On Error Resume Next
        Call SaveNewSettings()
    End Sub
    Private Sub CHING_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHING.CheckedChanged
        On Error Resume Next
        Call SaveNewSettings()
    End Sub
    Private Sub CHUP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHUP.CheckedChanged
        On Error Resume Next
        Call SaveNewSettings()
    End Sub
    Private Sub CHHI_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHHI.CheckedChanged
        On Error Resume Next
        Call SaveNewSettings()
    End Sub
    Private Sub CHOP_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHOP.CheckedChanged
        On Error Resume Next
        Call SaveNewSettings()
    End Sub
    Private Sub CHSI_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHSI.CheckedChanged
        On Error Resume Next
        Call SaveNewSettings()
    End Sub
    Private Sub CHSH_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHSH.CheckedChanged
        On Error Resume Next
        Call SaveNewSettings()
    End Sub
    Private Sub CHCF_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHCF.CheckedChanged
        On Error Resume Next
        Call SaveNewSettings()
    End Sub
    Private Sub CHIR_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHIR.CheckedChanged
        On Error Resume Next
        Call SaveNewSettings()
    End Sub
    Private Sub CHAU_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHAU.CheckedChanged
        On Error Resume Next
        Call SaveNewSettings()
    End Sub
    Private Sub CHED_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHED.CheckedChanged
        On Error Resume Next
        Call SaveNewSettings()
    End Sub
    Private Sub CHDA_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CHDA.CheckedChanged
        On Error Resume Next
        Call SaveNewSettings()
    End Sub
#End Region
#Region "Default Settings"
    Private Sub bDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bDefault.Click
        On Error Resume Next
        Dim dr As Integer = MsgBox(OP1005A, MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Guardian.ApplicationTitle)
        ' 6 is the value MsgBox returns for Yes; any other answer leaves the settings unchanged.
        If dr <> 6 Then Exit Sub
        ' Guardian is reset first, then the controls are reloaded from it. UpdateCodeOf is 0 while
        ' they reload, as during Load, so no half-reloaded box saves old values over the defaults.
        Guardian.SettingsDefault()
        UpdateCodeOf = 0 : SettingsRestore() : UpdateCodeOf = 1
    End Sub
#End Region
#End Region
#End Region

    ''' <summary>
    ''' Disposing frmLogo's default instance first means the next access to frmLogo creates a fresh
    ''' form, so ShowDialog opens a new modal copy rather than one that was already used.
    ''' </summary>
    Private Sub ChangeLogoContextToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ChangeLogoContextToolStripMenuItem.Click
        On Error Resume Next
        frmLogo.Dispose()
        frmLogo.ShowDialog()
    End Sub

    Private Sub USSC_Load(sender As Object, e As EventArgs) Handles USSC.Load

    End Sub
End Class
