' Declares the shared state of the main drawing window: the pens and flags behind the theme, the
' settings for shapes, text, styles and gradients, and the bookkeeping for pages, rulers, zoom,
' exports and image arrays. It also declares Win32 interop entry points for wallpaper and screen
' capture, and the fields for the designer-created controls, menu items and timers. No procedures
' are declared here, so every value below is read and written by handlers in other parts of the
' class. The only field with an initializer is ZoomValue; every other Integer starts at 0, Boolean
' at False, and reference field at Nothing.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits MetroFramework.Forms.MetroForm

#Region "Theme"

    ''' <summary>
    ''' These theme pens are Nothing until assigned. Pen wraps a disposable GDI+ object, so whoever
    ''' replaces one owns disposing the previous instance.
    ''' </summary>
    Public BoardColor As Pen
    Public FontColor As Pen
    Public StyleColor As Pen
    Public HighColor As Pen
    Public MekaColor As Pen
    Public LineColor As Pen
    Public GridColor As Pen
    Public EdgeColor As Pen
    Public MarkColor As Pen

    ''' <summary>
    ''' GradientFade and WindowsSizing are plain Integers with no declared range, so any bounds must
    ''' be enforced by the code that sets them.
    ''' </summary>
    Public GradientFade As Integer
    Public SquareShape As Boolean
    Public PreventMouse As Boolean
    Public MoveObject As Boolean
    Public WindowsSizing As Integer
    Public StateOf As Integer

    ''' <summary>
    ''' These pointer coordinates are Single rather than Integer, so positions and start points can
    ''' carry fractional values when they are computed from scaled or zoomed drawing.
    ''' </summary>
    Public xPoint As Single
    Public yPoint As Single
    Public xStart As Single
    Public yStart As Single

    ''' <summary>
    ''' MenuIconColorOf is a separate pen from the theme pens above, so menu icons can be recoloured
    ''' without touching the board colours.
    ''' </summary>
    Public MenuIconColorOf As Pen
    Public ThemesIndex As Integer
    ''' <summary>
    ''' ThemesBase is a Visual Basic Collection, so positional access starts at 1, not 0, and items
    ''' can also be looked up by string key. ThemesIndex must follow that base when it indexes the
    ''' collection.
    ''' </summary>
    Public ThemesBase As Collection

#End Region

#Region "Form Resize"

    ''' <summary>
    ''' As a Const, BorderWidth is fixed at 6 pixels at compile time and substituted wherever it is
    ''' used; changing it means a rebuild.
    ''' </summary>
    Private Const BorderWidth As Integer = 6

    ''' <summary>
    ''' _resizeDir starts at the zero member of ResizeDirection because no initializer is given.
    ''' </summary>
    Private _resizeDir As ResizeDirection

    ''' <summary>
    ''' &amp;HA1 (161) is the Win32 message for a left-button press in a window's non-client area.
    ''' Sending it lets Windows treat a press on the client area as if it were on the frame.
    ''' </summary>
    Private Const WM_NCLBUTTONDOWN As Integer = &HA1
    ''' <summary>
    ''' HTCAPTION (2) is the Win32 hit-test code for the title bar. Paired with WM_NCLBUTTONDOWN, it
    ''' makes the system start its own window drag.
    ''' </summary>
    Private Const HTCAPTION As Integer = 2

#End Region

#Region "SideMenu"

    Private EnabledModeIndex As Integer

    Private TabSelected As Integer
    Private TabCount As Integer
    Private TabWidth As Integer
    Private TabHeight As Integer
    Private TabCalibra As Integer
    ''' <summary>
    ''' TabColl is also a 1-based Visual Basic Collection, so TabSelected must use that base when it
    ''' indexes it.
    ''' </summary>
    Private TabColl As Collection

    ''' <summary>
    ''' Of these info blocks, only InfoF_Block and InfoH_Block are Public. The others can be read or
    ''' written only from inside frmMain.
    ''' </summary>
    Private InfoA_Block As String
    Private InfoB_Block As String
    Private InfoC_Block As String
    Private InfoD_Block As String
    Private InfoE_Block As String
    Public InfoF_Block As String
    Public InfoH_Block As String
    Private InfoG_Block As String

    Private SideMenuIndex As Integer

