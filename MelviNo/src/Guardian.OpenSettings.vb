' Loads the saved user settings from a text file in the data folder and pushes each stored value
' into module fields and controls on frmMain, then refreshes the main form from them. The
' recent-files list is read first, and the data folder is created if it is missing. Each line of
' the file holds one key and value, is matched case-insensitively against a fixed set of keys, and
' is converted implicitly to the target's type. Error handling is switched to resume-next, so a
' malformed line or failed conversion drops only the failing statement and reading carries on.
' With no settings file, a small set of ruler, page, edge and menu defaults is applied instead.
Imports System.Drawing.Drawing2D
Imports System.IO
Imports System.Reflection
Imports System.Text
Imports System.Xml.XPath
Imports System.Security.Cryptography

Partial Module Guardian

    Public Sub OpenSettings()
        ' Always True; it serves as the case label below, so "Case Kend" is the branch taken when
        ' the tested value is True.
        Dim Kend As Boolean = True

        ' From here on, any run-time error skips only the statement that raised it and execution
        ' continues with the next one. A missing value, a bad number or an absent control
        ' therefore never stops the load, but it also means a partly failed case can still run its
        ' later statements.
        On Error Resume Next
        ' Load Settings
        Cursor.Current = Cursors.WaitCursor
        ' The recent files are kept next to the settings and read with them.
        RecentOpen()

        ' The data folder, with doubled separators collapsed.
        Dim dir$ = RecentFolder()
        ' Creating the folder before the settings file is looked up means the data folder exists
        ' after this call even on a first run with no file.
        If Not Directory.Exists(dir$) Then
            Directory.CreateDirectory(dir$)
        Else

        End If

        Dim Temp As String = Path.GetTempPath() & "\XZB1V2.dat"
        ' The settings file is named Settings.txt and sits inside the data folder returned by
        ' RecentFolder.
        Dim SetFile As String = dir$ & "\Settings.txt"
        SetFile = CollapsePath(SetFile)

        Dim Content As String
        ' Chooses between reading the file (it exists) and applying built-in defaults (it does
        ' not).
        Select Case File.Exists(SetFile)
            Case Kend
                ' These four values are set before the file is parsed, so they act as defaults
                ' that a matching key in the file overrides; a file without, say, a WatermarkText
                ' line keeps the language text assigned here.
                ShowHelpInterface = True
                frmMain.PageWorkShow(1)
                WatermarkGenerelt = False
                WatermarkText = mLang.WA1070A

                ' Read-only access with FileShare.Read lets other readers open the file at the
                ' same time while it is read here.
                Using oStream As New System.IO.FileStream(SetFile, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.Read, 4096, IO.FileOptions.None)

                    Using oReader As New System.IO.StreamReader(oStream, System.Text.Encoding.UTF8)
                        oStream.Seek(0, System.IO.SeekOrigin.Begin)
                        ' The whole file is read into one string as UTF-8 and split into lines
                        ' afterwards.
                        Content = oReader.ReadToEnd()
                        oReader.Close()
                    End Using

                    oStream.Close()

                End Using

                ' An empty file returns at once, before the form refresh below and before Content,
                ' ChangesOf and the cursor are reset at the end of this method.
                If Content = "" Then Exit Sub
                ' Lines are split on CR LF only, so a file saved with bare LF line breaks is seen
                ' as a single line and only its first key is applied.
                Dim Text() As String = Split(Content, vbNewLine)

                ' Each line is handled on its own; when a key occurs more than once, the later
                ' line overwrites what the earlier one set for plain assignments.
                For n As Long = 0 To UBound(Text)

                    ' A line has the form Key<Value>value</Value>. For example
                    ' "GridWidth<Value>10</Value>" splits here to Data(0) = "GridWidth<Value>10",
                    ' and anything after the closing tag is dropped.
                    Dim Data() As String = Split(Text(n), "</Value>")
                    ' Continuing the example, SubData(0) = "GridWidth" is the key and SubData(1) =
                    ' "10" is the value. A line with no <Value> tag has no SubData(1), so its
                    ' assignment raises an error that resume-next skips.
                    Dim SubData() As String = Split(Data(0), "<Value>")

                    ' Both the key and every case label are lower-cased, so "gridwidth" and
                    ' "GridWidth" match alike; a blank line yields an empty key and matches no
                    ' case.
                    Select Case LCase(SubData(0))
                        Case LCase("WindowPosition")

                            frmMain.WindowsSizing = SubData(1)
                        Case LCase("ToolTipIndex")

                            ToolTipIndex = SubData(1)
                        Case LCase("WizardShow")

                            WizardShow = SubData(1)
                        Case LCase("UpdateDeniedFunction")
                            UpdateDeniedFunction = SubData(1)
                        Case LCase("ClipartImageColor")
                            Dim clrsplit() As String = Split(SubData(1), ",")
                            ' The value holds four comma-separated numbers in the order alpha,
                            ' red, green, blue, e.g. "255,0,0,0" for opaque black.
                            ClipartImageColor = New Pen(Color.FromArgb(clrsplit(0), clrsplit(1), clrsplit(2), clrsplit(3)))
                        Case LCase("ClipartCategoryIndex")
                            ClipartCategoryIndex = SubData(1)
                        Case LCase("ClipartCategorySizeIndex")
                            ClipartCategorySizeIndex = SubData(1)
                        Case LCase("ClipartCategorySizeWidth")
                            ClipartCategorySizeWidth = SubData(1)
                        Case LCase("ClipartCategorySizeHeight")
                            ClipartCategorySizeHeight = SubData(1)

                        Case LCase("ColumnSettings")
                            frmMain.ColumnSettings = SubData(1)
                        Case LCase("DesignTextFileName")
                            DesignTextFileName = SubData(1)
                        Case LCase("ScanOutputDirectory")
                            ScanOutputDirectory = SubData(1)
                        Case LCase("ScanOutputCount")
                            ScanOutputCount = SubData(1)

                        Case LCase("ColorDialogHeight")
                            ColorDialogHeight = SubData(1)
                        Case LCase("ShapeDialogHeight")
                            ShapeDialogHeight = SubData(1)

                        Case LCase("ColorDialogBouns")
                            Dim Val() As String = Split(SubData(1), ",")
                            ' Only the saved X and Y are kept; width and height are fixed at zero,
                            ' because after the loop only Left and Top of these rectangles are
                            ' used to place the four panels.
                            ColorDialogBouns = New Rectangle(Val(0), Val(1), 0, 0)
                        Case LCase("ShapeDialogBouns")
                            Dim Val() As String = Split(SubData(1), ",")
                            ShapeDialogBouns = New Rectangle(Val(0), Val(1), 0, 0)
                        Case LCase("ImageDialogBouns")
                            Dim Val() As String = Split(SubData(1), ",")
                            ImageDialogBouns = New Rectangle(Val(0), Val(1), 0, 0)
                        Case LCase("ColourDialogBouns")
                            Dim Val() As String = Split(SubData(1), ",")
                            ColourDialogBouns = New Rectangle(Val(0), Val(1), 0, 0)

                        Case LCase("ColorDialogShow")
                            ' The same Boolean text drives both the panel's visibility and the
                            ' check mark of its menu item, so the two start in agreement.
                            frmMain.PNSS.Visible = SubData(1)
                            frmMain.MoreColorsToolStripMenuItem.Checked = SubData(1)
                        Case LCase("ShapeDialogShow")
                            frmMain.PNSD.Visible = SubData(1)
                            frmMain.RawShapesToolStripMenuItem.Checked = SubData(1)
                        Case LCase("ImageDialogShow")
                            frmMain.PNIM.Visible = SubData(1)
                            frmMain.ImageToolboxToolStripMenuItem.Checked = SubData(1)
                        Case LCase("ColourDialogShow")
                            frmMain.PNCL.Visible = SubData(1)
                            frmMain.ColorToolboxToolStripMenuItem.Checked = SubData(1)
                        Case LCase("OpenInSameWindow")
                            OpenInSameWindow = SubData(1)
                        Case LCase("AccountCount")
                            AccountCount = SubData(1)
                        Case LCase("MenuSystemCode")
                            frmMain.MenuSystemCode = SubData(1)
                        Case LCase("LastInputfile")
                            LastInputfile = SubData(1)
                        Case LCase("LanguagesFile")
                            mLang.LanguagesFile = SubData(1)
                        Case LCase("LanguagesAuto")
                            mLang.LanguagesAuto = SubData(1)
                        Case LCase("HelpInterface")
                            ShowHelpInterface = SubData(1)
                        Case LCase("AutoCheckUpdates")
                            AutoCheckForUpdates = SubData(1)
                        Case LCase("AutoSaveProject")
                            AutoSaveProject = SubData(1)
                        Case LCase("ImageFilter")
                            frmMain.ImageFilter = SubData(1)
                        Case LCase("ImageFileName")
                            frmMain.ImageFileName = SubData(1)

                        Case LCase("PrinterIncludeCanvas")
                            frmMain.IncludeCanvasEdgeToolStripMenuItem.Checked = SubData(1)
                        Case LCase("PrinterIncludeEdge")
                            frmMain.IncludeEdgeFrameToolStripMenuItem.Checked = SubData(1)
                        Case LCase("PrinterIncludeGrid")
                            frmMain.IncludeImageGridToolStripMenuItem.Checked = SubData(1)
                        Case LCase("PrintOnlyInsideFrame")
                            frmMain.PrintOnlyInsideFrameToolStripMenuItem.Checked = SubData(1)

                        Case LCase("TextRoundedCorners")
                            frmMain.DrawRoundedCornersToolStripMenuItem.Checked = SubData(1)

                        ' The value is "x,y", split into the horizontal and vertical print
                        ' calibration offsets.
                        Case LCase("PrinterPrintCalibration")
                            Dim Val() As String = Split(SubData(1), ",")
                            PrintCalibrationX = Val(0)
                            PrintCalibrationY = Val(1)

                        Case LCase("FontName")
                            frmMain.TextName = SubData(1)
                            ' The stored font name is passed through CheckFontName before it is
                            ' kept, so the name used afterwards is whatever that function returns
                            ' for it.
                            frmMain.TextName = CheckFontName(frmMain.TextName)
                        Case LCase("TemplatesMenu")
                            TemplatesMenu = SubData(1)
                            ' A stored menu number below 1, including 0 or a negative value, is
                            ' raised to 1; larger values are kept unchanged.
                            Select Case TemplatesMenu
                                Case Is < 1
                                    TemplatesMenu = 1
                            End Select
                        Case LCase("TemplatesShowFilename")
                            TemplatesShowFilename = SubData(1)
                            ' Each template option is kept in a module field and mirrored to the
                            ' matching check mark on the UTemplates1 control.
                            frmMain.UTemplates1.ShowFilenameToolStripMenuItem.Checked = TemplatesShowFilename
                        Case LCase("TemplatesShowInGroups")
                            TemplatesShowInGroups = SubData(1)
                            frmMain.UTemplates1.ShowInGroupsToolStripMenuItem.Checked = TemplatesShowInGroups
                        Case LCase("TemplatesShowMediaImage")
                            TemplatesShowMediaImage = SubData(1)
                            frmMain.UTemplates1.ShowMediaImageToolStripMenuItem.Checked = TemplatesShowMediaImage
                        Case LCase("ShapesMenu")
                            ' The raw value text is handed to the shape control's ComposingSetup
                            ' unchanged.
                            frmMain.UShape1.ComposingSetup(SubData(1))
                        Case LCase("VariantStyle")
                            ' Three comma-separated parts: a style file path, a menu value and a
                            ' view value. From the path only the file name is kept, e.g.
                            ' "C:\x\Blue.txt" becomes "Blue.txt".
                            Dim SplitData() As String = Split(SubData(1), ",")
                            frmMain.UStyle1.VariantFile = IO.Path.GetFileName(SplitData(0))
                            frmMain.UStyle1.VariantMenu = SplitData(1)
                            frmMain.UStyle1.StyleView(SplitData(2))
                            frmMain.UStyle1.LoadStyle(frmMain.UStyle1.VariantFile, frmMain.UStyle1.VariantMenu, False)
                            ' UStyle2 receives only the view value; it reloads its style from its
                            ' own VariantFile and VariantMenu, not from the parts parsed on this
                            ' line.
                            frmMain.UStyle2.StyleView(SplitData(2))
                            frmMain.UStyle2.LoadStyle(frmMain.UStyle2.VariantFile, frmMain.UStyle2.VariantMenu, False)
                        Case LCase("RulerIndex")
                            ' The index is stored first and then passed to RulerShow, which works
                            ' from that stored index.
                            frmMain.RulerIndex = SubData(1)
                            frmMain.RulerShow(frmMain.RulerIndex)

                        Case LCase("ImageWidth")
                            frmMain.pDRAW.Width = SubData(1)
                        Case LCase("ImageHeight")
                            frmMain.pDRAW.Height = SubData(1)
                        Case LCase("GridInside")
                            ShowGridInsideEdge = SubData(1)
                        Case LCase("ShowGrid")
                            frmMain.CHSG.Checked = SubData(1)
                            ' The grid flag is copied from the check box to both grid menu items
                            ' so all three show the same state.
                            frmMain.ShowGridToolStripMenuItem.Checked = frmMain.CHSG.Checked
                            frmMain.ShowGridToolStripMenuItem1.Checked = frmMain.CHSG.Checked
                        Case LCase("Midpoint")
                            frmMain.CHSF.Checked = SubData(1)
                        Case LCase("Startpoint")
                            ShowShapeStartpoint = SubData(1)
                        Case LCase("ShowIndex")
                            ShowShapeIndex = SubData(1)
                        Case LCase("ShowCorners")
                            ' The value is "flag,number": the first part switches corner display,
                            ' the second is kept as its accompanying value.
                            Dim Val() As String = Split(SubData(1), ",")
                            ShowShapeCorners = Val(0)
                            ShowShapeCornersVal = Val(1)

                        Case LCase("EdgeIndex")
                            ' The stored edge index is applied through EdgeSet rather than
                            ' assigned to a field directly.
                            EdgeSet(SubData(1))

                        Case LCase("ShowEdge")
                            frmMain.CHDE.Checked = SubData(1)
                        Case LCase("TextboxGrabpoint")
                            frmMain.ShowTextboxGrabpointToolStripMenuItem.Checked = SubData(1)

                        Case LCase("GridWidth")
                            GridWidth = SubData(1)
                            ' The grid width is mirrored into the TGRD text box.
                            frmMain.TGRD.Text = GridWidth
                        Case LCase("TransparentImage")
                            ' One transparency flag is copied to four menu items: two on frmMain
                            ' and one on each style control.
                            SaveAsTransparent = SubData(1)
                            frmMain.SaveAsTransparentToolStripMenuItem.Checked = SaveAsTransparent
                            frmMain.TransparentBackgroundToolStripMenuItem.Checked = SaveAsTransparent
                            frmMain.UStyle1.TransparentBackgroundToolStripMenuItem.Checked = frmMain.SaveAsTransparentToolStripMenuItem.Checked
                            frmMain.UStyle2.TransparentBackgroundToolStripMenuItem.Checked = frmMain.SaveAsTransparentToolStripMenuItem.Checked

                        Case LCase("OutputResolution")
                            ' Unlike the other paired values, the horizontal and vertical output
                            ' resolutions are separated by "|", e.g. "300|300".
                            Dim R() As String = Split(SubData(1), "|")
                            DPISaveImageW = R(0)
                            DPISaveImageH = R(1)
                        Case LCase("NoDeleteAsk")
                            DoNotAskDelete = SubData(1)

                        Case LCase("AlignmentAutoSelected")
                            frmMain.AlignmentAutoSelectedToolStripMenuItem.Checked = SubData(1)
                        Case LCase("FreehandPointGridfit")
                            frmMain.UShape1.FreehandGridfitToolStripMenuItem.Checked = SubData(1)

                        Case LCase("FreehandShowDistance")
                            frmMain.UShape1.FreehandShowDistanceToolStripMenuItem.Checked = SubData(1)

                        Case LCase("CloneSettings")
                            frmMain.CloneSettings = SubData(1)
                        Case LCase("ThemeColor")
                            Dim R() As String = Split(SubData(1), ",")
                            ' The colour is built from four ARGB numbers. Both panels get the same
                            ' back colour.
                            frmMain.OU10.BackColor = Color.FromArgb(R(0), R(1), R(2), R(3))
                            frmMain.PBCP.BackColor = frmMain.OU10.BackColor
                        Case LCase("ThemesIndex")
                            frmMain.ThemesIndex = SubData(1)

                        Case LCase("ColorPalette")
                            Dim FN$
                            ' Only the file name of the stored palette is kept, and it is looked
                            ' up in the Palette folder under the application's startup path.
                            FN$ = IO.Path.GetFileName(SubData(1))
                            frmMain.PaletteFile = Application.StartupPath & "\Palette\" & FN$
                            ' When that palette file is not present, the path falls back to
                            ' Default.txt in the same folder; whichever path results is opened
                            ' just below.
                            If File.Exists(frmMain.PaletteFile) Then

                            Else
                                frmMain.PaletteFile = Application.StartupPath & "\Palette\Default.txt"
                            End If
                            frmMain.PaletteOpen(frmMain.PaletteFile)

                        Case LCase("GridColor")
                            Dim R() As String = Split(SubData(1), ",")
                            ' Grid and edge colours use four numbers (alpha, red, green, blue) and
                            ' produce a pen of default width.
                            frmMain.GridColor = New Pen(Color.FromArgb(R(0), R(1), R(2), R(3)))
                        Case LCase("EdgeColor")
                            Dim R() As String = Split(SubData(1), ",")
                            frmMain.EdgeColor = New Pen(Color.FromArgb(R(0), R(1), R(2), R(3)))

                        Case LCase("ColorIndex0")
                            ' The ColorIndex, BackColorPage, calendar and watermark colours use
                            ' five numbers: pen width first, then alpha, red, green, blue.
                            ' "2,255,255,0,0" gives a pen of width 2 in opaque red.
                            Dim R() As String = Split(SubData(1), ",")
                            ' ColorIndex0 to ColorIndex13 fill the fourteen colour pens aColor to
                            ' nColor on frmMain in order.
                            Dim X1 As Pen = New Pen(Color.FromArgb(R(1), R(2), R(3), R(4)), R(0))
                            If X1 IsNot Nothing Then frmMain.aColor = X1
                        Case LCase("ColorIndex1")
                            Dim R() As String = Split(SubData(1), ",")
                            Dim X2 As Pen = New Pen(Color.FromArgb(R(1), R(2), R(3), R(4)), R(0))
                            If X2 IsNot Nothing Then frmMain.bColor = X2
                        Case LCase("ColorIndex2")
                            Dim R() As String = Split(SubData(1), ",")
                            Dim X3 As Pen = New Pen(Color.FromArgb(R(1), R(2), R(3), R(4)), R(0))
                            If X3 IsNot Nothing Then frmMain.cColor = X3
                        Case LCase("ColorIndex3")
                            Dim R() As String = Split(SubData(1), ",")
                            Dim X4 As Pen = New Pen(Color.FromArgb(R(1), R(2), R(3), R(4)), R(0))
                            If X4 IsNot Nothing Then frmMain.dColor = X4
                        Case LCase("ColorIndex4")
                            Dim R() As String = Split(SubData(1), ",")
                            Dim X5 As Pen = New Pen(Color.FromArgb(R(1), R(2), R(3), R(4)), R(0))
                            If X5 IsNot Nothing Then frmMain.eColor = X5
                        Case LCase("ColorIndex5")
                            Dim R() As String = Split(SubData(1), ",")
                            Dim X6 As Pen = New Pen(Color.FromArgb(R(1), R(2), R(3), R(4)), R(0))
                            If X6 IsNot Nothing Then frmMain.fColor = X6
                        Case LCase("ColorIndex6")
                            Dim R() As String = Split(SubData(1), ",")
                            Dim X7 As Pen = New Pen(Color.FromArgb(R(1), R(2), R(3), R(4)), R(0))
                            If X7 IsNot Nothing Then frmMain.gColor = X7
                        Case LCase("ColorIndex7")
                            Dim R() As String = Split(SubData(1), ",")
                            Dim X8 As Pen = New Pen(Color.FromArgb(R(1), R(2), R(3), R(4)), R(0))
                            If X8 IsNot Nothing Then frmMain.hColor = X8
                        Case LCase("ColorIndex8")
                            Dim R() As String = Split(SubData(1), ",")
                            Dim X9 As Pen = New Pen(Color.FromArgb(R(1), R(2), R(3), R(4)), R(0))
                            If X9 IsNot Nothing Then frmMain.iColor = X9
                        Case LCase("ColorIndex9")
                            Dim R() As String = Split(SubData(1), ",")
                            Dim X10 As Pen = New Pen(Color.FromArgb(R(1), R(2), R(3), R(4)), R(0))
                            If X10 IsNot Nothing Then frmMain.jColor = X10
                        Case LCase("ColorIndex10")
                            Dim R() As String = Split(SubData(1), ",")
                            Dim X11 As Pen = New Pen(Color.FromArgb(R(1), R(2), R(3), R(4)), R(0))
                            If X11 IsNot Nothing Then frmMain.kColor = X11
                        Case LCase("ColorIndex11")
                            Dim R() As String = Split(SubData(1), ",")
                            Dim X12 As Pen = New Pen(Color.FromArgb(R(1), R(2), R(3), R(4)), R(0))
                            If X12 IsNot Nothing Then frmMain.lColor = X12
                        Case LCase("ColorIndex12")
                            Dim R() As String = Split(SubData(1), ",")
                            Dim X13 As Pen = New Pen(Color.FromArgb(R(1), R(2), R(3), R(4)), R(0))
                            If X13 IsNot Nothing Then frmMain.mColor = X13
                        Case LCase("ColorIndex13")
                            Dim R() As String = Split(SubData(1), ",")
                            Dim X14 As Pen = New Pen(Color.FromArgb(R(1), R(2), R(3), R(4)), R(0))
                            If X14 IsNot Nothing Then frmMain.nColor = X14
                        Case LCase("ColorIndex14")
                            Dim R() As String = Split(SubData(1), ",")
                            ' ColorIndex14 writes the same field as the BackColorPage1 key, so
                            ' when both are present the one on the later line wins.
                            Dim X15 As Pen = New Pen(Color.FromArgb(R(1), R(2), R(3), R(4)), R(0))
                            If X15 IsNot Nothing Then BackColorPage1 = X15

                        Case LCase("BackColorPage1")
                            Dim R() As String = Split(SubData(1), ",")
                            ' The six page background pens are replaced outright by new pens built
                            ' from the stored width and colour.
                            Dim X15 As Pen = New Pen(Color.FromArgb(R(1), R(2), R(3), R(4)), R(0))
                            BackColorPage1 = X15
                        Case LCase("BackColorPage2")
                            Dim R() As String = Split(SubData(1), ",")
                            Dim X16 As Pen = New Pen(Color.FromArgb(R(1), R(2), R(3), R(4)), R(0))
                            BackColorPage2 = X16
                        Case LCase("BackColorPage3")
                            Dim R() As String = Split(SubData(1), ",")
                            Dim X17 As Pen = New Pen(Color.FromArgb(R(1), R(2), R(3), R(4)), R(0))
                            BackColorPage3 = X17
                        Case LCase("BackColorPage4")
                            Dim R() As String = Split(SubData(1), ",")
                            Dim X18 As Pen = New Pen(Color.FromArgb(R(1), R(2), R(3), R(4)), R(0))
                            BackColorPage4 = X18
                        Case LCase("BackColorPage5")
                            Dim R() As String = Split(SubData(1), ",")
                            Dim X19 As Pen = New Pen(Color.FromArgb(R(1), R(2), R(3), R(4)), R(0))
                            BackColorPage5 = X19
                        Case LCase("BackColorPage6")
                            Dim R() As String = Split(SubData(1), ",")
                            Dim X20 As Pen = New Pen(Color.FromArgb(R(1), R(2), R(3), R(4)), R(0))
                            BackColorPage6 = X20

                        ' The calendar text and display options below are plain assignments to
                        ' module fields, converted from the value text.
                        Case LCase("CalendarTextName")
                            CalendarTextName = SubData(1)
                        Case LCase("CalendarTextSize")
                            CalendarTextSize = SubData(1)
                        Case LCase("CalendarTextStyle")
                            CalendarTextStyle = SubData(1)
                        Case LCase("CalendarTransparent")
                            CalendarTransparent = SubData(1)
                        Case LCase("CalendarShowToday")
                            CalendarShowToday = SubData(1)
                        Case LCase("CalendarShowYear")
                            CalendarShowYear = SubData(1)
                        Case LCase("CalendarShowMonth")
                            CalendarShowMonth = SubData(1)
                        Case LCase("CalendarShowWeek")
                            CalendarShowWeek = SubData(1)
                        Case LCase("CalendarImagePath")
                            CalendarImagePath = SubData(1)
                        Case LCase("CalendarTextYear")
                            CalendarTextYear = SubData(1)
                        Case LCase("CalendarSquadBloks")
                            CalendarSquadBloks = SubData(1)
                        Case LCase("CalendarRoundBloks")
                            CalendarRoundBloks = SubData(1)

                        Case LCase("CalendarBackColor")
                            ' For the calendar colours only the colour is copied into the existing
                            ' pen object, which is therefore required to exist already; the stored
                            ' width is parsed but not kept, and the temporary pen is disposed
                            ' right after.
                            Dim R() As String = Split(SubData(1), ",")
                            Dim X21 As Pen = New Pen(Color.FromArgb(R(1), R(2), R(3), R(4)), R(0))
                            CalendarBackColor.Color = X21.Color
                            X21.Dispose()
                        Case LCase("CalendarBlockColor")
                            Dim R() As String = Split(SubData(1), ",")
                            Dim X22 As Pen = New Pen(Color.FromArgb(R(1), R(2), R(3), R(4)), R(0))
                            CalendarBlockColor.Color = X22.Color
                            X22.Dispose()
                        Case LCase("CalendarYearColor")
                            Dim R() As String = Split(SubData(1), ",")
                            Dim X23 As Pen = New Pen(Color.FromArgb(R(1), R(2), R(3), R(4)), R(0))
                            CalendarYearColor.Color = X23.Color
                            X23.Dispose()

                        Case LCase("CalendarDayColor")
                            Dim R() As String = Split(SubData(1), ",")
                            Dim X24 As Pen = New Pen(Color.FromArgb(R(1), R(2), R(3), R(4)), R(0))
                            CalendarDayColor.Color = X24.Color
                            X24.Dispose()
                        Case LCase("CalendarDateColor")
                            Dim R() As String = Split(SubData(1), ",")
                            Dim X25 As Pen = New Pen(Color.FromArgb(R(1), R(2), R(3), R(4)), R(0))
                            CalendarDateColor.Color = X25.Color
                            X25.Dispose()
                        Case LCase("CalendarBoardStyle")
                            CalendarBoardStyle = SubData(1)

                        Case LCase("WatermarkGenerelt")
                            WatermarkGenerelt = SubData(1)
                        Case LCase("WatermarkText")
                            WatermarkText = SubData(1)
                        Case LCase("WatermarkColor")
                            Dim R() As String = Split(SubData(1), ",")
                            ' Unlike the calendar colours, the watermark pen is kept whole, width
                            ' included.
                            Dim XZ As Pen = New Pen(Color.FromArgb(R(1), R(2), R(3), R(4)), R(0))
                            WatermarkColor = XZ
                        Case LCase("WatermarkCode")
                            WatermarkCode = SubData(1)

                    End Select

                Next

                ' After all lines are read, the primary colour aColor is shown in the alpha, red,
                ' green and blue labels and scroll controls, so they reflect the loaded value
                ' rather than earlier ones.
                frmMain.LCOA.Text = frmMain.aColor.Color.A
                frmMain.LCOR.Text = frmMain.aColor.Color.R
                frmMain.LCOG.Text = frmMain.aColor.Color.G
                frmMain.LCOB.Text = frmMain.aColor.Color.B
                frmMain.UCOR.ScrollSet = frmMain.aColor.Color.R
                frmMain.UCOG.ScrollSet = frmMain.aColor.Color.G
                frmMain.UCOB.ScrollSet = frmMain.aColor.Color.B
                frmMain.UCOA.ScrollSet = frmMain.aColor.Color.A
                ' The swatches show aColor through fColor; the remaining colour pens are stored
                ' above but not drawn here.
                frmMain.PCOX.BackColor = frmMain.aColor.Color
                frmMain.PCOA.BackColor = frmMain.aColor.Color
                frmMain.PCOB.BackColor = frmMain.bColor.Color
                frmMain.PCOC.BackColor = frmMain.cColor.Color
                frmMain.PCOD.BackColor = frmMain.dColor.Color
                frmMain.PCOE.BackColor = frmMain.eColor.Color
                frmMain.PCOF.BackColor = frmMain.fColor.Color

                ' The background is reset on every load: automatic mode, no bitmap, and zero
                ' position and size, independent of anything in the file.
                BackgroundAuto = True
                BackgroundBitmap = Nothing
                BackgroundX = 0
                BackgroundY = 0
                BackgroundH = 0
                BackgroundW = 0

                ' The form refresh runs after every value is in place: paper first, then the menu
                ' slide for the loaded menu code, graphics, colours, and finally a repaint of the
                ' whole form.
                frmMain.PaperUpdate()
                frmMain.MenuSystemSlide(frmMain.MenuSystemCode)
                frmMain.GraphicsUpdate()
                frmMain.ColorInvalidate()
                frmMain.Invalidate()

                ' The four tool panels are moved to the saved positions; when a bounds key was
                ' absent, they go to whatever position those fields already held.
                frmMain.PNSS.Left = ColorDialogBouns.Left
                frmMain.PNSS.Top = ColorDialogBouns.Top
                frmMain.PNSD.Left = ShapeDialogBouns.Left
                frmMain.PNSD.Top = ShapeDialogBouns.Top
                frmMain.PNIM.Left = ImageDialogBouns.Left
                frmMain.PNIM.Top = ImageDialogBouns.Top
                frmMain.PNCL.Left = ColourDialogBouns.Left
                frmMain.PNCL.Top = ColourDialogBouns.Top

                ' The watermark indicator shows an icon image when the watermark flag is True and
                ' is cleared otherwise.
                Select Case WatermarkGenerelt
                    Case Kend
                        frmMain.PCWRT.Image = My.Resources.XF02A.ToBitmap
                    Case Else
                        frmMain.PCWRT.Image = Nothing
                End Select

            ' With no settings file, only the ruler, page, edge and menu defaults are applied. No
            ' file is written here.
            Case Else
                ' The edge is set from EdgeName rather than from a stored index.
                EdgeSet(EdgeName)
                ' Set default Menu
                frmMain.RulerIndex = 1
                ' Ruler 1, work page 1 and menu code 1 are the starting state on a first run; each
                ' index is stored before the routine that shows it is called.
                frmMain.RulerShow(frmMain.RulerIndex)
                frmMain.PageWorkShow(1)

                frmMain.MenuSystemCode = 1
                frmMain.MenuSystemSlide(frmMain.MenuSystemCode)
        End Select

        ' Content is cleared on both paths once loading is complete.
        Content = ""

        ' ChangesOf is set to False after either path, together with restoring the default cursor.
        ChangesOf = False
        Cursor.Current = Cursors.Default
    End Sub


End Module
