' Writes the program's user settings to a Settings.txt file in the folder that RecentFolder
' returns. SaveSettings reads module-level fields plus controls and menu items on frmMain, and
' formats each value as one Name<Value>text</Value> line under a [Settings] header. It then writes
' the whole text to a .tmp file beside the target and swaps that file in. It uses File.Replace, or
' File.Move when no settings file exists yet. CollapsePath repairs the doubled backslash that
' appears when a file name is joined to a folder path that already ends in a separator.
Imports System.IO

Partial Module Guardian


#Region "Settings Layer"
    ''' <summary>
    ''' Collapses doubled backslashes in a path, keeping the leading \\ of a data folder on a
    ''' network share.
    ''' </summary>
    Public Function CollapsePath(ByVal PathOf As String) As String
        ' The first two characters are never changed, so a leading \\ survives, and every later
        ' pair becomes one backslash. For example, \\srv\share\\App\\Settings.txt becomes \\ plus
        ' srv\share\App\Settings.txt. Pairs are replaced left to right without overlap, so three
        ' backslashes in a row become two, not one. A string shorter than three characters comes
        ' back unchanged.
        Return Left(PathOf, 2) & Replace(Mid(PathOf, 3), "\\", "\")
    End Function

    ''' <summary>
    ''' Builds the entire settings text in memory first and touches the disk only afterwards. A
    ''' partly built text therefore never reaches the file. Each call rewrites the whole file, so an
    ''' entry that is left out here is missing from the saved file.
    ''' </summary>
    Public Sub SaveSettings()
        ' While the text is built, any statement that throws is skipped and the method continues.
        ' A failing property read only drops that one entry. A failed file write goes to the caller.
        On Error Resume Next
        ' The wait cursor is set before any work, so both the normal exit and the error handler
        ' must reset it.
        Cursor.Current = Cursors.WaitCursor
        ' RecentFolder gives the data folder with a trailing separator and any doubled backslash
        ' collapsed.
        Dim DataPath As String = RecentFolder()
        ' CreateDirectory also creates any missing parent folders. If it fails, Resume Next skips
        ' it, and the later FileStream open then fails inside the rethrowing handler instead.
        If Directory.Exists(DataPath) = True Then Else Directory.CreateDirectory(DataPath)
        Dim DataFile As String = Path.GetTempPath & "\" & "XZB1V2.dat"
        ' DataPath already ends in a separator, so this join produces a doubled backslash. For
        ' example, C:\Data\App\ becomes C:\Data\App\\Settings.txt, and CollapsePath on the next
        ' line turns it into C:\Data\App\Settings.txt.
        Dim SettingsFile As String = DataPath & "\" & "Settings.txt"
        SettingsFile = CollapsePath(SettingsFile)
        ' Despite its name, this is line-based text, not a well-formed XML document: there is no
        ' root element, and the <Value> tags are not paired with element names. Values are
        ' inserted as they stand, with no escaping.
        Dim XML As String = ""

        ' The text opens with an empty line, then the [Settings] header, then another empty line,
        ' before the first entry.
        XML &= vbCrLf

        XML &= "[Settings]" & vbCrLf
        XML &= vbCrLf

        ' Every entry has the same shape: the name, <Value>, the value text, </Value> and CRLF.
        ' CStr turns Booleans into True or False and formats numbers under the current culture.
        XML &= "WindowPosition<Value>" & CStr(frmMain.WindowsSizing) & "</Value>" & vbCrLf
        XML &= "ToolTipIndex<Value>" & CStr(ToolTipIndex) & "</Value>" & vbCrLf
        XML &= "WizardShow<Value>" & CStr(WizardShow) & "</Value>" & vbCrLf
        XML &= "UpdateDeniedFunction<Value>" & UpdateDeniedFunction & "</Value>" & vbCrLf
        ' An ARGB colour is stored as four comma-separated byte values in A, R, G, B order. For
        ' example, opaque red is written as 255,255,0,0.
        XML &= "ClipartImageColor<Value>" & CStr(ClipartImageColor.Color.A) & "," & CStr(ClipartImageColor.Color.R) & "," & CStr(ClipartImageColor.Color.G) & "," & CStr(ClipartImageColor.Color.B) & "</Value>" & vbCrLf
        XML &= "ClipartCategoryIndex<Value>" & CStr(ClipartCategoryIndex) & "</Value>" & vbCrLf
        XML &= "ClipartCategorySizeIndex<Value>" & CStr(ClipartCategorySizeIndex) & "</Value>" & vbCrLf
        XML &= "ClipartCategorySizeWidth<Value>" & CStr(ClipartCategorySizeWidth) & "</Value>" & vbCrLf
        XML &= "ClipartCategorySizeHeight<Value>" & CStr(ClipartCategorySizeHeight) & "</Value>" & vbCrLf
        XML &= "ColumnSettings<Value>" & frmMain.ColumnSettings & "</Value>" & vbCrLf
        XML &= "DesignTextFileName<Value>" & DesignTextFileName & "</Value>" & vbCrLf
        XML &= "ScanOutputDirectory<Value>" & ScanOutputDirectory & "</Value>" & vbCrLf
        XML &= "ScanOutputCount<Value>" & CStr(ScanOutputCount) & "</Value>" & vbCrLf
        ' Heights are written only for PNSS and PNSD. The four dialog Bouns entries that follow
        ' hold just Left and Top, separated by a comma.
        XML &= "ColorDialogHeight<Value>" & CStr(frmMain.PNSS.Height) & "</Value>" & vbCrLf
        XML &= "ShapeDialogHeight<Value>" & CStr(frmMain.PNSD.Height) & "</Value>" & vbCrLf
        XML &= "ColorDialogBouns<Value>" & CStr(frmMain.PNSS.Left) & "," & CStr(frmMain.PNSS.Top) & "</Value>" & vbCrLf
        XML &= "ShapeDialogBouns<Value>" & CStr(frmMain.PNSD.Left) & "," & CStr(frmMain.PNSD.Top) & "</Value>" & vbCrLf
        XML &= "ImageDialogBouns<Value>" & CStr(frmMain.PNIM.Left) & "," & CStr(frmMain.PNIM.Top) & "</Value>" & vbCrLf
        XML &= "ColourDialogBouns<Value>" & CStr(frmMain.PNCL.Left) & "," & CStr(frmMain.PNCL.Top) & "</Value>" & vbCrLf
        ' Visibility of each of the four panels is written as True or False.
        XML &= "ColorDialogShow<Value>" & CStr(frmMain.PNSS.Visible) & "</Value>" & vbCrLf
        XML &= "ShapeDialogShow<Value>" & CStr(frmMain.PNSD.Visible) & "</Value>" & vbCrLf
        XML &= "ImageDialogShow<Value>" & CStr(frmMain.PNIM.Visible) & "</Value>" & vbCrLf
        XML &= "ColourDialogShow<Value>" & CStr(frmMain.PNCL.Visible) & "</Value>" & vbCrLf
        XML &= "OpenInSameWindow<Value>" & CStr(OpenInSameWindow) & "</Value>" & vbCrLf
        XML &= "AccountCount<Value>" & CStr(AccountCount) & "</Value>" & vbCrLf

        XML &= "MenuSystemCode<Value>" & CStr(frmMain.MenuSystemCode) & "</Value>" & vbCrLf
        ' The LastInputfile entry takes its value from CommandFileName.
        XML &= "LastInputfile<Value>" & CommandFileName & "</Value>" & vbCrLf
        XML &= "LanguagesFile<Value>" & mLang.LanguagesFile & "</Value>" & vbCrLf
        XML &= "LanguagesAuto<Value>" & CStr(mLang.LanguagesAuto) & "</Value>" & vbCrLf
        XML &= "HelpInterface<Value>" & CStr(ShowHelpInterface) & "</Value>" & vbCrLf
        XML &= "AutoCheckUpdates<Value>" & CStr(AutoCheckForUpdates) & "</Value>" & vbCrLf
        XML &= "AutoSaveProject<Value>" & CStr(AutoSaveProject) & "</Value>" & vbCrLf
        XML &= "ImageFilter<Value>" & CStr(frmMain.ImageFilter) & "</Value>" & vbCrLf
        XML &= "ImageFileName<Value>" & frmMain.ImageFileName & "</Value>" & vbCrLf

        XML &= "PrinterIncludeCanvas<Value>" & CStr(frmMain.IncludeCanvasEdgeToolStripMenuItem.Checked) & "</Value>" & vbCrLf
        XML &= "PrinterIncludeEdge<Value>" & CStr(frmMain.IncludeEdgeFrameToolStripMenuItem.Checked) & "</Value>" & vbCrLf
        XML &= "PrinterIncludeGrid<Value>" & CStr(frmMain.IncludeImageGridToolStripMenuItem.Checked) & "</Value>" & vbCrLf
        XML &= "PrintOnlyInsideFrame<Value>" & CStr(frmMain.PrintOnlyInsideFrameToolStripMenuItem.Checked) & "</Value>" & vbCrLf
        XML &= "TextRoundedCorners<Value>" & CStr(frmMain.DrawRoundedCornersToolStripMenuItem.Checked) & "</Value>" & vbCrLf
        XML &= "PrinterPrintCalibration<Value>" & CStr(PrintCalibrationX) & "," & CStr(PrintCalibrationY) & "</Value>" & vbCrLf
        XML &= "FontName<Value>" & frmMain.TextName & "</Value>" & vbCrLf

        XML &= "TemplatesMenu<Value>" & CStr(TemplatesMenu) & "</Value>" & vbCrLf
        XML &= "TemplatesShowFilename<Value>" & CStr(TemplatesShowFilename) & "</Value>" & vbCrLf
        XML &= "TemplatesShowInGroups<Value>" & CStr(TemplatesShowInGroups) & "</Value>" & vbCrLf
        XML &= "TemplatesShowMediaImage<Value>" & CStr(TemplatesShowMediaImage) & "</Value>" & vbCrLf

        XML &= "ShapesMenu<Value>" & CStr(frmMain.UShape1.ComposingMenu) & "</Value>" & vbCrLf
        ' VariantFile and VariantMenu are written here and again under VariantStyleFile further
        ' down. The later entry adds the StyleViewToolStripMenuItem checked state as a third
        ' field.
        XML &= "VariantStyle<Value>" & frmMain.UStyle1.VariantFile & "," & CStr(frmMain.UStyle1.VariantMenu) & "</Value>" & vbCrLf

        XML &= "RulerIndex<Value>" & CStr(frmMain.RulerIndex) & "</Value>" & vbCrLf
        XML &= "ImageWidth<Value>" & CStr(frmMain.pDRAW.Width) & "</Value>" & vbCrLf
        XML &= "ImageHeight<Value>" & CStr(frmMain.pDRAW.Height) & "</Value>" & vbCrLf
        XML &= "GridInside<Value>" & CStr(ShowGridInsideEdge) & "</Value>" & vbCrLf
        XML &= "ShowGrid<Value>" & CStr(frmMain.CHSG.Checked) & "</Value>" & vbCrLf
        XML &= "Midpoint<Value>" & CStr(frmMain.CHSF.Checked) & "</Value>" & vbCrLf
        XML &= "Startpoint<Value>" & CStr(ShowShapeStartpoint) & "</Value>" & vbCrLf
        XML &= "ShowIndex<Value>" & CStr(ShowShapeIndex) & "</Value>" & vbCrLf
        XML &= "ShowCorners<Value>" & CStr(ShowShapeCorners) & "," & CStr(ShowShapeCornersVal) & "</Value>" & vbCrLf
        ' The EdgeIndex entry holds the string EdgeName, not a number.
        XML &= "EdgeIndex<Value>" & EdgeName & "</Value>" & vbCrLf
        XML &= "ShowEdge<Value>" & CStr(frmMain.CHDE.Checked) & "</Value>" & vbCrLf
        XML &= "TextboxGrabpoint<Value>" & CStr(frmMain.ShowTextboxGrabpointToolStripMenuItem.Checked) & "</Value>" & vbCrLf
        XML &= "GridWidth<Value>" & CStr(GridWidth) & "</Value>" & vbCrLf
        XML &= "TransparentImage<Value>" & CStr(SaveAsTransparent) & "</Value>" & vbCrLf
        ' The two resolution values are separated by a pipe rather than a comma. For example, 300
        ' and 300 are written as 300|300.
        XML &= "OutputResolution<Value>" & CStr(DPISaveImageW) & "|" & CStr(DPISaveImageH) & "</Value>" & vbCrLf
        XML &= "NoDeleteAsk<Value>" & CStr(DoNotAskDelete) & "</Value>" & vbCrLf
        XML &= "AlignmentAutoSelected<Value>" & CStr(frmMain.AlignmentAutoSelectedToolStripMenuItem.Checked) & "</Value>" & vbCrLf
        XML &= "FreehandPointGridfit<Value>" & CStr(frmMain.UShape1.FreehandGridfitToolStripMenuItem.Checked) & "</Value>" & vbCrLf
        XML &= "FreehandShowDistance<Value>" & CStr(frmMain.UShape1.FreehandShowDistanceToolStripMenuItem.Checked) & "</Value>" & vbCrLf
        XML &= "CloneSettings<Value>" & frmMain.CloneSettings & "</Value>" & vbCrLf
        XML &= "VariantStyleFile<Value>" & frmMain.UStyle1.VariantFile & "," & CStr(frmMain.UStyle1.VariantMenu) & "," & CStr(frmMain.UStyle1.StyleViewToolStripMenuItem.Checked) & "</Value>" & vbCrLf

        ' ThemeColor, GridColor and EdgeColor each end with a comma before </Value>, unlike
        ' ClipartImageColor. Splitting 255,10,20,30, on commas therefore yields a fifth, empty
        ' field.
        XML &= "ThemeColor<Value>" & CStr(frmMain.OU10.BackColor.A) & "," & CStr(frmMain.OU10.BackColor.R) & "," & CStr(frmMain.OU10.BackColor.G) & "," & CStr(frmMain.OU10.BackColor.B) & ",</Value>" & vbCrLf
        XML &= "ThemesIndex<Value>" & CStr(frmMain.ThemesIndex) & "</Value>" & vbCrLf
        ' Only the file name of PaletteFile is kept, without its folder, so C:\Pal\Basic.pal is
        ' written as Basic.pal.
        XML &= "ColorPalette<Value>" & Path.GetFileName(frmMain.PaletteFile) & "</Value>" & vbCrLf
        XML &= "GridColor<Value>" & CStr(frmMain.GridColor.Color.A) & "," & CStr(frmMain.GridColor.Color.R) & "," & CStr(frmMain.GridColor.Color.G) & "," & CStr(frmMain.GridColor.Color.B) & ",</Value>" & vbCrLf
        XML &= "EdgeColor<Value>" & CStr(frmMain.EdgeColor.Color.A) & "," & CStr(frmMain.EdgeColor.Color.R) & "," & CStr(frmMain.EdgeColor.Color.G) & "," & CStr(frmMain.EdgeColor.Color.B) & ",</Value>" & vbCrLf

        ' The fourteen ColorIndex entries take their numbers 0 to 13 in order from the fields
        ' aColor to nColor. Each entry writes Width first and then the four ARGB bytes. For
        ' example, a width of 2 with opaque black gives 2,255,0,0,0.
        XML &= "ColorIndex0<Value>" & CStr(frmMain.aColor.Width) & "," & CStr(frmMain.aColor.Color.A) & "," & CStr(frmMain.aColor.Color.R) & "," & CStr(frmMain.aColor.Color.G) & "," & CStr(frmMain.aColor.Color.B) & "</Value>" & vbCrLf
        XML &= "ColorIndex1<Value>" & CStr(frmMain.bColor.Width) & "," & CStr(frmMain.bColor.Color.A) & "," & CStr(frmMain.bColor.Color.R) & "," & CStr(frmMain.bColor.Color.G) & "," & CStr(frmMain.bColor.Color.B) & "</Value>" & vbCrLf
        XML &= "ColorIndex2<Value>" & CStr(frmMain.cColor.Width) & "," & CStr(frmMain.cColor.Color.A) & "," & CStr(frmMain.cColor.Color.R) & "," & CStr(frmMain.cColor.Color.G) & "," & CStr(frmMain.cColor.Color.B) & "</Value>" & vbCrLf
        XML &= "ColorIndex3<Value>" & CStr(frmMain.dColor.Width) & "," & CStr(frmMain.dColor.Color.A) & "," & CStr(frmMain.dColor.Color.R) & "," & CStr(frmMain.dColor.Color.G) & "," & CStr(frmMain.dColor.Color.B) & "</Value>" & vbCrLf
        XML &= "ColorIndex4<Value>" & CStr(frmMain.eColor.Width) & "," & CStr(frmMain.eColor.Color.A) & "," & CStr(frmMain.eColor.Color.R) & "," & CStr(frmMain.eColor.Color.G) & "," & CStr(frmMain.eColor.Color.B) & "</Value>" & vbCrLf
        XML &= "ColorIndex5<Value>" & CStr(frmMain.fColor.Width) & "," & CStr(frmMain.fColor.Color.A) & "," & CStr(frmMain.fColor.Color.R) & "," & CStr(frmMain.fColor.Color.G) & "," & CStr(frmMain.fColor.Color.B) & "</Value>" & vbCrLf
        XML &= "ColorIndex6<Value>" & CStr(frmMain.gColor.Width) & "," & CStr(frmMain.gColor.Color.A) & "," & CStr(frmMain.gColor.Color.R) & "," & CStr(frmMain.gColor.Color.G) & "," & CStr(frmMain.gColor.Color.B) & "</Value>" & vbCrLf
        XML &= "ColorIndex7<Value>" & CStr(frmMain.hColor.Width) & "," & CStr(frmMain.hColor.Color.A) & "," & CStr(frmMain.hColor.Color.R) & "," & CStr(frmMain.hColor.Color.G) & "," & CStr(frmMain.hColor.Color.B) & "</Value>" & vbCrLf
        XML &= "ColorIndex8<Value>" & CStr(frmMain.iColor.Width) & "," & CStr(frmMain.iColor.Color.A) & "," & CStr(frmMain.iColor.Color.R) & "," & CStr(frmMain.iColor.Color.G) & "," & CStr(frmMain.iColor.Color.B) & "</Value>" & vbCrLf
        XML &= "ColorIndex9<Value>" & CStr(frmMain.jColor.Width) & "," & CStr(frmMain.jColor.Color.A) & "," & CStr(frmMain.jColor.Color.R) & "," & CStr(frmMain.jColor.Color.G) & "," & CStr(frmMain.jColor.Color.B) & "</Value>" & vbCrLf
        XML &= "ColorIndex10<Value>" & CStr(frmMain.kColor.Width) & "," & CStr(frmMain.kColor.Color.A) & "," & CStr(frmMain.kColor.Color.R) & "," & CStr(frmMain.kColor.Color.G) & "," & CStr(frmMain.kColor.Color.B) & "</Value>" & vbCrLf
        XML &= "ColorIndex11<Value>" & CStr(frmMain.lColor.Width) & "," & CStr(frmMain.lColor.Color.A) & "," & CStr(frmMain.lColor.Color.R) & "," & CStr(frmMain.lColor.Color.G) & "," & CStr(frmMain.lColor.Color.B) & "</Value>" & vbCrLf
        XML &= "ColorIndex12<Value>" & CStr(frmMain.mColor.Width) & "," & CStr(frmMain.mColor.Color.A) & "," & CStr(frmMain.mColor.Color.R) & "," & CStr(frmMain.mColor.Color.G) & "," & CStr(frmMain.mColor.Color.B) & "</Value>" & vbCrLf
        XML &= "ColorIndex13<Value>" & CStr(frmMain.nColor.Width) & "," & CStr(frmMain.nColor.Color.A) & "," & CStr(frmMain.nColor.Color.R) & "," & CStr(frmMain.nColor.Color.G) & "," & CStr(frmMain.nColor.Color.B) & "</Value>" & vbCrLf

        ' The six page background entries use the same five-field layout: Width first, then A, R,
        ' G and B.
        XML &= "BackColorPage1<Value>" & CStr(BackColorPage1.Width) & "," & CStr(BackColorPage1.Color.A) & "," & CStr(BackColorPage1.Color.R) & "," & CStr(BackColorPage1.Color.G) & "," & CStr(BackColorPage1.Color.B) & "</Value>" & vbCrLf
        XML &= "BackColorPage2<Value>" & CStr(BackColorPage2.Width) & "," & CStr(BackColorPage2.Color.A) & "," & CStr(BackColorPage2.Color.R) & "," & CStr(BackColorPage2.Color.G) & "," & CStr(BackColorPage2.Color.B) & "</Value>" & vbCrLf
        XML &= "BackColorPage3<Value>" & CStr(BackColorPage3.Width) & "," & CStr(BackColorPage3.Color.A) & "," & CStr(BackColorPage3.Color.R) & "," & CStr(BackColorPage3.Color.G) & "," & CStr(BackColorPage3.Color.B) & "</Value>" & vbCrLf
        XML &= "BackColorPage4<Value>" & CStr(BackColorPage4.Width) & "," & CStr(BackColorPage4.Color.A) & "," & CStr(BackColorPage4.Color.R) & "," & CStr(BackColorPage4.Color.G) & "," & CStr(BackColorPage4.Color.B) & "</Value>" & vbCrLf
        XML &= "BackColorPage5<Value>" & CStr(BackColorPage5.Width) & "," & CStr(BackColorPage5.Color.A) & "," & CStr(BackColorPage5.Color.R) & "," & CStr(BackColorPage5.Color.G) & "," & CStr(BackColorPage5.Color.B) & "</Value>" & vbCrLf
        XML &= "BackColorPage6<Value>" & CStr(BackColorPage6.Width) & "," & CStr(BackColorPage6.Color.A) & "," & CStr(BackColorPage6.Color.R) & "," & CStr(BackColorPage6.Color.G) & "," & CStr(BackColorPage6.Color.B) & "</Value>" & vbCrLf

        XML &= "CalendarTextName<Value>" & CStr(CalendarTextName) & "</Value>" & vbCrLf
        XML &= "CalendarTextSize<Value>" & CStr(CalendarTextSize) & "</Value>" & vbCrLf
        XML &= "CalendarTextStyle<Value>" & CStr(CalendarTextStyle) & "</Value>" & vbCrLf
        XML &= "CalendarTransparent<Value>" & CStr(CalendarTransparent) & "</Value>" & vbCrLf
        XML &= "CalendarShowWeek<Value>" & CStr(CalendarShowWeek) & "</Value>" & vbCrLf

        XML &= "CalendarImagePath<Value>" & CStr(CalendarImagePath) & "</Value>" & vbCrLf
        XML &= "CalendarShowToday<Value>" & CStr(CalendarShowToday) & "</Value>" & vbCrLf
        XML &= "CalendarShowYear<Value>" & CStr(CalendarShowYear) & "</Value>" & vbCrLf
        XML &= "CalendarShowMonth<Value>" & CStr(CalendarShowMonth) & "</Value>" & vbCrLf
        XML &= "CalendarTextYear<Value>" & CStr(CalendarTextYear) & "</Value>" & vbCrLf
        XML &= "CalendarSquadBloks<Value>" & CStr(CalendarSquadBloks) & "</Value>" & vbCrLf
        XML &= "CalendarRoundBloks<Value>" & CStr(CalendarRoundBloks) & "</Value>" & vbCrLf
        ' The calendar colour entries follow that same Width,A,R,G,B layout.
        XML &= "CalendarBackColor<Value>" & CStr(CalendarBackColor.Width) & "," & CStr(CalendarBackColor.Color.A) & "," & CStr(CalendarBackColor.Color.R) & "," & CStr(CalendarBackColor.Color.G) & "," & CStr(CalendarBackColor.Color.B) & "</Value>" & vbCrLf
        XML &= "CalendarBlockColor<Value>" & CStr(CalendarBlockColor.Width) & "," & CStr(CalendarBlockColor.Color.A) & "," & CStr(CalendarBlockColor.Color.R) & "," & CStr(CalendarBlockColor.Color.G) & "," & CStr(CalendarBlockColor.Color.B) & "</Value>" & vbCrLf
        XML &= "CalendarYearColor<Value>" & CStr(CalendarYearColor.Width) & "," & CStr(CalendarYearColor.Color.A) & "," & CStr(CalendarYearColor.Color.R) & "," & CStr(CalendarYearColor.Color.G) & "," & CStr(CalendarYearColor.Color.B) & "</Value>" & vbCrLf
        XML &= "CalendarDayColor<Value>" & CStr(CalendarDayColor.Width) & "," & CStr(CalendarDayColor.Color.A) & "," & CStr(CalendarDayColor.Color.R) & "," & CStr(CalendarDayColor.Color.G) & "," & CStr(CalendarDayColor.Color.B) & "</Value>" & vbCrLf
        XML &= "CalendarDateColor<Value>" & CStr(CalendarDateColor.Width) & "," & CStr(CalendarDateColor.Color.A) & "," & CStr(CalendarDateColor.Color.R) & "," & CStr(CalendarDateColor.Color.G) & "," & CStr(CalendarDateColor.Color.B) & "</Value>" & vbCrLf
        XML &= "CalendarBoardStyle<Value>" & CStr(CalendarBoardStyle) & "</Value>" & vbCrLf

        ' The watermark entries come last, and like every entry the final one ends with CRLF.
        XML &= "WatermarkGenerelt<Value>" & CStr(WatermarkGenerelt) & "</Value>" & vbCrLf
        XML &= "WatermarkText<Value>" & CStr(WatermarkText) & "</Value>" & vbCrLf
        XML &= "WatermarkColor<Value>" & CStr(WatermarkColor.Width) & "," & CStr(WatermarkColor.Color.A) & "," & CStr(WatermarkColor.Color.R) & "," & CStr(WatermarkColor.Color.G) & "," & CStr(WatermarkColor.Color.B) & "</Value>" & vbCrLf
        XML &= "WatermarkCode<Value>" & CStr(WatermarkCode) & "</Value>" & vbCrLf

        ' From here on, errors jump to SaveFailed instead of being skipped. Without this switch, a
        ' failed write would fall through to the swap and install an incomplete temporary file as
        ' the settings file.
        On Error GoTo SaveFailed
        ' Writing to a side file keeps the existing Settings.txt untouched until the new text is
        ' complete. If the write fails, the handler runs before any swap takes place.
        Dim TempFile As String = SettingsFile & ".tmp"
        ' A leftover temporary file is removed first because FileMode.OpenOrCreate does not truncate. Without
        ' the delete, a shorter new text would leave the tail of the old file after it.
        If File.Exists(TempFile) = True Then File.Delete(TempFile)
        ' OpenOrCreate creates a new file here because any old temporary file was just deleted. A
        ' write is attempted even if that delete failed silently.
        Using s As New FileStream(TempFile, FileMode.OpenOrCreate, FileAccess.Write, FileShare.Write, 4096, FileOptions.None)
            ' Encoding.UTF8 makes the writer put the UTF-8 byte order mark at the start of the
            ' file, before the text.
            Using st As New StreamWriter(s, System.Text.Encoding.UTF8)
                ' The stream has just been opened on a new file, so it is already at position 0.
                ' The seek only makes that explicit.
                s.Seek(0, SeekOrigin.Begin)
                st.Write(XML)
                ' Closing the writer flushes its buffered text and, by default, closes s as well.
                ' The later s.Close and both End Using disposals then act on objects that are
                ' already closed.
                st.Close()
            End Using
            s.Close()
        End Using
        ' Both Using blocks have ended, so the temporary file is no longer held open when it is
        ' swapped in. File.Replace needs an existing destination, and File.Move fails if the
        ' destination exists, hence the branch. Passing Nothing as the backup means the old
        ' settings are discarded without a copy.
        If File.Exists(SettingsFile) = True Then File.Replace(TempFile, SettingsFile, Nothing) Else File.Move(TempFile, SettingsFile)
        XML = ""
        ' Restores the cursor set at the start. A failed file write restores it in the handler
        ' below instead.
        Cursor.Current = Cursors.Default
        ' Exit Sub stops control from falling into the handler after a successful save.
        Exit Sub
SaveFailed:
        Cursor.Current = Cursors.Default
        ' The cursor is reset before rethrowing, so the caller gets the exception with the normal
        ' cursor showing. A temporary file may remain on disk after a failure.
        Throw Err.GetException()
    End Sub
#End Region


End Module