#End Region

#Region "Draw"

    Private MouseUpX As Integer
    Private MouseUpY As Integer

    'Mouse Draw
    Public DrawingResume As Boolean
    Public DrawingMouseString As String
    Public DrawingCopyString As String
    Public DrawingLockCode As Integer
    Public DrawingDrawCode As Integer
    Public DrawingDrawClose As Integer

    Public DrawingMouseX As Integer
    Public DrawingMouseY As Integer

    Public DrawingEditIndex As Integer
    Public DrawingEditCode As Integer

    ''' <summary>
    ''' A Graphics object stays bound to the surface it was created from. If that surface is
    ''' replaced or resized, this field must be recreated rather than reused.
    ''' </summary>
    Private DrawingGraphics As Graphics

    ' Geometry Draw
    Public GeometryFileName As String
    Public DrawGeometry As String
    Public DrawGeometryIndex As String
    Public DrawGeometryTotal As String
    Public DrawGeometryOf As String
    Public DrawGeometryShape As String

    Public DrawGeometryType As Integer
    Public DrawGeometryCode As Integer
    Public DrawGeometryFill As Integer

    Public DrawGeometryFile As Boolean
    Public DrawGeometrySettings As String

#End Region

#Region "Shapes"

#Region "Measure Text"

    ''' <summary>
    ''' CompareSettings and CompareIndex are Public, so other classes can read and change the
    ''' comparison state while SettingsWorking is set.
    ''' </summary>
    Private MeasureTextShow As Boolean
    Public CompareSettings As String
    Public CompareIndex As Integer

    Public SettingsWorking As Boolean

#End Region

#Region "Form Draw"

    Public DrawCode As Integer
    Public FigureOf As Integer

    Public FigureValueA As Integer
    Public FigureValueB As Integer
    Public FigureValueC As Integer
    Public FigureValueD As Integer
    Public FigureValueE As Integer
    Public FigureValueF As Integer

    Public FlowStyle As Integer
    Public RotateObject As Integer
    Public VisibleInPrint As Integer

    Public ControlBorderCode As Integer

#End Region

#Region "Text Box"

    Public TextString As String
    Public TextName As String

    Public TextSize As Single

    Public TextBold As Boolean
    Public TextItalic As Boolean
    Public TextUnderline As Boolean
    Public TextStrikeout As Boolean

    Public TextRotateOf As Integer
    Public TextMethods As Integer
    Public TextAlignOf As Integer
    Public TextCenterOf As Integer
    ''' <summary>
    ''' FontStyle is a Flags enum. Regular is 0, and Bold, Italic, Underline and Strikeout combine
    ''' with Or, so the four Boolean text flags above can be folded into this single value.
    ''' </summary>
    Public TextStyle As FontStyle

    Public TextArena As Integer
    Public TextAutoMeasure As Boolean
    Public TextFillObject As Integer

    Public TextArtRotate As Integer
    Public TextArtDistension As Integer
    Public TextInvert As Integer

#End Region

#Region "Info"

    Public InsertOf As Boolean
    Public LockObject As Boolean

    Public LinkObject As String

    'Expert Code
    Public HideObject As String

    'Expert Visibility
    Public VisibleOf As Boolean

#End Region

#Region "Pencil"

    Public PencilSize As Integer
    Public ColorIndex As Integer
    Public FillMode As Boolean

    Public GradientStyle As Integer
    Public DashOfStyle As Integer

#End Region

#Region "Style"


    'Section 2.0
    Public EdgeStyle As Integer
    Public EdgeWidth As Integer
    Public FlattenStyle As Integer

    'Section 3.0
    Public BlendStyle As String
    Public ShadowStyle As Integer
    Public ShadowWidth As Integer

    Public ShadowCode As Integer
    Public SigmaBellOf As Integer

    Public SmoothStyle As Integer
    Public SmoothCode As Integer
    Public SmoothBell As Integer

    Public ReflectionCode As Integer
    Public ReflectionOwn As Integer

    Public AlignmentOf As Integer

    Public GlowStyle As Integer
    Public GlowValue As Integer

    Public RotateStyle As Integer
    Public ShearValueX As Integer
    Public ShearValueY As Integer

    Public HatchBrushCode As String

    'Section 4.0
    Public TextureObject As String
    Public TextureCode As Integer

    Public CalendarSettings As String

    Public ImageObject As String
    Public CloneString As String

    Public CalculateCode As String
    Public CheckBoxCode As Boolean
    Public SurroundShadows As String

    Public CustomShapeName As String

