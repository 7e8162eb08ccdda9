''' <summary>
''' A dialog that edits the logo settings held in shared variables: font, colour, four text lines,
''' the LogoImage string and ImplanteCode. On load, GetLogoInfo copies those values into the
''' controls. Each edit writes straight back, sets ChangesOf and starts frmMain.TmTech with a 10 ms
''' interval. ChangeIndex stays 0 until loading ends, so the COTM and CHLI handlers ignore changes
''' raised while the controls are filled. On closing, frmMain.TmRelease is restarted with
''' PreventMouse set.
''' </summary>
Public Class frmLogo

    ''' <summary>
    ''' Zero while the form loads, so the COTM and CHLI change handlers do nothing. frmLogo_Load
    ''' sets it to 1 only after every control has its starting value.
    ''' </summary>
    Private ChangeIndex As Integer = 0

    ''' <summary>
    ''' Remembers the last chosen image so the next open dialog starts in its folder. While it is
    ''' empty, or the file is gone, the dialog starts on the desktop.
    ''' </summary>
    Private ImageFileName As String = ""
    Private ImageFilter As Integer = 4

    Private Sub frmLogo_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next
        ' Disabling and then re-enabling TmRelease restarts its countdown at 500 ms, measured from
        ' the moment the dialog closes.
        frmMain.PreventMouse = True
        frmMain.TmRelease.Enabled = False
        frmMain.TmRelease.Interval = 500
        frmMain.TmRelease.Enabled = True
    End Sub

    Private Sub frmLogo_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        On Error Resume Next
        ' The form is double-buffered and user-painted because OnPaint draws the top band and the
        ' logo image itself.
        Me.SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.DoubleBuffer, True)
        Me.UpdateStyles()

        Call Guardian.ToolStripProfessionalOf.ApplyThemeForm(Me)
        Call Guardian.ToolStripProfessionalOf.ApplyThemeButton(bImage)
        Call Guardian.ToolStripProfessionalOf.ApplyThemeButton(bFont)
        Call Guardian.ToolStripProfessionalOf.ApplyThemeButton(bAccept)
        Call Guardian.ToolStripProfessionalOf.ApplyThemeButton(bClose)

        pLogo.Image = My.Resources.XE01C.ToBitmap

        Me.Text = mLang.LO1000A
        Label5.Text = mLang.LO1010A
        Label17.Text = mLang.LO1020A
        Label2.Text = mLang.LO1030A
        Label3.Text = mLang.LO1040A
        Label4.Text = mLang.LO1050A
        CHLI.Text = mLang.LO1060A
        bFont.Text = mLang.LO1070A
        bAccept.Text = mLang.LO1080A
        bClose.Text = mLang.LO1090A
        bImage.Text = mLang.LO1120A
        Label7.Text = mLang.LO1130A
        DefaultSettingsToolStripMenuItem.Text = mLang.LO1100A
        CloseToolStripMenuItem.Text = mLang.LO1090A

        ' The first entry is the mLang.I10300A text, which stands for code 0. Entries 1 to 15
        ' follow as numbers.
        COTM.Items.Add(mLang.I10300A)
        For II = 1 To 15
            COTM.Items.Add(II)
        Next

        ' Code 0 and any out-of-range code both show the I10300A entry. For example, 7 shows "7"
        ' and 20 shows the I10300A text.
        Select Case ImplanteCode
            Case 0
                COTM.Text = mLang.I10300A
            Case 1 To 15
                COTM.Text = ImplanteCode
            Case Else
                COTM.Text = mLang.I10300A
        End Select

        Call GetLogoInfo()
        bClose.Focus()
        ChangeIndex = 1
        ' ChangeIndex is set just before this, once GetLogoInfo has filled the controls. Later
        ' edits are then recorded.
        Call mLang.SetAllLabelText(Me, True, "0", "center", "none", 30)
        Call mLang.SetAllMenuContext(CMPL, True)
        Me.Opacity = 1
    End Sub

    Private Sub frmLogo_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        On Error Resume Next
    End Sub

    Private Sub frmLogo_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        On Error Resume Next
    End Sub

    Protected Overrides Sub OnPaint(e As System.Windows.Forms.PaintEventArgs)
        On Error Resume Next
        MyBase.OnPaint(e)
        e.Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
        ' Takes the RGB of frmMain.OU10's back colour with alpha forced to 255. It then fills a
        ' strip 6 px tall that starts at -1 and runs 2 px wider than the form, so both edges are
        ' covered.
        Dim Pen0 As New Pen(Color.FromArgb(255, frmMain.OU10.BackColor.R, frmMain.OU10.BackColor.G, frmMain.OU10.BackColor.B))
        Dim Brush0 As Brush = Pen0.Brush
        e.Graphics.FillRectangle(Brush0, -1, -1, Me.Width + 2, 6)
        Brush0.Dispose()
        Pen0.Dispose()
        ' The pLogo image is drawn onto the form at 1 px right and 4 px down from the control's
        ' position.
        e.Graphics.DrawImage(pLogo.Image, pLogo.Left + 1, pLogo.Top + 4)
        Call mLang.SetAllTextGraphics(Me, e.Graphics)
    End Sub

    Private Sub GetLogoInfo()
        On Error Resume Next

        Label1.Text = LogoTextName & "  " & LogoTextSize & " pt"
        TXLA.Text = LogoInfoA
        TXLB.Text = LogoInfoB
        TXLC.Text = LogoInfoC
        TXLD.Text = LogoInfoD

        ' LogoImage "1" means CHLI is checked and "0" means unchecked. Any other string is treated
        ' as encoded image data and decoded into a 32×32 preview.
        Select Case LogoImage
            Case "0"

                CHLI.Checked = False

            Case "1"

                CHLI.Checked = True

            Case Else

                CHLI.Checked = False
                PictureBox1.Image = ImageSetStream(LogoImage, 32, 32, False)

        End Select

    End Sub

    Private Sub CloseToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles CloseToolStripMenuItem.Click
        On Error Resume Next
        Me.Close()
    End Sub

    Private Sub bFont_Click(sender As System.Object, e As System.EventArgs) Handles bFont.Click
        On Error Resume Next
        ' The current settings are rebuilt as a Font so the dialog opens with them preselected.
        Dim OldFont As New Font(LogoTextName, LogoTextSize, LogoTextStyle, GraphicsUnit.Point)
        Dim OldColor As New Pen(Color.FromArgb(11, 11, 11))
        ' The current colour is copied before the dialog so the chosen colour can be compared with
        ' it afterwards.
        OldColor.Color = LogoTextColor.Color
        Dim FontChooser As New FontDialog
        FontChooser.MinSize = 6
        FontChooser.MaxSize = 800
        FontChooser.AllowVectorFonts = True
        FontChooser.AllowVerticalFonts = False
        FontChooser.Color = LogoTextColor.Color
        FontChooser.Font = OldFont
        FontChooser.ShowColor = True
        FontChooser.ShowApply = True
        FontChooser.ShowEffects = True
        FontChooser.ShowHelp = False
        If FontChooser.ShowDialog <> System.Windows.Forms.DialogResult.OK Then
            ' Do nothing.
        Else
            LogoTextName = FontChooser.Font.Name
            LogoTextSize = FontChooser.Font.Size
            LogoTextStyle = FontChooser.Font.Style
            Dim DifColor As Boolean = True
            ' The nested Selects compare R, then G, then B, and alpha is ignored. Only when all
            ' three match is DifColor false, and LogoTextColor is then left untouched.
            Select Case OldColor.Color.R
                Case FontChooser.Color.R
                    Select Case OldColor.Color.G
                        Case FontChooser.Color.G
                            Select Case OldColor.Color.B
                                Case FontChooser.Color.B
                                    DifColor = False
                            End Select
                    End Select
            End Select
            If DifColor = False Then
            Else
                LogoTextColor.Color = FontChooser.Color
            End If
            Label1.Text = FontChooser.Font.Name & "  " & FontChooser.Font.Size & " pt"
            ' Marks the settings as changed and fires frmMain.TmTech after 10 ms. The other edit
            ' handlers here do the same.
            ChangesOf = True
            frmMain.TmTech.Interval = 10
            frmMain.TmTech.Enabled = True
        End If
        FontChooser.Dispose()
        OldColor.Dispose()
        OldFont.Dispose()
    End Sub

    Private Sub bAccept_Click(sender As Object, e As System.EventArgs) Handles bAccept.Click
        On Error Resume Next

        LogoInfoA = TXLA.Text
        LogoInfoB = TXLB.Text
        LogoInfoC = TXLC.Text
        LogoInfoD = TXLD.Text
        ' Pipe characters are removed from each line, so "A|B" is stored as "AB".
        LogoInfoA = Replace(LogoInfoA, "|", "")
        LogoInfoB = Replace(LogoInfoB, "|", "")
        LogoInfoC = Replace(LogoInfoC, "|", "")
        LogoInfoD = Replace(LogoInfoD, "|", "")

        Select Case CHLI.Checked
            Case True

                LogoImage = "1"

            Case False

                ' When CHLI is unchecked, a LogoImage longer than five characters is kept as image
                ' data. A short value such as "1" becomes "0".
                Select Case Len(LogoImage)
                    Case Is > 5
                        ' Do nothing
                    Case Else
                        LogoImage = "0"
                End Select

        End Select

        ChangesOf = True
        frmMain.TmTech.Interval = 10
        frmMain.TmTech.Enabled = True

        Me.Close()

    End Sub

    Private Sub bClose_Click(sender As Object, e As System.EventArgs) Handles bClose.Click
        On Error Resume Next
        Me.Close()
    End Sub

    Private Sub DefaultSettingsToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles DefaultSettingsToolStripMenuItem.Click
        On Error Resume Next
        ' LogoDefaultSettings resets the shared values, and GetLogoInfo then reloads the controls
        ' from them.
        LogoDefaultSettings()
        Call GetLogoInfo()
        ChangesOf = True
        frmMain.TmTech.Interval = 10
        frmMain.TmTech.Enabled = True
    End Sub

    Private Sub bImage_Click(sender As System.Object, e As System.EventArgs) Handles bImage.Click
        On Error Resume Next
        OpenOfImage(ImageFileName)
    End Sub

    Private Sub OpenOfImage(ByVal FileName As String)
        On Error Resume Next

        Dim FileNameOnly As String = System.IO.Path.GetFileName(FileName)
        ' Drops the last four characters to get the base name, so "logo.png" becomes "logo".
        FileNameOnly = Strings.Left(FileNameOnly, Len(FileNameOnly) - 4)
        Dim OpenFileDialog00 As New OpenFileDialog
        With OpenFileDialog00
            .CheckFileExists = True
            .CheckPathExists = True
            .Filter = "Image Files|*.ico;*.jpg;*.gif;*.bmp;*.png;*.jpeg;*.tif;*.wmf;*.emf;*.exif"
            ' If the previous file still exists, the dialog opens in its folder with its base name
            ' filled in. Otherwise it opens on the desktop with no name.
            Select Case System.IO.File.Exists(FileName)
                Case True
                    .InitialDirectory = System.IO.Path.GetDirectoryName(FileName)
                    .FileName = FileNameOnly
                Case False
                    .InitialDirectory = System.Environment.GetFolderPath(Environment.SpecialFolder.Desktop)
                    .FileName = ""
            End Select
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                System.Windows.Forms.Application.DoEvents()
                ImageFileName = .FileName
                Dim Bitmap0 As New Bitmap(ImageFileName)
                ' The extension is taken after the last dot and lowercased. For "wmf", the first
                ' bitmap is disposed and replaced by one rendered from a Metafile.
                Select Case ImageFileName.Substring(ImageFileName.LastIndexOf(".") + 1).ToLower
                    Case "wmf"
                        Dim Meta0 As New System.Drawing.Imaging.Metafile(ImageFileName)
                        If Bitmap0 IsNot Nothing Then Bitmap0.Dispose()
                        Bitmap0 = New Bitmap(Meta0)
                        If Meta0 IsNot Nothing Then Meta0.Dispose()
                    Case Else
                        ' Do nothing
                End Select
                ' Scales the image to 32×32 whatever its aspect ratio; a 64×32 image is squeezed
                ' horizontally.
                Dim OriginalImage As New Bitmap(Bitmap0, 32, 32)
                If Bitmap0 IsNot Nothing Then Bitmap0.Dispose()
                If OriginalImage Is Nothing Then
                    OpenFileDialog00.Dispose()
                    Exit Sub
                End If
                ' The thumbnail is saved as PNG to a fixed temp file, deleted first if it already
                ' exists. ImageGetStream reads that file back into the string stored in LogoImage,
                ' and the preview is decoded from that string.
                Dim TempImageFileName As String = System.IO.Path.Combine(System.IO.Path.GetTempPath, "XCDGFT.dat")
                If System.IO.File.Exists(TempImageFileName) = True Then
                    Call System.IO.File.Delete(TempImageFileName)
                End If
                OriginalImage.Save(TempImageFileName, System.Drawing.Imaging.ImageFormat.Png)
                OriginalImage.Dispose()
                Dim ImageStreamOpen As String = ImageGetStream(TempImageFileName, System.Drawing.Imaging.ImageFormat.Png)
                LogoImage = ImageStreamOpen
                PictureBox1.Image = ImageSetStream(LogoImage, 32, 32, False)
                ' Unchecking CHLI also runs CHLI_CheckedChanged, but the new LogoImage is longer
                ' than five characters, so it is kept.
                CHLI.Checked = False
                ChangesOf = True
                frmMain.TmTech.Interval = 10
                frmMain.TmTech.Enabled = True
                System.Windows.Forms.Application.DoEvents()
            End If
        End With
        OpenFileDialog00.Dispose()
    End Sub

    Private Sub COTM_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles COTM.SelectedIndexChanged
        On Error Resume Next
        If Me.Visible = True Then
            If ChangeIndex <> 0 Then
                ' Val turns "7" into 7, so ImplanteCode becomes 7. Text outside 1 to 15 gives 0.
                Select Case Val(COTM.Text)
                    Case 1 To 15
                        ImplanteCode = COTM.Text
                    Case Else
                        ImplanteCode = 0
                End Select
                ' The I10300A entry always maps to 0, even if Val of its text falls within 1 to
                ' 15.
                Select Case COTM.Text
                    Case mLang.I10300A
                        ImplanteCode = 0
                End Select
                ChangesOf = True
                frmMain.TmTech.Interval = 10
                frmMain.TmTech.Enabled = True
            End If
        End If
    End Sub

    Private Sub CHLI_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CHLI.CheckedChanged
        On Error Resume Next
        ' Acts only once loading has finished and the form is showing.
        If Me.Visible = True Then
            If ChangeIndex <> 0 Then
                Select Case CHLI.Checked
                    Case True
                        LogoImage = "1"
                    Case False
                        ' Same rule as bAccept: a long LogoImage survives unchecking, and anything
                        ' short becomes "0".
                        Select Case Len(LogoImage)
                            Case Is > 5
                                ' Do nothing.
                            Case Else
                                LogoImage = "0"
                        End Select
                End Select
                ChangesOf = True
                frmMain.TmTech.Interval = 10
                frmMain.TmTech.Enabled = True
            End If
        End If
    End Sub

End Class