#End Region

#End Region

#Region "Pens"

    ''' <summary>
    ''' These fourteen Pen fields, a through n, are Public and uninitialized. Any reader must allow
    ''' for Nothing until a pen has been assigned.
    ''' </summary>
    Public aColor As Pen
    Public bColor As Pen
    Public cColor As Pen
    Public dColor As Pen
    Public eColor As Pen
    Public fColor As Pen
    Public gColor As Pen
    Public hColor As Pen
    Public iColor As Pen
    Public jColor As Pen
    Public kColor As Pen
    Public lColor As Pen
    Public mColor As Pen
    Public nColor As Pen


#End Region

#Region "Exports"

    Private ThumbnailShow As Boolean
    Private CommandWorking As Boolean
    Public SaveBlink As Integer
    Private ExportFileName As String
    Private ExportFileIndex As Integer

#End Region

#Region "Icon Extract"

    Private ExtractIcons As cIcons
    Private IconCountOf As Integer
    Private IconCurrent As Integer
    Private IconXposition As Integer
    Private IconYposition As Integer
    Private IconFirstIndex As Integer
    Private IconExtractPause As Boolean

#End Region

#Region "Images"

    Public ImageFilter As Integer
    Public ImageFileName As String
    ''' <summary>
    ''' ImageCopyIntern holds a Bitmap, which locks GDI+ resources until disposed, so replacing it
    ''' should dispose the old image first.
    ''' </summary>
    Public ImageCopyIntern As Bitmap

    Public ClipartFileName As String
    Public ClipartImageFilter As Integer

#End Region

#Region "Image Array"

    ''' <summary>
    ''' This binds the ANSI entry point explicitly, so lpvParam is marshaled as an ANSI string. A
    ''' path with characters outside the current code page will not arrive intact.
    ''' </summary>
    Private Declare Function SystemParametersInfo Lib "user32" Alias "SystemParametersInfoA" (ByVal uAction As Integer, _
    ByVal uParam As Integer, ByVal lpvParam As String, ByVal fuWinIni As Integer) As Integer

    ''' <summary>
    ''' 20 is the SystemParametersInfo action that sets the desktop wallpaper from the file path
    ''' passed in lpvParam.
    ''' </summary>
    Private Const SPI_SETDESKWALLPAPER As Integer = 20
    ''' <summary>
    ''' With this flag, the wallpaper change is written to the user profile, so it persists after
    ''' logoff instead of lasting only for the session.
    ''' </summary>
    Private Const SPIF_UPDATEINIFILE As Integer = &H1

    ''' <summary>
    ''' ArrayList stores items as Object, so each item read from these image lists must be cast back
    ''' to its real type.
    ''' </summary>
    Private ImageArrayBase As ArrayList
    Private ImageArrayTemp As ArrayList

    Private ImageArrayActive As Boolean
    Private WorkingStyle As Boolean

    Private BackgroundFile As String

    Private TextureFile As String
    Private TextureFilter As Integer

#End Region

#Region "Cut Shapes"

    ''' <summary>
    ''' CutShapesBase is another 1-based Collection. CutItemID can serve as a string key into it,
    ''' because Collection supports keyed lookup.
    ''' </summary>
    Private CutShapesBase As Collection
    Private CutItemID As String

#End Region

#Region "Board Columns"

    Public ColumnSettings As String

#End Region

#Region "Rulers"

    Private PaperResize As Integer

    Public RulerIndex As Integer
    Private RulerPoint As Integer

    Public RulerText As String

    Public xRuler As Integer
    Public yRuler As Integer

    Private ScrollNavigation As Integer

#End Region

#Region "Clone Settings"

    Public CloneSettings As String

#End Region

#Region "Styles"

    Private GradientBody As Integer
    Private GradientIndex As Integer

    Private SmoothBody As Integer
    Private SmoothIndex As Integer

    Private BlendBody As Integer
    Private BlendIndex As Integer

    Private EdgeBody As Integer
    Private EdgeIndex As Integer

    Private GlowBody As Integer
    Private GlowIndex As Integer

    Private HatchBody As Integer
    Private HatchIndex As Integer
    Private HatchIndexMemory As Integer
    Private ChangeHatchIndex As Integer

    Private ShadowBody As Integer
    Private ShadowIndex As Integer

    ' Variations
    Private PenSizeBody As Integer
    Public PenSizeIndex As Integer

    Public PaletteFile As String
    Private PaletteBody As Integer
    Public PaletteIndex As Integer
    Private PaletteTotal As Integer
    ''' <summary>
    ''' PaletteBase is Public and starts as Nothing. Code that reads it, or uses PaletteIndex and
    ''' PaletteTotal against it, must check that it has been created.
    ''' </summary>
    Public PaletteBase As ArrayList

#End Region

#Region "Screen"

    Private ScreenCode As Integer

    ''' <summary>
    ''' ColorOfPoint is a Pen field, so a colour sampled from the screen has to be wrapped in a Pen
    ''' before it is stored here.
    ''' </summary>
    Private ColorOfPoint As Pen
    Private VariantStudy As Integer

    ''' <summary>
    ''' GetDesktopWindow returns the handle of the desktop window, whose area covers the whole
    ''' primary screen. That makes it the source for screen sampling through GetWindowDC.
    ''' </summary>
    Private Declare Function GetDesktopWindow Lib "user32" () As IntPtr
    ''' <summary>
    ''' Every device context obtained from GetWindowDC must be returned with ReleaseDC using the
    ''' same window handle. Otherwise the system's shared DC pool is drained.
    ''' </summary>
    Private Declare Function GetWindowDC Lib "user32" (ByVal hWnd As IntPtr) As IntPtr
    ''' <summary>
    ''' Declared as a Sub, so the success value Windows returns from ReleaseDC is discarded.
    ''' </summary>
    Private Declare Sub ReleaseDC Lib "user32" (ByVal hWnd As IntPtr, ByVal hDC As IntPtr)
    ''' <summary>
    ''' GetPixel returns a COLORREF packed as &amp;H00BBGGRR, so red is in the low byte. Converting
    ''' with ColorTranslator.FromWin32 yields a Color. A point outside the DC's clip area returns
    ''' CLR_INVALID instead of a colour.
    ''' </summary>
    Private Declare Function GetPixel Lib "gdi32" (ByVal hDC As IntPtr, ByVal X As Integer, ByVal Y As Integer) As Integer
    ''' <summary>
    ''' BitBlt copies a rectangle of pixels from hdcScr, at nXSrc and NySrc, to hdcDest, at nXDest
    ''' and nYDest. The dwRop code chooses how source and destination pixels combine, for example
    ''' SRCCOPY for a straight copy.
    ''' </summary>
    Private Declare Function BitBlt Lib "gdi32.dll" (ByVal hdcDest As IntPtr, ByVal nXDest As Integer, _
    ByVal nYDest As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal hdcScr As IntPtr, _
    ByVal nXSrc As Integer, ByVal NySrc As Integer, ByVal dwRop As Integer) As Long

#End Region

#Region "Settings"

    ''' <summary>
    ''' This PrintDocument is Public, so other forms can set up printing on it.
    ''' PrinterSettingsCopies and PrinterSettingsLandscape are kept as separate fields rather than
    ''' read from it.
    ''' </summary>
    Public PrinterSettingsDocument As System.Drawing.Printing.PrintDocument
    Public PrinterSettingsCopies As Integer

    Public PrinterSettingsLandscape As Boolean

    Private PrinterTitleColor As Pen
    ''' <summary>
    ''' Font, like Pen, is disposable, so a replaced PrinterTitleFont should be disposed by the code
    ''' that swaps it.
    ''' </summary>
    Private PrinterTitleFont As Font

#End Region

#Region "Screen View"

    Private AsMoreCardsOnPaper As Boolean
    Private ObjectPosition As Integer

    Private ScreenFilter As Integer
    Private ScreenFileName As String

#End Region

#Region "Page"

    Public PageIndex As Integer
    Public PagesShowOf As Integer
    ''' <summary>
    ''' PageWorkBase is an untyped ArrayList. Page00Item through Page05Item give six separate slots,
    ''' matching the menu choices for up to six pages.
    ''' </summary>
    Private PageWorkBase As ArrayList

    Private Page00Item As Integer
    Private Page01Item As Integer
    Private Page02Item As Integer
    Private Page03Item As Integer
    Private Page04Item As Integer
    Private Page05Item As Integer

#End Region

#Region "Zoom"

    ''' <summary>
    ''' ZoomGraphics is tied to whatever image it was created from. When ZoomImage is replaced, this
    ''' Graphics must be recreated, or drawing will go to the discarded bitmap.
    ''' </summary>
    Private ZoomGraphics As Graphics
    Public xZoom As Integer
    Public yZoom As Integer
    ''' <summary>
    ''' ZoomValue is the only field in this part with an initializer, so it starts at 2 when the
    ''' form is constructed instead of 0.
    ''' </summary>
    Public ZoomValue As Integer = 2
    ''' <summary>
    ''' ZoomImage is a disposable Bitmap, so it must outlive any Graphics drawing on it and be
    ''' disposed when replaced.
    ''' </summary>
    Private ZoomImage As Bitmap

    Private ZoomWorking As Boolean
    Private ZoomVertical As Integer
    Private ZoomHorizontal As Integer

#End Region

#Region "Control Board"

    ''' <summary>
    ''' ControlTyping, ControlWorking and CalculateWorking are Boolean flags that start False and
    ''' can be checked to keep handlers from running into each other.
    ''' </summary>
    Private ControlTyping As Boolean
    Private ControlWorking As Boolean
    Private CalculateWorking As Boolean

    Private TextFileName As String
    Private TextFileIndex As Integer

#End Region

#Region "Templates"

    Public MenuSystemCode As Integer

#End Region

#Region "Code"

    ''' <summary>
    ''' aryColors is a dynamic array that stays Nothing until it is given a size with ReDim or
    ''' assigned, so reading its bounds before that throws.
    ''' </summary>
    Public aryColors() As Integer
    Public ToolTipText As String
    Public ToolTipTag As String

#End Region

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets Handles clauses elsewhere in the class bind to these controls.
    ''' Assigning a new object to any of these fields moves the handler wiring to that object.
    ''' </summary>
    Friend WithEvents LE02 As System.Windows.Forms.Label
    Friend WithEvents LE01 As System.Windows.Forms.Label
    Friend WithEvents PRISC As System.Windows.Forms.PictureBox
    Friend WithEvents LE03 As System.Windows.Forms.Label
    Friend WithEvents LE04 As System.Windows.Forms.Label
    Friend WithEvents LE05 As System.Windows.Forms.Label
    Friend WithEvents LE09 As System.Windows.Forms.Label
    Friend WithEvents LE08 As System.Windows.Forms.Label
    Friend WithEvents LE07 As System.Windows.Forms.Label
    Friend WithEvents LE06 As System.Windows.Forms.Label
    Friend WithEvents pPANB As System.Windows.Forms.Panel
    Friend WithEvents PLDA As System.Windows.Forms.Panel
    Friend WithEvents PSLE As System.Windows.Forms.PictureBox
    Friend WithEvents PSLC As System.Windows.Forms.PictureBox
    Friend WithEvents PSLB As System.Windows.Forms.PictureBox
    Friend WithEvents PSLA As System.Windows.Forms.PictureBox
    Friend WithEvents PSLD As System.Windows.Forms.PictureBox
    Friend WithEvents pHOLD As System.Windows.Forms.Panel
    Friend WithEvents pDRAW As System.Windows.Forms.PictureBox
    Friend WithEvents PRUX As System.Windows.Forms.PictureBox
    Friend WithEvents PRUA As System.Windows.Forms.PictureBox
    Friend WithEvents PRUB As System.Windows.Forms.PictureBox
    Friend WithEvents PNBD As System.Windows.Forms.Panel
    Friend WithEvents PEGR As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread, so its handler can update controls
    ''' directly without Invoke. The handler cannot run while another UI handler is busy.
    ''' </summary>
    Friend WithEvents TmRuler As System.Windows.Forms.Timer
    Friend WithEvents CMRU As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents PixelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MillimeterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CentimeterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents To25ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents To50ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnglishInchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PercentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LOSD As System.Windows.Forms.TextBox
    Friend WithEvents CopyTextureToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PasteTextureToolStripMenuItem As ToolStripMenuItem
    ''' <summary>
    ''' ToolStripSeparator fields are declared WithEvents like the menu items, although separators
    ''' only divide menu groups and are rarely handled.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem51 As ToolStripSeparator
    Friend WithEvents DynamicOpacityToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents pGlow As PictureBox
    Friend WithEvents ToolStripMenuItem52 As ToolStripSeparator
    Friend WithEvents ColorSelectionToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PVA8 As Panel
    Friend WithEvents LE11 As Label
    Friend WithEvents InsertNewTextToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem53 As ToolStripSeparator
    Friend WithEvents PM3G As Panel
    Friend WithEvents LM3F As Label
    Friend WithEvents ColorFromPointToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents EditImageToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem54 As ToolStripSeparator
    Friend WithEvents EditImageToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents UShape1 As uShape
    Friend WithEvents PPSD As PictureBox
    Friend WithEvents PNSD As Panel
    ''' <summary>
    ''' TmSave uses the short name Timer, so its actual type depends on the project's imports rather
    ''' than on the fully qualified form used for TmRuler.
    ''' </summary>
    Friend WithEvents TmSave As Timer
    Friend WithEvents PasteShapesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CMTM As ContextMenuStrip
    Friend WithEvents ExitToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem57 As ToolStripSeparator
    Friend WithEvents MoreOptionsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SquareRatioToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PCSQ As PictureBox
    Friend WithEvents PREF As PictureBox
    Friend WithEvents PM4B As PictureBox
    Friend WithEvents PM4C As Panel
    Friend WithEvents LM4A As Label
    Friend WithEvents TXXC As TextBox
    Friend WithEvents TXYC As TextBox
    Friend WithEvents Label30 As Label
    Friend WithEvents Label29 As Label
    Friend WithEvents PM4E As Panel
    Friend WithEvents LM4C As Label
    Friend WithEvents LRTA As Label
    Friend WithEvents LRTB As Label
    Friend WithEvents PM4D As Panel
    Friend WithEvents PTAF As PictureBox
    Friend WithEvents PTAE As PictureBox
    Friend WithEvents LM4B As Label
    Friend WithEvents PTAB As PictureBox
    Friend WithEvents PTAD As PictureBox
    Friend WithEvents ToolStripMenuItem61 As ToolStripSeparator
    Friend WithEvents Show2PagesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Show3PagesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Show4PagesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem62 As ToolStripSeparator
    Friend WithEvents Show5PagesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Show6PagesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SaveFrameContentToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem63 As ToolStripSeparator
    Friend WithEvents PM6H As Panel
    Friend WithEvents LM6F As Label
    Friend WithEvents PCWRT As PictureBox
    Friend WithEvents ToolStripMenuItem64 As ToolStripSeparator
    Friend WithEvents SetToSolidShapeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SetToRubberbandToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem33 As ToolStripSeparator
    Friend WithEvents PNIM As Panel
    Friend WithEvents PPIM As PictureBox
    Friend WithEvents PTI05 As PictureBox
    Friend WithEvents PTI04 As PictureBox
    Friend WithEvents PTI03 As PictureBox
    Friend WithEvents PTI02 As PictureBox
    Friend WithEvents PTI01 As PictureBox
    Friend WithEvents PTI06 As PictureBox
    Friend WithEvents PTI07 As PictureBox
    Friend WithEvents PTI09 As PictureBox
    Friend WithEvents ImageToolboxToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PTI10 As PictureBox
    Friend WithEvents PNCL As Panel
    Friend WithEvents PTC08 As PictureBox
    Friend WithEvents PTC07 As PictureBox
    Friend WithEvents PTC06 As PictureBox
    Friend WithEvents PTC05 As PictureBox
    Friend WithEvents PTC04 As PictureBox
    Friend WithEvents PTC03 As PictureBox
    Friend WithEvents PTC02 As PictureBox
    Friend WithEvents PTC01 As PictureBox
    Friend WithEvents PPCL As PictureBox
    Friend WithEvents ColorToolboxToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SaveCloneDataToToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OpenCloneDataFromToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem34 As ToolStripSeparator
    ''' <summary>
    ''' pLabel fields are declared WithEvents like the standard controls, so their events bind
    ''' through Handles clauses in the same way.
    ''' </summary>
    Friend WithEvents PALG2 As pLabel
    Friend WithEvents FindShapesArrayToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SelectAllTextLabelsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SelectAllTextBoxesToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PALE1 As pLabel
    Friend WithEvents SendLinksToBackToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BringLinksToFrontToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem31 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem55 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem74 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem75 As ToolStripSeparator
    Friend WithEvents GraphicLabelHelpToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem76 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem77 As ToolStripSeparator
    Friend WithEvents InsertCheckboxToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem78 As ToolStripSeparator
    Friend WithEvents ImportFromScannerToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SelectionOfLockedToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ScanOptionsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ScanAsDocumentToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ScanOutputDirectoryToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CopyToClipboardToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PasteFromClipboardToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem79 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem82 As ToolStripSeparator
    Friend WithEvents PageCopyContentToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PagePasteContentToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SelectAreaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SelectSingleAreaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SelectLinksAreaToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AlignImageToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PlaceImageToMiddleTopToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PlaceImageToTheMiddleToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PlaceImageToMiddleBottomToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AddSurroundEffectToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AD12ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DeleteAllLinksToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents pPenSize As PictureBox
    Friend WithEvents AD13ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem83 As ToolStripSeparator
    Friend WithEvents AddLabelColumnsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem56 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem70 As ToolStripSeparator
    Friend WithEvents OpenStudioViewerToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem89 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem92 As ToolStripSeparator
    Friend WithEvents RemoveSelectedArea As ToolStripMenuItem
    Friend WithEvents CropSelectedArea As ToolStripMenuItem
    Friend WithEvents pS06 As PictureBox
    Friend WithEvents pS05 As PictureBox
    Friend WithEvents pS04 As PictureBox
    Friend WithEvents pS03 As PictureBox
    Friend WithEvents pS02 As PictureBox
    Friend WithEvents pS01 As PictureBox
    Friend WithEvents PTIP As PictureBox
    Friend WithEvents AD16ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PALF11 As pLabel
    Friend WithEvents PrintOnlyInsideFrameToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem43 As ToolStripSeparator
    Friend WithEvents PTCA As PictureBox
    Friend WithEvents ToolStripMenuItem44 As ToolStripSeparator
    Friend WithEvents ShowWizardToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents To75ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DisableImageQualityToolStripMenuItem As ToolStripMenuItem
    ''' <summary>
    ''' TextBox4 and TextBox2 keep their default designer names, unlike the coded names of the other
    ''' text boxes such as TXXC and TXYC.
    ''' </summary>
    Friend WithEvents TextBox4 As TextBox
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents TransparentBackgroundToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PIAC5 As PictureBox
    Friend WithEvents PIAC4 As PictureBox
    Friend WithEvents PIAC2 As PictureBox
    Friend WithEvents PIAC1 As PictureBox
    Friend WithEvents PIAC3 As PictureBox
    Friend WithEvents PIAD1 As PictureBox
    Friend WithEvents PIAD2 As PictureBox
    Friend WithEvents PIAD3 As PictureBox
    Friend WithEvents PIAD4 As PictureBox
    Friend WithEvents PIAG1 As PictureBox
    Friend WithEvents PIAA5 As PictureBox
    Friend WithEvents PIAA4 As PictureBox
    Friend WithEvents PIAA3 As PictureBox
    Friend WithEvents PIAA1 As PictureBox
    Friend WithEvents PIAA2 As PictureBox
    Friend WithEvents PIAE1 As PictureBox
    Friend WithEvents PIAM2 As PictureBox
    Friend WithEvents PIAM1 As PictureBox
    Friend WithEvents PALF12 As pLabel
    ''' <summary>
    ''' This field is the only one in the later block declared with a fully qualified type name. It
    ''' binds to the same ToolStripMenuItem type as the short-named items.
    ''' </summary>
    Friend WithEvents GenerateThumbnailToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
